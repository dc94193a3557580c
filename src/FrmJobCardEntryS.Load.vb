' Runs the setup, activation, close and key events of a job card entry form. On load it sets the
' date picker formats, then fills the brand, cash counter, project and import lists, mostly
' through FillComboBox queries on MainCon. After that it runs CmdAdd_Click, copies the book
' number, calls FillView and starts SkTimer. Enter in the project list narrows the cash counters
' to the current node, and Enter in the transaction date builds the job card number from the
' BControl row. Closing the form shows MainForm.Picture1 again, clears VFrmJobCardEntry and calls
' MainForm.ViewSet.
Partial Public Class FrmJobCardEntryS
    Inherits System.Windows.Forms.Form

    Public WithEvents cmdFile As System.Windows.Forms.Button
    Public WithEvents cmdSnap As System.Windows.Forms.Button
    Public WithEvents cmdphotoclear As System.Windows.Forms.Button
    Public WithEvents cmdCamara As System.Windows.Forms.Button
    Public WithEvents cmdCloseCamara As System.Windows.Forms.Button
    Public WithEvents Button1 As System.Windows.Forms.Button

    ''' <summary>
    ''' Activated fires every time the form regains focus, so the size goes back to 1024 by 768 on
    ''' each return, while Load sets a width of 1027 only once.
    ''' </summary>
    Private Sub FrmJobCardEntryS_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        Me.Width = 1024
        Me.Height = 768
        Me.KeyPreview = True

    End Sub

    Private Sub FrmJobCardEntryS_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        MainForm.Picture1.Visible = True
        VFrmJobCardEntry = False
        MainForm.ViewSet()
    End Sub

    Private Sub FrmJobCardEntryS_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' The pickers show the day, short month name, year and 12-hour time with AM/PM. Each value
        ' is set from Now formatted as text and converted back, which drops the seconds.
        DtpTranDate.CustomFormat = "dd/MMM/yyyy   hh : mm tt"
        DtpDueDate.CustomFormat = "dd/MMM/yyyy   hh : mm tt"
        DtpTranDate.Value = Now.ToString("dd/MMM/yyyy   hh : mm tt")
        DtpDueDate.Value = Now.ToString("dd/MMM/yyyy   hh : mm tt")
        DtpFrDate.Value = "01/Feb/2018"
        With CboBrand
            .Items.Clear()
            .Items.Add("SILVER")
            .Text = .Items(0)
        End With

        ' The picture folder is the PARAMTEXT of the PICTUREPATH parameter with "/JobCard"
        ' appended.
        TxtPictPath.Text = SKPARAMCONTROL("PICTUREPATH", "PARAMTEXT") + "/JobCard"


        ' This first fill lists every counter not marked 'N'; isnull makes a null Active count as
        ' active.
        CboCashCounter = FillComboBox(CboCashCounter, "select CashCounter Name,CashcounterCode Code from CashCounter where isnull(Active,'')<>'N' ", MainCon, "")

        Me.Width = 1027
        Me.Height = 768
        Me.KeyPreview = True

        ' For the listed company codes only project 13 is offered; every other company gets all
        ' active projects, ordered by code.
        If UCase(Trim(compcode)) = "SRR09" Or UCase(Trim(compcode)) = "SRR13" Or UCase(Trim(compcode)) = "SRR14" Or UCase(Trim(compcode)) = "SRR15" Or UCase(Trim(compcode)) = "SRR16" Or UCase(Trim(compcode)) = "SRR17" Or UCase(Trim(compcode)) = "SRR18" Or UCase(Trim(compcode)) = "SRR19" Or UCase(Trim(compcode)) = "SRR20" Or UCase(Trim(compcode)) = "SRR21" Or UCase(Trim(compcode)) = "SRR22" Or UCase(Trim(compcode)) = "SRR23" Then
            cboProject = FillComboBox(cboProject, "select ProjectName Name,ProjectCode Code from Project where isnull(Active,'')<>'N' and ProjectCode in(13) Order By ProjectCode", MainCon, "")
        Else
            cboProject = FillComboBox(cboProject, "select ProjectName Name,ProjectCode Code from Project where isnull(Active,'')<>'N' Order By ProjectCode", MainCon, "")
        End If
        If cboProject.Items.Count > 0 Then
            cboProject.Text = cboProject.Items(0)
        ElseIf cboProject.Items.Count = 1 Then
            cboProject.Text = cboProject.Items(0)
            cboProject_KeyDown(cboProject, E1)
        Else
            MsgBox("Project Name Empty")
        End If

        ' CmdAdd_Click is called directly with SKClick, so its work is done before the book number
        ' is copied into TxtBookNoV.
        CmdAdd.Focus()
        CmdAdd_Click(CmdAdd, SKClick)

        TxtBookNoV.Text = TxtBookNo.Text

        ' The import list holds distinct Remarks values from Params rows that are not marked 'N'.
        CboImport = FillComboBoxNormal(CboImport, "Select distinct Remarks Name from Params where isnull(Active,'')<>'N' Order by Name", MainCon, "")
        FillView("Y")
        SkTimer.Enabled = True

    End Sub

    Private Sub cboProject_Enter(sender As System.Object, e As System.EventArgs) Handles cboProject.Enter
        BackColorSk(sender, 1)
    End Sub

    ''' <summary>
    ''' F1 refills the project list with the same company-code rule that Load uses.
    ''' </summary>
    Private Sub cboProject_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles cboProject.KeyDown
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
            ' Single quotes in Node_Id are doubled so the value stays inside the SQL literal. The
            ' cash counter key handler then runs with E1 even when no counter matched.
            CboCashCounter = FillComboBox(CboCashCounter, "select CashCounter Name,CashcounterCode Code from CashCounter where isnull(Active,'')<>'N' and isnull(Node_id,'')='" & Replace(Trim(Node_Id), "'", "''") & "'", MainCon, "")
            If CboCashCounter.Items.Count > 0 Then
                CboCashCounter.Text = CboCashCounter.Items(0)
            End If
            CboCashCounter_KeyDown(CboCashCounter, E1)
        End If
    End Sub
    Private Sub DtptranDate_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles DtpTranDate.KeyDown
        Dim ssql As SqlClient.SqlDataReader

        ' Enter copies the date without its time into DtpRDate and refuses any date later than the
        ' main form's server date.
        If e.KeyCode = Keys.Enter Then
            DtpRDate.Value = Format(DtpTranDate.Value, "dd/MMM/yyyy")
            If DtpRDate.Value > MainForm.DtpServerDate.Value Then
                MsgBox("Not Accept Future Date ", MsgBoxStyle.OkOnly) : DtpTranDate.Focus() : Exit Sub
            End If
            ' Only the first BControl row is read. JobCardNo plus one becomes the number; when
            ' JobCardNo is null, the textbox keeps its earlier text. A null YearControl gives an
            ' empty YearNo.
            ssql = SKDATA("Select * from " & TRANDB & ".Dbo.BControl ", MainCon)
            If ssql.Read Then
                If ssql("JobCardNo") IsNot DBNull.Value Then
                    TxtJobCardNo.Text = ssql("JobCardNo") + 1
                End If
                YearNo = IIf(ssql("YearControl") & "" = "", "", ssql("YearControl"))
            End If
            If ssql.IsClosed = False Then ssql.Close()
            ' Example: JobCardNo 41, YearNo "A" and branch "Main`3" give "JOB42-A3". Mid takes the
            ' text after the first backtick and Val reads its number. Without a backtick, InStr
            ' returns 0, so Val reads the whole name.
            TxtJobCardNo.Text = "JOB" & TxtJobCardNo.Text & "-" & ((YearNo)) & Val(Trim(Mid(CboBranch.Text, InStr(Trim(CboBranch.Text), "`") + 1)))
            DtpRDate.Value = Format(DtpTranDate.Value, "dd/MMM/yyyy")
            If DtpRDate.Value > MainForm.DtpServerDate.Value Then
                MsgBox("Not Accept Future Date ", MsgBoxStyle.OkOnly) : DtpTranDate.Focus() : Exit Sub
            End If

            TxtName.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            ' Escape hides GroupBox2 and moves focus to Msf.
            GroupBox2.Visible = False : Msf.Focus()
        End If
    End Sub

End Class
