' Reads connection settings from jewellers.txt in SKCurDir into shared module variables, settles
' the financial year through year.txt, and derives the main, transaction and backup database names
' from the company code and the two years. It then opens the ADO main connection and builds
' connection strings and SqlConnection objects for the three databases, choosing the string form
' by whether a password is set and by the PortNo setting. A query on the main database then reads
' the server date and finds the head-office branch row, from which head-office copies of the three
' strings are made. DbAttach ends True only when all of that succeeds; on a first runtime error
' the settings file is restored from Jeweller.Txt and the whole routine is run again once.
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient

Partial Module conset
    ''' <summary>
    ''' MainOnly True still builds all three strings and SqlConnection objects but opens only the
    ''' ADO and SqlClient main connections, leaving the transaction and backup connections closed.
    ''' </summary>
    Public Sub consett(ByVal MainOnly As Boolean)
        ' ErrPtr records whether the single retry after an error has been used; being local, it
        ' starts at 0 on each call, so each call gets one retry.
        Dim ErrPtr As Integer
10:     FileOpen(1, SKCurDir & "\jewellers.txt", OpenMode.Input, OpenAccess.Read, , Len(1))
20:     li = 0
30:     Do While Not EOF(1)
40:         li = li + 1
50:         ap = LineInput(1)
            ' Each setting line is trimmed and read from character 13 on, so its first 12
            ' characters are a label. Lines are matched by position only, so adding or removing a
            ' line shifts every later setting; the fifteenth and sixteenth lines are never read,
            ' lines past the twenty-third are ignored, and a setting whose line is missing keeps
            ' its earlier value.
            If li = 1 Then compcode = Mid(Trim(ap), 13)
            If li = 2 Then COM = Mid(Trim(ap), 13)
            If li = 3 Then add1 = Mid(Trim(ap), 13)
            If li = 4 Then add2 = Mid(Trim(ap), 13)
            If li = 5 Then area = Mid(Trim(ap), 13)
            If li = 6 Then city = Mid(Trim(ap), 13)
            If li = 7 Then phone = Mid(Trim(ap), 13)
            If li = 8 Then email = Mid(Trim(ap), 13)
            If li = 9 Then prnport = Mid(Trim(ap), 13)
            If li = 10 Then pat = Mid(Trim(ap), 13)
            If li = 11 Then spat = Mid(Trim(ap), 13)
            ' server, pass and PortNo drive every connection string below; an empty pass selects
            ' the password-less set of strings.
            If li = 12 Then server = Mid(Trim(ap), 13)
            If li = 13 Then pass = Mid(Trim(ap), 13)
            If li = 14 Then shortname = Mid(Trim(ap), 13)
84:         If li = 17 Then PortNo = Mid(Trim(ap), 13)
86:         If li = 18 Then DispSet = Mid(Trim(ap), 13)
88:         If li = 19 Then SMSPortNo = Mid(Trim(ap), 13)
99:         If li = 20 Then SqlTimeOut = Mid(Trim(ap), 13)
100:        If li = 21 Then DepartMentcode = Val(Mid(Trim(ap), 13))
            ' DepartMentcode and PrintFormat go through Val, so a non-numeric value becomes 0
            ' instead of raising an error.
            If li = 22 Then PrintFormat = Val(Mid(Trim(ap), 13))
            ' OFFLINESERVER is trimmed again after the cut, so spaces between the label and the
            ' value are dropped, unlike the other settings.
            If li = 23 Then OFFLINESERVER = Trim(Mid(Trim(ap), 13))
110:    Loop
120:    FileClose(1)

        ' Two company codes are excluded here, so for them year.txt is never rewritten and
        ' whatever span it already holds is used. For every other code the span is recomputed only
        ' on the first call of the session, because BootYN is set True afterwards.
        If UCase(Trim(compcode)) <> "KGL12" And UCase(Trim(compcode)) <> "SRR48" Then
            If BootYN = False Then
                ' The financial year runs April to March: in months 4 to 12 it starts this April
                ' and ends next March; in months 1 to 3 it starts the previous April, e.g. in
                ' month 2 of a year ending 25 the span is April of 24 to March of 25.
                If Now.Month > 3 Then
                    ' The "01/Apr/yyyy" text is assigned to FrDate and ToDate and converted
                    ' implicitly under Option Strict Off, which the ToString calls below rely on.
                    FrDate = "01/Apr/" & Now.Year
                    ToDate = "31/Mar/" & Now.Year + 1
                Else
                    FrDate = "01/Apr/" & Now.Year - 1
                    ToDate = "31/Mar/" & Now.Year
                End If
                ' year.txt is overwritten in full. Each label, "From Date  :", "To Date    :" and
                ' "Setup file :", is exactly 12 characters, matching the read below that starts at
                ' character 13.
                FileOpen(1, SKCurDir & "\year.txt", OpenMode.Output, OpenAccess.Write, , Len(1))
                PrintLine(1, "From Date  :" & FrDate.ToString("dd/MMM/yyyy"))
                PrintLine(1, "To Date    :" & ToDate.ToString("dd/MMM/yyyy"))
                PrintLine(1, "Setup file :")
                FileClose(1)
            End If
            ' Because BootYN stays True for later calls, a month change later in the session does
            ' not move the year.
            BootYN = True
        End If

        ' year.txt is read even right after being written, so the excluded codes and later calls
        ' all take their span from the file. The error handler is only set further down, so on the
        ' first pass a missing file raises out of the routine instead of reaching SkipAll.
        FileOpen(1, SKCurDir & "\year.txt", OpenMode.Input, OpenAccess.Read, , Len(1))
        li = 0
        Do While Not EOF(1)
            li = li + 1
            ap = LineInput(1)
            ' Only the first two lines are used; the third, "Setup file :", is written but never
            ' read.
            If li = 1 Then FrDate = Mid(Trim(ap), 13)
            If li = 2 Then ToDate = Mid(Trim(ap), 13)
        Loop
        FileClose(1)

        ' From here any runtime error jumps to SkipAll, where the retry and message logic sits.
        On Error GoTo SkipAll
        ' DbAttach stays False unless execution reaches the end of the successful path.
        DbAttach = False

        ' With compcode "AB12" and a span whose years end in 24 and 25, MAINDB is "AB12MAIN",
        ' TRANDB "AB122425" and BACKDB "AB12BK2425". Right(...,2) of the "dd/MMM/yyyy" text gives
        ' the last two digits of each year.
        MAINDB = Trim(compcode) & "MAIN"
        TRANDB = Trim(compcode) & Right(Trim(Format(FrDate, "dd/MMM/yyyy")), 2) & Right(Trim(Format(ToDate, "dd/MMM/yyyy")), 2)
        BACKDB = Trim(compcode) & "BK" & Right(Trim(Format(FrDate, "dd/MMM/yyyy")), 2) & Right(Trim(Format(ToDate, "dd/MMM/yyyy")), 2)

        ' The Format results are strings assigned to the pickers' Value and converted implicitly,
        ' so the main form shows the span read from year.txt.
        MainForm.DtpFinancialYearToDate.Value = Format(ToDate, "dd/MMM/yyyy")
        MainForm.DtpFinancialYearFrDate.Value = Format(FrDate, "dd/MMM/yyyy")

        ' An open ADO main connection is closed first, so it can be reopened with the new
        ' settings.
        If ADOMainCon.State <> ConnectionState.Closed Then ADOMainCon.Close()
        ' Four company codes use a Jet .MDB file named after the company code in the pat folder;
        ' every other code reaches MAINDB on the SQL server through SQLOLEDB with the sa login.
        If UCase(Trim(compcode)) = "GIRIS" Or UCase(Trim(compcode)) = "YERCD" Or UCase(Trim(compcode)) = "SRR49" Or UCase(Trim(compcode)) = "HEADS" Then
            ADOMainCon.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Trim(pat) & "\" & Trim(compcode) & ".MDB;Jet OLEDB:Database Password=" & Trim(compcode) & "YOUR_DB_PASSWORD_SUFFIX;"
        Else
            ADOMainCon.ConnectionString = "Provider=SQLOLEDB;Data Source=" & Trim(server) & ";Initial Catalog=" & MAINDB & ";Persist Security Info=False;User ID=sa;Password=" & pass & ""
        End If
        ' This open happens whether or not pass is set, and a failure here goes to SkipAll.
        ADOMainCon.Open()

        ' Both branches follow the same order: main, then transaction, then backup. Each step
        ' closes the old connection, then builds the plain string, the Head string and the
        ' connection object, then opens it.
        If Trim(pass) <> "" Then
            If MainCon.State <> ConnectionState.Closed Then MainCon.Close()
            ' PortNo picks the form: empty uses SSPI with a workstation id; "1" the sa login; "2"
            ' a trusted connection with MARS plus sa credentials; "3" a trusted connection alone;
            ' "4" integrated security with sa. Any other value is taken as a TCP port and placed
            ' after a comma behind the server name, with the DBMSSOCN network library.
            If Trim(PortNo) = "" Then
                ' Connect Timeout is appended only when Val(SqlTimeOut) is above zero: "30" adds
                ' ";Connect Timeout=30", while "" or "0" adds nothing and the provider default
                ' applies.
                MainStr = "data source=" & Trim(server) & ";initial catalog=" & MAINDB & ";integrated security=SSPI;persist security info=true;password=" & pass & ";workstation id=" & Trim(server) & IIf(Val(SqlTimeOut) > 0, ";Connect Timeout=" & Val(SqlTimeOut), "")
                ' The Head string repeats the plain one but writes "==!=" before the server. Later
                ' the text "=!=" plus the server is replaced by the head-office server, so "data
                ' source==!=SRV" becomes "data source=HOSRV"; the marker must stay intact in every
                ' Head string.
                HeadMainStr = "data source==!=" & Trim(server) & ";initial catalog=" & MAINDB & ";integrated security=SSPI;persist security info=true;password=" & pass & ";workstation id=" & Trim(server) & IIf(Val(SqlTimeOut) > 0, ";Connect Timeout=" & Val(SqlTimeOut), "")
                ' MastStr targets the Master database on the same server with the same
                ' credentials; it is built only in the main step.
                MastStr = "data source=" & Trim(server) & ";initial catalog=Master;integrated security=SSPI;persist security info=true;password=" & pass & ";workstation id=" & Trim(server) & IIf(Val(SqlTimeOut) > 0, ";Connect Timeout=" & Val(SqlTimeOut), "")

                ' MainCon receives a new object built from the same text as MainStr.
                MainCon = New SqlConnection("data source=" & Trim(server) & ";initial catalog=" & MAINDB & ";integrated security=SSPI;persist security info=true;password=" & pass & ";workstation id=" & Trim(server) & IIf(Val(SqlTimeOut) > 0, ";Connect Timeout=" & Val(SqlTimeOut), ""))
            Else
                If Trim(PortNo) = "1" Then
                    MainStr = "Data Source=" + Trim(server) + ";Initial Catalog=" + MAINDB + ";Persist Security Info=True;User ID=sa;Password=" + pass + "" & IIf(Val(SqlTimeOut) > 0, ";Connect Timeout=" & Val(SqlTimeOut), "")
                    HeadMainStr = "Data Source==!=" + Trim(server) + ";Initial Catalog=" + MAINDB + ";Persist Security Info=True;User ID=sa;Password=" + pass + "" & IIf(Val(SqlTimeOut) > 0, ";Connect Timeout=" & Val(SqlTimeOut), "")
                    MastStr = "Data Source=" + Trim(server) + ";Initial Catalog=Master;Persist Security Info=True;User ID=sa;Password=" + pass + "" & IIf(Val(SqlTimeOut) > 0, ";Connect Timeout=" & Val(SqlTimeOut), "")

                    ' MainCon is built with Persist Security Info=False while MainStr keeps True.
                    MainCon = New SqlConnection("Data Source=" + Trim(server) + ";Initial Catalog=" + MAINDB + ";Persist Security Info=False;User ID=sa;Password=" + pass + "" & IIf(Val(SqlTimeOut) > 0, ";Connect Timeout=" & Val(SqlTimeOut), ""))
                ElseIf Trim(PortNo) = "2" Then
                    ' The "2", "3" and "4" forms in this branch carry no Connect Timeout, so
                    ' SqlTimeOut has no effect on them.
                    MainStr = "Server=" + Trim(server) + ";Database=" + MAINDB + ";Trusted_Connection=True;MultipleActiveResultSets=true;User ID=sa;Password=" + pass
                    HeadMainStr = "Server==!=" + Trim(server) + ";Database=" + MAINDB + ";Trusted_Connection=True;MultipleActiveResultSets=true;User ID=sa;Password=" + pass
                    MastStr = "Server=" + Trim(server) + ";Database=Master;Trusted_Connection=True;MultipleActiveResultSets=true;User ID=sa;Password=" + pass

                    MainCon = New SqlConnection("Server=" + Trim(server) + ";Database=" + MAINDB + ";Trusted_Connection=True;MultipleActiveResultSets=true;User ID=sa;Password=" + pass)
                ElseIf Trim(PortNo) = "3" Then

                    ' Form "3" drops the sa credentials and relies on the Windows identity alone.
                    MainStr = "Server=" + Trim(server) + ";Database=" + MAINDB + ";Trusted_Connection=True;MultipleActiveResultSets=true"
                    HeadMainStr = "Server==!=" + Trim(server) + ";Database=" + MAINDB + ";Trusted_Connection=True;MultipleActiveResultSets=true"
                    MastStr = "Server=" + Trim(server) + ";Database=Master;Trusted_Connection=True;MultipleActiveResultSets=true"

                    MainCon = New SqlConnection("Server=" + Trim(server) + ";Database=" + MAINDB + ";Trusted_Connection=True;MultipleActiveResultSets=true")
                ElseIf Trim(PortNo) = "4" Then

                    MainStr = "Server=" + Trim(server) + ";Database=" + MAINDB + ";integrated security=True;User ID=sa;Password=" + pass
                    HeadMainStr = "Server==!=" + Trim(server) + ";Database=" + MAINDB + ";integrated security=True;User ID=sa;Password=" + pass
                    MastStr = "Server=" + Trim(server) + ";Database=Master;integrated security=True;User ID=sa;Password=" + pass

                    MainCon = New SqlConnection("Server=" + Trim(server) + ";Database=" + MAINDB + ";integrated security=True;User ID=sa;Password=" + pass)
                Else
                    ' A PortNo such as "1500" gives "Data Source=SRV,1500", the comma form for an
                    ' explicit TCP port.
                    MainStr = "Network Library=DBMSSOCN;Data Source=" & Trim(server) & "," & PortNo & ";Initial Catalog=" & MAINDB + ";User ID=sa;Password=" + pass + "" & IIf(Val(SqlTimeOut) > 0, ";Connect Timeout=" & Val(SqlTimeOut), "")
                    HeadMainStr = "Network Library=DBMSSOCN;Data Source==!=" & Trim(server) & "," & PortNo & ";Initial Catalog=" & MAINDB + ";User ID=sa;Password=" + pass + "" & IIf(Val(SqlTimeOut) > 0, ";Connect Timeout=" & Val(SqlTimeOut), "")
                    MastStr = "Network Library=DBMSSOCN;Data Source=" & Trim(server) & "," & PortNo & ";Initial Catalog=Master;User ID=sa;Password=" + pass + "" & IIf(Val(SqlTimeOut) > 0, ";Connect Timeout=" & Val(SqlTimeOut), "")

                    ' Unlike the other forms, this one sets ConnectionString on the existing
                    ' MainCon, which was closed above, instead of creating a new object.
                    MainCon.ConnectionString = "Network Library=DBMSSOCN;Data Source=" & Trim(server) & "," & PortNo & ";Initial Catalog=" & MAINDB + ";User ID=sa;Password=" + pass + "" & IIf(Val(SqlTimeOut) > 0, ";Connect Timeout=" & Val(SqlTimeOut), "")
                End If
            End If
            ' MainCon is opened in every branch, regardless of MainOnly.
            MainCon.Open()
            ' The transaction connection repeats the PortNo choice against TRANDB; no Master
            ' string is built for it.
            If TranCon.State <> ConnectionState.Closed Then TranCon.Close()
            If Trim(PortNo) = "" Then
                TranStr = "data source=" & Trim(server) & ";initial catalog=" & TRANDB & ";integrated security=SSPI;persist security info=true;password=" & pass & ";workstation id=" & Trim(server) & IIf(Val(SqlTimeOut) > 0, ";Connect Timeout=" & Val(SqlTimeOut), "")
                HeadTranStr = "data source==!=" & Trim(server) & ";initial catalog=" & TRANDB & ";integrated security=SSPI;persist security info=true;password=" & pass & ";workstation id=" & Trim(server) & IIf(Val(SqlTimeOut) > 0, ";Connect Timeout=" & Val(SqlTimeOut), "")

                TranCon = New SqlConnection("data source=" & Trim(server) & ";initial catalog=" & TRANDB & ";integrated security=SSPI;persist security info=true;password=" & pass & ";workstation id=" & Trim(server) & IIf(Val(SqlTimeOut) > 0, ";Connect Timeout=" & Val(SqlTimeOut), ""))
            Else
                If Trim(PortNo) = "1" Then
                    TranStr = "Data Source=" + Trim(server) + ";Initial Catalog=" + TRANDB + ";Persist Security Info=True;User ID=sa;Password=" + pass + "" & IIf(Val(SqlTimeOut) > 0, ";Connect Timeout=" & Val(SqlTimeOut), "")
                    HeadTranStr = "Data Source==!=" + Trim(server) + ";Initial Catalog=" + TRANDB + ";Persist Security Info=True;User ID=sa;Password=" + pass + "" & IIf(Val(SqlTimeOut) > 0, ";Connect Timeout=" & Val(SqlTimeOut), "")

                    ' TranCon gets Persist Security Info=false while TranStr keeps True.
                    TranCon = New SqlConnection("Data Source=" + Trim(server) + ";Initial Catalog=" + TRANDB + ";Persist Security Info=false;User ID=sa;Password=" + pass + "" & IIf(Val(SqlTimeOut) > 0, ";Connect Timeout=" & Val(SqlTimeOut), ""))
                ElseIf Trim(PortNo) = "2" Then
                    TranStr = "Server=" + Trim(server) + ";Database=" + TRANDB + ";Trusted_Connection=True;MultipleActiveResultSets=true;User ID=sa;Password=" + pass
                    HeadTranStr = "Server==!=" + Trim(server) + ";Database=" + TRANDB + ";Trusted_Connection=True;MultipleActiveResultSets=true;User ID=sa;Password=" + pass

                    TranCon = New SqlConnection("Server=" + Trim(server) + ";Database=" + TRANDB + ";Trusted_Connection=True;MultipleActiveResultSets=true;User ID=sa;Password=" + pass)
                ElseIf Trim(PortNo) = "3" Then
                    TranStr = "Server=" + Trim(server) + ";Database=" + TRANDB + ";Trusted_Connection=True;MultipleActiveResultSets=true"
                    HeadTranStr = "Server==!=" + Trim(server) + ";Database=" + TRANDB + ";Trusted_Connection=True;MultipleActiveResultSets=true"

                    TranCon = New SqlConnection("Server=" + Trim(server) + ";Database=" + TRANDB + ";Trusted_Connection=True;MultipleActiveResultSets=true")
                ElseIf Trim(PortNo) = "4" Then

                    TranStr = "Server=" + Trim(server) + ";Database=" + TRANDB + ";integrated security=True;User ID=sa;Password=" + pass
                    HeadTranStr = "Server==!=" + Trim(server) + ";Database=" + TRANDB + ";integrated security=True;User ID=sa;Password=" + pass

                    TranCon = New SqlConnection("Server=" + Trim(server) + ";Database=" + TRANDB + ";integrated security=True;User ID=sa;Password=" + pass)
                Else
                    TranStr = "Network Library=DBMSSOCN;Data Source=" & Trim(server) & "," & PortNo & ";Initial Catalog=" & TRANDB & ";User ID=sa;Password=" + pass + "" & IIf(Val(SqlTimeOut) > 0, ";Connect Timeout=" & Val(SqlTimeOut), "")
                    HeadTranStr = "Network Library=DBMSSOCN;Data Source==!=" & Trim(server) & "," & PortNo & ";Initial Catalog=" & TRANDB & ";User ID=sa;Password=" + pass + "" & IIf(Val(SqlTimeOut) > 0, ";Connect Timeout=" & Val(SqlTimeOut), "")
                    ' As with the main connection, the port form reuses the existing TranCon
                    ' object, closed above.
                    TranCon.ConnectionString = "Network Library=DBMSSOCN;Data Source=" & Trim(server) & "," & PortNo & ";Initial Catalog=" & TRANDB & ";User ID=sa;Password=" + pass + "" & IIf(Val(SqlTimeOut) > 0, ";Connect Timeout=" & Val(SqlTimeOut), "")
                End If
            End If
            ' With MainOnly True, TranCon is left closed but holds its TRANDB settings, so a later
            ' Open needs no rerun of this routine.
            If MainOnly = False Then TranCon.Open()
            ' The backup connection repeats the same PortNo choice against BACKDB.
            If BackCon.State <> ConnectionState.Closed Then BackCon.Close()
            If Trim(PortNo) = "" Then
                BackStr = "data source=" & Trim(server) & ";initial catalog=" & BACKDB & ";integrated security=SSPI;persist security info=true;password=" & pass & ";workstation id=" & Trim(server) & IIf(Val(SqlTimeOut) > 0, ";Connect Timeout=" & Val(SqlTimeOut), "")
                HeadBackStr = "data source==!=" & Trim(server) & ";initial catalog=" & BACKDB & ";integrated security=SSPI;persist security info=true;password=" & pass & ";workstation id=" & Trim(server) & IIf(Val(SqlTimeOut) > 0, ";Connect Timeout=" & Val(SqlTimeOut), "")

                BackCon = New SqlConnection("data source=" & Trim(server) & ";initial catalog=" & BACKDB & ";integrated security=SSPI;persist security info=true;password=" & pass & ";workstation id=" & Trim(server) & IIf(Val(SqlTimeOut) > 0, ";Connect Timeout=" & Val(SqlTimeOut), ""))
            Else
                If Trim(PortNo) = "1" Then
                    BackStr = "Data Source=" + Trim(server) + ";Initial Catalog=" + BACKDB + ";Persist Security Info=True;User ID=sa;Password=" + pass + "" & IIf(Val(SqlTimeOut) > 0, ";Connect Timeout=" & Val(SqlTimeOut), "")
                    HeadBackStr = "Data Source==!=" + Trim(server) + ";Initial Catalog=" + BACKDB + ";Persist Security Info=True;User ID=sa;Password=" + pass + "" & IIf(Val(SqlTimeOut) > 0, ";Connect Timeout=" & Val(SqlTimeOut), "")

                    BackCon = New SqlConnection("Data Source=" + Trim(server) + ";Initial Catalog=" + BACKDB + ";Persist Security Info=false;User ID=sa;Password=" + pass + "" & IIf(Val(SqlTimeOut) > 0, ";Connect Timeout=" & Val(SqlTimeOut), ""))
                ElseIf Trim(PortNo) = "2" Then
                    BackStr = "Server=" + Trim(server) + ";Database=" + BACKDB + ";Trusted_Connection=True;MultipleActiveResultSets=true;User ID=sa;Password=" + pass
                    HeadBackStr = "Server==!=" + Trim(server) + ";Database=" + BACKDB + ";Trusted_Connection=True;MultipleActiveResultSets=true;User ID=sa;Password=" + pass

                    BackCon = New SqlConnection("Server=" + Trim(server) + ";Database=" + BACKDB + ";Trusted_Connection=True;MultipleActiveResultSets=true;User ID=sa;Password=" + pass)
                ElseIf Trim(PortNo) = "3" Then
                    BackStr = "Server=" + Trim(server) + ";Database=" + BACKDB + ";Trusted_Connection=True;MultipleActiveResultSets=true"
                    HeadBackStr = "Server==!=" + Trim(server) + ";Database=" + BACKDB + ";Trusted_Connection=True;MultipleActiveResultSets=true"

                    BackCon = New SqlConnection("Server=" + Trim(server) + ";Database=" + BACKDB + ";Trusted_Connection=True;MultipleActiveResultSets=true")
                ElseIf Trim(PortNo) = "4" Then

                    BackStr = "Server=" + Trim(server) + ";Database=" + BACKDB + ";integrated security=True;User ID=sa;Password=" + pass
                    HeadBackStr = "Server==!=" + Trim(server) + ";Database=" + BACKDB + ";integrated security=True;User ID=sa;Password=" + pass

                    BackCon = New SqlConnection("Server=" + Trim(server) + ";Database=" + BACKDB + ";integrated security=True;User ID=sa;Password=" + pass)
                Else
                    BackStr = "Network Library=DBMSSOCN;Data Source=" & Trim(server) & "," & PortNo & ";Initial Catalog=" & BACKDB + ";User ID=sa;Password=" + pass + "" & IIf(Val(SqlTimeOut) > 0, ";Connect Timeout=" & Val(SqlTimeOut), "")
                    HeadBackStr = "Network Library=DBMSSOCN;Data Source==!=" & Trim(server) & "," & PortNo & ";Initial Catalog=" & BACKDB + ";User ID=sa;Password=" + pass + "" & IIf(Val(SqlTimeOut) > 0, ";Connect Timeout=" & Val(SqlTimeOut), "")
                    ' The port form reuses the existing BackCon object, closed above.
                    BackCon.ConnectionString = "Network Library=DBMSSOCN;Data Source=" & Trim(server) & "," & PortNo & ";Initial Catalog=" & BACKDB + ";User ID=sa;Password=" + pass + "" & IIf(Val(SqlTimeOut) > 0, ";Connect Timeout=" & Val(SqlTimeOut), "")
                End If
            End If
            ' As with TranCon, MainOnly True leaves BackCon configured but closed.
            If MainOnly = False Then BackCon.Open()
        Else
            ' With an empty pass the same forms are built without a password: "2" keeps an empty
            ' pwd= entry, "3" sends only uid=sa, and "1" and the port form send User ID=sa alone.
            If MainCon.State <> ConnectionState.Closed Then MainCon.Close()
            If Trim(PortNo) = "" Then
                MainStr = "data source=" & Trim(server) & ";initial catalog=" & MAINDB & ";integrated security=SSPI;persist security info=true;workstation id=" & Trim(server) & IIf(Val(SqlTimeOut) > 0, ";Connect Timeout=" & Val(SqlTimeOut), "")
                HeadMainStr = "data source==!=" & Trim(server) & ";initial catalog=" & MAINDB & ";integrated security=SSPI;persist security info=true;workstation id=" & Trim(server) & IIf(Val(SqlTimeOut) > 0, ";Connect Timeout=" & Val(SqlTimeOut), "")
                MastStr = "data source=" & Trim(server) & ";initial catalog=Master;integrated security=SSPI;persist security info=true;workstation id=" & Trim(server) & IIf(Val(SqlTimeOut) > 0, ";Connect Timeout=" & Val(SqlTimeOut), "")

                ' MainCon here carries an empty password= entry that MainStr omits.
                MainCon = New SqlConnection("data source=" & Trim(server) & ";initial catalog=" & MAINDB & ";integrated security=SSPI;persist security info=true;password=;workstation id=" & Trim(server) & IIf(Val(SqlTimeOut) > 0, ";Connect Timeout=" & Val(SqlTimeOut), ""))
            Else
                If Trim(PortNo) = "1" Then
                    MainStr = "Data Source=" + Trim(server) + ";Initial Catalog=" + MAINDB + ";Persist Security Info=False;User ID=sa" & IIf(Val(SqlTimeOut) > 0, ";Connect Timeout=" & Val(SqlTimeOut), "")
                    HeadMainStr = "Data Source==!=" + Trim(server) + ";Initial Catalog=" + MAINDB + ";Persist Security Info=False;User ID=sa" & IIf(Val(SqlTimeOut) > 0, ";Connect Timeout=" & Val(SqlTimeOut), "")
                    MastStr = "Data Source=" + Trim(server) + ";Initial Catalog=Master;Persist Security Info=False;User ID=sa" & IIf(Val(SqlTimeOut) > 0, ";Connect Timeout=" & Val(SqlTimeOut), "")

                    MainCon = New SqlConnection("Data Source=" + Trim(server) + ";Initial Catalog=" + MAINDB + ";Persist Security Info=False;User ID=sa" & IIf(Val(SqlTimeOut) > 0, ";Connect Timeout=" & Val(SqlTimeOut), ""))
                ElseIf Trim(PortNo) = "2" Then
                    ' In this branch form "2" uses the short server/uid/pwd/database keywords and
                    ' does add the timeout.
                    MainStr = "server=" + Trim(server) + ";uid=sa;pwd=;database=" + MAINDB & IIf(Val(SqlTimeOut) > 0, ";Connect Timeout=" & Val(SqlTimeOut), "")
                    HeadMainStr = "server==!=" + Trim(server) + ";uid=sa;pwd=;database=" + MAINDB & IIf(Val(SqlTimeOut) > 0, ";Connect Timeout=" & Val(SqlTimeOut), "")
                    MastStr = "server=" + Trim(server) + ";uid=sa;pwd=;database=Master" & IIf(Val(SqlTimeOut) > 0, ";Connect Timeout=" & Val(SqlTimeOut), "")

                    MainCon = New SqlConnection("server=" + Trim(server) + ";uid=sa;pwd=;database=" + MAINDB & IIf(Val(SqlTimeOut) > 0, ";Connect Timeout=" & Val(SqlTimeOut), ""))
                ElseIf Trim(PortNo) = "3" Then
                    MainStr = "server=" + Trim(server) + ";uid=sa;database=" + MAINDB & IIf(Val(SqlTimeOut) > 0, ";Connect Timeout=" & Val(SqlTimeOut), "")
                    HeadMainStr = "server==!=" + Trim(server) + ";uid=sa;database=" + MAINDB & IIf(Val(SqlTimeOut) > 0, ";Connect Timeout=" & Val(SqlTimeOut), "")
                    MastStr = "server=" + Trim(server) + ";uid=sa;database=Master" & IIf(Val(SqlTimeOut) > 0, ";Connect Timeout=" & Val(SqlTimeOut), "")

                    MainCon = New SqlConnection("server=" + Trim(server) + ";uid=sa;database=" + MAINDB & IIf(Val(SqlTimeOut) > 0, ";Connect Timeout=" & Val(SqlTimeOut), ""))
                ElseIf Trim(PortNo) = "4" Then
                    ' Form "4" gets no Connect Timeout in either branch.
                    MainStr = "Server=" + Trim(server) + ";Database=" + MAINDB + ";integrated security=True;User ID=sa"
                    HeadMainStr = "Server==!=" + Trim(server) + ";Database=" + MAINDB + ";integrated security=True;User ID=sa"
                    MastStr = "Server=" + Trim(server) + ";Database=Master;integrated security=True;User ID=sa"

                    MainCon = New SqlConnection("Server=" + Trim(server) + ";Database=" + MAINDB + ";integrated security=True;User ID=sa")
                Else
                    MainStr = "Network Library=DBMSSOCN;Data Source=" & Trim(server) & "," & PortNo & ";Initial Catalog=" & MAINDB + ";User ID=sa" & IIf(Val(SqlTimeOut) > 0, ";Connect Timeout=" & Val(SqlTimeOut), "")
                    HeadMainStr = "Network Library=DBMSSOCN;Data Source==!=" & Trim(server) & "," & PortNo & ";Initial Catalog=" & MAINDB + ";User ID=sa" & IIf(Val(SqlTimeOut) > 0, ";Connect Timeout=" & Val(SqlTimeOut), "")
                    MastStr = "Network Library=DBMSSOCN;Data Source=" & Trim(server) & "," & PortNo & ";Initial Catalog=Master;User ID=sa" & IIf(Val(SqlTimeOut) > 0, ";Connect Timeout=" & Val(SqlTimeOut), "")

                    ' The port form again reuses the closed MainCon object.
                    MainCon.ConnectionString = "Network Library=DBMSSOCN;Data Source=" & Trim(server) & "," & PortNo & ";Initial Catalog=" & MAINDB + ";User ID=sa" & IIf(Val(SqlTimeOut) > 0, ";Connect Timeout=" & Val(SqlTimeOut), "")
                End If
            End If
            ' MainCon is opened whatever MainOnly says.
            MainCon.Open()
            If TranCon.State <> ConnectionState.Closed Then TranCon.Close()
            If Trim(PortNo) = "" Then
                TranStr = "data source=" & Trim(server) & ";initial catalog=" & TRANDB & ";integrated security=SSPI;persist security info=true;workstation id=" & Trim(server) & IIf(Val(SqlTimeOut) > 0, ";Connect Timeout=" & Val(SqlTimeOut), "")
                HeadTranStr = "data source==!=" & Trim(server) & ";initial catalog=" & TRANDB & ";integrated security=SSPI;persist security info=true;workstation id=" & Trim(server) & IIf(Val(SqlTimeOut) > 0, ";Connect Timeout=" & Val(SqlTimeOut), "")

                ' Unlike MainCon in this branch, TranCon has no empty password= entry.
                TranCon = New SqlConnection("data source=" & Trim(server) & ";initial catalog=" & TRANDB & ";integrated security=SSPI;persist security info=true;workstation id=" & Trim(server) & IIf(Val(SqlTimeOut) > 0, ";Connect Timeout=" & Val(SqlTimeOut), ""))
            Else
                If Trim(PortNo) = "1" Then
                    TranStr = "Data Source=" + Trim(server) + ";Initial Catalog=" + TRANDB + ";Persist Security Info=False;User ID=sa" & IIf(Val(SqlTimeOut) > 0, ";Connect Timeout=" & Val(SqlTimeOut), "")
                    HeadTranStr = "Data Source==!=" + Trim(server) + ";Initial Catalog=" + TRANDB + ";Persist Security Info=False;User ID=sa" & IIf(Val(SqlTimeOut) > 0, ";Connect Timeout=" & Val(SqlTimeOut), "")

                    TranCon = New SqlConnection("Data Source=" + Trim(server) + ";Initial Catalog=" + TRANDB + ";Persist Security Info=False;User ID=sa" & IIf(Val(SqlTimeOut) > 0, ";Connect Timeout=" & Val(SqlTimeOut), ""))
                ElseIf Trim(PortNo) = "2" Then
                    TranStr = "server=" + Trim(server) + ";uid=sa;pwd=;database=" + TRANDB & IIf(Val(SqlTimeOut) > 0, ";Connect Timeout=" & Val(SqlTimeOut), "")
                    HeadTranStr = "server==!=" + Trim(server) + ";uid=sa;pwd=;database=" + TRANDB & IIf(Val(SqlTimeOut) > 0, ";Connect Timeout=" & Val(SqlTimeOut), "")

                    TranCon = New SqlConnection("server=" + Trim(server) + ";uid=sa;pwd=;database=" + TRANDB & IIf(Val(SqlTimeOut) > 0, ";Connect Timeout=" & Val(SqlTimeOut), ""))
                ElseIf Trim(PortNo) = "3" Then
                    TranStr = "server=" + Trim(server) + ";uid=sa;database=" + TRANDB & IIf(Val(SqlTimeOut) > 0, ";Connect Timeout=" & Val(SqlTimeOut), "")
                    HeadTranStr = "server==!=" + Trim(server) + ";uid=sa;database=" + TRANDB & IIf(Val(SqlTimeOut) > 0, ";Connect Timeout=" & Val(SqlTimeOut), "")

                    TranCon = New SqlConnection("server=" + Trim(server) + ";uid=sa;database=" + TRANDB & IIf(Val(SqlTimeOut) > 0, ";Connect Timeout=" & Val(SqlTimeOut), ""))
                ElseIf Trim(PortNo) = "4" Then
                    TranStr = "Server=" + Trim(server) + ";Database=" + TRANDB + ";integrated security=True;User ID=sa"
                    HeadTranStr = "Server==!=" + Trim(server) + ";Database=" + TRANDB + ";integrated security=True;User ID=sa"

                    TranCon = New SqlConnection("Server=" + Trim(server) + ";Database=" + TRANDB + ";integrated security=True;User ID=sa")
                Else
                    TranStr = "Network Library=DBMSSOCN;Data Source=" & Trim(server) & "," & PortNo & ";Initial Catalog=" & TRANDB + ";User ID=sa" & IIf(Val(SqlTimeOut) > 0, ";Connect Timeout=" & Val(SqlTimeOut), "")
                    HeadTranStr = "Network Library=DBMSSOCN;Data Source==!=" & Trim(server) & "," & PortNo & ";Initial Catalog=" & TRANDB + ";User ID=sa" & IIf(Val(SqlTimeOut) > 0, ";Connect Timeout=" & Val(SqlTimeOut), "")
                    ' The port form reuses the closed TranCon object.
                    TranCon.ConnectionString = "Network Library=DBMSSOCN;Data Source=" & Trim(server) & "," & PortNo & ";Initial Catalog=" & TRANDB + ";User ID=sa" & IIf(Val(SqlTimeOut) > 0, ";Connect Timeout=" & Val(SqlTimeOut), "")
                End If
            End If
            ' The transaction connection opens only when MainOnly is False.
            If MainOnly = False Then TranCon.Open()
            ' Backup connection, same PortNo choice against BACKDB without a password.
            If BackCon.State <> ConnectionState.Closed Then BackCon.Close()
            If Trim(PortNo) = "" Then
                BackStr = "data source=" & Trim(server) & ";initial catalog=" & BACKDB & ";integrated security=SSPI;persist security info=true;workstation id=" & Trim(server) & IIf(Val(SqlTimeOut) > 0, ";Connect Timeout=" & Val(SqlTimeOut), "")
                HeadBackStr = "data source==!=" & Trim(server) & ";initial catalog=" & BACKDB & ";integrated security=SSPI;persist security info=true;workstation id=" & Trim(server) & IIf(Val(SqlTimeOut) > 0, ";Connect Timeout=" & Val(SqlTimeOut), "")

                BackCon = New SqlConnection("data source=" & Trim(server) & ";initial catalog=" & BACKDB & ";integrated security=SSPI;persist security info=true;workstation id=" & Trim(server) & IIf(Val(SqlTimeOut) > 0, ";Connect Timeout=" & Val(SqlTimeOut), ""))
            Else
                If Trim(PortNo) = "1" Then
                    BackStr = "Data Source=" + Trim(server) + ";Initial Catalog=" + BACKDB + ";Persist Security Info=False;User ID=sa" & IIf(Val(SqlTimeOut) > 0, ";Connect Timeout=" & Val(SqlTimeOut), "")
                    HeadBackStr = "Data Source==!=" + Trim(server) + ";Initial Catalog=" + BACKDB + ";Persist Security Info=False;User ID=sa" & IIf(Val(SqlTimeOut) > 0, ";Connect Timeout=" & Val(SqlTimeOut), "")

                    BackCon = New SqlConnection("Data Source=" + Trim(server) + ";Initial Catalog=" + BACKDB + ";Persist Security Info=False;User ID=sa" & IIf(Val(SqlTimeOut) > 0, ";Connect Timeout=" & Val(SqlTimeOut), ""))
                ElseIf Trim(PortNo) = "2" Then
                    BackStr = "server=" + Trim(server) + ";uid=sa;pwd=;database=" + BACKDB & IIf(Val(SqlTimeOut) > 0, ";Connect Timeout=" & Val(SqlTimeOut), "")
                    HeadBackStr = "server==!=" + Trim(server) + ";uid=sa;pwd=;database=" + BACKDB & IIf(Val(SqlTimeOut) > 0, ";Connect Timeout=" & Val(SqlTimeOut), "")

                    BackCon = New SqlConnection("server=" + Trim(server) + ";uid=sa;pwd=;database=" + BACKDB & IIf(Val(SqlTimeOut) > 0, ";Connect Timeout=" & Val(SqlTimeOut), ""))
                ElseIf Trim(PortNo) = "3" Then
                    BackStr = "server=" + Trim(server) + ";uid=sa;database=" + BACKDB & IIf(Val(SqlTimeOut) > 0, ";Connect Timeout=" & Val(SqlTimeOut), "")
                    HeadBackStr = "server==!=" + Trim(server) + ";uid=sa;database=" + BACKDB & IIf(Val(SqlTimeOut) > 0, ";Connect Timeout=" & Val(SqlTimeOut), "")

                    BackCon = New SqlConnection("server=" + Trim(server) + ";uid=sa;database=" + BACKDB & IIf(Val(SqlTimeOut) > 0, ";Connect Timeout=" & Val(SqlTimeOut), ""))
                ElseIf Trim(PortNo) = "4" Then
                    BackStr = "Server=" + Trim(server) + ";Database=" + BACKDB + ";integrated security=True;User ID=sa"
                    HeadBackStr = "Server==!=" + Trim(server) + ";Database=" + BACKDB + ";integrated security=True;User ID=sa"

                    BackCon = New SqlConnection("Server=" + Trim(server) + ";Database=" + BACKDB + ";integrated security=True;User ID=sa")
                Else
                    BackStr = "Network Library=DBMSSOCN;Data Source=" & Trim(server) & "," & PortNo & ";Initial Catalog=" & BACKDB + ";User ID=sa" & IIf(Val(SqlTimeOut) > 0, ";Connect Timeout=" & Val(SqlTimeOut), "")
                    HeadBackStr = "Network Library=DBMSSOCN;Data Source==!=" & Trim(server) & "," & PortNo & ";Initial Catalog=" & BACKDB + ";User ID=sa" & IIf(Val(SqlTimeOut) > 0, ";Connect Timeout=" & Val(SqlTimeOut), "")
                    ' The port form reuses the closed BackCon object.
                    BackCon.ConnectionString = "Network Library=DBMSSOCN;Data Source=" & Trim(server) & "," & PortNo & ";Initial Catalog=" & BACKDB + ";User ID=sa" & IIf(Val(SqlTimeOut) > 0, ";Connect Timeout=" & Val(SqlTimeOut), "")
                End If
            End If
            ' The backup connection opens only when MainOnly is False.
            If MainOnly = False Then BackCon.Open()
        End If

229:    HeadOffice = False
        ' The Branch strings are copied before the head-office substitution below, so they still
        ' hold the "==!=" marker and this company's own database names.
        BranchMainStr = HeadMainStr
        BranchTranStr = HeadTranStr
        BranchBackStr = HeadBackStr

        Dim Rsa As SqlDataReader
        Dim RsaSql As String

        ' getdate() reads the SQL server's clock and Operator only supplies a row. An empty
        ' Operator table therefore reads nothing and jumps to SkipAll with no error set, so the
        ' routine exits with DbAttach False and no message.
        Rsa = SKDATA("select getdate() CurDate from Operator with (nolock)", MainCon)
        If Rsa.Read = False Then
            DbAttach = False
            GoTo SkipAll
        End If

        ' ServerDate keeps its earlier value when the column is NULL.
        If Rsa.Item("CurDate") IsNot DBNull.Value Then ServerDate = Format(Rsa.Item("CurDate"), "dd/MMM/yyyy")

        ' The head-office values are cleared first, so a missing Branch row leaves them empty
        ' rather than stale from an earlier call.
        HOServer = ""
        HOCompCode = ""
        HeadMainDB = ""
        HeadTranDB = ""
        HeadBackDB = ""

        ' Only the first row read is used when several branches carry flag 'H'.
        Rsa = SKDATA("Select * from Branch where isnull(flag,'')='H' and isnull(compcode,'')<>'' ", MainCon)

        If Rsa.Read = True Then
            ' Concatenating "" turns a NULL ServerName into an empty string.
            HOServer = Rsa("ServerName") & ""

            HOCompCode = Rsa("CompCode") & ""
            ' When the head-office code matches this install's compcode (trimmed and
            ' case-insensitive), this is the head office and the local server replaces the stored
            ' server name.
            If Trim(UCase(HOCompCode)) = UCase(Trim(compcode)) Then
                HeadOffice = True
                HOServer = server
            End If
        Else
            ' Without a head-office row the routine carries on: HOCompCode stays empty, so
            ' HeadMainDB becomes just "MAIN" and the server in the Head strings becomes empty.
            MsgBox("Head Office Not Exist")
        End If

        ' The head names reuse this install's year suffix: Right(TRANDB,4) is the two two-digit
        ' years and Right(BACKDB,6) is "BK" plus them. Head code "HO1" with suffix 2425 gives
        ' "HO1MAIN", "HO12425" and "HO1BK2425".
        HeadMainDB = Trim(HOCompCode) & "MAIN"
        HeadTranDB = Trim(HOCompCode) & Right(Trim(TRANDB), 4)
        HeadBackDB = Trim(HOCompCode) & Right(Trim(BACKDB), 6)
        RsaSql = HeadMainStr
        ' Replace removes "=!=" together with the local server name and puts HOServer in its
        ' place, leaving the "=" before the marker as the key's equals sign: "Data
        ' Source==!=SRV;..." becomes "Data Source=HOSRV;...".
        RsaSql = Replace(RsaSql, "=!=" & Trim(server), HOServer)
        ' Replace changes each occurrence of MAINDB in the text to the head-office main database
        ' name.
        RsaSql = Replace(RsaSql, Trim(MAINDB), Trim(HeadMainDB))
        HeadMainStr = RsaSql

        ' The transaction and backup Head strings get the same server swap, then their own
        ' database name swap.
        RsaSql = HeadTranStr
        RsaSql = Replace(RsaSql, "=!=" & Trim(server), HOServer)
        RsaSql = Replace(RsaSql, Trim(TRANDB), Trim(HeadTranDB))
        HeadTranStr = RsaSql

        RsaSql = HeadBackStr
        RsaSql = Replace(RsaSql, "=!=" & Trim(server), HOServer)
        RsaSql = Replace(RsaSql, Trim(BACKDB), Trim(HeadBackDB))
        HeadBackStr = RsaSql

        ' DbAttach is set True only here, after every open and lookup above has worked; execution
        ' then falls into SkipAll.
        DbAttach = True
' SkipAll is reached three ways: normal completion, the empty Operator read, and a runtime error.
' Only the last leaves Err.Description non-empty, so the other two exit at once.
SkipAll:
373:    If Err.Description = "" Then Exit Sub
374:    If ErrPtr = 0 Then
            ' ErrPtr becomes 1, so a second error in the same call skips the retry and goes
            ' straight to the message.
            ErrPtr = 1
            ' File number 1 is closed in case the error struck while a settings file was open,
            ' because the retry reopens number 1.
            SKFileClose(1)
            ' If Jeweller.Txt exists, it replaces Jewellers.Txt and control goes back to label 10
            ' to read settings and connect again from the start; without that file there is no
            ' retry.
            If Dir(SKCurDir & "\Jeweller.Txt") <> "" Then
                If Dir(SKCurDir & "\Jewellers.Txt") <> "" Then Kill(SKCurDir & "\Jewellers.Txt")
                FileCopy(SKCurDir & "\Jeweller.Txt", SKCurDir & "\Jewellers.Txt")
                GoTo 10
            End If
        End If
        ' A second failure, or a first one with no Jeweller.Txt, shows the error text. When RunOpt
        ' is False, End then stops the whole application, so a caller only sees a return with
        ' DbAttach False when RunOpt is True.
        MsgBox(Err.Description)
        If RunOpt = False Then End
    End Sub
End Module
