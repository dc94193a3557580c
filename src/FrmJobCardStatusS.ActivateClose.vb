' Part of a form that pins itself to a fixed 1024 by 768 window at the screen's top-left corner,
' and on closing restores the main form's picture and view state.
Partial Public Class FrmJobCardStatusS
    Inherits System.Windows.Forms.Form

    Public WithEvents CmdExit As System.Windows.Forms.Button
    Public WithEvents CmdView As System.Windows.Forms.Button
    Public WithEvents CmdAdd As System.Windows.Forms.Button
    Public WithEvents CmdSave As System.Windows.Forms.Button
    Public WithEvents CmdDelete As System.Windows.Forms.Button
    Public WithEvents CmdEdit As System.Windows.Forms.Button
    Public WithEvents cmdMain As System.Windows.Forms.Button

    ''' <summary>
    ''' This runs on every activation, so any move or resize is undone whenever the form regains
    ''' focus.
    ''' </summary>
    Private Sub FrmJobCardStatusS_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.Width = 1024
        Me.Height = 768
        Me.Left = 0
        Me.Top = 0
        ' KeyPreview lets the form receive key events before the focused control does.
        KeyPreview = True
    End Sub

    Private Sub FrmJobCardStatusS_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        MainForm.Picture1.Visible = True
        ' The flag is cleared before ViewSet is called, so ViewSet runs with it already False.
        VFrmJobCardStatus = False
        MainForm.ViewSet()
    End Sub
End Class
