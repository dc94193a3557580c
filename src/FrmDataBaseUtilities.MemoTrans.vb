Imports System.Data.SqlClient

Partial Public Class FrmDataBaseUtilities
    Inherits System.Windows.Forms.Form

#Region "Memo Trans"

    ''' <summary>
    ''' Builds the MemoTrans table in the yearly database picked by the two date pickers. It creates
    ''' the table and then adds one column per statement. Every statement repeats the same
    ''' database-name expression. Any change to how the name is built must be made in every call and
    ''' in the label, or they will point at different databases.
    ''' </summary>
    Private Sub MemoTrans()
        ' The name is compcode, then StrData, then the last two characters of each date in
        ' dd/MMM/yy form, which are the two-digit years. For example, 01/Apr/24 to 31/Mar/25 gives
        ' the suffix "2425". Only the year digits are used, so day, month and the culture's date
        ' separator do not affect the name.
        LBLDATABASENAME.Text = Trim(conset.compcode & StrData & _
                                           Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                                           Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2))

        ' Refresh repaints at once, because the statements below run on the UI thread and the form
        ' would not otherwise redraw until the method returns.
        LBLDATABASENAME.Refresh()
        ' Me.Refresh repaints the whole form as well as the label, so every control on it shows
        ' its current state before the long run of statements holds the UI thread.
        Me.Refresh()

        ' The label shows the table being processed. It is set and repainted before the first
        ' statement so it is visible for the whole run.
        LblTableName.Text = "MemoTrans"
        ' Control.Refresh invalidates the label and paints it at once, so the new text appears now
        ' rather than when the UI thread is next idle.
        LblTableName.Refresh()
        ' This second form repaint follows the label's text change, so the area around the label
        ' matches the new text before the first statement starts.
        Me.Refresh()

        ' The table must exist before any ALTER below can run, so this CREATE has to stay first.
        ' It starts with only Rno, an identity that numbers rows 1, 2, 3 and so on.
        conset.SKCREATE1("Create table " & conset.compcode & StrData & _
                         Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         ".Dbo.MemoTrans (Rno int identity(1,1))", conset.MainCon)

        ' Each ADD appends one column at the end of the table. The column order therefore follows
        ' the order of these calls, and moving a call changes where its column sits.
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & _
                         Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         ".Dbo.MemoTrans Add CusCode decimal(20,5)", conset.MainCon)

        ' smalldatetime stores values to the minute, in the range 1900-01-01 to 2079-06-06.
        ' Seconds are rounded, so 10:15:29 is stored as 10:15 and 10:15:30 as 10:16.
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & _
                         Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         ".Dbo.MemoTrans Add Rdate smalldatetime", conset.MainCon)

        ' BillDate shares Rdate's smalldatetime type, so date arithmetic between the two stays at
        ' minute precision. For example, a DueDate set 30 days after BillDate gives DATEDIFF(day,
        ' BillDate, DueDate) = 30. No ADD in this method gives NOT NULL or DEFAULT, so each added
        ' column accepts NULL.
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & _
                         Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         ".Dbo.MemoTrans Add BillDate smalldatetime", conset.MainCon)

        ' DueDate has the same type as BillDate, so comparing or subtracting the two needs no
        ' conversion.
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & _
                         Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         ".Dbo.MemoTrans Add DueDate smalldatetime", conset.MainCon)

        ' Varchar(20) stores only the characters given, with no padding. "A12" takes three
        ' characters, unlike the char columns, which pad to their full length.
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & _
                         Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         ".Dbo.MemoTrans Add Billno Varchar(20)", conset.MainCon)

        ' Decimal(15,2) holds up to 13 digits before the point and 2 after, so the largest value
        ' is 9999999999999.99.
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & _
                         Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         ".Dbo.MemoTrans Add Amount Decimal(15,2)", conset.MainCon)

        ' SalesRep uses decimal(20,5), like CusCode and EmpCode. That leaves 20 - 5 = 15 digits
        ' before the point, so whole codes up to 999999999999999 fit.
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & _
                         Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         ".Dbo.MemoTrans Add SalesRep decimal(20,5)", conset.MainCon)

        ' A whole code such as 12 is stored here as 12.00000. In SQL it still compares equal to
        ' the int 12, so joins against int codes still match.
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & _
                         Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         ".Dbo.MemoTrans Add EmpCode decimal(20,5)", conset.MainCon)

        ' char(1) always holds exactly one character, and an empty value is padded to a single
        ' space. The varchar(1) columns such as Edi and De can hold an empty string instead.
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & _
                         Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         ".Dbo.MemoTrans Add Adjt char(1)", conset.MainCon)

        ' Varchar(100) uses the actual length plus two bytes of overhead per value. A 10-character
        ' remark takes 12 bytes, not 100.
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & _
                         Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         ".Dbo.MemoTrans Add Remarks varchar(100)", conset.MainCon)

        ' UpDated is smalldatetime and keeps only the minute. UpTime below is datetime and also
        ' keeps seconds and fractions, so the two columns are not interchangeable.
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & _
                         Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         ".Dbo.MemoTrans Add UpDated smalldatetime", conset.MainCon)

        ' Datetime rounds fractions of a second to steps of .000, .003 or .007. For example,
        ' 10:15:29.998 is stored as 10:15:29.997.
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & _
                         Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         ".Dbo.MemoTrans Add UpTime DateTime", conset.MainCon)

        ' Edi starts a group of flag, date, time and staff name: Edi, EDIDated, EdiTime and
        ' EdiStaff. The same pattern is used for UpDated, UpTime and upStaff, and for De, DeDated,
        ' DeTime and deStaff.
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & _
                         Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         ".Dbo.MemoTrans Add Edi varchar(1)", conset.MainCon)

        ' EDIDated is smalldatetime and shares that type's upper limit. A moment past that limit
        ' cannot be stored here, but it can be stored in EdiTime, whose datetime range is wider.
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & _
                         Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         ".Dbo.MemoTrans Add EDIDated smalldatetime", conset.MainCon)

        ' The same moment written to EDIDated and to EdiTime can differ. For example, 09:00:45
        ' becomes 09:01 in EDIDated because 45 seconds rounds up, but it stays 09:00:45 here.
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & _
                         Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         ".Dbo.MemoTrans Add EdiTime DateTime", conset.MainCon)

        ' De opens the third flag group, paired with DeDated, DeTime and deStaff. Each member has
        ' the same type as its Up and Edi counterpart.
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & _
                         Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         ".Dbo.MemoTrans Add De varchar(1)", conset.MainCon)

        ' DeDated is smalldatetime, like UpDated and EDIDated. It keeps the date and the minute
        ' only.
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & _
                         Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         ".Dbo.MemoTrans Add DeDated smalldatetime", conset.MainCon)

        ' DeTime is datetime, like UpTime and EdiTime. It keeps seconds and fractions that DeDated
        ' drops.
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & _
                         Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         ".Dbo.MemoTrans Add DeTime DateTime", conset.MainCon)

        ' Decimal with precision 20 takes 13 bytes per value in SQL Server. RefNo and RecdRefNo
        ' therefore each cost 13 bytes per row.
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & _
                         Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         ".Dbo.MemoTrans Add RefNo decimal(20,5)", conset.MainCon)

        ' Int holds whole numbers from -2,147,483,648 to 2,147,483,647. RecdRecIssNo uses the same
        ' type.
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & _
                         Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         ".Dbo.MemoTrans Add RecIssNo int", conset.MainCon)

        ' Varchar(4) accepts at most four characters. Longer values are rejected on insert or
        ' update rather than cut short.
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & _
                         Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         ".Dbo.MemoTrans Add YearControl Varchar(4)", conset.MainCon)

        ' Branch and IssBranch are both int, so a branch number held in one fits the other
        ' unchanged.
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & _
                         Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         ".Dbo.MemoTrans Add Branch int", conset.MainCon)

        ' RecIss is added here, apart from RecIssNo and RecIssType. Column order follows the order
        ' of the calls, not the names, so related names need not sit together.
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & _
                         Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         ".Dbo.MemoTrans Add RecIss varchar(1)", conset.MainCon)

        ' upStaff, EdiStaff, deStaff and AuditStaff are all varchar(50). A name that fits one of
        ' them fits every other.
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & _
                         Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         ".Dbo.MemoTrans Add upStaff varchar(50)", conset.MainCon)

        ' EdiStaff is added straight after upStaff, keeping the staff-name columns together in the
        ' table's column order.
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & _
                         Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         ".Dbo.MemoTrans Add EdiStaff varchar(50)", conset.MainCon)

        ' SQL Server stores column names with the casing written here, so this column is recorded
        ' as deStaff with a lower-case d.
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & _
                         Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         ".Dbo.MemoTrans Add deStaff varchar(50)", conset.MainCon)

        ' ChqNo uses varchar(20), the same length as Billno and InvoiceNo.
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & _
                         Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         ".Dbo.MemoTrans Add ChqNo varchar(20)", conset.MainCon)

        ' T-SQL type names are case-insensitive, so SmalldateTime creates the same type as
        ' smalldatetime elsewhere in this method.
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & _
                         Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         ".Dbo.MemoTrans Add ChqDate SmalldateTime", conset.MainCon)

        ' AdjFlag differs from Adjt. It can hold up to four characters with no padding, while Adjt
        ' always holds exactly one.
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & _
                         Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         ".Dbo.MemoTrans Add AdjFlag Varchar(4)", conset.MainCon)

        ' IssBranch has the int type used by Branch, so both branch columns accept the same
        ' values.
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & _
                         Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         ".Dbo.MemoTrans Add IssBranch int", conset.MainCon)

        ' Node_Id and CashCountercode have matching columns later under the Recd prefix. Their
        ' lengths, 4 and 5, must stay equal to those to avoid truncation when values move between
        ' them.
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & _
                         Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         ".Dbo.MemoTrans Add Node_Id Varchar(4)", conset.MainCon)

        ' An empty string stored in this varchar column stays zero-length. A char column such as
        ' CompCode would pad it with spaces.
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & _
                         Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         ".Dbo.MemoTrans Add CashCountercode Varchar(5)", conset.MainCon)

        ' ProjectCode is int, unlike the decimal(20,5) code columns CusCode, SalesRep, EmpCode and
        ' CashCode. Converting a decimal such as 12.5 into it truncates the value to 12.
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & _
                         Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         ".Dbo.MemoTrans Add ProjectCode int", conset.MainCon)

        ' The two spaces between the name and the type are only whitespace to SQL Server and do
        ' not change the column.
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & _
                         Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         ".Dbo.MemoTrans Add RecIssType  Varchar(25)", conset.MainCon)

        ' Flag shares varchar(4) with AdjFlag, BillType, BType and YearControl.
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & _
                         Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         ".Dbo.MemoTrans Add Flag Varchar(4)", conset.MainCon)

        ' Discount uses Amount's Decimal(15,2) type, so any value that fits Amount fits here too.
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & _
                        Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                        Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         ".Dbo.MemoTrans Add Discount Decimal(15,2)", conset.MainCon)

        ' With two decimal places, a percentage such as 12.345 converted into DiscPer is rounded
        ' to 12.35.
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & _
                         Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         ".Dbo.MemoTrans Add DiscPer Decimal(15,2)", conset.MainCon)

        ' IntLineSet is a plain int column. Like every column here it is nullable, so rows can
        ' leave it unset.
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & _
                         Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         ".Dbo.MemoTrans Add IntLineSet int", conset.MainCon)

        ' InvoiceNo matches Billno's varchar(20), so a bill number copied into it keeps every
        ' character.
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & _
                         Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         ".Dbo.MemoTrans Add InvoiceNo Varchar(20)", conset.MainCon)

        ' BillType is varchar(4) and, like the other four-character fields, it rejects a fifth
        ' character on write.
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & _
                         Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         ".Dbo.MemoTrans Add BillType varchar(4)", conset.MainCon)


        ' InvDate is smalldatetime and so keeps the minute only, like BillDate and DueDate.
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & _
                         Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         ".Dbo.MemoTrans Add InvDate smalldatetime", conset.MainCon)


        ' Bckup is char(1), so an empty value is stored as a single space, as with Adjt.
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & _
                        Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                        Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         ".Dbo.MemoTrans Add Bckup Char(1)", conset.MainCon)

        ' AuditStaff begins the audit group of staff name, date and time, in that order.
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & _
                         Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         ".Dbo.MemoTrans Add AuditStaff varchar(50)", conset.MainCon)

        ' AuditDate keeps the date and the minute, while AuditTime below keeps seconds as well.
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & _
                         Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         ".Dbo.MemoTrans Add AuditDate smalldatetime", conset.MainCon)

        ' T-SQL keywords are case-insensitive, so ADD here and Add in the other statements behave
        ' the same, as do Alter Table and Alter table.
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & _
                         Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         ".Dbo.MemoTrans ADD AuditTime DateTime", conset.MainCon)


        ' Each Recd column below has the same type and size as its counterpart without the prefix:
        ' Billno, RefNo, RecIssNo, YearControl, Node_Id, CashCountercode, Amount and Remarks. A
        ' value copied across keeps its full length and precision. If one type is changed, the
        ' other should be changed with it.
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & _
                         Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         ".Dbo.MemoTrans Add RecdBillno Varchar(20)", conset.MainCon)

        ' RecdRefNo copies RefNo's decimal(20,5), keeping all five decimal places of a copied
        ' value.
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & _
                         Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         ".Dbo.MemoTrans Add RecdRefNo decimal(20,5)", conset.MainCon)

        ' RecdRecIssNo is int, the same as RecIssNo.
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & _
                         Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         ".Dbo.MemoTrans Add RecdRecIssNo int", conset.MainCon)

        ' RecdYearControl has the same four-character limit as YearControl, so a copied value
        ' cannot overflow it.
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & _
                         Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         ".Dbo.MemoTrans Add RecdYearControl Varchar(4)", conset.MainCon)


        ' This statement differs from the others only in indentation. The concatenated table name
        ' is the same.
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & _
                        Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                        Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                        ".Dbo.MemoTrans Add RecdNode_Id Varchar(4)", conset.MainCon)

        ' RecdCashCountercode is varchar(5), the same as CashCountercode.
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & _
                         Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         ".Dbo.MemoTrans Add RecdCashCountercode Varchar(5)", conset.MainCon)

        ' RecdAmount keeps Amount's Decimal(15,2), so the largest value, 9999999999999.99, fits
        ' both columns.
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & _
                         Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         ".Dbo.MemoTrans Add RecdAmount Decimal(15,2)", conset.MainCon)

        ' RecdRemarks has the same 100-character limit as Remarks.
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & _
                         Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         ".Dbo.MemoTrans Add RecdRemarks Varchar(100)", conset.MainCon)

        ' RecdDate, RecdUpDated and RecdUpTime follow the UpDated and UpTime pattern. The first
        ' two keep minutes only, and the third keeps seconds.
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & _
                         Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         ".Dbo.MemoTrans Add RecdDate smalldatetime", conset.MainCon)

        ' RecdUpDated is smalldatetime and rounds seconds to the nearest minute.
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & _
                         Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         ".Dbo.MemoTrans Add RecdUpDated smalldatetime", conset.MainCon)

        ' RecdUpTime is datetime and keeps the seconds that RecdUpDated drops.
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & _
                         Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         ".Dbo.MemoTrans Add RecdUpTime datetime", conset.MainCon)

        ' Received is char(1), so an empty value is padded to one space.
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & _
                         Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         ".Dbo.MemoTrans Add Received char(1)", conset.MainCon)


        ' EntryPoint is varchar(50), so it accepts at most 50 characters.
        conset.SKCREATE1("Alter Table " & conset.compcode & StrData & _
                         Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         ".Dbo.MemoTrans Add EntryPoint Varchar(50)", conset.MainCon)

        ' TmpRno is BigInt, so it can hold values beyond the int limit of 2,147,483,647 that
        ' applies to Rno.
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & _
                         Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         ".Dbo.MemoTrans Add TmpRno BigInt", conset.MainCon)

        ' Transfered, TransferedDate and TransferedTime form another flag, date and time group
        ' with the same types as the Edi and De groups.
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & _
                         Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         ".Dbo.MemoTrans Add Transfered char(1)", conset.MainCon)
        ' TransferedDate is smalldatetime, so it keeps the minute only.
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & _
                         Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         ".Dbo.MemoTrans Add TransferedDate smalldatetime", conset.MainCon)

        ' TransferedTime is datetime and keeps seconds as well. It is the last fixed column before
        ' the branch-based ones.
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & _
                         Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         ".Dbo.MemoTrans Add TransferedTime DateTime", conset.MainCon)


        ' A new DataTable is needed because Fill adds rows to whatever the table already holds.
        ' Reusing an earlier table would repeat branches and issue duplicate ADDs.
        rs1 = New DataTable
        ' "branch" is not qualified with a database name, so it is read from the database MainCon
        ' is using, not from the yearly database being built.
        ada1 = New SqlClient.SqlDataAdapter("Select * from branch Order by BranchCode", conset.MainCon)
        ' rs1, ada1 and cmd1 are not declared in this method, so they are fields of the form and
        ' are replaced here. The builder derives insert, update and delete commands from ada1's
        ' SELECT, while Fill reads through the SELECT alone.
        cmd1 = New SqlClient.SqlCommandBuilder(ada1)
        ' Fill opens MainCon if it is closed and returns it to its earlier state afterwards. Rows
        ' arrive in the order the database sorts BranchCode, so numeric codes 3, 1 and 7 give the
        ' columns BR1, BR3 and BR7 in that order.
        ada1.Fill(rs1)
        ' With no branch rows the loop runs from 0 to -1, so the body never runs and no BR column
        ' is added.
        For R = 0 To rs1.Rows.Count - 1
            ' Appending "" turns a DBNull BranchCode into an empty string, which Val reads as 0.
            ' Null codes and code 0 both get no column.
            If Val(rs1.Rows(R)("BranchCode") & "") <> 0 Then
                ' The column name is BR followed by the numeric code, for example code 7 gives
                ' BR7. Two rows with the same code would issue a second ADD for the same name,
                ' which SQL Server rejects because column names in a table must be unique.
                conset.SKCREATE1("Alter table " & conset.compcode & StrData & _
                                 Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                                 Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                                 ".Dbo.MemoTrans Add BR" & (Val(rs1.Rows(R)("BranchCode") & "")) & " char(1)", conset.MainCon)
            End If
        Next

        ' The columns from here on are appended after the BR columns. Their position therefore
        ' depends on how many branches have a non-zero code.
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & _
                         Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         ".Dbo.MemoTrans Add DelReason varchar(100)", conset.MainCon)

        ' CreditDays is int and holds a whole number of days.
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & _
                         Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         ".Dbo.MemoTrans Add CreditDays int", conset.MainCon)

        ' char(5) pads shorter values with trailing spaces, so "AB" is stored as "AB" followed by
        ' three spaces. CompanyID below behaves the same way.
        conset.SKCREATE1("Alter Table " & conset.compcode & StrData & _
                         Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         ".Dbo.MemoTrans Add CompCode char(5)", conset.MainCon)

        ' CashCode uses decimal(20,5), like the other decimal code columns CusCode, SalesRep and
        ' EmpCode.
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & _
                         Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         ".Dbo.MemoTrans Add CashCode decimal(20,5)", conset.MainCon)

        ' varchar(50) matches the size of the staff-name columns. It accepts at most 50
        ' characters, and longer values are rejected on write.
        conset.SKCREATE1("Alter Table " & conset.compcode & StrData & _
                         Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         ".Dbo.MemoTrans Add ServerName varchar(50)", conset.MainCon)

        ' Comparisons in SQL Server ignore trailing spaces, so a padded "AB" still equals "AB" in
        ' a WHERE clause. Reading the value back into .NET returns all five padded characters.
        conset.SKCREATE1("Alter Table " & conset.compcode & StrData & _
                         Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         ".Dbo.MemoTrans Add CompanyID Char(5)", conset.MainCon)

        ' This is the last column added. Any new column added after it will be appended after
        ' BType, and after the branch flags as well.
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & _
                         Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & _
                         ".Dbo.MemoTrans Add BType Varchar(4)", conset.MainCon)
    End Sub

#End Region

End Class
