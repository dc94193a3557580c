' Handles keyboard-driven entry of a job card: customer details, device details and the estimate,
' moving focus from field to field on Enter until the final field triggers the save. A customer is
' loaded either by typing a code in TxtCusCode and pressing Enter or Tab, or by choosing a row in
' the cusflx grid and pressing Enter. Both read the Customer row through SKDATA on MainCon, copy
' its columns into the address fields and set Ecuscode and EntMode. Pressing Escape in the
' customer and address fields hides the grid and hands the key to TxtPhone_KeyDown, which checks
' that a contact number exists before jumping to the due date. Combo boxes refill from distinct
' earlier values on F1.
Imports System.Data.SqlClient
Imports C1.Win.C1FlexGrid

Partial Public Class FrmJobCardEntry
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Escape throws away any partly loaded customer and returns to the name box. Enter loads the
    ''' customer on the grid's current row and skips ahead to the cell number.
    ''' </summary>
    Private Sub cusflx_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cusflx.KeyDown
        If e.KeyCode = Keys.Escape Then 'TO CLOSE THE LIST BOX

            ' EntMode 1 is also what TxtCusCode_KeyDown leaves when a positive code is not found,
            ' so both paths treat the entry as a new customer. A loaded record sets EntMode to 7
            ' instead.
            EntMode = 1

            TxtCusCode.Text = ""
            TxtCo.Text = ""
            TxtDoorNo.Text = ""
            TxtAddress1.Text = ""
            TxtAddress2.Text = ""
            TxtAddress3.Text = ""
            CboArea.Text = ""
            CboCity.Text = ""
            TxtPincode.Text = ""
            TxtPhone.Text = ""
            TxtCellNo.Text = ""
            TxtPanNo.Text = ""
            TxtName.Text = ""
            cusflx.Visible = False
            TxtName.Focus()
        ElseIf e.KeyCode = Keys.Enter Then
            ' Marking Enter as handled stops the grid from also acting on the key, so .Row below
            ' is still the row the user chose.
            e.Handled = True
            ' EntMode becomes 7 before the row is checked, so it stays 7 even when the row is
            ' blank or no Customer record matches.
            EntMode = 7
            With cusflx
                ' Column 1 must be non-blank and column 2 must hold a positive number. Val turns
                ' non-numeric text into 0, so a row whose column 2 reads "abc" is skipped.
                If (Trim(.Item(.Row, 1)) <> "") And (Val(.Item(.Row, 2)) > 0) Then
                    ' Column 2's value is matched against cuscode. The reader is kept in
                    ' MainForm.RSS rather than in a local variable like the one TxtCusCode_KeyDown
                    ' uses.
                    MainForm.RSS = SKDATA("select * from Customer where cuscode=" & Val(.Item(.Row, 2)), MainCon)

                    If MainForm.RSS.Read Then
                        ' Appending "" makes a null column become an empty string, so every text
                        ' box gets a string even for blank database fields.
                        TxtCo.Text = MainForm.RSS.Item("cof") & ""
                        TxtDoorNo.Text = MainForm.RSS.Item("doorno") & ""
                        TxtAddress1.Text = MainForm.RSS.Item("add1") & ""
                        TxtAddress2.Text = MainForm.RSS.Item("add2") & ""
                        TxtAddress3.Text = MainForm.RSS.Item("add3") & ""
                        CboArea.Text = MainForm.RSS.Item("area") & ""
                        CboCity.Text = MainForm.RSS.Item("city") & ""
                        TxtPincode.Text = MainForm.RSS.Item("pincode") & ""
                        TxtPhone.Text = MainForm.RSS.Item("phone") & ""
                        TxtCellNo.Text = MainForm.RSS.Item("cell") & ""
                        TxtPanNo.Text = MainForm.RSS.Item("PanNo") & ""
                        ' Ecuscode takes the raw key value, while TxtCusCode shows it through Val
                        ' in numeric form.
                        Ecuscode = MainForm.RSS.Item("cuscode")

                        TxtName.Text = MainForm.RSS.Item("cusname") & ""

                        TxtCusCode.Text = Val(Ecuscode)

                        ' Focus jumps to TxtCellNo because the name and address are already
                        ' filled. From there Enter runs the cell, phone and due-date sequence.
                        .Visible = False
                        TxtCellNo.Focus()
                    End If
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Every typed character is swallowed so the grid reacts only to the keys handled in
    ''' cusflx_KeyDown.
    ''' </summary>
    Private Sub cusflx_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cusflx.KeyPress
        e.Handled = True
    End Sub

    Private Sub TxtCusCode_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCusCode.Enter
        ' Each field follows the same pattern, calling BackColorSk with 1 when it gains focus and
        ' 0 when it loses it.
        BackColorSk(sender, 1)
    End Sub
    Private Sub TxtCusCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtCusCode.KeyDown
        ' Tab is handled as well as Enter, so tabbing out of the code box also runs the lookup.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
            Dim RSS As SqlDataReader
            ' Codes that give Val 0 or less (blank, zero or non-numeric) skip the lookup. Text
            ' such as "15A" gives Val 15 and looks up customer 15.
            If Val(TxtCusCode.Text) > 0 Then
                ' Only Val's number is placed in the SQL text, so whatever else the box holds
                ' never reaches the query.
                RSS = SKDATA("select * from Customer where cuscode=" & Val(TxtCusCode.Text), MainCon)
                If RSS.Read Then
                    TxtCo.Text = RSS.Item("cof") & ""
                    TxtDoorNo.Text = RSS.Item("doorno") & ""
                    TxtAddress1.Text = RSS.Item("add1") & ""
                    TxtAddress2.Text = RSS.Item("add2") & ""
                    TxtAddress3.Text = RSS.Item("add3") & ""
                    CboArea.Text = RSS.Item("area") & ""
                    CboCity.Text = RSS.Item("city") & ""
                    TxtPincode.Text = RSS.Item("pincode") & ""
                    TxtPhone.Text = RSS.Item("phone") & ""
                    TxtCellNo.Text = RSS.Item("cell") & ""
                    TxtPanNo.Text = RSS.Item("PanNo") & ""
                    Ecuscode = RSS.Item("cuscode")
                    ' The code box is rewritten in numeric form, so a typed "007" becomes "7" once
                    ' the record loads.
                    TxtCusCode.Text = Val(Ecuscode)

                    TxtName.Text = RSS.Item("cusname") & ""

                    TxtCellNo.Focus()
                    cusflx.Visible = False
                    ' This reader is closed here because Exit Sub skips the Close call after the
                    ' If block.
                    RSS.Close()

                    Exit Sub
                End If
                ' Reached when no row matched, so the reader is closed before the code box falls
                ' through to manual entry.
                RSS.Close()
            End If
            ' A positive code that was not found sets EntMode to 1. A blank or zero code leaves
            ' EntMode as it was. In both cases focus moves to TxtCo so the details can be typed
            ' in.
            If Val(TxtCusCode.Text) > 0 Then EntMode = 1
            TxtCo.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            ' Escape reuses TxtPhone_KeyDown with the same Escape argument. Focus lands on
            ' TxtCellNo when both cell and phone are blank, and on DtpDueDate otherwise, skipping
            ' the rest of the address.
            cusflx.Visible = False
            TxtPhone_KeyDown(TxtPhone, e)
        End If
    End Sub
    Private Sub TxtCusCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCusCode.Leave
        BackColorSk(sender, 0)
    End Sub

    ''' <summary>
    ''' The Enter chain runs Co, DoorNo, Address1, Address2, Address3, Area, City, Pincode, CellNo,
    ''' Phone, DueDate, Brand, Model, IMEINo, Complaints, Remarks, Staff, EstAmount, then Advance.
    ''' </summary>
    Private Sub TxtCo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtCo.KeyDown
        If e.KeyCode = Keys.Enter Then
            TxtDoorNo.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            ' Every Escape handler in the address block hides the customer grid first, so the list
            ' never stays open over the form after the user leaves this section.
            cusflx.Visible = False
            TxtPhone_KeyDown(TxtPhone, e)
        End If
    End Sub
    Private Sub TxtCo_Leave(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles TxtCo.Leave
        BackColorSk(eventSender, 0)
    End Sub
    Private Sub TxtCo_Enter(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles TxtCo.Enter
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

    Private Sub TxtDoorNo_Leave(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles TxtDoorNo.Leave
        BackColorSk(eventSender, 0)
    End Sub
    Private Sub TxtDoorNo_Enter(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles TxtDoorNo.Enter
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
    Private Sub TxtAddress1_Leave(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles TxtAddress1.Leave
        BackColorSk(eventSender, 0)
    End Sub
    Private Sub TxtAddress1_Enter(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles TxtAddress1.Enter
        BackColorSk(eventSender, 1)
    End Sub

    Private Sub TxtAddress2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtAddress2.KeyDown
        ' Address2 and Address3 also advance on Tab, while Co, DoorNo and Address1 advance on
        ' Enter only.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
            TxtAddress3.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            cusflx.Visible = False
            TxtPhone_KeyDown(TxtPhone, e)
        End If
    End Sub

    Private Sub TxtAddress2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtAddress2.KeyPress

    End Sub
    Private Sub TxtAddress3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtAddress3.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
            ' Address3 leads into CboArea, whose Enter handler opens the drop-down straight away.
            CboArea.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            cusflx.Visible = False
            TxtPhone_KeyDown(TxtPhone, e)
        End If
    End Sub

    Private Sub TxtAddress3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtAddress3.KeyPress
    End Sub

    Private Sub TxtAddress2_Leave(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles TxtAddress2.Leave
        BackColorSk(eventSender, 0)
    End Sub
    Private Sub TxtAddress2_Enter(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles TxtAddress2.Enter
        BackColorSk(eventSender, 1)
    End Sub
    Private Sub TxtAddress3_Leave(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles TxtAddress3.Leave
        BackColorSk(eventSender, 0)
    End Sub
    Private Sub TxtAddress3_Enter(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles TxtAddress3.Enter
        BackColorSk(eventSender, 1)
    End Sub

    Private Sub TxtPincode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtPincode.KeyDown
        ' Pincode has no Escape branch, and Enter goes straight to the cell number.
        If e.KeyCode = Keys.Enter Then
            TxtCellNo.Focus()
        End If
    End Sub

    Private Sub TxtPincode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtPincode.KeyPress
        e.KeyChar = Chr(Asc(e.KeyChar))
    End Sub
    Private Sub TxtPincode_Leave(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles TxtPincode.Leave
        BackColorSk(eventSender, 0)
    End Sub
    Private Sub TxtPincode_Enter(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles TxtPincode.Enter
        BackColorSk(eventSender, 1)
    End Sub

    ''' <summary>
    ''' Besides handling its own keys, this is the shared Escape exit for the customer and address
    ''' fields. Enter needs at least one of cell or phone. For example, a blank cell with phone
    ''' "2345" passes and moves to the due date.
    ''' </summary>
    Private Sub TxtPhone_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtPhone.KeyDown
        If e.KeyCode = Keys.Enter Then

            ' Both boxes are trimmed, so text made only of spaces counts as blank and fails the
            ' check.
            If Trim(TxtCellNo.Text) = "" And Trim(TxtPhone.Text) = "" Then
                MsgBox("Invalid CellNo")
                TxtCellNo.Focus()
                Exit Sub
            End If

            DtpDueDate.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            ' Escape applies the same rule without a message: it sends the user back to the cell
            ' number when both numbers are blank.
            If Trim(TxtCellNo.Text) = "" And Trim(TxtPhone.Text) = "" Then
                TxtCellNo.Focus()
                Exit Sub
            End If
            DtpDueDate.Focus()
        End If
    End Sub

    Private Sub TxtPhone_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtPhone.KeyPress

    End Sub

    Private Sub TxtPhone_Leave(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles TxtPhone.Leave
        BackColorSk(eventSender, 0)
    End Sub
    Private Sub TxtPhone_Enter(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles TxtPhone.Enter
        BackColorSk(eventSender, 1)
    End Sub


    Private Sub TxtCellNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtCellNo.KeyDown

        ' Cell leads into Phone, so the contact check runs when Enter is pressed in Phone, not
        ' here.
        If e.KeyCode = Keys.Enter Then
            TxtPhone.Focus()
        End If
    End Sub

    Private Sub TxtCellNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtCellNo.KeyPress

    End Sub

    Private Sub TxtCellNo_Leave(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles TxtCellNo.Leave
        BackColorSk(eventSender, 0)
    End Sub

    Private Sub TxtCellNo_Enter(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles TxtCellNo.Enter
        BackColorSk(eventSender, 1)
    End Sub
    Private Sub CboArea_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboArea.KeyDown
        ' Enter moves on to the city. F1 reloads the list and then opens it.
        If e.KeyCode = Keys.Enter Then
            CboCity.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            ' The query aliases Area as Name, so ORDER BY Name sorts by the area text.
            ' isnull(Area,'')<>'' drops both null and empty areas. The combo that
            ' FillComboBoxNormal returns is assigned back to CboArea.
            CboArea = FillComboBoxNormal(CboArea, "Select distinct Area Name from Params where isnull(Area,'')<>'' Order by Name", MainCon, "")
            ' SendKeys sends F4 to the focused control, and on a ComboBox F4 opens the drop-down,
            ' showing the freshly loaded list.
            SendKeys.Send("{F4}")
        End If
    End Sub
    Private Sub CboArea_Leave(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles CboArea.Leave
        BackColorSk(eventSender, 0)
    End Sub
    Private Sub CboArea_Enter(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles CboArea.Enter
        BackColorSk(eventSender, 1)
        ' Entering Area opens its drop-down at once. Of the fields here, only Area and City do
        ' this.
        SendKeys.Send("{f4}")
    End Sub

    Private Sub CboCity_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboCity.KeyDown
        ' City mirrors Area. Enter goes to the pincode, and F1 reloads from the City column of
        ' Params through the same Name alias.
        If e.KeyCode = Keys.Enter Then
            TxtPincode.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            CboCity = FillComboBoxNormal(CboCity, "Select distinct City Name from Params where isnull(City,'')<>'' Order by Name", MainCon, "")
            SendKeys.Send("{F4}")
        End If
    End Sub

    Private Sub CboCity_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CboCity.KeyPress

    End Sub
    Private Sub CboCity_Leave(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles CboCity.Leave
        BackColorSk(eventSender, 0)
    End Sub
    Private Sub CboCity_Enter(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles CboCity.Enter
        BackColorSk(eventSender, 1)
        ' As with Area, entering the city box opens its list immediately.
        SendKeys.Send("{f4}")
    End Sub


    Private Sub TxtCo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtCo.KeyPress

    End Sub

    Private Sub TxtDoorNo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtDoorNo.KeyPress

    End Sub

    Private Sub TxtAddress1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtAddress1.KeyPress

    End Sub

    Private Sub TxtPanNo_Enter(sender As Object, e As EventArgs) Handles TxtPanNo.Enter

    End Sub

    Private Sub TxtCo_TextChanged(sender As Object, e As EventArgs) Handles TxtCo.TextChanged

    End Sub

    Private Sub TxtAddress3_TextChanged(sender As Object, e As EventArgs) Handles TxtAddress3.TextChanged

    End Sub

    Private Sub CboArea_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboArea.SelectedIndexChanged

    End Sub

    Private Sub CboArea_KeyPress(sender As Object, e As KeyPressEventArgs) Handles CboArea.KeyPress

    End Sub

    Private Sub TxtPincode_TextChanged(sender As Object, e As EventArgs) Handles TxtPincode.TextChanged

    End Sub

    Private Sub TxtCellNo_TextChanged(sender As Object, e As EventArgs) Handles TxtCellNo.TextChanged

    End Sub

    Private Sub TxtPhone_TextChanged(sender As Object, e As EventArgs) Handles TxtPhone.TextChanged

    End Sub

    Private Sub DtpDueDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DtpDueDate.KeyDown
        ' The due date is reached from Phone or by Escape from the address fields, and Enter moves
        ' on to the device details.
        If e.KeyCode = Keys.Enter Then
            CboBrand.Focus()
        End If
    End Sub

    Private Sub DtpDueDate_ValueChanged(sender As Object, e As EventArgs) Handles DtpDueDate.ValueChanged

    End Sub

    Private Sub CboBrand_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboBrand.Enter
        BackColorSk(sender, 1)
    End Sub

    Private Sub CboBrand_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboBrand.KeyDown
        If e.KeyCode = Keys.Enter Then
            CboModel.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            ' Brand, Model, IMEINo, Complaints, Remarks and Staff all fill from distinct values in
            ' JobWorks on TranCon. The rows must have a non-blank de and a non-blank value in the
            ' chosen column, which is aliased Name for sorting.
            CboBrand = FillComboBoxNormal(CboBrand, "Select distinct Brand Name from JobWorks where isnull(de,'')<>'' and isnull(Brand,'')<>'' Order by Name", TranCon, "")
            SendKeys.Send("{F4}")
        End If


    End Sub

    Private Sub CboBrand_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CboBrand.KeyPress

    End Sub

    Private Sub CboBrand_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboBrand.Leave
        BackColorSk(sender, 0)
    End Sub

    Private Sub CboModel_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboModel.Enter
        BackColorSk(sender, 1)
    End Sub

    Private Sub CboModel_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboModel.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Unlike Area and City, these combos open their lists only after F1, not on entry.
            CboIMEINo.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            CboModel = FillComboBoxNormal(CboModel, "Select distinct ModelNo Name from JobWorks where isnull(de,'')<>'' and isnull(ModelNo,'')<>'' Order by Name", TranCon, "")

            SendKeys.Send("{F4}")
        End If

    End Sub


    Private Sub CboIMEINo_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboIMEINo.Enter
        BackColorSk(sender, 1)
    End Sub

    Private Sub CboIMEINo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboIMEINo.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Complaints is required at save time, and F1 here lists complaint texts already
            ' recorded in JobWorks.
            CboCompalaints.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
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
            CboCompalaints = FillComboBoxNormal(CboCompalaints, "Select distinct Complaints Name from JobWorks where isnull(de,'')<>'' and isnull(Complaints,'')<>'' Order by Name", TranCon, "")
            SendKeys.Send("{F4}")
        End If
    End Sub

    Private Sub CboRemarks_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboRemarks.Enter
        BackColorSk(sender, 1)
    End Sub

    Private Sub CboRemarks_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboRemarks.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Remarks leads into the staff combo, the last field checked before saving.
            CboStaff.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            CboRemarks = FillComboBoxNormal(CboRemarks, "Select distinct OthRemarks Name from JobWorks where isnull(de,'')<>'' and isnull(OthRemarks,'')<>'' Order by Name", TranCon, "")
            SendKeys.Send("{F4}")
        End If
    End Sub

    Private Sub CboRemarks_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CboRemarks.KeyPress

    End Sub

    Private Sub CboRemarks_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboRemarks.Leave
        BackColorSk(sender, 0)
    End Sub

    Private Sub CboRemarks_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboRemarks.SelectedIndexChanged

    End Sub


    Private Sub CboStaff_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboStaff.Enter
        BackColorSk(sender, 1)
    End Sub

    Private Sub CboStaff_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboStaff.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' The staff name filled here is checked as "Received By" when Enter is pressed in
            ' TxtAdvance.
            TxtEstAmount.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            CboStaff = FillComboBoxNormal(CboStaff, "Select distinct RecdStaff Name from JobWorks where isnull(de,'')<>'' and isnull(RecdStaff,'')<>'' Order by Name", TranCon, "")
            SendKeys.Send("{F4}")
        End If
    End Sub

    Private Sub TxtEstAmount_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtEstAmount.Enter
        BackColorSk(sender, 1)
    End Sub

    Private Sub TxtEstAmount_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtEstAmount.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' The estimate is not checked anywhere in this handler chain, and Enter just moves on
            ' to the advance.
            TxtAdvance.Focus()
        End If
    End Sub

    Private Sub TxtEstAmount_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtEstAmount.Leave
        BackColorSk(sender, 0)
    End Sub
    Private Sub TxtEstAmount_TextChanged(sender As Object, e As EventArgs) Handles TxtEstAmount.TextChanged

    End Sub

    Private Sub TxtAdvance_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtAdvance.Enter
        BackColorSk(sender, 1)
    End Sub

    Private Sub TxtAdvance_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtAdvance.KeyDown
        ' Enter in the advance box is the save trigger. Checks run in order (name, cell,
        ' complaints, staff), and the first failure shows a message and stops before SAV.
        If e.KeyCode = Keys.Enter Then


            If Trim(TxtName.Text) = "" Then
                MsgBox("Invalid Name")
                TxtName.Focus()
                Exit Sub
            End If

            ' The cell number is required here even though TxtPhone_KeyDown accepted a phone
            ' alone. For example, a filled phone with a blank cell passes that step but fails
            ' here.
            If Trim(TxtCellNo.Text) = "" Then
                MsgBox("Invalid Cell No")
                TxtCellNo.Focus()
                Exit Sub
            End If

            ' This is the only check that leaves focus where it is instead of moving to the faulty
            ' field.
            If Trim(CboCompalaints.Text) = "" Then
                MsgBox("Invalid Complaints")
                Exit Sub
            End If

            If Trim(CboStaff.Text) = "" Then
                MsgBox("Invalid Received By")
                CboStaff.Focus()
                Exit Sub
            End If

            ' SAV runs only after all four checks pass. The estimate and advance amounts are
            ' passed through unchecked.
            SAV()

        End If
    End Sub

    Private Sub TxtAdvance_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtAdvance.Leave
        BackColorSk(sender, 0)
    End Sub
    Private Sub TxtAdvance_TextChanged(sender As Object, e As EventArgs) Handles TxtAdvance.TextChanged

    End Sub
    Private Sub TxtJobCardNo_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtJobCardNo.Enter
        BackColorSk(sender, 1)
    End Sub

    Private Sub TxtJobCardNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtJobCardNo.KeyDown
        ' Both KeyDown and KeyPress are swallowed, so the job card number cannot be typed over.
        ' Only code changes its text.
        e.Handled = True
    End Sub

    Private Sub TxtJobCardNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtJobCardNo.KeyPress
        e.Handled = True
    End Sub

    Private Sub TxtJobCardNo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtJobCardNo.Leave
        BackColorSk(sender, 0)
    End Sub

End Class
