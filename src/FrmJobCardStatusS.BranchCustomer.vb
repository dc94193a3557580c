' Handles keyboard-driven entry of the project, cash counter, branch and customer fields on the
' job card form. CmdAdd_Click resets the form and walks focus from project to cash counter to
' branch, and each combo's Enter handler calls the next one so a single keystroke can cascade.
' Typing in TxtName fills the cusflx grid with matching customers. Moving through the grid
' previews the address, and Enter in the grid commits the customer. The addressShow flag, EntMode
' and the shared MainForm reader are state that these handlers pass between each other.
Imports System.IO.Directory
Imports System.IO.File
Imports System.Data.SqlClient
Imports C1.Win.C1FlexGrid
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class FrmJobCardStatusS
    Inherits System.Windows.Forms.Form

    Private Sub CmdAdd_Click(sender As Object, e As EventArgs) Handles CmdAdd.Click
        cls()
        ' The value is built from a string with no seconds, so the date is truncated to the
        ' minute, for example 10:42:37 becomes 10:42:00.
        DtpTranDate.Value = Now.ToString("dd/MMM/yyyy   hh : mm tt")
        DtpDeliveryDate.Value = Now.ToString("dd/MMM/yyyy   hh : mm tt")
        DtpDeliveryDate.Checked = False
        ' EntMode 1 marks a new entry, and TxtName_KeyDown uses it to decide whether to warn about
        ' a duplicate name.
        EntMode = 1 'NEW
        ' With exactly one project there is nothing to choose, so it is selected and the cash
        ' counters for this Node_Id are loaded at once. An empty list is filled first and then
        ' goes through the same test, and a longer list is dropped open for the user.
        If cboProject.Items.Count = 1 Then
            cboProject.Text = cboProject.Items(0)
            CboCashCounter = FillComboBox(CboCashCounter, "select CashCounter Name,CashcounterCode Code from CashCounter where isnull(Active,'')<>'N' and isnull(Node_id,'')='" & Trim(Node_Id) & "'", MainCon, "")
            If CboCashCounter.Items.Count > 0 Then CboCashCounter.Text = CboCashCounter.Items(0)
            ' The cascade only continues if E1 carries the Enter key, because
            ' CboCashCounter_KeyDown ignores every other key.
            CboCashCounter_KeyDown(CboCashCounter, E1)
        ElseIf cboProject.Items.Count = 0 Then
            cboProject = FillComboBox(cboProject, "select ProjectName Name,ProjectCode Code from Project where isnull(Active,'')<>'N' Order By ProjectCode", MainCon, "")
            If cboProject.Items.Count = 1 Then
                cboProject.Text = cboProject.Items(0)
                CboCashCounter = FillComboBox(CboCashCounter, "select CashCounter Name,CashcounterCode Code from CashCounter where isnull(Active,'')<>'N' and isnull(Node_id,'')='" & Trim(Node_Id) & "'", MainCon, "")
                If CboCashCounter.Items.Count > 0 Then CboCashCounter.Text = CboCashCounter.Items(0)
                CboCashCounter_KeyDown(CboCashCounter, E1)
            ElseIf cboProject.Items.Count = 0 Then
                MsgBox("Invalid Project")
                Exit Sub
            Else
                cboProject.Focus()
                ' Sending F4 opens the dropdown of the focused combo so the user can pick with the
                ' keyboard.
                SendKeys.Send("{F4}")
            End If
        Else
            cboProject.Focus()
            SendKeys.Send("{F4}")
        End If
    End Sub

    Private Sub CboCashCounter_Enter(sender As Object, e As EventArgs) Handles CboCashCounter.Enter
        ' BackColorSk with pattern 1 highlights the control while it has focus, and the matching
        ' Leave handler sets pattern 0 to restore white.
        BackColorSk(sender, 1)
    End Sub
    ''' <summary>
    ''' On Enter this validates the cash counter and then prepares the branch combo. The way the
    ''' branch list is built depends on compcode.
    ''' </summary>
    Private Sub CboCashCounter_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboCashCounter.KeyDown
        If e.KeyCode = 13 Then
            If Trim(CboCashCounter.Text) <> "" Then
                ' For these two company codes the branch list is limited to the comma list in the
                ' MULTYBRANCHCODE parameter text. When that text is blank, the IN clause falls
                ' back to Val(DefaultBranch).
                If UCase(Trim(compcode)) = "SRR09" Or UCase(Trim(compcode)) = "SRR15" Then
                    If Trim(CboBranch.Text) <> "" Then
                        ' If a branch is already chosen, the list is not reloaded and focus moves
                        ' straight on.
                        CboBranch_KeyDown(CboBranch, e)
                    ElseIf Trim(CboBranch.Text) = "" Then
                        CboBranch = FillComboBox1(CboBranch, "Select Branch Name,BranchCode Code from Branch where isnull(active,'')<>'N' and BranchCode in(" & IIf(Trim(SKPARAMCONTROL("MULTYBRANCHCODE", "ParamText")) = "", Val(DefaultBranch), Trim(SKPARAMCONTROL("MULTYBRANCHCODE", "ParamText"))) & ") ", MainCon, "", 1)
                        CboBranch.Focus()
                        SendKeys.Send("{F4}")
                    End If
                Else
                    ' The DEFAULTBRANCHCODE parameter is read through Val, so a blank or
                    ' non-numeric value gives 0 and loads every active branch ordered by name. A
                    ' value such as 3 loads only branch 3. When the branch text is already filled
                    ' the list is not refilled, and the count below tests the existing items.
                    If Trim(CboBranch.Text) = "" Then CboBranch = FillComboBox(CboBranch, IIf(Val(Trim(SKPARAMCONTROL("DEFAULTBRANCHCODE", "PARAMLONG"))) = 0, "select Branch Name,BranchCode Code from Branch where isnull(active,'')<>'N' order by Branch", "select Branch Name,BranchCode Code,1 Rno from Branch where isnull(active,'')<>'N' and branchcode in(" & Val(Trim(SKPARAMCONTROL("DEFAULTBRANCHCODE", "PARAMLONG"))) & ") order by rno"), MainCon, "")
                    ' With more than one branch the user must pick one, so nothing is done here.
                    If CboBranch.Items.Count > 1 Then
                    ElseIf CboBranch.Items.Count = 1 Then
                        CboBranch.Text = CboBranch.Items(0)
                        ' A single branch is selected and Enter is passed on so focus continues to
                        ' the transaction date.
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
    ''' Sets BackColor through late binding on Object, so it works for any control that has that
    ''' property. Pattern 1 gives aqua and any other value gives white.
    ''' </summary>
    Public Sub BackColorSk(ByVal [Str] As Object, ByVal Pattern As Integer)
        If Pattern = 1 Then
            [Str].backcolor = System.Drawing.Color.Aqua
        Else
            [Str].backcolor = System.Drawing.Color.White
        End If
    End Sub

    Private Sub CboBranch_Enter(sender As Object, e As EventArgs) Handles CboBranch.Enter
        BackColorSk(sender, 1)
    End Sub

    ''' <summary>
    ''' Enter moves on to the transaction date and forwards the same key arguments to its handler.
    ''' Key code 112 (F1) reloads the full branch list.
    ''' </summary>
    Private Sub CboBranch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboBranch.KeyDown
        If e.KeyCode = 13 Then
            DtpTranDate.Focus()
            DtptranDate_KeyDown(DtpTranDate, e)
        ElseIf e.KeyCode = 112 Then
            If UCase(Trim(compcode)) = "SRR09" Or UCase(Trim(compcode)) = "SRR15" Then
                CboBranch = FillComboBox1(CboBranch, "select Branch Name,BranchCode Code from Branch where isnull(Active,'')<>'N' ", MainCon, "", 1)
                CboBranch.Focus()
                SendKeys.Send("{F4}")
            Else
                ' When a default branch is configured, the union gives it Rno 0 and every other
                ' active branch Rno 1. Ordering by rno puts the default first, for example branch
                ' 3 first and then the rest.
                CboBranch = FillComboBox(CboBranch, IIf(Val(Trim(SKPARAMCONTROL("DEFAULTBRANCHCODE", "PARAMLONG"))) = 0, "select Branch Name,BranchCode Code,0 Rno from Branch where isnull(active,'')<>'N' order by Branch", "select Branch Name,BranchCode Code,0 Rno from Branch where isnull(active,'')<>'N' and branchcode in(" & Val(Trim(SKPARAMCONTROL("DEFAULTBRANCHCODE", "PARAMLONG"))) & ") union select Branch Name,BranchCode Code,1 Rno from Branch where isnull(active,'')<>'N' and branchcode not in(" & Val(Trim(SKPARAMCONTROL("DEFAULTBRANCHCODE", "PARAMLONG"))) & ") order by rno"), MainCon, "")
                If CboBranch.Items.Count > 1 Then
                ElseIf CboBranch.Items.Count = 1 Then
                    CboBranch.Text = CboBranch.Items(0)
                Else
                    MsgBox("Please Create Branch")
                End If
            End If
        Else
        End If
    End Sub

    Private Sub CboBranch_Leave(sender As Object, e As EventArgs) Handles CboBranch.Leave
        BackColorSk(sender, 0)
    End Sub

    Private Sub CboCashCounter_Leave(sender As Object, e As EventArgs) Handles CboCashCounter.Leave
        BackColorSk(sender, 0)
    End Sub

    Private Sub cboProject_Leave(sender As Object, e As EventArgs) Handles cboProject.Leave
        BackColorSk(sender, 0)
    End Sub

    Private Sub TxtName_Leave(eventSender As System.Object, eventArgs As _
    System.EventArgs) Handles TxtName.Leave
        BackColorSk(eventSender, 0)
    End Sub
    Private Sub TxtName_Enter(eventSender As System.Object, eventArgs As System.EventArgs) Handles TxtName.Enter
        BackColorSk(eventSender, 1)
    End Sub

    ''' <summary>
    ''' Runs on every text change and opens a new connection each time. Matches are searched only
    ''' when the trimmed text has at least two characters, so a single letter does not load a large
    ''' list.
    ''' </summary>
    Private Sub TxtName_TextChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles TxtName.TextChanged
        Dim con As New SqlConnection
        Dim Strsql As String = ""
        Dim Da As SqlDataAdapter
        Dim Ds As DataSet
        con.ConnectionString = MainStr
        con.Open()
        ' Cleared while the grid is rebound so that cusflx_EnterCell does not look up customers
        ' for rows that are in the middle of changing.
        addressShow = False
        With cusflx
            .Visible = True
            .Left = 13
            .Top = 83
            .Width = 950
            .Height = 255
            If Len(Trim(TxtName.Text)) > 1 Then
                ' The text is a prefix matched against name, cell, phone and code. Vendors and
                ' rows with de = 'Y' are excluded. The value is passed as a parameter rather than
                ' joined into the SQL.
                Strsql = "select distinct rno,cusname,cuscode,isnull(Cell,'') Cell, isnull(Phone,'') Phone,isnull(doorno,'')+ ' ' + isnull(add1,'')+ ' ' + isnull(area,'')+ ' ' + isnull(city,'') Address from Customer where isnull(Category,'')<>'VENDOR' and  isnull(de,'')<>'Y' and (cusname like @Name + '%' or Cell like @Name + '%' or phone like @Name + '%' or cuscode like @Name + '%') order by cusname"
                Da = New SqlDataAdapter(Strsql, con)
                Da.SelectCommand.Parameters.AddWithValue("@Name", Trim(TxtName.Text))
                Ds = New DataSet
                Try
                    Da.Fill(Ds, "SKCUSREPO" & Node_Id)
                Finally
                    con.Close()
                End Try
                ' Clearing DataSource first forces the grid to rebuild its columns from the new
                ' table.
                .DataSource = Nothing
                .DataSource = Ds.Tables("SKCUSREPO" & Node_Id)
                .Refresh()
                ' The column indexes follow the select list order: 0 rno (hidden), 1 cusname, 2
                ' cuscode, 3 Cell, 4 Phone, 5 Address. The grid handlers read the name and code
                ' from columns 1 and 2.
                .Cols(0).Visible = False
                .Cols(1).Width = 250
                .Cols(2).Width = 130
                .Cols(3).Width = 120
                .Cols(4).Width = 120
                .Cols(5).Width = 500
                ' Set only after a successful fill. For text shorter than two characters it stays
                ' False, so cell moves in a stale grid load nothing.
                addressShow = True
            End If
        End With
        ' Closes the connection on the short-text path, where the Finally block above never ran.
        con.Close()
    End Sub

    Private Sub TxtName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtName.KeyDown
        If (e.KeyCode = Keys.F1) Then
            EntMode = 1 'NEW
            TxtCusCode.Text = ""
        ElseIf (e.KeyCode = Keys.Enter) Then
            ' Val reads leading digits, so "125" or "125ABC" is treated as customer code 125 and
            ' passed to the code field's handler instead of being searched as a name.
            If Val(Me.TxtName.Text) > 0 Then
                TxtCusCode.Text = Me.TxtName.Text
                TxtCusCode_KeyDown(TxtCusCode, e)
                Exit Sub
            ElseIf (Trim(Me.TxtName.Text) <> "") Then
                MainForm.rs = New DataTable
                ' Looks for an exact name match through the shared MainForm command and reader.
                ' The connection is closed first if it is already open, so Open does not fail.
                MainForm.StrSql = New SqlCommand("select distinct rno,cusname,doorno,add1,area,city,cuscode from Customer where isnull(de,'')<>'Y' and cusname = @Name order by cusname", MainCon)
                MainForm.StrSql.Parameters.AddWithValue("@Name", Trim(Me.TxtName.Text))
                If MainForm.StrSql.Connection.State <> ConnectionState.Closed Then
                    MainForm.StrSql.Connection.Close()
                End If
                MainForm.StrSql.Connection.Open()
                MainForm.RSS = MainForm.StrSql.ExecuteReader
                ' The duplicate warning applies only to new entries. Picking an existing customer
                ' from the grid sets EntMode to 7, which skips it.
                If (MainForm.RSS.Read) And EntMode = 1 Then
                    ' MsgReturn is preset to "No", so if the dialog closes without an answer the
                    ' user stays on the name field.
                    MsgReturn = "No"
                    MsgMessage = "Party_Name Already Exists Are You Allow ?"
                    MsgTitle = "R.Anand"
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
        ElseIf (e.KeyCode = Keys.Down) Then
            ' EntMode 7 marks that an existing customer is being picked. The Down key moves focus
            ' into the grid.
            EntMode = 7 'Return
            cusflx.Focus()
        ElseIf (e.KeyCode = Keys.Escape) Then
            cusflx.Visible = False
        ElseIf (e.KeyCode = Keys.Up) Then
            cusflx.Visible = False
        End If
    End Sub
    Private Sub TxtName_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtName.KeyPress
        ' Uppercases every typed character before it reaches the text box.
        e.KeyChar = UCase(Chr(Asc(e.KeyChar)))
    End Sub

    ''' <summary>
    ''' Previews the address of the customer under the highlighted row as the user moves through the
    ''' grid.
    ''' </summary>
    Private Sub cusflx_EnterCell(sender As Object, e As EventArgs) Handles cusflx.EnterCell
        If Not addressShow Then Exit Sub
        With cusflx
            ' Rows with no name or a non-positive code are skipped. Val makes the code numeric
            ' before it is joined into the SQL.
            If Trim(.Item(.Row, 1)) <> "" And Val(.Item(.Row, 2)) > 0 Then
                Dim sqr As SqlDataReader
                sqr = SKDATA("select * from Customer where cuscode=" & Val(cusflx.Item(.Row, 2)), MainCon)
                If sqr.Read Then
                    ' Appending "" turns a DBNull column into an empty string instead of an error.
                    TxtCo.Text = sqr("cof") & ""
                    TxtDoorNo.Text = sqr("doorno") & ""
                    TxtAddress1.Text = sqr("add1") & ""
                    TxtAddress2.Text = sqr("add2") & ""
                    TxtAddress3.Text = sqr("add3") & ""
                    CboArea.Text = sqr("area") & ""
                    CboCity.Text = sqr("city") & ""
                    TxtPincode.Text = sqr("pincode") & ""
                    TxtPhone.Text = sqr("phone") & ""
                    TxtCellNo.Text = sqr("cell") & ""
                    TxtPanNo.Text = sqr("PanNo") & ""
                    ' The code is cleared so that a preview is not taken as a selection. Only
                    ' Enter in the grid fills TxtCusCode.
                    TxtCusCode.Text = ""
                End If
                sqr.Close()
            End If
        End With
    End Sub

    Private Sub cusflx_KeyDown(sender As Object, e As KeyEventArgs) Handles cusflx.KeyDown
        ' Escape drops the search, clears every customer field and returns to new-entry mode with
        ' focus on the name.
        If e.KeyCode = Keys.Escape Then
            EntMode = 1 'NEW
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
            ' Marking Enter as handled stops the grid from also moving to the next row.
            e.Handled = True
            EntMode = 7 'Return
            With cusflx
                If Trim(.Item(.Row, 1)) <> "" And Val(.Item(.Row, 2)) > 0 Then
                    MainForm.RSS = SKDATA("select * from Customer where cuscode=" & Val(cusflx.Item(.Row, 2)), MainCon)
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
                        ' The chosen code is kept in Ecuscode, and the name and code boxes are
                        ' overwritten with the stored values. Focus then skips past the address
                        ' fields to the PAN number.
                        Ecuscode = MainForm.RSS("cuscode")
                        TxtName.Text = MainForm.RSS("cusname") & ""
                        TxtCusCode.Text = Val(Ecuscode)
                        .Visible = False
                        TxtPanNo.Focus()
                    End If
                End If
            End With
        End If

    End Sub
    Private Sub cusflx_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cusflx.KeyPress
        ' Suppresses all typed characters so the grid is used only for navigation and selection.
        e.Handled = True
    End Sub

    Private Sub TxtCusCode_Enter(sender As Object, e As EventArgs) Handles TxtCusCode.Enter
        BackColorSk(sender, 1)
    End Sub

End Class
