' Sets up the job card return report form and ties it back to the main form. Loading formats the
' date pickers, fills the cash counter and project lists from MainCon, and then runs the Add
' handler. Closing shows MainForm's picture again, clears the form's open flag and calls
' MainForm.ViewSet.
Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient
Partial Public Class FrmJobCardReturnReport
    Inherits System.Windows.Forms.Form

    Public WithEvents Label52 As System.Windows.Forms.Label
    Public WithEvents Label53 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label54 As System.Windows.Forms.Label
    Public WithEvents LblAddress As System.Windows.Forms.Label
    Public WithEvents CmdDelete As System.Windows.Forms.Button
    Public WithEvents CmdEdit As System.Windows.Forms.Button
    Public WithEvents CmdAdd As System.Windows.Forms.Button
    Public WithEvents cmdMain As System.Windows.Forms.Button

    ''' <summary>
    ''' Each activation puts the form back at the top-left corner at a fixed size. KeyPreview lets
    ''' form-level key handlers see keystrokes before the focused control does.
    ''' </summary>
    Private Sub FrmJobCardReturnReport_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.Width = 1024
        Me.Height = 768
        Me.Left = 0
        Me.Top = 0
        Me.KeyPreview = True

    End Sub
    ''' <summary>
    ''' Undoes what opening the form changed on MainForm. The VFrmJobCardReturnReport flag is reset
    ''' here.
    ''' </summary>
    Private Sub FrmJobCardReturnReport_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        MainForm.Picture1.Visible = True
        VFrmJobCardReturnReport = False
        MainForm.ViewSet()
    End Sub
    Private Sub FrmJobCardReturnReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Both pickers show date and time to the minute, with three spaces between them.
        DtpTranDate.CustomFormat = "dd/MMM/yyyy" & Space(3) & "hh : mm tt"
        DtpDeliveryDate.CustomFormat = "dd/MMM/yyyy" & Space(3) & "hh : mm tt"
        DtpDeliveryDate.Value = Now.ToString("dd/MMM/yyyy" & Space(3) & "hh : mm tt")
        DtpDeliveryDate.Value = Now.ToString("dd/MMM/yyyy" & Space(3) & "hh : mm tt")
        ' The delivery date starts unchecked, so it counts as not entered until the user ticks it.
        DtpDeliveryDate.Checked = False
        ' Cash counters whose Active value is null or anything except 'N' are listed.
        CboCashCounter = FillComboBox(CboCashCounter, "select CashCounter Name,CashcounterCode Code from CashCounter where isnull(Active,'')<>'N' ", MainCon, "")
        Me.Width = 1027
        Me.Height = 768
        Me.Left = 0
        Me.Top = 0
        Me.KeyPreview = True
        ' For these company codes, compared after trimming and upper-casing, only project code 13
        ' is offered. Any other company sees all active projects.
        If UCase(Trim(compcode)) = "SRR09" Or UCase(Trim(compcode)) = "SRR13" Or UCase(Trim(compcode)) = "SRR14" Or UCase(Trim(compcode)) = "SRR15" Or UCase(Trim(compcode)) = "SRR16" Or UCase(Trim(compcode)) = "SRR17" Or UCase(Trim(compcode)) = "SRR18" Or UCase(Trim(compcode)) = "SRR19" Or UCase(Trim(compcode)) = "SRR20" Or UCase(Trim(compcode)) = "SRR21" Or UCase(Trim(compcode)) = "SRR22" Or UCase(Trim(compcode)) = "SRR23" Then
            cboProject = FillComboBox(cboProject, "select ProjectName Name,ProjectCode Code from Project where isnull(Active,'')<>'N' and ProjectCode in(13) Order By ProjectCode", MainCon, "")
        Else
            cboProject = FillComboBox(cboProject, "select ProjectName Name,ProjectCode Code from Project where isnull(Active,'')<>'N' Order By ProjectCode", MainCon, "")
        End If
        ' If any project loaded, the first one is selected. An empty list shows a message.
        If cboProject.Items.Count > 0 Then
            cboProject.Text = cboProject.Items(0)
        ElseIf cboProject.Items.Count = 1 Then
            cboProject.Text = cboProject.Items(0)
            Call cboProject_KeyDown(cboProject, E1)
        Else
            MsgBox("Project Name Empty")
        End If
        ' The form opens by running CmdAdd's click handler with SKClick, then starts SkTimer.
        CmdAdd.Focus()
        Call CmdAdd_Click(CmdAdd, SKClick)
        SkTimer.Enabled = True
    End Sub
    Private Sub cboProject_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboProject.Enter
        Call BackColorSk(sender, 1)
    End Sub


End Class
