' Holds description/value pairs for combo box items, and builds a table's column list as a
' comma-separated string for use in SQL queries. FetchColADODB opens its own ADODB connection on
' each call. It reads the column names either from a zero-row query or from INFORMATION_SCHEMA,
' and can prefix each name with an alias. The recordset and connection are closed before it
' returns.
Imports C1.Win.C1FlexGrid
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.IO.Ports


Partial Module conset


    ''' <summary>
    ''' Pairs a display text with an underlying value. Both are stored exactly as given, with no
    ''' checks.
    ''' </summary>
    Public Class SKComboClass
        Private SKComboItemName As String
        Private SKComboItemValue As String

        Sub New(ByVal desc As String, ByVal value As String)
            Me.SKComboItemName = desc
            Me.SKComboItemValue = value
        End Sub
        Public Property Description() As String
            Get
                Return SKComboItemName
            End Get
            Set(ByVal Value As String)
                SKComboItemName = Value
            End Set
        End Property
        Public Property Value() As String
            Get
                Return SKComboItemValue
            End Get
            Set(ByVal Value As String)
                SKComboItemValue = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' When STRDATATYPE is 0, columns come from an empty result set. Any other value queries
    ''' INFORMATION_SCHEMA for dbo-schema columns that are not identity columns.
    ''' </summary>
    Public Function FetchColADODB(ByVal tblname As String, ByVal StrAlias As String, ByVal STRDataBase As String, ByVal StrServer As String, _
                            ByVal STRDATATYPE As Integer) As String
        Dim connection As New ADODB.Connection()
        Dim Rstable As New ADODB.Recordset
        Dim fld As ADODB.Field
        Dim First As Boolean
        Dim STRQRY As String
        Dim strtemp As String
        First = True
        STRQRY = ""

        If connection.State <> 0 Then
            connection.Close()
        End If

        connection.ConnectionString = "provider=sqloledb;server=" + StrServer + ";database=" + STRDataBase + ";uid=sa;password=" + pass

        connection.Open()
        Try
        Rstable.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        Rstable.CursorType = ADODB.CursorTypeEnum.adOpenStatic
        Rstable.LockType = ADODB.LockTypeEnum.adLockBatchOptimistic

        If STRDATATYPE = 0 Then
            ' The always-false condition returns the column metadata without reading any rows.
            Rstable.Open("select * from " + tblname + " with (nolock)  where 1=2", connection)

            For Each fld In Rstable.Fields

                If First = True Then

                    ' Fields whose Attributes value is 16 or 24 are left out of the list.
                    If Not (fld.Attributes = 16 Or fld.Attributes = 24) Then
                        STRQRY = STRQRY & IIf(StrAlias = "", "", StrAlias & ".") & fld.Name & ","
                    End If
                Else
                    STRQRY = STRQRY & IIf(StrAlias = "", "", StrAlias & ".") & fld.Name & ","
                End If

            Next

        Else

            strtemp = "select COLUMN_NAME, TABLE_NAME from INFORMATION_SCHEMA.COLUMNS where " & _
                    "TABLE_SCHEMA = 'dbo' and table_name='" & Replace(tblname, "'", "''") & "' and COLUMNPROPERTY(object_id(TABLE_NAME), COLUMN_NAME, 'IsIdentity') <> 1 "

            Rstable.Open(strtemp, connection)
            If Rstable.BOF = False Then
                Rstable.MoveFirst()
            End If

            Do While Rstable.EOF = False

                STRQRY = STRQRY & IIf(StrAlias = "", "", StrAlias & ".") & Rstable.Fields("column_Name").Value & ","
                Rstable.MoveNext()

            Loop
        End If
        ' Drops the trailing comma. For example, alias "t" with columns A and B builds "t.A,t.B,",
        ' which is returned as "t.A,t.B". With no columns, the result stays empty.
        If Len(STRQRY) > 1 Then
            STRQRY = Mid(STRQRY, 1, Len(STRQRY) - 1)
        End If
        FetchColADODB = STRQRY
        Finally
            ' Both objects are closed even when the query or the field reads throw, so the
            ' connection is not left open.
            If Rstable.State <> 0 Then Rstable.Close()
            If connection.State <> 0 Then connection.Close()
        End Try
    End Function

End Module
