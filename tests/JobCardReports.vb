Imports System.IO

''' <summary>
''' JOB CARD STATUS and the four job card reports: each screen, opened as its menu opens it, lists the cards its
''' filters select from JobWorks when View is clicked, and F4 in its grid writes them to the file named in the save
''' dialog. The cards here are received by staff RAVI, so the staff filter keeps other tests' cards out.
''' </summary>
Public Class JobCardReportTests
    Private Shared Seeded As Boolean

    Private Shared ReadOnly Property Forms As OBVARIO.My.MyProject.MyForms
        Get
            Return OBVARIO.My.MyProject.Forms
        End Get
    End Property

    ' Five cards received today, brand and state as written: P1 pending, R1 ready, T1 returned, D1 delivered under
    ' warranty, D2 delivered.
    Private Shared Sub Seed()
        Setup.Start()
        If Seeded Then Return
        Seeded = True
        Using Con As New SqlConnection(Setup.ConStr(conset.TRANDB))
            Con.Open()
            Dim N = 0
            For Each Card In {"P1 NOKIA ....", "R1 SAMSUNG R...", "T1 NOKIA .T..", "D1 APPLE R.DY", "D2 NOKIA R.D."}
                Dim P = Card.Split(" "c), S = P(2), Day As Object = Today : N += 1
                Dim Cmd As New SqlCommand("Insert into JobWorks (JobCardNo,JobCardRecIssNo,RecIssNo,RefNo,CusName,CellNo,Brand,RecdStaff,Rdate,RecdTime,DueDate,Branch,ReadyDate,ReturnDate,DeliveryDate,WarrantyFlag,De) values (@No,@N,@N,@N,@Name,'9000000000',@Brand,'RAVI',@Day,@Day,@Day,1,@Ready,@Return,@Delivery,@Warranty,'N')", Con)
                For Each V In New Dictionary(Of String, Object) From {{"@No", P(0)}, {"@N", N}, {"@Name", "CUSTOMER " & P(0)}, {"@Brand", P(1)}, {"@Day", Day},
                        {"@Ready", If(S(0) = "R"c, Day, Nothing)}, {"@Return", If(S(1) = "T"c, Day, Nothing)},
                        {"@Delivery", If(S(2) = "D"c, Day, Nothing)}, {"@Warranty", If(S(3) = "Y"c, "Y", Nothing)}}
                    Cmd.Parameters.AddWithValue(V.Key, If(V.Value, DBNull.Value))
                Next
                Cmd.ExecuteNonQuery()
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Opens a screen (Open, on the UI thread), sets staff RAVI and the filters Filter sets, clicks View, hands the grid
    ''' to Look and gives the JobCardNo of each row; F4 in the grid then saves it as the file Saved, which must hold
    ''' those cards.
    ''' </summary>
    Private Shared Function List(ByVal Open As Func(Of Form), ByVal Saved As String, Optional ByVal Filter As Action(Of Form) = Nothing, Optional ByVal Look As Action(Of DataGridView) = Nothing) As String()
        Seed()
        Saved = Path.Combine(Setup.Folder, Saved)
        File.Delete(Saved)
        Dim Got As String() = Nothing, G As DataGridView = Nothing
        Ui.Run(Sub()
                   ' What the login's Enter leaves for the screens' key handlers.
                   conset.E1 = New KeyEventArgs(Keys.Enter) : conset.SKClick = conset.E1
                   Ui.Reply = DialogResult.Yes
                   Dim F = Open()
                   F.Controls.Find("CboStaff", True)(0).Text = "RAVI"
                   If Filter IsNot Nothing Then Filter(F)
                   Ui.Click(F.Controls.Find("CmdView", True)(0))
                   G = F.Controls.Find("Msf", True)(0)
                   Got = G.Rows.Cast(Of DataGridViewRow).Select(Function(R) CStr(R.Cells("JobCardNo").Value)).ToArray()
                   If Look IsNot Nothing Then Look(G)
                   Dim T As New System.Windows.Forms.Timer With {.Interval = 300, .Enabled = True}
                   AddHandler T.Tick, Sub() SaveAs(T, Saved)
                   Ui.Key(G, Keys.F4)
                   T.Dispose()
                   ' Closed, as its close box does, so the screen's open flag is down again for other tests.
                   F.Close()
               End Sub)
        Dim Sheet = File.ReadAllText(Saved)
        Assert.All(Got, Sub(No) Assert.Contains(">" & No & "<", Sheet))
        Return Got
    End Function

    ' Answers the save dialog (Mono's FileDialog form): types the file name and presses Save.
    Private Shared Sub SaveAs(ByVal T As System.Windows.Forms.Timer, ByVal Name As String)
        Dim D = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(F) F.GetType().Name = "DialogForm")
        If D Is Nothing Then Return
        T.Stop()
        Dim All = Descendants(D)
        All.OfType(Of ComboBox)().First(Function(C) C.GetType() Is GetType(ComboBox) AndAlso C.DropDownStyle = ComboBoxStyle.DropDown).Text = Name
        All.OfType(Of Button)().First(Function(B) B.Text.Replace("&", "") = "Save").PerformClick()
    End Sub

    Private Shared Function Descendants(ByVal C As Control) As List(Of Control)
        Dim L As New List(Of Control)
        For Each Child As Control In C.Controls : L.Add(Child) : L.AddRange(Descendants(Child)) : Next
        Return L
    End Function

    <Fact> Public Sub StatusListsEveryCardColouredByState()
        Dim States As String() = Nothing, Colours As Drawing.Color() = Nothing
        Dim Got = List(Function()
                           Forms.MainForm.MnuJobCardStatus.PerformClick()
                           Return Forms.FrmJobCardStatus
                       End Function, "status.xls", Look:=Sub(G)
                                                            States = G.Rows.Cast(Of DataGridViewRow).Select(Function(R) CStr(R.Cells("Status").Value)).ToArray()
                                                            Colours = G.Rows.Cast(Of DataGridViewRow).Select(Function(R) R.Cells(0).Style.BackColor).ToArray()
                                                        End Sub)
        Assert.Equal({"P1", "R1", "T1", "D1", "D2"}, Got)
        Assert.Equal({"PENDING", "READY", "RETURN", "DELIVERED", "DELIVERED"}, States)
        Assert.Equal({Drawing.Color.LightPink, Drawing.Color.Yellow, Drawing.Color.Cyan, Drawing.Color.LightGreen, Drawing.Color.LightGreen}, Colours)
    End Sub

    <Fact> Public Sub StatusOfOneCompanyListsTheBrandAsked()
        Assert.Equal({"P1", "T1", "D2"}, List(Function()
                                                  Forms.FrmJobCardStatusS.Show()
                                                  Return Forms.FrmJobCardStatusS
                                              End Function, "statuss.xls", Sub(F) CType(F, FrmJobCardStatusS).CboBrand.Text = "NOKIA"))
    End Sub

    <Fact> Public Sub StatusOfOneCompanyAddClearsAreaAndCity()
        Setup.Start()
        Ui.Run(Sub()
                   conset.E1 = New KeyEventArgs(Keys.Enter) : conset.SKClick = conset.E1
                   Dim F = Forms.FrmJobCardStatusS
                   F.Show()
                   Try
                       F.CboArea.Text = "ANNA NAGAR" : F.CboCity.Text = "CHENNAI"
                       Ui.Click(F.CmdAdd)
                       Assert.Equal("", F.CboArea.Text) : Assert.Equal("", F.CboCity.Text)
                   Finally
                       F.Close()
                   End Try
               End Sub)
    End Sub

    ' DEFAULTBRANCHCODE 0 names no default branch: F1 in the branch box of either status screen then lists every
    ' active branch.
    <Fact> Public Sub StatusListsEveryBranchOnF1WithNoDefaultBranch()
        Seed()
        DefaultBranch(0)
        Try
            For Each Open In New Func(Of Form)() {Function() Forms.FrmJobCardStatus, Function() Forms.FrmJobCardStatusS}
                Dim Got As String() = Nothing
                Ui.Run(Sub()
                           conset.E1 = New KeyEventArgs(Keys.Enter) : conset.SKClick = conset.E1
                           Dim F = Open()
                           F.Show()
                           Dim Branch = CType(F.Controls.Find("CboBranch", True)(0), ComboBox)
                           ' A failing query asks "Are You Retry": No, so it is not asked again and again.
                           Ui.Reply = DialogResult.No
                           Try
                               Ui.Key(Branch, Keys.F1)
                               Got = Branch.Items.Cast(Of String).Select(Function(I) I.Split("`"c)(0).Trim() & "`" & I.Split("`"c)(1)).ToArray()
                           Finally
                               Ui.Reply = DialogResult.Yes
                               F.Close()
                           End Try
                       End Sub)
                Assert.Contains("HEAD OFFICE`1", Got)
            Next
        Finally
            DefaultBranch(1)
        End Try
    End Sub

    <Fact> Public Sub PendingListsPendingCardsInTheDates()
        Assert.Equal({"P1"}, List(Function()
                                      Forms.MainForm.MnuJobCardPending.PerformClick()
                                      Return Forms.FrmJobCardPendingReport
                                  End Function, "pending.xls", Sub(F)
                                                                   ' Enter on a blank job card goes to the date filter.
                                                                   Dim P = CType(F, FrmJobCardPendingReport)
                                                                   Ui.Key(P.CboJobCardNo, Keys.Enter)
                                                                   Assert.Same(P.CheckBox1, P.ActiveControl)
                                                                   P.CheckBox1.Checked = True
                                                               End Sub))
    End Sub

    <Fact> Public Sub ReadyListsReadyCardsNotDeliveredInTheDates()
        Assert.Equal({"R1"}, List(Function()
                                      Forms.MainForm.MnuJobCardReadys.PerformClick()
                                      Return Forms.FrmJobCardReadyReport
                                  End Function, "ready.xls", Sub(F) CType(F, FrmJobCardReadyReport).ChkFilter.Checked = True))
    End Sub

    <Fact> Public Sub DeliveredListsWarrantyCardsWhenTicked()
        Assert.Equal({"D1"}, List(Function()
                                      Forms.MainForm.MnuJobCardDelivered.PerformClick()
                                      Return Forms.FrmJobCardDeliveredReport
                                  End Function, "delivered.xls", Sub(F) CType(F, FrmJobCardDeliveredReport).ChkWarranty.Checked = True))
    End Sub

    <Fact> Public Sub ReturnListsReturnedCards()
        Assert.Equal({"T1"}, List(Function()
                                      Forms.MainForm.MnuJobCardReturnReport.PerformClick()
                                      Return Forms.FrmJobCardReturnReport
                                  End Function, "return.xls", Sub(F)
                                                                  ' With no default branch set, F1 in the branch box still lists the branches.
                                                                  Dim T = CType(F, FrmJobCardReturnReport)
                                                                  DefaultBranch(0) : Ui.Reply = DialogResult.No
                                                                  Try
                                                                      Ui.Key(T.CboBranch, Keys.F1)
                                                                  Finally
                                                                      DefaultBranch(1) : Ui.Reply = DialogResult.Yes
                                                                  End Try
                                                                  Assert.Contains(T.CboBranch.Items.Cast(Of String), Function(B) B.StartsWith("HEAD OFFICE"))
                                                              End Sub))
    End Sub

    Private Shared Sub DefaultBranch(ByVal Code As Integer)
        Using Con As New SqlConnection(Setup.ConStr(conset.MAINDB)), Cmd As New SqlCommand("update ParamControl set ParamLong=@V where ParamCode='DEFAULTBRANCHCODE'", Con)
            Con.Open() : Cmd.Parameters.AddWithValue("@V", Code) : Cmd.ExecuteNonQuery()
        End Using
    End Sub
End Class
