' Marks a job card as ready. The key handlers take the user from project to cash counter to
' branch, then to the transaction date and job card. Each combo handler fills the next combo. When
' there is only one choice, it selects it and calls the next handler directly, so Enter moves
' through the form. SAV stamps the chosen JobWorks rows with ready details and may queue a
' customer SMS, inside transactions on two connections that are committed or rolled back together.
' Codes are read from combo text as the part after a backtick.
Imports System.Data.SqlClient

Partial Public Class FrmJobCardReady
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' F1 reloads the project list. Enter loads this node's cash counters and moves straight on to
    ''' the cash counter step.
    ''' </summary>
    Private Sub cboProject_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles cboProject.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' For the listed company codes only project code 13 is offered. Every other company
            ' sees all projects not flagged inactive, and a null Active counts as active through
            ' isnull.
            If UCase(Trim(compcode)) = "SRR09" Or UCase(Trim(compcode)) = "SRR13" Or UCase(Trim(compcode)) = "SRR14" Or UCase(Trim(compcode)) = "SRR15" Or UCase(Trim(compcode)) = "SRR16" Or UCase(Trim(compcode)) = "SRR17" Or UCase(Trim(compcode)) = "SRR18" Or UCase(Trim(compcode)) = "SRR19" Or UCase(Trim(compcode)) = "SRR20" Or UCase(Trim(compcode)) = "SRR21" Or UCase(Trim(compcode)) = "SRR22" Or UCase(Trim(compcode)) = "SRR23" Then
                cboProject = FillComboBox(cboProject, "select ProjectName Name,ProjectCode Code from Project where isnull(Active,'')<>'N' and ProjectCode in(" & 13 & ") Order By ProjectCode", MainCon, "")
            Else
                cboProject = FillComboBox(cboProject, "select ProjectName Name,ProjectCode Code from Project where isnull(Active,'')<>'N' Order By ProjectCode", MainCon, "")
            End If
            ' The first project is preselected so Enter can proceed without opening the list.
            If cboProject.Items.Count > 0 Then
                cboProject.Text = cboProject.Items(0)
            Else
                MsgBox("Project Name Empty")
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            ' The first cash counter is preselected, then the cash counter KeyDown handler is
            ' called directly with E1.
            CboCashCounter = FillComboBox(CboCashCounter, "select CashCounter Name,CashcounterCode Code from CashCounter where isnull(Active,'')<>'N' and isnull(Node_id,'')='" & Trim(Node_Id) & "'", MainCon, "")
            If CboCashCounter.Items.Count > 0 Then
                CboCashCounter.Text = CboCashCounter.Items(0)
            End If
            CboCashCounter_KeyDown(CboCashCounter, E1)
        End If
    End Sub

    Private Sub DtptranDate_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles DtpTranDate.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Formatting through dd/MMM/yyyy drops the time of day, so the future-date test
            ' compares calendar dates. For example, today at 23:59 becomes today 00:00.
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
            ' Lists job cards that are not deleted and have no ReadyDate or ReturnDate, for the
            ' branch code after the backtick. For example, "MAIN`3" gives InStr 5, Mid from 6
            ' yields "3", and Val gives 3. With no backtick, InStr is 0 and the whole text goes to
            ' Val.
            CboJobCardNo = FillComboBoxNormal(CboJobCardNo, "Select Distinct JobCardNo Name,JobCardRecIssno Code from JobWorks where isnull(de,'')<>'Y' and isnull(ReadyDate,'')=''  and isnull(ReturnDate,'')=''" & " and Branch=" & Val(Trim(Mid(CboBranch.Text, InStr(Trim(CboBranch.Text), "`") + 1))) & " Order by Code", TranCon, "")
            CboJobCardNo.Focus()

        End If
    End Sub
    ''' <summary>
    ''' Validates the entry and asks for confirmation. It then updates JobWorks and optionally
    ''' queues an SMS inside transactions on fresh connections.
    ''' </summary>
    Private Sub SAV()
        DtpRDate.Value = Format(DtpTranDate.Value, "dd/MMM/yyyy")
        If DtpRDate.Value > MainForm.DtpServerDate.Value Then
            MsgBox("Not Accept Future Date ")
            DtpTranDate.Focus()
            Exit Sub
        End If
        ' Branch and project must parse to a nonzero code after the backtick. The cash counter
        ' only needs some text there.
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

        Dim CashAccCode As Double
        Dim CreditAccCode As Double
        Dim JobCardAccCode As Double
        Dim VouNo As Integer
        Dim ContraNo As String = ""
        Dim JobCardno As Long
        Dim RefNo As Double
        Dim cData As SqlClient.SqlDataReader
        Dim CusCode As Double
        Dim CallDetails As String = ""
        Dim SMSMessage As String = ""
        ' Each of the three account codes must be nonzero in the parameter table, or the save
        ' stops before any database work.
        CallDetails = SKPARAMCONTROL("JOBCARDACCODE", "PARAMLONG")
        If Val(CallDetails) = 0 Then
            MsgMessage = "Please Set JOBCARDACCODE in ParamControl"
            MsgTitle = "A.Raman"
            MsgShow = "1"
            FrmMsgBox.ShowDialog()
            Exit Sub
        Else
            JobCardAccCode = Val(CallDetails)
        End If

        CallDetails = ""

        CallDetails = SKPARAMCONTROL("CASHCODE", "ParamLong")
        If Val(CallDetails) = 0 Then
            MsgMessage = "Please Set CASHCODE in ParamControl"
            MsgTitle = "A.Raman"
            MsgShow = "1"
            FrmMsgBox.ShowDialog()
            Exit Sub
        Else
            CashAccCode = Val(CallDetails)
        End If
        CallDetails = ""
        CallDetails = SKPARAMCONTROL("CREDITCODE", "ParamLong")
        If Val(CallDetails) = 0 Then
            MsgMessage = "Please Set CREDITCODE in ParamControl"
            MsgTitle = "A.Raman"
            MsgShow = "1"
            FrmMsgBox.ShowDialog()
            Exit Sub
        Else
            CreditAccCode = Val(CallDetails)
        End If
        CallDetails = ""
        CusCode = Val(TxtCusCode.Text)

        ' Answering No skips every write and only reports that nothing was saved.
        If MsgBox("Do You Want Save", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "A.Raman") = MsgBoxResult.Yes Then
            CmdSave.Enabled = False
            On Error GoTo ERR

            VouNo = 0
            ' Error trapping stays off until both transactions exist. Failures reading BControl or
            ' opening connections therefore raise normally instead of reaching ERR, whose
            ' rollbacks need those transactions.
            On Error GoTo 0

            JobCardno = 1
            RefNo = 1
            YearNo = ""
            ' RefNo and JobCardNo become the stored value plus one, staying 1 when the column is
            ' null or no row exists. YearNo is YearControl, or empty when that is blank.
            cData = SKDATA("Select * from BControl", TranCon)

            If cData.Read Then

                If Not cData.Item("RefNo") Is DBNull.Value Then RefNo = cData.Item("RefNo") + 1

                If Not cData.Item("JobCardNo") Is DBNull.Value Then JobCardno = cData.Item("JobCardNo") + 1

                YearNo = IIf((cData.Item("YearControl") & "") = "", "", cData.Item("YearControl"))

            End If

            If cData.IsClosed = False Then cData.Close()

            Dim msMainCon As New SqlClient.SqlConnection(MainStr)

            Dim msTranCon As New SqlClient.SqlConnection(TranStr)

            msMainCon.Open()
            msTranCon.Open()
            Dim msMainCmd As New SqlClient.SqlCommand("Select * from sysobjects", msMainCon)
            Dim msMainData As SqlClient.SqlDataReader

            Dim msTranCmd As New SqlClient.SqlCommand("select * from sysobjects", msTranCon)
            Dim msTranData As SqlClient.SqlDataReader


            ' Each reader is closed at once, so no reader is open on its connection when
            ' BeginTransaction runs.
            msMainData = msMainCmd.ExecuteReader

            If msMainData.IsClosed = False Then msMainData.Close()

            msTranData = msTranCmd.ExecuteReader

            If msTranData.IsClosed = False Then msTranData.Close()

            Dim msMainTran As SqlClient.SqlTransaction

            Dim msTranTran As SqlClient.SqlTransaction
            msMainTran = msMainCon.BeginTransaction
            msTranTran = msTranCon.BeginTransaction
            On Error GoTo ERR
            VouNo = 1
            msMainCmd.Transaction = msMainTran
            msTranCmd.Transaction = msTranTran
            ' Setting RefNo to itself changes no value but makes the transaction write to
            ' BControl, holding those row locks until commit or rollback.
            msTranCmd.CommandText = "Update Bcontrol set RefNo=RefNo"
            msTranCmd.ExecuteNonQuery()

            ' StrColumn accumulates the SET list. The staff name goes in as a parameter, while
            ' dates and amounts are built into the text.
            StrColumn = "ReadyStaff=@ReadyStaff,"
            msTranCmd.Parameters.AddWithValue("@ReadyStaff", UCase(Trim(CboStaff.Text)))

            StrColumn = StrColumn & "Readydate='" & Format(DtpReadyDate.Value, "dd/MMM/yyyy") & "',"

            StrColumn = StrColumn & "ReadyTime='" & Format(DtpReadyDate.Value, "dd/MMM/yyyy hh:mm tt") & "',"
            ' MakCharge comes from TxtFinalAmt through Val, so blank or non-numeric text stores
            ' 0.00.
            StrColumn = StrColumn & "MakCharge=" & Format(Val(TxtFinalAmt.Text), "0.00") & ","


            StrColumn = StrColumn & "Readyupdate='" & Now.ToString("dd/MMM/yyyy") & "',"
            StrColumn = StrColumn & "Readyupstaff=" & Val(Trim(frmSKSUNMAIN.lblusercode.Text)) & ","
            ' Time parts are not zero-padded: 9:05:07 is written as 9:5:7.
            StrColumn = StrColumn & "Readyuptime='" & Now.Hour & ":" & Now.Minute & ":" & Now.Second & "' "


            ' Updates every non-deleted row with that job card number in the chosen branch.
            msTranCmd.CommandText = "Update JobWorks Set " & StrColumn & " where JobCardNo=@JobCardNo and Branch=" & Val(Trim(Mid(CboBranch.Text, InStr(Trim(CboBranch.Text), "`") + 1))) & " and isnull(de,'')<>'Y' "
            msTranCmd.Parameters.AddWithValue("@JobCardNo", Trim(CboJobCardNo.Text))
            msTranCmd.ExecuteNonQuery()
            ''-----SENDING MESSAGE

            CustomerMobile = Trim(TxtCellNo.Text)


            ''-----SENDING MESSAGE

            If Len(Trim(CustomerMobile)) >= 10 And Len(Trim(CustomerMobile)) <= 12 Then
                ' Column names and values are built as two parallel lists that must keep the same
                ' order: Message, INSERTDATE, INSERTTIME, SEND, SenderID, PORTNO, Node_Id,
                ' CUSCODE, Mobile. The SMS is queued only for a trimmed mobile of 10 to 12
                ' characters.
                StrColumn = "Message"
                SMSMessage = "Your Mobile Ready Booking No: " & Trim(CboJobCardNo.Text) & " Ready Date : " & Format(DtpReadyDate.Value, "dd/MMM/yyyy hh:mm tt")
                SMSMessage = SMSMessage & " By Phone Care Centre, Contact : 98765 43210"
                msTranCmd.Parameters.AddWithValue("@Message", SMSMessage)
                ' From here SMSMessage is reused as the VALUES list, starting with the parameter
                ' that holds the text.
                SMSMessage = "@Message"
                StrColumn = StrColumn & ",INSERTDATE"
                SMSMessage = SMSMessage & ",'" & Now.ToString("dd/MMM/yyyy") & "'"

                StrColumn = StrColumn & ",INSERTTIME"

                SMSMessage = SMSMessage & ",'" & Now.Hour & ":" & Now.Minute & ":" & Now.Second & "'"


                StrColumn = StrColumn & ",SEND"
                ' SEND is written as 'N', leaving the row marked as not yet sent.
                SMSMessage = SMSMessage & ",'N'"

                StrColumn = StrColumn & ",SenderID"
                SMSMessage = SMSMessage & ",'SENDER'"

                StrColumn = StrColumn & ",PORTNO"
                SMSMessage = SMSMessage & ",''"

                StrColumn = StrColumn & ",Node_Id"
                SMSMessage = SMSMessage & ",@NodeId"
                msTranCmd.Parameters.AddWithValue("@NodeId", Trim(Node_Id))

                StrColumn = StrColumn & ",CUSCODE"

                StrColumn = StrColumn & ",Mobile"
                ' CusCode was taken from TxtCusCode through Val, so blank text stores 0.
                SMSMessage = SMSMessage & "," & CusCode ''Customer Code
                SMSMessage = SMSMessage & ",@Mobile"
                msTranCmd.Parameters.AddWithValue("@Mobile", Trim(CustomerMobile))


                ' The insert names the main database but runs on the transaction connection and
                ' its transaction, so it commits or rolls back with the JobWorks update.
                ' Parameters added for the update remain on the command, unused by this statement.
                msTranCmd.CommandText = "insert into " & MAINDB & ".Dbo.SMSTable(" & StrColumn & ") values (" & SMSMessage & ")"
                msTranCmd.ExecuteNonQuery()
            End If

' Reached both after an error and by falling through on success. A non-empty Err.Description is
' what marks the failure path.
ERR:
            If Trim(Err.Description) <> "" Then

                ' Both transactions are rolled back and both connections closed before the error
                ' is shown.
                msTranTran.Rollback()

                msMainTran.Rollback()

                msTranCon.Close()
                msMainCon.Close()

                MsgBox(Err.Description)

                Err.Description = ""

                Exit Sub

            Else

                ' The transaction-side commit runs before the main one. The form is then reset
                ' through CmdAdd_Click for the next entry.
                msTranTran.Commit()

                msMainTran.Commit()
                msTranCon.Close()
                msMainCon.Close()
                CusCode = 0
                MsgBox("Update Success")
                CmdAdd_Click(CmdAdd, SKClick)
            End If
        Else

            MsgBox("No Record Save")

        End If
    End Sub

    Private Sub RecPrint()

    End Sub

    ''' <summary>
    ''' Minimises the form instead of closing it, shows the main form's Picture1 and calls ViewSet.
    ''' </summary>
    Private Sub CmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdExit.Click
        MainForm.Picture1.Visible = True
        Me.WindowState = FormWindowState.Minimized
        MainForm.ViewSet()
    End Sub
    ''' <summary>
    ''' Clears customer and device fields and hides cusflx. Project, cash counter, branch and job
    ''' card combos keep their values.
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
    ''' Resets the form for a new entry and restarts the selection chain at the project step.
    ''' </summary>
    Private Sub CmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdAdd.Click
        cls()
        DtpTranDate.Value = Now.ToString("dd/MMM/yyyy   hh : mm tt")
        DtpReadyDate.Value = Now.ToString("dd/MMM/yyyy   hh : mm tt")

        EntMode = 1
        ' With exactly one project loaded it is chosen and the flow jumps to cash counters. With
        ' none, the list is fetched and the same rule applies. With several, F4 opens the list for
        ' the user to pick.
        If cboProject.Items.Count = 1 Then
            cboProject.Text = cboProject.Items(0)
            CboCashCounter = FillComboBox(CboCashCounter, "select CashCounter Name,CashcounterCode Code from CashCounter where isnull(Active,'')<>'N' and isnull(Node_id,'')='" & Trim(Node_Id) & "'", MainCon, "")
            If CboCashCounter.Items.Count > 0 Then
                CboCashCounter.Text = CboCashCounter.Items(0)
            End If
            CboCashCounter_KeyDown(CboCashCounter, E1)
        ElseIf cboProject.Items.Count = 0 Then
            cboProject = FillComboBox(cboProject, "select ProjectName Name,ProjectCode Code from Project where isnull(Active,'')<>'N' Order By ProjectCode", MainCon, "")
            If cboProject.Items.Count = 1 Then
                cboProject.Text = cboProject.Items(0)
                CboCashCounter = FillComboBox(CboCashCounter, "select CashCounter Name,CashcounterCode Code from CashCounter where isnull(Active,'')<>'N' and isnull(Node_id,'')='" & Trim(Node_Id) & "'", MainCon, "")
                If CboCashCounter.Items.Count > 0 Then
                    CboCashCounter.Text = CboCashCounter.Items(0)
                End If
                CboCashCounter_KeyDown(CboCashCounter, E1)
            Else
                ' No projects even after reloading ends the reset with a message.
                If cboProject.Items.Count = 0 Then
                    MsgBox("Invalid Project")
                    Exit Sub
                End If
                cboProject.Focus()
                SendKeys.Send("{F4}")
            End If
        Else
            cboProject.Focus()
            SendKeys.Send("{F4}")
        End If

    End Sub

    Private Sub CboCashCounter_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboCashCounter.Enter
        BackColorSk(sender, 1)
    End Sub

    ''' <summary>
    ''' Enter with a cash counter chosen moves on to branch selection. An empty cash counter reopens
    ''' its own list.
    ''' </summary>
    Private Sub CboCashCounter_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles CboCashCounter.KeyDown

        If e.KeyCode = Keys.Enter Then
            If Trim(CboCashCounter.Text) <> "" Then
                ' For SRR09 and SRR15, an existing branch goes straight to the branch handler with
                ' the same key event. Otherwise branches are limited to MULTYBRANCHCODE, or
                ' DefaultBranch when that is blank, and the list is opened.
                If UCase(Trim(compcode)) = "SRR09" Or UCase(Trim(compcode)) = "SRR15" Then
                    If Trim(CboBranch.Text) <> "" Then
                        CboBranch_KeyDown(CboBranch, e)

                    ElseIf Trim(CboBranch.Text) = "" Then


                        CboBranch = FillComboBox1(CboBranch, "Select Branch Name,BranchCode Code from Branch where isnull(active,'')<>'N' and BranchCode in(" & IIf(Trim(SKPARAMCONTROL("MULTYBRANCHCODE", "ParamText")) = "", Val(DefaultBranch), Trim(SKPARAMCONTROL("MULTYBRANCHCODE", "ParamText"))) & ") ", MainCon, "", 1)
                        CboBranch.Focus()
                        SendKeys.Send("{F4}")


                    End If

                Else
                    If Trim(CboBranch.Text) = "" Then
                        ' Other companies load branches only when none is shown. They get all
                        ' active branches by name when DEFAULTBRANCHCODE is zero, otherwise only
                        ' that branch.
                        CboBranch = FillComboBox(CboBranch, IIf(Val(Trim(SKPARAMCONTROL("DEFAULTBRANCHCODE", "PARAMLONG"))) = 0, "select Branch Name,BranchCode Code from Branch where isnull(active,'')<>'N' order by Branch", "select Branch Name,BranchCode Code,1 Rno from Branch where isnull(active,'')<>'N' and branchcode in(" & Val(Trim(SKPARAMCONTROL("DEFAULTBRANCHCODE", "PARAMLONG"))) & ") order by rno"), MainCon, "")
                    End If
                    ' Several branches leave the choice to the user, exactly one is selected and
                    ' passed on with E1, and none gives a message. This check also runs when the
                    ' branch was already filled and not reloaded.
                    If CboBranch.Items.Count > 1 Then
                    ElseIf CboBranch.Items.Count = 1 Then
                        CboBranch.Text = CboBranch.Items(0)
                        CboBranch_KeyDown(CboBranch, E1)
                    Else
                        MsgBox("Please Create Branch")
                    End If
                End If

            Else
                MsgBox("Please Fill CashCounter")
                CboCashCounter.Focus()
                SendKeys.Send("{F4}")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sets backcolor through late binding, so any control with that property can be passed.
    ''' Pattern 1 gives aqua and any other value gives white.
    ''' </summary>
    Public Sub BackColorSk(ByVal Str As Object, ByVal Pattern As Integer)
        If Pattern = 1 Then
            Str.backcolor = Color.Aqua
        Else
            Str.backcolor = Color.White
        End If

    End Sub

    ''' <summary>
    ''' Highlights the branch combo on entry, the same way the cash counter combo is highlighted.
    ''' </summary>
    Private Sub CboBranch_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboBranch.Enter
        BackColorSk(sender, 1)
    End Sub

End Class
