' Handles keyboard entry of branch and customer details on the job card return report form, moving
' focus field to field as Enter is pressed. Enter on the cash counter leads to branch selection,
' and Enter on the branch passes control to the transaction date. Typing a customer name fills the
' cusflx grid with matches; moving through the grid previews a customer's address, and Enter on a
' row loads that customer. The handlers share EntMode (1 for a new entry, 7 once a row is chosen
' from the grid), addressShow, and the reader and command held on MainForm. Enter and Leave
' handlers switch the focus highlight through BackColorSk.
Imports System.Data.SqlClient
Partial Public Class FrmJobCardReturnReport
    Inherits System.Windows.Forms.Form

#Region "Form Load"

#Region "CashCounter_KeyDown"

    ''' <summary>
    ''' On Enter with a cash counter filled in, moves on to branch selection. For the two company
    ''' codes checked below, a branch list is loaded and its dropdown opened. For any other company,
    ''' a single available branch is picked automatically.
    ''' </summary>
    Private Sub CboCashCounter_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboCashCounter.KeyDown
        If e.KeyCode = Keys.Enter Then

            If Trim(CboCashCounter.Text) <> "" Then

                ' The comparison trims and upper-cases the company code, so "srr09 " also matches.
                If UCase(Trim(conset.compcode)) = "SRR09" Or UCase(Trim(conset.compcode)) = "SRR15" Then


                    If Trim(CboBranch.Text) <> "" Then
                        ' If a branch is already chosen, the list is not reloaded; forwarding the
                        ' same Enter event makes CboBranch_KeyDown move straight on to the date.
                        Call CboBranch_KeyDown(CboBranch, e)
                        Exit Sub
                    End If


                    If Trim(CboBranch.Text) = "" Then
                        ' The IN list comes from the MULTYBRANCHCODE parameter text. When that
                        ' text is blank, it falls back to the numeric default branch; for example,
                        ' a blank parameter with DefaultBranch "3" gives "BranchCode in(3)".
                        CboBranch = conset.FillComboBox1(CboBranch, "Select Branch Name,BranchCode Code from Branch where isnull(active,'')<>'N' and BranchCode in(" & IIf(Trim(conset.SKPARAMCONTROL("MULTYBRANCHCODE", "ParamText")) = "", Val(conset.DefaultBranch), Trim(conset.SKPARAMCONTROL("MULTYBRANCHCODE", "ParamText"))) & ") ", conset.MainCon, "", 1)
                    End If
                    CboBranch.Focus()
                    ' Sending F4 after setting focus opens the combo's dropdown, so the user picks
                    ' a branch at once.
                    SendKeys.Send("{F4}")

                Else


                    If Trim(CboBranch.Text) = "" Then
                        ' When the long value of DEFAULTBRANCHCODE is 0, all active branches are
                        ' loaded in name order. Otherwise only that branch is loaded; for example,
                        ' 5 gives "branchcode in(5)".
                        CboBranch = conset.FillComboBox(CboBranch, IIf(Val(Trim(conset.SKPARAMCONTROL("DEFAULTBRANCHCODE", "PARAMLONG"))) = 0, "select Branch Name,BranchCode Code from Branch where isnull(active,'')<>'N' order by Branch", "select Branch Name,BranchCode Code,1 Rno from Branch where isnull(active,'')<>'N' and branchcode in(" & Val(Trim(conset.SKPARAMCONTROL("DEFAULTBRANCHCODE", "PARAMLONG"))) & ") order by rno"), conset.MainCon, "")

                    End If

                    ' With more than one branch, the choice is left to the user. With exactly one,
                    ' it is selected and passed to CboBranch_KeyDown with conset.E1 as the key
                    ' arguments. With none, a message is shown.
                    If CboBranch.Items.Count > 1 Then

                    ElseIf CboBranch.Items.Count = 1 Then
                        CboBranch.Text = CboBranch.Items(0)
                        Call CboBranch_KeyDown(CboBranch, conset.E1)
                    Else
                        MsgBox("Please Create Branch")
                    End If

                End If

            Else
                ' An empty cash counter stops the flow, refocuses the combo and reopens its
                ' dropdown.
                MsgBox("Please Fill CashCounter")
                CboCashCounter.Focus()
                SendKeys.Send("{F4}")
            End If
        Else

        End If

    End Sub

#End Region

    ''' <summary>
    ''' A Pattern of 1 paints the control Aqua as a focus highlight; any other value restores White.
    ''' Str is late-bound, so any object exposing a backcolor property works, while other objects
    ''' fail at run time.
    ''' </summary>
    Sub BackColorSk(ByVal Str As Object, ByVal Pattern As Integer)
        If Pattern = 1 Then
            Str.backcolor = System.Drawing.Color.Aqua
        Else
            Str.backcolor = System.Drawing.Color.White
        End If
    End Sub

    Private Sub CboBranch_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboBranch.Enter
        Call BackColorSk(sender, 1)
    End Sub

#Region "CboBranch_KeyDown"

    ''' <summary>
    ''' Enter moves focus to the date picker and forwards the same key event to its KeyDown handler.
    ''' F1 reloads the branch list.
    ''' </summary>
    Private Sub CboBranch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboBranch.KeyDown

        If e.KeyCode = Keys.Enter Then
            DtpTranDate.Focus()
            Call DtptranDate_KeyDown(DtpTranDate, e)
        ElseIf e.KeyCode = Keys.F1 Then
            If UCase(Trim(conset.compcode)) = "SRR09" Or UCase(Trim(conset.compcode)) = "SRR15" Then
                ' For the two company codes, F1 lists every active branch rather than the
                ' parameter-limited list used on first load.
                CboBranch = conset.FillComboBox1(CboBranch, "select Branch Name,BranchCode Code from Branch where isnull(Active,'')<>'N' ", conset.MainCon, "", 1)
                CboBranch.Focus()
                SendKeys.Send("{F4}")
            Else

                ' With a default branch set, the union tags that branch with Rno 0 and all others
                ' with Rno 1, so ordering by rno puts the default first. With no default set, all
                ' active branches are listed by name.
                CboBranch = conset.FillComboBox(CboBranch, IIf(Val(Trim(conset.SKPARAMCONTROL("DEFAULTBRANCHCODE", "PARAMLONG"))) = 0, "select Branch Name,BranchCode Code,0 Rno from Branch where isnull(active,'')<>'N' order by Branch", "select Branch Name,BranchCode Code,0 Rno from Branch where isnull(active,'')<>'N' and branchcode in(" & Val(Trim(conset.SKPARAMCONTROL("DEFAULTBRANCHCODE", "PARAMLONG"))) & ") union select Branch Name,BranchCode Code,1 Rno from Branch where isnull(active,'')<>'N' and branchcode not in(" & Val(Trim(conset.SKPARAMCONTROL("DEFAULTBRANCHCODE", "PARAMLONG"))) & ") order by rno"), conset.MainCon, "")

                ' This uses the same count rules as the cash counter handler, except that a single
                ' branch is only selected and focus does not move on.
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

#End Region

#Region "CboBranch_Leave"

    Private Sub CboBranch_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboBranch.Leave
        Call BackColorSk(sender, 0)
    End Sub

#End Region

#Region "CboCashCounter_Leave"

    Private Sub CboCashCounter_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboCashCounter.Leave
        Call BackColorSk(sender, 0)
    End Sub

#End Region

#Region "cboProject_Leave"

    Private Sub cboProject_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboProject.Leave
        Call BackColorSk(sender, 0)
    End Sub

#End Region

#Region "TxtName_Leave"

    Private Sub TxtName_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtName.Leave
        Call BackColorSk(eventSender, 0)
    End Sub

#End Region

#Region "TxtName_Enter"

    Private Sub TxtName_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtName.Enter
        Call BackColorSk(eventSender, 1)
    End Sub

#End Region

#End Region

#Region "TxtName_TextChanged"

    ''' <summary>
    ''' Each text change opens its own connection and shows the grid at a fixed position and size.
    ''' When the trimmed name has at least two characters, the grid is refilled with customers
    ''' matching that prefix. addressShow is cleared first and set again only after a refill, so
    ''' cusflx_EnterCell ignores row changes otherwise.
    ''' </summary>
    Private Sub TxtName_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtName.TextChanged

        Dim con As New SqlConnection
        Dim qur As String = ""
        con.ConnectionString = MainStr
        con.Open()
        addressShow = False
        With cusflx
            .Visible = True
            .Left = 13
            .Top = 83
            .Width = 950
            .Height = 255
            ' When the trimmed text has fewer than two characters, the grid keeps whatever rows it
            ' already held, but addressShow stays False.
            If Len(Trim(TxtName.Text)) > 1 Then
                qur = "select distinct rno,cusname,cuscode,isnull(Cell,'') Cell, isnull(Phone,'') Phone,isnull(doorno,'')+ ' ' + isnull(add1,'')+ ' ' + isnull(area,'')+ ' ' + isnull(city,'') Address from Customer where isnull(Category,'')<>'VENDOR' and  isnull(de,'')<>'Y' and (cusname like @name or Cell like @name or phone like @name or cuscode like @name) order by cusname"

                Dim da As New SqlDataAdapter(qur, con)
                ' The trailing % makes a prefix match: "RA" finds names, cell numbers, phone
                ' numbers or codes that begin with RA. Vendors and rows with de='Y' are excluded.
                da.SelectCommand.Parameters.AddWithValue("@name", Trim(TxtName.Text) & "%")
                Dim ds As New DataSet
                da.Fill(ds, "SKCUSREPO" & Node_Id)
                .DataSource = Nothing
                .DataSource = ds.Tables("SKCUSREPO" & Node_Id)
                .Refresh()
                ' The columns follow the query order. Column 0 (rno) is hidden, and the widths
                ' apply to cusname, cuscode, Cell, Phone and Address.
                .Cols(0).Visible = False
                .Cols(1).Width = 250
                .Cols(2).Width = 130
                .Cols(3).Width = 120
                .Cols(4).Width = 120
                .Cols(5).Width = 500
                addressShow = True
            End If
        End With
        con.Dispose()
    End Sub

#End Region

#Region "TxtName_KeyDown"

    ''' <summary>
    ''' F1 starts a new entry by setting EntMode to 1 and clearing the code. Down moves into the
    ''' grid, and Escape or Up hides it.
    ''' </summary>
    Private Sub TxtName_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtName.KeyDown
        If e.KeyCode = Keys.F1 Then
            EntMode = 1
            TxtCusCode.Text = ""

        ElseIf e.KeyCode = Keys.Enter Then
            ' Val reads a leading number, so "123" or "12 ABC" is treated as a customer code and
            ' handed to TxtCusCode_KeyDown. "ABC" gives 0 and continues as a name.
            If Val(TxtName.Text) > 0 Then
                TxtCusCode.Text = TxtName.Text
                TxtCusCode_KeyDown(TxtCusCode, e)
                Exit Sub
            End If

            If Trim(TxtName.Text) <> "" Then
                MainForm.rs = New DataTable
                ' An exact match on the name, not a prefix match, checks whether a non-deleted
                ' customer already has this name.
                MainForm.StrSql = New SqlClient.SqlCommand("select distinct rno,cusname,doorno,add1,area,city,cuscode from Customer where isnull(de,'')<>'Y' and cusname = @cusname order by cusname", conset.MainCon)
                MainForm.StrSql.Parameters.AddWithValue("@cusname", Trim(TxtName.Text))
                ' The shared command's connection is closed if an earlier use left it open, so
                ' Open can be called on it.
                If MainForm.StrSql.Connection.State <> ConnectionState.Closed Then MainForm.StrSql.Connection.Close()
                MainForm.StrSql.Connection.Open()
                MainForm.RSS = MainForm.StrSql.ExecuteReader
                ' An existing name prompts the dialog only in new-entry mode (EntMode 1). The
                ' answer comes back through MsgReturn, which is preset to "No" before the dialog
                ' opens.
                If MainForm.RSS.Read And Me.EntMode = 1 Then
                    MsgReturn = "No"
                    MsgMessage = "Party_Name Already Exists Are You Allow ?"
                    MsgTitle = "R.Anand"
                    MsgShow = "2"
                    MsgFocus = "1"
                    FrmMsgBox.ShowDialog()
                    ' The shared reader is closed before either exit, because both paths leave the
                    ' handler.
                    MainForm.RSS.Close()
                    If MsgReturn = "No" Then
                        cusflx.Visible = False
                        TxtName.Focus()
                        Exit Sub
                    Else
                        cusflx.Visible = False
                        TxtCusCode.Focus()
                        Exit Sub
                    End If
                Else
                    MainForm.RSS.Close()
                    cusflx.Visible = False
                    TxtCusCode.Focus()

                End If
            Else
                MsgBox("Invalid Name")
            End If

        ElseIf e.KeyCode = Keys.Down Then

            ' EntMode 7 is the same mode set when a grid row is chosen with Enter.
            EntMode = 7
            cusflx.Focus()

        ElseIf e.KeyCode = Keys.Escape Then
            cusflx.Visible = False
        ElseIf e.KeyCode = Keys.Up Then

            cusflx.Visible = False

        End If
    End Sub

#End Region

#Region "TxtName_KeyPress"

    Private Sub TxtName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtName.KeyPress
        ' Upper-cases each typed character, so both the prefix search and the exact-name check
        ' work on upper-case input.
        e.KeyChar = UCase(Chr(Asc(e.KeyChar)))
    End Sub

#End Region

#Region "cusflx_EnterCell"

    ''' <summary>
    ''' As the grid selection moves, previews the row's customer in the address fields, using column
    ''' 1 (name) and column 2 (code). Rows with a blank name or a code of 0 are skipped.
    ''' </summary>
    Private Sub cusflx_EnterCell(ByVal sender As Object, ByVal e As System.EventArgs) Handles cusflx.EnterCell

        Dim rse As SqlDataReader

        If addressShow = False Then Exit Sub

        With cusflx
            If Trim(.Item(.Row, 1)) <> "" And Val(.Item(.Row, 2)) > 0 Then
                rse = SKDATA("select * from Customer where cuscode=" & Val(.Item(.Row, 2)), MainCon)
                If rse.Read Then
                    TxtCo.Text = CStr(rse("cof") & "")
                    TxtDoorNo.Text = CStr(rse("doorno") & "")
                    TxtAddress1.Text = CStr(rse("add1") & "")
                    TxtAddress2.Text = CStr(rse("add2") & "")
                    TxtAddress3.Text = CStr(rse("add3") & "")
                    CboArea.Text = CStr(rse("area") & "")
                    CboCity.Text = CStr(rse("city") & "")
                    TxtPincode.Text = CStr(rse("pincode") & "")
                    TxtPhone.Text = CStr(rse("phone") & "")
                    TxtCellNo.Text = CStr(rse("cell") & "")
                    TxtPanNo.Text = CStr(rse("PanNo") & "")
                    ' The code is left blank during the preview, so a previewed row is not treated
                    ' as chosen until Enter is pressed.
                    TxtCusCode.Text = ""
                End If
                rse.Close()
            End If
        End With
    End Sub

#End Region

#Region "cusflx_KeyDown"

    ''' <summary>
    ''' Escape abandons the search: it resets EntMode to 1, clears every customer field, hides the
    ''' grid and returns focus to the name. Enter picks the current row.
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
            ' Marking the key as handled stops the grid from processing Enter itself.
            e.Handled = 1
            EntMode = 7
            With cusflx
                If Trim(.Item(.Row, 1)) <> "" And Val(.Item(.Row, 2)) > 0 Then
                    MainForm.RSS = SKDATA("select * from Customer where cuscode=" & Val(.Item(.Row, 2)), MainCon)
                    If MainForm.RSS.Read Then
                        TxtCo.Text = CStr(MainForm.RSS("cof") & "")
                        TxtDoorNo.Text = CStr(MainForm.RSS("doorno") & "")
                        TxtAddress1.Text = CStr(MainForm.RSS("add1") & "")
                        TxtAddress2.Text = CStr(MainForm.RSS("add2") & "")
                        TxtAddress3.Text = CStr(MainForm.RSS("add3") & "")
                        CboArea.Text = CStr(MainForm.RSS("area") & "")
                        CboCity.Text = CStr(MainForm.RSS("city") & "")
                        TxtPincode.Text = CStr(MainForm.RSS("pincode") & "")
                        TxtPhone.Text = CStr(MainForm.RSS("phone") & "")
                        TxtCellNo.Text = CStr(MainForm.RSS("cell") & "")
                        TxtPanNo.Text = CStr(MainForm.RSS("PanNo") & "")
                        Ecuscode = MainForm.RSS("cuscode")
                        ' Unlike the preview, a chosen row also overwrites the name and code, sets
                        ' EntMode 7 and moves focus on to the PAN field.
                        TxtName.Text = CStr(MainForm.RSS("cusname") & "")
                        TxtCusCode.Text = Val(Ecuscode)
                        cusflx.Visible = False
                        TxtPanNo.Focus()
                    End If

                    MainForm.RSS.Close()
                End If
            End With
        End If

    End Sub

#End Region

#Region "cusflx_KeyPress"

    Private Sub cusflx_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cusflx.KeyPress
        ' Every typed character is swallowed, so grid cells cannot be edited by typing.
        e.Handled = 1

    End Sub

#End Region

#Region "TxtCusCode_Enter"

    Private Sub TxtCusCode_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCusCode.Enter
        Call BackColorSk(sender, 1)
    End Sub

#End Region

#Region "TxtCusCode_KeyDown"

    ''' <summary>
    ''' Enter or Tab with a positive code loads that customer and exits. Escape hides the grid and
    ''' forwards the key to TxtPhone_KeyDown.
    ''' </summary>
    Private Sub TxtCusCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtCusCode.KeyDown

        Dim mrs As SqlDataReader

        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
            If Val(TxtCusCode.Text) > 0 Then
                ' Val reads only the leading number, so "12A" queries code 12, and the box is then
                ' rewritten as 12.
                mrs = SKDATA("select * from Customer where cuscode=" & Val(TxtCusCode.Text), MainCon)
                If mrs.Read Then
                    TxtCo.Text = mrs("cof") & ""
                    TxtDoorNo.Text = mrs("doorno") & ""
                    TxtAddress1.Text = mrs("add1") & ""
                    TxtAddress2.Text = mrs("add2") & ""
                    TxtAddress3.Text = mrs("add3") & ""
                    CboArea.Text = mrs("area") & ""
                    CboCity.Text = mrs("city") & ""
                    TxtPincode.Text = mrs("pincode") & ""
                    TxtPhone.Text = mrs("phone") & ""
                    TxtCellNo.Text = mrs("cell") & ""
                    TxtPanNo.Text = mrs("PanNo") & ""
                    Ecuscode = mrs("cuscode")
                    TxtCusCode.Text = Val(Ecuscode)
                    TxtName.Text = mrs("cusname") & ""
                    cusflx.Visible = False
                    mrs.Close()
                    Exit Sub
                End If
                mrs.Close()
            End If
            ' This is reached only when a positive code found no customer, which then switches to
            ' new-entry mode (EntMode 1).
            If Val(TxtCusCode.Text) > 0 Then
                EntMode = 1
            End If

        ElseIf e.KeyCode = Keys.Escape Then
            cusflx.Visible = False
            Call TxtPhone_KeyDown(TxtPhone, e)
        Else
        End If

    End Sub

#End Region

#Region "TxtCusCode_Leave"

    Private Sub TxtCusCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCusCode.Leave
        Call BackColorSk(sender, 0)
    End Sub

#End Region

#Region "TxtCo_KeyDown"

    ''' <summary>
    ''' Enter moves to the door number. Escape hides the grid and hands the key to TxtPhone_KeyDown,
    ''' the same as in the code field.
    ''' </summary>
    Private Sub TxtCo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtCo.KeyDown

        If e.KeyCode = Keys.Enter Then
            TxtDoorNo.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            cusflx.Visible = False
            Call TxtPhone_KeyDown(TxtPhone, e)
        Else
        End If

    End Sub

#End Region

#Region "TxtCo_Leave"

    Private Sub TxtCo_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtCo.Leave
        Call BackColorSk(eventSender, 0)
    End Sub

#End Region

#Region "TxtCo_Enter"

    Private Sub TxtCo_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtCo.Enter
        Call BackColorSk(eventSender, 1)
    End Sub

#End Region

End Class
