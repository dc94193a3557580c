' Stand-in for the COM ADODB library (Connection, Recordset, Field and the enums the program names): the
' members the program calls, handing on to System.Data.SqlClient. An OLE DB connection string
' ("Provider=SQLOLEDB;Data Source=..;Initial Catalog=..;User ID=..;Password=.." or "SERVER=..;DATABASE=..;UID=..")
' loses its Provider key; SqlClient takes the other keys as they are. A Recordset reads all its rows on Open
' (a static client cursor).
Imports System.Data.Common
Imports System.Data.SqlClient

Namespace ADODB
    Public Enum ObjectStateEnum
        adStateClosed = 0
        adStateOpen = 1
    End Enum

    Public Enum CursorLocationEnum
        adUseServer = 2
        adUseClient = 3
    End Enum

    Public Enum CursorTypeEnum
        adOpenStatic = 3
    End Enum

    Public Enum LockTypeEnum
        adLockBatchOptimistic = 4
    End Enum

    Public Class Connection
        Friend Sql As SqlConnection
        Friend Tran As SqlTransaction
        Public Property ConnectionString As String = ""
        Public Property CommandTimeout As Integer = 30

        Public ReadOnly Property State As Integer
            Get
                Return If(Sql IsNot Nothing AndAlso Sql.State = ConnectionState.Open, ObjectStateEnum.adStateOpen, ObjectStateEnum.adStateClosed)
            End Get
        End Property

        ' The database the open connection is in (ADO's DefaultDatabase).
        Public ReadOnly Property DefaultDatabase As String
            Get
                Return Sql.Database
            End Get
        End Property

        Public Sub Open()
            Dim Builder As New DbConnectionStringBuilder With {.ConnectionString = ConnectionString}
            Builder.Remove("Provider")
            Sql = New SqlConnection(Builder.ConnectionString)
            Sql.Open()
        End Sub

        Public Sub Close()
            Tran = Nothing
            Sql.Close()
        End Sub

        Friend Function Command(ByVal CommandText As String) As SqlCommand
            Return New SqlCommand(CommandText, Sql, Tran) With {.CommandTimeout = CommandTimeout}
        End Function

        Public Sub Execute(ByVal CommandText As String)
            Command(CommandText).ExecuteNonQuery()
        End Sub

        Public Sub BeginTrans()
            Tran = Sql.BeginTransaction()
        End Sub

        Public Sub CommitTrans()
            Tran.Commit() : Tran = Nothing
        End Sub

        Public Sub RollbackTrans()
            Tran.Rollback() : Tran = Nothing
        End Sub
    End Class

    Public Class Recordset
        Friend Rows As New List(Of Object())
        Friend Position As Integer
        Public ReadOnly Property Fields As New Fields(Me)
        Public Property CursorLocation As CursorLocationEnum = CursorLocationEnum.adUseServer
        Public Property CursorType As CursorTypeEnum
        Public Property LockType As LockTypeEnum
        Public ReadOnly Property State As Integer

        ' Runs the query on the connection (inside its transaction, if one is open) and keeps the columns and rows.
        Public Sub Open(ByVal Source As String, ByVal ActiveConnection As Connection)
            Rows.Clear() : Fields.List.Clear() : Position = 0
            Using Reader = ActiveConnection.Command(Source).ExecuteReader()
                For Each Column As DataRow In Reader.GetSchemaTable().Rows
                    Fields.List.Add(New Field(Me, Fields.List.Count, Column))
                Next
                While Reader.Read()
                    Dim Values(Reader.FieldCount - 1) As Object
                    Reader.GetValues(Values)
                    Rows.Add(Values)
                End While
            End Using
            _State = ObjectStateEnum.adStateOpen
        End Sub

        Public Sub Close()
            Rows.Clear() : Fields.List.Clear() : _State = ObjectStateEnum.adStateClosed
        End Sub

        Public ReadOnly Property EOF As Boolean
            Get
                Return Position >= Rows.Count
            End Get
        End Property

        Public ReadOnly Property BOF As Boolean
            Get
                Return Position < 0 OrElse Rows.Count = 0
            End Get
        End Property

        Public Sub MoveFirst()
            Position = 0
        End Sub

        Public Sub MoveNext()
            Position += 1
        End Sub
    End Class

    Public Class Fields
        Implements IEnumerable
        Friend List As New List(Of Field)
        Private ReadOnly Owner As Recordset

        Friend Sub New(ByVal Owner As Recordset)
            Me.Owner = Owner
        End Sub

        ' By column name (without regard to case) or by ordinal.
        Default Public ReadOnly Property Item(ByVal Index As Object) As Field
            Get
                If TypeOf Index Is String Then Return List.Find(Function(F) String.Equals(F.Name, Index, StringComparison.OrdinalIgnoreCase))
                Return List(CInt(Index))
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return List.GetEnumerator()
        End Function
    End Class

    Public Class Field
        Private ReadOnly Owner As Recordset
        Private ReadOnly Ordinal As Integer
        Public ReadOnly Property Name As String
        ' ADO's FieldAttributeEnum from the column's facts: adFldUpdatable (4), or adFldUnknownUpdatable (8) for an
        ' identity column, which cannot be written; adFldFixed (16) for fixed-length types; adFldIsNullable and
        ' adFldMayBeNull (32 + 64); adFldLong (128). A NOT NULL identity int thus gives 24, as SQL Server's ADO does.
        Public ReadOnly Property Attributes As Integer

        Friend Sub New(ByVal Owner As Recordset, ByVal Ordinal As Integer, ByVal Column As DataRow)
            Me.Owner = Owner : Me.Ordinal = Ordinal
            Name = Column("ColumnName").ToString()
            Dim Identity = Column("IsIdentity").Equals(True) OrElse Column("IsAutoIncrement").Equals(True)
            Dim DataType = CType(Column("DataType"), Type)
            Attributes = If(Identity, 8, 4) Or If(DataType Is GetType(String) OrElse DataType Is GetType(Byte()), 0, 16) _
                Or If(Column("AllowDBNull").Equals(True), 96, 0) Or If(Column("IsLong").Equals(True), 128, 0)
        End Sub

        Public ReadOnly Property Value As Object
            Get
                Return Owner.Rows(Owner.Position)(Ordinal)
            End Get
        End Property
    End Class
End Namespace
