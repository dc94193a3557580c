' Prepares a new job card and helps the user pick a customer for it. Adding clears the form,
' builds the next job card number from BControl, and then moves the user through the project, cash
' counter and branch combos. It chains these steps by calling the KeyDown handlers directly.
' Typing a name fills the cusflx grid with matching customers, and moving through the grid copies
' the chosen customer's address and contact fields into the form. EntMode and addressShow are
' shared between handlers, and the Enter and Leave handlers highlight the focused control through
' BackColorSk.
Imports System.Data.SqlClient

Partial Public Class FrmJobCardEntry
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Prints one copy of the SKPrint document on the printer chosen in SKPrintDialog.
    ''' </summary>
    Private Sub RecPrint()
        SKPrint.PrinterSettings.PrinterName = SKPrintDialog.PrinterSettings.PrinterName
        SKPrint.PrinterSettings.Copies = 1
        SKPrint.Print()
    End Sub
    ''' <summary>
    ''' Exit does not close the form. It minimises it and shows Picture1 on MainForm, so the form
    ''' and its field values stay alive for the next use.
    ''' </summary>
    Private Sub CmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdExit.Click
        MainForm.Picture1.Visible = True
        Me.WindowState = FormWindowState.Minimized
        MainForm.ViewSet()
    End Sub
    ''' <summary>
    ''' Clears only the customer and device fields and hides the grid. The job card number, dates
    ''' and the project, cash counter and branch combos keep their values.
    ''' </summary>
    Private Sub cls()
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
        CboBrand.Text = ""
        CboIMEINo.Text = ""
        CboCompalaints.Text = ""
        CboModel.Text = ""
        CboRemarks.Text = ""
        cusflx.Visible = False
    End Sub
    Private Sub CmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdAdd.Click
        cls()
        ' "1" remains when BControl has no row or its JobCardNo is null.
        TxtJobCardNo.Text = "1"
        DtpTranDate.Value = Now.ToString("dd/MMM/yyyy   hh : mm tt")
        DtpDueDate.Value = Now.ToString("dd/MMM/yyyy   hh : mm tt")
        Dim rs1 As SqlDataReader
        rs1 = SKDATA("Select * from " & TRANDB & ".Dbo.BControl ", MainCon)
        If rs1.Read Then
            ' The next number is the stored one plus one, so a stored 41 gives "42".
            If Not rs1.Item("JobCardNo") Is System.DBNull.Value Then TxtJobCardNo.Text = rs1.Item("JobCardNo") + 1
            YearNo = IIf((rs1.Item("YearControl") & "") = "", "", rs1.Item("YearControl"))
        End If
        ' Closes the reader because later queries in this handler reuse MainCon, which cannot
        ' serve a second command while a reader is still open on it.
        If rs1.IsClosed = False Then rs1.Close()
        ' The branch part is Val of the text after the first backtick in CboBranch. For example,
        ' "Main `3" with number 42 and YearNo "X" gives "JOB42-X3". With no backtick, Val reads
        ' the whole branch text, which usually gives 0.
        TxtJobCardNo.Text = "JOB" & TxtJobCardNo.Text & "-" & YearNo & Val(Trim(Mid(CboBranch.Text, InStr(Trim(CboBranch.Text), "`") + 1)))
        ' EntMode 1 makes TxtName_KeyDown ask before accepting a customer name that already
        ' exists.
        EntMode = 1
        ' With exactly one project, it is selected without asking, the cash counters for this node
        ' are loaded, and the first one is picked. Passing E1 continues the chain only if E1
        ' carries the Enter key, because the KeyDown handler ignores every other key.
        If cboProject.Items.Count = 1 Then
            cboProject.Text = cboProject.Items.Item(0)
            ' A cash counter is excluded only when Active is 'N', so a null Active counts as
            ' active.
            CboCashCounter = FillComboBox(CboCashCounter, "select CashCounter Name,CashcounterCode Code from CashCounter where isnull(Active,'')<>'N' and isnull(Node_id,'')='" & Trim(Node_Id) & "'", MainCon, "")
            If CboCashCounter.Items.Count > 0 Then CboCashCounter.Text = CboCashCounter.Items.Item(0)
            Call CboCashCounter_KeyDown(CboCashCounter, E1)
        ElseIf cboProject.Items.Count = 0 Then
            ' An empty project list means the projects have not been loaded yet. It is filled
            ' here, and the single, empty and several-project cases are decided again.
            cboProject = FillComboBox(cboProject, "select ProjectName Name,ProjectCode Code from Project where isnull(Active,'')<>'N' Order By ProjectCode", MainCon, "")
            If cboProject.Items.Count = 1 Then
                cboProject.Text = cboProject.Items.Item(0)
                CboCashCounter = FillComboBox(CboCashCounter, "select CashCounter Name,CashcounterCode Code from CashCounter where isnull(Active,'')<>'N' and isnull(Node_id,'')='" & Trim(Node_Id) & "'", MainCon, "")
                If CboCashCounter.Items.Count > 0 Then CboCashCounter.Text = CboCashCounter.Items.Item(0)
                Call CboCashCounter_KeyDown(CboCashCounter, E1)
            ElseIf cboProject.Items.Count = 0 Then
                MsgBox("Invalid Project")
                Exit Sub
            Else
                ' With several projects, the combo gets focus and F4 drops its list open so the
                ' user picks one.
                cboProject.Focus()
                System.Windows.Forms.SendKeys.Send("{F4}")
            End If
        Else
            cboProject.Focus()
            System.Windows.Forms.SendKeys.Send("{F4}")
        End If
    End Sub
    Private Sub CboCashCounter_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboCashCounter.Enter
        Call BackColorSk(sender, 1)
    End Sub
    ''' <summary>
    ''' Enter on a filled cash counter moves the user on to branch selection, and from there to the
    ''' transaction date.
    ''' </summary>
    Private Sub CboCashCounter_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboCashCounter.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Trim(CboCashCounter.Text) <> "" Then
                ' These two company codes may pick from several branches. The comma list in the
                ' MULTYBRANCHCODE parameter goes straight into the IN clause, and DefaultBranch is
                ' used when that text is empty.
                If UCase(Trim(compcode)) = "SRR09" Or UCase(Trim(compcode)) = "SRR15" Then
                    If Trim(CboBranch.Text) <> "" Then
                        CboBranch_KeyDown(CboBranch, e)
                    ElseIf Trim(CboBranch.Text) = "" Then
                        CboBranch = FillComboBox1(CboBranch, "Select Branch Name,BranchCode Code from Branch where isnull(active,'')<>'N' and BranchCode in(" & IIf(Trim(SKPARAMCONTROL("MULTYBRANCHCODE", "ParamText")) = "", Val(DefaultBranch), Trim(SKPARAMCONTROL("MULTYBRANCHCODE", "ParamText"))) & ") ", MainCon, "", 1)
                        CboBranch.Focus()
                        System.Windows.Forms.SendKeys.Send("{F4}")
                        Exit Sub
                    End If
                Else
                    If Trim(CboBranch.Text) = "" Then
                        ' A nonzero DEFAULTBRANCHCODE limits the list to that one branch.
                        ' Otherwise all active branches are listed by name.
                        CboBranch = FillComboBox(CboBranch, IIf(Val(Trim(SKPARAMCONTROL("DEFAULTBRANCHCODE", "PARAMLONG"))) = 0, "select Branch Name,BranchCode Code from Branch where isnull(active,'')<>'N' order by Branch", "select Branch Name,BranchCode Code,1 Rno from Branch where isnull(active,'')<>'N' and branchcode in(" & Val(Trim(SKPARAMCONTROL("DEFAULTBRANCHCODE", "PARAMLONG"))) & ") order by rno"), MainCon, "")
                    End If
                    ' With several branches nothing is selected here, and focus still moves on to
                    ' the date.
                    If CboBranch.Items.Count > 1 Then
                    ElseIf CboBranch.Items.Count = 1 Then
                        CboBranch.Text = CboBranch.Items.Item(0)
                        ' A single branch is selected automatically, and the branch handler is
                        ' then run with E1.
                        CboBranch_KeyDown(CboBranch, E1)
                    Else
                        MsgBox("Please Create Branch")
                        Exit Sub
                    End If
                End If
                DtpTranDate.Focus()
            Else
                MsgBox("Please Fill CashCounter")
                CboCashCounter.Focus()
                System.Windows.Forms.SendKeys.Send("{F4}")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Late-bound, so any control with a BackColor property works. Pattern 1 paints it Aqua, and
    ''' any other value paints it White.
    ''' </summary>
    Sub BackColorSk(ByVal Str As Object, ByVal Pattern As Integer)
        If Pattern = 1 Then
            Str.backcolor = Color.Aqua
        Else
            Str.backcolor = Color.White
        End If
    End Sub
    Private Sub CboBranch_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboBranch.Enter
        Call BackColorSk(sender, 1)
    End Sub
    Private Sub CboBranch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboBranch.KeyDown
        If e.KeyCode = Keys.Enter Then
            DtpTranDate.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            ' On F1, these two company codes reload every active branch and open the list.
            If UCase(Trim(compcode)) = "SRR09" Or UCase(Trim(compcode)) = "SRR15" Then
                CboBranch = FillComboBox1(CboBranch, "select Branch Name,BranchCode Code from Branch where isnull(Active,'')<>'N' ", MainCon, "", 1)
                CboBranch.Focus()
                System.Windows.Forms.SendKeys.Send("{F4}")
            Else
                ' With a default branch, the union gives it Rno 0 and all other branches Rno 1.
                ' For example, with DEFAULTBRANCHCODE 3, branch 3 is listed first and the rest
                ' follow.
                CboBranch = FillComboBox(CboBranch, IIf(Val(Trim(SKPARAMCONTROL("DEFAULTBRANCHCODE", "PARAMLONG"))) = 0, "select Branch Name,BranchCode Code,0 Rno from Branch where isnull(active,'')<>'N' order by Branch", "select Branch Name,BranchCode Code,0 Rno from Branch where isnull(active,'')<>'N' and branchcode in(" & Val(Trim(SKPARAMCONTROL("DEFAULTBRANCHCODE", "PARAMLONG"))) & ") union select Branch Name,BranchCode Code,1 Rno from Branch where isnull(active,'')<>'N' and branchcode not in(" & Val(Trim(SKPARAMCONTROL("DEFAULTBRANCHCODE", "PARAMLONG"))) & ") order by rno"), MainCon, "")
                If CboBranch.Items.Count > 1 Then
                ElseIf CboBranch.Items.Count = 1 Then
                    CboBranch.Text = CboBranch.Items.Item(0)
                Else
                    MsgBox("Please Create Branch")
                End If
            End If
        Else

        End If
    End Sub
    Private Sub CboBranch_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboBranch.Leave
        Call BackColorSk(sender, 0)
    End Sub
    Private Sub CboCashCounter_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboCashCounter.Leave
        Call BackColorSk(sender, 0)
    End Sub
    Private Sub cboProject_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboProject.Leave
        Call BackColorSk(sender, 0)
    End Sub
    Private Sub TxtName_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtName.Leave
        Call BackColorSk(eventSender, 0)
    End Sub
    Private Sub TxtName_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtName.Enter
        Call BackColorSk(eventSender, 1)
    End Sub
    Private Sub TxtName_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtName.TextChanged
        ' Opens its own connection from MainStr rather than using MainCon, and runs a query on
        ' every keystroke.
        Dim conn1 As New SqlConnection
        Dim cSql As String = ""
        conn1.ConnectionString = MainStr
        conn1.Open()
        Dim adapt As SqlDataAdapter
        Dim Ds As DataSet
        ' addressShow is false while the grid is rebound, so the EnterCell events fired by
        ' rebinding do not overwrite the address fields. It becomes true only after a new result
        ' is loaded.
        addressShow = False


        With cusflx
            ' The grid is shown even when the text is too short to search, and then it keeps its
            ' previous rows.
            .Visible = True
            .Left = 13 : .Top = 83 : .Width = 950 : .Height = 255
            ' A search needs at least two non-space characters.
            If Len(Trim(TxtName.Text)) > 1 Then
                ' Finds a prefix match on name, cell, phone or code, and leaves out vendors and
                ' rows with de set to 'Y'.
                cSql = "select distinct rno,cusname,cuscode,isnull(Cell,'') Cell, isnull(Phone,'') Phone,isnull(doorno,'')+ ' ' + isnull(add1,'')+ ' ' + isnull(area,'')+ ' ' + isnull(city,'') Address from Customer where isnull(Category,'')<>'VENDOR' and  isnull(de,'')<>'Y' and (cusname like @Name or Cell like @Name or phone like @Name or cuscode like @Name) order by cusname"
                adapt = New SqlDataAdapter(cSql, conn1)
                ' The trailing "%" makes this a prefix search, so "AB" matches "ABC TRADERS". The
                ' parameter also keeps quotes in the name from breaking the SQL.
                adapt.SelectCommand.Parameters.AddWithValue("@Name", Trim(TxtName.Text) & "%")
                Ds = New DataSet()
                adapt.Fill(Ds, "SKCUSREPO" & Node_Id)
                .DataSource = Nothing
                .DataSource = Ds.Tables("SKCUSREPO" & Node_Id)
                .Refresh()
                ' Column indexes follow the select order. Rno is hidden, and the widths apply to
                ' name, code, cell, phone and address.
                .Cols(0).Visible = False
                .Cols(1).Width = 250
                .Cols(2).Width = 130
                .Cols(3).Width = 120
                .Cols(4).Width = 120
                .Cols(5).Width = 500
                addressShow = True
            End If
        End With
        conn1.Close()
    End Sub
    Private Sub TxtName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtName.KeyDown


        ' F1 returns the form to new-entry mode and clears the customer code.
        If e.KeyCode = Keys.F1 Then
            EntMode = 1
            TxtCusCode.Text = ""
        ElseIf e.KeyCode = Keys.Enter Then
            ' Text that Val reads as a positive number is treated as a customer code, so "12abc"
            ' is passed on as code 12.
            If Val(TxtName.Text) > 0 Then
                TxtCusCode.Text = TxtName.Text
                Call TxtCusCode_KeyDown(TxtCusCode, e)
            ElseIf Trim(TxtName.Text) <> "" Then
                MainForm.rs = New DataTable
                MainForm.StrSql = New SqlClient.SqlCommand("select distinct rno,cusname,doorno,add1,area,city,cuscode from Customer where isnull(de,'')<>'Y' and cusname =@CusName order by cusname", MainCon)
                MainForm.StrSql.Parameters.AddWithValue("@CusName", Trim(TxtName.Text))
                ' State 0 is Closed. Any other state is closed first, so Open starts from a closed
                ' connection.
                If MainForm.StrSql.Connection.State <> 0 Then MainForm.StrSql.Connection.Close()
                MainForm.StrSql.Connection.Open()
                MainForm.RSS = MainForm.StrSql.ExecuteReader
                ' A duplicate name triggers a confirmation only in EntMode 1. MsgReturn is preset
                ' to "No", so focus goes back to the name unless the dialog changes it.
                If MainForm.RSS.Read And EntMode = 1 Then
                    MsgReturn = "No"
                    MsgMessage = "Party_Name Already Exists Are You Allow ?"
                    MsgTitle = "M.Rajan"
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
        ElseIf e.KeyCode = Keys.Down Then
            ' Down arrow switches EntMode to 7 and moves focus into the grid for browsing.
            EntMode = 7
            cusflx.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            cusflx.Visible = False
        ElseIf e.KeyCode = Keys.Up Then
            cusflx.Visible = False
        End If
    End Sub
    Private Sub TxtName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtName.KeyPress

    End Sub
    Private Sub cusflx_EnterCell(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cusflx.EnterCell
        If addressShow = False Then Exit Sub
        With cusflx
            ' Runs only for rows that have a name and a positive code in column 2, which is
            ' cuscode in the search select.
            If Trim(.Item(.Row, 1)) <> "" And Val(.Item(.Row, 2)) > 0 Then
                Dim rs1 As SqlClient.SqlDataReader
                rs1 = SKDATA("select * from Customer where cuscode=" & Val(.Item(.Row, 2)), MainCon)
                If rs1.Read Then
                    TxtCo.Text = rs1.Item("cof") & ""
                    TxtDoorNo.Text = rs1.Item("doorno") & ""
                    TxtAddress1.Text = rs1.Item("add1") & ""
                    TxtAddress2.Text = rs1.Item("add2") & ""
                    TxtAddress3.Text = rs1.Item("add3") & ""
                    CboArea.Text = rs1.Item("area") & ""
                    CboCity.Text = rs1.Item("city") & ""
                    TxtPincode.Text = rs1.Item("pincode") & ""
                    TxtPhone.Text = rs1.Item("phone") & ""
                    TxtCellNo.Text = rs1.Item("cell") & ""
                    TxtPanNo.Text = rs1.Item("PanNo") & ""
                    ' The code box is left empty after the address and contact details are copied
                    ' in.
                    TxtCusCode.Text = ""
                End If
                ' Closed so that MainCon is free for the next query.
                rs1.Close()
            End If
        End With
    End Sub
End Class
