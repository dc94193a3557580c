' Handles the customer part of the job card form: branch selection, keyboard movement between the
' customer fields, a live customer search grid, and filling the address fields from a chosen
' Customer record. Typing in TxtName queries the Customer table and shows matches in cusflx.
' Moving through grid rows previews each row's address, and Enter in the grid copies the whole
' record, including its code and name. The shared addressShow flag lets the preview run only once
' the grid is bound, and EntMode is set to 1 or 7 by the name, code and grid handlers. Enter and
' Leave handlers call BackColorSk with 1 or 0 to shade the field that has focus.
Imports System.Data.SqlClient
Partial Public Class FrmJobCardReady
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Enter moves to the date picker and passes the same key event to its handler, so the Enter
    ''' chain carries on from there. F1 reloads the branch list; any other key is ignored.
    ''' </summary>
    Private Sub CboBranch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboBranch.KeyDown
        If e.KeyCode = Keys.Enter Then
            DtpTranDate.Focus()
            DtptranDate_KeyDown(DtpTranDate, e)
        ElseIf e.KeyCode = Keys.F1 Then
            ' Trim and UCase let a stored code such as " srr09" still match. These two companies
            ' use FillComboBox1 and then send F4, which drops the list open at once.
            If UCase(Trim(compcode)) = "SRR09" Or UCase(Trim(compcode)) = "SRR15" Then
                CboBranch = FillComboBox1(CboBranch, "select Branch Name,BranchCode Code from Branch where isnull(Active,'')<>'N' ", MainCon, "", 1)
                CboBranch.Focus()
                SendKeys.Send("{F4}")
            Else
                ' When DEFAULTBRANCHCODE is zero or not numeric, active branches are listed by
                ' name. Otherwise a union tags that branch with Rno 0 and the rest with Rno 1 and
                ' orders by Rno. For example, a value of 3 puts branch 3 first. The lookup runs
                ' three times, once for the test and once in each query.
                CboBranch = FillComboBox(CboBranch, IIf(Val(Trim(SKPARAMCONTROL("DEFAULTBRANCHCODE", "PARAMLONG"))) = 0, "select Branch Name,BranchCode Code,0 Rno from Branch where isnull(active,'')<>'N' order by Branch", "select Branch Name,BranchCode Code,0 Rno from Branch where isnull(active,'')<>'N' and branchcode in(" & Val(Trim(SKPARAMCONTROL("DEFAULTBRANCHCODE", "PARAMLONG"))) & ") union select Branch Name,BranchCode Code,1 Rno from Branch where isnull(active,'')<>'N' and branchcode not in(" & Val(Trim(SKPARAMCONTROL("DEFAULTBRANCHCODE", "PARAMLONG"))) & ") order by rno"), MainCon, "")
                ' With several branches the user picks one, a single branch is selected on its
                ' own, and an empty list shows a message.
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
    ''' <summary>
    ''' The Leave handlers pass 0 and the Enter handlers pass 1 to BackColorSk, which shades the
    ''' active field on the way in and resets it on the way out.
    ''' </summary>
    Private Sub CboBranch_Leave(sender As Object, e As System.EventArgs) Handles CboBranch.Leave
        BackColorSk(sender, 0)
    End Sub
    Private Sub CboCashCounter_Leave(sender As Object, e As System.EventArgs) Handles CboCashCounter.Leave
        BackColorSk(sender, 0)
    End Sub
    Private Sub cboProject_Leave(sender As Object, e As System.EventArgs) Handles cboProject.Leave
        BackColorSk(sender, 0)
    End Sub

    Private Sub TxtName_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtName.Leave
        BackColorSk(eventSender, 0)
    End Sub

    Private Sub TxtName_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtName.Enter
        BackColorSk(eventSender, 1)
    End Sub

    ''' <summary>
    ''' Runs on every change to the text and opens its own connection from MainStr. The grid is
    ''' placed and shown even when too little has been typed. A query runs only when the trimmed
    ''' text has at least two characters; otherwise the earlier rows stay on screen.
    ''' </summary>
    Private Sub TxtName_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtName.TextChanged
        Dim conReport As New SqlClient.SqlConnection
        Dim str As String = ""
        conReport.ConnectionString = MainStr
        conReport.Open()
        ' Cleared before rebinding so cusflx_EnterCell does not load addresses while rows change.
        ' It is set back to True only after a successful load.
        addressShow = False
        With cusflx
            .Visible = True
            .Left = 13
            .Top = 83
            .Width = 950
            .Height = 255
            If Len(Trim(TxtName.Text)) > 1 Then
                ' The single @Find value matches name, cell, phone or code as a prefix. Rows whose
                ' Category is VENDOR and rows with de set to Y are left out.
                str = "select distinct rno,cusname,cuscode,isnull(Cell,'') Cell, isnull(Phone,'') Phone,isnull(doorno,'')+ ' ' + isnull(add1,'')+ ' ' + isnull(area,'')+ ' ' + isnull(city,'') Address from Customer where isnull(Category,'')<>'VENDOR' and  isnull(de,'')<>'Y' and (cusname like @Find or Cell like @Find or phone like @Find or cuscode like @Find) order by cusname"
                Dim da As New SqlClient.SqlDataAdapter(str, conReport)
                ' The "%" suffix makes this a starts-with search. For example, typing "RA" sends
                ' "RA%".
                da.SelectCommand.Parameters.AddWithValue("@Find", Trim(TxtName.Text) & "%")
                Dim ds As DataSet = New DataSet
                da.Fill(ds, "SKCUSREPO" & Node_Id)
                ' Clearing DataSource first makes the grid rebuild its columns from the new table
                ' instead of reusing the old layout.
                .DataSource = Nothing
                .DataSource = ds.Tables("SKCUSREPO" & Node_Id)
                .Refresh()
                ' Column 0 is rno and stays hidden. Columns 1 to 5 are name, code, cell, phone and
                ' the joined address, which cusflx_EnterCell and cusflx_KeyDown read by position.
                .Cols(0).Visible = False
                .Cols(1).Width = 250
                .Cols(2).Width = 130
                .Cols(3).Width = 120
                .Cols(4).Width = 120
                .Cols(5).Width = 500
                addressShow = True
            End If
        End With
        conReport.Close()

    End Sub

    ''' <summary>
    ''' F1 sets EntMode to 1 and clears the code. Down sets EntMode to 7 and moves into the grid,
    ''' while Escape or Up hide the grid.
    ''' </summary>
    Private Sub TxtName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtName.KeyDown
        If e.KeyCode = Keys.F1 Then
            EntMode = 1
            TxtCusCode.Text = ""
        ElseIf e.KeyCode = Keys.Enter Then
            ' A name that starts with a number is treated as a customer code and passed to
            ' TxtCusCode_KeyDown. For example, "12AB" gives Val 12, so customer 12 is looked up.
            If Val(TxtName.Text) > 0 Then
                TxtCusCode.Text = TxtName.Text
                TxtCusCode_KeyDown(TxtCusCode, e)
            ElseIf Trim(TxtName.Text) <> "" Then
                MainForm.rs = New DataTable
                ' This is an exact-name match on the shared MainCon, used only to warn about
                ' duplicates.
                MainForm.StrSql = New SqlClient.SqlCommand("select distinct rno,cusname,doorno,add1,area,city,cuscode from Customer where isnull(de,'')<>'Y' and cusname =@CusName order by cusname", MainCon)
                MainForm.StrSql.Parameters.AddWithValue("@CusName", Trim(TxtName.Text))
                ' MainCon is shared, so it is closed if it is open before being reopened for this
                ' reader.
                If MainForm.StrSql.Connection.State <> ConnectionState.Closed Then MainForm.StrSql.Connection.Close()
                MainForm.StrSql.Connection.Open()
                MainForm.RSS = MainForm.StrSql.ExecuteReader
                ' VB's And evaluates both sides, so Read always runs. The question is asked only
                ' when a match exists and EntMode is 1.
                If MainForm.RSS.Read And EntMode = 1 Then
                    ' These form-wide values configure FrmMsgBox. MsgReturn starts at "No", so the
                    ' code below takes the No branch unless the dialog changes it.
                    MsgReturn = "No"
                    MsgMessage = "Party_Name Already Exists Are You Allow ?"
                    MsgTitle = "S.Solsatro"
                    MsgShow = "2"
                    MsgFocus = "1"
                    FrmMsgBox.ShowDialog()
                    ' On No, focus goes back to the name for editing. On Yes, entry continues to
                    ' the code field.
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
            EntMode = 7
            cusflx.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            cusflx.Visible = False
        ElseIf e.KeyCode = Keys.Up Then
            cusflx.Visible = False
        End If
    End Sub

    Private Sub TxtName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtName.KeyPress
        ' Turns each typed character into upper case before the box receives it.
        e.KeyChar = UCase(Chr(Asc(e.KeyChar)))
    End Sub

    ''' <summary>
    ''' Previews the address of the current row whenever the selection moves. It needs a non-blank
    ''' name in column 1 and a positive code in column 2.
    ''' </summary>
    Private Sub cusflx_EnterCell(ByVal sender As Object, ByVal e As System.EventArgs) Handles cusflx.EnterCell
        If addressShow = False Then Exit Sub
        With cusflx
            If Trim(.Item(.Row, 1)) <> "" And Val(.Item(.Row, 2)) > 0 Then
                Dim RSCC As SqlDataReader
                RSCC = SKDATA("select * from Customer where cuscode=" & Val(.Item(.Row, 2)), MainCon)
                If RSCC.Read Then
                    TxtCo.Text = RSCC("cof") & ""
                    TxtDoorNo.Text = RSCC("doorno") & ""
                    TxtAddress1.Text = RSCC("add1") & ""
                    TxtAddress2.Text = RSCC("add2") & ""
                    TxtAddress3.Text = RSCC("add3") & ""
                    CboArea.Text = RSCC("area") & ""
                    CboCity.Text = RSCC("city") & ""
                    TxtPincode.Text = RSCC("pincode") & ""
                    TxtPhone.Text = RSCC("phone") & ""
                    TxtCellNo.Text = RSCC("cell") & ""
                    TxtPanNo.Text = RSCC("PanNo") & ""
                    ' The code is cleared so a row that is only previewed does not count as
                    ' chosen; only Enter in the grid sets the code.
                    TxtCusCode.Text = ""
                End If
                RSCC.Close()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Escape clears every customer field, sets EntMode to 1 and returns to TxtName so a new name
    ''' can be typed. Enter chooses the current row.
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
            ' Marking the key handled stops the grid from also acting on Enter.
            e.Handled = True
            EntMode = 7
            With cusflx
                If Trim(.Item(.Row, 1)) <> "" And Val(.Item(.Row, 2)) > 0 Then
                    MainForm.RSS = SKDATA("select * from Customer where cuscode=" & Val(.Item(.Row, 2)), MainCon)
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
                        ' Ecuscode keeps the chosen code for the rest of the form, and TxtCusCode
                        ' shows it as a plain number.
                        Ecuscode = MainForm.RSS("cuscode")
                        TxtName.Text = MainForm.RSS("cusname") & ""
                        TxtCusCode.Text = Val(Ecuscode)
                        .Visible = False
                        ' Focus skips the address fields and goes to PanNo, since the whole record
                        ' is already filled in.
                        TxtPanNo.Focus()
                    End If
                End If
            End With
        End If
    End Sub
    Private Sub cusflx_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cusflx.KeyPress
        ' Every character typed while the grid has focus is marked handled, so it does not reach
        ' the grid.
        e.Handled = True
    End Sub
    Private Sub TxtCusCode_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCusCode.Enter
        BackColorSk(sender, 1)
    End Sub
    ''' <summary>
    ''' Enter or Tab with a positive code loads that customer into every field. Escape hides the
    ''' grid and hands the key to TxtPhone_KeyDown.
    ''' </summary>
    Private Sub TxtCusCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtCusCode.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
            If Val(TxtCusCode.Text) > 0 Then
                Dim RSCC As SqlDataReader
                RSCC = SKDATA("select * from Customer where cuscode=" & Val(TxtCusCode.Text), MainCon)
                If RSCC.Read Then
                    TxtCo.Text = RSCC("cof") & ""
                    TxtDoorNo.Text = RSCC("doorno") & ""
                    TxtAddress1.Text = RSCC("add1") & ""
                    TxtAddress2.Text = RSCC("add2") & ""
                    TxtAddress3.Text = RSCC("add3") & ""
                    CboArea.Text = RSCC("area") & ""
                    CboCity.Text = RSCC("city") & ""
                    TxtPincode.Text = RSCC("pincode") & ""
                    TxtPhone.Text = RSCC("phone") & ""
                    TxtCellNo.Text = RSCC("cell") & ""
                    TxtPanNo.Text = RSCC("PanNo") & ""
                    Ecuscode = RSCC("cuscode")
                    TxtCusCode.Text = Val(Ecuscode)
                    TxtName.Text = RSCC("cusname") & ""
                    cusflx.Visible = False
                    ' The reader is closed here because Exit Sub skips the Close that follows.
                    RSCC.Close()
                    Exit Sub
                End If
                RSCC.Close()
            End If
            ' This line is reached only when the lookup found nothing. A positive but unknown code
            ' sets EntMode to 1, while a blank or zero code leaves it unchanged.
            If Val(TxtCusCode.Text) > 0 Then
                EntMode = 1
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            cusflx.Visible = False
            TxtPhone_KeyDown(TxtPhone, e)
        End If
    End Sub
    Private Sub TxtCusCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCusCode.Leave
        BackColorSk(sender, 0)
    End Sub

    ''' <summary>
    ''' Enter moves through the fields in order: TxtCo, TxtDoorNo, TxtAddress1, TxtAddress2,
    ''' TxtAddress3, then CboArea. In each of these, Escape hides the grid and jumps ahead through
    ''' TxtPhone_KeyDown.
    ''' </summary>
    Private Sub TxtCo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtCo.KeyDown
        If e.KeyCode = Keys.Enter Then
            TxtDoorNo.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            cusflx.Visible = False
            TxtPhone_KeyDown(TxtPhone, e)
        End If
    End Sub
    Private Sub TxtCo_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtCo.Leave
        BackColorSk(eventSender, 0)
    End Sub

    Private Sub TxtCo_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtCo.Enter
        BackColorSk(eventSender, 1)
    End Sub

    Private Sub TxtDoorNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtDoorNo.KeyDown
        If e.KeyCode = Keys.Enter Then
            TxtAddress1.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            cusflx.Visible = False
            TxtPhone_KeyDown(TxtPhone, e)
        End If
    End Sub
    Private Sub TxtDoorNo_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtDoorNo.Leave
        BackColorSk(eventSender, 0)
    End Sub

    Private Sub TxtDoorNo_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtDoorNo.Enter
        BackColorSk(eventSender, 1)
    End Sub

    Private Sub TxtAddress1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtAddress1.KeyDown
        If e.KeyCode = Keys.Enter Then
            TxtAddress2.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            cusflx.Visible = False
            TxtPhone_KeyDown(TxtPhone, e)
        End If
    End Sub
    Private Sub TxtAddress1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtAddress1.Leave
        BackColorSk(eventSender, 0)
    End Sub

    Private Sub TxtAddress1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtAddress1.Enter
        BackColorSk(eventSender, 1)
    End Sub

    Private Sub TxtAddress2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtAddress2.KeyDown
        ' This field and TxtAddress3 also accept Tab, while the earlier fields in the chain react
        ' only to Enter.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
            TxtAddress3.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            cusflx.Visible = False
            TxtPhone_KeyDown(TxtPhone, e)
        End If

    End Sub
    Private Sub TxtAddress2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtAddress2.KeyPress
        e.KeyChar = UCase(Chr(Asc(e.KeyChar)))
    End Sub
    Private Sub TxtAddress3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtAddress3.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
            CboArea.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            cusflx.Visible = False
            TxtPhone_KeyDown(TxtPhone, e)

        End If
    End Sub
    Private Sub TxtAddress3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtAddress3.KeyPress
        e.KeyChar = UCase(Chr(Asc(e.KeyChar)))
    End Sub
    Private Sub TxtAddress2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtAddress2.Leave
        BackColorSk(eventSender, 0)
    End Sub

    Private Sub TxtAddress2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtAddress2.Enter
        BackColorSk(eventSender, 1)
    End Sub
    Private Sub TxtAddress3_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtAddress3.Leave
        BackColorSk(eventSender, 0)
    End Sub

    Private Sub TxtAddress3_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtAddress3.Enter
        BackColorSk(eventSender, 1)
    End Sub
    ''' <summary>
    ''' Enter goes to TxtCellNo next, so TxtPhone is not reached from here.
    ''' </summary>
    Private Sub TxtPincode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtPincode.KeyDown
        If e.KeyCode = Keys.Enter Then
            TxtCellNo.Focus()
        End If
    End Sub
    Private Sub TxtPincode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtPincode.KeyPress
        e.KeyChar = Chr(Asc(e.KeyChar))
    End Sub
    Private Sub TxtPincode_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtPincode.Leave
        BackColorSk(eventSender, 0)
    End Sub
    Private Sub TxtPincode_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtPincode.Enter
        BackColorSk(eventSender, 1)
    End Sub
End Class
