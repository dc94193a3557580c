' Stand-in for Microsoft SQL Server, part 2: the T-SQL this program sends, rewritten for MariaDB.
Public Class Session
    Public Database As String          ' current database (login catalog, changed by Use)
    Public Connection As MySqlConnector.MySqlConnection   ' the open MariaDB session
End Class
Public Module TSql
    ' One T-SQL batch (or one sp_executesql statement text) -> the MariaDB statements to run, in order.
    ' Each statement that returns rows is sent as a result set. Part 2 may run helper queries on s.Connection itself.
    Public Function Translate(batch As String, s As Session) As List(Of String)
        Return New List(Of String) From {batch}
    End Function
End Module
