' Keyboard handlers for the project box and the transaction date on the job card form. F1 on the
' project box loads the active projects. Enter loads the cash counters for the current node and
' passes on to the cash counter handler. Enter on the date rejects any date after the main form's
' server date. It then builds the next job card number and moves focus to the name box.
Imports System.Data.SqlClient
Partial Public Class FrmJobCardEntry
    Inherits System.Windows.Forms.Form

    Private Sub cboProject_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboProject.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' These compcode values see only project code 13; every other company sees all
            ' projects not marked inactive.
            If UCase(Trim(compcode)) = "SRR09" Or UCase(Trim(compcode)) = "SRR13" Or UCase(Trim(compcode)) = "SRR14" Or UCase(Trim(compcode)) = "SRR15" Or UCase(Trim(compcode)) = "SRR16" Or UCase(Trim(compcode)) = "SRR17" Or UCase(Trim(compcode)) = "SRR18" Or UCase(Trim(compcode)) = "SRR19" Or UCase(Trim(compcode)) = "SRR20" Or UCase(Trim(compcode)) = "SRR21" Or UCase(Trim(compcode)) = "SRR22" Or UCase(Trim(compcode)) = "SRR23" Then
                cboProject = FillComboBox(cboProject, "select ProjectName Name,ProjectCode Code from Project where isnull(Active,'')<>'N' and ProjectCode in(13) Order By ProjectCode", MainCon, "")
            Else
                cboProject = FillComboBox(cboProject, "select ProjectName Name,ProjectCode Code from Project where isnull(Active,'')<>'N' Order By ProjectCode", MainCon, "")
            End If
            If cboProject.Items.Count > 0 Then
                cboProject.Text = cboProject.Items.Item(0)
            Else
                MsgBox("Project Name Empty")
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            ' Quotes in Node_Id are doubled so the SQL literal stays intact.
            CboCashCounter = FillComboBox(CboCashCounter, "select CashCounter Name,CashcounterCode Code from CashCounter where isnull(Active,'')<>'N' and isnull(Node_id,'')='" & Replace(Trim(Node_Id), "'", "''") & "'", MainCon, "")
            If CboCashCounter.Items.Count > 0 Then
                CboCashCounter.Text = CboCashCounter.Items.Item(0)
            End If
            ' Passes E1 as it stands to the cash counter key handler.
            CboCashCounter_KeyDown(CboCashCounter, E1)
        End If
    End Sub
    Private Sub DtptranDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DtpTranDate.KeyDown
        If e.KeyCode = Keys.Enter Then

            ' The date is cut to day precision before it is compared with the server date.
            DtpRDate.Value = Format(DtpTranDate.Value, "dd/MMM/yyyy")
            If DtpRDate.Value > My.Forms.MainForm.DtpServerDate.Value Then
                MsgBox("Not Accept Future Date ", MsgBoxStyle.OkOnly)
                DtpTranDate.Focus()
                Exit Sub
            End If

            Dim RRdr As SqlDataReader
            RRdr = SKDATA("Select * from " & TRANDB & ".Dbo.BControl ", MainCon)
            If RRdr.Read Then
                If RRdr("JobCardNo") IsNot DBNull.Value Then
                    ' The next number is the stored JobCardNo plus one; if it is null, the textbox
                    ' keeps its earlier text.
                    TxtJobCardNo.Text = RRdr("JobCardNo") + 1
                End If
                YearNo = IIf((RRdr("YearControl") & "") = "", "", RRdr("YearControl"))
            End If
            If (RRdr.IsClosed = False) Then RRdr.Close()

            ' Example: control number 41, YearNo "24", branch "Main`2" gives "JOB42-242". Without
            ' a backtick, Val of the whole branch text is used.
            TxtJobCardNo.Text = "JOB" & TxtJobCardNo.Text & "-" & YearNo & Val(Trim(Mid(CboBranch.Text, InStr(Trim(CboBranch.Text), "`") + 1)))
            DtpRDate.Value = Format(DtpTranDate.Value, "dd/MMM/yyyy")
            If DtpRDate.Value > My.Forms.MainForm.DtpServerDate.Value Then
                MsgBox("Not Accept Future Date ", MsgBoxStyle.OkOnly)
                DtpTranDate.Focus()
                Exit Sub
            End If
            TxtName.Focus()
        End If
    End Sub

End Class
