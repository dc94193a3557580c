' Handles returning a job card: the user presses Enter to move from project to cash counter to
' branch, picks a date and an open job card, and SAV then records the job's return details. The
' key handlers call the next control's KeyDown handler directly, so each stage fills the next
' combo box and moves focus on. SAV writes through two connections, each with its own transaction,
' and commits both or rolls both back. When the mobile number is long enough, SAV also queues an
' SMS row in the same transaction. CmdAdd_Click resets the form after a save and starts the chain
' again.
Imports System
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Data.SqlClient
Imports System.Data.OleDb
Partial Public Class FrmJobCardReturnEntry
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' F1 reloads the project list and selects its first entry. Enter loads this node's cash
    ''' counters and passes on to the cash-counter handler, which acts only when the key it receives
    ''' is Enter.
    ''' </summary>
    Private Sub cboProject_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboProject.KeyDown


        If e.KeyCode = Keys.F1 Then

            ' For the listed company codes, the project list is limited to project code 13. Every
            ' other company sees all active projects.
            If UCase(Trim(compcode)) = "SRR09" Or UCase(Trim(compcode)) = "SRR13" Or UCase(Trim(compcode)) = "SRR14" Or UCase(Trim(compcode)) = "SRR15" Or UCase(Trim(compcode)) = "SRR16" Or UCase(Trim(compcode)) = "SRR17" Or UCase(Trim(compcode)) = "SRR18" Or UCase(Trim(compcode)) = "SRR19" Or UCase(Trim(compcode)) = "SRR20" Or UCase(Trim(compcode)) = "SRR21" Or UCase(Trim(compcode)) = "SRR22" Or UCase(Trim(compcode)) = "SRR23" Then
                cboProject = FillComboBox(cboProject, "select ProjectName Name,ProjectCode Code from Project where isnull(Active,'')<>'N' and ProjectCode in(13) Order By ProjectCode", MainCon, "")
            Else
                cboProject = FillComboBox(cboProject, "select ProjectName Name,ProjectCode Code from Project where isnull(Active,'')<>'N' Order By ProjectCode", MainCon, "")
            End If

            ' After a reload the first project is preselected, so pressing Enter straight away
            ' continues with a usable project.
            If cboProject.Items.Count > 0 Then
                cboProject.Text = cboProject.Items(0)
            Else
                MsgBox("Project Name Empty")
            End If
        Else
            If e.KeyCode = Keys.Enter Then
                ' Cash counters are filtered by the current Node_Id, so each terminal sees only
                ' its own counters.
                CboCashCounter = FillComboBox(CboCashCounter, "select CashCounter Name,CashcounterCode Code from CashCounter where isnull(Active,'')<>'N' and isnull(Node_id,'')='" & Trim(Node_Id) & "'", MainCon, "")
                If CboCashCounter.Items.Count > 0 Then
                    CboCashCounter.Text = CboCashCounter.Items(0)
                End If
                CboCashCounter_KeyDown(CboCashCounter, E1)
            End If
        End If
    End Sub

    Private Sub DtptranDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DtpTranDate.KeyDown

        If e.KeyCode = Keys.Enter Then
            ' Formatting through "dd/MMM/yyyy" and assigning back drops the time of day before the
            ' check against the server date.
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
            ' Lists only job cards that are not deleted and have neither a ready date nor a return
            ' date, for the branch code taken from after the backtick in the branch text. For
            ' example, "Main`3" gives InStr 5, so Mid starts at 6, giving "3" and branch 3.
            CboJobCardNo = FillComboBoxNormal(CboJobCardNo, "Select Distinct JobCardNo Name,JobCardRecIssno Code from JobWorks where isnull(de,'')<>'Y' and isnull(ReadyDate,'')=''  and isnull(ReturnDate,'')='' and Branch=" & Val(Trim(Mid(CboBranch.Text, InStr(Trim(CboBranch.Text), "`") + 1))) & " Order by Code", TranCon, "")
            CboJobCardNo.Focus()

        End If

    End Sub

    ''' <summary>
    ''' Validates the selections, loads three account codes from ParamControl, asks for
    ''' confirmation, then updates JobWorks and may queue an SMS inside the paired transactions. Any
    ''' failed check exits before a connection is opened.
    ''' </summary>
    Private Sub SAV()
        DtpRDate.Value = Format(DtpTranDate.Value, "dd/MMM/yyyy")
        If DtpRDate.Value > MainForm.DtpServerDate.Value Then
            MsgBox("Not Accept Future Date ")
            DtpTranDate.Focus()
            Exit Sub
        End If
        ' The same after-backtick parse is used for branch and project. Text with no backtick
        ' makes InStr return 0, so Mid takes the whole text, and Val of a plain name such as
        ' "Main" is 0, which is rejected.
        If Val(Trim(Mid(CboBranch.Text, InStr(Trim(CboBranch.Text), "`") + 1))) = 0 Then
            MsgBox("Invalid Branch")
            Exit Sub
        End If
        If Val(Trim(Mid(cboProject.Text, InStr(Trim(cboProject.Text), "`") + 1))) = 0 Then
            MsgBox("Invalid Project")
            Exit Sub
        End If
        If Trim(Mid(CboCashCounter.Text, InStr(Trim(CboCashCounter.Text), "`") + 1)) = "" Then
            MsgBox("Invalid CashCounter")
            Exit Sub
        End If
        Dim Rno As Integer
        Dim JobNo As Long
        Dim RefNo As Double
        Dim CreditCode As Double
        Dim CashCode As Double
        Dim JobAcCode As Double
        Dim TmpStr As String = ""

        ' Each of the three ParamControl codes must parse to a non-zero number. Otherwise a
        ' message dialog explains which setting is missing and the save stops.
        TmpStr = SKPARAMCONTROL("JOBCARDACCODE", "ParamLong")
        If Val(TmpStr) = 0 Then
            MsgMessage = "Please Set JOBCARDACCODE in ParamControl"
            MsgTitle = "S.Solsatro"
            MsgShow = "1"
            My.Forms.FrmMsgBox.ShowDialog()
            Exit Sub
        End If
        JobAcCode = Val(TmpStr)
        TmpStr = ""
        TmpStr = SKPARAMCONTROL("CASHCODE", "ParamLong")
        If Val(TmpStr) = 0 Then
            MsgMessage = "Please Set CASHCODE in ParamControl"
            MsgTitle = "S.Solsatro"
            MsgShow = "1"
            My.Forms.FrmMsgBox.ShowDialog()
            Exit Sub
        End If
        CashCode = Val(TmpStr)
        TmpStr = ""
        TmpStr = SKPARAMCONTROL("CREDITCODE", "ParamLong")
        If Val(TmpStr) = 0 Then
            MsgMessage = "Please Set CREDITCODE in ParamControl"
            MsgTitle = "S.Solsatro"
            MsgShow = "1"
            My.Forms.FrmMsgBox.ShowDialog()
            Exit Sub
        End If
        CreditCode = Val(TmpStr)
        TmpStr = ""
        Dim tmpCusCode As Double
        tmpCusCode = Val(TxtCusCode.Text)
        ' Save is disabled from here on. Only the failure path below re-enables it.
        If MsgBox("Do You Want Save", vbYesNo + vbQuestion, "S.Solsatro") = vbYes Then
            CmdSave.Enabled = False
            On Error GoTo EDOUT
            Dim SqlCommandMain As SqlCommand
            Dim SqlCommandTran As SqlCommand
            Dim AcMain As SqlConnection
            Dim ACTran As SqlConnection
            Dim SqlDataReaderMain As SqlDataReader
            Dim SqlDataReaderTran As SqlDataReader
            Dim TranMain As SqlTransaction
            Dim TranTran As SqlTransaction
            Rno = 0
            ' Between here and the transaction start, error trapping is off, so a failure reading
            ' BControl or opening a connection raises normally instead of jumping to EDOUT, where
            ' the transactions would not exist yet.
            On Error GoTo 0
            JobNo = 1
            RefNo = 1
            YearNo = ""
            ' BControl is read on TranCon before any transaction begins. RefNo and JobCardNo
            ' default to 1 and otherwise take the stored value plus one.
            SqlDataReaderMain = SKDATA("Select * from BControl", TranCon)
            If SqlDataReaderMain.Read = True Then
                If SqlDataReaderMain("RefNo") Is DBNull.Value = False Then
                    RefNo = SqlDataReaderMain("RefNo") + 1
                End If
                If SqlDataReaderMain("JobCardNo") Is DBNull.Value = False Then
                    JobNo = SqlDataReaderMain("JobCardNo") + 1
                End If
                YearNo = IIf(SqlDataReaderMain("YearControl") & "" = "", "", SqlDataReaderMain("YearControl"))
            End If
            If SqlDataReaderMain.IsClosed = False Then SqlDataReaderMain.Close()
            AcMain = New SqlConnection(MainStr)
            ACTran = New SqlConnection(TranStr)
            AcMain.Open()
            ACTran.Open()
            SqlCommandMain = New SqlCommand("Select * from sysobjects", AcMain)
            SqlDataReaderMain = SqlCommandMain.ExecuteReader
            If SqlDataReaderMain.IsClosed = False Then SqlDataReaderMain.Close()
            SqlCommandTran = New SqlCommand("select * from sysobjects", ACTran)
            SqlDataReaderTran = SqlCommandTran.ExecuteReader
            If SqlDataReaderTran.IsClosed = False Then SqlDataReaderTran.Close()

            TranMain = AcMain.BeginTransaction
            TranTran = ACTran.BeginTransaction
            Rno = 1
            ' From here every error jumps to EDOUT, and the open transactions make a rollback
            ' possible.
            On Error GoTo EDOUT

            SqlCommandMain.Transaction = TranMain
            SqlCommandTran.Transaction = TranTran

            ' This update writes the BControl row back unchanged, inside TranTran, before the job
            ' card is touched.
            SqlCommandTran.CommandText = "Update Bcontrol set RefNo=RefNo"
            SqlCommandTran.ExecuteNonQuery()


            ' Staff name and job card number go in as parameters. The dates, amount and user code
            ' are formatted straight into the SQL text.
            SqlCommandTran.Parameters.AddWithValue("@ReturnStaff", UCase(Trim(CboStaff.Text)))
            StrColumn = "ReturnStaff=@ReturnStaff,"
            ' Return date and time come from DtpReadyDate, as does the SMS text below.
            StrColumn = StrColumn & "Returndate='" & Format(DtpReadyDate.Value, "dd/MMM/yyyy") & "',"
            StrColumn = StrColumn & "ReturnTime='" & Format(DtpReadyDate.Value, "dd/MMM/yyyy hh:mm tt") & "',"
            StrColumn = StrColumn & "MakCharge=" & Format(Val(TxtFinalAmt.Text), "0.00") & ","
            StrColumn = StrColumn & "Returnupdate='" & Now.ToString("dd/MMM/yyyy") & "',"
            StrColumn = StrColumn & "Returnupstaff=" & Val(Trim(My.Forms.frmSKSUNMAIN.lblusercode.Text)) & ","
            ' The time is built without zero padding. For example, 09:05:07 is stored as "9:5:7".
            StrColumn = StrColumn & "Returnuptime='" & Now.Hour & ":" & Now.Minute & ":" & Now.Second & "' "

            SqlCommandTran.Parameters.AddWithValue("@JobCardNo", Trim(CboJobCardNo.Text))
            ' The update matches on job card number and branch and skips rows marked deleted. If
            ' nothing matches, it affects no rows and raises no error.
            SqlCommandTran.CommandText = "Update JobWorks Set " & StrColumn & " where JobCardNo=@JobCardNo and Branch=" & Val(Trim(Mid(CboBranch.Text, InStr(Trim(CboBranch.Text), "`") + 1))) & " and isnull(de,'')<>'Y' "
            SqlCommandTran.ExecuteNonQuery()
            CustomerMobile = Trim(TxtCellNo.Text)
            ' An SMS is queued only when the trimmed number is 10 to 12 characters long. For
            ' example, "9876543210" qualifies and "98765" is skipped.
            If Len(Trim(CustomerMobile)) >= 10 And Len(Trim(CustomerMobile)) <= 12 Then

                StrColumn = "Message"
                TmpStr = "Your Mobile Return Booking No: " & Trim(CboJobCardNo.Text) & " Return Date : " & Format(DtpReadyDate.Value, "dd/MMM/yyyy hh:mm tt")
                TmpStr = TmpStr & " By drareLia, Contact : 90000 12345"
                ' StrColumn and TmpStr are built in step, so the column list and the value list
                ' must stay in the same order: Message, INSERTDATE, INSERTTIME, SEND, SenderID,
                ' PORTNO, Node_Id, CUSCODE, Mobile. SEND starts as 'N'.
                SqlCommandTran.Parameters.AddWithValue("@Message", TmpStr)
                TmpStr = "@Message"
                StrColumn = StrColumn & ",INSERTDATE"
                TmpStr = TmpStr & ",'" & Now.ToString("dd/MMM/yyyy") & "'"
                StrColumn = StrColumn & ",INSERTTIME"
                TmpStr = TmpStr & ",'" & Now.Hour & ":" & Now.Minute & ":" & Now.Second & "'"
                StrColumn = StrColumn & ",SEND"
                TmpStr = TmpStr & ",'N'"
                StrColumn = StrColumn & ",SenderID"
                TmpStr = TmpStr & ",'ZenmeTo'"
                StrColumn = StrColumn & ",PORTNO"
                TmpStr = TmpStr & ",''"
                StrColumn = StrColumn & ",Node_Id"
                TmpStr = TmpStr & ",'" & Trim(Node_Id) & "'"
                StrColumn = StrColumn & ",CUSCODE"
                StrColumn = StrColumn & ",Mobile"
                TmpStr = TmpStr & "," & tmpCusCode
                SqlCommandTran.Parameters.AddWithValue("@Mobile", Trim(CustomerMobile))
                TmpStr = TmpStr & ",@Mobile"
                ' The SMS table sits in the MAINDB database but is written through the Tran
                ' connection, so the SMS row commits or rolls back together with the JobWorks
                ' update.
                SqlCommandTran.CommandText = "insert into " & MAINDB & ".Dbo.SMSTable(" & StrColumn & ") values (" & TmpStr & ")"
                SqlCommandTran.ExecuteNonQuery()
            End If
' Success also falls through to this label. An empty Err.Description means nothing failed, so both
' transactions commit. Otherwise both roll back, both connections close, and the error text is
' cleared so the next save starts clean.
EDOUT:
            If Trim(Err.Description) <> "" Then
                TranTran.Rollback()
                TranMain.Rollback()
                ACTran.Close()
                AcMain.Close()
                CmdSave.Enabled = True
                MsgBox(Err.Description)
                Err.Description = ""
                Exit Sub
            End If
            TranTran.Commit()
            TranMain.Commit()
            ACTran.Close()
            AcMain.Close()
            tmpCusCode = 0
            MsgBox("Update Success")
            ' After a successful save, the form is cleared for the next entry through the Add
            ' handler.
            CmdAdd_Click(CmdAdd, SKClick)

        Else
            MsgBox("No Record Save")

        End If
    End Sub


    Private Sub RecPrint()

    End Sub

    ''' <summary>
    ''' Minimizes the form instead of closing it, so its state and lists stay loaded, and restores
    ''' the main form's picture and view.
    ''' </summary>
    Private Sub CmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdExit.Click
        MainForm.Picture1.Visible = True
        Me.WindowState = FormWindowState.Minimized
        Call MainForm.ViewSet()
    End Sub


    ''' <summary>
    ''' Clears the customer and device fields. The project, cash counter, branch and job-card
    ''' selections are kept, so CmdAdd_Click can reuse them.
    ''' </summary>
    Private Sub cls()
        TxtFinalAmt.Text = ""
        TxtName.Text = ""
        TxtAddress1.Text = ""
        TxtAddress2.Text = ""
        TxtAddress3.Text = ""
        TxtAdvance.Text = ""
        TxtCellNo.Text = ""
        TxtCo.Text = ""
        TxtCusCode.Text = ""
        TxtDoorNo.Text = ""
        TxtEstAmount.Text = ""
        TxtPanNo.Text = ""
        TxtPhone.Text = ""
        TxtPincode.Text = ""
        CboBrand.Text = ""
        CboIMEINo.Text = ""
        CboCompalaints.Text = ""
        CboModel.Text = ""
        CboRemarks.Text = ""
        cusflx.Visible = False
    End Sub

    Private Sub CmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdAdd.Click
        Call cls()

        ' Both date pickers restart at the current date and time.
        DtpTranDate.Value = Now.ToString("dd/MMM/yyyy   hh : mm tt")
        DtpReadyDate.Value = Now.ToString("dd/MMM/yyyy   hh : mm tt")
        EntMode = 1
        ' A single project is selected automatically and the chain moves on to cash counters. With
        ' several, the list opens for the user to choose. An empty list is loaded once more before
        ' the form reports "Invalid Project".
        If cboProject.Items.Count = 1 Then
            cboProject.Text = cboProject.Items(0)
            CboCashCounter = FillComboBox(CboCashCounter, "select CashCounter Name,CashcounterCode Code from CashCounter where isnull(Active,'')<>'N' and isnull(Node_id,'')='" & Trim(Node_Id) & "'", MainCon, "")
            If CboCashCounter.Items.Count > 0 Then
                CboCashCounter.Text = CboCashCounter.Items(0)
            End If
            CboCashCounter_KeyDown(CboCashCounter, E1)
        Else
            If cboProject.Items.Count = 0 Then
                cboProject = FillComboBox(cboProject, "select ProjectName Name,ProjectCode Code from Project where isnull(Active,'')<>'N' Order By ProjectCode", MainCon, "")
                If cboProject.Items.Count = 1 Then
                    cboProject.Text = cboProject.Items(0)
                    CboCashCounter = FillComboBox(CboCashCounter, "select CashCounter Name,CashcounterCode Code from CashCounter where isnull(Active,'')<>'N' and isnull(Node_id,'')='" & Trim(Node_Id) & "'", MainCon, "")
                    If CboCashCounter.Items.Count > 0 Then
                        CboCashCounter.Text = CboCashCounter.Items(0)
                    End If
                    CboCashCounter_KeyDown(CboCashCounter, E1)
                ElseIf cboProject.Items.Count = 0 Then
                    MsgBox("Invalid Project")
                    Exit Sub
                Else
                    cboProject.Focus()
                    ' Sending F4 to the focused combo box opens its drop-down list.
                    SendKeys.Send("{F4}")
                End If
            Else
                cboProject.Focus()
                SendKeys.Send("{F4}")
            End If
        End If
    End Sub

    Private Sub CboCashCounter_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboCashCounter.Enter
        Call BackColorSk(CType(sender, Object), 1)
    End Sub

    Private Sub CboCashCounter_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboCashCounter.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Trim(CboCashCounter.Text) <> "" Then
                ' For company codes SRR09 and SRR15, an existing branch choice moves straight on.
                ' Otherwise the branches come from MULTYBRANCHCODE, which is used as an IN list,
                ' or from DefaultBranch when that text is empty, and the list is opened for the
                ' user.
                If UCase(Trim(compcode)) = "SRR09" Or UCase(Trim(compcode)) = "SRR15" Then
                    If Trim(CboBranch.Text) <> "" Then
                        Call CboBranch_KeyDown(CboBranch, e)
                        Exit Sub
                    Else

                        If Trim(CboBranch.Text) = "" Then
                            CboBranch = FillComboBox1(CboBranch, "Select Branch Name,BranchCode Code from Branch where isnull(active,'')<>'N' and BranchCode in(" & IIf(Trim(SKPARAMCONTROL("MULTYBRANCHCODE", "ParamText")) = "", Val(DefaultBranch), Trim(SKPARAMCONTROL("MULTYBRANCHCODE", "ParamText"))) & ") ", MainCon, "", 1)
                        End If

                        CboBranch.Focus()
                        SendKeys.Send("{F4}")
                        Exit Sub
                    End If
                Else
                    If Trim(CboBranch.Text) = "" Then
                        ' If DEFAULTBRANCHCODE is zero, every active branch is listed by name.
                        ' Otherwise only that branch code is listed.
                        CboBranch = FillComboBox(CboBranch, IIf(Val(Trim(SKPARAMCONTROL("DEFAULTBRANCHCODE", "PARAMLONG"))) = 0, "select Branch Name,BranchCode Code from Branch where isnull(active,'')<>'N' order by Branch", "select Branch Name,BranchCode Code,1 Rno from Branch where isnull(active,'')<>'N' and branchcode in(" & Val(Trim(SKPARAMCONTROL("DEFAULTBRANCHCODE", "PARAMLONG"))) & ") order by rno"), MainCon, "")
                    End If
                    ' Several branches leave the choice to the user. A single branch is selected
                    ' and passed on. An empty list asks for a branch to be created.
                    If CboBranch.Items.Count > 1 Then
                        Exit Sub
                    ElseIf CboBranch.Items.Count = 1 Then
                        CboBranch.Text = CboBranch.Items(0)
                        Call CboBranch_KeyDown(CboBranch, E1)
                    Else
                        MsgBox("Please Create Branch")
                    End If
                End If
            Else
                MsgBox("Please Fill CashCounter")
                CboCashCounter.Focus()
                SendKeys.Send("{F4}")
            End If
        Else

        End If

    End Sub

    ''' <summary>
    ''' Sets BackColor through late binding on Object, so any control with that property works.
    ''' Pattern 1 gives aqua, and every other value gives white.
    ''' </summary>
    Public Sub BackColorSk(ByVal Str As Object, ByVal Pattern As Integer)
        If Pattern = 1 Then
            Str.backcolor = Color.Aqua
        Else
            Str.backcolor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' Highlights the branch combo box when it gets focus.
    ''' </summary>
    Private Sub CboBranch_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboBranch.Enter
        Call BackColorSk(CType(sender, Object), 1)
    End Sub


End Class
