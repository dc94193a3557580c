' Brings the JewelCustRecd table in a year-specific SQL Server database up to the column layout
' below, but only for a fixed set of company codes. The database name is built from compcode,
' StrData and the two-digit years of the from and to date pickers, and every statement rebuilds
' that same name on its own. The table is first created with an identity Rno, then each column is
' added by a separate ALTER statement passed to SKCREATE1 with MainCon. The same run can therefore
' serve a brand-new table and extend an old one, as long as a statement that fails because the
' table or column already exists does not stop the ones after it. Partway through, one flag column
' is added for each nonzero code read from the branch table.
Imports System.Data
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Partial Public Class FrmDataBaseUtilities
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works on whichever year the date pickers show at the moment of the call. The two labels are
    ''' filled before any SQL runs, so the user can see which database and table are being changed
    ''' while the long run of statements proceeds.
    ''' </summary>
    Private Sub JewelCustRecd()
        ' The test trims and upper-cases compcode, so a value such as " srika " also matches. The
        ' Then branch is empty, so a listed code falls through to the work below. Any other code
        ' leaves through the Else before any label is touched or any SQL is sent.
        If UCase(Trim(compcode)) = "SKSUN" Or UCase(Trim(compcode)) = "SRIKA" Or UCase(Trim(compcode)) = "SRR10" Or UCase(Trim(compcode)) = "SRR11" Or UCase(Trim(compcode)) = "SRILJ" Or UCase(Trim(compcode)) = "AAAAA" Or UCase(Trim(compcode)) = "BBBBB" Or UCase(Trim(compcode)) = "DDDDD" Then
        Else
            ' For companies outside the list nothing is created, and the status labels keep
            ' whatever text an earlier step left in them.
            Exit Sub
        End If
        ' The name uses the last two characters of each date formatted as dd/MMM/yy. These are
        ' always the yy digits, because yy ends the pattern, whatever the culture does to the
        ' separator or the month abbreviation; Len keeps this correct even when the month name has
        ' a different length. For example, 1 April 2023 formats as 01/Apr/23, which is 9
        ' characters long, and Mid from position 8 for 2 characters gives 23. Likewise 31 March
        ' 2024 gives 24, so the label reads compcode, then StrData, then 2324.
        LBLDATABASENAME.Text = Trim(compcode + StrData + Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2))
        ' Refresh repaints at once. The statements below run on the UI thread without returning to
        ' the message loop, so without these calls the form would show stale text until the method
        ' ends.
        LBLDATABASENAME.Refresh()
        Me.Refresh()
        ' This label is for display only. The SQL below spells JewelCustRecd out itself, so
        ' changing this text does not change the table that is altered.
        LblTableName.Text = "JewelCustRecd"
        LblTableName.Refresh()
        Me.Refresh()
        ' Each statement qualifies the table with a three-part name, database.Dbo.JewelCustRecd,
        ' so MainCon does not need to be connected to that year database. Because each statement
        ' rebuilds the prefix separately, changing the naming rule or the table name means editing
        ' every statement in the same way. A new table starts with only Rno, an identity that
        ' starts at 1 and steps by 1. When the table already exists, this Create fails.
        SKCREATE1("Create table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd (Rno int identity(1,1))", MainCon)
        ' CheckIdentity runs after the Create and before any other column is added. On a freshly
        ' created table, Rno is the only column at this point.
        CheckIdentity("Rno")
        ' This covers a table that existed without Rno. On a table just created above, Rno is
        ' already present and SQL Server rejects the duplicate column; a table can also hold only
        ' one identity column in any case.
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add Rno int identity(1,1)", MainCon)
        ' decimal(20,5) keeps 15 digits before the point and 5 after, so the largest value is
        ' 999999999999999.99999. RefNo, tagno, SalesMan and the delivery-slip and delivery
        ' reference numbers further down use the same type.
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add CusCode decimal(20,5)", MainCon)
        ' smalldatetime stores values to the minute and covers 1900-01-01 through 2079-06-06. A
        ' date outside that range cannot be written to Rdate or to any other smalldatetime column
        ' here.
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add Rdate smalldatetime", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add BillDate smalldatetime", MainCon)
        ' Billno is text of up to 20 characters rather than a number, so leading zeros and letters
        ' are kept as entered.
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add Billno Varchar(20)", MainCon)
        ' Decimal(9,2) allows 7 digits before the point, so the largest value is 9999999.99. Rate,
        ' GRate and Srate below have the same limit.
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add Bullion Decimal(9,2)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add Procode int", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add SubCode int", MainCon)
        ' Decimal(6,2) tops out at 9999.99, with two decimal places.
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add Purity Decimal(6,2)", MainCon)
        ' On a table that lacks Pieces, this Add creates it. On a table where Pieces already
        ' exists, the Add is rejected and the next statement does the work.
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add Pieces Decimal(15,3)", MainCon)
        ' This must come after the Add, so that on a fresh table the column exists to be altered.
        ' On an older table it converts an existing Pieces of another type to Decimal(15,3), which
        ' has 12 integer digits; the conversion fails if any stored value does not fit.
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Alter Column Pieces Decimal(15,3)", MainCon)
        ' Decimal(10,3) holds up to 9999999.999 with gram-style three decimals. LessWeight,
        ' NetWeight and PureWeight use the same precision, so values copied between them are not
        ' rounded.
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add Weight Decimal(10,3)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add LessWeight Decimal(10,3)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add NetWeight Decimal(10,3)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add PureWeight Decimal(10,3)", MainCon)
        ' Rate uses the same Decimal(9,2) limit as Bullion, 9999999.99.
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add Rate Decimal(9,2)", MainCon)
        ' Decimal(15,2) allows 13 integer digits, up to 9999999999999.99. Amount, StoneAmt,
        ' DiamondAmt and Total use the same type.
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add Others Decimal(15,2)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add Amount Decimal(15,2)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add UpDated smalldatetime", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add UpTime DateTime", MainCon)
        ' Edi is a one-character flag followed by its own date and time. Its staff column,
        ' ediStaff, is added further down.
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add Edi varchar(1)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add EdiDated smalldatetime", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add EdiTime DateTime", MainCon)
        ' De follows the same shape as Edi: a varchar(1) flag, then DeDated, DeTime and, later,
        ' deStaff.
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add De Varchar(1)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add DeDated smalldatetime", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add DeTime DateTime", MainCon)
        ' RefNo has the same decimal(20,5) type as CusCode, so either can hold the other's values
        ' without loss.
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add RefNo decimal(20,5)", MainCon)
        ' RecIssNo is a plain int, so it is limited to 2147483647 and holds no fraction.
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add RecIssNo int", MainCon)
        ' Varchar(4) limits YearControl to four characters; longer text is rejected on insert or
        ' update.
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add YearControl Varchar(4)", MainCon)
        ' Branch is stored as an int, in the same form as IssBranch and DeliveryBranch further
        ' down.
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add Branch int", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add RecIss varchar(1)", MainCon)
        ' The three staff columns, upStaff, ediStaff and deStaff, hold text of up to 50
        ' characters, unlike IStaff near the end, which is an int.
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add upStaff varchar(50)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add ediStaff varchar(50)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add deStaff varchar(50)", MainCon)
        ' Remarks accepts up to 100 characters, the same width as DelReason and DeliveryPlace
        ' below.
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add Remarks Varchar(100)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add AdjFlag Varchar(4)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add IssBranch int", MainCon)
        ' Node_Id and DeliveryNode_Id share varchar(4), and CashCountercode and
        ' DeliveryCashCountercode share varchar(5), so values can move between each pair without
        ' being cut off.
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add Node_Id Varchar(4)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add CashCountercode Varchar(5)", MainCon)
        ' SEstNo is an int, while EstNo near the end is a Bigint.
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add SEstNo int", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add SizeCode int", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add ProjectCode int", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add TagType int", MainCon)
        ' tagno is numeric, decimal(20,5). TagID and DealerTagID further down are varchar(20)
        ' text, so tag values with letters fit only there.
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add tagno decimal(20,5)", MainCon)
        ' char(1) always stores exactly one character, padding an empty string with a space,
        ' whereas the varchar(1) flags such as Edi keep an empty string as empty.
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add home char(1)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add PartlySales char(1)", MainCon)
        ' rateid is decimal(12,2), so it keeps two decimals and up to 10 integer digits.
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add rateid decimal(12,2)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add SalesMan decimal(20,5)", MainCon)
        ' Decimal(6,1) allows up to 99999.9, so piece counts can carry one decimal place.
        ' DiamondPcs has the same limit.
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add StonePcs Decimal(6,1)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add DiamondPcs Decimal(6,1)", MainCon)
        ' Decimal(9,3) tops out at 999999.999, which is narrower than the Decimal(10,3) used for
        ' Weight. DiamondWt has the same limit.
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add StoneWt Decimal(9,3)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add DiamondWt Decimal(9,3)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add EstDate smalldatetime", MainCon)
        ' StoneLine is an int, unlike the decimal stone and diamond figures around it.
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add StoneLine int", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add StoneAmt Decimal(15,2)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add DiamondAmt Decimal(15,2)", MainCon)
        ' Metal is a single varchar(1) character.
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add Metal Varchar(1)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add GRate Decimal(9,2)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add Srate Decimal(9,2)", MainCon)
        ' Total has the same Decimal(15,2) range as Amount.
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add Total Decimal(15,2)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add counter int", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add IntLineSet int", MainCon)
        ' Bckup is another char(1) flag, space-padded like home and PartlySales.
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add Bckup char(1)", MainCon)
        ' The DeliverySlip columns repeat the bill's shape: a varchar(20) number, a smalldatetime
        ' date, a decimal(20,5) reference, a varchar(4) year control and a bigint serial.
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add DeliverySlipBillNo varchar(20)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add DeliverySlipDate smalldatetime", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add DeliverySlipRefNo decimal(20,5)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add DeliverySlipYearControl varchar(4)", MainCon)
        ' bigint reaches 9223372036854775807, far above the int limit of 2147483647 used for
        ' RecIssNo.
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add DeliverySlipNo bigint", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add OrderNo varchar(20)", MainCon)
        ' The Delivery group mirrors the DeliverySlip group column for column. It then adds a
        ' char(1) Delivered flag and the usual date, time, staff, branch, node and counter fields.
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add DeliveryBillNo varchar(20)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add DeliveryDate smalldatetime", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add DeliveryRefNo decimal(20,5)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add DeliveryYearControl varchar(4)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add DeliveryNo bigint", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add Delivered char(1)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add DeliveryUpDated smalldatetime", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add DeliveryUpTime DateTime", MainCon)
        ' DeliveryUpStaff uses varchar(50), like the other staff-name columns.
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add DeliveryUpStaff Varchar(50)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add DeliveryBranch int", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add DeliveryNode_Id Varchar(4)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add DeliveryCashCountercode Varchar(5)", MainCon)
        ' TagID is text, alongside the numeric tagno added earlier.
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add TagID Varchar(20)", MainCon)
        ' TmpRno is BigInt, wider than the int Rno, so it can hold any Rno value.
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add TmpRno BigInt", MainCon)
        ' Transfered is a char(1) flag with its own smalldatetime date and DateTime time.
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add Transfered char(1)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add TransferedDate smalldatetime", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add TransferedTime DateTime", MainCon)
        ' A new DataTable replaces whatever rs1 held before. rs1, ada1, cmd1 and R are declared
        ' outside this method, so their earlier contents are lost here.
        rs1 = New DataTable
        ' The branch table name is unqualified, so the rows come from whatever database MainCon is
        ' currently using, not from the year database named above. The BR columns are added in the
        ' order this query returns the codes, which fixes their position in a new table.
        ada1 = New SqlClient.SqlDataAdapter("Select * from branch Order by BranchCode", MainCon)
        cmd1 = New SqlClient.SqlCommandBuilder(ada1)
        ' Fill loads every branch row in one call before any BR column is added. Branches added to
        ' the table after this point are not seen by this run.
        ada1.Fill(rs1)
        R = 0
        ' The loop runs from row 0 to Count - 1. An empty branch table skips the loop entirely,
        ' and no BR columns are added.
        Do While R <= rs1.Rows.Count - 1
            ' Appending "" turns a DBNull BranchCode into an empty string, which Val reads as 0.
            ' So null codes, zero codes and text that does not start with a digit are all skipped.
            If Val(rs1.Rows(R).Item("BranchCode") & "") <> 0 Then
                ' The column name is BR followed by the value Val returns. For example, BranchCode
                ' 3 gives BR3 char(1), and 03 also gives BR3 because Val drops leading zeros. Two
                ' rows with the same code therefore produce the same column name twice.
                SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add BR" & Val(rs1.Rows(R).Item("BranchCode") & "") & " char(1)", MainCon)
            End If
            ' R advances on every row, skipped ones included, so the loop always reaches the end
            ' of rs1.
            R = R + 1
        Loop
        ' These columns are added after the branch flags, so on a new table they come after the BR
        ' columns in column order. Their position therefore shifts with the number of branches.
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add DealerTagID Varchar(20)", MainCon)
        ' DueDate and DueTime form another date and time pair: smalldatetime to the minute,
        ' DateTime to a finer grain.
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add DueDate SmallDateTime", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add DueTime DateTime", MainCon)
        ' DelReason and DeliveryPlace each hold up to 100 characters, like Remarks.
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add DelReason varchar(100)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add DeliveryPlace varchar(100)", MainCon)
        ' EstNo is a Bigint, wider than the int SEstNo added earlier.
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add EstNo Bigint", MainCon)
        ' BillType has the same varchar(4) width as YearControl and AdjFlag.
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add BillType Varchar(4)", MainCon)
        ' IStaff is an int, so it holds a number rather than a name, unlike upStaff, ediStaff and
        ' deStaff.
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add IStaff int", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add IUPDated smalldatetime", MainCon)
        ' This is the last statement. Nothing here drops or reorders columns, so any column
        ' already in the table that is not listed above is left untouched.
        SKCREATE1("Alter table " & compcode & StrData & Mid$(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid$(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.JewelCustRecd Add IUptime DateTime", MainCon)
    End Sub

End Class
