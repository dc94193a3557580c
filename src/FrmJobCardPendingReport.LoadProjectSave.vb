' Marks pending repair job cards as ready. The user moves from project to cash counter, then to
' the transaction date and the job card, and SAV then writes the ready details. Load fills the
' lookup combos and calls CmdAdd_Click to start an entry. Enter and F1 on the controls move
' through the steps and refill the combos. SAV checks the branch, project, cash counter and the
' ParamControl codes. It then updates JobWorks and may queue an SMS row inside two transactions,
' writes a print-parameter text file and resets the form. Shared module-level values such as
' compcode, MainCon, TranCon, Node_Id, YearNo, StrColumn and the Msg* variables connect these
' steps.
Imports System.Data.SqlClient
Partial Public Class FrmJobCardPendingReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets up the date pickers, the combos and the form size, then starts a new entry.
    ''' DtpDeliveryDate starts unchecked. KeyPreview lets the form see key presses before the
    ''' focused control does.
    ''' </summary>
    Private Sub FrmJobCardPendingReport_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DtpTranDate.CustomFormat = "dd/MMM/yyyy   hh : mm tt"
        DtpDeliveryDate.CustomFormat = "dd/MMM/yyyy   hh : mm tt"
        DtpDeliveryDate.Value = DateAndTime.Now.ToString("dd/MMM/yyyy   hh : mm tt")
        DtpDeliveryDate.Value = DateAndTime.Now.ToString("dd/MMM/yyyy   hh : mm tt")
        DtpDeliveryDate.Checked = False
        CboCashCounter = FillComboBox(CboCashCounter, "select CashCounter Name,CashcounterCode Code from CashCounter where isnull(Active,'')<>'N' ", MainCon, "")
        Me.Width = 1027
        Me.Height = 768
        Me.Left = 0
        Me.Top = 0
        Me.KeyPreview = True
        ' When compcode, trimmed and uppercased, is any one of the twelve listed codes, the
        ' project list holds only ProjectCode 13. Any other code gets every active project.
        If Trim(UCase(compcode)) = "SRR09" Or Trim(UCase(compcode)) = "SRR13" Or Trim(UCase(compcode)) = "SRR14" _
            Or Trim(UCase(compcode)) = "SRR15" Or Trim(UCase(compcode)) = "SRR16" Or Trim(UCase(compcode)) = "SRR17" _
            Or Trim(UCase(compcode)) = "SRR18" Or Trim(UCase(compcode)) = "SRR19" Or Trim(UCase(compcode)) = "SRR20" _
            Or Trim(UCase(compcode)) = "SRR21" Or Trim(UCase(compcode)) = "SRR22" Or Trim(UCase(compcode)) = "SRR23" Then
            cboProject = FillComboBox(cboProject, "select ProjectName Name,ProjectCode Code from Project where isnull(Active,'')<>'N' and ProjectCode in(13) Order By ProjectCode", MainCon, "")
        Else
            cboProject = FillComboBox(cboProject, "select ProjectName Name,ProjectCode Code from Project where isnull(Active,'')<>'N' Order By ProjectCode", MainCon, "")
        End If
        ' When projects were loaded, the first one is selected so the user can continue. An empty
        ' list only shows a message.
        If cboProject.Items.Count > 0 Then
            cboProject.Text = cboProject.Items(0)
        Else
            If cboProject.Items.Count = 1 Then
                cboProject.Text = cboProject.Items(0)
                cboProject_KeyDown(cboProject, E1)
            Else
                MsgBox("Project Name Empty")
            End If
        End If
        ' Focuses CmdAdd and runs its click handler so the form opens ready for a new entry.
        CmdAdd.Focus()
        CmdAdd_Click(CmdAdd, SKClick)
        SkTimer.Enabled = True
    End Sub
    Private Sub cboProject_Enter(sender As Object, e As EventArgs) Handles cboProject.Enter
        BackColorSk(sender, 1)
    End Sub

    ''' <summary>
    ''' F1 reloads the project list using the same compcode rule as Load. Enter loads only the
    ''' active cash counters whose Node_id matches this machine's Node_Id, selects the first, and
    ''' passes E1 on to the cash-counter handler.
    ''' </summary>
    Private Sub cboProject_KeyDown(sender As Object, e As KeyEventArgs) Handles cboProject.KeyDown
        If e.KeyCode = Keys.F1 Then

            If Trim(UCase(compcode)) = "SRR09" Or Trim(UCase(compcode)) = "SRR13" Or Trim(UCase(compcode)) = "SRR14" _
            Or Trim(UCase(compcode)) = "SRR15" Or Trim(UCase(compcode)) = "SRR16" Or Trim(UCase(compcode)) = "SRR17" _
            Or Trim(UCase(compcode)) = "SRR18" Or Trim(UCase(compcode)) = "SRR19" Or Trim(UCase(compcode)) = "SRR20" _
            Or Trim(UCase(compcode)) = "SRR21" Or Trim(UCase(compcode)) = "SRR22" Or Trim(UCase(compcode)) = "SRR23" Then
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
            ' Single quotes in Node_Id are doubled so the value stays inside the SQL string
            ' literal.
            CboCashCounter = FillComboBox(CboCashCounter, "select CashCounter Name,CashcounterCode Code from CashCounter where isnull(Active,'')<>'N' and isnull(Node_id,'')='" & Replace(Trim(Node_Id), "'", "''") & "'", MainCon, "")
            If CboCashCounter.Items.Count > 0 Then CboCashCounter.Text = CboCashCounter.Items(0)
            CboCashCounter_KeyDown(CboCashCounter, E1)

        End If
    End Sub
    ''' <summary>
    ''' On Enter, the transaction date is cut to its date part and checked against the server date.
    ''' Then the job-card combo is filled for the selected branch.
    ''' </summary>
    Private Sub DtptranDate_KeyDown(sender As Object, e As KeyEventArgs) Handles DtpTranDate.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Formatting to "dd/MMM/yyyy" drops the time, so the check compares dates at midnight.
            ' For example, a transaction at 15:00 on 12/Mar becomes 12/Mar 00:00 and passes
            ' whenever the server picker is also on 12/Mar.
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
            ' Only job cards that are not marked de='Y' and have neither a ReadyDate nor a
            ' ReturnDate are listed, so only pending cards appear. The branch number is the text
            ' after the backtick: "Main`5" gives 5.
            CboJobCardNo = FillComboBoxNormal(CboJobCardNo, "Select Distinct JobCardNo Name,JobCardRecIssno Code from JobWorks where isnull(de,'')<>'Y' and isnull(ReadyDate,'')=''  and isnull(ReturnDate,'')='' and Branch=" & Val(Trim(Mid(CboBranch.Text, InStr(Trim(CboBranch.Text), "`") + 1))) & " Order by Code", TranCon, "")
            CboJobCardNo.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Saves the ready details for the selected job card. Validation and the ParamControl lookups
    ''' come first, and any failure exits before a connection is opened.
    ''' </summary>
    Private Sub SAV()
        DtpRDate.Value = Format(DtpTranDate.Value, "dd/MMM/yyyy")
        If DtpRDate.Value > MainForm.DtpServerDate.Value Then
            MsgBox("Not Accept Future Date ")
            DtpTranDate.Focus()
            Exit Sub
        End If
        ' A branch combo with no backtick makes InStr return 0, so Mid takes the whole text. Val
        ' of a name such as "Main" is 0, which is rejected here.
        If Val(Trim(Mid(CboBranch.Text, InStr(Trim(CboBranch.Text), "`") + 1))) = 0 Then
            MsgBox("Invalid Branch")
            Exit Sub
        End If
        If Val(Trim(Mid(cboProject.Text, InStr(Trim(cboProject.Text), "`") + 1))) = 0 Then
            MsgBox("Invalid Project")
            Exit Sub
        End If
        ' Unlike branch and project, the cash counter only has to be non-blank after the backtick.
        ' It does not need to be numeric.
        If Trim(Mid(CboCashCounter.Text, InStr(Trim(CboCashCounter.Text), "`") + 1)) = "" Then
            MsgBox("Invalid CashCounter")
            Exit Sub
        End If
        Dim J As Long
        Dim CACODE As Double
        Dim CDCODE As Double
        Dim CCCODE As Double
        Dim CREFNO As Double
        Dim CGINO As String = ""
        Dim CVALUE As Double
        Dim STRINS As String = ""

        ' Each of the three ParamControl codes must be non-zero. The first one missing shows a
        ' setup message and stops the save.
        STRINS = SKPARAMCONTROL("JOBCARDACCODE", "ParamLong")
        If Val(STRINS) = 0 Then
            MsgMessage = "Please Set JOBCARDACCODE in ParamControl"
            MsgTitle = "A.Ravindran"
            MsgShow = "1"
            FrmMsgBox.ShowDialog()
            Exit Sub
        End If
        CDCODE = Val(STRINS)
        STRINS = ""
        STRINS = SKPARAMCONTROL("CASHCODE", "ParamLong")
        If Val(STRINS) = 0 Then
            MsgMessage = "Please Set CASHCODE in ParamControl"
            MsgTitle = "A.Ravindran"
            MsgShow = "1"
            FrmMsgBox.ShowDialog()
            Exit Sub
        End If
        CCCODE = Val(STRINS) 'Cash A/c Code
        STRINS = ""
        STRINS = SKPARAMCONTROL("CREDITCODE", "ParamLong")
        If Val(STRINS) = 0 Then
            MsgMessage = "Please Set CREDITCODE in ParamControl"
            MsgTitle = "A.Ravindran"
            MsgShow = "1"
            FrmMsgBox.ShowDialog()
            Exit Sub
        End If
        CACODE = Val(STRINS)
        STRINS = ""
        ' Val turns a blank or non-numeric customer code into 0, and that value goes into the SMS
        ' row's CUSCODE.
        CVALUE = Val(TxtCusCode.Text)
        If MsgBox("Do You Want Save", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "A.Ravindran") = MsgBoxResult.Yes Then
            CmdSave.Enabled = False
            ' From here any runtime error jumps to L0. The rollback, connection close and message
            ' there undo the work.
            On Error GoTo L0
            Dim CBDR As Integer
            CBDR = 0
            J = 1
            CREFNO = 1
            YearNo = ""
            Dim RSBC As SqlDataReader
            ' Reads the next RefNo and JobCardNo from BControl. Each defaults to 1 when there is
            ' no row or the column is null. These values are used only in the print file.
            RSBC = SKDATA("Select * from BControl", TranCon)
            If RSBC.Read Then
                If Not IsDBNull(RSBC("RefNo")) Then
                    CREFNO = (RSBC("RefNo")) + 1
                End If
                If Not IsDBNull(RSBC("JobCardNo")) Then
                    J = (RSBC("JobCardNo")) + 1
                End If
                YearNo = IIf((RSBC("YearControl") & "") = "", "", RSBC("YearControl"))
            End If
            If Not RSBC.IsClosed Then RSBC.Close()

            Dim SqlConnection1 As New SqlConnection(MainStr)
            Dim CmdVS As SqlCommand
            Dim SqlConnection2 As New SqlConnection(TranStr)
            Dim RSVS1 As SqlDataReader
            Dim CmdVS1 As SqlCommand
            Dim SqlTrans As SqlTransaction
            SqlConnection1.Open()
            SqlConnection2.Open()
            ' Each connection runs and closes a reader so that CmdVS and CmdVS1 exist on their
            ' connections. Without MARS, a reader left open would block later commands on the same
            ' connection.
            CmdVS = New SqlCommand("Select * from sysobjects", SqlConnection1)
            RSBC = CmdVS.ExecuteReader
            If Not RSBC.IsClosed Then RSBC.Close()
            CmdVS1 = New SqlCommand("select * from sysobjects", SqlConnection2)
            RSVS1 = CmdVS1.ExecuteReader
            If Not RSVS1.IsClosed Then RSVS1.Close()
            SqlTrans = SqlConnection1.BeginTransaction
            Dim SQLTRANS1 As SqlTransaction
            SQLTRANS1 = SqlConnection2.BeginTransaction
            ' CBDR becomes 1 only once both transactions exist, so L0 rolls back only when there
            ' is something to roll back.
            CBDR = 1
            CmdVS.Transaction = SqlTrans
            CmdVS1.Transaction = SQLTRANS1
            ' Updating BControl to itself inside the transaction locks its rows until commit or
            ' rollback.
            CmdVS1.CommandText = "Update Bcontrol set RefNo=RefNo"
            CmdVS1.ExecuteNonQuery()

            StrColumn = "ReadyStaff=@ReadyStaff,"
            CmdVS1.Parameters.AddWithValue("@ReadyStaff", UCase(Trim(CboStaff.Text)))
            ' The ready date and time come from the delivery picker, and so does the customer message.
            StrColumn = StrColumn & "Readydate='" & Format(DtpDeliveryDate.Value, "dd/MMM/yyyy") & "',"
            StrColumn = StrColumn & "ReadyTime='" & Format(DtpDeliveryDate.Value, "dd/MMM/yyyy hh:mm tt") & "',"
            ' Commas are removed before Val, so "1,250.5" is stored as 1250.50.
            StrColumn = StrColumn & "MakCharge=" & Format(Val(Replace(TxtFinalAmt.Text, ",", "")), "0.00") & ","
            StrColumn = StrColumn & "Readyupdate='" & Now.ToString("dd/MMM/yyyy") & "',"
            StrColumn = StrColumn & "Readyupstaff=" & Val(Trim(frmSKSUNMAIN.lblusercode.Text)) & ","
            ' The time parts are not zero-padded, so 09:05:03 is stored as "9:5:3".
            StrColumn = StrColumn & "Readyuptime='" & Now.Hour & ":" & Now.Minute & ":" & Now.Second & "' "

            ' The update applies to the chosen job card in the chosen branch, skipping rows marked
            ' de='Y'. @ReadyStaff and @JobCardNo go to the same CmdVS1 parameter collection.
            CmdVS1.CommandText = "Update JobWorks Set " & StrColumn & " where JobCardNo=@JobCardNo and Branch=" & Val(Trim(Mid(CboBranch.Text, InStr(Trim(CboBranch.Text), "`") + 1))) & " and isnull(de,'')<>'Y' "
            CmdVS1.Parameters.AddWithValue("@JobCardNo", Trim(CboJobCardNo.Text))
            CmdVS1.ExecuteNonQuery()
            CustomerMobile = Trim(TxtCellNo.Text)
            ' An SMS row is queued only when the trimmed mobile number is 10 to 12 characters
            ' long. It is inserted with SEND='N' and a blank PORTNO.
            If Len(Trim(CustomerMobile)) >= 10 And Len(Trim(CustomerMobile)) <= 12 Then
                StrColumn = "Message"
                STRINS = "@Message"
                CmdVS1.Parameters.AddWithValue("@Message", "Your Mobile Ready Booking No: " & Trim(CboJobCardNo.Text) & " Ready Date : " & Format(DtpDeliveryDate.Value, "dd/MMM/yyyy hh:mm tt") & " By PhoneCare, Contact : 90000 00000")
                StrColumn = StrColumn + ",INSERTDATE"
                STRINS = STRINS + ",'" & Now.ToString("dd/MMM/yyyy") & "'"
                StrColumn = StrColumn + ",INSERTTIME"
                STRINS = STRINS + ",'" & Now.Hour & ":" & Now.Minute & ":" & Now.Second & "'"
                StrColumn = StrColumn + ",SEND"
                STRINS = STRINS + ",'N'"
                StrColumn = StrColumn + ",PORTNO"
                STRINS = STRINS + ",''"
                StrColumn = StrColumn + ",Node_Id"
                STRINS = STRINS + ",@NodeId"
                CmdVS1.Parameters.AddWithValue("@NodeId", Trim(Node_Id))
                StrColumn = StrColumn + ",CUSCODE"
                StrColumn = StrColumn + ",Mobile"
                STRINS = STRINS & "," & CVALUE
                STRINS = STRINS + ",@Mobile"
                CmdVS1.Parameters.AddWithValue("@Mobile", Trim(CustomerMobile))
                ' The insert goes to MAINDB's SMSTable but runs on the TranCon connection, so it
                ' is part of SQLTRANS1 together with the JobWorks update.
                CmdVS1.CommandText = "insert into " & MAINDB & ".Dbo.SMSTable(" & StrColumn & ") values (" & STRINS & ")"
                CmdVS1.ExecuteNonQuery()
            End If
' Execution also falls through to L0 when there is no error. Err.Description is then blank, so the
' code skips to commit.
L0:
            If Trim(Err.Description) <> "" Then
                If CBDR = 1 Then
                    SQLTRANS1.Rollback()
                    SqlTrans.Rollback()
                End If
                If SqlConnection1 IsNot Nothing Then SqlConnection1.Close()
                If SqlConnection2 IsNot Nothing Then SqlConnection2.Close()
                MsgBox(Err.Description)
                Err.Description = ""
                CmdSave.Enabled = True
                Exit Sub
            End If
            ' The TranCon transaction commits before the MainCon one, and both connections close
            ' before the print file is written.
            SQLTRANS1.Commit()
            SqlTrans.Commit()
            SqlConnection1.Close()
            SqlConnection2.Close()
            CVALUE = 0
            ' The labels are padded with spaces to 12 characters ("RefNo"+7, "RecIssNo"+4,
            ' "YearControl"+1) so the colons line up. BillType is always I.
            FileOpen(1, SKCurDir & "\SupTravelsPrint.txt", OpenMode.Output, OpenAccess.Write, OpenShare.Default, Len(1))
            PrintLine(1, "RefNo" & Space(7) & ":" & Val(CREFNO))
            PrintLine(1, "RecIssNo" & Space(4) & ":" & Val(J))
            PrintLine(1, "BillType" & Space(4) & ":I")
            PrintLine(1, "YearControl" & Space(1) & ":" & Trim(YearNo))
            PrintLine(1, "BillDate" & Space(4) & ":" & Format(DtpTranDate.Value, "dd/MMM/yyyy"))
            FileClose(1)
            ' Sets up the shared message variables for a print prompt with a default of "No", then
            ' resets the form through CmdAdd_Click.
            MsgReturn = "No"
            MsgMessage = "Do You Want Print ?"
            MsgTitle = "A.Ravindran"
            MsgShow = "2"
            MsgFocus = "1"
            CmdAdd_Click(CmdAdd, SKClick)
        Else
            MsgBox("No Record Save")
        End If
    End Sub
    Private Sub RecPrint()
    End Sub

    ''' <summary>
    ''' Exit minimizes the form instead of closing it, shows MainForm.Picture1 again and calls
    ''' MainForm.ViewSet.
    ''' </summary>
    Private Sub CmdExit_Click(sender As Object, e As EventArgs) Handles CmdExit.Click
        MainForm.Picture1.Visible = True
        Me.WindowState = FormWindowState.Minimized
        MainForm.ViewSet()
    End Sub
    ''' <summary>
    ''' Clears the customer, device and amount fields and hides cusflx. It does not touch the
    ''' branch, project, cash counter, staff, job-card or date controls.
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
