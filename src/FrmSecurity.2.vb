Partial Public Class FrmSecurity
    Inherits System.Windows.Forms.Form

    '       EntMode  : 1-Add | 2-Edit | 3-View
    Public Sub CmdExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdExit.Click
        TxtOper_Pass.Text = ""
        PanelSavMast.Enabled = False
        MainForm.Picture1.Visible = True
        ' Exit only minimizes, so the form and its fields stay alive.
        Me.WindowState = FormWindowState.Minimized
        MainForm.ViewSet()
    End Sub
    Private Sub CmdAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdAdd.Click
        EntMode = 1
        PanelSavMast.Enabled = False
        If Trim(TxtOper_Pass.Text) = "" Then
            TxtOper_Pass.Focus()
        Else
            TxtOper_Pass.Focus()
            CboOperator.Focus()
        End If
    End Sub

    Private Sub cmdMain_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdMain.Click

    End Sub

    Private Sub TxtOper_Pass_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtOper_Pass.TextChanged

    End Sub

    Private Sub CmdView_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdView.Click
        ' The operator code is the number after the backtick in the combo text, so "Admin`12"
        ' gives 12. With no backtick the whole text is read, and non-numeric text gives 0, which
        ' is rejected.
        If Val(Trim(Mid(CboOperator.Text, InStr(Trim(CboOperator.Text), "`") + 1))) = 0 Then
            MsgBox("Operator Name Invalid")
            CboOperator.Focus()
            Exit Sub
        End If

        MainForm.StrSql = New SqlClient.SqlCommand("select * from Operator where Oper_code=" & Val(Trim(Mid(CboOperator.Text, InStr(Trim(CboOperator.Text), "`") + 1))), conset.MainCon)
        ' Opening a connection that is not closed throws, so it is closed first.
        If MainForm.StrSql.Connection.State <> ConnectionState.Closed Then MainForm.StrSql.Connection.Close()
        MainForm.StrSql.Connection.Open()
        MainForm.StrSql.ExecuteNonQuery()
        MainForm.RSS = MainForm.StrSql.ExecuteReader
        If MainForm.RSS.Read <> True Then
            MsgBox("Operator Name Invalid")
            CboOperator.Focus()
            Exit Sub
        End If

        Dim SqlConn0 As New SqlClient.SqlConnection
        SqlConn0.ConnectionString = conset.MainStr
        SqlConn0.Open()
        EntMode = 3
        ' The named columns come first so grid indexes 0 to 11 match them. The trailing * repeats
        ' every column from index 12 on, and those are hidden below. Rows with a null menuid sort
        ' last.
        Dim DasS0 As New SqlClient.SqlDataAdapter("select MainMenuName,SubMenuName,MenuName,FrDate,ToDate,Visible,Access,Active,AddCnt,EditCnt,DeleteCnt,ViewCnt,* from SecurityMast where Oper_Code=" & Val(Trim(Mid(CboOperator.Text, InStr(Trim(CboOperator.Text), "`") + 1))) & " Order by isnull(menuid,99999999),isnull(MainMenuName,''),isnull(SubMenuName,'') ", SqlConn0)
        Dim DasT0 As New DataSet
        DasS0.Fill(DasT0, "SKSecurityV" & conset.Node_Id)
        With DataProduct.ColumnHeadersDefaultCellStyle
            .Alignment = DataGridViewContentAlignment.TopLeft

            .BackColor = Color.Yellow
            .ForeColor = Color.Red
            .Font = New Font(.Font.FontFamily, 10, .Font.Style Or FontStyle.Bold, GraphicsUnit.Point)
        End With
        With DataProduct
            ' Clearing the source first makes the grid rebuild its columns for the new table.
            .DataSource = Nothing
            .DataSource = DasT0.Tables("SKSecurityV" & conset.Node_Id)
            .Refresh()
            .Columns.Item(0).Width = 150
            .Columns.Item(1).Width = 150
            .Columns.Item(2).Width = 250
            ' Indexes 3 and 4 are FrDate and ToDate.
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
End Class
