' Code-behind for a report form on delivered job cards. Entering or picking a job card number
' reads its delivered JobWorks row through SKDATA on TranCon and copies the row into the form's
' fields. It then runs the customer-code key handler to reuse that lookup. Every query filters by
' a branch number cut from CboBranch's text after the backtick. The grid Msf can be exported to an
' .xls file and opened in Excel with F4, or printed with P, and TxtFinalAmt's Enter key runs
' checks on the job card and staff.
Imports System.data.SqlClient
Partial Public Class FrmJobCardDeliveredReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' F4 saves the grid to the chosen .xls file and then opens that file in Excel through
    ''' late-bound COM, so no Excel reference is needed at compile time. P prints the grid with a
    ''' footer that shows the From and To dates.
    ''' </summary>
    Private Sub Msf_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Msf.KeyDown
        If e.KeyCode = Windows.Forms.Keys.F4 Then
            Dim objxl As Object
            Dim dlg As New SaveFileDialog
            Dim FileName As String = ""
            dlg.Filter = "(*.xls)|*.xls"

            ' FileName stays empty when the dialog is cancelled, so the blank check below ends the
            ' export.
            If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
                FileName = dlg.FileName
                dlg.Dispose()
            End If
            If Trim(FileName) = "" Then
                MsgBox("InValid File")
                Exit Sub
            End If
            Msf.SaveExcel(FileName, "JOBCARDDELIVERED")
            ' The file is written before Excel is started, so the saved .xls still exists even
            ' when Excel cannot be opened.
            objxl = CreateObject("Excel.Application")
            If objxl Is Nothing Then
                MsgBox("It appears that Excel is not installed on this machine. This operation requires MS Excel to be installed on this machine.", MsgBoxStyle.Critical)
                Exit Sub
            End If

            objxl.Workbooks.open(FileName)

            objxl.Visible = True
        ElseIf e.KeyCode = Keys.P Then
            ' Both dates are written as two-digit day, short month name and four-digit year,
            ' joined by a dash.
            Dim footers As String = "JOB CARD DELIVERED " & Format(DtpFrDate.Value, "dd/MMM/yyyy") & " - " & Format(DtpToDate.Value, "dd/MMM/yyyy")
            ' The second footer part is a tab followed by a page counter whose two placeholders
            ' get the current page and the total pages.
            Msf.PrintGrid("JOBCARDDELIVERED", CType(29, C1.Win.C1FlexGrid.PrintGridFlags), footers, " " & vbTab & "Page {0} of {1}")
        End If
    End Sub
    Private Sub CboBrand_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboBrand.SelectedIndexChanged

    End Sub
    Private Sub CboModel_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboModel.Leave
        BackColorSk(sender, 0)
    End Sub
    Private Sub CboModel_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboModel.SelectedIndexChanged

    End Sub
    Private Sub CboIMEINo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboIMEINo.Leave
        BackColorSk(sender, 0)
    End Sub
    Private Sub CboIMEINo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboIMEINo.SelectedIndexChanged

    End Sub
    Private Sub CboCompalaints_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboCompalaints.Leave
        BackColorSk(sender, 0)
    End Sub
    Private Sub CboCompalaints_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboCompalaints.SelectedIndexChanged

    End Sub
    Private Sub CboStaff_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboStaff.Leave
        BackColorSk(sender, 0)
    End Sub
    Private Sub CboJobCardNo_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboJobCardNo.Enter
        BackColorSk(sender, 1)
    End Sub
    ''' <summary>
    ''' Enter loads the typed job card and refreshes the report view. An empty entry moves focus to
    ''' the From date instead. F1 refills the drop-down with the branch's delivered job card
    ''' numbers, ordered by their Code column.
    ''' </summary>
    Private Sub CboJobCardNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboJobCardNo.KeyDown
        Dim da As SqlDataReader
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            ' cls runs first, so fields from a previous job card do not stay on screen when the
            ' new lookup finds nothing.
            cls()
            If Trim(CboJobCardNo.Text) <> "" Then
                ' Only rows not flagged 'Y' in de and with a non-empty DeliveryDate match.
                ' Doubling single quotes keeps an apostrophe inside the SQL literal. Branch
                ' example: "Main`3" has the backtick at position 5, so Mid starts at 6 and Val
                ' gives 3. Text without a backtick is read whole by Val, which gives 0 when it
                ' does not start with a digit.
                da = SKDATA("Select * from JobWorks where isnull(de,'')<>'Y' and isnull(JobCardNo,'')='" & Replace(Trim(CboJobCardNo.Text), "'", "''") & "' and isnull(DeliveryDate,'')<>'' and Branch=" & Val(Trim(Mid(CboBranch.Text, InStr(Trim(CboBranch.Text), "`") + 1))) & "", TranCon)
                If da.Read Then
                    CboBrand.Text = Trim(da.Item("Brand") & "")
                    CboIMEINo.Text = Trim(da.Item("IMEINo") & "")
                    CboModel.Text = Trim(da.Item("ModelNo") & "")
                    CboRemarks.Text = Trim(da.Item("OthRemarks") & "")
                    CboCompalaints.Text = Trim(da.Item("Complaints") & "")
                    CboStaff.Text = Trim(da.Item("RecdStaff") & "")
                    ' Val turns a null or empty amount into 0, so the box shows 0.00 rather than
                    ' failing.
                    TxtEstAmount.Text = Format(Val(da.Item("EstAmount") & ""), "0.00")
                    TxtAdvance.Text = Format(Val(da.Item("Advance") & ""), "0.00")
                    ' The receive time is formatted to date, hour and minute and then converted
                    ' back to a date implicitly when it is assigned.
                    DtpTranDate.Value = Format(da.Item("RecdTime"), "dd/MMM/yyyy   hh : mm tt")
                    TxtFinalAmt.Text = ""
                    ' Val keeps only the numeric code, and an empty column gives 0.
                    TxtCusCode.Text = Val(da.Item("CusCode") & "")
                    ' The customer-code key handler is called directly, so the customer lookup
                    ' runs here just as it does for typed input.
                    TxtCusCode_KeyDown(TxtCusCode, E1)
                    TxtName.Text = Trim(da.Item("CusName") & "")
                    cusflx.Visible = False
                    ' CmdView_Click is called only on Enter, so picking from the list fills the
                    ' fields but does not refresh the view.
                    CmdView_Click(CmdView, SKClick)
                Else
                    MsgBox("Invalid JobCardNo")
                End If
                da.Close()
            Else
                DtpFrDate.Focus()
            End If
        ElseIf e.KeyCode = Windows.Forms.Keys.F1 Then
            CboJobCardNo = FillComboBoxNormal(CboJobCardNo, "Select Distinct JobCardNo Name,JobCardRecIssno Code from JobWorks where isnull(de,'')<>'Y' and isnull(DeliveryDate,'')<>'' and Branch=" & Val(Trim(Mid(CboBranch.Text, InStr(Trim(CboBranch.Text), "`") + 1))) & " Order by Code", TranCon, "")

        End If
    End Sub
    Private Sub CboJobCardNo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboJobCardNo.Leave
        BackColorSk(sender, 0)
    End Sub
    ''' <summary>
    ''' Repeats the Enter lookup for the selected job card but without the view refresh. When no row
    ''' matches, the fields stay cleared and no message is shown.
    ''' </summary>
    Private Sub CboJobCardNo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboJobCardNo.SelectedIndexChanged
        Dim da As SqlDataReader
        cls()
        If Trim(CboJobCardNo.Text) <> "" Then
            da = SKDATA("Select * from JobWorks where isnull(de,'')<>'Y' and isnull(JobCardNo,'')='" & Replace(Trim(CboJobCardNo.Text), "'", "''") & "' and isnull(DeliveryDate,'')<>'' and Branch=" & Val(Trim(Mid(CboBranch.Text, InStr(Trim(CboBranch.Text), "`") + 1))) & "", TranCon)
            If da.Read Then
                CboBrand.Text = Trim(da.Item("Brand") & "")
                CboIMEINo.Text = Trim(da.Item("IMEINo") & "")
                CboModel.Text = Trim(da.Item("ModelNo") & "")
                CboRemarks.Text = Trim(da.Item("OthRemarks") & "")
                CboCompalaints.Text = Trim(da.Item("Complaints") & "")
                CboStaff.Text = Trim(da.Item("RecdStaff") & "")
                TxtEstAmount.Text = Format(Val(da.Item("EstAmount") & ""), "0.00")
                TxtAdvance.Text = Format(Val(da.Item("Advance") & ""), "0.00")
                DtpTranDate.Value = Format(da.Item("RecdTime"), "dd/MMM/yyyy   hh : mm tt")
                TxtFinalAmt.Text = ""
                TxtCusCode.Text = Val(da.Item("CusCode") & "")
                TxtCusCode_KeyDown(TxtCusCode, E1)
                TxtName.Text = Trim(da.Item("CusName") & "")
                cusflx.Visible = False
            End If
            da.Close()
        End If
    End Sub
    Private Sub TxtFinalAmt_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtFinalAmt.Enter
        BackColorSk(sender, 1)
    End Sub
    ''' <summary>
    ''' On Enter, three checks run in order. A final amount of zero or less needs a Yes to continue.
    ''' The job card must have a matching row with an empty ReadyDate, and staff must be filled in.
    ''' Each check that fails ends the handler.
    ''' </summary>
    Private Sub TxtFinalAmt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtFinalAmt.KeyDown
        Dim da As SqlDataReader = Nothing
        If e.KeyCode = Windows.Forms.Keys.Enter Then

            ' Val reads non-numeric text as 0, so a blank box also brings up the prompt.
            If Val(TxtFinalAmt.Text) <= 0 Then
                If MsgBox("Final Amount is " & Val(TxtFinalAmt.Text) & " Are You Allow?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "J.Smith") = MsgBoxResult.Yes Then
                Else
                    Exit Sub
                End If
            End If
            ' Unlike the lookups above, this query looks for rows whose ReadyDate is still empty.
            da = SKDATA("Select * from JobWorks where isnull(de,'')<>'Y' and isnull(JobCardNo,'')='" & Replace(Trim(CboJobCardNo.Text), "'", "''") & "' and isnull(ReadyDate,'')='' and Branch=" & Val(Trim(Mid(CboBranch.Text, InStr(Trim(CboBranch.Text), "`") + 1))) & "", TranCon)
            ' Only the existence of a row is checked, and the reader is closed on both paths
            ' before going on.
            If da.Read Then
                da.Close()
            Else
                da.Close()
                MsgBox("Invalid JobCardNo")
                Exit Sub
            End If

            If Trim(CboStaff.Text) = "" Then
                MsgBox("Invalid Ready Staff")
                CboStaff.Focus()
                Exit Sub
            End If

        Else

        End If

    End Sub
    Private Sub TxtFinalAmt_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtFinalAmt.Leave
        BackColorSk(sender, 0)
    End Sub
End Class
