' Starts a new job card and fills its customer details. The Add handler clears the fields,
' proposes the next job card and serial numbers from BControl and JobWorks, then steps the user
' through project, cash counter and branch by focusing each combo and opening its drop-down with
' F4. Pressing Enter in the cash counter passes on to the branch handling, and the branch handling
' moves on to the serial number. The name box and the cusflx grid let the user pick a stored
' Customer row, which fills the address fields. The handlers share EntMode (set to 1 when adding,
' 7 while the grid is used), Ecuscode, YearNo and CurRow.
Imports System.Data.SqlClient
Partial Public Class FrmJobCardEntryS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prints a single copy on whichever printer was last chosen in SKPrintDialog, by copying that
    ''' printer name onto the SKPrint document's settings before calling Print.
    ''' </summary>
    Private Sub RecPrint()
        SKPrint.PrinterSettings.PrinterName = SKPrintDialog.PrinterSettings.PrinterName
        SKPrint.PrinterSettings.Copies = 1
        SKPrint.Print()
    End Sub

    ''' <summary>
    ''' Minimizes the form instead of closing it, so its controls keep their contents; the main
    ''' form's picture is shown again and ViewSet is called.
    ''' </summary>
    Private Sub CmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdExit.Click
        MainForm.Picture1.Visible = True
        Me.WindowState = FormWindowState.Minimized
        MainForm.ViewSet()
    End Sub
    ''' <summary>
    ''' Resets the customer and item fields and hides the customer grid. TxtJobCardNo, TxtBookNo and
    ''' the date pickers are not touched here; CmdAdd sets them itself, and a book number already in
    ''' TxtBookNo carries over into the next entry.
    ''' </summary>
    Private Sub cls()
        TxtFineness.Text = ""
        TxtFiness.Text = ""
        TxtName.Text = ""
        TxtAddress1.Text = ""
        TxtAddress2.Text = ""
        TxtAddress3.Text = ""
        CboArea.Text = ""
        CboCity.Text = ""
        TxtAdvance.Text = ""
        TxtCellNo.Text = ""
        TxtCo.Text = ""
        TxtCusCode.Text = ""
        TxtDoorNo.Text = ""
        TxtEstAmount.Text = ""
        TxtPanNo.Text = ""
        TxtPhone.Text = ""
        TxtPincode.Text = ""
        CboIMEINo.Text = ""
        CboCompalaints.Text = ""
        CboModel.Text = ""
        CboRemarks.Text = ""
        TxtSNo.Text = ""
        TxtModel.Text = ""
        TxtFineness.Text = ""
        cusflx.Visible = False
    End Sub
    ''' <summary>
    ''' Builds the defaults for a new entry; each counter is the stored value plus one, and the
    ''' result is checked against JobWorks so an existing serial is not reused.
    ''' </summary>
    Private Sub CmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdAdd.Click
        CurRow = 0
        GroupBox2.Visible = True : GroupBox2.BringToFront()
        TxtPictPath.Text = SKParamControl("PICTUREPATH", "PARAMTEXT") & "/JobCard"
        CboBrand.Items.Clear()
        CboBrand.Items.Add("SILVER")
        CboBrand.Text = CboBrand.Items(0)
        cls()
        ' These defaults ("1" and serial 1) remain only when BControl has no row or its counters
        ' are null.
        EntMode = 1 : TxtSNo.Enabled = True
        TxtJobCardNo.Text = "1"
        TxtSNo.Text = 1
        PhotoPicture.Load(SKCurDir & "/sksun.jpg")
        DtpTranDate.Value = Now.ToString("dd/MMM/yyyy   hh : mm tt")
        DtpDueDate.Value = Now.ToString("dd/MMM/yyyy   hh : mm tt")
        Dim RsSKCounter As SqlDataReader
        ' BControl holds the last numbers issued: a JobCardNo of 41 proposes 42, and a LotNo of
        ' "7" gives 8, which the Format below turns into "0008". YearNo falls back to "" when
        ' YearControl is null.
        RsSKCounter = SKDATA("Select * from " & TRANDB & ".Dbo.BControl ", MainCon)
        If RsSKCounter.Read Then
            If Not RsSKCounter.Item("JobCardNo") Is System.DBNull.Value Then TxtJobCardNo.Text = RsSKCounter.Item("JobCardNo") + 1
            If Not RsSKCounter.Item("LotNo") Is System.DBNull.Value Then TxtSNo.Text = Val(RsSKCounter.Item("LotNo")) + 1
            YearNo = IIf((RsSKCounter.Item("YearControl") & "") = "", "", RsSKCounter.Item("YearControl"))
        End If
        If Not RsSKCounter.IsClosed Then RsSKCounter.Close()
        TxtSNo.Text = Format(Val(TxtSNo.Text), "0000")
        ' Rows are sorted by BookNo descending, so the first row read is the highest book number
        ' for this year. It is used only when the user has not already typed a book number.
        RsSKCounter = SKDATA("Select Distinct BookNo from " & TRANDB & ".Dbo.JobWorks where isnull(YearControl,'')='" & Replace(Trim(YearNo), "'", "''") & "' and isnull(BookNo,'')<>'' Order by BookNo desc", MainCon)
        If RsSKCounter.Read Then
            If Trim(TxtBookNo.Text) = "" Then
                If Not RsSKCounter.Item("BookNo") Is System.DBNull.Value Then TxtBookNo.Text = RsSKCounter.Item("BookNo")
            End If
        End If
        If Not RsSKCounter.IsClosed Then RsSKCounter.Close()
        If EntMode = 1 Then
            ' Replaces the LotNo-based serial with the highest numeric IMEINO in this book plus
            ' one. Non-numeric IMEINO values count as 0, and a book with no rows gives Val("") =
            ' 0, so the serial starts at "0001".
            RsSKCounter = SKDATA("Select max(CASE WHEN ISNUMERIC(IMEINO) = 1 THEN IMEINO ELSE 0 END) as Sno from JobWorks where isnull(BookNo,'')='" & Replace(Trim(TxtBookNo.Text), "'", "''") & "'", TranCon)
            If RsSKCounter.Read Then
                TxtSNo.Text = Format(Val(Val(RsSKCounter.Item("Sno") & "") + 1), "0000")
            End If
            If Not RsSKCounter.IsClosed Then RsSKCounter.Close()
            ' Moves past serials that are already used: if "0012" exists in the book, the loop
            ' checks "0013", and so on, stopping at the first value with no matching JobWorks row.
            Do
                RsSKCounter = SKDATA("Select * from JobWorks where isnull(IMEINO,'')='" & Replace(Trim(TxtSNo.Text), "'", "''") & "' and isnull(BookNo,'')='" & Replace(Trim(TxtBookNo.Text), "'", "''") & "'", TranCon)
                If Not RsSKCounter.Read Then RsSKCounter.Close() : Exit Do
                RsSKCounter.Close()
                TxtSNo.Text = Format(Val(Val(TxtSNo.Text) + 1), "0000")
            Loop
        End If
        ' The job card number is "JOB", the counter, "-", YearNo, then the numeric value of the
        ' branch text after its backtick. For example, counter 42, YearNo "A" and branch text
        ' "Main`3" give "JOB42-A3". With no backtick, Val of the whole text usually gives 0.
        TxtJobCardNo.Text = "JOB" & TxtJobCardNo.Text & "-" & YearNo & Val(Trim(Mid(CboBranch.Text, InStr(Trim(CboBranch.Text), "`") + 1)))
        ' A project is selected automatically only when exactly one is listed. The cash counters
        ' for this Node_Id are then loaded, the first is chosen, and the KeyDown handler is called
        ' with E1; that handler acts only if E1 carries the Enter key.
        If cboProject.Items.Count = 1 Then
            cboProject.Text = cboProject.Items(0)
            CboCashCounter = FillComboBox(CboCashCounter, "select CashCounter Name,CashcounterCode Code from CashCounter where isnull(Active,'')<>'N' and isnull(Node_id,'')='" & Replace(Trim(Node_Id), "'", "''") & "'", MainCon, "")
            If CboCashCounter.Items.Count > 0 Then CboCashCounter.Text = CboCashCounter.Items(0)
            CboCashCounter_KeyDown(CboCashCounter, E1)
        Else
            ' An empty project list is loaded first. One entry takes the same automatic path, none
            ' stops the Add with a message, and several open the drop-down so the user can pick.
            If cboProject.Items.Count = 0 Then
                cboProject = FillComboBox(cboProject, "select ProjectName Name,ProjectCode Code from Project where isnull(Active,'')<>'N' Order By ProjectCode", MainCon, "")
                If cboProject.Items.Count = 1 Then
                    cboProject.Text = cboProject.Items(0)
                    CboCashCounter = FillComboBox(CboCashCounter, "select CashCounter Name,CashcounterCode Code from CashCounter where isnull(Active,'')<>'N' and isnull(Node_id,'')='" & Replace(Trim(Node_Id), "'", "''") & "'", MainCon, "")
                    If CboCashCounter.Items.Count > 0 Then CboCashCounter.Text = CboCashCounter.Items(0)
                    CboCashCounter_KeyDown(CboCashCounter, E1)
                Else
                    If cboProject.Items.Count = 0 Then
                        MsgBox("Invalid Project") : Exit Sub
                    Else
                        cboProject.Focus()
                        SendKeys.Send("{F4}")
                    End If
                End If
            Else
                ' The project list was already loaded with several entries, so the user is left to
                ' choose from the open drop-down.
                cboProject.Focus()
                SendKeys.Send("{F4}")
            End If
        End If
    End Sub
    Private Sub CboCashCounter_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        CboCashCounter.Enter
        BackColorSk(sender, 1)
    End Sub
    Private Sub CboCashCounter_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboCashCounter.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Trim(CboCashCounter.Text) <> "" Then
                If UCase(Trim(compcode)) = "SRR09" Or UCase(Trim(compcode)) = "SRR15" Then
                    If Trim(CboBranch.Text) <> "" Then
                        CboBranch_KeyDown(CboBranch, e)
                    ElseIf Trim(CboBranch.Text) = "" Then
                        CboBranch = FillComboBox1(CboBranch, "Select Branch Name,BranchCode Code from Branch where isnull(active,'')<>'N' and BranchCode in(" _
                        & IIf(Trim(SKPARAMCONTROL("MULTYBRANCHCODE", "ParamText")) = "", Val(DefaultBranch), Trim(SKPARAMCONTROL("MULTYBRANCHCODE", "ParamText"))) & ") ", MainCon, "", 1)
                        CboBranch.Focus()
                        SendKeys.Send("{F4}")
                        Exit Sub
                    End If
                Else
                    ' For other companies, a DEFAULTBRANCHCODE of 0 lists every active branch by
                    ' name; any other value lists only that branch. Several rows wait for the
                    ' user, one row is selected and passed to the branch handler with E1, and none
                    ' stops with a message.
                    If Trim(CboBranch.Text) = "" Then CboBranch = FillComboBox(CboBranch, IIf(Val(Trim(SKPARAMCONTROL("DEFAULTBRANCHCODE", "PARAMLONG"))) = 0, "select Branch Name,BranchCode Code from Branch where isnull(active,'')<>'N' order by Branch", "select Branch Name,BranchCode Code,1 Rno from Branch where isnull(active,'')<>'N' and branchcode in(" & Val(Trim(SKPARAMCONTROL("DEFAULTBRANCHCODE", "PARAMLONG"))) & ") order by rno"), MainCon, "")
                    If CboBranch.Items.Count > 1 Then
                    ElseIf CboBranch.Items.Count = 1 Then
                        CboBranch.Text = CboBranch.Items(0)
                        CboBranch_KeyDown(CboBranch, E1)
                    Else
                        MsgBox("Please Create Branch") : Exit Sub
                    End If
                End If
                DtpTranDate.Focus()
            Else
                MsgBox("Please Fill CashCounter")
                CboCashCounter.Focus()
                SendKeys.Send("{F4}")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Str is late-bound, so any control with a BackColor property works here. Pattern 1 gives aqua
    ''' for the focused control, and any other value restores white.
    ''' </summary>
    Sub BackColorSk(ByVal Str As Object, ByVal Pattern As Integer)
        If Pattern = 1 Then
            Str.backcolor = Color.Aqua
        Else
            Str.backcolor = Color.White
        End If
    End Sub
    Private Sub CboBranch_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboBranch.Enter
        BackColorSk(sender, 1)
    End Sub

    ''' <summary>
    ''' Enter moves on to the serial number. F1 reloads the branch list: SRR09 and SRR15 get every
    ''' active branch, while other companies get the default branch first (Rno 0) and the rest after
    ''' it (Rno 1) through the union ordered by rno.
    ''' </summary>
    Private Sub CboBranch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboBranch.KeyDown
        If e.KeyCode = Keys.Enter Then
            TxtSNo.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If UCase(Trim(compcode)) = "SRR09" Or UCase(Trim(compcode)) = "SRR15" Then
                CboBranch = FillComboBox1(CboBranch, "select Branch Name,BranchCode Code from Branch where isnull(Active,'')<>'N' ", MainCon, "", 1)
                CboBranch.Focus()
                SendKeys.Send("{F4}")
            Else
                CboBranch = FillComboBox(CboBranch, IIf(Val(Trim(SKPARAMCONTROL("DEFAULTBRANCHCODE", "PARAMLONG"))) = 0, "select Branch Name,BranchCode Code,0 Rno from Branch where isnull(active,'')<>'N' order by Branch", "select Branch Name,BranchCode Code,0 Rno from Branch where isnull(active,'')<>'N' and branchcode in(" & Val(Trim(SKPARAMCONTROL("DEFAULTBRANCHCODE", "PARAMLONG"))) & ") union select Branch Name,BranchCode Code,1 Rno from Branch where isnull(active,'')<>'N' and branchcode not in(" & Val(Trim(SKPARAMCONTROL("DEFAULTBRANCHCODE", "PARAMLONG"))) & ") order by rno"), MainCon, "")
                If CboBranch.Items.Count > 1 Then
                ElseIf CboBranch.Items.Count = 1 Then
                    CboBranch.Text = CboBranch.Items(0)
                Else
                    MsgBox("Please Create Branch")
                End If
            End If
        End If
    End Sub


    Private Sub CboBranch_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboBranch.Leave
        BackColorSk(sender, 0)
    End Sub
    Private Sub CboCashCounter_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboCashCounter.Leave
        BackColorSk(sender, 0)
    End Sub
    Private Sub cboProject_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboProject.Leave
        BackColorSk(sender, 0)
    End Sub

    Private Sub TxtName_Layout(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.LayoutEventArgs) Handles TxtName.Layout

    End Sub

    Private Sub TxtName_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtName.Leave
        BackColorSk(eventSender, 0)
    End Sub

    Private Sub TxtName_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtName.Enter
        BackColorSk(eventSender, 1)
    End Sub

    Private Sub TxtName_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtName.TextChanged

    End Sub

    ''' <summary>
    ''' F1 and Enter both clear TxtCusCode, so the entry holds no customer code unless a grid row is
    ''' confirmed later. Down sets EntMode 7 and moves into the grid. Escape hides the grid and the
    ''' entry panel and returns focus to Msf.
    ''' </summary>
    Private Sub TxtName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtName.KeyDown
        If e.KeyCode = Keys.F1 Then
            EntMode = 1 : TxtCusCode.Text = ""
        ElseIf e.KeyCode = Keys.Enter Then
            TxtCusCode.Text = ""
            TxtCellNo.Focus()
        ElseIf e.KeyCode = Keys.Down Then
            EntMode = 7
            cusflx.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            cusflx.Visible = False : GroupBox2.Visible = False : Msf.Focus()
        ElseIf e.KeyCode = Keys.Up Then
            cusflx.Visible = False
        End If
    End Sub

    Private Sub TxtName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtName.KeyPress

    End Sub

    ''' <summary>
    ''' Previews a customer's address as the grid cursor moves, but only while addressShow is set
    ''' and the row has a name in column 1 and a positive code in column 2. TxtCusCode is left
    ''' blank, so the customer is bound only when Enter is pressed.
    ''' </summary>
    Private Sub cusflx_EnterCell(ByVal sender As Object, ByVal e As System.EventArgs) Handles cusflx.EnterCell
        Dim Rcus As SqlDataReader
        If Not addressShow Then Exit Sub
        With cusflx
            If Trim(.Item(.Row, 1)) <> "" And Val(.Item(.Row, 2)) > 0 Then
                Rcus = SKDATA("select * from Customer where cuscode=" & Val(.Item(.Row, 2)), MainCon)
                If Rcus.Read Then
                    TxtCo.Text = Rcus("cof") & "" : TxtDoorNo.Text = Rcus("doorno") & "" : TxtAddress1.Text = Rcus("add1") & ""
                    TxtAddress2.Text = Rcus("add2") & "" : TxtAddress3.Text = Rcus("add3") & "" : CboArea.Text = Rcus("area") & ""
                    CboCity.Text = Rcus("city") & "" : TxtPincode.Text = Rcus("pincode") & "" : TxtPhone.Text = Rcus("phone") & ""
                    TxtCellNo.Text = Rcus("cell") & "" : TxtPanNo.Text = Rcus("PanNo") & "" : TxtCusCode.Text = ""
                End If
                Rcus.Close()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Escape clears every customer field, including the name, and returns to EntMode 1. Enter
    ''' loads the selected row through MainForm.RSS, fills the fields, stores the code in Ecuscode
    ''' and TxtCusCode, then hides the grid; if no Customer row matches, the grid stays open.
    ''' </summary>
    Private Sub cusflx_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cusflx.KeyDown
        If e.KeyCode = Keys.Escape Then
            EntMode = 1 : TxtCusCode.Text = "" : TxtCo.Text = "" : TxtDoorNo.Text = ""
            TxtAddress1.Text = "" : TxtAddress2.Text = "" : TxtAddress3.Text = "" : CboArea.Text = "" : CboCity.Text = ""
            TxtPincode.Text = "" : TxtPhone.Text = "" : TxtCellNo.Text = "" : TxtPanNo.Text = "" : TxtName.Text = ""
            cusflx.Visible = False : TxtName.Focus()
        ElseIf e.KeyCode = Keys.Enter Then
            e.Handled = True
            EntMode = 7
            With cusflx
                If Trim(.Item(.Row, 1)) <> "" And Val(.Item(.Row, 2)) > 0 Then
                    MainForm.RSS = SKDATA("select * from Customer where cuscode=" & Val(.Item(.Row, 2)), MainCon)
                    If MainForm.RSS.Read Then
                        TxtCo.Text = MainForm.RSS("cof") & "" : TxtDoorNo.Text = MainForm.RSS("doorno") & "" : TxtAddress1.Text = MainForm.RSS("add1") & ""
                        TxtAddress2.Text = MainForm.RSS("add2") & "" : TxtAddress3.Text = MainForm.RSS("add3") & "" : CboArea.Text = MainForm.RSS("area") & ""
                        CboCity.Text = MainForm.RSS("city") & "" : TxtPincode.Text = MainForm.RSS("pincode") & "" : TxtPhone.Text = MainForm.RSS("phone") & ""
                        TxtCellNo.Text = MainForm.RSS("cell") & "" : TxtPanNo.Text = MainForm.RSS("PanNo") & ""
                        Ecuscode = MainForm.RSS("cuscode") : TxtName.Text = MainForm.RSS("cusname") & "" : TxtCusCode.Text = Val(Ecuscode)
                        .Visible = False
                        TxtCellNo.Focus()
                    End If
                End If
            End With

        End If
    End Sub

    ''' <summary>
    ''' Marks every key press as handled, so typed characters have no effect on the grid; only
    ''' KeyDown keys such as Enter and Escape act.
    ''' </summary>
    Private Sub cusflx_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cusflx.KeyPress
        e.Handled = True
    End Sub

    Private Sub TxtCusCode_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCusCode.Enter
        BackColorSk(sender, 1)
    End Sub
End Class
