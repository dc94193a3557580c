' Keyboard and focus handling for the job-card form's customer, device and amount fields. Enter,
' and Tab on a few fields, moves focus along a fixed chain: customer code, company, door number,
' three address lines, area, city, pincode, cell, phone, delivery date, staff, then the final
' amount. Escape on the customer fields hides the cusflx list and reuses TxtPhone_KeyDown to jump
' to the delivery date once a cell or phone number exists. Enter and Leave call BackColorSk with 1
' and 0 to highlight the focused field. F1 on a combo box reloads its list from past values in
' Params (MainCon) or JobWorks (TranCon).
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Math
Imports System.Drawing.Printing
Imports System.Management
Partial Public Class FrmJobCardStatusS
    Inherits System.Windows.Forms.Form

#Region "Event"
    ''' <summary>
    ''' Enter or Tab looks the typed code up in Customer and copies that row into the address
    ''' fields. A match exits early, so EntMode is not changed. A code of zero or below skips the
    ''' lookup entirely.
    ''' </summary>
    Private Sub TxtCusCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtCusCode.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
            ' Val reads leading digits only, so "45A" gives 45 and "A45" gives 0, which skips the
            ' lookup.
            If Val(TxtCusCode.Text) > 0 Then
                Dim rdr As SqlDataReader
                ' The numeric Val result goes straight into the SQL text, so "045" builds
                ' "cuscode=45".
                rdr = SKDATA("select * from Customer where cuscode=" & Val(TxtCusCode.Text) & "", MainCon)
                If rdr.Read = True Then
                    ' Appending "" turns a DBNull column into an empty string, so a blank column
                    ' clears the box instead of raising a cast error.
                    TxtCo.Text = rdr.Item("cof") & ""
                    TxtDoorNo.Text = rdr.Item("doorno") & ""
                    TxtAddress1.Text = rdr.Item("add1") & ""
                    TxtAddress2.Text = rdr.Item("add2") & ""
                    TxtAddress3.Text = rdr.Item("add3") & ""
                    CboArea.Text = rdr.Item("area") & ""
                    CboCity.Text = rdr.Item("city") & ""
                    TxtPincode.Text = rdr.Item("pincode") & ""
                    TxtPhone.Text = rdr.Item("phone") & ""
                    TxtCellNo.Text = rdr.Item("cell") & ""
                    TxtPanNo.Text = rdr.Item("PanNo") & ""
                    ' Ecuscode keeps the code exactly as the database returned it. The box is then
                    ' rewritten in its numeric form, so "0045" shows as 45.
                    Ecuscode = (rdr.Item("cuscode"))
                    TxtCusCode.Text = Val(Ecuscode)
                    TxtName.Text = rdr.Item("cusname") & ""
                    ' Hiding cusflx after a match keeps the list from covering the filled fields.
                    cusflx.Visible = False
                    ' The reader is closed here because Exit Sub skips the Close that follows the
                    ' If block.
                    rdr.Close()
                    Exit Sub
                End If
                rdr.Close()
            End If
            ' This is reached only when the lookup found no row, so EntMode becomes 1 for a
            ' positive code that has no Customer record.
            If Val(TxtCusCode.Text) > 0 Then
                EntMode = 1
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            ' Escape passes the same KeyEventArgs on, so TxtPhone_KeyDown sees Escape and takes
            ' its quiet branch, with no message box.
            cusflx.Visible = False
            TxtPhone_KeyDown(TxtPhone, e)
        End If
    End Sub
    ''' <summary>
    ''' Every Enter/Leave pair in this form calls BackColorSk with 1 on entry and 0 on exit, so each
    ''' field's colour reflects whether it has focus.
    ''' </summary>
    Private Sub TxtCusCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCusCode.Leave
        BackColorSk(sender, 0)
    End Sub
    ''' <summary>
    ''' The company, door and address fields share one pattern: Enter moves to the next field in the
    ''' chain, and Escape abandons address entry through TxtPhone_KeyDown.
    ''' </summary>
    Private Sub TxtCo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtCo.KeyDown
        If e.KeyCode = Keys.Enter Then
            TxtDoorNo.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            cusflx.Visible = False
            TxtPhone_KeyDown(TxtPhone, e)
        End If
    End Sub
    Private Sub TxtCo_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtCo.Leave
        BackColorSk(eventSender, 0)
    End Sub
    Private Sub TxtCo_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtCo.Enter
        BackColorSk(eventSender, 1)
    End Sub
    Private Sub TxtDoorNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtDoorNo.KeyDown
        If e.KeyCode = Keys.Enter Then
            TxtAddress1.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            cusflx.Visible = False
            TxtPhone_KeyDown(TxtPhone, e)
        End If
    End Sub
    Private Sub TxtDoorNo_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtDoorNo.Leave
        BackColorSk(eventSender, 0)
    End Sub
    Private Sub TxtDoorNo_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtDoorNo.Enter
        BackColorSk(eventSender, 1)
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
        BackColorSk(eventSender, 0)
    End Sub
    Private Sub TxtAddress1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtAddress1.Enter
        BackColorSk(eventSender, 1)
    End Sub
    Private Sub TxtAddress2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtAddress2.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
            TxtAddress3.Focus()

        ElseIf e.KeyCode = Keys.Escape Then
            cusflx.Visible = False
            TxtPhone_KeyDown(TxtPhone, e)
        End If
    End Sub
    Private Sub TxtAddress2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtAddress2.KeyPress
        ' The typed character goes through Asc and Chr and is then upper-cased, so 'a' becomes
        ' 'A'. Digits, punctuation and control keys such as Backspace pass through unchanged.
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
    ''' Pincode moves to the cell number, so the cell and phone checks in TxtPhone_KeyDown come
    ''' after it.
    ''' </summary>
    Private Sub TxtPincode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtPincode.KeyDown
        If e.KeyCode = Keys.Enter Then
            TxtCellNo.Focus()
        End If
    End Sub
    Private Sub TxtPincode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtPincode.KeyPress
        ' Unlike the neighbouring fields, the character is not upper-cased here, so letters stay
        ' in the case typed.
        e.KeyChar = Chr(Asc(e.KeyChar))
    End Sub
    Private Sub TxtPincode_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtPincode.Leave
        BackColorSk(eventSender, 0)
    End Sub
    Private Sub TxtPincode_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtPincode.Enter
        BackColorSk(eventSender, 1)
    End Sub
    ''' <summary>
    ''' Both Enter and Escape require at least one of cell or phone to be non-blank before focus
    ''' moves on to the delivery date. Enter reports the failure with a message, while Escape just
    ''' returns focus to TxtCellNo. A phone number alone is enough here, although TxtAdvance_KeyDown
    ''' later demands a cell number.
    ''' </summary>
    Private Sub TxtPhone_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtPhone.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' And evaluates both Trim calls. The check fails only when both boxes are empty or
            ' contain only spaces.
            If Trim(TxtCellNo.Text) = "" And Trim(TxtPhone.Text) = "" Then
                MsgBox("Invalid CellNo") : TxtCellNo.Focus() : Exit Sub
            End If
            DtpDeliveryDate.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            If Trim(TxtCellNo.Text) = "" And Trim(TxtPhone.Text) = "" Then
                TxtCellNo.Focus() : Exit Sub
            End If
            DtpDeliveryDate.Focus()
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
    Private Sub TxtCellNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtCellNo.KeyDown
        ' The cell number is entered before the phone number, so Enter leads to TxtPhone, whose
        ' handler does the cell/phone check.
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
    Private Sub CboArea_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboArea.KeyDown
        ' Area and city are loaded from Params through MainCon, while the device combos below read
        ' from JobWorks through TranCon.
        If e.KeyCode = Keys.Enter Then
            CboCity.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            ' F1 reloads the list with distinct non-blank areas, aliased as Name so the helper and
            ' the Order by share one column name. The returned control is assigned back to
            ' CboArea, and F4 then opens the dropdown with the fresh items.
            CboArea = FillComboBoxNormal(CboArea, "Select distinct Area Name from Params where isnull(Area,'')<>'' Order by Name", MainCon, "")
            SendKeys.Send("{F4}")
        End If
    End Sub
    Private Sub CboArea_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CboArea.Leave
        BackColorSk(eventSender, 0)
    End Sub
    Private Sub CboArea_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CboArea.Enter
        BackColorSk(eventSender, 1)
        ' Sending F4 on entry opens the dropdown as soon as the combo gets focus. The city combo
        ' does the same, but the device combos open theirs only after F1.
        SendKeys.Send("{f4}")
    End Sub
    Private Sub CboCity_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboCity.KeyDown
        If e.KeyCode = Keys.Enter Then
            TxtPincode.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            ' Same reload as the area combo, built from the distinct non-blank City values in
            ' Params.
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
    Private Sub CboArea_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboArea.SelectedIndexChanged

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
    ''' Despite its name, this handler is wired to DtpDeliveryDate. Enter jumps straight to the
    ''' staff combo, so keyboard flow from the date never passes through brand, model, IMEI,
    ''' complaints or remarks.
    ''' </summary>
    Private Sub DtpDueDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DtpDeliveryDate.KeyDown
        If e.KeyCode = Keys.Enter Then
            CboStaff.Focus()
        End If
    End Sub
    Private Sub DtpDueDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DtpDeliveryDate.ValueChanged

    End Sub
    Private Sub CboBrand_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboBrand.Enter
        BackColorSk(sender, 1)
    End Sub
    ''' <summary>
    ''' The brand, model, IMEI, complaints and remarks combos chain in that order on Enter, and
    ''' remarks leads on to staff.
    ''' </summary>
    Private Sub CboBrand_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboBrand.KeyDown
        If e.KeyCode = Keys.Enter Then
            CboModel.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            ' Only JobWorks rows with a non-blank de and a non-blank Brand supply suggestions.
            ' Each value appears once through distinct and is sorted through the Name alias.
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
    Private Sub CboModel_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboModel.KeyDown
        If e.KeyCode = Keys.Enter Then
            CboIMEINo.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            ' Model suggestions come from the ModelNo column, filtered by the same non-blank de
            ' rule as brand.
            CboModel = FillComboBoxNormal(CboModel, "Select distinct ModelNo Name from JobWorks where isnull(de,'')<>'' and isnull(ModelNo,'')<>'' Order by Name", TranCon, "")
            SendKeys.Send("{F4}")
        End If
    End Sub
    Private Sub CboIMEINo_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboIMEINo.Enter
        BackColorSk(sender, 1)
    End Sub
    Private Sub CboIMEINo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboIMEINo.KeyDown
        If e.KeyCode = Keys.Enter Then
            CboCompalaints.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            ' IMEI suggestions are past IMEINo values. Because distinct is used, a number that
            ' repeats across jobs is listed once.
            CboIMEINo = FillComboBoxNormal(CboIMEINo, "Select distinct IMEINo Name from JobWorks where isnull(de,'')<>'' and isnull(IMEINo,'')<>'' Order by Name", TranCon, "")
            SendKeys.Send("{F4}")
        End If
    End Sub
    Private Sub CboCompalaints_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboCompalaints.Enter
        BackColorSk(sender, 1)
    End Sub
    Private Sub CboCompalaints_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboCompalaints.KeyDown
        If e.KeyCode = Keys.Enter Then
            CboRemarks.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            ' Complaint suggestions use the Complaints column. Reaching the remarks combo next
            ' leaves the complaint text in place for the check in TxtAdvance_KeyDown.
            CboCompalaints = FillComboBoxNormal(CboCompalaints, "Select distinct Complaints Name from JobWorks where isnull(de,'')<>'' and isnull(Complaints,'')<>'' Order by Name", TranCon, "")
            SendKeys.Send("{F4}")
        End If
    End Sub
    Private Sub CboRemarks_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboRemarks.Enter
        BackColorSk(sender, 1)
    End Sub
    Private Sub CboRemarks_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboRemarks.KeyDown
        If e.KeyCode = Keys.Enter Then
            CboStaff.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            ' Remarks come from OthRemarks, with the same non-blank de rule as the other JobWorks
            ' lists.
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
    ''' Staff is the last combo in the chain. Enter goes to TxtFinalAmt, the same target reached
    ''' from TxtEstAmount.
    ''' </summary>
    Private Sub CboStaff_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboStaff.KeyDown
        If e.KeyCode = Keys.Enter Then
            TxtFinalAmt.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            ' Staff suggestions come from RecdStaff. TxtAdvance_KeyDown later requires this combo
            ' to be non-blank.
            CboStaff = FillComboBoxNormal(CboStaff, "Select distinct RecdStaff Name from JobWorks where isnull(de,'')<>'' and isnull(RecdStaff,'')<>'' Order by Name", TranCon, "")
            SendKeys.Send("{F4}")
        End If
    End Sub
    Private Sub TxtEstAmount_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtEstAmount.Enter
        BackColorSk(sender, 1)
    End Sub
    ''' <summary>
    ''' Every key other than Enter is marked handled, and KeyPress below also swallows characters.
    ''' The estimate therefore cannot be typed into, and the keyboard can only move past it to
    ''' TxtFinalAmt.
    ''' </summary>
    Private Sub TxtEstAmount_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtEstAmount.KeyDown
        If e.KeyCode = Keys.Enter Then
            TxtFinalAmt.Focus()
        Else : e.Handled = True
        End If
    End Sub
    Private Sub TxtEstAmount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtEstAmount.KeyPress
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
    ''' Enter checks, in this order, name, cell number, complaints and staff. The first blank value
    ''' shows a message and stops, so later fields are not checked. For example, a blank name and a
    ''' blank staff report only the name. Passing every check does nothing further in this handler.
    ''' </summary>
    Private Sub TxtAdvance_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtAdvance.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Trim(TxtName.Text) = "" Then
                MsgBox("Invalid Name") : TxtName.Focus() : Exit Sub
            End If
            ' A phone number alone does not pass here, although it was enough for
            ' TxtPhone_KeyDown.
            If Trim(TxtCellNo.Text) = "" Then
                MsgBox("Invalid Cell No") : TxtCellNo.Focus() : Exit Sub
            End If
            If Trim(CboCompalaints.Text) = "" Then
                ' A blank complaint shows the message but leaves focus where it is, unlike the
                ' other three checks, which move to the failing field.
                MsgBox("Invalid Complaints") : Exit Sub
            End If
            If Trim(CboStaff.Text) = "" Then
                MsgBox("Invalid Readyd By") : CboStaff.Focus() : Exit Sub
            End If
        Else : e.Handled = True
        End If
    End Sub
    Private Sub TxtAdvance_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtAdvance.KeyPress
        e.Handled = True
    End Sub
    Private Sub TxtAdvance_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtAdvance.Leave
        BackColorSk(sender, 0)
    End Sub
    Private Sub TxtAdvance_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtAdvance.TextChanged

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
#End Region

End Class
