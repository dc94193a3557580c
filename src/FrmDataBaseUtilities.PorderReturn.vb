' Brings the PORDERRETURN table of a period database up to a fixed column layout. The database
' name is built from CompCode, StrData and the two-digit years of the from and to date pickers.
' PORDERRETURN first tries to create the table with only its Rno identity key, then sends one
' ALTER TABLE ... ADD per column through SKCREATE1 on Maincon, so a table of any age gains
' whatever columns it lacks. On Error Resume Next covers the whole procedure, so a statement that
' raises, such as adding a column that already exists, is skipped and the run goes on. Extra flag
' columns come from the rows of the branch table, and two labels are refreshed so the user can see
' which database and table are being worked on.
Imports System.Management
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Partial Public Class FrmDataBaseUtilities
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' The procedure returns nothing; its only effects are label text and schema changes in the
    ''' period database. Every statement rebuilds the same database-qualified name, Dbo schema and
    ''' PORDERRETURN table, from the date pickers and CompCode and StrData.
    ''' </summary>
    Private Sub PORDERRETURN()
        ' Any runtime error passes control to the next statement. A CREATE on an existing table or
        ' an ADD of an existing column therefore does not stop the column list. Any other failure
        ' is passed over the same way, so the caller gets no signal from this procedure about
        ' whether the statements took effect.
        On Error Resume Next
        ' Mid(s, Len(s) - 1, 2) takes the last two characters of the formatted date, which is the
        ' two-digit year whatever the length of the month abbreviation. Example: from 01/Apr/23
        ' gives "23" and to 31/Mar/24 gives "24", so the name ends in "2324". Each SQL statement
        ' below recomputes this name from the pickers, so the label and the statements agree only
        ' while the pickers keep their values.
        LBLDATABASENAME.Text = Trim(CompCode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2))
        ' The procedure runs on the UI thread without yielding, so without these explicit repaints
        ' the labels would show nothing new until every statement had finished.
        LBLDATABASENAME.Refresh()
        Me.Refresh()

        ' The progress label names the same table that every statement below alters.
        LblTableName.Text = "PORDERRETURN"
        LblTableName.Refresh()
        Me.Refresh()
        ' Creating the table with only Rno means a new table then gets every other column from the
        ' ALTERs below, the same path an existing table takes. If the table already exists, the
        ' CREATE raises and is skipped. identity(1,1) numbers rows 1, 2, 3 and so on.
        SKCREATE1("Create table " & CompCode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.PORDERRETURN (Rno int identity(1,1))", Maincon)
        Call CheckIdentity("Rno")
        ' This covers a table that existed without Rno. If the CREATE above just made the table,
        ' Rno is already there, so this ADD is rejected as a duplicate and skipped. SQL Server
        ' also allows only one identity column per table, so a table with some other identity
        ' column rejects it too.
        SKCREATE1("Alter table " & CompCode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.PORDERRETURN Add Rno int identity(1,1)", Maincon)
        ' decimal(20,5) allows 15 digits before the point and 5 after. RefNo further down uses the
        ' same type.
        SKCREATE1("Alter table " & CompCode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.PORDERRETURN Add CusCode decimal(20,5)", Maincon)
        ' smalldatetime keeps only minutes and covers 1900-01-01 to 2079-06-06, so a date outside
        ' that range is rejected when written.
        SKCREATE1("Alter table " & CompCode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.PORDERRETURN Add Rdate smalldatetime", Maincon)
        SKCREATE1("Alter table " & CompCode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.PORDERRETURN Add Billno Varchar(20)", Maincon)
        SKCREATE1("Alter table " & CompCode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.PORDERRETURN Add Procode int", Maincon)
        SKCREATE1("Alter table " & CompCode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.PORDERRETURN Add SubCode int", Maincon)
        ' Decimal(15,3) lets Pieces hold fractional quantities with three decimals, e.g. 2.125.
        SKCREATE1("Alter table " & CompCode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.PORDERRETURN Add Pieces Decimal(15,3)", Maincon)
        ' Decimal(9,2) tops out at 9999999.99; a larger value overflows on write. Tax, PurRate and
        ' MRP share this limit.
        SKCREATE1("Alter table " & CompCode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.PORDERRETURN Add Rate Decimal(9,2)", Maincon)
        ' Decimal(15,2) reaches 9999999999999.99, which leaves room for totals far beyond the Rate
        ' limit.
        SKCREATE1("Alter table " & CompCode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.PORDERRETURN Add Amount Decimal(15,2)", Maincon)
        SKCREATE1("Alter table " & CompCode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.PORDERRETURN Add Tax Decimal(9,2)", Maincon)
        ' UpDated with UpTime, and likewise EdiDated/EdiTime, DeDated/DeTime, AuditDate/AuditTime
        ' and TransferedDate/TransferedTime, pair a smalldatetime day column with a DateTime
        ' column. DateTime keeps seconds and fractions to about 3 ms, which smalldatetime drops.
        SKCREATE1("Alter table " & CompCode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.PORDERRETURN Add UpDated smalldatetime", Maincon)
        SKCREATE1("Alter table " & CompCode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.PORDERRETURN Add UpTime DateTime", Maincon)
        ' Edi and De are one-character columns, as are RecIss, Bckup, Metal and Transfered further
        ' down. A varchar(1) stores one character or none, while a char(1) is always padded to
        ' exactly one.
        SKCREATE1("Alter table " & CompCode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.PORDERRETURN Add Edi varchar(1)", Maincon)
        SKCREATE1("Alter table " & CompCode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.PORDERRETURN Add EdiDated smalldatetime", Maincon)
        SKCREATE1("Alter table " & CompCode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.PORDERRETURN Add EdiTime DateTime", Maincon)
        SKCREATE1("Alter table " & CompCode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.PORDERRETURN Add De Varchar(1)", Maincon)
        SKCREATE1("Alter table " & CompCode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.PORDERRETURN Add DeDated smalldatetime", Maincon)
        SKCREATE1("Alter table " & CompCode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.PORDERRETURN Add DeTime DateTime", Maincon)
        SKCREATE1("Alter table " & CompCode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.PORDERRETURN Add RefNo decimal(20,5)", Maincon)
        SKCREATE1("Alter table " & CompCode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.PORDERRETURN Add RecIssNo int", Maincon)
        SKCREATE1("Alter table " & CompCode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.PORDERRETURN Add YearControl Varchar(4)", Maincon)
        SKCREATE1("Alter table " & CompCode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.PORDERRETURN Add Branch int", Maincon)
        SKCREATE1("Alter table " & CompCode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.PORDERRETURN Add RecIss varchar(1)", Maincon)
        ' The staff-name columns upStaff, ediStaff, deStaff and AuditStaff hold at most 50
        ' characters; SQL Server rejects a longer value on insert with a truncation error.
        SKCREATE1("Alter table " & CompCode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.PORDERRETURN Add upStaff varchar(50)", Maincon)
        SKCREATE1("Alter table " & CompCode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.PORDERRETURN Add ediStaff varchar(50)", Maincon)
        SKCREATE1("Alter table " & CompCode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.PORDERRETURN Add deStaff varchar(50)", Maincon)
        ' Remarks, OthRemarks and DelReason all allow 100 characters.
        SKCREATE1("Alter table " & CompCode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.PORDERRETURN Add Remarks Varchar(100)", Maincon)
        SKCREATE1("Alter table " & CompCode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.PORDERRETURN Add AdjFlag Varchar(4)", Maincon)
        SKCREATE1("Alter table " & CompCode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.PORDERRETURN Add Node_Id Varchar(4)", Maincon)
        SKCREATE1("Alter table " & CompCode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.PORDERRETURN Add CashCountercode Varchar(5)", Maincon)
        SKCREATE1("Alter table " & CompCode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.PORDERRETURN Add ProjectCode int", Maincon)
        ' EanCode allows 40 characters of text, so codes with leading zeros keep them, unlike the
        ' numeric columns.
        SKCREATE1("Alter table " & CompCode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.PORDERRETURN Add EanCode varchar(40)", Maincon)
        SKCREATE1("Alter table " & CompCode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.PORDERRETURN Add IntLineSet int", Maincon)
        SKCREATE1("Alter table " & CompCode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.PORDERRETURN Add InvoiceNo Varchar(20)", Maincon)
        SKCREATE1("Alter table " & CompCode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.PORDERRETURN Add InvDate smalldatetime", Maincon)
        SKCREATE1("Alter table " & CompCode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.PORDERRETURN Add Bckup Char(1)", Maincon)
        SKCREATE1("Alter table " & CompCode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.PORDERRETURN Add AuditStaff varchar(50)", Maincon)
        SKCREATE1("Alter table " & CompCode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.PORDERRETURN Add AuditDate smalldatetime", Maincon)
        SKCREATE1("Alter table " & CompCode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.PORDERRETURN ADD AuditTime DateTime", Maincon)
        SKCREATE1("Alter table " & CompCode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.PORDERRETURN Add OthRemarks Varchar(100)", Maincon)
        SKCREATE1("Alter Table " & CompCode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.PORDERRETURN Add IntLineSet int", Maincon)
        ' Metal is fixed one-character text and EntryPoint allows up to 50 characters.
        SKCREATE1("Alter Table " & CompCode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.PORDERRETURN Add Metal char(1)", Maincon)
        SKCREATE1("Alter Table " & CompCode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.PORDERRETURN Add EntryPoint Varchar(50)", Maincon)
        ' BigInt reaches 9223372036854775807, so TmpRno can hold any int Rno value and values past
        ' the int limit of 2147483647.
        SKCREATE1("Alter table " & CompCode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.PORDERRETURN Add TmpRno BigInt", Maincon)
        SKCREATE1("Alter table " & CompCode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.PORDERRETURN Add Transfered char(1)", Maincon)
        ' The Transfered flag and its day and time columns follow the same flag-plus-stamp pattern
        ' as Edi and De.
        SKCREATE1("Alter table " & CompCode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.PORDERRETURN Add TransferedDate smalldatetime", Maincon)
        SKCREATE1("Alter table " & CompCode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.PORDERRETURN Add TransferedTime DateTime", Maincon)

        ' rs1, ada1, cmd1 and R are declared outside this procedure. Reassigning them here
        ' discards whatever they held before the call.
        rs1 = New DataTable
        ' Ordering by BranchCode makes the BR columns of a new table appear in ascending branch
        ' code order.
        ada1 = New SqlClient.SqlDataAdapter("Select * from branch Order by BranchCode", Maincon)
        cmd1 = New SqlClient.SqlCommandBuilder(ada1)
        ' Fill reads the branch rows over Maincon, the same connection the ALTERs use. Fill opens
        ' a closed connection for the read and closes it again afterward.
        ada1.Fill(rs1)
        ' R is the zero-based row index. An empty branch table ends the loop at once and adds no
        ' BR columns.
        R = 0
        While R < rs1.Rows.Count
            ' Appending "" turns a DBNull code into an empty string before Val sees it. Val
            ' returns 0 for empty or non-numeric text, so null, blank, non-numeric and zero codes
            ' all jump to label 1, which only advances R. Val reads a leading number, so "12A"
            ' counts as 12.
            If Val(rs1.Rows(R).Item("BranchCode") & "") = 0 Then GoTo 1
            ' The column name is BR followed by the numeric code, e.g. code 7 gives BR7 char(1). A
            ' branch added after an earlier run gets its column on the next run, while existing BR
            ' columns are rejected as duplicates and skipped.
            SKCREATE1("Alter table " & CompCode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.PORDERRETURN Add BR" & Val(rs1.Rows(R).Item("BranchCode") & "") & " char(1)", Maincon)
1:          R = R + 1
        End While
        ' In a newly built table, PONO and PORECISSNO come after every BR column. In an older
        ' table they sit wherever they were first added, so only SELECT * or positional inserts
        ' would see a different column order.
        SKCREATE1("Alter table " & CompCode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.PORDERRETURN Add PONO Varchar(20)", Maincon)
        SKCREATE1("Alter table " & CompCode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.PORDERRETURN Add PORECISSNO int", Maincon)
        SKCREATE1("Alter table " & CompCode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.PORDERRETURN Add DelReason varchar(100)", Maincon)

        ' PurRate matches Rate's Decimal(9,2), so a value copied between the two columns cannot
        ' overflow either.
        SKCREATE1("Alter table " & CompCode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.PORDERRETURN Add PurRate Decimal(9,2)", Maincon)
        ' MRP has the same 9999999.99 ceiling as Rate and PurRate. This is the last column added;
        ' the procedure then ends without reporting what changed.
        SKCREATE1("Alter table " & CompCode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.PORDERRETURN Add MRP Decimal(9,2)", Maincon)

    End Sub


End Class
