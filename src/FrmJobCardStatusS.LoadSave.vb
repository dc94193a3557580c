' Records that a job card is ready: it fills the selection lists, checks the entries, then updates
' the job card row and can queue a text message. Load sets the date formats, fills the cash
' counter and project lists, runs the Add handler and starts the timer. Pressing Enter moves
' through project, cash counter and transaction date, and the date is checked against the main
' form's server date before job cards for the chosen branch are listed. SAV checks the choices and
' three ParamControl codes, then writes through two connections, each with its own transaction.
' Combo texts carry their numeric code after a backtick, which Mid and InStr pull out.
Imports System.ComponentModel
Imports C1.Win.C1FlexGrid
Imports System.Threading
Imports System.Data.SqlClient
Partial Public Class FrmJobCardStatusS
    Inherits System.Windows.Forms.Form

    Private Sub FrmJobCardStatusS_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.DtpTranDate.CustomFormat = "dd/MMM/yyyy   hh : mm tt"
        Me.DtpDeliveryDate.CustomFormat = "dd/MMM/yyyy   hh : mm tt"
        ' The current time is assigned as a formatted string and converted back to a date on
        ' assignment, so any seconds are dropped.
        Me.DtpDeliveryDate.Value = Now.ToString("dd/MMM/yyyy   hh : mm tt")
        Me.DtpDeliveryDate.Value = Now.ToString("dd/MMM/yyyy   hh : mm tt")
        ' Unchecking the box leaves Value set, and SAV reads Value whether or not the box is
        ' checked.
        Me.DtpDeliveryDate.Checked = False
        ' At first the list holds every active cash counter; pressing Enter on the project box
        ' later limits it to this node's counters.
        Me.CboCashCounter = FillComboBox(Me.CboCashCounter, "select CashCounter Name,CashcounterCode Code from CashCounter where isnull(Active,'')<>'N' ", conset.MainCon, "")
        Me.Width = 1027
        Me.Height = 768

        Me.Left = 0
        Me.Top = 0
        Me.KeyPreview = True


        ' The company code is trimmed and upper-cased before comparison, so "srr13 " matches. For
        ' the listed codes, the project list is limited to one project code.
        If (UCase(Trim(conset.compcode)) = "SRR09" Or UCase(Trim(conset.compcode)) = "SRR13" Or UCase(Trim(conset.compcode)) = "SRR14" Or UCase(Trim(conset.compcode)) = "SRR15" Or UCase(Trim(conset.compcode)) = "SRR16" Or UCase(Trim(conset.compcode)) = "SRR17" Or UCase(Trim(conset.compcode)) = "SRR18" Or UCase(Trim(conset.compcode)) = "SRR19" Or UCase(Trim(conset.compcode)) = "SRR20" Or UCase(Trim(conset.compcode)) = "SRR21" Or UCase(Trim(conset.compcode)) = "SRR22" Or UCase(Trim(conset.compcode)) = "SRR23") Then
            Me.cboProject = FillComboBox(Me.cboProject, "select ProjectName Name,ProjectCode Code from Project where isnull(Active,'')<>'N' and ProjectCode in(13) Order By ProjectCode", conset.MainCon, "")
        Else
            Me.cboProject = FillComboBox(Me.cboProject, "select ProjectName Name,ProjectCode Code from Project where isnull(Active,'')<>'N' Order By ProjectCode", conset.MainCon, "")
        End If

        ' The first project is selected by setting the text only, so the cash-counter refill that
        ' the Enter key runs does not happen during load.
        If Me.cboProject.Items.Count > 0 Then
            Me.cboProject.Text = Me.cboProject.Items.Item(0)
        ElseIf Me.cboProject.Items.Count = 1 Then
            Me.cboProject.Text = Me.cboProject.Items.Item(0)
            Me.cboProject_KeyDown(Me.cboProject, E1)
        Else
            MsgBox("Project Name Empty")
        End If
        Me.CmdAdd.Focus()
        ' Runs the Add button's handler directly, with SKClick as its event arguments, before the
        ' timer is enabled.
        Me.CmdAdd_Click(Me.CmdAdd, SKClick)
        SkTimer.Enabled = True

    End Sub

    Private Sub cboProject_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboProject.Enter

        BackColorSk(sender, 1)

    End Sub
    Private Sub cboProject_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboProject.KeyDown
        ' F1 reloads the project list using the same company-code rule as Load.
        If e.KeyCode = Keys.F1 Then
            If (UCase(Trim(conset.compcode)) = "SRR09" Or UCase(Trim(conset.compcode)) = "SRR13" Or UCase(Trim(conset.compcode)) = "SRR14" Or UCase(Trim(conset.compcode)) = "SRR15" Or UCase(Trim(conset.compcode)) = "SRR16" Or UCase(Trim(conset.compcode)) = "SRR17" Or UCase(Trim(conset.compcode)) = "SRR18" Or UCase(Trim(conset.compcode)) = "SRR19" Or UCase(Trim(conset.compcode)) = "SRR20" Or UCase(Trim(conset.compcode)) = "SRR21" Or UCase(Trim(conset.compcode)) = "SRR22" Or UCase(Trim(conset.compcode)) = "SRR23") Then
                Me.cboProject = FillComboBox(Me.cboProject, "select ProjectName Name,ProjectCode Code from Project where isnull(Active,'')<>'N' and ProjectCode in(13) Order By ProjectCode", conset.MainCon, "")
            Else
                Me.cboProject = FillComboBox(Me.cboProject, "select ProjectName Name,ProjectCode Code from Project where isnull(Active,'')<>'N' Order By ProjectCode", conset.MainCon, "")
            End If
            If Me.cboProject.Items.Count > 0 Then
                Me.cboProject.Text = Me.cboProject.Items.Item(0)
            Else
                MsgBox("Project Name Empty")
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter limits the cash counters to those whose Node_id equals the current Node_Id,
            ' with quotes doubled. It then passes control on by calling the cash counter's KeyDown
            ' handler with E1.
            Me.CboCashCounter = FillComboBox(Me.CboCashCounter, "select CashCounter Name,CashcounterCode Code from CashCounter where isnull(Active,'')<>'N' and isnull(Node_id,'')='" & Replace(Trim(Node_Id), "'", "''") & "'", conset.MainCon, "")
            If Me.CboCashCounter.Items.Count > 0 Then
                Me.CboCashCounter.Text = Me.CboCashCounter.Items.Item(0)
            End If

            Me.CboCashCounter_KeyDown(Me.CboCashCounter, E1)
        End If
    End Sub

    Private Sub DtptranDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DtpTranDate.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' DtpRDate keeps only the date part, so the time of day is dropped before the
            ' comparison with the server date.
            Me.DtpRDate.Value = Format(Me.DtpTranDate.Value, "dd/MMM/yyyy")
            If Me.DtpRDate.Value > MainForm.DtpServerDate.Value Then
                MsgBox("Not Accept Future Date ")
                Me.DtpTranDate.Focus()
                Exit Sub
            End If

            If Me.DtpRDate.Value > MainForm.DtpServerDate.Value Then
                MsgBox("Not Accept Future Date ")
                Me.DtpTranDate.Focus()
                Exit Sub
            End If
            Me.CboJobCardNo.Enabled = True
            ' The branch code is the text after the first backtick. For "Main`3", InStr gives 5,
            ' Mid from 6 yields "3" and Val gives 3. With no backtick, InStr gives 0, Mid returns
            ' the whole name and Val gives 0. Job cards marked de='Y' are left out.
            Me.CboJobCardNo = FillComboBoxNormal(Me.CboJobCardNo, "Select Distinct JobCardNo Name,JobCardRecIssno Code from JobWorks where isnull(de,'')<>'Y' and Branch=" & Val(Trim(Mid(Me.CboBranch.Text, InStr(Trim(Me.CboBranch.Text), "`") + 1))) & " Order by Code", conset.TranCon, "")
            Me.CboJobCardNo.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Checks the entries, asks for confirmation, and then writes the ready details for the
    ''' selected job card.
    ''' </summary>
    Private Sub SAV()
        Me.DtpRDate.Value = Format(Me.DtpTranDate.Value, "dd/MMM/yyyy")
        If Me.DtpRDate.Value > MainForm.DtpServerDate.Value Then
            MsgBox("Not Accept Future Date ")
            Me.DtpTranDate.Focus()
            Exit Sub
        End If
        ' A branch or project text with no numeric code after the backtick gives 0 and stops the
        ' save.
        If Val(Trim(Mid(Me.CboBranch.Text, InStr(Trim(Me.CboBranch.Text), "`") + 1))) = 0 Then
            MsgBox("Invalid Branch")
            Exit Sub
        End If
        If Val(Trim(Mid(Me.cboProject.Text, InStr(Trim(Me.cboProject.Text), "`") + 1))) = 0 Then
            MsgBox("Invalid Project")
            Exit Sub
        End If
        ' The cash counter only needs some text after the backtick; it does not have to be
        ' numeric.
        If Trim(Mid(Me.CboCashCounter.Text, InStr(Trim(Me.CboCashCounter.Text), "`") + 1)) = "" Then
            MsgBox("Invalid CashCounter")
            Exit Sub
        End If
        Dim CreditCode, CashCode As Double
        Dim TransStep As Integer
        Dim CusCode As Double
        Dim JobCardAcCode As Double
        Dim JobCardNo As Long
        Dim RefNo As Double
        Dim ParamValue As String = ""
        ' Each of the three codes must be a nonzero number in ParamControl. The first one that is
        ' missing stops the save and shows FrmMsgBox, set up through the MsgMessage, MsgTitle and
        ' MsgShow globals.
        ParamValue = SKPARAMCONTROL("JOBCARDACCODE", "ParamLong")
        If Val(ParamValue) = 0 Then
            MsgMessage = "Please Set JOBCARDACCODE in ParamControl"
            MsgTitle = "S.Solsatro"
            MsgShow = "1"
            FrmMsgBox.ShowDialog()
            Exit Sub
        End If
        JobCardAcCode = Val(ParamValue)
        ParamValue = ""
        ParamValue = SKPARAMCONTROL("CASHCODE", "ParamLong")
        If Val(ParamValue) = 0 Then
            MsgMessage = "Please Set CASHCODE in ParamControl"
            MsgTitle = "S.Solsatro"
            MsgShow = "1"
            FrmMsgBox.ShowDialog()
            Exit Sub
        End If
        CashCode = Val(ParamValue)
        ParamValue = ""
        ParamValue = SKPARAMCONTROL("CREDITCODE", "ParamLong")
        If Val(ParamValue) = 0 Then
            MsgMessage = "Please Set CREDITCODE in ParamControl"
            MsgTitle = "S.Solsatro"
            MsgShow = "1"
            FrmMsgBox.ShowDialog()
            Exit Sub
        End If
        CreditCode = Val(ParamValue)
        ParamValue = ""
        CusCode = Val(Me.TxtCusCode.Text)
        If MsgBox("Do You Want Save", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "S.Solsatro") = MsgBoxResult.Yes Then
            Me.CmdSave.Enabled = False
            ' From here on, any runtime error jumps to ErrSave. TransStep tells that handler
            ' whether the transactions were begun.
            On Error GoTo ErrSave
            TransStep = 0
            ' These defaults of 1 apply when BControl has no row or holds nulls. Otherwise each
            ' value is the stored counter plus one, so a stored RefNo of 41 gives 42.
            JobCardNo = 1
            RefNo = 1
            YearNo = ""
            Dim MainConn As SqlConnection
            Dim MainTrans As SqlTransaction
            Dim Reader As SqlDataReader = SKDATA("Select * from BControl", TranCon)
            If Reader.Read() Then
                If Reader("RefNo") IsNot DBNull.Value Then
                    RefNo = Reader("RefNo") + 1
                End If
                If Reader("JobCardNo") IsNot DBNull.Value Then
                    JobCardNo = Reader("JobCardNo") + 1
                End If
                ' YearNo becomes empty when YearControl is null or blank, because a null joined
                ' with "" gives "".
                YearNo = IIf(Reader("YearControl") & "" = "", "", Reader("YearControl"))
            End If
            If Not Reader.IsClosed Then
                Reader.Close()
            End If
            MainConn = New SqlConnection(MainStr)
            Dim TranReader As SqlDataReader
            Dim MainCmd, TranCmd As SqlCommand
            Dim SmsValues As String
            Dim TranConn As New SqlConnection(TranStr)
            MainConn.Open()
            TranConn.Open()
            ' A sysobjects query is run and closed on each connection before any transaction
            ' starts.
            MainCmd = New SqlCommand("Select * from sysobjects", MainConn)
            Reader = MainCmd.ExecuteReader()
            If Not Reader.IsClosed Then
                Reader.Close()
            End If
            TranCmd = New SqlCommand("select * from sysobjects", TranConn)
            TranReader = TranCmd.ExecuteReader()
            If Not TranReader.IsClosed Then
                TranReader.Close()
            End If
            MainTrans = MainConn.BeginTransaction()
            Dim TranTrans As SqlTransaction = TranConn.BeginTransaction()
            TransStep = 1
            MainCmd.Transaction = MainTrans
            TranCmd.Transaction = TranTrans
            ' This no-op update locks BControl rows inside TranTrans until commit or rollback, so
            ' other updates of BControl wait until then.
            TranCmd.CommandText = "Update Bcontrol set RefNo=RefNo"
            TranCmd.ExecuteNonQuery()
            ' The staff name is upper-cased with quotes doubled. ReadyDate stores the date only
            ' and ReadyTime stores date and time. MakCharge is formatted to two decimals, so
            ' "1250.5" becomes 1250.50 and an empty box becomes 0.00.
            StrColumn = "ReadyStaff='" & Replace(UCase(Trim(Me.CboStaff.Text)), "'", "''") & "',"
            StrColumn = StrColumn & "Readydate='" & Format(Me.DtpDeliveryDate.Value, "dd/MMM/yyyy") & "',"
            StrColumn = StrColumn & "ReadyTime='" & Format(Me.DtpDeliveryDate.Value, "dd/MMM/yyyy hh:mm tt") & "',"
            StrColumn = StrColumn & "MakCharge=" & Format(Val(Me.TxtFinalAmt.Text), "0.00") & ","
            StrColumn = StrColumn & "Readyupdate='" & Now.ToString("dd/MMM/yyyy") & "',"
            StrColumn = StrColumn & "Readyupstaff=" & Val(Trim(frmSKSUNMAIN.lblusercode.Text)) & ","
            ' The time parts are not zero-padded, so 9:05:03 is written as "9:5:3".
            StrColumn = StrColumn & "Readyuptime='" & Now.Hour & ":" & Now.Minute & ":" & Now.Second & "' "
            ' Only rows for this card number and branch that are not marked de='Y' are updated. If
            ' no row matches, no error is raised.
            TranCmd.CommandText = "Update JobWorks Set " & StrColumn & " where JobCardNo='" & Replace(Trim(Me.CboJobCardNo.Text), "'", "''") & "' and Branch=" & Val(Trim(Mid(Me.CboBranch.Text, InStr(Trim(Me.CboBranch.Text), "`") + 1))) & " and isnull(de,'')<>'Y' "
            TranCmd.ExecuteNonQuery()
            CustomerMobile = Trim(Me.TxtCellNo.Text)
            ' A message is queued only when the trimmed number is 10 to 12 characters long; digits
            ' are not checked.
            If Len(Trim(CustomerMobile)) >= 10 And Len(Trim(CustomerMobile)) <= 12 Then
                StrColumn = "Message"
                ' The message text uses the transaction date, not the delivery date.
                SmsValues = "'Your Mobile Ready Booking No: " & Replace(Trim(Me.CboJobCardNo.Text), "'", "''") & " Ready Date : " & Format(Me.DtpTranDate.Value, "dd/MMM/yyyy hh:mm tt")
                SmsValues = SmsValues & " By drareLia, Contact : 00000 00000'"
                StrColumn = StrColumn & ",INSERTDATE"
                SmsValues = SmsValues & ",'" & Now.ToString("dd/MMM/yyyy") & "'"
                StrColumn = StrColumn & ",INSERTTIME"
                SmsValues = SmsValues & ",'" & Now.Hour & ":" & Now.Minute & ":" & Now.Second & "'"
                StrColumn = StrColumn & ",SEND"
                SmsValues = SmsValues & ",'N'"
                StrColumn = StrColumn & ",PORTNO"
                SmsValues = SmsValues & ",''"
                StrColumn = StrColumn & ",Node_Id"
                SmsValues = SmsValues & ",'" & Replace(Trim(Node_Id), "'", "''") & "'"
                StrColumn = StrColumn & ",CUSCODE"
                StrColumn = StrColumn & ",Mobile"
                SmsValues = SmsValues & "," & CusCode
                SmsValues = SmsValues & ",'" & Replace(Trim(CustomerMobile), "'", "''") & "'"
                ' The row goes into MAINDB's SMSTable, named by database, but it runs through
                ' TranCmd, so it is part of TranTrans. SEND is 'N', PORTNO is empty and CUSCODE is
                ' written unquoted.
                TranCmd.CommandText = "insert into " & MAINDB & ".Dbo.SMSTable(" & StrColumn & ") values (" & SmsValues & ")"
                TranCmd.ExecuteNonQuery()
            End If
' Reached by falling through after the last statement or through an error; a non-empty
' Err.Description rolls back any open transactions and closes both connections before anything is
' committed, then clears it.
ErrSave:
            If Trim(Err.Description) <> "" Then
                ' Both transactions are rolled back only once they have begun. An error raised
                ' earlier just closes the connections.
                If TransStep = 1 Then
                    TranTrans.Rollback()
                    MainTrans.Rollback()
                End If
                If TranConn IsNot Nothing Then TranConn.Close()
                If MainConn IsNot Nothing Then MainConn.Close()
                MsgBox(Err.Description)
                Err.Description = ""
                Exit Sub
            End If
            ' With the handler turned off, an error during commit is raised directly instead of
            ' jumping back to ErrSave.
            On Error GoTo 0
            ' TranTrans commits first, then MainTrans.
            TranTrans.Commit()
            MainTrans.Commit()
            TranConn.Close()
            MainConn.Close()
            CusCode = 0
            ' Overwrites a print-parameter file in SKCurDir. Each label is padded to 12 characters
            ' so the colons line up: "RefNo" plus 7 spaces and "YearControl" plus 1 space are both
            ' 12.
            FileOpen(1, SKCurDir & "\IxvaRioPrint.txt", OpenMode.Output, OpenAccess.Write, OpenShare.Default, Len(1))
            PrintLine(1, "RefNo" & Space(7) & ":" & Val(RefNo))
            PrintLine(1, "RecIssNo" & Space(4) & ":" & Val(JobCardNo))
            PrintLine(1, "BillType" & Space(4) & ":I")
            PrintLine(1, "YearControl" & Space(1) & ":" & Trim(YearNo))
            PrintLine(1, "BillDate" & Space(4) & ":" & Format(Me.DtpTranDate.Value, "dd/MMM/yyyy"))
            FileClose(1)
            ' Sets the message globals for the print question, with "No" as the starting
            ' MsgReturn, and then runs the Add handler.
            MsgReturn = "No"
            MsgMessage = "Do You Want Print ?"
            MsgTitle = "S.Solsatro"
            MsgShow = "2"
            MsgFocus = "1"
            Me.CmdAdd_Click(Me.CmdAdd, SKClick)
        Else
            ' Reached when the user answers No to the save question; nothing is written.
            MsgBox("No Record Save")
        End If
    End Sub

    Private Sub RecPrint()
    End Sub

    ''' <summary>
    ''' Exit minimises the form instead of closing it, shows MainForm.Picture1 and calls
    ''' MainForm.ViewSet.
    ''' </summary>
    Private Sub CmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdExit.Click
        MainForm.Picture1.Visible = True
        Me.WindowState = FormWindowState.Minimized

        MainForm.ViewSet()

    End Sub

    ''' <summary>
    ''' Clears the customer and device fields and hides cusflx. Branch, project, cash counter, job
    ''' card, staff and the dates keep their values.
    ''' </summary>
    Private Sub cls()
        Me.TxtFinalAmt.Text = ""
        Me.TxtName.Text = ""
        Me.TxtAddress1.Text = ""
        Me.TxtAddress2.Text = ""
        Me.TxtAddress3.Text = ""
        Me.CboArea.Text = ""
        Me.CboCity.Text = ""
        Me.TxtAdvance.Text = ""
        Me.TxtCellNo.Text = ""
        Me.TxtCo.Text = ""
        Me.TxtCusCode.Text = ""
        Me.TxtDoorNo.Text = ""
        Me.TxtEstAmount.Text = ""
        Me.TxtPanNo.Text = ""
        Me.TxtPhone.Text = ""
        Me.TxtPincode.Text = ""
        Me.CboBrand.Text = ""
        Me.CboIMEINo.Text = ""
        Me.CboCompalaints.Text = ""
        Me.CboModel.Text = ""
        Me.CboRemarks.Text = ""
        Me.cusflx.Visible = False
    End Sub
End Class
