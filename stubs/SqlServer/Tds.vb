' Stand-in for Microsoft SQL Server, part 1: one client connection in TDS 7.4 (no encryption), its requests run in
' MariaDB through TSql.Translate; results, row counts, errors and changes of database go back as TDS tokens.
Class Tds
    ReadOnly Net As NetworkStream, Out As New MemoryStream, W As New BinaryWriter(Out)
    Dim PacketSize As Integer = 4096, Running As MySqlCommand, S As Session, LoginDatabase As String, TranId As Long, Mark As Long

    Sub New(client As TcpClient)
        Net = client.GetStream()
    End Sub

    ' Reads requests; each runs on a worker so that an attention (cancel) can stop the MariaDB statement meanwhile.
    Sub Serve()
        Dim work = Task.CompletedTask, type, status As Byte, p As Byte()
        Try
            Do
                p = Receive(type, status)
                If p Is Nothing Then Exit Do
                If type = 6 Then
                    Running?.Cancel()
                    work.Wait()
                    Done(&HFD, &H20, 0, 0) : Send()
                Else
                    work.Wait()
                    Dim t = type, st = status, q = p
                    work = Task.Run(Sub() Handle(t, st, q))
                End If
            Loop
            work.Wait()
        Catch ex As Exception
            Console.WriteLine("connection ended: " & ex.Message)
        Finally
            Net.Close()
            If S IsNot Nothing Then S.Connection.Close()
        End Try
    End Sub

    Sub Handle(type As Byte, status As Byte, p As Byte())
        If (status And &H18) <> 0 AndAlso S IsNot Nothing Then ResetConnection()
        Select Case type
            Case &H12 ' PRELOGIN: version 15.0.2000, encryption not supported, no MARS
                ' The reply offers no encryption in this stub, unlike SQL Server, which can
                ' negotiate TLS, so only clients that accept an unencrypted connection get past
                ' this step.
                W.Write(New Byte() {0, 0, 21, 0, 6, 1, 0, 27, 0, 1, 2, 0, 28, 0, 1, 4, 0, 29, 0, 1, 255, 15, 0, 7, 208, 0, 0, 2, 0, 0})
            Case &H10 ' LOGIN7: answered by Login, which ends the connection on failure
                Login(p) : Return
            Case 1 ' SQL batch
                Dim start = BitConverter.ToInt32(p, 0)
                Execute(Encoding.Unicode.GetString(p, start, p.Length - start), Nothing, &HFD)
                Done(&HFD, 0, 0, 0)
            Case 3
                Rpc(p)
            Case &HE
                Transaction(p)
        End Select
        Send()
    End Sub

    ' One whole message (its packets joined); Nothing when the client has gone.
    Function Receive(ByRef type As Byte, ByRef status As Byte) As Byte()
        Dim m As New MemoryStream, h(7) As Byte
        Do
            If Not Fill(h) Then Return Nothing
            Dim body(h(2) * 256 + h(3) - 9) As Byte
            If Not Fill(body) Then Return Nothing
            If m.Length = 0 Then type = h(0) : status = h(1)
            m.Write(body, 0, body.Length)
        Loop Until (h(1) And 1) = 1
        Return m.ToArray()
    End Function

    Function Fill(b As Byte()) As Boolean
        Dim n = 0, k = 0
        While n < b.Length
            k = Net.Read(b, n, b.Length - n)
            If k = 0 Then Return False
            n += k
        End While
        Return True
    End Function

    ' Sends what is written so far in packets of the agreed size; the last one ends the message unless more follows.
    Sub Send(Optional last As Boolean = True)
        Dim b = Out.ToArray(), p = 0, room = PacketSize - 8, n = 0
        While b.Length - p > room OrElse last
            n = Math.Min(room, b.Length - p)
            Dim final = last AndAlso p + n = b.Length
            Net.Write(New Byte() {4, If(final, 1, 0), (n + 8) >> 8, (n + 8) And 255, 0, 0, 1, 0}, 0, 8)
            Net.Write(b, p, n)
            p += n
            If final Then Exit While
        End While
        Out.SetLength(0)
        Out.Write(b, p, b.Length - p)
    End Sub

    Sub Token(type As Byte) ' a token with a 2-byte length, filled in by EndToken
        W.Write(type) : Mark = Out.Position : W.Write(CShort(0))
    End Sub

    Sub EndToken()
        Dim e = Out.Position
        Out.Position = Mark : W.Write(CUShort(e - Mark - 2)) : Out.Position = e
    End Sub

    Sub Text(value As String, Optional wide As Boolean = False) ' B_VARCHAR, or US_VARCHAR when wide
        If wide Then W.Write(CUShort(value.Length)) Else W.Write(CByte(value.Length))
        W.Write(Encoding.Unicode.GetBytes(value))
    End Sub

    Sub EnvChange(type As Byte, newValue As Object, oldValue As Object)
        Token(&HE3) : W.Write(type)
        For Each v In {newValue, oldValue}
            If TypeOf v Is String Then Text(v) Else W.Write(CByte(v.Length)) : W.Write(CType(v, Byte()))
        Next
        EndToken()
    End Sub

    Sub Done(type As Byte, status As Integer, command As Integer, count As Long)
        W.Write(type) : W.Write(CUShort(status)) : W.Write(CUShort(command)) : W.Write(count)
    End Sub

    Sub SqlError(number As Integer, message As String, severity As Byte)
        Token(&HAA) : W.Write(number) : W.Write(CByte(1)) : W.Write(severity)
        Text(message, True) : Text("OBVARIO") : Text("") : W.Write(0) : EndToken()
    End Sub

    ''' <summary>
    ''' The password in LOGIN7 is never read: the login succeeds whenever OpenSession opens the
    ''' database. SQL Server, unlike this stub, checks the user's credentials and fails the login
    ''' when they are wrong.
    ''' </summary>
    Sub Login(p As Byte())
        Dim field = Function(offset As Integer) Encoding.Unicode.GetString(p, BitConverter.ToUInt16(p, offset), BitConverter.ToUInt16(p, offset + 2) * 2)
        Dim database = field(68), size = BitConverter.ToInt32(p, 8)
        Try
            S = OpenSession(database)
        Catch ex As Exception
            Console.WriteLine("login: " & ex.Message)
            SqlError(4060, "Cannot open database """ & database & """ requested by the login. The login failed.", 11)
            SqlError(18456, "Login failed for user '" & field(40) & "'.", 14)
            Done(&HFD, 2, 0, 0)
            Send()
            Net.Close()
            Return
        End Try
        LoginDatabase = database
        Token(&HAD) : W.Write(CByte(1)) : W.Write(New Byte() {&H74, 0, 0, 4}) : Text("Microsoft SQL Server") : W.Write(New Byte() {15, 0, 7, 208}) : EndToken()
        EnvChange(1, If(database = "", "master", database), "master")
        ' The same collation is reported for every database, unlike SQL Server, which reports the
        ' collation of the database actually opened.
        EnvChange(7, New Byte() {9, 4, 208, 0, 52}, New Byte() {}) ' collation Latin1_General_CI_AS
        If size > 0 Then EnvChange(4, CStr(size), CStr(PacketSize))
        Done(&HFD, 0, 0, 0)
        Send()
        If size > 0 Then PacketSize = size
    End Sub

    ' Back to the login database and out of any open transaction (the reset flag on a pooled connection's next use).
    Sub ResetConnection()
        Call New MySqlCommand("ROLLBACK", S.Connection).ExecuteNonQuery()
        If LoginDatabase <> "" Then S.Connection.ChangeDatabase(LoginDatabase)
        S.Database = LoginDatabase
    End Sub

    Sub Transaction(p As Byte())
        Dim request = BitConverter.ToUInt16(p, BitConverter.ToInt32(p, 0)), id = BitConverter.GetBytes(TranId)
        Try
            ' Only begin (5), commit (7) and rollback (8) do anything here. Other transaction
            ' manager requests, such as saving a transaction point, just get a DONE, unlike SQL
            ' Server, which carries them out.
            Select Case request
                Case 5 ' begin
                    Call New MySqlCommand("START TRANSACTION", S.Connection).ExecuteNonQuery()
                    TranId += 1
                    EnvChange(8, BitConverter.GetBytes(TranId), New Byte() {})
                Case 7, 8 ' commit, rollback
                    Call New MySqlCommand(If(request = 7, "COMMIT", "ROLLBACK"), S.Connection).ExecuteNonQuery()
                    EnvChange(If(request = 7, 9, 10), New Byte() {}, id)
            End Select
        Catch ex As Exception
            Fail(ex, "")
        End Try
        Done(&HFD, 0, 0, 0)
    End Sub

    ' sp_executesql: statement text, parameter list, then the parameters, bound by their @names.
    Sub Rpc(p As Byte())
        Dim r As New BinaryReader(New MemoryStream(p)), values As New List(Of KeyValuePair(Of String, Object))
        r.BaseStream.Position = BitConverter.ToInt32(p, 0)
        Dim n = r.ReadUInt16(), proc = If(n = &HFFFF, CStr(r.ReadUInt16()), Encoding.Unicode.GetString(r.ReadBytes(n * 2)))
        r.ReadUInt16()
        While r.BaseStream.Position < p.Length
            Dim name = Encoding.Unicode.GetString(r.ReadBytes(r.ReadByte() * 2))
            r.ReadByte()
            values.Add(New KeyValuePair(Of String, Object)(name, Value(r)))
        End While
        ' Only sp_executesql is run, whether named or given by its procedure id 10. Every other
        ' name gets error 2812, unlike SQL Server, which runs any stored procedure that exists.
        If proc = "10" OrElse proc.ToLower() = "sp_executesql" Then
            Execute(values(0).Value, values.Skip(2).ToList(), &HFF)
        Else
            SqlError(2812, "Could not find stored procedure '" & proc & "'.", 16)
        End If
        W.Write(CByte(&H79)) : W.Write(0)
        Done(&HFE, 0, 0, 0)
    End Sub

    ' One parameter value of the types SqlClient sends.
    Function Value(r As BinaryReader) As Object
        Dim type = r.ReadByte(), scale As Byte, b As Byte(), n As Integer
        Select Case type
            Case &H26, &H68, &H6D, &H6F, &H6E, &H24, &H6A, &H6C ' int, bit, float, datetime, money, guid, decimal
                r.ReadByte()
                If type = &H6A OrElse type = &H6C Then r.ReadByte() : scale = r.ReadByte()
                n = r.ReadByte()
                If n = 0 Then Return DBNull.Value
                b = r.ReadBytes(n)
                Select Case type
                    Case &H26 : Return If(n = 1, b(0), If(n = 2, BitConverter.ToInt16(b, 0), If(n = 4, BitConverter.ToInt32(b, 0), BitConverter.ToInt64(b, 0))))
                    Case &H68 : Return b(0) <> 0
                    Case &H6D : Return If(n = 4, BitConverter.ToSingle(b, 0), BitConverter.ToDouble(b, 0))
                    Case &H6F : Return If(n = 4, #1/1/1900#.AddDays(BitConverter.ToUInt16(b, 0)).AddMinutes(BitConverter.ToUInt16(b, 2)),
                                          #1/1/1900#.AddDays(BitConverter.ToInt32(b, 0)).AddTicks(BitConverter.ToUInt32(b, 4) * 100000L \ 3))
                    Case &H6E : Return If(n = 4, BitConverter.ToInt32(b, 0), (CLng(BitConverter.ToInt32(b, 0)) << 32) + BitConverter.ToUInt32(b, 4)) / 10000D
                    Case &H24 : Return New Guid(b)
                End Select
                ReDim Preserve b(16)
                Return New Decimal(BitConverter.ToInt32(b, 1), BitConverter.ToInt32(b, 5), BitConverter.ToInt32(b, 9), b(0) = 0, scale)
            Case &HE7, &HA7, &HEF, &HAF, &HA5, &HAD ' (n)(var)char, (var)binary
                n = r.ReadUInt16()
                If type <> &HA5 AndAlso type <> &HAD Then r.ReadBytes(5)
                If n = &HFFFF Then b = Plp(r) Else n = r.ReadUInt16() : b = If(n = &HFFFF, Nothing, r.ReadBytes(n))
            Case &H63, &H23, &H22 ' ntext, text, image
                r.ReadInt32()
                If type <> &H22 Then r.ReadBytes(5)
                n = r.ReadInt32()
                b = If(n = -1, Nothing, r.ReadBytes(n))
            Case Else
                Throw New NotSupportedException("parameter type " & type)
        End Select
        If b Is Nothing Then Return DBNull.Value
        If type = &HA5 OrElse type = &HAD OrElse type = &H22 Then Return b
        Return If(type = &HE7 OrElse type = &HEF OrElse type = &H63, Encoding.Unicode, Encoding.Latin1).GetString(b)
    End Function

    Function Plp(r As BinaryReader) As Byte()
        If r.ReadUInt64() = UInt64.MaxValue Then Return Nothing
        Dim m As New MemoryStream, n = r.ReadInt32()
        While n > 0
            m.Write(r.ReadBytes(n), 0, n) : n = r.ReadInt32()
        End While
        Return m.ToArray()
    End Function

    ' Runs a batch: each translated statement's result sets and row count, or its error, and a change of database.
    Sub Execute(batch As String, parameters As List(Of KeyValuePair(Of String, Object)), doneType As Byte)
        Dim statements As List(Of String)
        Try
            statements = Translate(batch, S)
        Catch ex As Exception
            Fail(ex, batch) : Done(doneType, 3, 0, 0) : Return
        End Try
        For Each statement In statements
            Try
                Dim command As New MySqlCommand(statement, S.Connection), sets = 0
                If parameters IsNot Nothing Then
                    For Each p In parameters
                        command.Parameters.AddWithValue(p.Key, p.Value)
                    Next
                End If
                Running = command
                Using reader = command.ExecuteReader()
                    Do
                        If reader.FieldCount > 0 Then Done(doneType, &H11, &HC1, Rows(reader)) : sets += 1
                    Loop While reader.NextResult()
                    reader.Close()
                    If sets = 0 Then Done(doneType, If(reader.RecordsAffected >= 0, &H11, 1), &HC3, Math.Max(reader.RecordsAffected, 0))
                End Using
            Catch ex As Exception
                Fail(ex, statement) : Done(doneType, 3, 0, 0)
            End Try
            Running = Nothing
            If Not String.Equals(S.Connection.Database, S.Database, StringComparison.OrdinalIgnoreCase) Then
                EnvChange(1, S.Connection.Database, If(S.Database, ""))
                S.Database = S.Connection.Database
            End If
        Next
    End Sub

    Sub Fail(ex As Exception, statement As String)
        Console.WriteLine("error: " & ex.Message & vbLf & "  in: " & statement)
        ' The number sent is MariaDB's own, or 50000 when the exception is not a MySqlException.
        ' SqlException.Number on the client therefore differs from what SQL Server gives for the
        ' same fault.
        SqlError(If(TypeOf ex Is MySqlException, CType(ex, MySqlException).Number, 50000), ex.Message, 16)
    End Sub

    ' A result set: COLMETADATA in the TDS type SqlClient reads back as the value's .NET type, then its ROWs.
    Function Rows(reader As MySqlDataReader) As Long
        Dim columns = reader.GetColumnSchema(), count = columns.Count, types(count - 1) As Byte, sizes(count - 1) As Integer, scales(count - 1) As Byte, fixedSize(count - 1) As Boolean, rowCount = 0L
        W.Write(CByte(&H81)) : W.Write(CUShort(count))
        For i = 0 To count - 1
            Dim c = columns(i), size = If(c.ColumnSize, 0)
            W.Write(0) : W.Write(CUShort(If(c.AllowDBNull = False, 0, 1) Or If(c.IsAutoIncrement = True, &H10, &H4))) ' nullable; identity, else read/write
            Select Case Type.GetTypeCode(c.DataType)
                Case TypeCode.Boolean : types(i) = &H68 : sizes(i) = 1
                Case TypeCode.Byte : types(i) = &H26 : sizes(i) = 1
                Case TypeCode.SByte, TypeCode.Int16 : types(i) = &H26 : sizes(i) = 2
                Case TypeCode.Int32, TypeCode.UInt16 : types(i) = &H26 : sizes(i) = 4
                Case TypeCode.Int64, TypeCode.UInt32 : types(i) = &H26 : sizes(i) = 8
                Case TypeCode.Single : types(i) = &H6D : sizes(i) = 4
                Case TypeCode.Double : types(i) = &H6D : sizes(i) = 8
                Case TypeCode.DateTime : types(i) = &H6F : sizes(i) = 8
                Case TypeCode.Decimal, TypeCode.UInt64 : types(i) = &H6A : sizes(i) = 17 : scales(i) = Math.Min(If(c.NumericScale, 0), 28)
                Case Else
                    If c.DataType Is GetType(TimeSpan) Then
                        types(i) = &H29 : sizes(i) = 7
                    Else
                        types(i) = If(c.DataType Is GetType(Byte()), &HA5, &HE7)
                        sizes(i) = If(types(i) = &HE7, size * 2, size)
                        If sizes(i) <= 0 OrElse sizes(i) > 8000 Then sizes(i) = &HFFFF
                    End If
            End Select
            ' SqlClient reads a NOT NULL int, float, datetime or bit as its fixed-length type: no length byte in ROW.
            fixedSize(i) = c.AllowDBNull = False AndAlso Array.IndexOf(New Byte() {&H26, &H68, &H6D, &H6F}, types(i)) >= 0
            W.Write(types(i))
            Select Case types(i)
                Case &H6A : W.Write(CByte(17)) : W.Write(CByte(38)) : W.Write(scales(i))
                Case &H29 : W.Write(CByte(7))
                Case &HA5, &HE7 : W.Write(CUShort(sizes(i)))
                Case Else : W.Write(CByte(sizes(i)))
            End Select
            If types(i) = &HE7 Then W.Write(New Byte() {9, 4, 208, 0, 52})
            Text(c.ColumnName)
        Next
        While reader.Read()
            W.Write(CByte(&HD1))
            For i = 0 To count - 1
                Dim v = reader.GetValue(i)
                If types(i) = &H6F AndAlso Not IsDBNull(v) AndAlso CDate(v) < #1/1/1753# Then v = DBNull.Value ' zero dates: none in SQL Server
                If types(i) = &HA5 OrElse types(i) = &HE7 Then
                    Dim b = If(IsDBNull(v), Nothing, If(types(i) = &HA5, CType(v, Byte()), Encoding.Unicode.GetBytes(Convert.ToString(v, Globalization.CultureInfo.InvariantCulture))))
                    If sizes(i) = &HFFFF Then ' PLP: total length, one chunk, terminator
                        W.Write(If(b Is Nothing, -1L, b.LongLength))
                        If b IsNot Nothing AndAlso b.Length > 0 Then W.Write(b.Length) : W.Write(b)
                        If b IsNot Nothing Then W.Write(0)
                    Else
                        W.Write(CUShort(If(b Is Nothing, &HFFFF, b.Length)))
                        If b IsNot Nothing Then W.Write(b)
                    End If
                ElseIf IsDBNull(v) Then
                    W.Write(CByte(0))
                Else
                    If Not fixedSize(i) Then W.Write(CByte(If(types(i) = &H29, 5, sizes(i))))
                    Select Case types(i)
                        Case &H68 : W.Write(CBool(v))
                        Case &H6D : If sizes(i) = 4 Then W.Write(CSng(v)) Else W.Write(CDbl(v))
                        Case &H6F
                            Dim d = CDate(v)
                            W.Write((d.Date - #1/1/1900#).Days) : W.Write(CInt(Math.Min(Math.Round(d.TimeOfDay.Ticks * 3 / 100000.0), 25919999)))
                        Case &H29 : W.Write(BitConverter.GetBytes(CType(v, TimeSpan).Ticks), 0, 5)
                        Case &H6A
                            Dim d = Math.Round(CDec(v), scales(i)) + New Decimal(0, 0, 0, False, scales(i)), bits = Decimal.GetBits(d)
                            W.Write(CByte(If(d < 0, 0, 1))) : W.Write(bits(0)) : W.Write(bits(1)) : W.Write(bits(2)) : W.Write(0)
                        Case Else
                            Select Case sizes(i)
                                Case 1 : W.Write(CByte(v))
                                Case 2 : W.Write(CShort(v))
                                Case 4 : W.Write(CInt(v))
                                Case 8 : W.Write(CLng(v))
                            End Select
                    End Select
                End If
            Next
            rowCount += 1
            If Out.Length > 65536 Then Send(False)
        End While
        Return rowCount
    End Function
End Class
