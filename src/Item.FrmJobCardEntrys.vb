Imports System.Data.OleDb
Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports C1.Win.C1FlexGrid
Imports System.Object
Imports Microsoft.VisualBasic.Compatibility.VB6
Partial Public Class FrmJobCardEntryS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Enter on the serial number field either loads the job card with this serial, book and year
    ''' into the edit panel, or offers to insert blank placeholder cards for skipped serials. It
    ''' offers this only when the serial jumps past the last used lot number. Escape hides the panel
    ''' and returns focus to the grid.
    ''' </summary>
    Private Sub TxtSNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtSNo.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Serials are stored four digits wide through Format "0000", so anything above 9999
            ' would not fit that pattern.
            If Val(TxtSNo.Text) > 9999 Then
                MsgBox("Not Accept Greater than 9999")
                Exit Sub
            End If

            ' NextSNo stays 1 when BControl has no row; otherwise it is the stored LotNo plus one,
            ' e.g. LotNo 120 gives 121. The shared YearNo read here also scopes the lookup below.
            Dim NextSNo As Integer = 1
            Dim RH As SqlDataReader = conset.SKDATA("Select * from BControl ", TranCon)
            If RH.Read Then
                NextSNo = Val(RH.Item("LotNo") & "") + 1
                YearNo = Trim(RH.Item("YearControl") & "")
            End If
            Dim TRefNo As Double
            Dim Tmp As Integer
            Dim I As Integer
            Dim CntCon As SqlConnection
            Dim Cntrn As SqlTransaction
            Dim ICNo As Long
            Dim IRefNo As Double
            Dim Rdr As SqlDataReader
            Dim cmd As SqlCommand

            Dim TRdr As SqlDataReader
            Dim TCmd As SqlCommand
            Dim TStrPrint As String
            Dim CntCon1 As SqlConnection
            Dim Cntrn1 As SqlTransaction
            ' The serial is compared zero-padded, so typing 7 matches '0007'. Quotes in the book
            ' number are doubled, and rows flagged de='Y' are ignored.
            RH = conset.SKDATA("Select * from JobWorks where isnull(ImeiNo,'')='" & Format(Val(TxtSNo.Text), "0000") & "' and isnull(BookNo,'')='" & Replace(Trim(TxtBookNo.Text), "'", "''") & "' and isnull(YearControl,'')='" & Trim(YearNo) & "' and isnull(de,'')<>'Y' ", TranCon)
            If RH.Read = True Then
                ' The form is cleared before filling. The E-prefixed fields keep the key of the
                ' loaded card for a later save.
                Call cls()
                ERefNo = Val(RH.Item("RefNo") & "")
                EReceiptNo = Val(RH.Item("JobcardRecIssNo") & "")
                EYearNo = Trim(RH.Item("YearControl") & "")
                EBillNo = Trim(RH.Item("JobCardNo") & "")
                TxtModel.Text = Trim(RH.Item("Complaints") & "")
                CboBrand.Text = Trim(RH.Item("Brand") & "")
                DtpTranDate.Value = Format(RH.Item("RDate"), "dd/MMM/yyyy")
                TxtBookNo.Text = Trim(RH.Item("BookNo") & "")
                TxtSNo.Text = Trim(RH.Item("IMEINO") & "")
                TxtFiness.Text = Trim(RH.Item("OthRemarks") & "")
                TxtFineness.Text = Format(Val(RH.Item("Purity") & ""), "0.00")
                TxtCusCode.Text = Val(RH.Item("CusCode") & "")

                ' EntMode 2 marks the panel as editing an existing card. The customer code handler
                ' is then run directly so the customer details for the loaded code are filled in.
                EntMode = 2
                Call TxtCusCode_KeyDown(TxtCusCode, E1)

                ' The default picture is loaded first and replaced only when a file named
                ' JobCardNo plus "Job.jpg" exists in the folder given by TxtPictPath.
                PhotoPicture.Load(SKCurDir & "/lantalor.jpg")
                PictSavname = Trim(RH.Item("JobCardNo") & "") & "Job.jpg"
                If Dir(Trim(TxtPictPath.Text) & "\" & PictSavname) <> "" Then
                    PhotoPicture.Load(Trim(TxtPictPath.Text) & "/" & PictSavname)
                Else
                    PhotoPicture.Load(SKCurDir & "/lantalor.jpg")
                End If
                DtpTranDate.Focus()
            Else
                ' Placeholders are offered only when the typed serial is ahead of NextSNo and
                ' above 100. For example, NextSNo 121 and typed 125 fill 121 to 124; serials of
                ' 100 or less never trigger this.
                If Val(NextSNo) < Val(TxtSNo.Text) And Val(TxtSNo.Text) > 100 Then
                    If MsgBox("Are You Generate Missing S.No", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "T.Raman") = vbYes Then
                        ' The date is copied into DtpRDate and compared with the server date held
                        ' on the main form, so the local clock does not decide what counts as
                        ' future.
                        DtpRDate.Value = Format(DtpTranDate.Value, "dd/MMM/yyyy")
                        If DtpRDate.Value > MainForm.DtpServerDate.Value Then
                            MsgBox("Not Accept Future Date ")
                            DtpTranDate.Focus()
                            Exit Sub
                        End If
                        ' Combo entries carry their code after a backtick, and Mid takes the text
                        ' after it. Without a backtick InStr returns 0, Mid starts at 1 and the
                        ' whole text goes to Val, so text that does not begin with a number gives
                        ' 0 and is rejected.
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
                        TStrPrint = ""
                        TRefNo = 0
                        ' From here any runtime error jumps to ProcErr, which rolls back both
                        ' transactions and closes both connections.
                        On Error GoTo ProcErr
                        Tmp = 0
                        ICNo = 1
                        IRefNo = 1
                        YearNo = ""
                        ' Counters default to 1 when the columns are null. They are only
                        ' provisional, because they are read again after the lock is taken.
                        TRdr = conset.SKDATA("Select * from BControl", TranCon)
                        If TRdr.Read Then
                            If TRdr.Item("RefNo") Is DBNull.Value = False Then
                                IRefNo = TRdr.Item("RefNo")
                            End If
                            If TRdr.Item("JobCardNo") Is DBNull.Value = False Then
                                ICNo = TRdr.Item("JobCardNo")
                            End If
                            YearNo = IIf(TRdr.Item("YearControl") & "" = "", "", TRdr.Item("YearControl"))
                        End If
                        If TRdr.IsClosed = False Then TRdr.Close()
                        ' One connection is opened on each connection string and a transaction is
                        ' begun on both. They are committed or rolled back together at the end.
                        CntCon = New SqlConnection(MainStr)
                        CntCon1 = New SqlConnection(TranStr)
                        CntCon.Open()
                        CntCon1.Open()
                        ' Each reader is closed before BeginTransaction, because an open data
                        ' reader would block further commands on the same connection.
                        TCmd = New SqlCommand("Select * from sysobjects", CntCon)
                        TRdr = TCmd.ExecuteReader
                        If TRdr.IsClosed = False Then TRdr.Close()
                        cmd = New SqlCommand("select * from sysobjects", CntCon1)
                        Rdr = cmd.ExecuteReader
                        If Rdr.IsClosed = False Then Rdr.Close()
                        Cntrn = CntCon.BeginTransaction
                        Cntrn1 = CntCon1.BeginTransaction
                        Tmp = 1
                        TCmd.Transaction = Cntrn
                        cmd.Transaction = Cntrn1
                        ' This update changes no values but locks the BControl rows inside Cntrn1.
                        ' Another workstation running the same update waits until this transaction
                        ' commits or rolls back.
                        cmd.CommandText = "Update Bcontrol set RefNo=RefNo"
                        cmd.ExecuteNonQuery()
                        ' Read again under the lock just taken, so a card saved meanwhile on another workstation is counted.
                        cmd.CommandText = "Select isnull(RefNo,1) RefNo,isnull(JobCardNo,1) JobCardNo from BControl"
                        Rdr = cmd.ExecuteReader
                        If Rdr.Read Then IRefNo = Rdr("RefNo") : ICNo = Rdr("JobCardNo")
                        Rdr.Close()
                        ' Covers every serial from NextSNo up to one below the typed serial. The
                        ' existence check goes through conset.SKDATA on TranCon with nolock, not
                        ' through the locked command.
                        For I = NextSNo To Val(TxtSNo.Text) - 1
                            Rdr = conset.SKDATA("Select * from JobWorks with (nolock) where isnull(IMEINO,'')='" & Format(I, "0000") & "' and isnull(BookNo,'')='" & Replace(Trim(TxtBookNo.Text), "'", "''") & "'", TranCon)
                            If Rdr.Read = False Then
                                ' Both counters move only when a row is actually inserted, so
                                ' serials that already exist use up no reference or job card
                                ' numbers.
                                ICNo = ICNo + 1
                                IRefNo = IRefNo + 1

                                ' The column list and value list are built side by side, so every
                                ' column added must be followed by its value in the same position.
                                ' CusCode receives TRefNo, which is 0 on this path.
                                StrColumn = "CusCode,"
                                StrInsert = TRefNo & ","
                                StrColumn = StrColumn & "RDate,"
                                StrInsert = StrInsert & "'" & Format(DtpTranDate.Value, "dd/MMM/yyyy") & "',"
                                StrColumn = StrColumn & "BillDate,"
                                StrInsert = StrInsert & "'" & Format(DtpTranDate.Value, "dd/MMM/yyyy") & "',"
                                StrColumn = StrColumn & "JobCardNo,"
                                ' The card number joins the counter, year and branch code. For
                                ' example, ICNo 57, YearNo "AB" and branch 3 give 'Job57-AB3'.
                                StrInsert = StrInsert & "'Job" & Val(ICNo) & "-" & YearNo & Val(Trim(Mid(CboBranch.Text, InStr(Trim(CboBranch.Text), "`") + 1))) & "',"
                                StrColumn = StrColumn & "EstAmount,"
                                StrInsert = StrInsert & "0,"
                                StrColumn = StrColumn & "Advance,"
                                StrInsert = StrInsert & "0,"
                                StrColumn = StrColumn & "CusName,"
                                StrInsert = StrInsert & "'',"
                                StrColumn = StrColumn & "CellNo,"
                                StrInsert = StrInsert & "'',"
                                StrColumn = StrColumn & "CellNo1,"
                                StrInsert = StrInsert & "'',"
                                StrColumn = StrColumn & "Brand,"
                                StrInsert = StrInsert & "'',"
                                StrColumn = StrColumn & "ModelNo,"
                                StrInsert = StrInsert & "'',"
                                StrColumn = StrColumn & "IMEINO,"
                                StrInsert = StrInsert & "'" & Format(I, "0000") & "',"
                                StrColumn = StrColumn & "Complaints,"
                                StrInsert = StrInsert & "'',"
                                StrColumn = StrColumn & "OthRemarks,"
                                StrInsert = StrInsert & "'',"
                                StrColumn = StrColumn & "RecdStaff,"
                                StrInsert = StrInsert & "'',"
                                StrColumn = StrColumn & "Recddate,"
                                StrInsert = StrInsert & "'" & Format(DtpTranDate.Value, "dd/MMM/yyyy") & "',"
                                StrColumn = StrColumn & "RecdTime,"
                                ' RecdTime takes its time part from DtpTranDate, not from the
                                ' clock.
                                StrInsert = StrInsert & "'" & Format(DtpTranDate.Value, "dd/MMM/yyyy hh:mm tt") & "',"
                                StrColumn = StrColumn & "Duedate,"
                                StrInsert = StrInsert & "'',"
                                StrColumn = StrColumn & "DueTime,"
                                StrInsert = StrInsert & "'',"

                                StrColumn = StrColumn & "BookNo,"
                                StrInsert = StrInsert & "'" & Replace(Trim(TxtBookNo.Text), "'", "''") & "',"

                                StrColumn = StrColumn & "JobCardRecIssNo,"
                                StrInsert = StrInsert & ICNo & ","

                                StrColumn = StrColumn & "RefNo,"
                                StrInsert = StrInsert & IRefNo & ","

                                StrColumn = StrColumn & "YearControl,"
                                StrInsert = StrInsert & "'" & YearNo & "',"

                                StrColumn = StrColumn & "Branch,"
                                StrInsert = StrInsert & Val(Trim(Mid(CboBranch.Text, InStr(Trim(CboBranch.Text), "`") + 1))) & ","
                                StrColumn = StrColumn & "Node_Id,"
                                StrInsert = StrInsert & "'" & Node_Id & "',"
                                StrColumn = StrColumn & "CashCounterCode,"
                                StrInsert = StrInsert & "'" & Replace(Trim(Mid(CboCashCounter.Text, InStr(Trim(CboCashCounter.Text), "`") + 1)), "'", "''") & "',"
                                StrColumn = StrColumn & "ProjectCode,"
                                ' ProjectCode is written as a fixed 4. The cboProject value is
                                ' only checked for being non-zero above.
                                StrInsert = StrInsert & "4,"

                                StrColumn = StrColumn & "RecIssNo,"
                                StrInsert = StrInsert & Val(ICNo) & ","
                                StrColumn = StrColumn & "updated,"
                                ' Audit fields use the client clock. uptime is built without zero
                                ' padding, so 9:05:03 is stored as '9:5:3'.
                                StrInsert = StrInsert & "'" & Now.ToString("dd/MMM/yyyy") & "',"
                                StrColumn = StrColumn & "upstaff,"
                                StrInsert = StrInsert & Val(Trim(frmSKSUNMAIN.lblusercode.Text)) & ","
                                StrColumn = StrColumn & "uptime,"
                                StrInsert = StrInsert & "'" & Now.Hour & ":" & Now.Minute & ":" & Now.Second & "',"
                                StrColumn = StrColumn & "edi,"
                                StrInsert = StrInsert & "'N',"
                                ' This is the last column, so neither list ends with a trailing
                                ' comma.
                                StrColumn = StrColumn & "de"
                                StrInsert = StrInsert & "'N'"
                                cmd.CommandText = "insert into JobWorks(" & StrColumn & ") values (" & StrInsert & ")"
                                cmd.ExecuteNonQuery()
                            End If
                        Next
                        ' Counters are saved as the last numbers used, and LotNo becomes the typed
                        ' serial minus one. For example, typed 125 stores 124, so the next Enter
                        ' computes NextSNo 125.
                        cmd.CommandText = "Update Bcontrol set RefNo=" & IRefNo & ",JobCardNo=" & ICNo & ",LotNo=" & Val(TxtSNo.Text) - 1
                        cmd.ExecuteNonQuery()
ProcErr:
                        If Trim(Err.Description) <> "" Then
                            If Not Cntrn1 Is Nothing Then Cntrn1.Rollback()
                            If Not Cntrn Is Nothing Then Cntrn.Rollback()
                            If Not CntCon Is Nothing Then CntCon.Close()
                            If Not CntCon1 Is Nothing Then CntCon1.Close()
                            MsgBox(Err.Description)
                            Err.Description = ""
                            Exit Sub
                        End If
                        ' The transaction that holds the BControl lock is committed first.
                        Cntrn1.Commit()
                        Cntrn.Commit()
                        CntCon.Close()
                        CntCon1.Close()
                        TRefNo = 0
                    Else

                    End If
                End If
                DtpTranDate.Focus()
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            ' Escape leaves the edit panel without saving anything.
            GroupBox2.Visible = False
            Msf.Focus()
        End If
    End Sub

    Private Sub TxtSNo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSNo.TextChanged

    End Sub

    Private Sub DtpTranDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DtpTranDate.ValueChanged

    End Sub
    Private Sub TxtCusCode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtCusCode.TextChanged
    End Sub
    Private Sub TxtModel_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtModel.Enter
        ' Puts the caret after the existing text so typing appends to it.
        TxtModel.SelectionStart = Len(TxtModel.Text) + 1

    End Sub

    Private Sub TxtModel_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtModel.KeyDown
        If e.KeyCode = Keys.Enter Then
            TxtFineness.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            GroupBox2.Visible = False
            Msf.Focus()
        End If
    End Sub

    Private Sub TxtModel_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtModel.TextChanged
    End Sub


    Private Sub TxtFineness_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtFineness.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' A customer name is required before moving on to the due date.
            If Trim(TxtName.Text) = "" Then
                MsgBox("Invalid Name")
                TxtName.Focus()
                Exit Sub
            Else
                ' The due date is unchecked, and its key handler is called directly with the same
                ' Enter event, so navigation carries on as if Enter had been pressed there.
                DtpDueDate.Checked = False
                DtpDueDate.Focus()
                DtpDueDate_KeyDown(DtpDueDate, e)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            GroupBox2.Visible = False
            Msf.Focus()
        End If
    End Sub

    Private Sub TxtFineness_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtFineness.TextChanged
    End Sub

    ''' <summary>
    ''' Shows the edit panel and fills it from the selected grid row. Row 0 is the header, so
    ''' nothing is loaded when no data row is selected.
    ''' </summary>
    Private Sub CmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdEdit.Click
        GroupBox2.Visible = True : GroupBox2.BringToFront()
        With Msf
            If .Row > 0 Then
                Call cls()
                ' Grid column names differ from the table columns read in the serial lookup, e.g.
                ' JobNo, Models, Metal, FineNess and SNo.
                ERefNo = Val(.Item(.Row, "RefNo") & "")
                EReceiptNo = Val(.Item(.Row, "JobNo") & "")
                EYearNo = Trim(.Item(.Row, "YearControl") & "")
                EBillNo = Trim(.Item(.Row, "JobCardNo") & "")
                TxtModel.Text = Trim(.Item(.Row, "Models") & "")
                CboBrand.Text = Trim(.Item(.Row, "Metal") & "")
                DtpTranDate.Value = Format(.Item(.Row, "RDate"), "dd/MMM/yyyy")
                TxtBookNo.Text = Trim(.Item(.Row, "BookNo") & "")
                ' Val drops the padding, so a stored '0007' appears as 7.
                TxtSNo.Text = Val(.Item(.Row, "SNo") & "")
                TxtFineness.Text = Format(Val(.Item(.Row, "FineNess") & ""), "0.00")
                TxtFiness.Text = Trim(.Item(.Row, "OthRemarks") & "")
                TxtCusCode.Text = Val(.Item(.Row, "CusCode") & "")
                ' CurRow records which grid row the panel was loaded from.
                CurRow = .Row
                EntMode = 2
                Call TxtCusCode_KeyDown(TxtCusCode, E1)

                PhotoPicture.Load(SKCurDir & "/lantalor.jpg")
                PictSavname = Trim(.Item(.Row, "JobCardNo") & "") & "Job.jpg"
                If Dir(Trim(TxtPictPath.Text) & "\" & PictSavname) <> "" Then
                    PhotoPicture.Load(Trim(TxtPictPath.Text) & "/" & PictSavname)
                Else
                    PhotoPicture.Load(SKCurDir & "/lantalor.jpg")

                End If
                DtpTranDate.Focus()

            End If
        End With

    End Sub

    ''' <summary>
    ''' Swaps the main picture for PhotoPicture1 at a fixed size. It then creates a capture child
    ''' window inside PhotoPicture1, converting the pixel size to twips.
    ''' </summary>
    Private Sub cmdCamara_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCamara.Click
        PhotoPicture.Visible = False
        PhotoPicture1.Visible = True
        PhotoPicture1.Width = 533
        PhotoPicture1.Height = 177
        PhotoPicture.Width = 400
        PhotoPicture.Height = 125

        PhotoPicture.Refresh()
        PhotoPicture1.Refresh()

        hCap = capCreateCaptureWindow("Take a Camera Shot", &H50000000, 0, 0, PixelsToTwipsX(PhotoPicture1.Width), PixelsToTwipsY(PhotoPicture1.Height), PhotoPicture1.Handle.ToInt32(), 0)
        ' Start the Capture
        If hCap Then
            SendMessage(hCap, 1034, 0, 0)
            SendMessage(hCap, 1076, 66, 1)
            SendMessage(hCap, 1074, -1, 0)
        End If

    End Sub

End Class
