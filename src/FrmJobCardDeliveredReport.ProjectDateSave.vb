' Marks a job card as ready: the operator picks project, cash counter, transaction date, branch
' and job card, and the save routine stamps that job card row with ready details, queues a
' customer text message when the mobile number looks valid, and writes a small print parameter
' file. Entry is keyboard-driven: Enter on the project box loads cash counters and chains on, and
' Enter on the transaction date checks it against the server date and loads the branch's job card
' numbers. The save opens two connections, each with its own transaction, and commits or rolls
' both back at one error label. After a commit the add handler clears the fields and reloads
' defaults.
Partial Public Class FrmJobCardDeliveredReport
    Inherits System.Windows.Forms.Form

    Public WithEvents CmdAdd As System.Windows.Forms.Button

    ''' <summary>
    ''' Runs each time the project box gains focus, passing the control and 1 to BackColorSk.
    ''' </summary>
    Private Sub cboProject_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboProject.Enter
        BackColorSk(sender, 1)
    End Sub

    ''' <summary>
    ''' F1 reloads the project list; Enter moves on by loading cash counters for this node and
    ''' chaining into the cash counter's own key handler with E1.
    ''' </summary>
    Private Sub cboProject_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboProject.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' For the listed company codes, the list holds only active projects whose code is 13;
            ' any other company code gets every active project.
            If UCase(Trim(compcode)) = "SRR09" Or UCase(Trim(compcode)) = "SRR13" Or UCase(Trim(compcode)) = "SRR14" Or UCase(Trim(compcode)) = "SRR15" Or UCase(Trim(compcode)) = "SRR16" Or UCase(Trim(compcode)) = "SRR17" Or UCase(Trim(compcode)) = "SRR18" Or UCase(Trim(compcode)) = "SRR19" Or UCase(Trim(compcode)) = "SRR20" Or UCase(Trim(compcode)) = "SRR21" Or UCase(Trim(compcode)) = "SRR22" Or UCase(Trim(compcode)) = "SRR23" Then
                cboProject = FillComboBox(cboProject, "select ProjectName Name,ProjectCode Code from Project where isnull(Active,'')<>'N' and ProjectCode in(13) Order By ProjectCode", MainCon, "")
            Else
                cboProject = FillComboBox(cboProject, "select ProjectName Name,ProjectCode Code from Project where isnull(Active,'')<>'N' Order By ProjectCode", MainCon, "")
            End If
            ' The first project is preselected, so an F1 reload always leaves a project chosen
            ' unless the query returned nothing.
            If cboProject.Items.Count > 0 Then cboProject.Text = cboProject.Items(0) Else MsgBox("Project Name Empty")
        ElseIf e.KeyCode = Keys.Enter Then
            ' Cash counters are filtered by the current Node_Id, so each node sees only its own
            ' active counters.
            CboCashCounter = FillComboBox(CboCashCounter, "select CashCounter Name,CashcounterCode Code from CashCounter where isnull(Active,'')<>'N' and isnull(Node_id,'')='" & Trim(Node_Id) & "'", MainCon, "")
            If CboCashCounter.Items.Count > 0 Then CboCashCounter.Text = CboCashCounter.Items(0)
            CboCashCounter_KeyDown(CboCashCounter, E1)
        End If
    End Sub

    Private Sub DtptranDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DtpTranDate.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Formatting as a date string drops the time part, so DtpRDate holds midnight of the
            ' chosen day before it is compared with the server date.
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
            ' Lists job cards that have a DeliveryDate and whose de flag isn't 'Y', for the branch
            ' code taken from the text after the backtick, e.g. "Main`3" gives InStr 5, Mid from
            ' 6, branch 3; text with no backtick gives Val of the whole text, usually 0.
            CboJobCardNo = FillComboBoxNormal(CboJobCardNo, "Select Distinct JobCardNo Name,JobCardRecIssno Code from JobWorks where isnull(de,'')<>'Y' and isnull(DeliveryDate,'')<>'' and Branch=" & Val(Trim(Mid(CboBranch.Text, InStr(Trim(CboBranch.Text), "`") + 1))) & " Order by Code", TranCon, "")
            CboJobCardNo.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Validates the form and parameters, then updates the JobWorks row and optionally inserts an
    ''' SMS row inside transactions on two connections; errors jump to ErrLabel, which rolls back,
    ''' while success falls through the same label and commits.
    ''' </summary>
    Private Sub SAV()
        Dim CusCode As Double
        Dim PosCode As Double
        Dim CreditCode As Double
        Dim Tcode As String = ""
        Dim Ref As String
        Dim JobCode As Double
        Dim JobRIno As Long
        Dim JobUNO As Double
        Dim ErrCode As Integer

        Ref = ""

        DtpRDate.Value = Format(DtpTranDate.Value, "dd/MMM/yyyy")
        If DtpRDate.Value > MainForm.DtpServerDate.Value Then
            MsgBox("Not Accept Future Date ")
            DtpTranDate.Focus()
            Exit Sub
        End If
        ' Branch and project need a nonzero number after the backtick, but the cash counter only
        ' needs nonblank text there.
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

        ' All three account codes must be set to a nonzero number in ParamControl; the first one
        ' missing stops the save before any database work starts.
        Tcode = SKPARAMCONTROL("JOBCARDACCODE", "ParamLong")
        If Val(Tcode) = 0 Then
            MsgMessage = "Please Set JOBCARDACCODE in ParamControl"
            MsgTitle = "Demo Software"
            MsgShow = "1"
            FrmMsgBox.ShowDialog()
            Exit Sub
        Else
            JobCode = Val(Tcode)
        End If
        Tcode = ""
        Tcode = SKPARAMCONTROL("CASHCODE", "ParamLong")
        If Val(Tcode) = 0 Then
            MsgMessage = "Please Set CASHCODE in ParamControl"
            MsgTitle = "Demo Software"
            MsgShow = "1"
            FrmMsgBox.ShowDialog()
            Exit Sub
        Else
            PosCode = Val(Tcode)
        End If
        Tcode = ""
        Tcode = SKPARAMCONTROL("CREDITCODE", "ParamLong")
        If Val(Tcode) = 0 Then
            MsgMessage = "Please Set CREDITCODE in ParamControl"
            MsgTitle = "Demo Software"
            MsgShow = "1"
            FrmMsgBox.ShowDialog()
            Exit Sub
        Else
            CreditCode = Val(Tcode)
        End If
        Tcode = ""
        ' Val turns a blank or non-numeric customer code into 0, which is what the SMS row then
        ' records.
        CusCode = Val(TxtCusCode.Text)
        If MsgBox("Do You Want Save", vbYesNo + vbQuestion, "Demo Software") = vbYes Then
            CmdSave.Enabled = False
            On Error GoTo ErrLabel
            ErrCode = 0
            JobRIno = 1
            JobUNO = 1
            YearNo = ""
            Dim MCon As SqlClient.SqlConnection
            Dim TCon As SqlClient.SqlConnection
            Dim MDr As SqlClient.SqlDataReader
            Dim TDR As SqlClient.SqlDataReader
            Dim Mcmd As SqlClient.SqlCommand
            Dim Tcmd As SqlClient.SqlCommand
            Dim MTrans As SqlClient.SqlTransaction
            Dim TTrans As SqlClient.SqlTransaction
            Dim Lstr As String
            ' The next reference and job card numbers are the stored BControl values plus one (1
            ' when null); here they are only written into the print file, not stored back.
            MDr = SKDATA("Select * from BControl", TranCon)
            If MDr.Read = True Then
                If MDr("RefNo") IsNot DBNull.Value Then
                    JobUNO = MDr("RefNo") + 1
                End If
                If MDr("JobCardNo") IsNot DBNull.Value Then
                    JobRIno = MDr("JobCardNo") + 1
                End If
                YearNo = IIf(MDr("YearControl") & "" = "", "", MDr("YearControl"))
            End If
            If Not MDr.IsClosed Then MDr.Close()
            MCon = New SqlClient.SqlConnection(MainStr)
            TCon = New SqlClient.SqlConnection(TranStr)
            MCon.Open()
            TCon.Open()
            Mcmd = New SqlClient.SqlCommand("Select * from sysobjects", MCon)
            MDr = Mcmd.ExecuteReader
            If Not MDr.IsClosed Then MDr.Close()
            Tcmd = New SqlClient.SqlCommand("select * from sysobjects", TCon)
            TDR = Tcmd.ExecuteReader
            If Not TDR.IsClosed Then TDR.Close()
            MTrans = MCon.BeginTransaction
            TTrans = TCon.BeginTransaction
            ' ErrCode becomes 1 only once both transactions exist, so the error branch rolls back
            ' only when there is something to roll back.
            ErrCode = 1
            Mcmd.Transaction = MTrans
            Tcmd.Transaction = TTrans
            ' This update changes nothing but makes SQL Server hold locks on the BControl rows
            ' until the transaction commits or rolls back.
            Tcmd.CommandText = "Update Bcontrol set RefNo=RefNo"
            Tcmd.ExecuteNonQuery()
            ' Staff text is uppercased and single quotes are doubled so the name can sit inside
            ' the SQL string literal.
            StrColumn = "ReadyStaff='" & Replace(UCase(Trim(CboStaff.Text)), "'", "''") & "',"
            StrColumn = StrColumn & "Readydate='" & Format(DtpDeliveryDate.Value, "dd/MMM/yyyy") & "',"
            StrColumn = StrColumn & "ReadyTime='" & Format(DtpDeliveryDate.Value, "dd/MMM/yyyy hh:mm tt") & "',"
            ' Commas are dropped, Val turns non-numeric text into 0, and the value is written with two
            ' decimals, e.g. "1,250.5" becomes 1250.50.
            StrColumn = StrColumn & "MakCharge=" & Format(Val(Replace(TxtFinalAmt.Text, ",", "")), "0.00") & ","
            StrColumn = StrColumn + "Readyupdate='" & Now.ToString("dd/MMM/yyyy") & "',"
            StrColumn = StrColumn & "Readyupstaff=" & Val(Trim(frmSKSUNMAIN.lblusercode.Text)) & ","
            ' Hour, minute and second are not zero-padded, so 9:05:03 is stored as "9:5:3".
            StrColumn = StrColumn + "Readyuptime='" & CStr(Now.Hour) & ":" & CStr(Now.Minute) & ":" & CStr(Now.Second) & "' "
            ' Only the matching job card in the chosen branch whose de flag isn't 'Y' is updated;
            ' if none match, no row changes and the save still commits.
            Tcmd.CommandText = "Update JobWorks Set " + StrColumn + " where JobCardNo='" & Replace(Trim(CboJobCardNo.Text), "'", "''") & "' and Branch=" & Val(Trim(Mid(CboBranch.Text, InStr(Trim(CboBranch.Text), "`") + 1))) & " and isnull(de,'')<>'Y' "
            Tcmd.ExecuteNonQuery()

            CustomerMobile = Trim(TxtCellNo.Text)
            ' A message is queued only for numbers of 10 to 12 characters after trimming; any
            ' other length skips the SMS row without an error.
            If Len(Trim(CustomerMobile)) >= 10 And Len(Trim(CustomerMobile)) <= 12 Then
                StrColumn = "Message"
                Lstr = "'Your Mobile Ready Booking No: " & Replace(Trim(CboJobCardNo.Text), "'", "''") & " Ready Date : " & Format(DtpDeliveryDate.Value, "dd/MMM/yyyy hh:mm tt")
                Lstr = Lstr & " By Sample Mobile Care, Contact : 00000 00000'"
                StrColumn = StrColumn + ",INSERTDATE"
                Lstr = Lstr & ",'" & Now.ToString("dd/MMM/yyyy") & "'"
                StrColumn = StrColumn + ",INSERTTIME"
                Lstr = Lstr + ",'" & CStr(Now.Hour) & ":" & CStr(Now.Minute) & ":" & CStr(Now.Second) & "'"
                StrColumn = StrColumn + ",SEND"
                Lstr = Lstr + ",'N'"
                StrColumn = StrColumn + ",PORTNO"
                Lstr = Lstr + ",''"
                StrColumn = StrColumn + ",Node_Id"
                Lstr = Lstr + ",'" & Trim(Node_Id) & "'"
                StrColumn = StrColumn + ",CUSCODE"
                StrColumn = StrColumn + ",Mobile"
                Lstr = Lstr + "," & CusCode
                Lstr = Lstr + ",'" & Replace(Trim(CustomerMobile), "'", "''") & "'"
                ' Column names in StrColumn and values in Lstr are built in the same order, ending
                ' with CUSCODE then Mobile; the row goes into the SMSTable of the MAINDB database
                ' through the transaction connection, so it rolls back with the job card update.
                Tcmd.CommandText = "insert into " & MAINDB & ".Dbo.SMSTable(" + StrColumn + ") values (" + Lstr + ")"
                Tcmd.ExecuteNonQuery()
            End If
ErrLabel:
            ' A nonblank Err.Description is the only sign of failure, so it is cleared after
            ' display to keep later saves from rolling back.
            If Trim(Err.Description) <> "" Then
                If ErrCode = 1 Then TTrans.Rollback()
                If ErrCode = 1 Then MTrans.Rollback()
                MsgBox(Err.Description)
                Err.Description = ""
            Else
                TTrans.Commit()
                MTrans.Commit()
                CusCode = 0
                ' Labels are padded so every colon sits at column 13, e.g. "RefNo" plus 7 spaces
                ' and "YearControl" plus 1 space are both 12 characters.
                FileOpen(1, SKCurDir & "\SupTravelsPrint.txt", OpenMode.Output, OpenAccess.Write, , Len(1))
                PrintLine(1, "RefNo" & Space(7) & ":" & Val(JobUNO))
                PrintLine(1, "RecIssNo" & Space(4) & ":" & Val(JobRIno))
                PrintLine(1, "BillType" & Space(4) & ":" & "I")
                PrintLine(1, "YearControl" & Space(1) & ":" & Trim(YearNo))
                PrintLine(1, "BillDate" & Space(4) & ":" & Format(DtpTranDate.Value, "dd/MMM/yyyy"))
                FileClose(1)
                ' These message globals are only set here; the call that follows clears the form
                ' for the next entry.
                MsgReturn = "No"
                MsgMessage = "Do You Want Print ?"
                MsgTitle = "Demo Software"
                MsgShow = "2"
                MsgFocus = "1"
                Call CmdAdd_Click(CmdAdd, SKClick)
            End If
            If MCon IsNot Nothing Then MCon.Close()
            If TCon IsNot Nothing Then TCon.Close()
        Else
            MsgBox("No Record Save")
        End If
    End Sub

    Private Sub RecPrint()

    End Sub

    ''' <summary>
    ''' The form is minimized rather than closed, so its field values stay in place when it is shown
    ''' again.
    ''' </summary>
    Private Sub CmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdExit.Click
        MainForm.Picture1.Visible = True
        Me.WindowState = FormWindowState.Minimized
        MainForm.ViewSet()
    End Sub

    ''' <summary>
    ''' Clears the customer, device and amount fields and hides cusflx; project, branch, cash
    ''' counter and job card selections are kept.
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

    ''' <summary>
    ''' Resets the form for a new entry and sets EntMode to 1; the delivery date picker is left
    ''' unchecked until a date is chosen.
    ''' </summary>
    Private Sub CmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdAdd.Click
        cls()
        DtpTranDate.Value = Now.ToString("dd/MMM/yyyy   hh : mm tt")
        DtpDeliveryDate.Value = Now.ToString("dd/MMM/yyyy   hh : mm tt")
        DtpDeliveryDate.Checked = False
        EntMode = 1
        ' One loaded project is picked automatically and the flow moves on to cash counters;
        ' several projects leave focus on the box with the dropdown opened by F4.
        If cboProject.Items.Count = 1 Then
            cboProject.Text = cboProject.Items(0)
            CboCashCounter = FillComboBox(CboCashCounter, "select CashCounter Name,CashcounterCode Code from CashCounter where isnull(Active,'')<>'N' and isnull(Node_id,'')='" & Trim(Node_Id) & "'", MainCon, "")
            If CboCashCounter.Items.Count > 0 Then CboCashCounter.Text = CboCashCounter.Items(0)
            CboCashCounter_KeyDown(CboCashCounter, E1)
        Else
            ' An empty list is filled with the same company-code rule as the F1 handler, then
            ' handled again as one, none or several projects.
            If cboProject.Items.Count = 0 Then
                If UCase(Trim(compcode)) = "SRR09" Or UCase(Trim(compcode)) = "SRR13" Or UCase(Trim(compcode)) = "SRR14" Or UCase(Trim(compcode)) = "SRR15" Or UCase(Trim(compcode)) = "SRR16" Or UCase(Trim(compcode)) = "SRR17" Or UCase(Trim(compcode)) = "SRR18" Or UCase(Trim(compcode)) = "SRR19" Or UCase(Trim(compcode)) = "SRR20" Or UCase(Trim(compcode)) = "SRR21" Or UCase(Trim(compcode)) = "SRR22" Or UCase(Trim(compcode)) = "SRR23" Then
                    cboProject = FillComboBox(cboProject, "select ProjectName Name,ProjectCode Code from Project where isnull(Active,'')<>'N' and ProjectCode in(13) Order By ProjectCode", MainCon, "")
                Else
                    cboProject = FillComboBox(cboProject, "select ProjectName Name,ProjectCode Code from Project where isnull(Active,'')<>'N' Order By ProjectCode", MainCon, "")
                End If
                If cboProject.Items.Count = 1 Then
                    cboProject.Text = cboProject.Items(0)
                    CboCashCounter = FillComboBox(CboCashCounter, "select CashCounter Name,CashcounterCode Code from CashCounter where isnull(Active,'')<>'N' and isnull(Node_id,'')='" & Trim(Node_Id) & "'", MainCon, "")
                    If CboCashCounter.Items.Count > 0 Then CboCashCounter.Text = CboCashCounter.Items(0)
                    CboCashCounter_KeyDown(CboCashCounter, E1)
                ElseIf cboProject.Items.Count = 0 Then
                    MsgBox("Invalid Project")
                    Exit Sub
                Else
                    cboProject.Focus()
                    SendKeys.Send("{F4}")
                End If
            Else
                cboProject.Focus()
                SendKeys.Send("{F4}")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs each time the cash counter box gains focus, passing the control and 1 to BackColorSk,
    ''' as the project box does.
    ''' </summary>
    Private Sub CboCashCounter_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboCashCounter.Enter
        BackColorSk(sender, 1)
    End Sub

End Class
