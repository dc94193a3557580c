Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.IO

Imports C1.Win.C1FlexGrid
Imports System.Resources

''' <summary>
''' Year-end closing form. Start stays disabled until the password matches an authorised operator.
''' The run then fills the next-year database from the current one and resets document counters.
''' </summary>
Public Class frmYearEnd
    Dim SmsDatabase, SmsTable, SmsMobileNo, SmsInsertDate, SmsCuscode As String
    Dim SmsMessages, SmsSend, SmsPortNoS, SmsInsertTime, STRUPDATE As String
    Dim startodd As Boolean

    Private Sub frmYearEnd_Activated(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles Me.Activated

    End Sub

    ''' <summary>
    ''' Load puts today's date in the picker and starts the one-second timer.
    ''' </summary>
    Private Sub frmYearEnd_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The text is converted back to a Date, which drops the time of day, so the picker starts
        ' at midnight today. The conversion follows the current culture, which must be able to
        ' read the dd/MMM/yyyy form it was given.
        DtpRecDate.Value = Now.ToString("dd/MMM/yyyy")

        ' The expiry check starts ticking only after Load has run. The form's controls therefore
        ' exist before the first tick compares MainForm's dates.
        SkTimer.Enabled = True
    End Sub
    Dim R As Integer
    Dim CurPrint As Integer
    Public Con As OleDbConnection
    Public Ada1 As OleDbDataAdapter
    Public cmd1 As OleDbCommandBuilder
    Public Dt1 As New DataTable
    Public Row As DataRow
    Shared R1 As Integer
    Dim Currow As Integer
    Dim cuspurity As Double
    Dim EntMode As Integer
    Dim SkChk As Boolean
    Dim DefaultWt As Double
    Dim StrColumn As String
    Dim MobileNo As String
    Dim CustomerName As String
    Dim StrInsert As String
    Dim TRANS As SqlTransaction
    Dim MAINS As SqlTransaction
    Dim StrTotWt As Double
    Dim HomePassBook As Boolean
    Public g As Short
    Dim CUSNO As Short
    ''' <summary>
    ''' Holds the answer to the create prompt in cmdStart_Click as text. When Yes is chosen, the
    ''' text is "6", the numeric value of MsgBoxResult.Yes, and the later comparison with 6 relies
    ''' on that.
    ''' </summary>
    Dim SkCon As String
    Dim PStrInsert As String
    Dim PStrColumn As String
    Dim edno, cuscode, Ecuscode, tcuscode As Double
    Dim StrPass As Boolean
    Dim SchemeYear As String
    Dim SchemeWC As String
    Dim SchemeMetal As String
    Dim cond As Integer
    ''' <summary>
    ''' Encoded password buffer shared between KeyDown and Enter handling. It grows by one character
    ''' per key press and is reset to Nothing after each Enter. Len and concatenation both treat
    ''' Nothing as an empty string, so no separate initialisation is needed.
    ''' </summary>
    Dim b As String

    ''' <summary>
    ''' The form opens as an MDI child of MainForm, which is shown here.
    ''' </summary>
    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        Me.MdiParent = MainForm
        ' MdiParent is set first, so the form is placed inside MainForm. MainForm is then shown so
        ' the child has a visible container when it is displayed.
        MainForm.Show()

    End Sub
    Private Sub TxtOper_Pass_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtOper_Pass.Enter
        ' Focus turns the box Aqua, and the Leave handler turns it back to White. The highlight
        ' therefore marks the box only while it holds focus.
        BackColorSk(sender, 1)
    End Sub
    ''' <summary>
    ''' The password is built from raw key codes, not from the box text. Each key appends Chr(code +
    ''' 138), and top-row digits (codes 48 to 57) get a further 48. So D1 (49) gives Chr(235) and A
    ''' (65) gives Chr(203). The operpass column must hold text built the same way.
    ''' </summary>
    Private Sub TxtOper_Pass_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtOper_Pass.KeyDown
        ' S1 holds the offset key code as text. It is turned back into a number with CInt before
        ' the character is chosen, so the range test below compares numbers, not strings.
        Dim S1 As String
        ' Enter submits without adding a character for itself. The buffer that ENT sees holds only
        ' the keys typed before Enter.
        If e.KeyCode = Keys.Enter Then
            ' The box is overwritten with the built string just before ENT reads it. The query
            ' therefore compares the encoded form, not what was shown while typing.
            TxtOper_Pass.Text = b
            ' ENT reads TxtOper_Pass.Text, not b. The assignment just above must therefore stay
            ' ahead of this call, or the query would compare the characters the box displayed.
            ENT()
            ' The buffer is emptied whether or not the password matched, so the next attempt
            ' starts from nothing.
            b = Nothing
        ElseIf e.KeyCode = Keys.Back Then
            ' Len of Nothing is 0, so Backspace on an empty buffer changes nothing. The box's
            ' visible text is edited by the control itself and is replaced at Enter, so only this
            ' buffer decides what is checked.
            If Len(b) > 0 Then b = Mid(b, 1, Len(b) - 1)
        Else
            ' Letter key codes are the same with or without Shift, so case is not captured. NumPad
            ' digits (96 to 105) take the other branch and produce different characters from
            ' top-row digits.
            If e.KeyCode > 47 And e.KeyCode < 58 Then
                ' D9 (57) gives 57 + 138 + 48 = 243. That stays at or below 255, so it goes
                ' through Chr, like every top-row digit (D0 gives 234).
                S1 = e.KeyCode + 138 + 48
            Else
                ' F7 (118) gives 256 and the OEM semicolon key (186) gives 324. Both pass 255, so
                ' they are appended with ChrW instead of Chr. Shift (16) gives 154, so pressing
                ' Shift adds a character of its own.
                S1 = e.KeyCode + 138
            End If
            ' Every other key appends a character here, including Shift; Backspace removes the last
            ' one. b starts empty again only after Enter. Chr maps codes above 127
            ' through the system ANSI code page, so the characters produced, and the stored
            ' passwords that match them, depend on that page.
            b = b + If(CInt(S1) > 255, ChrW(CInt(S1)), Chr(CInt(S1)))
        End If
    End Sub
    ''' <summary>
    ''' This checks the encoded password against operator rows flagged AUser = 'Y' or OperLevel =
    ''' 'Y'. Only a match enables Start, and upstaff takes that row's Oper_code, or blank when it is
    ''' null.
    ''' </summary>
    Private Sub ENT()
        ' Clearing first means a failed attempt leaves upstaff empty rather than holding an
        ' earlier operator's code.
        upstaff = ""
        ' The query runs on the shared MainCon through MainForm's command field. It replaces
        ' whatever command MainForm held there, and other code that reads MainForm.StrSql
        ' afterwards sees this one.
        MainForm.StrSql = New SqlCommand("SELECT * FROM operator WHERE operpass=@OperPass and (isnull(AUser,'')='Y' or isnull(OperLevel,'')='Y') ", MainCon)
        ' Binding the encoded text as a parameter keeps it out of the SQL string itself. Trim
        ' removes only leading and trailing spaces from the box text.
        MainForm.StrSql.Parameters.Add("@OperPass", SqlDbType.VarChar).Value = Trim(TxtOper_Pass.Text)
        ' State 0 is ConnectionState.Closed. A shared connection left open by another caller is
        ' closed first, so the Open call below does not throw.
        If MainForm.StrSql.Connection.State <> 0 Then MainForm.StrSql.Connection.Close()
        MainForm.StrSql.Connection.Open()
        MainForm.StrSql.ExecuteNonQuery()
        ' The reader is stored in MainForm.RSS. Other code reading that field sees this result
        ' until it is replaced, and the connection stays open until the next ENT closes it.
        MainForm.RSS = MainForm.StrSql.ExecuteReader
        ' Only the first row returned is read. If several authorised operators share the same
        ' encoded password, upstaff takes the code of whichever row the server returns first.
        If MainForm.RSS.Read Then
            ' Concatenating with "" turns a DBNull Oper_code into an empty string, so the test
            ' catches null as well as blank. IIf evaluates both branches; here both only read the
            ' same field.
            upstaff = IIf(MainForm.RSS("Oper_code") & "" = "", "", MainForm.RSS("Oper_code"))
            cmdStart.Enabled = True
            ' Focus moves to Start, so a following Enter or Space presses the now-enabled button.
            cmdStart.Focus()
        Else

            ' A failed attempt disables Start again, so it also withdraws an earlier successful
            ' entry.
            MsgBox("Sorry Invalid Password/User ", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "LantaLor Message")
            ' The box is cleared here. b itself is reset by the KeyDown handler once ENT returns.
            TxtOper_Pass.Text = Nothing
            TxtOper_Pass.Focus()
            cmdStart.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' Start runs the whole closing on the UI thread, in this order: confirmation and warnings,
    ''' naming both databases, creating or re-creating the new one, and the first year.txt write.
    ''' The table-by-table copy from the old database into the new one follows, then the counter
    ''' resets, then the final year.txt write. End stops the application at the finish. Each step is
    ''' a separate statement sent through conset, and there is no rollback here for steps already
    ''' run.
    ''' </summary>
    Private Sub cmdStart_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdStart.Click
        ' PresentYear is the year of the closing date. The old database is named after the year
        ' before it and this year, and the new one after this year and the next.
        Dim PresentYear As Integer
        Dim LastYear As Integer
        Dim yearstr As String
        Dim nextyearstr As Integer
        Dim StrCheck As String
        Dim StrInventory As String
        ' DynRs is reused for every lookup. Each SKDATA call gives it a new reader, and each
        ' existence test reads only the reader just returned.
        Dim DynRs As SqlDataReader
        DtpChkDate.Value = "31/Mar/2015"
        ' Only the year of the picker's date is used below. Nothing checks that the date is 31
        ' March.
        If MsgBox("Are You Confirm Year End This Date " & Format(DtpRecDate.Value, "dd/MMM/yyyy") & "  ", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then


            ' These prompts only wait to be dismissed; nothing checks that the data path or the
            ' backups were dealt with.
            MsgBox("Wait Check Your Data Path in Jewellers.Txt After Click Me")
            ' The same warning appears three times. Each MsgBox is modal and blocks until it is
            ' dismissed, so the run pauses at each one.
            MsgBox("Wait Kindly BackUp All DataBase After Click Me", MsgBoxStyle.Critical)
            MsgBox("Wait Kindly BackUp All DataBase After Click Me", MsgBoxStyle.Critical)
            MsgBox("Wait Kindly BackUp All DataBase After Click Me", MsgBoxStyle.Critical)

            ' The date is formatted and parsed back before Year is taken. For a 31/Mar/2015
            ' closing date, PresentYear is 2015.
            PresentYear = DateAndTime.Year(CDate(Format(DtpRecDate.Value, "dd/MMM/yyyy")))
            ' LastYear is 2014 for that date and supplies the first two-digit half of the old
            ' database name.
            LastYear = PresentYear - 1
            ' Len of an Integer argument gives its size in bytes, 4, not its digit count. The Mid
            ' calls below therefore take characters 3 to 4 of the year's text, which are its last
            ' two digits for any four-digit year.
            nextyearstr = LastYear + 1
            ' Mid(year, Len - 1, Len) keeps the last two digits, so Mid("2014", 3, 4) gives "14".
            ' For a closing date of 31/Mar/2015 this is compcode & "14" & "15".
            yearstr = conset.compcode & Mid(LastYear, Len(LastYear) - 1, Len(LastYear)) & Mid(PresentYear, Len(PresentYear) - 1, Len(PresentYear))
            ' Before creation the prompts name 01/Apr of the year before the closing date; after
            ' creation, 01/Apr of the closing year itself.
            MsgBox("Wait Minimize me First Run Setup.Exe Date 01/Apr/" & DateAndTime.Year(CDate(Format(DtpRecDate.Value, "dd/MMM/yyyy"))) - 1 & " After Click Me")
            MsgBox("Wait Minimize me First Run Setup.Exe Date 01/Apr/" & DateAndTime.Year(CDate(Format(DtpRecDate.Value, "dd/MMM/yyyy"))) - 1 & " After Click Me")
            MsgBox("Wait Minimize me First Run Setup.Exe Date 01/Apr/" & DateAndTime.Year(CDate(Format(DtpRecDate.Value, "dd/MMM/yyyy"))) - 1 & " After Click Me")
            MsgBox("Wait First Run Utility->Install Date 01/Apr/" & DateAndTime.Year(CDate(Format(DtpRecDate.Value, "dd/MMM/yyyy"))) - 1 & " After Click Me")
            MsgBox("Wait First Run Utility->Install Date 01/Apr/" & DateAndTime.Year(CDate(Format(DtpRecDate.Value, "dd/MMM/yyyy"))) - 1 & " After Click Me")
            MsgBox("Wait First Run Utility->Install Date 01/Apr/" & DateAndTime.Year(CDate(Format(DtpRecDate.Value, "dd/MMM/yyyy"))) - 1 & " After Click Me")

            ' The name shown is compcode followed by four digits, 1415 for a 2015 closing date.
            ' Every select below reads the old data from the database of this name.
            MsgBox("Old Database " & yearstr)
            ' MsgBox returns a MsgBoxResult, stored here as text and compared with 6 below, which
            ' is MsgBoxResult.Yes. DefaultButton2 makes No the default, so pressing Enter alone
            ' does not start creation.
            SkCon = MsgBox("Do You Want Create Next Year Database", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "S.Solsatro")

            ' The bar is reset before the answer is acted on, so it shows 0 even when No is
            ' chosen.
            ProgressBar1.Maximum = 100
            ProgressBar1.Value = 0
            ProgressBar1.Refresh()
            If SkCon = 6 Then
                ' SKNEXTCon names the database that is created or reused and then filled. It is
                ' trimmed wherever it is used, so surrounding spaces in compcode do not reach the
                ' SQL.
                Dim SKNEXTCon As String

                ' nextyearstr equals PresentYear, so a 2015 closing date gives compcode & "15" &
                ' "16", one period after yearstr. Every statement below reads from yearstr and
                ' writes into this name.
                SKNEXTCon = conset.compcode & Mid(nextyearstr, Len(nextyearstr) - 1, Len(nextyearstr)) & Mid(nextyearstr + 1, Len(nextyearstr) - 1, Len(nextyearstr))
                ' The Using block owns the master connection. The system-table lookups and most of
                ' the copies run through it, and each statement names its target database in full
                ' because the session itself sits in master.
                Using SKConMast As New SqlConnection
                SKConMast.ConnectionString = conset.MastStr
                ' Opening here means that a connection failure throws before anything is created,
                ' copied or written to year.txt.
                SKConMast.Open()
                ' The +1 steps in this routine total 98 before the bar is forced to Maximum at the
                ' end. More than two further steps would set Value past 100, which ProgressBar
                ' rejects with an ArgumentOutOfRangeException.
                ProgressBar1.Value = ProgressBar1.Value + 1
                ' Refresh repaints the bar at once. The statements run on the UI thread inside
                ' this handler, so without a forced repaint the bar would not redraw between
                ' steps.
                ProgressBar1.Refresh()
                ' Use Master sets the session's current database. Unqualified names in later
                ' statements on SKConMast, such as SYSDATABASES, then resolve in master.
                DynRs = conset.SKDATA("Use Master", SKConMast)
                ' This reads master's sysdatabases. A row means the next-year database already
                ' exists.
                DynRs = conset.SKDATA("SELECT * FROM SYSDATABASES WHERE name ='" & Trim(SKNEXTCon) & "'", SKConMast)
                ' Read returns True when SysDatabases has a row with exactly the trimmed new name.
                If DynRs.Read Then
                    ' Answering No keeps the existing database and the run carries on into it, so
                    ' every truncate and insert below then acts on its current contents.
                    If MsgBox("Database Already Created Do You Want ReCreate Database", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        ' SQL Server refuses to drop a database while any connection is using it,
                        ' so other clients must be closed first.
                        conset.SKCREATE("Drop Database " & Trim(SKNEXTCon), SKConMast)
                        ' Files go under conset.pat, named after the database with _Data.MDF and
                        ' _Log.LDF. The initial sizes are in MB (3 for data, 1 for the log), and
                        ' each file grows by 10%.
                        conset.SKCREATE("CREATE DATABASE [" & Trim(SKNEXTCon) & "] ON PRIMARY " & _
                             "(NAME = N'" & Trim(SKNEXTCon) & "_Data', FILENAME = N'" & Trim(conset.pat) & "\" & Trim(SKNEXTCon) & "_Data.MDF' , SIZE = 3, FILEGROWTH = 10%) " & _
                             "LOG ON (NAME = N'" & Trim(SKNEXTCon) & "_Log', FILENAME = N'" & Trim(conset.pat) & "\" & Trim(SKNEXTCon) & "_Log.LDF' , SIZE = 1, FILEGROWTH = 10%)", SKConMast)
                    End If
                Else
                    ' When no database of that name exists, it is created without a prompt, with
                    ' the same file names, sizes and growth as a re-creation.
                    conset.SKCREATE("CREATE DATABASE [" & Trim(SKNEXTCon) & "] ON PRIMARY " & _
                     "(NAME = N'" & Trim(SKNEXTCon) & "_Data', FILENAME = N'" & Trim(conset.pat) & "\" & Trim(SKNEXTCon) & "_Data.MDF' , SIZE = 3, FILEGROWTH = 10%) " & _
                     "LOG ON (NAME = N'" & Trim(SKNEXTCon) & "_Log', FILENAME = N'" & Trim(conset.pat) & "\" & Trim(SKNEXTCon) & "_Log.LDF' , SIZE = 1, FILEGROWTH = 10%)", SKConMast)
                End If
                ' The second step is counted whether the database was created, re-created or kept
                ' as it was.
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()

                ' These prompts now name 01/Apr of the closing year, the start of the new period.
                MsgBox("Wait Minimize me First Run Setup.Exe Date 01/Apr/" & DateAndTime.Year(CDate(Format(DtpRecDate.Value, "dd/MMM/yyyy"))) & " After Click Me")
                MsgBox("Wait Minimize me First Run Setup.Exe Date 01/Apr/" & DateAndTime.Year(CDate(Format(DtpRecDate.Value, "dd/MMM/yyyy"))) & " After Click Me")
                MsgBox("Wait Minimize me First Run Setup.Exe Date 01/Apr/" & DateAndTime.Year(CDate(Format(DtpRecDate.Value, "dd/MMM/yyyy"))) & " After Click Me")
                MsgBox("Wait First Run Utility->Install Date 01/Apr/" & DateAndTime.Year(CDate(Format(DtpRecDate.Value, "dd/MMM/yyyy"))) & " After Click Me")
                MsgBox("Wait First Run Utility->Install Date 01/Apr/" & DateAndTime.Year(CDate(Format(DtpRecDate.Value, "dd/MMM/yyyy"))) & " After Click Me")
                MsgBox("Wait First Run Utility->Install Date 01/Apr/" & DateAndTime.Year(CDate(Format(DtpRecDate.Value, "dd/MMM/yyyy"))) & " After Click Me")
                ' year.txt is written now with the closing period, 01/Apr/2014 to 31/Mar/2015 for
                ' a 2015 closing date. It is rewritten with the next period only after every step
                ' has run, so if the run stops in between, the file still names the old period.
                FileOpen(1, conset.SKCurDir + "\year.txt", OpenMode.Output, OpenAccess.Write)
                ' The From line uses the year before the closing year, giving 01/Apr/2014 for a
                ' 2015 closing date.
                PrintLine(1, "From Date  :01/Apr/" & DateAndTime.Year(CDate(Format(DtpRecDate.Value, "dd/MMM/yyyy"))) - 1)
                PrintLine(1, "To Date    :31/Mar/" & DateAndTime.Year(CDate(Format(DtpRecDate.Value, "dd/MMM/yyyy"))))
                FileClose(1)
                ' The third step follows the year.txt write. The table copies below advance the
                ' bar one step per block.
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()

                ' Every table block below follows this pattern: act only if the table already
                ' exists in the next-year database, and skip it without a message otherwise.
                ' Nothing here creates those tables, apart from the ...YearEnd copies. The
                ' old-year database named by yearstr is never checked for existence.
                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='savmaster'", SKConMast)
                ' SysObjects lists every kind of object, so a view or procedure with this name in
                ' the new database would also pass this check.
                If DynRs.Read Then
                    ' StrCheck serves as both the insert column list and the select list. Both the
                    ' old-year and the new-year table must have every column it names, and values
                    ' are matched by name, not by position.
                    StrCheck = FetchCol("SavMaster", "", TranCon, 1)
                    ' SELECT INTO creates its target, so each ...YearEnd table must not yet exist
                    ' in the next-year database. A second run against the same database meets the
                    ' tables left by the first. These copies are taken before the truncates below,
                    ' so rows already in the new tables are kept aside.
                    conset.SKCREATE("Select * into " & Trim(SKNEXTCon) & ".dbo.savmasterYearEnd from " & Trim(SKNEXTCon) & ".dbo.savmaster", SKConMast)
                    ' Only savmaster's existence is checked. SavTran and SavTranL must therefore
                    ' exist in the new database whenever savmaster does, or these copies and the
                    ' truncates below have nothing to act on.
                    conset.SKCREATE("Select * into " & Trim(SKNEXTCon) & ".dbo.savTranYearEnd from " & Trim(SKNEXTCon) & ".dbo.savTran", SKConMast)
                    conset.SKCREATE("Select * into " & Trim(SKNEXTCon) & ".dbo.savTranLYearEnd from " & Trim(SKNEXTCon) & ".dbo.savTranL", SKConMast)
                    ' Truncation runs after all three backups, so the YearEnd copies hold whatever
                    ' the new tables contained before this run.
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.savmaster", SKConMast)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.savTran", SKConMast)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.savTranL", SKConMast)
                    ' Only records not marked closed = 'Y' carry over, and a null closed counts as
                    ' open. The transaction copies below select on this same set of numbers.
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.savmaster(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.savmaster where isnull(closed,'')<>'Y'", SKConMast)
                End If
                ' Each block advances the bar by one whether or not its table existed. The bar
                ' therefore counts steps passed, not tables copied.
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()

                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='SavTranL'", SKConMast)
                If DynRs.Read Then
                    ' FetchCol reads the column list through TranCon. The list therefore reflects
                    ' the table in TranCon's database, which need not be either of the two
                    ' databases named in the statements.
                    StrCheck = FetchCol("SavTranL", "", TranCon, 1)
                    ' The new SavTranL receives both SavTran and SavTranL rows of the old year for
                    ' open accounts, while the new SavTran was emptied above and starts empty.
                    ' SavTranL itself is truncated only in the savmaster block, which runs only
                    ' when savmaster exists.
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.SavTranL(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.SavTran where savno in(select savno from " & yearstr & ".dbo.savmaster where isnull(closed,'')<>'Y')", SKConMast)
                    ' Both inserts use the same open-account filter on the old savmaster. An
                    ' account closed there contributes no rows from either ledger table.
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.SavTranL(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.SavTranL where savno in(select savno from " & yearstr & ".dbo.savmaster where isnull(closed,'')<>'Y')", SKConMast)
                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()

                ' The loan tables follow the savings pattern: back up the three new tables,
                ' truncate them, then copy only the masters not marked closed.
                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='LoanMaster'", SKConMast)
                If DynRs.Read Then
                    StrCheck = FetchCol("LoanMaster", "", TranCon, 1)
                    ' Only Loanmaster's existence is checked, so LoanTran and LoanTranL must exist
                    ' alongside it for these backups and truncates.
                    conset.SKCREATE("Select * into " & Trim(SKNEXTCon) & ".dbo.LoanmasterYearEnd from " & Trim(SKNEXTCon) & ".dbo.Loanmaster", SKConMast)
                    conset.SKCREATE("Select * into " & Trim(SKNEXTCon) & ".dbo.LoanTranYearEnd from " & Trim(SKNEXTCon) & ".dbo.LoanTran", SKConMast)
                    conset.SKCREATE("Select * into " & Trim(SKNEXTCon) & ".dbo.LoanTranLYearEnd from " & Trim(SKNEXTCon) & ".dbo.LoanTranL", SKConMast)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.Loanmaster", SKConMast)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.LoanTran", SKConMast)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.LoanTranL", SKConMast)
                    ' The open-loan filter here is the same one the LoanTranL, LoanDetails and
                    ' loanschemechange blocks apply to the old Loanmaster. The details carried
                    ' over therefore belong to the loans carried over.
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.Loanmaster(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.Loanmaster where isnull(closed,'')<>'Y'", SKConMast)
                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()

                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='LoanParams'", SKConMast)
                ' LoanParams has no backup copy and no truncate. Its existing rows, the copied
                ' rows and the update below all end up in the same table.
                If DynRs.Read Then
                    StrCheck = FetchCol("LoanParams", "", TranCon, 1)
                    ' LoanParams is not truncated before this insert, so rows already in the new
                    ' table stay alongside the copied ones.
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.LoanParams(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.LoanParams ", SKConMast)

                    ' There is no WHERE, so every LoanParams row gets the new period and zeroed
                    ' counters. For a 2015 closing date: startdate and CurrentDate 01/Apr/2015,
                    ' EndDate 31/Mar/2016, YearControl 2015.
                    conset.SKCREATE("Update " & Trim(SKNEXTCon) & ".dbo.LoanParams set startdate='01/Apr/" & DateAndTime.Year(CDate(Format(DtpRecDate.Value, "dd/MMM/yyyy"))) & "',CurrentDate='01/Apr/" & DateAndTime.Year(CDate(Format(DtpRecDate.Value, "dd/MMM/yyyy"))) & "',EndDate='31/Mar/" & DateAndTime.Year(CDate(Format(DtpRecDate.Value, "dd/MMM/yyyy"))) + 1 & "',LoanNo=0,YearControl=" & DateAndTime.Year(CDate(Format(DtpRecDate.Value, "dd/MMM/yyyy"))) & ",IssueNo=0,ReceiptNo=0,ClosingNo=0,EstClosingNo=0,EstRefNo=0 ", SKConMast)
                End If
                ' The update runs after the copy, so it resets the counters of the copied rows
                ' together with any rows already there.
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()

                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='LoanTranL'", SKConMast)
                If DynRs.Read Then
                    ' The new LoanTranL is truncated in the Loanmaster block. If Loanmaster is
                    ' missing from the new database, these inserts add to whatever LoanTranL
                    ' already holds.
                    StrCheck = FetchCol("LoanTranL", "", TranCon, 1)
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.LoanTranL(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.LoanTran where Loanno in(select Loanno from " & yearstr & ".dbo.Loanmaster where isnull(closed,'')<>'Y')", SKConMast)
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.LoanTranL(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.LoanTranL where Loanno in(select Loanno from " & yearstr & ".dbo.Loanmaster where isnull(closed,'')<>'Y')", SKConMast)
                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()

                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='LoanDetails'", SKConMast)
                If DynRs.Read Then
                    StrCheck = FetchCol("LoanDetails", "", TranCon, 1)
                    ' The existence check is on LoanDetails but the target is LoanDetailsL. The
                    ' column list comes from LoanDetails, so LoanDetailsL must have all of its
                    ' columns.
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.LoanDetailsL", SKConMast)
                    ' The old year's LoanDetails rows go in first, then its LoanDetailsL rows.
                    ' Both are limited to loans still open in the old Loanmaster.
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.LoanDetailsL(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.LoanDetails where Loanno in(select Loanno from " & yearstr & ".dbo.Loanmaster where isnull(closed,'')<>'Y')", SKConMast)
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.LoanDetailsL(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.LoanDetailsL where Loanno in(select Loanno from " & yearstr & ".dbo.Loanmaster where isnull(closed,'')<>'Y')", SKConMast)
                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()

                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='loanschemechange'", SKConMast)
                If DynRs.Read Then
                    StrCheck = FetchCol("loanschemechange", "", TranCon, 1)
                    ' Truncating first means a second run replaces these rows rather than doubling
                    ' them.
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.loanschemechange", SKConMast)
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.loanschemechange(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.loanschemechange where Loanno in(select Loanno from " & yearstr & ".dbo.Loanmaster where isnull(closed,'')<>'Y')", SKConMast)
                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()


                ' The deposit tables repeat the savings and loan pattern, with the same three
                ' YearEnd backups taken before the truncates.
                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='Depositmaster'", SKConMast)
                If DynRs.Read Then
                    StrCheck = FetchCol("DepositMaster", "", TranCon, 1)
                    conset.SKCREATE("Select * into " & Trim(SKNEXTCon) & ".dbo.DepositmasterYearEnd from " & Trim(SKNEXTCon) & ".dbo.Depositmaster", SKConMast)
                    conset.SKCREATE("Select * into " & Trim(SKNEXTCon) & ".dbo.DepositTranYearEnd from " & Trim(SKNEXTCon) & ".dbo.DepositTran", SKConMast)
                    conset.SKCREATE("Select * into " & Trim(SKNEXTCon) & ".dbo.DepositTranLYearEnd from " & Trim(SKNEXTCon) & ".dbo.DepositTranL", SKConMast)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.Depositmaster", SKConMast)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.DepositTran", SKConMast)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.DepositTranL", SKConMast)
                    ' Only deposits not marked closed carry over. The DepositTranL block below
                    ' selects on the same set of DepositNo values from the old Depositmaster.
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.Depositmaster(" & StrCheck & ")" & _
                                    " select " & StrCheck & " from " & yearstr & ".dbo.Depositmaster where isnull(closed,'')<>'Y'", SKConMast)
                End If
                ' A deposit's interest rows are handled in the next block by their own closed
                ' flag, independent of the master filter used here.
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()


                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='DepositInterestCalc'", SKConMast)
                If DynRs.Read Then
                    StrCheck = FetchCol("DepositInterestCalc", "", TranCon, 1)

                    ' This filter reads closed from DepositInterestCalc itself, not from
                    ' Depositmaster. A deposit with at least one unclosed row there brings all its
                    ' rows, closed ones included. The table is not truncated first.
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.DepositInterestCalc(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.DepositInterestCalc where DepositNo in(select Distinct DepositNo from " & yearstr & ".dbo.DepositInterestCalc where isnull(closed,'')<>'Y')", SKConMast)
                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()


                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='DepositTranL'", SKConMast)
                If DynRs.Read Then
                    StrCheck = FetchCol("DepositTranL", "", TranCon, 1)

                    ' The old year's DepositTran rows go into the new DepositTranL. The new
                    ' DepositTran therefore stays empty after the truncate in the Depositmaster
                    ' block.
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.DepositTranL(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.DepositTran" & _
                                  " where DepositNo in(select DepositNo from " & yearstr & ".dbo.Depositmaster where isnull(closed,'')<>'Y')", SKConMast)
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.DepositTranL(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.DepositTranL" & _
                                  " where DepositNo in(select DepositNo from " & yearstr & ".dbo.Depositmaster where isnull(closed,'')<>'Y')", SKConMast)
                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()

                ' The finance tables follow the same backup, truncate and open-master copy as
                ' savings, loans and deposits.
                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='FinanceMaster'", SKConMast)
                If DynRs.Read Then
                    StrCheck = FetchCol("FinanceMaster", "", TranCon, 1)
                    conset.SKCREATE("Select * into " & Trim(SKNEXTCon) & ".dbo.FinancemasterYearEnd from " & Trim(SKNEXTCon) & ".dbo.FinanceMaster", SKConMast)
                    conset.SKCREATE("Select * into " & Trim(SKNEXTCon) & ".dbo.FinanceTranYearEnd from " & Trim(SKNEXTCon) & ".dbo.FinanceTran", SKConMast)
                    conset.SKCREATE("Select * into " & Trim(SKNEXTCon) & ".dbo.FinanceTranLYearEnd from " & Trim(SKNEXTCon) & ".dbo.FinanceTranL", SKConMast)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.FinanceMaster", SKConMast)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.FinanceTran", SKConMast)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.FinanceTranL", SKConMast)
                    ' Financemaster rows carry over under the same closed rule. The FinanceTranL
                    ' block below matches their transactions by savno.
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.FinanceMaster(" & StrCheck & ")" & _
                                    " select " & StrCheck & " from " & yearstr & ".dbo.FinanceMaster where isnull(closed,'')<>'Y'", SKConMast)
                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()


                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='FinanceTranL'", SKConMast)
                If DynRs.Read Then
                    ' The column list comes from FinanceTranL. The old FinanceTran must therefore
                    ' have every column that FinanceTranL has for the first insert to run.
                    StrCheck = FetchCol("FinanceTranL", "", TranCon, 1)

                    ' FinanceTran rows match Financemaster on savno, so both tables must have that
                    ' column.
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.FinanceTranL(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.FinanceTran where savno in(select savno from " & yearstr & ".dbo.Financemaster where isnull(closed,'')<>'Y')", SKConMast)
                    ' Both old ledger tables feed the new FinanceTranL, limited to accounts still
                    ' open in the old Financemaster.
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.FinanceTranL(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.FinanceTranL where savno in(select savno from " & yearstr & ".dbo.Financemaster where isnull(closed,'')<>'Y')", SKConMast)
                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()

                ' AcHeadMaster is truncated before the copy, so account heads present only in the
                ' new database are removed.
                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='AcHeadMaster'", SKConMast)
                If DynRs.Read Then
                    StrCheck = FetchCol("AcHeadMaster", "", TranCon, 1)
                    ' Account heads are copied whole, with no deleted or closed filter.
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.AcHeadMaster", SKConMast)
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.AcHeadMaster(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.AcHeadMaster ", SKConMast)
                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()

                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='OutStanding'", SKConMast)
                If DynRs.Read Then
                    StrCheck = FetchCol("OutStanding", "", TranCon, 1)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.OutStanding", SKConMast)
                    ' This carries every live row of a bill whose signed total is non-zero, with R
                    ' rows adding and all others subtracting. A bill with R 1000 and I 600 nets
                    ' 400 and all its rows come across. R 500 against I 500 nets 0, and that bill
                    ' stays behind. Rows with de = 'Y' count in neither the total nor the copy.
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.OutStanding(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.OutStanding where isnull(de,'')<>'Y' and BillNo in(select Distinct BillNo from " & yearstr & ".dbo.OutStanding where isnull(de,'')<>'Y' " & _
                                   "group by BillNo having(isnull(sum(case when RecIss='R' then Amount else -Amount end),0)<>0) ) ", SKConMast)
                End If
                ' OutStanding is emptied and refilled in this step, so its earlier contents in the
                ' new database do not survive.
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()

                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='WorkDetails'", SKConMast)
                If DynRs.Read Then
                    StrCheck = FetchCol("WorkDetails", "", TranCon, 1)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.WorkDetails", SKConMast)
                    ' This keeps rows whose Trandate or DueDate is on or after the closing date.
                    ' The later WorkDetails block truncates again and replaces this copy.
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.WorkDetails(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.WorkDetails where (Trandate>='" & Format(DtpRecDate.Value, "dd/MMM/yyyy") & "' or DueDate>='" & Format(DtpRecDate.Value, "dd/MMM/yyyy") & "')", SKConMast)
                End If
                ' The date-limited WorkDetails copy is counted as its own step, even though a
                ' later pass replaces it.
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()

                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='WorkTran'", SKConMast)
                If DynRs.Read Then
                    StrCheck = FetchCol("WorkTran", "", TranCon, 1)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.WorkTran", SKConMast)
                    ' This is the same date rule as WorkDetails, and the later WorkTran block
                    ' replaces this copy too.
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.WorkTran(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.WorkTran where (Trandate>='" & Format(DtpRecDate.Value, "dd/MMM/yyyy") & "' or DueDate>='" & Format(DtpRecDate.Value, "dd/MMM/yyyy") & "')", SKConMast)
                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()

                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='SchemeOutStanding'", SKConMast)
                If DynRs.Read Then
                    StrCheck = FetchCol("SchemeOutStanding", "", TranCon, 1)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.SchemeOutStanding", SKConMast)
                    ' The rule is the same as OutStanding: only bills whose R-minus-other total is
                    ' not zero carry over, with all their live rows.
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.SchemeOutStanding(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.SchemeOutStanding where isnull(de,'')<>'Y'  and BillNo in(select Distinct BillNo from " & yearstr & ".dbo.SchemeOutStanding where isnull(de,'')<>'Y' " & _
                                   "group by BillNo having(isnull(sum(case when RecIss='R' then Amount else -Amount end),0)<>0) )", SKConMast)
                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()

                ' Points rows are filtered only on de. Every live row carries over regardless of
                ' its date or balance.
                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='CustomerPoints'", SKConMast)
                If DynRs.Read Then
                    StrCheck = FetchCol("CustomerPoints", "", TranCon, 1)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.CustomerPoints", SKConMast)
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.CustomerPoints(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.CustomerPoints where isnull(de,'')<>'Y' ", SKConMast)
                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()

                ' From here most blocks share one rule: truncate the new table, then copy every
                ' old row whose de is not 'Y'. A null de counts as live, and no date or status
                ' limits the copy.
                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='WorkProcess'", SKConMast)
                If DynRs.Read Then
                    StrCheck = FetchCol("WorkProcess", "", TranCon, 1)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.WorkProcess", SKConMast)
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.WorkProcess(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.WorkProcess where isnull(de,'')<>'Y' ", SKConMast)
                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()

                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='DesignExpenses'", SKConMast)
                If DynRs.Read Then
                    StrCheck = FetchCol("DesignExpenses", "", TranCon, 1)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.DesignExpenses", SKConMast)
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.DesignExpenses(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.DesignExpenses where isnull(de,'')<>'Y' ", SKConMast)
                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()

                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='DPurProcess'", SKConMast)
                If DynRs.Read Then
                    StrCheck = FetchCol("DPurProcess", "", TranCon, 1)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.DPurProcess", SKConMast)
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.DPurProcess(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.DPurProcess where isnull(de,'')<>'Y' ", SKConMast)
                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()

                ' The ...PORDER tables below use the plain de rule, so every live order carries
                ' over, with no check of whether it is complete.
                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='DYEINGPORDER'", SKConMast)
                If DynRs.Read Then
                    StrCheck = FetchCol("DYEINGPORDER", "", TranCon, 1)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.DYEINGPORDER", SKConMast)
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.DYEINGPORDER(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.DYEINGPORDER where isnull(de,'')<>'Y' ", SKConMast)
                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()

                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='FABRICPORDER'", SKConMast)
                If DynRs.Read Then
                    StrCheck = FetchCol("FABRICPORDER", "", TranCon, 1)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.FABRICPORDER", SKConMast)
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.FABRICPORDER(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.FABRICPORDER where isnull(de,'')<>'Y' ", SKConMast)
                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()

                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='FabricProcess'", SKConMast)
                If DynRs.Read Then
                    StrCheck = FetchCol("FabricProcess", "", TranCon, 1)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.FabricProcess", SKConMast)
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.FabricProcess(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.FabricProcess where isnull(de,'')<>'Y' ", SKConMast)
                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()

                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='FabricTrans'", SKConMast)
                If DynRs.Read Then
                    StrCheck = FetchCol("FabricTrans", "", TranCon, 1)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.FabricTrans", SKConMast)
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.FabricTrans(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.FabricTrans where isnull(de,'')<>'Y' ", SKConMast)
                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()


                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='ORDERPORDER'", SKConMast)
                If DynRs.Read Then
                    StrCheck = FetchCol("ORDERPORDER", "", TranCon, 1)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.ORDERPORDER", SKConMast)
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.ORDERPORDER(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.ORDERPORDER where isnull(de,'')<>'Y' ", SKConMast)
                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()

                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='PORDER'", SKConMast)
                If DynRs.Read Then
                    StrCheck = FetchCol("PORDER", "", TranCon, 1)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.PORDER", SKConMast)
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.PORDER(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.PORDER where isnull(de,'')<>'Y' ", SKConMast)
                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()


                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='REELINGPORDER'", SKConMast)
                If DynRs.Read Then
                    StrCheck = FetchCol("REELINGPORDER", "", TranCon, 1)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.REELINGPORDER", SKConMast)
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.REELINGPORDER(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.REELINGPORDER where isnull(de,'')<>'Y' ", SKConMast)
                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()

                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='TWISTINGPORDER'", SKConMast)
                If DynRs.Read Then
                    StrCheck = FetchCol("TWISTINGPORDER", "", TranCon, 1)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.TWISTINGPORDER", SKConMast)
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.TWISTINGPORDER(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.TWISTINGPORDER where isnull(de,'')<>'Y' ", SKConMast)
                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()

                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='WARPINGPORDER'", SKConMast)
                If DynRs.Read Then
                    StrCheck = FetchCol("WARPINGPORDER", "", TranCon, 1)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.WARPINGPORDER", SKConMast)
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.WARPINGPORDER(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.WARPINGPORDER where isnull(de,'')<>'Y' ", SKConMast)
                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()

                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='WASHINGPORDER'", SKConMast)
                If DynRs.Read Then
                    StrCheck = FetchCol("WASHINGPORDER", "", TranCon, 1)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.WASHINGPORDER", SKConMast)
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.WASHINGPORDER(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.WASHINGPORDER where isnull(de,'')<>'Y' ", SKConMast)
                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()

                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='WEAVINGPORDER'", SKConMast)
                If DynRs.Read Then
                    StrCheck = FetchCol("WEAVINGPORDER", "", TranCon, 1)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.WEAVINGPORDER", SKConMast)
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.WEAVINGPORDER(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.WEAVINGPORDER where isnull(de,'')<>'Y' ", SKConMast)
                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()


                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='WINDINGPORDER'", SKConMast)
                If DynRs.Read Then
                    StrCheck = FetchCol("WINDINGPORDER", "", TranCon, 1)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.WINDINGPORDER", SKConMast)
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.WINDINGPORDER(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.WINDINGPORDER where isnull(de,'')<>'Y' ", SKConMast)
                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()


                ' BatchQCTestTrans and BranchDepoOrder also use the plain de rule, so their whole
                ' live history moves into the new year.
                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='BatchQCTestTrans'", SKConMast)
                If DynRs.Read Then
                    StrCheck = FetchCol("BatchQCTestTrans", "", TranCon, 1)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.BatchQCTestTrans", SKConMast)
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.BatchQCTestTrans(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.BatchQCTestTrans where isnull(de,'')<>'Y' ", SKConMast)
                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()


                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='BranchDepoOrder'", SKConMast)
                If DynRs.Read Then
                    StrCheck = FetchCol("BranchDepoOrder", "", TranCon, 1)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.BranchDepoOrder", SKConMast)
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.BranchDepoOrder(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.BranchDepoOrder where isnull(de,'')<>'Y' ", SKConMast)
                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()

                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='Indent'", SKConMast)
                If DynRs.Read Then
                    StrCheck = FetchCol("Indent", "", TranCon, 1)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.Indent", SKConMast)
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.Indent(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.Indent where isnull(de,'')<>'Y' and IndentNo in(select Distinct IndentNo from " & yearstr & ".dbo.Indent where isnull(de,'')<>'Y' " & _
                                   "group by IndentNo having isnull(sum(case when Reciss='I' then pieces else -Pieces end),0) > 0 ) ", SKConMast)
                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()

                ' Rows already received (Recd = 'Y') stay behind along with deleted ones. A null
                ' Recd counts as not received.
                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='BranchIndent'", SKConMast)
                If DynRs.Read Then
                    StrCheck = FetchCol("BranchIndent", "", TranCon, 1)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.BranchIndent", SKConMast)
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.BranchIndent(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.BranchIndent where isnull(De,'')<>'Y' and isnull(Recd,'')<>'Y' ", SKConMast)
                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()


                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()

                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='TyreTrans'", SKConMast)
                If DynRs.Read Then
                    StrCheck = FetchCol("TyreTrans", "", TranCon, 1)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.TyreTrans", SKConMast)
                    ' This keeps rows later than one month before the closing date. For
                    ' 31/Mar/2015, DateAdd gives 28/Feb/2015 (the day clamps to the month's end),
                    ' so RDate must be after 28/Feb/2015.
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.TyreTrans(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.TyreTrans where isnull(de,'')<>'Y'  and RDate>'" & Format(DateAdd(DateInterval.Month, -1, DtpRecDate.Value), "dd/MMM/yyyy") & "'", SKConMast)
                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()

                ' The job cards live in JobWorks; a card stays open until it is delivered.
                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='JobWorks'", SKConMast)
                If DynRs.Read Then
                    StrCheck = FetchCol("JobWorks", "", TranCon, 1)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.JobWorks", SKConMast)
                    ' DeliveryDate is compared with '' after isnull. A row carries over when its
                    ' delivery date is null or empty text, and stays behind once a date is filled
                    ' in.
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.JobWorks(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.JobWorks where isnull(de,'')<>'Y' and isnull(DeliveryDate,'')='' ", SKConMast)
                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()


                ' Detail rows carry over when their JobCardNo appears on a live, unreceived row of
                ' the old year's JobWork table. The details' own de flag must also not be 'Y'.
                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='JobWorkDetails'", SKConMast)
                If DynRs.Read Then
                    StrCheck = FetchCol("JobWorkDetails", "", TranCon, 1)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.JobWorkDetails", SKConMast)
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.JobWorkDetails(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.JobWorkDetails where isnull(de,'')<>'Y' and JobCardNo in(select distinct JobCardNo from " & yearstr & ".dbo.JobWork where isnull(de,'')<>'Y' and isnull(Recd,'')<>'Y') ", SKConMast)
                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()


                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='Production'", SKConMast)
                If DynRs.Read Then
                    StrCheck = FetchCol("Production", "", TranCon, 1)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.Production", SKConMast)
                    ' The cut-off is the same as TyreTrans: RDate after the closing date less one
                    ' month.
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.Production(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.Production where isnull(de,'')<>'Y' and RDate>'" & Format(DateAdd(DateInterval.Month, -1, DtpRecDate.Value), "dd/MMM/yyyy") & "'  ", SKConMast)
                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()

                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='ProductionTran'", SKConMast)
                If DynRs.Read Then
                    StrCheck = FetchCol("ProductionTran", "", TranCon, 1)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.ProductionTran", SKConMast)
                    ' The cut-off goes into the SQL as dd/MMM/yyyy text, as in the TyreTrans and
                    ' Production blocks. The comparison with RDate therefore depends on the server
                    ' reading that form as a date.
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.ProductionTran(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.ProductionTran where isnull(de,'')<>'Y' and RDate>'" & Format(DateAdd(DateInterval.Month, -1, DtpRecDate.Value), "dd/MMM/yyyy") & "'  ", SKConMast)
                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()

                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='PurchaseOrder'", SKConMast)
                If DynRs.Read Then
                    StrCheck = FetchCol("PurchaseOrder", "", TranCon, 1)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.PurchaseOrder", SKConMast)
                    ' Only orders with unpurchased pieces carry over, with nulls taken as 0.
                    ' Pieces 50 with PurPieces 30 leaves 20 and is kept; 50 against 50 is dropped.
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.PurchaseOrder(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.PurchaseOrder where isnull(de,'')<>'Y' and isnull(Pieces,0)-isnull(PurPieces,0)>0 ", SKConMast)
                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()

                ' DepoIndent, DepoOrder, the GRN tables and the QC and inventory batch tables that
                ' follow use the plain de rule.
                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='DepoIndent'", SKConMast)
                If DynRs.Read Then
                    StrCheck = FetchCol("DepoIndent", "", TranCon, 1)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.DepoIndent", SKConMast)
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.DepoIndent(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.DepoIndent where isnull(de,'')<>'Y' ", SKConMast)
                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()

                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='DepoOrder'", SKConMast)
                If DynRs.Read Then
                    StrCheck = FetchCol("DepoOrder", "", TranCon, 1)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.DepoOrder", SKConMast)
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.DepoOrder(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.DepoOrder where isnull(de,'')<>'Y' ", SKConMast)
                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()

                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='GRNTrans'", SKConMast)
                If DynRs.Read Then
                    StrCheck = FetchCol("GRNTrans", "", TranCon, 1)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.GRNTrans", SKConMast)
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.GRNTrans(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.GRNTrans where isnull(de,'')<>'Y' ", SKConMast)
                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()

                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='GRNTransQC'", SKConMast)
                If DynRs.Read Then
                    StrCheck = FetchCol("GRNTransQC", "", TranCon, 1)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.GRNTransQC", SKConMast)
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.GRNTransQC(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.GRNTransQC where isnull(de,'')<>'Y' ", SKConMast)
                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()

                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='IndentQC'", SKConMast)
                If DynRs.Read Then
                    StrCheck = FetchCol("IndentQC", "", TranCon, 1)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.IndentQC", SKConMast)
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.IndentQC(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.IndentQC where isnull(de,'')<>'Y' ", SKConMast)
                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()

                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='InventoryTransBatch'", SKConMast)
                If DynRs.Read Then
                    StrCheck = FetchCol("InventoryTransBatch", "", TranCon, 1)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.InventoryTransBatch", SKConMast)
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.InventoryTransBatch(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.InventoryTransBatch where isnull(de,'')<>'Y' ", SKConMast)
                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()

                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='InventoryTransQC'", SKConMast)
                If DynRs.Read Then
                    StrCheck = FetchCol("InventoryTransQC", "", TranCon, 1)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.InventoryTransQC", SKConMast)
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.InventoryTransQC(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.InventoryTransQC where isnull(de,'')<>'Y' ", SKConMast)
                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()

                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='LabStockTrans'", SKConMast)
                If DynRs.Read Then
                    StrCheck = FetchCol("LabStockTrans", "", TranCon, 1)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.LabStockTrans", SKConMast)
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.LabStockTrans(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.LabStockTrans where isnull(de,'')<>'Y' ", SKConMast)
                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()

                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='QCTestTrans'", SKConMast)
                If DynRs.Read Then
                    StrCheck = FetchCol("QCTestTrans", "", TranCon, 1)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.QCTestTrans", SKConMast)
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.QCTestTrans(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.QCTestTrans where isnull(de,'')<>'Y' ", SKConMast)
                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()

                ' RepDaySchedule, ScanTrans, StockRetTrans, StockTransfer and PurchaseEnquiry also
                ' copy every live row, with no date or status limit.
                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='RepDaySchedule'", SKConMast)
                If DynRs.Read Then
                    StrCheck = FetchCol("RepDaySchedule", "", TranCon, 1)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.RepDaySchedule", SKConMast)
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.RepDaySchedule(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.RepDaySchedule where isnull(de,'')<>'Y' ", SKConMast)
                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()

                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='ScanTrans'", SKConMast)
                If DynRs.Read Then
                    StrCheck = FetchCol("ScanTrans", "", TranCon, 1)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.ScanTrans", SKConMast)
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.ScanTrans(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.ScanTrans where isnull(de,'')<>'Y' ", SKConMast)
                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()

                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='StockRetTrans'", SKConMast)
                If DynRs.Read Then
                    StrCheck = FetchCol("StockRetTrans", "", TranCon, 1)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.StockRetTrans", SKConMast)
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.StockRetTrans(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.StockRetTrans where isnull(de,'')<>'Y' ", SKConMast)
                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()

                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='StockTransfer'", SKConMast)
                If DynRs.Read Then
                    StrCheck = FetchCol("StockTransfer", "", TranCon, 1)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.StockTransfer", SKConMast)
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.StockTransfer(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.StockTransfer where isnull(de,'')<>'Y' ", SKConMast)
                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()

                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='PurchaseEnquiry'", SKConMast)
                If DynRs.Read Then
                    StrCheck = FetchCol("PurchaseEnquiry", "", TranCon, 1)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.PurchaseEnquiry", SKConMast)
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.PurchaseEnquiry(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.PurchaseEnquiry where isnull(de,'')<>'Y' ", SKConMast)
                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()

                ' Delivered orders stay behind. The RejectionIn and DeliveryNote blocks later
                ' choose their rows by this same undelivered set, read from the old OrderBook.
                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='OrderBook'", SKConMast)
                If DynRs.Read Then
                    StrCheck = FetchCol("OrderBook", "", TranCon, 1)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.OrderBook", SKConMast)
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.OrderBook(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.OrderBook where isnull(de,'')<>'Y'  and isnull(Delivered,'')<>'Y' ", SKConMast)
                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()

                ' Completed lots stay behind. A null Completed counts as not completed.
                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='Lot'", SKConMast)
                If DynRs.Read Then
                    StrCheck = FetchCol("Lot", "", TranCon, 1)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.Lot", SKConMast)
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.Lot(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.Lot where isnull(de,'')<>'Y'  and isnull(Completed,'')<>'Y' ", SKConMast)
                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()

                ' Received transfers stay behind, as in BranchIndent, so the new year holds only
                ' those still on the way.
                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='BranchInventoryTrans'", SKConMast)
                If DynRs.Read Then
                    StrCheck = FetchCol("BranchInventoryTrans", "", TranCon, 1)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.BranchInventoryTrans", SKConMast)
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.BranchInventoryTrans(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.BranchInventoryTrans where isnull(de,'')<>'Y'  and isnull(Recd,'')<>'Y' ", SKConMast)
                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()

                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='WorkSchedule'", SKConMast)
                If DynRs.Read Then
                    StrCheck = FetchCol("WorkSchedule", "", TranCon, 1)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.WorkSchedule", SKConMast)
                    ' This keeps rows with WorkDate strictly after the closing date. The later
                    ' WorkSchedule block replaces this copy.
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.WorkSchedule(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.WorkSchedule where isnull(de,'')<>'Y'  and isnull(WorkDate,'')>'" & Format(DtpRecDate.Value, "dd/MMM/yyyy") & "' ", SKConMast)
                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()

                ' JewelOrder and JewelCustRecd drop delivered rows, as OrderBook does, each on its
                ' own Delivered flag.
                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='JewelOrder'", SKConMast)
                If DynRs.Read Then
                    StrCheck = FetchCol("JewelOrder", "", TranCon, 1)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.JewelOrder", SKConMast)
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.JewelOrder(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.JewelOrder where isnull(de,'')<>'Y'  and isnull(Delivered,'')<>'Y' ", SKConMast)
                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()

                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='JewelCustRecd'", SKConMast)
                If DynRs.Read Then
                    StrCheck = FetchCol("JewelCustRecd", "", TranCon, 1)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.JewelCustRecd", SKConMast)
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.JewelCustRecd(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.JewelCustRecd where isnull(de,'')<>'Y'  and isnull(Delivered,'')<>'Y' ", SKConMast)
                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()

                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='Taged'", SKConMast)
                If DynRs.Read Then
                    StrCheck = FetchCol("Taged", "", TranCon, 1)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.Taged", SKConMast)
                    ' Only rows whose IDate is null or empty carry over; any row with an IDate
                    ' stays behind.
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.Taged(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.Taged where isnull(IDate,'')='' ", SKConMast)
                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()

                ' TagStone uses the same IDate test as Taged. Neither block checks de, so a
                ' deleted row with no IDate still carries over.
                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='TagStone'", SKConMast)
                If DynRs.Read Then
                    StrCheck = FetchCol("TagStone", "", TranCon, 1)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.TagStone", SKConMast)
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.TagStone(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.TagStone where isnull(IDate,'')='' ", SKConMast)
                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()

                ' The non-tagged tables use the de rule instead of the IDate test, so they carry
                ' every live row whether or not it was ever issued.
                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='NonTaged'", SKConMast)
                If DynRs.Read Then
                    StrCheck = FetchCol("NonTaged", "", TranCon, 1)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.NonTaged", SKConMast)
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.NonTaged(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.NonTaged where isnull(de,'')<>'Y' ", SKConMast)
                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()

                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='NonTagStone'", SKConMast)
                If DynRs.Read Then
                    StrCheck = FetchCol("NonTagStone", "", TranCon, 1)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.NonTagStone", SKConMast)
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.NonTagStone(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.NonTagStone where isnull(De,'')<>'Y' ", SKConMast)
                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()


                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='InspTrans'", SKConMast)
                If DynRs.Read Then
                    StrCheck = FetchCol("InspTrans", "", TranCon, 1)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.InspTrans", SKConMast)
                    ' InspTrans and InspTransStone are copied whole, with no de filter.
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.InspTrans(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.InspTrans ", SKConMast)
                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()

                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='InspTransStone'", SKConMast)
                If DynRs.Read Then
                    StrCheck = FetchCol("InspTransStone", "", TranCon, 1)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.InspTransStone", SKConMast)
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.InspTransStone(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.InspTransStone ", SKConMast)
                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()
                ' Stock carries over in one of three ways depending on the trimmed, upper-cased
                ' compcode. Codes not listed take the plain copy in the last branch.
                If UCase(Trim(conset.compcode)) = "HEADS" Or UCase(Trim(conset.compcode)) = "YERCD" Or UCase(Trim(conset.compcode)) = "GIRIS" Then
                    ' If the new database has no InventoryTrans, none of this branch runs.
                    ' RateMaster then keeps its deleted and inactive rows, and no work tables are
                    ' built.
                    DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='InventoryTrans'", SKConMast)
                    If DynRs.Read Then

                        ' The work tables carry Node_Id in their names, so runs from different
                        ' nodes use separate tables. They live in MainCon's database, not the new
                        ' one. The SELECT INTO statements below need these names free.
                        conset.SKCLEAR("RateMasterYear" & Node_Id, MainCon)
                        conset.SKCLEAR("RateMasterYearEnd" & Node_Id, MainCon)
                        conset.SKCLEAR("InventoryYear" & Node_Id, MainCon)
                        ' This nets pieces per branch and subcode, with R adding and all else
                        ' subtracting, and keeps only pairs with more than zero left. R 20 and S
                        ' 15 gives 5 and is kept; 20 against 20 gives 0 and is left out.
                        conset.SKCREATE("Select Branch,SubCode,sum(case when reciss='R' then Pieces else -Pieces end) Pcs into InventoryYear" & Node_Id & " from " & yearstr & ".Dbo.InventoryTrans where ISNULL(de,'')<>'Y' group by branch,subcode having sum(case when reciss='R' then Pieces else -Pieces end)>0 ", MainCon)
                        ' This snapshots rate rows that are neither deleted nor inactive ('N'). A
                        ' null Active counts as active.
                        conset.SKCREATE("Select * into RateMasterYear" & Node_Id & " from RateMaster where ISNULL(de,'')<>'Y' and isnull(active,'')<>'N'", MainCon)
                        ' The new InventoryTrans is emptied after both work tables are built and
                        ' before the four-part insert fills it.
                        conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.InventoryTrans", SKConMast)

                        ' Four parts each give one R row per group. Tagged subproducts (Taged =
                        ' 'Y') come first, without and then with a BillDate, then untagged ones in
                        ' the same order. Billed groups get the closing date as BillDate and
                        ' unbilled ones get null. TranDate is the latest non-deleted R row for
                        ' that EanCode whose BType is not 'SR'.
                        StrInventory = "select 'R' RecIss,Null BillDate,(select max(TranDate) from " & yearstr & ".dbo.InventoryTrans where Eancode=I.Eancode and isnull(de,'')<>'Y' and isnull(RecIss,'')='R' and isnull(BType,'') not in('SR')) TranDate,R.Procode,I.subcode,I.branch,SUM(case when RecIss='R' then Pieces else -Pieces end) Pieces,"
                        ' The rate columns, ProCode and EanCode all come from the snapshot row,
                        ' not from the old stock rows, so carried stock takes RateMaster's values
                        ' at the time of the run. For tagged items, the snapshot row is matched on
                        ' SubCode alone, so the EanCode written is the rate row's, which can
                        ' differ from the stock row's own I.Eancode.
                        StrInventory &= "R.EanCode, R.MRP, R.SalRate, R.PurRate, R.WholeSale1, R.WholeSale2, R.WholeSale3, R.WholeSale4, R.WholeSale5"
                        StrInventory &= " from " & yearstr & ".dbo.InventoryTrans I "
                        ' Tagged items join the rate snapshot on SubCode alone through an inner
                        ' join. A subcode with no active rate row is dropped, and one with several
                        ' rate rows yields one group per rate row.
                        StrInventory &= " inner join RateMasterYear" & Node_Id & " R on R.SubCode=I.Subcode "
                        StrInventory &= " inner join InventoryYear" & Node_Id & " S with (nolock) On S.Subcode=I.Subcode and S.Branch=I.Branch "
                        ' S.Pcs > 0 tests the branch-and-subcode total, not each EanCode group, so
                        ' a group's own Pieces sum can still be zero or negative. subproduct has
                        ' no database name and is read from MainCon's database.
                        StrInventory &= " where I.SubCode in(select subcode from subproduct where ISNULL(Taged,'')='Y') and isnull(BillDate,'')='' and isnull(I.de,'')<>'Y' and isnull(S.Pcs,0)>0 "
                        ' I.Eancode is part of the grouping, so each EanCode of a subcode forms
                        ' its own row, even when several of them share one rate row.
                        StrInventory &= " group by I.Eancode,R.EanCode,R.Procode,I.SubCode,I.branch,R.MRP,R.SalRate,R.PurRate,R.WholeSale1,R.WholeSale2,R.WholeSale3,R.WholeSale4,R.WholeSale5 "
                        StrInventory &= " union all "
                        ' TranDate comes from a lookup on I.Eancode. It is null when that EanCode
                        ' has no live R row outside BType 'SR'.
                        StrInventory &= " select 'R' RecIss,'" & Format(DtpRecDate.Value, "dd/MMM/yyyy") & "' BillDate,(select max(TranDate) from " & yearstr & ".dbo.InventoryTrans where Eancode=I.Eancode and isnull(de,'')<>'Y' and isnull(RecIss,'')='R' and isnull(BType,'') not in('SR'))  TranDate,R.Procode,I.subcode,I.branch,SUM(case when RecIss='R' then Pieces else -Pieces end) Pieces,"
                        StrInventory &= " R.EanCode, R.MRP, R.SalRate, R.PurRate, R.WholeSale1, R.WholeSale2, R.WholeSale3, R.WholeSale4, R.WholeSale5"
                        StrInventory &= " from " & yearstr & ".dbo.InventoryTrans I"
                        StrInventory &= " inner join RateMasterYear" & Node_Id & " R on R.SubCode=I.Subcode"
                        StrInventory &= " inner join InventoryYear" & Node_Id & " S with (nolock) On S.Subcode=I.Subcode and S.Branch=I.Branch "
                        ' The billed and unbilled parts split on whether BillDate is empty after
                        ' isnull. Each live tagged stock row falls into exactly one of these two
                        ' parts.
                        StrInventory &= " where I.SubCode in(select subcode from subproduct where ISNULL(Taged,'')='Y') and isnull(BillDate,'')<>'' and isnull(I.de,'')<>'Y' and isnull(S.Pcs,0)>0 "
                        StrInventory &= " group by I.Eancode,R.EanCode,R.Procode,I.SubCode,I.branch,R.MRP,R.SalRate,R.PurRate,R.WholeSale1,R.WholeSale2,R.WholeSale3,R.WholeSale4,R.WholeSale5 "
                        StrInventory &= " union all "
                        StrInventory &= " select 'R' RecIss,Null BillDate,(select max(TranDate) from " & yearstr & ".dbo.InventoryTrans where Eancode=I.Eancode and isnull(de,'')<>'Y' and isnull(RecIss,'')='R' and isnull(BType,'') not in('SR'))  TranDate,R.Procode,I.subcode,I.branch,SUM(case when RecIss='R' then Pieces else -Pieces end) Pieces,"
                        StrInventory &= " R.EanCode, R.MRP, R.SalRate, R.PurRate, R.WholeSale1, R.WholeSale2, R.WholeSale3, R.WholeSale4, R.WholeSale5"
                        StrInventory &= " from " & yearstr & ".dbo.InventoryTrans I"
                        ' Untagged items use a left join on SubCode, EanCode and Mrp. Stock with
                        ' no exact rate match still carries over, but with ProCode, EanCode and
                        ' every rate column null.
                        StrInventory &= " left join RateMasterYear" & Node_Id & " R on R.SubCode=I.Subcode and R.EanCode=I.Eancode and R.Mrp=I.Mrp"
                        StrInventory &= " inner join InventoryYear" & Node_Id & " S with (nolock) On S.Subcode=I.Subcode and S.Branch=I.Branch "
                        ' The Taged test is negated here. A subcode with no subproduct row at all
                        ' is in neither IN list, so its stock is left out of all four parts.
                        StrInventory &= " where I.SubCode in(select subcode from subproduct where ISNULL(Taged,'')<>'Y') and isnull(BillDate,'')='' and isnull(I.de,'')<>'Y'  and isnull(S.Pcs,0)>0 "
                        ' Untagged rows with no rate match group on null R columns. They therefore
                        ' collapse into one row per I.Eancode, subcode and branch, with the pieces
                        ' summed.
                        StrInventory &= " group by I.Eancode,R.EanCode,R.Procode,I.SubCode,I.branch,R.MRP,R.SalRate,R.PurRate,R.WholeSale1,R.WholeSale2,R.WholeSale3,R.WholeSale4,R.WholeSale5 "
                        StrInventory &= " union all "
                        StrInventory &= " select 'R' RecIss,'" & Format(DtpRecDate.Value, "dd/MMM/yyyy") & "' BillDate,(select max(TranDate) from " & yearstr & ".dbo.InventoryTrans where Eancode=I.Eancode and isnull(de,'')<>'Y' and isnull(RecIss,'')='R' and isnull(BType,'') not in('SR'))  TranDate,R.Procode,I.subcode,I.branch,SUM(case when RecIss='R' then Pieces else -Pieces end) Pieces,"
                        StrInventory &= " R.EanCode, R.MRP, R.SalRate, R.PurRate, R.WholeSale1, R.WholeSale2, R.WholeSale3, R.WholeSale4, R.WholeSale5"
                        StrInventory &= " from " & yearstr & ".dbo.InventoryTrans I"
                        StrInventory &= " left join RateMasterYear" & Node_Id & " R on R.SubCode=I.Subcode and R.EanCode=I.Eancode and R.Mrp=I.Mrp"
                        StrInventory &= " inner join InventoryYear" & Node_Id & " S with (nolock) On S.Subcode=I.Subcode and S.Branch=I.Branch "
                        StrInventory &= " where I.SubCode in(select subcode from subproduct where ISNULL(Taged,'')<>'Y') and isnull(BillDate,'')<>'' and isnull(I.de,'')<>'Y' and isnull(S.Pcs,0)>0 "
                        StrInventory &= " group by I.Eancode,R.EanCode,R.Procode,I.SubCode,I.branch,R.MRP,R.SalRate,R.PurRate,R.WholeSale1,R.WholeSale2,R.WholeSale3,R.WholeSale4,R.WholeSale5 "
                        ' union all keeps every row from the four parts, duplicates included. The
                        ' final order by sorts the combined rows by subcode.
                        StrInventory &= " order by I.subcode "
                        ' This runs on MainCon with the target named in full, so MainCon's login
                        ' must reach both databases. The column list must stay in the same order
                        ' as the select list built in StrInventory.
                        conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.InventoryTrans(RecIss,BillDate,TranDate,ProCode,Subcode,Branch,Pieces,EanCode,MRP,SalRate,PurRate,WholeSale1,WholeSale2,WholeSale3,WholeSale4,WholeSale5) " & StrInventory, MainCon)
                        ' The full RateMaster snapshot is taken before the two deletes, so the
                        ' deleted and inactive rows they remove survive in RateMasterYearEnd.
                        conset.SKCREATE("Select * into RateMasterYearEnd" & Node_Id & " from RateMaster ", MainCon)
                        conset.SKCREATE("Delete from RateMaster where isnull(De,'')='Y'", MainCon)
                        conset.SKCREATE("Delete from RateMaster where isnull(Active,'')='N'", MainCon)
                    End If
                ElseIf UCase(Trim(conset.compcode)) = "EARTH" Or UCase(Trim(conset.compcode)) = "KARUR" Or UCase(Trim(conset.compcode)) = "ARIYA" Then
                    ' This branch checks and empties only the new InventoryTrans. RateMaster and
                    ' the work tables of the first branch are not touched.
                    DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='InventoryTrans'", SKConMast)
                    If DynRs.Read Then
                        StrCheck = FetchCol("InventoryTrans", "", TranCon, 1)
                        conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.InventoryTrans", SKConMast)
                        ' Stock collapses into one opening R row per ProCode, SubCode, EanCode,
                        ' MRP, SalRate, PurRate and Branch, dated on the closing date with Remarks
                        ' 'YEAR END'. Billed groups keep their latest BillDate and unbilled ones
                        ' get null. Groups whose net is zero or negative are still inserted.
                        conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.InventoryTrans(TranDate,BillDate,BillNo,ProCode,SubCode,Pieces,RecIss,Active,EanCode,MRP,SalRate,PurRate,Branch,Transfered,Remarks)" & _
                                       " Select '" & Format(DtpRecDate.Value, "dd/MMM/yyyy") & "' TranDate,max(BillDate) BillDate,Null BillNo,ProCode,SubCode,SUM(Case when RecIss='R' then Pieces else -Pieces end) Pieces,'R' RecIss,'Y' Active,EanCode,MRP,SalRate,PurRate,Branch,'Y' Transfered,'YEAR END' from  " & yearstr & ".dbo.InventoryTrans where ISNULL(De,'')<>'Y' and isnull(BillDate,'')<>'' group by ProCode,SubCode,EanCode,MRP,SalRate,PurRate,Branch ", SKConMast)
                        ' The unbilled insert runs second, with BillDate null. A group key can
                        ' therefore get one billed and one unbilled opening row.
                        conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.InventoryTrans(TranDate,BillDate,BillNo,ProCode,SubCode,Pieces,RecIss,Active,EanCode,MRP,SalRate,PurRate,Branch,Transfered,Remarks)" & _
                                       " Select '" & Format(DtpRecDate.Value, "dd/MMM/yyyy") & "' TranDate,Null BillDate,Null BillNo,ProCode,SubCode,SUM(Case when RecIss='R' then Pieces else -Pieces end) Pieces,'R' RecIss,'Y' Active,EanCode,MRP,SalRate,PurRate,Branch,'Y' Transfered,'YEAR END' from  " & yearstr & ".dbo.InventoryTrans where ISNULL(De,'')<>'Y' and isnull(BillDate,'')='' group by ProCode,SubCode,EanCode,MRP,SalRate,PurRate,Branch ", SKConMast)
                    End If
                Else
                    ' Any other compcode copies every live InventoryTrans row unchanged, keeping
                    ' its original dates, bills and rates.
                    DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='InventoryTrans'", SKConMast)
                    If DynRs.Read Then
                        StrCheck = FetchCol("InventoryTrans", "", TranCon, 1)
                        conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.InventoryTrans", SKConMast)
                        conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.InventoryTrans(" & StrCheck & ")" & _
                                       " select " & StrCheck & " from " & yearstr & ".dbo.InventoryTrans where isnull(de,'')<>'Y' ", SKConMast)
                    End If
                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()

                ' CardTrans, InOutLog and LockerTrans follow the de rule, so they carry their full
                ' live history rather than only open items.
                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='CardTrans'", SKConMast)
                If DynRs.Read Then
                    StrCheck = FetchCol("CardTrans", "", TranCon, 1)

                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.CardTrans", SKConMast)
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.CardTrans(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.CardTrans where isnull(de,'')<>'Y' ", SKConMast)
                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()

                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='InOutLog'", SKConMast)
                If DynRs.Read Then
                    StrCheck = FetchCol("InOutLog", "", TranCon, 1)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.InOutLog", SKConMast)
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.InOutLog(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.InOutLog where isnull(de,'')<>'Y' ", SKConMast)
                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()

                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='LockerTrans'", SKConMast)
                If DynRs.Read Then
                    StrCheck = FetchCol("LockerTrans", "", TranCon, 1)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.LockerTrans", SKConMast)
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.LockerTrans(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.LockerTrans where isnull(de,'')<>'Y' ", SKConMast)
                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()

                ' This second WorkTran pass truncates again, so its copy of every non-deleted row
                ' replaces the date-limited copy made earlier.
                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='WorkTran'", SKConMast)
                If DynRs.Read Then
                    StrCheck = FetchCol("WorkTran", "", TranCon, 1)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.WorkTran", SKConMast)
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.WorkTran(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.WorkTran where isnull(de,'')<>'Y' ", SKConMast)
                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()

                ' WorkTimeMail has no where clause, so every old row comes across, as with
                ' AcHeadMaster and the Insp tables.
                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='WorkTimeMail'", SKConMast)
                If DynRs.Read Then
                    StrCheck = FetchCol("WorkTimeMail", "", TranCon, 1)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.WorkTimeMail", SKConMast)
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.WorkTimeMail(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.WorkTimeMail ", SKConMast)
                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()

                ' This second WorkSchedule pass truncates again, so its copy of every non-deleted
                ' row replaces the earlier copy limited to WorkDate after the closing date.
                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='WorkSchedule'", SKConMast)
                If DynRs.Read Then
                    StrCheck = FetchCol("WorkSchedule", "", TranCon, 1)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.WorkSchedule", SKConMast)
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.WorkSchedule(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.WorkSchedule where isnull(de,'')<>'Y' ", SKConMast)
                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()

                ' This second WorkDetails pass truncates again, so its copy of every non-deleted
                ' row replaces the earlier date-limited copy.
                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='WorkDetails'", SKConMast)
                If DynRs.Read Then
                    StrCheck = FetchCol("WorkDetails", "", TranCon, 1)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.WorkDetails", SKConMast)
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.WorkDetails(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.WorkDetails where isnull(de,'')<>'Y' ", SKConMast)
                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()

                ' VisitorsLog through FileTrans use the de rule with no date limit. The new year
                ' starts with the old year's full live history of each.
                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='VisitorsLog'", SKConMast)
                If DynRs.Read Then
                    StrCheck = FetchCol("VisitorsLog", "", TranCon, 1)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.VisitorsLog", SKConMast)
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.VisitorsLog(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.VisitorsLog where isnull(de,'')<>'Y' ", SKConMast)
                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()

                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='StaffCommission'", SKConMast)
                If DynRs.Read Then
                    StrCheck = FetchCol("StaffCommission", "", TranCon, 1)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.StaffCommission", SKConMast)
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.StaffCommission(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.StaffCommission where isnull(de,'')<>'Y' ", SKConMast)
                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()

                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='GiftTrans'", SKConMast)
                If DynRs.Read Then
                    StrCheck = FetchCol("GiftTrans", "", TranCon, 1)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.GiftTrans", SKConMast)
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.GiftTrans(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.GiftTrans where isnull(de,'')<>'Y' ", SKConMast)
                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()

                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='FileTrans'", SKConMast)
                If DynRs.Read Then
                    StrCheck = FetchCol("FileTrans", "", TranCon, 1)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.FileTrans", SKConMast)
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.FileTrans(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.FileTrans where isnull(de,'')<>'Y' ", SKConMast)
                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()

                ' This copy is truncated and replaced by the later CollTran block.
                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='CollTran'", SKConMast)
                If DynRs.Read Then
                    StrCheck = FetchCol("CollTran", "", TranCon, 1)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.CollTran", SKConMast)
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.CollTran(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.CollTran where isnull(de,'')<>'Y' ", SKConMast)
                End If

                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()


                ' BudJet rows keep whatever values they held; the copy changes no column.
                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='BudJet'", SKConMast)
                If DynRs.Read Then
                    StrCheck = FetchCol("BudJet", "", TranCon, 1)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.BudJet", SKConMast)
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.BudJet(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.BudJet where isnull(de,'')<>'Y' ", SKConMast)
                End If

                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()

                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='RejectionIn'", SKConMast)
                If DynRs.Read Then
                    ' RejectionIn also needs OrderBook, because it keeps only rows whose order is
                    ' still undelivered in the old year's OrderBook.
                    DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='OrderBook'", SKConMast)
                    If DynRs.Read Then
                        ' If OrderBook is missing from the new database, RejectionIn is neither
                        ' emptied nor refilled and keeps whatever it already held.
                        StrCheck = FetchCol("RejectionIn", "", TranCon, 1)
                        conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.RejectionIn", SKConMast)
                        conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.RejectionIn(" & StrCheck & ")" & _
                                       " select " & StrCheck & " from " & yearstr & ".dbo.RejectionIn where isnull(de,'')<>'Y'  and OrderNo in(select distinct Orderno from " & yearstr & ".dbo.OrderBook where isnull(de,'')<>'Y'  and isnull(Delivered,'')<>'Y' ) ", SKConMast)
                    End If
                End If

                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()

                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='DeliveryNote'", SKConMast)
                If DynRs.Read Then
                    ' DeliveryNote follows the same rule: rows carry over only for orders still
                    ' undelivered in the old OrderBook.
                    DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='OrderBook'", SKConMast)
                    If DynRs.Read Then
                        ' The DeliveryNote check mirrors RejectionIn: without OrderBook in the new
                        ' database, DeliveryNote stays as it was.
                        StrCheck = FetchCol("DeliveryNote", "", TranCon, 1)
                        conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.DeliveryNote", SKConMast)
                        conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.DeliveryNote(" & StrCheck & ")" & _
                                       " select " & StrCheck & " from " & yearstr & ".dbo.DeliveryNote where isnull(de,'')<>'Y'  and OrderNo in(select distinct Orderno from " & yearstr & ".dbo.OrderBook where isnull(de,'')<>'Y'  and isnull(Delivered,'')<>'Y' ) ", SKConMast)
                    End If
                End If

                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()

                ' TravelsOrder drops delivered rows, as OrderBook does, but by its own Delivered
                ' flag and with no link to OrderBook.
                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='TravelsOrder'", SKConMast)
                If DynRs.Read Then

                    StrCheck = FetchCol("TravelsOrder", "", TranCon, 1)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.TravelsOrder", SKConMast)
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.TravelsOrder(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.TravelsOrder where isnull(de,'')<>'Y'  and isnull(Delivered,'')<>'Y' ", SKConMast)
                End If

                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()

                ' TravelsBill, VehicleExpenses, TravelsOffer and TravelsMonthlyBill use the plain
                ' de rule, so they carry their whole live history.
                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='TravelsBill'", SKConMast)
                If DynRs.Read Then
                    StrCheck = FetchCol("TravelsBill", "", TranCon, 1)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.TravelsBill", SKConMast)
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.TravelsBill(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.TravelsBill where isnull(de,'')<>'Y' ", SKConMast)
                End If


                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()

                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='VehicleExpenses'", SKConMast)
                If DynRs.Read Then
                    StrCheck = FetchCol("VehicleExpenses", "", TranCon, 1)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.VehicleExpenses", SKConMast)
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.VehicleExpenses(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.VehicleExpenses where isnull(de,'')<>'Y' ", SKConMast)
                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()

                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='TravelsOffer'", SKConMast)
                If DynRs.Read Then
                    StrCheck = FetchCol("TravelsOffer", "", TranCon, 1)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.TravelsOffer", SKConMast)
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.TravelsOffer(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.TravelsOffer where isnull(de,'')<>'Y' ", SKConMast)
                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()

                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='TravelsMonthlyBill'", SKConMast)
                If DynRs.Read Then
                    StrCheck = FetchCol("TravelsMonthlyBill", "", TranCon, 1)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.TravelsMonthlyBill", SKConMast)
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.TravelsMonthlyBill(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.TravelsMonthlyBill where isnull(de,'')<>'Y' ", SKConMast)
                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()

                ' This later CollTran pass also drops rows with AdjFlag = 'Y'. Because it
                ' truncates first, it is what the new year keeps.
                DynRs = conset.SKDATA("SELECT * FROM " & Trim(SKNEXTCon) & ".Dbo.SysObjects WHERE name ='CollTran'", SKConMast)
                If DynRs.Read Then
                    StrCheck = FetchCol("CollTran", "", TranCon, 1)
                    conset.SKCREATE("Truncate Table " & Trim(SKNEXTCon) & ".dbo.CollTran", SKConMast)
                    conset.SKCREATE("insert into " & Trim(SKNEXTCon) & ".dbo.CollTran(" & StrCheck & ")" & _
                                   " select " & StrCheck & " from " & yearstr & ".dbo.CollTran where isnull(de,'')<>'Y' and isnull(AdjFlag,'')<>'Y'  ", SKConMast)
                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()


                ' RefNo gets "+." and BranchTag appended as text. RefNo 0 with
                ' DefaultBranch "3" becomes 0.3, with "12" 0.12, and with "10" 0.01 (zeros that end the
                ' branch go in front), apart from "1"'s 0.1. YearControl is the
                ' two two-digit years joined, 1516 for a 2015 closing date. There is no WHERE, so
                ' every BControl row changes.
                conset.SKCREATE("update " & Trim(SKNEXTCon) & ".dbo.BControl set RefNo=isnull(refno,0)+." & BranchTag() & ",YearControl=" & Mid(nextyearstr, Len(nextyearstr) - 1, Len(nextyearstr)) & Mid(nextyearstr + 1, Len(nextyearstr) - 1, Len(nextyearstr)), SKConMast)
                ' BControl is updated after every table copy, and the counter resets below come
                ' after it.
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()

                ' Scheme, CashCounter and Category are reached through MainCon with no database
                ' name. They change in whatever database MainCon is using, not in the new one by
                ' name. Scheme's YearControl takes the four-digit year (2015), unlike BControl's
                ' 1516.
                DynRs = conset.SKDATA("SELECT * FROM SysObjects WHERE name ='Scheme'", MainCon)
                If DynRs.Read Then
                    conset.SKCREATE("Update Scheme set CurrentNo=0,YearControl=" & DateAndTime.Year(CDate(Format(DtpRecDate.Value, "dd/MMM/yyyy"))) & ",RecptNo=0,ClosingNo=0,EstClosingNo=0,EstRefNo=0", MainCon)
                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()

                ' There is no WHERE, so every CashCounter row has all these counters set to 0.
                conset.SKCREATE("Update CashCounter set SuperMarketEstNo=0,SuperMarketSalNo=0,SuperMarketSalRetNo=0,SuperMarketPurNo=0,SuperMarketPurRetNo=0,OutStandReceiptNo=0,OutStandIssueNo=0,PaymentNo=0,SuperMarketEstRetNo=0,DPurHoldNo=0,DPurRecNo=0,DPurIssNo=0,SuperMarketEstOrderNo=0,SuperMarketOrderNo=0,SuperMarketDeliveryNoteNo=0,SuperMarketRejectionInNo=0,SuperMarketOrdDeliveryNo=0,TranNo=0,PointsRecIssNo=0,HotelSalNo=0,SuperSchDiscNo=0,SuperSchDiscAdjtNo=0,MedicalEstNo=0,MedicalSalNo=0,MedicalSalRetNo=0,MedicalPurNo=0,MedicalPurRetNo=0,MedicalEstRetNo=0,MedicalEstOrderNo=0,MedicalOrderNo=0,MedicalDeliveryNoteNo=0,MedicalRejectionINNo=0,MedicalOrdDeliveryNo=0", MainCon)
                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()

                ' There is no WHERE, so every Category row has its bill numbers reset to 0.
                conset.SKCREATE("Update Category set SaleBillNo=0,SaleReturnBillNo=0,PurchaseBillNo=0,PurchaseReturnBillNo=0,ReceiptBillNo=0,IssueBillNo=0", MainCon)

                ' The bar is set to full whatever number of steps actually ran before this point.
                ProgressBar1.Value = ProgressBar1.Maximum
                ProgressBar1.Refresh()


                ' The message appears before year.txt is rewritten, so the file still names the
                ' old period while the message waits.
                MsgBox("Finished Year Closing")

                ' year.txt now names the new period, 01/Apr/2015 to 31/Mar/2016 for a 2015 closing
                ' date. End then stops the whole application, so the next start reads this file.
                FileOpen(1, conset.SKCurDir + "\year.txt", OpenMode.Output, OpenAccess.Write)
                PrintLine(1, "From Date  :01/Apr/" & DateAndTime.Year(CDate(Format(DtpRecDate.Value, "dd/MMM/yyyy"))))
                PrintLine(1, "To Date    :31/Mar/" & DateAndTime.Year(CDate(Format(DtpRecDate.Value, "dd/MMM/yyyy"))) + 1)
                FileClose(1)


                End

                End Using

            Else
                ' Choosing No creates nothing, and year.txt and the databases stay as they were.
                MsgBox("No Database Create")
                ' Focus returns to the date so that another closing date can be chosen; Start
                ' stays enabled for a further run.
                DtpRecDate.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Exit only minimises this form and restores the main view; the form stays open.
    ''' </summary>
    Private Sub cmdExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        MainForm.Picture1.Visible = True
        ' Minimising leaves the form and its fields in memory, so an enabled Start is still
        ' enabled when the form is restored.
        Me.WindowState = FormWindowState.Minimized
        MainForm.ViewSet()

    End Sub

    ''' <summary>
    ''' Enter on the date clears the password box and moves focus to it. The key buffer b is not
    ''' cleared by this.
    ''' </summary>
    Private Sub DtpRecDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DtpRecDate.KeyDown
        If e.KeyCode = Keys.Enter Then
            TxtOper_Pass.Text = ""
            TxtOper_Pass.Focus()
        End If
    End Sub

    Private Sub DtpRecDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DtpRecDate.ValueChanged
    End Sub

    Private Sub TxtOper_Pass_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtOper_Pass.Leave
        ' Leaving resets the box to White, undoing the Aqua set when it gained focus.
        BackColorSk(sender, 0)
    End Sub
    Private Sub TxtOper_Pass_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtOper_Pass.TextChanged

    End Sub

    ''' <summary>
    ''' This runs every 1000 ms once Load enables it. When MainForm's from date passes its to date,
    ''' the timer stops and End closes the whole application.
    ''' </summary>
    Private Sub SkTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles SkTimer.Tick
        ' The check runs on the UI thread. It can fire while this form's code waits in a modal
        ' MsgBox, because that box keeps processing messages, including timer ticks.
        If MainForm.DtpFrDate.Value > MainForm.DtpToDate.Value Then
            SkTimer.Enabled = False
            ' The timer is stopped before the message. While this box waits, further ticks cannot
            ' stack up more copies of it.
            MsgBox("License Expired")
            End
        End If
    End Sub

    ''' <summary>
    ''' Str is late-bound, so any object with a BackColor property works. Pattern 1 gives Aqua on
    ''' focus, and any other value gives White.
    ''' </summary>
    Public Sub BackColorSk(ByVal Str As Object, ByVal Pattern As Integer)
        If Pattern = 1 Then
            ' Late binding resolves backcolor at run time. An object without that property throws
            ' MissingMemberException here instead of failing to compile.
            Str.backcolor = System.Drawing.Color.Aqua
        Else
            Str.backcolor = System.Drawing.Color.White
        End If
    End Sub

End Class
