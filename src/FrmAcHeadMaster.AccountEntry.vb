' Drives keyboard entry for an account head record on this form. Pressing Enter moves focus along
' a fixed chain of fields. F1 loads a lookup list into a combo box and sends F4 to open its
' dropdown. Each field turns aqua while focused and white on leave, through BackColorSk. FILLDET
' and ChildBirth_KeyDown keep a numbered list of family-member rows in ChildBirth. The shared Ad
' flag and the compcode value decide which lists are rebuilt, which records the uniqueness check
' skips, and which fields are prefilled or skipped.
Imports System.Math
Imports System.Data.SqlClient
Imports C1.Win.C1FlexGrid
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class FrmAcHeadMaster
    Inherits System.Windows.Forms.Form

#Region "BirthDayDetails"

    ''' <summary>
    ''' Adds one family-member row to ChildBirth after checking that a member, a name and at least
    ''' one further detail are filled. Columns come from the order of the SubItems.Add calls: name,
    ''' birth date, member, blood group, occupation and wedding date. The number passed to each Add
    ''' only becomes that column's text until .Text overwrites it, so moving or removing an Add call
    ''' shifts every later column.
    ''' </summary>
    Private Sub FILLDET()
        Dim LstViewBirthDayDetails As ListView
        If Trim(cbomember.Text) = "" Then
            MsgBox("Please fill Member")
            cbomember.Focus()
            Exit Sub
        End If

        If Trim(TxtChildName.Text) = "" Then
            MsgBox("Please fill Member Name")
            TxtChildName.Focus()
            Exit Sub
        End If

        ' The row is rejected only when all four details are blank. A date counts as blank when
        ' its text trims to "-  -". If only the blood group is filled, the check passes, and both
        ' date columns get empty text.
        If Trim(DtpChildDob.Text) = "-  -" And Trim(DtpWeddingDate.Text) = "-  -" And Trim(CboBloodGroup.Text) = "" And Trim(CboOccupation.Text) = "" Then
            MsgBox("Please fill Further Details")
            DtpChildDob.Focus()
            Exit Sub
        End If

        LstViewBirthDayDetails = ChildBirth
        ' The item text is the row count before the add plus one, so with three rows the new row
        ' is labelled "4". ChildBirth_KeyDown keeps these labels contiguous after a delete.
        LstViewBirthDayDetails.Items.Add(LstViewBirthDayDetails.Items.Count + 1)
        ' Items.Count - 1 always addresses the row just added, because every column is appended to
        ' that last row before any other row is added.
        LstViewBirthDayDetails.Items(LstViewBirthDayDetails.Items.Count - 1).SubItems.Add(0).Text = UCase(Trim(TxtChildName.Text))

        If Not Trim(DtpChildDob.Text) = "-  -" Then
            ' chkdate is formatted only when SKDate accepts the typed text. Otherwise the
            ' birth-date column is left empty, so the columns stay in order.
            If SKDate(DtpChildDob.Text) Then
                LstViewBirthDayDetails.Items(LstViewBirthDayDetails.Items.Count - 1).SubItems.Add(1).Text = chkdate.ToString("dd/MMM/yyyy")
            Else
                LstViewBirthDayDetails.Items(LstViewBirthDayDetails.Items.Count - 1).SubItems.Add(1).Text = ""
            End If
        Else
            LstViewBirthDayDetails.Items(LstViewBirthDayDetails.Items.Count - 1).SubItems.Add(1).Text = ""
        End If

        LstViewBirthDayDetails.Items(LstViewBirthDayDetails.Items.Count - 1).SubItems.Add(2).Text = UCase(Trim(cbomember.Text))
        LstViewBirthDayDetails.Items(LstViewBirthDayDetails.Items.Count - 1).SubItems.Add(3).Text = UCase(Trim(CboBloodGroup.Text))
        LstViewBirthDayDetails.Items(LstViewBirthDayDetails.Items.Count - 1).SubItems.Add(4).Text = UCase(Trim(CboOccupation.Text))

        If Not Trim(DtpWeddingDate.Text) = "-  -" Then
            If SKDate(DtpWeddingDate.Text) Then
                LstViewBirthDayDetails.Items(LstViewBirthDayDetails.Items.Count - 1).SubItems.Add(5).Text = chkdate.ToString("dd/MMM/yyyy")
            End If
        Else
            LstViewBirthDayDetails.Items(LstViewBirthDayDetails.Items.Count - 1).SubItems.Add(5).Text = ""
        End If

        ' Only the name and the two date masks are cleared. Member, blood group and occupation
        ' keep their values for the next row, and focus returns to the member box.
        LstViewBirthDayDetails = Nothing
        DtpChildDob.Text = "__-__-____"
        DtpWeddingDate.Text = "__-__-____"
        TxtChildName.Text = ""
        cbomember.Focus()
    End Sub
#End Region
#Region "ButtonColor"
    ''' <summary>
    ''' Each button's Enter handler turns it gold, and its matching Leave handler sets it back to
    ''' transparent. The color therefore marks the button that has focus.
    ''' </summary>
    Private Sub CmdAdd_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdAdd.Enter
        CmdAdd.BackColor = Color.Gold
    End Sub
    Private Sub CmdDelete_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdDelete.Enter
        CmdDelete.BackColor = Color.Gold
    End Sub

    Private Sub CmdEdit_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdEdit.Enter
        CmdEdit.BackColor = Color.Gold

    End Sub

    Private Sub CmdExit_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdExit.Enter
        CmdExit.BackColor = Color.Gold

    End Sub

    Private Sub CmdSave_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdSave.Enter
        CmdSave.BackColor = Color.Gold
        ' Besides the highlight, focusing Save hides the GBPersonal group box.
        GBPersonal.Visible = False
    End Sub

    Private Sub CmdView_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdView.Enter
        CmdView.BackColor = Color.Gold
    End Sub
    Private Sub CmdView_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdView.Leave
        CmdView.BackColor = Color.Transparent
    End Sub
    Private Sub CmdAdd_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdAdd.Leave
        CmdAdd.BackColor = Color.Transparent
    End Sub
    Private Sub CmdDelete_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdDelete.Leave
        CmdDelete.BackColor = Color.Transparent
    End Sub

    Private Sub CmdEdit_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdEdit.Leave
        CmdEdit.BackColor = Color.Transparent
    End Sub

    Private Sub CmdExit_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdExit.Leave
        CmdExit.BackColor = Color.Transparent
    End Sub

    Private Sub CmdSave_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdSave.Leave
        CmdSave.BackColor = Color.Transparent
    End Sub
#End Region

    Private Sub cmdMain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMain.Click

    End Sub
    ''' <summary>
    ''' On entry the box is highlighted, and F4 is sent so its dropdown opens at once.
    ''' </summary>
    Private Sub CboGroup_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboGroup.Enter
        BackColorSk(sender, 1)
        SendKeys.Send("{f4}")
    End Sub
    Private Sub CboGroup_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboGroup.KeyDown
        Dim Sql As String
        ' Enter with a blank group shows a message and stops, so focus stays here.
        If e.KeyCode = Keys.Enter Then
            If Trim(CboGroup.Text) = "" Then
                MsgBox("Invalid Selection")
                Exit Sub
            End If
            ' When Ad is 1, the subgroup list is rebuilt. It merges the distinct subgroups already
            ' stored under this group in rows whose de is not 'Y' with a fixed set of names for
            ' the five standard groups. UNION drops duplicates, so a stored name equal to a fixed
            ' one appears once. A group outside the five gets only its stored names. Single quotes
            ' in the group text are doubled before being placed in the query.
            If Ad = 1 Then
                CboSubGroup.Text = ""
                Sql = "select distinct AcSubgroup Name from AcHeadMaster where isnull(de,'')<>'Y' and AcGroup='" & Replace(Trim(CboGroup.Text), "'", "''") & "' "
                If Trim(CboGroup.Text) = "ASSETS" Then
                    Sql = Sql & " Union Select 'BANK ACCOUNTS' AcSubgroup"
                    Sql = Sql & " Union Select 'CASH-IN-HAND'"
                    Sql = Sql & " Union Select 'CURRENT ASSETS'"
                    Sql = Sql & " Union Select 'DEPOSITS-ASSET'"
                    Sql = Sql & " Union Select 'FIXED ASSETS'"
                    Sql = Sql & " Union Select 'INVESTMENTS'"
                    Sql = Sql & " Union Select 'LOAND AND ADVANCES-ASSET'"
                    Sql = Sql & " Union Select 'STOCK-IN-HAND'"
                    Sql = Sql & " Union Select 'SUNDRY DEBTORS'"
                ElseIf Trim(CboGroup.Text) = "LIABILITIES" Then
                    Sql = Sql & " Union Select 'BANK OCC A/C'"
                    Sql = Sql & " Union Select 'BANK OD A/C'"
                    Sql = Sql & " Union Select 'CAPITAL ACCOUNT'"
                    Sql = Sql & " Union Select 'CURRENT LIABILITIES'"
                    Sql = Sql & " Union Select 'DUTIES AND TAXES'"
                    Sql = Sql & " Union Select 'LOANS-LIABILITY'"
                    Sql = Sql & " Union Select 'PROVISIONS'"
                    Sql = Sql & " Union Select 'RESERVES AND SURPLUS'"
                    Sql = Sql & " Union Select 'SECURED LOANS'"
                    Sql = Sql & " Union Select 'SUNDRY CREDITORS'"
                    Sql = Sql & " Union Select 'UN SECURED LOANS'"
                ElseIf Trim(CboGroup.Text) = "INCOMES" Then
                    Sql = Sql & " Union Select 'INCOMES-DIRECT'"
                    Sql = Sql & " Union Select 'INCOMES-INDIRECT'"
                ElseIf Trim(CboGroup.Text) = "EXPENSES" Then
                    Sql = Sql & " Union Select 'EXPENSES-DIRECT'"
                    Sql = Sql & " Union Select 'EXPENSES-INDIRECT'"
                    Sql = Sql & " Union Select 'MISC.EXPENSES-ASSET'"
                ElseIf Trim(CboGroup.Text) = "TRADING" Then
                    Sql = Sql & " Union Select 'PURCHASE ACCOUNTS'"
                    Sql = Sql & " Union Select 'RETAINED EARNINGS'"
                    Sql = Sql & " Union Select 'SALES ACCOUNTS'"
                    Sql = Sql & " Union Select 'STOCK TRANSFER INWARD'"
                    Sql = Sql & " Union Select 'STOCK TRANSFER OUTWARD'"
                    Sql = Sql & " Union Select 'SUSPENSE A/C'"
                End If
                Sql = Sql & " ORDER BY AcSubGroup"
                CboSubGroup = FillComboBoxNormal(CboSubGroup, Sql, TranCon, "")
            End If
            ' This block runs whether or not Ad is 1. For compcode SRR50 or SRR49, ASSETS presets
            ' SUNDRY DEBTORS with CUSTOMER, and LIABILITIES presets SUNDRY CREDITORS with VENDOR.
            ' It then passes the same Enter event to CboSubGroup_KeyDown, so the subgroup step
            ' runs as if Enter had been pressed there. Any other group only sets the category to
            ' ACCOUNTS and stops on the subgroup box.
            If UCase(Trim(compcode)) = "SRR50" Or UCase(Trim(compcode)) = "SRR49" Then
                If Trim(CboGroup.Text) = "ASSETS" Then
                    CboSubGroup.Text = "SUNDRY DEBTORS"
                    CboCategory.Text = "CUSTOMER"
                    CboSubGroup_KeyDown(CboSubGroup, e)
                ElseIf Trim(CboGroup.Text) = "LIABILITIES" Then
                    CboSubGroup.Text = "SUNDRY CREDITORS"
                    CboCategory.Text = "VENDOR"
                    CboSubGroup_KeyDown(CboSubGroup, e)
                Else
                    CboCategory.Text = "ACCOUNTS"
                    CboSubGroup.Focus()
                End If
            Else
                CboSubGroup.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            With CboGroup
                .Items.Clear()
                .Items.Add("ASSETS")
                .Items.Add("LIABILITIES")
                .Items.Add("INCOMES")
                .Items.Add("EXPENSES")
                .Items.Add("TRADING")
            End With
            SendKeys.Send("{f4}")
        End If
    End Sub

    Private Sub CboGroup_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboGroup.Leave
        BackColorSk(sender, 0)
    End Sub
    ''' <summary>
    ''' Enforces a unique dealer seal among rows whose de is not 'Y'. When Ad is not 1, the row
    ''' whose CusCode equals Ecuscode is left out of the search, so a record can keep its own seal.
    ''' A blank seal skips the check. A match shows a message and keeps focus here; otherwise focus
    ''' moves to Save.
    ''' </summary>
    Private Sub TxtDealerSeal_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtDealerSeal.KeyDown
        Dim Rs As SqlDataReader
        If e.KeyCode = Keys.Enter Then
            If Not Trim(TxtDealerSeal.Text) = "" Then
                If Ad = 1 Then
                    Rs = SKDATA("Select * from AcHeadMaster where isnull(DealerSeal,'')='" & Replace(Trim(TxtDealerSeal.Text), "'", "''") & "' and isnull(de,'')<>'Y'", TranCon)
                Else
                    Rs = SKDATA("Select * from AcHeadMaster where isnull(DealerSeal,'')='" & Replace(Trim(TxtDealerSeal.Text), "'", "''") & "' and isnull(de,'')<>'Y' and CusCode<>" & Ecuscode, TranCon)
                End If

                ' The reader is closed on both paths before the handler continues, so the
                ' connection is not left with an open reader.
                If Rs.Read Then
                    MsgBox("This Dealer Seal Already Exist")
                    Rs.Close()
                    Exit Sub
                End If
                Rs.Close()
            End If
            CmdSave.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Sets BackColor through late binding on an Object, so any control passed in must expose
    ''' BackColor. Pattern 1 gives aqua, and every other value, 0 included, gives white.
    ''' </summary>
    Public Sub BackColorSk(ByVal Str As Object, ByVal Pattern As Integer)
        If Pattern = 1 Then
            Str.backcolor = Color.Aqua
        Else
            Str.backcolor = Color.White
        End If
    End Sub

    Private Sub TxtEmail_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtEmail.TextChanged

    End Sub

    Private Sub TxtPurity_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPurity.Enter
        BackColorSk(sender, 1)
    End Sub
    ''' <summary>
    ''' Enter on purity jumps to the credit amount limit.
    ''' </summary>
    Private Sub TxtPurity_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtPurity.KeyDown
        If e.KeyCode = Keys.Enter Then
            TxtCreditAmtLimit.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Delete removes only the first selected row, then relabels every remaining row from 1. For
    ''' example, rows 1, 2 and 3 with row 2 deleted become 1 and 2. Without a selection, or when the
    ''' list is empty, nothing happens.
    ''' </summary>
    Private Sub ChildBirth_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ChildBirth.KeyDown
        Dim LstViewBirthDayDetails As ListView
        Dim I As Integer
        LstViewBirthDayDetails = ChildBirth
        If e.KeyCode = Keys.Delete And LstViewBirthDayDetails.Items.Count > 0 And LstViewBirthDayDetails.SelectedItems.Count > 0 Then
            LstViewBirthDayDetails.SelectedItems(0).Remove()
            For I = 1 To LstViewBirthDayDetails.Items.Count
                LstViewBirthDayDetails.Items(I - 1).Text = I
            Next
        End If
        LstViewBirthDayDetails = Nothing
    End Sub
    Private Sub TxtPanNo_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPanNo.Enter
        BackColorSk(sender, 1)
    End Sub
    Private Sub TxtPanNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtPanNo.KeyDown
        If e.KeyCode = Keys.Enter Then
            TxtTinNo.Focus()
        End If
    End Sub
    Private Sub TxtPurity_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPurity.Leave
        BackColorSk(sender, 0)
    End Sub
    Private Sub TxtPanNo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPanNo.Leave
        BackColorSk(sender, 0)
    End Sub

    Private Sub cboAgent_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboAgent.Enter
        BackColorSk(sender, 1)
    End Sub
    ''' <summary>
    ''' F1 loads non-deleted customers whose category is AGENT, through MainCon rather than TranCon,
    ''' and opens the list. Enter moves on to the area box.
    ''' </summary>
    Private Sub cboAgent_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboAgent.KeyDown
        If e.KeyCode = Keys.F1 Then
            cboAgent = FillComboBox1(cboAgent, "select CusName Name,CusCode Code from Customer where isnull(de,'')<>'Y' and Category='AGENT' order by Name", MainCon, "", 1)
            cboAgent.Focus()
            SendKeys.Send("{f4}")
            Exit Sub
        ElseIf e.KeyCode = Keys.Enter Then
            CboAreaMaster.Focus()
        End If
    End Sub

    Private Sub TxtPanNo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPanNo.TextChanged

    End Sub

    Private Sub TxtCreditDays_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCreditDays.Enter
        BackColorSk(sender, 1)
    End Sub
    ''' <summary>
    ''' For compcode SRR06, Enter jumps straight to the opening balance. When LstBranch holds
    ''' exactly two items, the second is checked and the key is passed to LstBranch_KeyDown, so
    ''' entry moves past the branch list without a stop. Otherwise the user picks branches in the
    ''' list.
    ''' </summary>
    Private Sub TxtCreditDays_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtCreditDays.KeyDown
        If e.KeyCode = Keys.Enter Then
            If UCase(Trim(compcode)) = "SRR06" Then
                TxtOpening.Focus()
                Exit Sub
            End If
            If LstBranch.Items.Count = 2 Then
                LstBranch.Items(1).Checked = True
                Call LstBranch_KeyDown(LstBranch, e)
            Else
                LstBranch.Focus()
            End If

        End If
    End Sub

    Private Sub CboGroup_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboGroup.SelectedIndexChanged

    End Sub
    Private Sub TxtTinNo_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtTinNo.Enter
        BackColorSk(sender, 1)
    End Sub
    Private Sub TxtTinNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtTinNo.KeyDown
        If e.KeyCode = Keys.Enter Then
            TxtServiceTaxNo.Focus()
        End If
    End Sub
    Private Sub TxtTinNo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtTinNo.Leave
        BackColorSk(sender, 0)
    End Sub

    ''' <summary>
    ''' Once the main form's from-date is later than its to-date, the timer is disabled before the
    ''' message box. This stops further ticks from stacking more messages while the box is open. End
    ''' then terminates the whole application.
    ''' </summary>
    Private Sub SkTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SkTimer.Tick
        If MainForm.DtpFrDate.Value > MainForm.DtpToDate.Value Then
            SkTimer.Enabled = False
            MsgBox("License Expired")
            End
        End If
    End Sub

    Private Sub TxtTinNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtTinNo.TextChanged

    End Sub

    Private Sub TxtServiceTaxNo_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtServiceTaxNo.Enter
        BackColorSk(sender, 1)
    End Sub
    Private Sub TxtServiceTaxNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtServiceTaxNo.KeyDown
        If e.KeyCode = Keys.Enter Then
            TxtCSTNo.Focus()
        End If
    End Sub

    Private Sub TxtCSTNo_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCSTNo.Enter
        BackColorSk(sender, 1)
    End Sub
    ''' <summary>
    ''' For compcode SRR06, the Enter event is passed to cboAgent_KeyDown, which moves focus to the
    ''' area box. The agent field is skipped. Otherwise focus stops on the agent box.
    ''' </summary>
    Private Sub TxtCSTNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtCSTNo.KeyDown
        If e.KeyCode = Keys.Enter Then
            If UCase(Trim(compcode)) = "SRR06" Then
                cboAgent_KeyDown(cboAgent, e)
                Exit Sub
            End If
            cboAgent.Focus()
        End If
    End Sub

    Private Sub TxtCSTNo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCSTNo.Leave
        BackColorSk(sender, 0)
    End Sub


    Private Sub TxtServiceTaxNo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtServiceTaxNo.Leave
        BackColorSk(sender, 0)
    End Sub

    Private Sub cboAgent_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboAgent.Leave
        BackColorSk(sender, 0)
    End Sub

    Private Sub cboAgent_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAgent.SelectedIndexChanged

    End Sub

    Private Sub CboCategory_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboCategory.SelectedIndexChanged

    End Sub

    Private Sub CboBank_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboBank.Enter
        BackColorSk(sender, 1)
    End Sub
    ''' <summary>
    ''' Enter rejects a bank name longer than 30 characters after trimming and keeps focus here. F1
    ''' fills the list with the distinct non-empty bank names of non-deleted customers.
    ''' </summary>
    Private Sub CboBank_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboBank.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Len(Trim(CboBank.Text)) > 30 Then
                MsgBox("Allow 30 Characters Only")
                Exit Sub
            End If
            TxtBankAcNo.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            CboBank = FillComboBoxNormal(CboBank, "select distinct BankName Name from Customer where isnull(de,'')<>'Y' and isnull(BankName,'')<>'' order by BankName", MainCon, "")
            SendKeys.Send("{f4}")
            Exit Sub
        End If
    End Sub
    Private Sub CboBank_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboBank.Leave
        BackColorSk(sender, 0)
    End Sub

    Private Sub CboBank_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboBank.SelectedIndexChanged

    End Sub

    Private Sub TxtBankAcNo_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtBankAcNo.Enter
        BackColorSk(sender, 1)
    End Sub
    Private Sub TxtBankAcNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtBankAcNo.KeyDown
        If e.KeyCode = Keys.Enter Then
            TxtIFSCCode.Focus()
        End If
    End Sub
    Private Sub TxtBankAcNo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtBankAcNo.Leave
        BackColorSk(sender, 0)
    End Sub

    Private Sub TxtBankAcNo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtBankAcNo.TextChanged

    End Sub

    Private Sub TxtIFSCCode_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtIFSCCode.Enter
        BackColorSk(sender, 1)
    End Sub
    Private Sub TxtIFSCCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtIFSCCode.KeyDown
        If e.KeyCode = Keys.Enter Then
            CboCategory.Focus()
        End If
    End Sub
    Private Sub TxtCreditDays_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCreditDays.Leave
        BackColorSk(sender, 0)
    End Sub

    Private Sub TxtCreditDays_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCreditDays.TextChanged

    End Sub

    Private Sub TxtContactPerson_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtContactPerson.Enter
        BackColorSk(sender, 1)
    End Sub
    ''' <summary>
    ''' Enter walks the chain contact person, contact number, PAN, TIN, service tax number, CST
    ''' number, agent, then area. Changing one handler's target reroutes the rest of this chain.
    ''' </summary>
    Private Sub TxtContactPerson_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtContactPerson.KeyDown
        If e.KeyCode = Keys.Enter Then
            TxtContactNo.Focus()
        End If
    End Sub

    Private Sub TxtContactNo_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtContactNo.Enter
        BackColorSk(sender, 1)
    End Sub
    Private Sub TxtContactNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtContactNo.KeyDown
        If e.KeyCode = Keys.Enter Then
            TxtPanNo.Focus()
        End If
    End Sub
    Private Sub TxtContactNo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtContactNo.Leave
        BackColorSk(sender, 0)
    End Sub
    Private Sub TxtContactPerson_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtContactPerson.Leave
        BackColorSk(sender, 0)
    End Sub

    Private Sub CboSubGroup_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboSubGroup.SelectedIndexChanged

    End Sub

    Private Sub CboSalutation_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboSalutation.Leave
        BackColorSk(sender, 0)
    End Sub

    Private Sub CboSalutation_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboSalutation.SelectedIndexChanged

    End Sub

    Private Sub TxtCo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtCo.TextChanged

    End Sub

    Private Sub TxtDoorNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtDoorNo.TextChanged

    End Sub

    Private Sub TxtAddress1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtAddress1.TextChanged

    End Sub

    Private Sub TxtAddress2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtAddress2.TextChanged

    End Sub

    Private Sub TxtAddress3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtAddress3.TextChanged

    End Sub

    Private Sub CboArea_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboArea.SelectedIndexChanged

    End Sub

    Private Sub CboCity_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboCity.SelectedIndexChanged

    End Sub

    Private Sub TxtPincode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtPincode.TextChanged

    End Sub

    Private Sub TxtPhone_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtPhone.TextChanged

    End Sub

    Private Sub TxtCellNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtCellNo.TextChanged

    End Sub

    Private Sub TxtContactPerson_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtContactPerson.TextChanged

    End Sub

    Private Sub TxtContactNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtContactNo.TextChanged

    End Sub

    Private Sub TxtServiceTaxNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtServiceTaxNo.TextChanged

    End Sub

    Private Sub TxtCSTNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtCSTNo.TextChanged

    End Sub

    Private Sub TxtIFSCCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtIFSCCode.Leave
        BackColorSk(sender, 0)
    End Sub

    Private Sub TxtIFSCCode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtIFSCCode.TextChanged

    End Sub

    Private Sub TxtPurity_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtPurity.TextChanged

    End Sub

    Private Sub TxtDealerSeal_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtDealerSeal.TextChanged

    End Sub

    Private Sub CboProject_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboProject.Leave
        BackColorSk(sender, 0)
    End Sub

    ''' <summary>
    ''' ProjectC is reset before the designer builds the controls. After that, the form is made an
    ''' MDI child of MainForm, which must be an MDI container for that assignment to succeed, and
    ''' MainForm is shown.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        ProjectC = 0

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        MdiParent = MainForm
        MainForm.Show()
    End Sub

    Private Sub CboAreaMaster_EnabledChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboAreaMaster.EnabledChanged

    End Sub

    Private Sub CboAreaMaster_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboAreaMaster.Enter
        BackColorSk(sender, 1)
    End Sub
    ''' <summary>
    ''' Enter moves to the area order field. F1 loads only areas whose active flag is not 'N' and
    ''' opens the list.
    ''' </summary>
    Private Sub CboAreaMaster_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboAreaMaster.KeyDown
        If e.KeyCode = Keys.Enter Then
            TxtAreaOrder.Focus()
            Exit Sub
        ElseIf e.KeyCode = Keys.F1 Then
            CboAreaMaster = FillComboBox1(CboAreaMaster, "Select AreaName Name,AreaCode code from AreaMaster where isnull(active,'')<>'N'", MainCon, "", 0)
            SendKeys.Send("{f4}")
            Exit Sub
        End If
    End Sub
    Private Sub CboAreaMaster_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboAreaMaster.Leave
        BackColorSk(sender, 0)
    End Sub

    Private Sub Label31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label31.Click

    End Sub

    Private Sub CboProject_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboProject.SelectedIndexChanged

    End Sub
    Private Sub TxtTnGstNo_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtTnGstNo.Enter
        BackColorSk(sender, 1)
    End Sub
    ''' <summary>
    ''' Enter on the TN GST number continues to the first license name, which leads on to the
    ''' second.
    ''' </summary>
    Private Sub TxtTnGstNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtTnGstNo.KeyDown
        If e.KeyCode = Keys.Enter Then
            TxtLicenseName1.Focus()
        End If
    End Sub
    Private Sub TxtTnGstNo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtTnGstNo.Leave
        BackColorSk(sender, 0)
    End Sub

    Private Sub TxtLicenseName1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtLicenseName1.Enter
        BackColorSk(sender, 1)
    End Sub
    Private Sub TxtLicenseName1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtLicenseName1.KeyDown
        If e.KeyCode = Keys.Enter Then
            TxtLicenseName2.Focus()
        End If
    End Sub
End Class
