' Registers the items of a menu tree as rows in SecurityMast for the operator chosen in
' CboOperator, and copies one operator's SecurityMast rows to another. ScanSubItems walks one
' menu's items and hands each parent item to ScanSubMenuItems, which recurses through all deeper
' levels; both write through the form fields MenuID, StrMnuText, StrSubMenuText, StrsqlN, ScanMenu
' and ErrDesc. MenuID is never reset here, so it keeps counting across items and levels, and
' ScanMenu with ErrDesc reports success or failure back up the recursion. The key handlers move
' focus through CboVisible, CboAccess and CboActive, and the Cbocopyuser and CmdCopyUser handlers
' load a source operator's rows into DataProduct and then replace the target operator's rows with
' them.
Imports System.Data.SqlClient

Partial Public Class FrmSecurity
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles one menu level: for each item it makes sure the current operator has a SecurityMast
    ''' row, stamps it with the next MenuID, and descends into child items through ScanSubMenuItems.
    ''' On success it ends with ScanMenu True; on any runtime error it jumps to the handler, keeps
    ''' the message in ErrDesc and ends with ScanMenu False.
    ''' </summary>
    Private Sub ScanSubItems(ByVal parentMenu As MenuItem)
        Static Count As Integer
        Dim Rs1 As SqlDataReader = Nothing
        On Error GoTo MyErrorHandler
        Count = Count + 1
        For Each m As MenuItem In parentMenu.MenuItems
            ' MenuID goes up for every item, hidden ones included, and before any recursion, so
            ' numbers follow depth-first order: a parent with two children gets n, its children
            ' n+1 and n+2, and the next sibling n+3.
            MenuID = MenuID + 1
            If m.Visible = True Then
                ' Checks whether this operator already has a row for the item. The operator code
                ' is the text after the backtick in CboOperator, so "Admin`12" gives InStr 6, Mid
                ' from 7, "12", and Val 12; text without a backtick makes Mid return the whole
                ' text, and Val of a name gives 0.
                Rs1 = SKDATA("select * from SecurityMast with (nolock) where ControlCode='" & m.Tag & "' and Oper_Code=" & Val(Trim(Mid(CboOperator.Text, InStr(Trim(CboOperator.Text), "`") + 1))) & "", MainCon)
                If Not Rs1.Read Then
                    ' Builds the column list and the value list side by side, so each column's
                    ' position matches its value's position. Text values are quoted, and the menu
                    ' names have single quotes doubled.
                    StrColumn = "Oper_Code,"
                    StrInsert = Val(Trim(Mid(CboOperator.Text, InStr(Trim(CboOperator.Text), "`") + 1))) & ","
                    StrColumn = StrColumn & "Frdate,"
                    StrInsert = StrInsert & "'" & Format(DtpFrDate.Value, "dd/MMM/yyyy") & "',"
                    StrColumn = StrColumn & "Todate,"
                    StrInsert = StrInsert & "'" & Format(DtptoDate.Value, "dd/MMM/yyyy") & "',"
                    StrColumn = StrColumn & "ControlCode,"
                    StrInsert = StrInsert & "'" & m.Tag & "',"
                    StrColumn = StrColumn & "MainMenuName,"
                    StrInsert = StrInsert & "'" & Replace(StrMnuText, "'", "''") & "',"
                    StrColumn = StrColumn & "SubMenuName,"
                    StrInsert = StrInsert & "'" & Replace(StrSubMenuText, "'", "''") & "',"
                    StrColumn = StrColumn & "MenuName,"
                    StrInsert = StrInsert & "'" & m.Text.Replace("'", "''") & "',"
                    ' New rows start with visible and Access set to N and Active set to Y, so a
                    ' newly found item begins hidden and without access for this operator.
                    StrColumn = StrColumn & "visible,"
                    StrInsert = StrInsert & "'" & "N" & "',"
                    StrColumn = StrColumn & "Access,"
                    StrInsert = StrInsert & "'" & "N" & "',"
                    StrColumn = StrColumn & "Active,"
                    StrInsert = StrInsert & "'" & "Y" & "',"
                    StrColumn = StrColumn & "upstaff,"
                    ' upstaff is numeric and so goes in unquoted, and Val turns a blank or
                    ' non-numeric label into 0.
                    StrInsert = StrInsert & "" & Val(lblUserCode.Text) & ","
                    StrColumn = StrColumn & "updated,"
                    StrInsert = StrInsert & "'" & Now.ToString("dd/MMM/yyyy") & "',"
                    StrColumn = StrColumn & "uptime,"
                    ' The time parts are not zero-padded, so 09:05:03 is written as 9:5:3.
                    StrInsert = StrInsert & "'" & Now.Hour.ToString & ":" & Now.Minute.ToString & ":" & Now.Second.ToString & "',"
                    StrColumn = StrColumn & "edi,"
                    StrInsert = StrInsert & "'" & "N" & "',"
                    StrColumn = StrColumn & "de"
                    StrInsert = StrInsert & "'" & "N" & "'"
                    StrsqlN.CommandText = "insert into SecurityMast(" & StrColumn & ") values (" & StrInsert & ")"
                    StrsqlN.ExecuteNonQuery()

                    ' The MenuID update matches on ControlCode alone, so it sets the same MenuID
                    ' on the rows of every operator for this item, not only the row just inserted.
                    StrsqlN.CommandText = "UpDate SecurityMast Set MenuID=" & MenuID & " where ControlCode='" & m.Tag & "'"
                    StrsqlN.ExecuteNonQuery()
                Else
                    StrsqlN.CommandText = "UpDate SecurityMast Set MenuID=" & MenuID & " where ControlCode='" & m.Tag & "'"
                    StrsqlN.ExecuteNonQuery()
                End If
                ' The reader is closed before the recursion and before the next item assigns a new
                ' reader to Rs1.
                If Rs1.IsClosed = False Then Rs1.Close()
                If m.IsParent = True Then
                    ' Children of this item are inserted with this item's text as SubMenuName, and
                    ' the field is cleared after the item so later siblings without children keep
                    ' it blank.
                    StrSubMenuText = m.Text
                    ScanMenu = False
                    ScanSubMenuItems(m)
                    ' The walk stops only when the nested call left ScanMenu False and also
                    ' recorded a non-blank ErrDesc.
                    If ScanMenu = False And Trim(ErrDesc) <> "" Then
                        Exit Sub
                    End If
                    ScanMenu = False
                End If
                StrSubMenuText = ""
            Else
                ' Hidden items get no new row, but any rows they already have still receive the
                ' new MenuID.
                StrsqlN.CommandText = "UpDate SecurityMast Set MenuID=" & MenuID & " where ControlCode='" & m.Tag & "'"
                StrsqlN.ExecuteNonQuery()
            End If
        Next m
        Count = Count - 1
        ' Reached only when every item was handled without error; the handler below leaves
        ' ScanMenu False instead.
        ScanMenu = True
        Exit Sub
MyErrorHandler:
        ErrDesc = Err.Description
        ' Rs1 may still be Nothing if the error came before the first query, so it is checked
        ' before it is closed.
        If Rs1 IsNot Nothing AndAlso Rs1.IsClosed = False Then Rs1.Close()
        ScanMenu = False
    End Sub

    ''' <summary>
    ''' Does the same as ScanSubItems for every level below the first, calling itself for each
    ''' parent item. It never changes StrSubMenuText, so all deeper rows carry the SubMenuName set
    ''' by ScanSubItems.
    ''' </summary>
    Private Sub ScanSubMenuItems(ByVal parentMenu As MenuItem)
        Static Count As Integer
        Dim Rs1 As SqlDataReader = Nothing
        On Error GoTo MyErrorHandler
        Count = Count + 1
        For Each m As MenuItem In parentMenu.MenuItems
            MenuID = MenuID + 1
            If m.Visible = True Then
                Rs1 = SKDATA("select * from SecurityMast with (nolock) where ControlCode='" & m.Tag & "' and Oper_Code=" & Val(Trim(Mid(CboOperator.Text, InStr(Trim(CboOperator.Text), "`") + 1))) & "", MainCon)
                If Not Rs1.Read Then
                    StrColumn = "Oper_Code,"
                    StrInsert = Val(Trim(Mid(CboOperator.Text, InStr(Trim(CboOperator.Text), "`") + 1))) & ","
                    StrColumn = StrColumn & "Frdate,"
                    StrInsert = StrInsert & "'" & Format(DtpFrDate.Value, "dd/MMM/yyyy") & "',"
                    StrColumn = StrColumn & "Todate,"
                    StrInsert = StrInsert & "'" & Format(DtptoDate.Value, "dd/MMM/yyyy") & "',"
                    StrColumn = StrColumn & "ControlCode,"
                    StrInsert = StrInsert & "'" & m.Tag & "',"
                    StrColumn = StrColumn & "MainMenuName,"
                    StrInsert = StrInsert & "'" & Replace(StrMnuText, "'", "''") & "',"
                    StrColumn = StrColumn & "SubMenuName,"
                    StrInsert = StrInsert & "'" & Replace(StrSubMenuText, "'", "''") & "',"
                    StrColumn = StrColumn & "MenuName,"
                    StrInsert = StrInsert & "'" & m.Text.Replace("'", "''") & "',"
                    StrColumn = StrColumn & "visible,"
                    StrInsert = StrInsert & "'" & "N" & "',"
                    StrColumn = StrColumn & "Access,"
                    StrInsert = StrInsert & "'" & "N" & "',"
                    StrColumn = StrColumn & "Active,"
                    StrInsert = StrInsert & "'" & "Y" & "',"
                    StrColumn = StrColumn & "upstaff,"
                    StrInsert = StrInsert & "" & Val(lblUserCode.Text) & ","
                    StrColumn = StrColumn & "updated,"
                    StrInsert = StrInsert & "'" & Now.ToString("dd/MMM/yyyy") & "',"
                    StrColumn = StrColumn & "uptime,"
                    StrInsert = StrInsert & "'" & Now.Hour.ToString & ":" & Now.Minute.ToString & ":" & Now.Second.ToString & "',"
                    StrColumn = StrColumn & "edi,"
                    StrInsert = StrInsert & "'" & "N" & "',"
                    StrColumn = StrColumn & "de"
                    StrInsert = StrInsert & "'" & "N" & "'"
                    StrsqlN.CommandText = "insert into SecurityMast(" & StrColumn & ") values (" & StrInsert & ")"
                    StrsqlN.ExecuteNonQuery()

                    StrsqlN.CommandText = "UpDate SecurityMast Set MenuID=" & MenuID & " where ControlCode='" & m.Tag & "'"
                    StrsqlN.ExecuteNonQuery()
                Else
                    StrsqlN.CommandText = "UpDate SecurityMast Set MenuID=" & MenuID & " where ControlCode='" & m.Tag & "'"
                    StrsqlN.ExecuteNonQuery()
                End If
                If Rs1.IsClosed = False Then Rs1.Close()
                If m.IsParent = True Then
                    ' An error in a nested call is handled there and leaves ScanMenu False, so this
                    ' loop stops as well.
                    ScanSubMenuItems(m)
                    ' A nested call that finishes normally sets ScanMenu True, so only a failed
                    ' nested call stops this loop.
                    If ScanMenu = False Then Exit Sub
                End If
            Else
                StrsqlN.CommandText = "UpDate SecurityMast Set MenuID=" & MenuID & " where ControlCode='" & m.Tag & "'"
                StrsqlN.ExecuteNonQuery()
            End If
        Next m
        Count = Count - 1
        ScanMenu = True
        Exit Sub
MyErrorHandler:
        ErrDesc = Err.Description
        If Rs1 IsNot Nothing AndAlso Rs1.IsClosed = False Then Rs1.Close()
        ScanMenu = False
    End Sub

    Private Sub DataProduct_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataProduct.KeyDown
    End Sub

    Private Sub CboVisible_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboVisible.Enter
        BackColorSk(sender, 1)
    End Sub
    ''' <summary>
    ''' Enter on a blank CboVisible shows a message and leaves focus in place; otherwise focus moves
    ''' to CboAccess, and CboAccess then passes it on to CboActive.
    ''' </summary>
    Private Sub CboVisible_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboVisible.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Trim(CboVisible.Text) = "" Then
                MsgBox("Invalid Selection")
            Else
                CboAccess.Focus()
            End If
        End If
    End Sub

    Private Sub CboAccess_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboAccess.Enter
        BackColorSk(sender, 1)
    End Sub
    Private Sub CboAccess_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboAccess.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Trim(CboAccess.Text) = "" Then
                MsgBox("Invalid Selection")
            Else
                CboActive.Focus()
            End If
        End If
    End Sub

    Private Sub CboActive_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboActive.Enter
        BackColorSk(sender, 1)
    End Sub
    Private Sub CboActive_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboActive.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Trim(CboActive.Text) = "" Then
                MsgBox("Invalid Selection")
            ElseIf EntMode = 2 And Val(lblEOperCode) <> 0 And Trim(lblEControlCode) <> "" Then
                GenerateSecurity()
                DataProduct.Focus()
            End If
        End If
    End Sub

    Private Sub Label15_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label15.Click
    End Sub

    Private Sub Label12_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label12.Click
    End Sub

    ''' <summary>
    ''' Each combo calls BackColorSk with 1 on Enter and with 0 on Leave.
    ''' </summary>
    Private Sub CboAccess_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboAccess.Leave
        BackColorSk(sender, 0)
    End Sub

    Private Sub CboActive_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboActive.Leave
        BackColorSk(sender, 0)
    End Sub

    Private Sub CboOperator_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboOperator.Leave
        BackColorSk(sender, 0)
    End Sub

    Private Sub CboVisible_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboVisible.Leave
        BackColorSk(sender, 0)
    End Sub

    Private Sub DataProduct_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataProduct.CellContentClick
    End Sub

    Private Sub CboActive_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboActive.SelectedIndexChanged
    End Sub

    Private Sub CboOperator_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboOperator.SelectedIndexChanged
    End Sub

    Private Sub Cbocopyuser_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cbocopyuser.Enter
        BackColorSk(sender, 1)
    End Sub

    Private Sub Cbocopyuser_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Cbocopyuser.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' F1 refills the list with operators whose active flag is not N (a null flag counts as
            ' blank and is listed) and leaves out the code currently typed in the box, or code 0
            ' when the box holds no code. The first entry is then selected.
            Cbocopyuser = conset.FillComboBox1(Cbocopyuser, "select OperName Name,Oper_Code Code from Operator where isnull(active,'')<>'N' and Oper_Code not in(" & Val(Trim(Mid(Cbocopyuser.Text, InStr(Trim(Cbocopyuser.Text), "`") + 1))) & ") order by OperName", MainCon, "", 1)
            If Cbocopyuser.Items.Count > 0 Then
                Cbocopyuser.Text = CType(Cbocopyuser.Items.Item(0), String)
                Cbocopyuser.Focus()
            Else
                MsgBox("Operator Name Empty")
                Cbocopyuser.Focus()
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter needs a non-zero code after the backtick; the code is then looked up in
            ' Operator before any rights are loaded.
            If Val(Trim(Mid(Cbocopyuser.Text, InStr(Trim(Cbocopyuser.Text), "`") + 1))) = 0 Then
                MsgBox("Operator Name Invalid")
                Cbocopyuser.Focus()
            Else
                MainForm.StrSql = New SqlClient.SqlCommand("select * from Operator where Oper_code=" & Val(Trim(Mid(Cbocopyuser.Text, InStr(Trim(Cbocopyuser.Text), "`") + 1))), MainCon)
                ' SqlConnection.Open throws on a connection that is already open, so MainCon is
                ' closed first if it is not already closed.
                If MainForm.StrSql.Connection.State <> ConnectionState.Closed Then MainForm.StrSql.Connection.Close()
                MainForm.StrSql.Connection.Open()
                MainForm.StrSql.ExecuteNonQuery()
                MainForm.RSS = MainForm.StrSql.ExecuteReader()
                ' Only the Read result matters here: no row means the code is not in Operator.
                If MainForm.RSS.Read = False Then
                    MsgBox("Operator Name Invalid")
                    Cbocopyuser.Focus()
                Else
                    ' The grid is loaded through a new connection opened from MainStr, not through
                    ' MainCon, which MainForm.RSS is still reading from at this point.
                    Dim con As New SqlConnection
                    Dim DaOperator As SqlDataAdapter
                    Dim CmbOperatorDs As DataSet
                    con.ConnectionString = MainStr
                    con.Open()
                    EntMode = 3
                    ' The three name columns come first for display, and the star repeats every
                    ' SecurityMast column after them. Because of this, the column indexes used
                    ' below depend on the table's own column order from index 3 onward.
                    DaOperator = New SqlDataAdapter("select MainMenuName,SubMenuName,MenuName,* from SecurityMast where Oper_Code=" & Val(Trim(Mid(Cbocopyuser.Text, InStr(Trim(Cbocopyuser.Text), "`") + 1))) & " Order by isnull(MainMenuName,''),isnull(SubMenuName,'') ", con)
                    CmbOperatorDs = New DataSet
                    DaOperator.Fill(CmbOperatorDs, "SKSecurityV" & Node_Id)
                    con.Close()
                    With DataProduct.ColumnHeadersDefaultCellStyle
                        .Alignment = DataGridViewContentAlignment.TopLeft
                        .BackColor = Color.Yellow
                        .ForeColor = Color.Red
                        .Font = New Font(.Font.FontFamily, 10.0F, .Font.Style Or FontStyle.Bold, GraphicsUnit.Point)
                    End With

                    With DataProduct
                        ' The data source is cleared before the new table is set so that the grid
                        ' builds its columns again from the new table.
                        .DataSource = Nothing
                        .DataSource = CmbOperatorDs.Tables("SKSecurityV" & Node_Id)
                        .Refresh()
                        .Columns(0).Width = 150
                        .Columns(1).Width = 150
                        .Columns(2).Width = 250
                        .Columns(3).Visible = False
                        .Columns(4).Visible = False
                        .Columns(5).Width = 75
                        .Columns(6).Width = 75
                        .Columns(7).Visible = False
                        .Columns(8).Width = 60
                        .Columns(9).Width = 60
                        .Columns(10).Width = 60
                        ' Every column from index 11 onward is hidden, however many columns
                        ' SecurityMast has.
                        For ctr As Integer = 11 To .ColumnCount - 1

                            .Columns(ctr).Visible = False
                        Next
                        .Focus()
                    End With
                    ' This call runs after DataProduct.Focus, so focus ends on CmdCopyUser, ready
                    ' for the copy.
                    CmdCopyUser.Focus()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Replaces all of the CboOperator operator's SecurityMast rows with a copy of the Cbocopyuser
    ''' operator's rows. The copy is first built in a work table named with Node_Id, and the
    ''' target's rows are deleted only after that table holds the source rows re-coded to the
    ''' target. A failure at any step shows a message and skips the steps after it.
    ''' </summary>
    Private Sub CmdCopyUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdCopyUser.Click
        ' Without a backtick, InStr gives 0, and the Mid call below would then be asked for a
        ' length of -1.
        If InStr(Trim(CboOperator.Text), "`") = 0 Then
            MsgBox("Operator Name Invalid")
            Exit Sub
        End If
        If MsgBox("Do You Want Replace Previous Rights of " & Trim(Mid(CboOperator.Text, 1, InStr(Trim(CboOperator.Text), "`") - 1)), MsgBoxStyle.YesNo) = vbYes Then

            ' SELECT INTO creates its target table, so SKCLEAR is called on the work table's name
            ' first; it is called again after the copy whatever the outcome.
            SKCLEAR("SKSecurityMaster" & Node_Id, MainCon)
            ' The source code is read again from the Cbocopyuser text at click time, not taken
            ' from the rows shown in the grid.
            If SKCREATE("Select * into SKSecurityMaster" & Node_Id & " from SecurityMast where oper_code=" & Val(Trim(Mid(Cbocopyuser.Text, InStr(Trim(Cbocopyuser.Text), "`") + 1))) & " ", MainCon) Then
                If SKCREATE("Update SKSecurityMaster" & Node_Id & " set Oper_Code=" & Val(Trim(Mid(CboOperator.Text, InStr(Trim(CboOperator.Text), "`") + 1))), MainCon) Then
                    Dim Fields As String
                    ' The same column list is used for both the insert and the select, so the
                    ' columns line up: "a,b,c" gives insert into SecurityMast (a,b,c) select
                    ' a,b,c.
                    Fields = FetchCol("SecurityMast", "", MainCon, 1)
                    ' From this step on the target's old rows are gone, so if the insert below
                    ' fails, the target operator has no SecurityMast rows until the copy is run
                    ' again.
                    If SKCREATE("Delete from SecurityMast where oper_code=" & Val(Trim(Mid(CboOperator.Text, InStr(Trim(CboOperator.Text), "`") + 1))) & " ", MainCon) Then
                        If SKCREATE("insert into SecurityMast (" & Fields & ") select " & Fields & " from SKSecurityMaster" & Node_Id & " ", MainCon) Then
                            MsgBox("Success")
                        Else
                            MsgBox(" Please Retry")
                        End If
                    Else
                        MsgBox(" Please Retry")
                    End If
                Else
                    MsgBox(" Please Retry")
                End If

            Else
                MsgBox(" Failure")
            End If
            SKCLEAR("SKSecurityMaster" & Node_Id, MainCon)
        Else
            MsgBox("Not Update")
        End If
    End Sub

    Private Sub CboAccess_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboAccess.SelectedIndexChanged
    End Sub

    Private Sub Cbocopyuser_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cbocopyuser.Leave
        BackColorSk(sender, 0)
    End Sub

    Private Sub Cbocopyuser_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cbocopyuser.SelectedIndexChanged
    End Sub

    Private Sub Cbo1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cbo1.Enter
        BackColorSk(sender, 1)
    End Sub

End Class
