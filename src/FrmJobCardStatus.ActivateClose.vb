' Declares the form's label, text box and button controls and handles two form events: on each
' activation it sizes the window and pins it to the top-left of the screen, and on close it hands
' the display back to the main form.
Partial Public Class FrmJobCardStatus
    Inherits System.Windows.Forms.Form

    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents TxtPanNo As System.Windows.Forms.TextBox
    Public WithEvents TxtCusCode As System.Windows.Forms.TextBox
    Public WithEvents LblCity As System.Windows.Forms.Label
    Public WithEvents LblArea As System.Windows.Forms.Label
    Public WithEvents LblDoorNo As System.Windows.Forms.Label
    Public WithEvents LblCo As System.Windows.Forms.Label
    Public WithEvents Label52 As System.Windows.Forms.Label
    Public WithEvents Label53 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label54 As System.Windows.Forms.Label
    Public WithEvents LblAddress As System.Windows.Forms.Label
    Public WithEvents CmdSave As System.Windows.Forms.Button
    Public WithEvents CmdAdd As System.Windows.Forms.Button
    Public WithEvents CmdEdit As System.Windows.Forms.Button
    Public WithEvents CmdDelete As System.Windows.Forms.Button
    Public WithEvents cmdMain As System.Windows.Forms.Button

    ''' <summary>
    ''' Runs on every activation, not just the first, so any size or position the user gives the
    ''' window is reset to 1024 by 768 at the screen origin whenever the form regains focus.
    ''' </summary>
    Private Sub FrmJobCardStatus_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.Width = 1024
        Me.Height = 768
        Me.Left = 0
        Me.Top = 0
        ' Makes the form receive key events before the focused control does.
        KeyPreview = True
    End Sub

    ''' <summary>
    ''' Shows the main form's picture again, clears this form's flag on conset, then calls ViewSet
    ''' on the main form.
    ''' </summary>
    Private Sub FrmJobCardStatus_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        My.Forms.MainForm.Picture1.Visible = True
        conset.VFrmJobCardStatus = False
        My.Forms.MainForm.ViewSet()
    End Sub
End Class
