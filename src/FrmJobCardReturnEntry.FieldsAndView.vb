' Handles keyboard flow and input shaping for a job card return entry form. It also shows a
' date-range list of job records in a grid that can be exported or printed. Pressing Enter moves
' focus along fixed chains: cell number to phone to ready date to staff to final amount, and brand
' to model to IMEI to complaints to remarks to staff. F1 on a combo reloads it with distinct
' non-blank values, from Params over MainCon or from JobWorks over TranCon, through
' FillComboBoxNormal, and then sends F4 to drop the list open. CmdView_Click fills the grid Msf,
' and Msf's F4 and P keys work on whatever that grid currently holds.
Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports C1.Win.C1FlexGrid
Partial Public Class FrmJobCardReturnEntry
    Inherits System.Windows.Forms.Form

#Region "Phone ->"
    'Keydown Event
    Private Sub TxtPhone_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtPhone.KeyDown
        ' On Enter, at least one of cell number or phone must be non-blank. If both are blank, a
        ' warning is shown and focus goes back to the cell number box; otherwise focus moves on to
        ' the ready date.
        If e.KeyCode = Keys.Enter Then
            If Trim(TxtCellNo.Text) = "" And Trim(TxtPhone.Text) = "" Then
                MsgBox("Invalid CellNo")
                TxtCellNo.Focus()
                Exit Sub
            End If
            DtpReadyDate.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            ' Escape runs the same both-blank check without a message, so Escape cannot skip the
            ' contact requirement.
            If Trim(TxtCellNo.Text) = "" And Trim(TxtPhone.Text) = "" Then
                TxtCellNo.Focus()
                Exit Sub
            End If
            DtpReadyDate.Focus()
        End If
    End Sub
    'KeyPress 
    Private Sub TxtPhone_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtPhone.KeyPress
        ' Each typed character is replaced with its upper-case form before the box receives it, so
        ' a typed "a" arrives as "A" while digits and symbols pass through unchanged. The other
        ' KeyPress handlers with this line do the same.
        e.KeyChar = UCase(Chr(Asc(e.KeyChar)))
    End Sub
    'Leave
    Private Sub TxtPhone_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtPhone.Leave
        ' BackColorSk is called with 0 on Leave and with 1 on Enter throughout this form. A new
        ' focusable control should keep that same pairing.
        Call BackColorSk(eventSender, 0)
    End Sub
    'Enter
    Private Sub TxtPhone_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtPhone.Enter
        Call BackColorSk(eventSender, 1)
    End Sub
#End Region
#Region "CellNo ->"
    'Keydown Event
    Private Sub TxtCellNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtCellNo.KeyDown
        ' Enter from the cell number goes to the phone box, whose own Enter handler then checks
        ' that at least one of the two is filled.
        If e.KeyCode = Keys.Enter Then TxtPhone.Focus()
    End Sub
    'KeyPress 
    Private Sub TxtCellNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtCellNo.KeyPress
        e.KeyChar = UCase(Chr(Asc(e.KeyChar)))
    End Sub
    'Leave
    Private Sub TxtCellNo_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtCellNo.Leave
        Call BackColorSk(eventSender, 0)
    End Sub
    'Enter
    Private Sub TxtCellNo_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtCellNo.Enter
        Call BackColorSk(eventSender, 1)
    End Sub
#End Region
#Region "Areas Ctrl"
    'Keydown Event
    Private Sub CboArea_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboArea.KeyDown
        If e.KeyCode = Keys.Enter Then
            CboCity.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            ' F1 replaces the list with distinct non-blank Area values from Params. The column is
            ' aliased as Name, so "Order by Name" sorts by that value. The control returned by
            ' FillComboBoxNormal is assigned back to CboArea. The F4 that follows opens the
            ' drop-down so the fresh list is visible straight away.
            CboArea = FillComboBoxNormal(CboArea, "Select distinct Area Name from Params where isnull(Area,'')<>'' Order by Name", MainCon, "")
            SendKeys.Send("{F4}")
        End If
    End Sub

    Private Sub CboArea_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CboArea.Leave
        Call BackColorSk(eventSender, 0)
    End Sub

    Private Sub CboArea_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CboArea.Enter
        Call BackColorSk(eventSender, 1)
        ' Sending F4 on entry opens the drop-down as soon as focus arrives. SendKeys targets
        ' whichever control is active when the keystroke is processed, so this relies on the combo
        ' still holding focus.
        SendKeys.Send("{f4}")
    End Sub
#End Region
#Region "Cities Ctrl"
    'Keydown Event
    Private Sub CboCity_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboCity.KeyDown
        If e.KeyCode = Keys.Enter Then
            TxtPincode.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            ' Same reload-and-drop pattern as the area combo, reading the City column from Params
            ' over MainCon.
            CboCity = FillComboBoxNormal(CboCity, "Select distinct City Name from Params where isnull(City,'')<>'' Order by Name", MainCon, "")
            SendKeys.Send("{F4}")
        End If
    End Sub
    'KeyPress 
    Private Sub CboCity_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CboCity.KeyPress
        e.KeyChar = UCase(Chr(Asc(e.KeyChar)))
    End Sub
    'Leave
    Private Sub CboCity_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CboCity.Leave
        Call BackColorSk(eventSender, 0)
    End Sub
    'Enter
    Private Sub CboCity_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CboCity.Enter
        Call BackColorSk(eventSender, 1)
        SendKeys.Send("{f4}")
    End Sub
#End Region
    ''' <summary>
    ''' TxtCo, TxtDoorNo and TxtAddress1 apply the same upper-casing of typed characters as the
    ''' other text fields.
    ''' </summary>
    Private Sub TxtCo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtCo.KeyPress
        e.KeyChar = UCase(Chr(Asc(e.KeyChar)))
    End Sub
    Private Sub TxtDoorNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtDoorNo.KeyPress
        e.KeyChar = UCase(Chr(Asc(e.KeyChar)))
    End Sub
    Private Sub TxtAddress1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtAddress1.KeyPress
        e.KeyChar = UCase(Chr(Asc(e.KeyChar)))
    End Sub
    Private Sub TxtPanNo_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPanNo.Enter

    End Sub
    Private Sub TxtCo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtCo.TextChanged

    End Sub
    Private Sub TxtAddress3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtAddress3.TextChanged
    End Sub
    Private Sub CboArea_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboArea.SelectedIndexChanged
    End Sub
    Private Sub CboArea_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CboArea.KeyPress
        e.KeyChar = UCase(Chr(Asc(e.KeyChar)))
    End Sub
    Private Sub TxtPincode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtPincode.TextChanged
    End Sub
    Private Sub TxtCellNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtCellNo.TextChanged
    End Sub
    Private Sub TxtPhone_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtPhone.TextChanged
    End Sub
    ''' <summary>
    ''' The name says DueDate, but this handler is bound to DtpReadyDate. Enter there jumps straight
    ''' to the staff combo.
    ''' </summary>
    Private Sub DtpDueDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DtpReadyDate.KeyDown
        If e.KeyCode = Keys.Enter Then CboStaff.Focus()
    End Sub
    Private Sub DtpDueDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DtpReadyDate.ValueChanged
    End Sub
 
    Private Sub CboBrand_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboBrand.Enter
        Call BackColorSk(sender, 1)
    End Sub
    Private Sub CboBrand_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboBrand.KeyDown
        If e.KeyCode = Keys.Enter Then
            CboModel.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            ' Brand values come from JobWorks over TranCon rather than from Params. Only rows
            ' whose de and Brand are both non-empty contribute.
            CboBrand = FillComboBoxNormal(CboBrand, "Select distinct Brand Name from JobWorks where isnull(de,'')<>'' and isnull(Brand,'')<>'' Order by Name", TranCon, "")
            SendKeys.Send("{F4}")
        End If
    End Sub
    Private Sub CboBrand_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CboBrand.KeyPress
        e.KeyChar = UCase(Chr(Asc(e.KeyChar)))
    End Sub
    Private Sub CboBrand_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboBrand.Leave
        Call BackColorSk(sender, 0)
    End Sub
    Private Sub CboModel_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboModel.Enter
        Call BackColorSk(sender, 1)
    End Sub
    Private Sub CboModel_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboModel.KeyDown
        If e.KeyCode = Keys.Enter Then
            CboIMEINo.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            ' Reloads from the ModelNo column of JobWorks under the same de filter; Enter
            ' continues to the IMEI combo.
            CboModel = FillComboBoxNormal(CboModel, "Select distinct ModelNo Name from JobWorks where isnull(de,'')<>'' and isnull(ModelNo,'')<>'' Order by Name", TranCon, "")
            SendKeys.Send("{F4}")
        End If
    End Sub
    Private Sub CboIMEINo_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboIMEINo.Enter
        Call BackColorSk(sender, 1)
    End Sub
    Private Sub CboIMEINo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboIMEINo.KeyDown
        If e.KeyCode = Keys.Enter Then
            CboCompalaints.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            ' Reloads from the IMEINo column of JobWorks under the same de filter; Enter continues
            ' to complaints.
            CboIMEINo = FillComboBoxNormal(CboIMEINo, "Select distinct IMEINo Name from JobWorks where isnull(de,'')<>'' and isnull(IMEINo,'')<>'' Order by Name", TranCon, "")
            SendKeys.Send("{F4}")
        End If
    End Sub
    Private Sub CboCompalaints_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboCompalaints.Enter
        Call BackColorSk(sender, 1)
    End Sub
    Private Sub CboCompalaints_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboCompalaints.KeyDown
        If e.KeyCode = Keys.Enter Then
            CboRemarks.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            ' Reloads from the Complaints column of JobWorks; Enter continues to remarks.
            CboCompalaints = FillComboBoxNormal(CboCompalaints, "Select distinct Complaints Name from JobWorks where isnull(de,'')<>'' and isnull(Complaints,'')<>'' Order by Name", TranCon, "")
            SendKeys.Send("{F4}")
        End If
    End Sub
    Private Sub CboRemarks_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboRemarks.Enter
        Call BackColorSk(sender, 1)
    End Sub
    Private Sub CboRemarks_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboRemarks.KeyDown
        If e.KeyCode = Keys.Enter Then
            CboStaff.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            ' Reloads from the OthRemarks column of JobWorks; Enter continues to the staff combo.
            CboRemarks = FillComboBoxNormal(CboRemarks, "Select distinct OthRemarks Name from JobWorks where isnull(de,'')<>'' and isnull(OthRemarks,'')<>'' Order by Name", TranCon, "")
            SendKeys.Send("{F4}")
        End If
    End Sub
    Private Sub CboRemarks_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CboRemarks.KeyPress
        e.KeyChar = UCase(Chr(Asc(e.KeyChar)))
    End Sub
    Private Sub CboRemarks_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboRemarks.Leave
        Call BackColorSk(sender, 0)
    End Sub
    Private Sub CboRemarks_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboRemarks.SelectedIndexChanged
    End Sub
    Private Sub CboStaff_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboStaff.Enter
        Call BackColorSk(sender, 1)
    End Sub
    Private Sub CboStaff_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboStaff.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter on staff skips the estimate and advance boxes and goes to the final amount.
            TxtFinalAmt.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            ' Staff names are drawn from the RecdStaff column of JobWorks.
            CboStaff = FillComboBoxNormal(CboStaff, "Select distinct RecdStaff Name from JobWorks where isnull(de,'')<>'' and isnull(RecdStaff,'')<>'' Order by Name", TranCon, "")
            SendKeys.Send("{F4}")
        End If
    End Sub
    Private Sub TxtEstAmount_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtEstAmount.Enter
        Call BackColorSk(sender, 1)
    End Sub
    ''' <summary>
    ''' Only Enter is acted on. Every other key is marked handled in KeyDown, and KeyPress discards
    ''' every character, so typing leaves the box's text unchanged.
    ''' </summary>
    Private Sub TxtEstAmount_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtEstAmount.KeyDown
        If e.KeyCode = Keys.Enter Then
            TxtFinalAmt.Focus()
        Else
            e.Handled = True
        End If
    End Sub
    Private Sub TxtEstAmount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtEstAmount.KeyPress
        e.Handled = True
    End Sub
    Private Sub TxtEstAmount_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtEstAmount.Leave
        Call BackColorSk(sender, 0)
    End Sub
    Private Sub TxtEstAmount_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtEstAmount.TextChanged
    End Sub

    Private Sub TxtAdvance_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtAdvance.Enter
        Call BackColorSk(sender, 1)
    End Sub
    Private Sub TxtAdvance_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtAdvance.KeyDown
        ' Enter runs four checks in order: name, cell number, complaints and returned-by staff.
        ' The first blank one shows its message and stops the rest. The complaints check does not
        ' move focus. When all four pass, this handler does nothing further.
        If e.KeyCode = Keys.Enter Then
            If Trim(TxtName.Text) = "" Then
                MsgBox("Invalid Name")
                TxtName.Focus()
                Exit Sub
            End If
            If Trim(TxtCellNo.Text) = "" Then
                MsgBox("Invalid Cell No")
                TxtCellNo.Focus()
                Exit Sub
            End If
            If Trim(CboCompalaints.Text) = "" Then
                MsgBox("Invalid Complaints")
                Exit Sub
            End If
            If Trim(CboStaff.Text) = "" Then
                MsgBox("Invalid Returnd By")
                CboStaff.Focus()
                Exit Sub
            End If
        Else
            ' As with the estimate box, non-Enter keys are swallowed here and in KeyPress, so the
            ' advance value cannot be typed over.
            e.Handled = True
        End If
    End Sub
    Private Sub TxtAdvance_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtAdvance.KeyPress
        e.Handled = True
    End Sub
    Private Sub TxtAdvance_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtAdvance.Leave
        Call BackColorSk(sender, 0)
    End Sub
    Private Sub TxtAdvance_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtAdvance.TextChanged
    End Sub
    Private Sub CboCompalaints_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CboCompalaints.KeyPress
        e.KeyChar = UCase(Chr(Asc(e.KeyChar)))
    End Sub
    Private Sub CboIMEINo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CboIMEINo.KeyPress
        e.KeyChar = UCase(Chr(Asc(e.KeyChar)))
    End Sub
    Private Sub CboModel_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CboModel.KeyPress
        e.KeyChar = UCase(Chr(Asc(e.KeyChar)))
    End Sub
    Private Sub CboStaff_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CboStaff.KeyPress
        e.KeyChar = UCase(Chr(Asc(e.KeyChar)))
    End Sub
    Private Sub CmdView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdView.Click
        Dim DaReport As SqlDataAdapter
        Dim DsReport As DataSet
        Dim SqlStr As String
        ' Uses its own connection built from TranStr, opened before the query and closed right
        ' after Fill.
        Dim Cn As New SqlConnection
        Cn.ConnectionString = TranStr
        Cn.Open()
        ' Style 103 gives dd/mm/yyyy. Style 100 ends with the hour, minutes and AM/PM.
        ' Right(...,7) keeps that tail, and LTrim removes the leading space left by single-digit
        ' hours, so 9:05 in the morning becomes "9:05AM" after the date. Rows with de equal to 'Y'
        ' are excluded, while NULL de is kept by isnull. Between makes both ends of the ReturnDate
        ' range inclusive.
        SqlStr = "Select CONVERT(VARCHAR(10), RecdTime, 103) +  ' ' +  LTrim(Right(CONVERT(VARCHAR(20), RecdTime, 100),7)) JobDateTime,CONVERT(VARCHAR(10), ReturnTime, 103) +  ' ' +  LTrim(Right(CONVERT(VARCHAR(20), ReturnTime, 100),7)) ReturnTimes,RDate,JobCardNo,JobCardRecIssNo JobNo,CusName,Brand,IMEINO,Complaints,OthRemarks Others,RecdStaff,EstAmount,Advance,MakCharge Amount from JobWorks where isnull(de,'')<>'Y' and ReturnDate Between '" & VB.Format(DtpFrDate.Value, "dd/MMM/yyyy") & "' and '" & VB.Format(DtpToDate.Value, "dd/MMM/yyyy") & "' "
        ' The staff filter applies only when ChkFilter is ticked and a staff name is entered. The
        ' @RecdStaff parameter is added to the command either way; when the clause is absent, the
        ' query text simply does not reference it.
        If ChkFilter.Checked Then
            If Trim(CboStaff.Text) <> "" Then
                SqlStr = SqlStr & " and RecdStaff=@RecdStaff "
            End If
        End If
        ' The ordering columns RecIssno and RefNo need not appear in the select list.
        SqlStr = SqlStr & " Order by RDate,RecIssno,RefNo "
        DaReport = New SqlDataAdapter(SqlStr, Cn)
        DaReport.SelectCommand.Parameters.AddWithValue("@RecdStaff", Trim(CboStaff.Text))
        DsReport = New DataSet
        ' The table name carries Node_Id as a suffix. The same expression is used to read the
        ' table back when binding, so both places must change together.
        DaReport.Fill(DsReport, "SKJobCardR" & Node_Id)
        Cn.Close()
        With Msf
            ' The grid's existing binding is cleared before the new table is attached.
            .DataSource = Nothing
            .DataSource = DsReport.Tables("SKJobCardR" & Node_Id)
            ' Widths and visibility are set by column index, so they depend on each field's
            ' position in the SELECT list. Adding or reordering fields shifts which column each
            ' setting applies to; here RDate and JobNo are the fields meant to be hidden.
            .Cols(0).Width = 135
            .Cols(1).Width = 135
            .Cols(2).Visible = False
            .Cols(3).Width = 125
            .Cols(4).Visible = False
            .Cols(5).Width = 150
            .Cols(6).Width = 150
            .Cols(7).Width = 150
            .Cols(8).Width = 150
            .Cols(9).Width = 150
            .Cols(10).Width = 150
            .Cols(11).Width = 75
            .Cols(12).Width = 75
            .Cols(13).Width = 75
            .Refresh()
        End With
    End Sub
    Private Sub Msf_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Msf.Click
    End Sub
    Private Sub Msf_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Msf.KeyDown
        ' F4 asks for an .xls path. If the dialog is cancelled, FileSave stays empty and the
        ' "InValid File" message ends the export before anything is written.
        If e.KeyCode = Keys.F4 Then
            Dim objSave As SaveFileDialog
            Dim FileSave As String = ""
            Dim objExcel As Object
            objSave = New SaveFileDialog
            objSave.Filter = "(*.xls)|*.xls"
            If objSave.ShowDialog() = Windows.Forms.DialogResult.OK Then
                FileSave = objSave.FileName
                objSave.Dispose()
            End If
            If Trim(FileSave) = "" Then
                MsgBox("InValid File")
                Exit Sub
            End If
            ' Writes the grid to a sheet named JOBCARDENTRY. Fixed cells are included so the
            ' header row goes out with the data.
            Msf.SaveExcel(FileSave, "JOBCARDENTRY", FileFlags.IncludeFixedCells)
            ' The saved file is then opened in Excel through late-bound COM automation, and the
            ' Excel window is made visible.
            objExcel = CreateObject("Excel.Application")
            If objExcel Is Nothing Then
                MsgBox("It appears that Excel is not installed on this machine. " & "This operation requires MS Excel to be installed on this machine.", MsgBoxStyle.Critical)
                Exit Sub
            End If
            objExcel.Workbooks.Open(FileSave)
            objExcel.Visible = True
        ElseIf e.KeyCode = Keys.P Then
            Dim Header As String
            Header = "JOB CARD ENTRY " & VB.Format(DtpFrDate.Value, "dd/MMM/yyyy") & " - " & VB.Format(DtpToDate.Value, "dd/MMM/yyyy")
            Msf.PrintGrid("JOBCARDENTRY", PrintGridFlags.FitToPageWidth Or PrintGridFlags.ShowPreviewDialog Or PrintGridFlags.ShowPageSetupDialog Or PrintGridFlags.ShowPrintDialog, Header, " " & vbTab & "Page {0} of {1}")
        End If
    End Sub

    Private Sub CboBrand_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboBrand.SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' The remaining combos restore their colour on Leave with the same BackColorSk call used
    ''' elsewhere.
    ''' </summary>
    Private Sub CboModel_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboModel.Leave
        Call BackColorSk(sender, 0)
    End Sub
    Private Sub CboModel_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboModel.SelectedIndexChanged
    End Sub
    Private Sub CboIMEINo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboIMEINo.Leave
        Call BackColorSk(sender, 0)
    End Sub
    Private Sub CboIMEINo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboIMEINo.SelectedIndexChanged
    End Sub
    Private Sub CboCompalaints_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboCompalaints.Leave
        Call BackColorSk(sender, 0)
    End Sub
    Private Sub CboCompalaints_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboCompalaints.SelectedIndexChanged
    End Sub
    Private Sub CboStaff_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboStaff.Leave
        Call BackColorSk(sender, 0)
    End Sub
    ''' <summary>
    ''' The job card number combo gets the same on-entry BackColorSk call as the other inputs.
    ''' </summary>
    Private Sub CboJobCardNo_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboJobCardNo.Enter
        Call BackColorSk(sender, 1)
    End Sub
End Class
