' Sets up the job card entry window when it loads, keeps it at a fixed size in the top-left
' corner, and restores the main window when it closes. Load fills the cash counter and project
' lists from MainCon through FillComboBox, limits projects to code 13 for a group of company
' codes, and picks the first project. It then runs the CmdAdd click handler and starts SkTimer.
' Activated runs after Load and again on every later activation, so its 1024-pixel width is the
' width the form ends up with. FormClosed shows MainForm.Picture1, clears VFrmJobCardEntry and
' calls MainForm.ViewSet.
Partial Public Class FrmJobCardEntry
    Inherits System.Windows.Forms.Form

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
    Public WithEvents LblDoorNo As System.Windows.Forms.Label
    Public WithEvents LblCo As System.Windows.Forms.Label
    Public WithEvents Label52 As System.Windows.Forms.Label
    Public WithEvents Label53 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label54 As System.Windows.Forms.Label
    Public WithEvents LblAddress As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label

    Private Sub FrmJobCardEntry_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.Width = 1024
        Me.Height = 768
        Me.Left = 0
        Me.Top = 0
        Me.KeyPreview = True
    End Sub
    Private Sub FrmJobCardEntry_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        MainForm.Picture1.Visible = True
        VFrmJobCardEntry = False
        MainForm.ViewSet()
    End Sub
    Private Sub FrmJobCardEntry_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DtpTranDate.CustomFormat = "dd/MMM/yyyy   hh : mm tt"
        DtpDueDate.CustomFormat = "dd/MMM/yyyy   hh : mm tt"

        ' The current time passes through a formatted string before it becomes the picker value,
        ' and that format has no seconds, so 10:42:37 becomes 10:42 AM.
        DtpTranDate.Value = Now.ToString("dd/MMM/yyyy   hh : mm tt")
        DtpDueDate.Value = Now.ToString("dd/MMM/yyyy   hh : mm tt")

        ' The query aliases the columns as Name and Code for FillComboBox. IsNull maps a null
        ' Active to an empty string, so only rows marked 'N' are left out.
        CboCashCounter = FillComboBox(CboCashCounter, "select CashCounter Name,CashcounterCode Code from CashCounter where isnull(Active,'')<>'N' ", MainCon, "")
        Me.Width = 1027
        Me.Height = 768
        Me.Left = 0
        Me.Top = 0
        Me.KeyPreview = True

        ' The company code is trimmed and upper-cased before the test, so a value such as " srr09"
        ' also matches.
        If UCase(Trim(compcode)) = "SRR09" Or UCase(Trim(compcode)) = "SRR13" Or _
        UCase(Trim(compcode)) = "SRR14" Or UCase(Trim(compcode)) = "SRR15" Or _
        UCase(Trim(compcode)) = "SRR16" Or UCase(Trim(compcode)) = "SRR17" Or _
        UCase(Trim(compcode)) = "SRR18" Or UCase(Trim(compcode)) = "SRR19" Or _
        UCase(Trim(compcode)) = "SRR20" Or UCase(Trim(compcode)) = "SRR21" Or _
        UCase(Trim(compcode)) = "SRR22" Or UCase(Trim(compcode)) = "SRR23" Then

            cboProject = FillComboBox(cboProject, "select ProjectName Name,ProjectCode Code from Project where isnull(Active,'')<>'N' and ProjectCode in(13) Order By ProjectCode", MainCon, "")
        Else
            cboProject = FillComboBox(cboProject, "select ProjectName Name,ProjectCode Code from Project where isnull(Active,'')<>'N' Order By ProjectCode", MainCon, "")
        End If

        ' When the list has items, the first one becomes the shown text. An empty list only raises
        ' a message.
        If cboProject.Items.Count > 0 Then
            cboProject.Text = cboProject.Items(0)
        ElseIf cboProject.Items.Count = 1 Then
            cboProject.Text = cboProject.Items(0)
            cboProject_KeyDown(cboProject, E1)
        Else
            MsgBox("Project Name Empty")
        End If

        ' This runs after both lists are filled, and SkTimer is enabled only after the CmdAdd
        ' handler has returned.
        CmdAdd.Focus()
        CmdAdd_Click(CmdAdd, SKClick)
        SkTimer.Enabled = True

    End Sub
    Private Sub cboProject_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboProject.Enter
        BackColorSk(sender, 1)
    End Sub

End Class
