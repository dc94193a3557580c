Imports System.IO

''' <summary>
''' Operators (frmOperator) and security rights (FrmSecurity), through the program's own screens. ADMIN (keys 1234)
''' is the authoriser; each test adds its own operator.
''' </summary>
Public Class SecurityTests
    ''' <summary>Default form instances belong to the thread that asks, so this is read on the Ui thread only.</summary>
    Private ReadOnly Property Main As MainForm
        Get
            Return OBVARIO.My.MyProject.Forms.MainForm
        End Get
    End Property
    ''' <summary>
    ''' The authoriser's password as keys; Type adds the Enter, so it reads 1234 then Enter, as
    ''' AddOperator, Security and the ADMIN sign-ins type it.
    ''' </summary>
    Private ReadOnly Admin As Keys() = {Keys.D1, Keys.D2, Keys.D3, Keys.D4}

    ''' <summary>
    ''' Setup.Start runs its work only on the first call, so every test class can call it. Clearing
    ''' Messages makes each test's Contains checks see only the boxes of its own run.
    ''' </summary>
    Public Sub New()
        Setup.Start()
        Ui.Messages.Clear()
        Ui.Run(Sub()
                   ' A photo to give.
                   If Not File.Exists("photo.jpg") Then Call New Drawing.Bitmap(8, 8).Save("photo.jpg", Drawing.Imaging.ImageFormat.Jpeg)
               End Sub)
        ' AddOperator sets SelectedIndex 0 on the department and designation lists, which throws
        ' on an empty ComboBox, so each table gets one active row when it has none.
        If Ui.Row(Db, "select * from Department") Is Nothing Then Exec("insert into Department (Department,DepartmentCode,Active) values ('SERVICE',1,'Y')")
        If Ui.Row(Db, "select * from Designation") Is Nothing Then Exec("insert into Designation (Designation,DesignationCode,Active) values ('TECHNICIAN',1,'Y')")
    End Sub

    Private ReadOnly Property Db As String
        Get
            ' With no OBVARIO_COMPANY variable this is TEST1MAIN, the database every Row and Exec
            ' here reads and writes.
            Return Setup.Company & "MAIN"
        End Get
    End Property

    ''' <summary>
    ''' A fresh connection per statement, disposed at once; the SQL runs as given, with no
    ''' parameters.
    ''' </summary>
    Private Sub Exec(ByVal Sql As String)
        Using Con As New SqlConnection(Setup.ConStr(Db)), Cmd As New SqlCommand(Sql, Con)
            Con.Open() : Cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Every sequence ends with Enter, and Ui.Key raises KeyPress only for Enter, so the other keys
    ''' reach the control as KeyDown alone.
    ''' </summary>
    Private Sub Type(ByVal Ctl As Control, ByVal Ks As IEnumerable(Of Keys))
        For Each K In Ks.Concat({Keys.Enter}) : Ui.Key(Ctl, K) : Next
    End Sub

    ''' <summary>Adds an operator on OPERATOR / STAFF with a password typed as keys and a photo (a file, or CAMARA and SNAP), ADMIN authorising.</summary>
    Private Function AddOperator(ByVal Name As String, ByVal Pass As Keys(), Optional ByVal Snap As Boolean = False, Optional ByVal EnterList As Boolean = False) As Dictionary(Of String, Object)
        ' The whole screen work runs inside one Ui.Run because the default form instances belong
        ' to the Ui thread.
        Ui.Run(Sub()
                   Ui.Click(Main.MnuOperator)
                   Dim F = OBVARIO.My.MyProject.Forms.frmOperator
                   Ui.Click(F.CmdAdd)
                   F.TxtOper_Name.Text = Name
                   ' Enter on the list comes before any field is filled, so the test sees whether
                   ' the add survives that key.
                   If EnterList Then Ui.Key(F.cusflx, Keys.Enter)
                   F.CboBranch.SelectedIndex = 0 : F.CboDepartment.SelectedIndex = 0 : F.CboDesignation.SelectedIndex = 0
                   F.CboSuperUser.Text = "NO" : F.CboActive.Text = "YES" : F.CboRetd.Text = "NO"
                   Type(F.TxtOper_Pass, Pass)
                   If Snap Then Ui.Click(F.cmdCamara) : Ui.Click(F.cmdSnap) Else F.PhotoPicture.Load(Path.GetFullPath("photo.jpg"))
                   ' The authoriser's password comes last, after the name, combos, password and
                   ' photo are set, so the Enter that ends it finds every field filled.
                   Type(F.TxtUser_Pass, Admin)
               End Sub)
        ' Read after Ui.Run returns, on its own connection; it gives Nothing when no row was
        ' saved. The name goes into the SQL as written, so it must hold no quote.
        Return Ui.Row(Db, "select * from Operator where OperName='" & Name & "'")
    End Function

    ''' <summary>Logs in on the login screen: the name and Enter, then the password keys and Enter.</summary>
    Private Sub SignIn(ByVal Name As String, ByVal Pass As Keys())
        ' Not wrapped in Ui.Run itself, so callers run it on the Ui thread, as every test here
        ' does.
        Dim L = OBVARIO.My.MyProject.Forms.frmSKSUNMAIN
        L.Show()
        L.cbouser.Text = Name
        Ui.Key(L.cbouser, Keys.Enter)
        Type(L.txtpassword, Pass)
    End Sub

    ''' <summary>Opens SECURITY MASTER, types ADMIN's password and picks the operator.</summary>
    Private Function Security(ByVal Name As String) As FrmSecurity
        Dim F = OBVARIO.My.MyProject.Forms.FrmSecurity
        Ui.Click(Main.MnuSecurityMaster)
        Type(F.TxtOper_Pass, Admin)
        ' Operator entries read as the name, a backquote and more, as in ADMIN`1; First throws
        ' when the operator is not listed.
        F.CboOperator.Text = F.CboOperator.Items.Cast(Of String).First(Function(I) I.StartsWith(Name & "`"))
        Return F
    End Function

    <Fact>
    Public Sub AuthoriserAddsOperatorWithEncodedPasswordAndPhoto()
        ' With PHOTOS gone, the file found at the end can only have come from this add.
        If Directory.Exists("PHOTOS") Then Directory.Delete("PHOTOS", True)
        Dim Op = AddOperator("ADD TEST", {Keys.D5, Keys.D6, Keys.D7, Keys.D8})
        Assert.Equal("ïðñò", Op("OperPass"))
        Assert.Contains("Saved", Ui.Messages)
        Assert.NotNull(Ui.Row(Db, "select * from OperDepartMent where Oper_Code=" & Op("Oper_Code")))
        Assert.Equal("STAFF", Ui.Row(Db, "select * from Customer where CusCode=" & Op("CusCode"))("Category"))
        ' The Code table's Operator column must hold the new operator's code after the add.
        Assert.Equal(Op("Oper_Code"), Ui.Row(Db, "select * from Code")("Operator"))
        Assert.True(File.Exists(Path.Combine("PHOTOS", Op("Pictpath"))))
    End Sub

    <Fact>
    Public Sub AddsOperatorWhenCodeHoldsNoLastOperator()
        ' Empties the last-operator number, so the add must number its operator with no previous
        ' value.
        Exec("update Code set Operator=NULL")
        Dim Op = AddOperator("FIRST CODE TEST", {Keys.D3, Keys.D4, Keys.D5, Keys.D6})
        Assert.NotNull(Op) : Assert.Contains("Saved", Ui.Messages)
    End Sub

    <Fact>
    Public Sub EnterOnAnEmptyOperatorListKeepsTheAdd()
        Dim Op = AddOperator("EMPTY LIST TEST", {Keys.D4, Keys.D5, Keys.D6, Keys.D7}, EnterList:=True)
        Assert.NotNull(Op) : Assert.Contains("Saved", Ui.Messages)
    End Sub

    <Fact>
    Public Sub PasswordTypedWithACorrectionSignsIn()
        ' The Back key is in the sequence used both to add and to sign in, so the password is
        ' saved and checked through the same correction.
        Dim Pass = {Keys.D2, Keys.D4, Keys.Back, Keys.D3, Keys.Oemcomma, Keys.D5}
        AddOperator("TYPO TEST", Pass)
        Ui.Run(Sub()
                   SignIn("TYPO TEST", Pass)
                   ' Signs ADMIN back in, so later tests keep working as the authoriser.
                   SignIn("ADMIN", Admin)
               End Sub)
        Assert.NotNull(Ui.Row(Db, "select * from OperatorLog where OperName='TYPO TEST' and INOUT='I'"))
    End Sub

    <Fact>
    Public Sub CameraSnapIsSavedAsTheOperatorsPhoto()
        Dim Op = AddOperator("SNAP TEST", {Keys.D9, Keys.D0, Keys.D1, Keys.D2}, True)
        ' Setup keeps the last four characters of SKID TESTNODE0001 as Node_Id, so the snap is
        ' read from 0001OpDr.jpg.
        Dim Snap = File.ReadAllBytes(conset.Node_Id & "OpDr.jpg")
        Assert.Equal(Snap, File.ReadAllBytes(Path.Combine("PHOTOS", Op("Pictpath"))))
    End Sub

    <Fact>
    Public Sub AuthoriserEditsOperator()
        AddOperator("EDIT TEST", {Keys.D6, Keys.D7, Keys.D8, Keys.D9})
        Ui.Run(Sub()
                   Dim F = OBVARIO.My.MyProject.Forms.frmOperator
                   Ui.Click(F.CmdView)
                   F.TxtOper_Name.Text = "EDIT TEST"
                   ' After the view filters by name, the first row is the operator just added.
                   F.cusflx.Items(0).Selected = True
                   Ui.Key(F.cusflx, Keys.Enter)
                   F.TxtCellNo.Text = "9876543210"
                   Type(F.TxtUser_Pass, Admin)
               End Sub)
        Assert.Contains("Edit Sucess", Ui.Messages)
        Dim Op = Ui.Row(Db, "select * from Operator where OperName='EDIT TEST'")
        Assert.Equal("9876543210", Op("Cell")) : Assert.Equal("ðñòó", Op("OperPass"))
        Assert.Equal("9876543210", Ui.Row(Db, "select * from Customer where CusCode=" & Op("CusCode"))("Cell"))
    End Sub

    <Fact>
    Public Sub RightsOnTwoMenusShowJustThoseMenus()
        Dim Op = AddOperator("RIGHTS TEST", {Keys.D7, Keys.D8, Keys.D9, Keys.D0})
        Dim Shown As New List(Of String)
        Ui.Run(Sub()
                   ' The rights rows come as a copy of ADMIN's (GENERATE ends the program for a company code
                   ' its own list does not know, as TEST1), then all but two menus are taken away.
                   Dim F = Security("RIGHTS TEST")
                   F.Cbocopyuser.Text = "ADMIN`1"
                   Ui.Click(F.CmdCopyUser)
                   Ui.Click(F.CmdView)
                   For Each Row As DataGridViewRow In F.DataProduct.Rows
                       If Row.IsNewRow Then Continue For
                       ' Appending an empty string turns an empty ControlCode cell into text, so
                       ' Contains can compare it; only the two named menus get Y for both Visible
                       ' and Access.
                       Dim Given = If({"MnuTransaction", "MnuJobCardEntry"}.Contains(Row.Cells("ControlCode").Value & ""), "Y", "N")
                       Row.Cells("Visible").Value = Given : Row.Cells("Access").Value = Given
                   Next
                   Ui.Click(F.CmdSave)
                   SignIn("RIGHTS TEST", {Keys.D7, Keys.D8, Keys.D9, Keys.D0})
                   ' Six menus are checked in this order, and Shown gathers the visible ones in
                   ' that order for the comparison below.
                   For Each M In {Main.MnuFile, Main.MnuGeneralMaster, Main.MnuTransaction, Main.MnuJobCardEntry, Main.MnuJobCardReady, Main.MnuReport}
                       If M.Visible Then Shown.Add(M.Text)
                   Next
                   SignIn("ADMIN", Admin)
               End Sub)
        Assert.Contains("Success", Ui.Messages) : Assert.Contains("UpDate Over", Ui.Messages)
        ' Equal compares in order, so the two menus must show as TRANSACTION, then JOB CARD ENTRY.
        Assert.Equal({"TRANSACTION", "JOB CARD ENTRY"}, Shown)
        Assert.NotNull(Ui.Row(Db, "select * from OperatorLog where OperName='RIGHTS TEST' and INOUT='I'"))
    End Sub

    <Fact>
    Public Sub GenerateTriesAgainAndLeavesWhenItsConnectionFails()
        AddOperator("NO SERVER TEST", {Keys.D1, Keys.D3, Keys.D5, Keys.D7})
        ' TranStr is shared program state, so it is kept here and put back in the Finally.
        Dim Tran = conset.TranStr
        ' Generate and the first failure's question (try again) get Yes; the second failure's gets No.
        Task.Run(Sub()
                     While Not Ui.Messages.Any(Function(M) M.EndsWith("Are You Continue")) : Threading.Thread.Sleep(1) : End While
                     Ui.Reply = DialogResult.No
                 End Sub)
        Try
            Ui.Run(Sub()
                       Dim F = Security("NO SERVER TEST")
                       ' Port 1 with a one-second timeout makes Generate's connection fail
                       ' quickly.
                       conset.TranStr = "Data Source=127.0.0.1,1;User ID=sa;Password=sa;Connect Timeout=1"
                       Ui.Click(F.CmdGenerate)
                   End Sub)
        Finally
            ' Reply and TranStr are shared with every later test, so both go back even when the
            ' run throws.
            Ui.Reply = DialogResult.Yes : conset.TranStr = Tran
        End Try
        ' Exactly two prompts: the first answered Yes (try again), the second No (leave).
        Assert.Equal(2, Ui.Messages.Where(Function(M) M.EndsWith("Are You Continue")).Count())
    End Sub

    <Fact>
    Public Sub PasswordIsCleared()
        Dim Op = AddOperator("CLEAR TEST", {Keys.D8, Keys.D9, Keys.D0, Keys.D1})
        Ui.Run(Sub() Ui.Click(Security("CLEAR TEST").cmdPwdClear))
        Assert.Contains("Password Cleared", Ui.Messages)
        ' Clearing leaves OperPass as an empty string, not NULL.
        Assert.Equal("", Ui.Row(Db, "select * from Operator where Oper_Code=" & Op("Oper_Code"))("OperPass"))
    End Sub
End Class
