Imports DataFinishing.DataFinishingTableAdapters
Imports System.IO.Compression
Imports System.Data.SqlClient
Imports C1.Win.C1FlexGrid
Imports System.Management

Partial Public Class FrmDataBaseUtilities
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Makes sure the yearly company database holds EstJewelCustRecd with an Rno identity column,
    ''' every column listed below, and one char(1) flag column per nonzero branch code. Only the
    ''' company codes in the check below are handled; any other code leaves the database untouched.
    ''' Every statement goes through conset.MainCon with a three-part name. The connection only has
    ''' to reach the server holding the yearly database, not be opened on it.
    ''' </summary>
    Private Sub EstJewelCustRecd()

        ' The match ignores case and surrounding spaces, so " sksun " passes. To handle another
        ' company, its code has to be added to this list; this routine has no other switch.
        If UCase(Trim(compcode)) = "SKSUN" Or UCase(Trim(compcode)) = "SRIKA" Or UCase(Trim(compcode)) = "SRR10" Or UCase(Trim(compcode)) = "SRR11" Or UCase(Trim(compcode)) = "SRILJ" Or UCase(Trim(compcode)) = "AAAAA" Or UCase(Trim(compcode)) = "BBBBB" Or UCase(Trim(compcode)) = "DDDDD" Then

        Else
            ' When the code is not in the list, the routine leaves before either label is changed,
            ' so both labels keep whatever text an earlier step put there and no statement reaches
            ' the server.
            Exit Sub
        End If

        ' The yearly database name is the company code, then StrData, then the last two characters
        ' of each date formatted as dd/MMM/yy, which are its two-digit year. For example, a range
        ' from 01/Apr/24 to 31/Mar/25 gives compcode & StrData & "2425". Only the final two
        ' characters are used, so the length of the month name does not matter. The same
        ' expression is repeated in every statement below, so a change to the naming must be made
        ' in all of them.
        LBLDATABASENAME.Text = Trim(compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2))
        ' Refresh paints the label at once. The statements below run on the UI thread without
        ' letting the message loop run, so otherwise the screen would not show the database being
        ' worked on until the routine ends.
        LBLDATABASENAME.Refresh()
        ' Me.Refresh repaints the whole form as well as the label. Any other control changed
        ' before this call is redrawn at the same moment, so the screen matches the current step.
        Me.Refresh()

        ' The table label is set only once, because every statement below targets this one table.
        ' It keeps this text until something else changes it, even after the routine ends.
        LblTableName.Text = "EstJewelCustRecd"
        ' As with the database label, the table label is repainted at once, because the long run
        ' of server calls below gives the message loop no chance to paint it.
        LblTableName.Refresh()
        ' Repainting the form here as well means the database name and the table name appear
        ' together before the first statement is sent.
        Me.Refresh()

        ' The new table starts with only Rno, and every other column is added one by one
        ' afterwards. That way a fresh table and an older table missing some columns go through
        ' the same steps. Nothing checks first whether the table or a column exists. SQL Server
        ' rejects a duplicate table or column name, so a rerun depends on SKCREATE1 coping with
        ' that error.
        SKCREATE1("Create table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd (Rno int identity(1,1))", conset.MainCon)
        ' CheckIdentity receives only the column name. No table or database name is passed to it.
        ' It runs after the Create attempt and before the Alter that tries to add Rno, so it sees
        ' the table as the Create left it.
        CheckIdentity("Rno")

        ' This reaches a table that already existed without Rno. SQL Server allows one identity
        ' column per table and rejects a duplicate column name, so on a table that already has Rno
        ' this statement is refused.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add Rno int identity(1,1)", conset.MainCon)


        ' Each column is added in its own statement, as nullable and with no default. Rows already
        ' in the table read NULL in a newly added column. New columns go to the end of the table
        ' in the order written here, which is the order SELECT * returns them in.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add CusCode decimal(20,5)", conset.MainCon)
        ' smalldatetime covers 1900-01-01 through 2079-06-06, and a date outside that range is
        ' refused on insert. Seconds are rounded to the nearest minute, so a time of 10:15:30 is
        ' stored as 10:16.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add Rdate smalldatetime", conset.MainCon)
        ' BillDate has the same type and range as Rdate. The two columns are independent, because
        ' the schema has no constraint or computed link between them.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add BillDate smalldatetime", conset.MainCon)
        ' Billno is text, so a value such as "A0012" keeps its letters and leading zeros. It sorts
        ' as text, so "10" comes before "9". SQL Server normally rejects an insert longer than 20
        ' characters.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add Billno Varchar(20)", conset.MainCon)
        ' Decimal(9,2) holds at most 9,999,999.99. Rate, GRate and Srate share this bound.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add Bullion Decimal(9,2)", conset.MainCon)
        ' int ranges from -2,147,483,648 to 2,147,483,647, and the same bound holds for SubCode
        ' and the other int columns below.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add Procode int", conset.MainCon)
        ' SubCode has the same int type as Procode. Nothing in this schema makes the pair unique
        ' or ties it to another table.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add SubCode int", conset.MainCon)
        ' Decimal(6,2) allows at most 9,999.99.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add Purity Decimal(6,2)", conset.MainCon)
        ' When Pieces already exists, SQL Server refuses this Add as a duplicate name. The Alter
        ' Column that follows then sets the type on that existing column.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add Pieces Decimal(15,3)", conset.MainCon)
        ' Pieces is added and then altered to the same type. This brings a Pieces column that
        ' already existed with another type to Decimal(15,3). SQL Server refuses the change if a
        ' stored value does not convert or has more than 12 digits before the point. On a table
        ' where the Add just succeeded, this only restates the existing type.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Alter Column Pieces Decimal(15,3)", conset.MainCon)
        ' Weight, LessWeight, NetWeight and PureWeight are Decimal(10,3): seven digits before the
        ' point and three after, so at most 9,999,999.999.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add Weight Decimal(10,3)", conset.MainCon)
        ' LessWeight uses the same Decimal(10,3) bound as Weight. A value with more than three
        ' decimals is rounded when converted, so 1.2345 is stored as 1.235.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add LessWeight Decimal(10,3)", conset.MainCon)
        ' NetWeight is a plain stored column. The table has no computed column or check that makes
        ' it equal Weight minus LessWeight, so the value is whatever the writer stores.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add NetWeight Decimal(10,3)", conset.MainCon)
        ' PureWeight is also stored directly. Nothing here derives it from NetWeight and Purity.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add PureWeight Decimal(10,3)", conset.MainCon)
        ' Rate is added after the four weight columns. On a freshly created table, it therefore
        ' follows them in SELECT * order.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add Rate Decimal(9,2)", conset.MainCon)
        ' Decimal(15,2) holds up to 9,999,999,999,999.99. Amount, StoneAmt, DiamondAmt and Total
        ' use the same type.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add Others Decimal(15,2)", conset.MainCon)
        ' Amount is rounded to two places on conversion, so 10.456 is stored as 10.46. A value
        ' past the Decimal(15,2) bound raises an arithmetic overflow instead.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add Amount Decimal(15,2)", conset.MainCon)
        ' smalldatetime keeps only whole minutes. The DateTime column next to it keeps seconds and
        ' fractions of a second.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add UpDated smalldatetime", conset.MainCon)
        ' datetime covers 1753-01-01 through 9999-12-31 and stores time in steps of about 1/300
        ' second. For example, 10:15:30.001 is stored as .000 and 10:15:30.005 as .007.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add UpTime DateTime", conset.MainCon)
        ' Edi holds at most one character. Because it is varchar, an empty string stays empty and
        ' is distinct from NULL, unlike the char(1) columns added later.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add Edi varchar(1)", conset.MainCon)
        ' EdiDated and EdiTime follow the same date-plus-datetime pairing as UpDated and UpTime.
        ' The two are separate columns, so each is set on its own.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add EdiDated smalldatetime", conset.MainCon)
        ' EdiTime is datetime, so it keeps the seconds that EdiDated rounds away.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add EdiTime DateTime", conset.MainCon)
        ' De, DeDated and DeTime repeat the one-character flag, date and time pattern used for
        ' Edi.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add De Varchar(1)", conset.MainCon)
        ' DeDated has the smalldatetime range of 1900 to 2079, like the other Dated columns.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add DeDated smalldatetime", conset.MainCon)
        ' DeTime completes the De triple. As with every column here, an existing row reads NULL
        ' until it is written.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add DeTime DateTime", conset.MainCon)
        ' decimal(20,5) leaves 15 digits before the point and five after. CusCode, tagno, SalesMan
        ' and the delivery reference numbers use the same type.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add RefNo decimal(20,5)", conset.MainCon)
        ' RecIssNo is int, unlike RefNo just above, which is decimal(20,5). The two numbers
        ' therefore have different ranges and can hold fractions differently.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add RecIssNo int", conset.MainCon)
        ' YearControl takes at most four characters. A string as long as the four-digit year
        ' suffix of the database name, such as "2425", fits exactly, and a fifth character is
        ' normally rejected.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add YearControl Varchar(4)", conset.MainCon)
        ' Branch stores a branch as an int value. The per-branch flag columns added in the loop
        ' further down are named from BranchCode instead.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add Branch int", conset.MainCon)
        ' RecIss is a one-character varchar flag with the same empty-versus-NULL behaviour as Edi
        ' and De.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add RecIss varchar(1)", conset.MainCon)
        ' upStaff, ediStaff and deStaff each hold up to 50 characters of text, one for each of the
        ' Up, Edi and De groups.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add upStaff varchar(50)", conset.MainCon)
        ' ediStaff matches the Edi group, and like upStaff it is text rather than a number.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add ediStaff varchar(50)", conset.MainCon)
        ' deStaff goes with the De flag and its DeDated and DeTime columns.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add deStaff varchar(50)", conset.MainCon)
        ' Remarks holds up to 100 characters. SQL Server normally refuses a longer insert rather
        ' than cutting it short.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add Remarks Varchar(100)", conset.MainCon)
        ' AdjFlag holds up to four characters, so it can carry more than a single-letter flag.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add AdjFlag Varchar(4)", conset.MainCon)
        ' IssBranch is an int like Branch, so both take a branch number in the same range.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add IssBranch int", conset.MainCon)
        ' Node_Id holds up to four characters of text. DeliveryNode_Id, added later, uses the same
        ' size.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add Node_Id Varchar(4)", conset.MainCon)
        ' CashCountercode is five characters of text, matched later by DeliveryCashCountercode.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add CashCountercode Varchar(5)", conset.MainCon)
        ' SEstNo is int, while EstNo, added near the end, is bigint. Values above 2,147,483,647
        ' fit only in EstNo.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add SEstNo int", conset.MainCon)
        ' SizeCode, ProjectCode and TagType are plain nullable ints with no reference to another
        ' table.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add SizeCode int", conset.MainCon)
        ' ProjectCode follows the same int pattern as SizeCode.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add ProjectCode int", conset.MainCon)
        ' TagType is the last of the three int code columns.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add TagType int", conset.MainCon)
        ' tagno is numeric decimal(20,5), while TagID and DealerTagID, added later, are
        ' varchar(20). A tag number and a tag id therefore compare differently: numerically for
        ' tagno and as text for the other two.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add tagno decimal(20,5)", conset.MainCon)
        ' home is char(1), so an empty string written to it is stored padded to a single space.
        ' The varchar(1) flags keep an empty string empty.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add home char(1)", conset.MainCon)
        ' PartlySales uses the same padded char(1) type as home.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add PartlySales char(1)", conset.MainCon)
        ' rateid is decimal(12,2), which allows ten digits before the point, up to
        ' 9,999,999,999.99.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add rateid decimal(12,2)", conset.MainCon)
        ' SalesMan is numeric, while upStaff and the other staff names are varchar(50) and IStaff
        ' is int. The same kind of person reference is therefore stored in three different types.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add SalesMan decimal(20,5)", conset.MainCon)
        ' Decimal(6,1) counts up to 99,999.9, for DiamondPcs as well.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add StonePcs Decimal(6,1)", conset.MainCon)
        ' DiamondPcs shares the Decimal(6,1) bound with StonePcs, so a count such as 12.5 is
        ' stored as it is.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add DiamondPcs Decimal(6,1)", conset.MainCon)
        ' Decimal(9,3) holds up to 999,999.999, for DiamondWt as well.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add StoneWt Decimal(9,3)", conset.MainCon)
        ' DiamondWt pairs with StoneWt under the same Decimal(9,3) bound.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add DiamondWt Decimal(9,3)", conset.MainCon)
        ' EstDate is smalldatetime, so it also drops seconds and is limited to the years 1900
        ' through 2079.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add EstDate smalldatetime", conset.MainCon)
        ' StoneLine is an int with no identity or default, so it stays NULL unless a value is
        ' written.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add StoneLine int", conset.MainCon)
        ' StoneAmt is added before DiamondAmt and uses the same bound as Amount.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add StoneAmt Decimal(15,2)", conset.MainCon)
        ' DiamondAmt is stored on its own. Nothing in the schema adds it into Total.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add DiamondAmt Decimal(15,2)", conset.MainCon)
        ' Metal is a one-character varchar flag, so an empty string and NULL stay distinct.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add Metal Varchar(1)", conset.MainCon)
        ' GRate and Srate share the Decimal(9,2) bound of Rate.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add GRate Decimal(9,2)", conset.MainCon)
        ' Srate is placed after GRate. On a new table, SELECT * returns them in that order.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add Srate Decimal(9,2)", conset.MainCon)
        ' Total is a stored column, not a computed one. The table keeps no rule tying it to
        ' Amount, StoneAmt, DiamondAmt or Others.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add Total Decimal(15,2)", conset.MainCon)
        ' counter is a plain int column with no identity, unlike Rno.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add counter int", conset.MainCon)
        ' IntLineSet is another nullable int with no default.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add IntLineSet int", conset.MainCon)
        ' Bckup is char(1) and pads like home and PartlySales.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add Bckup char(1)", conset.MainCon)
        ' DeliverySlipBillNo, DeliverySlipRefNo, DeliverySlipYearControl and DeliverySlipNo use
        ' the same types as Billno, RefNo and YearControl, with a bigint number. A value that fits
        ' the first set also fits these.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add DeliverySlipBillNo varchar(20)", conset.MainCon)
        ' DeliverySlipDate has the smalldatetime range and minute rounding of BillDate.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add DeliverySlipDate smalldatetime", conset.MainCon)
        ' DeliverySlipRefNo uses the same decimal(20,5) type as RefNo.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add DeliverySlipRefNo decimal(20,5)", conset.MainCon)
        ' DeliverySlipYearControl has the same four-character limit as YearControl.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add DeliverySlipYearControl varchar(4)", conset.MainCon)
        ' bigint reaches 9,223,372,036,854,775,807, well past the int limit of RecIssNo and
        ' SEstNo.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add DeliverySlipNo bigint", conset.MainCon)

        ' OrderNo is text of up to 20 characters, the same size as Billno.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add OrderNo varchar(20)", conset.MainCon)
        ' DeliveryBillNo, DeliveryDate, DeliveryRefNo, DeliveryYearControl and DeliveryNo repeat
        ' the DeliverySlip set column for column.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add DeliveryBillNo varchar(20)", conset.MainCon)
        ' DeliveryDate is smalldatetime, so a delivery time with seconds is rounded to the minute
        ' here.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add DeliveryDate smalldatetime", conset.MainCon)
        ' DeliveryRefNo has the decimal(20,5) bound shared with RefNo and DeliverySlipRefNo.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add DeliveryRefNo decimal(20,5)", conset.MainCon)
        ' DeliveryYearControl holds at most four characters, like the other YearControl columns.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add DeliveryYearControl varchar(4)", conset.MainCon)
        ' DeliveryNo is bigint, like DeliverySlipNo.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add DeliveryNo bigint", conset.MainCon)

        ' Delivered is char(1), so it pads an empty string to a space, unlike the varchar(1) flags
        ' Edi and De.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add Delivered char(1)", conset.MainCon)
        ' DeliveryUpDated and DeliveryUpTime mirror the UpDated and UpTime pair: minutes in the
        ' first and sub-second time in the second.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add DeliveryUpDated smalldatetime", conset.MainCon)
        ' DeliveryUpTime keeps seconds, which DeliveryUpDated rounds away.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add DeliveryUpTime DateTime", conset.MainCon)
        ' DeliveryUpStaff has the 50-character limit of upStaff.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add DeliveryUpStaff Varchar(50)", conset.MainCon)
        ' DeliveryBranch is an int, like Branch and IssBranch.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add DeliveryBranch int", conset.MainCon)
        ' DeliveryNode_Id has the same four-character limit as Node_Id.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add DeliveryNode_Id Varchar(4)", conset.MainCon)
        ' DeliveryCashCountercode has the same five-character limit as CashCountercode.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add DeliveryCashCountercode Varchar(5)", conset.MainCon)
        ' TagID is text, so a value such as "007" keeps its zeros, which the numeric tagno column
        ' would drop.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add TagID Varchar(20)", conset.MainCon)
        ' BigInt covers every value an int column such as Rno can hold, so any Rno value would fit
        ' in TmpRno.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add TmpRno BigInt", conset.MainCon)
        ' Transfered, TransferedDate and TransferedTime form one more flag, date and time triple.
        ' Here the flag is char(1) rather than varchar(1).
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add Transfered char(1)", conset.MainCon)
        ' TransferedDate has the smalldatetime range of 1900 to 2079.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add TransferedDate smalldatetime", conset.MainCon)
        ' TransferedTime is datetime and is the last fixed column before the branch flags.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add TransferedTime DateTime", conset.MainCon)

        ' rs1, ada1, cmd1 and R are not declared here. They are replaced by this routine, so
        ' whatever they held before is gone after the call.
        rs1 = New DataTable
        ' The branch query has no database prefix. It therefore reads the branch table from the
        ' database conset.MainCon is open on, not from the yearly database named above. Ordering
        ' by BranchCode adds the flag columns in ascending code order.
        ada1 = New SqlClient.SqlDataAdapter("Select * from branch Order by BranchCode", conset.MainCon)
        ' SqlCommandBuilder attaches to ada1 and can build insert, update and delete commands from
        ' the Select * query. This routine only reads the branch rows through the adapter.
        cmd1 = New SqlClient.SqlCommandBuilder(ada1)
        ' Fill opens conset.MainCon if it is closed and returns it to its earlier state
        ' afterwards. Every branch row is loaded into rs1 before the loop starts. If the branch
        ' table has no BranchCode column, the Item lookup in the loop fails.
        ada1.Fill(rs1)


        ' An empty branch table adds no BR columns.
        For R = 0 To rs1.Rows.Count - 1

            ' Appending "" turns a NULL BranchCode into an empty string, which Val reads as 0.
            ' Null and zero codes therefore both get no column. Val reads only the leading number,
            ' so "12A" counts as 12.
            If Val(rs1.Rows(R).Item("BranchCode") & "") <> 0 Then
                ' For example, BranchCode 3 gives a column named BR3. Two rows with the same code
                ' give the same name, and SQL Server rejects the second Add.
                SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add BR" & Val(rs1.Rows(R).Item("BranchCode") & "") & " char(1)", conset.MainCon)
            End If
        Next

        ' On a table created in this run, this column and the ones below come after the BR
        ' columns. The column order therefore differs between companies with different branch
        ' lists.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add DealerTagID Varchar(20)", conset.MainCon)


        ' DueDate and DueTime are another date-plus-datetime pair. They come after the BR columns,
        ' so on a new table their position depends on the number of branches.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add DueDate SmallDateTime", conset.MainCon)
        ' DueTime keeps seconds and fractions, while DueDate rounds to the minute.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add DueTime DateTime", conset.MainCon)

        ' DelReason holds up to 100 characters, like Remarks.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add DelReason varchar(100)", conset.MainCon)
        ' DeliveryPlace has the same 100-character limit.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add DeliveryPlace varchar(100)", conset.MainCon)
        ' EstNo is bigint, so it can exceed the int range of SEstNo.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add EstNo Bigint", conset.MainCon)

        ' BillType takes up to four characters, the same size as AdjFlag and YearControl.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add BillType Varchar(4)", conset.MainCon)

        ' IStaff is an int, unlike the varchar(50) staff columns. A staff number stored here
        ' cannot hold the names those columns take.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add IStaff int", conset.MainCon)
        ' IUPDated and IUptime mirror UpDated and UpTime for the IStaff group, with minute
        ' rounding in the first column.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add IUPDated smalldatetime", conset.MainCon)
        ' IUptime is the last column added. On a freshly created table it is therefore the final
        ' column returned by SELECT *.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecd Add IUptime DateTime", conset.MainCon)

    End Sub


End Class
