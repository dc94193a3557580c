''' <summary>
''' Shows a custom message box whose content and mode come from shared variables that the caller
''' sets before showing it: MsgTitle, MsgMessage, MsgShow and MsgFocus. MsgShow picks one of four
''' layouts: "1" an OK button, "2" Yes/No, "3" a text input and "4" a date picker. The Load and
''' Activated handlers both lay out the panels, and Activated repeats the layout each time the form
''' is activated. The answer goes back through MsgReturn: "Yes" or "No", the trimmed text, or the
''' formatted date. Enter and Leave handlers swap button images taken from cmdfocus and cmdlostfocus
''' to mark the focused button.
''' </summary>
Public Class FrmMsgBox

    Private Sub CmdYes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MsgReturn = "Yes"
        Me.Close()
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ''If the Message Box is showing OK to show the form is closed
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reapplies title, message, position and panel layout each time the form is activated, so
    ''' values set before showing take effect here.
    ''' </summary>
    Private Sub FrmMsgBox_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Me.Text = MsgTitle
        ' Fixed screen position in pixels, whatever the owner window's location.
        Me.Top = 100
        Me.Left = 500
        Label1.Text = MsgMessage
        ' All three panels share one Top value, so the visible panel always sits in the same place
        ' below the message.
        PanelOK.Top = 104
        PanelInpuBox.Top = 104
        PanelYesNo.Top = 104
        If MsgShow = "1" Then
            PanelOK.Visible = True
            PanelYesNo.Visible = False
            PanelInpuBox.Visible = False
            PanelInpuBox.Refresh()
            PanelOK.Refresh()
            PanelYesNo.Refresh()
            cmdOk.Focus()

        ElseIf MsgShow = "2" Then
            PanelOK.Visible = False
            PanelYesNo.Visible = True
            PanelInpuBox.Visible = False
            PanelInpuBox.Refresh()
            PanelOK.Refresh()
            PanelYesNo.Refresh()
            ' A MsgFocus of 1 preselects Yes; any other value, 0 included, preselects No.
            If MsgFocus = 1 Then
                CmdYes.Focus()
            Else
                CmdNo.Focus()
            End If
        ElseIf MsgShow = "3" Then
            PanelOK.Visible = False
            PanelYesNo.Visible = False
            PanelInpuBox.Visible = True
            PanelInpuBox.Refresh()
            PanelOK.Refresh()
            PanelYesNo.Refresh()
            DtpFrDate.Visible = False
            TxtInput.Visible = True
            TxtInput.Refresh()
            ' Selects all existing text, so typing replaces any value the caller put in the box.
            TxtInput.SelectionStart = 0
            TxtInput.SelectionLength = Len(TxtInput.Text)
            TxtInput.Focus()
        ElseIf MsgShow = "4" Then
            PanelOK.Visible = False
            PanelYesNo.Visible = False
            PanelInpuBox.Visible = True
            PanelInpuBox.Refresh()
            PanelOK.Refresh()
            PanelYesNo.Refresh()
            ' Mode 4 reuses the input panel but hides the text box and shows the date picker in
            ' its place.
            TxtInput.Visible = False
            TxtInput.Refresh()
            DtpFrDate.Visible = True
            DtpFrDate.Focus()

        End If
    End Sub

    ''' <summary>
    ''' Runs once before first display and sets the same layout for modes 1 to 3; no branch here
    ''' matches any other MsgShow value.
    ''' </summary>
    Private Sub FrmMsgBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PanelOK.Top = 104
        PanelInpuBox.Top = 104
        PanelYesNo.Top = 104
        If MsgShow = "1" Then
            PanelOK.Visible = True
            PanelYesNo.Visible = False
            PanelInpuBox.Visible = False
            PanelInpuBox.Refresh()
            PanelOK.Refresh()
            PanelYesNo.Refresh()
            cmdOk.Focus()

        ElseIf MsgShow = "2" Then
            PanelOK.Visible = False
            PanelYesNo.Visible = True
            PanelInpuBox.Visible = False
            PanelInpuBox.Refresh()
            PanelOK.Refresh()
            PanelYesNo.Refresh()
            If MsgFocus = 1 Then
                CmdYes.Focus()
            Else
                CmdNo.Focus()
            End If
        ElseIf MsgShow = "3" Then
            PanelOK.Visible = False
            PanelYesNo.Visible = False
            PanelInpuBox.Visible = True
            PanelInpuBox.Refresh()
            PanelOK.Refresh()
            PanelYesNo.Refresh()
            TxtInput.Focus()

        End If
    End Sub

    ''' <summary>
    ''' Only Enter confirms, and other keys reach the text box as normal; e.g. "  abc " is returned
    ''' as "abc".
    ''' </summary>
    Private Sub TxtInput_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtInput.KeyDown
        If e.KeyCode = Keys.Enter Then
            MsgReturn = Trim(TxtInput.Text)
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Closes without writing MsgReturn, so the caller reads whatever value it held before.
    ''' </summary>
    Private Sub cmdOk_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Me.Close()
    End Sub

    Private Sub CmdNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdNo.Click
        MsgReturn = "No"
        Me.Close()
    End Sub

    Private Sub CmdYes_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdYes.Click
        MsgReturn = "Yes"
        Me.Close()
    End Sub

    Private Sub CmdNo_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdNo.Enter
        ' Entering No also resets Yes to the unfocused image, so only one button looks selected.
        CmdNo.Image = cmdfocus.Image
        CmdYes.Image = cmdlostfocus.Image
        CmdYes.Refresh()
        CmdNo.Refresh()

    End Sub

    Private Sub CmdYes_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdYes.Enter
        CmdNo.Image = cmdlostfocus.Image
        CmdYes.Image = cmdfocus.Image
        CmdYes.ForeColor = Color.Black
        CmdYes.Refresh()
        CmdNo.Refresh()

    End Sub

    Private Sub cmdOk_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOk.Enter
        cmdOk.Image = cmdfocus.Image
        cmdOk.Refresh()
    End Sub
    ''' <summary>
    ''' Each Leave handler restores the unfocused image on its own button only.
    ''' </summary>
    Private Sub cmdOk_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOk.Leave
        cmdOk.Image = cmdlostfocus.Image
        cmdOk.Refresh()
    End Sub

    Private Sub CmdYes_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdYes.Leave
        CmdYes.Image = cmdlostfocus.Image
        CmdYes.Refresh()
    End Sub

    Private Sub CmdNo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdNo.Leave
        CmdNo.Image = cmdlostfocus.Image
        CmdNo.Refresh()
    End Sub

    Private Sub DtpFrDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DtpFrDate.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Gives a two-digit day, the abbreviated month name for the current culture and a
            ' four-digit year, separated by slashes.
            MsgReturn = Format(DtpFrDate.Value, "dd/MMM/yyyy")
            Me.Close()
        End If
    End Sub
End Class
