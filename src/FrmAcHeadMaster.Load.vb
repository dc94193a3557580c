' Sets up the account-head master form when it loads, and handles keyboard navigation for the
' project list and the party-name box. The load handler sizes the form and fills the fixed pick
' lists. It also fills the subgroup, agent, project and branch lists from the database, and shows
' or hides fields depending on compcode. Pressing Enter in TxtName checks the customer table for a
' row with the same name. The rules for that check depend on DublicateCusNameAllow and ad. Focus
' then moves on, and for some groups it jumps ahead by calling TxtCreditDays_KeyDown directly.
Imports System.Data.SqlClient

Partial Public Class FrmAcHeadMaster
    Inherits System.Windows.Forms.Form

    Private Sub FrmAcHeadMaster_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Puts the form at a fixed 1020 by 685 size in the top-left corner of the screen.
        Me.Width = 1020
        Me.Height = 685
        Me.Left = 0
        Me.Top = 0
        ' KeyPreview lets the form see key presses before the focused control does, so any
        ' form-level key handling also runs while a field has focus.
        Me.KeyPreview = True
        With CboGroup
            .Items.Clear()
            .Items.Add("ASSETS")
            .Items.Add("LIABILITIES")
            .Items.Add("INCOMES")
            .Items.Add("EXPENSES")
            .Items.Add("TRADING")
        End With

        ' The opening-type label, combo and amount box are only shown when the trimmed,
        ' upper-cased compcode is SRR06; every other code hides them.
        If UCase(Trim(compcode)) = "SRR06" Then
            Label33.Visible = True
            CboOpeningType.Visible = True
            TxtOpening.Visible = True

        Else
            Label33.Visible = False
            CboOpeningType.Visible = False
            TxtOpening.Visible = False
        End If
        ' Refresh repaints the controls straight away instead of waiting for the next paint cycle.
        Label33.Refresh()
        CboOpeningType.Refresh()
        TxtOpening.Refresh()

        Dim str As String
        ' Subgroups already stored on undeleted heads are joined with a fixed list of standard
        ' names. Because this uses UNION, not UNION ALL, a stored subgroup that matches a fixed
        ' name shows up only once.
        str = "select distinct AcSubgroup Name from AcHeadMaster where isnull(de,'')<>'Y' "
        str = str & " Union Select 'BANK ACCOUNTS' AcSubgroup"
        str = str & " Union Select 'BANK OCC A/C'"
        str = str & " Union Select 'BANK OD A/C'"
        str = str & " Union Select 'CAPITAL ACCOUNT'"
        str = str & " Union Select 'CASH-IN-HAND'"
        str = str & " Union Select 'CURRENT ASSETS'"
        str = str & " Union Select 'CURRENT LIABILITIES'"
        str = str & " Union Select 'DEPOSITS-ASSET'"
        str = str & " Union Select 'EXPENSES-DIRECT'"
        str = str & " Union Select 'INCOMES-DIRECT'"
        str = str & " Union Select 'DUTIES AND TAXES'"
        str = str & " Union Select 'FIXED ASSETS'"
        str = str & " Union Select 'EXPENSES-INDIRECT'"
        str = str & " Union Select 'INCOMES-INDIRECT'"
        str = str & " Union Select 'INVESTMENTS'"
        str = str & " Union Select 'LOAND AND ADVANCES-ASSET'"
        str = str & " Union Select 'LOANS-LIABILITY'"
        str = str & " Union Select 'MISC.EXPENSES-ASSET'"
        str = str & " Union Select 'PROVISIONS'"
        str = str & " Union Select 'PURCHASE ACCOUNTS'"
        str = str & " Union Select 'RESERVES AND SURPLUS'"
        str = str & " Union Select 'RETAINED EARNINGS'"
        str = str & " Union Select 'SALES ACCOUNTS'"
        str = str & " Union Select 'SECURED LOANS'"
        str = str & " Union Select 'STOCK-IN-HAND'"
        str = str & " Union Select 'STOCK TRANSFER INWARD'"
        str = str & " Union Select 'STOCK TRANSFER OUTWARD'"
        str = str & " Union Select 'SUNDRY CREDITORS'"
        str = str & " Union Select 'SUNDRY DEBTORS'"
        str = str & " Union Select 'SUSPENSE A/C'"
        str = str & " Union Select 'UN SECURED LOANS'"

        str = str & " ORDER BY AcSubGroup"
        CboSubGroup = FillComboBoxNormal(CboSubGroup, str, TranCon, "")

        ' SRR01 and CCCCC get the LOCAL and OUT STATE choices and a visible GroupBox2. Other codes
        ' get a single blank item, so CboLocal still has one entry while its group stays hidden.
        If UCase(Trim(compcode)) = "SRR01" Or UCase(Trim(compcode)) = "CCCCC" Then
            With CboLocal
                .Items.Clear()
                .Items.Add("LOCAL")
                .Items.Add("OUT STATE")
            End With
            GroupBox2.Visible = True
        Else
            With CboLocal
                .Items.Clear()
                .Items.Add("")
            End With
            GroupBox2.Visible = False
        End If
        GroupBox2.Refresh()
        ' CusFrame starts hidden; each branch of the TxtName Enter handler also hides it again.
        CusFrame.Visible = False

        StrToolTip.SetToolTip(cboAgent, "F1 - Refresh")
        ' The agent list takes only undeleted customers whose Category is AGENT.
        cboAgent = FillComboBox1(cboAgent, "select CusName Name,CusCode Code from Customer where isnull(de,'')<>'Y' and Category='AGENT' order by Name", MainCon, "", 1)
        ' Projects are listed unless Active is N; a null Active counts as active because of
        ' isnull. The same query runs again when F1 is pressed in CboProject_KeyDown.
        CboProject = FillListView(CboProject, 560, "select ProjectName Name,ProjectCode Code from Project where isnull(Active,'')<>'N' Order By ProjectCode", MainCon, "ALL")

        ' For these company codes, the branch list is limited to the codes in the MULTYBRANCHCODE
        ' parameter text, which is placed as-is inside "in(...)". If that text is blank,
        ' Val(DefaultBranch) is used instead. For example, a parameter of "3,5" gives in(3,5), and
        ' a blank parameter with DefaultBranch "2" gives in(2).
        If UCase(Trim(compcode)) = "SRR09" Or UCase(Trim(compcode)) = "SRR13" Or UCase(Trim(compcode)) = "SRR14" Or UCase(Trim(compcode)) = "SRR15" Or UCase(Trim(compcode)) = "SRR16" _
        Or UCase(Trim(compcode)) = "SRR17" Or UCase(Trim(compcode)) = "SRR18" Or UCase(Trim(compcode)) = "SRR19" Or UCase(Trim(compcode)) = "SRR20" Then
            LstBranch = FillListView(LstBranch, 550, "Select Branch Name,BranchCode Code from Branch where isnull(active,'')<>'N' and BranchCode in(" & IIf(Trim(SKPARAMCONTROL("MULTYBRANCHCODE", "ParamText")) = "", Val(DefaultBranch), Trim(SKPARAMCONTROL("MULTYBRANCHCODE", "ParamText"))) & ") ", MainCon, "ALL")
        Else
            ' Outside head office, only the branch whose compcode matches the current one is
            ' loaded. Head office loads every active branch, with a different caption string for
            ' the ALL entry.
            If HeadOffice = False Then
                LstBranch = FillListView(LstBranch, 550, "select Branch Name,BranchCode Code from Branch where isnull(Active,'')<>'N' and branchcode=(select BranchCode from Branch where compcode='" & Trim(compcode) & "')", MainCon, "ALL")

            Else
                LstBranch = FillListView(LstBranch, 550, "select Branch Name,BranchCode Code from Branch where isnull(Active,'')<>'N' ", MainCon, "ALL                 BRANCH NAME")
            End If
        End If
        With ChildBirth
            .Clear()
            ' The No column is only 1 pixel wide, so it carries a value without really being
            ' visible.
            .Columns.Add("No", 1, HorizontalAlignment.Center)
            .Columns.Add("           Member's Name", 205, HorizontalAlignment.Left)
            .Columns.Add(" BirthDate", 90, HorizontalAlignment.Left)
            .Columns.Add(" Member   ", 90, HorizontalAlignment.Left)
            .Columns.Add(" BloodGroup", 90, HorizontalAlignment.Left)
            .Columns.Add(" Occupation", 90, HorizontalAlignment.Left)
            .Columns.Add("  Wed_Date", 90, HorizontalAlignment.Left)
        End With
        With GBPersonal
            .Top = 59
            .Left = 275
            .Height = 435
            .Width = 332
        End With
        With CboSalutation
            .Items.Clear()
            .Items.Add("Mr")
            .Items.Add("Mrs")
            .Items.Add("Miss")
            .Items.Add("Dr")
            .Items.Add("Master")
            .Items.Add("Baby")
            .Items.Add("Mr/Mrs")
            ' The trailing empty item lets the user pick no salutation.
            .Items.Add("")
        End With
    End Sub

    Private Sub CboProject_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles CboProject.Enter
        BackColorSk(sender, 1)
    End Sub
    Private Sub CboProject_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles CboProject.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter is refused until at least one project is checked, and focus stays in the list.
            If CboProject.CheckedItems.Count = 0 Then
                MsgBox("Invalid Selection")
                Exit Sub
            End If
            ' SRR01 and CCCCC go next to the GST number box, which sits in the GroupBox2 that only
            ' those codes show. All other codes go to the dealer seal box.
            If UCase(Trim(compcode)) = "SRR01" Or UCase(Trim(compcode)) = "CCCCC" Then
                TxtTnGstNo.Focus()
            Else
                TxtDealerSeal.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            CboProject = FillListView(CboProject, 560, "select ProjectName Name,ProjectCode Code from Project where isnull(Active,'')<>'N' Order By ProjectCode", MainCon, "ALL")
        End If
    End Sub
    Private Sub TxtName_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TxtName.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' A blank name is replaced with %% and highlighted. Because the next test excludes %%,
            ' no duplicate lookup runs, and focus stays in TxtName for further typing.
            If Trim(TxtName.Text) = "" Then
                TxtName.Text = "%%"
                TxtName.SelectionStart = 0 : TxtName.SelectionLength = Len(TxtName.Text)
            End If
            If Trim(TxtName.Text) <> "" And Trim(TxtName.Text) <> "%%" Then
                ' When duplicate names are allowed, a match only triggers a warning if ad is 1,
                ' and the user can answer Yes to keep the name. If ad is anything else, the match
                ' is ignored and the code takes the no-duplicate path below.
                If DublicateCusNameAllow = True Then
                    MainForm.rs = New DataTable
                    MainForm.StrSql = New SqlCommand("select distinct rno,cusname,doorno,add1,area,city,cuscode from customer where isnull(de,'')<>'Y' and cusname =@cusname order by cusname", MainCon)
                    MainForm.StrSql.Parameters.AddWithValue("@cusname", Trim(TxtName.Text))
                    ' A ConnectionState that is not Closed converts to True, so the connection is
                    ' closed first and the Open call that follows always starts from a closed
                    ' state.
                    If MainForm.StrSql.Connection.State Then MainForm.StrSql.Connection.Close()
                    MainForm.StrSql.Connection.Open()
                    MainForm.StrSql.ExecuteNonQuery()
                    MainForm.RSS = MainForm.StrSql.ExecuteReader
                    If MainForm.RSS.Read = True And ad = 1 Then
                        If MsgBox("Party_Name Already Exists Are You Accept", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                            CusFrame.Visible = False
                            TxtName.Focus()
                        Else
                            CusFrame.Visible = False
                            ' For EXPENSES, TRADING and INCOMES heads, the party fields get
                            ' default values: category ACCOUNTS, purity 0, and blank seal and
                            ' credit days. The credit-days Enter handler is then called with this
                            ' same key event, so the form moves on as if Enter had been pressed
                            ' there. Other groups continue to the Tamil name box.
                            If Trim(CboGroup.Text) = "EXPENSES" Or Trim(CboGroup.Text) = "TRADING" Or Trim(CboGroup.Text) = "INCOMES" Then
                                CboCategory.Text = "ACCOUNTS"
                                TxtPurity.Text = 0
                                TxtDealerSeal.Text = ""
                                TxtCreditDays.Text = ""
                                TxtCreditDays_KeyDown(TxtCreditDays, e)
                            Else
                                TxtTamilName.Focus()
                            End If
                        End If
                    Else
                        CusFrame.Visible = False
                        If Trim(CboGroup.Text) = "EXPENSES" Or Trim(CboGroup.Text) = "TRADING" Or Trim(CboGroup.Text) = "INCOMES" Then
                            CboCategory.Text = "ACCOUNTS"
                            TxtPurity.Text = 0
                            TxtDealerSeal.Text = ""
                            TxtCreditDays.Text = ""
                            TxtCreditDays_KeyDown(TxtCreditDays, e)
                        Else
                            TxtTamilName.Focus()
                        End If
                    End If
                Else
                    ' When duplicates are not allowed and ad is 1, any undeleted customer with the
                    ' same name blocks the entry, and focus returns to TxtName.
                    If ad = 1 Then
                        MainForm.rs = New DataTable
                        MainForm.StrSql = New SqlCommand("select distinct rno,cusname,doorno,add1,area,city,cuscode from customer where isnull(de,'')<>'Y' and cusname =@cusname order by cusname", MainCon)
                        MainForm.StrSql.Parameters.AddWithValue("@cusname", Trim(TxtName.Text))
                        If MainForm.StrSql.Connection.State Then MainForm.StrSql.Connection.Close()
                        MainForm.StrSql.Connection.Open()
                        MainForm.StrSql.ExecuteNonQuery()
                        MainForm.RSS = MainForm.StrSql.ExecuteReader
                        If MainForm.RSS.Read = True Then
                            MsgBox("Party_Name Already Exists", MsgBoxStyle.OkOnly)
                            CusFrame.Visible = False
                            TxtName.Focus()
                        Else
                            CusFrame.Visible = False
                            If Trim(CboGroup.Text) = "EXPENSES" Or Trim(CboGroup.Text) = "TRADING" Or Trim(CboGroup.Text) = "INCOMES" Then
                                CboCategory.Text = "ACCOUNTS"
                                TxtPurity.Text = 0
                                TxtDealerSeal.Text = ""
                                TxtCreditDays.Text = ""
                                TxtCreditDays_KeyDown(TxtCreditDays, e)
                            Else
                                TxtTamilName.Focus()
                            End If
                        End If
                    Else
                        MainForm.rs = New DataTable
                        ' In the other mode, customer codes listed in Ecuscode are left out of the
                        ' match, so those rows are not counted as duplicates of the name being
                        ' entered. Ecuscode is inserted into the SQL text as-is, so it must
                        ' already be a valid comma-separated list.
                        MainForm.StrSql = New SqlCommand("select distinct rno,cusname,doorno,add1,area,city,cuscode from customer where isnull(de,'')<>'Y' and cusname =@cusname and Cuscode not in(" & Ecuscode & ") order by cusname", MainCon)
                        MainForm.StrSql.Parameters.AddWithValue("@cusname", Trim(TxtName.Text))
                        If MainForm.StrSql.Connection.State Then MainForm.StrSql.Connection.Close()
                        MainForm.StrSql.Connection.Open()
                        MainForm.StrSql.ExecuteNonQuery()
                        MainForm.RSS = MainForm.StrSql.ExecuteReader
                        If MainForm.RSS.Read = True Then
                            MsgBox("Party_Name Already Exists", MsgBoxStyle.OkOnly)
                            CusFrame.Visible = False
                            TxtName.Focus()
                            Exit Sub
                        Else
                            CusFrame.Visible = False
                            If Trim(CboGroup.Text) = "EXPENSES" Or Trim(CboGroup.Text) = "TRADING" Or Trim(CboGroup.Text) = "INCOMES" Then
                                CboCategory.Text = "ACCOUNTS"
                                TxtPurity.Text = 0
                                TxtDealerSeal.Text = ""
                                TxtCreditDays.Text = ""
                                TxtCreditDays_KeyDown(TxtCreditDays, e)
                            Else
                                TxtTamilName.Focus()
                            End If
                        End If
                    End If
                End If
            End If
        ElseIf e.KeyCode = Keys.Down And cusflx.Items.Count > 0 Then
            cusflx.Items(0).Selected = True
            cusflx.Focus()
        ElseIf e.KeyCode = Keys.F1 And cusflx.Items.Count > 0 Then
            cusflx.Items(0).Selected = True
            cusflx.Focus()
        End If
    End Sub
End Class
