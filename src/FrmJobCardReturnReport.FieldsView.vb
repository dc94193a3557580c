' These handlers drive keyboard entry through a job-card form and build a report of job cards that
' have been returned but not yet delivered. Enter moves focus along a fixed chain of controls, and
' Escape on a door or address field hides cusflx and reuses the phone handler's Escape branch.
' KeyPress handlers uppercase typed characters, and Enter/Leave handlers call BackColorSk with 1
' or 0 on the sender. F1 on the lookup combos refills them from distinct database values and opens
' the dropdown. CmdView_Click turns every non-blank field into a query filter and binds the result
' to Msf, so text left over from navigation still narrows the report.
Imports System.Data.SqlClient
Partial Public Class FrmJobCardReturnReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Enter chain across the form: DoorNo, Address1, Address2, Address3, CboArea, CboCity,
    ''' TxtPincode, TxtCellNo, TxtPhone, then DtpDeliveryDate (only if a cell or phone number
    ''' exists), CboStaff and TxtFinalAmt.
    ''' </summary>
    Private Sub TxtDoorNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtDoorNo.KeyDown
        If e.KeyCode = Keys.Enter Then
            TxtAddress1.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            cusflx.Visible = False
            ' The phone handler receives these same Escape args with TxtPhone as sender, so only
            ' its Escape branch runs: focus goes to TxtCellNo if cell and phone are both blank,
            ' otherwise to DtpDeliveryDate.
            TxtPhone_KeyDown(TxtPhone, e)
        End If
    End Sub

    Private Sub TxtDoorNo_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtDoorNo.Leave
        ' eventSender is copied into a local and passed to BackColorSk; every Enter handler passes
        ' 1 and every Leave handler passes 0, so new handlers should keep that pairing.
        Dim Sender As Object = eventSender
        Call BackColorSk(sender, 0)
    End Sub

    Private Sub TxtDoorNo_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtDoorNo.Enter
        Dim Sender As Object = eventSender
        Call BackColorSk(sender, 1)
    End Sub

    Private Sub TxtAddress1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtAddress1.KeyDown
        If e.KeyCode = Keys.Enter Then
            TxtAddress2.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            cusflx.Visible = False
            TxtPhone_KeyDown(TxtPhone, e)
        End If
    End Sub

    Private Sub TxtAddress1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtAddress1.Leave
        Dim Sender As Object = eventSender
        Call BackColorSk(sender, 0)
    End Sub

    Private Sub TxtAddress1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtAddress1.Enter

        Dim Sender As Object = eventSender
        Call BackColorSk(sender, 1)
    End Sub

    Private Sub TxtAddress2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtAddress2.KeyDown
        ' In this field and TxtAddress3, Enter and Tab both run the same focus move; the earlier
        ' address fields test only Enter.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
            TxtAddress3.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            cusflx.Visible = False
            TxtPhone_KeyDown(TxtPhone, e)
        End If
    End Sub

    Private Sub TxtAddress2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtAddress2.KeyPress
        ' UCase(Chr(Asc(c))) swaps the typed character for its uppercase form before the box
        ' inserts it, so typing 'a' stores 'A'; digits and punctuation are returned unchanged by
        ' UCase.
        e.KeyChar = UCase(Chr(Asc(e.KeyChar)))
    End Sub

    Private Sub TxtAddress3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtAddress3.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
            CboArea.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            cusflx.Visible = False
            TxtPhone_KeyDown(TxtPhone, e)
        End If
    End Sub

    Private Sub TxtAddress3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtAddress3.KeyPress
        e.KeyChar = UCase(Chr(Asc(e.KeyChar)))
    End Sub

    Private Sub TxtAddress2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtAddress2.Leave
        Dim Sender As Object = eventSender
        Call BackColorSk(sender, 0)
    End Sub

    Private Sub TxtAddress2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtAddress2.Enter
        Dim Sender As Object = eventSender
        Call BackColorSk(sender, 1)
    End Sub

    Private Sub TxtAddress3_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtAddress3.Leave
        Dim Sender As Object = eventSender
        Call BackColorSk(sender, 0)
    End Sub

    Private Sub TxtAddress3_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtAddress3.Enter
        Dim Sender As Object = eventSender
        Call BackColorSk(sender, 1)
    End Sub

    Private Sub TxtPincode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtPincode.KeyDown
        If e.KeyCode = Keys.Enter Then
            TxtCellNo.Focus()
        End If
    End Sub

    Private Sub TxtPincode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtPincode.KeyPress
        ' Unlike the other KeyPress handlers, this one has no UCase step, so letters typed into
        ' the pincode keep the case they were typed in.
        e.KeyChar = Chr(Asc(e.KeyChar))
    End Sub

    Private Sub TxtPincode_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtPincode.Leave
        Dim Sender As Object = eventSender
        Call BackColorSk(sender, 0)
    End Sub

    Private Sub TxtPincode_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtPincode.Enter
        Dim Sender As Object = eventSender
        Call BackColorSk(sender, 1)

    End Sub

    ''' <summary>
    ''' A cell number or a phone number is enough to move on; one of them must be non-blank. With
    ''' cell blank and phone "123", Enter goes to DtpDeliveryDate.
    ''' </summary>
    Private Sub TxtPhone_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtPhone.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Trim(TxtCellNo.Text) = "" And Trim(TxtPhone.Text) = "" Then
                ' Only the Enter path shows a message; the Escape path below runs the same test
                ' silently.
                MsgBox("Invalid CellNo")
                TxtCellNo.Focus()
            Else
                DtpDeliveryDate.Focus()
            End If

        ElseIf e.KeyCode = Keys.Escape Then

            If Trim(TxtCellNo.Text) = "" And Trim(TxtPhone.Text) = "" Then
                TxtCellNo.Focus()
            Else
                DtpDeliveryDate.Focus()
            End If

        End If
    End Sub

    Private Sub TxtPhone_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtPhone.KeyPress
        e.KeyChar = UCase(Chr(Asc(e.KeyChar)))
    End Sub

    Private Sub TxtPhone_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtPhone.Leave
        Dim Sender As Object = eventSender
        Call BackColorSk(sender, 0)
    End Sub

    Private Sub TxtPhone_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtPhone.Enter
        Dim Sender As Object = eventSender
        Call BackColorSk(sender, 1)
    End Sub

    ''' <summary>
    ''' Enter from the cell number leads to TxtPhone, so the phone handler's blank check runs on the
    ''' next Enter.
    ''' </summary>
    Private Sub TxtCellNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtCellNo.KeyDown
        If e.KeyCode = Keys.Enter Then
            TxtPhone.Focus()
        End If
    End Sub

    Private Sub TxtCellNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtCellNo.KeyPress
        e.KeyChar = UCase(Chr(Asc(e.KeyChar)))
    End Sub

    Private Sub TxtCellNo_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtCellNo.Leave
        Dim Sender As Object = eventSender
        Call BackColorSk(sender, 0)
    End Sub

    Private Sub TxtCellNo_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtCellNo.Enter
        Dim Sender As Object = eventSender
        Call BackColorSk(sender, 1)
    End Sub

    Private Sub CboArea_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboArea.KeyDown
        If e.KeyCode = Keys.Enter Then
            CboCity.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            ' F1 reloads the combo with distinct non-empty Area values from Params, aliased as
            ' Name for ordering, on conset.MainCon; the returned combo is assigned back, then F4
            ' opens the dropdown list.
            CboArea = conset.FillComboBoxNormal(CboArea, "Select distinct Area Name from Params where isnull(Area,'')<>'' Order by Name", conset.MainCon, "")
            SendKeys.Send("{F4}")
        End If
    End Sub

    Private Sub CboArea_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CboArea.Leave
        Dim Sender As Object = eventSender
        Call BackColorSk(sender, 0)
    End Sub

    Private Sub CboArea_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CboArea.Enter
        Dim Sender As Object = eventSender
        Call BackColorSk(sender, 1)
        ' Sending F4 on entry opens the dropdown as soon as the combo gets focus; SendKeys goes to
        ' whichever control has focus when the keystroke is processed.
        SendKeys.Send("{f4}")
    End Sub

    Private Sub CboCity_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboCity.KeyDown
        If e.KeyCode = Keys.Enter Then
            TxtPincode.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            ' Same refill as the area combo, reading City from Params on conset.MainCon.
            CboCity = conset.FillComboBoxNormal(CboCity, "Select distinct City Name from Params where isnull(City,'')<>'' Order by Name", conset.MainCon, "")
            SendKeys.Send("{F4}")
        End If
    End Sub

    Private Sub CboCity_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CboCity.KeyPress
        e.KeyChar = UCase(Chr(Asc(e.KeyChar)))
    End Sub

    Private Sub CboCity_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CboCity.Leave
        Dim Sender As Object = eventSender
        Call BackColorSk(sender, 0)
    End Sub

    Private Sub CboCity_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CboCity.Enter
        Dim Sender As Object = eventSender
        Call BackColorSk(sender, 1)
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
    ''' Despite its name, this handler is wired to DtpDeliveryDate; Enter jumps straight to
    ''' CboStaff.
    ''' </summary>
    Private Sub DtpDueDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DtpDeliveryDate.KeyDown
        If e.KeyCode = Keys.Enter Then
            CboStaff.Focus()
        End If
    End Sub

    Private Sub DtpDueDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DtpDeliveryDate.ValueChanged

    End Sub

    Private Sub CboBrand_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboBrand.Enter
        Call BackColorSk(sender, 1)
    End Sub

    ''' <summary>
    ''' Device chain on Enter: CboBrand, CboModel, CboIMEINo, CboCompalaints, CboRemarks, CboStaff.
    ''' </summary>
    Private Sub CboBrand_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboBrand.KeyDown
        If e.KeyCode = Keys.Enter Then
            CboModel.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            ' Device lookups query JobWorks on TranCon rather than conset.MainCon, listing only
            ' values from rows whose de column is non-empty and whose own column is non-empty.
            CboBrand = conset.FillComboBoxNormal(CboBrand, "Select distinct Brand Name from JobWorks where isnull(de,'')<>'' and isnull(Brand,'')<>'' Order by Name", TranCon, "")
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
            ' Lists distinct non-empty ModelNo values, aliased as Name so the shared Order by Name
            ' clause works.
            CboModel = conset.FillComboBoxNormal(CboModel, "Select distinct ModelNo Name from JobWorks where isnull(de,'')<>'' and isnull(ModelNo,'')<>'' Order by Name", TranCon, "")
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
            ' IMEI values are offered the same way; an F1 press replaces the list with current
            ' database values before F4 opens it.
            CboIMEINo = conset.FillComboBoxNormal(CboIMEINo, "Select distinct IMEINo Name from JobWorks where isnull(de,'')<>'' and isnull(IMEINo,'')<>'' Order by Name", TranCon, "")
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
            ' Complaints lookup; whatever is chosen here also becomes a filter for the report and
            ' a required field in the TxtAdvance check.
            CboCompalaints = conset.FillComboBoxNormal(CboCompalaints, "Select distinct Complaints Name from JobWorks where isnull(de,'')<>'' and isnull(Complaints,'')<>'' Order by Name", TranCon, "")
            SendKeys.Send("{F4}")
        End If
    End Sub

    Private Sub CboRemarks_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboRemarks.Enter
        Call BackColorSk(sender, 1)
    End Sub

    Private Sub CboRemarks_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboRemarks.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter from remarks skips ahead to CboStaff, which is also where the delivery-date
            ' Enter lands.
            CboStaff.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            CboRemarks = conset.FillComboBoxNormal(CboRemarks, "Select distinct OthRemarks Name from JobWorks where isnull(de,'')<>'' and isnull(OthRemarks,'')<>'' Order by Name", TranCon, "")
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
            TxtFinalAmt.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            ' Staff names come from RecdStaff in JobWorks; Enter moves on to TxtFinalAmt.
            CboStaff = conset.FillComboBoxNormal(CboStaff, "Select distinct RecdStaff Name from JobWorks where isnull(de,'')<>'' and isnull(RecdStaff,'')<>'' Order by Name", TranCon, "")
            SendKeys.Send("{F4}")
        End If
    End Sub

    Private Sub TxtEstAmount_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtEstAmount.Enter
        Call BackColorSk(sender, 1)
    End Sub

    ''' <summary>
    ''' Every key except Enter is marked handled here, and KeyPress below marks every character
    ''' handled, so typed characters are never inserted into TxtEstAmount.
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

    ''' <summary>
    ''' On Enter, the checks run in order: name, cell number, complaints, staff. The first blank one
    ''' shows a message and stops. A blank complaint leaves focus where it is, and when all four
    ''' pass nothing further happens.
    ''' </summary>
    Private Sub TxtAdvance_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtAdvance.KeyDown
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
            ' Other keys are marked handled here, and TxtAdvance_KeyPress drops every character,
            ' so the field cannot be typed into.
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

    Private Sub CmdView_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdView.Click
        Dim da As SqlDataAdapter
        Dim ds As DataSet
        Dim STR As String
        ' This MainCon is a local connection, separate from conset.MainCon, opened on TranStr for
        ' this query only.
        Dim MainCon As New SqlConnection
        Dim Cmd As New SqlCommand
        MainCon.ConnectionString = TranStr
        ' Open runs before the Try, so a failed open raises without reaching Finally; once inside,
        ' Finally closes the connection whether or not Fill succeeds.
        MainCon.Open()
        Try
        ' JobDateTime joins style 103 (dd/mm/yyyy) with the last seven characters of style 100,
        ' left-trimmed, so a time of 14:30 becomes "2:30PM" after the date part. The base filter
        ' keeps rows where de is not 'Y', ReturnDate is non-empty and DeliveryDate is empty.
        STR = "Select CONVERT(VARCHAR(10), RecdTime, 103) +  ' ' +  LTrim(Right(CONVERT(VARCHAR(20), RecdTime, 100),7)) JobDateTime" &
              ",CONVERT(VARCHAR(10), ReturnTime, 103) +  ' ' +  LTrim(Right(CONVERT(VARCHAR(20), ReturnTime, 100),7)) ReturnTimes" &
              ",RDate,JobCardNo,JobCardRecIssNo JobNo,CusName,Brand,IMEINO,Complaints,OthRemarks Others,RecdStaff,EstAmount" &
              ",Advance,MakCharge Amount from JobWorks where isnull(de,'')<>'Y' and isnull(ReturnDate,'')<>''  and isnull(DeliveryDate,'')='' "

        If ChkFilter.Checked = True Then
            ' The range is written into the SQL as literal dd/MMM/yyyy strings using the current
            ' culture's month abbreviations, and BETWEEN includes both ends. It applies only when
            ' ChkFilter is ticked.
            STR = STR & " and RDate Between '" & Format(DtpFrDate.Value, "dd/MMM/yyyy") & "' and '" & Format(DtpToDate.Value, "dd/MMM/yyyy") & "' "
        End If
        ' Each non-blank field appends an AND clause and adds its matching parameter together, so
        ' the two must stay paired. Values are trimmed, so a staff entry of "RAM " is matched as
        ' "RAM", and isnull makes NULL columns compare as empty.
        If Trim(CboStaff.Text) <> "" Then
            STR = STR & " and isnull(RecdStaff,'')=@RecdStaff "
            Cmd.Parameters.AddWithValue("@RecdStaff", Trim(CboStaff.Text))
        End If
        If Trim(CboBrand.Text) <> "" Then
            STR = STR & " and isnull(Brand,'')=@Brand "
            Cmd.Parameters.AddWithValue("@Brand", Trim(CboBrand.Text))
        End If
        If Trim(CboModel.Text) <> "" Then
            STR = STR & " and isnull(ModelNo,'')=@ModelNo "
            Cmd.Parameters.AddWithValue("@ModelNo", Trim(CboModel.Text))
        End If
        If Trim(CboIMEINo.Text) <> "" Then
            STR = STR & " and isnull(IMEINo,'')=@IMEINo "
            Cmd.Parameters.AddWithValue("@IMEINo", Trim(CboIMEINo.Text))
        End If
        If Trim(CboCompalaints.Text) <> "" Then
            STR = STR & " and isnull(Complaints,'')=@Complaints "
            Cmd.Parameters.AddWithValue("@Complaints", Trim(CboCompalaints.Text))
        End If
        If Trim(CboRemarks.Text) <> "" Then
            STR = STR & " and isnull(OthRemarks,'')=@OthRemarks "
            Cmd.Parameters.AddWithValue("@OthRemarks", Trim(CboRemarks.Text))
        End If

        If DtpDeliveryDate.Checked = True Then
            ' Both bounds use the same DtpDeliveryDate value, so this restricts DueDate (not
            ' DeliveryDate) to that one formatted day, and only when the picker's checkbox is
            ' ticked.
            STR = STR & " and DueDate Between '" & Format(DtpDeliveryDate.Value, "dd/MMM/yyyy") & "' and '" & Format(DtpDeliveryDate.Value, "dd/MMM/yyyy") & "' "
        End If

        If Trim(CboJobCardNo.Text) <> "" Then
            STR = STR & " and isnull(JobCardNo,'')=@JobCardNo "
            Cmd.Parameters.AddWithValue("@JobCardNo", Trim(CboJobCardNo.Text))
        End If

        ' TxtCellNo filters the CellNo column, while TxtPhone below filters CellNo1.
        If Trim(TxtCellNo.Text) <> "" Then
            STR = STR & " and isnull(CellNo,'')=@CellNo "
            Cmd.Parameters.AddWithValue("@CellNo", Trim(TxtCellNo.Text))
        End If

        If Trim(TxtPhone.Text) <> "" Then
            STR = STR & " and isnull(CellNo1,'')=@CellNo1 "
            Cmd.Parameters.AddWithValue("@CellNo1", Trim(TxtPhone.Text))
        End If

        ' Customer name is an exact match on the trimmed text, not a partial search.
        If Trim(TxtName.Text) <> "" Then
            STR = STR & " and isnull(CusName,'')=@CusName "
            Cmd.Parameters.AddWithValue("@CusName", Trim(TxtName.Text))
        End If

        ' RecIssno and RefNo are used for ordering although they are not in the select list.
        STR = STR & " Order by RDate,RecIssno,RefNo "
        Cmd.CommandText = STR
        Cmd.Connection = MainCon
        da = New SqlDataAdapter(Cmd)
        ds = New DataSet
        ' The table name includes Node_Id, and the binding below reads it back by the same name,
        ' so both strings must change together.
        da.Fill(ds, "SKJobCardR" & Node_Id)
        Finally
            MainCon.Close()
        End Try
        ' Binding happens after the Try, so if Fill raised an exception this block is never
        ' reached and the grid keeps its previous data.
        With Msf
            .DataSource = Nothing
            .DataSource = ds.Tables("SKJobCardR" & Node_Id)
            ' Widths and visibility are set by grid column position, so adding, removing or
            ' reordering a column in the select list shifts which column each setting applies to.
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
End Class
