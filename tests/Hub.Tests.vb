Imports System.IO
Imports System.Reflection

''' <summary>
''' Login, year selection and the menu hub (frmSKSUNMAIN, MainForm), behind MainForm's licence check. The operator
''' is ADMIN; his password is typed as the keys 1 2 3 4, as the login screen keeps key codes, not text.
''' </summary>
Public Class HubTests
    ''' <summary>
    ''' Default instances from My.Forms, set on the UI thread, so every test drives the same two
    ''' forms.
    ''' </summary>
    Private Login As OBVARIO.frmSKSUNMAIN
    Private Main As OBVARIO.MainForm

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test starts Setup and shows the login
    ''' screen again.
    ''' </summary>
    Public Sub New()
        Setup.Start()
        Ui.Run(Sub()
                   Login = OBVARIO.My.MyProject.Forms.frmSKSUNMAIN : Main = OBVARIO.My.MyProject.Forms.MainForm
                   Login.Show()
               End Sub)
    End Sub

    ''' <summary>Types the keys into the box and then Enter, as the user does.</summary>
    Private Sub TypeKeys(ByVal Box As Control, ByVal ParamArray Pressed() As Keys)
        For Each K In Pressed : Ui.Key(Box, K) : Next
        Ui.Key(Box, Keys.Enter)
    End Sub

    ''' <summary>
    ''' Enter on the name runs the name check first; a valid name adds no message. The password keys
    ''' and their Enter follow.
    ''' </summary>
    Private Sub SignIn(ByVal ParamArray Pressed() As Keys)
        Login.cbouser.Text = "ADMIN"
        Ui.Key(Login.cbouser, Keys.Enter)
        TypeKeys(Login.txtpassword, Pressed)
    End Sub

    ''' <summary>
    ''' Counts ADMIN's OperatorLog rows of one kind. Tests compare the counts before and after, so
    ''' rows left by other tests do not matter.
    ''' </summary>
    Private Function Logs(ByVal InOut As String) As Integer
        Return CInt(Ui.Row(conset.MAINDB, "select count(*) N from OperatorLog where OperName='ADMIN' and INOUT='" & InOut & "'")("N"))
    End Function

    <Fact>
    Public Sub ConsettOpensMainConReadsServerDateAndFindsHeadOffice()
        ' By the time the constructor returns, Setup has opened MainCon to the local server on
        ' Setup.Port.
        Assert.Equal(ConnectionState.Open, conset.MainCon.State)
        Assert.Contains("Data Source=127.0.0.1," & Setup.Port, conset.MainStr)
        ' ServerDate is the server's date from getdate(), without the time.
        Assert.Equal(CDate(Ui.Row(conset.MAINDB, "select getdate() D")("D")).Date, conset.ServerDate)
        Assert.True(conset.HeadOffice)
        Assert.Equal("TEST1MAIN", conset.HeadMainDB)
        Assert.DoesNotContain("Head Office Not Exist", Ui.Messages)
    End Sub

    <Fact>
    Public Sub LoginScreenListsOperators()
        Assert.Contains("ADMIN", Login.cbouser.Items.Cast(Of Object).Select(Function(x) CStr(x)))
    End Sub

    <Fact>
    Public Sub NameIsCheckedOnEnterAndTab()
        Ui.Run(Sub()
                   Login.cbouser.Text = "NOBODY"
                   Ui.Key(Login.cbouser, Keys.Tab)
                   Assert.Equal("Invalid UserName", Ui.Messages.Last())
                   Dim Count = Ui.Messages.Count
                   Login.cbouser.Text = "ADMIN"
                   Ui.Key(Login.cbouser, Keys.Enter)
                   Assert.Equal(Count, Ui.Messages.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub OperatorLogsInWithTheKeys1234()
        Dim Before = Logs("I")
        Ui.Run(Sub() SignIn(Keys.D1, Keys.D2, Keys.D3, Keys.D4))
        Assert.Equal(Before + 1, Logs("I"))
        ' A login sets Lok to "Y" and logs one "I" row.
        Assert.Equal("Y", Ui.Row(conset.MAINDB, "select Lok from Operator where OperName='ADMIN'")("Lok"))
        Assert.Equal(1, CInt(Val(conset.UserCode)))
        ' The login panel hides, and the hub shows its picture, the job card menu and the
        ' DataProduct grid.
        Assert.False(Login.panellogin.Visible)
        Assert.True(Main.Picture1.Visible)
        Assert.True(Main.MnuJobCardEntry.Visible AndAlso Main.MnuJobCardEntry.Enabled)
        Assert.Equal("Name", Main.DataProduct.Columns(0).Name)
    End Sub

    <Fact>
    Public Sub OperatorLogsInWithTheLoginButton()
        Dim Before = Logs("I")
        Ui.Run(Sub()
                   Login.cbouser.Text = "ADMIN"
                   ' Keys only, with no Enter; the login button then submits them.
                   For Each K In {Keys.D1, Keys.D2, Keys.D3, Keys.D4} : Ui.Key(Login.txtpassword, K) : Next
                   Ui.Click(Login.cmdlogin)
               End Sub)
        Assert.Equal(Before + 1, Logs("I"))
        ' The button path also leaves a KeyEventArgs in conset.E1, as the key path does.
        Assert.IsType(Of KeyEventArgs)(conset.E1)
    End Sub

    <Fact>
    Public Sub WrongPasswordIsRefused()
        Dim Before = Logs("I")
        Ui.Run(Sub() SignIn(Keys.D9, Keys.D9))
        Assert.Equal("Sorry Invalid Password", Ui.Messages.Last())
        ' A refused password writes no login row.
        Assert.Equal(Before, Logs("I"))
    End Sub

    ''' <summary>A key typed by mistake and taken back with Backspace is no part of the password.</summary>
    <Fact>
    Public Sub CorrectedPasswordLogsIn()
        Dim Before = Logs("I")
        ' Back takes away the 9, so the keys sent come to 1 2 3 4.
        Ui.Run(Sub() SignIn(Keys.D1, Keys.D2, Keys.D9, Keys.Back, Keys.D3, Keys.D4))
        Assert.Equal(Before + 1, Logs("I"))
    End Sub

    ''' <summary>Old password typed in the password box, the new one in the change box; then back again.</summary>
    <Fact>
    Public Sub PasswordIsChangedAndTheNewOneWorks()
        Ui.Run(Sub()
                   Login.cbouser.Text = "ADMIN"
                   For Each K In {Keys.D1, Keys.D2, Keys.D3, Keys.D4} : Ui.Key(Login.txtpassword, K) : Next
                   ' The change box's Enter event is raised directly, because nothing here moves
                   ' the focus.
                   Ui.Raise(Login.txtpassword1, "OnEnter", EventArgs.Empty)
                   TypeKeys(Login.txtpassword1, Keys.D5, Keys.D6, Keys.D7, Keys.D8)
                   Assert.Equal("Sucessfully Change Your Password", Ui.Messages.Last())
               End Sub)
        ' The stored password is each typed character raised by 186 codes: "5", code 53, is stored
        ' as code 239.
        Assert.Equal(String.Concat({"5"c, "6"c, "7"c, "8"c}.Select(Function(c) ChrW(AscW(c) + 186))), Ui.Row(conset.MAINDB, "select OperPass from Operator where OperName='ADMIN'")("OperPass"))
        Dim Before = Logs("I")
        Ui.Run(Sub() SignIn(Keys.D5, Keys.D6, Keys.D7, Keys.D8))
        Assert.Equal(Before + 1, Logs("I"))
        ' The password is changed back to 1 2 3 4, which every other test types. The name and the
        ' old password come from the sign-in just above.
        Ui.Run(Sub()
                   For Each K In {Keys.D5, Keys.D6, Keys.D7, Keys.D8} : Ui.Key(Login.txtpassword, K) : Next
                   Ui.Raise(Login.txtpassword1, "OnEnter", EventArgs.Empty)
                   TypeKeys(Login.txtpassword1, Keys.D1, Keys.D2, Keys.D3, Keys.D4)
                   Assert.Equal("Sucessfully Change Your Password", Ui.Messages.Last())
               End Sub)
    End Sub

    <Fact>
    Public Sub YearIsSelectedFromSksunyear()
        Ui.Run(Sub()
                   SignIn(Keys.D1, Keys.D2, Keys.D3, Keys.D4)
                   Ui.Click(Main.MnuYearSelect)
                   Assert.True(Login.YearFrame.Visible)
                   ' With no year chosen, the click leaves the frame open.
                   Ui.Click(Login.cmdyearselect)
                   Assert.True(Login.YearFrame.Visible)
                   Login.LSTYEAR.Items(0).Selected = True
                   Ui.Click(Login.cmdyearselect)
               End Sub)
        Assert.Equal("Year Selection Success", Ui.Messages.Last())
        Dim Lines = File.ReadAllLines(Path.Combine(Setup.Folder, "year.txt"))
        ' year.txt starts with the chosen year's first date in dd/MMM/yyyy form.
        Assert.Equal("From Date  :" & conset.FrDate.ToString("dd/MMM/yyyy"), Lines(0))
        ' The year database is the company plus the two-digit start and end years: a year ending
        ' 23-24 gives the company plus "2324".
        Assert.Equal(Setup.Company & conset.FrDate.ToString("yy") & conset.ToDate.ToString("yy"), conset.TRANDB)
        Assert.Equal(ConnectionState.Open, conset.TranCon.State)
        Assert.False(Login.YearFrame.Visible)
    End Sub

    ''' <summary>Each menu item opens its screen and, at its first open, writes its ViewMaster row (SECURITY MASTER writes none).</summary>
    <Theory>
    <InlineData("MnuDataBaseUtility", "FrmDataBaseUtilities")>
    <InlineData("MnuSecurityMaster", "FrmSecurity")>
    <InlineData("MnuParamControl", "FrmParamControl")>
    <InlineData("MnuCashCounter", "frmCashCounter")>
    <InlineData("MnuHeadCreation", "FrmAcHeadMaster")>
    <InlineData("MnuRemarks", "frmarea")>
    <InlineData("MnuOperator", "frmOperator")>
    <InlineData("MnuDepartment", "FrmDepartMent")>
    <InlineData("MnuDesignation", "FrmDesignation")>
    <InlineData("MnuYearEnd", "frmYearEnd")>
    <InlineData("MnuJobCardEntry", "FrmJobCardEntry")>
    <InlineData("MnuJobCardReady", "FrmJobCardReady")>
    <InlineData("MnuJobCardDelivery", "FrmJobCardDelivery")>
    <InlineData("MnuJobCardReturn", "FrmJobCardReturnEntry")>
    <InlineData("MnuJobCardPending", "FrmJobCardPendingReport")>
    <InlineData("MnuJobCardReadys", "FrmJobCardReadyReport")>
    <InlineData("MnuJobCardDelivered", "FrmJobCardDeliveredReport")>
    <InlineData("MnuJobCardStatus", "FrmJobCardStatus")>
    <InlineData("MnuJobCardReturnReport", "FrmJobCardReturnReport")>
    <InlineData("MnuGeneralSms", "FrmGeneralSms")>
    Public Sub MenuItemOpensItsScreen(ByVal Item As String, ByVal Screen As String)
        Dim Mnu As MenuItem = Nothing, WasOpen As Boolean
        Ui.Run(Sub()
                   ' UserCode 0 means no sign-in yet in this process; the first test to run signs
                   ' in, and the rest reuse that sign-in.
                   If Val(conset.UserCode) = 0 Then SignIn(Keys.D1, Keys.D2, Keys.D3, Keys.D4)
                   ' Taken before the click, because the ViewMaster row is checked only when the
                   ' screen opens for the first time.
                   WasOpen = Application.OpenForms.Cast(Of Form).Any(Function(F) F.GetType().Name = Screen)
                   ' Each menu item is read by name through reflection from MainForm's properties,
                   ' public or not.
                   Mnu = GetType(OBVARIO.MainForm).GetProperty(Item, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(Main)
                   Ui.Click(Mnu)
               End Sub)
        ' The screen must be open, visible and not minimised or maximised.
        Assert.Contains(Application.OpenForms.Cast(Of Form), Function(F) F.GetType().Name = Screen AndAlso F.Visible AndAlso F.WindowState = FormWindowState.Normal)
        ' Rows are keyed by this node and the menu item's Tag. The item's caption is expected in
        ' ViewName1.
        Dim Row = Ui.Row(conset.MAINDB, "select ViewName1 from ViewMaster where Node_Id='" & conset.Node_Id & "' and ViewName='" & CStr(Mnu.Tag) & "'")
        If Item = "MnuSecurityMaster" Then Assert.Null(Row) Else If Not WasOpen Then Assert.Equal(Mnu.Text, Row("ViewName1"))
    End Sub

    ''' <summary>REMARKS has no open flag, so each click writes its row again, even after a login emptied the list.</summary>
    <Fact>
    Public Sub ViewSetListsTheOpenedScreens()
        Ui.Run(Sub()
                   If Val(conset.UserCode) = 0 Then SignIn(Keys.D1, Keys.D2, Keys.D3, Keys.D4)
                   Ui.Click(Main.MnuRemarks)
                   Main.ViewSet()
               End Sub)
        ' The grid's blank new row is left out before counting.
        Dim Names = Main.DataProduct.Rows.Cast(Of DataGridViewRow).Where(Function(R) Not R.IsNewRow).Select(Function(R) CStr(R.Cells(0).Value)).ToList()
        Assert.Contains(Main.MnuRemarks.Text, Names)
        ' ViewSet lists exactly this node's ViewMaster rows, one grid row each.
        Assert.Equal(CInt(Ui.Row(conset.MAINDB, "select count(*) N from ViewMaster where Node_Id='" & conset.Node_Id & "'")("N")), Names.Count)
    End Sub

    ''' <summary>The menu rights a login reads and the list fillers close their readers: MainCon takes the next command at once.</summary>
    <Fact>
    Public Sub RightsAndListsLeaveMainConFree()
        ' A query that both list fillers and GetRecord accept.
        Dim Q = "select OperName Name, Oper_Code Code from Operator"
        Ui.Run(Sub()
                   For Each Use As Action In New Action() {Sub() conset.SKVisible(Main.MnuJobCardEntry.Tag, 1), Sub() conset.SKAccess(Main.MnuJobCardEntry.Tag, 1), Sub() conset.GetRecord(Q, conset.MainCon),
                           Sub() conset.FillListBox(New ListBox, Q, conset.MainCon, ""), Sub() conset.FillCheckedListBox(New CheckedListBox, Q, conset.MainCon, ""), Sub() conset.FillListView(New ListView, 9, Q, conset.MainCon, ""),
                           Sub() conset.FillListView1(New ListView, 9, Q, conset.MainCon, ""), Sub() conset.FillComboBoxNormal(New ComboBox, Q, conset.MainCon, ""), Sub() conset.AreaBox(New ComboBox),
                           Sub() conset.CityBox(New ComboBox), Sub() conset.BloodGroupBox(New ComboBox), Sub() conset.ReligionBox(New ComboBox), Sub() conset.CategoryBox(New ComboBox)}
                       Use()
                       ' Run after each helper, this command would fail if that helper's reader
                       ' were still open on MainCon and the connection allowed only one.
                       Assert.Equal("ADMIN", New SqlCommand("select OperName from Operator where Oper_Code=1", conset.MainCon).ExecuteScalar())
                   Next
               End Sub)
    End Sub

    ''' <summary>SKRoundoff gives a multiple of ten for amounts with a fraction too (14.6 is taken as 15).</summary>
    <Fact>
    Public Sub RoundoffGivesMultiplesOfTen()
        ' The fraction is rounded to a whole first, then a ones digit of 5 or more goes away from
        ' zero: 24.95 gives 25 and then 30, 1235 gives 1240, and -14.6 gives -15 and then -20.
        Assert.Equal({1230.0, 1240.0, 20.0, 30.0, -20.0}, {1234, 1235, 14.6, 24.95, -14.6}.Select(Function(A) conset.SKRoundoff(A, 0)))
    End Sub

    <Fact>
    Public Sub ClearReconnects()
        Ui.Run(Sub()
                   ' All three connections are closed first, so the open states asserted below
                   ' come from the clear.
                   conset.MainCon.Close() : conset.TranCon.Close() : conset.BackCon.Close()
                   Ui.Click(Main.MnuClear)
               End Sub)
        ' The clear asks for confirmation; Reply answers it Yes.
        Assert.Equal("Are Confirm Clear", Ui.Messages.Last())
        Assert.True(conset.DbAttach)
        Assert.Equal(ConnectionState.Open, conset.MainCon.State)
        Assert.Equal(ConnectionState.Open, conset.TranCon.State)
        Assert.Equal(ConnectionState.Open, conset.BackCon.State)
    End Sub

    ''' <summary>FILE > SETUP; its Shell does not wait for the setup tool, so this waits for the tool's sksunyear row.</summary>
    Friend Shared Sub FileSetup()
        ' Counts the years before the click and allows 60 seconds.
        Dim Years = CInt(Ui.Row(conset.MAINDB, "select count(*) N from sksunyear")("N")), Until = Now.AddSeconds(60)
        Ui.Click(OBVARIO.My.MyProject.Forms.MainForm.MnuSetup)
        ' Polls every 100 ms until a row is added or the time runs out. A timeout returns quietly,
        ' and the caller's later checks catch it.
        While CInt(Ui.Row(conset.MAINDB, "select count(*) N from sksunyear")("N")) = Years AndAlso Now < Until : Threading.Thread.Sleep(100) : End While
    End Sub

    ''' <summary>
    ''' FILE > SETUP sets up the year after the last one, which YEAR SELECTION then lists and opens. Selecting it moves
    ''' the program to that year, so this runs in a child run of this test (company TEST7).
    ''' </summary>
    <Fact>
    Public Sub FileSetupAddsTheNextYearToYearSelection()
        If Setup.Company <> "TEST7" Then
            ' The parent run only launches the child as TEST7 in its own folder, and passes if the
            ' child reports "Passed!".
            Dim Output = Setup.Child("HubTests.FileSetupAddsTheNextYearToYearSelection", "TEST7", Path.Combine(Path.GetTempPath(), "obvario-setup"))
            Assert.True(Output.Contains("Passed!"), Output)
            Return
        End If
        Dim Y = conset.FrDate.Year, Years As String() = Nothing
        Ui.Run(Sub()
                   SignIn(Keys.D1, Keys.D2, Keys.D3, Keys.D4)
                   FileSetup()
                   Ui.Click(Main.MnuYearSelect)
                   Years = Login.LSTYEAR.Items.Cast(Of ListViewItem).Select(Function(I) I.SubItems(1).Text & "-" & I.SubItems(2).Text).ToArray()
                   Login.LSTYEAR.Items(0).Selected = True
                   Ui.Click(Login.cmdyearselect)
               End Sub)
        ' The new year is listed first, above the year already set up.
        Assert.Equal({"01/Apr/" & Y + 1 & "-31/Mar/" & Y + 2, "01/Apr/" & Y & "-31/Mar/" & Y + 1}, Years)
        Assert.Equal("Year Selection Success", Ui.Messages.Last())
        ' The year connection now uses the next year's database: the company plus the last two
        ' digits of each of its years.
        Assert.Equal(Setup.Company & Right(Y + 1, 2) & Right(Y + 2, 2), conset.TranCon.Database)
        ' BControl's YearControl holds the last four characters of the new year database's name.
        Assert.Equal(Right(conset.TRANDB, 4), Ui.Row(conset.BACKDB, "select YearControl from BControl")("YearControl"))
    End Sub

    ''' <summary>
    ''' FILE > LOGIN logs the operator out, starts SKCurDir\OBVARIO.EXE again and ends (End): so it runs in a child run of
    ''' this test (company TEST3). The new program, unlicensed, waits on "License Agreement Not Set"; it is ended here.
    ''' </summary>
    <Fact>
    Public Sub FileLoginLogsOutAndRestartsTheProgram()
        If Setup.Company <> "TEST3" Then
            Dim Tmp = Path.Combine(Path.GetTempPath(), "obvario-login")
            Dim Output = Setup.Child("HubTests.FileLoginLogsOutAndRestartsTheProgram", "TEST3", Tmp)
            ' EndRestarted must find exactly one restart of the program.
            Assert.True(Setup.EndRestarted(Tmp) = 1, Output)
            Assert.DoesNotContain("still running", Output)
            ' The logout writes one "O" row with Remarks LOGOUT and clears Lok.
            Assert.Equal(1, CInt(Ui.Row("TEST3MAIN", "select count(*) N from OperatorLog where OperName='ADMIN' and INOUT='O' and Remarks='LOGOUT'")("N")))
            Assert.Equal("", Ui.Row("TEST3MAIN", "select Lok from Operator where OperName='ADMIN'")("Lok"))
            Return
        End If
        Ui.Run(Sub()
                   SignIn(Keys.D1, Keys.D2, Keys.D3, Keys.D4)
                   Ui.Click(Main.MnuLogin)
               End Sub)
        ' Reached only if FILE > LOGIN did not end the child, which then fails.
        Throw New Exception("FILE > LOGIN left the program still running")
    End Sub

    ''' <summary>
    ''' The update links run SKCurDir/SKUPDATE.Exe (the stand-in: nothing to update here) with "" and "ONLINE", then start
    ''' SKCurDir\OBVARIO.EXE again and end (End): each in a child run of this test (TEST5 offline, TEST6 online).
    ''' </summary>
    <Fact>
    Public Sub UpdateLinksRunTheUpdaterAndRestartTheProgram()
        ' Parallel arrays: index 0 is the offline link with an empty argument, and index 1 the
        ' online link with "ONLINE".
        Dim Codes = {"TEST5", "TEST6"}, Args = {"", "ONLINE"}, Links = {Main.LinkLabel1, Main.LinkLabel2}
        If Codes.Contains(Setup.Company) Then
            Dim Link = Links(Array.IndexOf(Codes, Setup.Company))
            ' Clicks the link's first part by raising LinkClicked, as a mouse click would.
            Ui.Run(Sub() Ui.Raise(Link, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(Link.Links(0))))
            Throw New Exception("The update link left the program still running")
        End If
        For I = 0 To 1
            Dim Tmp = Path.Combine(Path.GetTempPath(), "obvario-update")
            Dim Output = Setup.Child("HubTests.UpdateLinksRunTheUpdaterAndRestartTheProgram", Codes(I), Tmp)
            Assert.True(Setup.EndRestarted(Tmp) = 1, Output)
            ' The child's output shows the argument each link passed to the updater.
            Assert.Contains("SKUPDATE stand-in: argument """ & Args(I) & """", Output)
            Assert.DoesNotContain("still running", Output)
        Next
    End Sub
End Class
