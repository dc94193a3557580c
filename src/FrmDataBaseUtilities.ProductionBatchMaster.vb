' Sets up two tables in the company's main database, ProductionMaster and BatchMaster. Each
' routine issues one create statement and then one add-column statement per field, all passed
' through SKCREATE1 on MainCon. Before running them, each routine puts the database name and table
' name on the form's labels and repaints them so progress shows. Both routines then read the
' branch table and add a one-character BR column for each nonzero branch code, so the final
' columns depend on the branch rows present at run time. Both reuse the form-level rs1, ada1, cmd1
' and R, and each call replaces whatever those fields held.
Partial Public Class FrmDataBaseUtilities
    Inherits System.Windows.Forms.Form

    Private Sub ProductionMaster()
        ' Trim strips spaces around compcode before the suffix is added, so a code of " AB " shows
        ' as "ABMAIN".
        LBLDATABASENAME.Text = Trim(compcode) & "MAIN"
        ' Each label and the form are refreshed right away because the statements below run on the
        ' UI thread, and without this the new text would not paint until the routine returned.
        LBLDATABASENAME.Refresh()
        Me.Refresh()
        LblTableName.Text = "ProductionMaster"
        LblTableName.Refresh()
        Me.Refresh()

        ' The table starts with only the identity column Rno, numbered from 1 upward, and every
        ' later add-column statement needs this table to exist, so this create must run first.
        SKCREATE1("Create table ProductionMaster (Rno int identity(1,1))", MainCon)
        SKCREATE1("Alter table ProductionMaster Add Code Bigint", MainCon)
        SKCREATE1("Alter table ProductionMaster Add ProductionName varchar(50)", MainCon)
        SKCREATE1("Alter table ProductionMaster Add SubCode int", MainCon)
        ' Quantities here use three decimal places, giving up to twelve digits before the point in
        ' Decimal(15,3).
        SKCREATE1("Alter table ProductionMaster Add PQty Decimal(15,3)", MainCon)
        SKCREATE1("Alter table ProductionMaster Add SQty Decimal(15,3)", MainCon)
        SKCREATE1("Alter table ProductionMaster Add Active char(1)", MainCon)


        SKCREATE1("Alter table ProductionMaster Add UpDated smalldatetime", MainCon)
        SKCREATE1("Alter table ProductionMaster Add UpTime DateTime", MainCon)

        SKCREATE1("Alter table ProductionMaster Add Edi varchar(1)", MainCon)
        SKCREATE1("Alter table ProductionMaster Add EDIDated smalldatetime", MainCon)
        SKCREATE1("Alter table ProductionMaster Add EdiTime DateTime", MainCon)

        SKCREATE1("Alter table ProductionMaster Add De varchar(1)", MainCon)
        SKCREATE1("Alter table ProductionMaster Add DeDated smalldatetime", MainCon)
        SKCREATE1("Alter table ProductionMaster Add DeTime DateTime", MainCon)
        SKCREATE1("Alter table ProductionMaster Add Branch int", MainCon)
        SKCREATE1("Alter table ProductionMaster Add upStaff varchar(50)", MainCon)
        SKCREATE1("Alter table ProductionMaster Add EdiStaff varchar(50)", MainCon)
        SKCREATE1("Alter table ProductionMaster Add deStaff varchar(50)", MainCon)
        SKCREATE1("Alter table ProductionMaster Add ProjectCode int", MainCon)
        SKCREATE1("Alter table ProductionMaster Add Bckup Char(1)", MainCon)
        SKCREATE1("Alter table ProductionMaster Add TmpRno BigInt", MainCon)
        SKCREATE1("Alter table ProductionMaster Add Transfered char(1)", MainCon)
        SKCREATE1("Alter table ProductionMaster Add TransferedDate smalldatetime", MainCon)
        SKCREATE1("Alter table ProductionMaster Add TransferedTime DateTime", MainCon)


        ' A fresh DataTable is created so branch rows from an earlier call are not mixed into this
        ' fill.
        rs1 = New DataTable


        ' Ordering by BranchCode makes the BR columns get added in ascending code order.
        ada1 = New SqlClient.SqlDataAdapter("Select * from branch Order by BranchCode", MainCon)

        cmd1 = New SqlClient.SqlCommandBuilder(ada1)
        ada1.Fill(rs1)
        R = 0
        While R < rs1.Rows.Count
            ' Appending "" turns a DBNull code into an empty string, which Val reads as 0, so rows
            ' with null or zero codes add no column. For example, codes 0, 2 and 5 add only BR2
            ' and BR5.
            If Val(rs1.Rows(R).Item("BranchCode") & "") <> 0 Then
                ' Val returns a Double, but a whole value such as 2 concatenates as "2", which
                ' gives the column name BR2.
                SKCREATE1("Alter table ProductionMaster Add BR" & Val(rs1.Rows(R).Item("BranchCode") & "") & " char(1)", MainCon)
            End If
            R = R + 1
        End While

        ' DelReason is added only after the branch columns, so it follows them in the table's
        ' column order.
        SKCREATE1("Alter table ProductionMaster Add DelReason varchar(100)", MainCon)

    End Sub
    Private Sub BatchMaster()
        LBLDATABASENAME.Text = Trim(compcode) & "MAIN"
        LBLDATABASENAME.Refresh()
        Me.Refresh()
        LblTableName.Text = "BatchMaster"
        LblTableName.Refresh()
        Me.Refresh()

        ' As with ProductionMaster, this create must come before any of the add-column statements
        ' that follow.
        SKCREATE1("Create table BatchMaster (Rno int identity(1,1))", MainCon)
        SKCREATE1("Alter table BatchMaster Add BatchNo Bigint", MainCon)
        SKCREATE1("Alter table BatchMaster Add BatchName varchar(50)", MainCon)
        SKCREATE1("Alter table BatchMaster Add BatchDate smalldatetime", MainCon)
        ' ProductionCode is declared Bigint, the same type as the Code column added to
        ' ProductionMaster.
        SKCREATE1("Alter table BatchMaster Add ProductionCode Bigint", MainCon)
        SKCREATE1("Alter table BatchMaster Add SubCode int", MainCon)

        ' Quantity columns keep three decimals while the amount columns below keep two, for
        ' example 12.500 units against 450.75.
        SKCREATE1("Alter table BatchMaster Add FixQty Decimal(15,3)", MainCon)
        SKCREATE1("Alter table BatchMaster Add ActQty Decimal(15,3)", MainCon)
        SKCREATE1("Alter table BatchMaster Add BatchQty Decimal(15,3)", MainCon)
        SKCREATE1("Alter table BatchMaster Add FixAmt Decimal(15,2)", MainCon)
        SKCREATE1("Alter table BatchMaster Add ActAmt Decimal(15,2)", MainCon)
        SKCREATE1("Alter table BatchMaster Add BatchAmt Decimal(15,2)", MainCon)
        SKCREATE1("Alter table BatchMaster Add Active char(1)", MainCon)
        SKCREATE1("Alter table BatchMaster Add ReUseBatchNo BigInt", MainCon)
        SKCREATE1("Alter table BatchMaster Add ProductionQty Decimal(15,3)", MainCon)
        SKCREATE1("Alter table BatchMaster Add PackingQty Decimal(15,3)", MainCon)
        SKCREATE1("Alter table BatchMaster Add ReUseQty Decimal(15,3)", MainCon)
        SKCREATE1("Alter table BatchMaster Add Adjt char(1)", MainCon)
        SKCREATE1("Alter table BatchMaster Add ReProcessCnt int", MainCon)
        ' RefNo holds up to fifteen whole digits and five decimals.
        SKCREATE1("Alter table BatchMaster Add RefNo decimal(20,5)", MainCon)
        SKCREATE1("Alter table BatchMaster Add RecIssNo int", MainCon)
        SKCREATE1("Alter table BatchMaster Add YearControl Varchar(4)", MainCon)
        SKCREATE1("Alter table BatchMaster Add Branch varchar(50)", MainCon)
        SKCREATE1("Alter table BatchMaster Add RecIss varchar(1)", MainCon)
        SKCREATE1("Alter table BatchMaster Add upStaff varchar(50)", MainCon)
        SKCREATE1("Alter table BatchMaster Add ediStaff varchar(50)", MainCon)
        SKCREATE1("Alter table BatchMaster Add deStaff varchar(50)", MainCon)
        SKCREATE1("Alter table BatchMaster Add ProjectCode int", MainCon)
        SKCREATE1("Alter table BatchMaster Add BillNo varchar(20)", MainCon)
        SKCREATE1("Alter table BatchMaster Add Node_Id Varchar(4)", MainCon)
        SKCREATE1("Alter table BatchMaster Add CashCountercode Varchar(5)", MainCon)
        SKCREATE1("Alter table BatchMaster Add UpDated smalldatetime", MainCon)
        SKCREATE1("Alter table BatchMaster Add UpTime DateTime", MainCon)

        SKCREATE1("Alter table BatchMaster Add Edi varchar(1)", MainCon)
        SKCREATE1("Alter table BatchMaster Add EDIDated smalldatetime", MainCon)
        SKCREATE1("Alter table BatchMaster Add EdiTime DateTime", MainCon)

        SKCREATE1("Alter table BatchMaster Add De varchar(1)", MainCon)
        SKCREATE1("Alter table BatchMaster Add DeDated smalldatetime", MainCon)
        SKCREATE1("Alter table BatchMaster Add DeTime DateTime", MainCon)
        SKCREATE1("Alter table BatchMaster Add Branch int", MainCon)
        SKCREATE1("Alter table BatchMaster Add upStaff varchar(50)", MainCon)
        SKCREATE1("Alter table BatchMaster Add EdiStaff varchar(50)", MainCon)
        SKCREATE1("Alter table BatchMaster Add deStaff varchar(50)", MainCon)
        SKCREATE1("Alter table BatchMaster Add ProjectCode int", MainCon)
        SKCREATE1("Alter table BatchMaster Add Bckup Char(1)", MainCon)
        SKCREATE1("Alter table BatchMaster Add TmpRno BigInt", MainCon)
        SKCREATE1("Alter table BatchMaster Add Transfered char(1)", MainCon)
        SKCREATE1("Alter table BatchMaster Add TransferedDate smalldatetime", MainCon)
        SKCREATE1("Alter table BatchMaster Add TransferedTime DateTime", MainCon)

        ' The shared table and adapter are rebuilt here rather than reused from ProductionMaster,
        ' so this run reads the branch rows as they stand now.
        rs1 = New DataTable


        ada1 = New SqlClient.SqlDataAdapter("Select * from branch Order by BranchCode", MainCon)

        cmd1 = New SqlClient.SqlCommandBuilder(ada1)
        ada1.Fill(rs1)
        R = 0
        While R < rs1.Rows.Count
            ' The same null-and-zero test as in ProductionMaster applies, so both tables get BR
            ' columns for the same set of branch codes.
            If Val(rs1.Rows(R).Item("BranchCode") & "") <> 0 Then
                SKCREATE1("Alter table BatchMaster Add BR" & Val(rs1.Rows(R).Item("BranchCode") & "") & " char(1)", MainCon)
            End If
            R = R + 1
        End While

        ' These final columns are added after the branch flags, so they follow the BR columns in
        ' the table's column order.
        SKCREATE1("Alter table BatchMaster Add DelReason varchar(100)", MainCon)
        SKCREATE1("Alter table BatchMaster Add Flag char(1)", MainCon)
        SKCREATE1("Alter table BatchMaster Add MasQty Decimal(15,3)", MainCon)
        SKCREATE1("Alter table BatchMaster Add MasAmt Decimal(15,2)", MainCon)
        SKCREATE1("Alter table BatchMaster Add IntLineSet int", MainCon)

    End Sub
End Class
