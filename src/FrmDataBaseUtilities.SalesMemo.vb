' Creates and extends a SalesMemo table inside a per-period database whose name is built from
' compcode, StrData and the two-digit years of the form's From and To date pickers. The database
' name is shown on screen first, then one CREATE TABLE and a long run of single-column ALTER TABLE
' ... ADD statements go to SKCREATE1 over MainCon. Every statement names the table as
' Database.Dbo.SalesMemo, so the connection's current database does not have to be the target.
' Partway through, the branch table is read to add one flag column per non-zero branch code. Those
' per-branch columns therefore depend on branch data at run time, while all other columns are
' fixed.
Imports System.Data
Imports System.Math
Imports System.Data.SqlClient
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class FrmDataBaseUtilities
    Inherits System.Windows.Forms.Form
#Region "SalesMemo"
    ''' <summary>
    ''' Builds the SalesMemo schema one column at a time and depends on the form's date pickers and
    ''' the shared compcode, StrData, MainCon, rs1, ada1, cmd1 and R. The database-name expression
    ''' is rebuilt in every statement from the current picker values. Changing DtpFrDate or
    ''' DtpToDate while this runs would split the columns across two databases, so the pickers must
    ''' stay fixed for the whole call. Any change to the naming rule has to be made in every
    ''' statement, including the one inside the branch loop.
    ''' </summary>
    Private Sub SalesMemo()
        ' Mid(s, Len(s) - 1, 2) takes the last two characters of the formatted date, which are the
        ' "yy" year digits whatever separator the culture puts in place of "/". For example, From
        ' 01/Apr/23 and To 31/Mar/24 give "23" and "24", so the name is compcode & StrData &
        ' "2324". A range inside one year, such as 01/Jan/24 to 31/Dec/24, gives "2424".
        LBLDATABASENAME.Text = Trim(compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2))
        ' Refresh repaints the labels at once because the rest of the routine runs many database
        ' calls on the UI thread, and queued paint messages would otherwise not be handled until
        ' it returns.
        LBLDATABASENAME.Refresh()
        Me.Refresh()
        ' Names the table being built so the status labels show both the database and the table
        ' while the statements run.
        LblTableName.Text = "SalesMemo"
        LblTableName.Refresh()
        Me.Refresh()
        ' SQL Server needs at least one column in CREATE TABLE, so the table starts with only the
        ' identity column Rno, which begins at 1 and increases by 1 per inserted row. Every other
        ' column is added by a later statement in this routine.
        SKCREATE1("Create table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SalesMemo (Rno int identity(1,1))", MainCon)
        ' Each column gets its own ALTER statement instead of one combined ADD list. One statement
        ' covers exactly one column, so a column that cannot be added does not stop a separate
        ' statement from adding the next one.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SalesMemo Add SalManCode decimal(20,5)", MainCon)
        ' smalldatetime keeps values only to the minute and accepts dates from 1900 to 2079.
        ' Columns that need seconds, such as UpTime and EdiTime further down, use DateTime
        ' instead.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SalesMemo Add Rdate smalldatetime", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SalesMemo Add BillDate smalldatetime", MainCon)
        ' BillNo is text up to 20 characters, while FrBillNo and ToBillNo below are int. Any value
        ' copied between them must be numeric and fit in an int.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SalesMemo Add BillNo varchar(20)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SalesMemo Add FrBillNo int", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SalesMemo Add ToBillNo int", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SalesMemo Add ProCode int", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SalesMemo Add SubCode int", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SalesMemo Add RecIssNo int", MainCon)
        ' RefNo uses decimal(20,5), the same type as SalManCode and Party. Values moved between
        ' these columns keep up to five decimal places without rounding.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SalesMemo Add RefNo decimal(20,5)", MainCon)
        ' YearControl holds at most 4 characters. That is exactly the length of the two two-digit
        ' years used in the database name, for example "2324".
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SalesMemo Add YearControl Varchar(4)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SalesMemo Add Branch int", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SalesMemo Add Remarks Varchar(100)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SalesMemo Add Node_Id Varchar(4)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SalesMemo Add CashCountercode Varchar(5)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SalesMemo ADD Flag Varchar(4)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SalesMemo ADD BillType Varchar(4)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SalesMemo Add TransPort Decimal(20,5)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SalesMemo Add LRNO Varchar(30)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SalesMemo Add LRDate smalldatetime", MainCon)
        ' The quantity and money columns that follow use fixed precision. Pieces, SalesQty,
        ' IssueQty and ReturnQty keep 3 decimals. Rate, Amount, Tax, TaxPer, Discount and FinalAmt
        ' keep 2 decimals in 15 digits. Total is wider at 20 digits with 2 decimals.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SalesMemo Add No_Bags int", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SalesMemo Add Pieces decimal(15,3)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SalesMemo Add Rate decimal(15,2)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SalesMemo Add Amount decimal(15,2)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SalesMemo Add Tax decimal(15,2)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SalesMemo Add TaxPer decimal(15,2)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SalesMemo Add Total decimal(20,2)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SalesMemo Add Discount decimal(15,2)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SalesMemo Add FinalAmt decimal(15,2)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SalesMemo Add Locations Varchar(100)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SalesMemo Add Unit Varchar(10)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SalesMemo Add IntLineSet int", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SalesMemo Add ProjectCode int", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SalesMemo Add Party decimal(20,5)", MainCon)
        ' Each of the upStaff, Edi and De groups has a varchar(50) staff column, a smalldatetime
        ' date column and a DateTime time column. The Edi and De groups also have a one-character
        ' column before their date column. The Adjt group near the end has the same kind of date,
        ' time and staff columns.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SalesMemo Add upStaff varchar(50)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SalesMemo Add UpDated smalldatetime", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SalesMemo Add UpTime DateTime", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SalesMemo Add EdiStaff varchar(50)", MainCon)
        ' varchar(1) allows only a single character, so these columns can hold a one-letter marker
        ' and nothing longer.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SalesMemo Add Edi varchar(1)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SalesMemo Add EDIDated smalldatetime", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SalesMemo Add EdiTime DateTime", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SalesMemo Add deStaff varchar(50)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SalesMemo Add De varchar(1)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SalesMemo Add DeDated smalldatetime", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SalesMemo Add DeTime DateTime", MainCon)
        ' RecIss, Adjt and Transfered are char(1). Unlike varchar(1), char(1) pads a stored empty
        ' string to one space.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SalesMemo Add RecIss char(1)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SalesMemo Add Adjt char(1)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SalesMemo Add DelReason varchar(100)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SalesMemo Add Transfered char(1)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SalesMemo Add TransferedDate smalldatetime", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SalesMemo Add TransferedTime DateTime", MainCon)
        ' rs1, ada1, cmd1 and R are not declared in this routine. Assigning them here replaces
        ' whatever another routine of the class left in them, so code that uses them afterwards
        ' sees the branch table.
        rs1 = New DataTable
        ' Ordering by BranchCode fixes the order of the BR columns added below, so they appear in
        ' ascending code order after TransferedTime.
        ada1 = New SqlClient.SqlDataAdapter("Select * from branch Order by BranchCode", MainCon)
        ' The command builder makes the adapter's insert, update and delete commands from the
        ' SELECT. Only Fill is called in this routine, so those commands are prepared but not used
        ' here.
        cmd1 = New SqlClient.SqlCommandBuilder(ada1)
        ' Fill loads every branch row into rs1. An empty branch table leaves rs1 with zero rows,
        ' and then the loop adds no BR columns.
        ada1.Fill(rs1)
        ' R is the row index. The loop ends at rs1.Rows.Count, so indexes 0 to Count - 1 are
        ' visited once each.
        R = 0
        Do While R < rs1.Rows.Count
            ' Appending "" turns a DBNull BranchCode into an empty string, and Val returns 0 for
            ' that or for any text that does not start with a number. Such rows are skipped, and
            ' code 0 is skipped too, so no BR0 column is ever added.
            If Val(rs1.Rows(R).Item("BranchCode") & "") <> 0 Then
                ' The column name is "BR" followed by the numeric code, so BranchCode 7 adds BR7
                ' char(1). If two rows have the same code, the second ADD names a column that
                ' already exists, and SQL Server rejects it.
                SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SalesMemo Add BR" & Val(rs1.Rows(R).Item("BranchCode") & "") & " char(1)", MainCon)
            End If
            ' Without this increment the loop would keep running on the same row and never end.
            R = R + 1
        Loop
        ' The Adjt columns repeat several earlier column names with the Adjt prefix and mostly use
        ' the same types, for example BillNo varchar(20) and AdjtBillNo varchar(20), or Branch int
        ' and AdjtBranch int. Keep each pair's types in step when changing one side.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SalesMemo Add AdjtDated smalldatetime", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SalesMemo Add AdjtUpDated smalldatetime", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SalesMemo Add AdjtUpTime DateTime", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SalesMemo Add AdjtStaff varchar(50)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SalesMemo Add AdjtBillNo varchar(20)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SalesMemo Add AdjtRecIssNo int", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SalesMemo Add AdjtRefNo decimal(20,5)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SalesMemo Add AdjtYearControl Varchar(4)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SalesMemo Add AdjtBranch int", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SalesMemo Add AdjtRemarks Varchar(100)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SalesMemo Add AdjtNode_Id Varchar(4)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SalesMemo Add AdjtCashCountercode Varchar(5)", MainCon)
        ' EntryPoint is added after the branch loop, so in the table's column order it comes after
        ' every BR column and the Adjt group.
        SKCREATE1("Alter Table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SalesMemo Add EntryPoint Varchar(50)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SalesMemo Add TaxType Varchar(20)", MainCon)
        ' SalesQty, IssueQty and ReturnQty share decimal(15,3) with Pieces, so quantities compare
        ' at the same three-decimal scale.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SalesMemo Add SalesQty decimal(15,3)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SalesMemo Add IssueQty decimal(15,3)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SalesMemo Add ReturnQty decimal(15,3)", MainCon)
        ' CommPer and CommAmt use decimal(15,2) like TaxPer and Tax, keeping percentage and amount
        ' at two decimals.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SalesMemo Add CommPer decimal(15,2)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SalesMemo Add CommAmt decimal(15,2)", MainCon)
        ' ExPenses is the last column added, so it ends the table's column order. A new column
        ' added after this line would follow it, unless it is placed before the branch loop.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SalesMemo Add ExPenses decimal(15,2)", MainCon)
    End Sub
#End Region

End Class
