' Lets an authoriser unlock a rights panel by password, then view, generate and clear security
' settings for other operators. Keys typed into TxtOper_Pass are encoded one by one into the
' shared buffer b, and pressing Enter checks that buffer against the Operator table. A successful
' check enables PanelSavMast and fills CboOperator, whose items end in a backtick and the operator
' code. Each action reads that code with Val after the backtick. EntMode is shared state:
' CmdView_Click sets it to 3 only for a known operator, and CmdGenerate_Click relies on that
' before generating.
Partial Public Class FrmSecurity
    Inherits System.Windows.Forms.Form

    '       EntMode  : 1-Add | 2-Edit | 3-View
    Public Sub CmdExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdExit.Click
        ' Disabling PanelSavMast means the next use of the form needs the authoriser password
        ' again; the form is only minimised, so its other state stays.
        TxtOper_Pass.Text = ""
        PanelSavMast.Enabled = False
        MainForm.Picture1.Visible = True
        Me.WindowState = FormWindowState.Minimized
        MainForm.ViewSet()
    End Sub
    Private Sub CmdAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdAdd.Click
        EntMode = 1
        PanelSavMast.Enabled = False
        If Trim(TxtOper_Pass.Text) = "" Then
            TxtOper_Pass.Focus()
        Else
            ' Focusing the password box first runs its GotFocus handler, which empties b, before
            ' focus moves on to CboOperator.
            TxtOper_Pass.Focus()
            CboOperator.Focus()
        End If
    End Sub

    Private Sub cmdMain_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdMain.Click

    End Sub

    Private Sub TxtOper_Pass_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtOper_Pass.TextChanged

    End Sub

    Private Sub CmdView_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdView.Click
        ' InStr gives 0 when there is no backtick, so Mid then takes the whole text; "ABC`12"
        ' gives InStr 4, Mid from 5, "12", code 12, while plain "ABC" gives 0 and is rejected.
        If Val(Trim(Mid(CboOperator.Text, InStr(Trim(CboOperator.Text), "`") + 1))) = 0 Then
            MsgBox("Operator Name Invalid")
            CboOperator.Focus()
            Exit Sub
        End If

        MainForm.StrSql = New SqlClient.SqlCommand("select * from Operator where Oper_code=" & Val(Trim(Mid(CboOperator.Text, InStr(Trim(CboOperator.Text), "`") + 1))), conset.MainCon)
        If MainForm.StrSql.Connection.State <> ConnectionState.Closed Then MainForm.StrSql.Connection.Close()
        MainForm.StrSql.Connection.Open()
        MainForm.StrSql.ExecuteNonQuery()
        MainForm.RSS = MainForm.StrSql.ExecuteReader
        ' An unknown code leaves EntMode unchanged, which makes CmdGenerate_Click stop.
        If MainForm.RSS.Read <> True Then
            MsgBox("Operator Name Invalid")
            CboOperator.Focus()
            Exit Sub
        End If

        ' The grid query uses its own connection, so the reader still open on conset.MainCon is
        ' not disturbed.
        Dim SqlConn0 As New SqlClient.SqlConnection
        SqlConn0.ConnectionString = conset.MainStr
        SqlConn0.Open()
        EntMode = 3
        ' The twelve named columns come first, so they are grid columns 0–11; the columns from *
        ' follow and are hidden below. Rows with no menuid sort last through 99999999.
        Dim DasS0 As New SqlClient.SqlDataAdapter("select MainMenuName,SubMenuName,MenuName,FrDate,ToDate,Visible,Access,Active,AddCnt,EditCnt,DeleteCnt,ViewCnt,* from SecurityMast where Oper_Code=" & Val(Trim(Mid(CboOperator.Text, InStr(Trim(CboOperator.Text), "`") + 1))) & " Order by isnull(menuid,99999999),isnull(MainMenuName,''),isnull(SubMenuName,'') ", SqlConn0)
        Dim DasT0 As New DataSet
        DasS0.Fill(DasT0, "SKSecurityV" & conset.Node_Id)
        SqlConn0.Close()
        SqlConn0.Dispose()
        With DataProduct.ColumnHeadersDefaultCellStyle
            .Alignment = DataGridViewContentAlignment.TopLeft

            .BackColor = Color.Yellow
            .ForeColor = Color.Red
            .Font = New Font(.Font.FontFamily, 10, .Font.Style Or FontStyle.Bold, GraphicsUnit.Point)
        End With
        With DataProduct
            ' Clearing DataSource first drops the old columns, so the fixed indexes below apply to
            ' the new table.
            .DataSource = Nothing
            .DataSource = DasT0.Tables("SKSecurityV" & conset.Node_Id)
            .Refresh()
            .Columns.Item(0).Width = 150
            .Columns.Item(1).Width = 150
            .Columns.Item(2).Width = 250
            ' Columns 3 and 4 are FrDate and ToDate.
            .Columns.Item(3).Visible = False
            .Columns.Item(4).Visible = False
            .Columns.Item(5).Width = 60
            .Columns.Item(6).Width = 60
            .Columns.Item(7).Width = 60
            .Columns.Item(8).Width = 38
            .Columns.Item(9).Width = 38
            .Columns.Item(10).Width = 57
            .Columns.Item(11).Width = 43
            Dim I As Integer
            For I = 12 To .ColumnCount - 1
                .Columns.Item(I).Visible = False
            Next

            .Focus()
        End With
    End Sub

    ''' <summary>
    ''' Late bound: Str can be any control with a BackColor. Pattern 1 paints it aqua and any other
    ''' value paints it white, which the Enter and Leave handlers use to mark the focused box.
    ''' </summary>
    Sub BackColorSk(ByVal Str As Object, ByVal Pattern As Integer)
        If Pattern = 1 Then
            Str.backcolor = Color.Aqua
        Else
            Str.backcolor = Color.White
        End If
    End Sub

    Private Sub TxtOper_Pass_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtOper_Pass.Enter
        BackColorSk(sender, 1)
    End Sub

    Private Sub TxtOper_Pass_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtOper_Pass.GotFocus
        ' Each visit to the box starts a fresh encoded buffer.
        b = ""
    End Sub

    Private Sub TxtOper_Pass_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtOper_Pass.Leave
        BackColorSk(sender, 0)
    End Sub

    ''' <summary>
    ''' Keys are encoded as at login. Enter accepts the password of an active authoriser (AUser or
    ''' OperLevel 'Y'), names him in lblUserName/lblUserCode, opens the rights panel and lists the
    ''' operators.
    ''' </summary>
    Private Sub TxtOper_Pass_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtOper_Pass.KeyDown
        Dim p As String
        If e.KeyCode = Keys.Enter Then
            ' The box is overwritten with the encoded buffer b, so the query compares the encoded
            ' form with operpass.
            TxtOper_Pass.Text = b
            b = Nothing
            MainForm.StrSql = New SqlClient.SqlCommand("SELECT * FROM operator WHERE isnull(active,'')<>'N' and operpass=@operpass and (isnull(AUser,'')='Y' or isnull(OperLevel,'')='Y')", MainCon)
            MainForm.StrSql.Parameters.AddWithValue("@operpass", Trim(TxtOper_Pass.Text))
            If MainForm.StrSql.Connection.State <> ConnectionState.Closed Then MainForm.StrSql.Connection.Close()
            MainForm.StrSql.Connection.Open()
            MainForm.RSS = MainForm.StrSql.ExecuteReader
            If MainForm.RSS.Read Then
                lblUserName.Text = MainForm.RSS("OperName") & ""
                lblUserCode.Text = Val(MainForm.RSS("Oper_Code") & "")
                PanelSavMast.Enabled = True
                ' Raising F1 on the combo fills it with the operators, just as if the user had
                ' pressed F1.
                CboOperator_KeyDown(CboOperator, New KeyEventArgs(Keys.F1))
            Else
                MsgBox("Sorry Invalid Password")
                TxtOper_Pass.Text = ""
                TxtOper_Pass.Focus()
            End If
        Else
            If e.KeyCode = Keys.Back Then
                ' Each key adds exactly one character, so removing one undoes one key.
                If Len(b) > 0 Then b = Mid(b, 1, Len(b) - 1)
                Exit Sub
            End If
            ' Every other key, including Shift or the arrows, adds a character. Digit key 49 gives
            ' 49+138+48 = 235, and letter key 65 gives 203. Any result above 255 is built with
            ' ChrW.
            If e.KeyCode > 47 And e.KeyCode < 58 Then
                p = e.KeyCode + 138 + 48
            Else
                p = e.KeyCode + 138
            End If
            b = b + If(p > 255, ChrW(p), Chr(p))
        End If
    End Sub

    Private Sub CboOperator_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboOperator.Enter
        BackColorSk(sender, 1)
    End Sub

    ''' <summary>F1 lists the active operators as "Name`Code"; Enter shows the chosen one's rights.</summary>
    Private Sub CboOperator_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboOperator.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' A null active flag counts as active; only 'N' is left out.
            FillComboBox1(CboOperator, "select OperName Name,Oper_Code Code from Operator where isnull(active,'')<>'N' order by OperName", MainCon, "", 1)
            CboOperator.Focus()
        ElseIf e.KeyCode = Keys.Enter Then
            CmdView_Click(CmdView, e)
        End If
    End Sub

    ''' <summary>
    ''' Writes the chosen operator's missing rows (SK codes, features and one per menu item, all
    ''' hidden), then shows his rights.
    ''' </summary>
    Private Sub CmdGenerate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdGenerate.Click
        ' Resetting EntMode lets a failed view, which leaves it at 0, stop generation.
        EntMode = 0
        CmdView_Click(CmdView, e)
        If EntMode <> 3 Then Exit Sub
        ' EntMode is 1 while rows are generated; the view afterwards sets it back to 3.
        EntMode = 1
        GenerateSecurity()
        CmdView_Click(CmdView, e)
    End Sub

    ''' <summary>Clears the stored password of the operator in CboOperator, once an authoriser has opened the rights panel.</summary>
    Private Sub cmdPwdClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPwdClear.Click
        ' The panel is enabled only after an accepted authoriser password and is disabled again by
        ' Exit and Add.
        If PanelSavMast.Enabled = False Then
            MsgBox("Invalid User")
            TxtOper_Pass.Focus()
            Exit Sub
        End If
        If Val(Trim(Mid(CboOperator.Text, InStr(Trim(CboOperator.Text), "`") + 1))) = 0 Then
            MsgBox("Operator Name Invalid")
            CboOperator.Focus()
            Exit Sub
        End If
        If MsgBox("Do You Want Clear Password of " & CboOperator.Text, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' The password is set to an empty string rather than NULL.
            Dim Cmd As New SqlClient.SqlCommand("Update Operator set OperPass='' where Oper_Code=@Code", MainCon)
            Cmd.Parameters.AddWithValue("@Code", Val(Trim(Mid(CboOperator.Text, InStr(Trim(CboOperator.Text), "`") + 1))))
            ' Closing and reopening MainCon closes any reader left open on it by the view or the
            ' password check.
            If MainCon.State <> ConnectionState.Closed Then MainCon.Close()
            MainCon.Open()
            Cmd.ExecuteNonQuery()
            MsgBox("Password Cleared")
        End If
    End Sub
End Class
