' Lets the user pick a job card that is still open in the chosen branch, show its details on the
' form, and save it through SAV after the final amount is confirmed. Pressing Enter on the job
' card number and picking it from the list run the same lookup. F1 fills the list with the open
' card numbers. A card counts as open when its de flag is not 'Y' and it has no ready date and no
' return date. Enter in the final amount box runs the lookup again before saving, so a card that
' no longer matches is turned away.
Imports System.Data.SqlClient
Partial Public Class FrmJobCardReady
    Inherits System.Windows.Forms.Form

    Private Sub CboJobCardNo_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles CboJobCardNo.KeyDown
        ' Enter loads the typed card and F1 fills the dropdown, so the user can either type a
        ' number or press F1 and then choose one.
        If e.KeyCode = Keys.Enter Then
            Call cls()
            Dim rd As SqlDataReader
            ' Quotes in the card number are doubled to keep the SQL literal valid. The branch
            ' number is whatever follows the backtick in the branch text: "Main`3" gives InStr 5,
            ' Mid from position 6 returns "3", and Val gives 3. Text with no backtick is parsed
            ' from its start, so "Main" gives 0.
            rd = SKDATA("Select * from JobWorks where isnull(de,'')<>'Y' and isnull(JobCardNo,'')='" & Replace(Trim(CboJobCardNo.Text), "'", "''") & "' and isnull(ReadyDate,'')=''  and isnull(ReturnDate,'')='' and Branch=" & Val(Trim(Mid(CboBranch.Text, InStr(Trim(CboBranch.Text), "`") + 1))) & "", TranCon)
            If rd.Read Then
                CboBrand.Text = Trim(rd!Brand & "")
                CboIMEINo.Text = Trim(rd!IMEINo & "")
                CboModel.Text = Trim(rd!ModelNo & "")
                CboRemarks.Text = Trim(rd!OthRemarks & "")
                CboCompalaints.Text = Trim(rd!Complaints & "")
                CboStaff.Text = Trim(rd!RecdStaff & "")
                TxtEstAmount.Text = Format(Val(rd!EstAmount & ""), "0.00")
                TxtAdvance.Text = Format(Val(rd!Advance & ""), "0.00")
                DtpTranDate.Value = Format(rd!RecdTime, "dd/MMM/yyyy   hh : mm tt")
                TxtFinalAmt.Text = ""
                ' The customer code is set first and its KeyDown handler is called by hand to load
                ' the customer details. The name from the job card is written after that call so
                ' the handler cannot replace it.
                TxtCusCode.Text = Val(rd!CusCode & "")
                TxtCusCode_KeyDown(TxtCusCode, E1)
                TxtName.Text = Trim(rd!CusName & "")
                cusflx.Visible = False
                ' Focus moves on to the ready date only on this Enter path. Picking from the list
                ' does not move focus.
                DtpReadyDate.Focus()
            Else
                MsgBox("Invalid JobCardNo")
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            ' The handler gets the combo back from FillComboBoxNormal and assigns it to
            ' CboJobCardNo, with card numbers as names and JobCardRecIssno as codes, sorted by
            ' code.
            CboJobCardNo = FillComboBoxNormal(CboJobCardNo, "Select Distinct JobCardNo Name,JobCardRecIssno Code from JobWorks where isnull(de,'')<>'Y' and isnull(ReadyDate,'')=''  and isnull(ReturnDate,'')='' and Branch=" & Val(Trim(Mid(CboBranch.Text, InStr(Trim(CboBranch.Text), "`") + 1))) & " Order by Code", TranCon, "")
        End If
    End Sub

    Private Sub CboJobCardNo_Leave(sender As Object, e As System.EventArgs) Handles CboJobCardNo.Leave
        Call BackColorSk(sender, 0)
    End Sub

    Private Sub CboJobCardNo_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles CboJobCardNo.SelectedIndexChanged
        ' The form is cleared before the check for blank text, so choosing an empty item still
        ' wipes the fields. Unlike the Enter path, a card that is not found shows no message.
        Call cls()
        If Trim(CboJobCardNo.Text) <> "" Then
            Dim rd As SqlDataReader
            rd = SKDATA("Select * from JobWorks where isnull(de,'')<>'Y' and isnull(JobCardNo,'')='" & Replace(Trim(CboJobCardNo.Text), "'", "''") & "' and isnull(ReadyDate,'')=''  and isnull(ReturnDate,'')='' and Branch=" & Val(Trim(Mid(CboBranch.Text, InStr(Trim(CboBranch.Text), "`") + 1))) & "", TranCon)
            If rd.Read Then
                CboBrand.Text = Trim(rd!Brand & "")
                CboIMEINo.Text = Trim(rd!IMEINo & "")
                CboModel.Text = Trim(rd!ModelNo & "")
                CboRemarks.Text = Trim(rd!OthRemarks & "")
                CboCompalaints.Text = Trim(rd!Complaints & "")
                CboStaff.Text = Trim(rd!RecdStaff & "")
                TxtEstAmount.Text = Format(Val(rd!EstAmount & ""), "0.00")
                TxtAdvance.Text = Format(Val(rd!Advance & ""), "0.00")
                DtpTranDate.Value = Format(rd!RecdTime, "dd/MMM/yyyy   hh : mm tt")
                TxtFinalAmt.Text = ""
                TxtCusCode.Text = Val(rd!CusCode & "")
                TxtCusCode_KeyDown(TxtCusCode, E1)
                TxtName.Text = Trim(rd!CusName & "")
                cusflx.Visible = False
            End If
        End If
    End Sub

    Private Sub TxtFinalAmt_Enter(sender As Object, e As System.EventArgs) Handles TxtFinalAmt.Enter
        Call BackColorSk(sender, 1)
    End Sub

    Private Sub TxtFinalAmt_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TxtFinalAmt.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' A zero, negative or non-numeric amount (Val gives 0 for "abc") needs an explicit Yes
            ' to go on, and No stops without saving.
            If Val(TxtFinalAmt.Text) <= 0 Then
                If MsgBox("Final Amount is " & Val(TxtFinalAmt.Text) & " Are You Allow?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "J.Doe") = MsgBoxResult.Yes Then
                Else
                    Exit Sub
                End If
            End If
            Dim rd As SqlDataReader
            ' The lookup runs again because the card text, the branch or the record may have
            ' changed since the card was loaded. It only confirms that a matching row exists and
            ' reads none of its fields.
            rd = SKDATA("Select * from JobWorks where isnull(de,'')<>'Y' and isnull(JobCardNo,'')='" & Replace(Trim(CboJobCardNo.Text), "'", "''") & "' and isnull(ReadyDate,'')=''  and isnull(ReturnDate,'')='' and Branch=" & Val(Trim(Mid(CboBranch.Text, InStr(Trim(CboBranch.Text), "`") + 1))) & "", TranCon)
            If rd.Read Then
            Else
                MsgBox("Invalid JobCardNo")
                Exit Sub
            End If
            If Trim(CboStaff.Text) = "" Then
                MsgBox("Invalid Ready Staff")
                CboStaff.Focus()
                Exit Sub
            End If
            ' SAV runs only after the amount has been confirmed, the card is found to be still
            ' open and a ready staff name is present.
            Call SAV()
        End If
    End Sub

    Private Sub TxtFinalAmt_Leave(sender As Object, e As System.EventArgs) Handles TxtFinalAmt.Leave
        Call BackColorSk(sender, 0)
    End Sub

    Private Sub TxtFinalAmt_TextChanged(sender As Object, e As System.EventArgs) Handles TxtFinalAmt.TextChanged
    End Sub

    Private Sub CboStaff_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles CboStaff.SelectedIndexChanged

    End Sub
End Class
