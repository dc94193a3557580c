' Brings a QCTestTrans table into existence and up to a fixed column set, inside a database whose
' name is built from the company code, StrData and the two-digit years of the from and to date
' pickers. The routine first shows that database and table name on the form's labels. It then
' creates the table with only an identity column and adds every other column in its own ALTER
' TABLE statement through conset.SKCREATE1 on conset.MainCon. Part way through, it reads the
' branch table and adds one single-character column per nonzero branch code. The form-level fields
' rs1, ada1, cmd1 and R serve as the loop's working state, so they keep their values after the
' routine returns.
Imports System.Data.SqlClient
Partial Public Class FrmDataBaseUtilities
    Inherits System.Windows.Forms.Form
    Private Sub QCTestTrans()
        ' The database name is the company code and StrData, then the last two characters of each
        ' date formatted as dd/MMM/yy, taken with Mid(s, Len(s) - 1, 2). For example, a from-date
        ' of 1 April 2023 formats to "01/Apr/23", nine characters, so Mid starts at 8 and yields
        ' "23". A to-date of 31 March 2024 yields "24", so the suffix is "2324". The separator and
        ' month text follow the current culture, but the last two characters are still the year,
        ' so only the years affect the name.
        LBLDATABASENAME.Text = Trim(conset.compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2))
        ' Each label Refresh followed by Me.Refresh repaints right away, so the names are visible
        ' while the long run of blocking SQL calls below keeps the UI thread busy.
        LBLDATABASENAME.Refresh()
        Me.Refresh()
        ' The table label is fixed text and matches the table name used in every statement below.
        LblTableName.Text = "QCTestTrans"
        LblTableName.Refresh()
        Me.Refresh()

        ' The same name expression as on the label is repeated in each statement, followed by
        ' .Dbo.QCTestTrans. That three-part name targets the period database no matter which
        ' database MainCon is currently using. SQL Server rejects CREATE TABLE when the table
        ' already exists, so on an existing table only the ALTER statements below can change
        ' anything.
        conset.SKCREATE1("create table " + conset.compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.QCTestTrans (Rno int identity(1,1))", conset.MainCon)
        ' CheckIdentity is passed the identity column's name right after the CREATE, before any
        ' other column is added.
        CheckIdentity("Rno")

        ' If the table already existed without Rno, the CREATE above had no effect and this
        ' statement supplies the identity column. SQL Server numbers existing rows when an
        ' identity column is added. When the CREATE succeeded, Rno is already present.
        conset.SKCREATE1("Alter table " + conset.compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.QCTestTrans Add Rno int identity(1,1)", conset.MainCon)

        ' From here on, each statement adds exactly one column. Whether a failing statement, such
        ' as a column that already exists, stops the rest depends on how SKCREATE1 handles SQL
        ' errors, because each call is separate. smalldatetime stores values to the minute and
        ' only covers 1900 through 2079.
        conset.SKCREATE1("Alter table " + conset.compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.QCTestTrans Add TestDate smalldatetime", conset.MainCon)
        conset.SKCREATE1("Alter table " + conset.compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.QCTestTrans Add InvoiceDate smalldatetime", conset.MainCon)
        ' Varchar(20) caps the stored text at 20 characters; longer values are rejected by SQL
        ' Server on insert.
        conset.SKCREATE1("Alter table " + conset.compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.QCTestTrans Add InvoiceNo Varchar(20)", conset.MainCon)

        ' ProCode and SubCode are plain int columns with no key or reference declared here.
        conset.SKCREATE1("Alter table " + conset.compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.QCTestTrans Add ProCode int", conset.MainCon)
        conset.SKCREATE1("Alter table " + conset.compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.QCTestTrans Add SubCode int", conset.MainCon)

        ' Decimal(15,3) keeps three places after the point, so a value such as 2.5 is stored as
        ' 2.500; at most 12 digits can precede the point.
        conset.SKCREATE1("Alter table " + conset.compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.QCTestTrans Add Pieces Decimal (15,3)", conset.MainCon)
        ' A one-character column that the schema itself does not restrict to any set of values.
        conset.SKCREATE1("Alter table " + conset.compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.QCTestTrans Add Active varchar(1)", conset.MainCon)

        ' Varchar(40) bounds the stored code at 40 characters.
        conset.SKCREATE1("Alter table " + conset.compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.QCTestTrans Add EanCode varchar(40)", conset.MainCon)
        ' MRP, SalRate and PurRate share decimal(15,2), so all three round to two places on
        ' storage. For example, 10.255 is kept as 10.26 under SQL Server's rounding.
        conset.SKCREATE1("Alter table " + conset.compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.QCTestTrans Add MRP decimal(15,2)", conset.MainCon)
        conset.SKCREATE1("Alter table " + conset.compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.QCTestTrans Add SalRate decimal(15,2)", conset.MainCon)
        conset.SKCREATE1("Alter table " + conset.compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.QCTestTrans Add PurRate decimal(15,2)", conset.MainCon)
        ' The date columns here use smalldatetime, while the matching time columns use DateTime.
        ' DateTime keeps fractions of a second and a far wider date range than smalldatetime.
        conset.SKCREATE1("Alter table " + conset.compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.QCTestTrans Add UpDated smalldatetime", conset.MainCon)

        ' DateTime gives UpTime sub-second precision, unlike the minute-precision UpDated above.
        conset.SKCREATE1("Alter table " + conset.compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.QCTestTrans Add UpTime DateTime", conset.MainCon)
        conset.SKCREATE1("Alter table " + conset.compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.QCTestTrans Add upStaff varchar(50)", conset.MainCon)

        ' De, DeStaff, DeDated and DeTime follow the same flag, staff, date and time pattern as
        ' the Up columns, with their own sizes.
        conset.SKCREATE1("Alter table " + conset.compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.QCTestTrans Add De varchar(1)", conset.MainCon)
        conset.SKCREATE1("Alter table " + conset.compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.QCTestTrans Add DeStaff varchar(30)", conset.MainCon)
        conset.SKCREATE1("Alter table " + conset.compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.QCTestTrans Add DeDated smalldatetime", conset.MainCon)
        conset.SKCREATE1("Alter table " + conset.compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.QCTestTrans Add DeTime datetime", conset.MainCon)

        ' Branch is a bare int, independent of the per-branch BR columns added later from the
        ' branch table.
        conset.SKCREATE1("Alter table " + conset.compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.QCTestTrans Add Branch int", conset.MainCon)

        ' Transfered, TransferedDate and TransferedTime repeat the flag, smalldatetime and
        ' DateTime pattern.
        conset.SKCREATE1("Alter table " + conset.compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.QCTestTrans Add Transfered char(1)", conset.MainCon)
        conset.SKCREATE1("Alter table " + conset.compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.QCTestTrans Add TransferedDate smalldatetime", conset.MainCon)
        conset.SKCREATE1("Alter table " + conset.compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.QCTestTrans Add TransferedTime DateTime", conset.MainCon)

        ' TransferBranch is another int column with no declared link to the branch table.
        conset.SKCREATE1("Alter table " + conset.compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.QCTestTrans Add TransferBranch int", conset.MainCon)

        ' IntLineSet, RefNo, RecIssNo and YearControl form a group. Their A-prefixed counterparts
        ' below use identical types.
        conset.SKCREATE1("Alter table " + conset.compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.QCTestTrans Add IntLineSet int", conset.MainCon)
        ' Decimal(20,5) holds up to 15 integer digits and five decimals; RefNo, ARefNo, CusCode
        ' and TCusCode all use it.
        conset.SKCREATE1("Alter table " + conset.compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.QCTestTrans Add RefNo decimal(20,5)", conset.MainCon)
        conset.SKCREATE1("Alter table " + conset.compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.QCTestTrans Add RecIssNo int", conset.MainCon)
        ' Varchar(4) limits YearControl to four characters.
        conset.SKCREATE1("Alter table " + conset.compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.QCTestTrans Add YearControl Varchar(4)", conset.MainCon)

        ' Same types as the IntLineSet, RefNo, RecIssNo and YearControl group above, under
        ' A-prefixed names.
        conset.SKCREATE1("Alter table " + conset.compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.QCTestTrans Add AIntLineSet int", conset.MainCon)
        conset.SKCREATE1("Alter table " + conset.compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.QCTestTrans Add ARefNo decimal(20,5)", conset.MainCon)
        conset.SKCREATE1("Alter table " + conset.compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.QCTestTrans Add ARecIssNo int", conset.MainCon)
        conset.SKCREATE1("Alter table " + conset.compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.QCTestTrans Add AYearControl Varchar(4)", conset.MainCon)

        ' RecIss is char(1), a fixed-length single character, whereas Remarks allows up to 100
        ' characters.
        conset.SKCREATE1("Alter table " + conset.compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.QCTestTrans Add RecIss Char(1)", conset.MainCon)
        conset.SKCREATE1("Alter table " + conset.compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.QCTestTrans Add Remarks VarChar(100)", conset.MainCon)

        ' CusCode and TCusCode are decimal(20,5) rather than int, unlike ProCode and SubCode.
        conset.SKCREATE1("Alter table " + conset.compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.QCTestTrans Add CusCode decimal(20,5)", conset.MainCon)
        conset.SKCREATE1("Alter table " + conset.compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.QCTestTrans Add TCusCode decimal(20,5)", conset.MainCon)
        conset.SKCREATE1("Alter table " + conset.compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.QCTestTrans Add IntLineSet int", conset.MainCon)
        conset.SKCREATE1("Alter table " + conset.compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.QCTestTrans Add Free char(1)", conset.MainCon)

        conset.SKCREATE1("Alter table " + conset.compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.QCTestTrans Add InvoiceNo Varchar(20)", conset.MainCon)

        ' Remark1 is narrower than Remarks, at 30 characters against 100.
        conset.SKCREATE1("Alter table " + conset.compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.QCTestTrans Add Remark1 Varchar(30)", conset.MainCon)
        conset.SKCREATE1("Alter table " + conset.compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.QCTestTrans Add InvDate smalldatetime", conset.MainCon)
        ' Node_Id and BType both allow at most four characters.
        conset.SKCREATE1("Alter table " + conset.compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.QCTestTrans Add Node_Id Varchar(4)", conset.MainCon)
        conset.SKCREATE1("Alter table " + conset.compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.QCTestTrans Add BType Varchar(4)", conset.MainCon)
        ' Edi, EdiDated, EdiTime and ediStaff repeat the flag, smalldatetime, DateTime and
        ' staff-name pattern used for the Up and De columns.
        conset.SKCREATE1("Alter table " + conset.compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.QCTestTrans Add Edi varchar(1)", conset.MainCon)
        conset.SKCREATE1("Alter table " + conset.compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.QCTestTrans Add EdiDated smalldatetime", conset.MainCon)
        conset.SKCREATE1("Alter table " + conset.compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.QCTestTrans Add EdiTime DateTime", conset.MainCon)
        conset.SKCREATE1("Alter table " + conset.compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.QCTestTrans Add ediStaff varchar(50)", conset.MainCon)
        ' Bckup is a single fixed-length character column.
        conset.SKCREATE1("Alter table " + conset.compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.QCTestTrans Add Bckup char(1)", conset.MainCon)
        conset.SKCREATE1("Alter table " + conset.compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.QCTestTrans Add OrderNo varchar(20)", conset.MainCon)
        ' NoDaysReOrder is an int, so it holds whole numbers only.
        conset.SKCREATE1("Alter table " + conset.compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.QCTestTrans Add NoDaysReOrder int", conset.MainCon)
        conset.SKCREATE1("Alter table " + conset.compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.QCTestTrans Add DelReason varchar(100)", conset.MainCon)


        ' BigInt gives TmpRno a wider range than the int identity Rno, up to about 9.2 × 10^18.
        conset.SKCREATE1("Alter table " + conset.compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.QCTestTrans Add TmpRno BigInt", conset.MainCon)
        ' Varchar(5) bounds CashCountercode at five characters.
        conset.SKCREATE1("Alter table " + conset.compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.QCTestTrans Add CashCountercode Varchar(5)", conset.MainCon)

        ' rs1 is replaced with a fresh DataTable, so rows loaded by any earlier use of the field
        ' are not mixed into this loop.
        rs1 = New DataTable
        ' The branch query names no database, so it reads the branch table from whichever database
        ' MainCon is currently set to, not from the period database built above. The ORDER BY
        ' makes the BR columns get added in ascending branch-code order.
        ada1 = New SqlClient.SqlDataAdapter("Select * from branch Order by BranchCode", conset.MainCon)
        cmd1 = New SqlClient.SqlCommandBuilder(ada1)
        ' Fill opens and closes MainCon itself if it is closed, and loads every branch row into
        ' rs1.
        ada1.Fill(rs1)
        ' R is a form-level field, so it must be reset here before the loop walks rs1 from its
        ' first row.
        R = 0


        ' With no branch rows the loop body never runs and no BR columns are added. The remaining
        ' ALTERs below still run.
        While R < rs1.Rows.Count
            ' Appending "" to the field turns a DBNull into an empty string, which Val reads as 0.
            ' Val also returns 0 for text that does not start with a number. Rows whose BranchCode
            ' is null, non-numeric or zero are therefore skipped, so no BR0 column is ever
            ' requested.
            If Val(rs1.Rows(R)("BranchCode") & "") <> 0 Then
                ' The column name is "BR" followed by the numeric branch code; for example,
                ' BranchCode 12 produces the statement suffix "Add BR12 char(1)". Each nonzero
                ' branch thus gets its own one-character column, and branches added to the branch
                ' table later gain a column the next time this routine runs.
                conset.SKCREATE1("Alter table " + conset.compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.QCTestTrans Add BR" & Val(rs1.Rows(R)("BranchCode") & "") & " char(1)", conset.MainCon)
            End If
            ' R advances for every row, skipped or not, so the loop ends after rs1.Rows.Count
            ' passes.
            R = R + 1
        End While
        ' TestCode and the columns below are added after the branch loop. They therefore come
        ' after the BR columns in the table's column order when all of them are newly added in the
        ' same run.
        conset.SKCREATE1("Alter table " + conset.compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.QCTestTrans Add TestCode int", conset.MainCon)
        ' StdResult and TestResult share the same Varchar(50) type, so values written to one fit
        ' the other.
        conset.SKCREATE1("Alter table " + conset.compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.QCTestTrans Add StdResult Varchar(50)", conset.MainCon)
        conset.SKCREATE1("Alter table " + conset.compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.QCTestTrans Add TestResult Varchar(50)", conset.MainCon)
        ' IndentNo matches InvoiceNo and OrderNo at a 20-character limit.
        conset.SKCREATE1("Alter table " + conset.compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.QCTestTrans Add IndentNo Varchar(20)", conset.MainCon)

    End Sub


End Class
