' Builds or extends three SQL Server tables (StaffPerfomance, StaffESIPF and StaffSalary), one
' private method per table, all on the main connection. Each method shows the connection's
' database name and the table name on two labels and repaints the form. It then sends a CREATE
' TABLE holding only an identity Rno column, followed by one ALTER TABLE ... ADD per column,
' through SKCREATE1. Midway through, each method reads the branch table and adds one char(1)
' column per nonzero branch code, so the final column set depends on the branch rows present at
' run time. The methods share rs1, ada1, cmd1 and R, which are declared outside them and
' overwritten by each call.
Imports System.Data.SqlClient
Imports C1.Win.C1FlexGrid
Partial Public Class FrmDataBaseUtilities
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Statements go out one after another with no existence check in this method, so the same full
    ''' list is sent whether the table is new or already has some of these columns. On a new table,
    ''' the column order follows the order of the calls below.
    ''' </summary>
    Private Sub StaffPerfomance()
        ' MainCon supplies the label text and is also the connection that every statement below
        ' runs on.
        LBLDATABASENAME.Text = Trim(MainCon.Database)
        ' Refresh repaints at once, so the labels show the current database and table while the
        ' long run of synchronous SQL calls below keeps the method busy.
        LBLDATABASENAME.Refresh()
        Me.Refresh()
        LblTableName.Text = "StaffPerfomance"
        LblTableName.Refresh()
        Me.Refresh()
        ' Only Rno comes with the table: an int identity seeded at 1 and stepping by 1, so rows
        ' are numbered 1, 2, 3 and so on. Every other column is added by ALTER, which lets the
        ' same list also extend a table that already exists.
        SKCREATE1("create table StaffPerfomance(Rno int identity(1,1))", MainCon)
        ' Oper_Code through Designation, and most of the status columns further down, recur with
        ' the same names and types in StaffESIPF and StaffSalary, so a type change here usually
        ' needs the same change in the other two methods.
        SKCREATE1("Alter table StaffPerfomance Add Oper_Code decimal(20,5)", MainCon)
        SKCREATE1("Alter table StaffPerfomance Add AttnCode varchar(20)", MainCon)
        SKCREATE1("Alter table StaffPerfomance Add FrDate SmallDateTime", MainCon)
        SKCREATE1("Alter table StaffPerfomance Add ToDate SmallDateTime", MainCon)
        SKCREATE1("Alter table StaffPerfomance Add Branch int", MainCon)
        SKCREATE1("Alter table StaffPerfomance Add Designation varchar(50)", MainCon)

        ' Decimal(15,2) allows 13 digits before the point and 2 after, so a value such as 12.5 is
        ' stored as 12.50.
        SKCREATE1("Alter table StaffPerfomance Add OpeLeave Decimal(15,2)", MainCon)
        SKCREATE1("Alter table StaffPerfomance Add CurLeave Decimal(15,2)", MainCon)
        SKCREATE1("Alter table StaffPerfomance Add TotLeave Decimal(15,2)", MainCon)
        SKCREATE1("Alter table StaffPerfomance Add AdjtP Decimal(15,2)", MainCon)
        SKCREATE1("Alter table StaffPerfomance Add AdjtM Decimal(15,2)", MainCon)
        SKCREATE1("Alter table StaffPerfomance Add BalLeave Decimal(15,2)", MainCon)

        SKCREATE1("Alter table StaffPerfomance Add SalPerDay Decimal(15,2)", MainCon)
        SKCREATE1("Alter table StaffPerfomance Add LeaveAmt Decimal(15,2)", MainCon)
        SKCREATE1("Alter table StaffPerfomance Add Nights Decimal(15,2)", MainCon)
        SKCREATE1("Alter table StaffPerfomance Add BataAmt Decimal(15,2)", MainCon)
        SKCREATE1("Alter table StaffPerfomance Add BasicAmt Decimal(15,2)", MainCon)
        SKCREATE1("Alter table StaffPerfomance Add CusCode Decimal(20,5)", MainCon)
        SKCREATE1("Alter table StaffPerfomance Add TotalP Decimal(15,2)", MainCon)
        SKCREATE1("Alter table StaffPerfomance Add TotalM Decimal(15,2)", MainCon)
        SKCREATE1("Alter table StaffPerfomance Add Adjt char(1)", MainCon)
        ' Edi, De and Transfered each pair a one-character flag with a staff name, a smalldatetime
        ' date and a DateTime time. The smalldatetime columns keep only to the minute, while the
        ' DateTime columns keep fractions of a second.
        SKCREATE1("Alter table StaffPerfomance Add UpTime DateTime", MainCon)
        SKCREATE1("Alter table StaffPerfomance Add Edi varchar(1)", MainCon)
        SKCREATE1("Alter table StaffPerfomance Add EdiStaff varchar(50)", MainCon)
        SKCREATE1("Alter table StaffPerfomance Add EDIDated smalldatetime", MainCon)
        SKCREATE1("Alter table StaffPerfomance Add EdiTime DateTime", MainCon)
        SKCREATE1("Alter table StaffPerfomance Add De varchar(1)", MainCon)
        SKCREATE1("Alter table StaffPerfomance Add DeDated smalldatetime", MainCon)
        SKCREATE1("Alter table StaffPerfomance Add DeTime DateTime", MainCon)
        SKCREATE1("Alter table StaffPerfomance Add deStaff varchar(50)", MainCon)
        SKCREATE1("Alter table StaffPerfomance Add ProjectCode int", MainCon)
        SKCREATE1("Alter table StaffPerfomance Add Shifts int", MainCon)
        SKCREATE1("Alter table StaffPerfomance Add UpDated smalldatetime", MainCon)
        SKCREATE1("Alter table StaffPerfomance Add UpStaff varchar(50)", MainCon)
        SKCREATE1("Alter table StaffPerfomance Add CusCode Decimal(20,5)", MainCon)
        SKCREATE1("Alter table StaffPerfomance Add Transfered char(1)", MainCon)
        SKCREATE1("Alter table StaffPerfomance Add TransferedDate smalldatetime", MainCon)
        SKCREATE1("Alter table StaffPerfomance Add TransferedTime DateTime", MainCon)
        ' A fresh DataTable is needed because Fill adds rows to whatever table it is given, and
        ' rs1 is shared with the other two methods.
        rs1 = New DataTable
        ' Sorting by BranchCode makes the BR columns go in ascending code order.
        ada1 = New SqlClient.SqlDataAdapter("Select * from branch Order by BranchCode", MainCon)
        cmd1 = New SqlCommandBuilder(ada1)
        ' Fill opens MainCon itself if it is closed and closes it again afterwards; if the
        ' connection is already open, it is left open.
        ada1.Fill(rs1)
        ' If branch has no rows, the loop body never runs and no BR columns are added.
        For R = 0 To rs1.Rows.Count - 1
            ' Appending an empty string before Val turns DBNull or non-numeric text into 0, which
            ' is skipped. A BranchCode of 7 yields Alter table StaffPerfomance Add BR7 char(1),
            ' and text 07 gives the same BR7.
            If Val(rs1.Rows(R).Item("BranchCode") & "") <> 0 Then SKCREATE1("Alter table StaffPerfomance Add BR" & Val(rs1.Rows(R).Item("BranchCode") & "") & " char(1)", MainCon)
        Next
        ' These come after the branch loop, so on a new table the BR columns sit between
        ' TransferedTime and DesignationCode.
        SKCREATE1("Alter table StaffPerfomance Add DesignationCode int", MainCon)
        SKCREATE1("Alter table StaffPerfomance Add SubCode int", MainCon)
        ' StartHrs and EndHrs keep three decimal places, unlike the two-place amount columns.
        SKCREATE1("Alter table StaffPerfomance ADD StartHrs decimal(20,3)", MainCon)
        SKCREATE1("Alter table StaffPerfomance ADD EndHrs decimal(20,3)", MainCon)
        SKCREATE1("Alter table StaffPerfomance Add TmpRno BigInt", MainCon)
        SKCREATE1("Alter table StaffPerfomance Add DelReason varchar(100)", MainCon)
        SKCREATE1("Alter table StaffPerfomance Add Remarks varchar(100)", MainCon)
        SKCREATE1("Alter table StaffPerfomance Add Supervisor decimal(20,5)", MainCon)
        SKCREATE1("Alter table StaffPerfomance Add JobCardNo Varchar(20)", MainCon)
        SKCREATE1("Alter table StaffPerfomance Add RefNo decimal(20,5)", MainCon)
        SKCREATE1("Alter table StaffPerfomance Add YearControl Varchar(4)", MainCon)
        SKCREATE1("Alter table StaffPerfomance Add RecIssNo BigInt", MainCon)
        SKCREATE1("Alter table StaffPerfomance Add InOut char(1)", MainCon)
        ' Bank and Cash close this table's list; StaffESIPF adds its Bank and Cash before the
        ' branch loop instead.
        SKCREATE1("Alter table StaffPerfomance Add Bank Decimal(15,2)", MainCon)
        SKCREATE1("Alter table StaffPerfomance Add Cash Decimal(15,2)", MainCon)
        
    End Sub
    ''' <summary>
    ''' Same sequence as StaffPerfomance, applied to StaffESIPF. The leave and per-day columns are
    ''' replaced by pay-component columns and by employer and employee columns named for PF and ESI,
    ''' all placed before the common status set.
    ''' </summary>
    Private Sub StaffESIPF()
        LBLDATABASENAME.Text = Trim(MainCon.Database)
        LBLDATABASENAME.Refresh()
        Me.Refresh()
        LblTableName.Text = "StaffESIPF"
        LblTableName.Refresh()
        Me.Refresh()
        SKCREATE1("create table StaffESIPF(Rno int identity(1,1))", MainCon)
        SKCREATE1("Alter table StaffESIPF Add Oper_Code decimal(20,5)", MainCon)
        SKCREATE1("Alter table StaffESIPF Add AttnCode varchar(20)", MainCon)
        SKCREATE1("Alter table StaffESIPF Add FrDate SmallDateTime", MainCon)
        SKCREATE1("Alter table StaffESIPF Add ToDate SmallDateTime", MainCon)
        SKCREATE1("Alter table StaffESIPF Add Branch int", MainCon)
        SKCREATE1("Alter table StaffESIPF Add Designation varchar(50)", MainCon)
        SKCREATE1("Alter table StaffESIPF Add Basic Decimal(15,2)", MainCon)
        SKCREATE1("Alter table StaffESIPF Add BasicDA Decimal(15,2)", MainCon)
        SKCREATE1("Alter table StaffESIPF Add HRA Decimal(15,2)", MainCon)
        SKCREATE1("Alter table StaffESIPF Add Conveyance Decimal(15,2)", MainCon)
        SKCREATE1("Alter table StaffESIPF Add LeaveAmt Decimal(15,2)", MainCon)
        SKCREATE1("Alter table StaffESIPF Add EMPLOYER_PF Decimal(15,2)", MainCon)
        SKCREATE1("Alter table StaffESIPF Add EMPLOYER_ESI Decimal(15,2)", MainCon)
        SKCREATE1("Alter table StaffESIPF Add EMPLOYEE_PF Decimal(15,2)", MainCon)
        SKCREATE1("Alter table StaffESIPF Add EMPLOYERE_ESI Decimal(15,2)", MainCon)
        SKCREATE1("Alter table StaffESIPF Add SALARY Decimal(15,2)", MainCon)
        SKCREATE1("Alter table StaffESIPF Add Deduct Decimal(15,2)", MainCon)
        ' Payment uses Decimal(20,5), the type of the code columns such as Oper_Code and CusCode,
        ' rather than the Decimal(15,2) of the amounts around it.
        SKCREATE1("Alter table StaffESIPF Add Payment Decimal(20,5)", MainCon)
        SKCREATE1("Alter table StaffESIPF Add Paid Decimal(15,2)", MainCon)
        SKCREATE1("Alter table StaffESIPF Add Bank Decimal(15,2)", MainCon)
        SKCREATE1("Alter table StaffESIPF Add Cash Decimal(15,2)", MainCon)
        SKCREATE1("Alter table StaffESIPF Add DA Decimal(15,2)", MainCon)
        SKCREATE1("Alter table StaffESIPF Add CashBank char(1)", MainCon)
        SKCREATE1("Alter table StaffESIPF Add Adjt char(1)", MainCon)
        SKCREATE1("Alter table StaffESIPF Add UpTime DateTime", MainCon)
        SKCREATE1("Alter table StaffESIPF Add Edi varchar(1)", MainCon)
        SKCREATE1("Alter table StaffESIPF Add EdiStaff varchar(50)", MainCon)
        SKCREATE1("Alter table StaffESIPF Add EDIDated smalldatetime", MainCon)
        SKCREATE1("Alter table StaffESIPF Add EdiTime DateTime", MainCon)
        SKCREATE1("Alter table StaffESIPF Add De varchar(1)", MainCon)
        SKCREATE1("Alter table StaffESIPF Add DeDated smalldatetime", MainCon)
        SKCREATE1("Alter table StaffESIPF Add DeTime DateTime", MainCon)
        SKCREATE1("Alter table StaffESIPF Add deStaff varchar(50)", MainCon)
        SKCREATE1("Alter table StaffESIPF Add ProjectCode int", MainCon)
        SKCREATE1("Alter table StaffESIPF Add Shifts int", MainCon)
        SKCREATE1("Alter table StaffESIPF Add UpDated smalldatetime", MainCon)
        SKCREATE1("Alter table StaffESIPF Add UpStaff varchar(50)", MainCon)
        SKCREATE1("Alter table StaffESIPF Add CusCode Decimal(20,5)", MainCon)
        SKCREATE1("Alter table StaffESIPF Add Transfered char(1)", MainCon)
        SKCREATE1("Alter table StaffESIPF Add TransferedDate smalldatetime", MainCon)
        SKCREATE1("Alter table StaffESIPF Add TransferedTime DateTime", MainCon)
        ' rs1, ada1 and cmd1 are reassigned here, replacing whatever the previous method left in
        ' them.
        rs1 = New DataTable
        ada1 = New SqlClient.SqlDataAdapter("Select * from branch Order by BranchCode", MainCon)
        cmd1 = New SqlCommandBuilder(ada1)
        ada1.Fill(rs1)
        For R = 0 To rs1.Rows.Count - 1
            ' Same rule as in StaffPerfomance: zero, null and non-numeric codes add nothing, and
            ' each remaining code adds a BR column named from its numeric value.
            If Val(rs1.Rows(R).Item("BranchCode") & "") <> 0 Then SKCREATE1("Alter table StaffESIPF Add BR" & Val(rs1.Rows(R).Item("BranchCode") & "") & " char(1)", MainCon)
        Next
        ' As in the other tables, these land after the BR columns on a new table, because each ADD
        ' appends at the end.
        SKCREATE1("Alter table StaffESIPF Add DesignationCode int", MainCon)
        SKCREATE1("Alter table StaffESIPF Add SubCode int", MainCon)
        SKCREATE1("Alter table StaffESIPF ADD StartHrs decimal(20,3)", MainCon)
        SKCREATE1("Alter table StaffESIPF ADD EndHrs decimal(20,3)", MainCon)
        SKCREATE1("Alter table StaffESIPF Add TmpRno BigInt", MainCon)
        SKCREATE1("Alter table StaffESIPF Add DelReason varchar(100)", MainCon)
        SKCREATE1("Alter table StaffESIPF Add Remarks varchar(100)", MainCon)
        SKCREATE1("Alter table StaffESIPF Add Supervisor decimal(20,5)", MainCon)
        SKCREATE1("Alter table StaffESIPF Add JobCardNo Varchar(20)", MainCon)
        SKCREATE1("Alter table StaffESIPF Add RefNo decimal(20,5)", MainCon)
        SKCREATE1("Alter table StaffESIPF Add YearControl Varchar(4)", MainCon)
        SKCREATE1("Alter table StaffESIPF Add RecIssNo BigInt", MainCon)
        ' InOut ends this table's list, since StaffESIPF already received Bank and Cash earlier.
        SKCREATE1("Alter table StaffESIPF Add InOut char(1)", MainCon)
        
    End Sub
    ''' <summary>
    ''' Same sequence for StaffSalary. Its own columns cover salary, deductions and balances, plus
    ''' advance and jewel figures each split into opening, current, adjusted and balance columns.
    ''' </summary>
    Private Sub StaffSalary()
        LBLDATABASENAME.Text = Trim(MainCon.Database)
        LBLDATABASENAME.Refresh()
        Me.Refresh()
        LblTableName.Text = "StaffSalary"
        LblTableName.Refresh()
        Me.Refresh()
        ' Rno is again the only column created with the table, so every other column, including
        ' the ones specific to salary, goes through the ALTER path.
        SKCREATE1("create table StaffSalary(Rno int identity(1,1))", MainCon)
        SKCREATE1("Alter table StaffSalary Add Oper_Code decimal(20,5)", MainCon)
        SKCREATE1("Alter table StaffSalary Add AttnCode varchar(20)", MainCon)
        SKCREATE1("Alter table StaffSalary Add FrDate SmallDateTime", MainCon)
        SKCREATE1("Alter table StaffSalary Add ToDate SmallDateTime", MainCon)
        SKCREATE1("Alter table StaffSalary Add Branch int", MainCon)
        SKCREATE1("Alter table StaffSalary Add Designation varchar(50)", MainCon)
        ' Basic through Balance only declare storage as Decimal(15,2); no values are computed in
        ' this method.
        SKCREATE1("Alter table StaffSalary Add Basic Decimal(15,2)", MainCon)
        SKCREATE1("Alter table StaffSalary Add Salary Decimal(15,2)", MainCon)
        SKCREATE1("Alter table StaffSalary Add BataAmt Decimal(15,2)", MainCon)
        SKCREATE1("Alter table StaffSalary Add TotalSalary Decimal(15,2)", MainCon)
        SKCREATE1("Alter table StaffSalary Add Advance Decimal(15,2)", MainCon)
        SKCREATE1("Alter table StaffSalary Add Jewels Decimal(15,2)", MainCon)
        SKCREATE1("Alter table StaffSalary Add LeaveAmt Decimal(15,2)", MainCon)
        SKCREATE1("Alter table StaffSalary Add TotalDeduct Decimal(15,2)", MainCon)
        SKCREATE1("Alter table StaffSalary Add AdjtBank Decimal(15,2)", MainCon)
        SKCREATE1("Alter table StaffSalary Add Balance Decimal(15,2)", MainCon)
        SKCREATE1("Alter table StaffSalary Add DA Decimal(15,2)", MainCon)
        SKCREATE1("Alter table StaffSalary Add CashBank char(1)", MainCon)
        SKCREATE1("Alter table StaffSalary Add Adjt char(1)", MainCon)
        SKCREATE1("Alter table StaffSalary Add UpTime DateTime", MainCon)
        SKCREATE1("Alter table StaffSalary Add Edi varchar(1)", MainCon)
        SKCREATE1("Alter table StaffSalary Add EdiStaff varchar(50)", MainCon)
        SKCREATE1("Alter table StaffSalary Add EDIDated smalldatetime", MainCon)
        SKCREATE1("Alter table StaffSalary Add EdiTime DateTime", MainCon)
        SKCREATE1("Alter table StaffSalary Add De varchar(1)", MainCon)
        SKCREATE1("Alter table StaffSalary Add DeDated smalldatetime", MainCon)
        SKCREATE1("Alter table StaffSalary Add DeTime DateTime", MainCon)
        SKCREATE1("Alter table StaffSalary Add deStaff varchar(50)", MainCon)
        SKCREATE1("Alter table StaffSalary Add ProjectCode int", MainCon)
        SKCREATE1("Alter table StaffSalary Add Shifts int", MainCon)
        SKCREATE1("Alter table StaffSalary Add UpDated smalldatetime", MainCon)
        SKCREATE1("Alter table StaffSalary Add UpStaff varchar(50)", MainCon)
        SKCREATE1("Alter table StaffSalary Add CusCode Decimal(20,5)", MainCon)
        SKCREATE1("Alter table StaffSalary Add Transfered char(1)", MainCon)
        SKCREATE1("Alter table StaffSalary Add TransferedDate smalldatetime", MainCon)
        SKCREATE1("Alter table StaffSalary Add TransferedTime DateTime", MainCon)
        rs1 = New DataTable
        ada1 = New SqlClient.SqlDataAdapter("Select * from branch Order by BranchCode", MainCon)
        cmd1 = New SqlCommandBuilder(ada1)
        ada1.Fill(rs1)
        For R = 0 To rs1.Rows.Count - 1
            ' One ALTER is sent per nonzero code; for example, branch codes 1, 2 and 5 add BR1,
            ' BR2 and BR5 to StaffSalary in that order.
            If Val(rs1.Rows(R).Item("BranchCode") & "") <> 0 Then SKCREATE1("Alter table StaffSalary Add BR" & Val(rs1.Rows(R).Item("BranchCode") & "") & " char(1)", MainCon)
        Next
        SKCREATE1("Alter table StaffSalary Add DesignationCode int", MainCon)
        SKCREATE1("Alter table StaffSalary Add SubCode int", MainCon)
        SKCREATE1("Alter table StaffSalary ADD StartHrs decimal(20,3)", MainCon)
        SKCREATE1("Alter table StaffSalary ADD EndHrs decimal(20,3)", MainCon)
        SKCREATE1("Alter table StaffSalary Add TmpRno BigInt", MainCon)
        SKCREATE1("Alter table StaffSalary Add DelReason varchar(100)", MainCon)
        SKCREATE1("Alter table StaffSalary Add Remarks varchar(100)", MainCon)
        SKCREATE1("Alter table StaffSalary Add Supervisor decimal(20,5)", MainCon)
        SKCREATE1("Alter table StaffSalary Add JobCardNo Varchar(20)", MainCon)
        SKCREATE1("Alter table StaffSalary Add RefNo decimal(20,5)", MainCon)
        SKCREATE1("Alter table StaffSalary Add YearControl Varchar(4)", MainCon)
        SKCREATE1("Alter table StaffSalary Add RecIssNo BigInt", MainCon)
        SKCREATE1("Alter table StaffSalary Add InOut char(1)", MainCon)
        ' Sal_Diff and the columns after it are added after InOut, so ALTER ADD places them at the
        ' end of the table in this order.
        SKCREATE1("Alter table StaffSalary Add Sal_Diff Decimal(15,2)", MainCon)
        SKCREATE1("Alter table StaffSalary Add Bank Decimal(15,2)", MainCon)
        SKCREATE1("Alter table StaffSalary Add Cash Decimal(15,2)", MainCon)
        ' The advance and jewel groups follow the opening, current, adjusted, balance pattern that
        ' StaffPerfomance uses for leave with OpeLeave, CurLeave and BalLeave.
        SKCREATE1("Alter table StaffSalary Add OpeAdvance Decimal(15,2)", MainCon)
        SKCREATE1("Alter table StaffSalary Add CurAdvance Decimal(15,2)", MainCon)
        SKCREATE1("Alter table StaffSalary Add AdjAdvance Decimal(15,2)", MainCon)
        SKCREATE1("Alter table StaffSalary Add BalAdvance Decimal(15,2)", MainCon)
        SKCREATE1("Alter table StaffSalary Add OpeJewel Decimal(15,2)", MainCon)
        SKCREATE1("Alter table StaffSalary Add CurJewel Decimal(15,2)", MainCon)
        SKCREATE1("Alter table StaffSalary Add AdjJewel Decimal(15,2)", MainCon)
        SKCREATE1("Alter table StaffSalary Add BalJewel Decimal(15,2)", MainCon)
        ' DepartMentCode is added only to StaffSalary among the three tables.
        SKCREATE1("Alter table StaffSalary Add DepartMentCode int", MainCon)
    End Sub

End Class
