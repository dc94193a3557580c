' Creates the EstProduction table in a per-period database and then widens it one column at a
' time. The database name is the company code, then StrData, then the two-digit years taken from
' the from-date and to-date pickers. The name is rebuilt inline in every statement. The CREATE
' TABLE must run first, because each later ALTER TABLE needs the table to exist. The name and
' status labels are shown before any SQL is sent. Every statement goes through SKCREATE1 on
' CONSET.maincon as a separate call, in the order written.
Imports System.Data.SqlClient
Imports System.Math
Imports System.Data.Sql
Imports C1.Win.C1FlexGrid


Partial Public Class FrmDataBaseUtilities
    Inherits System.Windows.Forms.Form

#Region "EstProduction"
    ''' <summary>
    ''' Runs synchronously on the form's thread and returns nothing. Progress is shown only through
    ''' the two labels set before the SQL calls. After that, the form stays unresponsive until the
    ''' last ALTER has been sent.
    ''' </summary>
    Private Sub EstProduction()
        ' The suffix comes from formatting each date as dd/MMM/yy and taking the last two
        ' characters, Mid(s, Len(s) - 1, 2). For example, a from-date of 1 April 2023 gives
        ' "01/Apr/23", length 9, and Mid(s, 8, 2) gives "23". A to-date of 31 March 2024 gives
        ' "24", so the label ends in "2324". Counting back from the string length keeps the year
        ' digits correct whatever the month abbreviation's length is.
        LBLDATABASENAME.Text = Trim(CONSET.COMPCODE & StrData & CStr(Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2)))

        ' Refresh repaints the label immediately rather than waiting for the message loop. Without
        ' it, the new name would not appear until the whole run finished.
        LBLDATABASENAME.Refresh()
        Me.Refresh()

        ' Labels the table being processed so the user can see which step of the utility is
        ' running.
        LblTableName.Text = "EstProduction"
        LblTableName.Refresh()
        Me.Refresh()

        ' Uses the three-part name database.Dbo.EstProduction. The table lands in the period
        ' database built above, whatever database CONSET.maincon is currently using. Rno is an
        ' identity column that starts at 1 and increases by 1 for each inserted row. It is the
        ' only column defined at creation; every other column comes from the ALTER statements
        ' below.
        SKCREATE1("Create table " & CONSET.COMPCODE & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstProduction (Rno int identity(1,1))", CONSET.maincon)
        ' SQL Server appends each added column at the end of the table. The column order is
        ' therefore exactly the order of these calls, and any SELECT * or positional INSERT
        ' against the table depends on it. smalldatetime stores dates to the minute, within the
        ' range 1900 to 2079.
        SKCREATE1("Alter table " & CONSET.COMPCODE & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstProduction Add Rdate smalldatetime", CONSET.maincon)
        SKCREATE1("Alter table " & CONSET.COMPCODE & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstProduction Add BillDate smalldatetime", CONSET.maincon)
        ' Billno is text up to 20 characters, not a number, so leading zeros and letters are kept
        ' as entered.
        SKCREATE1("Alter table " & CONSET.COMPCODE & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstProduction Add Billno Varchar(20)", CONSET.maincon)
        SKCREATE1("Alter table " & CONSET.COMPCODE & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstProduction Add MachineCode int", CONSET.maincon)
        ' Oper_Code is decimal(20,5): 15 digits before the point and 5 after. The same type is
        ' used below for RefNo and the PSuperVisor, PManager, PHelper and PRoadMaintainer columns.
        SKCREATE1("Alter table " & CONSET.COMPCODE & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstProduction ADD Oper_Code decimal(20,5)", CONSET.maincon)
        SKCREATE1("Alter table " & CONSET.COMPCODE & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstProduction ADD StartHrs decimal(20,3)", CONSET.maincon)
        SKCREATE1("Alter table " & CONSET.COMPCODE & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstProduction ADD EndHrs decimal(20,3)", CONSET.maincon)
        ' StartHrs, EndHrs and Hrs share decimal(20,3), so hour values keep three decimal places.
        SKCREATE1("Alter table " & CONSET.COMPCODE & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstProduction ADD Hrs decimal(20,3)", CONSET.maincon)

        ' Trips is decimal(6,1), so the largest value it can store is 99999.9. A bigger value
        ' would fail with an arithmetic overflow on insert.
        SKCREATE1("Alter table " & CONSET.COMPCODE & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstProduction Add Trips Decimal(6,1)", CONSET.maincon)
        ' TotTon is decimal(10,3), which allows values up to 9999999.999 with three decimal
        ' places.
        SKCREATE1("Alter table " & CONSET.COMPCODE & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstProduction Add TotTon Decimal(10,3)", CONSET.maincon)
        ' Rate is decimal(9,2), which allows up to 9999999.99.
        SKCREATE1("Alter table " & CONSET.COMPCODE & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstProduction Add Rate decimal(9,2)", CONSET.maincon)
        ' Amount is decimal(15,2), wider than Rate, so it can hold larger totals such as products
        ' of Rate with other quantities.
        SKCREATE1("Alter table " & CONSET.COMPCODE & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstProduction Add Amount Decimal(15,2)", CONSET.maincon)
        ' Shifts and PitCode are plain int columns with no fraction.
        SKCREATE1("Alter table " & CONSET.COMPCODE & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstProduction Add Shifts int", CONSET.maincon)
        SKCREATE1("Alter table " & CONSET.COMPCODE & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstProduction Add PitCode int", CONSET.maincon)

        ' UpDated holds a minute-precision date, while UpTime uses DateTime, which keeps seconds
        ' and fractions of a second. The Edi and De groups below follow the same pattern, pairing
        ' a smalldatetime date with a DateTime time.
        SKCREATE1("Alter table " & CONSET.COMPCODE & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstProduction Add UpDated smalldatetime", CONSET.maincon)
        SKCREATE1("Alter table " & CONSET.COMPCODE & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstProduction Add UpTime DateTime", CONSET.maincon)
        ' Edi is a single-character column added alongside EDIDated, EdiTime and EdiStaff.
        SKCREATE1("Alter table " & CONSET.COMPCODE & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstProduction Add Edi varchar(1)", CONSET.maincon)
        SKCREATE1("Alter table " & CONSET.COMPCODE & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstProduction Add EDIDated smalldatetime", CONSET.maincon)
        SKCREATE1("Alter table " & CONSET.COMPCODE & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstProduction Add EdiTime DateTime", CONSET.maincon)
        SKCREATE1("Alter table " & CONSET.COMPCODE & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstProduction Add De varchar(1)", CONSET.maincon)
        SKCREATE1("Alter table " & CONSET.COMPCODE & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstProduction Add DeDated smalldatetime", CONSET.maincon)
        SKCREATE1("Alter table " & CONSET.COMPCODE & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstProduction Add DeTime DateTime", CONSET.maincon)
        ' RefNo uses decimal(20,5) rather than int, so it accepts values beyond the int range and
        ' values with a fractional part.
        SKCREATE1("Alter table " & CONSET.COMPCODE & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstProduction Add RefNo decimal(20,5)", CONSET.maincon)
        SKCREATE1("Alter table " & CONSET.COMPCODE & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstProduction Add RecIssNo int", CONSET.maincon)
        ' YearControl is text up to four characters. A four-character value such as the two-year
        ' suffix in the database name fits exactly.
        SKCREATE1("Alter table " & CONSET.COMPCODE & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstProduction Add YearControl Varchar(4)", CONSET.maincon)
        SKCREATE1("Alter table " & CONSET.COMPCODE & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstProduction Add Branch int", CONSET.maincon)
        SKCREATE1("Alter table " & CONSET.COMPCODE & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstProduction Add RecIss varchar(1)", CONSET.maincon)
        ' The three staff columns, upStaff, EdiStaff and deStaff, are each varchar(50).
        SKCREATE1("Alter table " & CONSET.COMPCODE & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstProduction Add upStaff varchar(50)", CONSET.maincon)
        SKCREATE1("Alter table " & CONSET.COMPCODE & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstProduction Add EdiStaff varchar(50)", CONSET.maincon)
        SKCREATE1("Alter table " & CONSET.COMPCODE & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstProduction Add deStaff varchar(50)", CONSET.maincon)
        ' ChqNo is stored as text up to 20 characters and is paired with ChqDate below.
        SKCREATE1("Alter table " & CONSET.COMPCODE & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstProduction Add ChqNo varchar(20)", CONSET.maincon)
        SKCREATE1("Alter table " & CONSET.COMPCODE & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstProduction Add ChqDate SmalldateTime", CONSET.maincon)

        ' Remarks is varchar(100), so longer text is rejected or cut off, depending on the
        ' session's ANSI_WARNINGS setting.
        SKCREATE1("Alter table " & CONSET.COMPCODE & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstProduction Add Remarks Varchar(100)", CONSET.maincon)
        SKCREATE1("Alter table " & CONSET.COMPCODE & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstProduction Add AdjFlag Varchar(4)", CONSET.maincon)
        ' Node_Id, AdjFlag, Flag and BillType are each varchar(4). CashCountercode and
        ' CategoryCode allow five characters.
        SKCREATE1("Alter table " & CONSET.COMPCODE & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstProduction Add Node_Id Varchar(4)", CONSET.maincon)
        SKCREATE1("Alter table " & CONSET.COMPCODE & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstProduction Add CashCountercode Varchar(5)", CONSET.maincon)
        SKCREATE1("Alter table " & CONSET.COMPCODE & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstProduction Add CategoryCode Varchar(5)", CONSET.maincon)
        SKCREATE1("Alter table " & CONSET.COMPCODE & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstProduction Add Flag Varchar(4)", CONSET.maincon)
        SKCREATE1("Alter table " & CONSET.COMPCODE & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstProduction Add InvoiceNo Varchar(20)", CONSET.maincon)
        SKCREATE1("Alter table " & CONSET.COMPCODE & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstProduction Add BillType varchar(4)", CONSET.maincon)
        SKCREATE1("Alter table " & CONSET.COMPCODE & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstProduction Add InvDate smalldatetime", CONSET.maincon)
        ' Bckup is char(1), which is fixed length, unlike the varchar(1) used for Edi, De and
        ' RecIss.
        SKCREATE1("Alter table " & CONSET.COMPCODE & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstProduction Add Bckup Char(1)", CONSET.maincon)
        SKCREATE1("Alter table " & CONSET.COMPCODE & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstProduction Add AuditStaff varchar(50)", CONSET.maincon)
        ' AuditDate and AuditTime repeat the date-plus-time pairing used for the update, edit and
        ' De groups.
        SKCREATE1("Alter table " & CONSET.COMPCODE & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstProduction Add AuditDate smalldatetime", CONSET.maincon)
        SKCREATE1("Alter table " & CONSET.COMPCODE & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstProduction ADD AuditTime DateTime", CONSET.maincon)
        SKCREATE1("Alter table " & CONSET.COMPCODE & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstProduction ADD Remarks Varchar(100)", CONSET.maincon)
        ' SEstNo is an int and EstDate is a smalldatetime, added one after the other.
        SKCREATE1("Alter table " & CONSET.COMPCODE & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstProduction ADD SEstNo int", CONSET.maincon)
        SKCREATE1("Alter table " & CONSET.COMPCODE & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstProduction ADD EstDate smalldatetime", CONSET.maincon)
        SKCREATE1("Alter table " & CONSET.COMPCODE & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstProduction ADD Meterials Varchar(50)", CONSET.maincon)
        ' PSuperVisor, PManager, PHelper and PRoadMaintainer all use decimal(20,5), the same as
        ' Oper_Code.
        SKCREATE1("Alter table " & CONSET.COMPCODE & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstProduction ADD PSuperVisor decimal(20,5)", CONSET.maincon)
        SKCREATE1("Alter table " & CONSET.COMPCODE & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstProduction ADD PManager decimal(20,5)", CONSET.maincon)
        SKCREATE1("Alter table " & CONSET.COMPCODE & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstProduction ADD PHelper decimal(20,5)", CONSET.maincon)
        SKCREATE1("Alter table " & CONSET.COMPCODE & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstProduction ADD PRoadMaintainer decimal(20,5)", CONSET.maincon)
        ' Remarks1 is a second remarks column of the same varchar(100) width.
        SKCREATE1("Alter table " & CONSET.COMPCODE & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstProduction Add Remarks1 Varchar(100)", CONSET.maincon)
        ' SUBPitCode is the last column added. Because of the append order, it ends up as the
        ' final column of the table.
        SKCREATE1("Alter table " & CONSET.COMPCODE & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstProduction Add SUBPitCode int", CONSET.maincon)

    End Sub
#End Region

End Class
