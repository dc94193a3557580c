' Creates and edits the per-operator permission rows in SecurityMast. In generate mode it inserts
' rows for the 44 fixed codes SK1 to SK44, four named codes and every top-level menu item of
' MainForm.SKMainMenu, where that operator has no row yet. It also stamps each menu row with the
' item's position as MenuID and walks submenus through ScanSubItems. In edit mode it rewrites the
' Visible, Access and Active flags and the dates of one row, then mirrors them into the
' DataProduct grid. Both modes write through one command bound to a transaction; on failure the
' user can roll back and retry the whole run or abandon it.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Partial Public Class FrmSecurity
    Inherits System.Windows.Forms.Form

#Region "Generate Security"
    ''' <summary>
    ''' Depends on EntMode, the operator chosen in CboOperator, the two date pickers and
    ''' lblUserCode. Generate mode only adds missing rows, so running it again for the same operator
    ''' creates no duplicates and leaves earlier flag choices in place.
    ''' </summary>
    Private Sub GenerateSecurity()
        ' MenuID counts top-level menu items during generation, so it must restart at 0 for the
        ' numbering to begin at 1.
        MenuID = 0
        If EntMode = 1 Then
            SkCon = MsgBox("Do You Want Generate Record", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Lantalor Question?")
        End If
        If EntMode = 2 Then
            SkCon = MsgBox("Do You Want Edit Record", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Lantalor Question?")
        End If
        ' Only a Yes answer goes on; EntMode 1 generates and EntMode 2 edits.
        If SkCon = vbYes Then
            If EntMode = 1 Then
' A Yes in the error prompt jumps back here and runs everything again from SK1. The retry opens
' new connections and a new transaction, and the rollback has already discarded the rows from the
' failed pass.
Reentry1:
                Dim ck As Integer
                ' ck stays 0 until BeginTransaction has succeeded, so the error path calls
                ' Rollback only when a transaction exists.
                ck = 0
                On Error GoTo 1000
                Dim con As New SqlConnection(MainStr)
                Dim trncon As New SqlConnection(TranStr)
                con.Open()
                trncon.Open()
                ' StrsqlN is created on con and reused for every insert and update below. ADO.NET
                ' requires a command on a connection with an open transaction to carry that
                ' transaction, so setting StrsqlN.Transaction must come after BeginTransaction and
                ' before the first write.
                StrsqlN = New SqlCommand("Select * from sysobjects", con)
                Dim Reader As SqlDataReader = StrsqlN.ExecuteReader()
                If Reader.IsClosed = False Then
                    Reader.Close()
                End If
                Dim trn As SqlTransaction
                trn = con.BeginTransaction
                ck = 1
                StrsqlN.Transaction = trn
                Dim dr As SqlDataReader
                Dim i As Integer
                ' Each code from SK1 to SK44 that the operator lacks is inserted hidden and
                ' without access (visible and Access 'N') but Active 'Y'. Codes that already exist
                ' are left untouched.
                For i = 1 To 44 'NoOfRec
                    ' The operator code is the text after the backtick. For "Name`12", InStr finds
                    ' the backtick at 5, Mid from 6 gives "12" and Val gives 12. With no backtick,
                    ' Mid starts at 1 and Val reads the leading digits or returns 0.
                    dr = SKDATA("select * from SecurityMast with (nolock) where ControlCode='" & "SK" & Val(i) & "' and Oper_Code=" & Val(Trim(Mid(CboOperator.Text, InStr(Trim(CboOperator.Text), "`") + 1))), MainCon)
                    If dr.Read = False Then
                        StrColumn = "Oper_Code,"
                        StrInsert = Val(Trim(Mid(CboOperator.Text, InStr(Trim(CboOperator.Text), "`") + 1))) & ","
                        StrColumn = StrColumn & "Frdate,"
                        ' Dates are written as text with a day, an abbreviated month name and a
                        ' four-digit year.
                        StrInsert = StrInsert & "'" & Format(DtpFrDate.Value, "dd/MMM/yyyy") & "',"
                        StrColumn = StrColumn & "Todate,"
                        StrInsert = StrInsert & "'" & Format(DtptoDate.Value, "dd/MMM/yyyy") & "',"
                        StrColumn = StrColumn & "ControlCode,"
                        StrInsert = StrInsert & "'" & "SK" & Val(i) & "',"
                        StrColumn = StrColumn & "visible,"
                        StrInsert = StrInsert & "'N',"
                        StrColumn = StrColumn & "Access,"
                        StrInsert = StrInsert & "'N',"
                        StrColumn = StrColumn & "Active,"
                        StrInsert = StrInsert & "'Y',"
                        StrColumn = StrColumn & "upstaff,"
                        StrInsert = StrInsert & Val(lblUserCode.Text) & ","
                        StrColumn = StrColumn & "updated,"
                        StrInsert = StrInsert & "'" & Now.ToString("dd/MMM/yyyy") & "',"
                        StrColumn = StrColumn & "uptime,"
                        ' Time parts are not zero-padded, so 9:05:07 is stored as "9:5:7".
                        StrInsert = StrInsert & "'" & Now.Hour & ":" & Now.Minute & ":" & Now.Second & "',"
                        StrColumn = StrColumn & "edi,"
                        StrInsert = StrInsert & "'N',"
                        StrColumn = StrColumn & "de"
                        StrInsert = StrInsert & "'N'"
                        ' StrColumn and StrInsert are built pair by pair in the same order, and
                        ' only the last pair (de) has no trailing comma. A new column needs a
                        ' matching edit to both strings.
                        StrsqlN.CommandText = "insert into SecurityMast(" & StrColumn & ") values (" & StrInsert & ")"
                        StrsqlN.ExecuteNonQuery()
                    End If
                    ' The reader is closed on each pass before the next SKDATA call reuses dr.
                    If dr.IsClosed = False Then
                        dr.Close()
                    End If
                Next
                Dim k As Integer
                ' Four named codes go through the same insert-if-missing logic. These rows also
                ' set MenuName to the code, and rows that already exist get their MenuName
                ' rewritten to the code.
                For k = 1 To 4
                    Dim ControlName As String = ""
                    If k = 1 Then
                        ControlName = "SMSPENDSHOW"
                    ElseIf k = 2 Then
                        ControlName = "SMSSENDSHOW"
                    ElseIf k = 3 Then
                        ControlName = "SMSERRORSHOW"
                    ElseIf k = 4 Then
                        ControlName = "SALESREPTOTAL"
                    ElseIf k = 5 Then
                        ControlName = "PREVERSION"
                    End If
                    dr = SKDATA("select * from SecurityMast with (nolock) where ControlCode='" & ControlName & "' and Oper_Code=" & Val(Trim(Mid(CboOperator.Text, InStr(Trim(CboOperator.Text), "`") + 1))), MainCon)
                    If dr.Read = False Then
                        StrColumn = "Oper_Code,"
                        StrInsert = Val(Trim(Mid(CboOperator.Text, InStr(Trim(CboOperator.Text), "`") + 1))) & ","
                        StrColumn = StrColumn & "Frdate,"
                        StrInsert = StrInsert & "'" & Format(DtpFrDate.Value, "dd/MMM/yyyy") & "',"
                        StrColumn = StrColumn & "Todate,"
                        StrInsert = StrInsert & "'" & Format(DtptoDate.Value, "dd/MMM/yyyy") & "',"
                        StrColumn = StrColumn & "ControlCode,"
                        StrInsert = StrInsert & "'" & ControlName & "',"
                        StrColumn = StrColumn & "MenuName,"
                        StrInsert = StrInsert & "'" & ControlName & "',"
                        StrColumn = StrColumn & "visible,"
                        StrInsert = StrInsert & "'N',"
                        StrColumn = StrColumn & "Access,"
                        StrInsert = StrInsert & "'N',"
                        StrColumn = StrColumn & "Active,"
                        StrInsert = StrInsert & "'Y',"
                        StrColumn = StrColumn & "upstaff,"
                        StrInsert = StrInsert & Val(lblUserCode.Text) & ","
                        StrColumn = StrColumn & "updated,"
                        StrInsert = StrInsert & "'" & Now.ToString("dd/MMM/yyyy") & "',"
                        StrColumn = StrColumn & "uptime,"
                        StrInsert = StrInsert & "'" & Now.Hour & ":" & Now.Minute & ":" & Now.Second & "',"
                        StrColumn = StrColumn & "edi,"
                        StrInsert = StrInsert & "'N',"
                        StrColumn = StrColumn & "de"
                        StrInsert = StrInsert & "'N'"
                        StrsqlN.CommandText = "insert into SecurityMast(" & StrColumn & ") values (" & StrInsert & ")"
                        StrsqlN.ExecuteNonQuery()
                    Else
                        StrsqlN.CommandText = "UpDate SecurityMast Set MenuName='" & ControlName & "'  where ControlCode='" & ControlName & "' and Oper_Code=" & Val(Trim(Mid(CboOperator.Text, InStr(Trim(CboOperator.Text), "`") + 1)))
                        StrsqlN.ExecuteNonQuery()
                    End If
                    If dr.IsClosed = False Then
                        dr.Close()
                    End If
                Next
                Call company(compcode)
                ' The three lists are emptied before the menu walk refills Cbo1 with "text`tag"
                ' entries, the same backtick format that the operator combo uses.
                Cbo1.Items.Clear()
                Cbo1.Text = ""
                Cbo2.Items.Clear()
                Cbo2.Text = ""
                Cbo3.Items.Clear()
                Cbo3.Clear()
                ' Cbo3 is left with a single left-aligned "ALL" column, 100 wide.
                Cbo3.Columns.Add("ALL", 100, HorizontalAlignment.Left)
                Dim item As MenuItem
                ' MenuID is incremented before the visibility test, so each top-level item gets
                ' its position whether it is shown or not. If the second item is hidden, the third
                ' item still gets 3.
                For Each item In MainForm.SKMainMenu.MenuItems
                    MenuID = MenuID + 1
                    If item.Visible = True Then
                        StrMnuName = item.Tag
                        StrMnuText = item.Text
                        ' The item tagged MnuWindows gets no list entry, no row and no MenuID
                        ' update, but it still uses up a number.
                        If item.Tag = "MnuWindows" Then
                        Else
                            Cbo1.Items.Add(StrMnuText & "`" & Trim(StrMnuName))
                            dr = SKDATA("select * from SecurityMast with (nolock) where ControlCode='" & StrMnuName & "' and Oper_Code=" & Val(Trim(Mid(CboOperator.Text, InStr(Trim(CboOperator.Text), "`") + 1))), MainCon)
                            ' The parameters are cleared and added again for each item so @MnuName
                            ' and @MnuText belong to this item. If(...,"") sends an empty string
                            ' when the tag or text is Nothing.
                            StrsqlN.Parameters.Clear()
                            StrsqlN.Parameters.AddWithValue("@MnuName", If(StrMnuName, ""))
                            StrsqlN.Parameters.AddWithValue("@MnuText", If(StrMnuText, ""))
                            If dr.Read = False Then
                                StrColumn = "Oper_Code,"
                                StrInsert = Val(Trim(Mid(CboOperator.Text, InStr(Trim(CboOperator.Text), "`") + 1))) & ","
                                StrColumn = StrColumn & "Frdate,"
                                StrInsert = StrInsert & "'" & Format(DtpFrDate.Value, "dd/MMM/yyyy") & "',"
                                StrColumn = StrColumn & "Todate,"
                                StrInsert = StrInsert & "'" & Format(DtptoDate.Value, "dd/MMM/yyyy") & "',"
                                StrColumn = StrColumn & "ControlCode,"
                                ' ControlCode and MainMenuName are passed as parameters. The other
                                ' values are concatenated into the statement.
                                StrInsert = StrInsert & "@MnuName,"
                                StrColumn = StrColumn & "MainMenuName,"
                                StrInsert = StrInsert & "@MnuText,"
                                StrColumn = StrColumn & "visible,"
                                StrInsert = StrInsert & "'N',"
                                StrColumn = StrColumn & "Access,"
                                StrInsert = StrInsert & "'N',"
                                StrColumn = StrColumn & "Active,"
                                StrInsert = StrInsert & "'Y',"
                                StrColumn = StrColumn & "upstaff,"
                                StrInsert = StrInsert & Val(lblUserCode.Text) & ","
                                StrColumn = StrColumn & "updated,"
                                StrInsert = StrInsert & "'" & Now.ToString("dd/MMM/yyyy") & "',"
                                StrColumn = StrColumn & "uptime,"
                                StrInsert = StrInsert & "'" & Now.Hour & ":" & Now.Minute & ":" & Now.Second & "',"
                                StrColumn = StrColumn & "edi,"
                                StrInsert = StrInsert & "'N',"
                                StrColumn = StrColumn & "de"
                                StrInsert = StrInsert & "'N'"
                                StrsqlN.CommandText = "insert into SecurityMast(" & StrColumn & ") values (" & StrInsert & ")"
                                StrsqlN.ExecuteNonQuery()
                                ' This update filters only on ControlCode, so it sets MenuID on
                                ' that code's rows for every operator, not only the selected one.
                                StrsqlN.CommandText = "UpDate SecurityMast Set MenuID=" & MenuID & " where ControlCode=@MnuName"
                                StrsqlN.ExecuteNonQuery()
                            Else
                                StrsqlN.CommandText = "UpDate SecurityMast Set MenuID=" & MenuID & " where ControlCode=@MnuName"
                                StrsqlN.ExecuteNonQuery()
                            End If
                            If dr.IsClosed = False Then
                                dr.Close()
                            End If
                            ' ScanSubItems reports through these shared fields, so they are reset
                            ' first. When ScanMenu stays False and ErrDesc has text, that text is
                            ' copied into Err.Description and control jumps to 1000. The failure
                            ' then gets the same prompt and rollback as a runtime error.
                            StrSubMenuText = ""
                            ScanMenu = False
                            ErrDesc = ""
                            Call ScanSubItems(item)
                            If ScanMenu = False And Trim(ErrDesc) <> "" Then
                                Err.Description = ErrDesc
                                GoTo 1000
                            End If
                        End If
                    Else
                        ' For a hidden item no row is inserted; only existing rows with its tag
                        ' receive the current MenuID.
                        StrMnuName = item.Tag
                        StrsqlN.Parameters.Clear()
                        StrsqlN.Parameters.AddWithValue("@MnuName", If(StrMnuName, ""))
                        StrsqlN.CommandText = "UpDate SecurityMast Set MenuID=" & MenuID & " where ControlCode=@MnuName"
                        StrsqlN.ExecuteNonQuery()
                    End If
                Next
1000:
                ' A normal run also reaches this point. With Err.Description empty the block is
                ' skipped and the transaction commits. After an error, Yes rolls back and restarts
                ' at Reentry1, and No rolls back and leaves, discarding every row written in this
                ' run.
                If Trim(Err.Description) <> "" Then
                    If MsgBox(Err.Description & "Are You Continue", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        If ck = 1 Then
                            trn.Rollback()
                            If dr IsNot Nothing AndAlso dr.IsClosed = False Then
                                dr.Close()
                            End If
                        End If
                        con.Close()
                        trncon.Close()
                        Err.Description = ""
                        ' On Error GoTo -1 clears the error being handled so that the handler at
                        ' 1000 can catch errors raised during the retry.
                        On Error GoTo -1
                        GoTo Reentry1
                    Else
                        If ck = 1 Then trn.Rollback()
                        If dr IsNot Nothing AndAlso dr.IsClosed = False Then
                            dr.Close()
                        End If
                        con.Close()
                        trncon.Close()
                        Err.Description = ""
                        Exit Sub
                    End If
                End If
                ' The commit is reached only when no error text is pending.
                trn.Commit()
                con.Close()
                trncon.Close()
            Else
                ' Edit mode changes the one existing row picked by lblEControlCode and
                ' lblEOperCode.
                If EntMode = 2 Then
1001:
                    ' Label 1001 is the retry target for a Yes in the edit-mode error prompt.
                    Dim ck As Integer
                    ck = 0
                    On Error GoTo 1003
                    Dim con As New SqlConnection(MainStr)
                    Dim trncon As New SqlConnection(TranStr)
                    con.Open()
                    trncon.Open()
                    StrsqlN = New SqlCommand("Select * from sysobjects", con)
                    Dim Reader As SqlDataReader = StrsqlN.ExecuteReader()
                    If Reader.IsClosed = False Then
                        Reader.Close()
                    End If
                    Dim trn As SqlTransaction
                    trn = con.BeginTransaction
                    ck = 1
                    StrsqlN.Transaction = trn
                    ' If no row matches, nothing is updated, yet the transaction still commits and
                    ' MenuVisible still runs.
                    Dim dr As SqlDataReader = SKDATA("select * from SecurityMast with (nolock) where ControlCode='" & Trim(lblEControlCode) & "' and Oper_Code=" & Val(lblEOperCode), MainCon)
                    If dr.Read Then
                        StrsqlN.Parameters.Clear()
                        ' Only the first character of each choice is stored, upper-cased: "yes"
                        ' gives "Y", "No" gives "N", and an empty box gives "".
                        StrsqlN.Parameters.AddWithValue("@Visible", UCase(Trim(Mid(Trim(CboVisible.Text), 1, 1))))
                        StrsqlN.Parameters.AddWithValue("@Access", UCase(Trim(Mid(Trim(CboAccess.Text), 1, 1))))
                        StrsqlN.Parameters.AddWithValue("@Active", UCase(Trim(Mid(Trim(CboActive.Text), 1, 1))))
                        StrsqlN.Parameters.AddWithValue("@ControlCode", Trim(lblEControlCode))
                        StrColumn = "Frdate="
                        StrColumn = StrColumn & "'" & Format(DtpFrDate.Value, "dd/MMM/yyyy") & "',"
                        StrColumn = StrColumn & "Todate="
                        StrColumn = StrColumn & "'" & Format(DtptoDate.Value, "dd/MMM/yyyy") & "',"
                        StrColumn = StrColumn & "visible="
                        StrColumn = StrColumn & "@Visible,"
                        StrColumn = StrColumn & "Access="
                        StrColumn = StrColumn & "@Access,"
                        StrColumn = StrColumn & "Active="
                        StrColumn = StrColumn & "@Active,"
                        StrColumn = StrColumn & "edistaff="
                        StrColumn = StrColumn & Val(lblUserCode.Text) & ","
                        StrColumn = StrColumn & "Edidated="
                        StrColumn = StrColumn & "'" & Now.ToString("dd/MMM/yyyy") & "',"
                        StrColumn = StrColumn & "editime="
                        StrColumn = StrColumn & "'" & Now.Hour & ":" & Now.Minute & ":" & Now.Second & "',"
                        ' An edit stamps edistaff, Edidated and editime and sets edi to 'Y'. The
                        ' upstaff, updated and uptime values written at generation stay as they
                        ' were.
                        StrColumn = StrColumn & "edi="
                        StrColumn = StrColumn & "'Y'"
                        StrsqlN.CommandText = "update SecurityMast set " & StrColumn & " where oper_code=" & Val(lblEOperCode) & " and ControlCode=@ControlCode"
                        StrsqlN.ExecuteNonQuery()
                        ' Row j of the grid gets the same values so it matches the table without a
                        ' reload.
                        With DataProduct
                            .Item("Visible", j).Value = UCase(Trim(Mid(Trim(CboVisible.Text), 1, 1)))
                            .Item("Access", j).Value = UCase(Trim(Mid(Trim(CboAccess.Text), 1, 1)))
                            .Item("Active", j).Value = UCase(Trim(Mid(Trim(CboActive.Text), 1, 1)))
                        End With
                    End If
                    If dr.IsClosed = False Then
                        dr.Close()
                    End If
1003:
                    ' The prompt works as in generate mode. MenuVisible(Val(UserCode)) is called
                    ' on the retry, abandon and commit paths alike, so the menus are refreshed
                    ' however the edit ends.
                    If Trim(Err.Description) <> "" Then
                        If MsgBox(Err.Description & "Are You Continue", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                            If ck = 1 Then
                                trn.Rollback()
                                If dr IsNot Nothing AndAlso dr.IsClosed = False Then
                                    dr.Close()
                                End If
                            End If
                            con.Close()
                            trncon.Close()
                            Err.Description = ""
                            MenuVisible(Val(UserCode))
                            On Error GoTo -1
                            GoTo 1001
                        Else
                            If ck = 1 Then trn.Rollback()
                            If dr IsNot Nothing AndAlso dr.IsClosed = False Then
                                dr.Close()
                            End If
                            con.Close()
                            trncon.Close()
                            Err.Description = ""
                            MenuVisible(Val(UserCode))
                            Exit Sub
                        End If
                    End If
                    trn.Commit()
                    con.Close()
                    trncon.Close()
                    MenuVisible(Val(UserCode))
                    ' After a successful commit, focus goes back to the grid.
                    DataProduct.Focus()
                End If
            End If
        End If
    End Sub
#End Region
End Class
