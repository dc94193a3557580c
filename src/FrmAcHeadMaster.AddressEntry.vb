' Drives keyboard entry on the address, category and family-detail fields of this form, then
' checks the form before saving. Enter handlers pass 1 and Leave handlers pass 0 to BackColorSk.
' Enter moves focus along fixed chains: TxtCo → TxtDoorNo → TxtAddress1 → TxtAddress2 →
' TxtAddress3 → CboArea → CboCity → CboState, and TxtPincode → TxtPhone → TxtCellNo → TxtEmail →
' TxtContactPerson. The family chain is cbomember → TxtChildName → DtpChildDob → CboBloodGroup →
' CboOccupation → DtpWeddingDate, which ends in FILLDET. The area is checked against Params before
' focus leaves CboArea, and CmdSave_Click checks required fields and dealer seal duplicates before
' it calls Save.
Imports System.Drawing.Color
Imports System.Data.SqlClient

Partial Public Class FrmAcHeadMaster
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The Enter and Leave handlers come in pairs, with 1 on entry and 0 on exit, so changing one
    ''' side of a pair without the other leaves BackColorSk called unevenly for that control.
    ''' </summary>
    Private Sub TxtName_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtName.Leave

        BackColorSk(eventSender, 0)

    End Sub
    ''' <summary>
    ''' The dealer seal typed here is checked for duplicates only in CmdSave_Click, not as the field
    ''' loses focus.
    ''' </summary>
    Private Sub TxtDealerSeal_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtDealerSeal.Leave

        BackColorSk(eventSender, 0)


    End Sub
    Private Sub TxtName_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtName.Enter

        BackColorSk(eventSender, 1)

    End Sub
    Private Sub TxtDealerSeal_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtDealerSeal.Enter
        BackColorSk(eventSender, 1)
    End Sub


    Private Sub TxtCo_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles TxtCo.KeyDown
        ' KeyAscii holds the key code, not a character code, so 13 matches Keys.Enter and 112
        ' matches Keys.F1.
        Dim KeyAscii As Short = CShort(eventArgs.KeyCode)
        ' Dividing KeyData by &H10000 shifts the modifier bits down, so Shift+Enter gives 65549 \
        ' 65536 = 1. The value is unused here, so Enter advances whatever modifiers are held.
        Dim Shift As Short = CShort(eventArgs.KeyData \ &H10000)
        If KeyAscii = 13 Then
            TxtDoorNo.Focus()
        End If
    End Sub
    Private Sub TxtDoorNo_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles TxtDoorNo.KeyDown
        Dim KeyAscii As Short = CShort(eventArgs.KeyCode)
        Dim Shift As Short = CShort(eventArgs.KeyData \ &H10000)
        If KeyAscii = 13 Then
            ' The address boxes are filled in the order door number, then Address1, Address2 and
            ' Address3, then area.
            TxtAddress1.Focus()
        End If
    End Sub
    Private Sub TxtAddress1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles TxtAddress1.KeyDown
        Dim KeyAscii As Short = CShort(eventArgs.KeyCode)
        Dim Shift As Short = CShort(eventArgs.KeyData \ &H10000)
        If KeyAscii = 13 Then
            TxtAddress2.Focus()
        End If
    End Sub
    Private Sub TxtAddress2_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles TxtAddress2.KeyDown
        Dim KeyAscii As Short = CShort(eventArgs.KeyCode)
        Dim Shift As Short = CShort(eventArgs.KeyData \ &H10000)
        If KeyAscii = 13 Then
            TxtAddress3.Focus()
        End If
    End Sub
    Private Sub TxtAddress3_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles TxtAddress3.KeyDown
        Dim KeyAscii As Short = CShort(eventArgs.KeyCode)
        Dim Shift As Short = CShort(eventArgs.KeyData \ &H10000)
        If KeyAscii = 13 Then
            ' The last address line hands off to the area combo, whose Enter handler opens its
            ' drop-down at once.
            CboArea.Focus()
        End If
    End Sub
    ''' <summary>
    ''' F1 and Enter are handled separately. F1 swaps in a picker combo, and Enter checks the area
    ''' before moving on to the city.
    ''' </summary>
    Private Sub CboArea_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles CboArea.KeyDown
        Dim KeyAscii As Short = CShort(eventArgs.KeyCode)
        Dim Shift As Short = CShort(eventArgs.KeyData \ &H10000)

        Dim DtChk As SqlDataReader

        If KeyAscii = 112 Then
            ' The control returned by AreaBox replaces CboArea. Focus and F4 are then sent to
            ' whichever control CboArea now refers to, so the refreshed list opens.
            CboArea = AreaBox(CboArea)
            CboArea.Focus()
            SendKeys.Send("{f4}")
        End If


        If KeyAscii = 13 Then
            ' A blank area skips the lookup and goes straight on to the city, so the area is
            ' optional while an unknown area is not.
            If Trim(CboArea.Text) <> "" Then
                ' Single quotes are doubled so that a name such as ST JOHN'S becomes the literal
                ' 'ST JOHN''S'. Nulls in area and Active compare as empty strings, so a row with a
                ' null Active still counts as active.
                DtChk = SKDATA("select * from Params where isnull(area,'')='" & Replace(Trim(CboArea.Text), "'", "''") & "' and isnull(Active,'')<>'N' ", MainCon)
                ' Only the existence of a matching row matters, so the reader is closed on both
                ' branches before anything else runs.
                If DtChk.Read Then
                    DtChk.Close()
                Else
                    DtChk.Close()
                    MsgBox("Please Create Area in Area Master")
                    ' Leaving here keeps focus in CboArea until a known area is entered or the
                    ' field is cleared.
                    Exit Sub
                End If
            End If
            CboCity.Focus()
        End If
    End Sub
    Private Sub CboCity_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles CboCity.KeyDown
        Dim KeyAscii As Short = CShort(eventArgs.KeyCode)
        Dim Shift As Short = CShort(eventArgs.KeyData \ &H10000)
        ' Same F1 pattern as the area combo, using CityBox, but Enter moves on to the state
        ' without checking the city.
        If KeyAscii = 112 Then
            CboCity = CityBox(CboCity)
            CboCity.Focus()
            SendKeys.Send("{f4}")
        End If
        If KeyAscii = 13 Then
            CboState.Focus()
        End If
    End Sub

    Private Sub txtPincode_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles TxtPincode.KeyDown
        Dim KeyAscii As Short = CShort(eventArgs.KeyCode)
        Dim Shift As Short = CShort(eventArgs.KeyData \ &H10000)
        ' The contact fields run pincode, phone, cell number, email, which differs from the order
        ' in which the handlers appear in this file.
        If KeyAscii = 13 Then
            TxtPhone.Focus()
        End If
    End Sub

    Private Sub TxtcellNo_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles TxtCellNo.KeyDown
        Dim KeyAscii As Short = CShort(eventArgs.KeyCode)
        Dim Shift As Short = CShort(eventArgs.KeyData \ &H10000)
        If KeyAscii = 13 Then
            TxtEmail.Focus()
        End If
    End Sub

    Private Sub TxtPhone_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles TxtPhone.KeyDown
        Dim KeyAscii As Short = CShort(eventArgs.KeyCode)
        Dim Shift As Short = CShort(eventArgs.KeyData \ &H10000)
        If KeyAscii = 13 Then
            TxtCellNo.Focus()
        End If
    End Sub
    Private Sub TxtCo_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtCo.Leave
        BackColorSk(eventSender, 0)
    End Sub
    Private Sub TxtCo_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtCo.Enter
        BackColorSk(eventSender, 1)
    End Sub
    Private Sub TxtDoorNo_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtDoorNo.Leave
        BackColorSk(eventSender, 0)
    End Sub
    Private Sub TxtDoorNo_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtDoorNo.Enter
        BackColorSk(eventSender, 1)
    End Sub
    Private Sub TxtAddress1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtAddress1.Leave
        BackColorSk(eventSender, 0)
    End Sub
    Private Sub TxtAddress1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtAddress1.Enter
        BackColorSk(eventSender, 1)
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
    Private Sub TxtPincode_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtPincode.Leave
        BackColorSk(eventSender, 0)
    End Sub
    Private Sub TxtPincode_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtPincode.Enter
        BackColorSk(eventSender, 1)
    End Sub
    Private Sub TxtPhone_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtPhone.Leave
        BackColorSk(eventSender, 0)
    End Sub
    Private Sub TxtPhone_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtPhone.Enter
        BackColorSk(eventSender, 1)
    End Sub
    Private Sub TxtCellNo_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtCellNo.Leave
        BackColorSk(eventSender, 0)
    End Sub
    Private Sub TxtCellNo_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtCellNo.Enter
        BackColorSk(eventSender, 1)
    End Sub
    Private Sub CboArea_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CboArea.Leave
        BackColorSk(eventSender, 0)
    End Sub
    ''' <summary>
    ''' F4 opens the drop-down as soon as focus arrives, so pressing Enter in TxtAddress3 shows the
    ''' area list without a click.
    ''' </summary>
    Private Sub CboArea_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CboArea.Enter
        BackColorSk(eventSender, 1)
        SendKeys.Send("{f4}")
    End Sub
    Private Sub CboCity_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CboCity.Leave
        BackColorSk(eventSender, 0)
    End Sub
    Private Sub CboCity_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CboCity.Enter
        BackColorSk(eventSender, 1)
        SendKeys.Send("{f4}")
    End Sub

    ''' <summary>
    ''' F1 reloads the category list through CategoryBox. Enter refuses a blank category and
    ''' otherwise follows one of three routes.
    ''' </summary>
    Private Sub CboCategory_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboCategory.KeyDown
        If (e.KeyCode = Keys.F1) Then
            CboCategory = CategoryBox(CboCategory)
            SendKeys.Send("{f4}")
        End If
        If (e.KeyCode = Keys.Enter) Then
            ' A blank category shows a message and leaves focus where it is.
            If Trim(CboCategory.Text) = "" Then
                MsgBox("Invalid Category")
            ElseIf UCase(Trim(conset.compcode)) = "SRR06" Then
                TxtPurity_KeyDown(TxtPurity, e)
            ElseIf conset.StrProduct = "EC" Then
                ' For product EC the Enter event is forwarded first to the purity handler and then
                ' to the dealer seal handler, in that order.
                TxtPurity_KeyDown(TxtPurity, e)
                TxtDealerSeal_KeyDown(TxtDealerSeal, e)
            Else
                TxtPurity.Focus()
            End If
        End If
    End Sub

    Private Sub CboCategory_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CboCategory.Leave
        BackColorSk(eventSender, 0)
    End Sub
    Private Sub CboCategory_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CboCategory.Enter
        BackColorSk(eventSender, 1)
        SendKeys.Send("{f4}")
    End Sub

    Private Sub TxtName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtName.KeyPress
        ' Each typed character is replaced by its uppercase form before the box shows it, so 'a'
        ' arrives as 'A'.
        e.KeyChar = UCase(Chr(Asc(e.KeyChar)))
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
    Private Sub TxtAddress2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtAddress2.KeyPress
        e.KeyChar = UCase(Chr(Asc(e.KeyChar)))
    End Sub
    Private Sub TxtAddress3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtAddress3.KeyPress
        e.KeyChar = UCase(Chr(Asc(e.KeyChar)))
    End Sub
    Private Sub TxtPincode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtPincode.KeyPress
        ' Unlike the other address boxes, the pincode box round-trips the character without
        ' changing its case.
        e.KeyChar = Chr(Asc(e.KeyChar))
    End Sub

    Private Sub DtpWeddingDate_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles DtpWeddingDate.Enter
        BackColorSk(sender, 1)
    End Sub

    Private Sub DtpWeddingDate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DtpWeddingDate.GotFocus
        ' Putting the caret at position 0 makes typing start at the beginning of the date text.
        DtpWeddingDate.SelectionStart = 0
    End Sub

    Private Sub DtpWeddingDate_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DtpWeddingDate.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Text that trims to "-  -", with only separators and no digits, counts as blank. It
            ' skips SKDate and goes straight to FILLDET.
            If Not Trim(DtpWeddingDate.Text) = "-  -" Then
                ' An invalid date shows a message, puts the caret back at the start and keeps
                ' focus, so FILLDET runs only for a valid or blank date.
                If SKDate(DtpWeddingDate.Text) = False Then
                    MsgBox("Invalid Date")
                    DtpWeddingDate.SelectionStart = 0
                    DtpWeddingDate.Focus()
                Else
                    FILLDET()
                End If
            Else
                FILLDET()
            End If
        End If
    End Sub

    Private Sub DtpChildDob_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles DtpChildDob.Enter
        BackColorSk(sender, 1)
    End Sub

    Private Sub DtpChildDob_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DtpChildDob.GotFocus
        DtpChildDob.SelectionStart = 0
    End Sub

    ''' <summary>
    ''' Same blank-or-valid rule as the wedding date, but success moves to the blood group. Escape
    ''' jumps straight to the save button.
    ''' </summary>
    Private Sub DtpChildDob_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DtpChildDob.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Not Trim(DtpChildDob.Text) = "-  -" Then
                If SKDate(DtpChildDob.Text) = False Then
                    MsgBox("Invalid Date")
                    DtpChildDob.SelectionStart = 0
                    DtpChildDob.Focus()
                Else
                    CboBloodGroup.Focus()
                End If
            Else
                CboBloodGroup.Focus()
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            CmdSave.Focus()
        End If
    End Sub

    Private Sub CboBloodGroup_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboBloodGroup.Enter
        BackColorSk(sender, 1)
        SendKeys.Send("{f4}")
    End Sub

    Private Sub CboBloodGroup_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboBloodGroup.KeyDown
        If (e.KeyCode = Keys.Return) Then
            ' Blood group leads to occupation, and occupation leads to the wedding date, which
            ' closes the family chain.
            CboOccupation.Focus()
        End If
    End Sub

    Private Sub cbomember_enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbomember.Enter
        BackColorSk(sender, 1)
        SendKeys.Send("{f4}")
    End Sub

    ''' <summary>
    ''' Escape goes to save, F1 returns early, and Enter advances only when a member is chosen. A
    ''' blank member gives no message and focus stays.
    ''' </summary>
    Private Sub cbomember_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cbomember.KeyDown
        If e.KeyCode = Keys.Escape Then
            CmdSave.Focus()
        End If
        If (e.KeyCode = Keys.F1) Then
            Exit Sub
        End If
        If (e.KeyCode = Keys.Enter) Then
            If Not Trim(cbomember.Text) = "" Then
                TxtChildName.Focus()
            End If
        End If
    End Sub

    Private Sub TxtChildName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtChildName.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' A child name is required before the date of birth. A blank name shows a message and
            ' keeps focus here.
            If Not Trim(TxtChildName.Text) = "" Then
                DtpChildDob.Focus()
            Else
                MsgBox("Please Fill Children Name")
            End If
        End If
    End Sub
    Private Sub TxtEmail_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtEmail.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            TxtContactPerson.Focus()
        End If
    End Sub
    Private Sub Txtemail_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtEmail.Leave
        BackColorSk(eventSender, 0)
    End Sub
    Private Sub Txtemail_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtEmail.Enter
        BackColorSk(eventSender, 1)
    End Sub
    Private Sub TxtchildName_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtChildName.Leave
        BackColorSk(eventSender, 0)
    End Sub
    Private Sub TxtchildName_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtChildName.Enter
        BackColorSk(eventSender, 1)
    End Sub

    Private Sub CboOccupation_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboOccupation.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            ' Occupation is followed by the wedding date, whose Enter handler calls FILLDET.
            DtpWeddingDate.Focus()
        End If
    End Sub
    Private Sub CboOccupation_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CboOccupation.Leave
        BackColorSk(eventSender, 0)
    End Sub
    Private Sub CboOccupation_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CboOccupation.Enter
        BackColorSk(eventSender, 1)
        SendKeys.Send("{f4}")
    End Sub
    Private Sub Cbomember_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbomember.Leave
        BackColorSk(sender, 0)
    End Sub
    Private Sub CboBloodGroup_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboBloodGroup.Leave
        BackColorSk(sender, 0)
    End Sub
    Private Sub DtpChildDob_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles DtpChildDob.Leave
        BackColorSk(sender, 0)
    End Sub
    Private Sub DtpWeddingDate_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles DtpWeddingDate.Leave
        BackColorSk(sender, 0)
    End Sub

    ''' <summary>
    ''' The checks run in order and only the first failure is reported: name, at least one checked
    ''' project, at least one checked branch, sub group and sub ledger each at most 50 characters
    ''' after trimming, then a sub ledger only when a sub group is given.
    ''' </summary>
    Private Sub CmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdSave.Click
        Dim Dt As SqlDataReader

        If Trim(TxtName.Text) = "" Then
            MsgBox("Please Fill Name")
        ElseIf CboProject.CheckedItems.Count = 0 Then
            MsgBox("Invalid Selection")
            CboProject.Focus()
        ElseIf LstBranch.CheckedItems.Count = 0 Then
            MsgBox("Invalid Selection")
            LstBranch.Focus()
        ElseIf Len(Trim(CboSubGroup.Text)) > 50 Then
            MsgBox("Not Allow More than 50 Characters")
            CboSubGroup.Focus()
        ElseIf Len(Trim(CboSubLedger.Text)) > 50 Then
            MsgBox("Not Allow More than 50 Characters")
            CboSubLedger.Focus()
        ElseIf Trim(CboSubGroup.Text) = "" And Trim(CboSubLedger.Text) <> "" Then
            MsgBox("Invalid Group")
            CboSubGroup.Focus()


        Else
            ' The duplicate check runs only for a non-blank seal, so any number of rows may leave
            ' the seal empty.
            If Trim(TxtDealerSeal.Text) <> "" Then
                ' When ad is 1, any row whose de is not 'Y' with the same seal blocks the save.
                ' Otherwise rows whose CusCode equals Ecuscode are left out, so that code does not
                ' clash with its own seal.
                If ad = 1 Then
                    Dt = SKDATA("Select * from AcHeadMaster where isnull(DealerSeal,'')='" & Replace(Trim(TxtDealerSeal.Text), "'", "''") & "' and isnull(de,'')<>'Y'", TranCon)
                Else
                    Dt = SKDATA("Select * from AcHeadMaster where isnull(DealerSeal,'')='" & Replace(Trim(TxtDealerSeal.Text), "'", "''") & "' and isnull(de,'')<>'Y' and CusCode<>" & Ecuscode & "", TranCon)
                End If
                ' A match closes the reader and returns before Save, leaving the form as it is.
                If Dt.Read = True Then
                    MsgBox("This Dealer Seal Already Exist")
                    Dt.Close()
                    Exit Sub
                End If
                ' The reader is closed before Save runs, so it is not still open during the save.
                Dt.Close()
            End If
            ' Save is reached only after every check above has passed, including the dealer seal
            ' check when a seal is given.
            Save()
        End If
    End Sub

End Class
