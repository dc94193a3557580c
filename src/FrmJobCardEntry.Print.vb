Imports System.Drawing.Printing
Imports System.Data.SqlClient
Partial Public Class FrmJobCardEntry
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws two identical job-card copies on a single page: the first at wt = 0 and the tear-off
    ''' copy at wt = 590. Each row sits at wt + offset + i * 22, so i counts 22-unit rows from the
    ''' top of the current copy.
    ''' </summary>
    Private Sub SKPrint_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles SKPrint.PrintPage
        Dim P1 As String
        Dim i As Integer, RcdDate As Date, BillDate As Date

        Dim Printformat As Font
        Printformat = New Font("Lucida Console", 9, FontStyle.Regular)

        Dim pen As System.Drawing.Pen = New System.Drawing.Pen(Color.Black, 1)

        Dim JCno As String = "", JCVal As Double

        Dim jstr(5) As String

        Dim Ptr As String
        Dim Sno As Integer
        Dim Fqty As Double, partqty As Double, sercha As Double
        Dim towr As Double, tamount As Double
        ' y only shifts the top border rules. At 0 the first copy's top rule lands at y = 5, where
        ' the side borders begin, so the frame's top corners meet.
        Dim y As Integer = 0

        ' wl is the left margin. Borders sit at wl + 5 = 55 and text starts at wl + 10 = 60, so
        ' every text x position below is 60 plus a column offset.
        Dim wl As Integer = 50
        ' wt is the vertical origin of the copy being drawn. Every row y adds it, which lets the
        ' second copy reuse the same row arithmetic once wt becomes 590.
        Dim wt As Integer = 0
        tamount = 0
        partqty = 0
        sercha = 0
        towr = 0

        ' Only the first five lines of this file are used, one value per line taken after its
        ' colon; later lines are read and ignored. File number 1 must not already be open, or
        ' FileOpen throws.
        FileOpen(1, SKCurDir & "\SkJobCardPrint.txt", OpenMode.Input, OpenAccess.Read, , Len(1))
        i = 0
        Dim YearCont As String = ""
        ' i numbers the lines from 1. With fewer than five lines the unread values keep their
        ' defaults: an empty job number and year control, and BillDate at the minimum Date value,
        ' which then goes into both queries' rdate filter.
        Do While Not EOF(1)
            i = i + 1
            ' ap is not declared in this method, so each line is stored outside it, and the last
            ' line read is still there after the loop.
            ap = LineInput(1)
            If i = 1 Then
                ' Takes the text after the first colon, or the whole line if there is no colon,
                ' because InStr then returns 0 and Mid starts at 1. Text that is not numeric fails
                ' the implicit conversion to Double.
                JCVal = Mid(ap, InStr(1, ap, ":") + 1)
            ElseIf i = 2 Then   '//setno
                ' JCno keeps any spaces that follow the colon. The queries and the printed job
                ' number trim it, so " JOB-12" and "JOB-12" match the same rows and print alike.
                JCno = Mid(ap, InStr(1, ap, ":") + 1)
            ElseIf i = 3 Then   'pono
                Ptr = Mid(ap, InStr(1, ap, ":") + 1)
            ElseIf i = 4 Then    '//Doc
                ' The year control is used only as a query filter. Like the job number, it is
                ' trimmed and has its single quotes doubled before it goes into the SQL text.
                YearCont = Mid(ap, InStr(1, ap, ":") + 1)
            ElseIf i = 5 Then   '//rdate
                ' The text is converted to Date implicitly under the current culture. Text that is
                ' not a date throws here, and the rest of the handler does not run.
                RcdDate = Mid(ap, InStr(1, ap, ":") + 1)
                ' Round-tripping through "dd/MMM/yyyy" drops the time of day, so BillDate is
                ' midnight of the receipt date. Parsing back depends on the current culture
                ' accepting that month abbreviation.
                BillDate = CDate(RcdDate.ToString("dd/MMM/yyyy"))
            End If
        Loop
        FileClose(1)

        ' These fonts and the pen are created on every PrintPage event and disposed at the end of
        ' the handler. Any drawing added after the disposals would use disposed objects.
        Dim fntReport As Font = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
        Dim fntheading As Font = New System.Drawing.Font("Arial", 9, FontStyle.Regular)
        Dim fntHead As Font = New System.Drawing.Font("Arial", 10, FontStyle.Regular)
        Dim Fnthead1 As New Font("Arial", 12, FontStyle.Bold)
        Dim Fnthead2 As New Font("Arial", 16, FontStyle.Bold)
        Dim FntReportSD As New Font("Arial", 14, FontStyle.Bold)

        Dim TLine As Integer
        ' Bottom of the first copy's side borders. The second copy adds wt to it, so the frame
        ' height stays the same for both copies.
        TLine = 516

        ' The left border at wl + 5 = 55 and the right border at 765 bound every horizontal rule
        ' in both copies.
        e.Graphics.DrawLine(pen, wl + 5, 5, wl + 5, TLine)
        ' Both side borders start at y = 5, the same height as the top rule drawn next.
        e.Graphics.DrawLine(pen, 765, 5, 765, TLine)

        ' With y = 0 this evaluates to 0 - 20 + 25 = 5, the top of the side borders, which closes
        ' the frame's top edge.
        e.Graphics.DrawLine(pen, wl + 5, y - 20 + 25, 765, y - 20 + 25)

        ' Header rows i = 0 to 3 give y = 10, 32, 54 and 76 for the right-hand column at x = 420
        ' (wl + 10 + 360). That column holds the address, contact and working-hours lines.
        i = 0
        P1 = "QuickMend"
        e.Graphics.DrawString(P1, Fnthead2, Brushes.Black, wl + 10, wt + 10 + (i * 22))
        P1 = "12/34A, Sample Main Road,"
        e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 10 + 360, wt + 10 + (i * 22))
        i = i + 1
        P1 = "Apple iPhone & Smartphone Care"
        ' The tag lines use wt + 15 and x = 62 instead of wt + 10 and 60. Row 1 therefore lands at
        ' y = 37 rather than 32, 5 units below the right-hand text on the same row, which clears
        ' the 16-point title above.
        e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 12, wt + 15 + (i * 22))
        P1 = "Near Central Market, Sample Town - 1"
        e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 10 + 360, wt + 10 + (i * 22))
        i = i + 1
        P1 = "Multibrand Mobile Service Centre"
        e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 12, wt + 15 + (i * 22))
        P1 = "Contact : +91 90000 00000"
        e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 10 + 360, wt + 10 + (i * 22))
        i = i + 1
        P1 = "Working Time : 10:00 AM to 07:00 PM"
        ' Row 3 has text only in the right column, so the left column stays empty under the two
        ' tag lines.
        e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 10 + 360, wt + 10 + (i * 22))

        i = i + 1
        ' With i = 4 this full-width rule sits at 10 + 88 = 98 and closes the header block.
        e.Graphics.DrawLine(pen, 765, wt + 10 + (i * 22), wl + 5, wt + 10 + (i * 22))

        P1 = "JOB CARD RECEIPT"
        ' The 14-point title is drawn 3 units below the rule just drawn, at 13 + 88 = 101, and at
        ' x = 315.
        e.Graphics.DrawString(P1, FntReportSD, Brushes.Black, wl + 10 + 255, wt + 13 + (i * 22))
        i = i + 1
        ' The extra 10 places this rule below the 14-point heading, not through it.
        e.Graphics.DrawLine(pen, 765, wt + 10 + 10 + (i * 22), wl + 5, wt + 10 + 10 + (i * 22))

        P1 = "Job No"
        ' Row i = 5 uses a +25 offset. The rule above it sits at 20 + 110 = 130, and the job
        ' number and date text at 25 + 110 = 135, just under that rule.
        e.Graphics.DrawString(P1, Fnthead1, Brushes.Black, wl + 10, wt + 25 + (i * 22))
        P1 = ":"
        e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 10 + 60, wt + 25 + (i * 22))
        ' The job number is shown without everything up to and including the first "JOB", and
        ' without its first hyphen only. For example, "job-12" becomes "JOB-12", then "-12", then
        ' "12", while "AB-1-2" becomes "AB1-2". Str2 is built once here and reused by the second
        ' copy.
        Dim Str2 As String = UCase(JCno)
        ' Str2 is uppercased first, so this case-sensitive Binary search still finds "job" written
        ' in any case.
        If InStr(Trim(Str2), "JOB", CompareMethod.Binary) > 0 Then
            Str2 = Mid(Trim(Str2), InStr(Trim(Str2), "JOB", CompareMethod.Binary) + 3)
        End If
        If InStr(Trim(Str2), "-", CompareMethod.Binary) > 0 Then
            Str2 = Mid(Trim(Str2), 1, InStr(Trim(Str2), "-", CompareMethod.Binary) - 1) & Mid(Trim(Str2), InStr(Trim(Str2), "-", CompareMethod.Binary) + 1)
        End If
        P1 = Trim(Str2)
        ' The cleaned job number is drawn in 12-point bold at x = 135, just after the colon at x =
        ' 130.
        e.Graphics.DrawString(P1, Fnthead1, Brushes.Black, wl + 10 + 75, wt + 25 + (i * 22))
        P1 = "Date"
        ' The date block starts at x = 570 (wl + 10 + 360 + 150). Its colon is at 630 and its
        ' value at 645, the same offsets the Mobile field uses on the name row.
        e.Graphics.DrawString(P1, Fnthead1, Brushes.Black, wl + 10 + 360 + 150, wt + 25 + (i * 22))
        P1 = ":"
        e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 10 + 360 + 150 + 60, wt + 25 + (i * 22))
        ' In this format pattern the slashes stand for the current culture's date separator, so
        ' the separator can change with the culture while day, month and year keep this order.
        P1 = Format(BillDate, "dd/MM/yyyy")
        e.Graphics.DrawString(P1, Fnthead1, Brushes.Black, wl + 10 + 360 + 150 + 75, wt + 25 + (i * 22))
        ' i becomes 6 here. The customer block advances again before drawing, so its name row is
        ' row 7, at y = 10 + 154 = 164.
        i = i + 1
        '----------------------customer----------------------
        Dim strmas As String = ""
        ' Runs on MainCon, so JobWorks has to be qualified with TRANDB. The detail query below
        ' runs on TranCon and names the table plainly. Both queries must keep the same filters:
        ' reference number, job card, year control, not marked deleted in de, and the same rdate.
        ' Otherwise the customer and the device could come from different jobs.
        Dim ssql As String = "Select top 1 c.cuscode,C.NameT,c.cusname,c.doorno,c.add1,c.add2,c.add3,c.area,c.city," & _
            "c.pincode,c.cell,c.phone,c.WholeSaleRate from customer C  with (nolock) where cuscode =(select top 1 cuscode from " & TRANDB & ".Dbo.JobWorks S with (nolock) where refno=" & Val(JCVal) & " and JobCardNo='" & Replace(Trim(JCno), "'", "''") & "' and yearcontrol='" & Replace(Trim(YearCont), "'", "''") & "' and isnull(s.de,'')<>'Y' and rdate='" & BillDate.ToString("dd/MMM/yyyy") & "') "
        ' SKDATA returns an open reader for this text on MainCon. The reference number goes in
        ' through Val, so non-numeric text becomes 0. This reader is closed before MainCon is
        ' queried again for the second copy, because a SqlConnection without multiple active
        ' result sets allows only one open reader at a time.
        Dim mreader As SqlDataReader = SKDATA(ssql, MainCon)
        ' With no customer row, the three name and address rows are skipped and i does not
        ' advance. Everything below then moves up by 66 units (3 * 22).
        If mreader.Read Then
            i = i + 1
            P1 = "Name"
            e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 10, wt + 10 + (i * 22))
            P1 = ":"
            e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 10 + 60, wt + 10 + (i * 22))
            ' A null customer name leaves only the "Mr/Ms." prefix on the line.
            P1 = "Mr/Ms." & mreader.Item("cusname") & ""
            e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 10 + 75, wt + 10 + (i * 22))
            P1 = "Mobile"
            e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 10 + 360 + 150, wt + 10 + (i * 22))
            P1 = ":"
            e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 10 + 360 + 150 + 60, wt + 10 + (i * 22))
            ' Cell is preferred. Phone is printed only when cell is blank or null.
            P1 = IIf(Trim(mreader!Cell & "") = "", mreader!phone & "", mreader!cell & "")
            ' The chosen number is drawn at x = 645, aligned with the date value above it.
            e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 10 + 360 + 150 + 75, wt + 10 + (i * 22))

            i = i + 1
            P1 = "Address"
            e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 10, wt + 10 + (i * 22))
            P1 = ":"
            e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 10 + 60, wt + 10 + (i * 22))
            ' Concatenating with "" turns null columns into empty text, so a missing part of the
            ' address leaves only extra spaces.
            P1 = mreader!doorno & " " & mreader!add1 & "" & " " & mreader!add2 & ""
            ' When every part is null, P1 holds only the two joining spaces. Trim then makes it
            ' empty, so only the Address label prints on that row.
            If Trim(P1) <> "" Then
                ' LSet pads or cuts the address line to 80 characters, so longer addresses are
                ' truncated.
                P1 = LSet(Trim(P1), 80)
                e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 10 + 75, wt + 10 + (i * 22))
            End If
            ' The second address line has no label. Row 9 places it at y = 208, under the first
            ' line and at the same x = 135.
            i = i + 1
            ' Trim removes spaces only at the ends. A missing middle part therefore leaves a
            ' double space inside the text; for example, a null area gives "add3  city pincode".
            P1 = mreader!add3 & " " & mreader!area & "" & " " & mreader!city & " " & mreader!pincode & ""
            If Trim(P1) <> "" Then
                P1 = LSet(Trim(P1), 80)
                e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 10 + 75, wt + 10 + (i * 22))
            End If
        End If
        mreader.Close()
        ' With a customer row, i goes from 9 to 10 and the description heading lands at 13 + 220 =
        ' 233. Without one, i goes from 6 to 7 and the heading lands at 13 + 154 = 167.
        i = i + 1

        P1 = "DESCRIPTION OF JOB WORK"
        e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 10 + 255, wt + 13 + (i * 22))
        ' This rule at 10 + i * 22 sits 3 units above the heading text, so each section heading
        ' hangs just under its rule.
        e.Graphics.DrawLine(pen, 765, wt + 10 + (i * 22), wl + 5, wt + 10 + (i * 22))
        ' Row 11 holds the column labels. When a JobWorks row exists, the brand, model and IMEI
        ' values are drawn on this same row beside their labels.
        i = i + 1
        P1 = "Brand"
        e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 10, wt + 13 + (i * 22))
        P1 = "Model"
        e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 10 + 200, wt + 13 + (i * 22))
        P1 = "IMEI No"
        e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 10 + 425, wt + 13 + (i * 22))
        e.Graphics.DrawLine(pen, 765, wt + 10 + (i * 22), wl + 5, wt + 10 + (i * 22))

        ' Column separators use absolute x positions, not wl, so changing wl moves the text but
        ' not these lines. Each spans exactly one row, from i to i + 1.
        e.Graphics.DrawLine(pen, 135, wt + 10 + (i * 22), 135, wt + 10 + ((i + 1) * 22))
        ' Each separator sits just left of what follows it. The line at 135 marks where the brand
        ' value starts (x = 135), 255 comes before the Model label (260), 305 before the model
        ' value (310), 480 before the IMEI label (485) and 545 before the IMEI value (550).
        e.Graphics.DrawLine(pen, 255, wt + 10 + (i * 22), 255, wt + 10 + ((i + 1) * 22))

        e.Graphics.DrawLine(pen, 305, wt + 10 + (i * 22), 305, wt + 10 + ((i + 1) * 22))
        e.Graphics.DrawLine(pen, 480, wt + 10 + (i * 22), 480, wt + 10 + ((i + 1) * 22))
        e.Graphics.DrawLine(pen, 545, wt + 10 + (i * 22), 545, wt + 10 + ((i + 1) * 22))

        Dim DTstr As String
        ' The single Read below takes whichever matching row comes first in intlineset order.
        ' Selecting every column lets that read use each field by name.
        DTstr = "select * from JobWorks S  with (nolock) where refno=" & Val(JCVal) & " and JobcardNo='" & Replace(Trim(JCno), "'", "''") & "' and yearcontrol='" & Replace(Trim(YearCont), "'", "''") & "' and isnull(de,'')<>'Y' and rdate='" & BillDate.ToString("dd/MMM/yyyy") & "' order by intlineset "
        ' rsDtl is closed after the detail rows are drawn, before the second copy runs the same
        ' query on TranCon.
        Dim rsDtl As SqlDataReader = SKDATA(DTstr, TranCon)
        Sno = 0
        Fqty = 0

        Dim Quantity1 As Double = 0
        Printformat.Dispose()
        Printformat = New Font("Lucida Console", 9, FontStyle.Regular)
        ' These start at zero or empty text, and the footer prints them as they are when no
        ' JobWorks row is found.
        Dim estadv As Double = 0, tadv As Double = 0, badv As Double = 0, strtime As String = ""
        Dim RecdName As String = ""
        ' Only the first JobWorks row, the lowest intlineset, is printed. With no row, the amounts
        ' stay 0 and print blank, time and staff stay empty, and the two device rows are skipped,
        ' so the terms move up by 44 units.
        If rsDtl.Read Then
            ' Rounding goes through a "0.00" string before being stored back as a Double. For
            ' example, 1249.999 becomes "1250.00" and then 1250.
            estadv = Format(Val(Trim(rsDtl.Item("estAmount") & "")), "0.00")
            ' A null or non-numeric Advance gives Val 0, so it later prints blank.
            tadv = Format(Val(Trim(rsDtl.Item("Advance") & "")), "0.00")
            ' The balance is estimate minus advance, for example 1500 - 500 = 1000. When the
            ' advance exceeds the estimate, the value is negative and still prints, for example
            ' -200.00.
            badv = Format(Val(estadv) - Val(tadv), "0.00")
            ' RecdTime is shown on a 12-hour clock with the culture's AM/PM designator. For
            ' example, 14:05 prints as "02 : 05 PM".
            strtime = Format(rsDtl.Item("RecdTime"), "hh : mm tt")
            RecdName = Trim(rsDtl.Item("RecdStaff") & "")
            P1 = Trim(rsDtl.Item("Brand") & "")
            ' Each value sits to the right of its label on the shared row: brand at 135, model at
            ' 310 and IMEI at 550.
            e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 10 + 75, wt + 13 + (i * 22))
            P1 = Trim(rsDtl.Item("ModelNo") & "")
            e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 10 + 250, wt + 13 + (i * 22))
            P1 = Trim(rsDtl.Item("IMEINo") & "")
            e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 10 + 490, wt + 13 + (i * 22))
            ' Row 12 holds the complaints and the other remarks. Its top rule, at 10 + 264 = 274,
            ' is also where the separators drawn from row 11 end, so they meet.
            i = i + 1
            P1 = "Complaints"
            e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 10, wt + 13 + (i * 22))
            P1 = Trim(rsDtl.Item("Complaints") & "")
            e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 10 + 75, wt + 13 + (i * 22))
            P1 = "Others"
            e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 10 + 425, wt + 13 + (i * 22))
            P1 = Trim(rsDtl.Item("OthRemarks") & "")
            e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 10 + 490, wt + 13 + (i * 22))
            e.Graphics.DrawLine(pen, 765, wt + 10 + (i * 22), wl + 5, wt + 10 + (i * 22))

            ' This row has only three separators because it has two label and value pairs: one
            ' where the complaint text starts (135), one before Others (480) and one before the
            ' remarks (550 minus 5).
            e.Graphics.DrawLine(pen, 135, wt + 10 + (i * 22), 135, wt + 10 + ((i + 1) * 22))
            e.Graphics.DrawLine(pen, 480, wt + 10 + (i * 22), 480, wt + 10 + ((i + 1) * 22))
            e.Graphics.DrawLine(pen, 545, wt + 10 + (i * 22), 545, wt + 10 + ((i + 1) * 22))


            ' With i = 13, this rule at 10 + 286 = 296 closes the complaints row.
            i = i + 1
            e.Graphics.DrawLine(pen, 765, wt + 10 + (i * 22), wl + 5, wt + 10 + (i * 22))

        End If
        rsDtl.Close()
        ' With both a customer row and a detail row, the terms start at i = 14, so the first term
        ' line is at y = 308.
        i = i + 1
        P1 = "1. We are not responsible for handsets going dead while Software installation or malfunctioning while servicing and "
        ' The first term line uses wt + 0 and every later one uses wt - 10. The continuation line
        ' therefore sits only 12 units lower (308 to 320), and the later lines keep 22-unit steps
        ' at 342, 364, 386 and 408.
        e.Graphics.DrawString(P1, fntReport, Brushes.Black, wl + 10, wt + 0 + (i * 22))
        i = i + 1
        P1 = "    repairs mainly for old or damaged for handsets. All personal data will be erased while performing repairs."
        e.Graphics.DrawString(P1, fntReport, Brushes.Black, wl + 10, wt + -10 + (i * 22))
        i = i + 1

        P1 = "2. We are not responsible for handsets that are not taken delivery above 45 days."
        e.Graphics.DrawString(P1, fntReport, Brushes.Black, wl + 10, wt + -10 + (i * 22))
        i = i + 1
        P1 = "3. Handset will not be delivered without submitting this form."
        e.Graphics.DrawString(P1, fntReport, Brushes.Black, wl + 10, wt + -10 + (i * 22))
        i = i + 1
        P1 = "4. Old or Damaged parts will not be returned back to customers and will be disposed after removal."
        e.Graphics.DrawString(P1, fntReport, Brushes.Black, wl + 10, wt + -10 + (i * 22))
        i = i + 1
        P1 = "5. Electronic spare parts are coming under no warranty. So no warranty for service spare parts."
        e.Graphics.DrawString(P1, fntReport, Brushes.Black, wl + 10, wt + -10 + (i * 22))
        i = i + 1


        ' In the full case, i = 20 puts this rule at 440 and the amounts row text at 450.
        e.Graphics.DrawLine(pen, 765, wt + 0 + (i * 22), wl + 5, wt + 0 + (i * 22))
        P1 = "App Amount"
        e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 10, wt + 10 + (i * 22))
        P1 = ":"
        e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 10 + 80, wt + 10 + (i * 22))
        P1 = Format(Val(estadv), "0.00")
        ' A zero amount leaves its label with no figure, so an absent estimate does not print as
        ' 0.00.
        If Val(estadv) <> 0 Then
            e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 10 + 90, wt + 10 + (i * 22))
        End If

        P1 = "Advance :"
        e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 10 + 200, wt + 10 + (i * 22))
        P1 = Format(Val(tadv), "0.00")
        ' A zero or missing advance, like a zero estimate, leaves "Advance :" without a figure.
        If Val(tadv) <> 0 Then
            e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 10 + 265, wt + 10 + (i * 22))
        End If
        P1 = "Balance :"
        e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 10 + 375, wt + 10 + (i * 22))
        P1 = Format(Val(badv), "0.00")
        ' A balance of exactly zero, for example an estimate of 500 with an advance of 500, is
        ' left blank in the same way as a missing estimate.
        If Val(badv) <> 0 Then
            e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 10 + 435, wt + 10 + (i * 22))
        End If
        i = i + 1
        P1 = "Time"
        e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 10, wt + 10 + (i * 22))
        P1 = ":"
        e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 10 + 80, wt + 10 + (i * 22))
        P1 = Trim(strtime)
        ' The time is drawn without a check. When no detail row was read it is empty text, so
        ' nothing visible prints.
        e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 10 + 90, wt + 10 + (i * 22))

        i = i + 1
        P1 = "Received By"
        e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 10, wt + 10 + (i * 22))
        P1 = ":"
        e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 10 + 80, wt + 10 + (i * 22))
        P1 = Trim(RecdName)
        e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 10 + 90, wt + 10 + (i * 22))
        P1 = "Customer Signature"
        ' The signature caption shares the Received By row, placed at x = 610 near the right
        ' border.
        e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 10 + 550, wt + 10 + (i * 22))
        i = i + 1
        ' In the full case, i = 23 puts this closing rule at 10 + 506 = 516, exactly TLine, so it
        ' meets the bottom of the side borders. With no customer row or no detail row, the rule
        ' rises by 66 or 44 units and the borders run below it.
        e.Graphics.DrawLine(pen, 765, wt + 10 + (i * 22), wl + 5, wt + 10 + (i * 22))
        P1 = "* We do service only non warranty mobiles. (All Brands)"
        ' This note is drawn 5 units below the closing rule, at 521 in the full case, which is
        ' outside the frame.
        e.Graphics.DrawString(P1, fntReport, Brushes.Black, wl + 10, wt + 10 + 5 + (i * 22))
        '--------------code for tear line page
        wt = 590
        ' With wt now 590, this copy's side borders run from 590 to 1106. That leaves a gap below
        ' the first copy's note at 521.
        e.Graphics.DrawLine(pen, wl + 5, wt, wl + 5, TLine + wt)

        e.Graphics.DrawLine(pen, 765, wt, 765, TLine + wt)
        ' With y = 0 this top border sits at wt itself. The first copy's border is at 5 because
        ' its offset is -20 + 25.
        e.Graphics.DrawLine(pen, wl + 5, wt + y - 25 + 25, 765, wt + y - 25 + 25)

        ' Row counting restarts at 0, so every row position from the first copy repeats here,
        ' shifted down by 590.
        i = 0
        P1 = "QuickMend"
        e.Graphics.DrawString(P1, Fnthead2, Brushes.Black, wl + 10, wt + 10 + (i * 22))
        P1 = "12/34A, Sample Main Road,"
        e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 10 + 360, wt + 10 + (i * 22))
        i = i + 1
        P1 = "Apple iPhone & Smartphone Care"
        e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 12, wt + 15 + (i * 22))
        P1 = "Near Central Market, Sample Town - 1"
        e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 10 + 360, wt + 10 + (i * 22))
        i = i + 1
        P1 = "Multibrand Mobile Service Centre"
        e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 12, wt + 15 + (i * 22))
        P1 = "Contact : +91 90000 00000"
        e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 10 + 360, wt + 10 + (i * 22))
        i = i + 1
        P1 = "Working Time : 10:00 AM to 07:00 PM"
        e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 10 + 360, wt + 10 + (i * 22))

        i = i + 1
        e.Graphics.DrawLine(pen, 765, wt + 10 + (i * 22), wl + 5, wt + 10 + (i * 22))

        P1 = "JOB CARD RECEIPT"
        e.Graphics.DrawString(P1, FntReportSD, Brushes.Black, wl + 10 + 255, wt + 13 + (i * 22))
        i = i + 1
        e.Graphics.DrawLine(pen, 765, wt + 10 + 10 + (i * 22), wl + 5, wt + 10 + 10 + (i * 22))

        P1 = "Job No"
        e.Graphics.DrawString(P1, Fnthead1, Brushes.Black, wl + 10, wt + 25 + (i * 22))
        P1 = ":"
        e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 10 + 60, wt + 25 + (i * 22))
        ' Str2 still holds the job number cleaned for the first copy, so both copies print
        ' identical text.
        P1 = Trim(Str2)
        e.Graphics.DrawString(P1, Fnthead1, Brushes.Black, wl + 10 + 75, wt + 25 + (i * 22))
        P1 = "Date"
        e.Graphics.DrawString(P1, Fnthead1, Brushes.Black, wl + 10 + 360 + 150, wt + 25 + (i * 22))
        P1 = ":"
        e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 10 + 360 + 150 + 60, wt + 25 + (i * 22))
        P1 = Format(BillDate, "dd/MM/yyyy")
        e.Graphics.DrawString(P1, Fnthead1, Brushes.Black, wl + 10 + 360 + 150 + 75, wt + 25 + (i * 22))
        i = i + 1

        '----------------------customer----------------------
        strmas = ""
        ' Same query as for the first copy, so both copies show the same customer.
        ssql = "Select top 1 c.cuscode,C.NameT,c.cusname,c.doorno,c.add1,c.add2,c.add3,c.area,c.city," & _
            "c.pincode,c.cell,c.phone,c.WholeSaleRate from customer C  with (nolock) where cuscode =(select top 1 cuscode from " & TRANDB & ".Dbo.JobWorks S with (nolock) where refno=" & Val(JCVal) & " and JobCardNo='" & Replace(Trim(JCno), "'", "''") & "' and yearcontrol='" & Replace(Trim(YearCont), "'", "''") & "' and isnull(s.de,'')<>'Y' and rdate='" & BillDate.ToString("dd/MMM/yyyy") & "') "
        ' The first reader was already closed, so the same variable and connection can take this
        ' new reader.
        mreader = SKDATA(ssql, MainCon)
        ' As in the first copy, no customer row means no name and address rows. Everything below
        ' then moves up 66 units within this copy only.
        If mreader.Read Then
            i = i + 1
            P1 = "Name"
            e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 10, wt + 10 + (i * 22))
            P1 = ":"
            e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 10 + 60, wt + 10 + (i * 22))
            P1 = "Mr/Ms." & mreader.Item("cusname") & ""
            e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 10 + 75, wt + 10 + (i * 22))
            P1 = "Mobile"
            e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 10 + 360 + 150, wt + 10 + (i * 22))
            P1 = ":"
            e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 10 + 360 + 150 + 60, wt + 10 + (i * 22))
            P1 = IIf(Trim(mreader!Cell & "") = "", mreader!phone & "", mreader!cell & "")
            e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 10 + 360 + 150 + 75, wt + 10 + (i * 22))

            i = i + 1
            P1 = "Address"
            e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 10, wt + 10 + (i * 22))
            P1 = ":"
            e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 10 + 60, wt + 10 + (i * 22))
            P1 = mreader!doorno & " " & mreader!add1 & "" & " " & mreader!add2 & ""
            If Trim(P1) <> "" Then
                P1 = LSet(Trim(P1), 80)
                e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 10 + 75, wt + 10 + (i * 22))
            End If
            i = i + 1
            P1 = mreader!add3 & " " & mreader!area & "" & " " & mreader!city & " " & mreader!pincode & ""
            If Trim(P1) <> "" Then
                P1 = LSet(Trim(P1), 80)
                e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 10 + 75, wt + 10 + (i * 22))
            End If

        End If
        mreader.Close()
        i = i + 1

        ' From here to the end, the row arithmetic matches the first copy line for line. Any
        ' layout change has to be made in both places to keep the two halves identical.
        P1 = "DESCRIPTION OF JOB WORK"
        e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 10 + 255, wt + 13 + (i * 22))
        e.Graphics.DrawLine(pen, 765, wt + 10 + (i * 22), wl + 5, wt + 10 + (i * 22))
        i = i + 1
        P1 = "Brand"
        e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 10, wt + 13 + (i * 22))
        P1 = "Model"
        e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 10 + 200, wt + 13 + (i * 22))
        P1 = "IMEI No"
        e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 10 + 425, wt + 13 + (i * 22))
        e.Graphics.DrawLine(pen, 765, wt + 10 + (i * 22), wl + 5, wt + 10 + (i * 22))

        e.Graphics.DrawLine(pen, 135, wt + 10 + (i * 22), 135, wt + 10 + ((i + 1) * 22))
        e.Graphics.DrawLine(pen, 255, wt + 10 + (i * 22), 255, wt + 10 + ((i + 1) * 22))

        e.Graphics.DrawLine(pen, 305, wt + 10 + (i * 22), 305, wt + 10 + ((i + 1) * 22))
        e.Graphics.DrawLine(pen, 480, wt + 10 + (i * 22), 480, wt + 10 + ((i + 1) * 22))
        e.Graphics.DrawLine(pen, 545, wt + 10 + (i * 22), 545, wt + 10 + ((i + 1) * 22))


        ' Same filters as the first copy's detail query, so the device, amounts and staff match on
        ' both halves.
        DTstr = "select * from JobWorks S  with (nolock) where refno=" & Val(JCVal) & " and JobcardNo='" & Replace(Trim(JCno), "'", "''") & "' and yearcontrol='" & Replace(Trim(YearCont), "'", "''") & "' and isnull(de,'')<>'Y' and rdate='" & BillDate.ToString("dd/MMM/yyyy") & "' order by intlineset "
        ' The first detail reader on TranCon is already closed, so this query can open a new one
        ' there.
        rsDtl = SKDATA(DTstr, TranCon)
        Sno = 0

        ' Only the amounts are reset before the second read. strtime and RecdName keep the first
        ' copy's values if this read returns no row.
        estadv = 0 : tadv = 0 : badv = 0
        If rsDtl.Read Then
            estadv = Format(Val(Trim(rsDtl.Item("estAmount") & "")), "0.00")
            tadv = Format(Val(Trim(rsDtl.Item("Advance") & "")), "0.00")
            badv = Format(Val(estadv) - Val(tadv), "0.00")
            strtime = Format(rsDtl.Item("RecdTime"), "hh : mm tt")
            RecdName = Trim(rsDtl.Item("RecdStaff") & "")
            P1 = Trim(rsDtl.Item("Brand") & "")
            e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 10 + 75, wt + 13 + (i * 22))
            P1 = Trim(rsDtl.Item("ModelNo") & "")
            e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 10 + 250, wt + 13 + (i * 22))
            P1 = Trim(rsDtl.Item("IMEINo") & "")
            e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 10 + 490, wt + 13 + (i * 22))
            i = i + 1
            P1 = "Complaints"
            e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 10, wt + 13 + (i * 22))
            P1 = Trim(rsDtl.Item("Complaints") & "")
            e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 10 + 75, wt + 13 + (i * 22))
            P1 = "Others"
            e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 10 + 425, wt + 13 + (i * 22))
            P1 = Trim(rsDtl.Item("OthRemarks") & "")
            e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 10 + 490, wt + 13 + (i * 22))
            e.Graphics.DrawLine(pen, 765, wt + 10 + (i * 22), wl + 5, wt + 10 + (i * 22))

            e.Graphics.DrawLine(pen, 135, wt + 10 + (i * 22), 135, wt + 10 + ((i + 1) * 22))
            e.Graphics.DrawLine(pen, 480, wt + 10 + (i * 22), 480, wt + 10 + ((i + 1) * 22))
            e.Graphics.DrawLine(pen, 545, wt + 10 + (i * 22), 545, wt + 10 + ((i + 1) * 22))

            i = i + 1
            e.Graphics.DrawLine(pen, 765, wt + 10 + (i * 22), wl + 5, wt + 10 + (i * 22))

        End If
        rsDtl.Close()

        ' The terms follow the same +0 then -10 offsets as the first copy, here shifted by wt =
        ' 590.
        i = i + 1
        P1 = "1. We are not responsible for handsets going dead while Software installation or malfunctioning while servicing and "
        e.Graphics.DrawString(P1, fntReport, Brushes.Black, wl + 10, wt + 0 + (i * 22))
        i = i + 1
        P1 = "    repairs mainly for old or damaged for handsets. All personal data will be erased while performing repairs."
        e.Graphics.DrawString(P1, fntReport, Brushes.Black, wl + 10, wt + -10 + (i * 22))
        i = i + 1

        P1 = "2. We are not responsible for handsets that are not taken delivery above 45 days."
        e.Graphics.DrawString(P1, fntReport, Brushes.Black, wl + 10, wt + -10 + (i * 22))
        i = i + 1
        P1 = "3. Handset will not be delivered without submitting this form."
        e.Graphics.DrawString(P1, fntReport, Brushes.Black, wl + 10, wt + -10 + (i * 22))
        i = i + 1
        P1 = "4. Old or Damaged parts will not be returned back to customers and will be disposed after removal."
        e.Graphics.DrawString(P1, fntReport, Brushes.Black, wl + 10, wt + -10 + (i * 22))
        i = i + 1
        P1 = "5. Electronic spare parts are coming under no warranty. So no warranty for service spare parts."
        e.Graphics.DrawString(P1, fntReport, Brushes.Black, wl + 10, wt + -10 + (i * 22))
        i = i + 1


        ' In the full case this rule sits at 590 + 440 = 1030.
        e.Graphics.DrawLine(pen, 765, wt + 0 + (i * 22), wl + 5, wt + 0 + (i * 22))
        P1 = "App Amount"
        e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 10, wt + 10 + (i * 22))
        P1 = ":"
        e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 10 + 80, wt + 10 + (i * 22))
        P1 = Format(Val(estadv), "0.00")
        ' The same zero-means-blank rule applies, using the amounts from the second read.
        If Val(estadv) <> 0 Then
            e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 10 + 90, wt + 10 + (i * 22))
        End If

        P1 = "Advance :"
        e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 10 + 200, wt + 10 + (i * 22))
        P1 = Format(Val(tadv), "0.00")
        If Val(tadv) <> 0 Then
            e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 10 + 265, wt + 10 + (i * 22))
        End If
        P1 = "Balance :"
        e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 10 + 375, wt + 10 + (i * 22))
        P1 = Format(Val(badv), "0.00")
        If Val(badv) <> 0 Then
            e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 10 + 435, wt + 10 + (i * 22))
        End If
        i = i + 1
        P1 = "Time"
        e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 10, wt + 10 + (i * 22))
        P1 = ":"
        e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 10 + 80, wt + 10 + (i * 22))
        P1 = Trim(strtime)
        e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 10 + 90, wt + 10 + (i * 22))

        i = i + 1
        P1 = "Received By"
        e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 10, wt + 10 + (i * 22))
        P1 = ":"
        e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 10 + 80, wt + 10 + (i * 22))
        P1 = Trim(RecdName)
        e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 10 + 90, wt + 10 + (i * 22))
        P1 = "Customer Signature"
        e.Graphics.DrawString(P1, fntHead, Brushes.Black, wl + 10 + 550, wt + 10 + (i * 22))
        i = i + 1

        ' In the full case this closing rule lands at 590 + 516 = 1106, the bottom of this copy's
        ' side borders.
        e.Graphics.DrawLine(pen, 765, wt + 10 + (i * 22), wl + 5, wt + 10 + (i * 22))
        P1 = "* We do service only non warranty mobiles. (All Brands)"
        e.Graphics.DrawString(P1, fntReport, Brushes.Black, wl + 10, wt + 10 + 5 + (i * 22))

        ' Both copies fit on this one page, so no further page is requested.
        e.HasMorePages = False

        ' Printformat here is the second instance, created before the detail query after the first
        ' was disposed, so each font object is disposed once.
        fntReport.Dispose()
        fntheading.Dispose()
        fntHead.Dispose()
        Fnthead1.Dispose()
        Fnthead2.Dispose()
        FntReportSD.Dispose()
        Printformat.Dispose()
        ' The pen is disposed last because every border, rule and separator above uses it.
        pen.Dispose()

    End Sub
End Class
