' Keyboard-driven data entry for a job card delivery screen: each field's KeyDown moves focus to a
' fixed next field on Enter, most KeyPress handlers upper-case typed characters, and Enter/Leave
' handlers call BackColorSk with 1 and 0. Typing a customer code and pressing Enter or Tab reads
' the Customer table over MainCon, copies its columns into the address and contact fields and
' keeps the key in Ecuscode. F1 on a lookup combo refills its list with distinct earlier values
' from Params (MainCon) or JobWorks (TranCon) and opens it with a simulated F4. Escape from the
' customer fields hides cusflx and reuses TxtPhone_KeyDown, which needs a cell or phone number
' before moving to the delivery date. The two amount boxes swallow typed keys, and Enter on
' TxtAdvance checks the name, cell number, complaints and staff in turn.
Imports System.Data.SqlClient

Partial Public Class FrmJobCardDelivery
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Enter or Tab looks up the typed code. Escape hides cusflx and passes the same key event to
    ''' TxtPhone_KeyDown, which then sends focus to the delivery date when a cell or phone number is
    ''' present, or to TxtCellNo otherwise.
    ''' </summary>
    Private Sub TxtCusCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtCusCode.KeyDown

        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
            ' Val reads only the leading digits, so "0042" gives 42 and "abc" gives 0. A zero code
            ' skips both the query and the EntMode assignment below.
            If Val(TxtCusCode.Text) > 0 Then
                Dim dt As SqlDataReader
                ' The numeric result of Val, not the raw text, is appended to the query, so "0042"
                ' becomes cuscode=42.
                dt = SKDATA("select * from Customer where cuscode=" & Val(TxtCusCode.Text), MainCon)
                ' Only the first row is read. If several rows shared the code, the rest would be
                ' ignored.
                If dt.Read = True Then
                    ' Appending "" turns a DBNull column into an empty string, so a customer with
                    ' blank columns can still be copied into the Text properties.
                    TxtCo.Text = dt("cof") & ""
                    TxtDoorNo.Text = dt("doorno") & ""
                    TxtAddress1.Text = dt("add1") & ""
                    TxtAddress2.Text = dt("add2") & ""
                    TxtAddress3.Text = dt("add3") & ""
                    CboArea.Text = dt("area") & ""
                    CboCity.Text = dt("city") & ""
                    TxtPincode.Text = dt("pincode") & ""
                    TxtPhone.Text = dt("phone") & ""
                    TxtCellNo.Text = dt("cell") & ""
                    TxtPanNo.Text = dt("PanNo") & ""
                    ' Ecuscode keeps the matched key for the rest of the form. The box is then
                    ' rewritten from it, so "0042" is shown back as "42".
                    Ecuscode = dt("cuscode")
                    TxtCusCode.Text = Val(Ecuscode)
                    TxtName.Text = dt("cusname") & ""
                    ' On a match the reader is closed and the handler returns early, so EntMode is
                    ' left as it was.
                    cusflx.Visible = False
                    dt.Close()
                    Exit Sub
                End If
                ' On no match the reader is still closed before execution falls through.
                dt.Close()
            End If
            ' Reached only when no customer row was read. A positive code that is not in the table
            ' sets EntMode to 1.
            If Val(TxtCusCode.Text) > 0 Then EntMode = 1
        ElseIf e.KeyCode = Keys.Escape Then
            cusflx.Visible = False
            TxtPhone_KeyDown(TxtPhone, e)
        End If
    End Sub


    Private Sub TxtCusCode_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtCusCode.Leave
        ' Each Leave handler in this file passes 0 and each Enter handler passes 1 to BackColorSk
        ' for the control that raised the event.
        BackColorSk(sender, 0)
    End Sub


    ''' <summary>
    ''' Enter walks the customer fields in a fixed chain: TxtCo, TxtDoorNo, TxtAddress1,
    ''' TxtAddress2, TxtAddress3, CboArea, CboCity, TxtPincode, TxtCellNo, TxtPhone, then
    ''' DtpDeliveryDate. Escape in the address boxes jumps out through TxtPhone_KeyDown.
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
        ' Tab is accepted here as well as Enter, and so is it in TxtAddress3, where it leads to
        ' CboArea.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
            TxtAddress3.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            cusflx.Visible = False
            TxtPhone_KeyDown(TxtPhone, e)
        End If
    End Sub

    Private Sub TxtAddress2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtAddress2.KeyPress
        ' Each typed character is upper-cased before the box inserts it, so 'a' becomes 'A'.
        ' Digits and punctuation pass through unchanged.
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

    Private Sub TxtPincode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtPincode.KeyDown
        ' Pincode leads to TxtCellNo, and TxtCellNo leads to TxtPhone. TxtPhone, which checks both
        ' numbers, is therefore the last stop before the delivery date.
        If e.KeyCode = Keys.Enter Then
            TxtCellNo.Focus()
        End If
    End Sub

    Private Sub TxtPincode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtPincode.KeyPress
        ' Unlike the other KeyPress handlers, this one does not upper-case. The character is
        ' handed back as typed.
        e.KeyChar = Chr(Asc(e.KeyChar))
    End Sub

    Private Sub TxtPincode_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtPincode.Leave
        BackColorSk(eventSender, 0)
    End Sub

    Private Sub TxtPincode_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtPincode.Enter
        BackColorSk(eventSender, 1)
    End Sub

    ''' <summary>
    ''' The Escape branches of the customer fields also call this directly, passing TxtPhone and
    ''' their own event args. Only e.KeyCode decides what happens here.
    ''' </summary>
    Private Sub TxtPhone_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtPhone.KeyDown

        If e.KeyCode = Keys.Enter Then
            ' At least one of TxtCellNo or TxtPhone must hold non-blank text. With both blank,
            ' Enter shows a message and Escape silently returns focus to TxtCellNo.
            If Trim(TxtCellNo.Text) = "" And Trim(TxtPhone.Text) = "" Then
                MsgBox("Invalid CellNo")
                TxtCellNo.Focus()
                Exit Sub
            Else
                DtpDeliveryDate.Focus()
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            If Trim(TxtCellNo.Text) = "" And Trim(TxtPhone.Text) = "" Then
                TxtCellNo.Focus()
                Exit Sub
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
    ''' Enter here moves to TxtPhone, whose Enter handler enforces the cell-or-phone rule.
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

    Private Sub CboArea_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboArea.KeyDown
        If e.KeyCode = Keys.Enter Then
            CboCity.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            ' F1 replaces the list with distinct non-blank Area values from Params, aliased as
            ' Name and sorted by it. The filled combo returned by FillComboBoxNormal is assigned
            ' back to the field.
            CboArea = FillComboBoxNormal(CboArea, "Select distinct Area Name from Params where isnull(Area,'')<>'' Order by Name", MainCon, "")
            ' F4 is sent to the focused combo, which opens its drop-down to show the refreshed
            ' list.
            SendKeys.Send("{F4}")
        End If
    End Sub

    Private Sub CboArea_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CboArea.Leave
        BackColorSk(eventSender, 0)
    End Sub

    Private Sub CboArea_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CboArea.Enter
        BackColorSk(eventSender, 1)
        ' Entering Area or City opens the drop-down at once through the same simulated F4, so the
        ' user sees the list without pressing a key.
        SendKeys.Send("{f4}")
    End Sub

    Private Sub CboCity_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboCity.KeyDown
        If e.KeyCode = Keys.Enter Then
            TxtPincode.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            ' Same refill as Area, using the City column from Params over MainCon.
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


    Private Sub TxtPanNo_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtPanNo.Enter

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
    ''' The Handles clause wires this to DtpDeliveryDate, despite the handler's name. Enter skips
    ''' straight to CboStaff.
    ''' </summary>
    Private Sub DtpDueDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DtpDeliveryDate.KeyDown
        If e.KeyCode = Keys.Enter Then
            CboStaff.Focus()
        End If
    End Sub

    Private Sub DtpDueDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DtpDeliveryDate.ValueChanged

    End Sub

    Private Sub CboBrand_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboBrand.Enter
        BackColorSk(sender, 1)
    End Sub

    ''' <summary>
    ''' The device fields chain Brand, Model, IMEINo, Complaints, Remarks, then CboStaff. F1 on each
    ''' pulls the distinct earlier values of one JobWorks column over TranCon.
    ''' </summary>
    Private Sub CboBrand_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboBrand.KeyDown
        If e.KeyCode = Keys.Enter Then
            CboModel.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            ' A row counts only when both de and Brand are non-blank. isnull folds NULL into '',
            ' so NULL and empty text are both excluded.
            CboBrand = FillComboBoxNormal(CboBrand, "Select distinct Brand Name from JobWorks where isnull(de,'')<>'' and isnull(Brand,'')<>'' Order by Name", TranCon, "")
            SendKeys.Send("{F4}")
        End If
    End Sub

    Private Sub CboBrand_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CboBrand.KeyPress
        e.KeyChar = UCase(Chr(Asc(e.KeyChar)))
    End Sub

    Private Sub CboBrand_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboBrand.Leave
        BackColorSk(sender, 0)
    End Sub

    Private Sub CboModel_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboModel.Enter
        BackColorSk(sender, 1)
    End Sub

    Private Sub CboModel_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboModel.KeyDown
        If e.KeyCode = Keys.Enter Then
            CboIMEINo.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            ' Same pattern with ModelNo. Aliasing it as Name lets ORDER BY Name sort the distinct
            ' values.
            CboModel = FillComboBoxNormal(CboModel, "Select distinct ModelNo Name from JobWorks where isnull(de,'')<>'' and isnull(ModelNo,'')<>'' Order by Name", TranCon, "")
            SendKeys.Send("{F4}")
        End If
    End Sub

    Private Sub CboIMEINo_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboIMEINo.Enter
        BackColorSk(sender, 1)
    End Sub

    Private Sub CboIMEINo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboIMEINo.KeyDown
        If e.KeyCode = Keys.Enter Then
            CboCompalaints.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            ' IMEINo values are listed under the same de filter.
            CboIMEINo = FillComboBoxNormal(CboIMEINo, "Select distinct IMEINo Name from JobWorks where isnull(de,'')<>'' and isnull(IMEINo,'')<>'' Order by Name", TranCon, "")
            SendKeys.Send("{F4}")
        End If
    End Sub

    Private Sub CboCompalaints_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboCompalaints.Enter
        BackColorSk(sender, 1)
    End Sub

    Private Sub CboCompalaints_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboCompalaints.KeyDown
        If e.KeyCode = Keys.Enter Then
            CboRemarks.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            ' The Complaints column feeds this list. The same field is required later by the
            ' TxtAdvance checks.
            CboCompalaints = FillComboBoxNormal(CboCompalaints, "Select distinct Complaints Name from JobWorks where isnull(de,'')<>'' and isnull(Complaints,'')<>'' Order by Name", TranCon, "")
            SendKeys.Send("{F4}")
        End If
    End Sub
    Private Sub CboRemarks_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboRemarks.Enter
        BackColorSk(sender, 1)
    End Sub

    Private Sub CboRemarks_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboRemarks.KeyDown
        If e.KeyCode = Keys.Enter Then
            CboStaff.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            ' OthRemarks supplies the remarks list. Enter then moves to CboStaff, joining the
            ' chain from the delivery date.
            CboRemarks = FillComboBoxNormal(CboRemarks, "Select distinct OthRemarks Name from JobWorks where isnull(de,'')<>'' and isnull(OthRemarks,'')<>'' Order by Name", TranCon, "")
            SendKeys.Send("{F4}")
        End If
    End Sub

    Private Sub CboRemarks_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CboRemarks.KeyPress
        e.KeyChar = UCase(Chr(Asc(e.KeyChar)))
    End Sub

    Private Sub CboRemarks_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboRemarks.Leave
        BackColorSk(sender, 0)
    End Sub

    Private Sub CboRemarks_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboRemarks.SelectedIndexChanged

    End Sub

    Private Sub CboStaff_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboStaff.Enter
        BackColorSk(sender, 1)
    End Sub

    Private Sub CboStaff_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboStaff.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' CboStaff is reached from both DtpDeliveryDate and CboRemarks. Enter moves on to
            ' TxtDiscount.
            TxtDiscount.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            ' Staff names come from RecdStaff values already stored in JobWorks.
            CboStaff = FillComboBoxNormal(CboStaff, "Select distinct RecdStaff Name from JobWorks where isnull(de,'')<>'' and isnull(RecdStaff,'')<>'' Order by Name", TranCon, "")
            SendKeys.Send("{F4}")
        End If
    End Sub

    Private Sub TxtEstAmount_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtEstAmount.Enter
        BackColorSk(sender, 1)
    End Sub

    ''' <summary>
    ''' Every key other than Enter is marked handled, and KeyPress below swallows every character,
    ''' so the estimate cannot be typed into. Enter only moves focus to TxtFinalAmt.
    ''' </summary>
    Private Sub TxtEstAmount_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtEstAmount.KeyDown
        If e.KeyCode = Keys.Enter Then
            TxtFinalAmt.Focus()
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub TxtEstAmount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtEstAmount.KeyPress
        ' Discards all character input, including Backspace, which also arrives through KeyPress.
        e.Handled = True
    End Sub

    Private Sub TxtEstAmount_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtEstAmount.Leave
        BackColorSk(sender, 0)
    End Sub

    Private Sub TxtEstAmount_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtEstAmount.TextChanged

    End Sub

    Private Sub TxtAdvance_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtAdvance.Enter
        BackColorSk(sender, 1)
    End Sub

    ''' <summary>
    ''' Enter runs the required-field checks in order (name, cell number, complaints, staff) and
    ''' stops at the first failure with a message. Other keys are swallowed as in TxtEstAmount.
    ''' </summary>
    Private Sub TxtAdvance_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtAdvance.KeyDown
        If e.KeyCode = Keys.Enter Then

            If Trim(TxtName.Text) = "" Then
                MsgBox("Invalid Name")
                TxtName.Focus()
                Exit Sub
            End If
            ' This check is stricter than TxtPhone_KeyDown: a phone number alone does not satisfy
            ' it.
            If Trim(TxtCellNo.Text) = "" Then
                MsgBox("Invalid Cell No")
                TxtCellNo.Focus()
                Exit Sub
            End If
            ' Focus stays where it is on this failure, while the other three checks move it to the
            ' offending field.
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

    Private Sub TxtAdvance_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtAdvance.KeyPress
        ' As with the estimate, typed characters never reach the box.
        e.Handled = True
    End Sub

    Private Sub TxtAdvance_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtAdvance.Leave
        BackColorSk(sender, 0)
    End Sub

    Private Sub TxtAdvance_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtAdvance.TextChanged

    End Sub

    ''' <summary>
    ''' Complaints, IMEINo, Model and Staff upper-case typed characters the same way as the customer
    ''' fields.
    ''' </summary>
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

End Class
