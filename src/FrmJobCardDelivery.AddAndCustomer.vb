' Drives the first steps of a new job-card delivery entry. It resets the fields, then walks the
' user from project to cash counter to branch by passing the Enter key from one handler to the
' next, filling each list from the database only when it is empty. Typing a customer name
' re-queries matching customers into the cusflx grid, and moving through the grid previews each
' address. Enter in the grid commits the chosen customer. EntMode (1 for new entry, 7 for picking
' from the grid) and addressShow are shared by these handlers and decide how each key is treated.
Imports System.Data.SqlClient

Partial Public Class FrmJobCardDelivery
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prints one copy to whichever printer was last chosen in SKPrintDialog; the dialog is not
    ''' shown here, so its earlier selection, or its default, is used as is.
    ''' </summary>
    Private Sub RecPrint()
        SKPrint.PrinterSettings.PrinterName = SKPrintDialog.PrinterSettings.PrinterName
        SKPrint.PrinterSettings.Copies = 1
        SKPrint.Print()
    End Sub
    ''' <summary>
    ''' The form is only minimized, not closed, so its fields and loaded lists survive until the
    ''' next use; the main form's picture is shown again and its view refreshed.
    ''' </summary>
    Private Sub CmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdExit.Click
        MainForm.Picture1.Visible = True
        Me.WindowState = FormWindowState.Minimized
        MainForm.ViewSet()
    End Sub
    ''' <summary>
    ''' Clears customer, device and amount fields and hides the lookup grid; project, cash counter,
    ''' branch, area and city keep their text, and the dates are set by the caller.
    ''' </summary>
    Private Sub cls()
        TxtDiscount.Text = ""
        TxtBalance.Text = ""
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
        ChkWarranty.Checked = False
        CboWarranty.Text = ""
    End Sub
    ''' <summary>
    ''' Starts a new entry in mode 1. With exactly one project it is selected automatically and the
    ''' flow goes on to cash counter and branch; with none the list is loaded first and the same
    ''' rule applied; with several the drop-down is opened for the user to pick.
    ''' </summary>
    Private Sub CmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdAdd.Click
        cls()
        DtpTranDate.Value = Now.ToString("dd/MMM/yyyy   hh : mm tt")
        DtpDeliveryDate.Value = Now.ToString("dd/MMM/yyyy   hh : mm tt")
        EntMode = 1
        If cboProject.Items.Count = 1 Then
            cboProject.Text = cboProject.Items(0)
            ' Only active cash counters belonging to this node are listed; the first is
            ' preselected and the cash-counter Enter logic is run with E1, which moves on only if
            ' E1 carries the Enter key.
            CboCashCounter = conset.FillComboBox(CboCashCounter, "select CashCounter Name,CashcounterCode Code from CashCounter where isnull(Active,'')<>'N' and isnull(Node_id,'')='" & Trim(Node_Id) & "'", MainCon, "")
            If CboCashCounter.Items.Count > 0 Then CboCashCounter.Text = CboCashCounter.Items(0)
            CboCashCounter_KeyDown(CboCashCounter, E1)
        ElseIf cboProject.Items.Count = 0 Then
            cboProject = FillComboBox(cboProject, "select ProjectName Name,ProjectCode Code from Project where isnull(Active,'')<>'N' Order By ProjectCode", MainCon, "")
            If cboProject.Items.Count = 1 Then
                cboProject.Text = cboProject.Items(0)
                CboCashCounter = conset.FillComboBox(CboCashCounter, "select CashCounter Name,CashcounterCode Code from CashCounter where isnull(Active,'')<>'N' and isnull(Node_id,'')='" & Trim(Node_Id) & "'", MainCon, "")
                If CboCashCounter.Items.Count > 0 Then CboCashCounter.Text = CboCashCounter.Items(0)
                CboCashCounter_KeyDown(CboCashCounter, E1)
            ElseIf cboProject.Items.Count = 0 Then
                ' Stops the new entry when the database has no active project, leaving the fields
                ' cleared.
                MsgBox("Invalid Project")
                Return
            Else
                cboProject.Focus()
                ' Sending F4 to the focused combo opens its drop-down so the choice is left to the
                ' user.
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
    ''' Acts only on Enter and requires a cash counter. For compcode SRR09 or SRR15 the branch list
    ''' comes from the MULTYBRANCHCODE text, used inside an IN list, with Val(DefaultBranch) when
    ''' that text is blank. Other companies use DEFAULTBRANCHCODE: 0 lists every active branch by
    ''' name, while e.g. 3 lists only branch 3.
    ''' </summary>
    Private Sub CboCashCounter_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboCashCounter.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Trim(CboCashCounter.Text) <> "" Then
                If UCase(Trim(compcode)) = "SRR09" Or UCase(Trim(compcode)) = "SRR15" Then
                    If Trim(CboBranch.Text) <> "" Then
                        ' A branch already chosen is confirmed by forwarding this same Enter to
                        ' the branch handler, which moves on to the transaction date.
                        CboBranch_KeyDown(CboBranch, e)
                    ElseIf Trim(CboBranch.Text) = "" Then
                        CboBranch = FillComboBox1(CboBranch, "Select Branch Name,BranchCode Code from Branch where isnull(active,'')<>'N' and BranchCode in(" & IIf(Trim(SKPARAMCONTROL("MULTYBRANCHCODE", "ParamText")) = "", Val(DefaultBranch), Trim(SKPARAMCONTROL("MULTYBRANCHCODE", "ParamText"))) & ") ", MainCon, "", 1)
                        CboBranch.Focus()
                        SendKeys.Send("{F4}")
                    End If
                Else
                    ' The list is reloaded only when the branch text is empty, so the count check
                    ' below may run on items already loaded.
                    If Trim(CboBranch.Text) = "" Then CboBranch = FillComboBox(CboBranch, IIf(Val(Trim(SKPARAMCONTROL("DEFAULTBRANCHCODE", "PARAMLONG"))) = 0, "select Branch Name,BranchCode Code from Branch where isnull(active,'')<>'N' order by Branch", "select Branch Name,BranchCode Code,1 Rno from Branch where isnull(active,'')<>'N' and branchcode in(" & Val(Trim(SKPARAMCONTROL("DEFAULTBRANCHCODE", "PARAMLONG"))) & ") order by rno"), MainCon, "")
                    ' With several branches nothing is selected and the user picks; a single
                    ' branch is selected and confirmed automatically.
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
    ''' Sets BackColor late-bound on whatever control is passed: 1 gives the aqua focus highlight, 2
    ''' transparent, and any other value, such as the 0 used by Leave handlers, white.
    ''' </summary>
    Sub BackColorSk(ByVal Str As Object, ByVal Pattern As Integer)
        If Pattern = 1 Then
            Str.backcolor = Color.Aqua
        ElseIf Pattern = 2 Then
            Str.backcolor = Color.Transparent
        Else
            Str.backcolor = Color.White
        End If
    End Sub
    Private Sub CboBranch_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboBranch.Enter
        BackColorSk(sender, 1)
    End Sub
    ''' <summary>
    ''' Enter moves to the transaction date and forwards the same key event. F1 reloads the branch
    ''' list; for companies other than SRR09 and SRR15 with a nonzero DEFAULTBRANCHCODE, the default
    ''' branch gets Rno 0 and the rest Rno 1, so ordering by rno puts it first, e.g. 3 then all
    ''' others.
    ''' </summary>
    Private Sub CboBranch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboBranch.KeyDown
        If e.KeyCode = Keys.Enter Then
            DtpTranDate.Focus()
            DtptranDate_KeyDown(DtpTranDate, e)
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
    Private Sub TxtName_Leave(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles TxtName.Leave
        BackColorSk(eventSender, 0)
    End Sub
    Private Sub TxtName_Enter(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles TxtName.Enter
        BackColorSk(eventSender, 1)
    End Sub
    ''' <summary>
    ''' Runs on every change of the name text and opens its own connection each time. addressShow is
    ''' cleared first so EnterCell events raised while the grid is rebound load nothing, and it is
    ''' set again only after a successful fill. Fewer than two non-space characters show the grid
    ''' without re-querying, so earlier results stay.
    ''' </summary>
    Private Sub TxtName_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtName.TextChanged
        Dim sqlcn As New SqlClient.SqlConnection
        Dim StrSql As String = ""
        sqlcn.ConnectionString = conset.MainStr
        sqlcn.Open()
        addressShow = False
        With cusflx
            .Visible = True
            .Left = 13
            .Top = 83
            .Width = 950
            .Height = 255
            If Len(Trim(TxtName.Text)) > 1 Then
                StrSql = "select distinct rno,cusname,cuscode,isnull(Cell,'') Cell, isnull(Phone,'') Phone,isnull(doorno,'')+ ' ' + isnull(add1,'')+ ' ' + isnull(area,'')+ ' ' + isnull(city,'') Address from Customer where isnull(Category,'')<>'VENDOR' and  isnull(de,'')<>'Y' and (cusname like @Name or Cell like @Name or phone like @Name or cuscode like @Name) order by cusname"
                Dim adp As SqlDataAdapter = New SqlClient.SqlDataAdapter(StrSql, sqlcn)
                ' A prefix match: "RA" becomes "RA%" and is compared against name, cell, phone and
                ' code, excluding VENDOR customers and rows flagged de = 'Y'.
                adp.SelectCommand.Parameters.AddWithValue("@Name", Trim(TxtName.Text) & "%")
                Dim ds As New DataSet
                adp.Fill(ds, "SKCUSREPO" & Node_Id)
                .DataSource = Nothing
                .DataSource = ds.Tables("SKCUSREPO" & Node_Id)
                .Refresh()
                ' Columns follow the select order, so column 1 is the name and column 2 the code,
                ' which EnterCell and KeyDown read by position.
                .Cols(0).Visible = False
                .Cols(1).Width = 250
                .Cols(2).Width = 130
                .Cols(3).Width = 120
                .Cols(4).Width = 120
                .Cols(5).Width = 500
                addressShow = True
            End If
        End With
        sqlcn.Close()

    End Sub

    ''' <summary>
    ''' F1 switches to new entry and drops any chosen code. Enter with text whose Val is positive,
    ''' e.g. "125" or even "12AB" giving 12, is treated as a customer code and handled by the code
    ''' box. Other text is checked for an exact existing name.
    ''' </summary>
    Private Sub TxtName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtName.KeyDown
        If e.KeyCode = Keys.F1 Then
            EntMode = 1
            TxtCusCode.Text = ""
        ElseIf e.KeyCode = Keys.Enter Then
            If Val(TxtName.Text) > 0 Then
                TxtCusCode.Text = TxtName.Text
                TxtCusCode_KeyDown(TxtCusCode, e)
            Else
                If Trim(TxtName.Text) <> "" Then
                    MainForm.rs = New DataTable
                    MainForm.StrSql = New SqlClient.SqlCommand("select distinct rno,cusname,doorno,add1,area,city,cuscode from Customer where isnull(de,'')<>'Y' and cusname = @CusName order by cusname", MainCon)
                    MainForm.StrSql.Parameters.AddWithValue("@CusName", Trim(TxtName.Text))
                    ' A connection whose State is not Closed is closed first, since opening an
                    ' already open SqlConnection throws.
                    If MainForm.StrSql.Connection.State Then MainForm.StrSql.Connection.Close()
                    MainForm.StrSql.Connection.Open()
                    MainForm.RSS = MainForm.StrSql.ExecuteReader
                    ' The duplicate-name question is asked only in new-entry mode; the dialog
                    ' reports the answer through the shared MsgReturn, and "No" sends the user
                    ' back to edit the name.
                    If MainForm.RSS.Read And EntMode = 1 Then
                        MsgReturn = "No"
                        MsgMessage = "Party_Name Already Exists Are You Allow ?"
                        MsgTitle = "R.Ramesh"
                        MsgShow = "2"
                        MsgFocus = "1"
                        FrmMsgBox.ShowDialog()
                        If MsgReturn = "No" Then
                            cusflx.Visible = False
                            TxtName.Focus()
                        Else
                            cusflx.Visible = False
                            TxtCusCode.Focus()
                        End If
                    Else
                        cusflx.Visible = False
                        TxtCusCode.Focus()
                    End If
                Else
                    MsgBox("Invalid Name")
                End If
            End If
        ElseIf e.KeyCode = Keys.Down Then
            ' Down hands focus to the grid in mode 7, where moving through rows previews addresses
            ' and Enter selects.
            EntMode = 7
            cusflx.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            cusflx.Visible = False
        ElseIf e.KeyCode = Keys.Up Then
            cusflx.Visible = False
        End If
    End Sub
    Private Sub TxtName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtName.KeyPress
        ' Upper-cases every typed character; control keys such as Backspace pass through
        ' unchanged.
        e.KeyChar = UCase(Chr(Asc(e.KeyChar)))
    End Sub

    ''' <summary>
    ''' Previews the address of the highlighted row when the grid holds fresh results and the row
    ''' has a name and a positive code. The code box is cleared so a previewed customer is not taken
    ''' as chosen; only Enter in the grid fills it. Appending "" turns database nulls into empty
    ''' text.
    ''' </summary>
    Private Sub cusflx_EnterCell(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cusflx.EnterCell
        Dim RSS As SqlDataReader
        If addressShow = False Then Exit Sub
        With cusflx
            If Trim(.Item(.Row, 1)) <> "" And Val(.Item(.Row, 2)) > 0 Then
                RSS = SKDATA("select * from Customer where cuscode=" & Val(.Item(.Row, 2)), MainCon)
                If RSS.Read Then
                    TxtCo.Text = RSS.Item("cof") & ""
                    TxtDoorNo.Text = RSS.Item("doorno") & ""
                    TxtAddress1.Text = RSS.Item("add1") & ""
                    TxtAddress2.Text = RSS.Item("add2") & ""
                    TxtAddress3.Text = RSS.Item("add3") & ""
                    CboArea.Text = RSS.Item("area") & ""
                    CboCity.Text = RSS.Item("city") & ""
                    TxtPincode.Text = RSS.Item("pincode") & ""
                    TxtPhone.Text = RSS.Item("phone") & ""
                    TxtCellNo.Text = RSS.Item("cell") & ""
                    TxtPanNo.Text = RSS.Item("PanNo") & ""
                    TxtCusCode.Text = ""
                End If
                RSS.Close()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Escape abandons the lookup, clears every customer field and returns to the name in new-entry
    ''' mode. Enter loads the full record of the highlighted row and commits it.
    ''' </summary>
    Private Sub cusflx_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cusflx.KeyDown
        If e.KeyCode = Keys.Escape Then
            EntMode = 1
            TxtCusCode.Text = ""
            TxtCo.Text = ""
            TxtDoorNo.Text = ""
            TxtAddress1.Text = ""
            TxtAddress2.Text = ""
            TxtAddress3.Text = ""
            CboArea.Text = ""
            CboCity.Text = ""
            TxtPincode.Text = ""
            TxtPhone.Text = ""
            TxtCellNo.Text = ""
            TxtPanNo.Text = ""
            TxtName.Text = ""
            cusflx.Visible = False
            TxtName.Focus()
        ElseIf e.KeyCode = Keys.Enter Then
            ' Marking Enter handled keeps the grid from using the key for its own row movement.
            e.Handled = True
            EntMode = 7
            With cusflx
                If Trim(.Item(.Row, 1)) <> "" And Val(.Item(.Row, 2)) > 0 Then
                    MainForm.RSS = SKDATA("select * from Customer where cuscode=" & Val(.Item(.Row, 2)), MainCon)
                    If MainForm.RSS.Read Then
                        TxtCo.Text = MainForm.RSS.Item("cof") & ""
                        TxtDoorNo.Text = MainForm.RSS.Item("doorno") & ""
                        TxtAddress1.Text = MainForm.RSS.Item("add1") & ""
                        TxtAddress2.Text = MainForm.RSS.Item("add2") & ""
                        TxtAddress3.Text = MainForm.RSS.Item("add3") & ""
                        CboArea.Text = MainForm.RSS.Item("area") & ""
                        CboCity.Text = MainForm.RSS.Item("city") & ""
                        TxtPincode.Text = MainForm.RSS.Item("pincode") & ""
                        TxtPhone.Text = MainForm.RSS.Item("phone") & ""
                        TxtCellNo.Text = MainForm.RSS.Item("cell") & ""
                        TxtPanNo.Text = MainForm.RSS.Item("PanNo") & ""
                        Ecuscode = MainForm.RSS.Item("cuscode")
                        ' Setting the name raises TextChanged, which re-queries and shows the grid
                        ' again, so the grid must be hidden after this line, as it is.
                        TxtName.Text = MainForm.RSS.Item("cusname") & ""
                        TxtCusCode.Text = Val(Ecuscode)
                        cusflx.Visible = False
                        TxtPanNo.Focus()
                    End If
                End If
            End With
        End If
    End Sub
    Private Sub cusflx_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cusflx.KeyPress
        ' Swallows every character key so typing while the grid has focus changes nothing; only
        ' the KeyDown keys act there.
        e.Handled = True
    End Sub
    ''' <summary>
    ''' Highlights the code box while it has focus, as the other fields do.
    ''' </summary>
    Private Sub TxtCusCode_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCusCode.Enter
        BackColorSk(sender, 1)
    End Sub
End Class
