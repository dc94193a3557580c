' Handles keyboard and selection events for the job card ready report form: exporting or printing
' the Msf grid, loading a job card's details, and checking the final amount entry. Every job card
' lookup uses the same query. It matches only JobWorks rows not flagged de = 'Y' that have a
' ReadyDate, have no DeliveryDate, and belong to the branch number taken from CboBranch. Loading a
' card first calls cls(), then fills the detail fields from the first matching row and runs the
' customer code handler. When the card is loaded with Enter, it also runs the view command. Each
' reader from SKDATA is closed before its handler finishes.
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Partial Public Class FrmJobCardReadyReport
    Inherits System.Windows.Forms.Form

    Private Sub Msf_KeyDown(sender As Object, e As KeyEventArgs) Handles Msf.KeyDown
        ' F4 exports the grid, including fixed cells, to an .xls file and opens that file in Excel
        ' through late binding; P prints the grid instead.
        If e.KeyCode = Keys.F4 Then
            Dim version As Object

            Dim loSaveFile As New SaveFileDialog
            Dim lssaveFile As String = ""
            loSaveFile.Filter = "(*.xls)|*.xls"
            If loSaveFile.ShowDialog = DialogResult.OK Then
                lssaveFile = loSaveFile.FileName
                loSaveFile.Dispose()
            End If
            ' Cancelling the dialog leaves the file name empty, so the export stops here with a
            ' message before anything is written.
            If Trim(lssaveFile) = "" Then MsgBox("InValid File") : Exit Sub
            Msf.SaveExcel(lssaveFile, "JOBCARDREADY", C1.Win.C1FlexGrid.FileFlags.IncludeFixedCells)
            ' CreateObject is late-bound, so the Nothing check is what guards the Workbooks and
            ' Visible calls below.
            version = CreateObject("Excel.Application")
            If version Is Nothing Then
                MsgBox("It appears that Excel is not installed on this machine. This operation requires MS Excel to be installed on this machine.", MsgBoxStyle.Critical)
            Else
                version.Workbooks.Open(lssaveFile)
                version.Visible = True
            End If
        Else
            If e.KeyCode = Keys.P Then
                Dim PrnHed As String
                ' With ChkFilter ticked the print header shows the From and To dates, e.g. "JOB CARD
                ' READY 01/Jan/2024 - 31/Jan/2024".
                PrnHed = "JOB CARD READY "
                If ChkFilter.Checked = True Then PrnHed = PrnHed + Format(DtpFrDate.Value, "dd/MMM/yyyy") + " - " + Format(DtpToDate.Value, "dd/MMM/yyyy")
                ' The footer places the page text after a tab, and the grid fills in the {0} and
                ' {1} page counts.
                Msf.PrintGrid("JOBCARDREADY", CType(29, C1.Win.C1FlexGrid.PrintGridFlags), PrnHed, " " & vbTab & "Page {0} of {1}")
            End If
        End If
    End Sub

    Private Sub CboBrand_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboBrand.SelectedIndexChanged

    End Sub
    ''' <summary>
    ''' Leave handlers pass 0 and Enter handlers pass 1 to BackColorSk, so entering and leaving each
    ''' field go through the same helper.
    ''' </summary>
    Private Sub CboModel_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboModel.Leave
        BackColorSk(sender, 0)
    End Sub

    Private Sub CboModel_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboModel.SelectedIndexChanged

    End Sub
    Private Sub CboIMEINo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboIMEINo.Leave
        BackColorSk(sender, 0)
    End Sub
    Private Sub CboIMEINo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboIMEINo.SelectedIndexChanged

    End Sub

    Private Sub CboCompalaints_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboCompalaints.Leave
        BackColorSk(sender, 0)
    End Sub
    Private Sub CboCompalaints_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboCompalaints.SelectedIndexChanged

    End Sub

    Private Sub CboStaff_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboStaff.Leave
        BackColorSk(sender, 0)
    End Sub


    Private Sub CboJobCardNo_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboJobCardNo.Enter
        BackColorSk(sender, 1)
    End Sub

    Private Sub CboJobCardNo_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboJobCardNo.KeyDown
        ' Enter loads the typed job card, while F1 refills the drop-down list instead.
        If e.KeyCode = Keys.Enter Then
            Dim DR As SqlDataReader
            cls()
            If Trim(CboJobCardNo.Text) <> "" Then
                ' The branch number is the text after the first backtick in CboBranch. For
                ' "Main`3", InStr gives 5, Mid starts at 6, and Val returns 3. With no backtick,
                ' InStr gives 0, Mid takes the whole text, and Val of a plain name returns 0.
                ' Single quotes in the card number are doubled so they stay inside the string
                ' literal.
                DR = SKDATA("Select * from JobWorks where isnull(de,'')<>'Y' and isnull(JobCardNo,'')='" & Replace(Trim(CboJobCardNo.Text), "'", "''") & _
                            "' and isnull(ReadyDate,'')<>'' and isnull(DeliveryDate,'')='' and Branch=" & Val(Trim(Mid(CboBranch.Text, InStr(Trim(CboBranch.Text), "`") + 1))), TranCon)
                If DR.Read Then
                    CboBrand.Text = Trim(DR("Brand") & "")
                    CboIMEINo.Text = Trim(DR("IMEINo") & "")
                    CboModel.Text = Trim(DR("ModelNo") & "")
                    CboRemarks.Text = Trim(DR("OthRemarks") & "")
                    CboCompalaints.Text = Trim(DR("Complaints") & "")
                    CboStaff.Text = Trim(DR("RecdStaff") & "")
                    TxtEstAmount.Text = Format(Val(DR("EstAmount") & ""), "0.00")
                    TxtAdvance.Text = Format(Val(DR("Advance") & ""), "0.00")
                    DtpTranDate.Value = Format(DR("RecdTime"), "dd/MMM/yyyy   hh : mm tt")
                    TxtFinalAmt.Text = ""
                    TxtCusCode.Text = Val(DR("CusCode") & "")
                    ' Runs the customer code key handler with E1 as if a key had been pressed
                    ' there. TxtName is set afterwards, so the name stored on the job card is what
                    ' remains shown.
                    TxtCusCode_KeyDown(TxtCusCode, E1)
                    TxtName.Text = Trim(DR("CusName") & "")
                    cusflx.Visible = False
                    ' Only the Enter path runs the view command; picking a card from the list
                    ' loads the same fields without it.
                    CmdView_Click(CmdView, SKClick)

                Else
                    MsgBox("Invalid JobCardNo")
                End If
                DR.Close()
            Else
                ' An empty job card number just moves focus on to the filter checkbox.
                ChkFilter.Focus()
            End If
        Else
            If e.KeyCode = Keys.F1 Then
                ' Each list item's name is the job card number and its code is JobCardRecIssno,
                ' sorted by code. It uses the same de, ready, undelivered and branch filter as the
                ' single-card lookup.
                CboJobCardNo = OBVARIO.FillComboBoxNormal(CboJobCardNo, "Select Distinct JobCardNo Name,JobCardRecIssno Code from JobWorks where isnull(de,'')<>'Y' and isnull(ReadyDate,'')<>'' and isnull(DeliveryDate,'')='' and Branch=" & Val(Trim(Mid(CboBranch.Text, InStr(Trim(CboBranch.Text), "`") + 1))) & " Order by Code", TranCon, "")
            End If
        End If
    End Sub


    Private Sub CboJobCardNo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboJobCardNo.Leave
        BackColorSk(sender, 0)
    End Sub

    Private Sub CboJobCardNo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboJobCardNo.SelectedIndexChanged
        ' cls() runs before the lookup. Unlike the Enter path, no message is shown here when the
        ' card does not match.
        cls()
        Dim DR As SqlDataReader

        If Trim(CboJobCardNo.Text) <> "" Then
            DR = SKDATA("Select * from JobWorks where isnull(de,'')<>'Y' and isnull(JobCardNo,'')='" & Replace(Trim(CboJobCardNo.Text), "'", "''") & _
                        "' and isnull(ReadyDate,'')<>'' and isnull(DeliveryDate,'')='' and Branch=" & Val(Trim(Mid(CboBranch.Text, InStr(Trim(CboBranch.Text), "`") + 1))), TranCon)
            If DR.Read Then
                CboBrand.Text = Trim(DR("Brand") & "")
                CboIMEINo.Text = Trim(DR("IMEINo") & "")
                CboModel.Text = Trim(DR("ModelNo") & "")
                CboRemarks.Text = Trim(DR("OthRemarks") & "")
                CboCompalaints.Text = Trim(DR("Complaints") & "")
                CboStaff.Text = Trim(DR("RecdStaff") & "")
                TxtEstAmount.Text = Format(Val(DR("EstAmount") & ""), "0.00")
                TxtAdvance.Text = Format(Val(DR("Advance") & ""), "0.00")
                DtpTranDate.Value = Format(DR("RecdTime"), "dd/MMM/yyyy   hh : mm tt")
                TxtFinalAmt.Text = ""
                TxtCusCode.Text = Val(DR("CusCode") & "")
                TxtCusCode_KeyDown(TxtCusCode, E1)
                TxtName.Text = Trim(DR("CusName") & "")
                cusflx.Visible = False
            End If
            DR.Close()
        End If

    End Sub

    Private Sub TxtFinalAmt_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtFinalAmt.Enter
        BackColorSk(sender, 1)
    End Sub
    Private Sub TxtFinalAmt_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtFinalAmt.KeyDown

        If e.KeyCode = Keys.Enter Then

            ' Val turns empty or non-numeric text into 0, so "" or "abc" also triggers the
            ' confirmation. Only a Yes answer lets the checks continue.
            If Val(TxtFinalAmt.Text) <= 0 Then
                If MsgBox("Final Amount is " & Val(TxtFinalAmt.Text) & " Are You Allow?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "J.Smith") = MsgBoxResult.Yes Then
                Else
                    Exit Sub
                End If

            End If
            Dim DR As SqlDataReader
            ' Looks the card up again so that the number now in the box must still be a ready,
            ' undelivered, non-deleted card of the selected branch.
            DR = SKDATA("Select * from JobWorks where isnull(de,'')<>'Y' and isnull(JobCardNo,'')='" & Replace(Trim(CboJobCardNo.Text), "'", "''") & _
                         "' and isnull(ReadyDate,'')<>'' and isnull(DeliveryDate,'')='' and Branch=" & Val(Trim(Mid(CboBranch.Text, InStr(Trim(CboBranch.Text), "`") + 1))), TranCon)
            If DR.Read Then
                DR.Close()
            Else
                DR.Close()
                MsgBox("Invalid JobCardNo")
                Exit Sub
            End If
            ' An empty staff name shows a message and moves focus but does not exit. No further
            ' steps follow in this handler.
            If Trim(CboStaff.Text) = "" Then
                MsgBox("Invalid Ready Staff")
                CboStaff.Focus()
            End If
        Else
        End If
    End Sub
    Private Sub TxtFinalAmt_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtFinalAmt.Leave
        BackColorSk(sender, 0)
    End Sub

End Class
