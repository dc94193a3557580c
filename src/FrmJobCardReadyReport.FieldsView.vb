' Keyboard and data handlers for the filter fields of a job-card report form, plus the View button
' that produces the report. Enter moves focus along fixed chains of fields, KeyPress handlers
' upper-case what is typed, and Enter and Leave call BackColorSk with 1 and 0. F1 on a combo
' reloads its list from the database through FillComboBoxNormal and opens it with a sent F4. The
' Escape keys of the address fields all funnel into TxtPhone_KeyDown, which decides whether focus
' may leave the contact numbers. CmdView_Click reads the fields' current text each time it is
' clicked, queries JobWorks over TranStr and rebinds Msf.
Imports System.Data.SqlClient
Partial Public Class FrmJobCardReadyReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Enter advances to TxtAddress1, the next stop in the chain DoorNo, Address1, Address2,
    ''' Address3, Area, City, Pincode, CellNo, Phone, then the delivery date. Escape hides cusflx
    ''' and then reuses TxtPhone_KeyDown with the same event. Its KeyCode is still Escape, so focus
    ''' goes to TxtCellNo when both number fields are blank and to DtpDeliveryDate otherwise.
    ''' </summary>
    Private Sub TxtDoorNo_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtDoorNo.KeyDown
        If e.KeyCode = Keys.Enter Then
            TxtAddress1.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            cusflx.Visible = False
            TxtPhone_KeyDown(TxtPhone, e)
        End If
    End Sub

    ''' <summary>
    ''' Leave and Enter handlers across the form call BackColorSk on the sender, with 0 on leaving
    ''' and 1 on entering, so the pair must stay matched for every field that has one.
    ''' </summary>
    Private Sub TxtDoorNo_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtDoorNo.Leave
        Call BackColorSk(eventSender, 0)
    End Sub

    Private Sub TxtDoorNo_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtDoorNo.Enter
        Call BackColorSk(eventSender, 1)
    End Sub

    ''' <summary>
    ''' Same Escape routing as TxtDoorNo_KeyDown; Enter moves on to TxtAddress2.
    ''' </summary>
    Private Sub TxtAddress1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtAddress1.KeyDown
        If e.KeyCode = Keys.Enter Then
            TxtAddress2.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            cusflx.Visible = False
            TxtPhone_KeyDown(TxtPhone, e)
        End If
    End Sub

    Private Sub TxtAddress1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtAddress1.Leave
        Call BackColorSk(eventSender, 0)
    End Sub

    Private Sub TxtAddress1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtAddress1.Enter
        Call BackColorSk(eventSender, 1)
    End Sub

    ''' <summary>
    ''' Tab is accepted alongside Enter here and in TxtAddress3, while the first two address fields
    ''' advance only on Enter.
    ''' </summary>
    Private Sub TxtAddress2_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtAddress2.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
            TxtAddress3.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            cusflx.Visible = False
            TxtPhone_KeyDown(TxtPhone, e)
        End If
    End Sub

    ''' <summary>
    ''' Upper-cases each typed character by rewriting KeyChar before the box inserts it. Asc yields
    ''' the character code, Chr rebuilds the character and UCase converts it, so typing "b" stores
    ''' "B" while digits and punctuation pass through unchanged. The same pattern recurs in the
    ''' other KeyPress handlers.
    ''' </summary>
    Private Sub TxtAddress2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtAddress2.KeyPress
        e.KeyChar = UCase(Chr(Asc(e.KeyChar)))
    End Sub

    ''' <summary>
    ''' Leaving the last address line jumps into CboArea, whose Enter handler then opens its
    ''' drop-down.
    ''' </summary>
    Private Sub TxtAddress3_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtAddress3.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
            CboArea.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            cusflx.Visible = False
            TxtPhone_KeyDown(TxtPhone, e)
        End If
    End Sub
    Private Sub TxtAddress3_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtAddress3.KeyPress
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

    ''' <summary>
    ''' Pincode comes just before the two number fields in the chain; Enter goes to TxtCellNo.
    ''' </summary>
    Private Sub TxtPincode_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtPincode.KeyDown
        If e.KeyCode = Keys.Enter Then
            TxtCellNo.Focus()
        End If
    End Sub

    Private Sub TxtPincode_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtPincode.KeyPress
        e.KeyChar = Chr(Asc(e.KeyChar))
    End Sub
    Private Sub TxtPincode_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtPincode.Leave
        Call BackColorSk(eventSender, 0)
    End Sub

    Private Sub TxtPincode_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtPincode.Enter
        Call BackColorSk(eventSender, 1)
    End Sub

    ''' <summary>
    ''' Gatekeeper for leaving the contact section: at least one of TxtCellNo and TxtPhone must hold
    ''' non-blank text, and Trim makes a box holding only spaces count as blank. On Enter with both
    ''' blank, a message is shown and focus returns to TxtCellNo; with either one filled, focus
    ''' moves to DtpDeliveryDate. Escape takes the same branches without the message, and it is also
    ''' where the address fields' Escape handlers land.
    ''' </summary>
    Private Sub TxtPhone_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtPhone.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Trim(TxtCellNo.Text) = "" And Trim(TxtPhone.Text) = "" Then
                MsgBox("Invalid CellNo")
                TxtCellNo.Focus()
                Exit Sub
            End If


            DtpDeliveryDate.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            If Trim(TxtCellNo.Text) = "" And Trim(TxtPhone.Text) = "" Then
                TxtCellNo.Focus()
                Exit Sub
            End If
            DtpDeliveryDate.Focus()
        End If
    End Sub

    Private Sub TxtPhone_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtPhone.KeyPress
        e.KeyChar = UCase(Chr(Asc(e.KeyChar)))
    End Sub

    Private Sub TxtPhone_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtPhone.Leave
        Call BackColorSk(eventSender, 0)
    End Sub

    Private Sub TxtPhone_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtPhone.Enter
        Call BackColorSk(eventSender, 1)
    End Sub
    ''' <summary>
    ''' Enter goes from the cell number to TxtPhone, so the pair is filled cell first, then phone,
    ''' and the check above runs on leaving the phone.
    ''' </summary>
    Private Sub TxtCellNo_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtCellNo.KeyDown
        If e.KeyCode = Keys.Enter Then
            TxtPhone.Focus()
        End If
    End Sub
    Private Sub TxtCellNo_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtCellNo.KeyPress
        e.KeyChar = UCase(Chr(Asc(e.KeyChar)))
    End Sub
    Private Sub TxtCellNo_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtCellNo.Leave
        Call BackColorSk(eventSender, 0)
    End Sub

    Private Sub TxtCellNo_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtCellNo.Enter
        Call BackColorSk(eventSender, 1)
    End Sub
    ''' <summary>
    ''' F1 reloads the area list from the distinct non-empty Area values in Params on MainCon,
    ''' aliased as Name, the alias every F1 query in this file uses. The result replaces CboArea,
    ''' and sending F4 afterwards opens the refreshed drop-down.
    ''' </summary>
    Private Sub CboArea_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboArea.KeyDown
        If e.KeyCode = Keys.Enter Then
            CboCity.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            CboArea = FillComboBoxNormal(CboArea, "Select distinct Area Name from Params where isnull(Area,'')<>'' Order by Name", MainCon, "")
            SendKeys.Send("{F4}")
        End If
    End Sub

    Private Sub CboArea_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CboArea.Leave
        Call BackColorSk(eventSender, 0)
    End Sub

    ''' <summary>
    ''' Entering the combo sends F4, which opens its list as soon as the field gets focus. CboCity
    ''' does the same on entry; the product and staff combos do not.
    ''' </summary>
    Private Sub CboArea_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CboArea.Enter
        Call BackColorSk(eventSender, 1)
        SendKeys.Send("{f4}")
    End Sub

    ''' <summary>
    ''' Same F1 reload as CboArea, but over the City column of Params; Enter goes to TxtPincode.
    ''' </summary>
    Private Sub CboCity_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboCity.KeyDown
        If e.KeyCode = Keys.Enter Then
            TxtPincode.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            CboCity = FillComboBoxNormal(CboCity, "Select distinct City Name from Params where isnull(City,'')<>'' Order by Name", MainCon, "")
            SendKeys.Send("{F4}")
        End If
    End Sub

    Private Sub CboCity_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CboCity.KeyPress
        e.KeyChar = UCase(Chr(Asc(e.KeyChar)))
    End Sub

    Private Sub CboCity_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CboCity.Leave
        Call BackColorSk(eventSender, 0)
    End Sub

    Private Sub CboCity_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CboCity.Enter
        Call BackColorSk(eventSender, 1)
        SendKeys.Send("{f4}")
    End Sub

    Private Sub TxtCo_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtCo.KeyPress
        e.KeyChar = UCase(Chr(Asc(e.KeyChar)))
    End Sub

    Private Sub TxtDoorNo_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtDoorNo.KeyPress
        e.KeyChar = UCase(Chr(Asc(e.KeyChar)))
    End Sub

    Private Sub TxtAddress1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtAddress1.KeyPress
        e.KeyChar = UCase(Chr(Asc(e.KeyChar)))
    End Sub

    Private Sub TxtPanNo_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtPanNo.Enter

    End Sub

    Private Sub TxtCo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtCo.TextChanged

    End Sub

    Private Sub TxtAddress3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtAddress3.TextChanged

    End Sub

    Private Sub CboArea_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboArea.SelectedIndexChanged

    End Sub

    Private Sub CboArea_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CboArea.KeyPress
        e.KeyChar = UCase(Chr(Asc(e.KeyChar)))
    End Sub

    Private Sub TxtPincode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtPincode.TextChanged

    End Sub

    Private Sub TxtCellNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtCellNo.TextChanged

    End Sub

    Private Sub TxtPhone_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtPhone.TextChanged

    End Sub

    ''' <summary>
    ''' Wired to DtpDeliveryDate despite its name. Enter moves straight to CboStaff, bypassing the
    ''' product combos.
    ''' </summary>
    Private Sub DtpDueDate_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DtpDeliveryDate.KeyDown
        If e.KeyCode = Keys.Enter Then
            CboStaff.Focus()
        End If
    End Sub

    Private Sub DtpDueDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DtpDeliveryDate.ValueChanged

    End Sub

    ''' <summary>
    ''' The product-detail chain starts here and runs Brand, Model, IMEINo, Compalaints, Remarks,
    ''' then Staff.
    ''' </summary>
    Private Sub CboBrand_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboBrand.Enter
        Call BackColorSk(sender, 1)
    End Sub

    ''' <summary>
    ''' F1 queries TranCon rather than MainCon. It loads the distinct non-empty Brand values from
    ''' JobWorks rows whose de is non-empty, then opens the list with F4.
    ''' </summary>
    Private Sub CboBrand_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboBrand.KeyDown
        If e.KeyCode = Keys.Enter Then
            CboModel.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            CboBrand = FillComboBoxNormal(CboBrand, "Select distinct Brand Name from JobWorks where isnull(de,'')<>'' and isnull(Brand,'')<>'' Order by Name", TranCon, "")
            SendKeys.Send("{F4}")
        End If
    End Sub

    Private Sub CboBrand_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CboBrand.KeyPress
        e.KeyChar = UCase(Chr(Asc(e.KeyChar)))
    End Sub

    Private Sub CboBrand_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboBrand.Leave
        Call BackColorSk(sender, 0)
    End Sub

    Private Sub CboModel_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboModel.Enter
        Call BackColorSk(sender, 1)
    End Sub

    ''' <summary>
    ''' The model, IMEI, complaints, remarks and staff lists follow the Brand pattern, each reading
    ''' its own JobWorks column (ModelNo, IMEINo, Complaints, OthRemarks, RecdStaff) under the same
    ''' condition on de.
    ''' </summary>
    Private Sub CboModel_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboModel.KeyDown
        If e.KeyCode = Keys.Enter Then
            CboIMEINo.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            CboModel = FillComboBoxNormal(CboModel, "Select distinct ModelNo Name from JobWorks where isnull(de,'')<>'' and isnull(ModelNo,'')<>'' Order by Name", TranCon, "")
            SendKeys.Send("{F4}")
        End If
    End Sub

    Private Sub CboIMEINo_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboIMEINo.Enter
        Call BackColorSk(sender, 1)
    End Sub

    ''' <summary>
    ''' Enter goes on to CboCompalaints; F1 reloads the IMEI list.
    ''' </summary>
    Private Sub CboIMEINo_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboIMEINo.KeyDown
        If e.KeyCode = Keys.Enter Then
            CboCompalaints.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            CboIMEINo = FillComboBoxNormal(CboIMEINo, "Select distinct IMEINo Name from JobWorks where isnull(de,'')<>'' and isnull(IMEINo,'')<>'' Order by Name", TranCon, "")
            SendKeys.Send("{F4}")
        End If
    End Sub

    Private Sub CboCompalaints_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboCompalaints.Enter
        Call BackColorSk(sender, 1)
    End Sub

    Private Sub CboCompalaints_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboCompalaints.KeyDown
        If e.KeyCode = Keys.Enter Then
            CboRemarks.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            CboCompalaints = FillComboBoxNormal(CboCompalaints, "Select distinct Complaints Name from JobWorks where isnull(de,'')<>'' and isnull(Complaints,'')<>'' Order by Name", TranCon, "")
            SendKeys.Send("{F4}")
        End If
    End Sub

    Private Sub CboRemarks_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboRemarks.Enter
        Call BackColorSk(sender, 1)
    End Sub

    ''' <summary>
    ''' Remarks hands over to CboStaff, the same target the delivery date uses, so the contact chain
    ''' and the product chain meet there.
    ''' </summary>
    Private Sub CboRemarks_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboRemarks.KeyDown
        If e.KeyCode = Keys.Enter Then
            CboStaff.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            CboRemarks = FillComboBoxNormal(CboRemarks, "Select distinct OthRemarks Name from JobWorks where isnull(de,'')<>'' and isnull(OthRemarks,'')<>'' Order by Name", TranCon, "")
            SendKeys.Send("{F4}")
        End If
    End Sub

    Private Sub CboRemarks_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CboRemarks.KeyPress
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

    ''' <summary>
    ''' Enter from the staff combo jumps to TxtFinalAmt.
    ''' </summary>
    Private Sub CboStaff_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboStaff.KeyDown
        If e.KeyCode = Keys.Enter Then
            TxtFinalAmt.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            CboStaff = FillComboBoxNormal(CboStaff, "Select distinct RecdStaff Name from JobWorks where isnull(de,'')<>'' and isnull(RecdStaff,'')<>'' Order by Name", TranCon, "")
            SendKeys.Send("{F4}")
        End If
    End Sub

    Private Sub TxtEstAmount_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtEstAmount.Enter
        Call BackColorSk(sender, 1)
    End Sub

    ''' <summary>
    ''' The estimated amount cannot be edited from the keyboard: Enter moves to TxtFinalAmt and
    ''' every other key is marked handled.
    ''' </summary>
    Private Sub TxtEstAmount_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtEstAmount.KeyDown
        If e.KeyCode = Keys.Enter Then
            TxtFinalAmt.Focus()
        Else
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Setting Handled on KeyDown does not stop the character event, so KeyPress swallows every
    ''' character as well; the box can still be filled from code.
    ''' </summary>
    Private Sub TxtEstAmount_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtEstAmount.KeyPress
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

    ''' <summary>
    ''' On Enter, runs the required-field checks in a fixed order: name, cell number, complaints,
    ''' staff. The first one that is blank after Trim shows its message and stops the handler,
    ''' moving focus back to that field. Complaints is the exception, where focus stays put. Every
    ''' other key is marked handled, and KeyPress below drops characters, so typing never edits this
    ''' box.
    ''' </summary>
    Private Sub TxtAdvance_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtAdvance.KeyDown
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

    Private Sub TxtAdvance_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtAdvance.KeyPress
        e.Handled = True
    End Sub

    Private Sub TxtAdvance_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtAdvance.Leave
        Call BackColorSk(sender, 0)
    End Sub

    Private Sub TxtAdvance_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtAdvance.TextChanged

    End Sub

    Private Sub CboCompalaints_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CboCompalaints.KeyPress
        e.KeyChar = UCase(Chr(Asc(e.KeyChar)))
    End Sub

    Private Sub CboIMEINo_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CboIMEINo.KeyPress
        e.KeyChar = UCase(Chr(Asc(e.KeyChar)))
    End Sub

    Private Sub CboModel_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CboModel.KeyPress
        e.KeyChar = UCase(Chr(Asc(e.KeyChar)))
    End Sub

    Private Sub CboStaff_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CboStaff.KeyPress
        e.KeyChar = UCase(Chr(Asc(e.KeyChar)))
    End Sub

    ''' <summary>
    ''' Builds and runs the report query for job cards that are ready but not yet delivered, then
    ''' binds the result to Msf. Each filter field holding non-blank text adds one equality
    ''' condition and blank fields add nothing. With every field empty and ChkFilter and the
    ''' delivery-date check box both unticked, the whole ready-but-undelivered set is returned.
    ''' </summary>
    Private Sub CmdView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdView.Click

        ' The Using block closes and disposes the connection when the method ends, including when
        ' Fill throws.
        Using TranSqlConn As New SqlConnection
        TranSqlConn.ConnectionString = TranStr
        TranSqlConn.Open()

        Dim Da As SqlDataAdapter
        Dim Ds As DataSet


        Dim strsql As String
        ' Base query: rows whose de is not 'Y', whose ReadyDate is set and whose DeliveryDate is
        ' empty. Each date-time column joins style 103 (dd/mm/yyyy) with a time cut from style
        ' 100. Right(...,7) keeps a tail such as " 3:45PM", and LTrim drops the pad space to give
        ' "3:45PM". Fourteen columns come back, and the grid setup below addresses them by
        ' position.
        strsql = "Select CONVERT(VARCHAR(10), RecdTime, 103) +  ' ' +  LTrim(Right(CONVERT(VARCHAR(20), RecdTime, 100),7)) JobDateTime,CONVERT(VARCHAR(10), ReadyTime, 103) +  ' ' +  LTrim(Right(CONVERT(VARCHAR(20), ReadyTime, 100),7)) ReadyTimes,RDate,JobCardNo,JobCardRecIssNo JobNo,CusName,Brand,IMEINO,Complaints,OthRemarks Others,RecdStaff,EstAmount,Advance,MakCharge Amount from JobWorks where isnull(de,'')<>'Y' and isnull(ReadyDate,'')<>''  and isnull(DeliveryDate,'')='' "

        ' Applied only when ChkFilter is ticked. The received-date range comes from DtpFrDate and
        ' DtpToDate, formatted as day, abbreviated month name and year, and Between makes it
        ' inclusive at both ends.
        If ChkFilter.Checked = True Then
            strsql = strsql & " and RDate Between '" & Format(DtpFrDate.Value, "dd/MMM/yyyy") & "' and '" & Format(DtpToDate.Value, "dd/MMM/yyyy") & "' "
        End If
        ' Text filters wrap the column in isnull(column,'') so that NULL columns compare as empty;
        ' the user's values travel as parameters rather than inside the query text.
        If Trim(CboStaff.Text) <> "" Then
            strsql = strsql & " and isnull(RecdStaff,'')=@RecdStaff "
        End If
        If Trim(CboBrand.Text) <> "" Then
            strsql = strsql & " and isnull(Brand,'')=@Brand "
        End If
        If Trim(CboModel.Text) <> "" Then
            strsql = strsql & " and isnull(ModelNo,'')=@ModelNo "
        End If
        If Trim(CboIMEINo.Text) <> "" Then
            strsql = strsql & " and isnull(IMEINo,'')=@IMEINo "
        End If
        If Trim(CboCompalaints.Text) <> "" Then
            strsql = strsql & " and isnull(Complaints,'')=@Complaints "
        End If
        If Trim(CboRemarks.Text) <> "" Then
            strsql = strsql & " and isnull(OthRemarks,'')=@OthRemarks "
        End If
        ' When the delivery-date picker's check box is ticked, both ends of the Between are the
        ' same formatted day taken from DtpDeliveryDate.
        If DtpDeliveryDate.Checked = True Then
            strsql = strsql & " and DueDate Between '" & Format(DtpDeliveryDate.Value, "dd/MMM/yyyy") & "' and '" & Format(DtpDeliveryDate.Value, "dd/MMM/yyyy") & "' "
        End If
        If Trim(CboJobCardNo.Text) <> "" Then
            strsql = strsql & " and isnull(JobCardNo,'')=@JobCardNo "
        End If
        If Trim(TxtCellNo.Text) <> "" Then
            strsql = strsql & " and isnull(CellNo,'')=@CellNo "
        End If
        If Trim(TxtPhone.Text) <> "" Then
            strsql = strsql & " and isnull(CellNo1,'')=@CellNo1 "
        End If
        If Trim(TxtName.Text) <> "" Then
            strsql = strsql & " and isnull(CusName,'')=@CusName "
        End If
        ' Ordering uses RDate, RecIssno and RefNo from the table; the last two are not in the
        ' select list.
        strsql = strsql & " Order by RDate,RecIssno,RefNo "

        ' All ten parameters are added on every run. Those whose condition was not appended are
        ' simply not referenced by the query text. Values are trimmed exactly as in the tests
        ' above, so each condition and its parameter see the same text.
        Da = New SqlDataAdapter(strsql, TranSqlConn)
        With Da.SelectCommand.Parameters
            .AddWithValue("@RecdStaff", Trim(CboStaff.Text))
            .AddWithValue("@Brand", Trim(CboBrand.Text))
            .AddWithValue("@ModelNo", Trim(CboModel.Text))
            .AddWithValue("@IMEINo", Trim(CboIMEINo.Text))
            .AddWithValue("@Complaints", Trim(CboCompalaints.Text))
            .AddWithValue("@OthRemarks", Trim(CboRemarks.Text))
            .AddWithValue("@JobCardNo", Trim(CboJobCardNo.Text))
            .AddWithValue("@CellNo", Trim(TxtCellNo.Text))
            .AddWithValue("@CellNo1", Trim(TxtPhone.Text))
            .AddWithValue("@CusName", Trim(TxtName.Text))
        End With

        Ds = New DataSet
        ' The table name is a fixed prefix plus Node_Id, and the same expression is used to fetch
        ' it back for binding, so the two must change together.
        Da.Fill(Ds, "SKJobCardR" & Node_Id)

        ' Clearing DataSource first detaches the previous result before the new table is bound.
        ' The column settings go by index: positions 2 and 4 are hidden and 11 to 13 are narrower,
        ' so reordering or adding columns in the select list shifts what each index refers to.
        With Msf
            .DataSource = Nothing
            .DataSource = Ds.Tables("SKJobCardR" & Node_Id)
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

    Private Sub Msf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Msf.Click

    End Sub

End Class
