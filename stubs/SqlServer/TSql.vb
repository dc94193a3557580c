' Stand-in for Microsoft SQL Server, part 2: the T-SQL this program sends, rewritten for MariaDB.
' Statements are split into tokens (string literals, [names] and groups in parentheses kept whole) and rebuilt:
' names, functions, dates sent as text, string +, DDL, system catalogs and administration statements. Catalogs and
' administration answer from the MariaDB server itself (information_schema, status variables, mariadb-dump).
Public Class Session
    Public Database As String          ' current database (login catalog, changed by Use)
    Public Connection As MySqlConnector.MySqlConnection   ' the open MariaDB session
End Class

Public Module TSql
    ' Kind: W word, Q [quoted] name, N name of several parts (Parts), S string, D number, P @parameter, O operator,
    ' G group in parentheses (Kids), R text already in MariaDB's form.
    Class Tok
        Public Kind As Char, Text As String, Parts As List(Of String), Kids As List(Of Tok)
        Sub New(k As Char, t As String)
            Kind = k : Text = t
        End Sub
    End Class

    ' The statement being rebuilt: its session and the tables it names (database, table), for column types.
    Class Ctx
        Public S As Session, Tables As New List(Of String())
    End Class

    ' MariaDB's reserved words that T-SQL leaves free as names (a column INOUT, an alias Limit): sent in backticks.
    ReadOnly Reserved As New HashSet(Of String)(("ACCESSIBLE ANALYZE ASENSITIVE BEFORE BOTH CALL CHANGE CONDITION DATABASES DELAYED " &
        "DESCRIBE DETERMINISTIC DIV DUAL EACH ELSEIF ENCLOSED ESCAPED EXPLAIN FORCE FULLTEXT IGNORE INFILE INOUT INSENSITIVE " &
        "INTERVAL ITERATE KEYS LEADING LEAVE LIMIT LINEAR LINES LOCK LONG LOOP MAXVALUE MOD MODIFIES NATURAL OFFSET OPTIMIZE " &
        "OPTIONALLY OUT OUTFILE PARTITION PORTION PURGE RANGE READS RECURSIVE REGEXP RELEASE RENAME REPEAT REPLACE REQUIRE " &
        "RESIGNAL RETURNING RLIKE ROWS SCHEMAS SENSITIVE SEPARATOR SHOW SIGNAL SPATIAL SPECIFIC SQL SQLEXCEPTION SQLSTATE " &
        "SQLWARNING SSL STARTING TERMINATED TRAILING UNDO UNLOCK UNSIGNED USAGE USING WRITE XOR ZEROFILL").Split(" "c), StringComparer.OrdinalIgnoreCase)
    ' Words after which a group in parentheses is no function's argument list.
    ReadOnly NotFunction As New HashSet(Of String)(("in exists values and or not on as from join where select when then else by into " &
        "table over all any some is like between case set top having").Split(" "c), StringComparer.OrdinalIgnoreCase)
    ' Words that end a table reference, so they are no alias.
    ReadOnly NotAlias As New HashSet(Of String)("where order group having join inner left right full cross outer on union with as".Split(" "c), StringComparer.OrdinalIgnoreCase)
    ReadOnly Months As String() = "jan feb mar apr may jun jul aug sep oct nov dec".Split(" "c)
    ' Column types by "database.table" (MariaDB's names in lower case), read from information_schema; cleared by DDL.
    ReadOnly Cols As New Dictionary(Of String, Dictionary(Of String, String))

    ' One T-SQL batch (or one sp_executesql statement text) -> the MariaDB statements to run, in order.
    ' Each statement that returns rows is sent as a result set. Part 2 may run helper queries on s.Connection itself.
    Public Function Translate(batch As String, s As Session) As List(Of String)
        Dim o As New List(Of String), cur As New List(Of Tok), i = 0
        For Each t In Nest(Lex(batch), i).Concat({New Tok("O"c, ";")})
            If t.Kind = "O"c AndAlso t.Text = ";" Then
                If cur.Count > 0 Then Stmt(cur, s, o)
                cur = New List(Of Tok)
            Else
                cur.Add(t)
            End If
        Next
        If o.Count = 0 Then o.Add("DO 0")
        Return o
    End Function

    ' ---------------------------------------------------------------- tokens
    Function Lex(q As String) As List(Of Tok)
        Dim r As New List(Of Tok), i = 0, txt As String = Nothing
        While i < q.Length
            Dim c = q(i), nx = If(i + 1 < q.Length, q(i + 1), " "c)
            If Char.IsWhiteSpace(c) Then
                i += 1
            ElseIf c = "-"c AndAlso nx = "-"c Then
                i = q.IndexOf(vbLf, i) : If i < 0 Then i = q.Length
            ElseIf c = "/"c AndAlso nx = "*"c Then
                i = q.IndexOf("*/", i + 2) : i = If(i < 0, q.Length, i + 2)
            ElseIf c = "'"c OrElse (Char.ToUpper(c) = "N"c AndAlso nx = "'"c) Then
                i = Quoted(q, If(c = "'"c, i, i + 1), txt) : r.Add(New Tok("S"c, txt))
            ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso Char.IsDigit(nx)) Then
                Dim k = i
                While k < q.Length AndAlso (Char.IsDigit(q(k)) OrElse q(k) = "."c) : k += 1 : End While
                r.Add(New Tok("D"c, q.Substring(i, k - i))) : i = k
            ElseIf c = "@"c Then
                Dim k = i + 1
                While k < q.Length AndAlso IsWordChar(q(k)) : k += 1 : End While
                r.Add(New Tok("P"c, q.Substring(i, k - i))) : i = k
            ElseIf Char.IsLetter(c) OrElse c = "_"c OrElse c = "#"c OrElse c = "["c OrElse c = """"c Then
                ' A name of one or more parts: db.dbo.t, [db]..t, alias.*
                Dim parts As New List(Of String), bracketed = False
                Do
                    If q(i) = "["c OrElse q(i) = """"c Then
                        i = Quoted(q, i, txt) : bracketed = True
                    Else
                        Dim k = i
                        While k < q.Length AndAlso IsWordChar(q(k)) : k += 1 : End While
                        txt = q.Substring(i, k - i) : i = k
                    End If
                    parts.Add(txt)
                    If i >= q.Length OrElse q(i) <> "."c Then Exit Do
                    i += 1
                    While i < q.Length AndAlso q(i) = "."c : parts.Add("") : i += 1 : End While
                    If i < q.Length AndAlso q(i) = "*"c Then parts.Add("*") : i += 1 : Exit Do
                    If i >= q.Length OrElse Not (IsWordChar(q(i)) OrElse q(i) = "["c OrElse q(i) = """"c) Then Exit Do
                Loop
                r.Add(If(parts.Count > 1, New Tok("N"c, "") With {.Parts = parts}, New Tok(If(bracketed, "Q"c, "W"c), txt)))
            Else
                Dim two = c & nx
                If {"<>", "!=", "<=", ">=", "!<", "!>"}.Contains(two) Then r.Add(New Tok("O"c, two)) : i += 2 Else r.Add(New Tok("O"c, c)) : i += 1
            End If
        End While
        Return r
    End Function

    Function IsWordChar(c As Char) As Boolean
        Return Char.IsLetterOrDigit(c) OrElse c = "_"c OrElse c = "#"c OrElse c = "$"c OrElse c = "@"c
    End Function

    ' Reads 'text', [name] or "name" starting at its opening mark; a doubled closing mark stands for itself.
    Function Quoted(q As String, i As Integer, ByRef txt As String) As Integer
        Dim close = If(q(i) = "["c, "]"c, q(i)), sb As New StringBuilder
        i += 1
        While i < q.Length
            If q(i) = close Then
                If i + 1 < q.Length AndAlso q(i + 1) = close Then sb.Append(close) : i += 2 : Continue While
                i += 1 : Exit While
            End If
            sb.Append(q(i)) : i += 1
        End While
        txt = sb.ToString : Return i
    End Function

    ' Turns ( ... ) into one G token holding the tokens inside.
    Function Nest(f As List(Of Tok), ByRef i As Integer) As List(Of Tok)
        Dim r As New List(Of Tok)
        While i < f.Count
            Dim t = f(i) : i += 1
            If t.Kind = "O"c AndAlso t.Text = "(" Then
                r.Add(New Tok("G"c, "") With {.Kids = Nest(f, i)})
            ElseIf t.Kind = "O"c AndAlso t.Text = ")" Then
                Return r
            Else
                r.Add(t)
            End If
        End While
        Return r
    End Function

    Function IsW(t As Tok, ParamArray words As String()) As Boolean
        Return t IsNot Nothing AndAlso t.Kind = "W"c AndAlso words.Any(Function(w) w.Equals(t.Text, StringComparison.OrdinalIgnoreCase))
    End Function

    Function IsOp(t As Tok, ParamArray ops As String()) As Boolean
        Return t IsNot Nothing AndAlso t.Kind = "O"c AndAlso ops.Contains(t.Text)
    End Function

    Function At(l As List(Of Tok), i As Integer) As Tok
        Return If(i >= 0 AndAlso i < l.Count, l(i), Nothing)
    End Function

    Function KindAt(l As List(Of Tok), i As Integer) As Char
        Return If(i >= 0 AndAlso i < l.Count, l(i).Kind, " "c)
    End Function

    ' The items of an argument or column list: the tokens between top-level commas.
    Function Items(l As List(Of Tok)) As List(Of List(Of Tok))
        Dim r As New List(Of List(Of Tok)) From {New List(Of Tok)}
        For Each t In l
            If IsOp(t, ",") Then r.Add(New List(Of Tok)) Else r.Last.Add(t)
        Next
        Return r
    End Function

    ' A name's parts without the schema (dbo) and, in four-part names, without the linked server.
    Function Parts(t As Tok) As List(Of String)
        If t.Kind <> "N"c Then Return New List(Of String) From {t.Text}
        Dim p = t.Parts, r = p.Where(Function(x, k) k = p.Count - 1 OrElse (x <> "" AndAlso Not x.Equals("dbo", StringComparison.OrdinalIgnoreCase))).ToList
        If p.Count = 4 AndAlso r.Count = 3 Then r.RemoveAt(0)
        Return r
    End Function

    Function Bq(name As String) As String
        Return If(name = "*", "*", "`" & name.Replace("`", "``") & "`")
    End Function

    Function Str(v As String) As String
        Return "'" & v.Replace("'", "''") & "'"
    End Function

    Function Name(t As Tok) As String
        If t.Kind = "W"c Then Return If(Reserved.Contains(t.Text) OrElse t.Text.Contains("#"), Bq(t.Text), t.Text)
        Return String.Join(".", Parts(t).Select(AddressOf Bq))
    End Function

    ' ---------------------------------------------------------------- statements
    Sub Stmt(l As List(Of Tok), s As Session, o As List(Of String))
        Dim cx As New Ctx With {.S = s}
        CollectTables(l, cx)
        Dim w0 = If(l(0).Kind = "W"c, l(0).Text.ToLower, ""), w1 = If(l.Count > 1 AndAlso l(1).Kind = "W"c, l(1).Text.ToLower, "")
        Select Case w0
            Case "use"
                Dim db = Parts(l(1)).Last
                ' USE master makes an empty master database in MariaDB when there is none, so it
                ' holds none of SQL Server's system tables; here those tables are answered by
                ' Catalog instead.
                If db.Equals("master", StringComparison.OrdinalIgnoreCase) Then Scalar("CREATE DATABASE IF NOT EXISTS `master`", s)
                o.Add("USE " & Bq(db)) : Return
            Case "if"   ' IF [NOT] EXISTS (query) statement [ELSE statement]: the condition is asked now
                ' The EXISTS query runs now, while the batch is being translated and before any
                ' earlier statement of the same batch has run. SQL Server tests the condition only
                ' when execution reaches the IF.
                Dim neg = IsW(l(1), "not"), k = If(neg, 4, 3), e = l.FindIndex(k, Function(t) IsW(t, "else"))
                Dim yes = (Convert.ToInt32(Scalar("SELECT EXISTS(" & Xl(l(k - 1).Kids, cx) & ")", s)) = 1) <> neg
                If yes Then
                    Stmt(l.GetRange(k, If(e < 0, l.Count, e) - k), s, o)
                ElseIf e >= 0 Then
                    Stmt(l.GetRange(e + 1, l.Count - e - 1), s, o)
                End If
                Return
            ' Every SET statement does nothing here, including SET @variable = value, SET NOCOUNT
            ' and SET DATEFORMAT. CHECKPOINT does nothing too. SQL Server would assign the
            ' variable, change the session option or write dirty pages.
            Case "set", "checkpoint"
                o.Add("DO 0") : Return
            Case "dbcc"   ' SQLPERF(LOGSPACE) answers from the redo log; SHRINKDATABASE and SHRINKFILE have nothing to do
                ' Every database reports the same log size, the server's one redo log. Other DBCC
                ' commands, SHRINKDATABASE and SHRINKFILE included, do nothing. SQL Server gives
                ' each database its own log figures and shrinks its files.
                o.Add(If(w1 = "sqlperf", "SELECT SCHEMA_NAME AS `Database Name`, CAST(@@innodb_log_file_size/1048576 AS DOUBLE) AS `Log Size (MB)`, " &
                    "CAST((SELECT VARIABLE_VALUE FROM information_schema.GLOBAL_STATUS WHERE VARIABLE_NAME='INNODB_CHECKPOINT_AGE')*100/@@innodb_log_file_size AS DOUBLE) " &
                    "AS `Log Space Used (%)`, 0 AS `Status` FROM information_schema.SCHEMATA", "DO 0")) : Return
            Case "backup"
                ' The file written is a mariadb-dump SQL script, not a SQL Server backup set that
                ' RESTORE can read. The WITH options are not read.
                Backup(l, s) : o.Add("DO 0") : Return
            Case "select"   ' SELECT ... INTO t FROM ...
                Dim i = l.FindIndex(Function(t) IsW(t, "into"))
                If i > 0 Then
                    Forget()
                    ' CREATE TABLE ... AS copies column types but not AUTO_INCREMENT. SQL Server's
                    ' SELECT INTO keeps the IDENTITY property of a copied column.
                    o.Add("CREATE TABLE " & Name(l(i + 1)) & " AS " & Xl(l.Take(i).Concat(l.Skip(i + 2)).ToList, cx)) : Return
                End If
                ' ORDER BY after a UNION may name a column of the first SELECT that has an alias: MariaDB knows the alias only
                Dim u = l.FindIndex(Function(t) IsW(t, "union")), ob = l.FindLastIndex(Function(t) IsW(t, "order")), b = If(IsW(l(1), "distinct"), 2, 1)
                If u > 0 AndAlso ob > u Then
                    For Each c In Items(l.GetRange(b, l.FindIndex(Function(t) IsW(t, "from", "union")) - b)).Where(Function(x) x.Count = 2 AndAlso x.All(Function(t) t.Kind = "W"c))
                        For k = ob + 2 To l.Count - 1
                            If IsW(l(k), c(0).Text) Then l(k) = c(1)
                        Next
                    Next
                End If
            Case "insert"   ' literals (VALUES or SELECT items) take the type of their column, as SQL Server converts them
                Dim i = If(IsW(l(1), "into"), 2, 1), v = l.FindIndex(Function(t) IsW(t, "values"))
                If KindAt(l, i + 1) = "G"c Then
                    Dim names = Items(l(i + 1).Kids).Select(Function(c) Parts(c(0)).Last).ToList
                    For k = i + 2 To l.Count - 1
                        Dim row As List(Of List(Of Tok)) = Nothing, e = l.FindIndex(k, Function(t) IsW(t, "from", "union"))
                        If l(k).Kind = "G"c AndAlso v > 0 AndAlso k > v Then row = Items(l(k).Kids)
                        If IsW(l(k), "select") Then row = Items(l.GetRange(k + 1, If(e < 0, l.Count, e) - k - 1))
                        For c = 0 To If(row Is Nothing, 0, Math.Min(names.Count, row.Count)) - 1
                            If row(c).Count > 0 AndAlso row(c).Count <= 2 AndAlso row(c)(0).Kind = "S"c Then Coerce(row(c)(0), ColKind(names(c), cx))
                        Next
                    Next
                End If
            Case "create", "alter", "drop"
                Forget()
                If w1 = "database" Then
                    ' ALTER DATABASE does nothing here, whereas in SQL Server it changes the
                    ' database's options or files.
                    o.Add(If(w0 = "alter", "DO 0", w0.ToUpper & " DATABASE " & Bq(Parts(l(2)).Last))) : Return
                ElseIf w0 = "create" AndAlso w1 = "table" Then
                    Dim g = l.FindIndex(Function(t) t.Kind = "G"c), keys As New List(Of String)
                    Dim defs = Items(l(g).Kids).Select(Function(d) ColDef(d, cx, keys)).ToList
                    o.Add("CREATE TABLE " & Name(l(g - 1)) & "(" & String.Join(",", defs.Concat(keys.Select(Function(c) "UNIQUE KEY(" & c & ")"))) & ")") : Return
                ElseIf w0 = "alter" AndAlso w1 = "table" Then
                    o.Add("ALTER TABLE " & Name(l(2)) & " " & AlterTable(l.Skip(3).ToList, cx)) : Return
                ElseIf w0 = "create" AndAlso l.Any(Function(t) IsW(t, "index")) Then
                    Dim x = l.FindIndex(Function(t) IsW(t, "index")), g = l.FindIndex(Function(t) t.Kind = "G"c)
                    o.Add("CREATE " & If(IsW(l(1), "unique"), "UNIQUE ", "") & "INDEX " & Name(l(x + 1)) & " ON " & Name(l(g - 1)) & "(" & Xl(l(g).Kids, cx) & ")") : Return
                ElseIf w0 = "drop" AndAlso w1 = "index" AndAlso l(2).Kind = "N"c Then   ' DROP INDEX t.i
                    Dim p = Parts(l(2))
                    o.Add("DROP INDEX " & Bq(p.Last) & " ON " & String.Join(".", p.Take(p.Count - 1).Select(AddressOf Bq))) : Return
                End If
        End Select
        o.Add(Xl(l, cx))
    End Sub

    ' One column of CREATE TABLE or ALTER TABLE ADD/ALTER COLUMN; identity columns become AUTO_INCREMENT with a key.
    Function ColDef(d As List(Of Tok), cx As Ctx, keys As List(Of String)) As String
        If IsW(d(0), "constraint", "primary", "unique", "foreign", "check", "index", "key") Then Return Xl(d, cx)
        Dim col = Name(d(0)), k = 2, ident = False, rest As New List(Of Tok)
        Dim ty = SqlType(d(1), At(d, 2), False)
        If KindAt(d, 2) = "G"c Then k = 3
        While k < d.Count
            If IsW(d(k), "identity") Then
                ' The seed and increment group of IDENTITY is skipped, so numbering starts at 1
                ' and steps by 1. SQL Server's IDENTITY(100,5) would give 100, 105, 110 and so on.
                ident = True : If KindAt(d, k + 1) = "G"c Then k += 1
            ElseIf Not IsW(d(k), "clustered", "nonclustered") Then
                rest.Add(d(k))
            End If
            k += 1
        End While
        ' An identity column gets a UNIQUE key here, so a repeated value in it is refused. SQL
        ' Server adds no such key to an IDENTITY column.
        If ident AndAlso Not rest.Any(Function(t) IsW(t, "primary", "unique")) Then keys.Add(col)
        Return col & " " & ty & If(ident, " AUTO_INCREMENT", "") & If(rest.Count > 0, " " & Xl(rest, cx), "")
    End Function

    Function AlterTable(l As List(Of Tok), cx As Ctx) As String
        Dim keys As New List(Of String), r As New List(Of String)
        If IsW(l(0), "add") Then
            r.AddRange(Items(l.Skip(1).ToList).Select(Function(d) "ADD " & ColDef(d, cx, keys)))
        ElseIf IsW(l(0), "alter") AndAlso IsW(l(1), "column") Then
            r.Add("MODIFY " & ColDef(l.Skip(2).ToList, cx, keys))
        ElseIf IsW(l(0), "drop") AndAlso IsW(l(1), "column") Then
            r.AddRange(Items(l.Skip(2).ToList).Select(Function(d) "DROP COLUMN " & Name(d(0))))
        Else
            Return Xl(l, cx)
        End If
        Return String.Join(", ", r.Concat(keys.Select(Function(c) "ADD UNIQUE KEY(" & c & ")")))
    End Function

    ' A T-SQL type (its word and the group of its length) as a MariaDB column type, or for CAST when asCast.
    Function SqlType(t As Tok, g As Tok, asCast As Boolean) As String
        Dim n = t.Text.ToLower, a = If(g?.Kind = "G"c, String.Join(",", g.Kids.Where(Function(x) Not IsOp(x, ",")).Select(Function(x) x.Text)), "")
        Dim max = a.Equals("max", StringComparison.OrdinalIgnoreCase), len = If(a = "", "", "(" & a & ")")
        Select Case n
            Case "varchar", "nvarchar", "char", "nchar", "text", "ntext", "sysname"
                If asCast Then Return "CHAR" & If(max OrElse a = "", "", len)
                If n.EndsWith("text") OrElse max Then Return "LONGTEXT"
                Return If(n = "sysname", "VARCHAR(128)", If(n.EndsWith("varchar"), "VARCHAR", "CHAR") & If(a = "", "(1)", len))
            ' bit becomes TINYINT(1), which stores 2 as 2. SQL Server stores any nonzero value put
            ' into a bit column as 1.
            Case "int", "bigint", "smallint", "tinyint", "bit" : Return If(asCast, If(n = "bit", "UNSIGNED", "SIGNED"), If(n = "tinyint", "TINYINT UNSIGNED", If(n = "bit", "TINYINT(1)", n.ToUpper)))
            Case "decimal", "numeric" : Return "DECIMAL" & If(a = "", "(18,0)", len)
            Case "money" : Return "DECIMAL(19,4)"
            Case "smallmoney" : Return "DECIMAL(10,4)"
            Case "float" : Return "DOUBLE"
            Case "real" : Return If(asCast, "DOUBLE", "FLOAT")
            ' smalldatetime keeps seconds, which SQL Server rounds to the minute. datetime below
            ' keeps exact milliseconds, which SQL Server rounds to .000, .003 or .007.
            Case "smalldatetime" : Return "DATETIME"
            Case "datetime" : Return "DATETIME(3)"
            Case "datetime2" : Return "DATETIME(6)"
            Case "image", "varbinary", "binary" : Return If(asCast, "BINARY", If(max OrElse n = "image", "LONGBLOB", n.ToUpper & len))
            Case "uniqueidentifier" : Return "CHAR(36)"
            Case Else : Return n.ToUpper & len
        End Select
    End Function

    ' BACKUP DATABASE [db] TO DISK = N'file' WITH ...: a full dump of that database written to that file.
    Sub Backup(l As List(Of Tok), s As Session)
        Dim db = Parts(l(2)).Last.ToLower, file = l.First(Function(t) t.Kind = "S"c).Text.Replace("\"c, "/"c)
        file = Text.RegularExpressions.Regex.Replace(file, "^[A-Za-z]:", "")
        Dim b As New MySqlConnector.MySqlConnectionStringBuilder(s.Connection.ConnectionString)
        Dim si As New ProcessStartInfo("mariadb-dump") With {.UseShellExecute = False, .RedirectStandardError = True}
        si.ArgumentList.Add("--no-defaults")
        If b.ConnectionProtocol = MySqlConnector.MySqlConnectionProtocol.UnixSocket Then
            si.ArgumentList.Add("--socket=" & b.Server)
        Else
            si.ArgumentList.Add("--host=" & b.Server) : si.ArgumentList.Add("--port=" & b.Port)
        End If
        si.ArgumentList.Add("--user=" & b.UserID)
        If b.Password <> "" Then si.Environment("MYSQL_PWD") = b.Password
        For Each a In {"--single-transaction", "--routines", "--result-file=" & file & ".part", "--databases", db}
            si.ArgumentList.Add(a)
        Next
        Using p = Process.Start(si)
            Dim err = p.StandardError.ReadToEnd()
            p.WaitForExit()
            If p.ExitCode = 0 Then IO.File.Move(file & ".part", file, True) : Return
            IO.File.Delete(file & ".part")
            Throw New Exception("Cannot open backup device '" & file & "'. BACKUP DATABASE is terminating abnormally. " & err.Trim)
        End Using
    End Sub

    ' ---------------------------------------------------------------- expressions
    ' Rebuilds the tokens of one level (groups recursively) as MariaDB text.
    Function Xl(src As List(Of Tok), cx As Ctx) As String
        Dim l As New List(Of Tok)(src), limit = ""
        For i = l.Count - 2 To 0 Step -1   ' table hints: WITH (NOLOCK)
            ' Locking hints are dropped, and OpenSession sets the session to READ COMMITTED. So
            ' NOLOCK reads no uncommitted rows here, as it can in SQL Server.
            If IsW(l(i), "with") AndAlso l(i + 1).Kind = "G"c AndAlso l(i + 1).Kids.Count > 0 AndAlso IsW(l(i + 1).Kids(0), "nolock", "readuncommitted", "rowlock", "updlock", "holdlock", "tablock") Then l.RemoveRange(i, 2)
        Next
        For i = 1 To l.Count - 2   ' SELECT [DISTINCT] TOP n -> LIMIT n
            If IsW(l(i), "top") AndAlso IsW(l(i - 1), "select", "distinct", "all") Then
                limit = " LIMIT " & If(l(i + 1).Kind = "G"c, Xl(l(i + 1).Kids, cx), l(i + 1).Text) : l.RemoveRange(i, 2) : Exit For
            End If
        Next
        For i = 1 To l.Count - 1   ' a * after other select items must name its table in MariaDB
            If IsOp(l(i), "*") AndAlso IsOp(l(i - 1), ",") Then
                Dim f = l.FindIndex(i, Function(t) IsW(t, "from"))
                If f > 0 AndAlso f + 1 < l.Count Then
                    Dim a = At(l, f + 2), tb = If(IsW(a, "as"), At(l, f + 3), If(a IsNot Nothing AndAlso (a.Kind = "Q"c OrElse (a.Kind = "W"c AndAlso Not NotAlias.Contains(a.Text))), a, Nothing))
                    l(i) = New Tok("R"c, Bq(If(tb Is Nothing, Parts(l(f + 1)).Last, tb.Text)) & ".*")
                End If
            End If
        Next
        For i = 0 To l.Count - 1   ' CASE mixing numbers and text columns gives a number, as in SQL Server
            If IsW(l(i), "case") Then
                Dim e = l.FindIndex(i, Function(t) IsW(t, "end"))
                If e < 0 Then Exit For
                Dim vals = Enumerable.Range(i, e - i).Where(Function(k) IsW(l(k), "then", "else") AndAlso IsW(At(l, k + 2), "when", "else", "end")).Select(Function(k) k + 1).ToList
                If vals.Any(Function(k) l(k).Kind = "D"c) Then
                    For Each k In vals.Where(Function(x) l(x).Kind <> "D"c AndAlso KindOf(l, x, x, cx) = "S"c)
                        l(k) = New Tok("G"c, "") With {.Kids = New List(Of Tok) From {l(k), New Tok("O"c, "+"), New Tok("D"c, "0")}}
                    Next
                End If
            End If
        Next
        For i = 1 To l.Count - 2   ' literals compared with a column take its type: dates, '' for 1900-01-01 or 0
            If IsOp(l(i), "=", "<>", "!=", "<", ">", "<=", ">=") Then
                If l(i + 1).Kind = "S"c Then Coerce(l(i + 1), KindOf(l, Span(l, i - 1, -1), i - 1, cx))
                If l(i - 1).Kind = "S"c Then Coerce(l(i - 1), KindOf(l, i + 1, Span(l, i + 1, 1), cx))
            ElseIf IsW(l(i), "between") Then
                Dim k = KindOf(l, Span(l, i - 1, -1), i - 1, cx)
                For Each j In {i + 1, i + 3}
                    If KindAt(l, j) = "S"c Then Coerce(l(j), k)
                Next
            End If
        Next
        Dim p = 1
        While p < l.Count - 1   ' a + b where T-SQL joins strings: CONCAT(a, b)
            If Not IsOp(l(p), "+") Then p += 1 : Continue While
            Dim a = Span(l, p - 1, -1), ops As New List(Of Integer()) From {New Integer() {a, p - 1}}, j = p
            While IsOp(At(l, j), "+") AndAlso j + 1 < l.Count
                Dim e = Span(l, j + 1, 1) : ops.Add(New Integer() {j + 1, e}) : j = e + 1
            End While
            Dim kinds = ops.Select(Function(x) KindOf(l, x(0), x(1), cx)).ToList
            If kinds.Contains("S"c) AndAlso Not kinds.Any(Function(k) k = "I"c OrElse k = "N"c) AndAlso Not IsOp(At(l, a - 1), "*", "/", "%", "-") AndAlso Not IsOp(At(l, j), "*", "/", "%") Then
                Dim kids As New List(Of Tok)
                For Each x In ops
                    If kids.Count > 0 Then kids.Add(New Tok("O"c, ","))
                    kids.AddRange(l.GetRange(x(0), x(1) - x(0) + 1))
                Next
                l.RemoveRange(a, j - a)
                l.Insert(a, New Tok("G"c, "") With {.Kids = kids}) : l.Insert(a, New Tok("W"c, "CONCAT"))
                p = a + 2
            Else
                p = j
            End If
        End While
        Dim sb As New StringBuilder
        For i = 0 To l.Count - 1
            Dim t = l(i), nx = At(l, i + 1), piece As String
            If (t.Kind = "W"c OrElse t.Kind = "N"c) AndAlso KindAt(l, i + 1) = "G"c AndAlso Not (t.Kind = "W"c AndAlso NotFunction.Contains(t.Text)) Then
                piece = Fn(t, nx.Kids, cx) : i += 1
            ElseIf (t.Kind = "W"c OrElse t.Kind = "N"c OrElse t.Kind = "Q"c) AndAlso IsW(At(l, i - 1), "from", "join") AndAlso Catalog(t) <> "" Then
                piece = "(" & Catalog(t) & ")" & If(IsW(nx, "as") OrElse KindAt(l, i + 1) = "Q"c OrElse (KindAt(l, i + 1) = "W"c AndAlso Not NotAlias.Contains(nx.Text)), "", " " & Bq(Parts(t).Last))
            Else
                Select Case t.Kind
                    Case "W"c, "N"c, "Q"c : piece = Name(t)
                    Case "S"c : piece = Str(t.Text)
                    Case "G"c : piece = "(" & Xl(t.Kids, cx) & ")"
                    Case Else : piece = t.Text
                End Select
            End If
            If sb.Length > 0 AndAlso Not piece.StartsWith("(") AndAlso Not piece.StartsWith(")") AndAlso Not piece.StartsWith(",") AndAlso sb(sb.Length - 1) <> "("c Then sb.Append(" "c)
            sb.Append(piece)
        Next
        Return sb.ToString & limit
    End Function

    ' The other end of the operand that ends (dir -1) or starts (dir 1) at i: a function call is a name and its group.
    Function Span(l As List(Of Tok), i As Integer, dir As Integer) As Integer
        If dir < 0 AndAlso l(i).Kind = "G"c AndAlso i > 0 AndAlso (l(i - 1).Kind = "N"c OrElse (l(i - 1).Kind = "W"c AndAlso Not NotFunction.Contains(l(i - 1).Text))) Then Return i - 1
        If dir > 0 AndAlso (l(i).Kind = "W"c OrElse l(i).Kind = "N"c) AndAlso KindAt(l, i + 1) = "G"c AndAlso Not NotFunction.Contains(l(i).Text & "") Then Return i + 1
        Return i
    End Function

    ' The kind of value of tokens a..b: D date, S text, I integer, N other number, space when not known.
    Function KindOf(l As List(Of Tok), a As Integer, b As Integer, cx As Ctx) As Char
        Dim t = l(a)
        If b > a Then
            Dim args = Items(l(b).Kids)
            Select Case If(t.Kind = "N"c, "", t.Text.ToLower)
                Case "isnull", "coalesce", "max", "min", "nullif"
                    For Each g In args.Where(Function(x) x.Count > 0)
                        Dim k = KindOf(g, 0, Span(g, 0, 1), cx)
                        If k <> " "c Then Return k
                    Next
                Case "getdate", "dateadd" : Return "D"c
                Case "convert" : Return TypeKind(args(0)(0).Text)
                Case "cast" : Return TypeKind(l(b).Kids.Last(Function(x) x.Kind = "W"c).Text)
                Case "ltrim", "rtrim", "left", "right", "upper", "lower", "substring", "replace", "space", "char", "str", "concat" : Return "S"c
                Case "len", "count", "datediff", "year", "month", "day", "charindex", "isnumeric" : Return "I"c
                Case "sum", "floor", "ceiling", "round", "abs", "avg" : Return "N"c
            End Select
            Return " "c
        End If
        Select Case t.Kind
            Case "S"c : Return "S"c
            Case "D"c : Return If(t.Text.Contains("."), "N"c, "I"c)
            Case "W"c, "Q"c, "N"c : Return ColKind(Parts(t).Last, cx)
            Case "G"c : If t.Kids.Count > 0 AndAlso Span(t.Kids, 0, 1) = t.Kids.Count - 1 Then Return KindOf(t.Kids, 0, t.Kids.Count - 1, cx)
        End Select
        Return " "c
    End Function

    Function TypeKind(type As String) As Char
        type = type.ToLower
        If type.Contains("date") OrElse type.Contains("time") Then Return "D"c
        If type.Contains("char") OrElse type.Contains("text") OrElse type = "enum" OrElse type = "sysname" Then Return "S"c
        If type.EndsWith("int") Then Return "I"c
        Return "N"c
    End Function

    ' A string literal where a value of kind k is wanted, converted as SQL Server converts it.
    Sub Coerce(t As Tok, k As Char)
        If k = "I"c AndAlso t.Text.Trim = "" Then
            t.Kind = "D"c : t.Text = "0"
        ElseIf k = "D"c OrElse k = " "c Then
            Dim d = AsDate(t.Text, k = "D"c)
            If d IsNot Nothing Then t.Text = d
        End If
    End Sub

    ' 'dd/MMM/yyyy [time]' as 'yyyy-mm-dd[ hh:mm:ss]'; when the column is known to hold dates, also '' (1900-01-01),
    ' a time alone ('9:5:3' on 1900-01-01) and 'mm/dd/yyyy'. Nothing when the text is no such date.
    Function AsDate(v As String, dateColumn As Boolean) As String
        v = v.Trim
        If v = "" Then Return If(dateColumn, "1900-01-01 00:00:00", Nothing)
        Dim m = Text.RegularExpressions.Regex.Match(v, "^(?:(\d{1,2})[-/ .]([a-z]{3,9})[-/ .,]+(\d{4}|\d\d)|(\d{1,2})/(\d{1,2})/(\d{4})|(\d{4})-(\d\d?)-(\d\d?))?" &
            "(?:(?:^|[ T]+)(\d{1,2}):(\d{1,2})(?::(\d{1,2})(?:[.:](\d{1,3}))?)? *([ap]m)?)?$", Text.RegularExpressions.RegexOptions.IgnoreCase)
        Dim g = Function(n As Integer) If(m.Groups(n).Success, CInt(m.Groups(n).Value), 0)
        If Not m.Success OrElse Not (m.Groups(1).Success OrElse dateColumn) Then Return Nothing
        Dim y = 1900, mo = 1, d = 1
        If m.Groups(1).Success Then
            mo = Array.IndexOf(Months, m.Groups(2).Value.Substring(0, 3).ToLower) + 1 : d = g(1) : y = g(3)
            If mo = 0 Then Return Nothing
            If y < 100 Then y += If(y < 50, 2000, 1900)
        ElseIf m.Groups(4).Success Then
            mo = g(4) : d = g(5) : y = g(6)
        ElseIf m.Groups(7).Success Then
            y = g(7) : mo = g(8) : d = g(9)
        End If
        Dim r = y.ToString("0000") & "-" & mo.ToString("00") & "-" & d.ToString("00")
        If Not m.Groups(10).Success Then Return r
        Dim h = g(10), pm = m.Groups(14).Value.ToLower
        If pm <> "" Then h = h Mod 12 + If(pm = "pm", 12, 0)
        Return r & " " & h.ToString("00") & ":" & g(11).ToString("00") & ":" & g(12).ToString("00") & If(m.Groups(13).Success, "." & m.Groups(13).Value, "")
    End Function

    ' A function call: T-SQL's functions in MariaDB's words, other calls as they are.
    Function Fn(t As Tok, kids As List(Of Tok), cx As Ctx) As String
        Dim a = Items(kids), x = Function(i As Integer) Xl(a(i), cx), nm = If(t.Kind = "N"c, "", t.Text.ToLower)
        If nm.StartsWith("date") OrElse ((nm = "convert" OrElse nm = "cast") AndAlso KindOf(New List(Of Tok) From {t, New Tok("G"c, "") With {.Kids = kids}}, 0, 1, cx) = "D"c) Then
            For Each z In a.Where(Function(y) y.Count > 0 AndAlso y(0).Kind = "S"c AndAlso (y.Count = 1 OrElse IsW(y(1), "as")))
                Coerce(z(0), "D"c)   ' dates given as text to date functions
            Next
        End If
        Select Case nm
            Case "isnull"   ' the second value takes the type of the first: isnull(date, '') is 1900-01-01, isnull(int, '') 0
                Dim k = KindOf(a(0), 0, Span(a(0), 0, 1), cx), lit = a(1).Count = 1 AndAlso a(1)(0).Kind = "S"c
                If lit Then Coerce(a(1)(0), If(k = " "c, "S"c, k))
                Return "IFNULL(" & x(0) & "," & If(lit AndAlso k = "D"c, "CAST(" & x(1) & " AS DATETIME)", x(1)) & ")"
            Case "getdate" : Return "NOW(3)"
            Case "len" : Return "CHAR_LENGTH(RTRIM(" & x(0) & "))"
            ' Only plain decimal numbers count here. SQL Server's ISNUMERIC also gives 1 for forms
            ' such as '1e5' or a lone '$'.
            Case "isnumeric" : Return "IFNULL((" & x(0) & ") REGEXP '^ *[-+]?([0-9]+[.]?[0-9]*|[.][0-9]+) *$',0)"
            Case "charindex" : Return "LOCATE(" & String.Join(",", a.Select(Function(g) Xl(g, cx))) & ")"
            Case "dateadd" : Return "DATE_ADD(" & x(2) & ",INTERVAL " & x(1) & " " & Unit(a(0)(0).Text) & ")"
            ' TIMESTAMPDIFF counts whole units elapsed, while SQL Server's DATEDIFF counts
            ' boundaries crossed. From the last day of one year to the first day of the next, in
            ' years, this gives 0 where SQL Server gives 1. DAY uses MariaDB's DATEDIFF, which
            ' counts day boundaries as SQL Server does.
            Case "datediff" : Return If(Unit(a(0)(0).Text) = "DAY", "DATEDIFF(" & x(2) & "," & x(1) & ")", "TIMESTAMPDIFF(" & Unit(a(0)(0).Text) & "," & x(1) & "," & x(2) & ")")
            Case "cast"
                Dim k = kids.FindLastIndex(Function(y) IsW(y, "as"))
                Return "CAST(" & Xl(kids.Take(k).ToList, cx) & " AS " & SqlType(kids(k + 1), At(kids, k + 2), True) & ")"
            Case "convert"   ' CONVERT(type, value[, style]); a style formats a date as text
                Dim ty = a(0)(0), v = x(1), n = If(a(0).Count > 1, Xl(a(0)(1).Kids, cx), "30")
                If TypeKind(ty.Text) <> "S"c Then Return "CAST(" & v & " AS " & SqlType(ty, At(a(0), 1), True) & ")"
                Dim st = If(a.Count > 2, a(2)(0).Text, ""), f = ""
                Select Case st
                    Case "101" : f = "%m/%d/%Y"
                    Case "103" : f = "%d/%m/%Y"
                    Case "105" : f = "%d-%m-%Y"
                    Case "106" : f = "%d %b %Y"
                    Case "108" : f = "%H:%i:%s"
                    Case "112" : f = "%Y%m%d"
                    Case "120" : f = "%Y-%m-%d %H:%i:%s"
                End Select
                ' A style not listed here, or no style, gives MariaDB's yyyy-mm-dd hh:mm:ss text.
                ' SQL Server's default for a datetime is style 0, 'mon dd yyyy hh:miAM', and it
                ' knows further styles such as 104.
                Dim r = If(st = "100", "CONCAT(DATE_FORMAT(" & v & ",'%b '),LPAD(DAY(" & v & "),2,' '),DATE_FORMAT(" & v & ",' %Y '),LPAD(DATE_FORMAT(" & v & ",'%l:%i%p'),7,' '))",
                    If(f <> "", "DATE_FORMAT(" & v & "," & Str(f) & ")", "CAST(" & v & " AS CHAR)"))
                Return If(n.Equals("max", StringComparison.OrdinalIgnoreCase), r, "LEFT(" & r & "," & n & ")")
            Case "columnproperty"   ' COLUMNPROPERTY(OBJECT_ID(table), column, 'IsIdentity')
                Dim o = a(0), c = a(1)
                If o.Count = 2 AndAlso IsW(o(0), "object_id") AndAlso c.Count = 1 AndAlso Parts(c(0)).Last.Equals("COLUMN_NAME", StringComparison.OrdinalIgnoreCase) AndAlso
                        Items(o(1).Kids)(0).Count = 1 AndAlso Parts(Items(o(1).Kids)(0)(0)).Last.Equals("TABLE_NAME", StringComparison.OrdinalIgnoreCase) Then
                    Dim p = Parts(c(0))   ' on INFORMATION_SCHEMA.COLUMNS, whose rows carry IsIdentity
                    Return String.Join(".", p.Take(p.Count - 1).Concat({"IsIdentity"}).Select(AddressOf Bq))
                End If
                Return "(SELECT COUNT(*) FROM information_schema.COLUMNS k WHERE k.TABLE_SCHEMA=DATABASE() AND k.TABLE_NAME=" & If(IsW(At(o, 0), "object_id"), Xl(o(1).Kids, cx), Xl(o, cx)) &
                    " AND k.COLUMN_NAME=" & x(1) & " AND k.EXTRA LIKE '%auto_increment%' AND " & x(2) & "='IsIdentity')"
        End Select
        Return If(t.Kind = "W"c, t.Text, Name(t)) & "(" & Xl(kids, cx) & ")"
    End Function

    Function Unit(part As String) As String
        Select Case part.ToLower
            Case "yy", "yyyy", "year" : Return "YEAR"
            Case "mm", "m", "month" : Return "MONTH"
            Case "dd", "d", "day", "dy", "y", "dayofyear" : Return "DAY"
            Case "hh", "hour" : Return "HOUR"
            Case "mi", "n", "minute" : Return "MINUTE"
            Case "wk", "ww", "week" : Return "WEEK"
            ' Any other part, such as quarter (qq) or millisecond (ms), is taken as seconds. SQL
            ' Server counts those parts as what they name.
            Case Else : Return "SECOND"
        End Select
    End Function

    ' ---------------------------------------------------------------- catalogs
    ' SQL Server's system tables and INFORMATION_SCHEMA views as queries on MariaDB's information_schema.
    Function Catalog(t As Tok) As String
        Dim p = Parts(t), n = p.Last.ToLower, db = If(p.Count > 1, Str(p(0).ToLower), "DATABASE()")
        If p.Count = 2 AndAlso p(0).Equals("information_schema", StringComparison.OrdinalIgnoreCase) Then
            db = "DATABASE()"
            If n = "columns" Then Return "SELECT TABLE_SCHEMA TABLE_CATALOG, 'dbo' TABLE_SCHEMA, TABLE_NAME, COLUMN_NAME, ORDINAL_POSITION, COLUMN_DEFAULT, IS_NULLABLE, DATA_TYPE, " &
                "CHARACTER_MAXIMUM_LENGTH, NUMERIC_PRECISION, NUMERIC_SCALE, IF(EXTRA LIKE '%auto_increment%',1,0) IsIdentity FROM information_schema.COLUMNS WHERE TABLE_SCHEMA=" & db
            If n = "tables" Then Return "SELECT TABLE_SCHEMA TABLE_CATALOG, 'dbo' TABLE_SCHEMA, TABLE_NAME, IF(TABLE_TYPE='VIEW','VIEW','BASE TABLE') TABLE_TYPE FROM information_schema.TABLES WHERE TABLE_SCHEMA=" & db
            Return ""
        End If
        If p.Count > 2 Then Return ""
        Dim dbid = "(SELECT COUNT(*) FROM information_schema.SCHEMATA d2 WHERE d2.SCHEMA_NAME<={0})"
        Select Case n
            ' Only tables and views are listed here, with xtype U or V, a CRC32 hash as id and uid
            ' 1. SQL Server's sysobjects also lists procedures, constraints and system objects,
            ' each with its own id.
            Case "sysobjects" : Return "SELECT TABLE_NAME name, CRC32(CONCAT(TABLE_SCHEMA,'.',TABLE_NAME)) id, IF(TABLE_TYPE='VIEW','V','U') xtype, IF(TABLE_TYPE='VIEW','V','U') type, " &
                "1 uid, CREATE_TIME crdate FROM information_schema.TABLES WHERE TABLE_SCHEMA=" & db
            Case "sysindexes" : Return "SELECT DISTINCT INDEX_NAME name, CRC32(CONCAT(TABLE_SCHEMA,'.',TABLE_NAME)) id FROM information_schema.STATISTICS WHERE TABLE_SCHEMA=" & db
            ' dbid is the database's place in name order, so it can change when a database is
            ' added. SQL Server fixes dbid when the database is created. status and cmptlevel are
            ' fixed values here.
            Case "sysdatabases" : Return "SELECT SCHEMA_NAME name, " & String.Format(dbid, "d.SCHEMA_NAME") & " dbid, CONCAT(@@datadir,SCHEMA_NAME) filename, 0 status, 100 cmptlevel FROM information_schema.SCHEMATA d WHERE SCHEMA_NAME NOT IN ('information_schema','performance_schema')"
            ' program_name is always empty here, whereas SQL Server gives the name the client sent
            ' with its login.
            Case "sysprocesses" : Return "SELECT ID spid, " & String.Format(dbid, "p.DB") & " dbid, SUBSTRING_INDEX(HOST,':',1) hostname, USER loginame, COMMAND cmd, IFNULL(STATE,'') status, '' program_name FROM information_schema.PROCESSLIST p"
            Case "sysfiles" : Return "SELECT 1 fileid, 1 groupid, CAST(CEIL(IFNULL((SELECT SUM(DATA_LENGTH+INDEX_LENGTH) FROM information_schema.TABLES WHERE TABLE_SCHEMA=" & db & "),0)/8192) AS SIGNED) size, " &
                "-1 maxsize, 10 growth, 2 status, " & db & " name, CONCAT(@@datadir," & db & ") filename UNION ALL SELECT 2, 0, @@innodb_log_file_size DIV 8192, -1, 10, 66, CONCAT(" & db & ",'_log'), CONCAT(@@datadir,'ib_logfile0')"
        End Select
        Return ""
    End Function

    ' ---------------------------------------------------------------- column types
    ' The tables a statement names (after FROM, JOIN, UPDATE, INTO, TABLE), at any depth.
    Sub CollectTables(l As List(Of Tok), cx As Ctx)
        For i = 0 To l.Count - 1
            If l(i).Kind = "G"c Then CollectTables(l(i).Kids, cx)
            If IsW(l(i), "from", "join", "update", "into", "table") AndAlso i + 1 < l.Count AndAlso "WQN".Contains(l(i + 1).Kind) AndAlso Catalog(l(i + 1)) = "" Then
                Dim p = Parts(l(i + 1))
                cx.Tables.Add({If(p.Count > 1, p(0), If(cx.S.Database, "")).ToLower, p.Last.ToLower})
            End If
        Next
    End Sub

    Function ColKind(col As String, cx As Ctx) As Char
        For Each tb In cx.Tables
            Dim c = Columns(tb(0), tb(1), cx.S), ty As String = Nothing
            If c.TryGetValue(col.ToLower, ty) Then Return TypeKind(ty)
        Next
        Return " "c
    End Function

    Function Columns(db As String, table As String, s As Session) As Dictionary(Of String, String)
        Dim r As Dictionary(Of String, String) = Nothing
        SyncLock Cols
            If Cols.TryGetValue(db & "." & table, r) Then Return r
        End SyncLock
        r = New Dictionary(Of String, String)
        Using c As New MySqlConnector.MySqlCommand("SELECT COLUMN_NAME, DATA_TYPE FROM information_schema.COLUMNS WHERE TABLE_SCHEMA=@d AND TABLE_NAME=@t", s.Connection)
            c.Parameters.AddWithValue("@d", db) : c.Parameters.AddWithValue("@t", table)
            Using rd = c.ExecuteReader()
                While rd.Read() : r(rd.GetString(0).ToLower) = rd.GetString(1) : End While
            End Using
        End Using
        SyncLock Cols
            Cols(db & "." & table) = r
        End SyncLock
        Return r
    End Function

    Sub Forget()
        SyncLock Cols
            Cols.Clear()
        End SyncLock
    End Sub

    Function Scalar(sql As String, s As Session) As Object
        Using c As New MySqlConnector.MySqlCommand(sql, s.Connection)
            Return c.ExecuteScalar()
        End Using
    End Function
End Module
