' Sets up the ready-date entry form when it loads: the date pickers get a day/month/year, 12-hour
' format, and the cash counter and project combo boxes are filled by queries on MainCon. It then
' selects the first project and runs the Add button's handler before starting SkTimer. Each
' activation resets the size and position. On closing, the form shows MainForm.Picture1 again,
' clears VFrmJobCardReady and calls MainForm.ViewSet.
Imports System.Data.SqlClient
Partial Public Class FrmJobCardReady
    Inherits System.Windows.Forms.Form

    Public WithEvents LblCellNo As System.Windows.Forms.Label
    Public WithEvents LblPincode As System.Windows.Forms.Label
    Public WithEvents CmdSave As System.Windows.Forms.Button
    Public WithEvents CmdView As System.Windows.Forms.Button
    Public WithEvents CmdExit As System.Windows.Forms.Button
    Public WithEvents cmdMain As System.Windows.Forms.Button
    Public WithEvents LblArea As System.Windows.Forms.Label
    Public WithEvents LblDoorNo As System.Windows.Forms.Label
    Public WithEvents Label52 As System.Windows.Forms.Label
    Public WithEvents LblCo As System.Windows.Forms.Label
    Public WithEvents Label53 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label54 As System.Windows.Forms.Label
    Public WithEvents LblAddress As System.Windows.Forms.Label

    ''' <summary>
    ''' Activated fires whenever the form regains focus, so these values win over those set in Load:
    ''' after the first show the width is 1024, not 1027.
    ''' </summary>
    Private Sub FrmJobCardReady_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.Width = 1024
        Me.Height = 768
        Me.Left = 0
        Me.Top = 0
        Me.KeyPreview = True
    End Sub
    Private Sub FrmJobCardReady_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        MainForm.Picture1.Visible = True
        VFrmJobCardReady = False
        MainForm.ViewSet()
    End Sub
    Private Sub FrmJobCardReady_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DtpTranDate.CustomFormat = "dd/MMM/yyyy   hh : mm tt"
        DtpReadyDate.CustomFormat = "dd/MMM/yyyy   hh : mm tt"
        ' Formatting Now with the picker's format and parsing it back drops seconds, so 10:42:37
        ' becomes 10:42.
        DtpTranDate.Value = CDate(Now.ToString("dd/MMM/yyyy   hh : mm tt"))
        DtpReadyDate.Value = CDate(Now.ToString("dd/MMM/yyyy   hh : mm tt"))
        ' isnull turns a null Active into '', so rows with no Active value are listed along with
        ' all rows not marked 'N'.
        CboCashCounter = FillComboBox(CboCashCounter, "select CashCounter Name,CashcounterCode Code from CashCounter where isnull(Active,'')<>'N' ", MainCon, "")
        Me.Width = 1027
        Me.Height = 768
        Me.Left = 0
        Me.Top = 0
        Me.KeyPreview = True
        ' For these company codes the project list is limited to ProjectCode 13, while other
        ' companies get every active project.
        If UCase(Trim(compcode)) = "SRR09" Or UCase(Trim(compcode)) = "SRR13" Or _
        UCase(Trim(compcode)) = "SRR14" Or UCase(Trim(compcode)) = "SRR15" Or _
        UCase(Trim(compcode)) = "SRR16" Or UCase(Trim(compcode)) = "SRR17" Or _
        UCase(Trim(compcode)) = "SRR18" Or UCase(Trim(compcode)) = "SRR19" Or _
        UCase(Trim(compcode)) = "SRR20" Or UCase(Trim(compcode)) = "SRR21" Or UCase(Trim(compcode)) = "SRR22" Or _
        UCase(Trim(compcode)) = "SRR23" Then
            cboProject = FillComboBox(cboProject, "select ProjectName Name,ProjectCode Code from Project where isnull(Active,'')<>'N' and ProjectCode in(13) Order By ProjectCode", MainCon, "")
        Else
            cboProject = FillComboBox(cboProject, "select ProjectName Name,ProjectCode Code from Project where isnull(Active,'')<>'N' Order By ProjectCode", MainCon, "")
        End If
        ' If the query returned any project, the first one is shown in the box; with none, the
        ' user gets a message.
        If cboProject.Items.Count > 0 Then
            cboProject.Text = CStr(cboProject.Items(0))
        ElseIf cboProject.Items.Count = 1 Then
            cboProject.Text = CStr(cboProject.Items(0))
            cboProject_KeyDown(cboProject, E1)
        Else
            MsgBox("Project Name Empty")
        End If
        ' CmdAdd gets focus, then its click handler is called directly, all before the timer is
        ' enabled.
        CmdAdd.Focus()
        CmdAdd_Click(CmdAdd, SKClick)
        SkTimer.Enabled = True
    End Sub

    Private Sub cboProject_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboProject.Enter
        BackColorSk(sender, 1)
    End Sub

End Class
