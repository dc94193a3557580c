' Saves the customer account head entered on this form, either as a new record or as an edit of
' the record whose code is in Ecuscode, with ad choosing the branch. Customer and LinkAcHead rows
' go through a connection opened from MainStr, and AcHeadMaster and OpeningBal rows go through one
' opened from TranStr, each with its own transaction. Each branch ends at one label, where both
' transactions are rolled back if an error was raised and committed otherwise. Every statement is
' built as text in the StrColumn and StrInsert strings, which are reused statement after
' statement, and SqlSafe doubles quotes in text values. When compcode is SRR06, an opening balance
' row is also written.
Imports System.Data.SqlClient
Partial Public Class FrmAcHeadMaster
    Inherits Form

    ''' <summary>
    ''' Reads every value straight from the form's controls, so the controls must be filled before
    ''' this runs. The branch for ad 1 inserts a new code, and the branch for ad 2 rewrites the rows
    ''' for Ecuscode; no other value of ad writes anything.
    ''' </summary>
    Private Sub Save()
        ' ProjectC is reset so that the project loops below can take the first linked project code
        ' for this save, not one left over from an earlier save.
        ProjectC = 0
        ' For SRR06, an opening amount above zero needs a debit or credit type, because the type
        ' decides RecIss in the OpeningBal row. Returning here happens before any prompt or
        ' database work.
        If UCase(Trim(compcode)) = "SRR06" Then
            If Val(TxtOpening.Text) > 0 And Trim(CboOpeningType.Text) = "" Then
                MsgBox("Invlid Type")
                CboOpeningType.Focus()
                Exit Sub
            End If
        End If
        ''''''''''Insert

        If ad = 0 Then ad = 1
        ' A zero ad is treated as an add just above, so the add prompt is shown for 0 as well as
        ' 1.
        If ad = 1 Then SkCon = MsgBox("Do You Want Add Record", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Lantalor Question?")
        If ad = 2 Then SkCon = MsgBox("Do You Want Edit Record", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Lantalor Question?")
        ' 6 is the Yes result of MsgBox (MsgBoxResult.Yes). Answering No skips every database step
        ' and leaves the form as it is.
        If SkCon = 6 Then
            Dim Mcon As SqlConnection
            Dim MTRAN As SqlTransaction
            Dim RS, RS1 As SqlDataReader
            Dim Mcmd, Tcmd As SqlCommand
            Dim Tcon As SqlConnection
            Dim TTRAN As SqlTransaction
            Dim RS2 As SqlDataReader
            ' Add branch: the Customer column list and value list are built side by side, in the
            ' same order, so the Nth column matches the Nth value. Cuscode is added to the column
            ' list last, but its value is added only after the code has been allocated below.
            If ad = 1 Then
                Dim ib As Integer
                ' Text values are trimmed, usually upper-cased, and passed through SqlSafe before
                ' being wrapped in quotes. For example, a name " o'neil " becomes 'O''NEIL'.
                StrColumn = "cusname,"
                StrInsert = "'" & SqlSafe(UCase(Trim(TxtName.Text))) & "',"
                StrColumn = StrColumn & "Salutation,"
                StrInsert = StrInsert & "'" & SqlSafe(Trim(CboSalutation.Text)) & "',"
                StrColumn = StrColumn & "cof,"
                StrInsert = StrInsert & "'" & SqlSafe(UCase(Trim(TxtCo.Text))) & "',"
                StrColumn = StrColumn & "NameT,"
                ' The N prefix makes this a Unicode literal in SQL Server, so characters outside
                ' the code page survive in NameT. This is why the value is not upper-cased like
                ' its neighbours.
                StrInsert = StrInsert & "N'" & SqlSafe(Trim(TxtTamilName.Text)) & "',"
                StrColumn = StrColumn & "doorno,"
                StrInsert = StrInsert & "'" & SqlSafe(UCase(Trim(TxtDoorNo.Text))) & "',"
                StrColumn = StrColumn & "add1,"
                StrInsert = StrInsert & "'" & SqlSafe(UCase(Trim(TxtAddress1.Text))) & "',"
                StrColumn = StrColumn & "add2,"
                StrInsert = StrInsert & "'" & SqlSafe(UCase(Trim(TxtAddress2.Text))) & "',"
                StrColumn = StrColumn & "add3,"
                StrInsert = StrInsert & "'" & SqlSafe(UCase(Trim(TxtAddress3.Text))) & "',"
                StrColumn = StrColumn & "area,"
                StrInsert = StrInsert & "'" & SqlSafe(UCase(Trim(CboArea.Text))) & "',"
                StrColumn = StrColumn & "city,"
                StrInsert = StrInsert & "'" & SqlSafe(UCase(Trim(CboCity.Text))) & "',"
                StrColumn = StrColumn & "State,"
                StrInsert = StrInsert & "'" & SqlSafe(UCase(Trim(CboState.Text))) & "',"
                StrColumn = StrColumn & "pincode,"
                StrInsert = StrInsert & "'" & SqlSafe(UCase(Trim(TxtPincode.Text))) & "',"
                StrColumn = StrColumn & "phone,"
                StrInsert = StrInsert & "'" & SqlSafe(UCase(Trim(TxtPhone.Text))) & "',"
                StrColumn = StrColumn & "cell,"
                StrInsert = StrInsert & "'" & SqlSafe(UCase(Trim(TxtCellNo.Text))) & "',"
                StrColumn = StrColumn & "CusOrder,"
                ' Numeric columns are written unquoted through Val, so a blank or non-numeric box
                ' becomes 0 rather than a SQL error. For example, "12a" gives 12.
                StrInsert = StrInsert & Val(Trim(TxtAreaOrder.Text)) & ","
                StrColumn = StrColumn & "ContactPerson,"
                StrInsert = StrInsert & "'" & SqlSafe(UCase(Trim(TxtContactPerson.Text))) & "',"
                StrColumn = StrColumn & "ContactPersoncell,"
                StrInsert = StrInsert & "'" & SqlSafe(UCase(Trim(TxtContactNo.Text))) & "',"
                StrColumn = StrColumn & "email,"
                StrInsert = StrInsert & "'" & SqlSafe(Trim(TxtEmail.Text)) & "',"
                StrColumn = StrColumn & "category,"
                StrInsert = StrInsert & "'" & SqlSafe(UCase(Trim(CboCategory.Text))) & "',"
                StrColumn = StrColumn & "baddebts,"
                ' The checkbox is stored as 'Y' or 'N'. The same value is written again into
                ' AcHeadMaster below.
                StrInsert = StrInsert & "'" & IIf(chkBadDebts.Checked = True, "Y", "N") & "',"
                StrColumn = StrColumn & "CreditDays,"
                StrInsert = StrInsert & Val(TxtCreditDays.Text) & ","
                StrColumn = StrColumn & "CreditAmtLimit,"
                StrInsert = StrInsert & Val(TxtCreditAmtLimit.Text) & ","
                StrColumn = StrColumn & "updated,"
                ' The date is sent as text in dd/MMM/yyyy form, so the server has to accept that
                ' string for the column.
                StrInsert = StrInsert & "'" & Now.ToString("dd/MMM/yyyy") & "',"
                StrColumn = StrColumn & "upstaff,"
                ' The user code is read from a label on frmSKSUNMAIN, and Val turns a blank label
                ' into 0.
                StrInsert = StrInsert & Val(Trim(frmSKSUNMAIN.lblusercode.Text)) & ","
                StrColumn = StrColumn & "uptime,"
                ' The time parts are not zero-padded. For example, 9:05:07 is stored as '9:5:7'.
                StrInsert = StrInsert & "'" & Now.Hour & ":" & Now.Minute & ":" & Now.Second & "',"
                StrColumn = StrColumn & "edi,"
                StrInsert = StrInsert & "'N',"
                StrColumn = StrColumn & "de,"
                StrInsert = StrInsert & "'N',"
                StrColumn = StrColumn & "Accounts,"
                StrInsert = StrInsert & "'Y',"
                StrColumn = StrColumn & "AgentCode,"
                ' Combo entries carry a code after a backtick, and Mid takes the text after it.
                ' For "RAVI`12", InStr gives 5 and Mid from 6 gives "12", so Val gives 12. If
                ' there is no backtick, InStr gives 0, Mid starts at 1, and Val reads any leading
                ' number of the whole text.
                StrInsert = StrInsert & Val(Mid(cboAgent.Text, InStr(Trim(cboAgent.Text), "`") + 1)) & ","
                StrColumn = StrColumn & "AreaCode,"
                ' The area code is taken after the backtick in the same way, but it is kept as
                ' quoted text rather than converted with Val.
                StrInsert = StrInsert & "'" & SqlSafe(Trim(Mid(CboAreaMaster.Text, InStr(Trim(CboAreaMaster.Text), "`") + 1))) & "',"
                StrColumn = StrColumn & "Branch,"
                ' A new record is stamped with DefaultBranch. In the edit branch, a missing
                ' AcHeadMaster row is instead stamped with EdiBranch.
                StrInsert = StrInsert & Val(DefaultBranch) & ","
                StrColumn = StrColumn & "PanNo,"
                StrInsert = StrInsert & "'" & SqlSafe(UCase(Trim(TxtPanNo.Text))) & "',"
                StrColumn = StrColumn & "TinNo,"
                StrInsert = StrInsert & "'" & SqlSafe(UCase(Trim(TxtTinNo.Text))) & "',"
                StrColumn = StrColumn & "ServiceTaxNo,"
                StrInsert = StrInsert & "'" & SqlSafe(UCase(Trim(TxtServiceTaxNo.Text))) & "',"
                StrColumn = StrColumn & "CSTNo,"
                StrInsert = StrInsert & "'" & SqlSafe(UCase(Trim(TxtCSTNo.Text))) & "',"
                StrColumn = StrColumn & "BankName,"
                StrInsert = StrInsert & "'" & SqlSafe(UCase(Trim(CboBank.Text))) & "',"
                StrColumn = StrColumn & "IFSCCode,"
                StrInsert = StrInsert & "'" & SqlSafe(UCase(Trim(TxtIFSCCode.Text))) & "',"
                StrColumn = StrColumn & "BankAcNo,"
                StrInsert = StrInsert & "'" & SqlSafe(UCase(Trim(TxtBankAcNo.Text))) & "',"
                ' Cuscode closes the column list with no trailing comma; its value is appended
                ' once the code is known.
                StrColumn = StrColumn & "Cuscode"

                ' From here on, any runtime error jumps to L1, where both transactions are rolled
                ' back. Errors raised before this line, while the strings are being built, are not
                ' caught by this handler.
                On Error GoTo L1
                ' The starting code is the cuscode of the first row of the code table plus one, or
                ' 1 if that value is blank or the table is empty.
                RS = SKDATA("Select * from code", MainCon)
                cuscode = 1
                If RS.Read Then
                    ' The concatenation with "" turns a DBNull into an empty string, so a null
                    ' counter gives 1 instead of an error on the addition.
                    cuscode = If(RS("cuscode") & "" = "", 1, RS("cuscode") + 1)
                End If
                If RS.IsClosed = False Then RS.Close()

                ' Two separate connections are opened, one from MainStr and one from TranStr, so
                ' the two groups of tables are committed separately.
                Mcon = New SqlConnection(MainStr) : Tcon = New SqlConnection(TranStr)
                Mcon.Open() : Tcon.Open()
                ' A reader is opened on each new connection and closed at once. A SqlConnection
                ' cannot execute another command while one of its readers is still open, so the
                ' close has to come before the transaction and the inserts.
                Mcmd = New SqlCommand("Select * from sysobjects", Mcon)
                RS = Mcmd.ExecuteReader
                If RS.IsClosed = False Then RS.Close()
                Tcmd = New SqlCommand("select * from sysobjects", Tcon)
                RS1 = Tcmd.ExecuteReader
                If RS1.IsClosed = False Then RS1.Close()
                ' The main transaction starts here. Every later Mcmd statement, including the
                ' counter updates and the LinkAcHead rows, runs inside it.
                MTRAN = Mcon.BeginTransaction

                Mcmd.Transaction = MTRAN
                ' The counter in Code is bumped inside the transaction before the free code is
                ' searched for, so a rollback also undoes the bump.
                Mcmd.CommandText = "Update Code set cuscode=cuscode+1"
                Mcmd.ExecuteNonQuery()
                ' The loop probes Customer for the candidate code and steps past every code
                ' already taken. For example, if the counter held 41, the candidate is 42; if 42
                ' exists and 43 does not, the loop ends at 43. The probe goes through SKDATA on
                ' MainCon with nolock, not through Mcon.
                While True
                    RS = SKDATA("Select * from Customer with (nolock) where CusCode=" & cuscode, MainCon)
                    If RS.Read Then
                        RS.Close()
                        cuscode = cuscode + 1
                    Else
                        Exit While
                    End If
                End While
                If RS.IsClosed = False Then RS.Close()
                ' The counter is then overwritten with the code actually used, so the next add
                ' starts its search from one past it. In the example above, Code ends at 43.
                Mcmd.CommandText = "Update Code set cuscode=" & cuscode
                Mcmd.ExecuteNonQuery()
                ' The allocated code completes the value list, which lines up with the trailing
                ' Cuscode column.
                StrInsert = StrInsert & cuscode

                ' The customer row is inserted inside the main transaction, so it disappears if
                ' anything later fails.
                Mcmd.CommandText = "insert into Customer(" & StrColumn & ") values (" & StrInsert & ")"
                Mcmd.ExecuteNonQuery()


                '======>ACHEAD CREATION<===========
                StrColumn = "AcGroup,"
                ' The AcHeadMaster row for the same code is built next; it is written through the
                ' TranStr connection.
                StrInsert = "'" & SqlSafe(UCase(Trim(CboGroup.Text))) & "',"
                StrColumn = StrColumn & "AcSubGroup,"
                StrInsert = StrInsert & "'" & SqlSafe(UCase(Trim(CboSubGroup.Text))) & "',"
                StrColumn = StrColumn & "AcSubLedGroup,"
                StrInsert = StrInsert & "'" & SqlSafe(UCase(Trim(CboSubLedger.Text))) & "',"
                StrColumn = StrColumn & "dealerseal,"
                StrInsert = StrInsert & "'" & SqlSafe(UCase(Trim(TxtDealerSeal.Text))) & "',"
                StrColumn = StrColumn & "Purity,"
                ' A purity of 0, whether blank or non-numeric, is stored as 100 here. For example,
                ' TxtPurity "" gives 100 and "91.6" gives 91.6.
                StrInsert = StrInsert & IIf(Val(TxtPurity.Text) = 0, "100", Val(TxtPurity.Text)) & ","
                StrColumn = StrColumn & "TnGSTNo,"
                StrInsert = StrInsert & "'" & SqlSafe(UCase(Trim(TxtTnGstNo.Text))) & "',"
                StrColumn = StrColumn & "LicenceName1,"
                StrInsert = StrInsert & "'" & SqlSafe(UCase(Trim(TxtLicenseName1.Text))) & "',"
                StrColumn = StrColumn & "LicenceName2,"
                StrInsert = StrInsert & "'" & SqlSafe(UCase(Trim(TxtLicenseName2.Text))) & "',"
                StrColumn = StrColumn & "LicenceNo1,"
                StrInsert = StrInsert & "'" & SqlSafe(UCase(Trim(TxtLicenseNo1.Text))) & "',"
                ' An expiry date column is added only when its licence number is filled in, so a
                ' blank licence leaves the date to the table default. The same holds for licences
                ' 2 to 6 below.
                If Trim(TxtLicenseNo1.Text) <> "" Then
                    StrColumn = StrColumn & "LicenceNo1ExpDate,"
                    StrInsert = StrInsert & "'" & Format(DtpLicDate1.Value, "dd/MMM/yyyy") & "',"
                End If
                StrColumn = StrColumn & "LicenceNo2,"
                StrInsert = StrInsert & "'" & SqlSafe(UCase(Trim(TxtLicenseNo2.Text))) & "',"
                If Trim(TxtLicenseNo2.Text) <> "" Then
                    StrColumn = StrColumn & "LicenceNo2ExpDate,"
                    StrInsert = StrInsert & "'" & Format(DtpLicDate2.Value, "dd/MMM/yyyy") & "',"
                End If
                StrColumn = StrColumn & "LicenceNo3,"
                StrInsert = StrInsert & "'" & SqlSafe(UCase(Trim(TxtLicenseNo3.Text))) & "',"
                If Trim(TxtLicenseNo3.Text) <> "" Then
                    StrColumn = StrColumn & "LicenceNo3ExpDate,"
                    StrInsert = StrInsert & "'" & Format(DtpLicDate3.Value, "dd/MMM/yyyy") & "',"
                End If
                StrColumn = StrColumn & "LicenceNo4,"
                StrInsert = StrInsert & "'" & SqlSafe(UCase(Trim(TxtLicenseNo4.Text))) & "',"
                If Trim(TxtLicenseNo4.Text) <> "" Then
                    StrColumn = StrColumn & "LicenceNo4ExpDate,"
                    StrInsert = StrInsert & "'" & Format(DtpLicDate4.Value, "dd/MMM/yyyy") & "',"
                End If
                StrColumn = StrColumn & "LicenceNo5,"
                StrInsert = StrInsert & "'" & SqlSafe(UCase(Trim(TxtLicenseNo5.Text))) & "',"
                If Trim(TxtLicenseNo5.Text) <> "" Then
                    StrColumn = StrColumn & "LicenceNo5ExpDate,"
                    StrInsert = StrInsert & "'" & Format(DtpLicDate5.Value, "dd/MMM/yyyy") & "',"
                End If
                StrColumn = StrColumn & "LicenceNo6,"
                StrInsert = StrInsert & "'" & SqlSafe(UCase(Trim(TxtLicenseNo6.Text))) & "',"
                If Trim(TxtLicenseNo6.Text) <> "" Then
                    StrColumn = StrColumn & "LicenceNo6ExpDate,"
                    StrInsert = StrInsert & "'" & Format(DtpLicDate6.Value, "dd/MMM/yyyy") & "',"
                End If
                StrColumn = StrColumn & "LocalOutState,"
                StrInsert = StrInsert & "'" & SqlSafe(UCase(Trim(CboLocal.Text))) & "',"

                ' These audit and flag columns repeat the values written to Customer, so both rows
                ' carry the same stamp.
                StrColumn = StrColumn & "baddebts,"
                StrInsert = StrInsert & "'" & IIf(chkBadDebts.Checked = True, "Y", "N") & "',"
                StrColumn = StrColumn & "updated,"
                StrInsert = StrInsert & "'" & Now.ToString("dd/MMM/yyyy") & "',"
                StrColumn = StrColumn & "upstaff,"
                StrInsert = StrInsert & Val(Trim(frmSKSUNMAIN.lblusercode.Text)) & ","
                StrColumn = StrColumn & "uptime,"
                StrInsert = StrInsert & "'" & Now.Hour & ":" & Now.Minute & ":" & Now.Second & "',"
                StrColumn = StrColumn & "edi,"
                StrInsert = StrInsert & "'N',"
                StrColumn = StrColumn & "Branch,"
                StrInsert = StrInsert & Val(DefaultBranch) & ","
                StrColumn = StrColumn & "de,"
                StrInsert = StrInsert & "'N',"
                StrColumn = StrColumn & "Cuscode"
                ' The AcHeadMaster row reuses the code allocated for Customer, which ties the two
                ' rows together.
                StrInsert = StrInsert & cuscode

                ' The second transaction starts only now. An error before this point leaves TTRAN
                ' as Nothing, which the rollback below checks for.
                TTRAN = Tcon.BeginTransaction
                Tcmd.Transaction = TTRAN
                Tcmd.CommandText = "insert into AcHeadMaster(" & StrColumn & ") values (" & StrInsert & ")"
                Tcmd.ExecuteNonQuery()

                ' The loop starts at index 1 because item 0 acts as a select-all entry. When item
                ' 0 is checked, every other item is linked whether or not it is checked itself.
                For ib = 1 To CboProject.Items.Count - 1
                    If CboProject.Items(ib).Checked = True Or CboProject.Items(0).Checked = True Then
                        ' ProjectC keeps only the first project linked in this save, and it is
                        ' later written as the ProjectCode of the opening balance row. If no
                        ' project is linked, it stays 0.
                        If Val(ProjectC) = 0 Then ProjectC = Val(Trim(Mid(Trim(CboProject.Items(ib).Text), InStr(Trim(CboProject.Items(ib).Text), "`") + 1)))
                        StrColumn = "Active,"
                        StrInsert = "'Y',"
                        StrColumn = StrColumn & "CusCode,"
                        StrInsert = StrInsert & Val(cuscode) & ","
                        StrColumn = StrColumn & "Projectcode"
                        ' The project code is the number after the backtick in the item text,
                        ' parsed the same way as the agent code.
                        StrInsert = StrInsert & Val(Trim(Mid(Trim(CboProject.Items(ib).Text), InStr(Trim(CboProject.Items(ib).Text), "`") + 1))) & ""
                        Mcmd.CommandText = "insert into LinkAcHead(" & StrColumn & ") values (" & StrInsert & ")"
                        Mcmd.ExecuteNonQuery()
                    End If
                Next
                ' Branch links follow the same rule as projects, with item 0 meaning all. Each
                ' branch gets its own LinkAcHead row with Branch set, while project rows set
                ' Projectcode.
                For ib = 1 To LstBranch.Items.Count - 1
                    If LstBranch.Items(ib).Checked = True Or LstBranch.Items(0).Checked = True Then
                        StrColumn = "Active,"
                        StrInsert = "'Y',"
                        StrColumn = StrColumn & "CusCode,"
                        StrInsert = StrInsert & Val(cuscode) & ","
                        StrColumn = StrColumn & "Branch"
                        StrInsert = StrInsert & Val(Trim(Mid(Trim(LstBranch.Items(ib).Text), InStr(Trim(LstBranch.Items(ib).Text), "`") + 1))) & ""
                        Mcmd.CommandText = "insert into LinkAcHead(" & StrColumn & ") values (" & StrInsert & ")"
                        Mcmd.ExecuteNonQuery()
                    End If
                Next
                ' On add, an opening balance row is written only for SRR06 and only when the
                ' amount is above zero; the earlier check has already made sure a type was chosen.
                If UCase(Trim(compcode)) = "SRR06" And Val(TxtOpening.Text) > 0 Then
                    StrColumn = "CusCode,"
                    StrInsert = cuscode & ","
                    StrColumn = StrColumn & "RDate,"
                    StrInsert = StrInsert & "'" & Now.ToString("dd/MMM/yyyy") & "',"
                    StrColumn = StrColumn & "ProCode,"
                    StrInsert = StrInsert & "0,"
                    StrColumn = StrColumn & "SubCode,"
                    StrInsert = StrInsert & "0,"
                    StrColumn = StrColumn & "Purity,"
                    ' Unlike AcHeadMaster, the raw purity is used here, so a blank purity gives
                    ' 0.00 in OpeningBal but 100 in AcHeadMaster.
                    StrInsert = StrInsert & Format((Val(TxtPurity.Text)), "0.00") & ","
                    StrColumn = StrColumn & "Pieces,"
                    StrInsert = StrInsert & "0,"
                    StrColumn = StrColumn & "DiaPieces,"
                    StrInsert = StrInsert & "0,"
                    StrColumn = StrColumn & "Weight,"
                    StrInsert = StrInsert & "0" & ","
                    StrColumn = StrColumn & "DiaWeight,"
                    StrInsert = StrInsert & "0" & ","
                    StrColumn = StrColumn & "LessWeight,"
                    StrInsert = StrInsert & "0" & ","
                    StrColumn = StrColumn & "NetWeight,"
                    StrInsert = StrInsert & "0" & ","
                    StrColumn = StrColumn & "PureWeight,"
                    StrInsert = StrInsert & "0" & ","
                    StrColumn = StrColumn & "Remarks,"
                    StrInsert = StrInsert & "'ACHEAD CREATION'" & ","
                    StrColumn = StrColumn & "Rate,"
                    StrInsert = StrInsert & "0" & ","
                    StrColumn = StrColumn & "MakCharge,"
                    StrInsert = StrInsert & "0" & ","
                    StrColumn = StrColumn & "Others,"
                    StrInsert = StrInsert & "0" & ","
                    StrColumn = StrColumn & "Amount,"
                    ' The amount is written with two decimals. For example, 1500.5 becomes
                    ' 1500.50.
                    StrInsert = StrInsert & Format((Val(TxtOpening.Text)), "0.00") & ","
                    StrColumn = StrColumn & "RecIss,"
                    ' Only the text CREDIT, in any case, gives 'R'; every other type, including a
                    ' blank one, gives 'I'.
                    If UCase(Trim(CboOpeningType.Text)) = "CREDIT" Then
                        StrInsert = StrInsert & "'R',"
                    Else
                        StrInsert = StrInsert & "'I',"
                    End If
                    StrColumn = StrColumn & "Tax,"
                    StrInsert = StrInsert & "0" & ","
                    StrColumn = StrColumn & "ConvertString,"
                    StrInsert = StrInsert & "'',"
                    StrColumn = StrColumn & "RefNo,"
                    StrInsert = StrInsert & "0" & ","
                    StrColumn = StrColumn & "RecIssNo,"
                    StrInsert = StrInsert & "0" & ","
                    StrColumn = StrColumn & "Branch,"
                    StrInsert = StrInsert & Val(DefaultBranch) & ","
                    StrColumn = StrColumn & "ProjectCode,"
                    ' ProjectC comes from the project loop above, so the project loop must run
                    ' before this row is built.
                    StrInsert = StrInsert & ProjectC & ","
                    StrColumn = StrColumn & "updated,"
                    StrInsert = StrInsert & "'" & Now.ToString("dd/MMM/yyyy") & "',"
                    StrColumn = StrColumn & "uptime,"
                    StrInsert = StrInsert & "'" & Now.Hour & ":" & Now.Minute & ":" & Now.Second & "',"
                    StrColumn = StrColumn & "edi,"
                    StrInsert = StrInsert & "'N',"
                    StrColumn = StrColumn & "de"
                    StrInsert = StrInsert & "'N'"
                    ' The opening balance row is written through Tcmd, so it shares the
                    ' AcHeadMaster transaction.
                    Tcmd.CommandText = "insert into OpeningBal(" & StrColumn & ") values (" & StrInsert & ")"
                    Tcmd.ExecuteNonQuery()
                End If
' Both a normal fall-through and an error jump arrive here; only Err.Description tells the two
' apart.
L1:
0:
                ' A non-empty description means a statement failed. Each transaction that was
                ' started is rolled back, so neither Customer/LinkAcHead nor
                ' AcHeadMaster/OpeningBal keeps partial rows.
                If Trim(Err.Description & "") <> "" Then
                    MsgBox(Err.Description)
                    If TTRAN IsNot Nothing Then TTRAN.Rollback()
                    If MTRAN IsNot Nothing Then MTRAN.Rollback()

                Else
                    ' The two commits run one after the other on different connections, the
                    ' TranStr side first.
                    TTRAN.Commit()
                    MTRAN.Commit()
                    ' The new code is handed out through ReturnText and shown to the user.
                    ReturnText = cuscode
                    MsgBox("Saved Customer Code " & cuscode, MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Information, "K.Raman")
                End If
                ' The connections are closed on both the success path and the error path.
                If Mcon IsNot Nothing Then Mcon.Close()
                If Tcon IsNot Nothing Then Tcon.Close()
                ' Focus goes back to the add button after either outcome.
                CmdAdd.Focus()
            ElseIf ad = 2 Then
                ' Edit branch: StrColumn here holds a complete SET list of column=value pairs for
                ' Customer, keyed by Ecuscode.
                Dim ib As Integer
                ' Each pair is built with the same trimming, upper-casing and quote doubling as
                ' the insert, so an edit stores values in the same form as an add.
                StrColumn = "cusname='" & SqlSafe(UCase(Trim(TxtName.Text))) & "',"
                StrColumn = StrColumn & "Salutation='" & SqlSafe(Trim(CboSalutation.Text)) & "',"
                StrColumn = StrColumn & "cof='" & SqlSafe(UCase(Trim(TxtCo.Text))) & "',"
                StrColumn = StrColumn & "NameT=N'" & SqlSafe(Trim(TxtTamilName.Text)) & "',"
                StrColumn = StrColumn & "doorno='" & SqlSafe(UCase(Trim(TxtDoorNo.Text))) & "',"
                StrColumn = StrColumn & "add1='" & SqlSafe(UCase(Trim(TxtAddress1.Text))) & "',"
                StrColumn = StrColumn & "add2='" & SqlSafe(UCase(Trim(TxtAddress2.Text))) & "',"
                StrColumn = StrColumn & "add3='" & SqlSafe(UCase(Trim(TxtAddress3.Text))) & "',"
                StrColumn = StrColumn & "area='" & SqlSafe(UCase(Trim(CboArea.Text))) & "',"
                StrColumn = StrColumn & "city='" & SqlSafe(UCase(Trim(CboCity.Text))) & "',"
                StrColumn = StrColumn & "State='" & SqlSafe(UCase(Trim(CboState.Text))) & "',"
                StrColumn = StrColumn & "pincode='" & SqlSafe(UCase(Trim(TxtPincode.Text))) & "',"
                StrColumn = StrColumn & "phone='" & SqlSafe(UCase(Trim(TxtPhone.Text))) & "',"
                StrColumn = StrColumn & "cell='" & SqlSafe(UCase(Trim(TxtCellNo.Text))) & "',"
                StrColumn = StrColumn & "CusOrder=" & Val(Trim(TxtAreaOrder.Text)) & ","
                StrColumn = StrColumn & "ContactPerson='" & SqlSafe(UCase(Trim(TxtContactPerson.Text))) & "',"
                StrColumn = StrColumn & "ContactPersonCell='" & SqlSafe(UCase(Trim(TxtContactNo.Text))) & "',"
                StrColumn = StrColumn & "email='" & SqlSafe(Trim(TxtEmail.Text)) & "',"
                ' Branch, updated, upstaff and uptime are not in this list, so the values stamped
                ' at creation are kept. The edit stamps go into Edidated, Edistaff and editime
                ' instead.
                StrColumn = StrColumn & "Accounts='Y',"
                StrColumn = StrColumn & "PanNo='" & SqlSafe(UCase(Trim(TxtPanNo.Text))) & "',"
                StrColumn = StrColumn & "TinNo='" & SqlSafe(UCase(Trim(TxtTinNo.Text))) & "',"
                StrColumn = StrColumn & "ServiceTaxNo='" & SqlSafe(UCase(Trim(TxtServiceTaxNo.Text))) & "',"
                StrColumn = StrColumn & "CSTNo='" & SqlSafe(UCase(Trim(TxtCSTNo.Text))) & "',"
                StrColumn = StrColumn & "category='" & SqlSafe(UCase(Trim(CboCategory.Text))) & "',"
                StrColumn = StrColumn & "BankName='" & SqlSafe(UCase(Trim(CboBank.Text))) & "',"
                StrColumn = StrColumn & "IFSCCode='" & SqlSafe(UCase(Trim(TxtIFSCCode.Text))) & "',"
                StrColumn = StrColumn & "BankAcNo='" & SqlSafe(UCase(Trim(TxtBankAcNo.Text))) & "',"
                StrColumn = StrColumn & "baddebts='" & IIf(chkBadDebts.Checked = True, "Y", "N") & "',"
                StrColumn = StrColumn & "AgentCode=" & Val(Mid(cboAgent.Text, InStr(Trim(cboAgent.Text), "`") + 1)) & ","
                StrColumn = StrColumn & "AreaCode='" & SqlSafe(Trim(Mid(CboAreaMaster.Text, InStr(Trim(CboAreaMaster.Text), "`") + 1))) & "',"
                ' The edit date uses the same dd/MMM/yyyy text form as the insert's updated
                ' column.
                StrColumn = StrColumn & "Edidated='" & Now.ToString("dd/MMM/yyyy") & "',"
                StrColumn = StrColumn & "Edistaff=" & Val(Trim(frmSKSUNMAIN.lblusercode.Text)) & ","
                StrColumn = StrColumn & "editime='" & Now.Hour & ":" & Now.Minute & ":" & Now.Second & "',"
                StrColumn = StrColumn & "CreditDays=" & Val(TxtCreditDays.Text) & ","
                StrColumn = StrColumn & "CreditAmtLimit=" & Val(TxtCreditAmtLimit.Text) & ","
                StrColumn = StrColumn & "edi='Y',"
                ' Transfered and BckUp are cleared to empty strings on every edit.
                StrColumn = StrColumn & "Transfered='',BckUp='',"
                StrColumn = StrColumn & "de='N'"
                ' Errors in the edit branch jump to L0, where both transactions are rolled back.
                On Error GoTo L0
                ' Any reader left open on MainForm.RSS is closed before more reads are made.
                If MainForm.RSS.IsClosed = False Then MainForm.RSS.Close()
                RS = SKDATA("Select * from code", MainCon)
                If RS.IsClosed = False Then RS.Close()
                ' Fresh connections and readers are opened and closed as in the add branch, so
                ' neither connection has an open reader when its transaction begins.
                Mcon = New SqlConnection(MainStr) : Tcon = New SqlConnection(TranStr)
                Mcon.Open() : Tcon.Open()
                Mcmd = New SqlCommand("Select * from sysobjects", Mcon)
                RS = Mcmd.ExecuteReader
                If RS.IsClosed = False Then RS.Close()
                Tcmd = New SqlCommand("select * from sysobjects", Tcon)
                RS1 = Tcmd.ExecuteReader
                If RS1.IsClosed = False Then RS1.Close()

                ' Only the main transaction is started here. The TranStr transaction starts later,
                ' once it is known whether the AcHeadMaster row is to be updated or inserted.
                MTRAN = Mcon.BeginTransaction
                Mcmd.Transaction = MTRAN
                ' Ecuscode is put into the WHERE clause as it stands. If it matches no row, the
                ' update changes nothing and raises no error.
                Mcmd.CommandText = "update Customer set " & StrColumn & " where cuscode=" & Ecuscode
                Mcmd.ExecuteNonQuery()
                ' This lookup runs on TranCon through SKDATA, not on Tcon, and it decides whether
                ' the account head is updated or created.
                RS2 = SKDATA("select * from acheadmaster where cuscode=" & Val(Ecuscode), TranCon)

                On Error GoTo L0
                ' An existing AcHeadMaster row is rewritten in full from the form.
                If RS2.Read Then
                    StrColumn = "AcGroup='" & SqlSafe(UCase(Trim(CboGroup.Text))) & "',"
                    StrColumn = StrColumn & "AcSubGroup='" & SqlSafe(UCase(Trim(CboSubGroup.Text))) & "',"
                    StrColumn = StrColumn & "AcSubLedGroup='" & SqlSafe(UCase(Trim(CboSubLedger.Text))) & "',"
                    StrColumn = StrColumn & "DealerSeal='" & SqlSafe(UCase(Trim(TxtDealerSeal.Text))) & "',"
                    ' A zero purity becomes 100, as on insert.
                    StrColumn = StrColumn & "Purity=" & IIf(Val(TxtPurity.Text) = 0, "100", Val(TxtPurity.Text)) & ","
                    StrColumn = StrColumn & "TnGSTNo='" & SqlSafe(UCase(Trim(TxtTnGstNo.Text))) & "',"
                    StrColumn = StrColumn & "LicenceName1='" & SqlSafe(UCase(Trim(TxtLicenseName1.Text))) & "',"
                    StrColumn = StrColumn & "LicenceName2='" & SqlSafe(UCase(Trim(TxtLicenseName2.Text))) & "',"
                    StrColumn = StrColumn & "LicenceNo1='" & SqlSafe(UCase(Trim(TxtLicenseNo1.Text))) & "',"
                    ' On update, an empty licence number sets its expiry date to Null, so clearing
                    ' a licence also clears its date. The insert path instead leaves the column
                    ' out.
                    StrColumn = StrColumn & "LicenceNo1ExpDate="
                    If Trim(TxtLicenseNo1.Text) <> "" Then
                        StrColumn = StrColumn & "'" & Format(DtpLicDate1.Value, "dd/MMM/yyyy") & "',"
                    Else
                        StrColumn = StrColumn & "Null,"
                    End If
                    StrColumn = StrColumn & "LicenceNo2='" & SqlSafe(UCase(Trim(TxtLicenseNo2.Text))) & "',"
                    StrColumn = StrColumn & "LicenceNo2ExpDate="
                    If Trim(TxtLicenseNo2.Text) <> "" Then
                        StrColumn = StrColumn & "'" & Format(DtpLicDate2.Value, "dd/MMM/yyyy") & "',"
                    Else
                        StrColumn = StrColumn & "Null,"
                    End If
                    StrColumn = StrColumn & "LicenceNo3='" & SqlSafe(UCase(Trim(TxtLicenseNo3.Text))) & "',"
                    StrColumn = StrColumn & "LicenceNo3ExpDate="
                    If Trim(TxtLicenseNo3.Text) <> "" Then
                        StrColumn = StrColumn & "'" & Format(DtpLicDate3.Value, "dd/MMM/yyyy") & "',"
                    Else
                        StrColumn = StrColumn & "Null,"
                    End If
                    StrColumn = StrColumn & "LicenceNo4='" & SqlSafe(UCase(Trim(TxtLicenseNo4.Text))) & "',"
                    StrColumn = StrColumn & "LicenceNo4ExpDate="
                    If Trim(TxtLicenseNo4.Text) <> "" Then
                        StrColumn = StrColumn & "'" & Format(DtpLicDate4.Value, "dd/MMM/yyyy") & "',"
                    Else
                        StrColumn = StrColumn & "Null,"
                    End If
                    StrColumn = StrColumn & "LicenceNo5='" & SqlSafe(UCase(Trim(TxtLicenseNo5.Text))) & "',"
                    StrColumn = StrColumn & "LicenceNo5ExpDate="
                    If Trim(TxtLicenseNo5.Text) <> "" Then
                        StrColumn = StrColumn & "'" & Format(DtpLicDate5.Value, "dd/MMM/yyyy") & "',"
                    Else
                        StrColumn = StrColumn & "Null,"
                    End If
                    StrColumn = StrColumn & "LicenceNo6='" & SqlSafe(UCase(Trim(TxtLicenseNo6.Text))) & "',"
                    StrColumn = StrColumn & "LicenceNo6ExpDate="
                    If Trim(TxtLicenseNo6.Text) <> "" Then
                        StrColumn = StrColumn & "'" & Format(DtpLicDate6.Value, "dd/MMM/yyyy") & "',"
                    Else
                        StrColumn = StrColumn & "Null,"
                    End If
                    StrColumn = StrColumn & "LocalOutState='" & SqlSafe(UCase(Trim(CboLocal.Text))) & "',"

                    StrColumn = StrColumn & "baddebts='" & IIf(chkBadDebts.Checked = True, "Y", "N") & "',"
                    StrColumn = StrColumn & "Edidated='" & Now.ToString("dd/MMM/yyyy") & "',"
                    StrColumn = StrColumn & "Edistaff=" & Val(Trim(frmSKSUNMAIN.lblusercode.Text)) & ","
                    StrColumn = StrColumn & "editime='" & Now.Hour & ":" & Now.Minute & ":" & Now.Second & "',"
                    StrColumn = StrColumn & "edi='Y',"
                    StrColumn = StrColumn & "Transfered='',BckUp='',"
                    StrColumn = StrColumn & "de='N'"
                    ' Tcon is closed and reopened before its transaction is started. A new command
                    ' with the open-and-close reader step is set up on the fresh connection.
                    Tcon.Close()
                    Tcon = New SqlConnection(TranStr)
                    Tcon.Open()
                    Tcmd = New SqlCommand("select * from sysobjects", Tcon)
                    RS1 = Tcmd.ExecuteReader
                    If RS1.IsClosed = False Then RS1.Close()
                    TTRAN = Tcon.BeginTransaction
                    Tcmd.Transaction = TTRAN
                    ' The account head is updated inside TTRAN, so it is rolled back together with
                    ' the Customer update if a later step fails.
                    Tcmd.CommandText = "update AcHeadMaster set " & StrColumn & " where cuscode=" & Val(Ecuscode)
                    Tcmd.ExecuteNonQuery()
                Else
                    ' If no AcHeadMaster row exists for this code, a new one is inserted, laid out
                    ' the same way as in the add branch.
                    StrColumn = "AcGroup,"
                    StrInsert = "'" & SqlSafe(UCase(Trim(CboGroup.Text))) & "',"
                    StrColumn = StrColumn & "AcSubGroup,"
                    StrInsert = StrInsert & "'" & SqlSafe(UCase(Trim(CboSubGroup.Text))) & "',"
                    StrColumn = StrColumn & "AcSubLedGroup,"
                    StrInsert = StrInsert & "'" & SqlSafe(UCase(Trim(CboSubLedger.Text))) & "',"
                    StrColumn = StrColumn & "dealerseal,"
                    StrInsert = StrInsert & "'" & SqlSafe(UCase(Trim(TxtDealerSeal.Text))) & "',"
                    StrColumn = StrColumn & "Purity,"
                    StrInsert = StrInsert & IIf(Val(TxtPurity.Text) = 0, "100", Val(TxtPurity.Text)) & ","
                    StrColumn = StrColumn & "TnGSTNo,"
                    StrInsert = StrInsert & "'" & SqlSafe(UCase(Trim(TxtTnGstNo.Text))) & "',"
                    StrColumn = StrColumn & "LicenceName1,"
                    StrInsert = StrInsert & "'" & SqlSafe(UCase(Trim(TxtLicenseName1.Text))) & "',"
                    StrColumn = StrColumn & "LicenceName2,"
                    StrInsert = StrInsert & "'" & SqlSafe(UCase(Trim(TxtLicenseName2.Text))) & "',"
                    StrColumn = StrColumn & "LicenceNo1,"
                    StrInsert = StrInsert & "'" & SqlSafe(UCase(Trim(TxtLicenseNo1.Text))) & "',"
                    If Trim(TxtLicenseNo1.Text) <> "" Then
                        StrColumn = StrColumn & "LicenceNo1ExpDate,"
                        StrInsert = StrInsert & "'" & Format(DtpLicDate1.Value, "dd/MMM/yyyy") & "',"
                    End If
                    StrColumn = StrColumn & "LicenceNo2,"
                    StrInsert = StrInsert & "'" & SqlSafe(UCase(Trim(TxtLicenseNo2.Text))) & "',"
                    If Trim(TxtLicenseNo2.Text) <> "" Then
                        StrColumn = StrColumn & "LicenceNo2ExpDate,"
                        StrInsert = StrInsert & "'" & Format(DtpLicDate2.Value, "dd/MMM/yyyy") & "',"
                    End If
                    StrColumn = StrColumn & "LicenceNo3,"
                    StrInsert = StrInsert & "'" & SqlSafe(UCase(Trim(TxtLicenseNo3.Text))) & "',"
                    If Trim(TxtLicenseNo3.Text) <> "" Then
                        StrColumn = StrColumn & "LicenceNo3ExpDate,"
                        StrInsert = StrInsert & "'" & Format(DtpLicDate3.Value, "dd/MMM/yyyy") & "',"
                    End If
                    StrColumn = StrColumn & "LicenceNo4,"
                    StrInsert = StrInsert & "'" & SqlSafe(UCase(Trim(TxtLicenseNo4.Text))) & "',"
                    If Trim(TxtLicenseNo4.Text) <> "" Then
                        StrColumn = StrColumn & "LicenceNo4ExpDate,"
                        StrInsert = StrInsert & "'" & Format(DtpLicDate4.Value, "dd/MMM/yyyy") & "',"
                    End If
                    StrColumn = StrColumn & "LicenceNo5,"
                    StrInsert = StrInsert & "'" & SqlSafe(UCase(Trim(TxtLicenseNo5.Text))) & "',"
                    If Trim(TxtLicenseNo5.Text) <> "" Then
                        StrColumn = StrColumn & "LicenceNo5ExpDate,"
                        StrInsert = StrInsert & "'" & Format(DtpLicDate5.Value, "dd/MMM/yyyy") & "',"
                    End If
                    StrColumn = StrColumn & "LicenceNo6,"
                    StrInsert = StrInsert & "'" & SqlSafe(UCase(Trim(TxtLicenseNo6.Text))) & "',"
                    If Trim(TxtLicenseNo6.Text) <> "" Then
                        StrColumn = StrColumn & "LicenceNo6ExpDate,"
                        StrInsert = StrInsert & "'" & Format(DtpLicDate6.Value, "dd/MMM/yyyy") & "',"
                    End If
                    StrColumn = StrColumn & "LocalOutState,"
                    StrInsert = StrInsert & "'" & SqlSafe(UCase(Trim(CboLocal.Text))) & "',"

                    StrColumn = StrColumn & "baddebts,"
                    StrInsert = StrInsert & "'" & IIf(chkBadDebts.Checked = True, "Y", "N") & "',"
                    StrColumn = StrColumn & "updated,"
                    StrInsert = StrInsert & "'" & Now.ToString("dd/MMM/yyyy") & "',"
                    StrColumn = StrColumn & "upstaff,"
                    StrInsert = StrInsert & Val(Trim(frmSKSUNMAIN.lblusercode.Text)) & ","
                    StrColumn = StrColumn & "uptime,"
                    StrInsert = StrInsert & "'" & Now.Hour & ":" & Now.Minute & ":" & Now.Second & "',"
                    StrColumn = StrColumn & "edi,"
                    StrInsert = StrInsert & "'N',"
                    StrColumn = StrColumn & "Branch,"
                    ' The missing row is stamped with EdiBranch, not DefaultBranch.
                    StrInsert = StrInsert & Val(EdiBranch) & ","
                    StrColumn = StrColumn & "de,"
                    StrInsert = StrInsert & "'N',"
                    StrColumn = StrColumn & "Cuscode"
                    ' Ecuscode is appended unquoted as the Cuscode value, so it must already be
                    ' numeric text.
                    StrInsert = StrInsert & Ecuscode

                    ' The connection is reopened and the transaction started here exactly as in
                    ' the update case, so TTRAN exists on both paths.
                    Tcon.Close()
                    Tcon = New SqlConnection(TranStr)
                    Tcon.Open()
                    Tcmd = New SqlCommand("select * from sysobjects", Tcon)
                    RS1 = Tcmd.ExecuteReader
                    If RS1.IsClosed = False Then RS1.Close()
                    TTRAN = Tcon.BeginTransaction
                    Tcmd.Transaction = TTRAN
                    Tcmd.CommandText = "insert into AcHeadMaster(" & StrColumn & ") values (" & StrInsert & ")"
                    Tcmd.ExecuteNonQuery()
                End If
                ' All existing project and branch links for the code are deleted, then rebuilt
                ' from the current checks. Unchecking an item therefore removes its link, and if
                ' nothing is checked no links remain.
                Mcmd.CommandText = "Delete from LinkAchead where cuscode=" & Val(Ecuscode)
                Mcmd.ExecuteNonQuery()
                ' The project links are rebuilt with the same item-0-means-all rule used on add.
                For ib = 1 To CboProject.Items.Count - 1
                    If CboProject.Items(ib).Checked = True Or CboProject.Items(0).Checked = True Then
                        ' ProjectC again keeps the first linked project for the opening balance
                        ' row below.
                        If Val(ProjectC) = 0 Then ProjectC = Val(Trim(Mid(Trim(CboProject.Items(ib).Text), InStr(Trim(CboProject.Items(ib).Text), "`") + 1)))
                        StrColumn = "Active,"
                        StrInsert = "'Y',"
                        StrColumn = StrColumn & "Cuscode,"
                        StrInsert = StrInsert & Val(Ecuscode) & ","
                        StrColumn = StrColumn & "Projectcode"
                        StrInsert = StrInsert & Val(Trim(Mid(Trim(CboProject.Items(ib).Text), InStr(Trim(CboProject.Items(ib).Text), "`") + 1))) & ""
                        Mcmd.CommandText = "insert into LinkAcHead(" & StrColumn & ") values (" & StrInsert & ")"
                        Mcmd.ExecuteNonQuery()
                    End If
                Next
                ' The branch links are rebuilt with the same rule.
                For ib = 1 To LstBranch.Items.Count - 1
                    If LstBranch.Items(ib).Checked = True Or LstBranch.Items(0).Checked = True Then
                        StrColumn = "Active,"
                        StrInsert = "'Y',"
                        StrColumn = StrColumn & "Cuscode,"
                        StrInsert = StrInsert & Val(Ecuscode) & ","
                        StrColumn = StrColumn & "Branch"
                        StrInsert = StrInsert & Val(Trim(Mid(Trim(LstBranch.Items(ib).Text), InStr(Trim(LstBranch.Items(ib).Text), "`") + 1))) & ""
                        Mcmd.CommandText = "insert into LinkAcHead(" & StrColumn & ") values (" & StrInsert & ")"
                        Mcmd.ExecuteNonQuery()
                    End If
                Next

                ' On edit, the SRR06 opening balance is replaced rather than updated in place.
                If UCase(Trim(compcode)) = "SRR06" Then
                    ' Earlier opening rows for the code are flagged with De='Y' instead of being
                    ' deleted, and then a fresh row is inserted.
                    Tcmd.CommandText = "UpDate OpeningBal set De='Y' where cuscode=" & Val(Ecuscode)
                    Tcmd.ExecuteNonQuery()
                    StrColumn = "CusCode,"
                    ' Unlike the add branch, no amount check guards this insert, so an opening of
                    ' zero still adds a row with Amount 0.00.
                    StrInsert = Ecuscode & ","
                    StrColumn = StrColumn & "RDate,"
                    StrInsert = StrInsert & "'" & Now.ToString("dd/MMM/yyyy") & "',"
                    StrColumn = StrColumn & "ProCode,"
                    StrInsert = StrInsert & "0,"
                    StrColumn = StrColumn & "SubCode,"
                    StrInsert = StrInsert & "0,"
                    StrColumn = StrColumn & "Purity,"
                    StrInsert = StrInsert & Format((Val(TxtPurity.Text)), "0.00") & ","
                    StrColumn = StrColumn & "Pieces,"
                    StrInsert = StrInsert & "0,"
                    StrColumn = StrColumn & "DiaPieces,"
                    StrInsert = StrInsert & "0,"
                    StrColumn = StrColumn & "Weight,"
                    StrInsert = StrInsert & "0" & ","
                    StrColumn = StrColumn & "DiaWeight,"
                    StrInsert = StrInsert & "0" & ","
                    StrColumn = StrColumn & "LessWeight,"
                    StrInsert = StrInsert & "0" & ","
                    StrColumn = StrColumn & "NetWeight,"
                    StrInsert = StrInsert & "0" & ","
                    StrColumn = StrColumn & "PureWeight,"
                    StrInsert = StrInsert & "0" & ","
                    StrColumn = StrColumn & "Remarks,"
                    StrInsert = StrInsert & "'ACHEAD CREATION'" & ","
                    StrColumn = StrColumn & "Rate,"
                    StrInsert = StrInsert & "0" & ","
                    StrColumn = StrColumn & "MakCharge,"
                    StrInsert = StrInsert & "0" & ","
                    StrColumn = StrColumn & "Others,"
                    StrInsert = StrInsert & "0" & ","
                    StrColumn = StrColumn & "Amount,"
                    ' The amount is formatted to two decimals, as on add.
                    StrInsert = StrInsert & Format((Val(TxtOpening.Text)), "0.00") & ","
                    StrColumn = StrColumn & "RecIss,"
                    ' CREDIT gives 'R'; every other type, including a blank one, gives 'I'.
                    If UCase(Trim(CboOpeningType.Text)) = "CREDIT" Then
                        StrInsert = StrInsert & "'R',"
                    Else
                        StrInsert = StrInsert & "'I',"
                    End If
                    StrColumn = StrColumn & "Tax,"
                    StrInsert = StrInsert & "0" & ","
                    StrColumn = StrColumn & "ConvertString,"
                    StrInsert = StrInsert & "'',"
                    StrColumn = StrColumn & "RefNo,"
                    StrInsert = StrInsert & "0" & ","
                    StrColumn = StrColumn & "RecIssNo,"
                    StrInsert = StrInsert & "0" & ","
                    StrColumn = StrColumn & "Branch,"
                    StrInsert = StrInsert & Val(DefaultBranch) & ","
                    StrColumn = StrColumn & "ProjectCode,"
                    ' ProjectC holds the first project linked above, or 0 if none was linked.
                    StrInsert = StrInsert & ProjectC & ","
                    StrColumn = StrColumn & "updated,"
                    StrInsert = StrInsert & "'" & Now.ToString("dd/MMM/yyyy") & "',"
                    StrColumn = StrColumn & "uptime,"
                    StrInsert = StrInsert & "'" & Now.Hour & ":" & Now.Minute & ":" & Now.Second & "',"
                    StrColumn = StrColumn & "edi,"
                    StrInsert = StrInsert & "'N',"
                    StrColumn = StrColumn & "de"
                    StrInsert = StrInsert & "'N'"
                    Tcmd.CommandText = "insert into OpeningBal(" & StrColumn & ") values (" & StrInsert & ")"
                    Tcmd.ExecuteNonQuery()
                End If
' Both success and error arrive here, as at L1 in the add branch.
L0:
1:
                ' RS2 is closed on every outcome. The check for Nothing covers an error raised
                ' before the lookup ran.
                If RS2 IsNot Nothing AndAlso RS2.IsClosed = False Then RS2.Close()
                ' Any recorded error rolls back whichever of the two transactions was started;
                ' otherwise both are committed.
                If Trim(Err.Description & "") <> "" Then
                    MsgBox(Err.Description)
                    If TTRAN IsNot Nothing Then TTRAN.Rollback()
                    If MTRAN IsNot Nothing Then MTRAN.Rollback()
                Else
                    ' The TranStr transaction is committed before the main one, as in the add
                    ' branch.
                    TTRAN.Commit()
                    MTRAN.Commit()
                    MsgBox("Edit Sucess", MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Information, "K.Raman")
                End If
                ' Both connections are closed whatever the outcome.
                If Mcon IsNot Nothing Then Mcon.Close()
                If Tcon IsNot Nothing Then Tcon.Close()
                CmdAdd.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Doubles every single quote so that the value stays inside the quoted SQL literal it is
    ''' placed in. For example, O'NEIL becomes O''NEIL. Numbers and dates are not passed through it.
    ''' </summary>
    Private Function SqlSafe(ByVal Value As String) As String
        Return Replace(Value, "'", "''")
    End Function
End Class
