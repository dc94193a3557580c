' Filters the security grid for the operator picked in CboOperator, using the text typed in
' TxtSearch. The search runs live on every text change, and again when Enter is pressed, which
' also moves focus to the grid. Both handlers read the operator code from the combo text and check
' that it exists in Operator through the shared MainForm.StrSql, MainForm.RSS and MainCon. They
' then load the matching SecurityMast rows into DataProduct on a separate connection built from
' MainStr.
Imports System.Data
Imports System.Data.SqlClient
Partial Public Class FrmSecurity
    Inherits System.Windows.Forms.Form

#Region "Events"

    Private Sub TxtSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtSearch.KeyDown
        ' Only Enter triggers the search here. Any other key passes through untouched.
        If e.KeyCode = Keys.Enter Then
            ' The operator code is the number after the backtick. For "Admin`12", InStr gives 6,
            ' so Mid starts at 7 and yields "12", and Val gives 12. Val returns 0 for text that is
            ' not numeric, so that case is rejected.
            If Val(Trim(Mid(CboOperator.Text, InStr(Trim(CboOperator.Text), "`") + 1))) = 0 Then
                MsgBox("Operator Name Invalid") : CboOperator.Focus() : Exit Sub
            End If
            MainForm.StrSql = New SqlCommand("select * from Operator where Oper_code=" & Val(Trim(Mid(CboOperator.Text, InStr(Trim(CboOperator.Text), "`") + 1))) & "", MainCon)

            ' State is nonzero whenever the connection is not closed. Closing it first lets the
            ' following Open succeed.
            If MainForm.StrSql.Connection.State Then MainForm.StrSql.Connection.Close()
            MainForm.StrSql.Connection.Open() : MainForm.StrSql.ExecuteNonQuery() : MainForm.RSS = MainForm.StrSql.ExecuteReader
            ' No matching Operator row means the code is unknown, so the grid is left as it was.
            If Not MainForm.RSS.Read Then MsgBox("Operator Name Invalid") : CboOperator.Focus() : Exit Sub

            Dim SqlCon As SqlClient.SqlConnection
            Dim SqlDa As SqlClient.SqlDataAdapter
            Dim SqlDs As DataSet

            SqlCon = New SqlClient.SqlConnection

            SqlCon.ConnectionString = MainStr
            SqlCon.Open()
            EntMode = 3

            ' The twelve named columns come first so the fixed column indexes below map onto them.
            ' The trailing * adds every other column from index 12 onward. Rows with a null menuid
            ' sort last because they are given 99999999.
            SqlDa = New SqlClient.SqlDataAdapter("select MainMenuName,SubMenuName,MenuName,FrDate,ToDate,Visible,Access,Active,AddCnt,EditCnt,DeleteCnt,ViewCnt,* from SecurityMast where Oper_Code=" & Val(Trim(Mid(CboOperator.Text, InStr(Trim(CboOperator.Text), "`") + 1))) & " and (isnull(MainMenuName,'') Like @Search or isnull(SubMenuName,'') Like @Search or isnull(MenuName,'') Like @Search or isnull(ControlCode,'') Like @Search) Order by isnull(menuid,99999999),isnull(MainMenuName,''),isnull(SubMenuName,'') ", SqlCon)
            ' The search text is wrapped in % on both sides. Empty text therefore matches every
            ' row, since isnull turns null names into '', which still matches '%%'.
            SqlDa.SelectCommand.Parameters.AddWithValue("@Search", "%" & TxtSearch.Text & "%")

            SqlDs = New DataSet
            SqlDa.Fill(SqlDs, "SKSecurityV" & Node_Id)
            SqlCon.Close()
            With DataProduct.ColumnHeadersDefaultCellStyle
                .Alignment = DataGridViewContentAlignment.TopLeft
                .BackColor = Color.Yellow
                .ForeColor = Color.Red
                .Font = New Font(.Font.FontFamily, 10, .Font.Style Or FontStyle.Bold, GraphicsUnit.Point)
            End With
            With DataProduct

                ' Clearing DataSource first makes the grid rebuild its columns from the new table.
                .DataSource = Nothing
                .DataSource = SqlDs.Tables("SKSecurityV" & Node_Id)
                .Refresh()
                ' Indexes 0 to 2 are the three menu-name columns. Indexes 3 and 4 (FrDate, ToDate)
                ' are hidden.
                .Columns(0).Width = 150 : .Columns(1).Width = 150 : .Columns(2).Width = 250
                .Columns(3).Visible = False : .Columns(4).Visible = False
                .Columns(5).Width = 60 : .Columns(6).Width = 60 : .Columns(7).Width = 60
                .Columns(8).Width = 38 : .Columns(9).Width = 38
                .Columns(10).Width = 57 : .Columns(11).Width = 43
                ' Everything from index 12 on repeats the named columns or holds extra fields, so
                ' all of it is hidden.
                For I As Integer = 12 To .ColumnCount - 1
                    .Columns(I).Visible = False
                Next
                .Focus()
            End With

        End If
    End Sub
    Private Sub TxtSearch_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSearch.Leave
        ' Calls BackColorSk with the textbox and 0 when focus leaves the search box.
        BackColorSk(sender, 0)
    End Sub
    ''' <summary>
    ''' Repeats the Enter search on every keystroke but keeps focus in the textbox so typing can
    ''' continue.
    ''' </summary>
    Private Sub TxtSearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSearch.TextChanged

        ' Same backtick parsing and zero check as the Enter handler.
        If Val(Trim(Mid(CboOperator.Text, InStr(Trim(CboOperator.Text), "`") + 1))) = 0 Then
            MsgBox("Operator Name Invalid") : CboOperator.Focus() : Exit Sub
        End If
        MainForm.StrSql = New SqlCommand("select * from Operator where Oper_code=" & Val(Trim(Mid(CboOperator.Text, InStr(Trim(CboOperator.Text), "`") + 1))) & "", MainCon)

        If MainForm.StrSql.Connection.State Then MainForm.StrSql.Connection.Close()
        MainForm.StrSql.Connection.Open() : MainForm.StrSql.ExecuteNonQuery() : MainForm.RSS = MainForm.StrSql.ExecuteReader
        If Not MainForm.RSS.Read Then MsgBox("Operator Name Invalid") : CboOperator.Focus() : Exit Sub


        Dim SqlCon As SqlClient.SqlConnection
        Dim SqlDa As SqlClient.SqlDataAdapter
        Dim SqlDs As DataSet

        SqlCon = New SqlClient.SqlConnection

        SqlCon.ConnectionString = MainStr
        SqlCon.Open()
        EntMode = 3

        SqlDa = New SqlClient.SqlDataAdapter("select MainMenuName,SubMenuName,MenuName,FrDate,ToDate,Visible,Access,Active,AddCnt,EditCnt,DeleteCnt,ViewCnt,* from SecurityMast where Oper_Code=" & Val(Trim(Mid(CboOperator.Text, InStr(Trim(CboOperator.Text), "`") + 1))) & " and (isnull(MainMenuName,'') Like @Search or isnull(SubMenuName,'') Like @Search or isnull(MenuName,'') Like @Search or isnull(ControlCode,'') Like @Search)  Order by isnull(menuid,99999999),isnull(MainMenuName,''),isnull(SubMenuName,'') ", SqlCon)
        SqlDa.SelectCommand.Parameters.AddWithValue("@Search", "%" & TxtSearch.Text & "%")

        SqlDs = New DataSet
        SqlDa.Fill(SqlDs, "SKSecurityV" & Node_Id)
        SqlCon.Close()
        With DataProduct.ColumnHeadersDefaultCellStyle
            .Alignment = DataGridViewContentAlignment.TopLeft
            .BackColor = Color.Yellow
            .ForeColor = Color.Red
            .Font = New Font(.Font.FontFamily, 10, .Font.Style Or FontStyle.Bold, GraphicsUnit.Point)
        End With
        With DataProduct

            .DataSource = Nothing
            .DataSource = SqlDs.Tables("SKSecurityV" & Node_Id)
            .Refresh()
            .Columns(0).Width = 150 : .Columns(1).Width = 150 : .Columns(2).Width = 250
            .Columns(3).Visible = False : .Columns(4).Visible = False
            .Columns(5).Width = 60 : .Columns(6).Width = 60 : .Columns(7).Width = 60
            .Columns(8).Width = 38 : .Columns(9).Width = 38
            .Columns(10).Width = 57 : .Columns(11).Width = 43
            For I As Integer = 12 To .ColumnCount - 1
                .Columns(I).Visible = False
            Next
        End With


    End Sub
#End Region
End Class
