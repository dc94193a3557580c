' Prints a single job card page. The PrintPage handler reads five "key:value" lines from a text
' file in SKCurDir that identify the record. It then queries JobWorks through SKDATA on TranCon
' and draws fields of the first matching row at fixed coordinates. When chkPreDefinedPaper is
' checked, those fields go over a background bill image. A job photo named after the job card
' number is added when it exists in the folder given by TxtPictPath. That text file must be
' written before printing starts. The TxtSNo Enter handler only places the caret at the end of the
' text.
Partial Public Class FrmJobCardEntryS
    Inherits System.Windows.Forms.Form

    Private Sub SKPrint_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles SKPrint.PrintPage
        Dim PrnLines(5) As String

        Dim pFont As Font = New Font("Lucida Console", 9, FontStyle.Regular)
        '----------------------------------------------------
        Dim BlackPen As Pen = New Pen(Color.Black, 1)
        Dim SNo As String = ""

        '----------------------------------------------------

        Dim PrnType As String
        Dim LnSet As Double
        Dim rddate As Date
        Dim PYear As String
        Dim Sqlst As String
        Dim loopCnt As Integer
        Dim TopShift As Integer = 0
        Dim lftSta As Integer
        Dim mlnceger As Integer
        Dim mlnval As Double
        Dim xlstpt As Double
        Dim mpt As Double
        Dim mptln As Double

        lftSta = 50

        mlnceger = 0
        mlnval = 0
        xlstpt = 0
        mpt = 0
        mptln = 0

        ' Only lines one to five are used, each taking the text after its first colon. Later lines
        ' are read and ignored. A line without a colon gives InStr 0, so Mid starts at 1 and takes
        ' the whole line.
        FileOpen(1, SKCurDir & "\SkJobCardPrint.txt", OpenMode.Input, OpenAccess.Read, OpenShare.Default, Len(1))
        loopCnt = 0
        PYear = ""
        Do While Not (EOF(1))
            loopCnt += 1
            ap = LineInput(1)

            If loopCnt = 1 Then
                ' CDbl throws if the first line's value is not numeric.
                LnSet = CDbl(Mid(ap, InStr(1, ap, ":") + 1))
            ElseIf loopCnt = 2 Then
                SNo = Mid(ap, InStr(1, ap, ":") + 1)

            ElseIf loopCnt = 3 Then
                PrnType = Mid(ap, InStr(1, ap, ":") + 1)
            ElseIf loopCnt = 4 Then
                PYear = Mid(ap, InStr(1, ap, ":") + 1)

            ElseIf loopCnt = 5 Then
                Dim rt As Date
                rt = Mid(ap, InStr(1, ap, ":") + 1)
                ' Formatting to "dd/MMM/yyyy" and parsing back drops any time of day, so rddate
                ' holds midnight of the received date.
                rddate = CDate(rt.ToString("dd/MMM/yyyy"))
            End If
        Loop

        FileClose(1)


        Dim sFont As Font = New Font("Arial", 8, FontStyle.Regular)
        Dim sFont9 As Font = New Font("Arial", 9, FontStyle.Regular)
        Dim sFont10 As Font = New Font("Arial Unicode MS", 9, FontStyle.Regular)
        Dim sFont11 As Font = New Font("Arial", 10, FontStyle.Regular)
        Dim sFont12 As Font = New Font("Arial", 12, FontStyle.Bold)
        Dim sFont16 As Font = New Font("Arial", 16, FontStyle.Bold)
        Dim sFont14 As Font = New Font("Arial", 14, FontStyle.Bold)

        Dim Hgth As Integer = 516


        '--------------------to get the Bill 

        loopCnt = 0

        ' Bill.jpg is loaded on every print, but it is drawn only on pre-defined paper. There it
        ' is stretched to 810 by 550, and TopShift of -3 lifts every later row by 3 units.
        PhotoPicture1.Load(SKCurDir & "\Bill.jpg")
        If chkPreDefinedPaper.Checked Then
            e.Graphics.DrawImage(PhotoPicture1.Image, 0, 0, 810, 550)

            TopShift = -3
        End If
        ' Single quotes in the job card number and year are doubled. The query orders by
        ' intlineset, but only its first row is used below.
        Sqlst = "select * from JobWorks S  with (nolock) where refno=" & Val(LnSet) & " and JobcardNo='" & Replace(Trim(SNo), "'", "''") & "' and yearcontrol='" & Replace(Trim(PYear), "'", "''") & "' and isnull(de,'')<>'Y' and rdate='" & rddate.ToString("dd/MMM/yyyy") & "' order by intlineset "

        Dim DTB As SqlClient.SqlDataReader
        DTB = SKDATA(Sqlst, TranCon)

        Dim prdamt As Double
        Dim i As Integer = 0
        Dim estamt As Double = 0
        Dim Advamt As Double = 0

        ' The first fonts are disposed and re-created at new sizes, so names such as sFont11 no
        ' longer match their point size.
        sFont11.Dispose()
        sFont9.Dispose()
        sFont12.Dispose()
        sFont14.Dispose()
        sFont16.Dispose()
        sFont11 = New Font("Arial", 16, FontStyle.Regular)
        sFont9 = New Font("Times New Roman", 12, FontStyle.Bold)
        sFont12 = New Font("Times New Roman", 14, FontStyle.Bold)
        sFont14 = New Font("Times New Roman", 16, FontStyle.Bold)
        sFont16 = New Font("Arial", 26, FontStyle.Bold)
        Dim estpt As Double = 0
        Dim advpt As Double = 0
        Dim bal As Double = 0
        Dim rpt As String = ""
        Dim pt As String = ""
        Dim drawFormat As New StringFormat()
        drawFormat.Alignment = StringAlignment.Near
        Dim drawFormat1 As New StringFormat()
        drawFormat1.Alignment = StringAlignment.Far
        Dim Br As RectangleF
        Dim sformat As New StringFormat
        sformat.Alignment = StringAlignment.Center
        Br = New RectangleF(80, 0, 150, 15)

        ' When no row matches, nothing beyond the optional background is drawn and the page still
        ' ends.
        If DTB.Read Then
            estpt = Format(Val(Trim(DTB("estAmount") & "")), "0.00")
            advpt = Format(Val(Trim(DTB("Advance") & "")), "0.00")
            bal = Format(Val(estpt) - Val(advpt), "0.00")
            rpt = Format(DTB("RecdTime"), "hh : mm tt")
            pt = Trim(DTB("RecdStaff") & "")
            ' Rows are 22 units apart, with y = TopShift + offset + loopCnt * 22. For example, the
            ' customer name on the pre-printed form sits at -3 - 35 + 14 * 22 = 270.
            loopCnt = 14
            Sqlst = Trim(DTB("CusName") & "")
            If chkPreDefinedPaper.Checked Then
                ' On pre-defined paper the name sits 5 units higher than on blank paper, at -35
                ' rather than -30.
                e.Graphics.DrawString(Sqlst, sFont12, Brushes.Black, lftSta + 0 + 10 + 25, TopShift + -35 + loopCnt * 22)
            Else
                e.Graphics.DrawString(Sqlst, sFont12, Brushes.Black, lftSta + 0 + 10 + 25, TopShift + -30 + loopCnt * 22)
            End If


            Sqlst = Trim(DTB("IMEINo") & "")
            e.Graphics.DrawString(Sqlst, sFont11, Brushes.Black, lftSta + 0 + 450, TopShift + -33 + loopCnt * 22)

            loopCnt += 1
            Sqlst = Trim(DTB("Complaints") & "")
            If chkPreDefinedPaper.Checked Then
                ' Complaints wrap inside a 325 by 60 box, and text beyond its height is clipped.
                ' On pre-defined paper the box top is -3 + 3 - 17 + 15 * 22 = 313.
                Br = New RectangleF(lftSta + 0 + 10 + 25, TopShift + 3 - 17 + loopCnt * 22, 325, 60)
            Else
                Br = New RectangleF(lftSta + 0 + 10 + 25, TopShift + 3 - 12 + loopCnt * 22, 325, 60)
            End If


            ' Complaints starting with these words print in 16 point bold instead of 12 point
            ' bold.
            If UCase(Trim(Sqlst)) Like "GATTI*" Or UCase(Trim(Sqlst)) Like "GATTI BIT*" Or UCase(Trim(Sqlst)) Like "KATCHA*" Or UCase(Trim(Sqlst)) Like "PATLA*" Then
                e.Graphics.DrawString(Sqlst, sFont14, Brushes.Black, Br, drawFormat)
            Else
                e.Graphics.DrawString(Sqlst, sFont9, Brushes.Black, Br, drawFormat)
            End If

            Sqlst = Format(DTB("RDate"), "dd/MMM/yyyy")

            ' The received date shares row 15 with the complaints, at y = -3 - 13 + 330 = 314 on
            ' pre-defined paper.
            e.Graphics.DrawString(Sqlst, sFont11, Brushes.Black, lftSta + 3 + 450, TopShift + -13 + loopCnt * 22)
            loopCnt += 2

            Sqlst = Trim(DTB("OthRemarks") & "")

            e.Graphics.DrawString(Sqlst, sFont11, Brushes.Black, lftSta + 10 + 375, TopShift + -20 + loopCnt * 22)
            loopCnt += 2

            ' Val turns an empty or non-numeric purity into 0.00, which is still printed in 26
            ' point bold.
            Sqlst = Format(Val(DTB("Purity") & ""), "0.00")
            e.Graphics.DrawString(Sqlst, sFont16, Brushes.Black, lftSta + 10 + 535, TopShift + -18 + loopCnt * 22)
            PhotoPicture.Load(SKCurDir & "\sksun.jpg")

            ' The photo name is the job card number followed by "Job.jpg", so card A12 looks for
            ' A12Job.jpg.
            PictSavname = Trim(DTB("JobCardNo") & "") & ("" & "Job.jpg")


            ' Dir returns an empty string when the file is missing, and the photo is then skipped.
            ' Otherwise it is drawn at 405 by 145 from y = -3 - 30 + 19 * 22 = 385 on pre-defined
            ' paper.
            If Dir(Trim(TxtPictPath.Text) & "\" & PictSavname, FileAttribute.Normal) <> "" Then
                PhotoPicture.Load(Trim(TxtPictPath.Text) & "\" & PictSavname)
                e.Graphics.DrawImage(PhotoPicture.Image, 25, TopShift + -30 + loopCnt * 22, 405, 145)
            End If
        End If

        ' The reader is closed so that TranCon can run further commands.
        DTB.Close()

        pFont.Dispose()
        BlackPen.Dispose()
        sFont.Dispose()
        sFont9.Dispose()
        sFont10.Dispose()
        sFont11.Dispose()
        sFont12.Dispose()
        sFont14.Dispose()
        sFont16.Dispose()

        ' Each print job produces exactly one page.
        e.HasMorePages = False  ''End Print

    End Sub
    Private Sub TxtSNo_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSNo.Enter
        ' Clearing the selection length before moving SelectionStart to the text length leaves the
        ' caret after the last character with nothing highlighted.
        TxtSNo.SelectionLength = 0
        TxtSNo.SelectionStart = Len(TxtSNo.Text)
    End Sub


End Class
