' Sets up a job card delivery screen and moves the user through it by keyboard. Load formats both
' date pickers, fills the cash counter and project lists, selects the first project, then calls
' CmdAdd_Click and starts SkTimer. In the project box, Enter reloads cash counters for the current
' Node_Id and passes control to CboCashCounter_KeyDown. In the transaction date, Enter rejects
' days after the server date and then loads the job cards for the chosen branch. Closing the form
' resets the main window's state.
Partial Public Class FrmJobCardDelivery
    Inherits System.Windows.Forms.Form

    Public WithEvents CboWarranty As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' Runs each time the form gains focus, so the size and key preview are applied again after the
    ''' user returns from another window.
    ''' </summary>
    Private Sub FrmJobCardDelivery_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.Width = 1024
        Me.Height = 768
        Me.KeyPreview = True
    End Sub

    ''' <summary>
    ''' Clears conset.VFrmJobCardDelivery, shows MainForm.Picture1 again and lets MainForm.ViewSet
    ''' refresh the main window.
    ''' </summary>
    Private Sub FrmJobCardDelivery_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        MainForm.Picture1.Visible = True
        conset.VFrmJobCardDelivery = False
        MainForm.ViewSet()
    End Sub

    Private Sub FrmJobCardDelivery_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        DtpTranDate.CustomFormat = "dd/MMM/yyyy   hh : mm tt"
        DtpDeliveryDate.CustomFormat = "dd/MMM/yyyy   hh : mm tt"
        ' The value is set from a string in the same pattern as CustomFormat, so it starts at the
        ' current date and time.
        DtpTranDate.Value = Now.ToString("dd/MMM/yyyy   hh : mm tt")
        DtpDeliveryDate.Value = Now.ToString("dd/MMM/yyyy   hh : mm tt")
        CboCashCounter = FillComboBox(CboCashCounter, "select CashCounter Name,CashcounterCode Code from CashCounter where isnull(Active,'')<>'N' ", MainCon, "")
        Me.Width = 1027
        Me.Height = 768
        Me.KeyPreview = True
        ' For the listed company codes only project 13 is offered; every other code gets all
        ' active projects.
        If UCase(Trim(compcode)) = "SRR09" Or UCase(Trim(compcode)) = "SRR13" Or UCase(Trim(compcode)) = "SRR14" Or UCase(Trim(compcode)) = "SRR15" Or UCase(Trim(compcode)) = "SRR16" Or UCase(Trim(compcode)) = "SRR17" Or UCase(Trim(compcode)) = "SRR18" Or UCase(Trim(compcode)) = "SRR19" Or UCase(Trim(compcode)) = "SRR20" Or UCase(Trim(compcode)) = "SRR21" Or UCase(Trim(compcode)) = "SRR22" Or UCase(Trim(compcode)) = "SRR23" Then
            cboProject = FillComboBox(cboProject, "select ProjectName Name,ProjectCode Code from Project where isnull(Active,'')<>'N' and ProjectCode in(13) Order By ProjectCode", MainCon, "")
        Else
            cboProject = FillComboBox(cboProject, "select ProjectName Name,ProjectCode Code from Project where isnull(Active,'')<>'N' Order By ProjectCode", MainCon, "")
        End If
        ' Any non-empty list shows its first project, so a user who changes nothing works under
        ' the lowest ProjectCode.
        If cboProject.Items.Count > 0 Then
            cboProject.Text = cboProject.Items(0)
        ElseIf cboProject.Items.Count = 1 Then
            cboProject.Text = cboProject.Items(0)
            cboProject_KeyDown(cboProject, E1)
        Else
            MsgBox("Project Name Empty")
        End If
        CmdAdd.Focus()
        CmdAdd_Click(CmdAdd, SKClick)
        SkTimer.Enabled = True
    End Sub

    Private Sub cboProject_Enter(sender As Object, e As System.EventArgs) Handles cboProject.Enter
        BackColorSk(sender, 1)
    End Sub

    Private Sub cboProject_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles cboProject.KeyDown
        ' F1 rebuilds the project list with the same company-code rule used at load, then selects
        ' the first entry again.
        If e.KeyCode = Keys.F1 Then
            If UCase(Trim(compcode)) = "SRR09" Or UCase(Trim(compcode)) = "SRR13" Or UCase(Trim(compcode)) = "SRR14" Or UCase(Trim(compcode)) = "SRR15" Or UCase(Trim(compcode)) = "SRR16" Or UCase(Trim(compcode)) = "SRR17" Or UCase(Trim(compcode)) = "SRR18" Or UCase(Trim(compcode)) = "SRR19" Or UCase(Trim(compcode)) = "SRR20" Or UCase(Trim(compcode)) = "SRR21" Or UCase(Trim(compcode)) = "SRR22" Or UCase(Trim(compcode)) = "SRR23" Then
                cboProject = FillComboBox(cboProject, "select ProjectName Name,ProjectCode Code from Project where isnull(Active,'')<>'N' and ProjectCode in(13) Order By ProjectCode", MainCon, "")
            Else
                cboProject = FillComboBox(cboProject, "select ProjectName Name,ProjectCode Code from Project where isnull(Active,'')<>'N' Order By ProjectCode", MainCon, "")
            End If
            If cboProject.Items.Count > 0 Then
                cboProject.Text = cboProject.Items(0)
            Else
                MsgBox("Project Name Empty")
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            ' Doubling each quote in Node_Id keeps the value inside its SQL string literal. Only
            ' counters tied to this node are listed.
            CboCashCounter = FillComboBox(CboCashCounter, "select CashCounter Name,CashcounterCode Code from CashCounter where isnull(Active,'')<>'N' and isnull(Node_id,'')='" + Replace(Trim(Node_Id), "'", "''") + "'", MainCon, "")
            If CboCashCounter.Items.Count > 0 Then
                CboCashCounter.Text = CboCashCounter.Items(0)
            End If
            CboCashCounter_KeyDown(CboCashCounter, E1)
        End If
    End Sub

    Private Sub DtptranDate_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles DtpTranDate.KeyDown
        If e.KeyCode = Keys.Enter Then

            ' Copying only the day drops the time, so the check is by calendar day against the
            ' server date picker, not the local clock.
            DtpRDate.Value = Format(DtpTranDate.Value, "dd/MMM/yyyy")
            If DtpRDate.Value > MainForm.DtpServerDate.Value Then
                MsgBox("Not Accept Future Date ")
                DtpTranDate.Focus()
                Exit Sub
            End If
            If DtpRDate.Value > MainForm.DtpServerDate.Value Then
                MsgBox("Not Accept Future Date ")
                DtpTranDate.Focus()
                Exit Sub
            End If
            CboJobCardNo.Enabled = True
            ' Lists distinct job cards that have a ReadyDate but no DeliveryDate and are not
            ' flagged 'Y' in de. The branch number is the text after the backtick, so "Main`3"
            ' gives Branch=3.
            CboJobCardNo = FillComboBoxNormal(CboJobCardNo, "Select Distinct JobCardNo Name,JobCardRecIssno Code from JobWorks where isnull(de,'')<>'Y' and isnull(ReadyDate,'')<>'' and isnull(DeliveryDate,'')=''  and Branch=" & Val(Trim(Mid(CboBranch.Text, InStr(Trim(CboBranch.Text), "`") + 1))) & " Order by Code", TranCon, "")
            CboJobCardNo.Focus()
        End If
    End Sub

End Class
