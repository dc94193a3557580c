' Builds or extends three SQL Server tables on MainCon (GiftCouponMaster, GiftCouponLinkMaster and
' FunctionMaster) by sending one CREATE TABLE followed by many single-column ALTER TABLE ADD
' statements through SKCREATE1. All three procedures follow the same order. They show the database
' name and table name on two labels, create the table with only its Rno column and call
' CheckIdentity. They then add the fixed columns, read the branch table to add one BR column per
' non-zero branch code, and finish with the ImpExp columns. The procedures reuse rs1, ada1, cmd1
' and R from outside their own scope and overwrite them on each call.
Imports System.Data.SqlClient
Partial Public Class FrmDataBaseUtilities
    Inherits System.Windows.Forms.Form

    Private Sub GiftCouponMaster()
        ' The label text is compcode, then StrData, then the last two characters of each picker's
        ' "dd/MMM/yy" text, which Mid(s, Len(s) - 1, 2) extracts. Those characters are the
        ' two-digit years. A From year shown as 23 and a To year shown as 24 append "2324".
        LBLDATABASENAME.Text = Trim(compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2))
        ' Each control is refreshed and then the form itself, so the new text is painted before
        ' the long run of synchronous SQL calls.
        LBLDATABASENAME.Refresh()
        Refresh()

        LblTableName.Text = "GiftCoupon"
        LblTableName.Refresh()
        Refresh()

        ' The table starts with only the identity column Rno. Every other column comes from a
        ' separate ALTER below, and SQL Server appends those columns in call order.
        SKCREATE1("create table GiftCouponMaster (Rno int identity(1,1))", MainCon)
        CheckIdentity("Rno")
        ' SQL Server rejects a second column named Rno and allows only one identity column per
        ' table. This statement can therefore succeed only on a table that has neither.
        SKCREATE1("Alter table GiftCouponMaster Add Rno int identity(1,1)", MainCon)
        ' Each column has its own statement, so a new column is added by appending one more
        ' SKCREATE1 line with the same table name.
        SKCREATE1("Alter table GiftCouponMaster Add CouponCode int", MainCon)
        SKCREATE1("Alter table GiftCouponMaster Add CouponName Varchar(50)", MainCon)
        SKCREATE1("Alter table GiftCouponMaster Add Rdate smalldatetime", MainCon)

        SKCREATE1("Alter table GiftCouponMaster Add FrDate smalldatetime", MainCon)
        SKCREATE1("Alter table GiftCouponMaster Add ToDate SmallDateTime", MainCon)
        SKCREATE1("Alter table GiftCouponMaster Add CouponAcCode decimal(20,5)", MainCon)
        SKCREATE1("Alter table GiftCouponMaster Add FrAmount Decimal(15,2)", MainCon)
        SKCREATE1("Alter table GiftCouponMaster Add ToAmount Decimal(15,2)", MainCon)
        SKCREATE1("Alter table GiftCouponMaster Add CouponValue Decimal(15,2)", MainCon)
        SKCREATE1("Alter table GiftCouponMaster Add ValidStartDay int", MainCon)

        ' The block from UpDated to TransferedTime largely repeats in the other two procedures.
        ' GiftCouponMaster also has RefNo, RecIssNo, YearControl, Node_Id, CashCountercode,
        ' Remarks and Remark1 inside it.
        SKCREATE1("Alter table GiftCouponMaster Add UpDated smalldatetime", MainCon)
        SKCREATE1("Alter table GiftCouponMaster Add UpTime DateTime", MainCon)
        SKCREATE1("Alter table GiftCouponMaster Add Edi varchar(1)", MainCon)
        SKCREATE1("Alter table GiftCouponMaster Add EdiDated smalldatetime", MainCon)
        SKCREATE1("Alter table GiftCouponMaster Add EdiTime DateTime", MainCon)
        SKCREATE1("Alter table GiftCouponMaster Add De Varchar(1)", MainCon)
        SKCREATE1("Alter table GiftCouponMaster Add DeDated smalldatetime", MainCon)
        SKCREATE1("Alter table GiftCouponMaster Add DeTime DateTime", MainCon)
        SKCREATE1("Alter table GiftCouponMaster Add RefNo decimal(20,5)", MainCon)
        SKCREATE1("Alter table GiftCouponMaster Add RecIssNo int", MainCon)
        SKCREATE1("Alter table GiftCouponMaster Add YearControl Varchar(4)", MainCon)
        SKCREATE1("Alter table GiftCouponMaster Add Branch int", MainCon)
        SKCREATE1("Alter table GiftCouponMaster Add upStaff varchar(50)", MainCon)
        SKCREATE1("Alter table GiftCouponMaster Add ediStaff varchar(50)", MainCon)
        SKCREATE1("Alter table GiftCouponMaster Add deStaff varchar(50)", MainCon)
        SKCREATE1("Alter table GiftCouponMaster Add ProjectCode int", MainCon)
        SKCREATE1("Alter table GiftCouponMaster Add Node_Id Varchar(4)", MainCon)
        SKCREATE1("Alter table GiftCouponMaster Add CashCountercode Varchar(5)", MainCon)
        SKCREATE1("Alter table GiftCouponMaster Add Remarks Varchar(100)", MainCon)
        SKCREATE1("Alter table GiftCouponMaster Add Remark1 Varchar(100)", MainCon)
        SKCREATE1("Alter table GiftCouponMaster Add Bckup char(4)", MainCon)
        SKCREATE1("Alter table GiftCouponMaster Add DelReason varchar(100)", MainCon)
        SKCREATE1("Alter table GiftCouponMaster Add TmpRno BigInt", MainCon)
        SKCREATE1("Alter table GiftCouponMaster Add Transfered char(1)", MainCon)
        SKCREATE1("Alter table GiftCouponMaster Add TransferedDate smalldatetime", MainCon)
        SKCREATE1("Alter table GiftCouponMaster Add TransferedTime DateTime", MainCon)

        ' rs1 and ada1 are replaced here. Whatever they held before this call is discarded.
        rs1 = New DataTable
        ada1 = New SqlDataAdapter("Select * from branch Order by BranchCode", MainCon)
        cmd1 = New SqlCommandBuilder(ada1)
        ada1.Fill(rs1)
        R = 0
        ' The loop walks rows 0 through Count - 1. An empty branch table skips it and adds no BR
        ' columns.
        Do While R <= rs1.Rows.Count - 1
            ' A DBNull concatenated with "" becomes "", and Val("") is 0. Nothing compares as 0
            ' against a Double, so rows whose code is null, blank, non-numeric or zero add no
            ' column.
            If Val(rs1.Rows(R).Item("BranchCode") & "") <> Nothing Then
                ' A BranchCode of 3 sends "Alter table GiftCouponMaster Add BR3 char(1)". Two rows
                ' with the same code send the same statement twice, and SQL Server rejects the
                ' second as a duplicate column.
                SKCREATE1("Alter table GiftCouponMaster Add BR" & Val(rs1.Rows(R).Item("BranchCode") & "") & " char(1)", MainCon)
            End If
            R = R + 1
        Loop

        ' On a fresh table these columns follow the BR columns. Columns for branches added later
        ' are appended after everything already present.
        SKCREATE1("Alter table GiftCouponMaster Add ImpExp char(1)", MainCon)
        SKCREATE1("Alter table GiftCouponMaster Add ImpExpDate smalldatetime", MainCon)
        SKCREATE1("Alter table GiftCouponMaster Add ImpExpTime DateTime", MainCon)

        ' Stock and the coupon columns below come after ImpExp, so on a fresh table they sit at
        ' the end of the column list.
        SKCREATE1("Alter table GiftCouponMaster Add Stock Decimal(15,2)", MainCon)

        SKCREATE1("Alter table GiftCouponMaster Add CouponType VarChar(4)", MainCon)
        SKCREATE1("Alter table GiftCouponMaster Add GiftCode int", MainCon)
        SKCREATE1("Alter table GiftCouponMaster Add OwnComp char(1)", MainCon)
        SKCREATE1("Alter table GiftCouponMaster Add NoOfGifts decimal(15,3)", MainCon)

    End Sub
    ''' <summary>
    ''' Same sequence as GiftCouponMaster, but for GiftCouponLinkMaster with a shorter column list.
    ''' It has CouponCode, SubCode and Active plus the shared block, but no Node_Id, CashCountercode
    ''' or remarks columns.
    ''' </summary>
    Private Sub GiftCouponLinkMaster()
        LBLDATABASENAME.Text = Trim(compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2))
        LBLDATABASENAME.Refresh()
        Refresh()

        ' The table label shows "GiftCoupon" here too, so the two gift coupon tables look alike on
        ' screen while they are processed.
        LblTableName.Text = "GiftCoupon"
        LblTableName.Refresh()
        Refresh()

        SKCREATE1("create table GiftCouponLinkMaster (Rno int identity(1,1))", MainCon)
        ' CheckIdentity receives the same column name, "Rno", in all three procedures.
        CheckIdentity("Rno")
        SKCREATE1("Alter table GiftCouponLinkMaster Add Rno int identity(1,1)", MainCon)
        SKCREATE1("Alter table GiftCouponLinkMaster Add CouponCode int", MainCon)
        SKCREATE1("Alter table GiftCouponLinkMaster Add SubCode int", MainCon)
        SKCREATE1("Alter table GiftCouponLinkMaster Add Active char(1)", MainCon)

        SKCREATE1("Alter table GiftCouponLinkMaster Add UpDated smalldatetime", MainCon)
        SKCREATE1("Alter table GiftCouponLinkMaster Add UpTime DateTime", MainCon)
        SKCREATE1("Alter table GiftCouponLinkMaster Add Edi varchar(1)", MainCon)
        SKCREATE1("Alter table GiftCouponLinkMaster Add EdiDated smalldatetime", MainCon)
        SKCREATE1("Alter table GiftCouponLinkMaster Add EdiTime DateTime", MainCon)
        SKCREATE1("Alter table GiftCouponLinkMaster Add De Varchar(1)", MainCon)
        SKCREATE1("Alter table GiftCouponLinkMaster Add DeDated smalldatetime", MainCon)
        SKCREATE1("Alter table GiftCouponLinkMaster Add DeTime DateTime", MainCon)
        SKCREATE1("Alter table GiftCouponLinkMaster Add Branch int", MainCon)
        SKCREATE1("Alter table GiftCouponLinkMaster Add upStaff varchar(50)", MainCon)
        SKCREATE1("Alter table GiftCouponLinkMaster Add ediStaff varchar(50)", MainCon)
        SKCREATE1("Alter table GiftCouponLinkMaster Add deStaff varchar(50)", MainCon)
        SKCREATE1("Alter table GiftCouponLinkMaster Add ProjectCode int", MainCon)

        SKCREATE1("Alter table GiftCouponLinkMaster Add Bckup char(4)", MainCon)
        SKCREATE1("Alter table GiftCouponLinkMaster Add DelReason varchar(100)", MainCon)
        SKCREATE1("Alter table GiftCouponLinkMaster Add TmpRno BigInt", MainCon)
        SKCREATE1("Alter table GiftCouponLinkMaster Add Transfered char(1)", MainCon)
        SKCREATE1("Alter table GiftCouponLinkMaster Add TransferedDate smalldatetime", MainCon)
        SKCREATE1("Alter table GiftCouponLinkMaster Add TransferedTime DateTime", MainCon)

        rs1 = New DataTable
        ada1 = New SqlDataAdapter("Select * from branch Order by BranchCode", MainCon)
        cmd1 = New SqlCommandBuilder(ada1)
        ada1.Fill(rs1)
        ' R is shared and the previous loop leaves it at the row count, so resetting it to 0 is
        ' needed for the loop to run at all.
        R = 0
        Do While R <= rs1.Rows.Count - 1
            ' Same filter as GiftCouponMaster, so null, blank, non-numeric and zero branch codes
            ' add no column.
            If Val(rs1.Rows(R).Item("BranchCode") & "") <> Nothing Then
                SKCREATE1("Alter table GiftCouponLinkMaster Add BR" & Val(rs1.Rows(R).Item("BranchCode") & "") & " char(1)", MainCon)
            End If
            R = R + 1
        Loop

        ' The ImpExp columns come last, so a fresh GiftCouponLinkMaster ends with them after its
        ' BR columns.
        SKCREATE1("Alter table GiftCouponLinkMaster Add ImpExp char(1)", MainCon)
        SKCREATE1("Alter table GiftCouponLinkMaster Add ImpExpDate smalldatetime", MainCon)
        SKCREATE1("Alter table GiftCouponLinkMaster Add ImpExpTime DateTime", MainCon)

    End Sub
    ''' <summary>
    ''' Same sequence for FunctionMaster, whose own columns are FunctionCode, FunctionName,
    ''' FunctionDate, FrDate, ToDate, SubCode, Pieces and OrdPieces.
    ''' </summary>
    Private Sub FunctionMaster()
        LBLDATABASENAME.Text = Trim(compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2))
        LBLDATABASENAME.Refresh()
        Refresh()

        ' Unlike the link table, this label names the table exactly.
        LblTableName.Text = "FunctionMaster"
        LblTableName.Refresh()
        Refresh()

        SKCREATE1("create table FunctionMaster (Rno int identity(1,1))", MainCon)
        CheckIdentity("Rno")
        SKCREATE1("Alter table FunctionMaster Add Rno int identity(1,1)", MainCon)
        SKCREATE1("Alter table FunctionMaster Add FunctionCode int", MainCon)
        SKCREATE1("Alter table FunctionMaster Add FunctionName Varchar(50)", MainCon)
        SKCREATE1("Alter table FunctionMaster Add FunctionDate smalldatetime", MainCon)

        SKCREATE1("Alter table FunctionMaster Add FrDate smalldatetime", MainCon)
        SKCREATE1("Alter table FunctionMaster Add ToDate SmallDateTime", MainCon)
        SKCREATE1("Alter table FunctionMaster Add SubCode int", MainCon)
        SKCREATE1("Alter table FunctionMaster Add Pieces decimal(15,2)", MainCon)
        SKCREATE1("Alter table FunctionMaster Add OrdPieces decimal(15,2)", MainCon)

        SKCREATE1("Alter table FunctionMaster Add UpDated smalldatetime", MainCon)
        SKCREATE1("Alter table FunctionMaster Add UpTime DateTime", MainCon)
        SKCREATE1("Alter table FunctionMaster Add Edi varchar(1)", MainCon)
        SKCREATE1("Alter table FunctionMaster Add EdiDated smalldatetime", MainCon)
        SKCREATE1("Alter table FunctionMaster Add EdiTime DateTime", MainCon)
        SKCREATE1("Alter table FunctionMaster Add De Varchar(1)", MainCon)
        SKCREATE1("Alter table FunctionMaster Add DeDated smalldatetime", MainCon)
        SKCREATE1("Alter table FunctionMaster Add DeTime DateTime", MainCon)
        SKCREATE1("Alter table FunctionMaster Add Branch int", MainCon)
        SKCREATE1("Alter table FunctionMaster Add upStaff varchar(50)", MainCon)
        SKCREATE1("Alter table FunctionMaster Add ediStaff varchar(50)", MainCon)
        SKCREATE1("Alter table FunctionMaster Add deStaff varchar(50)", MainCon)
        SKCREATE1("Alter table FunctionMaster Add ProjectCode int", MainCon)
        SKCREATE1("Alter table FunctionMaster Add Node_Id Varchar(4)", MainCon)
        SKCREATE1("Alter table FunctionMaster Add CashCountercode Varchar(5)", MainCon)

        SKCREATE1("Alter table FunctionMaster Add Bckup char(4)", MainCon)
        SKCREATE1("Alter table FunctionMaster Add DelReason varchar(100)", MainCon)
        SKCREATE1("Alter table FunctionMaster Add TmpRno BigInt", MainCon)
        SKCREATE1("Alter table FunctionMaster Add Transfered char(1)", MainCon)
        SKCREATE1("Alter table FunctionMaster Add TransferedDate smalldatetime", MainCon)
        SKCREATE1("Alter table FunctionMaster Add TransferedTime DateTime", MainCon)

        rs1 = New DataTable
        ada1 = New SqlDataAdapter("Select * from branch Order by BranchCode", MainCon)
        cmd1 = New SqlCommandBuilder(ada1)
        ada1.Fill(rs1)
        R = 0
        ' Branch rows are read again here, so branches inserted since the previous procedure also
        ' receive a BR column in FunctionMaster.
        Do While R <= rs1.Rows.Count - 1
            If Val(rs1.Rows(R).Item("BranchCode") & "") <> Nothing Then
                SKCREATE1("Alter table FunctionMaster Add BR" & Val(rs1.Rows(R).Item("BranchCode") & "") & " char(1)", MainCon)
            End If
            R = R + 1
        Loop

        ' These are the last statements for FunctionMaster. Any column added after them on a fresh
        ' table follows ImpExpTime.
        SKCREATE1("Alter table FunctionMaster Add ImpExp char(1)", MainCon)
        SKCREATE1("Alter table FunctionMaster Add ImpExpDate smalldatetime", MainCon)
        SKCREATE1("Alter table FunctionMaster Add ImpExpTime DateTime", MainCon)
    End Sub
End Class
