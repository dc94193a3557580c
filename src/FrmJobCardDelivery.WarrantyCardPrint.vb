' Prints a delivery warranty card twice on one page, an upper copy and a lower copy 590 units
' further down, for the job whose keys are read from a text file in SKCurDir. The PrintPage
' handler first parses that file for the delivery reference, job card number, year control and job
' date. For each copy it then queries the customer through MainCon and the first matching JobWorks
' line through TranCon. Layout is row based: the counter si grows by one per row and every y
' coordinate is a fixed offset plus si times 22, so the rows drawn above a section decide where it
' lands. The warranty block shows either coverage terms or a NO WARRANTY notice, depending on the
' job's WarrantyFlag, and each card ends with time, delivering staff and a signature caption.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class FrmJobCardDelivery
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs for each page SKPrint asks for, but it sets HasMorePages to False at the end, so a
    ''' print job yields one page holding both copies. SkJobCardPrint.txt must already exist in
    ''' SKCurDir before printing starts, because it is opened with file number 1 and no prior
    ''' existence check, and that file number must not be open elsewhere at that moment.
    ''' </summary>
    Private Sub SKPrint_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles SKPrint.PrintPage
        Dim si As Integer
        Dim sql As String
        Dim ads(5) As String
        Dim SKCOnt As SqlDataReader
        ' These three formats align near, far and centred, and LineLimit makes the rectangle
        ' overloads draw only whole lines that fit, so text too long for its box is cut at a line
        ' boundary rather than shown half clipped.
        Dim SAD As New System.Drawing.StringFormat
        SAD.Alignment = StringAlignment.Near
        SAD.FormatFlags = StringFormatFlags.LineLimit
        Dim SFR As New System.Drawing.StringFormat
        SFR.Alignment = StringAlignment.Far
        SFR.FormatFlags = StringFormatFlags.LineLimit
        Dim SFC As New System.Drawing.StringFormat
        SFC.Alignment = StringAlignment.Center
        SFC.FormatFlags = StringFormatFlags.LineLimit
        ' This starting rectangle is replaced before every rectangle-based draw below.
        Dim rectPS As New System.Drawing.RectangleF(80, 0, 150, 15)
        Dim linepn As New Pen(Drawing.Color.Black, 1)
        Dim fonthhs As New Font("Lucida Console", 9, FontStyle.Regular)
        Dim JobNo As String = ""
        Dim jpos As Integer
        Dim arjg As Double, arjadv As Double, arjdis As Double, arjtot As Double, ardtime As String
        Dim sumdis As Double, sumbal As Double, sumtot As Double, sumg As Double, sumadv As Double
        Dim Ypos As Integer
        Dim XPos As Integer
        Dim BS As Double
        Dim delrefno As Double
        Dim abcreditflag As String
        Dim delyearcont As String
        Dim abJobDate As Date
        ' XPos 50 is the left margin: the left border sits at XPos + 5 = 55, most text starts at
        ' XPos + 10 = 60, and the right border is fixed at x = 765. Ypos stays 0, so every Ypos
        ' term below adds nothing.
        XPos = 50
        Ypos = 0
        sumdis = 0
        sumtot = 0
        sumg = 0
        sumadv = 0
        ' Opened read-only with file number 1, which the loop and FileClose below rely on.
        FileOpen(1, SKCurDir & "\SkJobCardPrint.txt", OpenMode.Input, OpenAccess.Read, OpenShare.Default, Len(1))
        si = 0
        delyearcont = ""
        Do While Not EOF(1)
            si = si + 1
            ap = LineInput(1)
            If si = 1 Then
                ' The text is converted to Double on assignment, so text that is not numeric makes
                ' this conversion fail and the handler stops.
                delrefno = Mid(ap, InStr(1, ap, ":") + 1)
            ElseIf si = 2 Then
                JobNo = Mid(ap, InStr(1, ap, ":") + 1)
            ElseIf si = 3 Then
                abcreditflag = Mid(ap, InStr(1, ap, ":") + 1)
            ElseIf si = 4 Then
                delyearcont = Mid(ap, InStr(1, ap, ":") + 1)
            ElseIf si = 5 Then
                ' The date text is converted to Date on assignment. The next line turns it into
                ' dd/MMM/yyyy text and parses that back, which keeps only the calendar date and
                ' drops any time of day.
                abJobDate = Mid(ap, InStr(1, ap, ":") + 1)
                abJobDate = CDate(abJobDate.ToString("dd/MMM/yyyy"))
            End If
        Loop
        FileClose(1)

        Dim fontn8 As New Font("Arial", 8, FontStyle.Regular)
        Dim fontn9 As New Font("Arial", 9, FontStyle.Regular)
        Dim fontn10 As New Font("Arial", 10, FontStyle.Regular)
        Dim fontb12 As New Font("Arial", 12, FontStyle.Bold)
        Dim fontb16 As New Font("Arial", 16, FontStyle.Bold)
        Dim fontb14 As New Font("Arial", 14, FontStyle.Bold)
        Dim fontb8 As New Font("Arial", 8, FontStyle.Bold)
        Dim fontb9 As New Font("Arial", 9, FontStyle.Bold)

        ' 516 is the bottom of the upper card's side borders. When both queries return a row, the
        ' card's last rule falls at si = 23, which is 10 + 23 * 22 = 516, so the borders meet that
        ' rule exactly.
        Dim LineHeight As Integer
        LineHeight = 516


        e.Graphics.DrawLine(linepn, XPos + 5, 5, XPos + 5, LineHeight)
        e.Graphics.DrawLine(linepn, 765, 5, 765, LineHeight)
        ' Ypos - 20 + 25 works out to 5, so the top rule joins the two side borders where they
        ' start at y = 5.
        e.Graphics.DrawLine(linepn, XPos + 5, Ypos - 20 + 25, 765, Ypos - 20 + 25)
        si = 0
        ' sql is only a scratch holder for each piece of text drawn, and it also carries the query
        ' text further down.
        sql = "Brightline"
        e.Graphics.DrawString(sql, fontb16, Brushes.Black, XPos + 10, 10 + si * 22 + 0)
        sql = "12/34A, Example Main Road,"
        e.Graphics.DrawString(sql, fontn10, Brushes.Black, XPos + 10 + 360, 10 + si * 22 + 0)
        si = si + 1
        sql = "Apple iPhone & Smartphone Care"
        e.Graphics.DrawString(sql, fontn10, Brushes.Black, XPos + 12, 15 + si * 22 + 0)
        sql = "Near Central Bus Stand, Sample Town - 1"
        e.Graphics.DrawString(sql, fontn10, Brushes.Black, XPos + 10 + 360, 10 + si * 22 + 0)
        si = si + 1
        sql = "Multibrand Mobile Service Centre"
        e.Graphics.DrawString(sql, fontn10, Brushes.Black, XPos + 12, 15 + si * 22 + 0)
        sql = "Contact : +91 90000 00000"
        e.Graphics.DrawString(sql, fontn10, Brushes.Black, XPos + 10 + 360, 10 + si * 22 + 0)
        si = si + 1
        sql = "Working Time : 10:00 AM to 07:00 PM"
        e.Graphics.DrawString(sql, fontn10, Brushes.Black, XPos + 10 + 360, 10 + si * 22 + 0)
        si = si + 1
        ' After the four header rows si is 4, so this rule is at 10 + 4 * 22 = 98, just above the
        ' card title.
        e.Graphics.DrawLine(linepn, 765, Ypos + 10 + si * 22 + 0, XPos + 5, Ypos + 10 + si * 22 + 0)
        sql = "WARRANTY CARD"
        e.Graphics.DrawString(sql, fontb14, Brushes.Black, XPos + 10 + 255, 13 + si * 22 + 0)
        si = si + 1
        ' With si = 5 this rule is at 20 + 110 = 130, and the Job No row text below it starts at
        ' 25 + 110 = 135.
        e.Graphics.DrawLine(linepn, 765, Ypos + 10 + 10 + si * 22 + 0, XPos + 5, Ypos + 10 + 10 + si * 22 + 0)
        sql = "Job No"
        e.Graphics.DrawString(sql, fontb12, Brushes.Black, XPos + 10, 25 + si * 22 + 0)
        sql = ":"
        e.Graphics.DrawString(sql, fontn10, Brushes.Black, XPos + 10 + 60, 25 + si * 22 + 0)
        Dim Mjobino As String
        Mjobino = UCase(JobNo)
        ' Only the text after the first "JOB" is kept and then only the first hyphen is removed.
        ' For example "job12-3" becomes "JOB12-3", then "12-3", then "123"; a value without "JOB"
        ' or "-" passes through unchanged apart from upper case and trimming. The result is reused
        ' for the lower copy.
        If InStr(Trim(Mjobino), "JOB") > 0 Then
            Mjobino = Mid(Trim(Mjobino), InStr(Trim(Mjobino), "JOB") + 3)
        End If
        If InStr(Trim(Mjobino), "-") > 0 Then
            Mjobino = Mid(Trim(Mjobino), 1, InStr(Trim(Mjobino), "-") - 1) & Mid(Trim(Mjobino), InStr(Trim(Mjobino), "-") + 1)
        End If
        sql = Trim(Mjobino)
        e.Graphics.DrawString(sql, fontb12, Brushes.Black, XPos + 10 + 75, 25 + si * 22 + 0)


        sql = "Date"
        e.Graphics.DrawString(sql, fontb12, Brushes.Black, XPos + 10 + 360 + 150, 25 + si * 22 + 0)
        sql = ":"
        e.Graphics.DrawString(sql, fontn10, Brushes.Black, XPos + 10 + 360 + 150 + 60, 25 + si * 22 + 0)
        ' The printed date uses numeric months (dd/MM/yyyy), while the queries send dd/MMM/yyyy
        ' text to the database.
        sql = Format(abJobDate, "dd/MM/yyyy")
        e.Graphics.DrawString(sql, fontb12, Brushes.Black, XPos + 10 + 360 + 150 + 75, 25 + si * 22 + 0)
        si = si + 1
        Dim acoutnid As String
        acoutnid = ""
        ' The inner select takes the customer code from the first JobWorks row in the TRANDB
        ' database that matches the delivery reference, job card number, year control and delivery
        ' date and whose de column is not 'Y' (null counts as not 'Y'). The outer select reads
        ' that customer through MainCon. Single quotes in the text keys are doubled so they stay
        ' inside the SQL literals, and Val turns the reference into a number.
        SKCOnt = SKDATA("Select top 1 c.cuscode,C.NameT,c.cusname,c.doorno,c.add1,c.add2,c.add3,c.area,c.city,c.pincode,c.cell,c.phone,c.WholeSaleRate from customer C  with (nolock) where cuscode =(select top 1 cuscode from " & TRANDB & ".Dbo.JobWorks S with (nolock) where Deliveryrefno=" & Val(delrefno) & " and JobCardNo='" & Replace(Trim(JobNo), "'", "''") & "' and Deliveryyearcontrol='" & Replace(Trim(delyearcont), "'", "''") & "' and isnull(s.de,'')<>'Y' and Deliverydate='" & abJobDate.ToString("dd/MMM/yyyy") & "') ", MainCon)

        ' If no customer row comes back this section is skipped without moving si, so everything
        ' below it moves up three rows (66 units).
        If SKCOnt.Read = True Then
            si = si + 1
            sql = "Name"
            e.Graphics.DrawString(sql, fontn10, Brushes.Black, XPos + 10, 10 + si * 22 + 0)
            sql = ":"
            e.Graphics.DrawString(sql, fontn10, Brushes.Black, XPos + 10 + 60, 10 + si * 22 + 0)
            sql = "Mr/Ms." & SKCOnt("cusname") & ""
            e.Graphics.DrawString(sql, fontn10, Brushes.Black, XPos + 10 + 75, 10 + si * 22 + 0)
            sql = "Mobile"
            e.Graphics.DrawString(sql, fontn10, Brushes.Black, XPos + 10 + 360 + 150, 10 + si * 22 + 0)
            sql = ":"
            e.Graphics.DrawString(sql, fontn10, Brushes.Black, XPos + 10 + 360 + 150 + 60, 10 + si * 22 + 0)
            ' The cell number is preferred and the phone number is used only when the trimmed cell
            ' value is empty; concatenating with "" turns a null column into an empty string for
            ' both checks.
            sql = IIf(Trim(SKCOnt("Cell") & "") = "", SKCOnt("phone") & "", SKCOnt("cell") & "")
            e.Graphics.DrawString(sql, fontn10, Brushes.Black, XPos + 10 + 360 + 150 + 75, 10 + si * 22 + 0)

            si = si + 1
            sql = "Address"
            e.Graphics.DrawString(sql, fontn10, Brushes.Black, XPos + 10, 10 + si * 22 + 0)
            sql = ":"
            e.Graphics.DrawString(sql, fontn10, Brushes.Black, XPos + 10 + 60, 10 + si * 22 + 0)
            ' Door number and the first two address lines are joined with spaces. The line is
            ' drawn only when something other than spaces is left, and LSet cuts it to 80
            ' characters or pads it to that width.
            sql = SKCOnt("doorno") & " " & SKCOnt("add1") & "" & " " & SKCOnt("add2") & ""
            If Trim(sql) <> "" Then
                sql = LSet(Trim(sql), 80)
                e.Graphics.DrawString(sql, fontn10, Brushes.Black, XPos + 10 + 75, 10 + si * 22 + 0)
            End If
            ' si moves on even when the first address line was blank, so the second address line
            ' always keeps its own row.
            si = si + 1
            sql = SKCOnt("add3") & " " & SKCOnt("area") & "" & " " & SKCOnt("city") & " " & SKCOnt("pincode") & ""
            If Trim(sql) <> "" Then
                sql = LSet(Trim(sql), 80)
                e.Graphics.DrawString(sql, fontn10, Brushes.Black, XPos + 10 + 75, 10 + si * 22 + 0)
            End If

        End If
        ' The reader is closed before the variable takes the detail query's reader.
        SKCOnt.Close()
        si = si + 1
        sql = "DESCRIPTION OF JOB WORK"
        e.Graphics.DrawString(sql, fontn10, Brushes.Black, XPos + 10 + 255, 13 + si * 22 + 0)
        e.Graphics.DrawLine(linepn, 765, Ypos + 10 + si * 22 + 0, XPos + 5, Ypos + 10 + si * 22 + 0)
        si = si + 1
        sql = "Brand"
        e.Graphics.DrawString(sql, fontn10, Brushes.Black, XPos + 10, 13 + si * 22 + 0)
        sql = "Model"
        e.Graphics.DrawString(sql, fontn10, Brushes.Black, XPos + 10 + 200, 13 + si * 22 + 0)
        sql = "IMEI No"
        e.Graphics.DrawString(sql, fontn10, Brushes.Black, XPos + 10 + 425, 13 + si * 22 + 0)
        e.Graphics.DrawLine(linepn, 765, Ypos + 10 + si * 22 + 0, XPos + 5, Ypos + 10 + si * 22 + 0)
        ' These column dividers use absolute x values (135, 255, 305, 480, 545) with no XPos term.
        ' Each runs one row high, from the rule at si down to the position of row si + 1.
        e.Graphics.DrawLine(linepn, 10 + 125, Ypos + 10 + si * 22 + 0, 10 + 125, Ypos + 10 + (si + 1) * 22 + 0)
        e.Graphics.DrawLine(linepn, 10 + 125 + 120, Ypos + 10 + si * 22 + 0, 10 + 125 + 120, Ypos + 10 + (si + 1) * 22 + 0)
        e.Graphics.DrawLine(linepn, 10 + 125 + 120 + 50, Ypos + 10 + si * 22 + 0, 10 + 125 + 120 + 50, Ypos + 10 + (si + 1) * 22 + 0)
        e.Graphics.DrawLine(linepn, 10 + 125 + 120 + 50 + 175, Ypos + 10 + si * 22 + 0, 10 + 125 + 120 + 50 + 175, Ypos + 10 + (si + 1) * 22 + 0)
        e.Graphics.DrawLine(linepn, 10 + 125 + 120 + 50 + 175 + 65, Ypos + 10 + si * 22 + 0, 10 + 125 + 120 + 50 + 175 + 65, Ypos + 10 + (si + 1) * 22 + 0)

        ' Uses the same filters as the customer subquery, run on TranCon without a database
        ' prefix. Ordering by intlineset means the single row read below is the one with the
        ' lowest line set.
        sql = "select * from JobWorks S  with (nolock) where Deliveryrefno=" & Val(delrefno) & " and JobcardNo='" & Replace(Trim(JobNo), "'", "''") & "' and Deliveryyearcontrol='" & Replace(Trim(delyearcont), "'", "''") & "' and isnull(de,'')<>'Y' and Deliverydate='" & abJobDate.ToString("dd/MMM/yyyy") & "' order by intlineset "
        SKCOnt = SKDATA(sql, TranCon)
        jpos = 0
        BS = 0
        Dim Nett As Double
        Nett = 0
        fonthhs.Dispose()
        fonthhs = New Font("Lucida Console", 9, FontStyle.Regular)
        arjg = 0
        arjadv = 0
        arjtot = 0
        arjdis = 0
        Dim jwdelstf As String
        Dim arwarrantydetails As String
        Dim areceiveby As String
        ardtime = ""
        jwdelstf = ""
        arwarrantydetails = ""
        areceiveby = ""
        ' Only the first matching line is used. Its WarrantyFlag, upper-cased, later picks the
        ' warranty text, WarrantyDetails feeds the details box, and DeliveryTime and DeliveryStaff
        ' feed the footer row. Brand, model and IMEI are drawn on the heading row, each to the
        ' right of its label.
        If SKCOnt.Read = True Then
            arwarrantydetails = UCase(Trim(SKCOnt("WarrantyFlag") & ""))
            areceiveby = Trim(SKCOnt("WarrantyDetails") & "")
            arjg = Format(Val(Trim(SKCOnt("Amount") & "")), "0.00")
            arjadv = Format(Val(Trim(SKCOnt("Advance") & "")), "0.00")
            arjdis = Format(Val(Trim(SKCOnt("Discount") & "")), "0.00")
            arjtot = Format(Val(Trim(SKCOnt("TotalAmt") & "")), "0.00")
            ' When DeliveryTime holds a date/time, the pattern gives a 12-hour time with spaced
            ' colon, for example 14:05 prints as "02 : 05 PM".
            ardtime = Format((SKCOnt("DeliveryTime")), "hh : mm tt")
            jwdelstf = Trim(SKCOnt("DeliveryStaff") & "")

            sql = Trim(SKCOnt("Brand") & "")
            e.Graphics.DrawString(sql, fontn10, Brushes.Black, XPos + 10 + 75, 13 + si * 22 + 0)
            sql = Trim(SKCOnt("ModelNo") & "")
            e.Graphics.DrawString(sql, fontn10, Brushes.Black, XPos + 10 + 200 + 50, 13 + si * 22 + 0)
            sql = Trim(SKCOnt("IMEINo") & "")
            e.Graphics.DrawString(sql, fontn10, Brushes.Black, XPos + 10 + 425 + 65, 13 + si * 22 + 0)
            ' The complaints row shares the upper-left and right-hand dividers with the heading
            ' row, but not the two middle ones, leaving wide cells for free text.
            si = si + 1
            sql = "Complaints"
            e.Graphics.DrawString(sql, fontn10, Brushes.Black, XPos + 10, 13 + si * 22 + 0)
            sql = Trim(SKCOnt("Complaints") & "")
            e.Graphics.DrawString(sql, fontn10, Brushes.Black, XPos + 10 + 75, 13 + si * 22 + 0)
            sql = "Others"
            e.Graphics.DrawString(sql, fontn10, Brushes.Black, XPos + 10 + 425, 13 + si * 22 + 0)
            sql = Trim(SKCOnt("OthRemarks") & "")
            e.Graphics.DrawString(sql, fontn10, Brushes.Black, XPos + 10 + 490, 13 + si * 22 + 0)
            e.Graphics.DrawLine(linepn, 765, Ypos + 10 + si * 22 + 0, XPos + 5, Ypos + 10 + si * 22 + 0)
            e.Graphics.DrawLine(linepn, 10 + 125, Ypos + 10 + si * 22 + 0, 10 + 125, Ypos + 10 + (si + 1) * 22 + 0)
            e.Graphics.DrawLine(linepn, 10 + 125 + 120 + 50 + 175, Ypos + 10 + si * 22 + 0, 10 + 125 + 120 + 50 + 175, Ypos + 10 + (si + 1) * 22 + 0)
            e.Graphics.DrawLine(linepn, 10 + 125 + 120 + 50 + 175 + 65, Ypos + 10 + si * 22 + 0, 10 + 125 + 120 + 50 + 175 + 65, Ypos + 10 + (si + 1) * 22 + 0)
            ' After the heading row and the complaints row si has grown by two, and this rule
            ' closes the job-work table.
            si = si + 1
            e.Graphics.DrawLine(linepn, 765, Ypos + 10 + si * 22 + 0, XPos + 5, Ypos + 10 + si * 22 + 0)
        End If
        ' A non-empty flag prints the coverage terms, while an empty flag or a missing job row
        ' prints NO WARRANTY. Both branches advance si by exactly six rows (1+1+1+1+1+1 here,
        ' 1+3+1+1 below), so the footer lands at the same height either way.
        If UCase(Trim(arwarrantydetails)) <> "" Then
            si = si + 1
            sql = "Covered in Warranty"
            ' Warranty text uses a -10 offset instead of +10, lifting these rows 20 units closer
            ' to the rule above.
            e.Graphics.DrawString(sql, fontb8, Brushes.Black, XPos + 10, -10 + si * 22 + 0)

            si = si + 1
            sql = "Warranty will be valid only when the original purchase invoice is presented at the time of service."
            e.Graphics.DrawString(sql, fontn8, Brushes.Black, XPos + 10, -10 + si * 22 + 0)

            si = si + 1
            sql = "Warranty will cover only functional parts having manufacturing defects, colour fading & product failure."
            e.Graphics.DrawString(sql, fontn8, Brushes.Black, XPos + 10, -10 + si * 22 + 0)

            si = si + 1

            sql = "Not Covered in Warranty"
            e.Graphics.DrawString(sql, fontb9, Brushes.Black, XPos + 10, -10 + si * 22 + 0)
            si = si + 1
            sql = "Warranty is non-transferrable. Warranty doesn't cover damage caused to the product due to misuse, tampering, natural calamity, negligence,"
            e.Graphics.DrawString(sql, fontn8, Brushes.Black, XPos + 10, -10 + si * 22 + 0)
            si = si + 1
            sql = " un authorised usage, continous contact of water, improper installation by customer, normal wear and tear caused due to use of product."
            e.Graphics.DrawString(sql, fontn8, Brushes.Black, XPos + 10, -10 + si * 22 + 0)

        Else
            si = si + 1
            sql = "NO WARRANTY"
            ' The notice is centred in a box 725 wide and two rows (44) tall starting at x = 60.
            ' si then jumps three rows to step past the box before the two numbered lines.
            rectPS = New System.Drawing.RectangleF(XPos + 10, 10 + si * 22 + 0, 725, 44)
            e.Graphics.DrawString(sql, fontb14, Brushes.Black, rectPS, SFC)
            si = si + 3



            sql = "1. Labour work and software no warranty."
            e.Graphics.DrawString(sql, fontn8, Brushes.Black, XPos + 10, -10 + si * 22 + 0)
            si = si + 1
            sql = "2. Electronic spare parts are coming under no warranty. So no Warranty for service spare parts."
            e.Graphics.DrawString(sql, fontn8, Brushes.Black, XPos + 10, -10 + si * 22 + 0)
            si = si + 1
        End If
        ' This rule uses offset 0 rather than 10, putting it between the last warranty line and
        ' the details box.
        si = si + 1
        e.Graphics.DrawLine(linepn, 765, Ypos + 0 + si * 22 + 0, XPos + 5, Ypos + 0 + si * 22 + 0)
        ' Both branches advance si by one row, so the footer position does not depend on whether
        ' details exist. Details text wraps inside a 550 by 35 box, and with LineLimit any line
        ' that would not fit fully is dropped.
        If Trim(areceiveby) <> "" Then
            sql = "Warranty Details :"
            rectPS = New System.Drawing.RectangleF(XPos + 10, 5 + si * 22 + 0, 550, 25)
            e.Graphics.DrawString(sql, fontb9, Brushes.Black, rectPS, SAD)
            si = si + 1
            sql = areceiveby
            rectPS = New System.Drawing.RectangleF(XPos + 10, 0 + si * 22 + 0, 550, 35)
            e.Graphics.DrawString(sql, fontn8, Brushes.Black, rectPS, SAD)
        Else
            si = si + 1
        End If
        si = si + 1

        ' Time and delivering staff come from the job row; if no job row was found both print
        ' empty.
        sql = "Time"
        e.Graphics.DrawString(sql, fontn10, Brushes.Black, XPos + 10, 10 + si * 22 + 0)
        sql = ":"
        e.Graphics.DrawString(sql, fontn10, Brushes.Black, XPos + 10 + 80, 10 + si * 22 + 0)
        sql = Trim(ardtime)
        e.Graphics.DrawString(sql, fontn10, Brushes.Black, XPos + 10 + 90, 10 + si * 22 + 0)
        sql = "Delivered By"
        e.Graphics.DrawString(sql, fontn10, Brushes.Black, XPos + 10 + 200, 10 + si * 22 + 0)
        sql = ":"
        e.Graphics.DrawString(sql, fontn10, Brushes.Black, XPos + 10 + 280, 10 + si * 22 + 0)
        sql = Trim(jwdelstf)
        e.Graphics.DrawString(sql, fontn10, Brushes.Black, XPos + 10 + 290, 10 + si * 22 + 0)
        sql = "Customer Signature"
        e.Graphics.DrawString(sql, fontn10, Brushes.Black, XPos + 10 + 550, 10 + si * 22 + 0)
        si = si + 1
        ' With both queries returning rows, si is 23 here and this rule is at 10 + 23 * 22 = 516,
        ' matching LineHeight so it closes the bordered card.
        e.Graphics.DrawLine(linepn, 765, Ypos + 10 + si * 22 + 0, XPos + 5, Ypos + 10 + si * 22 + 0)
        sql = "* We do service only non warranty mobiles. (All Brands)"
        ' The service note sits 5 units below the closing rule, outside the bordered area.
        e.Graphics.DrawString(sql, fontn8, Brushes.Black, XPos + 10, 10 + 5 + si * 22 + 0)


        ' The lower copy repeats the upper card with 590 added to every y coordinate, so its
        ' borders run from 590 to 590 + 516 = 1106.
        e.Graphics.DrawLine(linepn, XPos + 5, 590, XPos + 5, LineHeight + 590)
        e.Graphics.DrawLine(linepn, 765, 590, 765, LineHeight + 590)
        ' 590 + Ypos - 25 + 25 is 590, the top rule of the lower copy, level with the start of its
        ' borders.
        e.Graphics.DrawLine(linepn, XPos + 5, 590 + Ypos - 25 + 25, 765, 590 + Ypos - 25 + 25)
        si = 0
        sql = "Brightline"
        e.Graphics.DrawString(sql, fontb16, Brushes.Black, XPos + 10, 590 + 10 + si * 22 + 0)
        sql = "12/34A, Example Main Road,"
        e.Graphics.DrawString(sql, fontn10, Brushes.Black, XPos + 10 + 360, 590 + 10 + si * 22 + 0)
        si = si + 1
        sql = "Apple iPhone & Smartphone Care"
        e.Graphics.DrawString(sql, fontn10, Brushes.Black, XPos + 12, 590 + 15 + si * 22 + 0)
        sql = "Near Central Bus Stand, Sample Town - 1"
        e.Graphics.DrawString(sql, fontn10, Brushes.Black, XPos + 10 + 360, 590 + 10 + si * 22 + 0)
        si = si + 1
        sql = "Multibrand Mobile Service Centre"
        e.Graphics.DrawString(sql, fontn10, Brushes.Black, XPos + 12, 590 + 15 + si * 22 + 0)
        sql = "Contact : +91 90000 00000"
        e.Graphics.DrawString(sql, fontn10, Brushes.Black, XPos + 10 + 360, 590 + 10 + si * 22 + 0)
        si = si + 1
        sql = "Working Time : 10:00 AM to 07:00 PM"
        e.Graphics.DrawString(sql, fontn10, Brushes.Black, XPos + 10 + 360, 590 + 10 + si * 22 + 0)
        si = si + 1
        e.Graphics.DrawLine(linepn, 765, 590 + 10 + si * 22 + 0, XPos + 5, 590 + 10 + si * 22 + 0)
        sql = "WARRANTY CARD"
        e.Graphics.DrawString(sql, fontb14, Brushes.Black, XPos + 10 + 255, 590 + 13 + si * 22 + 0)
        si = si + 1
        e.Graphics.DrawLine(linepn, 765, 590 + 10 + 10 + si * 22 + 0, XPos + 5, 590 + 10 + 10 + si * 22 + 0)
        sql = "Job No"
        e.Graphics.DrawString(sql, fontb12, Brushes.Black, XPos + 10, 590 + 25 + si * 22 + 0)
        sql = ":"
        e.Graphics.DrawString(sql, fontn10, Brushes.Black, XPos + 10 + 60, 590 + 25 + si * 22 + 0)
        ' The job number reuses the normalised value built for the upper copy instead of deriving
        ' it again from JobNo.
        sql = Trim(Mjobino)
        e.Graphics.DrawString(sql, fontb12, Brushes.Black, XPos + 10 + 75, 590 + 25 + si * 22 + 0)


        sql = "Date"
        e.Graphics.DrawString(sql, fontb12, Brushes.Black, XPos + 10 + 360 + 150, 590 + 25 + si * 22 + 0)
        sql = ":"
        e.Graphics.DrawString(sql, fontn10, Brushes.Black, XPos + 10 + 360 + 150 + 60, 590 + 25 + si * 22 + 0)
        sql = Format(abJobDate, "dd/MM/yyyy")
        e.Graphics.DrawString(sql, fontb12, Brushes.Black, XPos + 10 + 360 + 150 + 75, 590 + 25 + si * 22 + 0)
        si = si + 1
        acoutnid = ""

        ' Customer and job details are queried again with the same keys rather than reusing the
        ' values read for the upper copy.
        SKCOnt = SKDATA("Select top 1 c.cuscode,C.NameT,c.cusname,c.doorno,c.add1,c.add2,c.add3,c.area,c.city,c.pincode,c.cell,c.phone,c.WholeSaleRate from customer C  with (nolock) where cuscode =(select top 1 cuscode from " & TRANDB & ".Dbo.JobWorks S with (nolock) where Deliveryrefno=" & Val(delrefno) & " and JobCardNo='" & Replace(Trim(JobNo), "'", "''") & "' and Deliveryyearcontrol='" & Replace(Trim(delyearcont), "'", "''") & "' and isnull(s.de,'')<>'Y' and Deliverydate='" & abJobDate.ToString("dd/MMM/yyyy") & "') ", MainCon)

        If SKCOnt.Read = True Then
            si = si + 1
            sql = "Name"
            e.Graphics.DrawString(sql, fontn10, Brushes.Black, XPos + 10, 590 + 10 + si * 22 + 0)
            sql = ":"
            e.Graphics.DrawString(sql, fontn10, Brushes.Black, XPos + 10 + 60, 590 + 10 + si * 22 + 0)
            sql = "Mr/Ms." & SKCOnt("cusname") & ""
            e.Graphics.DrawString(sql, fontn10, Brushes.Black, XPos + 10 + 75, 590 + 10 + si * 22 + 0)

            sql = "Mobile"
            e.Graphics.DrawString(sql, fontn10, Brushes.Black, XPos + 10 + 360 + 150, 590 + 10 + si * 22 + 0)
            sql = ":"
            e.Graphics.DrawString(sql, fontn10, Brushes.Black, XPos + 10 + 360 + 150 + 60, 590 + 10 + si * 22 + 0)
            sql = IIf(Trim(SKCOnt("Cell") & "") = "", SKCOnt("phone") & "", SKCOnt("cell") & "")
            e.Graphics.DrawString(sql, fontn10, Brushes.Black, XPos + 10 + 360 + 150 + 75, 590 + 10 + si * 22 + 0)

            si = si + 1
            sql = "Address"
            e.Graphics.DrawString(sql, fontn10, Brushes.Black, XPos + 10, 590 + 10 + si * 22 + 0)
            sql = ":"
            e.Graphics.DrawString(sql, fontn10, Brushes.Black, XPos + 10 + 60, 590 + 10 + si * 22 + 0)
            sql = SKCOnt("doorno") & " " & SKCOnt("add1") & "" & " " & SKCOnt("add2") & ""
            If Trim(sql) <> "" Then
                sql = LSet(Trim(sql), 80)
                e.Graphics.DrawString(sql, fontn10, Brushes.Black, XPos + 10 + 75, 590 + 10 + si * 22 + 0)
            End If
            si = si + 1
            sql = SKCOnt("add3") & " " & SKCOnt("area") & "" & " " & SKCOnt("city") & " " & SKCOnt("pincode") & ""
            If Trim(sql) <> "" Then
                sql = LSet(Trim(sql), 80)
                e.Graphics.DrawString(sql, fontn10, Brushes.Black, XPos + 10 + 75, 590 + 10 + si * 22 + 0)
            End If

        End If
        SKCOnt.Close()
        si = si + 1
        sql = "DESCRIPTION OF JOB WORK"
        e.Graphics.DrawString(sql, fontn10, Brushes.Black, XPos + 10 + 255, 590 + 13 + si * 22 + 0)
        e.Graphics.DrawLine(linepn, 765, 590 + 10 + si * 22 + 0, XPos + 5, 590 + 10 + si * 22 + 0)
        si = si + 1
        sql = "Brand"
        e.Graphics.DrawString(sql, fontn10, Brushes.Black, XPos + 10, 590 + 13 + si * 22 + 0)
        sql = "Model"
        e.Graphics.DrawString(sql, fontn10, Brushes.Black, XPos + 10 + 200, 590 + 13 + si * 22 + 0)
        sql = "IMEI No"
        e.Graphics.DrawString(sql, fontn10, Brushes.Black, XPos + 10 + 425, 590 + 13 + si * 22 + 0)
        e.Graphics.DrawLine(linepn, 765, 590 + 10 + si * 22 + 0, XPos + 5, 590 + 10 + si * 22 + 0)
        e.Graphics.DrawLine(linepn, 10 + 125, 590 + 10 + si * 22 + 0, 10 + 125, 590 + 10 + (si + 1) * 22 + 0)
        e.Graphics.DrawLine(linepn, 10 + 125 + 120, 590 + 10 + si * 22 + 0, 10 + 125 + 120, 590 + 10 + (si + 1) * 22 + 0)
        e.Graphics.DrawLine(linepn, 10 + 125 + 120 + 50, 590 + 10 + si * 22 + 0, 10 + 125 + 120 + 50, 590 + 10 + (si + 1) * 22 + 0)
        e.Graphics.DrawLine(linepn, 10 + 125 + 120 + 50 + 175, 590 + 10 + si * 22 + 0, 10 + 125 + 120 + 50 + 175, 590 + 10 + (si + 1) * 22 + 0)
        e.Graphics.DrawLine(linepn, 10 + 125 + 120 + 50 + 175 + 65, 590 + 10 + si * 22 + 0, 10 + 125 + 120 + 50 + 175 + 65, 590 + 10 + (si + 1) * 22 + 0)

        sql = "select * from JobWorks S  with (nolock) where Deliveryrefno=" & Val(delrefno) & " and JobcardNo='" & Replace(Trim(JobNo), "'", "''") & "' and Deliveryyearcontrol='" & Replace(Trim(delyearcont), "'", "''") & "' and isnull(de,'')<>'Y' and Deliverydate='" & abJobDate.ToString("dd/MMM/yyyy") & "' order by intlineset "
        SKCOnt = SKDATA(sql, TranCon)
        jpos = 0
        arjg = 0
        arjadv = 0
        arjtot = 0
        arjdis = 0

        ' Only the warranty flag is cleared before this read. areceiveby, ardtime and jwdelstf
        ' keep the upper copy's values unless a row is found here, and those values are what the
        ' lower card's details and footer print.
        arwarrantydetails = ""
        If SKCOnt.Read = True Then

            arwarrantydetails = UCase(Trim(SKCOnt("WarrantyFlag") & ""))
            areceiveby = Trim(SKCOnt("WarrantyDetails") & "")
            arjg = Format(Val(Trim(SKCOnt("Amount") & "")), "0.00")
            arjadv = Format(Val(Trim(SKCOnt("Advance") & "")), "0.00")
            arjdis = Format(Val(Trim(SKCOnt("Discount") & "")), "0.00")
            arjtot = Format(Val(SKCOnt("TotalAmt") & ""), "0.00")
            ardtime = Format((SKCOnt("DeliveryTime")), "hh : mm tt")
            jwdelstf = Trim(SKCOnt("DeliveryStaff") & "")

            sql = Trim(SKCOnt("Brand") & "")
            e.Graphics.DrawString(sql, fontn10, Brushes.Black, XPos + 10 + 75, 590 + 13 + si * 22 + 0)
            sql = Trim(SKCOnt("ModelNo") & "")
            e.Graphics.DrawString(sql, fontn10, Brushes.Black, XPos + 10 + 200 + 50, 590 + 13 + si * 22 + 0)
            sql = Trim(SKCOnt("IMEINo") & "")
            e.Graphics.DrawString(sql, fontn10, Brushes.Black, XPos + 10 + 425 + 65, 590 + 13 + si * 22 + 0)
            si = si + 1
            sql = "Complaints"
            e.Graphics.DrawString(sql, fontn10, Brushes.Black, XPos + 10, 590 + 13 + si * 22 + 0)
            sql = Trim(SKCOnt("Complaints") & "")
            e.Graphics.DrawString(sql, fontn10, Brushes.Black, XPos + 10 + 75, 590 + 13 + si * 22 + 0)
            sql = "Others"
            e.Graphics.DrawString(sql, fontn10, Brushes.Black, XPos + 10 + 425, 590 + 13 + si * 22 + 0)
            sql = Trim(SKCOnt("OthRemarks") & "")
            e.Graphics.DrawString(sql, fontn10, Brushes.Black, XPos + 10 + 490, 590 + 13 + si * 22 + 0)
            e.Graphics.DrawLine(linepn, 765, 590 + 10 + si * 22 + 0, XPos + 5, 590 + 10 + si * 22 + 0)
            e.Graphics.DrawLine(linepn, 10 + 125, 590 + 10 + si * 22 + 0, 10 + 125, 590 + 10 + (si + 1) * 22 + 0)
            e.Graphics.DrawLine(linepn, 10 + 125 + 120 + 50 + 175, 590 + 10 + si * 22 + 0, 10 + 125 + 120 + 50 + 175, 590 + 10 + (si + 1) * 22 + 0)
            e.Graphics.DrawLine(linepn, 10 + 125 + 120 + 50 + 175 + 65, 590 + 10 + si * 22 + 0, 10 + 125 + 120 + 50 + 175 + 65, 590 + 10 + (si + 1) * 22 + 0)
            si = si + 1
            e.Graphics.DrawLine(linepn, 765, 590 + 10 + si * 22 + 0, XPos + 5, 590 + 10 + si * 22 + 0)
        End If
        ' Same branch choice as the upper copy; each side again advances si by six rows, keeping
        ' the lower footer aligned with its borders.
        If UCase(Trim(arwarrantydetails)) <> "" Then
            si = si + 1
            sql = "Covered in Warranty"
            e.Graphics.DrawString(sql, fontb8, Brushes.Black, XPos + 10, 590 + -10 + si * 22 + 0)

            si = si + 1
            sql = "Warranty will be valid only when the original purchase invoice is presented at the time of service."
            e.Graphics.DrawString(sql, fontn8, Brushes.Black, XPos + 10, 590 + -10 + si * 22 + 0)

            si = si + 1
            sql = "Warranty will cover only functional parts having manufacturing defects, colour fading & product failure."
            e.Graphics.DrawString(sql, fontn8, Brushes.Black, XPos + 10, 590 + -10 + si * 22 + 0)

            si = si + 1

            sql = "Not Covered in Warranty"
            e.Graphics.DrawString(sql, fontb9, Brushes.Black, XPos + 10, 590 + -10 + si * 22 + 0)
            si = si + 1
            sql = "Warranty is non-transferrable. Warranty doesn't cover damage caused to the product due to misuse, tampering, natural calamity, negligence,"
            e.Graphics.DrawString(sql, fontn8, Brushes.Black, XPos + 10, 590 + -10 + si * 22 + 0)
            si = si + 1
            sql = " un authorised usage, continous contact of water, improper installation by customer, normal wear and tear caused due to use of product."
            e.Graphics.DrawString(sql, fontn8, Brushes.Black, XPos + 10, 590 + -10 + si * 22 + 0)
        Else
            si = si + 1
            sql = "NO WARRANTY"
            rectPS = New System.Drawing.RectangleF(XPos + 10, 590 + 10 + si * 22 + 0, 725, 44)
            e.Graphics.DrawString(sql, fontb14, Brushes.Black, rectPS, SFC)
            si = si + 3


            sql = "1. Labour work and software no warranty."
            e.Graphics.DrawString(sql, fontn8, Brushes.Black, XPos + 10, 590 + -10 + si * 22 + 0)
            si = si + 1
            sql = "2. Electronic spare parts are coming under no warranty. So no Warranty for service spare parts."
            e.Graphics.DrawString(sql, fontn8, Brushes.Black, XPos + 10, 590 + -10 + si * 22 + 0)
            si = si + 1


        End If
        si = si + 1
        e.Graphics.DrawLine(linepn, 765, 590 + 0 + si * 22 + 0, XPos + 5, 590 + 0 + si * 22 + 0)
        ' As in the upper card, both branches advance si by one row before the footer.
        If Trim(areceiveby) <> "" Then
            sql = "Warranty Details :"
            rectPS = New System.Drawing.RectangleF(XPos + 10, 590 + 5 + si * 22 + 0, 550, 25)
            e.Graphics.DrawString(sql, fontb9, Brushes.Black, rectPS, SAD)
            si = si + 1
            sql = areceiveby
            rectPS = New System.Drawing.RectangleF(XPos + 10, 590 + 0 + si * 22 + 0, 550, 35)
            e.Graphics.DrawString(sql, fontn8, Brushes.Black, rectPS, SAD)
        Else
            si = si + 1
        End If
        si = si + 1
        sql = "Time"
        e.Graphics.DrawString(sql, fontn10, Brushes.Black, XPos + 10, 590 + 10 + si * 22 + 0)
        sql = ":"
        e.Graphics.DrawString(sql, fontn10, Brushes.Black, XPos + 10 + 80, 590 + 10 + si * 22 + 0)
        sql = Trim(ardtime)
        e.Graphics.DrawString(sql, fontn10, Brushes.Black, XPos + 10 + 90, 590 + 10 + si * 22 + 0)
        sql = "Delivered By"
        e.Graphics.DrawString(sql, fontn10, Brushes.Black, XPos + 10 + 200, 590 + 10 + si * 22 + 0)
        sql = ":"
        e.Graphics.DrawString(sql, fontn10, Brushes.Black, XPos + 10 + 280, 590 + 10 + si * 22 + 0)
        sql = Trim(jwdelstf)
        e.Graphics.DrawString(sql, fontn10, Brushes.Black, XPos + 10 + 290, 590 + 10 + si * 22 + 0)
        sql = "Customer Signature"
        e.Graphics.DrawString(sql, fontn10, Brushes.Black, XPos + 10 + 550, 590 + 10 + si * 22 + 0)
        si = si + 1
        ' At si = 23 this rule is at 590 + 516 = 1106, the lower end of the lower copy's borders.
        e.Graphics.DrawLine(linepn, 765, 590 + 10 + si * 22 + 0, XPos + 5, 590 + 10 + si * 22 + 0)
        sql = "* We do service only non warranty mobiles. (All Brands)"
        e.Graphics.DrawString(sql, fontn8, Brushes.Black, XPos + 10, 590 + 10 + 5 + si * 22 + 0)

        ' Every pen, font and string format made for this page is released here, because each
        ' print run creates new ones.
        SAD.Dispose()
        SFR.Dispose()
        SFC.Dispose()
        linepn.Dispose()
        fonthhs.Dispose()
        fontn8.Dispose()
        fontn9.Dispose()
        fontn10.Dispose()
        fontb12.Dispose()
        fontb16.Dispose()
        fontb14.Dispose()
        fontb8.Dispose()
        fontb9.Dispose()

        ' False ends the print job after this single page.
        e.HasMorePages = False
    End Sub

End Class
