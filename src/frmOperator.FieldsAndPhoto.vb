' Handles keyboard entry, field highlighting and photo capture for the operator form. Enter-key
' handlers move focus along a fixed chain of fields, and some of them branch on CboRetd's text or
' on EntMode. F1 on several combo boxes reloads their lists from database queries. Each Enter and
' Leave handler passes 1 or 0 to BackColorSk to mark the focused control, and several text boxes
' upper-case keystrokes as they are typed. The camera buttons share the form-level handle hCap:
' cmdCamara_Click opens the capture preview, cmdSnap_Click saves a frame and then calls
' cmdCloseCamara_Click to tear the window down, and cmdFile_Click writes to the same image path;
' SkTimer ends the program once MainForm's from-date passes its to-date.
Imports System.Globalization.CultureInfo
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Public Class frmOperator
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The Enter-key handlers from here to TxtPhone_KeyDown form one focus chain: TxtAddress2,
    ''' TxtAddress3, CboArea, CboCity, TxtPincode, TxtPhone, then CboActive. To insert a field,
    ''' repoint the handler of the field before it.
    ''' </summary>
    Private Sub TxtAddress2_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles TxtAddress2.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.Enter Then
            TxtAddress3.Focus()
        End If
    End Sub
    Private Sub TxtAddress3_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles TxtAddress3.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.Enter Then
            CboArea.Focus()
        End If
    End Sub
    Private Sub CboArea_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles CboArea.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        ' F1 replaces the combo with whatever AreaBox returns for it, then refocuses it and sends
        ' F4, the standard key that drops down a combo box's list, so the refreshed entries open
        ' at once.
        If KeyCode = System.Windows.Forms.Keys.F1 Then
            CboArea = AreaBox(CboArea)
            CboArea.Focus()
            SendKeys.Send("{f4}")
        End If
        If KeyCode = System.Windows.Forms.Keys.Enter Then
            CboCity.Focus()
        End If
    End Sub
    Private Sub CboCity_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles CboCity.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        ' Same F1 pattern as CboArea, using CityBox: reload, refocus, then F4 to open the list.
        If KeyCode = System.Windows.Forms.Keys.F1 Then
            CboCity = CityBox(CboCity)
            CboCity.Focus()
            SendKeys.Send("{f4}")
        End If
        If KeyCode = System.Windows.Forms.Keys.Enter Then
            TxtPincode.Focus()
        End If
    End Sub
    Private Sub txtPincode_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles TxtPincode.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.Enter Then
            TxtPhone.Focus()
        End If
    End Sub
    ''' <summary>
    ''' TxtCellNo sits later in the chain; CboSuperUser leads here and Enter passes on to CboAgent.
    ''' </summary>
    Private Sub TxtcellNo_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles TxtCellNo.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.Enter Then
            CboAgent.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Phone hands off to CboActive, which starts the next run of the chain: CboActive,
    ''' CboSuperUser, TxtCellNo, CboAgent, TxtEmail, TxtCommPer.
    ''' </summary>
    Private Sub TxtPhone_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles TxtPhone.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.Enter Then
            CboActive.Focus()
        End If
    End Sub


    ''' <summary>
    ''' Every Enter handler below passes 1 and every Leave handler passes 0 to BackColorSk, along
    ''' with the control itself. The focused field's look is set on arrival and undone on departure,
    ''' so a new field needs both handlers to keep the pair balanced.
    ''' </summary>
    Private Sub TxtSo_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtSo.Leave
        Call BackColorSk(eventSender, 0)
    End Sub
    Private Sub TxtSo_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtSo.Enter
        Call BackColorSk(eventSender, 1)
    End Sub
    Private Sub TxtCo_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtCo.Leave
        Call BackColorSk(eventSender, 0)
    End Sub
    Private Sub TxtCo_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtCo.Enter
        Call BackColorSk(eventSender, 1)
    End Sub
    Private Sub TxtDoorNo_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtDoorNo.Leave
        Call BackColorSk(eventSender, 0)
    End Sub
    Private Sub TxtDoorNo_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtDoorNo.Enter
        Call BackColorSk(eventSender, 1)
    End Sub
    Private Sub TxtAddress1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtAddress1.Leave
        Call BackColorSk(eventSender, 0)
    End Sub
    Private Sub TxtAddress1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtAddress1.Enter
        Call BackColorSk(eventSender, 1)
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

    Private Sub TxtPincode_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtPincode.Leave
        Call BackColorSk(eventSender, 0)
    End Sub
    Private Sub TxtPincode_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtPincode.Enter
        Call BackColorSk(eventSender, 1)
    End Sub
    Private Sub TxtPhone_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtPhone.Leave
        Call BackColorSk(eventSender, 0)
    End Sub
    Private Sub TxtPhone_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtPhone.Enter
        Call BackColorSk(eventSender, 1)
    End Sub
    Private Sub TxtCellNo_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtCellNo.Leave
        Call BackColorSk(eventSender, 0)
    End Sub
    Private Sub TxtCellNo_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtCellNo.Enter
        Call BackColorSk(eventSender, 1)
    End Sub
    Private Sub CboArea_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CboArea.Leave
        Call BackColorSk(eventSender, 0)
    End Sub
    ''' <summary>
    ''' Besides the highlight, entering the combo sends F4, so its drop-down list opens as soon as
    ''' it takes focus, whether by Tab, click or the Enter chain.
    ''' </summary>
    Private Sub CboArea_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CboArea.Enter
        Call BackColorSk(eventSender, 1)
        SendKeys.Send("{f4}")
    End Sub
    Private Sub CboCity_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CboCity.Leave
        Call BackColorSk(eventSender, 0)
    End Sub
    ''' <summary>
    ''' Same as CboArea_Enter: highlight, then F4 to open the city list on arrival.
    ''' </summary>
    Private Sub CboCity_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CboCity.Enter
        Call BackColorSk(eventSender, 1)
        SendKeys.Send("{f4}")
    End Sub
    ''' <summary>
    ''' Overwrites e.KeyChar so the text box receives the upper-case form of the typed character;
    ''' typing 'a' stores 'A', and digits pass through unchanged. The same pattern runs for
    ''' TxtOper_Name through TxtAddress3.
    ''' </summary>
    Private Sub TxtSo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtSo.KeyPress
        e.KeyChar = UCase(Chr(Asc(e.KeyChar)))
    End Sub
    Private Sub TxtOper_Name_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtOper_Name.KeyPress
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
    ''' <summary>
    ''' Unlike the boxes above, the pincode keeps the typed character as it is, with no
    ''' upper-casing.
    ''' </summary>
    Private Sub TxtPincode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtPincode.KeyPress
        e.KeyChar = Chr(Asc(e.KeyChar))
    End Sub
    Private Sub TxtEmail_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtEmail.Enter
        Call BackColorSk(sender, 1)
    End Sub
    ''' <summary>
    ''' TxtEmail leads to TxtCommPer, whose Enter handler decides where the chain goes next.
    ''' </summary>
    Private Sub TxtEmail_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtEmail.KeyDown
        If e.KeyCode = Keys.Enter Then
            TxtCommPer.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Dates and qualification run DtpBirthDate, TxtQualify, DtpJoinDate, TxtIntroducer, then
    ''' CboDepartment, whose Enter handler validates before moving on.
    ''' </summary>
    Private Sub DtpBirthDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DtpBirthDate.KeyDown
        If e.KeyCode = Keys.Enter Then
            TxtQualify.Focus()
        End If
    End Sub
    Private Sub TxtQualify_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtQualify.Enter
        Call BackColorSk(sender, 1)
    End Sub
    Private Sub TxtQualify_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtQualify.KeyDown
        If e.KeyCode = Keys.Enter Then
            DtpJoinDate.Focus()
        End If
    End Sub
    Private Sub DtpJoinDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DtpJoinDate.KeyDown
        If e.KeyCode = Keys.Enter Then
            TxtIntroducer.Focus()
        End If
    End Sub
    Private Sub TxtIntroducer_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtIntroducer.Enter
        Call BackColorSk(sender, 1)
    End Sub
    Private Sub TxtIntroducer_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtIntroducer.KeyDown
        If e.KeyCode = Keys.Enter Then
            CboDepartment.Focus()
        End If
    End Sub
    Private Sub CboRetd_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboRetd.Enter
        Call BackColorSk(sender, 1)
    End Sub
    Private Sub CboRetd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboRetd.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' The Yes test is case-insensitive and ignores surrounding spaces, so ' yes ' counts.
            ' A Yes pre-fills the retirement date with today and sends focus to it; any other text
            ' skips the date and goes straight to CboBranch.
            If UCase(Trim(CboRetd.Text)) = "YES" Then
                DtpRetdDate.Value = Format(Date.Now.ToString("dd/MMM/yyyy"))
                DtpRetdDate.Focus()
            Else
                CboBranch.Focus()
            End If
        End If
    End Sub
    Private Sub DtpRetdDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DtpRetdDate.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' The user password box is emptied before focus lands on it, so leaving the retirement
            ' date always starts a fresh entry there.
            TxtUser_Pass.Text = ""
            TxtUser_Pass.Focus()
        End If
    End Sub
    Private Sub CboActive_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboActive.Enter
        Call BackColorSk(sender, 1)
    End Sub
    Private Sub CboActive_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboActive.KeyDown
        If e.KeyCode = Keys.Enter Then
            CboSuperUser.Focus()
        End If
    End Sub
    Private Sub CboActive_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboActive.Leave
        Call BackColorSk(sender, 0)
    End Sub
    Private Sub CboRetd_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboRetd.Leave
        Call BackColorSk(sender, 0)
    End Sub
    Private Sub TxtEmail_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtEmail.Leave
        Call BackColorSk(sender, 0)
    End Sub
    Private Sub TxtUser_Pass_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtUser_Pass.Leave
        Call BackColorSk(sender, 0)
    End Sub
    Private Sub TxtIntroducer_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtIntroducer.Leave
        Call BackColorSk(sender, 0)
    End Sub
    Private Sub TxtQualify_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtQualify.Leave
        Call BackColorSk(sender, 0)
    End Sub

    Private Sub TxtIntroducer_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtIntroducer.TextChanged

    End Sub

    Private Sub CboDepartment_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboDepartment.Enter
        Call BackColorSk(sender, 1)
    End Sub
    Private Sub CboDepartment_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboDepartment.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Reads the number after the first backtick in the trimmed text; with no backtick
            ' InStr gives 0, so the whole text is read. For 'SALES`12', InStr is 6, Mid starts at
            ' 7 and Val gives 12, so focus moves on. For 'SALES', Val gives 0, the entry is
            ' rejected and focus stays put.
            If Val(Trim(Mid(Trim(CboDepartment.Text), InStr(Trim(CboDepartment.Text), "`") + 1))) = 0 Then
                MsgBox("Invalid Department")
                Exit Sub
            Else
                CboDesignation.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            ' F1 reloads the departments not marked inactive (a null Active counts as active
            ' through isnull) from HeadMainCon, ordered by name.
            CboDepartment = FillComboBox(CboDepartment, "select Department Name,DepartmentCode Code from Department where isnull(active,'')<>'N' order by Department", HeadMainCon, "")
        End If
    End Sub
    Private Sub CboDepartment_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboDepartment.Leave
        Call BackColorSk(sender, 0)
    End Sub
    Private Sub CboDepartment_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboDepartment.SelectedIndexChanged

    End Sub


    Private Sub CboBranch_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboBranch.Enter
        Call BackColorSk(sender, 1)
    End Sub
    Private Sub CboBranch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboBranch.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Only an empty or blank branch is rejected here; any other text passes on to
            ' cboGender.
            If Trim(CboBranch.Text) = "" Then
                MsgBox("Invalid Branch")
                Exit Sub
            End If
            cboGender.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            ' For the company codes listed, the list is narrowed to the branch codes in the
            ' MULTYBRANCHCODE parameter text. When that text is blank, the list uses
            ' DefaultBranch's numeric value instead, and it is read through MainCon rather than
            ' HeadMainCon.
            If UCase(Trim(compcode)) = "SRR09" Or UCase(Trim(compcode)) = "SRR13" Or UCase(Trim(compcode)) = "SRR14" Or UCase(Trim(compcode)) = "SRR15" Or UCase(Trim(compcode)) = "SRR16" Or UCase(Trim(compcode)) = "SRR17" Or UCase(Trim(compcode)) = "SRR20" Or UCase(Trim(compcode)) = "SRR18" Or UCase(Trim(compcode)) = "SRR19" Then
                CboBranch = FillComboBox1(CboBranch, "Select Branch Name,BranchCode Code from Branch where isnull(active,'')<>'N' and BranchCode in(" & IIf(Trim(SKPARAMCONTROL("MULTYBRANCHCODE", "ParamText")) = "", Val(DefaultBranch), Trim(SKPARAMCONTROL("MULTYBRANCHCODE", "ParamText"))) & ") ", MainCon, "", 1)
            Else
                ' For other companies, the DEFAULTBRANCHCODE parameter picks the query. A value of
                ' 0 lists every active branch by name. A nonzero code unions that branch with Rno
                ' 1 and all others with Rno 2 and orders by Rno, so with a code of 3, branch 3 is
                ' listed first.
                CboBranch = FillComboBox(CboBranch, IIf(Val(Trim(SKPARAMCONTROL("DEFAULTBRANCHCODE", "PARAMLONG"))) = 0, "select Branch Name,BranchCode Code from Branch where isnull(active,'')<>'N' order by Branch", "select Branch Name,BranchCode Code,1 Rno from Branch where isnull(active,'')<>'N' and branchcode in(" & Val(Trim(SKPARAMCONTROL("DEFAULTBRANCHCODE", "PARAMLONG"))) & ") union select Branch Name,BranchCode Code,2 Rno from Branch where isnull(active,'')<>'N' and branchcode not in(" & Val(Trim(SKPARAMCONTROL("DEFAULTBRANCHCODE", "PARAMLONG"))) & ") order by rno"), HeadMainCon, "")
            End If


        ElseIf e.KeyCode = Keys.D1 And e.Modifiers = Keys.Alt Or e.KeyCode = Keys.NumPad1 And e.Modifiers = Keys.Alt Then
            ' Alt+1 on either the main row or the keypad loads every active branch from MainCon
            ' with no company or default-branch filter. And binds tighter than Or, so each key is
            ' paired with Alt.
            CboBranch = FillComboBox1(CboBranch, "select Branch Name,BranchCode Code from Branch where isnull(Active,'')<>'N' ", MainCon, "", 1)
        End If
    End Sub
    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub

    Private Sub CboActive_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboActive.SelectedIndexChanged

    End Sub

    Private Sub CboSuperUser_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboSuperUser.Enter
        Call BackColorSk(sender, 1)
    End Sub
    Private Sub CboSuperUser_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboSuperUser.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' CboSuperUser hands off to TxtCellNo.
            TxtCellNo.Focus()
        End If
    End Sub
    Private Sub CboSuperUser_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboSuperUser.Leave
        Call BackColorSk(sender, 0)
    End Sub
    Private Sub SkTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SkTimer.Tick
        ' The timer is switched off before the message box because a Windows Forms timer keeps
        ' ticking while a modal box is up, which would stack further boxes. End then terminates
        ' the whole application once the box is closed.
        If MainForm.DtpFrDate.Value > MainForm.DtpToDate.Value Then
            SkTimer.Enabled = False
            MsgBox("License Expired")
            End
        End If
    End Sub
    Private Sub CboBranch_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboBranch.Leave
        Call BackColorSk(sender, 0)
    End Sub
    Private Sub cmdCamara_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCamara.Click
        ' The preview is drawn into PhotoPicture1, which is shown at 625 by 500 pixels at its
        ' container's top-left while PhotoPicture is hidden. cmdCloseCamara_Click and
        ' cmdFile_Click swap the two back.
        PhotoPicture.Visible = False
        PhotoPicture1.Visible = True
        PhotoPicture1.Width = 625
        PhotoPicture1.Height = 500
        PhotoPicture1.Top = 0
        PhotoPicture1.Left = 0
        PhotoPicture.Refresh()
        PhotoPicture1.Refresh()

        ' hCap is form-level state shared with cmdSnap_Click and cmdCloseCamara_Click, and the
        ' capture window is created as a visible child of PhotoPicture1's handle. A zero handle
        ' means creation failed, so no driver messages are sent.
        hCap = capCreateCaptureWindow("Take a Camera Shot", WS_VISIBLE Or WS_CHILD, 0, 0, VB6.PixelsToTwipsX(PhotoPicture1.Width), VB6.PixelsToTwipsY(PhotoPicture1.Height), PhotoPicture1.Handle.ToInt32, 0)
        If hCap <> 0 Then
            ' Connects capture driver index 0, sets the preview rate to 66 milliseconds per frame
            ' (about 15 frames per second), and turns preview on.
            SendMessage(hCap, WM_CAP_DRIVER_CONNECT, 0, 0)
            SendMessage(hCap, WM_CAP_SET_PREVIEWRATE, 66, 0)
            SendMessage(hCap, WM_CAP_SET_PREVIEW, True, 0)
        End If
    End Sub
    Private Declare Function DestroyWindow Lib "user32" (ByVal hWnd As Integer) As Integer
    Private Sub cmdCloseCamara_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCloseCamara.Click

        Dim Mm As Integer
        ' Disconnects the driver, then destroys the capture window and zeroes hCap so a later
        ' click starts from a closed state.
        Mm = SendMessage(hCap, WM_CAP_DRIVER_DISCONNECT, 0, 0)
        If hCap <> 0 Then
            DestroyWindow(hCap)
            hCap = 0
        End If
        ' Puts the stored photo box back in front of the preview box.
        PhotoPicture.Visible = True
        PhotoPicture1.Visible = False
        PhotoPicture.Refresh()
        PhotoPicture1.Refresh()
    End Sub
    Private Sub cmdSnap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSnap.Click

        Dim SKweb As New SKWEBCAMARA.SKWEBCAM

        ' Relies on hCap from cmdCamara_Click. Preview is paused while SKWEBCAM writes the frame
        ' with the save-DIB message, then resumed. The saved file is loaded into PhotoPicture from
        ' SKCurDir, under Node_Id followed by OpDr.jpg.
        SendMessage(hCap, WM_CAP_SET_PREVIEW, 0, 0)
        SKweb.SKWeb(hCap, WM_CAP_FILE_SAVEDIB, 0, SKCurDir + "\" + Node_Id & "OpDr.jpg")
        SendMessage(hCap, WM_CAP_SET_PREVIEW, True, 0)
        PhotoPicture.Load(SKCurDir + "/" + Node_Id & "OpDr.jpg")

        ' Reuses the close handler to disconnect and destroy the capture window and restore
        ' PhotoPicture, so no camera stays open after a snap.
        cmdCloseCamara_Click(cmdCloseCamara, e)
        TxtOper_Name.Focus()
    End Sub
    Private Sub cmdphotoclear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdphotoclear.Click
        ' Loads sksun.jpg from SKCurDir, the same image cmdFile_Click shows when no file is
        ' picked.
        PhotoPicture.Load(SKCurDir & "/sksun.jpg")
    End Sub
    Private Sub cmdFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFile.Click
        ' FileName is reset first so a cancelled dialog leaves it blank and falls into the
        ' default-image branch.
        SKOpenFileDialog.FileName = ""
        SKOpenFileDialog.ShowDialog()
        ' Dir returns an empty string for a path that does not exist, so a typed-in missing file
        ' is also treated as no choice.
        If Trim(SKOpenFileDialog.FileName) = "" Or Dir(SKOpenFileDialog.FileName) = "" Then
            PhotoPicture.Load(SKCurDir & "/sksun.jpg")
        Else
            ' The chosen image is copied to the same Node_Id plus OpDr.jpg path that a camera snap
            ' writes, and the copy is what gets displayed, so either source ends up in one file.
            FileCopy(SKOpenFileDialog.FileName, SKCurDir & "\" + Node_Id & "OpDr.jpg")
            PhotoPicture.Load(SKCurDir & "/" + Node_Id & "OpDr.jpg")
        End If
        ' Restores the photo box in case the camera preview was showing.
        PhotoPicture.Visible = True
        PhotoPicture1.Visible = False
        PhotoPicture.Refresh()
        PhotoPicture1.Refresh()
        TxtOper_Name.Focus()
    End Sub
    ''' <summary>
    ''' Reopens both head-office connections from HeadMainStr and HeadTranStr. HoCon is cleared
    ''' first and set True only after both opens succeed, so any failure leaves it False and jumps
    ''' to L0, which shows the error text.
    ''' </summary>
    Private Sub HoConChk()
        On Error GoTo L0
        HoCon = False
        ' An open connection is closed first because its connection string can only be replaced
        ' while it is closed; State 0 means closed.
        If HeadMainCon.State <> 0 Then
            HeadMainCon.Close()
        End If
        HeadMainCon.ConnectionString = HeadMainStr
        HeadMainCon.Open()

        If HeadTranCon.State <> 0 Then
            HeadTranCon.Close()
        End If
        HeadTranCon.ConnectionString = HeadTranStr
        HeadTranCon.Open()
        HoCon = True
        Exit Sub
L0:
        MsgBox(Err.Description)
    End Sub

    Private Sub TxtCellNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtCellNo.TextChanged

    End Sub

    Private Sub CboAgent_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboAgent.Enter
        Call BackColorSk(sender, 1)
    End Sub
    Private Sub CboAgent_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboAgent.KeyDown
        If e.KeyCode = Keys.Enter Then
            TxtEmail.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            ' F1 loads agents whose de flag is not 'Y' (null counts as not 'Y') from MainCon,
            ' ordered by name.
            CboAgent = FillComboBox1(CboAgent, "Select AgentName Name,AgentCode Code from AgentMaster where isnull(de,'')<>'Y' order by name", MainCon, "NONE", 1)
        End If
    End Sub
    Private Sub CboAgent_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboAgent.Leave
        Call BackColorSk(sender, 0)
    End Sub

    Private Sub cusflx_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cusflx.SelectedIndexChanged

    End Sub

    Private Sub TxtEmail_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtEmail.TextChanged

    End Sub

    Private Sub TxtCommPer_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCommPer.Enter
        Call BackColorSk(sender, 1)
    End Sub
    Private Sub TxtCommPer_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtCommPer.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' The path out of TxtCommPer depends on EntMode. When it is 1, the operator password
            ' box is cleared and focused; otherwise the chain goes on to the birth date.
            If EntMode = 1 Then
                TxtOper_Pass.Text = ""
                TxtOper_Pass.Focus()
            Else
                DtpBirthDate.Focus()
            End If
        End If
    End Sub
    Private Sub TxtCommPer_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCommPer.Leave
        Call BackColorSk(sender, 0)
    End Sub

    Private Sub TxtShName_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtShName.Enter
        ' Highlights TxtShName on entry like the other fields.
        Call BackColorSk(sender, 1)
    End Sub


End Class
