' Drives keyboard-first entry of the header of a job card status record: choosing project, cash
' counter and branch, then finding or entering the customer. CmdAdd_Click resets the form and
' starts a chain in which each combo's Enter handler is called directly to fill or auto-select the
' next combo and move focus onward, down to DtptranDate_KeyDown. TxtName drives an incremental
' customer search shown in the cusflx grid, and moving or pressing Enter in that grid copies the
' chosen customer's stored details into the address fields. EntMode is shared across these
' handlers: 1 marks a new entry and 7 marks browsing or picking an existing customer. addressShow
' stops cusflx_EnterCell from loading details while the grid is being rebound.
Imports System.Data.SqlClient
Partial Public Class FrmJobCardStatus
    Inherits System.Windows.Forms.Form

    Private Sub CmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdAdd.Click
        ' Clears the form before setting defaults, so the dates and EntMode below are not wiped by
        ' cls.
        cls()
        DtpTranDate.Value = Now.ToString("dd/MMM/yyyy   hh : mm tt")
        DtpDeliveryDate.Value = Now.ToString("dd/MMM/yyyy   hh : mm tt")
        ' Leaves the delivery date unchecked, so a new entry starts with no delivery date chosen.
        DtpDeliveryDate.Checked = False
        EntMode = 1
        ' With exactly one project loaded, it is picked without asking and its cash counters are
        ' loaded. With none loaded, the list is fetched first and the same count test is repeated.
        ' With two or more, the dropdown is opened with F4 for the user to choose.
        If cboProject.Items.Count = 1 Then
            cboProject.Text = cboProject.Items.Item(0)
            ' Lists only the active cash counters of the current Node_Id and selects the first
            ' one, if any.
            CboCashCounter = FillComboBox(CboCashCounter, "select CashCounter Name,CashcounterCode Code from CashCounter where isnull(Active,'')<>'N' and isnull(Node_id,'')='" & Trim(Node_Id) & "'", MainCon, "")
            If CboCashCounter.Items.Count() > 0 Then
                CboCashCounter.Text = CboCashCounter.Items.Item(0)
            End If
            ' Calls the cash counter key handler directly to move on to branch selection; it acts
            ' only if the passed arguments carry the Enter key.
            CboCashCounter_KeyDown(CboCashCounter, E1)
        ElseIf cboProject.Items.Count = 0 Then
            cboProject = FillComboBox(cboProject, "select ProjectName Name,ProjectCode Code from Project where isnull(Active,'')<>'N' Order By ProjectCode", MainCon, "")
            If cboProject.Items.Count = 1 Then
                cboProject.Text = cboProject.Items.Item(0)
                CboCashCounter = FillComboBox(CboCashCounter, "select CashCounter Name,CashcounterCode Code from CashCounter where isnull(Active,'')<>'N' and isnull(Node_id,'')='" & Trim(Node_Id) & "'", MainCon, "")
                If CboCashCounter.Items.Count() > 0 Then
                    CboCashCounter.Text = CboCashCounter.Items.Item(0)
                End If
                CboCashCounter_KeyDown(CboCashCounter, E1)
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
    Private Sub CboCashCounter_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboCashCounter.Enter
        BackColorSk(sender, 1)
    End Sub
    ''' <summary>
    ''' Enter on the cash counter picks how the branch list is built. For the two listed compcode
    ''' values, the MULTYBRANCHCODE parameter gives the list of codes, with DefaultBranch used when
    ''' that parameter is blank. For other values, an empty branch combo is filled either with every
    ''' active branch or only with the DEFAULTBRANCHCODE branch.
    ''' </summary>
    Private Sub CboCashCounter_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboCashCounter.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Trim(CboCashCounter.Text) <> "" Then
                If (UCase(Trim(compcode)) = "SRR09") Or (UCase(Trim(compcode)) = "SRR15") Then
                    If Trim(CboBranch.Text) <> "" Then
                        ' A branch already chosen skips the lookup and passes the same Enter on,
                        ' which moves focus to the transaction date.
                        CboBranch_KeyDown(CboBranch, e)
                    ElseIf Trim(CboBranch.Text) = "" Then
                        CboBranch = FillComboBox1(CboBranch, "Select Branch Name,BranchCode Code from Branch where isnull(active,'')<>'N' and BranchCode in(" & IIf(Trim(SKPARAMCONTROL("MULTYBRANCHCODE", "ParamText")) = "", Val(DefaultBranch), Trim(SKPARAMCONTROL("MULTYBRANCHCODE", "ParamText"))) & ") ", MainCon, "", 1)
                        CboBranch.Focus()
                        SendKeys.Send("{F4}")
                    End If
                Else
                    If Trim(CboBranch.Text) = "" Then
                        ' A DEFAULTBRANCHCODE of 0 means no default, so all active branches are
                        ' listed by name. For example, a value of 5 lists only branch 5.
                        CboBranch = FillComboBox(CboBranch, IIf(Val(Trim(SKPARAMCONTROL("DEFAULTBRANCHCODE", "PARAMLONG"))) = 0, "select Branch Name,BranchCode Code from Branch where isnull(active,'')<>'N' order by Branch", "select Branch Name,BranchCode Code,1 Rno from Branch where isnull(active,'')<>'N' and branchcode in(" & Val(Trim(SKPARAMCONTROL("DEFAULTBRANCHCODE", "PARAMLONG"))) & ") order by rno"), MainCon, "")
                    End If
                    ' Two or more branches are left for the user to pick. Exactly one is selected
                    ' and the chain continues, and none gives a message.
                    If CboBranch.Items.Count() > 1 Then
                    ElseIf CboBranch.Items.Count() = 1 Then
                        CboBranch.Text = CboBranch.Items.Item(0)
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
        Else
        End If
    End Sub
    ''' <summary>
    ''' Colours the control passed in through late binding: Pattern 1 gives the aqua focus
    ''' highlight, and any other value restores white. Each Enter/Leave handler pair below uses it.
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
    ''' Enter moves on to the transaction date and hands it the same key arguments. F1 reloads the
    ''' full branch list so a branch other than the preset one can be chosen.
    ''' </summary>
    Private Sub CboBranch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboBranch.KeyDown
        If e.KeyCode = Keys.Enter Then
            DtpTranDate.Focus()
            DtptranDate_KeyDown(DtpTranDate, e)
        ElseIf e.KeyCode = Keys.F1 Then
            If (UCase(Trim(compcode)) = "SRR09") Or (UCase(Trim(compcode)) = "SRR15") Then
                CboBranch = FillComboBox1(CboBranch, "select Branch Name,BranchCode Code from Branch where isnull(Active,'')<>'N' ", MainCon, "", 1)
                CboBranch.Focus()
                SendKeys.Send("{F4}")
            Else
                ' With a default branch set, the union tags that branch Rno 0 and every other
                ' active branch Rno 1, and ordering by rno puts the default first. For example, a
                ' DEFAULTBRANCHCODE of 5 lists branch 5, then the rest.
                CboBranch = FillComboBox(CboBranch, IIf(Val(Trim(SKPARAMCONTROL("DEFAULTBRANCHCODE", "PARAMLONG"))) = 0, "select Branch Name,BranchCode Code,0 Rno from Branch where isnull(active,'')<>'N' order by Branch", "select Branch Name,BranchCode Code,0 Rno from Branch where isnull(active,'')<>'N' and branchcode in(" & Val(Trim(SKPARAMCONTROL("DEFAULTBRANCHCODE", "PARAMLONG"))) & ") union " & "select Branch Name,BranchCode Code,1 Rno from Branch where isnull(active,'')<>'N' and branchcode not in(" & Val(Trim(SKPARAMCONTROL("DEFAULTBRANCHCODE", "PARAMLONG"))) & ") order by rno"), MainCon, "")
                If CboBranch.Items.Count() > 1 Then
                ElseIf CboBranch.Items.Count() = 1 Then
                    CboBranch.Text = CboBranch.Items.Item(0)
                Else
                    MsgBox("Please Create Branch")
                End If
            End If
        Else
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
    Private Sub TxtName_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtName.Leave
        BackColorSk(eventSender, 0)
    End Sub
    Private Sub TxtName_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtName.Enter
        BackColorSk(eventSender, 1)
    End Sub
    ''' <summary>
    ''' Reruns the customer search on every text change and shows the grid at a fixed place and
    ''' size, even when no search runs.
    ''' </summary>
    Private Sub TxtName_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtName.TextChanged
        Dim con As SqlClient.SqlConnection = New SqlClient.SqlConnection()
        Dim da As SqlClient.SqlDataAdapter
        Dim ds As DataSet
        Dim Strsql As String
        con.ConnectionString = MainStr
        con.Open()
        Strsql = ""
        ' addressShow stays False while the grid is rebound, so EnterCell events raised by the new
        ' data source do not load a customer's address.
        addressShow = False
        cusflx.Visible = True
        cusflx.Left = 13
        cusflx.Top = 83
        cusflx.Width = 950
        cusflx.Height = 255
        ' Searches only from two characters on. The text becomes a prefix pattern, so "AB" matches
        ' names, cell numbers, phone numbers or codes starting with AB. VENDOR-category rows and
        ' rows with de set to Y are left out.
        If Len(Trim(TxtName.Text)) > 1 Then
            Strsql = "select distinct rno,cusname,cuscode,isnull(Cell,'') Cell, isnull(Phone,'') Phone,isnull(doorno,'')+ ' ' + isnull(add1,'')+ ' ' + isnull(area,'')+ ' ' + isnull(city,'') Address from Customer where isnull(Category,'')<>'VENDOR' and  isnull(de,'')<>'Y' and (cusname like @Name or Cell like @Name or phone like @Name or cuscode like @Name) order by cusname"
            da = New SqlClient.SqlDataAdapter(Strsql, con)
            da.SelectCommand.Parameters.AddWithValue("@Name", Trim(TxtName.Text) & "%")
            ds = New DataSet
            Try
                da.Fill(ds, "SKCUSREPO" & Node_Id)
            Finally
                con.Close()
            End Try
            cusflx.DataSource = Nothing
            cusflx.DataSource = ds.Tables("SKCUSREPO" & Node_Id)
            cusflx.Refresh()
            ' Hides rno. The widths that follow fit name, code, cell, phone and the joined
            ' address, in the query's column order.
            cusflx.Cols(0).Visible = False
            cusflx.Cols(1).Width = 250
            cusflx.Cols(2).Width = 130
            cusflx.Cols(3).Width = 120
            cusflx.Cols(4).Width = 120
            cusflx.Cols(5).Width = 500
            addressShow = True
        Else
        End If
        ' Closes the connection on the path where no search ran, since the Finally block covers
        ' only the search path.
        con.Close()
    End Sub
    Private Sub TxtName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtName.KeyDown
        ' F1 starts a new customer entry by setting EntMode back to 1 and clearing the code.
        If e.KeyCode = Keys.F1 Then
            EntMode = 1
            TxtCusCode.Text = ""
        ElseIf e.KeyCode = Keys.Enter Then
            ' A numeric entry is treated as a customer code: "123" is copied to TxtCusCode and
            ' handled as if Enter were pressed there. Val reads leading digits, so "12AB" also
            ' counts as code 12.
            If Val(TxtName.Text) > 0 Then
                TxtCusCode.Text = TxtName.Text
                TxtCusCode_KeyDown(TxtCusCode, e)
            Else
                If Trim(TxtName.Text) <> "" Then
                    MainForm.rs = New DataTable
                    ' Checks for an exact name match. Only in new-entry mode (EntMode 1) does a
                    ' match raise the duplicate-name question.
                    MainForm.StrSql = New SqlClient.SqlCommand("select distinct rno,cusname,doorno,add1,area,city,cuscode from Customer where isnull(de,'')<>'Y' and cusname = @Name order by cusname", MainCon)
                    MainForm.StrSql.Parameters.AddWithValue("@Name", Trim(TxtName.Text))
                    If MainForm.StrSql.Connection.State <> ConnectionState.Closed Then
                        MainForm.StrSql.Connection.Close()
                    End If
                    MainForm.StrSql.Connection.Open()
                    MainForm.RSS = MainForm.StrSql.ExecuteReader
                    If MainForm.RSS.Read And EntMode = 1 Then
                        ' MsgReturn is preset to "No", so it counts as No unless the dialog sets
                        ' another value.
                        MsgReturn = "No"
                        MsgMessage = "Party_Name Already Exists Are You Allow ?"
                        MsgTitle = "M.Ravi"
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
            ' The Down key sets EntMode 7 for browsing and moves focus into the results grid.
            EntMode = 7
            cusflx.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            cusflx.Visible = False
        ElseIf e.KeyCode = Keys.Up Then
            cusflx.Visible = False
        End If
    End Sub
    Private Sub TxtName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtName.KeyPress
        ' Turns each typed character into upper case, so searches and the exact-name check use
        ' upper-case text.
        e.KeyChar = UCase(Chr(Asc(e.KeyChar)))
    End Sub
    ''' <summary>
    ''' Previews the address of the grid row the cursor lands on. Column 1 holds the name and column
    ''' 2 the code, and rows with a blank name or a code of 0 or less are skipped.
    ''' </summary>
    Private Sub cusflx_EnterCell(ByVal sender As Object, ByVal e As System.EventArgs) Handles cusflx.EnterCell
        Dim RSS As SqlClient.SqlDataReader
        If addressShow = False Then
            Exit Sub
        End If
        With cusflx
            If Trim(.Item(.Row, 1)) <> "" And Val(.Item(.Row, 2)) > 0 Then
                RSS = SKDATA("select * from Customer where cuscode=" & Val(.Item(.Row, 2)) & "", MainCon)
                If RSS.Read Then
                    TxtCo.Text = RSS("cof") & ""
                    TxtDoorNo.Text = RSS("doorno") & ""
                    TxtAddress1.Text = RSS("add1") & ""
                    TxtAddress2.Text = RSS("add2") & ""
                    TxtAddress3.Text = RSS("add3") & ""
                    CboArea.Text = RSS("area") & ""
                    CboCity.Text = RSS("city") & ""
                    TxtPincode.Text = RSS("pincode") & ""
                    TxtPhone.Text = RSS("phone") & ""
                    TxtCellNo.Text = RSS("cell") & ""
                    TxtPanNo.Text = RSS("PanNo") & ""
                    ' Clears the code so that a previewed row is not yet a chosen customer; only
                    ' Enter in the grid sets the code.
                    TxtCusCode.Text = ""
                End If
                RSS.Close()
            End If
        End With
    End Sub

    Private Sub cusflx_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cusflx.KeyDown
        ' Escape drops the selection: all customer fields are cleared, EntMode goes back to 1 and
        ' focus returns to the name box.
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
            ' Marks Enter as handled so the grid does not also apply its own Enter behaviour.
            e.Handled = True
            EntMode = 7
            With cusflx
                If Trim(.Item(.Row, 1)) <> "" And Val(.Item(.Row, 2)) > 0 Then
                    MainForm.RSS = SKDATA("select * from Customer where cuscode=" & Val(.Item(.Row, 2)) & "", MainCon)
                    If MainForm.RSS.Read Then
                        TxtCo.Text = MainForm.RSS("cof") & ""
                        TxtDoorNo.Text = MainForm.RSS("doorno") & ""
                        TxtAddress1.Text = MainForm.RSS("add1") & ""
                        TxtAddress2.Text = MainForm.RSS("add2") & ""
                        TxtAddress3.Text = MainForm.RSS("add3") & ""
                        CboArea.Text = MainForm.RSS("area") & ""
                        CboCity.Text = MainForm.RSS("city") & ""
                        TxtPincode.Text = MainForm.RSS("pincode") & ""
                        TxtPhone.Text = MainForm.RSS("phone") & ""
                        TxtCellNo.Text = MainForm.RSS("cell") & ""
                        TxtPanNo.Text = MainForm.RSS("PanNo") & ""
                        ' Besides the address fields, this fills Ecuscode, the name and the code
                        ' box, marking an existing customer as chosen. Focus then skips ahead to
                        ' the PAN field.
                        Ecuscode = MainForm.RSS("cuscode")
                        TxtName.Text = MainForm.RSS("cusname") & ""
                        TxtCusCode.Text = Val(Ecuscode)
                        .Visible = False
                        TxtPanNo.Focus()
                    End If
                End If
            End With
        Else
        End If
    End Sub
    Private Sub cusflx_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cusflx.KeyPress
        ' Drops every typed character, so typing in the grid never edits a cell; only KeyDown keys
        ' act here.
        e.Handled = True
    End Sub

    Private Sub TxtCusCode_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCusCode.Enter
        BackColorSk(sender, 1)
    End Sub
End Class
