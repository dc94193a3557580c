' Lets a user pick an open job card for the selected branch, fills the form from its JobWorks row,
' and then saves a return from the final-amount box. Pressing Enter in the job-card box or
' choosing an entry from its list runs the same lookup, and F1 reloads the list. Every query keeps
' only rows whose de flag is not Y and whose ReadyDate and ReturnDate are still empty. Saving goes
' through TxtFinalAmt, where the card is looked up again and a return staff name is required
' before SAV runs.
Imports System.Data.SqlClient

Partial Public Class FrmJobCardReturnEntry
    Inherits System.Windows.Forms.Form

#Region "Events"
    Private Sub CboJobCardNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboJobCardNo.KeyDown
        Dim sdr As SqlDataReader
        If e.KeyCode = Keys.Enter Then
            cls()
            ' The branch number is the text after the backtick in CboBranch, so "Main`3" gives 3.
            ' With no backtick, Val reads the whole text, so "Main" gives 0. Single quotes in the
            ' job card number are doubled so they stay inside the SQL literal.
            sdr = SKDATA("Select * from JobWorks where isnull(de,'')<>'Y' and isnull(JobCardNo,'')='" & Replace(Trim(CboJobCardNo.Text), "'", "''") & "' and isnull(ReadyDate,'')='' " & " and isnull(ReturnDate,'')='' and Branch=" & Val(Trim(Mid(CboBranch.Text, InStr(Trim(CboBranch.Text), "`") + 1))) & "", TranCon)
            If sdr.Read Then
                CboBrand.Text = Trim(sdr("Brand") & "")
                CboIMEINo.Text = Trim(sdr("IMEINo") & "")
                CboModel.Text = Trim(sdr("ModelNo") & "")
                CboRemarks.Text = Trim(sdr("OthRemarks") & "")
                CboCompalaints.Text = Trim(sdr("Complaints") & "")
                CboStaff.Text = Trim(sdr("RecdStaff") & "")
                TxtEstAmount.Text = Format(Val(sdr("EstAmount") & ""), "0.00")
                TxtAdvance.Text = Format(Val(sdr("Advance") & ""), "0.00")
                DtpTranDate.Value = Format(sdr("RecdTime"), "dd/MMM/yyyy   hh : mm tt")
                TxtFinalAmt.Text = ""
                TxtCusCode.Text = Val((sdr("CusCode") & ""))
                ' The customer code handler runs with E1 before TxtName is set, so the name stored
                ' on the job card is what stays in TxtName.
                TxtCusCode_KeyDown(TxtCusCode, E1)
                TxtName.Text = Trim(sdr("CusName") & "")
                cusflx.Visible = False
                DtpReadyDate.Focus()
            Else
                ' Only the Enter path reports a missing card, and the fields are left as cls() set
                ' them.
                MsgBox("Invalid JobCardNo")

            End If
        ElseIf e.KeyCode = Keys.F1 Then

            ' F1 replaces the combo items with distinct open job card numbers for the branch,
            ' ordered by JobCardRecIssno.
            CboJobCardNo = FillComboBoxNormal(CboJobCardNo, "Select Distinct JobCardNo Name,JobCardRecIssno Code from JobWorks where isnull(de,'')<>'Y' and isnull(ReadyDate,'')='' " & " and isnull(ReturnDate,'')='' and Branch=" & Val(Trim(Mid(CboBranch.Text, InStr(Trim(CboBranch.Text), "`") + 1))) & " Order by Code", TranCon, "")
        End If
    End Sub

    Private Sub CboJobCardNo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboJobCardNo.Leave
        BackColorSk(sender, 0)
    End Sub

    Private Sub CboJobCardNo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboJobCardNo.SelectedIndexChanged
        ' Selection does the same fill as Enter, but it stays silent when no row matches and does
        ' not move focus.
        cls()
        Dim sdr As SqlDataReader
        If Not Trim(CboJobCardNo.Text) = "" Then
            sdr = SKDATA("Select * from JobWorks where isnull(de,'')<>'Y' and isnull(JobCardNo,'')='" & Replace(Trim(CboJobCardNo.Text), "'", "''") & "' and isnull(ReadyDate,'')='' " & " and isnull(ReturnDate,'')='' and Branch=" & Val(Trim(Mid(CboBranch.Text, InStr(Trim(CboBranch.Text), "`") + 1))) & "", TranCon)
            If sdr.Read Then
                CboBrand.Text = Trim(sdr("Brand") & "")
                CboIMEINo.Text = Trim(sdr("IMEINo") & "")
                CboModel.Text = Trim(sdr("ModelNo") & "")
                CboRemarks.Text = Trim(sdr("OthRemarks") & "")
                CboCompalaints.Text = Trim(sdr("Complaints") & "")
                CboStaff.Text = Trim(sdr("RecdStaff") & "")
                TxtEstAmount.Text = Format(Val(sdr("EstAmount") & ""), "0.00")
                TxtAdvance.Text = Format(Val(sdr("Advance") & ""), "0.00")
                DtpTranDate.Value = Format(sdr("RecdTime"), "dd/MMM/yyyy   hh : mm tt")
                TxtFinalAmt.Text = ""
                TxtCusCode.Text = Val((sdr("CusCode") & ""))
                TxtCusCode_KeyDown(TxtCusCode, E1)
                TxtName.Text = Trim(sdr("CusName") & "")
                cusflx.Visible = False
            End If
        End If
    End Sub
    Private Sub TxtFinalAmt_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtFinalAmt.Enter
        BackColorSk(sender, 1)
    End Sub

    Private Sub TxtFinalAmt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtFinalAmt.KeyDown
        Dim sdr As SqlDataReader
        If e.KeyCode = Keys.Enter Then
            ' The card is read again here, so a card that was marked ready, returned or deleted
            ' after it was loaded is rejected before saving.
            sdr = SKDATA("Select * from JobWorks where isnull(de,'')<>'Y' and isnull(JobCardNo,'')='" & Replace(Trim(CboJobCardNo.Text), "'", "''") & "' and isnull(ReadyDate,'')='' " & " and isnull(ReturnDate,'')='' and Branch=" & Val(Trim(Mid(CboBranch.Text, InStr(Trim(CboBranch.Text), "`") + 1))) & "", TranCon)
            If sdr.Read Then
            Else
                MsgBox("Invalid JobCardNo")
                Exit Sub
            End If
            If Trim(CboStaff.Text) = "" Then
                MsgBox("Invalid Return Staff")
                CboStaff.Focus()
                Exit Sub
            End If
            SAV()
        Else
            ' Every key other than Enter is marked handled, and KeyPress below swallows every
            ' character, so the box cannot be typed into and only acts as the save trigger.
            e.Handled = True
        End If
    End Sub

    Private Sub TxtFinalAmt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtFinalAmt.KeyPress
        e.Handled = True
    End Sub

    Private Sub TxtFinalAmt_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtFinalAmt.Leave
        BackColorSk(sender, 0)
    End Sub
#End Region
End Class
