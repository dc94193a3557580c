' Handles keyboard entry for the customer and job fields of the form. Enter moves focus along a
' fixed chain: the address fields, then area, city, pincode, cell and phone, then the delivery
' date, staff and final amount. Escape on the customer fields hides cusflx and hands the same key
' event to TxtPhone_KeyDown, which decides where focus goes next. Entering and leaving a control
' calls BackColorSk with 1 and 0, and most KeyPress handlers force letters to upper case. F1 on a
' combo refills it from the database through FillComboBoxNormal and then sends F4 to open its
' list. A customer code typed in TxtCusCode is looked up in the Customer table over MainCon, while
' the job combos read JobWorks over TranCon; the lookup also writes the shared fields Ecuscode and
' EntMode.
Imports System.Data.SqlClient
Imports C1.Win.C1FlexGrid


Partial Public Class FrmJobCardPendingReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Looks up a customer by code when the user confirms the code box, and copies that customer's
    ''' stored details into the form's fields.
    ''' </summary>
    Private Sub TxtCusCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtCusCode.KeyDown
        Dim RsCus As SqlDataReader

        ' Enter and Tab both trigger the lookup. Escape is routed separately below, and any other
        ' key falls through with no effect.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
            ' Val turns non-numeric or empty text into 0. For example, "abc" gives 0, so no query
            ' runs and EntMode is left as it was.
            If Val(TxtCusCode.Text) > 0 Then
                ' The code is concatenated into the SQL as the number returned by Val, so "007" is
                ' sent as cuscode=7.
                RsCus = SKDATA("select * from Customer where cuscode=" & Val(TxtCusCode.Text), MainCon)
                ' Only the first row returned is used. Each column is joined with "" so that a
                ' NULL column lands in the text box as an empty string rather than raising a
                ' conversion error.
                If RsCus.Read Then
                    TxtCo.Text = RsCus!cof & ""
                    TxtDoorNo.Text = RsCus!doorno & ""
                    TxtAddress1.Text = RsCus!add1 & ""
                    TxtAddress2.Text = RsCus!add2 & ""
                    TxtAddress3.Text = RsCus!add3 & ""
                    CboArea.Text = RsCus!area & ""
                    CboCity.Text = RsCus!city & ""
                    TxtPincode.Text = RsCus!pincode & ""
                    TxtPhone.Text = RsCus!phone & ""
                    TxtCellNo.Text = RsCus!cell & ""
                    TxtPanNo.Text = RsCus!PanNo & ""
                    ' Ecuscode holds the stored cuscode of the matched row, and other members of
                    ' the form can read it after this lookup.
                    Ecuscode = RsCus!cuscode
                    ' Writes the code back in its numeric form, so a typed "007" shows as "7" once
                    ' a match is found.
                    TxtCusCode.Text = Val(Ecuscode)
                    TxtName.Text = RsCus!cusname & ""
                    cusflx.Visible = False
                    ' The reader is closed before the early exit, because this path skips the
                    ' Close call further down.
                    RsCus.Close()
                    Exit Sub
                End If
                ' Reached only when the code was positive but no row matched; the reader is closed
                ' on this path as well.
                RsCus.Close()
            End If
            ' EntMode is set to 1 only when a positive code found no customer. A match has already
            ' exited above, and a code of zero or non-numeric text leaves EntMode unchanged.
            If Val(TxtCusCode.Text) > 0 Then EntMode = 1
        ElseIf e.KeyCode = Keys.Escape Then
            cusflx.Visible = False
            TxtPhone_KeyDown(TxtPhone, e)
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Calls BackColorSk with 0 on leave. TxtCusCode has no matching Enter handler here that passes
    ''' 1.
    ''' </summary>
    Private Sub TxtCusCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCusCode.Leave
        BackColorSk(sender, 0)
    End Sub


    ''' <summary>
    ''' Enter moves on to the door number. Escape takes the same exit route as the code box, through
    ''' TxtPhone_KeyDown.
    ''' </summary>
    Private Sub TxtCo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtCo.KeyDown
        If e.KeyCode = Keys.Enter Then
            TxtDoorNo.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            cusflx.Visible = False
            TxtPhone_KeyDown(TxtPhone, e)
            Exit Sub
        End If
    End Sub


    Private Sub TxtCo_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtCo.Leave
        BackColorSk(eventSender, 0)
    End Sub


    Private Sub TxtCo_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtCo.Enter
        BackColorSk(eventSender, 1)
    End Sub

    ''' <summary>
    ''' Door number step of the Enter chain, leading to the first address line; Escape behaves as in
    ''' the other customer fields.
    ''' </summary>
    Private Sub TxtDoorNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtDoorNo.KeyDown
        If e.KeyCode = Keys.Enter Then
            TxtAddress1.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            cusflx.Visible = False
            TxtPhone_KeyDown(TxtPhone, e)
            Exit Sub
        End If
    End Sub


    Private Sub TxtDoorNo_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtDoorNo.Leave
        BackColorSk(eventSender, 0)
    End Sub


    Private Sub TxtDoorNo_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtDoorNo.Enter
        BackColorSk(eventSender, 1)
    End Sub

    ''' <summary>
    ''' First address line: Enter goes to the second line, and Escape is delegated to the phone
    ''' handler's routing.
    ''' </summary>
    Private Sub TxtAddress1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtAddress1.KeyDown
        If e.KeyCode = Keys.Enter Then
            TxtAddress2.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            cusflx.Visible = False
            TxtPhone_KeyDown(TxtPhone, e)
            Exit Sub
        End If
    End Sub


    Private Sub TxtAddress1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtAddress1.Leave
        BackColorSk(eventSender, 0)
    End Sub


    Private Sub TxtAddress1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtAddress1.Enter
        BackColorSk(eventSender, 1)
    End Sub

    ''' <summary>
    ''' Unlike the earlier address fields, Tab is tested here alongside Enter to move to the third
    ''' address line.
    ''' </summary>
    Private Sub TxtAddress2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtAddress2.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
            TxtAddress3.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            cusflx.Visible = False
            TxtPhone_KeyDown(TxtPhone, e)
            Exit Sub
        End If
    End Sub

    Private Sub TxtAddress2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtAddress2.KeyPress
        ' Asc then Chr rebuilds the typed character and UCase upper-cases it, so typing "a" stores
        ' "A". Digits and punctuation pass through unchanged.
        e.KeyChar = UCase(Chr(Asc(e.KeyChar)))
    End Sub

    ''' <summary>
    ''' Enter or Tab leaves the address block for the area combo. CboArea's Enter handler then sends
    ''' F4, which opens its list.
    ''' </summary>
    Private Sub TxtAddress3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtAddress3.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
            CboArea.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            cusflx.Visible = False
            TxtPhone_KeyDown(TxtPhone, e)
            Exit Sub
        End If
    End Sub

    Private Sub TxtAddress3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtAddress3.KeyPress
        e.KeyChar = UCase(Chr(Asc(e.KeyChar)))
    End Sub

    Private Sub TxtAddress2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtAddress2.Leave
        BackColorSk(eventSender, 0)
    End Sub

    Private Sub TxtAddress2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtAddress2.Enter
        BackColorSk(eventSender, 1)
    End Sub

    Private Sub TxtAddress3_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtAddress3.Leave
        BackColorSk(eventSender, 0)
    End Sub

    Private Sub TxtAddress3_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtAddress3.Enter
        BackColorSk(eventSender, 1)
    End Sub

    ''' <summary>
    ''' Pincode is followed by the cell number, not the phone, in the Enter chain.
    ''' </summary>
    Private Sub TxtPincode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtPincode.KeyDown
        If e.KeyCode = Keys.Enter Then
            TxtCellNo.Focus()
        End If
    End Sub

    Private Sub TxtPincode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtPincode.KeyPress
        ' Round-trips the character without UCase, so unlike the neighbouring fields pincode input
        ' keeps its case.
        e.KeyChar = Chr(Asc(e.KeyChar))
    End Sub

    Private Sub TxtPincode_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtPincode.Leave
        BackColorSk(eventSender, 0)
    End Sub

    Private Sub TxtPincode_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtPincode.Enter
        BackColorSk(eventSender, 1)
    End Sub

    ''' <summary>
    ''' Acts as the gate between the contact fields and the delivery date. The other customer fields
    ''' also call it directly for Escape.
    ''' </summary>
    Private Sub TxtPhone_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtPhone.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' At least one of cell or phone must hold non-blank text. Only when both trim to ""
            ' does Enter show a message and send focus back to the cell box.
            If Trim(TxtCellNo.Text) = "" And Trim(TxtPhone.Text) = "" Then
                MsgBox("Invalid CellNo")
                TxtCellNo.Focus()
                Exit Sub
            Else
                DtpDeliveryDate.Focus()
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            ' Escape applies the same both-blank test but skips the message, so cancelling out of
            ' a field never raises a dialog.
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
        BackColorSk(eventSender, 0)
    End Sub

    Private Sub TxtPhone_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtPhone.Enter
        BackColorSk(eventSender, 1)
    End Sub

    ''' <summary>
    ''' Cell comes before phone in the chain, so the contact check in TxtPhone_KeyDown runs only
    ''' after both boxes have been passed.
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
        BackColorSk(eventSender, 0)
    End Sub

    Private Sub TxtCellNo_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtCellNo.Enter
        BackColorSk(eventSender, 1)
    End Sub

    ''' <summary>
    ''' Enter moves to the city combo. F1 reloads the area list from the Params table.
    ''' </summary>
    Private Sub CboArea_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboArea.KeyDown
        If e.KeyCode = Keys.Enter Then
            CboCity.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            ' Each Area value is aliased as Name so that ORDER BY Name sorts by it. Rows with a
            ' NULL or empty Area are left out. The combo returned by FillComboBoxNormal is
            ' assigned back to the field.
            CboArea = FillComboBoxNormal(CboArea, "Select distinct Area Name from Params where isnull(Area,'')<>'' Order by Name", MainCon, "")
            ' Sends F4 to the focused combo so its freshly filled list opens straight away.
            SendKeys.Send("{F4}")
        End If
    End Sub

    Private Sub CboArea_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CboArea.Leave
        BackColorSk(eventSender, 0)
    End Sub

    Private Sub CboArea_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CboArea.Enter
        BackColorSk(eventSender, 1)
        ' Opens the list as soon as the combo gets focus, whether it was reached by the Enter
        ' chain or by a mouse click.
        SendKeys.Send("{f4}")
    End Sub

    Private Sub CboCity_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboCity.KeyDown
        If e.KeyCode = Keys.Enter Then
            TxtPincode.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            ' Same pattern as the area combo, reading distinct non-empty City values from Params
            ' over MainCon.
            CboCity = FillComboBoxNormal(CboCity, "Select distinct City Name from Params where isnull(City,'')<>'' Order by Name", MainCon, "")
            SendKeys.Send("{F4}")
        End If
    End Sub

    Private Sub CboCity_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CboCity.KeyPress
        e.KeyChar = UCase(Chr(Asc(e.KeyChar)))
    End Sub

    Private Sub CboCity_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CboCity.Leave
        BackColorSk(eventSender, 0)
    End Sub

    Private Sub CboCity_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CboCity.Enter
        BackColorSk(eventSender, 1)
        ' As with the area combo, focus alone opens the dropdown.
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

    Private Sub TxtCo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCo.TextChanged

    End Sub

    Private Sub TxtAddress3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtAddress3.TextChanged

    End Sub

    Private Sub CboArea_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboArea.SelectedIndexChanged

    End Sub

    Private Sub CboArea_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CboArea.KeyPress
        e.KeyChar = UCase(Chr(Asc(e.KeyChar)))
    End Sub

    Private Sub TxtPincode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPincode.TextChanged

    End Sub

    Private Sub TxtCellNo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCellNo.TextChanged

    End Sub

    Private Sub TxtPhone_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPhone.TextChanged

    End Sub

    ''' <summary>
    ''' Wired to DtpDeliveryDate despite its name. Enter skips straight to the staff combo, so the
    ''' brand, model and complaint combos are reached only by moving focus to them directly.
    ''' </summary>
    Private Sub DtpDueDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DtpDeliveryDate.KeyDown
        If e.KeyCode = Keys.Enter Then
            CboStaff.Focus()
        End If
    End Sub

    Private Sub DtpDueDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DtpDeliveryDate.ValueChanged

    End Sub

    Private Sub CboBrand_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboBrand.Enter
        BackColorSk(sender, 1)
    End Sub

    ''' <summary>
    ''' Brand is the start of the job chain: brand, model, IMEI, complaints, remarks, then staff.
    ''' </summary>
    Private Sub CboBrand_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboBrand.KeyDown
        If e.KeyCode = Keys.Enter Then
            CboModel.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            ' The job combos read JobWorks over TranCon rather than MainCon. Each keeps only rows
            ' whose de column and the listed column are both non-empty.
            CboBrand = FillComboBoxNormal(CboBrand, "Select distinct Brand Name from JobWorks where isnull(de,'')<>'' and isnull(Brand,'')<>'' Order by Name", TranCon, "")
            SendKeys.Send("{F4}")
        End If
    End Sub

    Private Sub CboBrand_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CboBrand.KeyPress
        e.KeyChar = UCase(Chr(Asc(e.KeyChar)))
    End Sub

    Private Sub CboBrand_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboBrand.Leave
        BackColorSk(sender, 0)
    End Sub

    Private Sub CboModel_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboModel.Enter
        BackColorSk(sender, 1)
    End Sub

    ''' <summary>
    ''' F1 lists the distinct ModelNo values already recorded in JobWorks.
    ''' </summary>
    Private Sub CboModel_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboModel.KeyDown
        If e.KeyCode = Keys.Enter Then
            CboIMEINo.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            CboModel = FillComboBoxNormal(CboModel, "Select distinct ModelNo Name from JobWorks where isnull(de,'')<>'' and isnull(ModelNo,'')<>'' Order by Name", TranCon, "")
            SendKeys.Send("{F4}")
        End If
    End Sub

    Private Sub CboIMEINo_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboIMEINo.Enter
        BackColorSk(sender, 1)
    End Sub

    ''' <summary>
    ''' F1 fills the list with the distinct IMEINo values already recorded in JobWorks.
    ''' </summary>
    Private Sub CboIMEINo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboIMEINo.KeyDown
        If e.KeyCode = Keys.Enter Then
            CboCompalaints.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            CboIMEINo = FillComboBoxNormal(CboIMEINo, "Select distinct IMEINo Name from JobWorks where isnull(de,'')<>'' and isnull(IMEINo,'')<>'' Order by Name", TranCon, "")
            SendKeys.Send("{F4}")
        End If
    End Sub

    Private Sub CboCompalaints_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboCompalaints.Enter
        BackColorSk(sender, 1)
    End Sub

    ''' <summary>
    ''' Enter moves to remarks. F1 loads the distinct non-empty Complaints values.
    ''' </summary>
    Private Sub CboCompalaints_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboCompalaints.KeyDown
        If e.KeyCode = Keys.Enter Then
            CboRemarks.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            CboCompalaints = FillComboBoxNormal(CboCompalaints, "Select distinct Complaints Name from JobWorks where isnull(de,'')<>'' and isnull(Complaints,'')<>'' Order by Name", TranCon, "")
            SendKeys.Send("{F4}")
        End If
    End Sub

    Private Sub CboRemarks_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboRemarks.Enter
        BackColorSk(sender, 1)
    End Sub

    ''' <summary>
    ''' Remarks hands over to the staff combo, which is the same target the delivery date uses.
    ''' </summary>
    Private Sub CboRemarks_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboRemarks.KeyDown
        If e.KeyCode = Keys.Enter Then
            CboStaff.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            CboRemarks = FillComboBoxNormal(CboRemarks, "Select distinct OthRemarks Name from JobWorks where isnull(de,'')<>'' and isnull(OthRemarks,'')<>'' Order by Name", TranCon, "")
            SendKeys.Send("{F4}")
        End If
    End Sub

    Private Sub CboRemarks_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CboRemarks.KeyPress
        e.KeyChar = UCase(Chr(Asc(e.KeyChar)))
    End Sub

    Private Sub CboRemarks_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboRemarks.Leave
        BackColorSk(sender, 0)
    End Sub

    Private Sub CboRemarks_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboRemarks.SelectedIndexChanged

    End Sub

    Private Sub CboStaff_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboStaff.Enter
        BackColorSk(sender, 1)
    End Sub

    ''' <summary>
    ''' Staff Enter goes to TxtFinalAmt, skipping TxtEstAmount and TxtAdvance. F1 lists the distinct
    ''' RecdStaff values.
    ''' </summary>
    Private Sub CboStaff_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboStaff.KeyDown
        If e.KeyCode = Keys.Enter Then
            TxtFinalAmt.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            CboStaff = FillComboBoxNormal(CboStaff, "Select distinct RecdStaff Name from JobWorks where isnull(de,'')<>'' and isnull(RecdStaff,'')<>'' Order by Name", TranCon, "")
            SendKeys.Send("{F4}")
        End If
    End Sub

    Private Sub TxtEstAmount_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtEstAmount.Enter
        BackColorSk(sender, 1)
    End Sub

    ''' <summary>
    ''' Only Enter has an effect, moving to the final amount. Every other key is marked handled
    ''' here, and KeyPress below also swallows characters.
    ''' </summary>
    Private Sub TxtEstAmount_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtEstAmount.KeyDown
        If e.KeyCode = Keys.Enter Then
            TxtFinalAmt.Focus()
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub TxtEstAmount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtEstAmount.KeyPress
        ' Marking every character handled means nothing typed ever reaches the estimate box, so
        ' its text can change only through code.
        e.Handled = True

    End Sub

    Private Sub TxtEstAmount_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtEstAmount.Leave
        BackColorSk(sender, 0)
    End Sub

    Private Sub TxtEstAmount_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtEstAmount.TextChanged

    End Sub

    Private Sub TxtAdvance_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtAdvance.Enter
        BackColorSk(sender, 1)
    End Sub

    ''' <summary>
    ''' On Enter, runs the required-field checks in a fixed order: name, cell number, complaints,
    ''' then staff. The first blank field shows its message and stops the rest.
    ''' </summary>
    Private Sub TxtAdvance_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtAdvance.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Each field is trimmed first, so text made only of spaces counts as blank.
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
            ' Unlike the other checks, a blank complaint shows its message without moving focus to
            ' the combo.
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
            ' Any key other than Enter is flagged handled, matching the estimate box's keyboard
            ' handling.
            e.Handled = True
        End If
    End Sub

    Private Sub TxtAdvance_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtAdvance.KeyPress
        ' Swallows every typed character, so the advance box, like the estimate box, is not edited
        ' from the keyboard.
        e.Handled = True
    End Sub

    Private Sub TxtAdvance_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtAdvance.Leave
        BackColorSk(sender, 0)
    End Sub

    Private Sub TxtAdvance_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtAdvance.TextChanged

    End Sub

    Private Sub CboCompalaints_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CboCompalaints.KeyPress
        ' The complaints, IMEI, model and staff combos all upper-case their input the same way as
        ' the text boxes, so typed values are stored in capitals.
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
End Class
