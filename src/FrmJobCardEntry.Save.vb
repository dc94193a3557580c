' Saves a job card entered on this form. It first checks the date, branch, project and cash
' counter and loads three account codes from the parameter table, then asks for confirmation and
' writes through two connections, each under its own transaction. On the main connection it
' creates or updates the customer row. On the transaction connection it advances the BControl
' counters and inserts the JobWorks row; when an advance was entered it also adds two Collection
' rows and an OutStanding row, and it queues an SMS row when the mobile number has a usable
' length. Runtime errors pass through ERR3 to ERR1, which rolls back whatever transaction is still
' open; a clean run commits both, writes a small text file with the numbers used and offers to
' print.
Imports System.Data.SqlClient
Imports System
Imports System.Math
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Partial Public Class FrmJobCardEntry
    Inherits Form

    Private Sub SAV()

        ' Passing the date through Format drops its time of day, so a transaction dated today at
        ' any hour compares only as a calendar day against the server date.
        DtpRDate.Value = Format(DtpTranDate.Value, "dd/MMM/yyyy")
        If DtpRDate.Value > MainForm.DtpServerDate.Value Then
            MsgBox("Not Accept Future Date ")
            DtpTranDate.Focus()
            Exit Sub
        End If

        ' The branch code is the text after the first backtick, so "Main`3" gives Mid from
        ' position 6, "3", Val 3. With no backtick InStr returns 0 and the whole text is read, so
        ' a plain name gives 0 and is rejected. The same parsing is repeated wherever the branch
        ' code is used below.
        If Val(Trim(Mid(CboBranch.Text, InStr((Trim(CboBranch.Text)), "`") + 1))) = 0 Then
            MsgBox("Invalid Branch")
            Exit Sub
        End If

        If Val(Trim(Mid(cboProject.Text, InStr((Trim(cboProject.Text)), "`") + 1))) = 0 Then
            MsgBox("Invalid Project")
            Exit Sub
        End If

        ' Only emptiness is tested here, not a number, so a counter code such as "A1" after the
        ' backtick is accepted and is later stored quoted as text.
        If Trim(Mid(CboCashCounter.Text, InStr((Trim(CboCashCounter.Text)), "`") + 1)) = "" Then
            MsgBox("Invalid CashCounter")
            Exit Sub
        End If

        Dim EntryState As Integer
        Dim JobCardCusCode As Double
        Dim SavMsg As String = ""

        Dim CashCode As Double
        Dim CreditCode As Double
        Dim AdvanceCode As Double
        Dim TCusCode As Double
        Dim SmsMsg As String

        Dim SParamStr As String = ""

        ' All three account codes must come back from the parameter table as nonzero numbers. Each
        ' missing one stops the save before the confirmation prompt, so nothing has been written
        ' yet.
        SParamStr = SKPARAMCONTROL("JOBCARDADVANCEACCODE", "ParamLong")
        If Val(SParamStr) = 0 Then
            MsgMessage = "Please Set JOBCARDADVANCEACCODE in ParamControl"
            MsgTitle = "J.Mohan"
            MsgShow = "1"
            FrmMsgBox.ShowDialog()
            Exit Sub
        End If
        AdvanceCode = Val(SParamStr)

        SParamStr = ""
        SParamStr = SKPARAMCONTROL("CASHCODE", "ParamLong")
        If Val(SParamStr) = 0 Then
            MsgMessage = "Please Set CASHCODE in ParamControl"
            MsgTitle = "J.Mohan"
            MsgShow = "1"
            FrmMsgBox.ShowDialog()
            Exit Sub
        End If
        CashCode = Val(SParamStr)

        SParamStr = ""
        SParamStr = SKPARAMCONTROL("CREDITCODE", "ParamLong")
        If Val(SParamStr) = 0 Then
            MsgMessage = "Please Set CREDITCODE in ParamControl"
            MsgTitle = "J.Mohan"
            MsgShow = "1"
            FrmMsgBox.ShowDialog()
            Exit Sub
        End If
        CreditCode = Val(SParamStr)

        SParamStr = ""


        JobCardCusCode = Val(TxtCusCode.Text)

        ' Any answer other than Yes skips all database work. CmdSave is disabled for the rest of
        ' the save, and this method re-enables it only on the error path.
        If MsgBox("Do You Want Save", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "J.Mohan") = MsgBoxResult.Yes Then
            CmdSave.Enabled = False
            EntryState = 0
            ' From here any runtime error jumps to ERR3. A normal run also falls through to ERR3
            ' at the end, and the non-empty Err.Description check there is what separates a
            ' failure from success.
            On Error GoTo ERR3

            Dim StrRefNo As Double
            Dim StrRecIssNo As Long
            StrRefNo = 1
            StrRecIssNo = 1
            YearNo = ""


            Dim Cmd As SqlCommand
            Dim Cmd1 As SqlCommand
            Dim Dr As SqlDataReader
            Dim Dr1 As SqlDataReader
            Dim Mytrans As SqlTransaction
            Dim Mytrans1 As SqlTransaction

            ' These counter values and YearNo are read before any transaction starts. Whenever
            ' BControl has a row, the counters are replaced by the values read back inside
            ' Mytrans1, while YearNo keeps the value read here.
            Dr = SKDATA("Select * from BControl", TranCon)
            If Dr.Read Then
                ' A null counter starts numbering at 1; otherwise the stored value plus one is
                ' taken.
                If Not Dr("RefNo") Is DBNull.Value Then StrRefNo = Dr("RefNo") + 1 Else StrRefNo = 1
                If Not Dr("JobCardNo") Is DBNull.Value Then StrRecIssNo = Dr("JobCardNo") + 1 Else StrRecIssNo = 1
                ' A null YearControl becomes an empty string, so the job card number then has
                ' nothing between the dash and the branch code.
                YearNo = IIf((Dr("YearControl") & "") = "", "", Dr("YearControl"))
            End If
            If Not Dr.IsClosed Then Dr.Close()

            ' TranCon1, on MainStr, carries the Code and Customer writes under Mytrans. TranCon2,
            ' on TranStr, carries BControl, JobWorks, Collection, OutStanding and the SMS row
            ' under Mytrans1.
            Dim TranCon1 As New SqlConnection(MainStr)
            Dim TranCon2 As New SqlConnection(TranStr)

            TranCon1.Open()
            TranCon2.Open()

            ' The sysobjects result is discarded. What these two queries leave behind is Cmd and
            ' Cmd1 bound to their connections, and these commands are then given the transactions
            ' and reused for every statement that follows.
            Cmd = New SqlCommand("Select * from sysobjects", TranCon1)
            Dr = Cmd.ExecuteReader
            If Not Dr.IsClosed Then Dr.Close()

            Cmd1 = New SqlCommand("select * from sysobjects", TranCon2)
            Dr1 = Cmd1.ExecuteReader
            If Not Dr1.IsClosed Then Dr1.Close()

            Mytrans = TranCon1.BeginTransaction
            Mytrans1 = TranCon2.BeginTransaction


            EntryState = 1
            Cmd.Transaction = Mytrans
            Cmd1.Transaction = Mytrans1


            ' Both counters are advanced first inside Mytrans1 and read back there, so a card saved
            ' meanwhile on another workstation is counted, and the numbers used below are stored in
            ' the same transaction as the rows that use them.
            Cmd1.CommandText = "Update Bcontrol set RefNo=isnull(RefNo,0)+1,JobCardNo=isnull(JobCardNo,0)+1"
            Cmd1.ExecuteNonQuery()
            Cmd1.CommandText = "Select RefNo,JobCardNo from BControl"
            Dr1 = Cmd1.ExecuteReader
            ' From here StrRecIssNo is the new JobCardNo and StrRefNo the new RefNo. Both are used
            ' in every row, in the message box, in the SMS and in the print file.
            If Dr1.Read Then StrRefNo = Dr1("RefNo") : StrRecIssNo = Dr1("JobCardNo")
            Dr1.Close()


            Dim StrCheck As Integer



            ' A customer code of 0, or a blank box, means a new customer is created. Any other
            ' code updates that customer's row in place.
            If Val(JobCardCusCode) = 0 Then

                JobCardCusCode = 1

                ' A new customer code is read on MainCon as stored cuscode + 1, or 1 when empty. It is
                ' then advanced under Mytrans and read back there, so a customer saved meanwhile on
                ' another workstation is counted.
                Dr = SKDATA("select * from Code", MainCon)
                If Dr.Read Then
                    JobCardCusCode = If((Dr("cuscode") & "") = "", 1, Dr("cuscode") + 1)
                End If

                Cmd.CommandText = "Update Code set CusCode=isnull(CusCode,0)+1"
                Cmd.ExecuteNonQuery()
                Cmd.CommandText = "Select CusCode from Code"
                Dr = Cmd.ExecuteReader
                If Dr.Read Then JobCardCusCode = Dr("CusCode")
                Dr.Close()

                ' StrColumn and StrInsert are built in step, one column and one value per pair.
                ' Each text value is trimmed and its single quotes doubled, so Shop's becomes
                ' 'Shop''s'.
                StrColumn = "cusname,"
                StrInsert = "'" & Replace(Trim(TxtName.Text), "'", "''") & "',"

                StrColumn &= "cof,"
                StrInsert &= "'" & Replace(Trim(TxtCo.Text), "'", "''") & "',"

                StrColumn &= "doorno,"
                StrInsert &= "'" & Replace(Trim(TxtDoorNo.Text), "'", "''") & "',"

                StrColumn &= "add1,"
                StrInsert &= "'" & Replace(Trim(TxtAddress1.Text), "'", "''") & "',"

                StrColumn &= "add2,"
                StrInsert &= "'" & Replace(Trim(TxtAddress2.Text), "'", "''") & "',"

                StrColumn &= "add3,"
                StrInsert &= "'" & Replace(Trim(TxtAddress3.Text), "'", "''") & "',"

                StrColumn &= "area,"
                StrInsert &= "'" & Replace(Trim(CboArea.Text), "'", "''") & "',"

                StrColumn &= "city,"
                StrInsert &= "'" & Replace(Trim(CboCity.Text), "'", "''") & "',"

                StrColumn &= "pincode,"
                StrInsert &= "'" & Replace(Trim(TxtPincode.Text), "'", "''") & "',"

                StrColumn &= "phone,"
                StrInsert &= "'" & Replace(Trim(TxtPhone.Text), "'", "''") & "',"

                StrColumn &= "cell,"
                StrInsert &= "'" & Replace(Trim(TxtCellNo.Text), "'", "''") & "',"

                StrColumn &= "PanNo,"
                StrInsert &= "'" & Replace(Trim(TxtPanNo.Text), "'", "''") & "',"

                StrColumn &= "category,"
                StrInsert &= "'CUSTOMER',"


                StrColumn &= "Accounts,"
                StrInsert &= "'Y',"

                StrColumn &= "baddebts,"
                StrInsert &= "'N',"


                StrColumn &= "updated,"
                ' The updated date is written as dd/MMM/yyyy. The uptime pieces are not
                ' zero-padded, so 9:05:03 is stored as 9:5:3; the same format is used in every row
                ' below.
                StrInsert &= "'" & Format(Now, "dd/MMM/yyyy") & "',"


                StrColumn &= "uptime,"
                StrInsert &= "'" & Now.Hour & ":" & Now.Minute & ":" & Now.Second & "',"

                StrColumn &= "edi,"
                StrInsert &= "'N',"

                StrColumn &= "de,"
                StrInsert &= "'N',"

                StrColumn &= "ProjectCode,"
                StrInsert &= "6,"


                ' Cuscode comes last with no trailing comma, which closes both lists.
                StrColumn &= "Cuscode"
                StrInsert &= JobCardCusCode

                Cmd.CommandText = "insert into Customer(" & StrColumn & ") values (" & StrInsert & ")"
                Cmd.ExecuteNonQuery()

            Else
                ' In the update case StrColumn holds the whole SET list of column=value pairs.
                ' Unlike the insert, it leaves category and ProjectCode unchanged and sets edi to
                ' 'Y'.
                StrColumn = "cusname="
                StrColumn &= "'" & Replace(Trim(TxtName.Text), "'", "''") & "',"

                StrColumn &= "cof="
                StrColumn &= "'" & Replace(Trim(TxtCo.Text), "'", "''") & "',"

                StrColumn &= "doorno="
                StrColumn &= "'" & Replace(Trim(TxtDoorNo.Text), "'", "''") & "',"

                StrColumn &= "add1="
                StrColumn &= "'" & Replace(Trim(TxtAddress1.Text), "'", "''") & "',"

                StrColumn &= "add2="
                StrColumn &= "'" & Replace(Trim(TxtAddress2.Text), "'", "''") & "',"

                StrColumn &= "add3="
                StrColumn &= "'" & Replace(Trim(TxtAddress3.Text), "'", "''") & "',"

                StrColumn &= "area="
                StrColumn &= "'" & Replace(Trim(CboArea.Text), "'", "''") & "',"

                StrColumn &= "city="
                StrColumn &= "'" & Replace(Trim(CboCity.Text), "'", "''") & "',"

                StrColumn &= "pincode="
                StrColumn &= "'" & Replace(Trim(TxtPincode.Text), "'", "''") & "',"

                StrColumn &= "phone="
                StrColumn &= "'" & Replace(Trim(TxtPhone.Text), "'", "''") & "',"

                StrColumn &= "cell="
                StrColumn &= "'" & Replace(Trim(TxtCellNo.Text), "'", "''") & "',"

                StrColumn &= "PanNo="
                StrColumn &= "'" & Replace(Trim(TxtPanNo.Text), "'", "''") & "',"


                StrColumn &= "Accounts="
                StrColumn &= "'Y',"

                StrColumn &= "baddebts="
                StrColumn &= "'N',"


                StrColumn &= "updated="
                StrColumn &= "'" & Format(Now, "dd/MMM/yyyy") & "',"


                StrColumn &= "uptime="
                StrColumn &= "'" & Now.Hour & ":" & Now.Minute & ":" & Now.Second & "',"

                StrColumn &= "edi="
                StrColumn &= "'Y',"

                StrColumn &= "de="
                StrColumn &= "'N'"

                Cmd.CommandText = "update Customer set " & StrColumn & " where cuscode=" & JobCardCusCode
                Cmd.ExecuteNonQuery()

            End If

            StrCheck = 15
            ' Leaving through ERR1 here rolls back both transactions, including the counter
            ' increments already made.
            If JobCardCusCode = 0 Then
                MsgMessage = "Invalid Customer"
                MsgTitle = "J.Mohan"
                MsgShow = "1"
                FrmMsgBox.ShowDialog()
                GoTo ERR1
            End If

            StrColumn = "CusCode,"
            StrInsert = JobCardCusCode & ","

            StrColumn &= "RDate,"
            StrInsert &= "'" & Format(DtpTranDate.Value, "dd/MMM/yyyy") & "',"

            StrColumn &= "BillDate,"
            StrInsert &= "'" & Format(DtpTranDate.Value, "dd/MMM/yyyy") & "',"


            StrColumn &= "JobCardNo,"
            ' The job card number is "Job", the new JobCardNo, a dash, YearNo and the branch code.
            ' For example, 57, year text X and branch 3 give Job57-X3. The bill and order numbers
            ' below use the prefix JOB instead.
            StrInsert &= "'Job" & Val(StrRecIssNo) & "-" & YearNo & Val(Trim(Mid(CboBranch.Text, InStr((Trim(CboBranch.Text)), "`") + 1))) & "',"

            StrColumn &= "EstAmount,"
            StrInsert &= Val(TxtEstAmount.Text) & ","

            StrColumn &= "Advance,"
            StrInsert &= Val(TxtAdvance.Text) & ","

            StrColumn &= "CusName,"
            StrInsert &= "'" & Replace(Trim(TxtName.Text), "'", "''") & "',"

            StrColumn &= "CellNo,"
            StrInsert &= "'" & Replace(Trim(TxtCellNo.Text), "'", "''") & "',"

            StrColumn &= "CellNo1,"
            StrInsert &= "'" & Replace(Trim(TxtPhone.Text), "'", "''") & "',"

            StrColumn &= "Brand,"
            StrInsert &= "'" & Replace(Trim(CboBrand.Text), "'", "''") & "',"

            StrColumn &= "ModelNo,"
            StrInsert &= "'" & Replace(Trim(CboModel.Text), "'", "''") & "',"

            StrColumn &= "IMEINO,"
            StrInsert &= "'" & Replace(Trim(CboIMEINo.Text), "'", "''") & "',"

            StrColumn &= "Complaints,"
            StrInsert &= "'" & Replace(Trim(CboCompalaints.Text), "'", "''") & "',"

            StrColumn &= "OthRemarks,"
            StrInsert &= "'" & Replace(Trim(CboRemarks.Text), "'", "''") & "',"

            StrColumn &= "RecdStaff,"
            StrInsert &= "'" & Replace(Trim(CboStaff.Text), "'", "''") & "',"

            StrColumn &= "Recddate,"
            StrInsert &= "'" & Format(DtpTranDate.Value, "dd/MMM/yyyy") & "',"

            StrColumn &= "RecdTime,"
            ' RecdTime and DueTime keep the full date with a 12-hour time and AM/PM, whereas
            ' Recddate and Duedate keep only the date.
            StrInsert &= "'" & Format(DtpTranDate.Value, "dd/MMM/yyyy hh:mm tt") & "',"

            StrColumn &= "Duedate,"
            StrInsert &= "'" & Format(DtpDueDate.Value, "dd/MMM/yyyy") & "',"


            StrColumn &= "DueTime,"
            StrInsert &= "'" & Format(DtpDueDate.Value, "dd/MMM/yyyy hh:mm tt") & "',"

            ' JobCardRecIssNo and RecIssNo both carry the new JobCardNo counter, while RefNo
            ' carries the separate RefNo counter.
            StrColumn &= "JobCardRecIssNo,"
            StrInsert &= StrRecIssNo & ","

            StrColumn &= "RefNo,"
            StrInsert &= StrRefNo & ","

            StrColumn &= "YearControl,"
            StrInsert &= "'" & YearNo & "',"


            StrColumn &= "Branch,"
            StrInsert &= Val(Trim(Mid(CboBranch.Text, InStr((Trim(CboBranch.Text)), "`") + 1))) & ","

            StrColumn &= "Node_Id,"
            StrInsert &= "'" & Node_Id & "',"

            StrColumn &= "CashCounterCode,"
            StrInsert &= "'" & Replace(Trim(Mid(CboCashCounter.Text, InStr((Trim(CboCashCounter.Text)), "`") + 1)), "'", "''") & "',"

            StrColumn &= "ProjectCode,"
            StrInsert &= "6,"

            StrColumn &= "RecIssNo,"
            StrInsert &= Val(StrRecIssNo) & ","

            StrColumn &= "updated,"
            StrInsert &= "'" & Format(Now, "dd/MMM/yyyy") & "',"


            StrColumn &= "upstaff,"
            ' The staff code comes from the user-code label on the main form; a blank label gives
            ' 0.
            StrInsert &= Val(Trim(frmSKSUNMAIN.lblusercode.Text)) & ","


            StrColumn &= "uptime,"
            StrInsert &= "'" & Now.Hour & ":" & Now.Minute & ":" & Now.Second & "',"

            StrColumn &= "edi,"
            StrInsert &= "'N',"

            StrColumn &= "de"
            StrInsert &= "'N'"


            Cmd1.CommandText = "insert into JobWorks(" & StrColumn & ") values (" & StrInsert & ")"
            Cmd1.ExecuteNonQuery()

            EntryState = 2
            Dim StrTransAmt As Double = 0
            Dim StrRecAmt As Double = 0
            Dim StrDueAmt As Double = 0

            ' StrRefNo is the value just read back inside Mytrans1, so this leaves RefNo as it
            ' stands after the increment.
            Cmd1.CommandText = "Update Bcontrol set RefNo=" & StrRefNo
            Cmd1.ExecuteNonQuery()

            StrRecAmt = Val(TxtAdvance.Text)
            TCusCode = Val(JobCardCusCode)

            If Val(StrRecAmt) <> 0 Then

                StrColumn = "CusCode,"
                ' AdvanceCode is placed with no trailing comma, and the next value begins with
                ' ",'" to supply it.
                StrInsert = AdvanceCode

                StrColumn &= "RDate,"
                StrInsert &= ",'" & Format(DtpTranDate.Value, "dd/MMM/yyyy") & "',"

                StrColumn &= "BillDate,"
                StrInsert &= "'" & Format(DtpTranDate.Value, "dd/MMM/yyyy") & "',"

                StrColumn &= "BillNo,"
                StrInsert &= "'JOB" & Val(StrRecIssNo) & "-" & YearNo & Val(Trim(Mid(CboBranch.Text, InStr((Trim(CboBranch.Text)), "`") + 1))) & "',"

                StrColumn &= "OrderNo,"
                StrInsert &= "'JOB" & Val(StrRecIssNo) & "-" & YearNo & Val(Trim(Mid(CboBranch.Text, InStr((Trim(CboBranch.Text)), "`") + 1))) & "',"

                StrColumn &= "Pieces,"
                StrInsert &= "0,"

                StrColumn &= "Weight,"
                StrInsert &= "0,"
                StrColumn &= "LessWeight,"
                StrInsert &= "0,"
                StrColumn &= "NetWeight,"
                StrInsert &= "0,"
                StrColumn &= "PureWeight,"
                StrInsert &= "0,"

                StrColumn &= "Amount,"
                ' Amount is written with two decimals, so 500 becomes 500.00 and -200 becomes
                ' -200.00.
                StrInsert = StrInsert & "" & Format(Val(StrRecAmt), "0.00") & ","

                StrColumn &= "flag,"
                StrInsert = StrInsert & "'JOB',"

                ' TCusCode ties this account-side row back to the job card's customer.
                StrColumn &= "TCusCode,"

                StrInsert = StrInsert & "" & Val(TCusCode) & ","

                StrColumn &= "RefNo,"

                StrInsert = StrInsert & "" & StrRefNo & ","

                StrColumn &= "RecIssNo,"

                StrInsert = StrInsert & "" & StrRecIssNo & ","

                StrColumn &= "YearControl,"

                StrInsert = StrInsert & "'" & YearNo & "',"

                StrColumn &= "Node_Id,"

                StrInsert = StrInsert & "'" & Node_Id & "',"


                StrColumn &= "CashCounterCode,"

                StrInsert = StrInsert & "'" & Replace(Trim(Mid(CboCashCounter.Text, InStr((Trim(CboCashCounter.Text)), "`") + 1)), "'", "''") & "',"

                StrColumn &= "Branch,"

                StrInsert = StrInsert & "" & Val(Trim(Mid(CboBranch.Text, InStr((Trim(CboBranch.Text)), "`") + 1))) & ","

                StrColumn &= "updated,"
                StrInsert &= "'" & Format(Now, "dd/MMM/yyyy") & "',"

                StrColumn &= "upstaff,"
                StrInsert &= "" & Val(Trim(frmSKSUNMAIN.lblusercode.Text)) & ","

                StrColumn &= "uptime,"
                StrInsert &= "'" & Now.Hour & ":" & Now.Minute & ":" & Now.Second & "',"

                StrColumn &= "edi,"
                StrInsert &= "'N',"

                StrColumn &= "de,"
                StrInsert &= "'N',"


                StrColumn &= "ProjectCode,"
                StrInsert &= "6,"

                StrColumn &= "EntryPoint,"
                StrInsert &= "'JOBCARDENTRY',"

                ' RecIss is the last pair and carries no trailing comma. It is R for a positive
                ' advance on the advance account row.
                StrColumn &= "RecIss"
                If Val(StrRecAmt) > 0 Then
                    StrInsert &= "'R'"
                Else
                    StrInsert &= "'I'"
                End If

                Cmd1.CommandText = "insert into Collection(" & StrColumn & ") values (" & StrInsert & ")"
                Cmd1.ExecuteNonQuery()

                StrColumn = "CusCode,"
                ' This is the second leg of the pair, posted to the cash account with flag 'C' and
                ' the opposite RecIss.
                StrInsert = CashCode

                StrColumn &= "RDate,"
                StrInsert &= ",'" & Format(DtpTranDate.Value, "dd/MMM/yyyy") & "',"

                StrColumn &= "BillDate,"
                StrInsert &= "'" & Format(DtpTranDate.Value, "dd/MMM/yyyy") & "',"

                StrColumn &= "BillNo,"
                StrInsert &= "'JOB" & Val(StrRecIssNo) & "-" & YearNo & Val(Trim(Mid(CboBranch.Text, InStr((Trim(CboBranch.Text)), "`") + 1))) & "',"

                StrColumn &= "OrderNo,"
                StrInsert &= "'JOB" & Val(StrRecIssNo) & "-" & YearNo & Val(Trim(Mid(CboBranch.Text, InStr((Trim(CboBranch.Text)), "`") + 1))) & "',"


                StrColumn &= "Pieces,"
                StrInsert &= "0,"

                StrColumn &= "Weight,"
                StrInsert &= "0,"
                StrColumn &= "LessWeight,"
                StrInsert &= "0,"
                StrColumn &= "NetWeight,"
                StrInsert &= "0,"
                StrColumn &= "PureWeight,"
                StrInsert &= "0,"

                StrColumn &= "Amount,"
                StrInsert = StrInsert & "" & Format(Val(StrRecAmt), "0.00") & ","

                StrColumn &= "flag,"
                StrInsert &= "'C',"

                StrColumn &= "TCusCode,"

                StrInsert &= "" & Val(TCusCode) & ","

                StrColumn &= "RefNo,"

                StrInsert &= "" & StrRefNo & ","

                StrColumn &= "RecIssNo,"

                StrInsert &= "" & StrRecIssNo & ","

                StrColumn &= "YearControl,"

                StrInsert &= "'" & YearNo & "',"

                StrColumn &= "Node_Id,"

                StrInsert &= "'" & Node_Id & "',"


                StrColumn &= "CashCounterCode,"

                StrInsert &= "'" & Replace(Trim(Mid(CboCashCounter.Text, InStr((Trim(CboCashCounter.Text)), "`") + 1)), "'", "''") & "',"

                StrColumn &= "Branch,"

                StrInsert &= "" & Val(Trim(Mid(CboBranch.Text, InStr((Trim(CboBranch.Text)), "`") + 1))) & ","

                StrColumn &= "updated,"
                StrInsert &= "'" & Format(Now, "dd/MMM/yyyy") & "',"

                StrColumn &= "upstaff,"
                StrInsert &= "" & Val(Trim(frmSKSUNMAIN.lblusercode.Text)) & ","

                StrColumn &= "uptime,"
                StrInsert &= "'" & Now.Hour & ":" & Now.Minute & ":" & Now.Second & "',"

                StrColumn &= "edi,"
                StrInsert &= "'N',"

                StrColumn &= "de,"
                StrInsert &= "'N',"

                StrColumn &= "ProjectCode,"
                StrInsert &= "6,"

                StrColumn &= "EntryPoint,"
                StrInsert &= "'JOBCARDENTRY',"

                StrColumn &= "RecIss"
                If Val(StrRecAmt) > 0 Then
                    StrInsert &= "'I'"
                Else
                    StrInsert &= "'R'"
                End If

                Cmd1.CommandText = "insert into Collection(" & StrColumn & ") values (" & StrInsert & ")"
                Cmd1.ExecuteNonQuery()

            End If


            If Val(StrRecAmt) <> 0 Then

                ' The outstanding entry belongs to the customer, with AgainstCusCode naming the
                ' advance account, and it shares the bill number and counters of the two
                ' Collection rows.
                StrColumn = "CusCode,"
                StrInsert = JobCardCusCode & ","

                StrColumn &= "AgainstCusCode,"
                StrInsert &= AdvanceCode & ","

                StrColumn &= "RDate,"
                StrInsert &= "'" & Format(DtpTranDate.Value, "dd/MMM/yyyy") & "',"

                StrColumn &= "BillDate,"
                StrInsert &= "'" & Format(DtpTranDate.Value, "dd/MMM/yyyy") & "',"

                StrColumn &= "BillNo,"
                StrInsert &= "'JOB" & Val(StrRecIssNo) & "-" & YearNo & Val(Trim(Mid(CboBranch.Text, InStr((Trim(CboBranch.Text)), "`") + 1))) & "',"

                StrColumn &= "OrderNo,"
                StrInsert &= "'JOB" & Val(StrRecIssNo) & "-" & YearNo & Val(Trim(Mid(CboBranch.Text, InStr((Trim(CboBranch.Text)), "`") + 1))) & "',"

                StrColumn &= "Amount,"
                StrInsert = StrInsert & "" & Format(Val(StrRecAmt), "0.00") & ","

                StrColumn &= "RefNo,"
                StrInsert = StrInsert & "" & StrRefNo & ","

                StrColumn &= "RecIssNo,"

                StrInsert = StrInsert & "" & Val(StrRecIssNo) & ","

                StrColumn = StrColumn & "YearControl,"
                StrInsert = StrInsert & "'" & YearNo & "',"

                StrColumn = StrColumn & "Node_Id,"
                StrInsert = StrInsert & "'" & Node_Id & "',"

                StrColumn = StrColumn & "CashCounterCode,"
                StrInsert = StrInsert & "'" & Replace(Trim(Mid(CboCashCounter.Text, InStr((Trim(CboCashCounter.Text)), "`") + 1)), "'", "''") & "',"

                StrColumn &= "Branch,"
                StrInsert = StrInsert & "" & Val(Trim(Mid(CboBranch.Text, InStr((Trim(CboBranch.Text)), "`") + 1))) & ","

                StrColumn &= "ProjectCode,"
                StrInsert &= "6,"

                StrColumn &= "updated,"
                StrInsert &= "'" & Format(Now, "dd/MMM/yyyy") & "',"

                StrColumn &= "upstaff,"
                StrInsert &= "" & Val(Trim(frmSKSUNMAIN.lblusercode.Text)) & ","

                StrColumn &= "uptime,"
                StrInsert &= "'" & Now.Hour & ":" & Now.Minute & ":" & Now.Second & "',"


                StrColumn &= "edi,"
                StrInsert &= "'N',"

                StrColumn &= "de,"
                StrInsert &= "'N',"

                StrColumn &= "EntryPoint,"
                StrInsert &= "'JOBCARDENTRY',"


                StrColumn &= "RecIss"
                If Val(StrRecAmt) > 0 Then
                    StrInsert &= "'R'"
                Else
                    StrInsert &= "'I'"
                End If


                Cmd1.CommandText = "insert into OutStanding(" & StrColumn & ") values (" & StrInsert & ")"
                Cmd1.ExecuteNonQuery()

            End If


            ' An SMS row is queued only when the trimmed mobile number has 10 to 12 characters; a
            ' 5-character entry, for example, is skipped without any message.
            CustomerMobile = Trim(TxtCellNo.Text)

            If Len(Trim(CustomerMobile)) >= 10 And Len(Trim(CustomerMobile)) <= 12 Then

                StrColumn = "Message"

                ' SmsMsg holds the whole value list, not just the text. Its first element is the
                ' quoted message, opened before Thank and closed at the end of the next line, and
                ' every later value is appended with a leading comma.
                SmsMsg = "'Thank U, Booking No: JOB" & Val(StrRecIssNo) & "-" & YearNo & Val(Trim(Mid(CboBranch.Text, InStr((Trim(CboBranch.Text)), "`") + 1))) & " Date : " & Format(DtpTranDate.Value, "dd/MMM/yyyy hh:mm tt")

                SmsMsg = SmsMsg & " By Quick Mobile Care, Contact : 90000 12345'"


                StrColumn = StrColumn & ",INSERTDATE"

                SmsMsg = SmsMsg & ",'" & Format(Now, "dd/MMM/yyyy") & "'"

                StrColumn = StrColumn & ",INSERTTIME"

                SmsMsg = SmsMsg & ",'" & Now.Hour & ":" & Now.Minute & ":" & Now.Second & "'"


                StrColumn = StrColumn & ",SEND"

                SmsMsg = SmsMsg & ",'N'"

                StrColumn = StrColumn & ",SenderID"

                SmsMsg = SmsMsg & ",'GCRcvd'"

                StrColumn = StrColumn & ",PORTNO"

                SmsMsg = SmsMsg & ",''"

                StrColumn = StrColumn & ",Node_Id"

                SmsMsg = SmsMsg & ",'" & Trim(Node_Id) & "'"

                StrColumn = StrColumn & ",CUSCODE"

                StrColumn = StrColumn & ",Mobile"

                SmsMsg = SmsMsg & "," & JobCardCusCode
                SmsMsg = SmsMsg & ",'" & Replace(Trim(CustomerMobile), "'", "''") & "'"

                ' The table name is qualified with MAINDB, but the row is written through Cmd1, so
                ' it is part of Mytrans1 and is rolled back with the job card.
                Cmd1.CommandText = "insert into " & MAINDB & ".Dbo.SMSTable(" & StrColumn & ") values (" & SmsMsg & ")"
                Cmd1.ExecuteNonQuery()
            End If

' This point is reached both by falling through after a successful run and by an error jump. Only
' an empty Err.Description continues on to commit.
ERR3:
            If Trim(Err.Description) <> "" Then GoTo ERR1
            ' Mytrans1 commits before Mytrans. Each is set to Nothing right after its commit, so
            ' that ERR1 will not try to roll back a transaction that has already been committed.
            Mytrans1.Commit()
            Mytrans1 = Nothing
            Mytrans.Commit()
            Mytrans = Nothing
            TranCon1.Close()
            TranCon2.Close()

            JobCardCusCode = 0

            MsgBox("JobCard No : " & "JOB" & Val(StrRecIssNo) & "-" & YearNo & Val(Trim(Mid(CboBranch.Text, InStr((Trim(CboBranch.Text)), "`") + 1))), MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "J.Mohan")

            ' The file is opened for output, so it is overwritten on each save, and it is written
            ' before the print prompt whether or not printing is chosen. The Space padding lines
            ' every colon up at column 12: RefNo is 5 characters plus 7, RecIssNo 8 plus 4,
            ' YearControl 11 plus 1.
            FileOpen(1, SKCurDir & "\SkJobCardPrint.txt", OpenMode.Output, OpenAccess.Write, , Len(1))
            PrintLine(1, "RefNo" & Space(7) & ":" & Val(StrRefNo))
            PrintLine(1, "RecIssNo" & Space(4) & ":" & "JOB" & Val(StrRecIssNo) & "-" & YearNo & Val(Trim(Mid(CboBranch.Text, InStr((Trim(CboBranch.Text)), "`") + 1))))
            PrintLine(1, "BillType" & Space(4) & ":R")
            PrintLine(1, "YearControl" & Space(1) & ":" & Trim(YearNo))
            PrintLine(1, "BillDate" & Space(4) & ":" & Format(DtpTranDate.Value, "dd/MMM/yyyy"))
            FileClose(1)

            ' MsgReturn is preset to No, so RecPrint runs only if the dialog sets it to Yes.
            MsgReturn = "No"
            MsgMessage = "Do You Want Print ?"
            MsgTitle = "J.Mohan"
            MsgShow = "2"
            MsgFocus = "1"
            FrmMsgBox.ShowDialog()
            If MsgReturn = "Yes" Then Call RecPrint()
            ' Calls the Add button's handler, exactly as a click would, before leaving.
            CmdAdd_Click(CmdAdd, SKClick)
            Exit Sub

' Reached from the error jump or from the invalid-customer check. It closes both connections and
' shows the error text, and it re-enables CmdSave so the save can be tried again.
ERR1:
            ' Any transaction still open is rolled back before the error is shown.
            If Not Mytrans1 Is Nothing Then Mytrans1.Rollback()
            If Not Mytrans Is Nothing Then Mytrans.Rollback()
            If Not TranCon1 Is Nothing Then TranCon1.Close()
            If Not TranCon2 Is Nothing Then TranCon2.Close()
            MsgBox(Err.Description)
            Err.Description = ""
            CmdSave.Enabled = True
            Exit Sub

        Else
            ' Only reached when the confirmation is declined; no connection has been opened and
            ' nothing has been written.
            MsgBox("No Record Save")
        End If


    End Sub

End Class
