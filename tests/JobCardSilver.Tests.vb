Imports System.IO
Imports System.Reflection

''' <summary>The silver job card register (FrmJobCardEntryS), opened directly: JOB CARD ENTRY opens it only for one
''' licensed company. Each test keeps to its own book.</summary>
Public Class JobCardSilverTests
    Private Shared WithEvents Answerer As System.Windows.Forms.Timer
    ''' <summary>The file the open-file dialog is given, as a user types its name and presses Open (Nothing: Cancel).</summary>
    Private Shared PickFile As String
    Private Shared Waited As Integer

    Private Shared Sub Answerer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Answerer.Tick
        Dim Dialog = GetType(CommonDialog).GetField("form", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(F.SKOpenFileDialog)
        If Dialog Is Nothing OrElse Not CType(Dialog, Form).Visible Then Return
        Waited += 1 : If Waited < 10 Then Return ' Mono's dialog hangs when closed before its folder view is filled
        Waited = 0
        Dim Field = Function(Name As String) GetType(FileDialog).GetField(Name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(F.SKOpenFileDialog)
        If PickFile Is Nothing Then CType(Field("cancelButton"), Button).PerformClick() : Return
        CType(Field("fileNameComboBox"), ComboBox).Text = PickFile
        CType(Field("openSaveButton"), Button).PerformClick()
    End Sub

    Private Shared ReadOnly Property F As OBVARIO.FrmJobCardEntryS
        Get
            Return OBVARIO.My.MyProject.Forms.FrmJobCardEntryS
        End Get
    End Property

    ''' <summary>The screen, shown once.</summary>
    Private Shared Sub Open()
        Setup.Start()
        If Answerer Is Nothing Then Answerer = New System.Windows.Forms.Timer With {.Interval = 100, .Enabled = True}
        Ui.Reply = DialogResult.Yes : Ui.Messages.Clear()
        If F.Visible Then Return
        If Directory.Exists(Path.Combine(Setup.Folder, "PHOTOS", "JobCard")) Then Directory.Delete(Path.Combine(Setup.Folder, "PHOTOS", "JobCard"), True)
        F.Show()
    End Sub

    ''' <summary>
    ''' Sets the text first and then presses Enter, because the screen acts on Enter in each field.
    ''' Enter moves the card on a step, and Enter in Fineness saves it.
    ''' </summary>
    Private Shared Sub Type(ByVal Ctl As Control, ByVal Text As String)
        Ctl.Text = Text : Ui.Key(Ctl, Keys.Enter)
    End Sub

    ''' <summary>Add, then Enter in the book and in the S.No (when given).</summary>
    Private Shared Sub Begin(ByVal Book As String, ByVal SNo As String)
        ' Add clears the screen for a new card, and the book goes in before the S.No. An empty SNo
        ' sends no Enter to TxtSNo, which keeps whatever S.No the screen filled in after the last
        ' save.
        Ui.Click(F.CmdAdd)
        Type(F.TxtBookNo, Book)
        If SNo <> "" Then Type(F.TxtSNo, SNo)
    End Sub

    ''' <summary>Name, cell, model, and Enter in Fineness saves.</summary>
    Private Shared Sub Finish(ByVal Name As String, ByVal Fineness As String)
        ' Cell and model are fixed so tests can check them. Fineness comes last because its Enter
        ' saves, and Ui.Reply answers the save question.
        Type(F.TxtName, Name) : Type(F.TxtCellNo, "9876543210")
        Type(F.TxtModel, "ANKLET PAIR") : Type(F.TxtFineness, Fineness)
    End Sub

    ''' <summary>
    ''' Reads the live card of a book and S.No: rows marked de='Y' are skipped, and isnull lets rows
    ''' with no de value count as live. SNo must be given zero-padded (a card typed as "1" is read
    ''' as "0001"). The tests expect Nothing when no row matches.
    ''' </summary>
    Private Shared Function Card(ByVal Book As String, ByVal SNo As String) As Dictionary(Of String, Object)
        Return Ui.Row(conset.TRANDB, "select * from JobWorks where BookNo='" & Book & "' and IMEINO='" & SNo & "' and isnull(de,'')<>'Y'")
    End Function

    ''' <summary>A saved card of its own book, listed by View and chosen in the grid.</summary>
    Private Shared Function Listed(ByVal Book As String) As Dictionary(Of String, Object)
        ' Saves S.No 1 of the book, lists the book with Button1 and selects grid row 1. Row 0
        ' holds no card, as the report test's count of 2 rows for one card shows.
        Begin(Book, "1") : Finish("LISTED " & Book, "91.6")
        F.TxtBookNoV.Text = Book : Ui.Click(F.Button1)
        F.Msf.Row = 1
        Assert.Equal("0001", F.Msf.Item(1, "SNo"))
        ' Returns the database row as it stood before any edit or delete, so a test can still
        ' reach it by Rno after it is marked deleted.
        Return Card(Book, "0001")
    End Function

    <Fact> Public Sub SaveOnEnterInFinenessWritesCardAndCustomer()
        Ui.Run(Sub()
                   Open()
                   Begin("11", "1")
                   ' Other workstations have taken the next job card number and customer code, and commit a moment later.
                   Dim Taken = Setup.OtherWorkstationTakes(conset.TRANDB, "BControl", "JobCardNo")
                   Dim TakenCode = Setup.OtherWorkstationTakes(Setup.Company & "MAIN", "Code", "CusCode", 6)
                   Finish("SILVER SAVE", "91.6")
                   Assert.Contains("Do You Want Save", Ui.Messages)
                   Dim C = Card("11", "0001")
                   ' The screen must read both counters after the other workstations took theirs.
                   ' For example, if Taken is 7, the card gets RecIssNo 8.
                   Assert.Equal(Taken + 1, CDec(C("JobCardRecIssNo"))) : Assert.Equal(TakenCode + 1, CDec(C("CusCode")))
                   ' The screen stores SILVER as the brand and the model typed as Complaints.
                   Assert.Equal("SILVER SAVE", C("CusName")) : Assert.Equal("SILVER", C("Brand")) : Assert.Equal("ANKLET PAIR", C("Complaints"))
                   ' The customer row lands in the company's MAIN database, under the code the
                   ' card kept.
                   Assert.Equal("9876543210", Ui.Row(Setup.Company & "MAIN", "select Cell from Customer where CusCode=" & Val(C("CusCode")))("Cell"))
                   ' The card number is "Job", then RecIssNo, then "-", then YearControl, then
                   ' "1". With RecIssNo 8 it begins "Job8-".
                   Assert.Equal("Job" & C("JobCardRecIssNo") & "-" & C("YearControl") & "1", C("JobCardNo"))
                   ' Add clears the last customer's area and city with the rest of the customer.
                   F.CboArea.Text = "ANNA NAGAR" : F.CboCity.Text = "CHENNAI" : Ui.Click(F.CmdAdd)
                   Assert.Equal("", F.CboArea.Text) : Assert.Equal("", F.CboCity.Text)
               End Sub)
    End Sub

    <Fact> Public Sub FinenessIsStoredInWords()
        Ui.Run(Sub()
                   Open()
                   Begin("12", "1") : Finish("SILVER WORDS", "92.5")
                   Dim C = Card("12", "0001")
                   ' The fineness 92.5 is kept twice: as the decimal Purity, and in words one
                   ' digit at a time, with the point dropped and a fourth digit, zero.
                   Assert.Equal(92.5D, CDec(C("Purity"))) : Assert.Equal("Nine Two Five Zero", C("OthRemarks"))
               End Sub)
    End Sub

    <Fact> Public Sub NextCardTakesTheBookAndItsNextSNo()
        Ui.Run(Sub()
                   Open()
                   Begin("21", "1") : Finish("SILVER FIRST", "91.6")
                   ' After a save the screen keeps the book and moves to the next zero-padded
                   ' S.No.
                   Assert.Equal("21", F.TxtBookNo.Text) : Assert.Equal("0002", F.TxtSNo.Text)
                   Begin("21", "") : Finish("SILVER SECOND", "91.6")
                   Dim C = Card("21", "0002")
                   Assert.Equal("SILVER SECOND", C("CusName"))
                   ' Cards saved one after another take consecutive RecIssNo values.
                   Assert.Equal(CLng(Card("21", "0001")("JobCardRecIssNo")) + 1, CLng(C("JobCardRecIssNo")))
                   ' LotNo follows the last S.No used, which is 2 after two cards.
                   Assert.Equal(2L, CLng(Ui.Row(conset.TRANDB, "select LotNo from BControl")("LotNo")))
               End Sub)
    End Sub

    <Fact> Public Sub MissingSNosGetPlaceholderRows()
        Ui.Run(Sub()
                   Open()
                   ' No turns down filling the numbers below 101, so 0001 to 0100 get no rows, as
                   ' the check on 0100 below shows.
                   Ui.Reply = DialogResult.No
                   Begin("31", "101")
                   Ui.Reply = DialogResult.Yes
                   Finish("SILVER HUNDRED ONE", "91.6")
                   ' Taken is read after card 101 is saved, so the placeholder rows must take
                   ' numbers from it.
                   Dim Taken = Setup.OtherWorkstationTakes(conset.TRANDB, "BControl", "JobCardNo")
                   ' Jumping from 101 to 105 with Reply Yes asks the missing S.No question and
                   ' fills 102 to 104.
                   Begin("31", "105")
                   Assert.Contains("Are You Generate Missing S.No", Ui.Messages)
                   For Each SNo In {"0102", "0103", "0104"}
                       Dim C = Card("31", SNo)
                       ' Each placeholder takes the next RecIssNo in S.No order: 0102 gets Taken+1
                       ' and 0104 gets Taken+3.
                       Assert.Equal(Taken + CDec(SNo) - 101, CDec(C("JobCardRecIssNo")))
                       Assert.Equal("", C("CusName")) : Assert.Equal(0D, CDec(C("CusCode"))) : Assert.Equal(4, CInt(C("ProjectCode")))
                   Next
                   Assert.Null(Card("31", "0100"))
                   ' LotNo is 104, the last placeholder, because Begin only enters S.No 105 and
                   ' card 105 is not saved yet.
                   Assert.Equal(104L, CLng(Ui.Row(conset.TRANDB, "select LotNo from BControl")("LotNo")))
               End Sub)
    End Sub

    <Fact> Public Sub ReportListsOnlyTheBookGiven()
        Ui.Run(Sub()
                   Open()
                   Begin("71", "1") : Finish("REPORT BOOK", "91.6")
                   Begin("72", "1") : Finish("OTHER BOOK", "91.6")
                   F.TxtBookNoV.Text = "71" : Ui.Click(F.CmdView)
                   ' Two rows mean row 0 plus the one card of book 71; the card of book 72 is left
                   ' out.
                   Assert.Equal(2, F.Msf.Rows.Count) : Assert.Equal("71", F.Msf.Item(1, "BookNo"))
               End Sub)
    End Sub

    <Fact> Public Sub EditMarksOldRowDeletedAndWritesNewRow()
        Ui.Run(Sub()
                   Open()
                   Dim Old = Listed("41")
                   ' Enter in the grid loads the chosen card into the fields for editing.
                   Ui.Key(F.Msf, Keys.Enter)
                   Assert.Equal("LISTED 41", F.TxtName.Text)
                   Type(F.TxtModel, "ANKLET PAIR WITH BELLS") : Type(F.TxtFineness, "92.5")
                   ' Finishing a loaded card asks the edit question instead of the save question.
                   Assert.Contains("Do You Want Edit", Ui.Messages)
                   Dim C = Card("41", "0001")
                   Assert.Equal("ANKLET PAIR WITH BELLS", C("Complaints")) : Assert.Equal("Nine Two Five Zero", C("OthRemarks"))
                   ' The card kept its JobCardNo and RefNo while the old row, found by its Rno,
                   ' was marked deleted. So C is a new row that carries over both numbers.
                   Assert.Equal(Old("JobCardNo"), C("JobCardNo")) : Assert.Equal(Old("RefNo"), C("RefNo"))
                   Assert.Equal("Y", Ui.Row(conset.TRANDB, "select de from JobWorks where Rno=" & Old("Rno"))("de"))
               End Sub)
    End Sub

    <Fact> Public Sub DeleteMarksCardDeleted()
        Ui.Run(Sub()
                   Open()
                   Dim Old = Listed("51")
                   Ui.Click(F.CmdDelete)
                   Assert.Contains("Delete Success", Ui.Messages)
                   ' Card skips rows marked deleted, so the card is gone, and the grid is left
                   ' with row 0 only.
                   Assert.Null(Card("51", "0001"))
                   Assert.Equal("Y", Ui.Row(conset.TRANDB, "select de from JobWorks where Rno=" & Old("Rno"))("de"))
                   Assert.Equal(1, F.Msf.Rows.Count)
               End Sub)
    End Sub

    <Fact> Public Sub KeyGMarksCardDelivered()
        Ui.Run(Sub()
                   Open()
                   Listed("52")
                   Ui.Key(F.Msf, Keys.G)
                   ' G marks the selected card delivered both in the grid and in the database,
                   ' with today's date.
                   Assert.Equal("G", F.Msf.Item(1, "Deli"))
                   Assert.Equal(Today, CDate(Card("52", "0001")("DeliveryDate")))
               End Sub)
    End Sub

    <Fact> Public Sub KeyRReversesDelivery()
        Ui.Run(Sub()
                   Open()
                   Listed("53")
                   ' R after G clears both marks, and the database date goes back to null.
                   Ui.Key(F.Msf, Keys.G) : Ui.Key(F.Msf, Keys.R)
                   Assert.Equal("", F.Msf.Item(1, "Deli"))
                   Assert.Equal(DBNull.Value, Card("53", "0001")("DeliveryDate"))
               End Sub)
    End Sub

    ''' <summary>The stored photo of the card in the book given.</summary>
    Private Shared Function Photo(ByVal Book As String) As Byte()
        ' The photo file is named after the card's JobCardNo plus "Job.jpg", in PHOTOS\JobCard.
        Return File.ReadAllBytes(Path.Combine(Setup.Folder, "PHOTOS", "JobCard", Card(Book, "0001")("JobCardNo") & "Job.jpg"))
    End Function

    <Fact> Public Sub PhotoFromFileIsStoredWithTheCard()
        Ui.Run(Sub()
                   Open()
                   ' PickFile must be set before the click, because the dialog blocks and only the
                   ' timer can answer it.
                   PickFile = Path.Combine(Setup.Folder, "silver-photo.jpg")
                   Using B As New Drawing.Bitmap(64, 48)
                       ' Writes a small red JPEG. The stored photo is compared byte for byte, so
                       ' the screen has to keep the file's bytes unchanged.
                       Drawing.Graphics.FromImage(B).Clear(Drawing.Color.Red) : B.Save(PickFile, Drawing.Imaging.ImageFormat.Jpeg)
                   End Using
                   Begin("61", "1")
                   Ui.Click(F.cmdFile)
                   Finish("SILVER PHOTO", "91.6")
                   Assert.Equal(File.ReadAllBytes(PickFile), Photo("61"))
               End Sub)
    End Sub

    <Fact> Public Sub PhotoFromCameraSnapIsStoredWithTheCard()
        Ui.Run(Sub()
                   Open()
                   Begin("62", "1")
                   ' A snap writes Node_Id plus "JOB.jpg" in the setup folder, and that file is
                   ' what the saved photo must match.
                   Ui.Click(F.cmdCamara) : Ui.Click(F.cmdSnap)
                   Dim Snap = File.ReadAllBytes(Path.Combine(Setup.Folder, conset.Node_Id & "JOB.jpg"))
                   Finish("SILVER CAMERA", "91.6")
                   Assert.Equal(Snap, Photo("62"))
               End Sub)
    End Sub

    <Fact> Public Sub CancelledFileDialogKeepsTheSnappedPhoto()
        Ui.Run(Sub()
                   Open()
                   Begin("63", "1")
                   ' A file is picked first and a snap then replaces it. The cancelled dialog that
                   ' follows must leave the snap in place.
                   PickFile = Path.Combine(Setup.Folder, "Bill.jpg") : Ui.Click(F.cmdFile)
                   Ui.Click(F.cmdCamara) : Ui.Click(F.cmdSnap)
                   Dim Snap = File.ReadAllBytes(Path.Combine(Setup.Folder, conset.Node_Id & "JOB.jpg"))
                   PickFile = Nothing : Ui.Click(F.cmdFile)
                   Finish("SILVER CANCEL", "91.6")
                   Assert.Equal(Snap, Photo("63"))
               End Sub)
    End Sub
End Class
