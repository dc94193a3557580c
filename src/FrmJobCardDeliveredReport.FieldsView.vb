' Handles keyboard entry on a report filter form for delivered job cards and runs the report query
' that fills the Msf grid. Enter moves focus along a fixed chain of fields. Escape in the door and
' address boxes is passed on to the phone handler. F1 in a combo reloads its list from the
' database and opens it. Most text boxes and combos turn typed letters to upper case, and each
' control calls BackColorSk with 1 on Enter and 0 on Leave. CmdView_Click reads every filter
' control, builds a SQL query with only the non-empty filters, and binds the result to the grid.
Imports System.Data.SqlClient
Partial Public Class FrmJobCardDeliveredReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Enter moves on to TxtAddress1. Escape hides cusflx and then reuses TxtPhone_KeyDown with the
    ''' same Escape event, so focus ends on TxtCellNo or DtpDeliveryDate depending on whether a cell
    ''' or phone number has been typed.
    ''' </summary>
    Private Sub TxtDoorNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtDoorNo.KeyDown
        Select Case e.KeyCode

            Case Keys.Enter
                TxtAddress1.Focus()

            Case Keys.Escape
                ' cusflx is hidden before focus moves away, so the list does not stay open over
                ' the fields that follow.
                cusflx.Visible = False
                TxtPhone_KeyDown(TxtPhone, e)
        End Select
    End Sub

    Private Sub TxtDoorNo_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtDoorNo.Leave
        ' Every Leave handler on this form passes 0 and every Enter handler passes 1, so
        ' BackColorSk gets matched calls as focus moves between controls.
        Call BackColorSk(eventSender, 0)
    End Sub

    Private Sub TxtDoorNo_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtDoorNo.Enter
        Call BackColorSk(eventSender, 1)
    End Sub

    Private Sub TxtAddress1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtAddress1.KeyDown
        Select Case e.KeyCode

            Case Keys.Enter
                TxtAddress2.Focus()

            Case Keys.Escape
                cusflx.Visible = False
                TxtPhone_KeyDown(TxtPhone, e)
        End Select
    End Sub

    Private Sub TxtAddress1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtAddress1.Leave
        Call BackColorSk(eventSender, 0)
    End Sub

    Private Sub TxtAddress1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtAddress1.Enter
        Call BackColorSk(eventSender, 1)
    End Sub

    Private Sub TxtAddress2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtAddress2.KeyDown
        Select Case e.KeyCode

            ' Here Tab is handled like Enter, so it also goes to TxtAddress3. TxtDoorNo and
            ' TxtAddress1 react only to Enter.
            Case Keys.Enter, Keys.Tab
                TxtAddress3.Focus()

            Case Keys.Escape
                cusflx.Visible = False
                TxtPhone_KeyDown(TxtPhone, e)
        End Select
    End Sub

    Private Sub TxtAddress2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtAddress2.KeyPress
        ' The typed character is replaced by its upper-case form before the box takes it, so "a"
        ' is stored as "A". Non-letters pass through unchanged.
        e.KeyChar = UCase(Chr(Asc(e.KeyChar)))
    End Sub

    Private Sub TxtAddress3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtAddress3.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter, Keys.Tab
                ' The address chain goes on into CboArea. Entering CboArea opens its drop-down
                ' list through the F4 keystroke.
                CboArea.Focus()

            Case Keys.Escape
                cusflx.Visible = False
                TxtPhone_KeyDown(TxtPhone, e)
        End Select
    End Sub

    Private Sub TxtAddress3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtAddress3.KeyPress
        e.KeyChar = UCase(Chr(Asc(e.KeyChar)))
    End Sub

    Private Sub TxtAddress2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtAddress2.Leave
        Call BackColorSk(eventSender, 0)
    End Sub

    Private Sub TxtAddress2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtAddress2.Enter
        Call BackColorSk(eventSender, 1)
    End Sub

    Private Sub TxtAddress3_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtAddress3.Leave
        Call BackColorSk(eventSender, 0)
    End Sub

    Private Sub TxtAddress3_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtAddress3.Enter
        Call BackColorSk(eventSender, 1)
    End Sub

    Private Sub TxtPincode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtPincode.KeyDown
        ' Pincode leads to the cell number, then the phone number, then the delivery date, so both
        ' contact fields come before the date.
        If e.KeyCode = Keys.Enter Then TxtCellNo.Focus()
    End Sub

    Private Sub TxtPincode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtPincode.KeyPress
        ' Unlike the other boxes, the pincode character is given back without any case change.
        e.KeyChar = Chr(Asc(e.KeyChar))
    End Sub

    Private Sub TxtPincode_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtPincode.Leave
        Call BackColorSk(eventSender, 0)
    End Sub

    Private Sub TxtPincode_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtPincode.Enter
        Call BackColorSk(eventSender, 1)
    End Sub

    Private Sub TxtPhone_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtPhone.KeyDown
        ' This handler is reached in two ways: from the phone box itself, and from the Escape
        ' handlers of the address boxes, which pass their own Escape event into it.
        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter is refused only when the cell and phone boxes are both blank after
                ' trimming. One filled box is enough, for example a cell number with an empty
                ' phone.
                If Trim(TxtCellNo.Text) = "" And Trim(TxtPhone.Text) = "" Then
                    MsgBox("Invalid CellNo")
                    TxtCellNo.Focus()
                    Exit Sub
                End If
                DtpDeliveryDate.Focus()
            Case Keys.Escape
                ' Escape runs the same blank check but shows no message. It just sends focus back
                ' to TxtCellNo, or on to the delivery date when either number is filled.
                If Trim(TxtCellNo.Text) = "" And Trim(TxtPhone.Text) = "" Then
                    TxtCellNo.Focus()
                    Exit Sub
                End If
                DtpDeliveryDate.Focus()
        End Select
    End Sub

    Private Sub TxtPhone_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtPhone.KeyPress
        e.KeyChar = UCase(Chr(Asc(e.KeyChar)))
    End Sub

    Private Sub TxtPhone_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtPhone.Leave
        Call BackColorSk(eventSender, 0)
    End Sub

    Private Sub TxtPhone_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtPhone.Enter
        Call BackColorSk(eventSender, 1)
    End Sub

    Private Sub TxtCellNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtCellNo.KeyDown
        If e.KeyCode = Keys.Enter Then TxtPhone.Focus()
    End Sub

    Private Sub TxtCellNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtCellNo.KeyPress
        e.KeyChar = UCase(Chr(Asc(e.KeyChar)))
    End Sub

    Private Sub TxtCellNo_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtCellNo.Leave
        Call BackColorSk(eventSender, 0)
    End Sub

    Private Sub TxtCellNo_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtCellNo.Enter
        Call BackColorSk(eventSender, 1)
    End Sub

    Private Sub CboArea_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboArea.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                CboCity.Focus()
            Case Keys.F1
                ' F1 reloads the combo with the distinct, non-empty Area values from Params, read
                ' over conset.MainCon and sorted by the alias Name. The combo returned by
                ' FillComboBoxNormal is assigned back to the field.
                CboArea = conset.FillComboBoxNormal(CboArea, "Select distinct Area Name from Params where isnull(Area,'')<>'' Order by Name", conset.MainCon, "")
                ' SendKeys F4 drops the freshly filled list open, so the user can pick a value at
                ' once.
                SendKeys.Send("{F4}")
        End Select
    End Sub

    Private Sub CboArea_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CboArea.Leave
        Call BackColorSk(eventSender, 0)
    End Sub

    Private Sub CboArea_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CboArea.Enter
        Call BackColorSk(eventSender, 1)
        ' The list opens on every entry into the combo, including entry through the Enter chain
        ' from TxtAddress3.
        SendKeys.Send("{f4}")
    End Sub

    Private Sub CboCity_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboCity.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ' From the city, Enter goes back to TxtPincode, which then leads into the cell and
                ' phone checks.
                TxtPincode.Focus()
            Case Keys.F1
                ' Same refresh as for Area, but it reads the City column of Params.
                CboCity = conset.FillComboBoxNormal(CboCity, "Select distinct City Name from Params where isnull(City,'')<>'' Order by Name", conset.MainCon, "")
                SendKeys.Send("{F4}")
        End Select
    End Sub

    Private Sub CboCity_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CboCity.KeyPress
        e.KeyChar = UCase(Chr(Asc(e.KeyChar)))
    End Sub

    Private Sub CboCity_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CboCity.Leave
        Call BackColorSk(eventSender, 0)
    End Sub

    Private Sub CboCity_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CboCity.Enter
        Call BackColorSk(eventSender, 1)
        SendKeys.Send("{f4}")
    End Sub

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
    ''' These handlers are wired to DtpDeliveryDate despite their names. Enter jumps straight to
    ''' CboStaff and skips the brand, model, IMEI, complaint and remark combos.
    ''' </summary>
    Private Sub DtpDueDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DtpDeliveryDate.KeyDown
        If e.KeyCode = Keys.Enter Then CboStaff.Focus()
    End Sub

    Private Sub DtpDueDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DtpDeliveryDate.ValueChanged

    End Sub

    Private Sub CboBrand_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboBrand.Enter
        Call BackColorSk(sender, 1)
    End Sub

    Private Sub CboBrand_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboBrand.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                CboModel.Focus()
            Case Keys.F1
                ' The brand list is read over conset.TranCon from JobWorks. It keeps only rows
                ' whose de is non-empty and whose Brand is non-empty.
                CboBrand = conset.FillComboBoxNormal(CboBrand, "Select distinct Brand Name from JobWorks where isnull(de,'')<>'' and isnull(Brand,'')<>'' Order by Name", conset.TranCon, "")
                SendKeys.Send("{F4}")
        End Select
    End Sub

    Private Sub CboBrand_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CboBrand.KeyPress
        e.KeyChar = UCase(Chr(Asc(e.KeyChar)))
    End Sub

    Private Sub CboBrand_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboBrand.Leave
        Call BackColorSk(sender, 0)
    End Sub

    Private Sub CboModel_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboModel.Enter
        Call BackColorSk(sender, 1)
    End Sub

    Private Sub CboModel_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboModel.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                CboIMEINo.Focus()
            Case Keys.F1
                ' The ModelNo, IMEINo, Complaints, OthRemarks and RecdStaff lookups below follow
                ' the same pattern. Each is aliased to Name, so the shared ORDER BY Name works for
                ' every column.
                CboModel = conset.FillComboBoxNormal(CboModel, "Select distinct ModelNo Name from JobWorks where isnull(de,'')<>'' and isnull(ModelNo,'')<>'' Order by Name", conset.TranCon, "")
                SendKeys.Send("{F4}")
        End Select
    End Sub

    Private Sub CboIMEINo_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboIMEINo.Enter
        Call BackColorSk(sender, 1)
    End Sub

    Private Sub CboIMEINo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboIMEINo.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ' The device combos run Brand, then Model, then IMEI, then Complaints, then
                ' Remarks, then Staff.
                CboCompalaints.Focus()
            Case Keys.F1
                CboIMEINo = conset.FillComboBoxNormal(CboIMEINo, "Select distinct IMEINo Name from JobWorks where isnull(de,'')<>'' and isnull(IMEINo,'')<>'' Order by Name", conset.TranCon, "")
                SendKeys.Send("{F4}")
        End Select
    End Sub

    Private Sub CboCompalaints_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboCompalaints.Enter
        Call BackColorSk(sender, 1)
    End Sub

    Private Sub CboCompalaints_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboCompalaints.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                CboRemarks.Focus()
            Case Keys.F1
                CboCompalaints = conset.FillComboBoxNormal(CboCompalaints, "Select distinct Complaints Name from JobWorks where isnull(de,'')<>'' and isnull(Complaints,'')<>'' Order by Name", conset.TranCon, "")
                SendKeys.Send("{F4}")
        End Select
    End Sub

    Private Sub CboRemarks_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboRemarks.Enter
        Call BackColorSk(sender, 1)
    End Sub

    Private Sub CboRemarks_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboRemarks.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                CboStaff.Focus()
            Case Keys.F1
                CboRemarks = conset.FillComboBoxNormal(CboRemarks, "Select distinct OthRemarks Name from JobWorks where isnull(de,'')<>'' and isnull(OthRemarks,'')<>'' Order by Name", conset.TranCon, "")
                SendKeys.Send("{F4}")
        End Select
    End Sub

    Private Sub CboRemarks_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CboRemarks.KeyPress
        e.KeyChar = UCase(Chr(Asc(e.KeyChar)))
    End Sub

    Private Sub CboRemarks_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboRemarks.Leave
        Call BackColorSk(sender, 0)
    End Sub

    Private Sub CboRemarks_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboRemarks.SelectedIndexChanged

    End Sub

    Private Sub CboStaff_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboStaff.Enter
        Call BackColorSk(sender, 1)
    End Sub

    Private Sub CboStaff_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboStaff.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter from the staff combo goes to TxtFinalAmt, not to TxtEstAmount or
                ' TxtAdvance.
                TxtFinalAmt.Focus()
            Case Keys.F1
                CboStaff = conset.FillComboBoxNormal(CboStaff, "Select distinct RecdStaff Name from JobWorks where isnull(de,'')<>'' and isnull(RecdStaff,'')<>'' Order by Name", conset.TranCon, "")
                SendKeys.Send("{F4}")
        End Select
    End Sub

    Private Sub TxtEstAmount_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtEstAmount.Enter
        Call BackColorSk(sender, 1)
    End Sub

    Private Sub TxtEstAmount_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtEstAmount.KeyDown
        ' Every key except Enter is marked handled, and KeyPress swallows every character, so the
        ' estimate cannot be edited from the keyboard. Its text can only come from code.
        If e.KeyCode = Keys.Enter Then
            TxtFinalAmt.Focus()
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub TxtEstAmount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtEstAmount.KeyPress
        ' Setting Handled on every KeyPress throws away each typed character before it reaches the
        ' box.
        e.Handled = True
    End Sub

    Private Sub TxtEstAmount_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtEstAmount.Leave
        Call BackColorSk(sender, 0)
    End Sub

    Private Sub TxtEstAmount_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtEstAmount.TextChanged

    End Sub

    Private Sub TxtAdvance_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtAdvance.Enter
        Call BackColorSk(sender, 1)
    End Sub

    Private Sub TxtAdvance_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtAdvance.KeyDown
        ' On Enter the required fields are checked in order: name, cell number, complaints, staff.
        ' Only the first one that fails is reported, and the handler then stops.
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
            ' A missing complaint shows a message but does not move focus, unlike the other three
            ' checks.
            If Trim(CboCompalaints.Text) = "" Then
                MsgBox("Invalid Complaints")
                Exit Sub
            End If
            If Trim(CboStaff.Text) = "" Then
                MsgBox("Invalid Readyd By")
                CboStaff.Focus()
                Exit Sub
            Else
            End If
        Else
            ' As with the estimate box, any key other than Enter is suppressed, and KeyPress also
            ' discards all characters.
            e.Handled = True
        End If
    End Sub

    Private Sub TxtAdvance_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtAdvance.KeyPress
        e.Handled = True
    End Sub

    Private Sub TxtAdvance_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtAdvance.Leave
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
        ' The Using block closes the connection when the report has been loaded, even if the query
        ' or the grid binding throws.
        Using SqlAc As New SqlConnection
        SqlAc.ConnectionString = conset.TranStr
        SqlAc.Open()
        Dim SelCmd As New SqlCommand
        SelCmd.Connection = SqlAc
        Dim cmd As String = ""
        ' Each date-time column becomes day/month/year (style 103) plus the last seven characters
        ' of style 100. For example, an hour of "10:05AM" stays as it is, while " 9:05AM" loses
        ' its leading space through LTrim. RecdAmt treats nulls as 0, so a total of 500 with an
        ' advance of 200 gives 300, and with no advance gives 500. Rows where de is 'Y' are left
        ' out.
        cmd = "Select CONVERT(VARCHAR(10), RecdTime, 103) +  ' ' +  LTrim(Right(CONVERT(VARCHAR(20), RecdTime, 100),7)) JobDateTime,CONVERT(VARCHAR(10), ReadyTime, 103) +  ' ' +  LTrim(Right(CONVERT(VARCHAR(20), ReadyTime, 100),7)) ReadyTimes,RDate,JobCardNo,JobCardRecIssNo JobNo,CusName,Brand,IMEINO,Complaints,OthRemarks Others,RecdStaff,EstAmount,Advance,MakCharge Amount,Discount,isnull(TotalAmt,0)-isnull(Advance,0) RecdAmt,WarrantyFlag from JobWorks where isnull(de,'')<>'Y' "

        ' The date range is the only filter written into the SQL as literal text. Both ends are
        ' formatted as dd/MMM/yyyy so SQL Server reads the month name without confusing day and
        ' month. BETWEEN includes both end dates.
        cmd = cmd & " and DeliveryDate Between '" & Format(DtpFrDate.Value, "dd/MMM/yyyy") & "' and '" & Format(DtpToDate.Value, "dd/MMM/yyyy") & "' "
        ' With the box ticked, only rows that have some WarrantyFlag value are kept. With it
        ' cleared, warranty status is not filtered at all.
        If ChkWarranty.Checked = True Then
            cmd = cmd & " and isnull(WarrantyFlag,'')<>'' "
        End If
        If Trim(CboStaff.Text) <> "" Then
            ' Each non-empty control adds one equality test against isnull(column,''), with its
            ' trimmed text bound as a named parameter. Blank controls add nothing, so leaving
            ' every filter empty lists all deliveries in the date range.
            cmd = cmd & " and isnull(RecdStaff,'')=@RecdStaff "
            SelCmd.Parameters.AddWithValue("@RecdStaff", Trim(CboStaff.Text))
        End If
        If Trim(CboBrand.Text) <> "" Then
            cmd = cmd & " and isnull(Brand,'')=@Brand "
            SelCmd.Parameters.AddWithValue("@Brand", Trim(CboBrand.Text))
        End If
        If Trim(CboModel.Text) <> "" Then
            cmd = cmd & " and isnull(ModelNo,'')=@ModelNo "
            SelCmd.Parameters.AddWithValue("@ModelNo", Trim(CboModel.Text))
        End If
        If Trim(CboIMEINo.Text) <> "" Then
            cmd = cmd & " and isnull(IMEINo,'')=@IMEINo "
            SelCmd.Parameters.AddWithValue("@IMEINo", Trim(CboIMEINo.Text))
        End If
        If Trim(CboCompalaints.Text) <> "" Then
            cmd = cmd & " and isnull(Complaints,'')=@Complaints "
            SelCmd.Parameters.AddWithValue("@Complaints", Trim(CboCompalaints.Text))
        End If
        If Trim(CboRemarks.Text) <> "" Then
            cmd = cmd & " and isnull(OthRemarks,'')=@OthRemarks "
            SelCmd.Parameters.AddWithValue("@OthRemarks", Trim(CboRemarks.Text))
        End If
        If Trim(CboJobCardNo.Text) <> "" Then
            ' The job card filter reads CboJobCardNo, which has no key handlers in this file. It
            ' still narrows the report whenever it holds text.
            cmd = cmd & " and isnull(JobCardNo,'')=@JobCardNo "
            SelCmd.Parameters.AddWithValue("@JobCardNo", Trim(CboJobCardNo.Text))
        End If
        If Trim(TxtCellNo.Text) <> "" Then
            ' TxtCellNo is matched against CellNo and TxtPhone against CellNo1. Filling both
            ' requires a row to match on both columns.
            cmd = cmd & " and isnull(CellNo,'')=@CellNo "
            SelCmd.Parameters.AddWithValue("@CellNo", Trim(TxtCellNo.Text))
        End If
        If Trim(TxtPhone.Text) <> "" Then
            cmd = cmd & " and isnull(CellNo1,'')=@CellNo1 "
            SelCmd.Parameters.AddWithValue("@CellNo1", Trim(TxtPhone.Text))
        End If
        If Trim(TxtName.Text) <> "" Then
            cmd = cmd & " and isnull(CusName,'')=@CusName "
            SelCmd.Parameters.AddWithValue("@CusName", Trim(TxtName.Text))
        End If
        ' Ordering by RDate, then RecIssno, then RefNo keeps rows with the same date in a fixed
        ' order each time the report is run.
        cmd = cmd & " Order by RDate,RecIssno,RefNo "
        SelCmd.CommandText = cmd
        Dim DaAc As New SqlDataAdapter(SelCmd)
        Dim DsAc As New DataSet
        ' The table name adds conset.Node_Id to a fixed prefix. The same name must be used when
        ' the table is read back for the grid.
        DaAc.Fill(DsAc, "SKJobCardR" & conset.Node_Id)
        With Msf
            ' Clearing DataSource first makes the grid drop the previous result before it binds
            ' the new table.
            .DataSource = Nothing
            .DataSource = DsAc.Tables("SKJobCardR" & conset.Node_Id)
            ' Widths and hidden flags are set by column position, so reordering or inserting
            ' columns in the SELECT list changes which column each setting affects. Positions
            ' after 15 keep the grid's default width.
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
            .Cols(14).Width = 75
            .Cols(15).Width = 75
            .Refresh()
        End With
        End Using
    End Sub

    Private Sub Msf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Msf.Click
    End Sub

End Class
