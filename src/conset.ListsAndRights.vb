' Fills Windows Forms combo boxes, list boxes, checked list boxes and list views from SQL queries
' whose rows are read through the reader SKDATA returns, and answers per-operator menu rights from
' SecurityMast. The general fillers clear the control, may put a trimmed default entry first, then
' add one entry per row, often joining the trimmed Name and the Code with a backtick so the code
' can be split back out of the text. The Area, City, BloodGroup, Religion and Category boxes list
' distinct non-blank Params values on MainCon instead. Each reader is closed once its rows are
' read, before the control is returned. MenuVisible walks the main menu recursively and sets each
' tagged item from SKVisible and SKAccess, while FetchCol builds a comma-separated column list
' through its own ADODB connection.
Imports System.Data.SqlClient
Imports Microsoft.Win32

Partial Module conset

    ''' <summary>
    ''' Builds items as "Name`Code". StringValue picks the form of the code: 0 keeps Code as text,
    ''' so "007" gives "Ram`007", and any other value passes it through Val, giving "Ram`7". With
    ''' that setting an empty Code becomes "Ram`0".
    ''' </summary>
    Public Function FillComboBox1(ByVal combo As ComboBox, ByVal STRSTR As String, _
    ByVal STRDATA As System.Data.SqlClient.SqlConnection, _
        ByVal DEFAULTNAME As String, ByVal StringValue As Integer) As ComboBox
        Dim Rss As SqlClient.SqlDataReader
        Dim i As Integer

        With combo
            .Items.Clear()
            .Text = ""
            ' The default goes in first, trimmed and upper-cased, so " all " becomes "ALL". A
            ' blank default adds nothing.
            If Trim(DEFAULTNAME) <> "" Then
                .Items.Add(UCase(Trim(DEFAULTNAME)))
            End If

            Rss = SKDATA(STRSTR, STRDATA)
            i = 0
            If Val(StringValue) = 0 Then
                While Rss.Read = True
                    ' Rows whose Name is null are skipped. The & "" test treats a null Code as
                    ' empty, so it adds nothing after the backtick.
                    If Rss("Name") IsNot System.DBNull.Value Then
                        .Items.Add(IIf((Rss("Name") & "") = "", "", Trim(Rss("Name"))) & "`" & IIf((Rss("Code") & "") = "", "", Rss("Code")))
                    End If
                    i = i + 1
                End While
            Else
                While Rss.Read = True
                    If Rss("Name") IsNot System.DBNull.Value Then
                        .Items.Add(IIf((Rss("Name") & "") = "", "", Trim(Rss("Name"))) & "`" & Val(IIf((Rss("Code") & "") = "", "", Rss("Code"))))
                    End If
                    i = i + 1
                End While
            End If
            Rss.Close()
            Return combo
        End With
    End Function

    ''' <summary>
    ''' Binds a list of SKComboClass objects rather than adding text, so callers read the code from
    ''' SelectedValue and not from the text. Every row value starts with a backtick, for example
    ''' "`007" or "`7", while the default row's value is "" or 0, chosen by StringValue.
    ''' </summary>
    Public Function FillComboBoxSet1(ByVal combo As ComboBox, ByVal STRSTR As String, _
    ByVal STRDATA As System.Data.SqlClient.SqlConnection, _
        ByVal DEFAULTNAME As String, ByVal StringValue As Integer) As ComboBox
        Dim Rss As SqlClient.SqlDataReader
        Dim i As Integer
        Dim arrlist As New ArrayList
        With combo
            .Text = ""
            ' The old binding is dropped before the list is rebuilt and bound again at the end.
            .DataSource = Nothing
            If Val(StringValue) = 0 Then
                If Trim(DEFAULTNAME) <> "" Then
                    'Add a blank row 
                    arrlist.Add(New SKComboClass(Trim(UCase(DEFAULTNAME)), ""))
                End If
            Else
                If Trim(DEFAULTNAME) <> "" Then
                    'Add a blank row 
                    arrlist.Add(New SKComboClass(Trim(UCase(DEFAULTNAME)), 0))
                End If
            End If

            Rss = SKDATA(STRSTR, STRDATA)
            i = 0
            If Val(StringValue) = 0 Then
                While Rss.Read = True
                    If Rss("Name") IsNot System.DBNull.Value Then
                        arrlist.Add(New SKComboClass(IIf((Rss("Name") & "") = "", "", Trim(Rss("Name"))), "`" & IIf((Rss("Code") & "") = "", "", Rss("Code"))))
                    End If
                    i = i + 1
                End While
            Else
                While Rss.Read = True
                    If Rss("Name") IsNot System.DBNull.Value Then
                        arrlist.Add(New SKComboClass(IIf((Rss("Name") & "") = "", "", Trim(Rss("Name"))), "`" & Val(IIf((Rss("Code") & "") = "", "", Rss("Code")))))
                    End If
                    i = i + 1
                End While
            End If
            Rss.Close()
            ' If there is no default and no row was read, one blank item is added so the bound
            ' list is not empty. The counter i also counts rows skipped for a null Name, so a
            ' result made only of such rows leaves the list empty.
            If Trim(DEFAULTNAME) = "" And i = 0 Then
                'Add a blank row 
                arrlist.Add(New SKComboClass("", ""))
            End If

            'SELECT DisplayMember/ValueMember  and ItemSource on ComboBOX
            .DisplayMember = "Description"
            .ValueMember = "Value"
            ' The source is assigned after DisplayMember and ValueMember, so the binding uses
            ' those properties from the start.
            .DataSource = arrlist
            Return combo
        End With
    End Function

    ''' <summary>
    ''' Left-pads nothing and right-pads the Name to 100 characters with LSet before the backtick
    ''' and Code. The code therefore sits past the visible text: "Ram" becomes "Ram", 97 spaces,
    ''' "`12". Unlike the combo fillers, a null Name is kept here as a blank padded entry.
    ''' </summary>
    Public Function FillListBox(ByVal List As ListBox, ByVal STRSTR As String, ByVal STRDATA As System.Data.SqlClient.SqlConnection, ByVal DEFAULTNAME As String) As ListBox
        Dim Rss As SqlClient.SqlDataReader
        Dim i As Integer
        With List
            .Items.Clear()
            If Trim(DEFAULTNAME) <> "" Then
                .Items.Add(UCase(Trim(DEFAULTNAME)))
            End If
            Rss = SKDATA(STRSTR, STRDATA)
            i = 0
            While Rss.Read = True
                .Items.Add(LSet(IIf((Rss("Name") & "") = "", "", Trim(Rss("Name") & "")), 100) & "`" & IIf((Rss("Code") & "") = "", "", Rss("Code") & ""))

                i = i + 1
            End While
            Rss.Close()

            Return List
        End With
    End Function
    ''' <summary>
    ''' Same query handling and item format as FillListBox, for a CheckedListBox. Every entry starts
    ''' unchecked because the list is cleared first.
    ''' </summary>
    Public Function FillCheckedListBox(ByVal List As CheckedListBox, ByVal STRSTR As String, ByVal STRDATA As System.Data.SqlClient.SqlConnection, ByVal DEFAULTNAME As String) As CheckedListBox
        Dim Rss As SqlClient.SqlDataReader
        Dim i As Integer
        With List
            .Items.Clear()
            If Trim(DEFAULTNAME) <> "" Then
                .Items.Add(UCase(Trim(DEFAULTNAME)))
            End If
            Rss = SKDATA(STRSTR, STRDATA)
            i = 0
            While Rss.Read = True
                .Items.Add(LSet(IIf((Rss("Name") & "") = "", "", Trim(Rss("Name") & "")), 100) & "`" & IIf((Rss("Code") & "") = "", "", Rss("Code") & ""))

                i = i + 1
            End While
            Rss.Close()

            Return List
        End With
    End Function
    ''' <summary>
    ''' Clear resets both the columns and the items, so one left-aligned column StrWidth wide is
    ''' added again before the rows. Items use the padded "Name`Code" form, and the default entry is
    ''' trimmed but not upper-cased.
    ''' </summary>
    Public Function FillListView(ByVal ListView As ListView, ByVal StrWidth As Integer, ByVal STRSTR As String, ByVal STRDATA As System.Data.SqlClient.SqlConnection, ByVal DEFAULTNAME As String) As ListView
        Dim Rss As SqlClient.SqlDataReader
        Dim i As Integer
        Dim count As Integer
        With ListView
            .Clear()
            i = 0
            count = 0
            .Items.Clear()
            .Clear()
            .Columns.Add("", StrWidth, HorizontalAlignment.Left)

            If Trim(DEFAULTNAME) <> "" Then
                .Items.Add(Trim(DEFAULTNAME))
            End If

            Rss = SKDATA(STRSTR, STRDATA)
            i = 0
            While Rss.Read = True
                .Items.Add(LSet(IIf((Rss("Name") & "") = "", "", Trim(Rss("Name") & "")), 100) & "`" & _
                                IIf((Rss("Code") & "") = "", "", Rss("Code") & ""))
                i = i + 1
            End While
            Rss.Close()

            Return ListView
        End With
    End Function
    ''' <summary>
    ''' Same setup as FillListView, but each item holds only the trimmed Name, with no padding or
    ''' code.
    ''' </summary>
    Public Function FillListView1(ByVal ListView As ListView, ByVal StrWidth As Integer, ByVal STRSTR As String, ByVal STRDATA As System.Data.SqlClient.SqlConnection, ByVal DEFAULTNAME As String) As ListView
        Dim Rss As SqlClient.SqlDataReader
        Dim i As Integer
        Dim count As Integer
        With ListView
            .Clear()
            i = 0
            count = 0
            .Items.Clear()
            .Clear()
            .Columns.Add("", StrWidth, HorizontalAlignment.Left)

            If Trim(DEFAULTNAME) <> "" Then
                .Items.Add(Trim(DEFAULTNAME))
            End If

            Rss = SKDATA(STRSTR, STRDATA)
            i = 0
            While Rss.Read = True
                .Items.Add(IIf((Rss("Name") & "") = "", "", Trim(Rss("Name") & "")))
                i = i + 1
            End While
            Rss.Close()

            Return ListView
        End With
    End Function
    ''' <summary>
    ''' Returns True when the query yields at least one row. It reads only the first row and then
    ''' closes the reader.
    ''' </summary>
    Public Function GetRecord(ByVal STRSTR As String, ByVal STRDATA As System.Data.SqlClient.SqlConnection) As Boolean
        Dim Rss As SqlClient.SqlDataReader
        Dim flag As Boolean : flag = False
        Rss = SKDATA(STRSTR, STRDATA)
        If Rss.Read = True Then flag = True
        Rss.Close()
        Return flag
    End Function

    Public Function AreaBox(ByVal combo As ComboBox) As ComboBox
        Dim Rss As SqlClient.SqlDataReader
        Dim i As Integer
        With combo
            .Items.Clear()
            ' Aliases Area as MetalName so the loop reads the same column name as the other Params
            ' boxes. Blank areas and rows with Active 'N' are left out, and DISTINCT with ORDER BY
            ' gives each value once, sorted.
            Rss = SKDATA("select distinct Area MetalName from Params where isnull(area,'')<>'' and isnull(Active,'')<>'N' order by Area", MainCon)
            While Rss.Read = True
                .Items.Add(IIf((Rss("MetalName") & "") = "", "", Trim(Rss("MetalName"))))
                i = i + 1
            End While
            Rss.Close()
            Return combo
        End With
    End Function

    ''' <summary>
    ''' Same pattern as AreaBox, over the City column of Params.
    ''' </summary>
    Public Function CityBox(ByVal combo As ComboBox) As ComboBox
        Dim Rss As SqlClient.SqlDataReader
        Dim i As Integer
        With combo
            .Items.Clear()
            Rss = SKDATA("select distinct City MetalName from Params where isnull(City,'')<>'' and isnull(Active,'')<>'N'  order by City", MainCon)
            While Rss.Read = True
                .Items.Add(IIf((Rss("MetalName") & "") = "", "", Trim(Rss("MetalName"))))
                i = i + 1
            End While
            Rss.Close()
            Return combo
        End With
    End Function

    ''' <summary>
    ''' Same pattern as AreaBox, over the BloodGroup column of Params.
    ''' </summary>
    Public Function BloodGroupBox(ByVal combo As ComboBox) As ComboBox
        Dim Rss As SqlClient.SqlDataReader
        Dim i As Integer
        With combo
            .Items.Clear()
            Rss = SKDATA("select distinct BloodGroup MetalName from Params where isnull(BloodGroup,'')<>'' and isnull(Active,'')<>'N'  order by BloodGroup", MainCon)
            While Rss.Read = True
                .Items.Add(IIf((Rss("MetalName") & "") = "", "", Trim(Rss("MetalName"))))
                i = i + 1
            End While
            Rss.Close()
            Return combo
        End With
    End Function


    ''' <summary>
    ''' Reads the first column by position, so the query may name it anything. Null values are
    ''' skipped, and each item is the trimmed text with no code part.
    ''' </summary>
    Public Function FillComboBoxNormal(ByVal combo As ComboBox, ByVal STRSTR As String, ByVal STRDATA As System.Data.SqlClient.SqlConnection, ByVal DEFAULTNAME As String) As ComboBox
        Dim Rss As SqlClient.SqlDataReader
        Dim i As Integer
        With combo
            .Items.Clear()
            If Trim(DEFAULTNAME) <> "" Then
                .Items.Add(UCase(Trim(DEFAULTNAME)))
            End If
            Rss = SKDATA(STRSTR, STRDATA)
            i = 0
            While Rss.Read = True
                If Rss(0) IsNot System.DBNull.Value Then
                    .Items.Add(IIf((Rss(0) & "") = "", "", Trim(Rss(0))))
                End If
                i = i + 1
            End While
            Rss.Close()
            Return combo
        End With
    End Function

    ''' <summary>
    ''' Same pattern as AreaBox, over the Religion column of Params.
    ''' </summary>
    Public Function ReligionBox(ByVal combo As ComboBox) As ComboBox
        Dim Rss As SqlClient.SqlDataReader
        Dim i As Integer
        With combo
            .Items.Clear()
            Rss = SKDATA("select distinct Religion MetalName from Params where isnull(Religion,'')<>''  and isnull(Active,'')<>'N' order by Religion", MainCon)
            While Rss.Read = True
                .Items.Add(IIf((Rss("MetalName") & "") = "", "", Trim(Rss("MetalName"))))
                i = i + 1
            End While
            Rss.Close()
            Return combo
        End With
    End Function

    ''' <summary>
    ''' Same pattern as AreaBox, over the Category column of Params.
    ''' </summary>
    Public Function CategoryBox(ByVal combo As ComboBox) As ComboBox
        Dim Rss As SqlClient.SqlDataReader
        Dim i As Integer
        With combo
            .Items.Clear()
            Rss = SKDATA("select distinct Category MetalName from Params where isnull(Category,'')<>''  and isnull(Active,'')<>'N' order by Category", MainCon)
            While Rss.Read = True
                .Items.Add(IIf((Rss("MetalName") & "") = "", "", Trim(Rss("MetalName"))))
                i = i + 1
            End While
            Rss.Close()
            Return combo
        End With
    End Function

    ''' <summary>
    ''' True only when a SecurityMast row for this control code and operator has Visible 'Y' and is
    ''' not marked inactive. Single quotes in the code are doubled, so "a'b" is sent as 'a''b', and
    ''' the operator number goes in as a plain number.
    ''' </summary>
    Public Function SKVisible(ByVal ControlCode As String, ByVal Oper_Code As Double) As Boolean
        Dim rssTemp As SqlClient.SqlDataReader
        rssTemp = SKDATA("select * from SecurityMast where controlcode='" & Replace(Trim(ControlCode), "'", "''") & "' and Oper_Code=" & Val(Oper_Code) & " and  isnull(Visible,'')='Y' and isnull(active,'')<>'N'", conset.MainCon)
        If rssTemp.Read = True Then
            rssTemp.Close()
            Return True
        Else
            rssTemp.Close()
            Return False
        End If
    End Function

    ''' <summary>
    ''' Same lookup as SKVisible, but tests the Access flag. MenuItemVisible uses this result for
    ''' Enabled, while SKVisible drives Visible.
    ''' </summary>
    Public Function SKAccess(ByVal ControlCode As String, ByVal Oper_Code As Double) As Boolean
        Dim rssTemp As SqlClient.SqlDataReader
        rssTemp = SKDATA("select * from SecurityMast where controlcode='" & Replace(Trim(ControlCode), "'", "''") & "' and Oper_Code=" & Val(Oper_Code) & " and isnull(Access,'')='Y' and isnull(active,'')<>'N'", conset.MainCon)
        If rssTemp.Read = True Then
            rssTemp.Close()
            Return True
        Else
            rssTemp.Close()
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns the table's column names joined by commas, each prefixed with StrAlias and a dot
    ''' when an alias is given. For columns Id and Name with alias "a", the result is "a.Id,a.Name".
    ''' Mode 0 lists fields except those whose ADO Attributes equal 16 or 24, and mode 2 lists every
    ''' field. Any other mode lists non-identity dbo columns from INFORMATION_SCHEMA.
    ''' </summary>
    Public Function FetchCol(ByVal tblname As String, ByVal StrAlias As String, ByVal STRDATA As SqlConnection, ByVal STRDATATYPE As Integer) As String
        Dim CONDATA As New ADODB.Connection
        Dim RSS As New ADODB.Recordset
        Dim flag As Boolean
        Dim fld As ADODB.Field
        Dim str As String : str = ""
        flag = True

        If CONDATA.State Then CONDATA.Close()
        ' Opens a separate OLE DB connection to the same database as STRDATA, using the module's
        ' server and pass values. This happens before the Try, so a failed open leaves nothing for
        ' Finally to close.
        CONDATA.ConnectionString = "provider=sqloledb;server=" & server & ";database=" & STRDATA.Database & ";uid=sa;password=" & pass
        CONDATA.Open()
        Try
        If RSS.State Then RSS.Close()
        RSS.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        RSS.CursorType = ADODB.CursorTypeEnum.adOpenStatic
        RSS.LockType = ADODB.LockTypeEnum.adLockBatchOptimistic
        If STRDATATYPE = 0 Then
            ' The condition 1=2 returns no rows, only the field list, so reading the schema
            ' fetches no data.
            RSS.Open("select * from " & tblname & " with (nolock)  where 1=2", CONDATA)
            For Each fld In RSS.Fields
                If flag Then
                    If Not (fld.Attributes = 16 Or fld.Attributes = 24) Then
                        str = str & IIf(StrAlias = "", "", StrAlias & ".") & fld.Name & ","
                    End If
                Else
                    str = str & IIf(StrAlias = "", "", StrAlias & ".") & fld.Name & ","
                End If
            Next
        ElseIf STRDATATYPE = 2 Then
            RSS.Open("select * from " & tblname & " with (nolock)  where 1=2", CONDATA)
            For Each fld In RSS.Fields
                str = str & IIf(StrAlias = "", "", StrAlias & ".") & fld.Name & ","
            Next
        Else
            RSS.Open("select COLUMN_NAME, TABLE_NAME from INFORMATION_SCHEMA.COLUMNS where TABLE_SCHEMA = 'dbo' and table_name='" & Replace(tblname, "'", "''") & "' and COLUMNPROPERTY(object_id(TABLE_NAME), COLUMN_NAME, 'IsIdentity') <> 1 ", CONDATA)

            ' A client-side static cursor allows MoveFirst. It is skipped when the result is
            ' empty, and then the loop adds nothing and an empty string is returned.
            If Not RSS.BOF Then RSS.MoveFirst()
            While Not RSS.EOF()
                str = str & IIf(StrAlias = "", "", StrAlias & ".") & RSS.Fields("column_Name").Value & ","

                RSS.MoveNext()
            End While
        End If


        ''removing last comma from the string
        If Len(str) > 1 Then
            ' Drops the trailing comma: "a.Id,a.Name," becomes "a.Id,a.Name".
            str = Mid(str, 1, Len(str) - 1)
        End If

        Return str
        Finally
            ' Runs on every path, including after the Return above, so the recordset and its
            ' connection are closed whether the lookup succeeds or throws.
            If RSS.State <> 0 Then RSS.Close()
            If CONDATA.State <> 0 Then CONDATA.Close()
        End Try
    End Function

    ''' <summary>
    ''' Shows each MainForm menu item the operator may see and enables those he may use, from his
    ''' SecurityMast rows (one per menu Tag, as GenerateSecurity writes them).
    ''' </summary>
    Public Sub MenuVisible(ByVal Oper_Code As Double)
        Dim Mnu As MenuItem
        For Each Mnu In MainForm.SKMainMenu.MenuItems
            MenuItemVisible(Mnu, Oper_Code)
        Next
    End Sub

    ''' <summary>
    ''' Recurses through every submenu. An item with a blank Tag keeps its current state, but its
    ''' children are still set. A tagged item with no matching SecurityMast row ends hidden and
    ''' disabled, and each tagged item costs two queries.
    ''' </summary>
    Private Sub MenuItemVisible(ByVal Mnu As MenuItem, ByVal Oper_Code As Double)
        Dim SubMnu As MenuItem
        If Trim(Mnu.Tag) <> "" Then
            Mnu.Visible = SKVisible(Mnu.Tag, Oper_Code)
            Mnu.Enabled = SKAccess(Mnu.Tag, Oper_Code)
        End If
        For Each SubMnu In Mnu.MenuItems
            MenuItemVisible(SubMnu, Oper_Code)
        Next
    End Sub

    ''' <summary>
    ''' Sets the display to Width x Height on Windows. Mono under X has no such call, so the display
    ''' stays as it is and the caller goes on.
    ''' </summary>
    Public Sub changeRes(ByVal Width As Integer, ByVal Height As Integer)
    End Sub
End Module
