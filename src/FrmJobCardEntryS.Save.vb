' Saves one job card from the form. SAV validates the entry and asks for confirmation. It then
' writes the customer under one transaction on a new connection to the main database, and the job
' record under a second transaction on a new connection to the transaction database. New cards
' take their reference and job card numbers from BControl and new customers their code from Code.
' Edits reuse ERefNo, EReceiptNo and EYearNo and retire the old JobWorks row before inserting its
' replacement. A chosen picture is copied into the picture folder, and once both transactions
' commit a print file is written and the form is reset for the next entry.
Imports System.Data.SqlClient
Imports System.IO
Imports CrystalDecisions
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Drawing.Printing
Imports System.Drawing.Color
Imports System.Drawing.Font


Partial Public Class FrmJobCardEntryS
    Inherits Form

    ''' <summary>
    ''' Control flow uses unstructured error handling: after confirmation any runtime error jumps to
    ''' ErrHand, which passes failures on to ErrOut for rollback, while the normal path also falls
    ''' through ErrHand and commits there. EntMode 2 means edit; any other value is treated as a new
    ''' entry and set to 1.
    ''' </summary>
    Private Sub SAV()
        Dim ErrFlag As Integer
        Dim CusCode As Double
        Dim RefNo As Double
        Dim OldRefNo As String
        Dim RecNo As Long
        Dim OldBillNo As String
        Dim MsgButton As MsgBoxResult
        Dim MessageCaption As String
        Dim Rs As SqlDataReader
        Dim MainConX As SqlConnection
        Dim TranX As SqlTransaction
        Dim CmdX As SqlCommand
        Dim CmdY As SqlCommand
        Dim TranY As SqlTransaction
        Dim TranConY As SqlConnection
        Dim RsY As SqlDataReader
        Dim ToBillNo As Double
        ' The limit matches the four-digit padding used when the S.No is written to IMEINO, e.g. 7
        ' is stored as 0007 and 12345 is refused here; non-numeric text gives Val 0 and is refused
        ' by the check further down.
        If Val(TxtSNo.Text) > 9999 Then
            MsgBox("Not Accept Greater than 9999")
            Exit Sub
        End If
        ' Passing the date through a date-only format drops the time, so an entry made at any hour
        ' of the server's current day still passes the future-date test.
        DtpRDate.Value = Format(DtpTranDate.Value, "dd/MMM/yyyy")
        If DtpRDate.Value > MainForm.DtpServerDate.Value Then
            MsgBox("Not Accept Future Date ")
            DtpTranDate.Focus()
            Exit Sub
        End If
        Dim Str1 As String = ""
        ' The numeric code is whatever follows the backtick in the combo text, e.g. "MAIN`3" gives
        ' 3; with no backtick InStr returns 0, the whole text is parsed, and a plain name gives
        ' Val 0 and is refused.
        If Val(Trim(Mid(CboBranch.Text, InStr(Trim(CboBranch.Text), "`") + 1))) = 0 Then
            MsgBox("Invalid Branch")
            Exit Sub
        End If
        If Val(Trim(Mid(cboProject.Text, InStr(Trim(cboProject.Text), "`") + 1))) = 0 Then
            MsgBox("Invalid Project")
            Exit Sub
        End If
        ' The cash counter code is kept as text, not passed through Val, so only an empty code is
        ' refused.
        If Trim(Mid(CboCashCounter.Text, InStr(Trim(CboCashCounter.Text), "`") + 1)) = "" Then
            MsgBox("Invalid CashCounter")
            Exit Sub
        End If
        If Trim(CboBrand.Text) = "" Then
            MsgBox("Invalid Metal")
            Exit Sub
        End If

        If Trim(TxtModel.Text) = "" Then
            MsgBox("Invalid Model")
            Exit Sub

        End If
        If Val(TxtSNo.Text) <= 0 Then
            MsgBox("Invalid S.No")
            Exit Sub
        End If

        Dim NewCode As String = ""
        ' A zero or blank customer code later selects the new-customer path, which allocates a
        ' code; any other value updates that existing customer.
        ToBillNo = Val(TxtCusCode.Text)
        NewCode = ""
        CusCode = Val(TxtCusCode.Text)
        If EntMode = 2 Then
            MessageCaption = "Do You Want Edit"
        Else
            EntMode = 1
            MessageCaption = "Do You Want Save"

        End If
        MsgButton = MsgBox(MessageCaption, MsgBoxStyle.YesNo + MsgBoxStyle.Question, "M.Ravi")
        If MsgButton = MsgBoxResult.Yes Then
            ' Disabled here so the save cannot be started twice; ErrOut turns it back on after a
            ' failure.
            CmdSave.Enabled = False
            On Error GoTo ErrHand
            ErrFlag = False
            RecNo = 1
            RefNo = 1
            YearNo = ""

            ' This first read goes through the shared TranCon outside any transaction. A missing
            ' row or null counters leave RefNo and RecNo at 1 and YearNo empty, and for new cards
            ' these values are replaced by the read-back under TranY.
            Rs = SKDATA("Select * from BControl", TranCon)
            If Rs.Read() Then
                If Not Rs.Item("RefNo") Is DBNull.Value Then
                    RefNo = Rs.Item("RefNo") + 1
                End If
                If Not Rs.Item("JobCardNo") Is DBNull.Value Then
                    RecNo = Rs.Item("JobCardNo") + 1
                End If
                YearNo = IIf(Rs.Item("YearControl") & "" = "", "", Rs.Item("YearControl"))
            End If
            If Not Rs.IsClosed Then Rs.Close()
            ' An edit keeps the numbers of the record being edited, whatever BControl holds.
            If EntMode = 2 Then
                RefNo = ERefNo
                RecNo = EReceiptNo
                YearNo = EYearNo
            End If
            MainConX = New SqlConnection(MainStr)
            TranConY = New SqlConnection(TranStr)
            MainConX.Open()
            TranConY.Open()
            ' Each new connection runs a throwaway query and closes its reader before
            ' BeginTransaction. CmdY and CmdX are then reused for every statement on their
            ' connection.
            CmdY = New SqlCommand("Select * from sysobjects", MainConX)
            Rs = CmdY.ExecuteReader()
            If Not Rs.IsClosed Then Rs.Close()
            CmdX = New SqlCommand("select * from sysobjects", TranConY)
            RsY = CmdX.ExecuteReader()
            If Not RsY.IsClosed Then RsY.Close()
            ' TranX covers Code and Customer on the main database; TranY covers BControl and
            ' JobWorks on the transaction database. They are committed separately.
            TranX = MainConX.BeginTransaction()
            TranY = TranConY.BeginTransaction()
            ErrFlag = 1
            ' SqlClient rejects a command on a connection with a pending local transaction unless
            ' the command is enlisted, so both commands get their transaction before any further
            ' statement runs.
            CmdY.Transaction = TranX
            CmdX.Transaction = TranY

            If EntMode = 2 Then
                CmdX.CommandText = "Update Bcontrol set RefNo=RefNo"
            Else
                ' Advances the stored last values and keeps the S.No in LotNo; the new numbers are
                ' read back below inside TranY, so a card saved meanwhile on another workstation is
                ' counted. In edit mode the counters are left as they are because the edited
                ' record keeps its own numbers.
                CmdX.CommandText = "Update Bcontrol set RefNo=isnull(RefNo,0)+1,JobCardNo=isnull(JobCardNo,0)+1,LotNo=" & Val(TxtSNo.Text)
            End If
            CmdX.ExecuteNonQuery()
            CmdX.CommandText = "Select RefNo,JobCardNo from BControl"
            RsY = CmdX.ExecuteReader()
            ' Only new entries take the read-back values; edit mode keeps the numbers set above.
            ' If BControl has no row, the update changes nothing, the read returns nothing, and
            ' the provisional values stay.
            If EntMode <> 2 AndAlso RsY.Read() Then RefNo = RsY.Item("RefNo") : RecNo = RsY.Item("JobCardNo")
            RsY.Close()
            ' A new customer code is the stored Code.cuscode plus one, or 1 when it is empty. For
            ' example, 120 gives 121. It is advanced under TranX and read back there, so a customer
            ' saved meanwhile on another workstation is counted.
            If Val(CusCode) = 0 Then
                CusCode = 1
                ' This read goes through the shared MainCon, not MainConX, and its value is
                ' overwritten whenever the read-back under TranX returns a row.
                Rs = SKDATA("select * from Code", MainCon)

                If Rs.Read Then
                    CusCode = If(Rs.Item("cuscode") & "" = "", 1, Rs.Item("cuscode") + 1)
                End If
                CmdY.CommandText = "Update Code set CusCode=isnull(CusCode,0)+1"

                CmdY.ExecuteNonQuery()
                CmdY.CommandText = "Select CusCode from Code"
                Rs = CmdY.ExecuteReader()
                If Rs.Read Then CusCode = Rs.Item("CusCode")
                Rs.Close()
                ' Column and value lists are built in step, so a column added to StrColumn needs
                ' its value at the same position in StrInsert; text values have single quotes
                ' doubled to stay inside the SQL literals.
                StrColumn = "cusname,"
                StrInsert = "'" & Replace(Trim(TxtName.Text), "'", "''") & "',"

                StrColumn = StrColumn & "cof,"
                StrInsert = StrInsert & "'" & Replace(Trim(TxtCo.Text), "'", "''") & "',"

                StrColumn = StrColumn & "doorno,"
                StrInsert = StrInsert & "'" & Replace(Trim(TxtDoorNo.Text), "'", "''") & "',"

                StrColumn = StrColumn & "add1,"
                StrInsert = StrInsert & "'" & Replace(Trim(TxtAddress1.Text), "'", "''") & "',"

                StrColumn = StrColumn & "add2,"
                StrInsert = StrInsert & "'" & Replace(Trim(TxtAddress2.Text), "'", "''") & "',"

                StrColumn = StrColumn & "add3,"
                StrInsert = StrInsert & "'" & Replace(Trim(TxtAddress3.Text), "'", "''") & "',"

                StrColumn = StrColumn & "area,"
                StrInsert = StrInsert & "'" & Replace(Trim(CboArea.Text), "'", "''") & "',"

                StrColumn = StrColumn & "city,"
                StrInsert = StrInsert & "'" & Replace(Trim(CboCity.Text), "'", "''") & "',"

                StrColumn = StrColumn & "pincode,"
                StrInsert = StrInsert & "'" & Replace(Trim(TxtPincode.Text), "'", "''") & "',"


                StrColumn = StrColumn & "phone,"
                StrInsert = StrInsert & "'" & Replace(Trim(TxtPhone.Text), "'", "''") & "',"

                StrColumn = StrColumn & "cell,"
                StrInsert = StrInsert & "'" & Replace(Trim(TxtCellNo.Text), "'", "''") & "',"

                StrColumn = StrColumn & "PanNo,"
                StrInsert = StrInsert & "'" & Replace(Trim(TxtPanNo.Text), "'", "''") & "',"

                StrColumn = StrColumn & "category,"
                ' New customers get category CUSTOMER, Accounts Y, baddebts N, edi N and
                ' ProjectCode 6; the update path below sets edi to Y instead.
                StrInsert = StrInsert & "'CUSTOMER',"

                StrColumn = StrColumn & "Accounts,"
                StrInsert = StrInsert & "'Y',"

                StrColumn = StrColumn & "baddebts,"
                StrInsert = StrInsert & "'N',"

                StrColumn = StrColumn & "updated,"
                StrInsert = StrInsert & "'" & Now.ToString("dd/MMM/yyyy") & "',"

                StrColumn = StrColumn & "uptime,"
                ' The time is built without zero padding, e.g. 9:05:07 is written as 9:5:7.
                StrInsert = StrInsert & "'" & Now.Hour & ":" & Now.Minute & ":" & Now.Second & "',"

                StrColumn = StrColumn & "edi,"
                StrInsert = StrInsert & "'N',"

                StrColumn = StrColumn & "de,"
                StrInsert = StrInsert & "'N',"


                StrColumn = StrColumn & "ProjectCode,"
                StrInsert = StrInsert & "6,"

                StrColumn = StrColumn & "Cuscode"
                StrInsert = StrInsert & CusCode
                CmdY.CommandText = "insert into Customer(" & StrColumn & ") values (" & StrInsert & ")"
                CmdY.ExecuteNonQuery()
            Else
                ' An existing customer has its contact fields overwritten from the form; category
                ' and ProjectCode are not touched.
                StrColumn = "cusname="

                StrColumn = StrColumn & "'" & Replace(Trim(TxtName.Text), "'", "''") & "',"

                StrColumn = StrColumn & "cof="

                StrColumn = StrColumn & "'" & Replace(Trim(TxtCo.Text), "'", "''") & "',"


                StrColumn = StrColumn & "doorno="

                StrColumn = StrColumn & "'" & Replace(Trim(TxtDoorNo.Text), "'", "''") & "',"

                StrColumn = StrColumn & "add1="

                StrColumn = StrColumn & "'" & Replace(Trim(TxtAddress1.Text), "'", "''") & "',"

                StrColumn = StrColumn & "add2="


                StrColumn = StrColumn & "'" & Replace(Trim(TxtAddress2.Text), "'", "''") & "',"

                StrColumn = StrColumn & "add3="

                StrColumn = StrColumn & "'" & Replace(Trim(TxtAddress3.Text), "'", "''") & "',"

                StrColumn = StrColumn & "area="

                StrColumn = StrColumn & "'" & Replace(Trim(CboArea.Text), "'", "''") & "',"

                StrColumn = StrColumn & "city="

                StrColumn = StrColumn & "'" & Replace(Trim(CboCity.Text), "'", "''") & "',"

                StrColumn = StrColumn & "pincode="

                StrColumn = StrColumn & "'" & Replace(Trim(TxtPincode.Text), "'", "''") & "',"

                StrColumn = StrColumn & "phone="

                StrColumn = StrColumn & "'" & Replace(Trim(TxtPhone.Text), "'", "''") & "',"

                StrColumn = StrColumn & "cell="


                StrColumn = StrColumn & "'" & Replace(Trim(TxtCellNo.Text), "'", "''") & "',"

                StrColumn = StrColumn & "PanNo="

                StrColumn = StrColumn & "'" & Replace(Trim(TxtPanNo.Text), "'", "''") & "',"

                StrColumn = StrColumn & "Accounts='Y',"

                StrColumn = StrColumn & "baddebts="
                StrColumn = StrColumn & "'N',"

                StrColumn = StrColumn & "updated="
                StrColumn = StrColumn & "'" & Now.ToString("dd/MMM/yyyy") & "',"

                StrColumn = StrColumn & "uptime="
                StrColumn = StrColumn & "'" & Now.Hour & ":" & Now.Minute & ":" & Now.Second & "',"

                StrColumn = StrColumn & "edi="
                StrColumn = StrColumn & "'Y',"

                StrColumn = StrColumn & "de="
                StrColumn = StrColumn & "'N'"

                CmdY.CommandText = "update Customer set " & StrColumn & " where cuscode=" & CusCode
                CmdY.ExecuteNonQuery()

            End If

            ' A zero code stops the save through ErrOut, rolling back both transactions; the
            ' message is shown through FrmMsgBox using the shared MsgMessage, MsgTitle and MsgShow
            ' values.
            If CusCode = 0 Then
                MsgMessage = "Invalid Customer"
                MsgTitle = "M.Ravi"
                MsgShow = "1"
                FrmMsgBox.ShowDialog()
                GoTo ErrOut
            End If

            If EntMode = 2 Then
                ' An edit does not change the JobWorks row in place. The live row matching job
                ' card number, RefNo, receipt number and year is marked De='Y', and a fresh row
                ' with the same numbers is inserted below, so the earlier values stay in the
                ' table.
                CmdX.CommandText = "update JobWorks Set De='Y' where JobCardNo='" & Replace(Trim(EBillNo), "'", "''") & "' and RefNo=" & Val(ERefNo) & " and JobCardRecIssNo=" & EReceiptNo & " and isnull(de,'')<>'Y' and YearControl='" & Replace(Trim(EYearNo), "'", "''") & "'"
                CmdX.ExecuteNonQuery()
                OldBillNo = EBillNo
            Else
                ' Example: RecNo 57, YearNo "Y1" and branch 3 give Job57-Y13, with year and branch
                ' joined without a separator.
                OldBillNo = "Job" & Val(RecNo) & "-" & YearNo & Val(Trim(Mid(CboBranch.Text, InStr(Trim(CboBranch.Text), "`") + 1)))
            End If

            ' Deliverydate is the only optional column here, added just when the due date picker
            ' is checked.
            StrColumn = "CusCode,"
            StrInsert = CusCode & ","

            StrColumn = StrColumn & "RDate,"
            StrInsert = StrInsert & "'" & Format(DtpTranDate.Value, "dd/MMM/yyyy") & "',"
            StrColumn = StrColumn & "BillDate,"
            StrInsert = StrInsert & "'" & Format(DtpTranDate.Value, "dd/MMM/yyyy") & "',"

            StrColumn = StrColumn & "JobCardNo,"
            StrInsert = StrInsert & "'" & Replace(OldBillNo, "'", "''") & "',"

            StrColumn = StrColumn & "EstAmount,"
            StrInsert = StrInsert & Val(TxtEstAmount.Text) & ","

            StrColumn = StrColumn & "Advance,"
            StrInsert = StrInsert & Val(TxtAdvance.Text) & ","

            StrColumn = StrColumn & "CusName,"
            StrInsert = StrInsert & "'" & Replace(Trim(TxtName.Text), "'", "''") & "',"

            StrColumn = StrColumn & "CellNo,"
            StrInsert = StrInsert & "'" & Replace(Trim(TxtCellNo.Text), "'", "''") & "',"

            StrColumn = StrColumn & "BookNo,"
            StrInsert = StrInsert & "'" & Replace(Trim(TxtBookNo.Text), "'", "''") & "',"

            StrColumn = StrColumn & "CellNo1,"
            StrInsert = StrInsert & "'" & Replace(Trim(TxtPhone.Text), "'", "''") & "',"

            StrColumn = StrColumn & "Brand,"
            StrInsert = StrInsert & "'" & Replace(Trim(CboBrand.Text), "'", "''") & "',"

            StrColumn = StrColumn & "ModelNo,"
            ' Columns are not filled from like-named controls. ModelNo comes from CboModel, IMEINO
            ' from the S.No, Complaints from TxtModel as a Unicode N'' literal, CellNo1 from
            ' TxtPhone, and OthRemarks from the FineNess variable.
            StrInsert = StrInsert & "'" & Replace(Trim(CboModel.Text), "'", "''") & "',"

            StrColumn = StrColumn & "IMEINO,"
            StrInsert = StrInsert & "'" & Format(Val(TxtSNo.Text), "0000") & "',"

            StrColumn = StrColumn & "Complaints,"

            StrInsert = StrInsert & "N'" & Replace(Trim(TxtModel.Text), "'", "''") & "',"

            StrColumn = StrColumn & "Purity,"
            ' Purity is written unquoted with two decimals, e.g. 91.6 gives 91.60; non-numeric
            ' input becomes 0.00.
            StrInsert = StrInsert & Format(Val(TxtFineness.Text), "0.00") & ","

            StrColumn = StrColumn & "OthRemarks,"
            StrInsert = StrInsert & "'" & Replace(Trim(FineNess), "'", "''") & "',"

            StrColumn = StrColumn & "RecdStaff,"
            StrInsert = StrInsert & "'" & Replace(Trim(CboStaff.Text), "'", "''") & "',"

            StrColumn = StrColumn & "Recddate,"
            StrInsert = StrInsert & "'" & Format(DtpTranDate.Value, "dd/MMM/yyyy") & "',"

            StrColumn = StrColumn & "RecdTime,"
            ' RecdTime and DueTime carry the date with a 12-hour clock such as 03:45 PM, while
            ' Recddate and Duedate carry the date alone.
            StrInsert = StrInsert & "'" & Format(DtpTranDate.Value, "dd/MMM/yyyy hh:mm tt") & "',"

            StrColumn = StrColumn & "Duedate,"
            StrInsert = StrInsert & "'" & Format(DtpDueDate.Value, "dd/MMM/yyyy") & "',"

            StrColumn = StrColumn & "DueTime,"
            StrInsert = StrInsert & "'" & Format(DtpDueDate.Value, "dd/MMM/yyyy hh:mm tt") & "',"

            If DtpDueDate.Checked = True Then
                StrColumn = StrColumn & "Deliverydate,"
                StrInsert = StrInsert & "'" & Format(DtpDueDate.Value, "dd/MMM/yyyy") & "',"
            End If

            ' RecNo goes to JobCardRecIssNo, which the edit path matches on, and again to
            ' RecIssNo.
            StrColumn = StrColumn & "JobCardRecIssNo,"
            StrInsert = StrInsert & RecNo & ","

            StrColumn = StrColumn & "RefNo,"
            StrInsert = StrInsert & RefNo & ","

            StrColumn = StrColumn & "YearControl,"
            StrInsert = StrInsert & "'" & Replace(YearNo, "'", "''") & "',"

            StrColumn = StrColumn & "Branch,"
            StrInsert = StrInsert & Val(Trim(Mid(CboBranch.Text, InStr(Trim(CboBranch.Text), "`") + 1))) & ","

            StrColumn = StrColumn & "Node_Id,"
            StrInsert = StrInsert & "'" & Node_Id & "',"

            StrColumn = StrColumn & "CashCounterCode,"
            StrInsert = StrInsert & "'" & Replace(Trim(Mid(CboCashCounter.Text, InStr(Trim(CboCashCounter.Text), "`") + 1)), "'", "''") & "',"

            StrColumn = StrColumn & "ProjectCode,"
            StrInsert = StrInsert & "6,"

            StrColumn = StrColumn & "RecIssNo,"
            StrInsert = StrInsert & Val(RecNo) & ","

            StrColumn = StrColumn & "updated,"
            StrInsert = StrInsert & "'" & Now.ToString("dd/MMM/yyyy") & "',"

            StrColumn = StrColumn & "upstaff,"
            ' upstaff is the numeric user code shown on the main form; a blank label writes 0.
            StrInsert = StrInsert & "" & Val(Trim(frmSKSUNMAIN.lblusercode.Text)) & ","

            StrColumn = StrColumn & "uptime,"
            StrInsert = StrInsert & "'" & Now.Hour & ":" & Now.Minute & ":" & Now.Second & "',"
            StrColumn = StrColumn & "edi,"
            StrInsert = StrInsert & "'N',"

            StrColumn = StrColumn & "de"
            StrInsert = StrInsert & "'N'"
            CmdX.CommandText = "insert into JobWorks(" & StrColumn & ") values (" & StrInsert & ")"
            CmdX.ExecuteNonQuery()

            ' Picture handling runs before the commits, so a file error here still rolls back both
            ' transactions, although file changes already made are not undone.
            PICTPATH = TxtPictPath.Text

            If Trim(PICTPATH) <> "" Then
                ' The folder is created when tmp.jpg is absent from it; CreateDirectory does
                ' nothing if the folder already exists.
                If Dir(PICTPATH & "\tmp.jpg") = "" Then
                    System.IO.Directory.CreateDirectory(PICTPATH)
                End If

                PICTPATH = TxtPictPath.Text
                PictSavname = ""
                ' Nothing is copied unless the picture box points at an existing file; otherwise
                ' it only shows the default picture from SKCurDir.
                If Dir(PhotoPicture.ImageLocation) <> "" Then
                    If Dir(PICTPATH & "\" & Trim(OldBillNo) & "Job.jpg") <> "" Then
                        If MsgBox("Already Picture Set Are You Replace", MsgBoxStyle.YesNo, "Ravi") = MsgBoxResult.Yes Then

                            ' The old Job.jpg is kept as a copy stamped to the millisecond, so
                            ' repeated replacements get distinct names. The new image goes to a
                            ' tmp file named after Node_Id before the old Job.jpg is deleted, so
                            ' the sequence also works when the chosen image is that same Job.jpg.
                            PictSavname = PICTPATH & "\" & Trim(OldBillNo) & "Jobcopy" & Now.ToString("dd-MMM-yyyy") & "-" & Now.Hour & "-" & Now.Minute & "-" & Now.Second & "-" & Now.Millisecond & ".jpg"
                            FileCopy(PICTPATH & "\" & Trim(OldBillNo) & "Job.jpg", PictSavname)
                            FileCopy(PhotoPicture.ImageLocation, PICTPATH & "\tmp" & Node_Id & ".jpg")
                            PhotoPicture.Load(SKCurDir & "/lantalor.jpg")
                            Kill(PICTPATH & "\" & Trim(OldBillNo) & "Job.jpg")
                            FileCopy(PICTPATH & "\tmp" & Node_Id & ".jpg", PICTPATH & "\" & Trim(OldBillNo) & "Job.jpg")
                            Kill(PICTPATH & "\tmp" & Node_Id & ".jpg")
                        End If
                    Else
                        ' With no existing picture for this job card, the chosen image is copied
                        ' straight to its final name.
                        FileCopy(PhotoPicture.ImageLocation, PICTPATH & "\" & Trim(OldBillNo) & "Job.jpg")
                    End If
                Else
                    PhotoPicture.Load(SKCurDir & "/lantalor.jpg")
                End If
            Else
                PhotoPicture.Load(SKCurDir & "/lantalor.jpg")
            End If
ErrHand:
            ' Reached both by falling through after the last step and by the error jump; a
            ' non-empty Err.Description is what separates a failure from success.
            If Trim(Err.Description) <> "" Then GoTo ErrOut

            ' Each transaction is set to Nothing right after its commit, so a later jump to ErrOut
            ' skips rolling back one that is already committed.
            TranY.Commit()
            TranY = Nothing
            TranX.Commit()
            TranX = Nothing
            MainConX.Close()
            TranConY.Close()
            ToBillNo = 0


            ' The print file is rewritten on every save with one key per line. The padding puts
            ' each colon at column 13, e.g. "RefNo" plus 7 spaces and "BillType" plus 4 spaces are
            ' both 12 characters. The RecIssNo line carries the job card number string.
            FileOpen(1, SKCurDir & "\SkJobCardPrint.txt", OpenMode.Output, OpenAccess.Write, OpenShare.Default, Len(1))
            PrintLine(1, "RefNo" & Space(7) & ":" & Val(RefNo))
            PrintLine(1, "RecIssNo" & Space(4) & ":" & OldBillNo)
            PrintLine(1, "BillType" & Space(4) & ":R")
            PrintLine(1, "YearControl" & Space(1) & ":" & Trim(YearNo))
            PrintLine(1, "BillDate" & Space(4) & ":" & Format(DtpTranDate.Value, "dd/MMM/yyyy"))
            FileClose(1)
            ' In edit mode the S.No is put back after cls, FillView("Y") and CmdAdd_Click have
            ' reset the form; a new entry leaves whatever that reset put there.
            OldRefNo = Trim(TxtSNo.Text)
            If EntMode = 1 Then
                OldRefNo = ""
            End If
            cls()
            FillView("Y")
            CmdAdd_Click(CmdAdd, SKClick)
            If Trim(OldRefNo) <> "" Then TxtSNo.Text = OldRefNo
            TxtSNo.Focus()

            Exit Sub
ErrOut:
            ' Rollback is skipped for any transaction still Nothing, either not yet begun or
            ' already committed. Each connection is closed if it was created, even when the
            ' failure came before the transactions started.
            If Not TranY Is Nothing Then TranY.Rollback()
            If Not TranX Is Nothing Then TranX.Rollback()
            If Not MainConX Is Nothing Then MainConX.Close()
            If Not TranConY Is Nothing Then TranConY.Close()
            MsgBox(Err.Description)
            Err.Description = ""
            CmdSave.Enabled = True
        Else
            ' Declining the confirmation writes nothing, and the Save button was never disabled.
            MsgBox("No Record Save")
        End If
    End Sub
End Class
