' Handles the form's load, activation and close events. On load, the two date pickers get a
' date-and-time format, the cash-counter and project combo boxes are filled from MainCon through
' FillComboBox, the first project is selected, CmdAdd's click handler runs and SkTimer starts.
' Activation pins the form to the top-left at a fixed size. Closing shows MainForm.Picture1 again,
' resets VFrmJobCardDeliveredReport and calls MainForm.ViewSet.
Imports System.Data.SqlClient
Imports System.Math
Imports Microsoft.VisualBasic.Compatibility
Partial Public Class FrmJobCardDeliveredReport
    Inherits System.Windows.Forms.Form

    Public WithEvents LblCo As System.Windows.Forms.Label
    Public WithEvents Label52 As System.Windows.Forms.Label
    Public WithEvents Label53 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label54 As System.Windows.Forms.Label
    Public WithEvents LblAddress As System.Windows.Forms.Label
    Public WithEvents CmdDelete As System.Windows.Forms.Button
    Public WithEvents CmdEdit As System.Windows.Forms.Button
    Public WithEvents cmdMain As System.Windows.Forms.Button


    ''' <summary>
    ''' This runs every time the form is activated, so the size and position are applied again after
    ''' any move or resize. KeyPreview sends keystrokes to form-level key handlers before the
    ''' focused control.
    ''' </summary>
    Private Sub FrmJobCardDeliveredReport_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.Width = 1024
        Me.Height = 768
        Me.Left = 0
        Me.Top = 0
        Me.KeyPreview = True

    End Sub
    Private Sub FrmJobCardDeliveredReport_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        MainForm.Picture1.Visible = True
        VFrmJobCardDeliveredReport = False

        MainForm.ViewSet()
    End Sub


    Private Sub FrmJobCardDeliveredReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        DtpTranDate.CustomFormat = "dd/MMM/yyyy   hh : mm tt"

        DtpDeliveryDate.CustomFormat = "dd/MMM/yyyy   hh : mm tt"

        ' The delivery date defaults to the current time, but the picker starts unchecked.
        DtpDeliveryDate.Value = Now.ToString("dd/MMM/yyyy   hh : mm tt")
        DtpDeliveryDate.Value = Now.ToString("dd/MMM/yyyy   hh : mm tt")
        DtpDeliveryDate.Checked = False
        ' Only cash counters whose Active is not 'N' are listed. isnull turns a null Active into
        ' an empty string, so those rows are listed too.
        CboCashCounter = FillComboBox(CboCashCounter, "select CashCounter Name,CashcounterCode Code from CashCounter where isnull(Active,'')<>'N' ", MainCon, "")

        Me.Width = 1027
        Me.Height = 768
        Me.Left = 0
        Me.Top = 0
        Me.KeyPreview = True


        ' For these twelve company codes, only project 13 is offered. Any other company gets every
        ' active project, ordered by code.
        If UCase(Trim(compcode)) = "SRR09" Or UCase(Trim(compcode)) = "SRR13" Or UCase(Trim(compcode)) = "SRR14" Or UCase(Trim(compcode)) = "SRR15" Or UCase(Trim(compcode)) = "SRR16" Or UCase(Trim(compcode)) = "SRR17" Or UCase(Trim(compcode)) = "SRR18" Or UCase(Trim(compcode)) = "SRR19" Or UCase(Trim(compcode)) = "SRR20" Or UCase(Trim(compcode)) = "SRR21" Or UCase(Trim(compcode)) = "SRR22" Or UCase(Trim(compcode)) = "SRR23" Then

            cboProject = FillComboBox(cboProject, "select ProjectName Name,ProjectCode Code from Project where isnull(Active,'')<>'N' and ProjectCode in(13) Order By ProjectCode", MainCon, "")
        Else

            cboProject = FillComboBox(cboProject, "select ProjectName Name,ProjectCode Code from Project where isnull(Active,'')<>'N' Order By ProjectCode", MainCon, "")
        End If
        ' When the list has entries, the first project becomes the default. An empty list shows a
        ' message instead.
        If cboProject.Items.Count > 0 Then
            cboProject.Text = cboProject.Items(0)
        ElseIf cboProject.Items.Count = 1 Then
            cboProject.Text = cboProject.Items(0)
            cboProject_KeyDown(cboProject, E1)

        Else
            MsgBox("Project Name Empty")
        End If

        ' CmdAdd gets focus and its click handler is called directly with SKClick as the event
        ' arguments before SkTimer is enabled.
        CmdAdd.Focus()
        CmdAdd_Click(CmdAdd, SKClick)
        SkTimer.Enabled = True

    End Sub

End Class
