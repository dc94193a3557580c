' Declares the form's controls with event wiring, pins the form to 1024 by 768 at the top-left
' corner whenever it is activated, and on close shows MainForm's Picture1, sets
' VFrmJobCardPendingReport to False and calls MainForm.ViewSet.
Imports System.Data.SqlClient
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class FrmJobCardPendingReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so methods with Handles clauses can attach to these controls' events.
    ''' </summary>
    Public WithEvents LblDoorNo As System.Windows.Forms.Label
    Public WithEvents LblCity As System.Windows.Forms.Label
    Public WithEvents TxtPhone As System.Windows.Forms.TextBox
    Public WithEvents TxtAddress3 As System.Windows.Forms.TextBox
    Public WithEvents TxtAddress2 As System.Windows.Forms.TextBox
    Public WithEvents CboCity As System.Windows.Forms.ComboBox
    Public WithEvents CboArea As System.Windows.Forms.ComboBox
    Public WithEvents TxtAddress1 As System.Windows.Forms.TextBox
    Public WithEvents TxtDoorNo As System.Windows.Forms.TextBox
    Public WithEvents TxtCo As System.Windows.Forms.TextBox
    Public WithEvents TxtName As System.Windows.Forms.TextBox
    Public WithEvents TxtPincode As System.Windows.Forms.TextBox
    Public WithEvents TxtCellNo As System.Windows.Forms.TextBox
    Public WithEvents LblCellNo As System.Windows.Forms.Label
    Public WithEvents LblPincode As System.Windows.Forms.Label
    Public WithEvents LblArea As System.Windows.Forms.Label
    Public WithEvents LblCo As System.Windows.Forms.Label
    Public WithEvents CmdExit As System.Windows.Forms.Button
    Public WithEvents CmdView As System.Windows.Forms.Button

    ''' <summary>
    ''' Runs on every activation, not only the first, so any move or resize is undone each time the
    ''' form regains focus; KeyPreview lets the form receive key presses before the focused control.
    ''' </summary>
    Private Sub FrmJobCardPendingReport_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.Width = 1024
        Me.Height = 768
        Me.Left = 0
        Me.Top = 0
        Me.KeyPreview = True
    End Sub
    ''' <summary>
    ''' ViewSet is called last, so it runs after Picture1 is visible and the flag is False.
    ''' </summary>
    Private Sub FrmJobCardPendingReport_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        MainForm.Picture1.Visible = True
        VFrmJobCardPendingReport = False
        MainForm.ViewSet()
    End Sub

End Class
