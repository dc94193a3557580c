' Sets up the job card return entry form: it pins the form to a fixed size at the screen's
' top-left, defaults both date pickers to the current time, and fills the cash counter and project
' combo boxes from the database through MainCon. It then starts the form in add mode by running
' the Add button's click handler, and after that it enables SkTimer. When the form closes, it
' shows the main form's picture again, clears the VFrmJobCardReturnEntry flag and calls
' MainForm.ViewSet.
Partial Public Class FrmJobCardReturnEntry
    Inherits System.Windows.Forms.Form

    Public WithEvents CmdSave As System.Windows.Forms.Button
    Public WithEvents CmdView As System.Windows.Forms.Button
    Public WithEvents CmdAdd As System.Windows.Forms.Button
    Public WithEvents CmdEdit As System.Windows.Forms.Button
    Public WithEvents CmdDelete As System.Windows.Forms.Button
    Public WithEvents CmdExit As System.Windows.Forms.Button
    Public WithEvents cmdMain As System.Windows.Forms.Button

    ''' <summary>
    ''' Size, position and KeyPreview are set again on each activation, so the form goes back to the
    ''' top-left layout even if it was moved, and the form still sees key presses before its
    ''' controls do.
    ''' </summary>
    Private Sub FrmJobCardReturnEntry_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.Width = 1024
        Me.Height = 768
        Me.Left = 0
        Me.Top = 0
        Me.KeyPreview = True
    End Sub

    Private Sub FrmJobCardReturnEntry_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        MainForm.Picture1.Visible = True
        VFrmJobCardReturnEntry = False
        MainForm.ViewSet()
    End Sub

    Private Sub FrmJobCardReturnEntry_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The format shows day, short month name, four-digit year, then 12-hour time with AM/PM.
        DtpTranDate.CustomFormat = "dd/MMM/yyyy" & "   " & "hh : mm tt"
        DtpReadyDate.CustomFormat = "dd/MMM/yyyy" & "   " & "hh : mm tt"
        ' Now is formatted through the picker's pattern and parsed back with CDate, so seconds are
        ' dropped and the stored value matches what the picker shows.
        DtpTranDate.Value = CDate(Now.ToString("dd/MMM/yyyy" & "   " & "hh : mm tt"))
        DtpReadyDate.Value = CDate(Now.ToString("dd/MMM/yyyy" & "   " & "hh : mm tt"))
        ' isnull makes a null Active count as active, so only rows marked 'N' are left out.
        CboCashCounter = FillComboBox(CboCashCounter, "select CashCounter Name,CashcounterCode Code from CashCounter where isnull(Active,'')<>'N' ", MainCon, "")
        Me.Width = 1027
        Me.Height = 768
        Me.Left = 0
        Me.Top = 0
        Me.KeyPreview = True

        ' For the listed company codes, the project list is limited to ProjectCode 13; any other
        ' code gets every active project, ordered by code.
        If UCase(Trim(compcode)) = "SRR09" Or UCase(Trim(compcode)) = "SRR13" Or UCase(Trim(compcode)) = "SRR14" Or UCase(Trim(compcode)) = "SRR15" Or UCase(Trim(compcode)) = "SRR16" Or UCase(Trim(compcode)) = "SRR17" Or UCase(Trim(compcode)) = "SRR18" Or UCase(Trim(compcode)) = "SRR19" Or UCase(Trim(compcode)) = "SRR20" Or UCase(Trim(compcode)) = "SRR21" Or UCase(Trim(compcode)) = "SRR22" Or UCase(Trim(compcode)) = "SRR23" Then
            cboProject = FillComboBox(cboProject, "select ProjectName Name,ProjectCode Code from Project where isnull(Active,'')<>'N' and ProjectCode in(13) Order By ProjectCode", MainCon, "")
        Else
            cboProject = FillComboBox(cboProject, "select ProjectName Name,ProjectCode Code from Project where isnull(Active,'')<>'N' Order By ProjectCode", MainCon, "")
        End If
        ' When at least one project loaded, the first item becomes the default; an empty list only
        ' shows a message.
        If cboProject.Items.Count > 0 Then
            cboProject.Text = CStr(cboProject.Items(0))
        ElseIf cboProject.Items.Count = 1 Then
            cboProject.Text = CStr(cboProject.Items(0))
            cboProject_KeyDown(cboProject, CType(CObj(E1), System.Windows.Forms.KeyEventArgs))
        Else
            MsgBox("Project Name Empty")
        End If
        CmdAdd.Focus()
        ' Calling the click handler directly puts the form into add mode without a user click.
        CmdAdd_Click(CmdAdd, SKClick)

        SkTimer.Enabled = True
    End Sub

    ''' <summary>
    ''' Highlights the project box through BackColorSk when it gets focus.
    ''' </summary>
    Private Sub cboProject_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboProject.Enter
        BackColorSk(sender, 1)
    End Sub

End Class
