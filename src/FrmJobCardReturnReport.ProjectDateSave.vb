' Records the return of a job card against a branch, project and cash counter. The user fills the
' form in keyboard order: project, then cash counter, then transaction date, then job card. SAV
' checks these choices and the three required ParamControl codes, then reads the next counters
' from BControl. It then opens one connection on the main store and one on the transaction store,
' and inside one transaction per connection it updates the JobWorks row and, for a plausible
' mobile number, queues an SMS row. After both commits it writes a small key/value print file and
' resets the form through CmdAdd_Click. Combo texts carry "name`code", and every step parses the
' code after the backtick.
Imports System.Data.SqlClient
Imports System
Partial Public Class FrmJobCardReturnReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' F1 refills the project list and selects its first entry. Return loads the cash counters for
    ''' this node and moves the flow on through CboCashCounter_KeyDown.
    ''' </summary>
    Private Sub cboProject_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboProject.KeyDown
        If e.KeyCode = Keys.F1 Then

            ' Twelve company codes (SRR09 and SRR13 to SRR23) see only project code 13. Every
            ' other company sees all active projects. CmdAdd_Click repeats the same rule.
            If UCase(Trim(conset.compcode)) = "SRR09" Or UCase(Trim(conset.compcode)) = "SRR13" Or UCase(Trim(conset.compcode)) = "SRR14" Or UCase(Trim(conset.compcode)) = "SRR15" Or UCase(Trim(conset.compcode)) = "SRR16" Or UCase(Trim(conset.compcode)) = "SRR17" Or UCase(Trim(conset.compcode)) = "SRR18" Or UCase(Trim(conset.compcode)) = "SRR19" Or UCase(Trim(conset.compcode)) = "SRR20" Or UCase(Trim(conset.compcode)) = "SRR21" Or UCase(Trim(conset.compcode)) = "SRR22" Or UCase(Trim(conset.compcode)) = "SRR23" Then
                cboProject = conset.FillComboBox(cboProject, "select ProjectName Name,ProjectCode Code from Project where isnull(Active,'')<>'N' and ProjectCode in(13) Order By ProjectCode", conset.MainCon, "")
            Else
                cboProject = conset.FillComboBox(cboProject, "select ProjectName Name,ProjectCode Code from Project where isnull(Active,'')<>'N' Order By ProjectCode", conset.MainCon, "")
            End If
            If cboProject.Items.Count > 0 Then
                cboProject.Text = cboProject.Items(0)
            Else
                MsgBox("Project Name Empty")
            End If
        ElseIf e.KeyCode = Keys.Return Then
            ' Inactive counters ('N') are excluded. A null Node_id is compared as an empty string,
            ' so such a counter matches only when conset.Node_Id trims to empty.
            CboCashCounter = conset.FillComboBox(CboCashCounter, "select CashCounter Name,CashcounterCode Code from CashCounter where isnull(Active,'')<>'N' and isnull(Node_id,'')='" & Trim(conset.Node_Id) & "'", conset.MainCon, "")
            If CboCashCounter.Items.Count > 0 Then
                CboCashCounter.Text = CboCashCounter.Items(0)
            End If
            CboCashCounter_KeyDown(CboCashCounter, conset.E1)
        End If
    End Sub
    Private Sub DtptranDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DtpTranDate.KeyDown
        If e.KeyCode = Keys.Return Then

            ' Formatting to "dd/MMM/yyyy" and assigning back drops the time part. For example,
            ' 14/Mar/2024 10:30 becomes 14/Mar/2024 00:00, so only the date is compared with the
            ' server date.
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
            ' Lists only job cards that are not flagged de='Y', already carry a ReturnDate and
            ' have no DeliveryDate, for the selected branch. The branch code is the number after
            ' the backtick, so "Town`4" gives Branch=4.
            CboJobCardNo = conset.FillComboBoxNormal(CboJobCardNo, "Select Distinct JobCardNo Name,JobCardRecIssno Code from JobWorks where isnull(de,'')<>'Y' and isnull(ReturnDate,'')<>'' and isnull(DeliveryDate,'')='' and Branch=" & Val(Trim(Mid(CboBranch.Text, InStr(Trim(CboBranch.Text), "`") + 1))) & " Order by Code", conset.TranCon, "")
            CboJobCardNo.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Saves the return. Each validation failure shows a message and exits before any connection is
    ''' opened.
    ''' </summary>
    Private Sub SAV()

        DtpRDate.Value = Format(DtpTranDate.Value, "dd/MMM/yyyy")
        If DtpRDate.Value > MainForm.DtpServerDate.Value Then
            MsgBox("Not Accept Future Date ")
            DtpTranDate.Focus()
            Exit Sub
        End If

        ' With no backtick, InStr returns 0, so Mid starts at 1 and Val reads the whole text. For
        ' example, "Town" gives 0 and is rejected as an invalid branch.
        If Val(Trim(Mid(CboBranch.Text, InStr(Trim(CboBranch.Text), "`") + 1))) = 0 Then
            MsgBox("Invalid Branch")
            Exit Sub
        End If

        If Val(Trim(Mid(cboProject.Text, InStr(Trim(cboProject.Text), "`") + 1))) = 0 Then
            MsgBox("Invalid Project")
            Exit Sub
        End If
        ' For the cash counter, only a non-empty code is required, not a numeric one.
        If Trim(Mid(CboCashCounter.Text, InStr(Trim(CboCashCounter.Text), "`") + 1)) = "" Then
            MsgBox("Invalid CashCounter")
            Exit Sub
        End If
        Dim RetMobileCusCode As Double
        Dim JobCardCode As Double
        Dim CashCode As Double
        Dim CreditCode As Double
        Dim tmpstr As String
        Dim ErrCheck As Integer
        Dim StrFields As String
        Dim MobileCusCode As Double
        tmpstr = ""
        ' A missing, zero or non-numeric ParamLong value makes Val return 0, and the save stops.
        ' The same check follows for CASHCODE and CREDITCODE.
        tmpstr = SKPARAMCONTROL("JOBCARDACCODE", "ParamLong")
        If Val(tmpstr) = 0 Then
            conset.MsgMessage = "Please Set JOBCARDACCODE in ParamControl"
            conset.MsgTitle = "M.Raman"
            conset.MsgShow = "1"
            Call FrmMsgBox.ShowDialog()
            Exit Sub
        End If
        JobCardCode = Val(tmpstr)
        tmpstr = ""
        tmpstr = SKPARAMCONTROL("CASHCODE", "ParamLong")
        If Val(tmpstr) = 0 Then
            conset.MsgMessage = "Please Set CASHCODE in ParamControl"
            conset.MsgTitle = "M.Raman"
            conset.MsgShow = "1"
            Call FrmMsgBox.ShowDialog()
            Exit Sub
        End If
        CashCode = Val(tmpstr)
        tmpstr = ""
        tmpstr = SKPARAMCONTROL("CREDITCODE", "ParamLong")
        If Val(tmpstr) = 0 Then
            conset.MsgMessage = "Please Set CREDITCODE in ParamControl"
            conset.MsgTitle = "M.Raman"
            conset.MsgShow = "1"
            Call FrmMsgBox.ShowDialog()
            Exit Sub
        End If
        CreditCode = Val(tmpstr)
        tmpstr = ""
        ' A non-numeric customer code becomes 0 and is later written as CUSCODE.
        RetMobileCusCode = Val(TxtCusCode.Text)
        Select Case MsgBox("Do You Want Save", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "M.Raman")
            Case MsgBoxResult.Yes
                CmdSave.Enabled = False
                On Error GoTo AddErr
                ErrCheck = 0

                Dim JobCardDupNo As Long
                Dim JobCardRecIssNo As Double
                ' If BControl has no row or a null column, the counters stay 1. Otherwise they are
                ' the stored value plus one, so RefNo 41 gives 42. They are only written to the
                ' print file, not back to BControl.
                JobCardRecIssNo = 1
                JobCardDupNo = 1
                YearNo = ""
                Dim cmdA As New SqlClient.SqlConnection(conset.MainStr)
                Dim cmdB As New SqlClient.SqlConnection(conset.TranStr)
                Dim Dr9 As SqlDataReader
                Dim Dr1 As SqlDataReader
                Dr9 = SKDATA("Select * from BControl", conset.TranCon)

                If Dr9.Read Then
                    If Dr9("RefNo") IsNot System.DBNull.Value Then
                        JobCardRecIssNo = Dr9("RefNo") + 1
                    End If
                    If Dr9("JobCardNo") IsNot System.DBNull.Value Then
                        JobCardDupNo = Dr9("JobCardNo") + 1
                    End If
                    ' A null or empty YearControl becomes an empty string.
                    YearNo = IIf(Dr9("YearControl") & "" = "", "", Dr9("YearControl"))
                End If
                If Dr9.IsClosed = False Then
                    Dr9.Close()
                End If

                ' Both connections must be open before BeginTransaction. The sysobjects readers
                ' are closed at once, because an open reader on a connection blocks further
                ' commands on it.
                cmdA.Open()
                cmdB.Open()
                Dim CMD1 As New SqlCommand("Select * from sysobjects", cmdA)
                Dr1 = CMD1.ExecuteReader
                If Dr1.IsClosed = False Then
                    Dr1.Close()
                End If
                Dim CMD2 As New SqlCommand("select * from sysobjects", cmdB)
                Dim Dr2 As SqlDataReader
                Dr2 = CMD2.ExecuteReader
                If Dr2.IsClosed = False Then
                    Dr2.Close()
                End If
                Dim objTranSet As SqlTransaction = cmdA.BeginTransaction()
                Dim objTranSet2 As SqlTransaction = cmdB.BeginTransaction()
                ' ErrCheck turns to 1 only after both transactions exist. An error before that
                ' point closes the connections in AddErr without trying a rollback.
                ErrCheck = 1
                CMD1.Transaction = objTranSet
                CMD2.Transaction = objTranSet2
                ' This no-op update takes a lock on the BControl rows inside the transaction, and
                ' SQL Server holds that lock until commit or rollback.
                CMD2.CommandText = "Update Bcontrol set RefNo=RefNo"
                CMD2.ExecuteNonQuery()

                StrColumn = "ReturnStaff=@ReturnStaff,"
                ' ReturnDate and ReturnTime come from DtpDeliveryDate, as does the customer message.
                ' Its Value is read even when the picker is unchecked.
                StrColumn = StrColumn & "ReturnDate='" & Format(DtpDeliveryDate.Value, "dd/MMM/yyyy") & "',"
                StrColumn = StrColumn & "ReturnTime='" & Format(DtpDeliveryDate.Value, "dd/MMM/yyyy hh:mm tt") & "',"
                ' Commas are stripped before Val, so "1,250.5" is stored as 1250.50. Text that is
                ' not a number gives 0.00.
                StrColumn = StrColumn & "MakCharge=" & Format(Val(Replace(TxtFinalAmt.Text, ",", "")), "0.00") & ","
                StrColumn = StrColumn & "Returnupdate='" & Now.ToString("dd/MMM/yyyy") & "',"
                StrColumn = StrColumn & "Returnupstaff=" & Val(Trim(frmSKSUNMAIN.lblusercode.Text)) & ","
                ' The time parts are not zero-padded, so 9:05:03 is stored as 9:5:3.
                StrColumn = StrColumn & "Returnuptime='" & Now.Hour & ":" & Now.Minute & ":" & Now.Second & "' "

                ' Only the two user-typed values, staff and job card number, are passed as
                ' parameters. The branch code and the dates are concatenated into the SQL text.
                CMD2.CommandText = "Update JobWorks Set " & StrColumn & " where JobCardNo=@JobCardNo and Branch=" & Val(Trim(Mid(CboBranch.Text, InStr(Trim(CboBranch.Text), "`") + 1))) & " and isnull(de,'')<>'Y' "
                CMD2.Parameters.AddWithValue("@ReturnStaff", UCase(Trim(CboStaff.Text)))
                CMD2.Parameters.AddWithValue("@JobCardNo", Trim(CboJobCardNo.Text))
                CMD2.ExecuteNonQuery()
                ' Clearing the parameters lets CMD2 be reused for the SMS insert without duplicate
                ' names.
                CMD2.Parameters.Clear()

                CustomerMobile = Trim(TxtCellNo.Text)
                ' Only a trimmed number of 10 to 12 characters queues an SMS. For example,
                ' "9876543210" has 10 characters and qualifies, while a 7-digit landline is
                ' skipped.
                If Len(Trim(CustomerMobile)) >= 10 And Len(Trim(CustomerMobile)) <= 12 Then
                    StrColumn = "Message"
                    StrFields = "@Message"
                    StrColumn = StrColumn & ",INSERTDATE"
                    StrFields = StrFields & ",'" & Now.ToString("dd/MMM/yyyy") & "'"
                    StrColumn = StrColumn & ",INSERTTIME"
                    StrFields = StrFields & ",'" & Now.Hour & ":" & Now.Minute & ":" & Now.Second & "'"
                    StrColumn = StrColumn & ",SEND"
                    StrFields = StrFields & ",'N'"
                    StrColumn = StrColumn & ",PORTNO"
                    StrFields = StrFields & ",''"
                    StrColumn = StrColumn & ",Node_Id"
                    StrFields = StrFields & ",'" & Trim(conset.Node_Id) & "'"
                    StrColumn = StrColumn & ",CUSCODE"
                    StrColumn = StrColumn & ",Mobile"
                    StrFields = StrFields & "," & RetMobileCusCode
                    StrFields = StrFields & ",@Mobile"
                    ' The column list and the value list are built in matching order, with CUSCODE
                    ' before Mobile. The row goes to MAINDB's SMSTable through the transaction
                    ' connection, so it is part of the same transaction as the JobWorks update.
                    CMD2.CommandText = "insert into " & MAINDB & ".Dbo.SMSTable(" & StrColumn & ") values (" & StrFields & ")"
                    CMD2.Parameters.AddWithValue("@Message", "Your Mobile Return Booking No: " & Trim(CboJobCardNo.Text) & " Return Date : " & Format(DtpDeliveryDate.Value, "dd/MMM/yyyy hh:mm tt") & " By Mobile Care, Contact : 90000 12345")
                    CMD2.Parameters.AddWithValue("@Mobile", Trim(CustomerMobile))
                    CMD2.ExecuteNonQuery()
                    CMD2.Parameters.Clear()
                End If
' Execution also falls into this label on success. There Err.Description is empty, so the block is
' skipped.
AddErr:
                If Trim(Err.Description) <> "" Then
                    ' The transaction store is rolled back first, then the main one, and both
                    ' connections are closed before the message is shown.
                    If ErrCheck = 1 Then objTranSet2.Rollback()
                    If ErrCheck = 1 Then objTranSet.Rollback()
                    cmdB.Close()
                    cmdA.Close()
                    MsgBox(Err.Description)
                    ' Clearing the description keeps a later pass through similar checks from
                    ' seeing this error again.
                    Err.Description = ""
                    Exit Sub
                End If
                On Error GoTo 0


                ' The two commits are separate. If the first succeeds and the second fails, the
                ' stores stay out of step, because error trapping is already off here.
                objTranSet2.Commit()
                objTranSet.Commit()
                cmdB.Close()
                cmdA.Close()
                MobileCusCode = 0
                ' The file is overwritten on each save. Each key is padded to 12 characters before
                ' the colon, for example "RefNo" plus 7 spaces, and "YearControl" plus 1 space.
                FileOpen(1, SKCurDir & "\SupTravelsPrint.txt", OpenMode.Output, OpenAccess.Write, , Len(1))
                PrintLine(1, "RefNo" & Space(7) & ":" & Val(JobCardRecIssNo))
                PrintLine(1, "RecIssNo" & Space(4) & ":" & Val(JobCardDupNo))
                PrintLine(1, "BillType" & Space(4) & ":I")
                PrintLine(1, "YearControl" & Space(1) & ":" & Trim(YearNo))
                PrintLine(1, "BillDate" & Space(4) & ":" & Format(DtpTranDate.Value, "dd/MMM/yyyy"))
                FileClose(1)
                ' These prompt fields are only set here. This method shows no dialog before the
                ' form is reset by CmdAdd_Click.
                conset.MsgReturn = "No"
                conset.MsgMessage = "Do You Want Print ?"
                conset.MsgTitle = "M.Raman"
                conset.MsgShow = "2"
                conset.MsgFocus = "1"
                Call CmdAdd_Click(CmdAdd, conset.SKClick)


            Case MsgBoxResult.No
                MsgBox("No Record Save")

        End Select

    End Sub

    Private Sub RecPrint()


    End Sub

    ''' <summary>
    ''' Minimizes the form rather than closing it, so its state survives until it is shown again.
    ''' </summary>
    Private Sub CmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdExit.Click
        MainForm.Picture1.Visible = True
        Me.WindowState = FormWindowState.Minimized
        MainForm.ViewSet()
    End Sub
    ''' <summary>
    ''' Clears customer and device fields. The branch, project, cash counter, staff and job card
    ''' selections are left as they are.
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
    ''' Starts a new entry with both pickers set to now and the delivery date unchecked. The project
    ''' choice is then driven by how many projects are loaded.
    ''' </summary>
    Private Sub CmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdAdd.Click
        cls()
        DtpTranDate.Value = Now.ToString("dd/MMM/yyyy   hh : mm tt")
        DtpDeliveryDate.Value = Now.ToString("dd/MMM/yyyy   hh : mm tt")
        DtpDeliveryDate.Checked = False
        EntMode = 1

        ' With exactly one project, it is selected and the cash counters are loaded straight away,
        ' skipping the manual pick.
        If cboProject.Items.Count = 1 Then
            cboProject.Text = cboProject.Items(0)
            CboCashCounter = conset.FillComboBox(CboCashCounter, "select CashCounter Name,CashcounterCode Code from CashCounter where isnull(Active,'')<>'N' and isnull(Node_id,'')='" & Trim(conset.Node_Id) & "'", conset.MainCon, "")
            If CboCashCounter.Items.Count > 0 Then
                CboCashCounter.Text = CboCashCounter.Items(0)
            End If
            CboCashCounter_KeyDown(CboCashCounter, conset.E1)
        ElseIf cboProject.Items.Count = 0 Then


            If UCase(Trim(conset.compcode)) = "SRR09" Or UCase(Trim(conset.compcode)) = "SRR13" Or UCase(Trim(conset.compcode)) = "SRR14" Or UCase(Trim(conset.compcode)) = "SRR15" Or UCase(Trim(conset.compcode)) = "SRR16" Or UCase(Trim(conset.compcode)) = "SRR17" Or UCase(Trim(conset.compcode)) = "SRR18" Or UCase(Trim(conset.compcode)) = "SRR19" Or UCase(Trim(conset.compcode)) = "SRR20" Or UCase(Trim(conset.compcode)) = "SRR21" Or UCase(Trim(conset.compcode)) = "SRR22" Or UCase(Trim(conset.compcode)) = "SRR23" Then
                cboProject = conset.FillComboBox(cboProject, "select ProjectName Name,ProjectCode Code from Project where isnull(Active,'')<>'N' and ProjectCode in(13) Order By ProjectCode", conset.MainCon, "")
            Else
                cboProject = conset.FillComboBox(cboProject, "select ProjectName Name,ProjectCode Code from Project where isnull(Active,'')<>'N' Order By ProjectCode", conset.MainCon, "")
            End If
            ' After reloading, none means no usable project, so the entry stops. Several projects
            ' focus the box and send F4 to drop its list open.
            If cboProject.Items.Count = 1 Then
                cboProject.Text = cboProject.Items(0)
                CboCashCounter = conset.FillComboBox(CboCashCounter, "select CashCounter Name,CashcounterCode Code from CashCounter where isnull(Active,'')<>'N' and isnull(Node_id,'')='" & Trim(conset.Node_Id) & "'", conset.MainCon, "")
                If CboCashCounter.Items.Count > 0 Then
                    CboCashCounter.Text = CboCashCounter.Items(0)
                End If
                CboCashCounter_KeyDown(CboCashCounter, conset.E1)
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
    End Sub


    ''' <summary>
    ''' Passes the focused box to BackColorSk with mode 1.
    ''' </summary>
    Private Sub CboCashCounter_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboCashCounter.Enter
        Call BackColorSk(sender, 1)
    End Sub

End Class
