' Builds the Production table inside a per-period SQL Server database by sending one DDL statement
' at a time through MainCon. The database name is made from compcode, StrData and the two-digit
' years of the from and to date pickers. That name is shown on LBLDATABASENAME and used as the
' first part of a three-part name in every statement. A CREATE TABLE holding only the identity
' column Rno runs first, and every later ALTER TABLE ADD needs that table to exist. Partway
' through, the branch table is read and one BR column is added per nonzero branch code, so the
' final column list depends on branch data.
Imports System.Data.SqlClient
Partial Public Class FrmDataBaseUtilities
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes no arguments and reads everything from form state: compcode, StrData, DtpFrDate,
    ''' DtpToDate and the open connection MainCon. Only the year digits of the two dates reach the
    ''' database name, so any two ranges whose start and end years match target the same database.
    ''' </summary>
    Private Sub Production()
        ' Each date is formatted as dd/MMM/yy, and Mid starting at Len-1 for 2 characters keeps
        ' the last two characters, the two-digit year. For example, from 01/Apr/23 to 31/Mar/24
        ' gives the suffix 2324 after compcode and StrData. The same expression is repeated inline
        ' in every statement below, so a change to the naming must be copied to each line, or the
        ' label and the statements will point at different databases.
        LBLDATABASENAME.Text = Trim(compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2))
        ' Refresh on the label and then on the form repaints them at once instead of waiting for
        ' the message loop, so the name is visible while the long run of statements below keeps
        ' the method busy.
        LBLDATABASENAME.Refresh()
        Me.Refresh()
        ' Together with LBLDATABASENAME, this label is the only progress display, naming the table
        ' currently being built.
        lbltablename.Text = "Production"
        lbltablename.Refresh()
        Me.Refresh()
        ' The three-part name database.Dbo.Production lets this run through MainCon whatever
        ' database that connection currently has open. The table starts with just Rno, an identity
        ' seeded at 1 and stepping by 1, so inserted rows are numbered 1, 2, 3 and so on. Every
        ' other column comes from the ALTER statements below, so this CREATE must run first.
        SKCREATE1("Create table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.Production (Rno int identity(1,1))", MainCon)
        ' From here each column is its own ALTER TABLE ADD, so columns are appended in the order
        ' written. Inserting or moving a line changes the column order that SELECT * returns.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.Production Add Rdate smalldatetime", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.Production Add BillDate smalldatetime", MainCon)
        ' Billno is text of up to 20 characters rather than a number, so leading zeros and letters
        ' are kept.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.Production Add Billno Varchar(20)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.Production Add MachineCode int", MainCon)
        ' decimal(20,5) allows 15 digits before the point and 5 after, so 123.45 is stored as
        ' 123.45000. RefNo, AdjtRefNo and the four P columns further down use the same type.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.Production ADD Oper_Code decimal(20,5)", MainCon)
        ' StartHrs, EndHrs and Hrs all use decimal(20,3), so 7.5 is stored as 7.500. Nothing in
        ' the table derives Hrs from the other two; whatever writes the rows must supply it.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.Production ADD StartHrs decimal(20,3)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.Production ADD EndHrs decimal(20,3)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.Production ADD Hrs decimal(20,3)", MainCon)
        ' decimal(6,1) leaves five digits before the point and one after, so the largest Trips
        ' value is 99999.9 and a value such as 2.5 fits.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.Production Add Trips Decimal(6,1)", MainCon)
        ' decimal(10,3) gives TotTon seven integer digits and three decimals, a maximum of
        ' 9999999.999.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.Production Add TotTon Decimal(10,3)", MainCon)
        ' Rate is decimal(9,2), at most 9999999.99. Amount on the next line is decimal(15,2), at
        ' most 9999999999999.99, so an amount can be far larger than any single rate.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.Production Add Rate decimal(9,2)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.Production Add Amount Decimal(15,2)", MainCon)
        ' Shifts and PitCode are plain int columns; PitCode has the same type as SUBPitCode, which
        ' is added last.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.Production Add Shifts int", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.Production Add PitCode int", MainCon)
        ' UpDated is smalldatetime, which rounds to the minute, while UpTime is DateTime and keeps
        ' seconds and fractions. The same pairing of a smalldatetime date with a DateTime time
        ' repeats for the Edi, De, Audit and Transfered groups.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.Production Add UpDated smalldatetime", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.Production Add UpTime DateTime", MainCon)
        ' Edi is a one-character varchar flag placed next to its own date, time and staff columns.
        ' De on the later line follows the same shape.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.Production Add Edi varchar(1)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.Production Add EDIDated smalldatetime", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.Production Add EdiTime DateTime", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.Production Add De varchar(1)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.Production Add DeDated smalldatetime", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.Production Add DeTime DateTime", MainCon)
        ' RefNo is decimal(20,5) and RecIssNo is int. Their adjustment counterparts further down
        ' keep decimal(20,5) for AdjtRefNo but widen AdjtRecIssNo to BigInt.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.Production Add RefNo decimal(20,5)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.Production Add RecIssNo int", MainCon)
        ' YearControl holds at most four characters.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.Production Add YearControl Varchar(4)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.Production Add Branch int", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.Production Add RecIss varchar(1)", MainCon)
        ' upStaff, EdiStaff, deStaff and, later, AuditStaff are each varchar(50), one staff column
        ' per date-and-time group.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.Production Add upStaff varchar(50)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.Production Add EdiStaff varchar(50)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.Production Add deStaff varchar(50)", MainCon)
        ' ChqNo is varchar(20) and is paired with ChqDate as a smalldatetime on the next line.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.Production Add ChqNo varchar(20)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.Production Add ChqDate SmalldateTime", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.Production Add Remarks Varchar(100)", MainCon)
        ' AdjFlag, Node_Id, Flag and BillType are varchar(4), while CashCountercode and
        ' CategoryCode allow five characters.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.Production Add AdjFlag Varchar(4)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.Production Add Node_Id Varchar(4)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.Production Add CashCountercode Varchar(5)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.Production Add CategoryCode Varchar(5)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.Production Add Flag Varchar(4)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.Production Add InvoiceNo Varchar(20)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.Production Add BillType varchar(4)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.Production Add InvDate smalldatetime", MainCon)
        ' Bckup is char(1), which is fixed-length, unlike the varchar(1) flags Edi and De.
        ' Transfered later uses char(1) as well.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.Production Add Bckup Char(1)", MainCon)
        ' AuditStaff, AuditDate and AuditTime form another staff, minute-precision date and full
        ' DateTime time group.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.Production Add AuditStaff varchar(50)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.Production Add AuditDate smalldatetime", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.Production ADD AuditTime DateTime", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.Production ADD Remarks Varchar(100)", MainCon)
        ' SEstNo is int and EstDate is smalldatetime.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.Production ADD SEstNo int", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.Production ADD EstDate smalldatetime", MainCon)
        ' The Adjt columns mirror the existing RefNo, RecIssNo and Billno shapes under an Adjt
        ' prefix, with AdjtDate as their date.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.Production ADD AdjtDate smalldatetime", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.Production ADD AdjtRefNo Decimal(20,5)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.Production ADD AdjtRecIssNo BigInt", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.Production ADD AdjtBillNo Varchar(20)", MainCon)
        ' Meterials is varchar(50), the column name spelled exactly as the statement gives it.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.Production ADD Meterials Varchar(50)", MainCon)
        ' Transfered is a char(1) flag followed by its smalldatetime date and DateTime time.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.Production Add Transfered char(1)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.Production Add TransferedDate smalldatetime", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.Production Add TransferedTime DateTime", MainCon)
        ' rs1, ada1 and cmd1 are shared class fields that are replaced here with fresh objects,
        ' discarding any previous contents. The table name branch is unqualified, so it is read
        ' from MainCon's current database, not from the per-period database being built.
        rs1 = New DataTable
        ada1 = New SqlClient.SqlDataAdapter("Select * from branch Order by BranchCode", MainCon)
        ' The command builder derives insert, update and delete commands for ada1 from its SELECT;
        ' in this method only Fill is called on the adapter.
        cmd1 = New SqlClient.SqlCommandBuilder(ada1)
        ' Fill loads every branch row, ordered by BranchCode, into rs1 in one round trip before
        ' any BR column is added.
        ada1.Fill(rs1)
        ' The upper bound Count - 1 makes the loop run zero times for an empty branch table,
        ' leaving the Production table without any BR columns.
        For R = 0 To rs1.Rows.Count - 1
            ' Appending an empty string turns a DBNull into an empty string before Val, and Val
            ' returns 0 for empty or non-numeric text, so null, blank and zero codes are all
            ' skipped. Val reads only leading digits, so 12A gives 12.
            If Val(rs1.Rows(R)("BranchCode") & "") <> 0 Then
                ' Val's result is appended after BR, so branch code 3 gives a char(1) column named
                ' BR3 and code 12 gives BR12. These columns are added in the order the query
                ' returned the branches.
                SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.Production Add BR" & Val(rs1.Rows(R)("BranchCode") & "") & " char(1)", MainCon)
            End If
        Next
        ' TmpRno is BigInt, wider than the int identity Rno. It is added after the branch columns,
        ' so its position in the column list moves with the number of branches.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.Production Add TmpRno BigInt", MainCon)
        ' PSuperVisor, PManager, PHelper and PRoadMaintainer all use decimal(20,5), the same type
        ' as Oper_Code.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.Production ADD PSuperVisor decimal(20,5)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.Production ADD PManager decimal(20,5)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.Production ADD PHelper decimal(20,5)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.Production ADD PRoadMaintainer decimal(20,5)", MainCon)

        ' Remarks1 is varchar(100), the same width as Remarks.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.Production Add Remarks1 Varchar(100)", MainCon)
        ' SUBPitCode is an int, like PitCode, and as the final statement it becomes the last
        ' column of the table.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.Production Add SUBPitCode int", MainCon)
    End Sub
End Class
