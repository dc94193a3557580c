' Saves the delivery of a job card as one unit of work. It first checks the date, the branch,
' project and cash-counter selections and four account codes from the parameter table, then asks
' for confirmation. After that it advances the delivery counters, marks the JobWorks row as
' delivered and posts ledger rows. Every write goes through TranCmd inside TranTrans, while a
' second connection holds its own transaction, and the SaveErrHand label commits or rolls back
' both together. Posting runs in two blocks: first the advance moves between the advance account
' and cash, with an OutStanding row for the customer, and then advance plus balance moves between
' the job account and cash.
Imports System.Data.SqlClient
Imports System.Math
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class FrmJobCardDelivery
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the whole save. Each failed check returns before any connection is opened, so nothing
    ''' is written until the user answers Yes to the confirmation.
    ''' </summary>
    Private Sub SAV()

        ' Format turns the picker value into a date-only string that is assigned back, so
        ' DtpTranDate gets the delivery day at midnight without its time. DtpRDate is set the same
        ' way from it and is then used only for the future-date test.
        DtpTranDate.Value = Format(DtpDeliveryDate.Value, "dd/MMM/yyyy")
        DtpRDate.Value = Format(DtpTranDate.Value, "dd/MMM/yyyy")

        ' A delivery dated on a later day than MainForm.DtpServerDate is refused and focus returns
        ' to the date picker, before any other check runs.
        If DtpRDate.Value > MainForm.DtpServerDate.Value Then
            MsgBox("Not Accept Future Date ", MsgBoxStyle.OkOnly)
            DtpTranDate.Focus()
            Exit Sub
        End If


        ' The branch code is the text after the backtick: for "MAIN`3" InStr gives 5, Mid starts
        ' at 6 and Val returns 3. With no backtick InStr gives 0, Mid starts at 1 and reads the
        ' whole text, so a name such as "MAIN" yields 0 and the save stops. The same parse is
        ' repeated wherever the branch is written below.
        If Val(Trim(Mid(CboBranch.Text, InStr(Trim(CboBranch.Text), "`") + 1))) = 0 Then
            MsgBox("Invalid Branch", MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        ' Same backtick parse for the project: a selection passes only when its code after the
        ' backtick is nonzero.
        If Val(Trim(Mid(cboProject.Text, InStr(Trim(cboProject.Text), "`") + 1))) = 0 Then
            MsgBox("Invalid Project", MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        ' The cash-counter code is text, not a number, so only blankness is tested. Text without a
        ' backtick passes whole, since Mid then starts at 1.
        If Trim(Mid(CboCashCounter.Text, InStr(Trim(CboCashCounter.Text), "`") + 1)) = "" Then
            MsgBox("Invalid CashCounter", MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        Dim AcCredit As Double, AcCash As Double, BillFlag As Integer
        Dim StrValue As String = ""
        Dim CusCode As Double
        Dim CusAcCode As Double, JobAcCode As Double
        Dim RecIssNo As Long
        Dim tRefNo As Double
        Dim UpdateField As String = ""
        ' Each account code is looked up by name in the parameter table. A result that Val reads
        ' as 0, whether blank or non-numeric, ends the save through FrmMsgBox, which takes its
        ' text, title and mode from the conset fields set just before it.
        UpdateField = conset.SKPARAMCONTROL("JOBCARDADVANCEACCODE", "ParamLong")
        If Val(UpdateField) = 0 Then
            conset.MsgMessage = "Please Set JOBCARDADVANCEACCODE in ParamControl"
            conset.MsgTitle = "P.Raman"
            conset.MsgShow = "1"
            FrmMsgBox.ShowDialog()
            Exit Sub
        End If
        ' CusAcCode is the JOBCARDADVANCEACCODE account: it receives the first Collection row of
        ' the advance pair and is the AgainstCusCode of the OutStanding row.
        CusAcCode = Val(UpdateField)
        UpdateField = ""

        UpdateField = conset.SKPARAMCONTROL("JOBCARDACCODE", "ParamLong")
        If Val(UpdateField) = 0 Then
            conset.MsgMessage = "Please Set JOBCARDACCODE in ParamControl"
            conset.MsgTitle = "P.Raman"
            conset.MsgShow = "1"
            FrmMsgBox.ShowDialog()
            Exit Sub
        End If
        ' JobAcCode is the account posted with flag 'JOD' for the advance plus the balance.
        JobAcCode = Val(UpdateField)
        UpdateField = ""

        UpdateField = conset.SKPARAMCONTROL("CASHCODE", "ParamLong")
        If Val(UpdateField) = 0 Then
            conset.MsgMessage = "Please Set CASHCODE in ParamControl"
            conset.MsgTitle = "P.Raman"
            conset.MsgShow = "1"
            FrmMsgBox.ShowDialog()
            Exit Sub
        End If
        ' AcCash is the counter-account in every Collection pair below.
        AcCash = Val(UpdateField)
        UpdateField = ""

        UpdateField = conset.SKPARAMCONTROL("CREDITCODE", "ParamLong")
        If Val(UpdateField) = 0 Then
            conset.MsgMessage = "Please Set CREDITCODE in ParamControl"
            conset.MsgTitle = "P.Raman"
            conset.MsgShow = "1"
            FrmMsgBox.ShowDialog()
            Exit Sub
        End If
        AcCredit = Val(UpdateField)
        UpdateField = ""

        ' Val gives 0 for blank or non-numeric text, and that 0 would then be written as TCusCode,
        ' as the OutStanding CusCode and as the SMS CUSCODE.
        CusCode = Val(TxtCusCode.Text)
        ' Only a Yes goes on; any other answer reaches the Else branch and nothing is written.
        If MsgBox("Do You Want Save", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "P.Raman") = MsgBoxResult.Yes Then
            ' The save button stays disabled from here, so it cannot start a second save of the
            ' same delivery while this one runs.
            CmdSave.Enabled = False
            On Error GoTo SaveErrHand

            BillFlag = 0
            ' Until the next On Error GoTo SaveErrHand, errors are not trapped. A failure while
            ' reading BControl or opening the connections therefore raises a normal exception
            ' rather than reaching the rollback code.
            On Error GoTo 0
            ' These defaults of 1 stay when BControl has no row. The Update below then changes
            ' nothing and the read-back finds no row, so the delivery is saved as number 1. NULL
            ' counters also end up as 1 through isnull.
            RecIssNo = 1
            tRefNo = 1
            YearNo = ""
            Dim RsClt As SqlDataReader = Nothing
            ' This first read uses conset.TranCon outside any transaction. Its counter values are
            ' provisional and are replaced by the read-back inside TranTrans, but YearNo is taken
            ' only from here.
            RsClt = conset.SKDATA("Select * from BControl", conset.TranCon)
            If RsClt.Read Then
                If RsClt.Item("RefNo") Is System.DBNull.Value = False Then tRefNo = RsClt.Item("RefNo") + 1
                If RsClt.Item("JobCardDeliveryNo") Is System.DBNull.Value = False Then RecIssNo = RsClt.Item("JobCardDeliveryNo") + 1
                ' A NULL or empty YearControl becomes an empty string, so a bill number then reads
                ' like "JODC157-3".
                YearNo = IIf((RsClt.Item("YearControl") & "") = "", "", RsClt.Item("YearControl"))
            End If
            If RsClt.IsClosed = False Then RsClt.Close()

            ' Two fresh connections are opened, one from MainStr and one from TranStr, and each
            ' gets its own transaction. Both must stay open until the commit or rollback at
            ' SaveErrHand.
            Dim MasterCon As New SqlConnection(conset.MainStr)
            Dim TranCon As New SqlConnection(conset.TranStr)
            MasterCon.Open()
            TranCon.Open()
            Dim Cmd As New SqlCommand("Select * from sysobjects", MasterCon)
            Dim TranCmd As SqlCommand
            Dim RsCmdItem As SqlDataReader = Cmd.ExecuteReader
            If RsCmdItem.IsClosed = False Then RsCmdItem.Close()
            TranCmd = New SqlCommand("select * from sysobjects", TranCon)
            Dim RsCmd As SqlDataReader = TranCmd.ExecuteReader
            If RsCmd.IsClosed = False Then RsCmd.Close()
            ' Every statement below runs through TranCmd in TranTrans. Trans is committed or
            ' rolled back alongside it, so both connections end the same way.
            Dim Trans As SqlTransaction = MasterCon.BeginTransaction
            Dim TranTrans As SqlTransaction = TranCon.BeginTransaction
            ' From here any runtime error jumps to SaveErrHand, where a non-empty Err.Description
            ' rolls back both transactions.
            On Error GoTo SaveErrHand

            BillFlag = 1

            Cmd.Transaction = Trans
            TranCmd.Transaction = TranTrans

            ' The counters are advanced inside TranTrans before any other row and read back there, so
            ' a delivery saved meanwhile on another workstation is counted. A rollback therefore also
            ' undoes the advance of the counters.
            TranCmd.CommandText = "Update Bcontrol set RefNo=isnull(RefNo,0)+1,JobCardDeliveryNo=isnull(JobCardDeliveryNo,0)+1"
            TranCmd.ExecuteNonQuery()
            TranCmd.CommandText = "Select RefNo,JobCardDeliveryNo from BControl"
            RsClt = TranCmd.ExecuteReader
            ' The read-back values are the ones written into every row below, so JobWorks,
            ' Collection and OutStanding all carry the same RefNo and delivery number.
            If RsClt.Read Then tRefNo = RsClt.Item("RefNo") : RecIssNo = RsClt.Item("JobCardDeliveryNo")
            RsClt.Close()


            ' StrColumn becomes the SET list of the JobWorks update. Single quotes in each text
            ' value are doubled so that a quote in a name does not end the SQL literal.
            StrColumn = "DeliveryStaff='" & Replace(UCase(Trim(CboStaff.Text)), "'", "''") & "',"
            StrColumn = StrColumn & "Deliverydate='" & Format(DtpDeliveryDate.Value, "dd/MMM/yyyy") & "',"
            ' DeliveryTime keeps the clock time in 12-hour form with AM/PM, while Deliverydate
            ' holds only the day.
            StrColumn = StrColumn & "DeliveryTime='" & Format(DtpDeliveryDate.Value, "dd/MMM/yyyy hh:mm tt") & "',"
            StrColumn = StrColumn & "Amount=" & Format(Val(TxtFinalAmt.Text), "0.00") & ","
            StrColumn = StrColumn & "Discount=" & Format(Val(TxtDiscount.Text), "0.00") & ","
            ' TotalAmt is the final amount less the discount: 1500 and 100 give "1400.00". Val
            ' reads blank boxes as 0.
            StrColumn = StrColumn & "TotalAmt=" & Format((Val(TxtFinalAmt.Text) - Val(TxtDiscount.Text)), "0.00") & ","
            ' DeliveryBillNo joins "JOD", the cash-counter code, the delivery number, a dash,
            ' YearNo and the branch code. Counter C1, number 57, YearNo A and branch 3 give
            ' "JODC157-A3". The same string is the BillNo of the Collection rows below, which ties
            ' them to this delivery.
            StrColumn = StrColumn & "DeliveryBillNo='JOD" & Replace(Trim(Mid(CboCashCounter.Text, InStr(Trim(CboCashCounter.Text), "`") + 1)), "'", "''") & Val(RecIssNo) & "-" & YearNo & Val(Trim(Mid(CboBranch.Text, InStr(Trim(CboBranch.Text), "`") + 1))) & "',"
            StrColumn = StrColumn & "DeliveryBranch=" & Val(Trim(Mid(CboBranch.Text, InStr(Trim(CboBranch.Text), "`") + 1))) & ","
            StrColumn = StrColumn & "DeliveryRefNo=" & tRefNo & ","
            StrColumn = StrColumn & "DeliveryNo=" & RecIssNo & ","
            StrColumn = StrColumn & "DeliveryYearControl='" & YearNo & "',"
            StrColumn = StrColumn & "DeliveryNode_ID='" & Trim(conset.Node_Id) & "',"
            StrColumn = StrColumn & "DeliveryCashcounterCode='" & Replace(Trim(Mid(CboCashCounter.Text, InStr(Trim(CboCashCounter.Text), "`") + 1)), "'", "''") & "',"
            ' WarrantyFlag is "W" when the box is ticked and an empty string otherwise.
            StrColumn = StrColumn & "WarrantyFlag='" & IIf(ChkWarranty.Checked = True, "W", "") & "',"
            StrColumn = StrColumn & "WarrantyDetails='" & Replace(Trim(CboWarranty.Text), "'", "''") & "',"
            StrColumn = StrColumn & "Deliveryupdate='" & Now.ToString("dd/MMM/yyyy") & "',"
            StrColumn = StrColumn & "Deliveryupstaff=" & Val(Trim(frmSKSUNMAIN.lblusercode.Text)) & ","
            ' The update time is built from unpadded parts, so 9:05:07 is stored as "9:5:7". The
            ' rows below use the same form.
            StrColumn = StrColumn & "Deliveryuptime='" & Now.Hour & ":" & Now.Minute & ":" & Now.Second & "' "


            ' A row is updated only when it matches both the job card number and the branch and
            ' its de is not 'Y'. If no row matches, ExecuteNonQuery reports zero rows without an
            ' error and the posting below still goes ahead.
            TranCmd.CommandText = "Update JobWorks Set " & StrColumn & " where JobCardNo='" & Replace(Trim(CboJobCardNo.Text), "'", "''") & "' and Branch=" & Val(Trim(Mid(CboBranch.Text, InStr(Trim(CboBranch.Text), "`") + 1))) & " and isnull(de,'')<>'Y' "
            TranCmd.ExecuteNonQuery()

            BillFlag = 2


            Dim CashAmt As Double = 0
            Dim CardAmt As Double = 0
            ' Here BankAmt is just the advance from TxtAdvance. It is reassigned to advance plus
            ' balance before the second posting block.
            Dim BankAmt As Double = Val(TxtAdvance.Text)
            Dim AccessCusCode As Double = Val(CusCode)

            ' A zero advance writes no advance rows. A nonzero advance writes a matched pair in
            ' Collection, the advance account first and then cash, for the same amount with
            ' opposite RecIss values.
            If Val(BankAmt) <> 0 Then

                StrColumn = "CusCode,"
                ' Assigning the numeric account code starts StrInsert as its text form. The comma
                ' before RDate comes at the start of the next line, whereas every later field
                ' carries its own trailing comma.
                StrInsert = CusAcCode
                StrColumn = StrColumn & "RDate,"
                StrInsert = StrInsert & ",'" & Format(DtpTranDate.Value, "dd/MMM/yyyy") & "',"
                StrColumn = StrColumn & "BillDate,"
                StrInsert = StrInsert & "'" & Format(DtpTranDate.Value, "dd/MMM/yyyy") & "',"
                StrColumn = StrColumn & "BillNo,"
                StrInsert = StrInsert & "'JOD" & Replace(Trim(Mid(CboCashCounter.Text, InStr(Trim(CboCashCounter.Text), "`") + 1)), "'", "''") & Val(RecIssNo) & "-" & YearNo & Val(Trim(Mid(CboBranch.Text, InStr(Trim(CboBranch.Text), "`") + 1))) & "',"
                StrColumn = StrColumn & "OrderNo,"
                StrInsert = StrInsert & "'" & Replace(Trim(CboJobCardNo.Text), "'", "''") & "',"
                StrColumn = StrColumn & "Pieces,"
                StrInsert = StrInsert & "0,"
                StrColumn = StrColumn & "Weight,"
                StrInsert = StrInsert & "0,"
                StrColumn = StrColumn & "LessWeight,"
                StrInsert = StrInsert & "0,"
                StrColumn = StrColumn & "NetWeight,"
                StrInsert = StrInsert & "0,"
                StrColumn = StrColumn & "PureWeight,"
                StrInsert = StrInsert & "0,"
                StrColumn = StrColumn & "Amount,"
                StrInsert = StrInsert & Format(Val(BankAmt), "0.00") & ","
                StrColumn = StrColumn & "flag,"
                ' Flag 'JOB' marks the advance-account row; its cash partner uses 'C'.
                StrInsert = StrInsert & "'JOB',"
                StrColumn = StrColumn & "TCusCode,"
                StrInsert = StrInsert & Val(AccessCusCode) & ","
                StrColumn = StrColumn & "RefNo,"
                StrInsert = StrInsert & tRefNo & ","
                StrColumn = StrColumn & "RecIssNo,"
                StrInsert = StrInsert & RecIssNo & ","
                StrColumn = StrColumn & "YearControl,"
                StrInsert = StrInsert & "'" & YearNo & "',"
                StrColumn = StrColumn & "Node_Id,"
                StrInsert = StrInsert & "'" & conset.Node_Id & "',"
                StrColumn = StrColumn & "CashCounterCode,"
                StrInsert = StrInsert & "'" & Replace(Trim(Mid(CboCashCounter.Text, InStr(Trim(CboCashCounter.Text), "`") + 1)), "'", "''") & "',"
                StrColumn = StrColumn & "Branch,"
                ' Val is applied twice to the parsed branch; the second Val leaves the number
                ' unchanged.
                StrInsert = StrInsert & Val(Val(Trim(Mid(CboBranch.Text, InStr(Trim(CboBranch.Text), "`") + 1)))) & ","
                StrColumn = StrColumn & "updated,"
                StrInsert = StrInsert & "'" & Now.ToString("dd/MMM/yyyy") & "',"
                StrColumn = StrColumn & "upstaff,"
                StrInsert = StrInsert & Val(Trim(frmSKSUNMAIN.lblusercode.Text)) & ","
                StrColumn = StrColumn & "uptime,"
                StrInsert = StrInsert & "'" & Now.Hour & ":" & Now.Minute & ":" & Now.Second & "',"
                StrColumn = StrColumn & "edi,"
                StrInsert = StrInsert & "'N',"
                StrColumn = StrColumn & "de,"
                StrInsert = StrInsert & "'N',"
                StrColumn = StrColumn & "ProjectCode,"
                StrInsert = StrInsert & "6,"
                StrColumn = StrColumn & "EntryPoint,"
                StrInsert = StrInsert & "'JOBCARDDELIVERY',"
                ' RecIss is the last column and has no trailing comma, so its value closes the
                ' VALUES list.
                StrColumn = StrColumn & "RecIss"

                ' For the advance-account row, a positive advance gives 'I' and a negative one
                ' 'R'. Format keeps the sign, so an advance of -500 is written as "-500.00" with
                ' 'R'.
                If Val(BankAmt) > 0 Then
                    StrInsert = StrInsert & "'I'"
                Else
                    StrInsert = StrInsert & "'R'"
                End If

                TranCmd.CommandText = "insert into Collection(" & StrColumn & ") values (" & StrInsert & ")"
                TranCmd.ExecuteNonQuery()

                StrColumn = "CusCode,"
                ' The cash row repeats the advance-account row field for field, except for
                ' CusCode, flag 'C' and the reversed RecIss. For an advance of 500 the pair is 500
                ' 'I' on the advance account and 500 'R' on cash.
                StrInsert = AcCash
                StrColumn = StrColumn & "RDate,"
                StrInsert = StrInsert & ",'" & Format(DtpTranDate.Value, "dd/MMM/yyyy") & "',"
                StrColumn = StrColumn & "BillDate,"
                StrInsert = StrInsert & "'" & Format(DtpTranDate.Value, "dd/MMM/yyyy") & "',"
                StrColumn = StrColumn & "BillNo,"
                StrInsert = StrInsert & "'JOD" & Replace(Trim(Mid(CboCashCounter.Text, InStr(Trim(CboCashCounter.Text), "`") + 1)), "'", "''") & Val(RecIssNo) & "-" & YearNo & Val(Trim(Mid(CboBranch.Text, InStr(Trim(CboBranch.Text), "`") + 1))) & "',"
                StrColumn = StrColumn & "OrderNo,"
                StrInsert = StrInsert & "'" & Replace(Trim(CboJobCardNo.Text), "'", "''") & "',"
                StrColumn = StrColumn & "Pieces,"
                StrInsert = StrInsert & "0,"
                StrColumn = StrColumn & "Weight,"
                StrInsert = StrInsert & "0,"
                StrColumn = StrColumn & "LessWeight,"
                StrInsert = StrInsert & "0,"
                StrColumn = StrColumn & "NetWeight,"
                StrInsert = StrInsert & "0,"
                StrColumn = StrColumn & "PureWeight,"
                StrInsert = StrInsert & "0,"
                StrColumn = StrColumn & "Amount,"
                StrInsert = StrInsert & Format(Val(BankAmt), "0.00") & ","
                StrColumn = StrColumn & "flag,"
                StrInsert = StrInsert & "'C',"
                StrColumn = StrColumn & "TCusCode,"
                StrInsert = StrInsert & Val(AccessCusCode) & ","
                StrColumn = StrColumn & "RefNo,"
                StrInsert = StrInsert & tRefNo & ","
                StrColumn = StrColumn & "RecIssNo,"
                StrInsert = StrInsert & RecIssNo & ","
                StrColumn = StrColumn & "YearControl,"
                StrInsert = StrInsert & "'" & YearNo & "',"
                StrColumn = StrColumn & "Node_Id,"
                StrInsert = StrInsert & "'" & conset.Node_Id & "',"
                StrColumn = StrColumn & "CashCounterCode,"
                StrInsert = StrInsert & "'" & Replace(Trim(Mid(CboCashCounter.Text, InStr(Trim(CboCashCounter.Text), "`") + 1)), "'", "''") & "',"
                StrColumn = StrColumn & "Branch,"
                StrInsert = StrInsert & Val(Val(Trim(Mid(CboBranch.Text, InStr(Trim(CboBranch.Text), "`") + 1)))) & ","
                StrColumn = StrColumn & "updated,"
                StrInsert = StrInsert & "'" & Now.ToString("dd/MMM/yyyy") & "',"
                StrColumn = StrColumn & "upstaff,"
                StrInsert = StrInsert & Val(Trim(frmSKSUNMAIN.lblusercode.Text)) & ","
                StrColumn = StrColumn & "uptime,"
                StrInsert = StrInsert & "'" & Now.Hour & ":" & Now.Minute & ":" & Now.Second & "',"
                StrColumn = StrColumn & "edi,"
                StrInsert = StrInsert & "'N',"
                StrColumn = StrColumn & "de,"
                StrInsert = StrInsert & "'N',"
                StrColumn = StrColumn & "ProjectCode,"
                StrInsert = StrInsert & "6,"
                StrColumn = StrColumn & "EntryPoint,"
                StrInsert = StrInsert & "'JOBCARDDELIVERY',"
                StrColumn = StrColumn & "RecIss"

                If Val(BankAmt) > 0 Then
                    StrInsert = StrInsert & "'R'"
                Else
                    StrInsert = StrInsert & "'I'"
                End If

                TranCmd.CommandText = "insert into Collection(" & StrColumn & ") values (" & StrInsert & ")"
                TranCmd.ExecuteNonQuery()
            End If

            ' Under the same nonzero-advance condition, one OutStanding row is written for the
            ' customer, with the advance account in AgainstCusCode.
            If Val(BankAmt) <> 0 Then

                StrColumn = "CusCode,"
                StrInsert = Val(CusCode) & ","
                StrColumn = StrColumn & "AgainstCusCode,"
                StrInsert = StrInsert & Val(CusAcCode) & ","
                StrColumn = StrColumn & "RDate,"
                StrInsert = StrInsert & "'" & Format(DtpTranDate.Value, "dd/MMM/yyyy") & "',"
                StrColumn = StrColumn & "BillDate,"
                StrInsert = StrInsert & "'" & Format(DtpTranDate.Value, "dd/MMM/yyyy") & "',"
                StrColumn = StrColumn & "BillNo,"
                ' Unlike the Collection rows, this row's BillNo is the job card number rather than
                ' the "JOD..." bill number, so BillNo and OrderNo hold the same value.
                StrInsert = StrInsert & "'" & Replace(Trim(CboJobCardNo.Text), "'", "''") & "',"
                StrColumn = StrColumn & "OrderNo,"
                StrInsert = StrInsert & "'" & Replace(Trim(CboJobCardNo.Text), "'", "''") & "',"
                StrColumn = StrColumn & "Amount,"
                StrInsert = StrInsert & Format(Val(BankAmt), "0.00") & ","
                StrColumn = StrColumn & "RefNo,"
                StrInsert = StrInsert & tRefNo & ","
                StrColumn = StrColumn & "RecIssNo,"
                StrInsert = StrInsert & Val(RecIssNo) & ","
                StrColumn = StrColumn & "YearControl,"
                StrInsert = StrInsert & "'" & YearNo & "',"
                StrColumn = StrColumn & "Node_Id,"
                StrInsert = StrInsert & "'" & conset.Node_Id & "',"
                StrColumn = StrColumn & "CashCounterCode,"
                StrInsert = StrInsert & "'" & Replace(Trim(Mid(CboCashCounter.Text, InStr(Trim(CboCashCounter.Text), "`") + 1)), "'", "''") & "',"
                StrColumn = StrColumn & "Branch,"
                StrInsert = StrInsert & Val(Val(Trim(Mid(CboBranch.Text, InStr(Trim(CboBranch.Text), "`") + 1)))) & ","
                StrColumn = StrColumn & "ProjectCode,"
                StrInsert = StrInsert & "6,"
                StrColumn = StrColumn & "updated,"
                StrInsert = StrInsert & "'" & Now.ToString("dd/MMM/yyyy") & "',"
                StrColumn = StrColumn & "upstaff,"
                StrInsert = StrInsert & Val(Trim(frmSKSUNMAIN.lblusercode.Text)) & ","
                StrColumn = StrColumn & "uptime,"
                StrInsert = StrInsert & "'" & Now.Hour & ":" & Now.Minute & ":" & Now.Second & "',"
                StrColumn = StrColumn & "edi,"
                StrInsert = StrInsert & "'N',"
                StrColumn = StrColumn & "de,"
                StrInsert = StrInsert & "'N',"
                StrColumn = StrColumn & "EntryPoint,"
                StrInsert = StrInsert & "'JOBCARDDELIVERY',"
                StrColumn = StrColumn & "RecIss"

                ' RecIss follows the advance-account row: 'I' for a positive advance, 'R' for a
                ' negative one.
                If Val(BankAmt) > 0 Then
                    StrInsert = StrInsert & "'I'"
                Else
                    StrInsert = StrInsert & "'R'"
                End If

                TranCmd.CommandText = "insert into OutStanding(" & StrColumn & ") values (" & StrInsert & ")"
                TranCmd.ExecuteNonQuery()
            End If


            ' The second block posts the advance plus the remaining balance: an advance of 500 and
            ' a balance of 1000 give 1500. If the two cancel out, for example 500 and -500, no
            ' job-account rows are written.
            BankAmt = Val(TxtAdvance.Text) + Val(TxtBalance.Text)
            AccessCusCode = Val(CusCode)


            ' This pair mirrors the advance pair, with the job account in place of the advance
            ' account and the RecIss letters swapped. For 1500 the job-account row is 'R' and the
            ' cash row is 'I'.
            If Val(BankAmt) <> 0 Then

                StrColumn = "CusCode,"
                StrInsert = JobAcCode
                StrColumn = StrColumn & "RDate,"
                StrInsert = StrInsert & ",'" & Format(DtpTranDate.Value, "dd/MMM/yyyy") & "',"
                StrColumn = StrColumn & "BillDate,"
                StrInsert = StrInsert & "'" & Format(DtpTranDate.Value, "dd/MMM/yyyy") & "',"
                StrColumn = StrColumn & "BillNo,"
                StrInsert = StrInsert & "'JOD" & Replace(Trim(Mid(CboCashCounter.Text, InStr(Trim(CboCashCounter.Text), "`") + 1)), "'", "''") & Val(RecIssNo) & "-" & YearNo & Val(Trim(Mid(CboBranch.Text, InStr(Trim(CboBranch.Text), "`") + 1))) & "',"
                StrColumn = StrColumn & "OrderNo,"
                StrInsert = StrInsert & "'" & Replace(Trim(CboJobCardNo.Text), "'", "''") & "',"
                StrColumn = StrColumn & "Pieces,"
                StrInsert = StrInsert & "0,"
                StrColumn = StrColumn & "Weight,"
                StrInsert = StrInsert & "0,"
                StrColumn = StrColumn & "LessWeight,"
                StrInsert = StrInsert & "0,"
                StrColumn = StrColumn & "NetWeight,"
                StrInsert = StrInsert & "0,"
                StrColumn = StrColumn & "PureWeight,"
                StrInsert = StrInsert & "0,"
                StrColumn = StrColumn & "Amount,"
                StrInsert = StrInsert & Format(Val(BankAmt), "0.00") & ","
                StrColumn = StrColumn & "flag,"
                ' Flag 'JOD' marks the job-account row.
                StrInsert = StrInsert & "'JOD',"
                StrColumn = StrColumn & "TCusCode,"
                StrInsert = StrInsert & Val(AccessCusCode) & ","
                StrColumn = StrColumn & "RefNo,"
                StrInsert = StrInsert & tRefNo & ","
                StrColumn = StrColumn & "RecIssNo,"
                StrInsert = StrInsert & RecIssNo & ","
                StrColumn = StrColumn & "YearControl,"
                StrInsert = StrInsert & "'" & YearNo & "',"
                StrColumn = StrColumn & "Node_Id,"
                StrInsert = StrInsert & "'" & conset.Node_Id & "',"
                StrColumn = StrColumn & "CashCounterCode,"
                StrInsert = StrInsert & "'" & Replace(Trim(Mid(CboCashCounter.Text, InStr(Trim(CboCashCounter.Text), "`") + 1)), "'", "''") & "',"
                StrColumn = StrColumn & "Branch,"
                StrInsert = StrInsert & Val(Val(Trim(Mid(CboBranch.Text, InStr(Trim(CboBranch.Text), "`") + 1)))) & ","
                StrColumn = StrColumn & "updated,"
                StrInsert = StrInsert & "'" & Now.ToString("dd/MMM/yyyy") & "',"
                StrColumn = StrColumn & "upstaff,"
                StrInsert = StrInsert & Val(Trim(frmSKSUNMAIN.lblusercode.Text)) & ","
                StrColumn = StrColumn & "uptime,"
                StrInsert = StrInsert & "'" & Now.Hour & ":" & Now.Minute & ":" & Now.Second & "',"
                StrColumn = StrColumn & "edi,"
                StrInsert = StrInsert & "'N',"
                StrColumn = StrColumn & "de,"
                StrInsert = StrInsert & "'N',"
                StrColumn = StrColumn & "ProjectCode,"
                StrInsert = StrInsert & "6,"
                StrColumn = StrColumn & "EntryPoint,"
                StrInsert = StrInsert & "'JOBCARDDELIVERY',"
                StrColumn = StrColumn & "RecIss"

                If Val(BankAmt) > 0 Then
                    StrInsert = StrInsert & "'R'"
                Else
                    StrInsert = StrInsert & "'I'"
                End If

                TranCmd.CommandText = "insert into Collection(" & StrColumn & ") values (" & StrInsert & ")"
                TranCmd.ExecuteNonQuery()

                StrColumn = "CusCode,"
                StrInsert = AcCash
                StrColumn = StrColumn & "RDate,"
                StrInsert = StrInsert & ",'" & Format(DtpTranDate.Value, "dd/MMM/yyyy") & "',"
                StrColumn = StrColumn & "BillDate,"
                StrInsert = StrInsert & "'" & Format(DtpTranDate.Value, "dd/MMM/yyyy") & "',"
                StrColumn = StrColumn & "BillNo,"
                StrInsert = StrInsert & "'JOD" & Replace(Trim(Mid(CboCashCounter.Text, InStr(Trim(CboCashCounter.Text), "`") + 1)), "'", "''") & Val(RecIssNo) & "-" & YearNo & Val(Trim(Mid(CboBranch.Text, InStr(Trim(CboBranch.Text), "`") + 1))) & "',"
                StrColumn = StrColumn & "OrderNo,"
                StrInsert = StrInsert & "'" & Replace(Trim(CboJobCardNo.Text), "'", "''") & "',"
                StrColumn = StrColumn & "Pieces,"
                StrInsert = StrInsert & "0,"
                StrColumn = StrColumn & "Weight,"
                StrInsert = StrInsert & "0,"
                StrColumn = StrColumn & "LessWeight,"
                StrInsert = StrInsert & "0,"
                StrColumn = StrColumn & "NetWeight,"
                StrInsert = StrInsert & "0,"
                StrColumn = StrColumn & "PureWeight,"
                StrInsert = StrInsert & "0,"
                StrColumn = StrColumn & "Amount,"
                StrInsert = StrInsert & Format(Val(BankAmt), "0.00") & ","
                StrColumn = StrColumn & "flag,"
                StrInsert = StrInsert & "'C',"
                StrColumn = StrColumn & "TCusCode,"
                StrInsert = StrInsert & Val(AccessCusCode) & ","
                StrColumn = StrColumn & "RefNo,"
                StrInsert = StrInsert & tRefNo & ","
                StrColumn = StrColumn & "RecIssNo,"
                StrInsert = StrInsert & RecIssNo & ","
                StrColumn = StrColumn & "YearControl,"
                StrInsert = StrInsert & "'" & YearNo & "',"
                StrColumn = StrColumn & "Node_Id,"
                StrInsert = StrInsert & "'" & conset.Node_Id & "',"
                StrColumn = StrColumn & "CashCounterCode,"
                StrInsert = StrInsert & "'" & Replace(Trim(Mid(CboCashCounter.Text, InStr(Trim(CboCashCounter.Text), "`") + 1)), "'", "''") & "',"
                StrColumn = StrColumn & "Branch,"
                StrInsert = StrInsert & Val(Val(Trim(Mid(CboBranch.Text, InStr(Trim(CboBranch.Text), "`") + 1)))) & ","
                StrColumn = StrColumn & "updated,"
                StrInsert = StrInsert & "'" & Now.ToString("dd/MMM/yyyy") & "',"
                StrColumn = StrColumn & "upstaff,"
                StrInsert = StrInsert & Val(Trim(frmSKSUNMAIN.lblusercode.Text)) & ","
                StrColumn = StrColumn & "uptime,"
                StrInsert = StrInsert & "'" & Now.Hour & ":" & Now.Minute & ":" & Now.Second & "',"
                StrColumn = StrColumn & "edi,"
                StrInsert = StrInsert & "'N',"
                StrColumn = StrColumn & "de,"
                StrInsert = StrInsert & "'N',"
                StrColumn = StrColumn & "ProjectCode,"
                StrInsert = StrInsert & "6,"
                StrColumn = StrColumn & "EntryPoint,"
                StrInsert = StrInsert & "'JOBCARDDELIVERY',"
                StrColumn = StrColumn & "RecIss"

                ' Cash takes the opposite letter to the job-account row, so each pair carries one
                ' 'R' and one 'I' for the same amount.
                If Val(BankAmt) > 0 Then
                    StrInsert = StrInsert & "'I'"
                Else
                    StrInsert = StrInsert & "'R'"
                End If

                TranCmd.CommandText = "insert into Collection(" & StrColumn & ") values (" & StrInsert & ")"
                TranCmd.ExecuteNonQuery()

            End If

            ' CustomerMobile is a class-level field, so the trimmed number stays set on the form
            ' after this method ends.
            CustomerMobile = Trim(TxtCellNo.Text)

            ' A message row is written only when the number has 10 to 12 characters after
            ' trimming. The characters themselves are not checked, so any text of that length
            ' passes.
            If Len(Trim(CustomerMobile)) >= 10 And Len(Trim(CustomerMobile)) <= 12 Then
                StrColumn = "Message"
                ' The message text is one SQL literal that opens here and closes at the end of the
                ' next line; only the job card number inside it has its quotes doubled.
                StrValue = "'Your Mobile Delivery Booking No: " & Replace(Trim(CboJobCardNo.Text), "'", "''") & " Delivered Date : " & Format(DtpDeliveryDate.Value, "dd/MMM/yyyy hh:mm tt")
                StrValue = StrValue & " By QuickFix Mobiles, Contact : 90000 00000'"
                StrColumn = StrColumn & ",INSERTDATE"
                StrValue = StrValue & ",'" & Now.ToString("dd/MMM/yyyy") & "'"
                StrColumn = StrColumn & ",INSERTTIME"
                StrValue = StrValue & ",'" & Now.Hour & ":" & Now.Minute & ":" & Now.Second & "'"
                ' The row starts with SEND as 'N', a fixed SenderID and an empty PORTNO.
                StrColumn = StrColumn & ",SEND"
                StrValue = StrValue & ",'N'"
                StrColumn = StrColumn & ",SenderID"
                StrValue = StrValue & ",'GCDely'"
                StrColumn = StrColumn & ",PORTNO"
                StrValue = StrValue & ",''"
                StrColumn = StrColumn & ",Node_Id"
                StrValue = StrValue & ",'" & Trim(conset.Node_Id) & "'"
                ' Both column names are added before their values, so the values must follow in
                ' the same order: CusCode first, then the mobile number.
                StrColumn = StrColumn & ",CUSCODE"
                StrColumn = StrColumn & ",Mobile"
                StrValue = StrValue & "," & CusCode
                StrValue = StrValue & ",'" & Replace(Trim(CustomerMobile), "'", "''") & "'"
                ' The table name is qualified with conset.MAINDB, so the row goes into that
                ' database through TranCon. Because it runs in TranTrans, it is undone with the
                ' rest if the save fails.
                TranCmd.CommandText = "insert into " & conset.MAINDB & ".Dbo.SMSTable(" & StrColumn & ") values (" & StrValue & ")"
                TranCmd.ExecuteNonQuery()
            End If


' This label is reached by a jump from any trapped error and also by falling through after the
' last insert; Err.Description tells the two apart.
SaveErrHand:

            ' On failure both transactions are rolled back, both connections are closed and the
            ' error text is shown. Clearing the description leaves Err empty for the next save.
            If Trim(Err.Description) <> "" Then
                TranTrans.Rollback()
                Trans.Rollback()
                TranCon.Close()
                MasterCon.Close()
                MsgBox(Err.Description, MsgBoxStyle.OkOnly)
                Err.Description = ""
                Exit Sub
            End If

            ' On success the TranStr transaction commits first, then the MainStr transaction.
            TranTrans.Commit()
            Trans.Commit()
            TranCon.Close()
            MasterCon.Close()

            CusCode = 0
            ' The number shown is the read-back delivery number, the same one built into the bill
            ' number.
            MsgBox("Delivery No : " & RecIssNo, MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "P.Raman")

            ' File number 1 is opened for output, so any earlier SkJobCardPrint.txt in
            ' conset.SKCurDir is replaced. Each label is padded to 12 characters before its colon:
            ' "RefNo" plus 7 spaces, "RecIssNo" plus 4, "YearControl" plus 1.
            FileOpen(1, conset.SKCurDir & "\SkJobCardPrint.txt", OpenMode.Output, OpenAccess.Write, OpenShare.Default, Len(1))
            PrintLine(1, "RefNo" & Space(7) & ":" & Val(tRefNo))
            ' The RecIssNo line holds the job card number from the combo, not the delivery number.
            PrintLine(1, "RecIssNo" & Space(4) & ":" & CboJobCardNo.Text)
            PrintLine(1, "BillType" & Space(4) & ":R")
            PrintLine(1, "YearControl" & Space(1) & ":" & Trim(YearNo))
            PrintLine(1, "BillDate" & Space(4) & ":" & Format(DtpTranDate.Value, "dd/MMM/yyyy"))
            FileClose(1)

            ' MsgReturn is preset to "No", so closing the dialog without a choice leaves printing
            ' off; RecPrint runs only on "Yes".
            conset.MsgReturn = "No"
            conset.MsgMessage = "Do You Want Print ?"
            conset.MsgTitle = "P.Raman"
            conset.MsgShow = "2"
            conset.MsgFocus = "1"
            FrmMsgBox.ShowDialog()
            If conset.MsgReturn = "Yes" Then RecPrint()
            ' The add handler is called after every committed save, whether or not printing was
            ' chosen.
            CmdAdd_Click(CmdAdd, conset.SKClick)
        Else
            ' Answering No writes nothing and leaves the save button enabled.
            MsgBox("No Record Save", MsgBoxStyle.OkOnly)
        End If

    End Sub

End Class
