' Marks a job card as ready for a chosen branch, project and cash counter. Pressing F1 on the
' project box loads projects and Enter loads the node's cash counters. Enter on the transaction
' date lists that branch's job cards. SAV checks the inputs and the ParamControl codes, then
' updates the JobWorks row and may queue an SMS row in one transaction. It then writes a small
' print file and resets the form through CmdAdd_Click. Combo texts carry their numeric code after
' a backtick, which each step reads back with InStr, Mid and Val.
Imports System.Math
Imports System.Threading
Imports System.Data.Sql
Imports System.IO.Ports
Partial Public Class FrmJobCardReadyReport
    Inherits System.Windows.Forms.Form

    Private Sub cboProject_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboProject.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' Company codes are trimmed and upper-cased before comparing, so case and spacing in
            ' compcode do not change which branch runs.
            If UCase(Trim(compcode)) = "SRR09" Or UCase(Trim(compcode)) = "SRR13" Or UCase(Trim(compcode)) = "SRR14" _
            Or UCase(Trim(compcode)) = "SRR15" Or UCase(Trim(compcode)) = "SRR16" Or UCase(Trim(compcode)) = "SRR17" _
            Or UCase(Trim(compcode)) = "SRR18" Or UCase(Trim(compcode)) = "SRR19" Or UCase(Trim(compcode)) = "SRR20" _
            Or UCase(Trim(compcode)) = "SRR21" Or UCase(Trim(compcode)) = "SRR22" Or UCase(Trim(compcode)) = "SRR23" Then
                ' For the listed company codes only project code 13 is offered, and inactive
                ' projects ('N') are left out.
                cboProject = FillComboBox(cboProject, "select ProjectName Name,ProjectCode Code from Project where isnull(Active,'')<>'N' and ProjectCode in(13) Order By ProjectCode", MainCon, "")
            Else
                cboProject = FillComboBox(cboProject, "select ProjectName Name,ProjectCode Code from Project where isnull(Active,'')<>'N' Order By ProjectCode", MainCon, "")
            End If
            ' The first loaded project is selected; an empty list only shows a message and leaves
            ' the box empty.
            If cboProject.Items.Count > 0 Then
                cboProject.Text = cboProject.Items.Item(0)
            Else
                MsgBox("Project Name Empty")
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            ' Cash counters are limited to the current Node_Id, and control then passes to the
            ' cash counter's KeyDown handler.
            CboCashCounter = FillComboBox(CboCashCounter, "select CashCounter Name,CashcounterCode Code from CashCounter where isnull(Active,'')<>'N' and isnull(Node_id,'')='" & Trim(Node_Id) & "'", MainCon, "")
            If CboCashCounter.Items.Count > 0 Then
                CboCashCounter.Text = CboCashCounter.Items.Item(0)
            End If
            CboCashCounter_KeyDown(CboCashCounter, E1)
        End If
    End Sub

    Private Sub DtptranDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DtpTranDate.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Formatting to "dd/MMM/yyyy" drops the time, so any time on today's date still passes
            ' the future-date check against the server date.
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
            ' Branch code example: "Main`3" gives InStr 5, Mid from 6 gives "3", Val 3; text
            ' without a backtick makes InStr 0, Mid returns the whole text and Val usually yields
            ' 0. Listed cards are not flagged de='Y', have a ready date and no delivery date.
            CboJobCardNo = FillComboBoxNormal(CboJobCardNo, "Select Distinct JobCardNo Name,JobCardRecIssno Code from JobWorks where isnull(de,'')<>'Y' and isnull(ReadyDate,'')<>'' and isnull(DeliveryDate,'')='' and Branch=" & Val(Trim(Mid(CboBranch.Text, InStr(Trim(CboBranch.Text), "`") + 1))) & " Order by Code", TranCon, "")
            CboJobCardNo.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Validation runs first and exits without touching the database; database work starts only
    ''' after the three ParamControl codes are found and the user confirms.
    ''' </summary>
    Private Sub SAV()
        DtpRDate.Value = Format(DtpTranDate.Value, "dd/MMM/yyyy")
        If DtpRDate.Value > MainForm.DtpServerDate.Value Then
            MsgBox("Not Accept Future Date ")
            DtpTranDate.Focus()
            Exit Sub
        End If
        ' A branch or project whose code parses to 0 is refused, while the cash counter only needs
        ' some text after the backtick.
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
        Dim CreditCode, MsgLen As Double, BillAmount As Double, CashCode, comp, PTag, ATag, NewCode As Double, CURDATE As Date
        Dim CellNo, PrintStr, PrintText, RestrictMsg As String
        Dim StrPath As String = "", MsgRand As String
        Dim StrReadLine, Str1() As String
        Dim StrSearch, serverpath, CheckYear, Msg, StrMsg As String
        Dim MsgCellNo, strcmpcd, OldRecIssNo1, cusname, Mode, JobcardCardNo, CusMode, strRand, NewRecIssNo As String
        Dim x, location, NewMonth As Integer, ccode, CUSTYPE, OC As Double
        Dim advance, TOTALNET, RefNo, DiscAmount As Double, CreditAccCode As Double
        Dim RecIssNo As Long
        Dim ACCODE As Double
        Dim SqSQLTran As Integer
        Dim ProjectCode As String
        Dim ParamValue As String = ""
        Dim projectname As String
        Dim SmsText As String
        Dim MainCn, TranCn As Data.SqlClient.SqlConnection
        Dim SqlMainTrans, SqSQLTranTrans As Data.SqlClient.SqlTransaction
        Dim SKSQLObjectData, SKSQLObjectRead As Data.SqlClient.SqlDataReader
        Dim SqSQLMainCommand, SqSQLTranCommand As Data.SqlClient.SqlCommand

        ' Each ParamControl value must parse to non-zero; otherwise the shared MsgMessage/MsgShow
        ' globals drive FrmMsgBox and the save stops before any write.
        ParamValue = SKPARAMCONTROL("JOBCARDACCODE", "ParamLong")
        If Val(ParamValue) = 0 Then
            MsgMessage = "Please Set JOBCARDACCODE in ParamControl"
            MsgTitle = "R.Anand"
            MsgShow = "1"
            FrmMsgBox.ShowDialog()
            Exit Sub
        Else
            ACCODE = Val(ParamValue)
        End If
        ParamValue = ""

        ParamValue = SKPARAMCONTROL("CASHCODE", "ParamLong")
        If Val(ParamValue) = 0 Then
            MsgMessage = "Please Set CASHCODE in ParamControl"
            MsgTitle = "R.Anand"
            MsgShow = "1"
            FrmMsgBox.ShowDialog()
            Exit Sub
        Else
            CashCode = Val(ParamValue)
        End If
        ParamValue = ""

        ParamValue = SKPARAMCONTROL("CREDITCODE", "ParamLong")
        If Val(ParamValue) = 0 Then
            MsgMessage = "Please Set CREDITCODE in ParamControl"
            MsgTitle = "R.Anand"
            MsgShow = "1"
            FrmMsgBox.ShowDialog()
            Exit Sub
        Else
            CreditCode = Val(ParamValue)
        End If
        ParamValue = ""
        ' The customer code is taken before the confirm prompt and later goes into the CUSCODE
        ' column of the SMS row.
        ccode = Val(TxtCusCode.Text)
        If MsgBox("Do You Want Save", vbQuestion + vbYesNo, "R.Anand") = vbYes Then
            ' The save button is disabled before any database work begins.
            CmdSave.Enabled = False
            On Error GoTo 0
            SqSQLTran = 0
            ' From here any runtime error jumps to LINE1, where both transactions are rolled back.
            On Error GoTo LINE1

            ' Both counters default to 1; with a BControl row holding JobCardNo 57 the value
            ' becomes 58. In this method they only feed the print file.
            RecIssNo = 1
            RefNo = 1
            YearNo = ""
            SKSQLObjectData = SKDATA("Select * from BControl", TranCon)
            If SKSQLObjectData.Read Then
                If Not SKSQLObjectData("RefNo") Is DBNull.Value Then
                    RefNo = SKSQLObjectData("RefNo") + 1
                End If
                If Not SKSQLObjectData("JobCardNo") Is DBNull.Value Then
                    RecIssNo = SKSQLObjectData("JobCardNo") + 1
                End If

                ' A null or empty YearControl becomes an empty string.
                YearNo = IIf(SKSQLObjectData("YearControl") & "" = "", "", SKSQLObjectData("YearControl"))
            End If
            If Not SKSQLObjectData.IsClosed Then SKSQLObjectData.Close()


            MainCn = New Data.SqlClient.SqlConnection(MainStr)
            TranCn = New Data.SqlClient.SqlConnection(TranStr)

            MainCn.Open()
            TranCn.Open()

            ' Each connection runs one query and closes its reader at once, so no reader is open
            ' when the transaction begins on the reused commands.
            SqSQLMainCommand = New Data.SqlClient.SqlCommand("Select * from sysobjects", MainCn)
            SKSQLObjectData = SqSQLMainCommand.ExecuteReader
            If Not SKSQLObjectData.IsClosed Then SKSQLObjectData.Close()
            SqSQLTranCommand = New Data.SqlClient.SqlCommand("select * from sysobjects", TranCn)
            SKSQLObjectRead = SqSQLTranCommand.ExecuteReader
            If Not SKSQLObjectRead.IsClosed Then SKSQLObjectRead.Close()
            SqlMainTrans = MainCn.BeginTransaction
            SqSQLTranTrans = TranCn.BeginTransaction

            ' The flag tells the error path that both transactions exist; an error before this
            ' point skips the rollbacks.
            SqSQLTran = 1
            SqSQLMainCommand.Transaction = SqlMainTrans
            SqSQLTranCommand.Transaction = SqSQLTranTrans

            '------------------------------------------------------------------------UPDATE REFCONTROL FIRST FOR TRANCON LOCK
            SqSQLTranCommand.CommandText = "Update Bcontrol set RefNo=RefNo"
            SqSQLTranCommand.ExecuteNonQuery()
            ' ReadyStaff and JobCardNo go in as parameters, while dates and the amount are literal
            ' text. Readyuptime has no zero padding, so 9:05:07 is stored as "9:5:7".
            StrColumn = "ReadyStaff=@ReadyStaff,"
            StrColumn = StrColumn & "Readydate='" & Format(DtpDeliveryDate.Value, "dd/MMM/yyyy") & "',"
            StrColumn = StrColumn & "ReadyTime='" & Format(DtpDeliveryDate.Value, "dd/MMM/yyyy hh:mm tt") & "',"
            ' Commas are dropped before Val reads the text, so "1250.5" gives 1250.50,
            ' "1,250" gives 1250.00 and empty text gives 0.00.
            StrColumn = StrColumn & "MakCharge=" & Format(Val(Replace(TxtFinalAmt.Text, ",", "")), "0.00") & ","
            StrColumn = StrColumn & "Readyupdate='" & Now.ToString("dd/MMM/yyyy") & "',"
            StrColumn = StrColumn & "Readyupstaff=" & Val(Trim(frmSKSUNMAIN.lblusercode.Text)) & ","
            StrColumn = StrColumn & "Readyuptime='" & Now.Hour & ":" & Now.Minute & ":" & Now.Second & "' "
            ' The update touches only rows with this job card number in the chosen branch that are
            ' not flagged de='Y'.
            SqSQLTranCommand.CommandText = "Update JobWorks Set " & StrColumn & " where JobCardNo=@JobCardNo and Branch=" & Val(Trim(Mid(CboBranch.Text, InStr(Trim(CboBranch.Text), "`") + 1))) & " and isnull(de,'')<>'Y' "
            SqSQLTranCommand.Parameters.AddWithValue("@ReadyStaff", UCase(Trim(CboStaff.Text)))
            SqSQLTranCommand.Parameters.AddWithValue("@JobCardNo", Trim(CboJobCardNo.Text))
            SqSQLTranCommand.ExecuteNonQuery()

            CustomerMobile = Trim(TxtCellNo.Text)
            ' An SMS is queued only when the trimmed mobile has 10 to 12 characters; a 9-digit
            ' number skips it.
            If Len(Trim(CustomerMobile)) >= 10 And Len(Trim(CustomerMobile)) <= 12 Then
                StrColumn = "Message"
                SmsText = "Your Mobile Ready Booking No: " & Trim(CboJobCardNo.Text) & " Ready Date : " & Format(DtpDeliveryDate.Value, "dd/MMM/yyyy hh:mm tt")
                SmsText = SmsText + " By FixPoint, Contact : 90000 12345"
                StrMsg = "@Message"
                StrColumn = StrColumn & ",INSERTDATE"
                StrMsg = StrMsg & ",'" & Now.ToString("dd/MMM/yyyy") & "'"
                StrColumn = StrColumn & ",INSERTTIME"
                StrMsg = StrMsg & ",'" & Now.Hour & ":" & Now.Minute & ":" & Now.Second & "'"
                StrColumn = StrColumn & ",SEND"
                StrMsg = StrMsg & ",'N'"
                StrColumn = StrColumn & ",PORTNO"
                StrMsg = StrMsg & ",'" & "" & "'"
                StrColumn = StrColumn & ",Node_Id"
                StrMsg = StrMsg & ",@NodeId"
                StrColumn = StrColumn & ",CUSCODE"
                StrColumn = StrColumn & ",Mobile"
                StrMsg = StrMsg & "," & ccode
                StrMsg = StrMsg & ",@Mobile"
                ' The SMSTable row goes through the transaction connection under the MAINDB name
                ' prefix, so it commits or rolls back with the job card update. SEND starts as 'N'
                ' and PORTNO as empty.
                SqSQLTranCommand.CommandText = "insert into " & MAINDB & ".Dbo.SMSTable(" & StrColumn & ") values (" & StrMsg & ")"
                SqSQLTranCommand.Parameters.AddWithValue("@Message", SmsText)
                SqSQLTranCommand.Parameters.AddWithValue("@NodeId", Trim(Node_Id))
                SqSQLTranCommand.Parameters.AddWithValue("@Mobile", Trim(CustomerMobile))
                SqSQLTranCommand.ExecuteNonQuery()
            End If
' Both the error jump and normal fall-through arrive here; a non-empty Err.Description tells the
' error case apart.
LINE1:
            If Trim(Err.Description) <> "" Then
                ' The transaction connection is rolled back before the main one, and
                ' Err.Description is cleared afterwards so a later pass does not see the old
                ' error.
                If SqSQLTran = 1 Then SqSQLTranTrans.Rollback()
                If SqSQLTran = 1 Then SqlMainTrans.Rollback()
                If MainCn IsNot Nothing Then MainCn.Close()
                If TranCn IsNot Nothing Then TranCn.Close()
                MsgBox(Err.Description)
                Err.Description = "" : Exit Sub
            Else
                ' Both transactions commit only after every statement above has run without error.
                SqSQLTranTrans.Commit()
                SqlMainTrans.Commit()
                MainCn.Close()
                TranCn.Close()
                ccode = 0

                ' Each label is padded to 12 characters, so every colon falls in column 13:
                ' "RefNo" plus 7 spaces, "RecIssNo" plus 4, "YearControl" plus 1.
                FileOpen(1, SKCurDir & "\SupTravelsPrint.txt", OpenMode.Output, OpenAccess.Write, OpenShare.Default, Len(1))
                PrintLine(1, "RefNo" & Space(7) & ":" & Val(RefNo))
                PrintLine(1, "RecIssNo" & Space(4) & ":" & Val(RecIssNo))
                PrintLine(1, "BillType" & Space(4) & ":" & "I")
                PrintLine(1, "YearControl" & Space(1) & ":" & Trim(YearNo))
                PrintLine(1, "BillDate" & Space(4) & ":" & Format(DtpTranDate.Value, "dd/MMM/yyyy"))
                FileClose(1)
                ' The shared message globals are set up for a print prompt, and the form is then
                ' reset for the next entry through CmdAdd_Click.
                MsgReturn = "No"
                MsgMessage = "Do You Want Print ?"
                MsgTitle = "R.Anand"
                MsgShow = "2"
                MsgFocus = "1"
                CmdAdd_Click(CmdAdd, SKClick)
            End If
        Else
            ' Declining the confirmation changes nothing and keeps the entered values.
            MsgBox("No Record " & "Save")
        End If
    End Sub

    Private Sub RecPrint()

    End Sub

    ''' <summary>
    ''' Exit minimizes the form instead of closing it, so its state stays for the next time; the
    ''' main form's picture is shown and ViewSet is called.
    ''' </summary>
    Private Sub CmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdExit.Click
        MainForm.Picture1.Visible = True
        Me.WindowState = FormWindowState.Minimized
        MainForm.ViewSet()
    End Sub
    ''' <summary>
    ''' Only the customer and device fields are cleared and cusflx is hidden; branch, project, cash
    ''' counter and job card selections stay as they were.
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
    ''' The form is reset and EntMode is set to 1; the project step then depends on how many
    ''' projects are loaded.
    ''' </summary>
    Private Sub CmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdAdd.Click
        cls()
        ' Now is formatted to text and converted back into the pickers, which sets both to the
        ' current date and time.
        DtpTranDate.Value = Now.ToString("dd/MMM/yyyy   hh : mm tt")
        DtpDeliveryDate.Value = Now.ToString("dd/MMM/yyyy   hh : mm tt")
        ' The delivery date starts unchecked, yet SAV still reads its Value for the ready date and
        ' time.
        DtpDeliveryDate.Checked = False

        EntMode = 1
        ' With exactly one project it is selected and cash counters load. With none the list is
        ' fetched again and re-checked. With several, F4 opens the dropdown for the user to
        ' choose.
        If cboProject.Items.Count = 1 Then
            cboProject.Text = cboProject.Items.Item(0)
            CboCashCounter = FillComboBox(CboCashCounter, "select CashCounter Name,CashcounterCode Code from CashCounter where isnull(Active,'')<>'N' and isnull(Node_id,'')='" & Trim(Node_Id) & "'", MainCon, "")
            If CboCashCounter.Items.Count > 0 Then
                CboCashCounter.Text = CboCashCounter.Items.Item(0)
            End If
            CboCashCounter_KeyDown(CboCashCounter, E1)
        Else
            If cboProject.Items.Count = 0 Then
                If UCase(Trim(compcode)) = "SRR09" Or UCase(Trim(compcode)) = "SRR13" Or UCase(Trim(compcode)) = "SRR14" Or UCase(Trim(compcode)) = "SRR15" Or UCase(Trim(compcode)) = "SRR16" Or UCase(Trim(compcode)) = "SRR17" Or UCase(Trim(compcode)) = "SRR18" Or UCase(Trim(compcode)) = "SRR19" Or UCase(Trim(compcode)) = "SRR20" Or UCase(Trim(compcode)) = "SRR21" Or UCase(Trim(compcode)) = "SRR22" Or UCase(Trim(compcode)) = "SRR23" Then
                    cboProject = FillComboBox(cboProject, "select ProjectName Name,ProjectCode Code from Project where isnull(Active,'')<>'N' and ProjectCode in(13) Order By ProjectCode", MainCon, "")
                Else
                    cboProject = FillComboBox(cboProject, "select ProjectName Name,ProjectCode Code from Project where isnull(Active,'')<>'N' Order By ProjectCode", MainCon, "")
                End If
                If cboProject.Items.Count = 1 Then
                    cboProject.Text = cboProject.Items.Item(0)
                    CboCashCounter = FillComboBox(CboCashCounter, "select CashCounter Name,CashcounterCode Code from CashCounter where isnull(Active,'')<>'N' and isnull(Node_id,'')='" & Trim(Node_Id) & "'", MainCon, "")
                    If CboCashCounter.Items.Count > 0 Then
                        CboCashCounter.Text = CboCashCounter.Items.Item(0)
                    End If
                    CboCashCounter_KeyDown(CboCashCounter, E1)
                Else
                    If cboProject.Items.Count = 0 Then
                        ' If the reload still finds no project, the reset stops here and no cash
                        ' counters are loaded.
                        MsgBox("Invalid Project")
                        Exit Sub
                    Else
                        cboProject.Focus()
                        SendKeys.Send("{F4}")
                    End If
                End If
            Else
                cboProject.Focus()
                SendKeys.Send("{F4}")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Entering the cash counter box calls BackColorSk with 1.
    ''' </summary>
    Private Sub CboCashCounter_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboCashCounter.Enter
        BackColorSk(sender, 1)
    End Sub
End Class
