''' <summary>
''' A shared-state message box that shows one of three panels: OK only, Yes/No, or a text input.
''' Callers set fields on conset beforehand: MsgTitle, MsgMessage, MsgShow and MsgFocus. They read
''' conset.MsgReturn after the form closes. Each button or the Enter key writes a result and closes
''' the form. Enter/Leave handlers swap button images to mark which button has focus.
''' </summary>
Public Class FrmMsgBox1

    Private Sub CmdYes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        conset.MsgReturn = "Yes"
        Me.Close()
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub


    ''' <summary>
    ''' This runs on every activation, not only the first, so the title, message, size and panel
    ''' choice are reapplied from conset each time. All three panels share Top 104 and overlap, so
    ''' visibility alone picks which one shows. A MsgShow value other than "1", "2" or "3" leaves
    ''' the panels' visibility as it was.
    ''' </summary>
    Private Sub FrmMsgBox1_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.Text = conset.MsgTitle
        Me.Top = 100
        Me.Left = 500
        Me.Width = 499
        Me.Height = 185
        Label1.Text = conset.MsgMessage
        PanelOK.Top = 104
        PanelInpuBox.Top = 104
        PanelYesNo.Top = 104
        If conset.MsgShow = "1" Then
            PanelOK.Visible = True
            PanelYesNo.Visible = False
            PanelInpuBox.Visible = False
            PanelInpuBox.Refresh()
            PanelOK.Refresh()
            PanelYesNo.Refresh()
            cmdOk.Focus()
        ElseIf conset.MsgShow = "2" Then
            PanelOK.Visible = False
            PanelYesNo.Visible = True
            PanelInpuBox.Visible = False
            PanelInpuBox.Refresh()
            PanelOK.Refresh()
            PanelYesNo.Refresh()
            ' MsgFocus 1 gives initial focus to Yes. Any other value, including 0, focuses No.
            If conset.MsgFocus = 1 Then
                CmdYes.Focus()
            Else
                CmdNo.Focus()
            End If

        ElseIf conset.MsgShow = "3" Then
            PanelOK.Visible = False
            PanelYesNo.Visible = False
            PanelInpuBox.Visible = True
            PanelInpuBox.Refresh()
            PanelOK.Refresh()
            PanelYesNo.Refresh()
            ' Selecting the whole existing text lets typing replace a prefilled default instead of
            ' appending to it.
            TxtInput.SelectionStart = 0
            TxtInput.SelectionLength = Len(TxtInput.Text)
            TxtInput.Focus()
        End If
    End Sub


    ''' <summary>
    ''' Load sizes the form and picks the panel, but it leaves the title and message to Activated.
    ''' Focus calls here happen before the form is shown.
    ''' </summary>
    Private Sub FrmMsgBox1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Width = 499
        Me.Height = 185
        PanelOK.Top = 104
        PanelInpuBox.Top = 104
        PanelYesNo.Top = 104
        If conset.MsgShow = "1" Then
            PanelOK.Visible = True
            PanelYesNo.Visible = False
            PanelInpuBox.Visible = False
            PanelInpuBox.Refresh()
            PanelOK.Refresh()
            PanelYesNo.Refresh()
            cmdOk.Focus()
        ElseIf conset.MsgShow = "2" Then
            PanelOK.Visible = False
            PanelYesNo.Visible = True
            PanelInpuBox.Visible = False
            PanelInpuBox.Refresh()
            PanelOK.Refresh()
            PanelYesNo.Refresh()
            If conset.MsgFocus = 1 Then
                CmdYes.Focus()
            Else
                CmdNo.Focus()
            End If

        ElseIf conset.MsgShow = "3" Then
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
    ''' Only the Enter key submits. Surrounding spaces are trimmed, so "  abc " is returned as
    ''' "abc". Closing the form any other way leaves MsgReturn untouched.
    ''' </summary>
    Private Sub TxtInput_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtInput.KeyDown
        If e.KeyCode = Keys.Enter Then
            conset.MsgReturn = Trim(TxtInput.Text)
            Me.Close()
        End If
    End Sub


    ''' <summary>
    ''' OK writes nothing to MsgReturn, so the caller still sees whatever value was stored there
    ''' before.
    ''' </summary>
    Private Sub cmdOk_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Me.Close()
    End Sub

    Private Sub CmdNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdNo.Click
        conset.MsgReturn = "No"
        Me.Close()
    End Sub

    Private Sub CmdYes_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdYes.Click
        conset.MsgReturn = "Yes"
        Me.Close()
    End Sub

    ''' <summary>
    ''' The Enter and Leave handlers copy images from cmdfocus and cmdlostfocus. The button
    ''' receiving focus gets cmdlostfocus's image, and the one leaving gets cmdfocus's. Refresh
    ''' repaints both at once.
    ''' </summary>
    Private Sub CmdNo_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdNo.Enter
        CmdNo.Image = cmdlostfocus.Image
        CmdYes.Image = cmdfocus.Image
        CmdYes.Refresh()
        CmdNo.Refresh()
    End Sub

    Private Sub CmdYes_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdYes.Enter
        CmdNo.Image = cmdfocus.Image
        CmdYes.Image = cmdlostfocus.Image
        CmdYes.ForeColor = Color.Black
        CmdYes.Refresh()
        CmdNo.Refresh()
    End Sub

    Private Sub cmdOk_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOk.Enter
        cmdOk.Image = cmdlostfocus.Image

        cmdOk.Refresh()
    End Sub

    ''' <summary>
    ''' Leaving OK restores the cmdfocus image that cmdOk_Enter replaced.
    ''' </summary>
    Private Sub cmdOk_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOk.Leave
        cmdOk.Image = cmdfocus.Image

        cmdOk.Refresh()
    End Sub

    Private Sub CmdYes_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdYes.Leave
        CmdYes.Image = cmdfocus.Image
        CmdYes.Refresh()
    End Sub

    Private Sub CmdNo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdNo.Leave
        CmdNo.Image = cmdfocus.Image
        CmdNo.Refresh()
    End Sub


End Class
