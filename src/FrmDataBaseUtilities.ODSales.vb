' Builds the ODSales table inside a database whose name is made from compcode, StrData and the
' two-digit years of the from and to date pickers. The method creates the table with only an
' identity column. It then adds every other column through its own ALTER TABLE statement, sent
' through SKCREATE1 on MainCon, so the order of the statements fixes the column order. Partway
' through, it reads the branch table and adds one single-character column for each nonzero branch
' code. Two labels are updated and repainted first so the user can see which database and table
' are being built.
Imports System.Data.SqlClient

Partial Public Class FrmDataBaseUtilities
    Inherits Form

    ''' <summary>
    ''' Runs on the calling thread and returns nothing. Its inputs are compcode, StrData, the two
    ''' date pickers, the shared connection MainCon and the branch table. Its outputs are the two
    ''' label texts and the DDL strings handed to SKCREATE1.
    ''' </summary>
    Private Sub ODSales()
        ' The database name is compcode, then StrData, then the last two characters of each date
        ' formatted as dd/MMM/yy. Mid starting at Len minus 1 for two characters takes the final
        ' two characters, which the pattern makes the two-digit year whatever the month
        ' abbreviation's length. For a nine-character result, Len is 9 and the start is 8, so
        ' positions 8 and 9 are taken. Year digits ab from the first picker and cd from the second
        ' append abcd.
        LBLDATABASENAME.Text = Trim(compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2))
        ' Refresh repaints the label at once. Without it and the form refresh below, the new text
        ' would not show until the long run of synchronous statements finishes and the message
        ' loop resumes.
        LBLDATABASENAME.Refresh()
        Me.Refresh()
        ' This is display text only; the table name used in the SQL below is written separately in
        ' each statement.
        LblTableName.Text = "ODSales"
        LblTableName.Refresh()
        Me.Refresh()
        ' The three-part name database.Dbo.ODSales puts the table in the database shown on the
        ' label, whichever database MainCon is currently using. The table starts with only Rno, an
        ' identity that begins at 1 and grows by 1 per inserted row. The prefix expression is
        ' repeated word for word in every statement below and on the label line. If the naming
        ' rule changes, every copy must change together, or columns will be sent to a different
        ' database from the one named here.
        SKCREATE1("Create table " + compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.ODSales (Rno int identity(1,1))", MainCon)
        ' From here each column is appended by its own ALTER TABLE ADD. SQL Server places an added
        ' column after the existing ones, so the sequence of these statements is the column order
        ' that SELECT * returns.
        SKCREATE1("Alter table " + compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.ODSales Add SalManCode decimal(20,5)", MainCon)
        ' Rdate and BillDate use smalldatetime, which keeps time only to the minute, unlike the
        ' DateTime columns added later for the time fields.
        SKCREATE1("Alter table " + compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.ODSales Add Rdate smalldatetime", MainCon)
        SKCREATE1("Alter table " + compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.ODSales Add BillDate smalldatetime", MainCon)
        ' BillNo is text of up to 20 characters, while FrBillNo and ToBillNo below are int.
        ' Comparing BillNo with them makes SQL Server convert the text to int, which fails for a
        ' value holding non-digits.
        SKCREATE1("Alter table " + compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.ODSales Add BillNo varchar(20)", MainCon)
        SKCREATE1("Alter table " + compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.ODSales Add FrBillNo int", MainCon)
        SKCREATE1("Alter table " + compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.ODSales Add ToBillNo int", MainCon)
        SKCREATE1("Alter table " + compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.ODSales Add ProCode int", MainCon)
        SKCREATE1("Alter table " + compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.ODSales Add SubCode int", MainCon)
        SKCREATE1("Alter table " + compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.ODSales Add RecIssNo int", MainCon)
        ' RefNo, like SalManCode, TransPort and Party, is decimal(20,5): up to 15 digits before
        ' the point and 5 after.
        SKCREATE1("Alter table " + compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.ODSales Add RefNo decimal(20,5)", MainCon)
        ' YearControl here and Node_Id, Flag and BillType below are each limited to four
        ' characters.
        SKCREATE1("Alter table " + compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.ODSales Add YearControl Varchar(4)", MainCon)
        SKCREATE1("Alter table " + compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.ODSales Add Branch int", MainCon)
        SKCREATE1("Alter table " + compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.ODSales Add Remarks Varchar(100)", MainCon)
        SKCREATE1("Alter table " + compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.ODSales Add Node_Id Varchar(4)", MainCon)
        SKCREATE1("Alter table " + compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.ODSales Add CashCountercode Varchar(5)", MainCon)
        ' Keyword case does not matter in T-SQL, so ADD here behaves the same as Add in the other
        ' statements.
        SKCREATE1("Alter table " + compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.ODSales ADD Flag Varchar(4)", MainCon)
        SKCREATE1("Alter table " + compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.ODSales ADD BillType Varchar(4)", MainCon)
        SKCREATE1("Alter table " + compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.ODSales Add TransPort Decimal(20,5)", MainCon)
        SKCREATE1("Alter table " + compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.ODSales Add LRNO Varchar(30)", MainCon)
        SKCREATE1("Alter table " + compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.ODSales Add LRDate smalldatetime", MainCon)
        SKCREATE1("Alter table " + compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.ODSales Add No_Bags int", MainCon)
        ' Pieces keeps three decimal places; decimal(15,3) allows 12 digits before the point.
        SKCREATE1("Alter table " + compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.ODSales Add Pieces decimal(15,3)", MainCon)
        ' Rate, Amount, Tax, TaxPer, Discount and FinalAmt are decimal(15,2), holding at most 13
        ' integer digits, so the largest storable value is 9999999999999.99. Total is
        ' decimal(20,2) and can hold 18 integer digits.
        SKCREATE1("Alter table " + compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.ODSales Add Rate decimal(15,2)", MainCon)
        SKCREATE1("Alter table " + compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.ODSales Add Amount decimal(15,2)", MainCon)
        SKCREATE1("Alter table " + compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.ODSales Add Tax decimal(15,2)", MainCon)
        SKCREATE1("Alter table " + compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.ODSales Add TaxPer decimal(15,2)", MainCon)
        SKCREATE1("Alter table " + compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.ODSales Add Total decimal(20,2)", MainCon)
        SKCREATE1("Alter table " + compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.ODSales Add Discount decimal(15,2)", MainCon)
        SKCREATE1("Alter table " + compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.ODSales Add FinalAmt decimal(15,2)", MainCon)
        SKCREATE1("Alter table " + compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.ODSales Add Locations Varchar(100)", MainCon)
        SKCREATE1("Alter table " + compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.ODSales Add Unit Varchar(10)", MainCon)
        SKCREATE1("Alter table " + compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.ODSales Add IntLineSet int", MainCon)
        SKCREATE1("Alter table " + compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.ODSales Add ProjectCode int", MainCon)
        SKCREATE1("Alter table " + compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.ODSales Add Party decimal(20,5)", MainCon)
        ' upStaff, UpDated and UpTime form a trio: a 50-character staff name, a minute-precision
        ' smalldatetime and a full DateTime. The Edi, De and Adjt groups below repeat these staff,
        ' date and time shapes, and the Transfered group pairs a smalldatetime with a DateTime the
        ' same way.
        SKCREATE1("Alter table " + compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.ODSales Add upStaff varchar(50)", MainCon)
        SKCREATE1("Alter table " + compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.ODSales Add UpDated smalldatetime", MainCon)
        SKCREATE1("Alter table " + compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.ODSales Add UpTime DateTime", MainCon)
        SKCREATE1("Alter table " + compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.ODSales Add EdiStaff varchar(50)", MainCon)
        ' Edi is a one-character varchar, while RecIss, Adjt and Transfered further down are
        ' char(1). A char(1) value that is not null always holds exactly one character, padded if
        ' needed, whereas a varchar(1) can also hold an empty string.
        SKCREATE1("Alter table " + compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.ODSales Add Edi varchar(1)", MainCon)
        SKCREATE1("Alter table " + compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.ODSales Add EDIDated smalldatetime", MainCon)
        SKCREATE1("Alter table " + compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.ODSales Add EdiTime DateTime", MainCon)
        SKCREATE1("Alter table " + compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.ODSales Add deStaff varchar(50)", MainCon)
        ' De has the same shape as Edi: a one-character varchar alongside its own staff, date and
        ' time columns.
        SKCREATE1("Alter table " + compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.ODSales Add De varchar(1)", MainCon)
        SKCREATE1("Alter table " + compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.ODSales Add DeDated smalldatetime", MainCon)
        SKCREATE1("Alter table " + compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.ODSales Add DeTime DateTime", MainCon)
        SKCREATE1("Alter table " + compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.ODSales Add RecIss char(1)", MainCon)
        SKCREATE1("Alter table " + compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.ODSales Add Adjt char(1)", MainCon)
        ' DelReason allows up to 100 characters, the same width as Remarks and Locations.
        SKCREATE1("Alter table " + compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.ODSales Add DelReason varchar(100)", MainCon)
        SKCREATE1("Alter table " + compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.ODSales Add Transfered char(1)", MainCon)
        SKCREATE1("Alter table " + compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.ODSales Add TransferedDate smalldatetime", MainCon)
        SKCREATE1("Alter table " + compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.ODSales Add TransferedTime DateTime", MainCon)
        ' A new DataTable is assigned before filling because Fill adds rows to whatever table it
        ' is given. Reusing the earlier contents of rs1 would mix old rows into the branch loop.
        rs1 = New DataTable
        ' Ordering by BranchCode puts the BR columns into the table in ascending code order. The
        ' adapter and command builder are stored in the shared fields ada1 and cmd1, replacing
        ' whatever they held before.
        ada1 = New SqlClient.SqlDataAdapter("Select * from branch Order by BranchCode", MainCon)
        cmd1 = New SqlClient.SqlCommandBuilder(ada1)
        ' Fill opens MainCon if it is closed and closes it again afterwards; an already open
        ' connection is left open.
        ada1.Fill(rs1)
        ' An empty branch table skips the loop, so no BR columns are added.
        For R = 0 To rs1.Rows.Count - 1
            ' Appending an empty string turns a DBNull BranchCode into an empty string, which Val
            ' reads as 0, so null codes are skipped along with a code of 0. Val reads leading
            ' digits only, so 7X gives 7 and passes, while X7 gives 0 and is skipped.
            If Val(rs1.Rows(R)("BranchCode") & "") <> 0 Then
                ' The column name is BR followed by the numeric code, so a BranchCode of 12 adds
                ' BR12 as a char(1) column. CStr of the whole-number Double from Val has no
                ' decimal point. Two rows with the same code would ask SQL Server to add a column
                ' name that already exists, which it rejects.
                SKCREATE1("Alter table " + compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.ODSales Add BR" + CStr(Val(rs1.Rows(R)("BranchCode") & "")) + " char(1)", MainCon)
            End If
        Next
        ' These statements run after the loop, so the BR columns sit between TransferedTime and
        ' the Adjt group in the column order.
        SKCREATE1("Alter table " + compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.ODSales Add AdjtDated smalldatetime", MainCon)
        SKCREATE1("Alter table " + compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.ODSales Add AdjtUpDated smalldatetime", MainCon)
        SKCREATE1("Alter table " + compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.ODSales Add AdjtUpTime DateTime", MainCon)
        SKCREATE1("Alter table " + compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.ODSales Add AdjtStaff varchar(50)", MainCon)
        ' The Adjt columns repeat the types of their unprefixed counterparts: AdjtBillNo is
        ' varchar(20) like BillNo, AdjtRecIssNo is int like RecIssNo, and AdjtRefNo is
        ' decimal(20,5) like RefNo.
        SKCREATE1("Alter table " + compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.ODSales Add AdjtBillNo varchar(20)", MainCon)
        SKCREATE1("Alter table " + compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.ODSales Add AdjtRecIssNo int", MainCon)
        SKCREATE1("Alter table " + compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.ODSales Add AdjtRefNo decimal(20,5)", MainCon)
        SKCREATE1("Alter table " + compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.ODSales Add AdjtYearControl Varchar(4)", MainCon)
        ' AdjtBranch is a single int column, separate from the per-branch BR columns added in the
        ' loop.
        SKCREATE1("Alter table " + compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.ODSales Add AdjtBranch int", MainCon)
        SKCREATE1("Alter table " + compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.ODSales Add AdjtRemarks Varchar(100)", MainCon)
        SKCREATE1("Alter table " + compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.ODSales Add AdjtNode_Id Varchar(4)", MainCon)
        ' This is the last column added; the method ends once this statement has been passed to
        ' SKCREATE1, without reading the table back.
        SKCREATE1("Alter table " + compcode + StrData + Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) + Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) + ".Dbo.ODSales Add AdjtCashCountercode Varchar(5)", MainCon)
    End Sub

End Class
