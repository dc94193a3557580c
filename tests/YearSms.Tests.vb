Imports System.IO

''' <summary>
''' REPORT > GENERAL SMS (FrmGeneralSms): customers listed, two checked, the message queued in SMSTABLE, mailed to the
''' SMTP sink .ci/run starts (its log /tmp/obvario-smtp.log) and the list exported to Excel; MASTER > YEAR END
''' (frmYearEnd), which ends the program, in a child test run of its own.
''' </summary>
Public Class YearSmsTests
    Private Shared Sub Exec(ByVal Db As String, ByVal Sql As String, ByVal ParamArray Values As Object())
        Using Con As New SqlConnection(Setup.ConStr(Db)), Cmd As New SqlCommand(Sql, Con)
            For I = 0 To Values.Length - 1 : Cmd.Parameters.AddWithValue("@p" & I, Values(I)) : Next
            Con.Open() : Cmd.ExecuteNonQuery()
        End Using
    End Sub

    ' Three customers with mobile and e-mail, and the screen listing every customer (ALL, Enter).
    Private Shared Function Screen() As FrmGeneralSms
        For I = 1 To 3
            Exec(conset.MAINDB, "delete from Customer where CusCode=@p0; insert into Customer(CusCode,CusName,Cell,Email,Edi,De) values(@p0,@p1,@p2,@p3,'N','N')", 900 + I, "SMS CUSTOMER " & I, "987650000" & I, "c" & I & "@example.test" & If(I = 2, ",c4@example.test", ""))
        Next
        ' Shown as such, not through the menu: the menu would keep its "open" flag set for the hub tests.
        Dim F = OBVARIO.My.MyProject.Forms.FrmGeneralSms
        F.Show()
        F.CboProject.Items(0).Checked = True
        Ui.Key(F.CboProject, Keys.Enter)
        Return F
    End Function

    <Fact> Public Sub GeneralSmsQueuesAndMailsTwoCheckedCustomers()
        Setup.Start()
        Dim Text = "GENERAL SMS " & Guid.NewGuid().ToString("N")
        Ui.Run(Sub()
                   Dim F = Screen()
                   F.LstAll.SelectedItems.Clear() : Ui.Key(F.LstAll, Keys.Space)   ' no row selected: Space does nothing
                   For Each I As ListViewItem In F.LstAll.Items
                       If I.SubItems(1).Text = "SMS CUSTOMER 1" OrElse I.SubItems(1).Text = "SMS CUSTOMER 2" Then I.Selected = True : Ui.Key(F.LstAll, Keys.Space)
                   Next
                   F.TxtSMSmsg.Text = Text
                   Ui.Messages.Clear()
                   Ui.Click(F.cmdSMS)
                   Ui.Click(F.cmdemail)
               End Sub)
        Assert.Equal({"Are You Confrim Send Message", "2 SMS Send", "Are You Confrim Send MAIL", "Finished EMAIL Send"}, Ui.Messages)
        Assert.Equal(2, CInt(Ui.Row(conset.MAINDB, "select count(*) N from SMSTABLE where Message='" & Text & "' and Send='N' and Mobile in('9876500001','9876500002') and CusCode in(901,902)")("N")))
        Dim Log = File.ReadAllText("/tmp/obvario-smtp.log")
        Assert.Contains("To: c1@example.test", Log) : Assert.Contains("To: c2@example.test", Log)
        Assert.Equal(2, Log.Split({Text}, StringSplitOptions.None).Length - 1)
        Assert.Contains(Log.Split({"MESSAGE FOLLOWS"}, StringSplitOptions.None), Function(M) M.Contains(Text) AndAlso M.Contains("c4@example.test"))
    End Sub

    <Fact> Public Sub GeneralSmsExportsListToExcel()
        Setup.Start()
        Dim Xls = Path.Combine(Setup.Folder, "customers.xls")
        File.Delete(Xls)
        Ui.Run(Sub()
                   Dim F = Screen()
                   ' F4 asks for the file name: it is typed into the Save dialog and Save is clicked.
                   Dim T As New Timer With {.Interval = 200, .Enabled = True}
                   AddHandler T.Tick, Sub()
                                          For Each D In Application.OpenForms.Cast(Of Form).Where(Function(X) X.Text = "Save As").ToList()
                                              D.Controls.OfType(Of ComboBox).First(Function(C) C.GetType() Is GetType(ComboBox) AndAlso C.Text = "").Text = Xls
                                              CType(D.AcceptButton, Button).PerformClick()
                                          Next
                                      End Sub
                   Ui.Key(F.LstAll, Keys.F4)
                   T.Dispose()
               End Sub)
        Dim Sheet = File.ReadAllText(Xls)
        For Each S In {"Person Name", "Mobile", "SMS CUSTOMER 1", "9876500003", "c2@example.test"} : Assert.Contains(S, Sheet) : Next
    End Sub

    ' The year end ends the program (End), so it runs in a child run of this test (its own company TEST2 and settings
    ' folder); this run then reads what it left. The child types the authoriser's password, takes the closing date of
    ' its year and answers every box Yes/OK; while the first boxes wait for Setup.Exe to be run for the closing year, it
    ' runs SKDATASETUP.EXE with that year from the program's folder, and while the boxes after CREATE DATABASE wait for
    ' it for the new year, it runs it through FILE > SETUP, as the user does.
    <Fact> Public Sub YearEndCarriesOpenJobCardsAndBillsIntoNewYear()
        Setup.Start()
        Dim Old = conset.TRANDB, Closing = 2000 + CInt(Right(Old, 2)), NewDb = Setup.Company & Right(Old, 2) & Right(Closing + 1, 2)
        If Setup.Company <> "TEST2" Then
            Dim Tmp = Path.Combine(Path.GetTempPath(), "obvario-yearend"), Db = NewDb.Replace(Setup.Company, "TEST2")
            Dim Output = Setup.Child("YearSmsTests.YearEndCarriesOpenJobCardsAndBillsIntoNewYear", "TEST2", Tmp)
            Assert.True(File.ReadAllLines(Path.Combine(Tmp, Path.GetFileName(Setup.Folder), "year.txt")).SequenceEqual({"From Date  :01/Apr/" & Closing, "To Date    :31/Mar/" & Closing + 1}), Output)
            Assert.Equal({"1", "YE-OPEN"}, Ui.Row(Db, "select count(*) N, min(JobCardNo) C from JobWorks").Values.Select(Function(V) CStr(V)))
            Assert.Equal({"1", "YE-B1"}, Ui.Row(Db, "select count(distinct BillNo) N, min(BillNo) C from OutStanding").Values.Select(Function(V) CStr(V)))
            Assert.Equal(Right(Db, 4), Ui.Row(Db, "select YearControl from BControl")("YearControl"))
            Assert.Equal(0.01D, CDec(Ui.Row(Db, "select RefNo-floor(RefNo) F from BControl")("F")))   ' branch 10's tag, apart from branch 1's .1
            Assert.Equal({"2", "2"}, Ui.Row("TEST2MAIN", "select count(*) N, count(distinct FromDate) D from sksunyear").Values.Select(Function(V) CStr(V)))
            Return
        End If
        Exec(Old, "insert into JobWorks(CusCode,CusName,JobCardNo,RDate,Branch,DeliveryDate,De) values(901,@p0,'YE-OPEN',@p1,1,null,'N'),(902,@p2,'YE-DONE',@p1,1,@p1,'N')", "OPEN CARD", New Date(Closing - 1, 12, 1), "DELIVERED CARD")
        Exec(Old, "insert into OutStanding(CusCode,BillNo,Amount,RecIss,De) values(901,'YE-B1',1000,'R','N'),(901,'YE-B1',600,'I','N'),(902,'YE-B2',500,'R','N'),(902,'YE-B2',500,'I','N')")
        Dim Installed = False, Closed = False
        Dim T As New Timer With {.Interval = 30}
        AddHandler T.Tick, Sub()
                               If Not Closed AndAlso Ui.Messages.Contains("Wait Minimize me First Run Setup.Exe Date 01/Apr/" & Closing - 1 & " After Click Me") Then
                                   Closed = True
                                   Process.Start(New ProcessStartInfo("mono", "SKDATASETUP.EXE " & Closing - 1) With {.WorkingDirectory = Setup.Folder, .UseShellExecute = False}).WaitForExit()
                               End If
                               If Installed OrElse Not Ui.Messages.Contains("Wait Minimize me First Run Setup.Exe Date 01/Apr/" & Closing & " After Click Me") Then Return
                               Installed = True
                               HubTests.FileSetup()
                           End Sub
        Ui.Run(Sub()
                   T.Start() : conset.DefaultBranch = 10
                   Ui.Click(OBVARIO.My.MyProject.Forms.MainForm.MnuYearEnd)
                   Dim F = OBVARIO.My.MyProject.Forms.frmYearEnd
                   F.DtpRecDate.Value = New Date(Closing, 3, 31)
                   Ui.Key(F.DtpRecDate, Keys.Enter)
                   For Each K In {Keys.D1, Keys.D2, Keys.D3, Keys.D4, Keys.Enter} : Ui.Key(F.TxtOper_Pass, K) : Next
                   Ui.Click(F.cmdStart)
               End Sub)
    End Sub
End Class
