Imports System.IO
Imports System.Reflection

''' <summary>FILE > UTILITY (FrmDataBaseUtilities): database list, log clear, backup and install, on the stand-in.</summary>
Public Class DbUtilTests
    ''' <summary>
    ''' Returns the one default instance of the utility screen that My.Forms keeps, so its list,
    ''' ticks and TxtFile carry over between tests. Showing it only when hidden avoids a second
    ''' Show, and each test can read the list at once. Reply is set to Yes first, so any
    ''' confirmation the screen asks is answered Yes unless a test changes it.
    ''' </summary>
    Private Shared Function Form() As FrmDataBaseUtilities
        Dim F = OBVARIO.My.MyProject.Forms.FrmDataBaseUtilities
        Ui.Reply = DialogResult.Yes
        If Not F.Visible Then F.Show()
        Return F
    End Function

    ''' <summary>
    ''' CboDatabase holds ListViewItems, so each database name is read from an item's Text. The
    ''' result is a copied list that later refills of the control do not change.
    ''' </summary>
    Private Shared Function Names(ByVal F As FrmDataBaseUtilities) As List(Of String)
        Return F.CboDatabase.Items.Cast(Of ListViewItem).Select(Function(I) I.Text).ToList()
    End Function

    ''' <summary>
    ''' Leaves exactly one item checked, the one whose text matches Db ignoring case, and unchecks
    ''' every other. If Db is not listed, nothing stays checked.
    ''' </summary>
    Private Shared Sub Tick(ByVal F As FrmDataBaseUtilities, ByVal Db As String)
        For Each I As ListViewItem In F.CboDatabase.Items : I.Checked = String.Equals(I.Text, Db, StringComparison.OrdinalIgnoreCase) : Next
    End Sub

    <Fact> Public Sub ListShowsDatabasesWithAndWithoutFilter()
        Setup.Start()
        Ui.Run(Sub()
                   Dim F = Form()
                   Dim Db = Setup.Company & "MAIN"
                   Assert.Contains(Db, Names(F), StringComparer.OrdinalIgnoreCase)
                   ' The list shown on opening is filtered to this company: every name starts with
                   ' Setup.Company.
                   Assert.All(Names(F), Sub(N) Assert.StartsWith(Setup.Company, N, StringComparison.OrdinalIgnoreCase))
                   Dim Item = F.CboDatabase.Items.Cast(Of ListViewItem).First(Function(I) String.Equals(I.Text, Db, StringComparison.OrdinalIgnoreCase))
                   ' Sub-items by column: 1 is the attach state, 3 must read as a number above
                   ' zero, and 4 and 5 must not be blank.
                   Assert.Equal("ATTACHED", Item.SubItems(1).Text)
                   Assert.True(Val(Item.SubItems(3).Text) > 0)
                   Assert.NotEqual("", Item.SubItems(4).Text)
                   Assert.NotEqual("", Item.SubItems(5).Text)
                   ' F1 asks "Do You Want Filter Database"; answering No lists every database on
                   ' the server, so master appears beside the company's own.
                   Ui.Reply = DialogResult.No
                   Ui.Key(F.CboDatabase, Keys.F1)
                   Assert.Contains("master", Names(F), StringComparer.OrdinalIgnoreCase)
                   Assert.Contains(Db, Names(F), StringComparer.OrdinalIgnoreCase)
                   ' Reply is shared with the other tests, so it is put back to Yes here.
                   Ui.Reply = DialogResult.Yes
               End Sub)
    End Sub

    <Fact> Public Sub LogClearRunsForTickedDatabase()
        Setup.Start()
        Ui.Run(Sub()
                   Dim F = Form()
                   Tick(F, Setup.Company & "MAIN")
                   F.ChkDataSyncronize.Checked = True
                   ' Earlier prompts are dropped so that the assertion below sees only what this
                   ' click shows.
                   Ui.Messages.Clear()
                   Ui.Click(F.cmdLogFileClear)
                   ' The only message is the filter question, answered Yes by Form(); the list is
                   ' then refilled filtered, with every tick cleared.
                   Assert.Equal({"Do You Want Filter Database"}, Ui.Messages)
                   Assert.Contains(Setup.Company & "MAIN", Names(F), StringComparer.OrdinalIgnoreCase)
                   Assert.All(F.CboDatabase.Items.Cast(Of ListViewItem), Sub(I) Assert.False(I.Checked))
               End Sub)
    End Sub

    <Fact> Public Sub BackupWritesDayAndDateWiseFilesToBrowsedFolder()
        Setup.Start()
        Dim Dir = Path.Combine(Setup.Folder, "backup")
        ' A fresh folder each run lets the file assertions below see only this run's backups.
        If Directory.Exists(Dir) Then Directory.Delete(Dir, True)
        Directory.CreateDirectory(Dir)
        ' Mono's Shell runs the file itself: skde.bat needs the execute bit (FileOpen keeps it when it rewrites the file).
        File.WriteAllText(Path.Combine(Dir, "skde.bat"), "") : Process.Start("chmod", "+x """ & Path.Combine(Dir, "skde.bat") & """").WaitForExit()
        Ui.Run(Sub()
                   Dim F = Form()
                   ' BROWSE: the folder dialog opens on the folder and its OK button is clicked.
                   F.SKFolderBrowserDialog.SelectedPath = Dir
                   ' The folder dialog is modal, so Ui.Click waits until it closes. The timer
                   ' ticks inside the dialog's loop every 200 ms and presses OK, or Cancel once
                   ' Cancel is set.
                   Dim Cancel = False, T As New System.Windows.Forms.Timer With {.Interval = 200, .Enabled = True}
                   AddHandler T.Tick, Sub()
                                          For Each D In Application.OpenForms.Cast(Of Form).Where(Function(X) X.Text = "Browse For Folder").ToList() : CType(If(Cancel, D.CancelButton, D.AcceptButton), Button).PerformClick() : Next
                                      End Sub
                   Ui.Click(F.CmdBrowse)
                   Assert.Equal(Dir, F.TxtFile.Text)
                   ' Cancelled on another folder: the path stays.
                   F.SKFolderBrowserDialog.SelectedPath = Setup.Folder : Cancel = True
                   Ui.Click(F.CmdBrowse)
                   ' Stopped only after both browses, so no later dialog is answered by it.
                   T.Dispose()
                   Assert.Equal(Dir, F.TxtFile.Text)
                   Tick(F, Setup.Company & "MAIN")
                   Ui.Messages.Clear()
                   ' The first backup uses the default day-wise naming. Radiodate then switches
                   ' the second to date-wise naming.
                   Ui.Click(F.cmdBackUp)
                   F.Radiodate.Checked = True
                   Tick(F, conset.TRANDB)
                   Ui.Click(F.cmdBackUp)
                   ' Two success messages, one per backup.
                   Assert.Equal(2, Ui.Messages.Where(Function(M) M = "Backup Sucessfully").Count())
               End Sub)
        ' Names are upper-cased so that the checks below ignore case.
        Dim Files = Directory.GetFiles(Dir, "*.bak").Select(Function(X) Path.GetFileName(X).ToUpper()).ToList()
        ' Day-wise name: "SK", the invariant three-letter day, then the database. On a Monday, for
        ' company TEST1, it is SKMONTEST1MAIN.BAK.
        Assert.Contains("SK" & Now.ToString("ddd", Globalization.CultureInfo.InvariantCulture).ToUpper() & Setup.Company & "MAIN.BAK", Files)
        ' Date-wise name: the year database, the unpadded day (5, not 05), the three-letter month,
        ' the four-digit year and "H", then any suffix.
        Assert.Contains(Files, Function(X) X.StartsWith(conset.TRANDB.ToUpper() & Now.Day & Now.ToString("MMM", Globalization.CultureInfo.InvariantCulture).ToUpper() & Now.Year & "H"))
        For Each X In Directory.GetFiles(Dir, "*.bak")   ' the database's rows: operator in MAIN, bcontrol in the year
            ' Each .bak is read as text, and it must hold INSERT statements for that database's
            ' rows.
            Assert.Contains(If(X.ToUpper().Contains("MAIN"), "INSERT INTO `operator`", "INSERT INTO `bcontrol`"), File.ReadAllText(X), StringComparison.OrdinalIgnoreCase)
        Next
    End Sub

    <Fact> Public Sub InstallRefusedThenCreateTableUpdatesSchema()
        Setup.Start()
        Ui.Run(Sub()
                   Dim F = Form()
                   Ui.Messages.Clear()
                   Ui.Click(F.CmdInstall)
                   ' Install stops at this message, and its frame never opens.
                   Assert.Equal({"PYRATED VERSION"}, Ui.Messages)
                   Assert.False(F.FrameInstall.Visible)
                   ' Behind the licence check: what the Enter in TO_DATE does before createtable, for this company.
                   F.DtpFrDate.Value = conset.FrDate : F.DtpToDate.Value = conset.ToDate
                   conset.DefaultBranch = Val(conset.SKPARAMCONTROL("DEFAULTBRANCHCODE", "ParamLong"))
                   ' The bar starts at 0 of 86, so the value after createtable counts the steps it
                   ' advanced.
                   F.SKBar.Maximum = 86 : F.SKBar.Value = 0
                   ' No answers every prompt createtable raises during the run.
                   Ui.Reply = DialogResult.No
                   ' createtable is not public, so it is reached by reflection on this instance.
                   GetType(FrmDataBaseUtilities).GetMethod("createtable", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(F, Nothing)
                   Ui.Reply = DialogResult.Yes
                   ' Nothing was shown after the first message.
                   Assert.Empty(Ui.Messages.Skip(1))
                   ' createtable stepped the bar 85 times.
                   Assert.Equal(85, F.SKBar.Value)
                   ' Branch 10 tags a whole counter apart from branch 1, whose .1 Code.CusCode took just above.
                   conset.SKCREATE("update Code set Operator=floor(Operator)", conset.MainCon)
                   conset.DefaultBranch = 10 : F.SKBar.Value = 0 : Ui.Reply = DialogResult.No
                   GetType(FrmDataBaseUtilities).GetMethod("createtable", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(F, Nothing)
                   ' DefaultBranch is shared state, so it is put back to 1 for later tests.
                   Ui.Reply = DialogResult.Yes : conset.DefaultBranch = 1
               End Sub)
        ' CusCode keeps the 0.1 from the branch 1 run, while Operator, floored before the second
        ' run, holds 0.01 from branch 10.
        Assert.Equal(0.1D, CDec(Ui.Row(Setup.Company & "MAIN", "select CusCode-floor(CusCode) F from Code")("F")))
        Assert.Equal(0.01D, CDec(Ui.Row(Setup.Company & "MAIN", "select Operator-floor(Operator) F from Code")("F")))
        ' createtable added columns in all three databases: main, year and the one named by
        ' BACKDB.
        Assert.NotNull(Ui.Row(Setup.Company & "MAIN", "select * from INFORMATION_SCHEMA.COLUMNS where TABLE_NAME='TagType' and COLUMN_NAME='TagTypeCode'"))
        Assert.NotNull(Ui.Row(conset.TRANDB, "select * from INFORMATION_SCHEMA.COLUMNS where TABLE_NAME='StockHand' and COLUMN_NAME='Procode'"))
        Assert.NotNull(Ui.Row(conset.BACKDB, "select * from INFORMATION_SCHEMA.COLUMNS where TABLE_NAME='ScanTrans' and COLUMN_NAME='Rno'"))
    End Sub
End Class
