Imports System.IO

''' <summary>
''' Departments, designations, cash counters and parameters, typed in as a user does. The company is its own head
''' office; AsBranch makes it a branch of company Head (made by setup.sh), which is also the company whose code
''' shows the cash counter GENERATE button.
''' </summary>
Public Class MastersTests
    Implements IDisposable
    ' The program's default form instances are kept per thread: read on the UI thread (inside Ui.Run).
    Private ReadOnly Property F As OBVARIO.My.MyProject.MyForms
        Get
            Return OBVARIO.My.MyProject.Forms
        End Get
    End Property
    ''' <summary>
    ''' The name of the company's main database, where masters and the Branch row live.
    ''' </summary>
    Private ReadOnly Main As String = Setup.Company & "MAIN"
    ' The other company: head office of the branch in AsBranch, and a code that shows the GENERATE button.
    Private Const Head As String = "SRR50"
    ''' <summary>
    ''' Shared so that setup.sh runs only once per test run, on its first success.
    ''' </summary>
    Private Shared HeadMade As Boolean

    ''' <summary>
    ''' xUnit makes a new instance for each test, so this runs before each test.
    ''' </summary>
    Public Sub New()
        Setup.Start()
        Ui.Messages.Clear()
    End Sub

    ' Each test opens its screens afresh (Mono's grid, once Enter has moved it onto its new-row line, lists one row
    ' fewer on every later View), so they are closed after it, as a user closes them.
    Public Sub Dispose() Implements IDisposable.Dispose
        Ui.Run(Sub()
                   ' ToList takes a copy of the list first, because closing a form changes
                   ' Application.OpenForms.
                   For Each Fm In Application.OpenForms.Cast(Of Form)().Where(Function(X) TypeOf X Is FrmDepartMent OrElse TypeOf X Is FrmDesignation OrElse TypeOf X Is frmCashCounter OrElse TypeOf X Is FrmParamControl).ToList()
                       Fm.Close()
                   Next
               End Sub)
    End Sub

    ''' <summary>
    ''' Runs SQL directly, off the UI thread, to seed rows before a screen opens or to repoint the
    ''' Branch row.
    ''' </summary>
    Private Sub Exec(ByVal Db As String, ByVal Sql As String)
        Using Con As New SqlConnection(Setup.ConStr(Db)), Cmd As New SqlCommand(Sql, Con)
            Con.Open() : Cmd.ExecuteNonQuery()
        End Using
    End Sub

    Private Sub Type(ByVal Box As TextBox, ByVal Text As String)
        ' The box is focused before the Enter, as a user would leave it.
        Box.Focus() : Box.Text = Text : Ui.Key(Box, Keys.Enter)
    End Sub

    ''' <summary>Puts the grid's current cell on the row whose Column holds Value and presses the key there.</summary>
    Private Sub Pick(ByVal Grid As DataGridView, ByVal Column As String, ByVal Value As String, ByVal K As Keys)
        ' Appending "" turns an empty cell into "" before Trim. First fails the test if no row
        ' holds Value.
        Grid.CurrentCell = Grid.Rows.Cast(Of DataGridViewRow)().First(Function(R) Trim(R.Cells(Column).Value & "") = Value).Cells(Column)
        Ui.Key(Grid, K)
    End Sub

    ''' <summary>Types the text into the program's input box (FrmMsgBox) when it shows.</summary>
    Private Sub InputBoxAnswer(ByVal Text As String)
        ' The timer has to start before the step that shows the box, because that box blocks the
        ' UI. It stops on its first answer, so it answers only one box.
        Dim T As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler T.Tick, Sub()
                               Dim Box = Application.OpenForms.OfType(Of OBVARIO.FrmMsgBox)().FirstOrDefault(Function(X) X.Visible)
                               If Box Is Nothing Then Return
                               T.Stop() : Box.TxtInput.Text = Text : Ui.Key(Box.TxtInput, Keys.Enter)
                           End Sub
        T.Start()
    End Sub

    Private Sub MakeHead()
        If HeadMade Then Return
        ' Runs the database setup script with Head as its argument. The script path is quoted in
        ' case it contains spaces.
        Dim P = Process.Start(New ProcessStartInfo("bash", """" & Path.Combine(Setup.Root, "src", "Database", "setup.sh") & """ " & Head) With {.UseShellExecute = False})
        ' A failed run leaves HeadMade false and throws, so the next test that needs Head tries
        ' again.
        P.WaitForExit() : HeadMade = P.ExitCode = 0
        If Not HeadMade Then Throw New Exception("setup.sh " & Head & " failed")
    End Sub

    Private Sub AsBranch(ByVal Act As Action)
        MakeHead()
        ' Points the head office row (Flag 'H') at Head on the test server's port. consett(True)
        ' is then called on the UI thread so the program reads the change.
        Exec(Main, "update Branch set CompCode='" & Head & "', ServerName='127.0.0.1," & Setup.Port & "' where Flag='H'")
        Try
            Ui.Run(Sub() conset.consett(True))
            Ui.Run(Act)
        Finally
            ' Restored in Finally, so later tests run as their own head office even when Act
            ' fails.
            Exec(Main, "update Branch set CompCode='" & Setup.Company & "', ServerName='127.0.0.1' where Flag='H'")
            Ui.Run(Sub() conset.consett(True))
        End Try
    End Sub

    <Fact> Public Sub DepartmentAdd()
        Ui.Run(Sub()
                   Dim D = F.FrmDepartMent
                   D.Show() : Ui.Click(D.CmdAdd)
                   Type(D.TxtDepartment, "Service Desk") : Ui.Key(D.CboActive, Keys.Enter)
                   Type(D.TxtDepartmentOrder, "31") : Type(D.TxtEmail, "desk@shop") : Type(D.TxtEmail1, "") : Type(D.TxtEmail2, "")
                   Type(D.TxtCell, "98400") : Type(D.TxtDepartmentCode, "31")
               End Sub)
        Dim R = Ui.Row(Main, "select * from Department where DepartmentCode=31")
        ' The screen stores names in upper case.
        Assert.Equal("SERVICE DESK", R("Department")) : Assert.Equal(31, R("DepartmentOrder")) : Assert.Equal("desk@shop", R("Email"))
        Assert.Contains("Saved", Ui.Messages)
    End Sub

    <Fact> Public Sub DepartmentEdit()
        Exec(Main, "insert into Department(Department,DepartmentCode,DepartmentOrder,Active) values ('STORES',32,32,'Y')")
        Ui.Run(Sub()
                   Dim D = F.FrmDepartMent
                   D.Show() : Ui.Click(D.CmdView) : Pick(D.DataProduct, "DepartmentCode", "32", Keys.Enter)
                   Type(D.TxtDepartment, "Spares Store") : D.CboActive.Text = "NO" : Ui.Key(D.CboActive, Keys.Enter)
                   Type(D.TxtDepartmentOrder, "32") : Type(D.TxtEmail, "") : Type(D.TxtEmail1, "") : Type(D.TxtEmail2, "") : Type(D.TxtCell, "")
                   Type(D.TxtDepartmentCode, "32")
               End Sub)
        Dim R = Ui.Row(Main, "select * from Department where DepartmentCode=32")
        Assert.Equal("SPARES STORE", R("Department")) : Assert.Equal("N", R("Active"))
        Assert.Contains("Edit Succes", Ui.Messages)
    End Sub

    <Fact> Public Sub DesignationAdd()
        Ui.Run(Sub()
                   Dim D = F.FrmDesignation
                   D.Show() : Ui.Click(D.CmdAdd)
                   Type(D.TxtDesignation, "Technician") : Type(D.TxtDesOrder, "41") : Ui.Key(D.chkActive, Keys.Enter) : Type(D.TxtCode, "41")
               End Sub)
        Dim R = Ui.Row(Main, "select * from Designation where DesignationCode=41")
        Assert.Equal("TECHNICIAN", R("Designation")) : Assert.Equal(41, R("DesignationOrder")) : Assert.Equal("Y", R("Active"))
    End Sub

    <Fact> Public Sub DesignationEdit()
        Exec(Main, "insert into Designation(Designation,DesignationCode,DesignationOrder,Active) values ('CLERK',42,42,'Y')")
        Ui.Run(Sub()
                   Dim D = F.FrmDesignation
                   D.Show() : Ui.Click(D.CmdView) : Pick(D.DataProduct, "DesignationCode", "42", Keys.Enter)
                   Type(D.TxtDesignation, "Senior Clerk") : Type(D.TxtDesOrder, "43") : D.chkActive.Checked = False
                   Ui.Key(D.chkActive, Keys.Enter) : Type(D.TxtCode, "42")
               End Sub)
        Dim R = Ui.Row(Main, "select * from Designation where DesignationCode=42")
        Assert.Equal("SENIOR CLERK", R("Designation")) : Assert.Equal(43, R("DesignationOrder")) : Assert.Equal("N", R("Active"))
        Assert.Contains("Edit Sucessfully", Ui.Messages)
    End Sub

    <Fact> Public Sub DesignationRefusedInBranch()
        AsBranch(Sub()
                     Dim D = F.FrmDesignation
                     D.Show() : Ui.Click(D.CmdAdd)
                     Type(D.TxtDesignation, "Driver") : Type(D.TxtDesOrder, "44") : Ui.Key(D.chkActive, Keys.Enter) : Type(D.TxtCode, "44")
                 End Sub)
        Assert.Contains("NOT ALLOW IN BRANCH", Ui.Messages)
        ' The refusal must also keep the row out of the database, not just show the message.
        Assert.Null(Ui.Row(Main, "select * from Designation where DesignationCode=44"))
    End Sub

    <Fact> Public Sub CashCounterAdd()
        ' Keeps the current login so it can be put back in Finally after the test changes it.
        Dim User = conset.UserName, Code = conset.UserCode
        Ui.Run(Sub()
                   conset.UserName = "SOLSATRO.S" : conset.UserCode = 1   ' the operator the code lets add, as his login leaves it
                   Try
                       Dim C = F.frmCashCounter
                       C.Show() : Ui.Click(C.CmdAdd)
                       Type(C.TxtCashcounterName, "Counter 2") : Ui.Key(C.cboBranchName, Keys.Enter) : Ui.Key(C.CboActive, Keys.Enter)
                       ' The answer is armed before the Enter in the code box that shows the input
                       ' box. The node id is set without an Enter.
                       C.TxtNodeid.Text = "0002" : InputBoxAnswer("YOUR_BRANCH_PASSWORD") : Type(C.TxtCashCounterCode, "CC002")
                   Finally
                       conset.UserName = User : conset.UserCode = Code
                   End Try
               End Sub)
        Dim R = Ui.Row(Main, "select * from CashCounter where CashCounterCode='CC002'")
        Assert.Equal("COUNTER 2", R("CashCounter")) : Assert.Equal("0002", R("Node_Id")) : Assert.Equal(1, R("BranchCode"))
    End Sub

    <Fact> Public Sub CashCounterEdit()
        Exec(Main, "insert into CashCounter(CashCounter,CashCountercode,BranchCode,Node_Id,Active) values ('COUNTER 3','CC003',1,'0003','N')")
        Ui.Run(Sub()
                   Dim C = F.frmCashCounter
                   C.Show() : Ui.Click(C.CmdView) : Pick(C.DataProduct, "CashCountercode", "CC003", Keys.Enter)
                   Type(C.TxtCashcounterName, "Billing Counter") : Ui.Key(C.cboBranchName, Keys.Enter)
                   Ui.Key(C.CboActive, Keys.Enter) : Type(C.TxtCashCounterCode, "CC003")
               End Sub)
        Dim R = Ui.Row(Main, "select * from CashCounter where CashCounterCode='CC003'")
        ' Saving an edit leaves Transfered empty.
        Assert.Equal("BILLING COUNTER", R("CashCounter")) : Assert.Equal("N", R("Active")) : Assert.Equal("", R("Transfered"))
    End Sub

    <Fact> Public Sub CashCounterReset()
        Exec(Main, "insert into CashCounter(CashCounter,CashCountercode,BranchCode,Node_Id,Active) values ('COUNTER 4','CC004',1,'0004','Y')")
        Ui.Run(Sub()
                   Dim C = F.frmCashCounter
                   C.Show() : Ui.Click(C.CmdView)
                   ' F3 on the counter's row asks for a password and then resets its bill numbers
                   ' to zero.
                   InputBoxAnswer("YOUR_RESET_PASSWORD") : Pick(C.DataProduct, "CashCountercode", "CC004", Keys.F3)
               End Sub)
        Dim R = Ui.Row(Main, "select * from CashCounter where CashCounterCode='CC004'")
        Assert.Equal(0D, CDec(R("SuperMarketSalNo"))) : Assert.Equal(0D, CDec(R("TranNo")))
        Assert.Contains("Finished", Ui.Messages)
    End Sub

    <Fact> Public Sub CashCounterGenerate()
        MakeHead()
        ' The table is dropped so GENERATE has to create it afresh, with the 43 columns checked
        ' below.
        Exec(Head & "MAIN", "drop table CashCounter")
        Dim Settings = Path.Combine(Setup.Folder, "jewellers.txt"), Lines = File.ReadAllLines(Settings)
        ' Replaces the first settings line so the program runs as Head, whose code shows the
        ' GENERATE button. The original lines are written back in Finally.
        File.WriteAllLines(Settings, {"Setting    :" & Head}.Concat(Lines.Skip(1)))
        Try
            Ui.Run(Sub()
                       conset.consett(True)
                       F.frmCashCounter.Show() : Ui.Click(F.frmCashCounter.cmdGeneerate)
                   End Sub)
        Finally
            File.WriteAllLines(Settings, Lines) : Ui.Run(Sub() conset.consett(True))
        End Try
        Assert.Contains("Generate Success", Ui.Messages)
        Assert.Equal(43, CInt(Ui.Row(Head & "MAIN", "select count(*) N from INFORMATION_SCHEMA.COLUMNS where TABLE_NAME='CashCounter'")("N")))
    End Sub

    <Fact> Public Sub ParamControlSearch()
        Dim Codes As New List(Of String)
        Ui.Run(Sub()
                   Dim P = F.FrmParamControl
                   ' Setting the text filters the grid with no Enter pressed; the grid's new-row
                   ' line is left out of the codes read.
                   P.Show() : P.TxtSearch.Focus() : P.TxtSearch.Text = "EMAIL"
                   Codes.AddRange(P.DataProduct.Rows.Cast(Of DataGridViewRow)().Where(Function(R) Not R.IsNewRow).Select(Function(R) CStr(R.Cells("ParamCode").Value)))
               End Sub)
        ' Both lists are sorted, so the grid's row order does not matter.
        Assert.Equal({"EMAIL_ID", "EMAIL_PASSWORD", "EMAILSERVERNAME", "EMAILSERVERPORTNO"}.OrderBy(Function(X) X), Codes.OrderBy(Function(X) X))
    End Sub

    <Fact> Public Sub ParamControlEdit()
        Exec(Main, "insert into ParamControl(ParamCode,ParamName,ParamType) values ('TESTNOTE','TEST NOTE','T')")
        Ui.Run(Sub()
                   Dim P = F.FrmParamControl
                   P.Show() : P.TxtSearch.Text = "TESTNOTE" : Pick(P.DataProduct, "ParamCode", "TESTNOTE", Keys.Enter)
                   Type(P.TxtParamText, "Shop closes at 8")
               End Sub)
        Assert.Equal("Shop closes at 8", Ui.Row(Main, "select ParamText from ParamControl where ParamCode='TESTNOTE'")("ParamText"))
        Assert.Contains("Edit Sucess", Ui.Messages)
    End Sub

    <Fact> Public Sub ParamControlCopyFromHeadOffice()
        MakeHead()
        Exec(Head & "MAIN", "insert into ParamControl(ParamCode,ParamName,ParamType,ParamLong) values ('HOLIDAYS','HOLIDAYS A YEAR','L',12)")
        AsBranch(Sub()
                     Dim P = F.FrmParamControl
                     ' F6 on the exit button copies parameters from the head office. The new
                     ' HOLIDAYS row must arrive, and no row may be left with Lok 'X'.
                     P.Show() : Ui.Key(P.cmdExit, Keys.F6)
                 End Sub)
        Assert.Contains("Finished", Ui.Messages)
        Assert.Equal(12L, Ui.Row(Main, "select ParamLong from ParamControl where ParamCode='HOLIDAYS'")("ParamLong"))
        Assert.Null(Ui.Row(Main, "select * from ParamControl where Lok='X'"))
    End Sub
End Class
