' Drives keyboard entry of the cash counter, the branch and the customer on the delivered-report
' form. Pressing Enter on the cash counter leads to the branch combo, and Enter on the branch
' passes to the date picker's handler. Typing a name fills the cusflx grid with matching
' customers. Moving through the grid previews each customer's address, and Enter in the grid loads
' the full record into the form. A numeric entry in the name or code box loads a customer by code
' instead. The handlers share three values: addressShow gates the grid previews, EntMode records
' how the customer is being chosen (1 or 7), and Ecuscode holds the chosen code.
Imports System.Data.SqlClient
Imports C1.Win.C1FlexGrid
Partial Public Class FrmJobCardDeliveredReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Enter moves on only when the counter is not blank. Company codes SRR09 and SRR15 take
    ''' branches from the MULTYBRANCHCODE parameter and open the list with F4. Other companies use
    ''' DEFAULTBRANCHCODE.
    ''' </summary>
    Private Sub CboCashCounter_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboCashCounter.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Trim(Me.CboCashCounter.Text) <> "" Then
                If UCase(Trim(OBVARIO.conset.compcode)) = "SRR09" Or UCase(Trim(OBVARIO.conset.compcode)) = "SRR15" Then
                    If Trim(Me.CboBranch.Text) <> "" Then
                        Call CboBranch_KeyDown(Me.CboBranch, e)
                    ElseIf Trim(Me.CboBranch.Text) = "" Then
                        ' The parameter text is used as the IN list as it stands, so a value of
                        ' "3,5" gives "BranchCode in(3,5)". When the parameter is blank, the
                        ' numeric default branch is used instead, for example "in(2)".
                        Me.CboBranch = conset.FillComboBox1(Me.CboBranch, "Select Branch Name,BranchCode Code from Branch where isnull(active,'')<>'N' and BranchCode in(" & IIf(Trim(SKPARAMCONTROL("MULTYBRANCHCODE", "ParamText")) = "", Val(conset.DefaultBranch), Trim(SKPARAMCONTROL("MULTYBRANCHCODE", "ParamText"))) & ") ", conset.MainCon, "", 1)
                        Me.CboBranch.Focus()
                        ' Focus must come before SendKeys, so that F4 reaches the branch combo and
                        ' drops its list open.
                        SendKeys.Send("{F4}")
                    End If
                Else
                    If Trim(Me.CboBranch.Text) = "" Then
                        ' Val turns a blank or non-numeric DEFAULTBRANCHCODE into 0. With 0 the
                        ' list holds every active branch ordered by name; otherwise it holds only
                        ' that one branch.
                        Me.CboBranch = conset.FillComboBox(CboBranch, IIf(Val(Trim(SKPARAMCONTROL("DEFAULTBRANCHCODE", "PARAMLONG"))) = 0, "select Branch Name,BranchCode Code from Branch where isnull(active,'')<>'N' order by Branch", "select Branch Name,BranchCode Code,1 Rno from Branch where isnull(active,'')<>'N' and branchcode in(" & Val(Trim(SKPARAMCONTROL("DEFAULTBRANCHCODE", "PARAMLONG"))) & ") order by rno"), conset.MainCon, "")
                    End If
                    ' With several branches the user picks one. With exactly one, it is selected
                    ' and the flow continues. With none, the user is told to create a branch.
                    If Me.CboBranch.Items.Count > 1 Then
                    ElseIf Me.CboBranch.Items.Count = 1 Then
                        Me.CboBranch.Text = Me.CboBranch.Items.Item(0)
                        ' conset.E1 is passed as the key event, and CboBranch_KeyDown continues to
                        ' the date picker only if its KeyCode is Enter.
                        Call CboBranch_KeyDown(Me.CboBranch, conset.E1)
                    Else
                        MsgBox("Please Create Branch")
                    End If
                End If
            Else
                ' A blank counter is refused, and its list is reopened so a value can be picked.
                MsgBox("Please Fill CashCounter")
                Me.CboCashCounter.Focus()
                SendKeys.Send("{F4}")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Str is late-bound, so any control with a BackColor property works here. Pattern 1 marks the
    ''' focused field in Aqua, and any other value restores White.
    ''' </summary>
    Sub BackColorSk(ByVal Str As Object, ByVal Pattern As Integer)
        If Pattern = 1 Then
            Str.BackColor = System.Drawing.Color.Aqua
        Else
            Str.BackColor = System.Drawing.Color.White
        End If
    End Sub


    Private Sub CboBranch_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboBranch.Enter
        BackColorSk(sender, 1)
    End Sub

    ''' <summary>
    ''' Enter focuses the date picker and passes the same Enter event to its handler. F1 rebuilds
    ''' the list: SRR09 and SRR15 get every active branch, and other companies get the default
    ''' branch first.
    ''' </summary>
    Private Sub CboBranch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboBranch.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.DtpTranDate.Focus()
            Call DtptranDate_KeyDown(DtpTranDate, e)
        ElseIf e.KeyCode = Keys.F1 Then
            If UCase(Trim(OBVARIO.conset.compcode)) = "SRR09" Or UCase(Trim(OBVARIO.conset.compcode)) = "SRR15" Then
                Me.CboBranch = conset.FillComboBox1(Me.CboBranch, "select Branch Name,BranchCode Code from Branch where isnull(Active,'')<>'N' ", conset.MainCon, "", 1)
                Me.CboBranch.Focus()
                SendKeys.Send("{F4}")
            Else
                ' The union gives the default branch Rno 0 and the other branches Rno 1, so
                ' ordering by rno puts the default on top. For example, with parameter 4, branch 4
                ' is listed first. When the parameter is 0, every row has Rno 0 and the list is
                ' ordered by branch name.
                Me.CboBranch = conset.FillComboBox(CboBranch, IIf(Val(Trim(SKPARAMCONTROL("DEFAULTBRANCHCODE", "PARAMLONG"))) = 0, "select Branch Name,BranchCode Code,0 Rno from Branch where isnull(active,'')<>'N' order by Branch", "select Branch Name,BranchCode Code,0 Rno from Branch where isnull(active,'')<>'N' and branchcode in(" & Val(Trim(SKPARAMCONTROL("DEFAULTBRANCHCODE", "PARAMLONG"))) & ") union select Branch Name,BranchCode Code,1 Rno from Branch where isnull(active,'')<>'N' and branchcode not in(" & Val(Trim(SKPARAMCONTROL("DEFAULTBRANCHCODE", "PARAMLONG"))) & ") order by rno"), conset.MainCon, "")
                ' Unlike the cash-counter path, a single branch is only selected here and is not
                ' carried on to the date picker.
                If Me.CboBranch.Items.Count > 1 Then
                ElseIf Me.CboBranch.Items.Count = 1 Then
                    Me.CboBranch.Text = Me.CboBranch.Items.Item(0)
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
    ''' Each keystroke opens a separate connection built from MainStr, then positions and shows the
    ''' grid. addressShow is cleared before the grid is rebound, so cusflx_EnterCell ignores cell
    ''' changes raised during the refill. It is set to True again only after a search has filled the
    ''' grid.
    ''' </summary>
    Private Sub TxtName_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtName.TextChanged
        Dim CN As New SqlClient.SqlConnection
        Dim StrSq As String = ""
        CN.ConnectionString = MainStr
        CN.Open()
        addressShow = False
        With Me.cusflx
            .Visible = True
            .Left = 13
            .Top = 83
            .Width = 950
            .Height = 255
        End With
        ' A search needs at least two characters. For example, "AB" matches "AB%" against the
        ' name, cell number, phone or code. A single character leaves the grid showing its
        ' previous rows.
        If Len(Trim(Me.TxtName.Text)) > 1 Then
            ' Customers in the VENDOR category and rows with de = 'Y' are excluded from the
            ' results.
            StrSq = "select distinct rno,cusname,cuscode,isnull(Cell,'') Cell, isnull(Phone,'') Phone,isnull(doorno,'')+ ' ' + isnull(add1,'')+ ' ' + isnull(area,'')+ ' ' + isnull(city,'') Address from Customer where isnull(Category,'')<>'VENDOR' and  isnull(de,'')<>'Y' and (cusname like @Name or Cell like @Name or phone like @Name or cuscode like @Name) order by cusname"
            Dim Da1 As New SqlDataAdapter(StrSq, CN)
            Da1.SelectCommand.Parameters.AddWithValue("@Name", Trim(Me.TxtName.Text) & "%")
            Dim Ds1 As New DataSet
            ' The table name carries Node_Id as a suffix.
            Da1.Fill(Ds1, "SKCUSREPO" & Node_Id)
            With Me.cusflx
                .DataSource = Nothing
                .DataSource = Ds1.Tables("SKCUSREPO" & Node_Id)
                .Refresh()
                ' The grid handlers read column 1 as the name and column 2 as the customer code.
                .Cols(0).Visible = False
                .Cols(1).Width = 250
                .Cols(2).Width = 130
                .Cols(3).Width = 120
                .Cols(4).Width = 120
                .Cols(5).Width = 500
            End With
            addressShow = True
        End If
        CN.Close()
    End Sub

    ''' <summary>
    ''' F1 sets EntMode 1 and clears the code. Down sets EntMode 7 and moves into the grid. Escape
    ''' and Up hide the grid.
    ''' </summary>
    Private Sub TxtName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtName.KeyDown
        If e.KeyCode = Keys.F1 Then
            EntMode = 1
            Me.TxtCusCode.Text = ""
        ElseIf e.KeyCode = Keys.Enter Then
            ' Any text that Val reads as positive is treated as a customer code, for example
            ' "123", or "12AB" read as 12. It is passed to the code box's Enter handling.
            If Val(Me.TxtName.Text) > 0 Then
                Me.TxtCusCode.Text = Me.TxtName.Text
                Call TxtCusCode_KeyDown(TxtCusCode, e)
                Exit Sub
            ElseIf Trim(Me.TxtName.Text) <> "" Then
                MainForm.rs = New DataTable
                ' This is an exact-name lookup, used to warn about a duplicate party name.
                MainForm.StrSql = New SqlClient.SqlCommand("select distinct rno,cusname,doorno,add1,area,city,cuscode from Customer where isnull(de,'')<>'Y' and cusname =@Name order by cusname", MainCon)
                MainForm.StrSql.Parameters.AddWithValue("@Name", Trim(Me.TxtName.Text))
                ' MainCon is closed if it is open and then reopened, so that ExecuteReader runs on
                ' a freshly opened connection.
                If MainForm.StrSql.Connection.State <> ConnectionState.Closed Then MainForm.StrSql.Connection.Close()
                MainForm.StrSql.Connection.Open()
                MainForm.RSS = MainForm.StrSql.ExecuteReader
                ' "And" does not short-circuit, so Read runs even when EntMode is not 1. The
                ' dialog appears only when a matching name exists and EntMode is 1.
                If MainForm.RSS.Read And EntMode = 1 Then
                    ' The answer is preset to "No", so unless the dialog changes MsgReturn, focus
                    ' goes back to the name.
                    MsgReturn = "No"
                    MsgMessage = "Party_Name Already Exists Are You Allow ?"
                    MsgTitle = "A.Anand"
                    MsgShow = "2"
                    MsgFocus = "1"
                    FrmMsgBox.ShowDialog()
                    If MsgReturn = "No" Then
                        Me.cusflx.Visible = False
                        Me.TxtName.Focus()
                    Else
                        Me.cusflx.Visible = False
                        Me.TxtCusCode.Focus()
                    End If
                Else
                    Me.cusflx.Visible = False
                    Me.TxtCusCode.Focus()
                End If
                MainForm.RSS.Close()
            Else
                MsgBox("Invalid Name")
            End If
        ElseIf e.KeyCode = Keys.Down Then
            EntMode = 7
            Me.cusflx.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Me.cusflx.Visible = False
        ElseIf e.KeyCode = Keys.Up Then
            Me.cusflx.Visible = False
        End If
    End Sub

    Private Sub TxtName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtName.KeyPress
        ' Each typed character is forced to upper case.
        e.KeyChar = UCase(Chr(Asc(e.KeyChar)))
    End Sub

    ''' <summary>
    ''' Works only after a search has filled the grid. The customer whose code is in column 2 is
    ''' read into the address fields as a preview. TxtCusCode is cleared, so a code is set only when
    ''' Enter is pressed in the grid.
    ''' </summary>
    Private Sub cusflx_EnterCell(ByVal sender As Object, ByVal e As System.EventArgs) Handles cusflx.EnterCell
        Dim DR1 As SqlDataReader
        If addressShow = False Then Exit Sub
        With Me.cusflx
            ' Both conditions are always evaluated. A row needs a non-blank name and a positive
            ' code.
            If Trim(.Item(.Row, 1)) <> "" And Val(.Item(.Row, 2)) > 0 Then
                DR1 = SKDATA("select * from Customer where cuscode=" & Val(.Item(.Row, 2)), MainCon)
                If DR1.Read Then
                    Me.TxtCo.Text = DR1!cof & ""
                    Me.TxtDoorNo.Text = DR1!doorno & ""
                    Me.TxtAddress1.Text = DR1!add1 & ""
                    Me.TxtAddress2.Text = DR1!add2 & ""
                    Me.TxtAddress3.Text = DR1!add3 & ""
                    Me.CboArea.Text = DR1!area & ""
                    Me.CboCity.Text = DR1!city & ""
                    Me.TxtPincode.Text = DR1!pincode & ""
                    Me.TxtPhone.Text = DR1!phone & ""
                    Me.TxtCellNo.Text = DR1!cell & ""
                    Me.TxtPanNo.Text = DR1!PanNo & ""
                    Me.TxtCusCode.Text = ""
                End If
                DR1.Close()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Escape abandons the search: it clears every customer field and the name, sets EntMode to 1,
    ''' and returns to the name box.
    ''' </summary>
    Private Sub cusflx_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cusflx.KeyDown
        If e.KeyCode = Keys.Escape Then
            EntMode = 1
            Me.TxtCusCode.Text = ""
            Me.TxtCo.Text = ""
            Me.TxtDoorNo.Text = ""
            Me.TxtAddress1.Text = ""
            Me.TxtAddress2.Text = ""
            Me.TxtAddress3.Text = ""
            Me.CboArea.Text = ""
            Me.CboCity.Text = ""
            Me.TxtPincode.Text = ""
            Me.TxtPhone.Text = ""
            Me.TxtCellNo.Text = ""
            Me.TxtPanNo.Text = ""
            Me.TxtName.Text = ""
            Me.cusflx.Visible = False
            Me.TxtName.Focus()
        ElseIf e.KeyCode = Keys.Enter Then
            ' Marking the key as handled keeps the grid from also acting on Enter.
            e.Handled = True
            EntMode = 7
            With Me.cusflx
                If Trim(.Item(.Row, 1)) <> "" And Val(.Item(.Row, 2)) > 0 Then
                    MainForm.RSS = SKDATA("select * from Customer where cuscode=" & Val(.Item(.Row, 2)), MainCon)
                    If MainForm.RSS.Read Then
                        Me.TxtCo.Text = MainForm.RSS!cof & ""
                        Me.TxtDoorNo.Text = MainForm.RSS!doorno & ""
                        Me.TxtAddress1.Text = MainForm.RSS!add1 & ""
                        Me.TxtAddress2.Text = MainForm.RSS!add2 & ""
                        Me.TxtAddress3.Text = MainForm.RSS!add3 & ""
                        Me.CboArea.Text = MainForm.RSS!area & ""
                        Me.CboCity.Text = MainForm.RSS!city & ""
                        Me.TxtPincode.Text = MainForm.RSS!pincode & ""
                        Me.TxtPhone.Text = MainForm.RSS!phone & ""
                        Me.TxtCellNo.Text = MainForm.RSS!cell & ""
                        Me.TxtPanNo.Text = MainForm.RSS!PanNo & ""
                        ' Ecuscode stores the chosen code, and TxtCusCode shows the same code
                        ' through Val.
                        Me.Ecuscode = MainForm.RSS("cuscode")
                        Me.TxtName.Text = MainForm.RSS!cusname & ""
                        Me.TxtCusCode.Text = Val((Me.Ecuscode))
                        Me.cusflx.Visible = False
                        Me.TxtPanNo.Focus()
                    End If
                    MainForm.RSS.Close()
                End If
            End With
        End If
    End Sub

    Private Sub cusflx_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cusflx.KeyPress
        ' Typed characters are swallowed, so keys pressed in the grid neither edit cells nor start
        ' the grid's own key search.
        e.Handled = True
    End Sub

    Private Sub TxtCusCode_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCusCode.Enter
        BackColorSk(sender, 1)
    End Sub

    ''' <summary>
    ''' Enter or Tab with a positive code loads that customer and returns early. Escape hides the
    ''' grid and passes the Escape event to TxtPhone_KeyDown.
    ''' </summary>
    Private Sub TxtCusCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtCusCode.KeyDown
        Dim DR1 As SqlDataReader
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
            If Val(Me.TxtCusCode.Text) > 0 Then
                DR1 = SKDATA("select * from Customer where cuscode=" & Val(Me.TxtCusCode.Text), MainCon)
                If DR1.Read Then
                    Me.TxtCo.Text = DR1!cof & ""
                    Me.TxtDoorNo.Text = DR1!doorno & ""
                    Me.TxtAddress1.Text = DR1!add1 & ""
                    Me.TxtAddress2.Text = DR1!add2 & ""
                    Me.TxtAddress3.Text = DR1!add3 & ""
                    Me.CboArea.Text = DR1!area & ""
                    Me.CboCity.Text = DR1!city & ""
                    Me.TxtPincode.Text = DR1!pincode & ""
                    Me.TxtPhone.Text = DR1!phone & ""
                    Me.TxtCellNo.Text = DR1!cell & ""
                    Me.TxtPanNo.Text = DR1!PanNo & ""
                    Me.Ecuscode = DR1("cuscode")
                    ' Passing the code through Val normalises the text, so "0042" is shown as
                    ' "42".
                    Me.TxtCusCode.Text = Val((Me.Ecuscode))
                    Me.TxtName.Text = DR1!cusname & ""
                    Me.cusflx.Visible = False
                    DR1.Close()
                    Exit Sub
                End If
                DR1.Close()
            End If
            ' This line is reached only when no customer has the entered code. A positive code
            ' then sets EntMode to 1.
            If Val(Me.TxtCusCode.Text) > 0 Then EntMode = 1
        ElseIf e.KeyCode = Keys.Escape Then
            Me.cusflx.Visible = False
            Call TxtPhone_KeyDown(Me.TxtPhone, e)
        End If
    End Sub

    Private Sub TxtCusCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCusCode.Leave
        BackColorSk(sender, 0)
    End Sub
    ''' <summary>
    ''' Enter moves on to the door number. Escape behaves as it does in the code box.
    ''' </summary>
    Private Sub TxtCo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtCo.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.TxtDoorNo.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Me.cusflx.Visible = False
            Call TxtPhone_KeyDown(Me.TxtPhone, e)
        End If
    End Sub

    Private Sub TxtCo_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtCo.Leave
        BackColorSk(eventSender, 0)
    End Sub

    Private Sub TxtCo_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtCo.Enter
        BackColorSk(eventSender, 1)
    End Sub

End Class
