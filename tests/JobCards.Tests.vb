Imports System.IO

''' <summary>TRANSACTION > JOB CARD ENTRY, READY, DELIVERY and RETURN: cards go through the screens on the stand-in.</summary>
Public Class JobCardTests
    ''' <summary>
    ''' Polls for the program's own FrmMsgBox, which blocks with its own Yes and No buttons and is
    ''' not answered through Ui.Reply. The timer is made once, in Menu.
    ''' </summary>
    Private Shared WithEvents Answerer As System.Windows.Forms.Timer
    ''' <summary>The answer the program's own FrmMsgBox gets ("Do You Want Print ?").</summary>
    Private Shared PrintReply As String = "No"

    Private Shared Sub Answerer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Answerer.Tick
        Dim M = Application.OpenForms.OfType(Of FrmMsgBox)().FirstOrDefault(Function(F) F.Visible)
        If M Is Nothing Then Return
        ' Records the text the program set for the box in Ui.Messages, so tests can assert on "Do
        ' You Want Print ?" like any other message.
        Ui.Messages.Add(conset.MsgMessage)
        ' Tests set PrintReply to Yes just around the step that prints and back to No after it, so
        ' every later box is declined.
        If PrintReply = "Yes" Then M.CmdYes.PerformClick() Else M.CmdNo.PerformClick()
    End Sub

    ''' <summary>
    ''' These are the program's default form instances, so a screen keeps its state between tests in
    ''' this class.
    ''' </summary>
    Private Shared ReadOnly Property Forms As OBVARIO.My.MyProject.MyForms
        Get
            Return OBVARIO.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>Opens a screen as its menu item does.</summary>
    Private Shared Sub Menu(ByVal Item As MenuItem)
        ' Clicking the menu item runs the same handler a user's click does. Replies and recorded
        ' messages are reset before each screen opens.
        If Answerer Is Nothing Then Answerer = New System.Windows.Forms.Timer With {.Interval = 100, .Enabled = True}
        Ui.Reply = DialogResult.Yes : Ui.Messages.Clear()
        Item.PerformClick()
    End Sub

    Private Shared Sub Type(ByVal Ctl As Control, ByVal Text As String)
        Ctl.Text = Text : Ui.Key(Ctl, Keys.Enter)
    End Sub

    Private Shared Function Card(ByVal JobNo As String) As Dictionary(Of String, Object)
        ' Looks a card up by JobCardNo alone, without filtering out deleted rows.
        Return Ui.Row(conset.TRANDB, "select * from JobWorks where JobCardNo='" & JobNo & "'")
    End Function

    ''' <summary>A card for a new customer through JOB CARD ENTRY; its number as JobWorks keeps it.</summary>
    Private Shared Function NewCard(ByVal Name As String, ByVal Advance As String) As String
        Menu(Forms.MainForm.MnuJobCardEntry)
        Dim F = Forms.FrmJobCardEntry
        Ui.Click(F.CmdAdd)
        Ui.Key(F.DtpTranDate, Keys.Enter)
        Type(F.TxtName, Name) : Ui.Key(F.TxtCusCode, Keys.Enter)
        For Each T In {F.TxtCo, F.TxtDoorNo, F.TxtAddress1, F.TxtAddress2, F.TxtAddress3, F.CboArea, F.CboCity, F.TxtPincode}
            Type(T, "")
        Next
        Type(F.TxtCellNo, "9876543210") : Type(F.TxtPhone, "") : Ui.Key(F.DtpDueDate, Keys.Enter)
        Type(F.CboBrand, "SAMSUNG") : Type(F.CboModel, "M31") : Type(F.CboIMEINo, "3567890")
        Type(F.CboCompalaints, "DISPLAY BROKEN") : Type(F.CboRemarks, "") : Type(F.CboStaff, "RAMESH")
        Type(F.TxtEstAmount, "1500") : Type(F.TxtAdvance, Advance)
        ' Each test uses its own customer name, so max() returns the number of the one card just
        ' saved.
        Return CStr(Ui.Row(conset.TRANDB, "select max(JobCardNo) N from JobWorks where CusName='" & Name & "'")("N"))
    End Function

    ''' <summary>F1 lists the cards the screen takes; Enter loads the one named.</summary>
    Private Shared Sub Pick(ByVal Cbo As ComboBox, ByVal JobNo As String)
        ' F1 fills the list. The matching item is copied in so the text equals the list entry
        ' exactly, whatever its case. First fails the test if the card is not listed.
        Ui.Key(Cbo, Keys.F1)
        Cbo.Text = Cbo.Items.Cast(Of String).First(Function(I) String.Equals(I, JobNo, StringComparison.OrdinalIgnoreCase))
        Ui.Key(Cbo, Keys.Enter)
    End Sub

    Private Shared Sub MarkReady(ByVal JobNo As String)
        Menu(Forms.MainForm.MnuJobCardReady)
        Dim F = Forms.FrmJobCardReady
        Pick(F.CboJobCardNo, JobNo)
        ' Enter on the date keeps the date shown, and Enter in the final amount saves the ready
        ' card.
        Ui.Key(F.DtpReadyDate, Keys.Enter) : Type(F.CboStaff, "SURESH") : Type(F.TxtFinalAmt, "1200")
    End Sub

    <Fact> Public Sub EntrySavesCardForNewCustomerWithAdvanceAndPrintsSlip()
        Setup.Start()
        Ui.Run(Sub()
                   Dim Pages = 0
                   ' Counts the pages printed, so the test can check that the Yes answer prints
                   ' exactly one slip.
                   AddHandler Forms.FrmJobCardEntry.SKPrint.PrintPage, Sub(S, E) Pages += 1
                   PrintReply = "Yes"
                   ' Other workstations have taken the next job card number and customer code, and commit a moment later.
                   Dim Taken = Setup.OtherWorkstationTakes(conset.TRANDB, "BControl", "JobCardNo")
                   Dim TakenCode = Setup.OtherWorkstationTakes(Setup.Company & "MAIN", "Code", "CusCode", 6)
                   Dim JobNo = NewCard("ENTRY CUSTOMER", "500")
                   PrintReply = "No"
                   Assert.Contains("Do You Want Print ?", Ui.Messages)
                   Assert.Equal(1, Pages)
                   Dim C = Card(JobNo)
                   ' As in the silver test, each number is one past what the other workstation
                   ' took.
                   Assert.Equal(Taken + 1, CDec(C("JobCardRecIssNo"))) : Assert.Equal(TakenCode + 1, CDec(C("CusCode")))
                   Dim Cus = Ui.Row(Setup.Company & "MAIN", "select * from Customer where CusCode=" & Val(C("CusCode")))
                   Assert.Equal("ENTRY CUSTOMER", Cus("CusName")) : Assert.Equal("9876543210", Cus("Cell"))
                   Assert.Equal(500D, CDec(C("Advance"))) : Assert.Equal("RAMESH", C("RecdStaff"))
                   ' Mid is 1-based, so this drops the first three characters of the card number
                   ' and puts "JOB" in their place.
                   Dim BillNo = "JOB" & Mid(JobNo, 4)
                   ' The 500 advance must appear in two Collection rows under the job bill number.
                   Assert.Equal(2, CInt(Ui.Row(conset.TRANDB, "select count(*) N from Collection where Amount=500 and BillNo='" & BillNo & "'")("N")))
                   Assert.Equal(C("CusCode"), Ui.Row(conset.TRANDB, "select CusCode from OutStanding where BillNo='" & BillNo & "'")("CusCode"))
                   ' The SMS is queued unsent (SEND 'N'). The space after BillNo stops a longer
                   ' bill number from matching.
                   Assert.Equal("N", Ui.Row(Setup.Company & "MAIN", "select SEND from SMSTable where Message like '%" & BillNo & " %'")("SEND"))
                   Assert.Contains("RecIssNo    :" & BillNo, File.ReadAllText(Path.Combine(Setup.Folder, "SkJobCardPrint.txt")))
                   ' Add clears the last customer's area and city with the rest of the customer.
                   Forms.FrmJobCardEntry.CboArea.Text = "ANNA NAGAR" : Forms.FrmJobCardEntry.CboCity.Text = "CHENNAI"
                   Ui.Click(Forms.FrmJobCardEntry.CmdAdd)
                   Assert.Equal("", Forms.FrmJobCardEntry.CboArea.Text) : Assert.Equal("", Forms.FrmJobCardEntry.CboCity.Text)
               End Sub)
    End Sub

    <Fact> Public Sub EntryReportListsCardsAndReprintsTheOneChosen()
        Setup.Start()
        Ui.Run(Sub()
                   Dim JobNo = NewCard("REPORT CUSTOMER", "0")
                   Dim F = Forms.FrmJobCardEntry
                   Dim Pages = 0
                   AddHandler F.SKPrint.PrintPage, Sub(S, E) Pages += 1
                   Ui.Click(F.CmdView)
                   ' Searches grid rows 1 to Rows.Count-1, skipping row 0, for the new card, and
                   ' selects it.
                   F.Msf.Row = Enumerable.Range(1, F.Msf.Rows.Count - 1).First(Function(R) CStr(F.Msf.Item(R, "JobCardNo")) = JobNo)
                   ' D on a grid row reprints that card, asking the print question first.
                   Ui.Key(F.Msf, Keys.D)
                   Assert.Contains("Do You Want Print", Ui.Messages)
                   Assert.Contains("RecIssNo    :" & JobNo, File.ReadAllText(Path.Combine(Setup.Folder, "SkJobCardPrint.txt")))
                   Assert.Equal(1, Pages)
               End Sub)
    End Sub

    <Fact> Public Sub ReadyMarksOpenCardReady()
        Setup.Start()
        Ui.Run(Sub()
                   Dim JobNo = NewCard("READY CUSTOMER", "0")
                   MarkReady(JobNo)
                   Assert.Contains("Update Success", Ui.Messages)
                   Dim C = Card(JobNo)
                   Assert.Equal("SURESH", C("ReadyStaff")) : Assert.Equal(1200D, CDec(C("MakCharge")))
                   Assert.Equal(Today, CDate(C("ReadyDate")))
               End Sub)
    End Sub

    <Fact> Public Sub ReadySmsGivesTheReadyTimeChosen()
        Setup.Start()
        Ui.Run(Sub()
                   Dim JobNo = NewCard("READY SMS CUSTOMER", "0")
                   Menu(Forms.MainForm.MnuJobCardReady)
                   Dim F = Forms.FrmJobCardReady
                   Pick(F.CboJobCardNo, JobNo)
                   ' Sets the date to Today, which has no time of day, so the expected SMS text
                   ' is, for example, "dd/MMM/yyyy 12:00 AM".
                   F.DtpReadyDate.Value = Today
                   Ui.Key(F.DtpReadyDate, Keys.Enter) : Type(F.CboStaff, "SURESH") : Type(F.TxtFinalAmt, "1200")
                   Assert.NotNull(Ui.Row(Setup.Company & "MAIN", "select SEND from SMSTable where Message like '%No: " & JobNo & " Ready Date : " & Format(Today, "dd/MMM/yyyy hh:mm tt") & " %'"))
               End Sub)
    End Sub

    <Fact> Public Sub DeliveryDeliversReadyCardAndPrintsWarrantyCard()
        Setup.Start()
        Ui.Run(Sub()
                   Dim JobNo = NewCard("DELIVERY CUSTOMER", "500")
                   MarkReady(JobNo)
                   Menu(Forms.MainForm.MnuJobCardDelivery)
                   Dim F = Forms.FrmJobCardDelivery
                   Dim Pages = 0
                   AddHandler F.SKPrint.PrintPage, Sub(S, E) Pages += 1
                   Pick(F.CboJobCardNo, JobNo)
                   ' Balance is the final amount less the advance: 1200 - 500 = 700.00.
                   Assert.Equal("700.00", F.TxtBalance.Text)
                   ' A discount of 100 makes the delivered total 1200 - 100 = 1100.
                   Ui.Key(F.DtpDeliveryDate, Keys.Enter) : Type(F.CboStaff, "MANI") : Type(F.TxtDiscount, "100")
                   F.ChkWarranty.Checked = True : Ui.Key(F.ChkWarranty, Keys.Enter) : Type(F.CboWarranty, "3 MONTHS")
                   ' Another workstation has taken the next delivery number and commits a moment later.
                   Dim Taken = Setup.OtherWorkstationTakes(conset.TRANDB, "BControl", "JobCardDeliveryNo")
                   PrintReply = "Yes"
                   ' Enter in the balance saves the delivery. Yes answers the print question, and
                   ' the warranty card prints one page.
                   Ui.Key(F.TxtBalance, Keys.Enter)
                   PrintReply = "No"
                   Dim C = Card(JobNo)
                   Assert.Equal("MANI", C("DeliveryStaff")) : Assert.Equal(1100D, CDec(C("TotalAmt"))) : Assert.Equal("W", C("WarrantyFlag"))
                   Assert.Equal(Taken + 1, CDec(C("DeliveryNo")))
                   Assert.Contains("Delivery No : " & C("DeliveryNo"), Ui.Messages)
                   Assert.Equal(4, CInt(Ui.Row(conset.TRANDB, "select count(*) N from Collection where BillNo='" & C("DeliveryBillNo") & "'")("N")))
                   Assert.Equal(1, Pages)
                   ' The delivery SMS carries the stored DeliveryTime, formatted the same way as
                   ' the ready time.
                   Assert.NotNull(Ui.Row(Setup.Company & "MAIN", "select SEND from SMSTable where Message like '%No: " & JobNo & " Delivered Date : " & Format(CDate(C("DeliveryTime")), "dd/MMM/yyyy hh:mm tt") & " %'"))
               End Sub)
    End Sub

    <Fact> Public Sub ReturnMarksOpenCardReturned()
        Setup.Start()
        Ui.Run(Sub()
                   Dim JobNo = NewCard("RETURN CUSTOMER", "0")
                   Menu(Forms.MainForm.MnuJobCardReturn)
                   Dim F = Forms.FrmJobCardReturnEntry
                   Pick(F.CboJobCardNo, JobNo)
                   ' Enter in the final amount with nothing typed is enough to save the return.
                   Ui.Key(F.DtpReadyDate, Keys.Enter) : Type(F.CboStaff, "SURESH") : Ui.Key(F.TxtFinalAmt, Keys.Enter)
                   Assert.Contains("Update Success", Ui.Messages)
                   Dim C = Card(JobNo)
                   Assert.Equal("SURESH", C("ReturnStaff")) : Assert.Equal(Today, CDate(C("ReturnDate")))
               End Sub)
    End Sub
End Class
