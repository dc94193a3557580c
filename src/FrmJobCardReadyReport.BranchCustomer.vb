' Handles keyboard navigation for the branch and customer fields of the report form. Enter on the
' cash counter fills the branch combo and chains into CboBranch_KeyDown, which moves on to the
' transaction date. Typing a customer name fills the cusflx grid with a prefix search. Moving
' through that grid previews an address, and Enter in the grid or a code typed in TxtCusCode
' copies the customer into the detail fields. The handlers share addressShow, which gates the grid
' previews, and EntMode (1 or 7) and Ecuscode, and focused fields are highlighted through
' BackColorSk.
Imports System.Data.SqlClient
Partial Public Class FrmJobCardReadyReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only Enter is acted on, and only when a cash counter is filled in. An empty counter shows a
    ''' message and reopens its dropdown.
    ''' </summary>
    Private Sub CboCashCounter_KeyDown(sender As Object, e As KeyEventArgs) Handles CboCashCounter.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                If Trim(CboCashCounter.Text) <> "" Then
                    ' The two listed company codes use FillComboBox1 with a list of allowed
                    ' branches. Every other company uses FillComboBox driven by the
                    ' DEFAULTBRANCHCODE parameter.
                    If UCase(Trim(compcode)) = "SRR09" Or UCase(Trim(compcode)) = "SRR15" Then
                        If Trim(CboBranch.Text) <> "" Then
                            ' A branch already chosen gets the same Enter event, so the cursor
                            ' goes straight on to the date.
                            CboBranch_KeyDown(CboBranch, e)
                        Else
                            ' If the MULTYBRANCHCODE text is blank, the IN list holds only
                            ' Val(DefaultBranch). Otherwise the parameter text is placed into the
                            ' IN clause exactly as stored.
                            If Trim(CboBranch.Text) = "" Then CboBranch = conset.FillComboBox1(CboBranch, "Select Branch Name,BranchCode Code from Branch where isnull(active,'')<>'N' and BranchCode in(" & IIf(Trim(conset.SKPARAMCONTROL("MULTYBRANCHCODE", "ParamText")) = "", Val(DefaultBranch), Trim(conset.SKPARAMCONTROL("MULTYBRANCHCODE", "ParamText"))) & ") ", MainCon, "", 1)
                            CboBranch.Focus()
                            ' Focus has to move to the combo before F4 is sent, because SendKeys
                            ' types into the focused control and opens its dropdown there.
                            SendKeys.Send("{F4}")
                        End If
                    Else
                        ' The list is refilled only while the branch is blank. A PARAMLONG of 0
                        ' lists every active branch by name, and any other value restricts the
                        ' list to that one code.
                        If Trim(CboBranch.Text) = "" Then CboBranch = conset.FillComboBox(CboBranch, IIf(Val(Trim(conset.SKPARAMCONTROL("DEFAULTBRANCHCODE", "PARAMLONG"))) = 0.0, "select Branch Name,BranchCode Code from Branch where isnull(active,'')<>'N' order by Branch", "select Branch Name,BranchCode Code,1 Rno from Branch where isnull(active,'')<>'N' and branchcode in(" & Val(Trim(conset.SKPARAMCONTROL("DEFAULTBRANCHCODE", "PARAMLONG"))) & ") order by rno"), MainCon, "")
                        ' With several branches nothing more happens here and the user picks from
                        ' the list. With exactly one, it is selected and passed on automatically.
                        If CboBranch.Items.Count > 1 Then
                        ElseIf CboBranch.Items.Count = 1 Then
                            CboBranch.Text = CboBranch.Items(0)
                            ' CboBranch_KeyDown reacts only to Enter, F1 or Escape, so what
                            ' follows depends on the key code carried by conset.E1.
                            CboBranch_KeyDown(CboBranch, conset.E1)
                        Else
                            MsgBox("Please Create Branch")
                        End If
                    End If
                Else
                    MsgBox("Please Fill CashCounter")
                    CboCashCounter.Focus()
                    SendKeys.Send("{F4}")
                End If
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Str is late bound, so any object passed in must expose a backcolor property. Pattern 1 gives
    ''' the aqua focus highlight, and any other value restores white.
    ''' </summary>
    Sub BackColorSk(ByVal Str As Object, ByVal Pattern As Integer)
        If Pattern = 1 Then
            Str.backcolor = Color.Aqua
        Else
            Str.backcolor = Color.White
        End If
    End Sub

    Private Sub CboBranch_Enter(sender As Object, e As EventArgs) Handles CboBranch.Enter
        BackColorSk(sender, 1)
    End Sub

    ''' <summary>
    ''' Enter moves to the date and forwards the event to its handler. F1 reloads the branch list.
    ''' </summary>
    Private Sub CboBranch_KeyDown(sender As Object, e As KeyEventArgs) Handles CboBranch.KeyDown
        If e.KeyCode = Keys.Enter Then
            DtpTranDate.Focus()
            DtptranDate_KeyDown(DtpTranDate, e)
        ElseIf e.KeyCode = Keys.F1 Then
            If UCase(Trim(compcode)) = "SRR09" Or UCase(Trim(compcode)) = "SRR15" Then
                CboBranch = conset.FillComboBox1(CboBranch, "select Branch Name,BranchCode Code from Branch where isnull(Active,'')<>'N' ", MainCon, "", 1)
                CboBranch.Focus()
                SendKeys.Send("{F4}")
            Else
                ' When a default code is set, the UNION tags that branch Rno 0 and the rest Rno 1,
                ' so ORDER BY rno lists it first. For example, with code 3, branch 3 heads the
                ' list. Unlike the cash-counter path, F1 refills even when a branch is already
                ' shown.
                CboBranch = conset.FillComboBox(CboBranch, IIf(Val(Trim(conset.SKPARAMCONTROL("DEFAULTBRANCHCODE", "PARAMLONG"))) = 0.0, "select Branch Name,BranchCode Code,0 Rno from Branch where isnull(active,'')<>'N' order by Branch", "select Branch Name,BranchCode Code,0 Rno from Branch where isnull(active,'')<>'N' and branchcode in(" & Val(Trim(conset.SKPARAMCONTROL("DEFAULTBRANCHCODE", "PARAMLONG"))) & ") union " & "select Branch Name,BranchCode Code,1 Rno from Branch where isnull(active,'')<>'N' and branchcode not in(" & Val(Trim(conset.SKPARAMCONTROL("DEFAULTBRANCHCODE", "PARAMLONG"))) & ") order by rno"), MainCon, "")
                ' A single branch is filled into the combo but is not chained onward to the date.
                If CboBranch.Items.Count > 1 Then
                ElseIf CboBranch.Items.Count = 1 Then
                    CboBranch.Text = CboBranch.Items(0)
                Else
                    MsgBox("Please Create Branch")
                End If
            End If
        ElseIf e.KeyCode = Keys.Escape Then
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

    Private Sub TxtName_Leave(eventSender As System.Object, eventArgs As System.EventArgs) Handles TxtName.Leave
        BackColorSk(eventSender, 0)
    End Sub

    Private Sub TxtName_Enter(eventSender As System.Object, eventArgs As System.EventArgs) Handles TxtName.Enter
        BackColorSk(eventSender, 1)
    End Sub

    ''' <summary>
    ''' Runs on every change to the name, including changes made in code. It opens its own
    ''' connection and shows the grid at a fixed position. addressShow stays False while the grid is
    ''' rebound, so cusflx_EnterCell does not look up customers during the refresh.
    ''' </summary>
    Private Sub TxtName_TextChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles TxtName.TextChanged
        Dim MainCn1 As New SqlClient.SqlConnection
        Dim MainStr1 As String = ""
        MainCn1.ConnectionString = MainStr
        MainCn1.Open()
        Dim MainDa1 As SqlClient.SqlDataAdapter
        Dim MainDs1 As DataSet
        addressShow = False
        With cusflx
            .Visible = True
            .Left = 13
            .Top = 83
            .Width = 950
            .Height = 255
            ' The search runs only with two or more non-blank characters. Shorter text leaves the
            ' grid visible with its previous rows.
            If Len(Trim(TxtName.Text)) > 1 Then
                ' The trailing % added below makes this a prefix match on name, cell, phone or
                ' code. For example, "RA" finds names starting with RA and also cell numbers
                ' starting with RA. Vendors and rows with de='Y' are excluded.
                MainStr1 = "select distinct rno,cusname,cuscode,isnull(Cell,'') Cell, isnull(Phone,'') Phone,isnull(doorno,'')+ ' ' + isnull(add1,'')+ ' ' + isnull(area,'')+ ' ' + isnull(city,'') Address from Customer where isnull(Category,'')<>'VENDOR' and  isnull(de,'')<>'Y' and (cusname like @Name or Cell like @Name or phone like @Name or cuscode like @Name) order by cusname"
                MainDa1 = New SqlClient.SqlDataAdapter(MainStr1, MainCn1)
                MainDa1.SelectCommand.Parameters.AddWithValue("@Name", Trim(TxtName.Text) & "%")
                MainDs1 = New DataSet
                ' The table name carries the Node_Id suffix, and the same name is used to read the
                ' table back two lines later.
                MainDa1.Fill(MainDs1, "SKCUSREPO" & Node_Id)
                ' The data source is set to Nothing before the new table is bound.
                cusflx.DataSource = Nothing
                cusflx.DataSource = MainDs1.Tables("SKCUSREPO" & Node_Id)
                cusflx.Refresh()
                ' Column 0 (rno) is hidden. Columns 1 to 5 are name, code, cell, phone and the
                ' joined address, and the other handlers read the name from column 1 and the code
                ' from column 2.
                .Cols(0).Visible = False
                .Cols(1).Width = 250
                .Cols(2).Width = 130
                .Cols(3).Width = 120
                .Cols(4).Width = 120
                .Cols(5).Width = 500
                addressShow = True
            End If
        End With
        MainCn1.Close()
    End Sub

    ''' <summary>
    ''' F1 starts a new entry (EntMode 1) and clears the code. Down moves into the grid with EntMode
    ''' 7.
    ''' </summary>
    Private Sub TxtName_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtName.KeyDown
        If e.KeyCode = Keys.F1 Then
            EntMode = 1
            TxtCusCode.Text = ""
        ElseIf e.KeyCode = Keys.Enter Then
            ' Val reads leading digits, so text such as "12AB" counts as 12 and is treated as
            ' customer code 12.
            If Val(TxtName.Text) > 0 Then
                TxtCusCode.Text = TxtName.Text
                TxtCusCode_KeyDown(TxtCusCode, e)
                Exit Sub
            ElseIf Trim(TxtName.Text) <> "" Then
                MainForm.rs = New DataTable
                ' This is an exact-name duplicate check. It uses the shared MainForm command and
                ' reader, and closes the connection first if it is in any state other than Closed
                ' (0).
                MainForm.StrSql = New SqlCommand("select distinct rno,cusname,doorno,add1,area,city,cuscode from Customer where isnull(de,'')<>'Y' and cusname = @CusName order by cusname", MainCon)
                MainForm.StrSql.Parameters.AddWithValue("@CusName", Trim(TxtName.Text))
                If MainForm.StrSql.Connection.State <> 0 Then MainForm.StrSql.Connection.Close()
                MainForm.StrSql.Connection.Open()
                MainForm.RSS = MainForm.StrSql.ExecuteReader
                ' The duplicate warning appears only in new-entry mode. MsgReturn is preset to
                ' "No", so unless FrmMsgBox changes it, focus stays on the name.
                If MainForm.RSS.Read And EntMode = 1 Then
                    MsgReturn = "No"
                    MsgMessage = "Party_Name Already Exists Are You Allow ?"
                    MsgTitle = "R.Mehta"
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

    Private Sub TxtName_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtName.KeyPress
        ' Every typed character is converted to upper case before it reaches the box.
        e.KeyChar = UCase(Chr(Asc(e.KeyChar)))
    End Sub

    ''' <summary>
    ''' Previews the address of the row the cursor enters. TxtCusCode is cleared and Ecuscode is not
    ''' set, so moving through rows never counts as choosing a customer.
    ''' </summary>
    Private Sub cusflx_EnterCell(sender As Object, e As EventArgs) Handles cusflx.EnterCell
        Dim RSS As SqlDataReader
        If addressShow = False Then Exit Sub
        With cusflx
            ' A row is used only if its name in column 1 is non-blank and its code in column 2 is
            ' greater than 0.
            If Trim(.Item(.Row, 1)) <> "" And Val(.Item(.Row, 2)) > 0 Then
                RSS = SKDATA("select * from Customer where cuscode=" & Val(.Item(.Row, 2)) & "", MainCon)
                If RSS.Read Then
                    TxtCo.Text = RSS!cof & ""
                    TxtDoorNo.Text = RSS!doorno & ""
                    TxtAddress1.Text = RSS!add1 & ""
                    TxtAddress2.Text = RSS!add2 & ""
                    TxtAddress3.Text = RSS!add3 & ""
                    CboArea.Text = RSS!area & ""
                    CboCity.Text = RSS!city & ""
                    TxtPincode.Text = RSS!pincode & ""
                    TxtPhone.Text = RSS!phone & ""
                    TxtCellNo.Text = RSS!cell & ""
                    TxtPanNo.Text = RSS!PanNo & ""
                    TxtCusCode.Text = ""
                End If
                RSS.Close()
            End If
        End With
    End Sub

    Private Sub cusflx_KeyDown(sender As Object, e As KeyEventArgs) Handles cusflx.KeyDown
        ' Escape clears every customer field, returns to new-entry mode and hands focus back to
        ' the name.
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
            ' The key is marked handled so the grid does not also process Enter itself.
            e.Handled = True
            EntMode = 7
            With cusflx
                If Trim(.Item(.Row, 1)) <> "" And Val(.Item(.Row, 2)) > 0 Then
                    MainForm.RSS = SKDATA("select * from Customer where cuscode=" & Val(.Item(.Row, 2)) & "", MainCon)
                    If MainForm.RSS.Read Then
                        TxtCo.Text = MainForm.RSS!cof & ""
                        TxtDoorNo.Text = MainForm.RSS!doorno & ""
                        TxtAddress1.Text = MainForm.RSS!add1 & ""
                        TxtAddress2.Text = MainForm.RSS!add2 & ""
                        TxtAddress3.Text = MainForm.RSS!add3 & ""
                        CboArea.Text = MainForm.RSS!area & ""
                        CboCity.Text = MainForm.RSS!city & ""
                        TxtPincode.Text = MainForm.RSS!pincode & ""
                        TxtPhone.Text = MainForm.RSS!phone & ""
                        TxtCellNo.Text = MainForm.RSS!cell & ""
                        TxtPanNo.Text = MainForm.RSS!PanNo & ""
                        Ecuscode = MainForm.RSS!cuscode
                        ' Setting TxtName fires TxtName_TextChanged, which reruns the search and
                        ' shows the grid. Hiding the grid must therefore come after this line.
                        TxtName.Text = MainForm.RSS!cusname & ""
                        TxtCusCode.Text = Val(Ecuscode)
                        .Visible = False
                        TxtPanNo.Focus()
                    End If
                    MainForm.RSS.Close()
                End If
            End With
        End If
    End Sub

    Private Sub cusflx_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cusflx.KeyPress
        ' Typed characters are swallowed, so only KeyDown keys do anything in the grid.
        e.Handled = True
    End Sub

    Private Sub TxtCusCode_Enter(sender As Object, e As EventArgs) Handles TxtCusCode.Enter
        BackColorSk(sender, 1)
    End Sub

    Private Sub TxtCusCode_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtCusCode.KeyDown
        ' Tab is treated the same as Enter. A code of 0 or non-numeric text skips the lookup.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
            If Val(TxtCusCode.Text) > 0 Then
                Dim RSS As SqlDataReader
                RSS = SKDATA("select * from Customer where cuscode=" & Val(TxtCusCode.Text) & "", MainCon)
                If RSS.Read Then
                    TxtCo.Text = RSS!cof & ""
                    TxtDoorNo.Text = RSS!doorno & ""
                    TxtAddress1.Text = RSS!add1 & ""
                    TxtAddress2.Text = RSS!add2 & ""
                    TxtAddress3.Text = RSS!add3 & ""
                    CboArea.Text = RSS!area & ""
                    CboCity.Text = RSS!city & ""
                    TxtPincode.Text = RSS!pincode & ""
                    TxtPhone.Text = RSS!phone & ""
                    TxtCellNo.Text = RSS!cell & ""
                    TxtPanNo.Text = RSS!PanNo & ""
                    Ecuscode = RSS!cuscode
                    TxtCusCode.Text = Val(Ecuscode)
                    ' This assignment redisplays the grid through the name search, so the next
                    ' line hides it again.
                    TxtName.Text = RSS!cusname & ""
                    cusflx.Visible = False
                    RSS.Close()
                    Exit Sub
                End If
                RSS.Close()
            End If
            ' A positive code that matches no customer switches to new-entry mode.
            If Val(TxtCusCode.Text) > 0 Then EntMode = 1
        ElseIf e.KeyCode = Keys.Escape Then
            ' Escape hides the grid and passes the key on to TxtPhone_KeyDown.
            cusflx.Visible = False
            TxtPhone_KeyDown(TxtPhone, e)
        End If
    End Sub

    Private Sub TxtCusCode_Leave(sender As Object, e As EventArgs) Handles TxtCusCode.Leave
        BackColorSk(sender, 0)
    End Sub

    Private Sub TxtCo_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtCo.KeyDown
        ' Enter moves to the door number. Escape behaves the same as in the code field.
        If e.KeyCode = Keys.Enter Then
            TxtDoorNo.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            cusflx.Visible = False
            TxtPhone_KeyDown(TxtPhone, e)
        End If
    End Sub

    Private Sub TxtCo_Leave(eventSender As System.Object, eventArgs As System.EventArgs) Handles TxtCo.Leave
        BackColorSk(eventSender, 0)
    End Sub

    Private Sub TxtCo_Enter(eventSender As System.Object, eventArgs As System.EventArgs) Handles TxtCo.Enter
        BackColorSk(eventSender, 1)
    End Sub
End Class
