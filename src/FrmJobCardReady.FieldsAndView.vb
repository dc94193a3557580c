' Drives keyboard navigation and field highlighting on a job-card form, and loads job records for
' a date range into the Msf grid, which can then be exported or printed. Pressing Enter moves
' focus along a fixed chain of fields, and F1 on a combo box refills its list with distinct
' earlier values before opening it. Most text fields and combos upper-case what is typed, and
' Enter/Leave call BackColorSk with 1 or 0 to switch the highlight on and off. CmdView builds the
' query, binds the result to Msf and sizes its columns, and Msf's F4 and P keys then act on
' whatever CmdView last loaded.
Imports System.Data.SqlClient
Partial Public Class FrmJobCardReady
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Enter only moves on to the ready date when cell number or phone is non-blank after trimming,
    ''' so a cell number of "  " and an empty phone show the message and send focus back to the cell
    ''' number. Escape runs the same check without the message.
    ''' </summary>
    Private Sub TxtPhone_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TxtPhone.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Trim(TxtCellNo.Text) = "" And Trim(TxtPhone.Text) = "" Then
                MsgBox("Invalid CellNo")
                TxtCellNo.Focus()
                Exit Sub
            End If
            DtpReadyDate.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            If Trim(TxtCellNo.Text) = "" And Trim(TxtPhone.Text) = "" Then
                TxtCellNo.Focus()
                Exit Sub
            End If
            DtpReadyDate.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Replaces each typed character with its upper-case form, so letters reach the box
    ''' capitalised. Digits and control keys such as Backspace have no upper case and pass through
    ''' unchanged.
    ''' </summary>
    Private Sub TxtPhone_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TxtPhone.KeyPress
        e.KeyChar = UCase(Chr(Asc(e.KeyChar)))
    End Sub

    ''' <summary>
    ''' Passing 0 restores the normal background, and the matching Enter handler passes 1 to
    ''' highlight the field that has focus.
    ''' </summary>
    Private Sub TxtPhone_Leave(eventSender As System.Object, eventArgs As System.EventArgs) Handles TxtPhone.Leave
        BackColorSk(eventSender, 0)
    End Sub

    Private Sub TxtPhone_Enter(eventSender As System.Object, eventArgs As System.EventArgs) Handles TxtPhone.Enter
        BackColorSk(eventSender, 1)
    End Sub
    ''' <summary>
    ''' Enter goes to the phone box, where the check that at least one of the two numbers is present
    ''' is made.
    ''' </summary>
    Private Sub TxtCellNo_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TxtCellNo.KeyDown
        If e.KeyCode = Keys.Enter Then
            TxtPhone.Focus()
        End If
    End Sub

    Private Sub TxtCellNo_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TxtCellNo.KeyPress
        e.KeyChar = UCase(Chr(Asc(e.KeyChar)))
    End Sub

    Private Sub TxtCellNo_Leave(eventSender As System.Object, eventArgs As System.EventArgs) Handles TxtCellNo.Leave
        BackColorSk(eventSender, 0)
    End Sub

    Private Sub TxtCellNo_Enter(eventSender As System.Object, eventArgs As System.EventArgs) Handles TxtCellNo.Enter
        BackColorSk(eventSender, 1)
    End Sub
    ''' <summary>
    ''' Enter continues to the city. F1 reloads the list of distinct non-empty areas from Params
    ''' over MainCon, assigns the returned box back to the field, then sends F4 to drop the list
    ''' open.
    ''' </summary>
    Private Sub CboArea_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles CboArea.KeyDown
        If e.KeyCode = Keys.Enter Then
            CboCity.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            ' Area is aliased as Name so that ORDER BY Name sorts on the selected column.
            CboArea = FillComboBoxNormal(CboArea, "Select distinct Area Name from Params where isnull(Area,'')<>'' Order by Name", MainCon, "")
            SendKeys.Send("{F4}")
        End If
    End Sub

    Private Sub CboArea_Leave(eventSender As System.Object, eventArgs As System.EventArgs) Handles CboArea.Leave
        BackColorSk(eventSender, 0)
    End Sub

    ''' <summary>
    ''' Sending F4 on entry drops the list open as soon as the combo gets focus, whether it was
    ''' reached by Enter or by mouse.
    ''' </summary>
    Private Sub CboArea_Enter(eventSender As System.Object, eventArgs As System.EventArgs) Handles CboArea.Enter
        BackColorSk(eventSender, 1)
        SendKeys.Send("{f4}")
    End Sub
    ''' <summary>
    ''' Enter continues to the pincode. F1 refills the list from the distinct non-empty cities in
    ''' Params and opens it.
    ''' </summary>
    Private Sub CboCity_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles CboCity.KeyDown
        If e.KeyCode = Keys.Enter Then
            TxtPincode.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            CboCity = FillComboBoxNormal(CboCity, "Select distinct City Name from Params where isnull(City,'')<>'' Order by Name", MainCon, "")
            SendKeys.Send("{F4}")
        End If
    End Sub

    Private Sub CboCity_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles CboCity.KeyPress
        e.KeyChar = UCase(Chr(Asc(e.KeyChar)))
    End Sub

    Private Sub CboCity_Leave(eventSender As System.Object, eventArgs As System.EventArgs) Handles CboCity.Leave
        BackColorSk(eventSender, 0)
    End Sub

    Private Sub CboCity_Enter(eventSender As System.Object, eventArgs As System.EventArgs) Handles CboCity.Enter
        BackColorSk(eventSender, 1)
        SendKeys.Send("{f4}")
    End Sub
    ''' <summary>
    ''' The same upper-casing is applied to the C/O, door number and first address line.
    ''' </summary>
    Private Sub TxtCo_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TxtCo.KeyPress
        e.KeyChar = UCase(Chr(Asc(e.KeyChar)))
    End Sub

    Private Sub TxtDoorNo_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TxtDoorNo.KeyPress
        e.KeyChar = UCase(Chr(Asc(e.KeyChar)))
    End Sub

    Private Sub TxtAddress1_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TxtAddress1.KeyPress
        e.KeyChar = UCase(Chr(Asc(e.KeyChar)))
    End Sub

    Private Sub TxtPanNo_Enter(sender As Object, e As System.EventArgs) Handles TxtPanNo.Enter

    End Sub

    Private Sub TxtCo_TextChanged(sender As Object, e As System.EventArgs) Handles TxtCo.TextChanged

    End Sub

    Private Sub TxtAddress3_TextChanged(sender As Object, e As System.EventArgs) Handles TxtAddress3.TextChanged

    End Sub

    Private Sub CboArea_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles CboArea.SelectedIndexChanged

    End Sub

    Private Sub CboArea_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles CboArea.KeyPress
        e.KeyChar = UCase(Chr(Asc(e.KeyChar)))
    End Sub

    Private Sub TxtPincode_TextChanged(sender As Object, e As System.EventArgs) Handles TxtPincode.TextChanged

    End Sub

    Private Sub TxtCellNo_TextChanged(sender As Object, e As System.EventArgs) Handles TxtCellNo.TextChanged

    End Sub

    Private Sub TxtPhone_TextChanged(sender As Object, e As System.EventArgs) Handles TxtPhone.TextChanged

    End Sub

    ''' <summary>
    ''' Despite its name, this handler is wired to DtpReadyDate, so Enter from the ready date jumps
    ''' straight to the staff combo.
    ''' </summary>
    Private Sub DtpDueDate_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles DtpReadyDate.KeyDown
        If e.KeyCode = Keys.Enter Then
            CboStaff.Focus()
        End If
    End Sub

    Private Sub DtpDueDate_ValueChanged(sender As Object, e As System.EventArgs) Handles DtpReadyDate.ValueChanged

    End Sub

    Private Sub CboBrand_Enter(sender As Object, e As System.EventArgs) Handles CboBrand.Enter
        BackColorSk(sender, 1)
    End Sub

    ''' <summary>
    ''' The brand list is read from JobWorks over TranCon, keeping only rows whose de and Brand
    ''' columns are both non-empty.
    ''' </summary>
    Private Sub CboBrand_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles CboBrand.KeyDown
        If e.KeyCode = Keys.Enter Then
            CboModel.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            CboBrand = FillComboBoxNormal(CboBrand, "Select distinct Brand Name from JobWorks where isnull(de,'')<>'' and isnull(Brand,'')<>'' Order by Name", TranCon, "")
            SendKeys.Send("{F4}")
        End If
    End Sub

    Private Sub CboBrand_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles CboBrand.KeyPress
        e.KeyChar = UCase(Chr(Asc(e.KeyChar)))
    End Sub

    Private Sub CboBrand_Leave(sender As Object, e As System.EventArgs) Handles CboBrand.Leave
        BackColorSk(sender, 0)
    End Sub
    Private Sub CboModel_Enter(sender As Object, e As System.EventArgs) Handles CboModel.Enter
        BackColorSk(sender, 1)
    End Sub
    ''' <summary>
    ''' The Enter chain for the device fields runs brand, model, IMEI, complaints, remarks, staff,
    ''' final amount. Each F1 reload follows the brand pattern with its own column.
    ''' </summary>
    Private Sub CboModel_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles CboModel.KeyDown
        If e.KeyCode = Keys.Enter Then
            CboIMEINo.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            CboModel = FillComboBoxNormal(CboModel, "Select distinct ModelNo Name from JobWorks where isnull(de,'')<>'' and isnull(ModelNo,'')<>'' Order by Name", TranCon, "")
            SendKeys.Send("{F4}")
        End If
    End Sub
    Private Sub CboIMEINo_Enter(sender As Object, e As System.EventArgs) Handles CboIMEINo.Enter
        BackColorSk(sender, 1)
    End Sub
    ''' <summary>
    ''' F1 lists distinct IMEI numbers from earlier job rows, so a number already on file can be
    ''' picked instead of retyped.
    ''' </summary>
    Private Sub CboIMEINo_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles CboIMEINo.KeyDown
        If e.KeyCode = Keys.Enter Then
            CboCompalaints.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            CboIMEINo = FillComboBoxNormal(CboIMEINo, "Select distinct IMEINo Name from JobWorks where isnull(de,'')<>'' and isnull(IMEINo,'')<>'' Order by Name", TranCon, "")
            SendKeys.Send("{F4}")
        End If
    End Sub
    Private Sub CboCompalaints_Enter(sender As Object, e As System.EventArgs) Handles CboCompalaints.Enter
        BackColorSk(sender, 1)
    End Sub
    Private Sub CboCompalaints_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles CboCompalaints.KeyDown
        If e.KeyCode = Keys.Enter Then
            CboRemarks.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            CboCompalaints = FillComboBoxNormal(CboCompalaints, "Select distinct Complaints Name from JobWorks where isnull(de,'')<>'' and isnull(Complaints,'')<>'' Order by Name", TranCon, "")
            SendKeys.Send("{F4}")
        End If
    End Sub

    Private Sub CboRemarks_Enter(sender As Object, e As System.EventArgs) Handles CboRemarks.Enter
        BackColorSk(sender, 1)
    End Sub
    ''' <summary>
    ''' Enter leaves the device fields for the staff combo. F1 offers earlier OthRemarks values.
    ''' </summary>
    Private Sub CboRemarks_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles CboRemarks.KeyDown
        If e.KeyCode = Keys.Enter Then
            CboStaff.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            CboRemarks = FillComboBoxNormal(CboRemarks, "Select distinct OthRemarks Name from JobWorks where isnull(de,'')<>'' and isnull(OthRemarks,'')<>'' Order by Name", TranCon, "")
            SendKeys.Send("{F4}")
        End If
    End Sub

    Private Sub CboRemarks_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles CboRemarks.KeyPress
        e.KeyChar = UCase(Chr(Asc(e.KeyChar)))
    End Sub

    Private Sub CboRemarks_Leave(sender As Object, e As System.EventArgs) Handles CboRemarks.Leave
        BackColorSk(sender, 0)
    End Sub

    Private Sub CboRemarks_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles CboRemarks.SelectedIndexChanged

    End Sub

    Private Sub CboStaff_Enter(sender As Object, e As System.EventArgs) Handles CboStaff.Enter
        BackColorSk(sender, 1)
    End Sub

    ''' <summary>
    ''' Enter from staff goes to the final amount. F1 lists the distinct RecdStaff names recorded on
    ''' JobWorks rows.
    ''' </summary>
    Private Sub CboStaff_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles CboStaff.KeyDown
        If e.KeyCode = Keys.Enter Then
            TxtFinalAmt.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            CboStaff = FillComboBoxNormal(CboStaff, "Select distinct RecdStaff Name from JobWorks where isnull(de,'')<>'' and isnull(RecdStaff,'')<>'' Order by Name", TranCon, "")
            SendKeys.Send("{F4}")
        End If
    End Sub
    Private Sub TxtEstAmount_Enter(sender As Object, e As System.EventArgs) Handles TxtEstAmount.Enter
        BackColorSk(sender, 1)
    End Sub

    ''' <summary>
    ''' Every key except Enter is marked handled, and KeyPress suppresses all characters too, so the
    ''' estimate cannot be typed into. Its text only changes when code sets it.
    ''' </summary>
    Private Sub TxtEstAmount_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TxtEstAmount.KeyDown
        If e.KeyCode = Keys.Enter Then
            TxtFinalAmt.Focus()
        Else
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Swallowing every character here works together with the KeyDown handler to keep this box
    ''' read-only to the keyboard.
    ''' </summary>
    Private Sub TxtEstAmount_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TxtEstAmount.KeyPress
        e.Handled = True
    End Sub

    Private Sub TxtEstAmount_Leave(sender As Object, e As System.EventArgs) Handles TxtEstAmount.Leave
        BackColorSk(sender, 0)
    End Sub

    Private Sub TxtEstAmount_TextChanged(sender As Object, e As System.EventArgs) Handles TxtEstAmount.TextChanged

    End Sub

    Private Sub TxtAdvance_Enter(sender As Object, e As System.EventArgs) Handles TxtAdvance.Enter
        BackColorSk(sender, 1)
    End Sub

    ''' <summary>
    ''' On Enter, name, cell number, complaints and staff are checked in that order. The first blank
    ''' one stops the handler with its message. Complaints shows a message but does not move focus.
    ''' When all four pass, nothing further happens here.
    ''' </summary>
    Private Sub TxtAdvance_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TxtAdvance.KeyDown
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
                MsgBox("Invalid Readyd By")
                CboStaff.Focus()
                Exit Sub
            End If
        Else
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' As with the estimate, every typed character is discarded.
    ''' </summary>
    Private Sub TxtAdvance_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TxtAdvance.KeyPress
        e.Handled = True
    End Sub

    Private Sub TxtAdvance_Leave(sender As Object, e As System.EventArgs) Handles TxtAdvance.Leave
        BackColorSk(sender, 0)
    End Sub

    Private Sub TxtAdvance_TextChanged(sender As Object, e As System.EventArgs) Handles TxtAdvance.TextChanged

    End Sub
    Private Sub CboCompalaints_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles CboCompalaints.KeyPress
        e.KeyChar = UCase(Chr(Asc(e.KeyChar)))
    End Sub

    Private Sub CboIMEINo_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles CboIMEINo.KeyPress
        e.KeyChar = UCase(Chr(Asc(e.KeyChar)))
    End Sub

    Private Sub CboModel_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles CboModel.KeyPress
        e.KeyChar = UCase(Chr(Asc(e.KeyChar)))
    End Sub

    Private Sub CboStaff_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles CboStaff.KeyPress
        e.KeyChar = UCase(Chr(Asc(e.KeyChar)))
    End Sub

    ''' <summary>
    ''' A separate connection is opened from TranStr and closed by the Using block, independent of
    ''' TranCon. Rows with de set to 'Y' are left out. The From/To dates are inlined as dd/MMM/yyyy
    ''' literals, and BETWEEN includes both end days.
    ''' </summary>
    Private Sub CmdView_Click(sender As Object, e As System.EventArgs) Handles CmdView.Click
        Using cn1 As New SqlConnection
        cn1.ConnectionString = TranStr
        cn1.Open()

        Dim SqlStr As String
        ' Each timestamp becomes style 103 (dd/mm/yyyy) plus the last 7 characters of style 100.
        ' For a time like 9:05 AM, style 100 ends in " 9:05AM", so Right gives " 9:05AM" and LTrim
        ' leaves "9:05AM".
        SqlStr = "Select " & _
                 "CONVERT(VARCHAR(10), RecdTime, 103) +  ' ' +  LTrim(Right(CONVERT(VARCHAR(20), RecdTime, 100),7)) JobDateTime," & _
                 "CONVERT(VARCHAR(10), ReadyTime, 103) +  ' ' +  LTrim(Right(CONVERT(VARCHAR(20), ReadyTime, 100),7)) ReadyTimes," & _
                 "RDate,JobCardNo,JobCardRecIssNo JobNo,CusName,Brand,IMEINO,Complaints,OthRemarks Others,RecdStaff,EstAmount,Advance,MakCharge Amount " & _
                 "from JobWorks where isnull(de,'')<>'Y' and ReadyDate Between '" & Format(DtpFrDate.Value, "dd/MMM/yyyy") & "' and '" & Format(DtpToDate.Value, "dd/MMM/yyyy") & "' "
        ' The staff filter applies only when ChkFilter is ticked and a staff name is present. The
        ' later block that adds the parameter must test exactly the same condition, because a
        ' @RecdStaff placeholder with no parameter makes the command fail.
        If ChkFilter.Checked = True Then
            If Trim(CboStaff.Text) <> "" Then
                SqlStr = SqlStr & " and RecdStaff=@RecdStaff "
            End If
        End If
        ' RecIssno and RefNo order the rows even though they are not in the select list. SQL
        ' Server allows ordering by unselected columns of a plain SELECT.
        SqlStr = SqlStr & " Order by RDate,RecIssno,RefNo "
        Dim sda1 = New SqlDataAdapter(SqlStr, cn1)
        If ChkFilter.Checked = True Then
            If Trim(CboStaff.Text) <> "" Then
                ' The staff name is sent as a parameter rather than joined into the text, so
                ' quotes in a name cannot break the statement.
                sda1.SelectCommand.Parameters.AddWithValue("@RecdStaff", Trim(CboStaff.Text))
            End If
        End If
        Dim ds1 = New DataSet
        ' Node_Id is appended to the table name, and the same string is needed at binding to read
        ' the table back out of ds1.
        sda1.Fill(ds1, "SKJobCardR" & Node_Id)
        With Msf
            ' Clearing DataSource before rebinding makes the grid rebuild its columns from the new
            ' table.
            .DataSource = Nothing
            .DataSource = ds1.Tables("SKJobCardR" & Node_Id)
            ' Indexes are grid column positions. Adding, removing or reordering select columns, or
            ' changing the grid's fixed columns, shifts which column each width or hidden flag
            ' applies to.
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
        End Using
    End Sub

    Private Sub Msf_Click(sender As Object, e As System.EventArgs) Handles Msf.Click

    End Sub

    ''' <summary>
    ''' F4 saves the grid as an .xls file, sheet "JOBCARDENTRY" including fixed cells, and then
    ''' opens it in Excel. P prints the grid with a title showing the date range.
    ''' </summary>
    Private Sub Msf_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Msf.KeyDown
        If e.KeyCode = Keys.F4 Then
            Dim xls As Object

            Dim Fname As String
            Dim SInp As New SaveFileDialog
            ' Fname stays empty when the dialog is cancelled, which leads to the "InValid File"
            ' message and no export.
            Fname = ""
            SInp.Filter = "(*.xls)|*.xls"
            If SInp.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Fname = SInp.FileName
                SInp.Dispose()
            End If
            If Trim(Fname) = "" Then
                MsgBox("InValid File")
                Exit Sub
            End If
            ' The file is written before Excel is started, so the saved workbook exists even if
            ' Excel cannot be launched.
            Msf.SaveExcel(Fname, "JOBCARDENTRY", C1.Win.C1FlexGrid.FileFlags.IncludeFixedCells)
            ' Excel is created late-bound through COM, so no Excel reference is needed at build
            ' time. The saved file is opened and the application made visible for the user.
            xls = CreateObject("Excel.Application")
            If xls Is Nothing Then
                MsgBox("It appears that Excel is not installed on this machine. " & _
                        "This operation requires MS Excel to be installed on this machine.", _
                        MsgBoxStyle.Critical)
                Exit Sub
            End If
            xls.Workbooks.Open(Fname)
            xls.Visible = True
        ElseIf e.KeyCode = Keys.P Then
            Dim Strline As String
            ' The header repeats the From/To range used by CmdView. In the footer, {0} and {1} are
            ' filled with the page number and page count.
            Strline = "JOB CARD ENTRY " & Format(DtpFrDate.Value, "dd/MMM/yyyy") & " - " & Format(DtpToDate.Value, "dd/MMM/yyyy")
            Msf.PrintGrid("JOBCARDENTRY", 1 Or 4 Or 8 Or 16, Strline, " " & ControlChars.Tab & "Page {0} of {1}")

        End If
    End Sub

    Private Sub CboBrand_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles CboBrand.SelectedIndexChanged

    End Sub

    Private Sub CboModel_Leave(sender As Object, e As System.EventArgs) Handles CboModel.Leave
        BackColorSk(sender, 0)
    End Sub

    Private Sub CboModel_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles CboModel.SelectedIndexChanged

    End Sub

    Private Sub CboIMEINo_Leave(sender As Object, e As System.EventArgs) Handles CboIMEINo.Leave
        BackColorSk(sender, 0)
    End Sub

    Private Sub CboIMEINo_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles CboIMEINo.SelectedIndexChanged

    End Sub

    Private Sub CboCompalaints_Leave(sender As Object, e As System.EventArgs) Handles CboCompalaints.Leave
        BackColorSk(sender, 0)
    End Sub

    Private Sub CboCompalaints_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles CboCompalaints.SelectedIndexChanged

    End Sub

    Private Sub CboStaff_Leave(sender As Object, e As System.EventArgs) Handles CboStaff.Leave
        BackColorSk(sender, 0)
    End Sub

    ''' <summary>
    ''' Highlights the job-card number combo while it has focus.
    ''' </summary>
    Private Sub CboJobCardNo_Enter(sender As Object, e As System.EventArgs) Handles CboJobCardNo.Enter
        BackColorSk(sender, 1)
    End Sub
End Class
