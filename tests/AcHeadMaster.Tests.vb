''' <summary>
''' MASTER > ACCOUNT HEAD (FrmAcHeadMaster) and its on-screen Tamil keyboard (FrmTamil), driven through the screen as a
''' user works it; rows are checked in the main database (Customer, Code, LinkAcHead) and the year database
''' (AcHeadMaster, OpeningBal).
''' </summary>
Public Class AcHeadMasterTests
    ''' <summary>
    ''' Opens the screen as a user does, from the main menu item, and returns the form's default
    ''' instance, so every helper and test step works on that same instance.
    ''' </summary>
    Private Shared Function Screen() As FrmAcHeadMaster
        Ui.Reply = DialogResult.Yes
        Ui.Click(OBVARIO.My.MyProject.Forms.MainForm.MnuHeadCreation)
        Return OBVARIO.My.MyProject.Forms.FrmAcHeadMaster
    End Function

    ' Opens the Tamil keyboard from the screen, clicks the keys named and leaves by its button.
    Private Shared Sub TypeTamil(ByVal F As FrmAcHeadMaster, ByVal ParamArray Tiles As String())
        ' The timer is started before CmdTamil is clicked, and its single tick 300 ms later finds
        ' the keyboard open and works it. If the keyboard is shown modally, the click does not
        ' return until Button1 closes it, so clicking the keys after it would be too late.
        Dim T As New Timer With {.Interval = 300}
        AddHandler T.Tick, Sub()
                               ' Stopped first so the keys are clicked once only, however long the
                               ' clicks take.
                               T.Stop()
                               Dim K = OBVARIO.My.MyProject.Forms.FrmTamil
                               For Each N In Tiles : Ui.Click(K.Panel1.Controls(N)) : Next
                               Ui.Click(K.Button1)
                           End Sub
        T.Start()
        Ui.Click(F.CmdTamil)
    End Sub

    ' Adds a customer under ASSETS / SUNDRY DEBTORS with the Tamil name ராமன் typed on the keyboard.
    Private Shared Sub Add(ByVal F As FrmAcHeadMaster, ByVal Name As String, ByVal Seal As String)
        Ui.Click(F.CmdAdd)
        F.CboGroup.Text = "ASSETS" : Ui.Key(F.CboGroup, Keys.Enter)
        F.CboSubGroup.Text = "SUNDRY DEBTORS"
        F.TxtName.Text = Name : Ui.Key(F.TxtName, Keys.Enter)
        ' These three keys give ராமன், the text AddsCustomerWithTamilNameFromKeyboard expects in
        ' TxtTamilName and EditsLoadedCustomer expects on reload.
        TypeTamil(F, "TextBox198", "TextBox408", "TextBox396")
        ' Checking one branch and one project is what yields the two LinkAcHead rows the first
        ' test counts.
        F.LstBranch.Items(1).Checked = True : F.CboProject.Items(1).Checked = True
        F.TxtDealerSeal.Text = Seal
        Ui.Click(F.CmdSave)
    End Sub

    ' Finds the customer by the start of its name and loads the first row of the list, as Enter on it does.
    Private Shared Sub Load(ByVal F As FrmAcHeadMaster, ByVal Name As String)
        Ui.Click(F.CmdView)
        F.TxtName.Text = Name
        ' Typing into TxtName refills cusflx with matching customers, so item 0 is the first match
        ' for the prefix. Callers pass a prefix that only their own customer starts with.
        F.cusflx.Items(0).Selected = True
        Ui.Key(F.cusflx, Keys.Enter)
    End Sub

    Private Shared Function Code(ByVal Name As String) As Decimal
        ' Returns the code as Decimal because the tests compare it with Code.CusCode, which they
        ' also read as Decimal.
        Return CDec(Ui.Row(conset.MAINDB, "select CusCode from Customer where CusName='" & Name & "'")("CusCode"))
    End Function

    <Fact> Public Sub AddsCustomerWithTamilNameFromKeyboard()
        Setup.Start()
        Dim Typed As String = Nothing
        Ui.Run(Sub()
                   Dim F = Screen()
                   Add(F, "RAMAN ADD", "ADD1")
                   Typed = F.TxtTamilName.Text
               End Sub)
        Assert.Equal("ராமன்", Typed)
        Dim C = Code("RAMAN ADD")
        ' CDbl drops any scale the column gives, so a code read as 7.00 is matched as "Saved
        ' Customer Code 7".
        Assert.Contains("Saved Customer Code " & CDbl(C), Ui.Messages)
        Assert.Equal("ராமன்", Ui.Row(conset.MAINDB, "select NameT from Customer where CusCode=" & C)("NameT"))
        ' The Code table's CusCode must stand at the code just given out, so the next add does not
        ' reuse it.
        Assert.Equal(C, CDec(Ui.Row(conset.MAINDB, "select CusCode from Code")("CusCode")))
        Assert.Equal(2L, CLng(Ui.Row(conset.MAINDB, "select count(*) N from LinkAcHead where CusCode=" & C)("N")))
        ' Values are joined in the order of the select: group, subgroup, dealer seal and De. N is
        ' the value it keeps until a delete sets Y, as DeletesLoadedCustomer shows.
        Assert.Equal("ASSETS/SUNDRY DEBTORS/ADD1/N", String.Join("/", Ui.Row(conset.TRANDB, "select AcGroup,AcSubGroup,DealerSeal,De from AcHeadMaster where CusCode=" & C).Values))
    End Sub

    ' A pincode longer than its column is refused by the database: that add is rolled back with the message, and the
    ' next add saves.
    <Fact> Public Sub AddsAgainAfterAnAddTheDatabaseRefuses()
        Setup.Start()
        Ui.Run(Sub()
                   Dim F = Screen()
                   Ui.Click(F.CmdAdd)
                   F.CboGroup.Text = "ASSETS" : F.CboSubGroup.Text = "SUNDRY DEBTORS"
                   ' "600040 CHENNAI" is 14 characters, which is what makes the database refuse
                   ' this first save.
                   F.TxtName.Text = "RAVI LONGPIN" : F.TxtPincode.Text = "600040 CHENNAI"
                   F.LstBranch.Items(1).Checked = True : F.CboProject.Items(1).Checked = True
                   Ui.Click(F.CmdSave)
                   ' The same form is used again without reopening it, so the refused save must
                   ' leave it ready for a fresh add.
                   Add(F, "RAVI AGAIN", "AGN1")
               End Sub)
        ' No row under the refused name shows that the failed add was rolled back.
        Assert.Null(Ui.Row(conset.MAINDB, "select * from Customer where CusName='RAVI LONGPIN'"))
        Dim C = Code("RAVI AGAIN")
        Assert.Contains("Saved Customer Code " & CDbl(C), Ui.Messages)
        ' The counter matching RAVI AGAIN's code shows that the refused add used up no code.
        Assert.Equal(C, CDec(Ui.Row(conset.MAINDB, "select CusCode from Code")("CusCode")))
    End Sub

    <Fact> Public Sub FindsByNameAndByDealerSeal()
        Setup.Start()
        Dim ByName, BySeal As String
        Ui.Run(Sub()
                   Dim F = Screen()
                   Add(F, "KANNAN FIND", "FND7")
                   Ui.Click(F.CmdView)
                   ' Setting the text alone filters cusflx; no button is clicked. SubItems(1) is
                   ' the name column.
                   F.TxtName.Text = "KANNAN F"
                   ByName = F.cusflx.Items(0).SubItems(1).Text
                   ' TxtName still holds "KANNAN F" here. The seal prefix "FND" must match "FND7",
                   ' and SubItems(7) is the dealer seal column.
                   F.TxtSealSearch.Text = "FND"
                   BySeal = F.cusflx.Items(0).SubItems(1).Text & "/" & F.cusflx.Items(0).SubItems(7).Text
               End Sub)
        Assert.Equal("KANNAN FIND", ByName)
        Assert.Equal("KANNAN FIND/FND7", BySeal)
    End Sub

    <Fact> Public Sub EditsLoadedCustomer()
        Setup.Start()
        Dim Loaded As String = Nothing
        Ui.Run(Sub()
                   Dim F = Screen()
                   Add(F, "MURUGAN EDIT", "EDT1")
                   Load(F, "MURUGAN E")
                   Loaded = F.TxtTamilName.Text & "/" & F.TxtDealerSeal.Text
                   F.TxtAddress1.Text = "MAIN ROAD" : F.TxtDealerSeal.Text = "EDT2"
                   ' Key TextBox450 is appended to the loaded ராமன், giving ராமன்ஸ்ரீ, which the
                   ' assertion below reads back from NameT.
                   TypeTamil(F, "TextBox450")
                   Ui.Click(F.CmdSave)
               End Sub)
        Assert.Equal("ராமன்/EDT1", Loaded)
        Assert.Contains("Edit Sucess", Ui.Messages)
        Dim C = Code("MURUGAN EDIT")
        ' Edi is expected as Y once the customer has been saved through an edit.
        Assert.Equal("ராமன்ஸ்ரீ/MAIN ROAD/Y", String.Join("/", Ui.Row(conset.MAINDB, "select NameT,add1,Edi from Customer where CusCode=" & C).Values))
        Assert.Equal("EDT2", Ui.Row(conset.TRANDB, "select DealerSeal from AcHeadMaster where CusCode=" & C)("DealerSeal"))
    End Sub

    ' A customer made at job card entry has no bank or tax details (NULL); found and loaded straight after one that has
    ' them, and saved, it keeps none of the earlier customer's.
    <Fact> Public Sub EditsCustomerWithoutBankDetailsLoadedAfterOneWithThem()
        Setup.Start()
        ' Customer 96 has bank and TIN values, while 97 has none (NULL). The two LinkAcHead rows
        ' give 97 one branch and one project, as the screen's own add would.
        For Each Q In {"insert into Customer(CusCode,CusName,BankName,TinNo,De) values (96,'KUMAR BANKED','CANARA BANK','TIN96','N')",
                       "insert into Customer(CusCode,CusName,De) values (97,'SELVI JOBCARD','N')",
                       "insert into LinkAcHead(Active,CusCode,Branch) values ('Y',97,1)", "insert into LinkAcHead(Active,CusCode,ProjectCode) values ('Y',97,6)"}
            Using Con As New SqlConnection(Setup.ConStr(conset.MAINDB)), Cmd As New SqlCommand(Q, Con)
                Con.Open() : Cmd.ExecuteNonQuery()
            End Using
        Next
        Ui.Run(Sub()
                   Dim F = Screen()
                   Load(F, "KUMAR BANKED")
                   ' The second customer is found and loaded straight after the first, without
                   ' CmdView, so any field the load leaves unset would still hold 96's values.
                   F.TxtName.Text = "SELVI JOBCARD" : F.cusflx.Items(0).Selected = True : Ui.Key(F.cusflx, Keys.Enter)
                   Ui.Click(F.CmdSave)
               End Sub)
        ' A NULL or empty field joins as empty, so "/" means both are blank. A value carried over
        ' from 96 would read "CANARA BANK/TIN96".
        Assert.Equal("/", String.Join("/", Ui.Row(conset.MAINDB, "select BankName,TinNo from Customer where CusCode=97").Values))
    End Sub

    <Fact> Public Sub DeletesLoadedCustomer()
        Setup.Start()
        Ui.Run(Sub()
                   Dim F = Screen()
                   Add(F, "VELAN DELETE", "DEL1")
                   Load(F, "VELAN D")
                   Ui.Click(F.CmdDelete)
               End Sub)
        Assert.Contains("Delete Sucess", Ui.Messages)
        Dim C = Code("VELAN DELETE")
        ' Delete only marks the row: Code still finds the customer afterwards, with De set to Y in
        ' both databases.
        Assert.Equal("Y", Ui.Row(conset.MAINDB, "select De from Customer where CusCode=" & C)("De"))
        Assert.Equal("Y", Ui.Row(conset.TRANDB, "select De from AcHeadMaster where CusCode=" & C)("De"))
    End Sub

    <Fact> Public Sub F1FillsEachPickList()
        Setup.Start()
        ' Each row seeds one pick list, and the agent row also supplies the bank and state lists.
        For Each Q In {"insert into Params(Area,City,Category,Active) values ('ANNA NAGAR','CHENNAI','CUSTOMER','Y')",
                       "insert into AreaMaster(AreaName,AreaCode,Active) values ('NORTH','N1','Y')",
                       "insert into Customer(CusCode,CusName,Category,BankName,State,De) values (90,'AGENT ONE','AGENT','CANARA BANK','TAMIL NADU','N')"}
            Using Con As New SqlConnection(Setup.ConStr(conset.MAINDB)), Cmd As New SqlCommand(Q, Con)
                Con.Open() : Cmd.ExecuteNonQuery()
            End Using
        Next
        ' This year-database row gives the LIABILITIES group its subgroup AGENT DUES and subledger
        ' AGENTS.
        Using Con As New SqlConnection(Setup.ConStr(conset.TRANDB)), Cmd As New SqlCommand("insert into AcHeadMaster(CusCode,AcGroup,AcSubGroup,AcSubLedGroup,De) values (90,'LIABILITIES','AGENT DUES','AGENTS','N')", Con)
            Con.Open() : Cmd.ExecuteNonQuery()
        End Using
        Dim Lists As New List(Of String)
        Ui.Run(Sub()
                   Dim F = Screen()
                   Ui.Click(F.CmdAdd)
                   F.CboGroup.Text = "LIABILITIES"
                   ' The boxes are visited in the same order as Expected below, which is compared
                   ' index by index.
                   For Each C As ComboBox In {F.CboSubGroup, F.CboSubLedger, F.CboArea, F.CboCity, F.CboState, F.cboAgent, F.CboAreaMaster, F.CboBank, F.CboCategory}
                       Ui.Key(C, Keys.F1)
                       Lists.Add(C.Name & ":" & String.Join(";", C.Items.Cast(Of Object)))
                   Next
                   F.cusflx.Clear()
                   ' Nothing is asserted about this last F1; the step only has to run.
                   Ui.Key(F.TxtName, Keys.F1)
               End Sub)
        ' A backquote separates name and code in the agent and area master lists, as in AGENT
        ' ONE`90.
        Dim Expected = {"CboSubGroup:AGENT DUES", "CboSubLedger:AGENTS", "CboArea:ANNA NAGAR", "CboCity:CHENNAI", "CboState:TAMIL NADU",
                        "cboAgent:AGENT ONE`90", "CboAreaMaster:NORTH`N1", "CboBank:CANARA BANK", "CboCategory:CUSTOMER"}
        For I = 0 To Expected.Length - 1
            ' Contains rather than Equal, because a list may also hold entries that Setup.Start
            ' already put in.
            Assert.Contains(Expected(I).Split(":"c)(1), Lists(I))
            Assert.StartsWith(Expected(I).Split(":"c)(0) & ":", Lists(I))
        Next
    End Sub

    <Fact> Public Sub OpeningBalanceForCompanySrr06()
        Setup.Start()
        Ui.Run(Sub()
                   ' Closing the default instance makes Screen open a new form, which starts with
                   ' the compcode and VCustomerform set on the next line.
                   OBVARIO.My.MyProject.Forms.FrmAcHeadMaster.Close()
                   conset.VCustomerform = False : conset.compcode = "SRR06"
                   Dim F = Screen()
                   Ui.Click(F.CmdAdd)
                   F.CboGroup.Text = "ASSETS" : F.CboSubGroup.Text = "SUNDRY DEBTORS"
                   F.TxtName.Text = "OPENING PARTY" : F.TxtOpening.Text = "500" : F.CboOpeningType.Text = "DEBIT"
                   F.LstBranch.Items(1).Checked = True : F.CboProject.Items(1).Checked = True
                   Ui.Click(F.CmdSave)
                   F.Close()
                   ' Both values are put back before leaving so later tests open the screen for
                   ' Setup.Company.
                   conset.VCustomerform = False : conset.compcode = Setup.Company
               End Sub)
        ' 500 entered as DEBIT is kept as 500.00 with RecIss I.
        Assert.Equal("500.00/I/N", String.Join("/", Ui.Row(conset.TRANDB, "select Amount,RecIss,De from OpeningBal where CusCode=" & Code("OPENING PARTY")).Values))
    End Sub
End Class
