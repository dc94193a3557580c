' Brings a per-year copy of the EstJewelCustRecdTmp table up to a fixed set of columns. It does
' this only for eight listed company codes. It derives a database name from compCode, strData and
' the two-digit years of the From and To date pickers, and shows that name and the table name on
' the form. It then sends one CREATE TABLE and a long run of ALTER TABLE statements through
' SKCREATE1 on MainCon. Every statement addresses the table by a three-part name, so the changes
' land in the derived database rather than in MainCon's current one. Partway through, it reads the
' branch table and adds one flag column for each non-zero branch code. The routine depends on
' form-level state set elsewhere (compCode, strData, the two pickers, MainCon, and the shared rs1,
' Ada1, Cmd1 and R) and reports progress only through the two labels.
Imports System.Data.SqlClient
Partial Public Class FrmDataBaseUtilities
   Inherits Form

   ''' <summary>
   ''' Runs synchronously on the calling thread, so the label refreshes are the only feedback while
   ''' the statements run. A second call re-sends the same CREATE and ADD statements against a table
   ''' and columns that already exist. How repeat runs behave therefore depends on how SKCREATE1
   ''' handles a statement the server rejects.
   ''' </summary>
   Private Sub EstJewelCustRecdTmp()
      ' compCode is trimmed and upper-cased before each of the eight comparisons, so a code
      ' entered in lower case or with surrounding spaces still matches. The empty Then branch
      ' means a match simply falls through to the work below.
      If UCase(Trim(compCode)) = "SKSUN" Or UCase(Trim(compCode)) = "SRIKA" Or UCase(Trim(compCode)) = "SRR10" Or UCase(Trim(compCode)) = "SRR11" Or UCase(Trim(compCode)) = "SRILJ" Or UCase(Trim(compCode)) = "AAAAA" Or UCase(Trim(compCode)) = "BBBBB" Or UCase(Trim(compCode)) = "DDDDD" Then
      Else
         ' Any other company code leaves before the labels change or any statement is sent, so no
         ' database is named on screen or touched.
         Exit Sub
      End If

      ' Format with dd/MMM/yy always ends in the two-digit year. Mid starting at Len - 1 for two
      ' characters takes exactly those last two characters, whatever the length of the month
      ' abbreviation. For example, a From year ending in 23 and a To year ending in 24 give the
      ' suffix 2324, so the label reads compCode, then strData, then 2324. This same expression is
      ' repeated in every statement below and must stay identical in all of them.
      LBLDATABASENAME.Text = Trim(compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2))
      ' Without an explicit Refresh, the new text would not paint until the routine returned,
      ' because all the statements below run on the UI thread.
      LBLDATABASENAME.Refresh()
      Me.Refresh()
      ' The table name here is a literal and must match the name used in every statement.
      ' Otherwise the form would show one table while another is altered.
      LblTableName.Text = "EstJewelCustRecdTmp"
      LblTableName.Refresh()
      Me.Refresh()

      ' Creates the table with only the identity column Rno, which starts at 1 and increases by 1.
      ' Every other column arrives through a separate ALTER, so a table created earlier with fewer
      ' columns receives the missing ones through the same path as a brand-new table.
      SKCREATE1("Create table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp (Rno int identity(1,1))", MainCon)
      ' CheckIdentity is given only the column name Rno, not a table or database name, so anything
      ' it works on is not passed from here. It sits between the CREATE and the first ALTER.
      CheckIdentity("Rno")
      ' A table can hold at most one identity column, so this ADD can succeed only on a table that
      ' exists without Rno and without any other identity column.
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add Rno int identity(1,1)", MainCon)
      ' CusCode uses decimal(20,5), the same type as RefNo, tagno, SalesMan, DeliverySlipRefNo and
      ' DeliveryRefNo. Values moved between these columns keep all 15 integer digits and 5
      ' decimals without rounding.
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add CusCode decimal(20,5)", MainCon)
      ' Date columns in this table use smalldatetime, which keeps minute precision over a narrower
      ' range than datetime. The paired time columns further down (UpTime, EdiTime, DeTime,
      ' DueTime and others) use datetime instead.
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add Rdate smalldatetime", MainCon)
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add BillDate smalldatetime", MainCon)
      ' Bill numbers are text of up to 20 characters. This is the same width as OrderNo,
      ' DeliveryBillNo, DeliverySlipBillNo, TagID and DealerTagID, so a value from any of them
      ' fits in the others.
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add Billno Varchar(20)", MainCon)
      ' decimal(9,2) holds up to seven integer digits and two decimals, at most 9999999.99; the
      ' server rejects a larger value on insert or update. Rate, GRate and Srate below share this
      ' type.
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add Bullion Decimal(9,2)", MainCon)
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add Procode int", MainCon)
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add SubCode int", MainCon)
      ' decimal(6,2) allows values up to 9999.99.
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add Purity Decimal(6,2)", MainCon)
      ' Pieces is first added as decimal(15,3) if it is absent.
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add Pieces Decimal(15,3)", MainCon)
      ' Restating Pieces as decimal(15,3) changes nothing on a freshly added column. On a table
      ' whose Pieces column was created with another type, it converts the column in place, and
      ' that conversion fails if any stored value does not fit the new precision.
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Alter Column Pieces Decimal(15,3)", MainCon)
      ' Weight, LessWeight, NetWeight and PureWeight all use decimal(10,3), up to 9999999.999. The
      ' difference of two non-negative values in one of them always fits in another.
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add Weight Decimal(10,3)", MainCon)
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add LessWeight Decimal(10,3)", MainCon)
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add NetWeight Decimal(10,3)", MainCon)
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add PureWeight Decimal(10,3)", MainCon)
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add Rate Decimal(9,2)", MainCon)
      ' Others, Amount, StoneAmt, DiamondAmt and Total share decimal(15,2), so a sum or difference
      ' stays within the same type as long as it does not exceed 13 integer digits.
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add Others Decimal(15,2)", MainCon)
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add Amount Decimal(15,2)", MainCon)
      ' UpDated, UpTime and upStaff form one group of date, time and staff columns. The Edi and De
      ' columns below repeat the same three-part pattern with a one-character flag in front.
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add UpDated smalldatetime", MainCon)
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add UpTime DateTime", MainCon)
      ' varchar(1) stores either nothing or one character. An empty string stays empty here,
      ' unlike the char(1) columns further down.
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add Edi varchar(1)", MainCon)
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add EdiDated smalldatetime", MainCon)
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add EdiTime DateTime", MainCon)
      ' De and its DeDated, DeTime and deStaff columns mirror the Edi group exactly in types and
      ' widths.
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add De Varchar(1)", MainCon)
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add DeDated smalldatetime", MainCon)
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add DeTime DateTime", MainCon)
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add RefNo decimal(20,5)", MainCon)
      ' RecIssNo is int while EstNo, DeliveryNo and DeliverySlipNo are bigint, so a value copied
      ' from those bigint columns into RecIssNo must stay within the int range.
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add RecIssNo int", MainCon)
      ' Four characters, the same width as AdjFlag, Node_Id, BillType, DeliveryNode_Id and the two
      ' delivery YearControl columns.
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add YearControl Varchar(4)", MainCon)
      ' Branch, IssBranch and DeliveryBranch are int. The per-branch BR columns added later take
      ' their numbers from the BranchCode values of the branch table.
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add Branch int", MainCon)
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add RecIss varchar(1)", MainCon)
      ' upStaff, ediStaff, deStaff and DeliveryUpStaff hold up to 50 characters, while IStaff near
      ' the end is int. A non-numeric staff value cannot move between these two kinds of column
      ' without conversion.
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add upStaff varchar(50)", MainCon)
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add ediStaff varchar(50)", MainCon)
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add deStaff varchar(50)", MainCon)
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add Remarks Varchar(100)", MainCon)
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add AdjFlag Varchar(4)", MainCon)
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add IssBranch int", MainCon)
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add Node_Id Varchar(4)", MainCon)
      ' Five characters, matching DeliveryCashCountercode.
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add CashCountercode Varchar(5)", MainCon)
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add SEstNo int", MainCon)
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add SizeCode int", MainCon)
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add ProjectCode int", MainCon)
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add TagType int", MainCon)
      ' tagno uses the same decimal(20,5) type as the other numeric reference columns, while TagID
      ' and DealerTagID hold text.
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add tagno decimal(20,5)", MainCon)
      ' char(1) is fixed width, so an empty string stored here reads back as a single space. Code
      ' that tests these flags should compare trimmed values. This applies equally to PartlySales,
      ' Bckup, Delivered, Transfered and the BR columns.
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add home char(1)", MainCon)
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add PartlySales char(1)", MainCon)
      ' decimal(12,2) holds up to ten integer digits and two decimals.
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add rateid decimal(12,2)", MainCon)
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add SalesMan decimal(20,5)", MainCon)
      ' Stone and diamond counts use decimal(6,1), up to 99999.9. Their weights use decimal(9,3),
      ' up to 999999.999.
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add StonePcs Decimal(6,1)", MainCon)
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add DiamondPcs Decimal(6,1)", MainCon)
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add StoneWt Decimal(9,3)", MainCon)
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add DiamondWt Decimal(9,3)", MainCon)
      ' EstDate sits with the stone and metal columns. EstNo and SEstNo are added separately, as
      ' bigint and int.
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add EstDate smalldatetime", MainCon)
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add StoneLine int", MainCon)
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add StoneAmt Decimal(15,2)", MainCon)
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add DiamondAmt Decimal(15,2)", MainCon)
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add Metal Varchar(1)", MainCon)
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add GRate Decimal(9,2)", MainCon)
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add Srate Decimal(9,2)", MainCon)
      ' Total uses decimal(15,2), the same as Amount, so the two can be compared directly.
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add Total Decimal(15,2)", MainCon)
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add counter int", MainCon)
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add IntLineSet int", MainCon)
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add Bckup char(1)", MainCon)
      ' The DeliverySlip columns pair a text bill number, a date, a decimal(20,5) reference
      ' number, a four-character year control and a bigint number. This is the same shape the
      ' Delivery columns use below.
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add DeliverySlipBillNo varchar(20)", MainCon)
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add DeliverySlipDate smalldatetime", MainCon)
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add DeliverySlipRefNo decimal(20,5)", MainCon)
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add DeliverySlipYearControl varchar(4)", MainCon)
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add DeliverySlipNo bigint", MainCon)
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add OrderNo varchar(20)", MainCon)
      ' The Delivery columns repeat the base columns one for one: bill number, date, reference
      ' number, year control, updated date and time, staff, branch, Node_Id and cash counter code.
      ' Each uses the same type as its counterpart, so a row can carry a second set of these
      ' values beside the first.
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add DeliveryBillNo varchar(20)", MainCon)
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add DeliveryDate smalldatetime", MainCon)
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add DeliveryRefNo decimal(20,5)", MainCon)
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add DeliveryYearControl varchar(4)", MainCon)
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add DeliveryNo bigint", MainCon)
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add Delivered char(1)", MainCon)
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add DeliveryUpDated smalldatetime", MainCon)
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add DeliveryUpTime DateTime", MainCon)
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add DeliveryUpStaff Varchar(50)", MainCon)
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add DeliveryBranch int", MainCon)
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add DeliveryNode_Id Varchar(4)", MainCon)
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add DeliveryCashCountercode Varchar(5)", MainCon)
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add TagID Varchar(20)", MainCon)
      ' bigint is wide enough for any value of the int identity Rno.
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add TmpRno BigInt", MainCon)
      ' Transfered, TransferedDate and TransferedTime follow the flag, smalldatetime and datetime
      ' pattern used for the other groups.
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add Transfered char(1)", MainCon)
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add TransferedDate smalldatetime", MainCon)
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add TransferedTime DateTime", MainCon)

      ' rs1, Ada1, Cmd1 and R are form-level and are not declared here, so this block overwrites
      ' whatever another routine left in them. A new DataTable is created so rows from an earlier
      ' fill are not carried into this loop.
      rs1 = New DataTable
      ' The branch query uses a one-part table name, so it reads the branch table of MainCon's
      ' current database, not the derived database being altered.
      Ada1 = New SqlDataAdapter("Select * from branch Order by BranchCode", MainCon)
      Cmd1 = New SqlCommandBuilder(Ada1)
      ' Fill opens MainCon if it is closed and returns it to that state afterwards. If MainCon is
      ' already open, it is left open.
      Ada1.Fill(rs1)
      ' With no branch rows, the range 0 To -1 runs zero times, so no BR columns are added and the
      ' routine continues with the columns below.
      For R = 0 To rs1.Rows.Count - 1
         ' Appending an empty string turns a DBNull code into an empty text, which Val reads as 0.
         ' Null, zero and non-numeric codes are all skipped, so no column named BR0 is ever
         ' requested.
         If Val(rs1.Rows(R).Item("BranchCode") & "") <> 0 Then
            ' A BranchCode of 5 yields a column named BR5 of type char(1). Because the name comes
            ' from Val, codes stored as 5 and 05 both map to BR5, so only the first ADD for that
            ' name can succeed.
            SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add BR" & Val(rs1.Rows(R).Item("BranchCode") & "") & " char(1)", MainCon)
         End If
      Next R

      ' ALTER TABLE ADD appends at the end, so on a new table these columns follow the BR columns.
      ' Code reading columns by position would see them shift when branches are added.
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add DealerTagID Varchar(20)", MainCon)
      ' DueDate and DueTime keep the same smalldatetime and datetime split as the other date and
      ' time pairs.
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add DueDate SmallDateTime", MainCon)
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add DueTime DateTime", MainCon)
      ' DelReason and DeliveryPlace allow 100 characters, the same width as Remarks.
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add DelReason varchar(100)", MainCon)
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add DeliveryPlace varchar(100)", MainCon)
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add EstNo Bigint", MainCon)
      ' BillType uses the four-character width shared with YearControl and AdjFlag.
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add BillType Varchar(4)", MainCon)
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add IStaff int", MainCon)
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add IUPDated smalldatetime", MainCon)
      SKCREATE1("Alter table " & compCode & strData & Mid(Trim(Format(dtpFrdate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpFrdate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(dtpTodate.Value, "dd/MMM/yy")), Len(Trim(Format(dtpTodate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.EstJewelCustRecdTmp Add IUptime DateTime", MainCon)

   End Sub

End Class
