Partial Public Class FrmAcHeadMaster
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' On entry BackColorSk is called with 1, and the Leave handler calls it with 0, so the two
    ''' handlers always run as a pair around the time the box has focus.
    ''' </summary>
    Private Sub CboSubGroup_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboSubGroup.Enter
        BackColorSk(sender, 1)
    End Sub
    ''' <summary>
    ''' Enter moves focus on after a length check, and F1 rebuilds the drop-down list of subgroups
    ''' for the group currently shown in CboGroup.
    ''' </summary>
    Private Sub CboSubGroup_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboSubGroup.KeyDown
        Dim str As String
        If e.KeyCode = Keys.Enter Then
            ' Text over 50 characters after trimming is refused with a message, and focus stays in
            ' the box so the user can shorten it.
            If Len(Trim(CboSubGroup.Text)) > 50 Then
                MsgBox("Not Allow More than 50 Characters")
                Exit Sub
            End If
            ' An empty subgroup sends the user back to CboSalutation, and a filled one moves on to
            ' CboSubLedger.
            If Trim(CboSubGroup.Text) = "" Then
                CboSalutation.Focus()
            Else
                CboSubLedger.Focus()
            End If
            ' This check runs after the focus change above, so for these two company codes TxtName
            ' takes focus whatever the subgroup held.
            If UCase(Trim(compcode)) = "SRR50" Or UCase(Trim(compcode)) = "SRR49" Then
                TxtName.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            
            ' Any single quote in the group name is doubled so the name stays one SQL string
            ' literal, for example O'NEIL becomes O''NEIL.
            str = "select distinct AcSubgroup Name from AcHeadMaster where isnull(de,'')<>'Y' and AcGroup='" & Replace(Trim(CboGroup.Text), "'", "''") & "' "
            ' For the five known groups, fixed subgroup names are added with UNION, so they appear
            ' even before any account uses them, and UNION drops any that already come back from
            ' the table.
            If Trim(CboGroup.Text) = "ASSETS" Then
                str = str & " Union Select 'BANK ACCOUNTS' AcSubgroup"
                str = str & " Union Select 'CASH-IN-HAND'"
                str = str & " Union Select 'CURRENT ASSETS'"
                str = str & " Union Select 'DEPOSITS-ASSET'"
                str = str & " Union Select 'FIXED ASSETS'"
                str = str & " Union Select 'INVESTMENTS'"
                str = str & " Union Select 'LOAND AND ADVANCES-ASSET'"
                str = str & " Union Select 'STOCK-IN-HAND'"
                str = str & " Union Select 'SUNDRY DEBTORS'"

            ElseIf Trim(CboGroup.Text) = "LIABILITIES" Then
                str = str & " Union Select 'BANK OCC A/C'"
                str = str & " Union Select 'BANK OD A/C'"
                str = str & " Union Select 'CAPITAL ACCOUNT'"
                str = str & " Union Select 'CURRENT LIABILITIES'"
                str = str & " Union Select 'DUTIES AND TAXES'"
                str = str & " Union Select 'LOANS-LIABILITY'"
                str = str & " Union Select 'PROVISIONS'"
                str = str & " Union Select 'RESERVES AND SURPLUS'"
                str = str & " Union Select 'SECURED LOANS'"
                str = str & " Union Select 'SUNDRY CREDITORS'"
                str = str & " Union Select 'UN SECURED LOANS'"

            ElseIf Trim(CboGroup.Text) = "INCOMES" Then
                str = str & " Union Select 'INCOMES-DIRECT'"
                str = str & " Union Select 'INCOMES-INDIRECT'"

            ElseIf Trim(CboGroup.Text) = "EXPENSES" Then
                str = str & " Union Select 'EXPENSES-DIRECT'"
                str = str & " Union Select 'EXPENSES-INDIRECT'"
                str = str & " Union Select 'MISC.EXPENSES-ASSET'"

            ElseIf Trim(CboGroup.Text) = "TRADING" Then
                str = str & " Union Select 'PURCHASE ACCOUNTS'"
                str = str & " Union Select 'RETAINED EARNINGS'"
                str = str & " Union Select 'SALES ACCOUNTS'"
                str = str & " Union Select 'STOCK TRANSFER INWARD'"
                str = str & " Union Select 'STOCK TRANSFER OUTWARD'"
                str = str & " Union Select 'SUSPENSE A/C'"

            End If
            ' The sort is applied once to the combined list, after the last UNION, so stored and
            ' fixed names come back mixed in one order.
            str = str & " ORDER BY AcSubGroup"
            ' FillComboBoxNormal gets the combo, the query and TranCon, and its result is assigned
            ' back to CboSubGroup.
            CboSubGroup = FillComboBoxNormal(CboSubGroup, str, TranCon, "")
            ' F4 is sent to the focused combo so the freshly filled list drops open without a
            ' second key press.
            SendKeys.Send("{f4}")
        End If
    End Sub
    Private Sub CboSubGroup_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CboSubGroup.KeyPress
    End Sub
    Private Sub CboSubGroup_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboSubGroup.Leave
        BackColorSk(sender, 0)
    End Sub
    Private Sub cusflx_ItemMouseHover(ByVal sender As Object, ByVal e As System.Windows.Forms.ListViewItemMouseHoverEventArgs) Handles cusflx.ItemMouseHover

    End Sub
    ''' <summary>
    ''' Enter on a customer row loads that customer's full record into the form and starts editing,
    ''' Escape closes the list, and a letter key picks a row relative to the top visible item.
    ''' </summary>
    Private Sub cusflx_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cusflx.KeyDown
        Dim Index As Integer
        Dim K As Integer
        ' From here on, a statement that raises an error ends the handler at ErrExit, so the edit
        ' step does not start from a partly loaded customer.
        On Error GoTo ErrExit
        If e.KeyCode = Keys.Enter Then
            ad = 7

            With cusflx
                ' A row is loaded only when its name column (sub-item 1) is not blank and its code
                ' column (sub-item 6) is above zero; with no selected row, SelectedItems(0) raises
                ' an error and the handler ends at ErrExit.
                If Trim(.SelectedItems(0).SubItems(1).Text) <> "" And Val(.SelectedItems(0).SubItems(6).Text) > 0 Then
                    ' The opening balance adds R amounts and subtracts other amounts over the
                    ' customer's non-deleted OpeningBal rows, and the area and agent names are
                    ' looked up by code in the MAINDB database.
                    MainForm.RSS = SKDATA("select B.CusOrder,NameT,(select sum(case when RecIss='R' then Amount else -Amount end) from OpeningBal where CusCode=b.cuscode and isnull(de,'')<>'Y') OpeningBal,AcSubLedGroup,B.AreaCode,LocalOutState,TnGSTNo," & _
                "LicenceName1,LicenceName2,LicenceNo1,LicenceNo2,LicenceNo3,LicenceNo4,LicenceNo5,LicenceNo6,LicenceNo1ExpDate,LicenceNo2ExpDate,LicenceNo3ExpDate,LicenceNo4ExpDate," & _
                "LicenceNo5ExpDate,LicenceNo6ExpDate,ContactPersonCell,ContactPerson,(Select Top 1 AreaName from " & MAINDB & ".dbo.AreaMaster where AreaCode=b.AreaCode) AreaName," & _
                 "(Select Top 1 CusName from " & MAINDB & ".dbo.Customer where CusCode=b.AgentCode) AgentName,B.AgentCode,BankName,BankAcNo,IFSCCode,b.Category,CSTNo,ServiceTaxNo," & _
                 "TinNo,CreditDays,PanNo,Salutation,acgroup,isnull(a.baddebts,'N') baddebts,DealerSeal,Purity,b.cuscode,b.cusname,b.add1,b.add2,b.add3,b.doorno,b.area,b.city,B.State,b.cof,b.pincode," & _
                 "b.phone,b.cell,b.email,AcSubGroup,b.branch,B.CreditAmtLimit from " & MAINDB & ".dbo.Customer b left join AcHeadMaster a on a.cuscode=b.cuscode where b.cuscode=" & _
                 Val(.SelectedItems(0).SubItems(6).Text), TranCon)

                    If MainForm.RSS.Read = True Then
                        TxtOpening.Text = MainForm.RSS.Item("OpeningBal") & ""
                        ' The sign picks the balance type, for example -1500 shows as 1500 DEBIT,
                        ' while 0 or a null sum (empty text, Val gives 0) shows as CREDIT.
                        If Val(TxtOpening.Text) >= 0 Then
                            CboOpeningType.Text = "CREDIT"
                        Else
                            TxtOpening.Text = Val(TxtOpening.Text) * -1
                            CboOpeningType.Text = "DEBIT"
                        End If
                        TxtName.Text = MainForm.RSS.Item("cusname") & ""
                        CboSalutation.Text = MainForm.RSS.Item("Salutation") & ""
                        CboGroup.Text = MainForm.RSS.Item("AcGroup") & ""
                        CboSubGroup.Text = MainForm.RSS.Item("AcSubGroup") & ""
                        CboSubLedger.Text = MainForm.RSS.Item("AcSubLedGroup") & ""
                        TxtCo.Text = MainForm.RSS.Item("cof") & ""
                        TxtTamilName.Text = MainForm.RSS.Item("NameT") & ""
                        TxtDoorNo.Text = MainForm.RSS.Item("doorno") & ""
                        TxtAddress1.Text = MainForm.RSS.Item("add1") & ""
                        TxtAddress2.Text = MainForm.RSS.Item("add2") & ""
                        TxtAddress3.Text = MainForm.RSS.Item("add3") & ""
                        CboArea.Text = MainForm.RSS.Item("area") & ""
                        CboCity.Text = MainForm.RSS.Item("city") & ""
                        CboState.Text = MainForm.RSS.Item("State") & ""
                        TxtPincode.Text = MainForm.RSS.Item("pincode") & ""
                        TxtPhone.Text = MainForm.RSS.Item("phone") & ""
                        TxtCellNo.Text = MainForm.RSS.Item("cell") & ""
                        TxtAreaOrder.Text = MainForm.RSS.Item("CusOrder") & ""
                        TxtTnGstNo.Text = MainForm.RSS.Item("TnGSTNo") & ""
                        TxtLicenseName1.Text = MainForm.RSS.Item("LicenceName1") & ""
                        TxtLicenseName2.Text = MainForm.RSS.Item("LicenceName2") & ""
                        TxtLicenseNo1.Text = MainForm.RSS.Item("LicenceNo1") & ""
                        TxtLicenseNo2.Text = MainForm.RSS.Item("LicenceNo2") & ""
                        TxtLicenseNo3.Text = MainForm.RSS.Item("LicenceNo3") & ""
                        TxtLicenseNo4.Text = MainForm.RSS.Item("LicenceNo4") & ""
                        TxtLicenseNo5.Text = MainForm.RSS.Item("LicenceNo5") & ""
                        TxtLicenseNo6.Text = MainForm.RSS.Item("LicenceNo6") & ""
                        ' A picker is set only when its expiry date is present, so an empty date
                        ' leaves that picker at the value it already had.
                        If Trim(MainForm.RSS.Item("LicenceNo1ExpDate") & "") <> "" Then DtpLicDate1.Value = Format(MainForm.RSS.Item("LicenceNo1ExpDate"), "dd/MMM/yyyy")
                        If Trim(MainForm.RSS.Item("LicenceNo2ExpDate") & "") <> "" Then DtpLicDate2.Value = Format(MainForm.RSS.Item("LicenceNo2ExpDate"), "dd/MMM/yyyy")
                        If Trim(MainForm.RSS.Item("LicenceNo3ExpDate") & "") <> "" Then DtpLicDate3.Value = Format(MainForm.RSS.Item("LicenceNo3ExpDate"), "dd/MMM/yyyy")
                        If Trim(MainForm.RSS.Item("LicenceNo4ExpDate") & "") <> "" Then DtpLicDate4.Value = Format(MainForm.RSS.Item("LicenceNo4ExpDate"), "dd/MMM/yyyy")
                        If Trim(MainForm.RSS.Item("LicenceNo5ExpDate") & "") <> "" Then DtpLicDate5.Value = Format(MainForm.RSS.Item("LicenceNo5ExpDate"), "dd/MMM/yyyy")
                        If Trim(MainForm.RSS.Item("LicenceNo6ExpDate") & "") <> "" Then DtpLicDate6.Value = Format(MainForm.RSS.Item("LicenceNo6ExpDate"), "dd/MMM/yyyy")
                        CboLocal.Text = MainForm.RSS.Item("LocalOutState") & ""
                        TxtContactPerson.Text = MainForm.RSS.Item("ContactPerson") & ""
                        TxtContactNo.Text = MainForm.RSS.Item("ContactPersonCell") & ""
                        TxtEmail.Text = MainForm.RSS.Item("email") & ""
                        CboCategory.Text = MainForm.RSS.Item("category") & ""
                        ' Agent and area are shown as name, a backtick, then code, for example a
                        ' name with code 12 gives name`12; with both values null the box shows
                        ' only the backtick.
                        cboAgent.Text = MainForm.RSS.Item("AgentName") & "" & "`" & MainForm.RSS.Item("AgentCode") & ""
                        CboAreaMaster.Text = MainForm.RSS.Item("AreaName") & "" & "`" & MainForm.RSS.Item("AreaCode") & ""
                        TxtDealerSeal.Text = MainForm.RSS.Item("DealerSeal") & ""
                        ' EdiBranch keeps the customer's branch as a number, and Val turns an
                        ' empty or null value into 0.
                        EdiBranch = Val(MainForm.RSS.Item("Branch") & "")
                        TxtPurity.Text = MainForm.RSS.Item("purity") & ""

                        ' Val makes these boxes show 0 when the stored value is null, unlike the
                        ' plain text fields that become empty.
                        TxtCreditDays.Text = Val(MainForm.RSS.Item("CreditDays") & "")
                        TxtCreditAmtLimit.Text = Val(MainForm.RSS.Item("CreditAmtLimit") & "")
                        ' As with the fields above, a null here clears the box.
                        TxtPanNo.Text = MainForm.RSS.Item("PanNo") & ""
                        TxtTinNo.Text = MainForm.RSS.Item("TinNo") & ""
                        TxtServiceTaxNo.Text = MainForm.RSS.Item("ServiceTaxNo") & ""
                        TxtCSTNo.Text = MainForm.RSS.Item("CSTNo") & ""
                        CboBank.Text = MainForm.RSS.Item("BankName") & ""
                        TxtIFSCCode.Text = MainForm.RSS.Item("IFSCCode") & ""
                        TxtBankAcNo.Text = MainForm.RSS.Item("BankAcNo") & ""

                        ' The box is cleared first so a tick left from an earlier customer does
                        ' not carry over.
                        chkBadDebts.Checked = False
                        ' Ecuscode holds the loaded customer's code, and the project and branch
                        ' queries below use it.
                        Ecuscode = MainForm.RSS.Item("cuscode")
                        ' The query already turns a missing AcHeadMaster row into N, and here only
                        ' Y, in any case and with spaces trimmed, ticks the box.
                        If IIf(MainForm.RSS.Item("baddebts") & "" = "", "", UCase(Trim(MainForm.RSS.Item("baddebts")))) = "Y" Then chkBadDebts.Checked = True

                        ' Only active projects and branches that have an active LinkAcHead row for
                        ' this customer are listed, both read through MainCon.
                        CboProject = FillListView(CboProject, 560, "select ProjectName Name,ProjectCode Code from Project where isnull(Active,'')<>'N' and ProjectCode in(Select ProjectCode from LinkAcHead where isnull(Active,'')<>'N' and Isnull(ProjectCode,0)>0 and cuscode=" & Ecuscode & ") Order By ProjectCode", MainCon, "ALL")
                        LstBranch = FillListView(LstBranch, 560, "select branch Name,BranchCode Code from Branch where isnull(Active,'')<>'N' and BranchCode in(Select Branch from LinkAcHead where isnull(Active,'')<>'N' and Isnull(Branch,0)>0 and cuscode=" & Ecuscode & ") Order By name", MainCon, "ALL")
                        ' The loops start at index 1, so the item at index 0 keeps whatever check
                        ' state FillListView gave it, and every later item is ticked as linked.
                        With CboProject
                            For K = 1 To .Items.Count - 1 : .Items(K).Checked = True : Next K
                        End With
                        With LstBranch
                            For K = 1 To .Items.Count - 1 : .Items(K).Checked = True : Next K
                        End With

                        ' The list is hidden before CmdEdit_Click is called directly, so the edit
                        ' step starts with the fields filled in above.
                        CusFrame.Visible = False
                        CmdEdit.Focus()
                        CmdEdit_Click(CmdEdit, SKClick)
                    End If
                End If
            End With

        ElseIf e.KeyCode = Keys.Escape Then
            CusFrame.Visible = False
            TxtName.Focus()
            Exit Sub
        Else
            Index = 0
            Index = e.KeyCode
            ' Key codes 65 to 88 are the letters A to X, each an offset from the top visible row,
            ' for example C (67) selects TopItem.Index + 2.
            If Index >= 65 And Index <= 88 Then

                ' If the offset runs past the last item, the error jumps to L0 and skips the call
                ' below, so no row is loaded.
                On Error GoTo L0
                cusflx.Items.Item(cusflx.TopItem.Index + (Index - 65)).Selected = True

                ' The handler is called again with E1 as its key arguments, so what happens next
                ' depends on E1's KeyCode.
                cusflx_KeyDown(cusflx, E1)
L0:
            End If
        End If
' Errors raised while loading a customer end up here, and the handler returns without running any
' of the later steps.
ErrExit:
    End Sub

End Class
