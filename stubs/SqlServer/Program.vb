' Stand-in for Microsoft SQL Server: listens on 127.0.0.1:<port> for System.Data.SqlClient (TDS) and runs each
' statement in MariaDB, one MariaDB session per client connection. "load <database> <file.sql>..." runs schema files.
Module Program
    ' MariaDB through its socket as root (start.sh sets MARIADB_SOCKET).
    ReadOnly MariaDb As String = "Server=" & If(Environment.GetEnvironmentVariable("MARIADB_SOCKET"), "/tmp/obvario-mariadb/mysqld.sock") &
        ";Protocol=Unix;User ID=root;Pooling=False;AllowUserVariables=True;GuidFormat=None;ConvertZeroDateTime=True;NoBackslashEscapes=True;DefaultCommandTimeout=0"

    Function Main(args As String()) As Integer
        If args(0) = "load" Then Return Load(args(1), args.Skip(2))
        Dim listener As New TcpListener(Net.IPAddress.Loopback, CInt(args(0)))
        listener.Start()
        Do
            Dim client = listener.AcceptTcpClient()
            Call New Threading.Thread(Sub() Call New Tds(client).Serve()) With {.IsBackground = True}.Start()
        Loop
    End Function

    ' A MariaDB session with what SQL Server semantics need: [brackets] and "quotes" for names, no backslash escapes.
    Function OpenSession(database As String) As Session
        Dim s As New Session With {.Connection = New MySqlConnection(MariaDb), .Database = database}
        s.Connection.Open()
        Call New MySqlCommand("SET SESSION sql_mode='MSSQL,NO_BACKSLASH_ESCAPES,NO_ENGINE_SUBSTITUTION'; SET SESSION TRANSACTION ISOLATION LEVEL READ COMMITTED", s.Connection).ExecuteNonQuery()
        If database <> "" Then s.Connection.ChangeDatabase(database)
        Return s
    End Function

    ' Runs the batches (split on lines that are just GO) of each file in the database, made if missing.
    Function Load(database As String, files As IEnumerable(Of String)) As Integer
        Dim s = OpenSession(""), failed = 0
        Call New MySqlCommand("CREATE DATABASE IF NOT EXISTS `" & database & "`", s.Connection).ExecuteNonQuery()
        s.Connection.ChangeDatabase(database) : s.Database = database
        For Each f In files
            For Each batch In RegularExpressions.Regex.Split(File.ReadAllText(f), "^[ \t]*GO[ \t]*\r?$", RegularExpressions.RegexOptions.Multiline Or RegularExpressions.RegexOptions.IgnoreCase)
                If batch.Trim() = "" Then Continue For
                Try
                    For Each statement In Translate(batch, s)
                        Call New MySqlCommand(statement, s.Connection).ExecuteNonQuery()
                        s.Database = s.Connection.Database
                    Next
                Catch ex As Exception
                    Console.WriteLine(f & ": " & ex.Message & vbLf & batch.Trim())
                    failed += 1
                End Try
            Next
        Next
        Return If(failed > 0, 1, 0)
    End Function
End Module
