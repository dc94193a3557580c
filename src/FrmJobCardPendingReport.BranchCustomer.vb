' Drives the header and customer entry on this form. A new entry resets the form and picks a
' project and cash counter, then chains through the cash-counter and branch key handlers to the
' transaction date. When a lookup returns one row it is selected automatically; otherwise the list
' is dropped open with a simulated F4. Typing in the name box searches customers into the cusflx
' grid, and moving through or confirming a grid row loads that customer's address fields. The
' handlers share addressShow, EntMode and the MainForm command and reader, so the order in which
' they fire matters.
Imports C1.Win.C1FlexGrid
Imports System.Data.SqlClient
Partial Public Class FrmJobCardPendingReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Starts a new entry in add mode (EntMode = 1). There are three project cases: one loaded
    ''' project is selected and the flow jumps straight to the cash counter, none loaded triggers a
    ''' database load, and several open the dropdown for the user to choose.
    ''' </summary>
    Private Sub CmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdAdd.Click
        Call cls()
        DtpTranDate.Value = Now.ToString("dd/MMM/yyyy   hh : mm tt")
        DtpDeliveryDate.Value = Now.ToString("dd/MMM/yyyy   hh : mm tt")
        ' Unchecking leaves a new entry with no delivery date selected until the user ticks it.
        DtpDeliveryDate.Checked = False
        EntMode = 1
        If cboProject.Items.Count = 1 Then
            cboProject.Text = cboProject.Items(0)
            ' Only active cash counters for the current Node_Id are listed, and the first is
            ' preselected before the Enter logic of the cash-counter handler is reused with E1 as
            ' its key arguments.
            CboCashCounter = FillComboBox(CboCashCounter, "select CashCounter Name,CashcounterCode Code from CashCounter where isnull(Active,'')<>'N' and isnull(Node_id,'')='" & Trim(Node_Id) & "'", MainCon, "")
            If CboCashCounter.Items.Count > 0 Then CboCashCounter.Text = CboCashCounter.Items(0)
            Call CboCashCounter_KeyDown(CboCashCounter, E1)
        ElseIf cboProject.Items.Count = 0 Then
            ' For the listed compcode values the project list is limited to ProjectCode 13; every
            ' other company gets all active projects.
            If UCase(Trim(compcode)) = "SRR09" Or UCase(Trim(compcode)) = "SRR13" Or UCase(Trim(compcode)) = "SRR14" Or UCase(Trim(compcode)) = "SRR15" Or UCase(Trim(compcode)) = "SRR16" Or UCase(Trim(compcode)) = "SRR17" Or UCase(Trim(compcode)) = "SRR18" Or UCase(Trim(compcode)) = "SRR19" Or UCase(Trim(compcode)) = "SRR20" Or UCase(Trim(compcode)) = "SRR21" Or UCase(Trim(compcode)) = "SRR22" Or UCase(Trim(compcode)) = "SRR23" Then
                cboProject = FillComboBox(cboProject, "select ProjectName Name,ProjectCode Code from Project where isnull(Active,'')<>'N' and ProjectCode in(13) Order By ProjectCode", MainCon, "")
            Else
                cboProject = FillComboBox(cboProject, "select ProjectName Name,ProjectCode Code from Project where isnull(Active,'')<>'N' Order By ProjectCode", MainCon, "")
            End If
            If cboProject.Items.Count = 1 Then
                cboProject.Text = cboProject.Items(0)
                CboCashCounter = FillComboBox(CboCashCounter, "select CashCounter Name,CashcounterCode Code from CashCounter where isnull(Active,'')<>'N' and isnull(Node_id,'')='" & Trim(Node_Id) & "'", MainCon, "")
                If CboCashCounter.Items.Count > 0 Then CboCashCounter.Text = CboCashCounter.Items(0)
                Call CboCashCounter_KeyDown(CboCashCounter, E1)
            ElseIf cboProject.Items.Count = 0 Then
                ' Leaving here skips the rest of the setup, because nothing can be selected
                ' without an active project.
                MsgBox("Invalid Project")
                Exit Sub
            Else
                ' Focus must come before SendKeys, since F4 opens the dropdown of whichever
                ' control has focus.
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
    ''' On Enter, refuses an empty cash counter and moves on to branch selection. SRR09 and SRR15
    ''' use a multi-branch list; the other companies use a single default-branch rule.
    ''' </summary>
    Private Sub CboCashCounter_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboCashCounter.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Trim(CboCashCounter.Text) <> "" Then
                If UCase(Trim(compcode)) = "SRR09" Or UCase(Trim(compcode)) = "SRR15" Then
                    ' If a branch is already chosen, its Enter handling runs directly and the list
                    ' is not reloaded.
                    If Trim(CboBranch.Text) <> "" Then
                        Call CboBranch_KeyDown(CboBranch, e)
                    ElseIf Trim(CboBranch.Text) = "" Then
                        ' The IN list comes from the MULTYBRANCHCODE parameter text, or from
                        ' Val(DefaultBranch) when that text is blank. For example, text "2,5"
                        ' gives in(2,5), while blank text with DefaultBranch "3" gives in(3).
                        CboBranch = FillComboBox1(CboBranch, "Select Branch Name,BranchCode Code from Branch where isnull(active,'')<>'N' and BranchCode in(" & IIf(Trim(SKPARAMCONTROL("MULTYBRANCHCODE", "ParamText")) = "", Val(DefaultBranch), Trim(SKPARAMCONTROL("MULTYBRANCHCODE", "ParamText"))) & ") ", MainCon, "", 1)
                        CboBranch.Focus()
                        SendKeys.Send("{F4}")
                    End If
                Else
                    ' Reloads only when no branch is entered. A DEFAULTBRANCHCODE value of 0 lists
                    ' all active branches by name; any other value, e.g. 4, lists only branch 4.
                    ' IIf evaluates both query strings, but only the chosen one is used.
                    If Trim(CboBranch.Text) = "" Then CboBranch = FillComboBox(CboBranch, IIf(Val(Trim(SKPARAMCONTROL("DEFAULTBRANCHCODE", "PARAMLONG"))) = 0, "select Branch Name,BranchCode Code from Branch where isnull(active,'')<>'N' order by Branch", "select Branch Name,BranchCode Code,1 Rno from Branch where isnull(active,'')<>'N' and branchcode in(" & Val(Trim(SKPARAMCONTROL("DEFAULTBRANCHCODE", "PARAMLONG"))) & ") order by rno"), MainCon, "")
                    ' With several branches nothing is selected or advanced, so the user must pick
                    ' one and press Enter.
                    If CboBranch.Items.Count > 1 Then
                    ElseIf CboBranch.Items.Count = 1 Then
                        CboBranch.Text = CboBranch.Items(0)
                        ' A single branch is selected and its Enter path runs, carrying the flow
                        ' on to the transaction date.
                        Call CboBranch_KeyDown(CboBranch, E1)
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
    ''' Sets backcolor through late binding on Object, so any control passed here must expose that
    ''' property at run time. Pattern 1 gives Aqua and any other value gives White; Enter handlers
    ''' pass 1 and Leave handlers pass 0 to mark the focused control.
    ''' </summary>
    Public Sub BackColorSk(ByVal Str As Object, ByVal Pattern As Integer)
        If Pattern = 1 Then
            Str.backcolor = Color.Aqua
        Else
            Str.backcolor = Color.White
        End If
    End Sub
    Private Sub CboBranch_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboBranch.Enter
        Call BackColorSk(sender, 1)
    End Sub
    ''' <summary>
    ''' Enter forwards the same key arguments to the transaction-date handler so the chain
    ''' continues. F1 reloads the branch list so the user can choose a different one.
    ''' </summary>
    Private Sub CboBranch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboBranch.KeyDown
        If e.KeyCode = Keys.Enter Then
            DtpTranDate.Focus()
            Call DtptranDate_KeyDown(DtpTranDate, e)
        ElseIf e.KeyCode = Keys.F1 Then
            If UCase(Trim(compcode)) = "SRR09" Or UCase(Trim(compcode)) = "SRR15" Then
                ' On F1, SRR09 and SRR15 see every active branch, not just the MULTYBRANCHCODE
                ' subset used on Enter.
                CboBranch = FillComboBox1(CboBranch, "select Branch Name,BranchCode Code from Branch where isnull(Active,'')<>'N' ", MainCon, "", 1)
                CboBranch.Focus()
                SendKeys.Send("{F4}")
            Else
                ' The default branch gets Rno 0 and the rest get Rno 1, so ordering by rno lists
                ' it first. With value 4, branch 4 comes first and the others follow; with value
                ' 0, all branches get Rno 0 and are ordered by name.
                CboBranch = FillComboBox(CboBranch, IIf(Val(Trim(SKPARAMCONTROL("DEFAULTBRANCHCODE", "PARAMLONG"))) = 0, "select Branch Name,BranchCode Code,0 Rno from Branch where isnull(active,'')<>'N' order by Branch", "select Branch Name,BranchCode Code,0 Rno from Branch where isnull(active,'')<>'N' and branchcode in(" & Val(Trim(SKPARAMCONTROL("DEFAULTBRANCHCODE", "PARAMLONG"))) & ") union select Branch Name,BranchCode Code,1 Rno from Branch where isnull(active,'')<>'N' and branchcode not in(" & Val(Trim(SKPARAMCONTROL("DEFAULTBRANCHCODE", "PARAMLONG"))) & ") order by rno"), MainCon, "")
                If CboBranch.Items.Count > 1 Then
                ElseIf CboBranch.Items.Count = 1 Then
                    ' Unlike the Enter path, a single branch here is only selected, and focus does
                    ' not advance.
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


    Private Sub TxtName_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtName.Leave
        BackColorSk(eventSender, 0)
    End Sub

    Private Sub TxtName_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtName.Enter
        BackColorSk(eventSender, 1)
    End Sub

    ''' <summary>
    ''' Runs on every text change and opens its own connection each time. The grid is placed at
    ''' fixed coordinates and made visible before the length check.
    ''' </summary>
    Private Sub TxtName_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtName.TextChanged
        Dim cn As New SqlConnection
        Dim SqlS As String = ""
        Dim Da As SqlDataAdapter
        Dim Ds As DataSet
        cn.ConnectionString = MainStr
        cn.Open()
        ' addressShow stays False until the rebind finishes, so cusflx_EnterCell loads no address
        ' while the grid is being refilled or holds no new search.
        addressShow = False
        With cusflx
            .Visible = True
            .Left = 13
            .Top = 83
            .Width = 950
            .Height = 255
            ' With one character or less, no query runs and the grid keeps its previous rows, but
            ' addressShow stays False.
            If Len(Trim(TxtName.Text)) > 1 Then
                ' Matches the text as a prefix of the name, cell, phone or code, leaving out
                ' VENDOR rows and rows whose de is 'Y'. For example, "98" finds every customer
                ' whose cell starts with 98.
                SqlS = "select distinct rno,cusname,cuscode,isnull(Cell,'') Cell, isnull(Phone,'') Phone,isnull(doorno,'')+ ' ' + isnull(add1,'')+ ' ' + isnull(area,'')+ ' ' + isnull(city,'') Address from Customer where isnull(Category,'')<>'VENDOR' and  isnull(de,'')<>'Y' and (cusname like @Name + '%' or Cell like @Name + '%' or phone like @Name + '%' or cuscode like @Name + '%') order by cusname"
                Da = New SqlDataAdapter(SqlS, cn)
                Da.SelectCommand.Parameters.AddWithValue("@Name", Trim(TxtName.Text))
                Ds = New DataSet
                Da.Fill(Ds, "SKCUSREPO" & Node_Id)
                ' Clearing the data source first makes the grid rebuild its columns from the new
                ' table.
                .DataSource = Nothing
                .DataSource = Ds.Tables("SKCUSREPO" & Node_Id)
                .Refresh()
                ' These indices, and the columns read in cusflx_EnterCell and cusflx_KeyDown (1 as
                ' name, 2 as code), assume the grid columns follow the SELECT list order.
                .Cols(0).Visible = False
                .Cols(1).Width = 250
                .Cols(2).Width = 130
                .Cols(3).Width = 120
                .Cols(4).Width = 120
                .Cols(5).Width = 500
                addressShow = True
            End If
        End With
        cn.Close()
    End Sub

    ''' <summary>
    ''' F1 returns to add mode. Enter decides between code lookup and an exact name check. Down
    ''' moves into the grid in mode 7, and Escape or Up hides the grid.
    ''' </summary>
    Private Sub TxtName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtName.KeyDown
        If e.KeyCode = Keys.F1 Then
            EntMode = 1
            TxtCusCode.Text = ""
        ElseIf e.KeyCode = Keys.Enter Then
            ' Val reads leading digits, so "1024" goes to the code handler, and so does "12AB"
            ' (Val 12), with the whole text copied as the code.
            If Val(TxtName.Text) > 0 Then
                TxtCusCode.Text = TxtName.Text
                Call TxtCusCode_KeyDown(TxtCusCode, e)
            ElseIf Trim(TxtName.Text) <> "" Then
                MainForm.rs = New DataTable
                MainForm.StrSql = New SqlCommand("select distinct rno,cusname,doorno,add1,area,city,cuscode from Customer where isnull(de,'')<>'Y' and cusname = @Name order by cusname", MainCon)
                MainForm.StrSql.Parameters.AddWithValue("@Name", Trim(TxtName.Text))
                ' The shared command's connection is closed first if it is not in state 0, so the
                ' following Open does not fail on a connection that is already open.
                If MainForm.StrSql.Connection.State <> 0 Then MainForm.StrSql.Connection.Close()
                MainForm.StrSql.Connection.Open()
                MainForm.RSS = MainForm.StrSql.ExecuteReader
                ' A duplicate-name prompt appears only in add mode. MsgReturn is preset to "No",
                ' so it stays "No" unless FrmMsgBox changes it, and "No" sends focus back to the
                ' name.
                If MainForm.RSS.Read And EntMode = 1 Then
                    MsgReturn = "No" : MsgMessage = "Party_Name Already Exists Are You Allow ?" : MsgTitle = "K.Raman" : MsgShow = "2" : MsgFocus = "1"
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
                ' This reader is shared through MainForm, so it must be closed before another
                ' handler executes a command on MainCon.
                MainForm.RSS.Close()
            Else
                MsgBox("Invalid Name")
            End If
        ElseIf e.KeyCode = Keys.Down Then
            EntMode = 7
            cusflx.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            cusflx.Visible = False
        ElseIf e.KeyCode = Keys.Up Then
            cusflx.Visible = False
        End If
    End Sub

    Private Sub TxtName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtName.KeyPress
        ' Uppercases each typed character, so both the search and the exact-name check see
        ' uppercase input.
        e.KeyChar = UCase(Chr(Asc(e.KeyChar)))
    End Sub


    ''' <summary>
    ''' Moving between grid rows previews the row's address but clears TxtCusCode, so a customer is
    ''' taken only when Enter is pressed in the grid.
    ''' </summary>
    Private Sub cusflx_EnterCell(ByVal sender As Object, ByVal e As System.EventArgs) Handles cusflx.EnterCell
        If addressShow = False Then Exit Sub
        Dim RSS As SqlDataReader
        With cusflx
            ' Rows with an empty name or a code not above 0 are skipped, so blank rows issue no
            ' query.
            If Trim(.Item(.Row, 1)) <> "" And Val(.Item(.Row, 2)) > 0 Then
                RSS = SKDATA("select * from Customer where cuscode=" & Val(.Item(.Row, 2)), MainCon)
                If RSS.Read Then
                    ' Appending "" turns DBNull columns into empty strings before they are
                    ' assigned to Text.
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
    ''' Escape abandons the search, clears every customer field and returns to add mode. Enter
    ''' commits the selected row as the customer.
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
            ' Marking Enter handled stops the grid's own Enter handling from moving the row before
            ' it is read.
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
                        ' Ecuscode and TxtCusCode hold the chosen code, and together with EntMode
                        ' 7 they mark an existing customer; focus then skips ahead to the PAN
                        ' field.
                        Ecuscode = MainForm.RSS.Item("cuscode")
                        TxtName.Text = MainForm.RSS.Item("cusname") & ""
                        TxtCusCode.Text = Val(Ecuscode)
                        .Visible = False
                        TxtPanNo.Focus()
                    End If
                    MainForm.RSS.Close()
                End If
            End With
        End If
    End Sub

    Private Sub cusflx_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cusflx.KeyPress
        ' Swallowing key presses keeps typing in the grid from editing the search results.
        e.Handled = True
    End Sub

    Private Sub TxtCusCode_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCusCode.Enter
        BackColorSk(sender, 1)
    End Sub
End Class
