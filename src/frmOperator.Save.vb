Imports System.Data.SqlClient
Imports System.IO
Partial Public Class frmOperator
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Validates the branch, department and designation codes, asks for confirmation and checks
    ''' that the short name and attendance code are unique. Add mode (EntMode 1) then inserts
    ''' Operator, OperDepartment and Customer rows in one transaction on HeadMainCon. Edit mode
    ''' (EntMode 2) creates or updates the Customer row, updates Operator and adjusts the
    ''' OperDepartment history, also in one transaction. ENT must set upstaff before this runs.
    ''' </summary>
    Private Sub SAVE()
        ' Each code is the number after the first backtick in the combo text. For example,
        ' "MAIN`12" has the backtick at position 5, Mid from 6 gives "12" and Val gives 12. With
        ' no backtick, InStr returns 0 and Mid starts at 1, so Val of "MAIN" is 0 and the save
        ' stops.
        If Val(Trim(Mid(CboBranch.Text, InStr(Trim(CboBranch.Text), "`") + 1))) = 0 Then
            MsgBox("Invalid Branch")
            Exit Sub
        End If
        If Val(Trim(Mid(Trim(CboDepartment.Text), InStr(Trim(CboDepartment.Text), "`") + 1))) = 0 Then
            MsgBox("Invalid Department")
            Exit Sub
        End If
        If Val(Trim(Mid(CboDesignation.Text, InStr(Trim(CboDesignation.Text), "`") + 1))) = 0 Then
            MsgBox("Invalid Designation")
            Exit Sub
        End If
        ' EntMode 1 means add and 2 means edit. A Yes answer returns 6 (MsgBoxResult.Yes), which
        ' is the only value that lets the save continue.
        If EntMode = 1 Then SkCon = MsgBox("Do You Want Add Record", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Lantalor Question?")
        If EntMode = 2 Then SkCon = MsgBox("Do You Want Edit Record", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Lantalor Question?")

        If SkCon = 6 Then
            Dim drOperator As SqlDataReader
            ' Short names must be unique among Customer rows not marked de='Y'. In edit mode the
            ' row's own CusCode is excluded so an unchanged name passes. A blank short name skips
            ' the check.
            If Trim(TxtShName.Text) <> "" Then
                If EntMode = 1 Then
                    ' Doubling each single quote keeps the typed text inside the SQL string
                    ' literal; the same Replace is applied to every text field below.
                    drOperator = SKDATA("Select * from Customer where isnull(Oper_ShName,'')='" & Replace(Trim(TxtShName.Text), "'", "''") & "' and isnull(de,'')<>'Y'", MainCon)
                Else
                    drOperator = SKDATA("Select * from Customer where isnull(Oper_ShName,'')='" & Replace(Trim(TxtShName.Text), "'", "''") & "' and isnull(de,'')<>'Y' and CusCode<>" & CusCode, MainCon)
                End If
                If drOperator.Read Then
                    MsgBox("This ShortName Already Exist")
                    drOperator.Close() : Exit Sub
                End If
                drOperator.Close()
            End If
            ' Attendance codes must be unique among live Operator rows on MainCon. In edit mode
            ' the current Oper_Code is excluded.
            If Trim(TxtAttnCode.Text) <> "" Then
                If EntMode = 1 Then
                    drOperator = SKDATA("Select * from Operator where isnull(AttnCode,'')='" & Replace(Trim(TxtAttnCode.Text), "'", "''") & "' and isnull(de,'')<>'Y'", MainCon)
                Else
                    drOperator = SKDATA("Select * from Operator where isnull(AttnCode,'')='" & Replace(Trim(TxtAttnCode.Text), "'", "''") & "' and isnull(de,'')<>'Y' and Oper_Code<>" & Val(TxtOper_Code.Text), MainCon)
                End If
                If drOperator.Read Then
                    MsgBox("This AttnCode Already Exist")
                    drOperator.Close() : Exit Sub
                End If
                drOperator.Close()
            End If
            ' Add mode grows two parallel strings: StrColumn holds the column names and StrInsert
            ' the values, in the same order. Every entry ends with a comma except the final
            ' Oper_Code, so the order of appends must stay paired.
            If EntMode = 1 Then
                StrColumn = "OperName,"
                StrInsert = "'" & Replace(UCase(Trim(TxtOper_Name.Text)), "'", "''") & "',"
                StrColumn = StrColumn & "OperPass,"
                StrInsert = StrInsert & "'" & Replace(Trim(TxtOper_Pass.Text), "'", "''") & "',"
                StrColumn = StrColumn & "OperLevel,"
                StrInsert = StrInsert & "'" & Mid(Trim(CboSuperUser.Text), 1, 1) & "',"
                StrColumn = StrColumn & "Active,"
                StrInsert = StrInsert & "'" & Mid(Trim(CboActive.Text), 1, 1) & "',"
                StrColumn = StrColumn & "Qualy,"
                StrInsert = StrInsert & "'" & Replace(UCase(Trim(TxtQualify.Text)), "'", "''") & "',"
                StrColumn = StrColumn & "Jdate,"
                ' Dates are sent as text literals in day/month-name/year form, which the server
                ' parses on insert.
                StrInsert = StrInsert & "'" & Format(DtpJoinDate.Value, "dd/MMM/yyyy") & "',"
                StrColumn = StrColumn & "Branch,"
                StrInsert = StrInsert & Val(Trim(Mid(CboBranch.Text, InStr(Trim(CboBranch.Text), "`") + 1))) & ","
                StrColumn = StrColumn & "DepartmentCode,"
                StrInsert = StrInsert & Val(Trim(Mid(Trim(CboDepartment.Text), InStr(Trim(CboDepartment.Text), "`") + 1))) & ","
                StrColumn = StrColumn & "DesignationCode,"
                StrInsert = StrInsert & Val(Trim(Mid(CboDesignation.Text, InStr(Trim(CboDesignation.Text), "`") + 1))) & ","
                ' A retired operator gets Retd 'Y' and RDate from DtpRetdDate. Any other CboRetd
                ' text gives 'N' and a NULL RDate.
                If UCase(Trim(Mid(Trim(CboRetd.Text), 1, 1))) = "Y" Then
                    StrColumn = StrColumn & "Retd,"
                    StrInsert = StrInsert & "'Y',"
                    StrColumn = StrColumn & "RDate,"
                    StrInsert = StrInsert & "'" & Format(DtpRetdDate.Value, "dd/MMM/yyyy") & "',"
                Else
                    StrColumn = StrColumn & "Retd,"
                    StrInsert = StrInsert & "'N',"
                    StrColumn = StrColumn & "RDate,"
                    StrInsert = StrInsert & "Null,"
                End If
                StrColumn = StrColumn & "upstaff,"
                ' upstaff is the authorizing operator's code set by ENT. Val("") is 0 when no code
                ' was found.
                StrInsert = StrInsert & Val(upstaff) & ","
                StrColumn = StrColumn & "updated,"
                StrInsert = StrInsert & "'" & Now.ToString("dd/MMM/yyyy") & "',"
                StrColumn = StrColumn & "uptime,"
                ' The time is built without zero padding, so a time of five past nine and seven
                ' seconds is written as 9:5:7.
                StrInsert = StrInsert & "'" & Now.Hour & ":" & Now.Minute & ":" & Now.Second & "',"
                StrColumn = StrColumn & "edi,"
                StrInsert = StrInsert & "'N',"
                StrColumn = StrColumn & "de,"
                StrInsert = StrInsert & "'N',"
                StrColumn = StrColumn & "sof,"
                StrInsert = StrInsert & "'" & Replace(UCase(Trim(TxtSo.Text)), "'", "''") & "',"
                StrColumn = StrColumn & "Oper_ShName,"
                StrInsert = StrInsert & "'" & Replace(UCase(Trim(TxtShName.Text)), "'", "''") & "',"
                StrColumn = StrColumn & "AttnCode,"
                StrInsert = StrInsert & "'" & Replace(UCase(Trim(TxtAttnCode.Text)), "'", "''") & "',"
                StrColumn = StrColumn & "LunchHrs,"
                StrInsert = StrInsert & Val(Trim(TxtLunchHrs.Text)) & ","
                StrColumn = StrColumn & "FInTime,"
                ' An unchecked picker stores NULL. A checked one stores the date and a 12-hour
                ' time with AM/PM.
                If DtpFInTime.Checked Then
                    StrInsert = StrInsert & "'" & Format(DtpFInTime.Value, "dd/MMM/yyyy hh:mm tt") & "',"
                Else
                    StrInsert = StrInsert & "Null,"
                End If
                StrColumn = StrColumn & "FOutTime,"
                If DtpFOutTime.Checked Then
                    StrInsert = StrInsert & "'" & Format(DtpFOutTime.Value, "dd/MMM/yyyy hh:mm tt") & "',"
                Else
                    StrInsert = StrInsert & "Null,"
                End If
                StrColumn = StrColumn & "SInTime,"
                If DtpSInTime.Checked Then
                    StrInsert = StrInsert & "'" & Format(DtpSInTime.Value, "dd/MMM/yyyy hh:mm tt") & "',"
                Else
                    StrInsert = StrInsert & "Null,"
                End If
                StrColumn = StrColumn & "SOutTime,"
                If DtpSOutTime.Checked Then
                    StrInsert = StrInsert & "'" & Format(DtpSOutTime.Value, "dd/MMM/yyyy hh:mm tt") & "',"
                Else
                    StrInsert = StrInsert & "Null,"
                End If
                StrColumn = StrColumn & "Gender,"
                StrInsert = StrInsert & "'" & Replace(UCase(Trim(cboGender.Text)), "'", "''") & "',"
                StrColumn = StrColumn & "cof,"
                StrInsert = StrInsert & "'" & Replace(UCase(Trim(TxtCo.Text)), "'", "''") & "',"
                StrColumn = StrColumn & "doorno,"
                StrInsert = StrInsert & "'" & Replace(UCase(Trim(TxtDoorNo.Text)), "'", "''") & "',"
                StrColumn = StrColumn & "add1,"
                StrInsert = StrInsert & "'" & Replace(UCase(Trim(TxtAddress1.Text)), "'", "''") & "',"
                StrColumn = StrColumn & "add2,"
                StrInsert = StrInsert & "'" & Replace(UCase(Trim(TxtAddress2.Text)), "'", "''") & "',"
                StrColumn = StrColumn & "add3,"
                StrInsert = StrInsert & "'" & Replace(UCase(Trim(TxtAddress3.Text)), "'", "''") & "',"
                StrColumn = StrColumn & "area,"
                StrInsert = StrInsert & "'" & Replace(UCase(Trim(CboArea.Text)), "'", "''") & "',"
                StrColumn = StrColumn & "city,"
                StrInsert = StrInsert & "'" & Replace(UCase(Trim(CboCity.Text)), "'", "''") & "',"
                StrColumn = StrColumn & "pincode,"
                StrInsert = StrInsert & "'" & Replace(UCase(Trim(TxtPincode.Text)), "'", "''") & "',"
                StrColumn = StrColumn & "CommPer,"
                StrInsert = StrInsert & Val(Trim(TxtCommPer.Text)) & ","
                StrColumn = StrColumn & "phone,"
                StrInsert = StrInsert & "'" & Replace(UCase(Trim(TxtPhone.Text)), "'", "''") & "',"
                StrColumn = StrColumn & "cell,"
                StrInsert = StrInsert & "'" & Replace(UCase(Trim(TxtCellNo.Text)), "'", "''") & "',"
                StrColumn = StrColumn & "email,"
                StrInsert = StrInsert & "'" & Replace(Trim(TxtEmail.Text), "'", "''") & "',"
                StrColumn = StrColumn & "Introducer,"
                StrInsert = StrInsert & "'" & Replace(UCase(Trim(TxtIntroducer.Text)), "'", "''") & "',"
                StrColumn = StrColumn & "Bdate,"
                StrInsert = StrInsert & "'" & Format(DtpBirthDate.Value, "dd/MMM/yyyy") & "',"

                ' Turns off any active error handler, so a failure while probing codes raises
                ' normally instead of jumping to a label.
                On Error GoTo 0
ADD:
                ' Each new reader needs the previous one on the same connection closed first,
                ' because SqlClient allows only one open reader per connection without MARS. This
                ' explains the repeated IsClosed checks throughout.
                If Not MainForm.RSS.IsClosed Then
                    MainForm.RSS.Close()
                End If
                MainForm.StrSql = New SqlCommand("Select * from Operator where Oper_code=" & Val(TxtOper_Code.Text), HeadMainCon)
                MainForm.RSS = MainForm.StrSql.ExecuteReader
                ' If the code is taken, the next number is tried until a free one is found. For
                ' example, with 15 and 16 taken and 17 free, the box ends at 17 and that code is
                ' used below.
                If MainForm.RSS.Read Then
                    TxtOper_Code.Text = Val(TxtOper_Code.Text) + 1
                    GoTo ADD
                End If
                If Not MainForm.RSS.IsClosed Then
                    MainForm.RSS.Close()
                End If
                MainForm.StrSql = New SqlCommand("Select * from code", HeadMainCon)
                MainForm.RSS = MainForm.StrSql.ExecuteReader
                CusCode = 1
                If MainForm.RSS.Read Then
                    ' The new customer code is one past the counter kept in the Code table. A
                    ' stored 240 gives 241, and an empty value or no row gives 1. The transaction
                    ' below bumps the counter to match.
                    CusCode = If(MainForm.RSS!cuscode & "" = "", 1, MainForm.RSS!cuscode + 1)
                End If
                StrColumn = StrColumn & "CusCode,"
                StrInsert = StrInsert & CusCode & ","
                StrColumn = StrColumn & "Pictpath,"
                PICTPATH = TxtPictPath.Text
                ' A blank picture folder only resets the preview to the default image and copies
                ' nothing.
                If Trim(PICTPATH) <> "" Then
                    ' A missing tmp.jpg is used as the cue to create the folder. CreateDirectory
                    ' does nothing when the folder already exists.
                    If Dir(PICTPATH & "\tmp.jpg") = "" Then Directory.CreateDirectory(PICTPATH)
                    ' A preview still showing the default lantalor.jpg is not copied anywhere.
                    If UCase(Trim(PhotoPicture.ImageLocation)) <> UCase(Trim(SKCurDir & "/lantalor.jpg")) Then
                        PICTPATH = TxtPictPath.Text
                        PictSavname = ""
                        If Dir(PhotoPicture.ImageLocation) <> "" Then
                            ' The photo file is named from the operator code; for example, code 17
                            ' gives 17OpDr.jpg. If that file exists the user is asked before it is
                            ' replaced, and answering No leaves the old file in place.
                            If Dir(PICTPATH & "\" & Val(TxtOper_Code.Text) & "OpDr" & ".jpg") <> "" Then
                                If MsgBox("Already Picture Set Are You Replace", MsgBoxStyle.YesNo, "Solsatro") = MsgBoxResult.Yes Then
                                    ' The old photo is first copied to a time-stamped "copy" name
                                    ' so it is kept. The new image then goes to tmp plus Node_Id
                                    ' before the old file is deleted. This way the new image
                                    ' survives even if ImageLocation points at the file being
                                    ' deleted.
                                    PictSavname = PICTPATH & "\" & Val(TxtOper_Code.Text) & "OpDr" & "copy" & Date.Now.ToString("dd-MMM-yyyy") & "-" & Date.Now.Hour & "-" & Date.Now.Minute & "-" & Date.Now.Second & "-" & Date.Now.Millisecond & ".jpg"
                                    FileCopy(PICTPATH & "\" & Val(TxtOper_Code.Text) & "OpDr" & ".jpg", PictSavname)
                                    FileCopy(PhotoPicture.ImageLocation, PICTPATH & "\tmp" & Node_Id & ".jpg")
                                    Kill(PICTPATH & "\" & Val(TxtOper_Code.Text) & "OpDr" & ".jpg")
                                    FileCopy(PICTPATH & "\tmp" & Node_Id & ".jpg", PICTPATH & "\" & Val(TxtOper_Code.Text) & "OpDr" & ".jpg")
                                    Kill(PICTPATH & "\tmp" & Node_Id & ".jpg")
                                End If
                            Else
                                FileCopy(PhotoPicture.ImageLocation, PICTPATH & "\" & Val(TxtOper_Code.Text) & "OpDr" & ".jpg")
                            End If
                        Else
                            ' If the preview's source file no longer exists, the default image is
                            ' reloaded and no copy is made.
                            PhotoPicture.Load(SKCurDir & "/lantalor.jpg")
                        End If
                    End If
                Else
                    PhotoPicture.Load(SKCurDir & "/lantalor.jpg")
                End If

                ' The stored file name is set to the code-based name whatever the photo branch
                ' above did.
                StrInsert = StrInsert & "'" & Val(TxtOper_Code.Text) & "OpDr" & ".jpg',"

                StrColumn = StrColumn & "Oper_Code"
                StrInsert = StrInsert & Val(TxtOper_Code.Text) & ""

                If Not MainForm.RSS.IsClosed Then
                    MainForm.RSS.Close()
                End If
                MainForm.StrSql = New SqlCommand("Select * from code", HeadMainCon)
                MainForm.StrSqlT = New SqlCommand("Select * from Operator", HeadMainCon)
                MainForm.RSS = MainForm.StrSql.ExecuteReader
                If Not MainForm.RSS.IsClosed Then
                    MainForm.RSS.Close()
                End If
                ' From here any runtime error jumps to L1, where a non-empty Err.Description
                ' triggers a rollback. Both commands share HeadMainCon, so each must carry the
                ' transaction or SqlClient refuses to execute it.
                MAINS = HeadMainCon.BeginTransaction
                On Error GoTo L1
                MainForm.StrSql.Transaction = MAINS
                MainForm.StrSqlT.Transaction = MAINS
                ' The counter bump and the rows below commit or roll back together. This keeps
                ' Code.cuscode equal to the CusCode written into Operator and Customer.
                MainForm.StrSql.CommandText = "Update Code set cuscode=cuscode+1"
                MainForm.StrSql.ExecuteNonQuery()
                ' The Code table's Operator column is set to the code just used, not incremented.
                MainForm.StrSql.CommandText = "Update Code set Operator=" & Val(TxtOper_Code.Text)
                MainForm.StrSql.ExecuteNonQuery()
                MainForm.StrSqlT.CommandText = "insert into Operator(" & StrColumn & ") values (" & StrInsert & ")"
                MainForm.StrSqlT.ExecuteNonQuery()

                ' Opens the operator's first OperDepartment period. It repeats the level, join
                ' date, placement and retirement values, with EndDate taking the retirement date
                ' or NULL.
                StrColumn = "OperLevel,"
                StrInsert = "'" & Mid(Trim(CboSuperUser.Text), 1, 1) & "',"
                StrColumn = StrColumn & "Active,"
                StrInsert = StrInsert & "'" & Mid(Trim(CboActive.Text), 1, 1) & "',"
                StrColumn = StrColumn & "Jdate,"
                StrInsert = StrInsert & "'" & Format(DtpJoinDate.Value, "dd/MMM/yyyy") & "',"
                StrColumn = StrColumn & "Branch,"
                StrInsert = StrInsert & Val(Trim(Mid(CboBranch.Text, InStr(Trim(CboBranch.Text), "`") + 1))) & ","
                StrColumn = StrColumn & "DepartmentCode,"
                StrInsert = StrInsert & Val(Trim(Mid(Trim(CboDepartment.Text), InStr(Trim(CboDepartment.Text), "`") + 1))) & ","
                StrColumn = StrColumn & "DesignationCode,"
                StrInsert = StrInsert & Val(Trim(Mid(CboDesignation.Text, InStr(Trim(CboDesignation.Text), "`") + 1))) & ","
                If UCase(Trim(Mid(Trim(CboRetd.Text), 1, 1))) = "Y" Then
                    StrColumn = StrColumn & "Retd,"
                    StrInsert = StrInsert & "'Y',"
                    StrColumn = StrColumn & "EndDate,"
                    StrInsert = StrInsert & "'" & Format(DtpRetdDate.Value, "dd/MMM/yyyy") & "',"
                Else
                    StrColumn = StrColumn & "Retd,"
                    StrInsert = StrInsert & "'N',"
                    StrColumn = StrColumn & "EndDate,"
                    StrInsert = StrInsert & "Null,"
                End If
                StrColumn = StrColumn & "upstaff,"
                StrInsert = StrInsert & Val(upstaff) & ","
                StrColumn = StrColumn & "updated,"
                StrInsert = StrInsert & "'" & Now.ToString("dd/MMM/yyyy") & "',"
                StrColumn = StrColumn & "uptime,"
                StrInsert = StrInsert & "'" & Now.Hour & ":" & Now.Minute & ":" & Now.Second & "',"
                StrColumn = StrColumn & "edi,"
                StrInsert = StrInsert & "'N',"
                StrColumn = StrColumn & "de,"
                StrInsert = StrInsert & "'N',"
                StrColumn = StrColumn & "Oper_Code"
                StrInsert = StrInsert & Val(TxtOper_Code.Text) & ""
                MainForm.StrSqlT.CommandText = "insert into OperDepartment(" & StrColumn & ") values (" & StrInsert & ")"
                MainForm.StrSqlT.ExecuteNonQuery()

                ' Mirrors the operator as a Customer row with category STAFF, linked through the
                ' CusCode also stored on Operator.
                StrColumn = "cusname,"
                StrInsert = "'" & Replace(UCase(Trim(TxtOper_Name.Text)), "'", "''") & "',"
                StrColumn = StrColumn & "sof,"
                StrInsert = StrInsert & "'" & Replace(UCase(Trim(TxtSo.Text)), "'", "''") & "',"
                StrColumn = StrColumn & "Oper_ShName,"
                StrInsert = StrInsert & "'" & Replace(UCase(Trim(TxtShName.Text)), "'", "''") & "',"
                StrColumn = StrColumn & "AttnCode,"
                StrInsert = StrInsert & "'" & Replace(UCase(Trim(TxtAttnCode.Text)), "'", "''") & "',"

                StrColumn = StrColumn & "Gender,"
                StrInsert = StrInsert & "'" & Replace(UCase(Trim(cboGender.Text)), "'", "''") & "',"
                StrColumn = StrColumn & "cof,"
                StrInsert = StrInsert & "'" & Replace(UCase(Trim(TxtCo.Text)), "'", "''") & "',"
                StrColumn = StrColumn & "doorno,"
                StrInsert = StrInsert & "'" & Replace(UCase(Trim(TxtDoorNo.Text)), "'", "''") & "',"
                StrColumn = StrColumn & "add1,"
                StrInsert = StrInsert & "'" & Replace(UCase(Trim(TxtAddress1.Text)), "'", "''") & "',"
                StrColumn = StrColumn & "add2,"
                StrInsert = StrInsert & "'" & Replace(UCase(Trim(TxtAddress2.Text)), "'", "''") & "',"
                StrColumn = StrColumn & "add3,"
                StrInsert = StrInsert & "'" & Replace(UCase(Trim(TxtAddress3.Text)), "'", "''") & "',"
                StrColumn = StrColumn & "area,"
                StrInsert = StrInsert & "'" & Replace(UCase(Trim(CboArea.Text)), "'", "''") & "',"
                StrColumn = StrColumn & "city,"
                StrInsert = StrInsert & "'" & Replace(UCase(Trim(CboCity.Text)), "'", "''") & "',"
                StrColumn = StrColumn & "pincode,"
                StrInsert = StrInsert & "'" & Replace(UCase(Trim(TxtPincode.Text)), "'", "''") & "',"
                StrColumn = StrColumn & "phone,"
                StrInsert = StrInsert & "'" & Replace(UCase(Trim(TxtPhone.Text)), "'", "''") & "',"
                StrColumn = StrColumn & "cell,"
                StrInsert = StrInsert & "'" & Replace(UCase(Trim(TxtCellNo.Text)), "'", "''") & "',"
                StrColumn = StrColumn & "email,"
                StrInsert = StrInsert & "'" & Replace(Trim(TxtEmail.Text), "'", "''") & "',"
                StrColumn = StrColumn & "category,"
                StrInsert = StrInsert & "'STAFF',"
                StrColumn = StrColumn & "updated,"
                StrInsert = StrInsert & "'" & Now.ToString("dd/MMM/yyyy") & "',"
                StrColumn = StrColumn & "upstaff,"
                ' This table's upstaff comes from the user code label on frmSKSUNMAIN, not from
                ' the authorizing operator code used for Operator.
                StrInsert = StrInsert & Val(Trim(frmSKSUNMAIN.lblusercode.Text)) & ","
                StrColumn = StrColumn & "uptime,"
                StrInsert = StrInsert & "'" & Now.Hour & ":" & Now.Minute & ":" & Now.Second & "',"
                StrColumn = StrColumn & "edi,"
                StrInsert = StrInsert & "'N',"
                StrColumn = StrColumn & "de,"
                StrInsert = StrInsert & "'N',"

                StrColumn = StrColumn & "AgentCode,"
                ' The agent code uses the same after-backtick parsing as branch. It is not
                ' validated, so a missing code is stored as 0.
                StrInsert = StrInsert & Val(Mid(CboAgent.Text, InStr(Trim(CboAgent.Text), "`") + 1)) & ","
                StrColumn = StrColumn & "BankName,"
                StrInsert = StrInsert & "'" & Replace(UCase(Trim(CboBank.Text)), "'", "''") & "',"
                StrColumn = StrColumn & "IFSCCode,"
                StrInsert = StrInsert & "'" & Replace(UCase(Trim(TxtIFSCCode.Text)), "'", "''") & "',"
                StrColumn = StrColumn & "BankAcNo,"
                StrInsert = StrInsert & "'" & Replace(UCase(Trim(TxtBankAcNo.Text)), "'", "''") & "',"
                StrColumn = StrColumn & "Cuscode"
                StrInsert = StrInsert & CusCode
                MainForm.StrSqlT.CommandText = "insert into Customer(" & StrColumn & ") values (" & StrInsert & ")"
                MainForm.StrSqlT.ExecuteNonQuery()
L1:
0:
                ' Normal flow also falls through to this label. An empty Err.Description means no
                ' error jumped here, so the transaction is committed; otherwise the error is shown
                ' and every statement since BeginTransaction is undone.
                If (Trim(Err.Description) <> "") Then
                    MsgBox(Err.Description)
                    MAINS.Rollback()
                Else
                    MAINS.Commit()
                    MsgBox("Saved", MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Information, "S.Solsatro")
                End If
                ' Clears the authorizing password so the next save needs a fresh authorization.
                TxtUser_Pass.Text = ""
                CmdAdd.Focus()
            ElseIf EntMode = 2 Then
                ' Edit mode first lists every branch on its own connection from HeadMainStr. Each
                ' non-zero BranchCode adds "BRn=''," to NullBranch, so branches 1 and 3 give
                ' "BR1='',BR3=''," and those columns are blanked in the updates below.
                Dim DaT As New SqlDataAdapter
                Dim CmD As New SqlCommandBuilder
                Dim DaTTAB As New DataTable
                Dim CoN As New SqlConnection
                CoN.ConnectionString = HeadMainStr
                CoN.Open()
                Dim NullBranch As String = ""
                DaTTAB = New DataTable
                DaT = New SqlDataAdapter("Select * from branch Order by BranchCode", CoN)
                CmD = New SqlCommandBuilder(DaT)
                DaT.Fill(DaTTAB)
                CoN.Close()
                For R = 0 To DaTTAB.Rows.Count - 1
                    If Val(DaTTAB.Rows(R)!BranchCode & "") <> 0 Then NullBranch = NullBranch & "BR" & Val(DaTTAB.Rows(R)!BranchCode & "") & "='',"
                Next
                ' A CusCode of 0 means this operator has no Customer row yet. One is created with
                ' the next counter value, and the counter is bumped inside the same transaction.
                If Val(CusCode) = 0 Then
                    If Not MainForm.RSS.IsClosed Then
                        MainForm.RSS.Close()
                    End If
                    MainForm.StrSql = New SqlCommand("Select * from code", HeadMainCon)
                    MainForm.RSS = MainForm.StrSql.ExecuteReader
                    CusCode = 1
                    If MainForm.RSS.Read Then
                        CusCode = If(MainForm.RSS!cuscode & "" = "", 1, MainForm.RSS!cuscode + 1)
                    End If
                    If Not MainForm.RSS.IsClosed Then
                        MainForm.RSS.Close()
                    End If
                    MainForm.StrSql = New SqlCommand("Select * from Operator", HeadMainCon)
                    MainForm.RSS = MainForm.StrSql.ExecuteReader
                    If Not MainForm.RSS.IsClosed Then
                        MainForm.RSS.Close()
                    End If

                    MAINS = HeadMainCon.BeginTransaction
                    ' Any error from here on jumps to L0, which rolls back or commits for the
                    ' whole edit.
                    On Error GoTo L0
                    MainForm.StrSqlT.Transaction = MAINS

                    StrColumn = "cusname,"
                    StrInsert = "'" & Replace(UCase(Trim(TxtOper_Name.Text)), "'", "''") & "',"
                    StrColumn = StrColumn & "sof,"
                    StrInsert = StrInsert & "'" & Replace(UCase(Trim(TxtSo.Text)), "'", "''") & "',"
                    StrColumn = StrColumn & "Oper_ShName,"
                    StrInsert = StrInsert & "'" & Replace(UCase(Trim(TxtShName.Text)), "'", "''") & "',"
                    StrColumn = StrColumn & "AttnCode,"
                    StrInsert = StrInsert & "'" & Replace(UCase(Trim(TxtAttnCode.Text)), "'", "''") & "',"

                    StrColumn = StrColumn & "Gender,"
                    StrInsert = StrInsert & "'" & Replace(UCase(Trim(cboGender.Text)), "'", "''") & "',"
                    StrColumn = StrColumn & "cof,"
                    StrInsert = StrInsert & "'" & Replace(UCase(Trim(TxtCo.Text)), "'", "''") & "',"
                    StrColumn = StrColumn & "doorno,"
                    StrInsert = StrInsert & "'" & Replace(UCase(Trim(TxtDoorNo.Text)), "'", "''") & "',"
                    StrColumn = StrColumn & "add1,"
                    StrInsert = StrInsert & "'" & Replace(UCase(Trim(TxtAddress1.Text)), "'", "''") & "',"
                    StrColumn = StrColumn & "add2,"
                    StrInsert = StrInsert & "'" & Replace(UCase(Trim(TxtAddress2.Text)), "'", "''") & "',"
                    StrColumn = StrColumn & "add3,"
                    StrInsert = StrInsert & "'" & Replace(UCase(Trim(TxtAddress3.Text)), "'", "''") & "',"
                    StrColumn = StrColumn & "area,"
                    StrInsert = StrInsert & "'" & Replace(UCase(Trim(CboArea.Text)), "'", "''") & "',"
                    StrColumn = StrColumn & "city,"
                    StrInsert = StrInsert & "'" & Replace(UCase(Trim(CboCity.Text)), "'", "''") & "',"
                    StrColumn = StrColumn & "pincode,"
                    StrInsert = StrInsert & "'" & Replace(UCase(Trim(TxtPincode.Text)), "'", "''") & "',"
                    StrColumn = StrColumn & "phone,"
                    StrInsert = StrInsert & "'" & Replace(UCase(Trim(TxtPhone.Text)), "'", "''") & "',"
                    StrColumn = StrColumn & "cell,"
                    StrInsert = StrInsert & "'" & Replace(UCase(Trim(TxtCellNo.Text)), "'", "''") & "',"
                    StrColumn = StrColumn & "email,"
                    StrInsert = StrInsert & "'" & Replace(Trim(TxtEmail.Text), "'", "''") & "',"
                    StrColumn = StrColumn & "category,"
                    StrInsert = StrInsert & "'STAFF',"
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

                    StrColumn = StrColumn & "AgentCode,"
                    StrInsert = StrInsert & Val(Mid(CboAgent.Text, InStr(Trim(CboAgent.Text), "`") + 1)) & ","
                    StrColumn = StrColumn & "BankName,"
                    StrInsert = StrInsert & "'" & Replace(UCase(Trim(CboBank.Text)), "'", "''") & "',"
                    StrColumn = StrColumn & "IFSCCode,"
                    StrInsert = StrInsert & "'" & Replace(UCase(Trim(TxtIFSCCode.Text)), "'", "''") & "',"
                    StrColumn = StrColumn & "BankAcNo,"
                    StrInsert = StrInsert & "'" & Replace(UCase(Trim(TxtBankAcNo.Text)), "'", "''") & "',"
                    StrColumn = StrColumn & "Cuscode"
                    StrInsert = StrInsert & CusCode
                    MainForm.StrSqlT.CommandText = "insert into Customer(" & StrColumn & ") values (" & StrInsert & ")"
                    MainForm.StrSqlT.ExecuteNonQuery()

                    ' The counter is raised after the insert, so the stored value ends equal to
                    ' the CusCode just used.
                    MainForm.StrSqlT.CommandText = "Update Code set cuscode=cuscode+1"
                    MainForm.StrSqlT.ExecuteNonQuery()
                Else
                    ' For an operator who already has a Customer row, a SET list is built from the
                    ' same fields. It also records edit stamps, clears Transfered and blanks every
                    ' branch column from NullBranch.
                    StrColumn = "cusname='" & Replace(UCase(Trim(TxtOper_Name.Text)), "'", "''") & "',"
                    StrColumn = StrColumn & "sof='" & Replace(UCase(Trim(TxtSo.Text)), "'", "''") & "',"
                    StrColumn = StrColumn & "Oper_ShName="
                    StrColumn = StrColumn & "'" & Replace(UCase(Trim(TxtShName.Text)), "'", "''") & "',"
                    StrColumn = StrColumn & "AttnCode="
                    StrColumn = StrColumn & "'" & Replace(UCase(Trim(TxtAttnCode.Text)), "'", "''") & "',"
                    StrColumn = StrColumn & "Gender="
                    StrColumn = StrColumn & "'" & Replace(UCase(Trim(cboGender.Text)), "'", "''") & "',"
                    StrColumn = StrColumn & "cof='" & Replace(UCase(Trim(TxtCo.Text)), "'", "''") & "',"
                    StrColumn = StrColumn & "doorno='" & Replace(UCase(Trim(TxtDoorNo.Text)), "'", "''") & "',"
                    StrColumn = StrColumn & "add1='" & Replace(UCase(Trim(TxtAddress1.Text)), "'", "''") & "',"
                    StrColumn = StrColumn & "add2='" & Replace(UCase(Trim(TxtAddress2.Text)), "'", "''") & "',"
                    StrColumn = StrColumn & "add3='" & Replace(UCase(Trim(TxtAddress3.Text)), "'", "''") & "',"
                    StrColumn = StrColumn & "area='" & Replace(UCase(Trim(CboArea.Text)), "'", "''") & "',"
                    StrColumn = StrColumn & "city='" & Replace(UCase(Trim(CboCity.Text)), "'", "''") & "',"
                    StrColumn = StrColumn & "pincode='" & Replace(UCase(Trim(TxtPincode.Text)), "'", "''") & "',"
                    StrColumn = StrColumn & "phone='" & Replace(UCase(Trim(TxtPhone.Text)), "'", "''") & "',"
                    StrColumn = StrColumn & "cell='" & Replace(UCase(Trim(TxtCellNo.Text)), "'", "''") & "',"
                    StrColumn = StrColumn & "email='" & Replace(Trim(TxtEmail.Text), "'", "''") & "',"
                    StrColumn = StrColumn & "category='STAFF',"
                    StrColumn = StrColumn & "AgentCode=" & Val(Mid(CboAgent.Text, InStr(Trim(CboAgent.Text), "`") + 1)) & ","
                    StrColumn = StrColumn & "BankName='" & Replace(UCase(Trim(CboBank.Text)), "'", "''") & "',"
                    StrColumn = StrColumn & "IFSCCode='" & Replace(UCase(Trim(TxtIFSCCode.Text)), "'", "''") & "',"
                    StrColumn = StrColumn & "BankAcNo='" & Replace(UCase(Trim(TxtBankAcNo.Text)), "'", "''") & "',"
                    StrColumn = StrColumn & "Edidated='" & Now.ToString("dd/MMM/yyyy") & "',"
                    StrColumn = StrColumn & "Edistaff=" & Val(Trim(frmSKSUNMAIN.lblusercode.Text)) & ","
                    StrColumn = StrColumn & "editime='" & Now.Hour & ":" & Now.Minute & ":" & Now.Second & "',"
                    StrColumn = StrColumn & "Transfered='',"
                    StrColumn = StrColumn & NullBranch
                    StrColumn = StrColumn & "edi='Y',"
                    StrColumn = StrColumn & "de='N'"

                    Dim dr55 As SqlDataReader
                    dr55 = SKDATA("select * from operator where 1=2", HeadMainCon)
                    dr55.Close()
                    If Not MainForm.RSS.IsClosed Then
                        MainForm.RSS.Close()
                    End If
                    MainForm.StrSqlT = New SqlCommand("Select * from Operator", HeadMainCon)
                    MainForm.RSS = MainForm.StrSql.ExecuteReader
                    If Not MainForm.RSS.IsClosed Then
                        MainForm.RSS.Close()
                    End If
                    ' This path opens its own transaction. Either way, exactly one transaction is
                    ' active for the Operator update that follows.
                    MAINS = HeadMainCon.BeginTransaction
                    On Error GoTo L0
                    MainForm.StrSqlT.Transaction = MAINS
                    ' The Customer row is found by the CusCode already held for this operator.
                    MainForm.StrSqlT.CommandText = "update Customer set " & StrColumn & " where cuscode=" & CusCode
                    MainForm.StrSqlT.ExecuteNonQuery()
                End If
                EndDate = ""
                ' StrColumn is reused as a SET list for the Operator update. Entries are
                ' name=value pairs separated by commas, with the last one (Cuscode) taking none.
                StrColumn = "OperName="
                StrColumn = StrColumn & "'" & Replace(UCase(Trim(TxtOper_Name.Text)), "'", "''") & "',"
                StrColumn = StrColumn & "OperPass="
                StrColumn = StrColumn & "'" & Replace(Trim(TxtOper_Pass.Text), "'", "''") & "',"
                StrColumn = StrColumn & "OperLevel="
                StrColumn = StrColumn & "'" & Mid(Trim(CboSuperUser.Text), 1, 1) & "',"
                StrColumn = StrColumn & "Active="
                StrColumn = StrColumn & "'" & Mid(Trim(CboActive.Text), 1, 1) & "',"
                StrColumn = StrColumn & "Qualy="
                StrColumn = StrColumn & "'" & Replace(UCase(Trim(TxtQualify.Text)), "'", "''") & "',"
                StrColumn = StrColumn & "Jdate="
                StrColumn = StrColumn & "'" & Format(DtpJoinDate.Value, "dd/MMM/yyyy") & "',"
                StrColumn = StrColumn & "Branch="
                StrColumn = StrColumn & Val(Trim(Mid(CboBranch.Text, InStr(Trim(CboBranch.Text), "`") + 1))) & ","
                StrColumn = StrColumn & "DepartmentCode="
                StrColumn = StrColumn & Val(Trim(Mid(Trim(CboDepartment.Text), InStr(Trim(CboDepartment.Text), "`") + 1))) & ","
                StrColumn = StrColumn & "DesignationCode="
                StrColumn = StrColumn & Val(Trim(Mid(CboDesignation.Text, InStr(Trim(CboDesignation.Text), "`") + 1))) & ","
                If UCase(Trim(Mid(Trim(CboRetd.Text), 1, 1))) = "Y" Then
                    StrColumn = StrColumn & "Retd="
                    StrColumn = StrColumn & "'Y',"
                    StrColumn = StrColumn & "RDate="
                    StrColumn = StrColumn & "'" & Format(DtpRetdDate.Value, "dd/MMM/yyyy") & "',"
                Else
                    StrColumn = StrColumn & "Retd="
                    StrColumn = StrColumn & "'N',"
                    StrColumn = StrColumn & "RDate="
                    StrColumn = StrColumn & "Null,"
                End If
                StrColumn = StrColumn & "upstaff="
                StrColumn = StrColumn & Val(upstaff) & ","
                StrColumn = StrColumn & "updated="
                StrColumn = StrColumn & "'" & Now.ToString("dd/MMM/yyyy") & "',"
                StrColumn = StrColumn & "uptime="
                StrColumn = StrColumn & "'" & Now.Hour & ":" & Now.Minute & ":" & Now.Second & "',"
                StrColumn = StrColumn & "sof="
                StrColumn = StrColumn & "'" & Replace(UCase(Trim(TxtSo.Text)), "'", "''") & "',"
                StrColumn = StrColumn & "Oper_ShName="
                StrColumn = StrColumn & "'" & Replace(UCase(Trim(TxtShName.Text)), "'", "''") & "',"
                StrColumn = StrColumn & "AttnCode="
                StrColumn = StrColumn & "'" & Replace(UCase(Trim(TxtAttnCode.Text)), "'", "''") & "',"
                StrColumn = StrColumn & "LunchHrs="
                StrColumn = StrColumn & Val(Trim(TxtLunchHrs.Text)) & ","
                StrColumn = StrColumn & "FInTime="
                If DtpFInTime.Checked Then
                    StrColumn = StrColumn & "'" & Format(DtpFInTime.Value, "dd/MMM/yyyy hh:mm tt") & "',"
                Else
                    StrColumn = StrColumn & "Null,"
                End If
                StrColumn = StrColumn & "FOutTime="
                If DtpFOutTime.Checked Then
                    StrColumn = StrColumn & "'" & Format(DtpFOutTime.Value, "dd/MMM/yyyy hh:mm tt") & "',"
                Else
                    StrColumn = StrColumn & "Null,"
                End If
                StrColumn = StrColumn & "SInTime="
                If DtpSInTime.Checked Then
                    StrColumn = StrColumn & "'" & Format(DtpSInTime.Value, "dd/MMM/yyyy hh:mm tt") & "',"
                Else
                    StrColumn = StrColumn & "Null,"
                End If
                StrColumn = StrColumn & "SOutTime="
                If DtpSOutTime.Checked Then
                    StrColumn = StrColumn & "'" & Format(DtpSOutTime.Value, "dd/MMM/yyyy hh:mm tt") & "',"
                Else
                    StrColumn = StrColumn & "Null,"
                End If
                StrColumn = StrColumn & "Gender="
                StrColumn = StrColumn & "'" & Replace(UCase(Trim(cboGender.Text)), "'", "''") & "',"
                StrColumn = StrColumn & "cof="
                StrColumn = StrColumn & "'" & Replace(UCase(Trim(TxtCo.Text)), "'", "''") & "',"
                StrColumn = StrColumn & "doorno="
                StrColumn = StrColumn & "'" & Replace(UCase(Trim(TxtDoorNo.Text)), "'", "''") & "',"
                StrColumn = StrColumn & "add1="
                StrColumn = StrColumn & "'" & Replace(UCase(Trim(TxtAddress1.Text)), "'", "''") & "',"
                StrColumn = StrColumn & "add2="
                StrColumn = StrColumn & "'" & Replace(UCase(Trim(TxtAddress2.Text)), "'", "''") & "',"
                StrColumn = StrColumn & "add3="
                StrColumn = StrColumn & "'" & Replace(UCase(Trim(TxtAddress3.Text)), "'", "''") & "',"
                StrColumn = StrColumn & "area="
                StrColumn = StrColumn & "'" & Replace(UCase(Trim(CboArea.Text)), "'", "''") & "',"
                StrColumn = StrColumn & "city="
                StrColumn = StrColumn & "'" & Replace(UCase(Trim(CboCity.Text)), "'", "''") & "',"
                StrColumn = StrColumn & "pincode="
                StrColumn = StrColumn & "'" & Replace(UCase(Trim(TxtPincode.Text)), "'", "''") & "',"
                StrColumn = StrColumn & "CommPer="
                StrColumn = StrColumn & Val(Trim(TxtCommPer.Text)) & ","
                StrColumn = StrColumn & "phone="
                StrColumn = StrColumn & "'" & Replace(UCase(Trim(TxtPhone.Text)), "'", "''") & "',"
                StrColumn = StrColumn & "cell="
                StrColumn = StrColumn & "'" & Replace(UCase(Trim(TxtCellNo.Text)), "'", "''") & "',"
                StrColumn = StrColumn & "email="
                StrColumn = StrColumn & "'" & Replace(Trim(TxtEmail.Text), "'", "''") & "',"
                StrColumn = StrColumn & "Introducer="
                StrColumn = StrColumn & "'" & Replace(UCase(Trim(TxtIntroducer.Text)), "'", "''") & "',"
                StrColumn = StrColumn & "Bdate="
                StrColumn = StrColumn & "'" & Format(DtpBirthDate.Value, "dd/MMM/yyyy") & "',"
                StrColumn = StrColumn & "Edidated="
                StrColumn = StrColumn & "'" & Now.ToString("dd/MMM/yyyy") & "',"
                StrColumn = StrColumn & "editime="
                StrColumn = StrColumn & "'" & Now.Hour & ":" & Now.Minute & ":" & Now.Second & "',"
                StrColumn = StrColumn & "edi="
                StrColumn = StrColumn & "'Y',"
                StrColumn = StrColumn & "de="
                StrColumn = StrColumn & "'N',"
                StrColumn = StrColumn & "Pictpath="
                PICTPATH = TxtPictPath.Text
                If Trim(PICTPATH) <> "" Then
                    ' The photo handling repeats the add-mode logic: the folder is created if
                    ' needed, any existing code-named file is backed up and replaced on Yes, and a
                    ' missing source falls back to the default image.
                    If Dir(PICTPATH & "\tmp.jpg") = "" Then Directory.CreateDirectory(PICTPATH)
                    If UCase(Trim(PhotoPicture.ImageLocation)) <> UCase(Trim(SKCurDir & "/lantalor.jpg")) Then
                        PICTPATH = TxtPictPath.Text
                        PictSavname = ""
                        If Dir(PhotoPicture.ImageLocation) <> "" Then
                            If Dir(PICTPATH & "\" & Val(TxtOper_Code.Text) & "OpDr" & ".jpg") <> "" Then
                                If MsgBox("Already Picture Set Are You Replace", MsgBoxStyle.YesNo, "Solsatro") = MsgBoxResult.Yes Then
                                    PictSavname = PICTPATH & "\" & Val(TxtOper_Code.Text) & "OpDr" & "copy" & Now.ToString("dd-MMM-yyyy") & "-" & Now.Hour & "-" & Now.Minute & "-" & Now.Second & "-" & Now.Millisecond & ".jpg"
                                    FileCopy(PICTPATH & "\" & Val(TxtOper_Code.Text) & "OpDr" & ".jpg", PictSavname)
                                    FileCopy(PhotoPicture.ImageLocation, PICTPATH & "\tmp" & Node_Id & ".jpg")
                                    Kill(PICTPATH & "\" & Val(TxtOper_Code.Text) & "OpDr" & ".jpg")
                                    FileCopy(PICTPATH & "\tmp" & Node_Id & ".jpg", PICTPATH & "\" & Val(TxtOper_Code.Text) & "OpDr" & ".jpg")
                                    Kill(PICTPATH & "\tmp" & Node_Id & ".jpg")
                                End If
                            Else
                                FileCopy(PhotoPicture.ImageLocation, PICTPATH & "\" & Val(TxtOper_Code.Text) & "OpDr" & ".jpg")
                            End If
                        Else
                            PhotoPicture.Load(SKCurDir & "/lantalor.jpg")
                        End If
                    End If
                Else
                    PhotoPicture.Load(SKCurDir & "/lantalor.jpg")
                End If
                StrColumn = StrColumn & "'" & Val(TxtOper_Code.Text) & "OpDr" & ".jpg',"
                StrColumn = StrColumn & "edistaff="
                StrColumn = StrColumn & Val(upstaff) & ","
                StrColumn = StrColumn & "Transfered='',"
                ' Blanking Transfered and the branch columns is applied to Operator as well as
                ' Customer.
                StrColumn = StrColumn & NullBranch
                StrColumn = StrColumn & "Cuscode=" & CusCode
                ' Only the row with the code shown in TxtOper_Code is changed.
                MainForm.StrSqlT.CommandText = "update Operator set " & StrColumn & " where oper_code=" & Val(TxtOper_Code.Text)
                MainForm.StrSqlT.ExecuteNonQuery()

                Dim dr As SqlDataReader
                On Error GoTo L0
                ' Reads, without locks and through HeadTranCon, the latest EndDate of the
                ' OperDepartment period whose join date equals JDate. HeadMainDB is the qualifying
                ' database name. If the operator row is missing, the edit stops with a message.
                dr = SKDATA("Select (Select top 1 EndDate from " & HeadMainDB & ".Dbo.OperDepartment with (nolock) where Oper_Code = O.Oper_Code and Jdate='" & Trim(JDate) & "' order by enddate Desc) EndDate,* from " & HeadMainDB & ".Dbo.Operator O with (nolock) where Oper_code=" & Val(TxtOper_Code.Text), HeadTranCon)
                If dr.Read Then
                    If Trim(dr!Enddate & "") <> "" Then EndDate = Format(dr!Enddate, "dd/MMM/yyyy")
                    If Not dr.IsClosed Then
                        dr.Close()
                    End If
                Else
                    MsgBox("No Record Found") : Exit Sub
                End If
                MainForm.StrSql = New SqlCommand("Select * from code", HeadMainCon)
                ' Rejoin closes every open period (EndDate empty) as retired, using the retirement
                ' date, before a new period is inserted below. This starts a fresh period rather
                ' than editing the old one.
                If ChkRejoin.Checked = True Then
                    If Not MainForm.RSS.IsClosed Then
                        MainForm.RSS.Close()
                    End If
                    MainForm.StrSqlT.CommandText = "update OperDepartment set Retd='Y',EndDate='" & Format(DtpRetdDate.Value, "dd/MMM/yyyy") & "'," & NullBranch & "EdiStaff=" & Val(upstaff) & ",edidated='" & Now.ToString("dd/MMM/yyyy") & "',ediTime='" & Now.Hour & ":" & Now.Minute & ":" & Now.Second & "' where oper_code=" & Val(TxtOper_Code.Text) & " and isnull(EndDate,'')='' "
                    MainForm.StrSqlT.ExecuteNonQuery()
                Else
                    ' Without rejoin, a known JDate on a non-retired operator marks the periods
                    ' with that join date as deleted. The insert below then replaces them with the
                    ' current values. For example, editing the department of a current operator
                    ' soft-deletes the old period and adds a new one.
                    If Trim(JDate) <> "" And UCase(Trim(Mid(Trim(CboRetd.Text), 1, 1))) <> "Y" Then
                        If Not MainForm.RSS.IsClosed Then
                            MainForm.RSS.Close()
                        End If
                        MainForm.StrSqlT.CommandText = "update OperDepartment set De='Y'," & NullBranch & "DeStaff=" & Val(upstaff) & ",dedated='" & Now.ToString("dd/MMM/yyyy") & "',DeTime='" & Now.Hour & ":" & Now.Minute & ":" & Now.Second & "' where oper_code=" & Val(TxtOper_Code.Text) & " and JDate='" & Trim(JDate) & "' and isnull(de,'')<>'Y' "
                        MainForm.StrSqlT.ExecuteNonQuery()
                    End If
                End If

                ' A retired operator only has open periods closed with the retirement date; no new
                ' period is inserted.
                If UCase(Trim(Mid(Trim(CboRetd.Text), 1, 1))) = "Y" Then
                    MainForm.StrSqlT.CommandText = "update OperDepartment set Retd='Y',EndDate='" & Format(DtpRetdDate.Value, "dd/MMM/yyyy") & "'," & NullBranch & "EdiStaff=" & Val(upstaff) & ",edidated='" & Now.ToString("dd/MMM/yyyy") & "',ediTime='" & Now.Hour & ":" & Now.Minute & ":" & Now.Second & "' where oper_code=" & Val(TxtOper_Code.Text) & " and isnull(EndDate,'')='' "
                    MainForm.StrSqlT.ExecuteNonQuery()
                Else
                    StrColumn = "OperLevel,"
                    StrInsert = "'" & Mid(Trim(CboSuperUser.Text), 1, 1) & "',"
                    StrColumn = StrColumn & "Jdate,"
                    StrInsert = StrInsert & "'" & Format(DtpJoinDate.Value, "dd/MMM/yyyy") & "',"
                    StrColumn = StrColumn & "Branch,"
                    StrInsert = StrInsert & Val(Trim(Mid(CboBranch.Text, InStr(Trim(CboBranch.Text), "`") + 1))) & ","
                    StrColumn = StrColumn & "DepartmentCode,"
                    StrInsert = StrInsert & Val(Trim(Mid(Trim(CboDepartment.Text), InStr(Trim(CboDepartment.Text), "`") + 1))) & ","
                    StrColumn = StrColumn & "DesignationCode,"
                    StrInsert = StrInsert & Val(Trim(Mid(CboDesignation.Text, InStr(Trim(CboDesignation.Text), "`") + 1))) & ","
                    ' This branch runs only when CboRetd does not start with Y, so this test
                    ' always takes the 'N' path with a NULL EndDate.
                    If UCase(Trim(Mid(Trim(CboRetd.Text), 1, 1))) = "Y" Then
                        StrColumn = StrColumn & "Retd,"
                        StrInsert = StrInsert & "'Y',"
                        StrColumn = StrColumn & "EndDate,"
                        StrInsert = StrInsert & "'" & Format(DtpRetdDate.Value, "dd/MMM/yyyy") & "',"
                    Else
                        StrColumn = StrColumn & "Retd,"
                        StrInsert = StrInsert & "'N',"
                        StrColumn = StrColumn & "EndDate,"
                        StrInsert = StrInsert & "Null,"
                    End If
                    StrColumn = StrColumn & "upstaff,"
                    StrInsert = StrInsert & Val(upstaff) & ","
                    StrColumn = StrColumn & "updated,"
                    StrInsert = StrInsert & "'" & Now.ToString("dd/MMM/yyyy") & "',"
                    StrColumn = StrColumn & "uptime,"
                    StrInsert = StrInsert & "'" & Now.Hour & ":" & Now.Minute & ":" & Now.Second & "',"
                    StrColumn = StrColumn & "edi,"
                    StrInsert = StrInsert & "'N',"
                    StrColumn = StrColumn & "de,"
                    StrInsert = StrInsert & "'N',"
                    StrColumn = StrColumn & "Oper_Code"
                    StrInsert = StrInsert & Val(TxtOper_Code.Text) & ""
                    MainForm.StrSqlT.CommandText = "insert into OperDepartment(" & StrColumn & ") values (" & StrInsert & ")"
                    MainForm.StrSqlT.ExecuteNonQuery()
                End If
L0:
1:
                ' As at L1, a non-empty error description rolls back every edit statement since
                ' BeginTransaction, and an empty one commits. Err is then cleared so a later check
                ' does not see this error.
                If (Trim(Err.Description) <> "") Then
                    MAINS.Rollback()
                    MsgBox(Err.Description)
                    Err.Clear()
                Else
                    MAINS.Commit()
                    MsgBox("Edit Sucess", MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Information, "S.Solsatro")
                End If
                TxtUser_Pass.Text = ""
                ' Invokes the view button's handler with SKClick as the event argument, as if that
                ' button had been pressed.
                CmdView_Click(CmdView, SKClick)
            End If
        End If
    End Sub
End Class
