' Handles keyboard entry for part of the account head master form: the branch list, credit limit,
' licence date pickers, the Tamil name field and the area order. Pressing Enter moves focus along
' a fixed chain of controls, and sometimes calls another field's KeyDown handler directly to skip
' ahead. F1 on the branch list fills LstBranch through FillListView, with a query chosen by
' compcode. The Tamil name comes from the modal FrmTamil, which exchanges values through the
' shared MsgReturn, MsgMessage, MsgTitle and MsgShow variables. Several handlers are empty.
Partial Public Class FrmAcHeadMaster
    Inherits System.Windows.Forms.Form

    Private Sub LstBranch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles LstBranch.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter is refused until at least one branch is checked, so the project step always
            ' follows a branch choice.
            If LstBranch.CheckedItems.Count = 0 Then MsgBox("Invalid Selection") : Exit Sub
            ' With exactly two project items, item 1 is checked automatically and this same Enter
            ' event is passed to CboProject_KeyDown, so the project step runs without the user
            ' stopping there.
            If CboProject.Items.Count = 2 Then
                CboProject.Items(1).Checked = True
                CboProject_KeyDown(CboProject, e)
            Else
                CboProject.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            ' Only a match on the first list of company codes reaches this branch; otherwise the
            ' next condition is tested.
            If UCase(Trim(compcode)) = "SRR09" Or UCase(Trim(compcode)) = "SRR13" Or UCase(Trim(compcode)) = "SRR14" Or UCase(Trim(compcode)) = "SRR15" Or UCase(Trim(compcode)) = "SRR16" Or UCase(Trim(compcode)) = "SRR17" Or UCase(Trim(compcode)) = "SRR18" Or UCase(Trim(compcode)) = "SRR19" Or UCase(Trim(compcode)) = "SRR20" Then
                ' Branch codes come from the MULTYBRANCHCODE parameter text and are placed
                ' directly inside IN(...). For example, "1,2" gives BranchCode in(1,2). When the
                ' text is blank, Val(DefaultBranch) is used as the only code. IIf evaluates both
                ' arguments, so SKPARAMCONTROL is called twice on either path.
                LstBranch = FillListView(LstBranch, 550, "Select Branch Name,BranchCode Code from Branch where isnull(active,'')<>'N' and BranchCode in(" & IIf(Trim(SKPARAMCONTROL("MULTYBRANCHCODE", "ParamText")) = "", Val(DefaultBranch), Trim(SKPARAMCONTROL("MULTYBRANCHCODE", "ParamText"))) & ") ", MainCon, "ALL")
            ElseIf UCase(Trim(compcode)) = "SRR18" Then
                LstBranch = FillListView(LstBranch, 550, "select Branch Name,BranchCode Code from Branch where isnull(Active,'')<>'N' and branchcode=(select BranchCode from Branch where compcode='" & Replace(Trim(compcode), "'", "''") & "')", MainCon, "ALL")
            Else
                ' Every other company sees all branches whose Active flag is not 'N'.
                LstBranch = FillListView(LstBranch, 550, "select Branch Name,BranchCode Code from Branch where isnull(Active,'')<>'N' ", MainCon, "ALL")
            End If
        ElseIf e.KeyCode = Keys.D1 And e.Modifiers = Keys.Alt Or e.KeyCode = Keys.NumPad1 And e.Modifiers = Keys.Alt Then
            LstBranch = FillListView(LstBranch, 550, "select Branch Name,BranchCode Code from Branch where isnull(Active,'')<>'N' ", MainCon, "ALL")
        End If
    End Sub

    Private Sub LstBranch_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles LstBranch.Leave
        BackColorSk(sender, 0)
    End Sub

    Private Sub LstBranch_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LstBranch.SelectedIndexChanged

    End Sub

    Private Sub Label32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label32.Click

    End Sub

    Private Sub TxtCreditAmtLimit_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCreditAmtLimit.Enter
        ' Entry calls BackColorSk with 1 and leaving calls it with 0; each field keeps this pair.
        BackColorSk(sender, 1)
    End Sub

    Private Sub TxtCreditAmtLimit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtCreditAmtLimit.KeyDown
        If e.KeyCode = Keys.Enter Then
            TxtCreditDays.Focus()
        End If
    End Sub

    Private Sub TxtCreditAmtLimit_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCreditAmtLimit.Leave
        BackColorSk(sender, 0)
    End Sub

    Private Sub TxtLicenseNo1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtLicenseNo1.TextChanged

    End Sub

    ''' <summary>
    ''' Each licence date picker sends Enter to the next licence number box, and the sixth sends it
    ''' on to CboLocal.
    ''' </summary>
    Private Sub DtpLicDate1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DtpLicDate1.KeyDown
        If e.KeyCode = Keys.Enter Then
            TxtLicenseNo2.Focus()
        End If
    End Sub

    Private Sub DtpLicDate1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DtpLicDate1.ValueChanged

    End Sub

    Private Sub DtpLicDate2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DtpLicDate2.KeyDown
        If e.KeyCode = Keys.Enter Then
            TxtLicenseNo3.Focus()
        End If
    End Sub

    Private Sub DtpLicDate3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DtpLicDate3.KeyDown
        If e.KeyCode = Keys.Enter Then
            TxtLicenseNo4.Focus()
        End If
    End Sub

    Private Sub DtpLicDate4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DtpLicDate4.KeyDown
        If e.KeyCode = Keys.Enter Then
            TxtLicenseNo5.Focus()
        End If
    End Sub

    Private Sub DtpLicDate5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DtpLicDate5.KeyDown
        If e.KeyCode = Keys.Enter Then
            TxtLicenseNo6.Focus()
        End If
    End Sub

    Private Sub DtpLicDate6_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DtpLicDate6.KeyDown
        If e.KeyCode = Keys.Enter Then
            CboLocal.Focus()
        End If
    End Sub

    Private Sub CboSubLedger_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboSubLedger.SelectedIndexChanged

    End Sub

    Private Sub TxtTamilName_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtTamilName.Enter
        BackColorSk(sender, 1)
    End Sub

    Private Sub TxtTamilName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtTamilName.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' For the EXPENSES, TRADING and INCOMES groups, the category is forced to ACCOUNTS and
            ' purity, seal and credit days are cleared. Enter is then sent straight to
            ' TxtCreditDays_KeyDown, so the user never lands on the fields in between.
            If Trim(CboGroup.Text) = "EXPENSES" Or Trim(CboGroup.Text) = "TRADING" Or Trim(CboGroup.Text) = "INCOMES" Then
                CboCategory.Text = "ACCOUNTS"
                TxtPurity.Text = 0
                TxtDealerSeal.Text = ""
                TxtCreditDays.Text = ""
                TxtCreditDays_KeyDown(TxtCreditDays, e)
            Else
                TxtCo.Focus()
            End If
        ElseIf e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Home Or e.KeyCode = Keys.End Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Left Then
            Exit Sub
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub TxtTamilName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtTamilName.KeyPress
        ' Only backspace (code 8) and the digits '0' to '9' (codes 48 to 57) are allowed through.
        ' For example, 'A' (code 65) is rejected.
        If Not (Asc(e.KeyChar) = 8) Then
            If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub TxtTamilName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtTamilName.Leave
        BackColorSk(sender, 0)
    End Sub

    Private Sub TxtTamilName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtTamilName.TextChanged

    End Sub

    Private Sub CmdTamil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdTamil.Click
        ' MsgReturn is cleared before the dialog opens. After it closes, the box therefore holds
        ' whatever FrmTamil left in MsgReturn, or an empty value if it set nothing.
        MsgReturn = "" : MsgMessage = "ENTER THE TAMIL NAME" : MsgTitle = "J.Smith"
        FrmTamil.TxtTamilColourName.Text = Trim(TxtTamilName.Text)
        ' MsgShow is set before ShowDialog, so FrmTamil can read it when it opens.
        MsgShow = "4"
        FrmTamil.ShowDialog()
        ' ShowDialog blocks until FrmTamil closes, so MsgReturn is read only after the dialog has
        ' finished.
        TxtTamilName.Text = MsgReturn : TxtTamilName.Focus()
    End Sub

    Private Sub TxtAreaOrder_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtAreaOrder.Enter
        BackColorSk(sender, 1)
    End Sub

    Private Sub TxtAreaOrder_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtAreaOrder.KeyDown
        ' Enter moves focus from the area order straight to the bank selection.
        If e.KeyCode = Keys.Enter Then
            CboBank.Focus()
        End If
    End Sub

    Private Sub TxtAreaOrder_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtAreaOrder.Leave
        BackColorSk(sender, 0)
    End Sub

End Class
