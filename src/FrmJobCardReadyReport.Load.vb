' Sets up a job card entry screen and hands control back to the main form when it closes. On load,
' it sets the date picker formats and fills the cash counter and project combos from the database
' through FillComboBox on MainCon. It then sizes the form and starts it in add mode with SkTimer
' running. Each activation pins the size and position again. Closing makes MainForm.Picture1
' visible again, clears VFrmJobCardReadyReport and calls MainForm.ViewSet.
Partial Public Class FrmJobCardReadyReport
    Inherits System.Windows.Forms.Form

    Public WithEvents CmdExit As System.Windows.Forms.Button
    Public WithEvents CmdDelete As System.Windows.Forms.Button
    Public WithEvents CmdSave As System.Windows.Forms.Button
    Public WithEvents cmdMain As System.Windows.Forms.Button

    ''' <summary>
    ''' Runs every time the form regains focus, so manual resizing or moving does not last;
    ''' KeyPreview lets the form see keystrokes before the focused control does.
    ''' </summary>
    Private Sub FrmJobCardReadyReport_Activated(sender As System.Object, e As System.EventArgs) Handles Me.Activated
        Me.Width = 1024
        Me.Height = 768
        Me.Left = 0
        Me.Top = 0
        Me.KeyPreview = True
    End Sub

    Private Sub FrmJobCardReadyReport_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        MainForm.Picture1.Visible = True
        VFrmJobCardReadyReport = False
        MainForm.ViewSet()
    End Sub

    Private Sub FrmJobCardReadyReport_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        DtpTranDate.CustomFormat = "dd/MMM/yyyy   hh : mm tt"
        DtpDeliveryDate.CustomFormat = "dd/MMM/yyyy   hh : mm tt"
        ' Formatting Now without seconds and parsing it back drops the seconds, so 10:15:42 PM
        ' becomes 10:15 PM.
        DtpDeliveryDate.Value = CDate(Now.ToString("dd/MMM/yyyy   hh : mm tt"))
        DtpDeliveryDate.Value = CDate(Now.ToString("dd/MMM/yyyy   hh : mm tt"))
        DtpDeliveryDate.Checked = False
        ' A row whose Active is null still counts as active; only 'N' excludes it.
        CboCashCounter = FillComboBox(CboCashCounter, "select CashCounter Name,CashcounterCode Code from CashCounter where isnull(Active,'')<>'N' ", MainCon, "")

        Me.Width = 1027
        Me.Height = 768
        Me.Left = 0
        Me.Top = 0
        Me.KeyPreview = True
        ' Company codes are trimmed and upper-cased before comparing, and these codes see only
        ' project code 13.
        If UCase(Trim(compcode)) = "SRR09" Or UCase(Trim(compcode)) = "SRR13" Or UCase(Trim(compcode)) = "SRR14" Or UCase(Trim(compcode)) = "SRR15" Or UCase(Trim(compcode)) = "SRR16" Or UCase(Trim(compcode)) = "SRR17" Or UCase(Trim(compcode)) = "SRR18" Or UCase(Trim(compcode)) = "SRR19" Or UCase(Trim(compcode)) = "SRR20" Or UCase(Trim(compcode)) = "SRR21" Or UCase(Trim(compcode)) = "SRR22" Or UCase(Trim(compcode)) = "SRR23" Then
            cboProject = FillComboBox(cboProject, "select ProjectName Name,ProjectCode Code from Project where isnull(Active,'')<>'N' and ProjectCode in(13) Order By ProjectCode", MainCon, "")
        Else
            cboProject = FillComboBox(cboProject, "select ProjectName Name,ProjectCode Code from Project where isnull(Active,'')<>'N' Order By ProjectCode", MainCon, "")
        End If
        If cboProject.Items.Count > 0 Then
            cboProject.Text = cboProject.Items.Item(0)
        ElseIf cboProject.Items.Count = 1 Then
            cboProject.Text = cboProject.Items.Item(0)
            cboProject_KeyDown(cboProject, E1)
        Else
            MsgBox("Project Name Empty")
        End If
        ' Runs after the combos are filled, so add mode starts with a project already shown.
        CmdAdd.Focus()
        CmdAdd_Click(CmdAdd, SKClick)
        SkTimer.Enabled = True
    End Sub


    Private Sub cboProject_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboProject.Enter
        BackColorSk(sender, 1)
    End Sub
End Class
