' Records that a job card's work is ready. It fills the pick lists, checks the chosen branch,
' project and cash counter, and writes the ready details to the JobWorks row. When the mobile
' number has a plausible length it also queues an SMS row, with both writes held in transactions
' on two connections. Load fills the lists and calls CmdAdd_Click to reset the form. Enter on the
' project list loads this node's cash counters, and Enter on the transaction date checks it
' against the server date and loads the branch's open job cards. SAV does the save, then writes a
' small print file and resets the form through CmdAdd_Click again.
Imports System.Management
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic
Partial Public Class FrmJobCardStatus
    Inherits System.Windows.Forms.Form

    Private Sub FrmJobCardStatus_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Both pickers show a 12-hour time with AM/PM, so the delivery date keeps its time of day,
        ' which SAV later writes as ReadyTime.
        DtpTranDate.CustomFormat = "dd/MMM/yyyy   hh : mm tt"
        DtpDeliveryDate.CustomFormat = "dd/MMM/yyyy   hh : mm tt"
        DtpDeliveryDate.Value = Now.ToString("dd/MMM/yyyy   hh : mm tt")
        DtpDeliveryDate.Value = Now.ToString("dd/MMM/yyyy   hh : mm tt")
        DtpDeliveryDate.Checked = False
        ' Cash counters are first loaded without a node filter; pressing Enter on the project list
        ' narrows them to the current Node_Id.
        CboCashCounter = FillComboBox(CboCashCounter, "select CashCounter Name,CashcounterCode Code from CashCounter where isnull(Active,'')<>'N' ", MainCon, "")
        Me.Width = 1027
        Me.Height = 768
        Me.Left = 0
        Me.Top = 0
        Me.KeyPreview = True
        ' For the fixed list of company codes compared here, the project list is limited to
        ' project code 13; every other company sees all active projects.
        If UCase(Trim(compcode)) = "SRR09" Or UCase(Trim(compcode)) = "SRR13" Or UCase(Trim(compcode)) = "SRR14" Or UCase(Trim(compcode)) = "SRR15" Or UCase(Trim(compcode)) = "SRR16" Or UCase(Trim(compcode)) = "SRR17" Or UCase(Trim(compcode)) = "SRR18" Or UCase(Trim(compcode)) = "SRR19" Or UCase(Trim(compcode)) = "SRR20" Or UCase(Trim(compcode)) = "SRR21" Or UCase(Trim(compcode)) = "SRR22" Or UCase(Trim(compcode)) = "SRR23" Then
            cboProject = FillComboBox(cboProject, "select ProjectName Name,ProjectCode Code from Project where isnull(Active,'')<>'N' and ProjectCode in(13) Order By ProjectCode", MainCon, "")
        Else
            cboProject = FillComboBox(cboProject, "select ProjectName Name,ProjectCode Code from Project where isnull(Active,'')<>'N' Order By ProjectCode", MainCon, "")
        End If
        ' The first project in the list is preselected so that SAV's project check can pass
        ' without the user picking one.
        If cboProject.Items.Count > 0 Then
            cboProject.Text = cboProject.Items(0)
        ElseIf cboProject.Items.Count = 1 Then
            cboProject.Text = cboProject.Items(0)
            cboProject_KeyDown(cboProject, E1)
        Else
            MsgBox("Project Name Empty")
        End If
        CmdAdd.Focus()
        ' Starts the form in add mode by running the Add button's handler directly, with SKClick
        ' as its event arguments.
        Call CmdAdd_Click(CmdAdd, SKClick)
        SkTimer.Enabled = True
    End Sub

    Private Sub cboProject_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboProject.Enter
        BackColorSk(sender, 1)
    End Sub

    ''' <summary>
    ''' F1 reloads the project list with the same company-code rule as Load. Enter reloads the cash
    ''' counters for this node, selects the first one if there is any, and passes the keystroke on
    ''' to the cash-counter handler.
    ''' </summary>
    Private Sub cboProject_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboProject.KeyDown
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
            ' Single quotes in Node_Id are doubled so the value stays inside its SQL string
            ' literal.
            CboCashCounter = FillComboBox(CboCashCounter, "select CashCounter Name,CashcounterCode Code from CashCounter where isnull(Active,'')<>'N' and isnull(Node_id,'')='" & Replace(Trim(Node_Id), "'", "''") & "'", MainCon, "")
            If CboCashCounter.Items.Count > 0 Then
                CboCashCounter.Text = CboCashCounter.Items(0)
            End If
            CboCashCounter_KeyDown(CboCashCounter, E1)
        End If
    End Sub

    Private Sub DtptranDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DtpTranDate.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Formatting to a day-only string drops the time, so a date later today is not counted
            ' as a future date when compared with the server date.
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
            ' The branch code is the text after the backtick. For example, "Main`3" gives InStr 5,
            ' Mid from 6 gives "3", and Val gives 3. Only job cards not flagged de='Y' are listed,
            ' one entry per JobCardNo, ordered by code.
            CboJobCardNo = FillComboBoxNormal(CboJobCardNo, "Select Distinct JobCardNo Name,JobCardRecIssno Code from JobWorks where isnull(de,'')<>'Y' and Branch=" & Val(Trim(Mid(CboBranch.Text, InStr(Trim(CboBranch.Text), "`") + 1))) & " Order by Code", TranCon, "")
            CboJobCardNo.Focus()
        End If
    End Sub

    Private Sub SAV()
        DtpRDate.Value = Format(DtpTranDate.Value, "dd/MMM/yyyy")
        If DtpRDate.Value > MainForm.DtpServerDate.Value Then
            MsgBox("Not Accept Future Date ")
            DtpTranDate.Focus()
            Exit Sub
        End If
        ' With no backtick, InStr returns 0 and Mid takes the whole text. For "Main", Val returns
        ' 0 and the save is refused. The project check below works the same way.
        If Val(Trim(Mid(CboBranch.Text, InStr(Trim(CboBranch.Text), "`") + 1))) = 0 Then
            MsgBox("Invalid Branch")
            Exit Sub
        End If
        If Val(Trim(Mid(cboProject.Text, InStr(Trim(cboProject.Text), "`") + 1))) = 0 Then
            MsgBox("Invalid Project")
            Exit Sub
        End If
        ' The cash counter is only checked for a non-blank code and is not converted with Val, so
        ' a non-numeric code is accepted.
        If Trim(Mid(CboCashCounter.Text, InStr(Trim(CboCashCounter.Text), "`") + 1)) = "" Then
            MsgBox("Invalid CashCounter")
            Exit Sub
        End If
        Dim CreditCode, CashCode As Double

        Dim I As Integer
        Dim BrsRecTot As Double
        Dim J As Long
        Dim JunaCurCheque As Double
        Dim S As String = ""
        Dim JobCode As Double
        S = ""
        Dim AcCode As Double
        Dim TmpCheckNo As Double
        Dim RecIssNo As Long
        Dim Refno As Double
        Dim BillNo As String = ""
        ' Each of the three ParamControl values must be non-zero. Otherwise the shared message
        ' dialog is shown and nothing is saved.
        S = SKPARAMCONTROL("JOBCARDACCODE", "ParamLong")
        If Val(S) = 0 Then
            MsgMessage = "Please Set JOBCARDACCODE in ParamControl"
            MsgTitle = "R.Mohan"
            MsgShow = "1"
            FrmMsgBox.ShowDialog()
            Exit Sub
        Else
            JobCode = Val(S)
        End If
        S = ""
        S = SKPARAMCONTROL("CASHCODE", "ParamLong")
        If Val(S) = 0 Then
            MsgMessage = "Please Set CASHCODE in ParamControl"
            MsgTitle = "R.Mohan"
            MsgShow = "1"
            FrmMsgBox.ShowDialog()
            Exit Sub
        Else
            CashCode = Val(S)
        End If
        S = ""
        S = SKPARAMCONTROL("CREDITCODE", "ParamLong")
        If Val(S) = 0 Then
            MsgMessage = "Please Set CREDITCODE in ParamControl"
            MsgTitle = "R.Mohan"
            MsgShow = "1"
            FrmMsgBox.ShowDialog()
            Exit Sub
        Else
            CreditCode = Val(S)
        End If
        S = ""
        ' The customer code is taken as a number here and is written into the SMS row's CUSCODE
        ' column.
        TmpCheckNo = Val(TxtCusCode.Text)
        If MsgBox("Do You Want Save", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "R.Mohan") = MsgBoxResult.Yes Then
            CmdSave.Enabled = False
            On Error GoTo ErrPart
            I = 0
            On Error GoTo 0
            J = 1
            Refno = 1
            YearNo = ""
            ' The RefNo and JobCardNo counters come from BControl, each plus one, or 1 when the
            ' column is null or no row exists. For example, a RefNo of 41 gives 42. These values
            ' are only written to the print file.
            Dim MainDr As SqlDataReader = SKDATA("Select * from BControl", TranCon)
            If MainDr.Read Then
                If Not MainDr("RefNo") Is DBNull.Value Then
                    Refno = MainDr("RefNo") + 1
                End If
                If Not MainDr("JobCardNo") Is DBNull.Value Then
                    J = MainDr("JobCardNo") + 1
                End If
                YearNo = IIf(MainDr("YearControl") & "" = "", "", MainDr("YearControl"))
            End If
            If Not MainDr.IsClosed Then
                MainDr.Close()
            End If
            Dim MainConn As New SqlConnection(MainStr)
            Dim TranConn As New SqlConnection(TranStr)
            MainConn.Open()
            TranConn.Open()
            Dim Das As SqlCommand
            Dim Da As SqlCommand
            Das = New SqlCommand("Select * from sysobjects", MainConn)
            MainDr = Das.ExecuteReader
            If Not MainDr.IsClosed Then
                MainDr.Close()
            End If
            Da = New SqlCommand("select * from sysobjects", TranConn)
            Dim TrnDr As SqlDataReader = Da.ExecuteReader()
            If Not TrnDr.IsClosed Then
                TrnDr.Close()
            End If
            Dim vTrnMain As SqlTransaction
            ' Each connection gets its own transaction, so the JobWorks update and the SMS insert
            ' are committed or rolled back together at ErrPart.
            vTrnMain = MainConn.BeginTransaction
            Dim vTrn As SqlTransaction
            vTrn = TranConn.BeginTransaction
            I = 1
            On Error GoTo ErrPart
            Das.Transaction = vTrnMain
            Da.Transaction = vTrn
            ' This rewrites each BControl row with its own value inside the transaction. The rows
            ' stay locked until commit or rollback.
            Da.CommandText = "Update Bcontrol set RefNo=RefNo"

            Da.ExecuteNonQuery()

            Dim MainTran As String
            StrColumn = "ReadyStaff=@ReadyStaff,"
            StrColumn = StrColumn & "Readydate='" & Format(DtpDeliveryDate.Value, "dd/MMM/yyyy") & "',"
            StrColumn = StrColumn & "ReadyTime='" & Format(DtpDeliveryDate.Value, "dd/MMM/yyyy hh:mm tt") & "',"
            ' The final amount is stored with two decimals; for example, "12.5" becomes 12.50, and
            ' blank text becomes 0.00.
            StrColumn = StrColumn & "MakCharge=" & Format(Val(TxtFinalAmt.Text), "0.00") & ","
            StrColumn = StrColumn & "Readyupdate='" & Now.ToString("dd/MMM/yyyy") & "',"
            StrColumn = StrColumn & "Readyupstaff=" & Val(Trim(frmSKSUNMAIN.lblusercode.Text)) & ","
            StrColumn = StrColumn & "Readyuptime='" & Now.Hour & ":" & Now.Minute & ":" & Now.Second & "' "

            ' The update touches only the rows for this job card number in the chosen branch that
            ' are not flagged de='Y'. Staff name and job card number are passed as parameters.
            Da.CommandText = "Update JobWorks Set " & StrColumn & " where JobCardNo=@JobCardNo and Branch=" & Val(Trim(Mid(CboBranch.Text, InStr(Trim(CboBranch.Text), "`") + 1))) & " and isnull(de,'')<>'Y' "
            Da.Parameters.AddWithValue("@ReadyStaff", UCase(Trim(CboStaff.Text)))
            Da.Parameters.AddWithValue("@JobCardNo", Trim(CboJobCardNo.Text))
            Da.ExecuteNonQuery()

            CustomerMobile = Trim(TxtCellNo.Text)
            ' The SMS is queued only when the trimmed mobile number has 10 to 12 characters
            ' inclusive. Any other length skips the insert and still commits the update.
            If Len(Trim(CustomerMobile)) >= 10 And Len(Trim(CustomerMobile)) <= 12 Then
                StrColumn = "Message"
                Dim varmessage As String
                ' The message text is joined inside SQL from a literal and @JobCardNo. That
                ' parameter was added to this same command for the JobWorks update and is reused
                ' here, so the parameter collection must not be cleared between the two
                ' statements.
                varmessage = "'Your Mobile Ready Booking No: ' + @JobCardNo + ' Ready Date : " & Format(DtpTranDate.Value, "dd/MMM/yyyy hh:mm tt")
                varmessage = varmessage & " By QuickFix Mobiles, Contact : 00000 00000'"
                StrColumn = StrColumn & ",INSERTDATE"
                varmessage = varmessage & ",'" & Now.ToString("dd/MMM/yyyy") & "'"
                StrColumn = StrColumn & ",INSERTTIME"
                varmessage = varmessage & ",'" & Now.Hour & ":" & Now.Minute & ":" & Now.Second & "'"
                StrColumn = StrColumn & ",SEND"
                varmessage = varmessage & ",'N'"
                StrColumn = StrColumn & ",PORTNO"
                varmessage = varmessage & ",''"
                StrColumn = StrColumn & ",Node_Id"
                varmessage = varmessage & ",@NodeId"
                StrColumn = StrColumn & ",CUSCODE"
                StrColumn = StrColumn & ",Mobile"
                varmessage = varmessage & "," & TmpCheckNo & ""
                varmessage = varmessage & ",@Mobile"
                ' The row goes into the SMS table of the main database, named through MAINDB, with
                ' SEND set to 'N' and a blank port number.
                Da.CommandText = "insert into " & MAINDB & ".Dbo.SMSTable(" & StrColumn & ") values (" & varmessage & ")"
                Da.Parameters.AddWithValue("@NodeId", Trim(Node_Id))
                Da.Parameters.AddWithValue("@Mobile", Trim(CustomerMobile))
                Da.ExecuteNonQuery()
            End If
' Both the error path and the normal path reach this label. A non-empty error description means an
' earlier statement failed: both transactions are rolled back, the connections are closed and the
' description is cleared. Otherwise both are committed.
ErrPart:
            If Trim(Err.Description) <> "" Then
                vTrn.Rollback()
                vTrnMain.Rollback()
                TranConn.Close()
                MainConn.Close()
                MsgBox(Err.Description)
                Err.Description = ""
                Exit Sub
            End If
            On Error GoTo 0
            vTrn.Commit()
            vTrnMain.Commit()
            TranConn.Close()
            MainConn.Close()
            TmpCheckNo = 0
            ' The print file is overwritten on each save. Labels are padded with spaces to 12
            ' characters so the colons line up, for example "RefNo" plus 7 spaces and
            ' "YearControl" plus 1.
            FileOpen(1, SKCurDir & "\SupTravelsPrint.txt", OpenMode.Output, OpenAccess.Write, , Len(1))
            PrintLine(1, "RefNo" & Space(7) & ":" & Val(Refno))
            PrintLine(1, "RecIssNo" & Space(4) & ":" & Val(J))
            PrintLine(1, "BillType" & Space(4) & ":" & "I")
            PrintLine(1, "YearControl" & Space(1) & ":" & Trim(YearNo))
            PrintLine(1, "BillDate" & Space(4) & ":" & Format(DtpTranDate.Value, "dd/MMM/yyyy"))
            FileClose(1)

            ' These set the shared message fields for a two-button print prompt that defaults to
            ' "No", before the form is reset for the next entry.
            MsgReturn = "No"
            MsgMessage = "Do You Want Print ?"
            MsgTitle = "R.Mohan"
            MsgShow = "2"
            MsgFocus = "1"
            Call CmdAdd_Click(CmdAdd, SKClick)
        Else
            MsgBox("No Record Save")
        End If
    End Sub

    Private Sub RecPrint()

    End Sub
    ''' <summary>
    ''' Exit minimizes the form instead of closing it, shows the main form's picture again and calls
    ''' ViewSet to update the main view.
    ''' </summary>
    Private Sub CmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdExit.Click
        MainForm.Picture1.Visible = True
        Me.WindowState = FormWindowState.Minimized
        MainForm.ViewSet()
    End Sub

    ''' <summary>
    ''' Clears the customer and device fields and hides cusflx. The branch, project, cash counter,
    ''' job card and date controls are left unchanged.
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
End Class
