' Looks up dated rates in the Bullion and DOPRateMaster tables, and holds small helpers for file
' access checks, message recording, SQL readers, connection building and rounding to tens. The
' three rate lookups share one pattern: query the shared TranCon for the newest non-deleted row of
' the requested date. If there is none, they read the newest row of any date through SKDATA on
' MainCon, pass an insert copying it to that date to SKCREATE, then jump back and repeat the dated
' query. SKDATA is the reader source for those fallbacks and asks the user whether to retry on
' error. Module-level variables carry server settings and the last error or message text between
' calls.
Imports System.Management
Imports System.Data.SqlClient
Partial Module conset
    Public Function bullion(ByVal idate As Date, ByVal Purity As Double, ByVal Metal As String) As Double
retry:
        Dim dr As SqlClient.SqlDataReader
        Dim sqlcmd As SqlClient.SqlCommand
        Dim strsql As String
        ' Rows flagged de='Y' are skipped, and ordering by rno descending makes the first row read
        ' the newest entry for that date. Purity passes through Val, quotes in the metal are
        ' doubled, and the date is written as day, abbreviated month name and year text.
        strsql = "select * from " & Trim(MAINDB) & ".dbo.Bullion where isnull(de,'')<>'Y' and purity=" & Val(Purity) & " and metal='" & Replace(Trim(Metal), "'", "''") & "' and idate='" & idate.ToString("dd/MMM/yyyy") & "' order by rno desc"
        sqlcmd = New SqlClient.SqlCommand(strsql, TranCon)
        ' The same connection is shared with other code, whose readers may be left open. Closing
        ' first lets Open succeed.
        If sqlcmd.Connection.State <> ConnectionState.Closed Then
            sqlcmd.Connection.Close()
        End If
        sqlcmd.Connection.Open()
        ' ExecuteNonQuery runs the select once and discards its results; the reader on the next
        ' line runs it again.
        sqlcmd.ExecuteNonQuery()
        dr = sqlcmd.ExecuteReader()
        bullion = 0
        If dr.Read() Then
            If UCase(Trim(Metal)) = "G" Then
                If dr("gr") IsNot DBNull.Value Then
                    ' A non-null gr is rounded to two decimals through its text form, so 72.456
                    ' becomes "72.46" and then 72.46; zero stays 0. Metals other than G or S leave
                    ' the result 0 even when a row is found.
                    bullion = IIf(dr("gr") = 0, 0, Format(dr("gr"), "0.00"))
                End If
            ElseIf UCase(Trim(Metal)) = "S" Then
                If dr("gr") IsNot DBNull.Value Then
                    bullion = IIf(dr("gr") = 0, 0, Format(dr("gr"), "0.00"))
                End If
            End If
            dr.Close()
            Exit Function
        Else
            dr.Close()
            ' No row exists for the date, so take the newest non-deleted rate for this purity and
            ' metal from any date, read through SKDATA on MainCon.
            strsql = "select * from " & Trim(MAINDB) & ".dbo.Bullion where  isnull(de,'')<>'Y' and purity=" & Val(Purity) & " and metal='" & Replace(Trim(Metal), "'", "''") & "' order by rno desc"
            dr = SKDATA(strsql, MainCon)
            If dr.Read() Then
                ' The newest rate is copied into a new row for the requested date, stamped with
                ' the current date and time and staff AUTO.
                strsql = "Insert Into " & Trim(MAINDB) & ".Dbo.Bullion (Metal,IDate,GR,Purity,UpDated,UpTime,UpStaff) values ('" & Replace(Trim(Metal), "'", "''") & "','" & idate.ToString("dd/MMM/yyyy") & "'," & dr("gr") & "," & Val(Purity) & ",'" & Now.ToString("dd/MMM/yyyy") & "','" & TimeOfDay & "','AUTO')"
                Call SKCREATE(strsql, MainCon)
                ' Repeating the dated lookup reads the rate back from the copied row rather than
                ' from dr. If no rate exists for any date, control falls through and the function
                ' returns 0.
                GoTo retry
            End If
            dr.Close()
        End If
        Return bullion
    End Function
    ''' <summary>
    ''' Follows the same pattern as bullion for DOPRateMaster, keyed by DOP and date. It returns the
    ''' newest dated Rate rounded to two decimals; otherwise it copies the newest rate of any date
    ''' to this date and repeats the lookup. It returns 0 when the DOP has no rate at all.
    ''' </summary>
    Public Function DOPRate(ByVal idate As Date, ByVal DOP As String) As Double
retry:
        Dim dr As SqlClient.SqlDataReader
        Dim sqlcmd As SqlClient.SqlCommand
        Dim strsql As String
        strsql = "select * from " & Trim(MAINDB) & ".dbo.DOPRateMaster where isnull(de,'')<>'Y' and DOP='" & Replace(Trim(DOP), "'", "''") & "' and idate='" & idate.ToString("dd/MMM/yyyy") & "' order by rno desc"
        sqlcmd = New SqlClient.SqlCommand(strsql, TranCon)
        If sqlcmd.Connection.State <> ConnectionState.Closed Then
            sqlcmd.Connection.Close()
        End If
        sqlcmd.Connection.Open()
        sqlcmd.ExecuteNonQuery()
        dr = sqlcmd.ExecuteReader()
        DOPRate = 0
        If dr.Read() Then
            If dr("Rate") IsNot DBNull.Value Then
                DOPRate = IIf(dr("Rate") = 0, 0, Format(dr("Rate"), "0.00"))
            End If

            dr.Close()
            Exit Function
        Else
            dr.Close()
            strsql = "select * from " & Trim(MAINDB) & ".dbo.DOPRateMaster where  isnull(de,'')<>'Y' and DOP='" & Replace(Trim(DOP), "'", "''") & "' order by rno desc"
            dr = SKDATA(strsql, MainCon)
            If dr.Read() Then
                strsql = "Insert Into " & Trim(MAINDB) & ".Dbo.DOPRateMaster (DOP,IDate,Rate,UpDated,UpTime,UpStaff) values ('" & Replace(Trim(DOP), "'", "''") & "','" & idate.ToString("dd/MMM/yyyy") & "'," & dr("rate") & ",'" & Now.ToString("dd/MMM/yyyy") & "','" & TimeOfDay & "','AUTO')"
                Call SKCREATE(strsql, MainCon)
                GoTo retry
            End If
            dr.Close()
        End If
        Return DOPRate
    End Function
    ''' <summary>
    ''' Like bullion, but only rows whose UpTime is at or before StrUpTime count, so the result is
    ''' the rate in force at that time of day. UpTime is compared as quoted text, so StrUpTime must
    ''' sort the same way as the stored values.
    ''' </summary>
    Public Function Machinebullion(ByVal idate As Date, ByVal Purity As Double, ByVal Metal As String, ByVal StrUpTime As String) As Double
retry:
        Dim dr As SqlClient.SqlDataReader
        Dim sqlcmd As SqlClient.SqlCommand
        Dim strsql As String
        strsql = "select * from " & Trim(MAINDB) & ".dbo.Bullion where  isnull(de,'')<>'Y' and purity=" & Val(Purity) & " and metal='" & Replace(Trim(Metal), "'", "''") & "' and idate='" & idate.ToString("dd/MMM/yyyy") & "' and UpTime<='" & Replace(StrUpTime, "'", "''") & "' order by rno desc"
        sqlcmd = New SqlClient.SqlCommand(strsql, TranCon)
        If sqlcmd.Connection.State <> ConnectionState.Closed Then
            sqlcmd.Connection.Close()
        End If
        sqlcmd.Connection.Open()
        sqlcmd.ExecuteNonQuery()
        dr = sqlcmd.ExecuteReader()
        Machinebullion = 0
        If dr.Read() Then
            If UCase(Trim(Metal)) = "G" Then
                If dr("gr") IsNot DBNull.Value Then
                    Machinebullion = IIf(dr("gr") = 0, 0, Format(dr("gr"), "0.00"))
                End If
            ElseIf UCase(Trim(Metal)) = "S" Then
                If dr("gr") IsNot DBNull.Value Then
                    Machinebullion = IIf(dr("gr") = 0, 0, Format(dr("gr"), "0.00"))
                End If
            End If

            dr.Close()
            Exit Function
        Else
            dr.Close()
            strsql = "select * from " & Trim(MAINDB) & ".dbo.Bullion where  isnull(de,'')<>'Y' and purity=" & Val(Purity) & " and metal='" & Replace(Trim(Metal), "'", "''") & "' order by rno desc"
            dr = SKDATA(strsql, MainCon)
            If dr.Read() Then
                ' The copied row takes StrUpTime as its UpTime, which meets the UpTime<= filter,
                ' so the retried query finds it.
                strsql = "Insert Into " & Trim(MAINDB) & ".Dbo.Bullion (Metal,IDate,GR,Purity,UpDated,UpTime,UpStaff) values ('" & Replace(Trim(Metal), "'", "''") & "','" & idate.ToString("dd/MMM/yyyy") & "'," & dr("gr") & "," & Val(Purity) & ",'" & Now.ToString("dd/MMM/yyyy") & "','" & Replace(StrUpTime, "'", "''") & "','AUTO')"
                Call SKCREATE(strsql, MainCon)
                GoTo retry
            End If
            dr.Close()
        End If
        Return Machinebullion
    End Function
    ''' <summary>
    ''' Closes one file number opened with FileOpen and returns True on success. On failure it
    ''' returns False and leaves the exception text in SKFileCloseMessage, which is cleared at the
    ''' start of each call.
    ''' </summary>
    Public Function SKFileClose(ByVal FileNo As Integer) As Boolean
        Dim errorChecker() As Integer = {FileNo}
        SKFileClose = False
        SKFileCloseMessage = ""
        Try
            FileClose(errorChecker)
            SKFileClose = True
        Catch ex As Exception
            SKFileClose = False
            SKFileCloseMessage = ex.Message
        End Try
    End Function
    ''' <summary>
    ''' Shows nothing. It stores the message, title, type and focus in module variables and returns
    ''' StrMsgDefault, so every caller receives the default answer.
    ''' </summary>
    Public Function SKMsgBox(ByVal StrMessage As String, ByVal StrMsgStyle As String, ByVal StrMsgFocus As String, ByVal StrMsgType As String, ByVal StrMsgDefault As String, ByVal StrMsgTitle As String) As String
        MsgReturn = StrMsgDefault
        MsgMessage = StrMessage
        MsgTitle = StrMsgTitle
        MsgShow = StrMsgType
        MsgFocus = StrMsgFocus
        Return MsgReturn
    End Function
    ''' <summary>
    ''' Tests whether a file can be opened for reading by opening and closing it on fixed file
    ''' number 222. It returns False, with the error text in SKFileCloseAccess, if either step
    ''' throws, including when 222 is already open.
    ''' </summary>
    Public Function SKFileAccess(ByVal StrFileName As String) As Boolean
        Dim errorChecker() As Integer = {222}
        SKFileAccess = False
        SKFileCloseAccess = ""
        Try
            FileOpen(222, StrFileName, OpenMode.Input, OpenAccess.Read, OpenShare.Default, Len(222))
            FileClose(errorChecker)
            SKFileAccess = True
        Catch ex As Exception
            SKFileAccess = False
            SKFileCloseAccess = ex.Message
        End Try
    End Function
    ''' <summary>
    ''' Returns a reader for STRSTR on STRDATA, closing and reopening the connection first so the
    ''' new reader can run.
    ''' </summary>
    Public Function SKDATA(ByVal STRSTR As String, ByVal STRDATA As SqlClient.SqlConnection) As SqlClient.SqlDataReader
reDATA:
        On Error GoTo KeyError
        Dim sqlcmd As New SqlClient.SqlCommand(STRSTR, STRDATA)
        If sqlcmd.Connection.State <> ConnectionState.Closed Then sqlcmd.Connection.Close()
        ' The command timeout borrows the connection's timeout, in seconds.
        sqlcmd.CommandTimeout = STRDATA.ConnectionTimeout
        sqlcmd.Connection.Open()
        Return sqlcmd.ExecuteReader()
' On any error the user is asked whether to retry. Yes rebuilds the command and tries again, while
' No, or an empty error description, returns Nothing.
KeyError:
        If Trim(Err.Description) <> "" Then
            Dim i As Integer = MsgBox(Err.Description & " Are You Retry ", vbYesNo)
            If i = vbYes Then GoTo reDATA
        End If
    End Function
    ''' <summary>
    ''' Builds a connection to catalog STRSTR from the module settings server, PortNo and pass. It
    ''' opens the connection once, so a bad server or login throws here, and returns it closed.
    ''' </summary>
    Public Function SKConnection(ByVal STRSTR As String) As SqlClient.SqlConnection
        Dim STRDATA As New SqlClient.SqlConnection
        If Trim(pass) <> "" Then
            If STRDATA.State <> ConnectionState.Closed Then STRDATA.Close()
            ' An empty PortNo selects integrated security, "1" selects the sa login on the default
            ' port, and any other value is taken as a TCP port after the comma. "2", "3" and "4" are
            ' special only when pass is empty.
            If Trim(PortNo) = "" Then
                STRDATA = New SqlClient.SqlConnection("data source=" & Trim(server) & ";initial catalog=" & STRSTR & ";integrated security=SSPI;persist security info=true;password=" & pass & ";workstation id=" & Trim(server))
            ElseIf Trim(PortNo) = "1" Then
                STRDATA = New SqlClient.SqlConnection("Data Source=" & Trim(server) & ";Initial Catalog=" & STRSTR & ";Persist Security Info=True;User ID=sa;Password=" & pass & "")
            Else
                ' Other PortNo values use the TCP network library with the port appended, so
                ' PortNo 5000 gives Data Source=server,5000.
                STRDATA.ConnectionString = "Network Library=DBMSSOCN;Data Source=" & Trim(server) & "," & PortNo & ";Initial Catalog=" & STRSTR & ";User ID=sa;Password=" & pass & ""
            End If
            STRDATA.Open()
        Else
            If STRDATA.State <> ConnectionState.Closed Then STRDATA.Close()
            If Trim(PortNo) = "" Then
                STRDATA = New SqlClient.SqlConnection("data source=" & Trim(server) & ";initial catalog=" & STRSTR & ";integrated security=SSPI;persist security info=true;password=;workstation id=" & Trim(server))
            ElseIf Trim(PortNo) = "1" Then
                STRDATA = New SqlClient.SqlConnection("Data Source=" & Trim(server) & ";Initial Catalog=" & STRSTR & ";Persist Security Info=True;User ID=sa")
            ElseIf Trim(PortNo) = "2" Then
                ' When pass is empty, 2 and 3 use the sa login with an empty or omitted password,
                ' and 4 uses integrated security.
                STRDATA = New SqlClient.SqlConnection("server=" & Trim(server) & ";uid=sa;pwd=;database=" & STRSTR)
            ElseIf Trim(PortNo) = "3" Then
                STRDATA = New SqlClient.SqlConnection("server=" & Trim(server) & ";uid=sa;database=" & STRSTR)
            ElseIf Trim(PortNo) = "4" Then
                STRDATA = New SqlClient.SqlConnection("Server=" & Trim(server) & ";Database=" & STRSTR & ";integrated security=True;User ID=sa")
            Else
                STRDATA.ConnectionString = "Network Library=DBMSSOCN;Data Source=" & Trim(server) & "," & PortNo & ";Initial Catalog=" & STRSTR & ";User ID=sa"
            End If
            STRDATA.Open()
        End If
        SKConnection = STRDATA
        ' SKConnection holds this same object, so the caller receives it closed and must open it
        ' before use.
        If STRDATA.State <> ConnectionState.Closed Then STRDATA.Close()
    End Function
    ''' <summary>
    ''' Rounds to the nearest ten by the last digit of the amount as a whole number: 1234 becomes
    ''' 1230, 1235 becomes 1240, 1237 becomes 1240 and 14.6, taken as 15, becomes 20. Zero, and
    ''' whole amounts ending in 0, are unchanged.
    ''' </summary>
    Public Function SKRoundoff(ByVal dblAmount As Double, ByVal dblRndOffValue As Double) As Double
        ' Rounds to a whole number first, so the digit tests below see only the units digit of the
        ' integer text.
        dblAmount = Val(Format(Val(dblAmount), "0"))
        If Val(dblAmount) > 0 Then
            ' Mid from the last position picks the final character of the formatted number: "1237"
            ' gives 7, so 3 is added to reach 1240. Digits 1 to 4 round down and 5 to 9 round up.
            If Val(Mid(Format(Val(dblAmount), "0"), Len(Format(Val(dblAmount), "0")))) = 1 Then
                dblAmount = dblAmount - 1
            ElseIf Val(Mid(Format(Val(dblAmount), "0"), Len(Format(Val(dblAmount), "0")))) = 2 Then
                dblAmount = dblAmount - 2
            ElseIf Val(Mid(Format(Val(dblAmount), "0"), Len(Format(Val(dblAmount), "0")))) = 3 Then
                dblAmount = dblAmount - 3
            ElseIf Val(Mid(Format(Val(dblAmount), "0"), Len(Format(Val(dblAmount), "0")))) = 4 Then
                dblAmount = dblAmount - 4
            ElseIf Val(Mid(Format(Val(dblAmount), "0"), Len(Format(Val(dblAmount), "0")))) = 5 Then
                dblAmount = dblAmount + 5
            ElseIf Val(Mid(Format(Val(dblAmount), "0"), Len(Format(Val(dblAmount), "0")))) = 6 Then
                dblAmount = dblAmount + 4
            ElseIf Val(Mid(Format(Val(dblAmount), "0"), Len(Format(Val(dblAmount), "0")))) = 7 Then
                dblAmount = dblAmount + 3
            ElseIf Val(Mid(Format(Val(dblAmount), "0"), Len(Format(Val(dblAmount), "0")))) = 8 Then
                dblAmount = dblAmount + 2
            ElseIf Val(Mid(Format(Val(dblAmount), "0"), Len(Format(Val(dblAmount), "0")))) = 9 Then
                dblAmount = dblAmount + 1
            End If
        ElseIf Val(dblAmount) < 0 Then
            ' Negative amounts mirror the positive rules with the signs reversed. The last
            ' character of "-1237" is 7, so 3 is subtracted to give -1240, and -1234 becomes
            ' -1230.
            If Val(Mid(Format(Val(dblAmount), "0"), Len(Format(Val(dblAmount), "0")))) = 1 Then
                dblAmount = dblAmount + 1
            ElseIf Val(Mid(Format(Val(dblAmount), "0"), Len(Format(Val(dblAmount), "0")))) = 2 Then
                dblAmount = dblAmount + 2
            ElseIf Val(Mid(Format(Val(dblAmount), "0"), Len(Format(Val(dblAmount), "0")))) = 3 Then
                dblAmount = dblAmount + 3
            ElseIf Val(Mid(Format(Val(dblAmount), "0"), Len(Format(Val(dblAmount), "0")))) = 4 Then
                dblAmount = dblAmount + 4
            ElseIf Val(Mid(Format(Val(dblAmount), "0"), Len(Format(Val(dblAmount), "0")))) = 5 Then
                dblAmount = dblAmount - 5
            ElseIf Val(Mid(Format(Val(dblAmount), "0"), Len(Format(Val(dblAmount), "0")))) = 6 Then
                dblAmount = dblAmount - 4
            ElseIf Val(Mid(Format(Val(dblAmount), "0"), Len(Format(Val(dblAmount), "0")))) = 7 Then
                dblAmount = dblAmount - 3
            ElseIf Val(Mid(Format(Val(dblAmount), "0"), Len(Format(Val(dblAmount), "0")))) = 8 Then
                dblAmount = dblAmount - 2
            ElseIf Val(Mid(Format(Val(dblAmount), "0"), Len(Format(Val(dblAmount), "0")))) = 9 Then
                dblAmount = dblAmount - 1
            End If
        End If
        Return dblAmount
    End Function
End Module
