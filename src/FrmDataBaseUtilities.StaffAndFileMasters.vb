' Builds or extends the SQL Server tables for shifts, staff attendance, attendance details,
' designations, files, lockers and vehicle salary, sending each DDL or data statement to SKCREATE1
' along with the MainCon connection. Each method first shows the database name and the table being
' worked on in two labels, then creates the table with only an identity column Rno and adds every
' other column through its own Alter Table call. On a database where the table is already partly
' built, the server rejects the statements for tables or columns that already exist, and each
' rejected statement is a separate call from the rest. All methods except Shifts also read the
' branch table and add a char(1) column named BR plus the branch code for each nonzero code, so
' the branch table must exist and hold its rows before those methods run. The shared fields rs1,
' ada1 and cmd1 are replaced on every such call, and Shifts alone also clears and refills its
' rows.
Imports System.Data.SqlClient

Partial Public Class FrmDataBaseUtilities
    Inherits System.Windows.Forms.Form

    'Branch Table

    Private Sub Shifts()
        ' Each label change is followed by Refresh on the label and on the form because the SQL
        ' calls below run synchronously on the UI thread; without the forced repaint the labels
        ' would keep their old text until the whole method returned.
        LBLDATABASENAME.Text = Trim(MainCon.Database)
        LBLDATABASENAME.Refresh()
        Me.Refresh()
        LblTableName.Text = "Shifts"
        LblTableName.Refresh()
        Me.Refresh()

        ' The table starts with only the identity column so that every later column arrives
        ' through a separate Alter statement.
        SKCREATE1("create table Shifts(Rno int identity(1,1))", MainCon)
        SKCREATE1("Alter table Shifts Add ShiftName VarChar(50)", MainCon)
        SKCREATE1("Alter table Shifts Add ShiftCode int", MainCon)
        ' Truncate removes every row and also resets the identity seed, so after a full run the
        ' table holds exactly seven rows with Rno 1 to 7 lining up with ShiftCode 1 to 7, and
        ' running the method again does not duplicate them. It has to come after the columns exist
        ' and before the inserts.
        SKCREATE1("Truncate Table Shifts", MainCon)
        ' Seven fixed rows follow, named SHIFT1 to SHIFT7 with integer ShiftCode 1 to 7.
        SKCREATE1("Insert Into Shifts(ShiftName,ShiftCode) values ('SHIFT1',1)", MainCon)
        SKCREATE1("Insert Into Shifts(ShiftName,ShiftCode) values ('SHIFT2',2)", MainCon)
        SKCREATE1("Insert Into Shifts(ShiftName,ShiftCode) values ('SHIFT3',3)", MainCon)
        SKCREATE1("Insert Into Shifts(ShiftName,ShiftCode) values ('SHIFT4',4)", MainCon)
        SKCREATE1("Insert Into Shifts(ShiftName,ShiftCode) values ('SHIFT5',5)", MainCon)
        SKCREATE1("Insert Into Shifts(ShiftName,ShiftCode) values ('SHIFT6',6)", MainCon)
        SKCREATE1("Insert Into Shifts(ShiftName,ShiftCode) values ('SHIFT7',7)", MainCon)


    End Sub

    Private Sub StaffAttnd()

        LBLDATABASENAME.Text = Trim(MainCon.Database)
        LBLDATABASENAME.Refresh()
        Me.Refresh()
        LblTableName.Text = "StaffAttnd"
        LblTableName.Refresh()
        Me.Refresh()

        ' Same create-then-extend pattern as Shifts, but no rows are inserted or removed, so
        ' existing attendance data survives a rerun.
        SKCREATE1("create table StaffAttnd(Rno int identity(1,1))", MainCon)
        CheckIdentity("Rno")
        SKCREATE1("Alter table StaffAttnd Add Oper_Code decimal(20,5)", MainCon)
        ' A smalldatetime column stores to the minute within 1900 to 2079, while the DateTime
        ' columns beside it keep fractions of a second, so each date column here has a separately
        ' typed time companion.
        SKCREATE1("Alter table StaffAttnd Add ADate SmallDateTime", MainCon)
        SKCREATE1("Alter table StaffAttnd Add ATime DateTime", MainCon)
        SKCREATE1("Alter table StaffAttnd Add AInOut Char(1)", MainCon)
        SKCREATE1("Alter table StaffAttnd Add UpTime DateTime", MainCon)
        SKCREATE1("Alter table StaffAttnd Add Edi varchar(1)", MainCon)
        SKCREATE1("Alter table StaffAttnd Add EdiStaff varchar(50)", MainCon)
        SKCREATE1("Alter table StaffAttnd Add EDIDated smalldatetime", MainCon)
        SKCREATE1("Alter table StaffAttnd Add EdiTime DateTime", MainCon)
        SKCREATE1("Alter table StaffAttnd Add De varchar(1)", MainCon)
        SKCREATE1("Alter table StaffAttnd Add DeDated smalldatetime", MainCon)
        SKCREATE1("Alter table StaffAttnd Add DeTime DateTime", MainCon)
        SKCREATE1("Alter table StaffAttnd Add deStaff varchar(50)", MainCon)

        SKCREATE1("Alter table StaffAttnd Add FROMDate smalldatetime", MainCon)
        SKCREATE1("Alter table StaffAttnd Add TODate smalldatetime", MainCon)
        SKCREATE1("Alter table StaffAttnd Add Active varchar(1)", MainCon)
        SKCREATE1("Alter table StaffAttnd Add ProjectCode int", MainCon)
        SKCREATE1("Alter table StaffAttnd Add Shifts int", MainCon)

        SKCREATE1("Alter table StaffAttnd Add UpDated smalldatetime", MainCon)
        SKCREATE1("Alter table StaffAttnd Add UpStaff varchar(50)", MainCon)
        SKCREATE1("Alter table StaffAttnd Add CusCode Decimal(20,5)", MainCon)


        SKCREATE1("Alter table StaffAttnd Add Transfered char(1)", MainCon)
        SKCREATE1("Alter table StaffAttnd Add TransferedDate smalldatetime", MainCon)
        SKCREATE1("Alter table StaffAttnd Add TransferedTime DateTime", MainCon)

        'branchs
        rs1 = New DataTable
        ' The branch list is read fresh on every call into the shared rs1, ada1 and cmd1 fields,
        ' so the BR columns added match whatever rows the branch table holds at that moment.
        ada1 = New SqlClient.SqlDataAdapter("Select * from branch Order by BranchCode", MainCon)
        cmd1 = New SqlClient.SqlCommandBuilder(ada1)
        ' Fill opens MainCon if it is closed and returns it to its earlier state afterwards, so
        ' this works whether or not the connection is already open.
        ada1.Fill(rs1)
        For R = 0 To rs1.Rows.Count - 1
            ' A null BranchCode becomes an empty string through the concatenation, and Val of an
            ' empty string is 0, so null and zero codes are both skipped. For example, a row with
            ' BranchCode 4 produces the statement Alter table StaffAttnd Add BR4 char(1).
            If Val(rs1.Rows(R)("BranchCode") & "") <> 0 Then
                SKCREATE1("Alter table StaffAttnd Add BR" & Val(rs1.Rows(R)("BranchCode") & "") & " char(1)", MainCon)

            End If
        Next


        ' Columns added after the branch loop land after the BR columns when the table is freshly
        ' created, so their ordinal position moves with the number of branches.
        SKCREATE1("Alter table StaffAttnd Add DesignationCode int", MainCon)
        SKCREATE1("Alter table StaffAttnd Add SubCode int", MainCon)
        SKCREATE1("Alter table StaffAttnd ADD StartHrs decimal(20,3)", MainCon)
        SKCREATE1("Alter table StaffAttnd ADD EndHrs decimal(20,3)", MainCon)


        SKCREATE1("Alter table StaffAttnd Add TmpRno BigInt", MainCon)

        SKCREATE1("Alter table StaffAttnd Add DelReason varchar(100)", MainCon)

        SKCREATE1("Alter table StaffAttnd Add Remarks varchar(100)", MainCon)

        SKCREATE1("Alter table StaffAttnd Add Supervisor decimal(20,5)", MainCon)
        SKCREATE1("Alter table StaffAttnd Add JobCardNo Varchar(20)", MainCon)


        SKCREATE1("Alter table StaffAttnd Add RefNo decimal(20,5)", MainCon)
        SKCREATE1("Alter table StaffAttnd Add YearControl Varchar(4)", MainCon)

        SKCREATE1("Alter table StaffAttnd Add RecIssNo BigInt", MainCon)
        SKCREATE1("Alter table StaffAttnd Add InOut char(1)", MainCon)

    End Sub

    Private Sub StaffAttndDetailss()
        LBLDATABASENAME.Text = Trim(MainCon.Database)
        LBLDATABASENAME.Refresh()
        Me.Refresh()
        LblTableName.Text = "StaffAttndDetailss"
        LblTableName.Refresh()
        Me.Refresh()

        ' Carries the same update, edit, delete and transfer column groups as StaffAttnd, together
        ' with period columns FrDate and ToDate and a set of per-period day counts.
        SKCREATE1("create table StaffAttndDetailss(Rno int identity(1,1))", MainCon)
        SKCREATE1("Alter table StaffAttndDetailss Add Oper_Code decimal(20,5)", MainCon)
        SKCREATE1("Alter table StaffAttndDetailss Add AttnCode varchar(20)", MainCon)
        SKCREATE1("Alter table StaffAttndDetailss Add FrDate SmallDateTime", MainCon)
        SKCREATE1("Alter table StaffAttndDetailss Add ToDate SmallDateTime", MainCon)
        SKCREATE1("Alter table StaffAttndDetailss Add Branch int", MainCon)
        SKCREATE1("Alter table StaffAttndDetailss Add Designation varchar(50)", MainCon)


        ' Decimal(15,2) lets each count keep two decimal places, so a value such as 0.5 can be
        ' stored alongside whole numbers.
        SKCREATE1("Alter table StaffAttndDetailss Add Dayss Decimal(15,2)", MainCon)
        SKCREATE1("Alter table StaffAttndDetailss Add Present Decimal(15,2)", MainCon)
        SKCREATE1("Alter table StaffAttndDetailss Add W_Off Decimal(15,2)", MainCon)
        SKCREATE1("Alter table StaffAttndDetailss Add ExDW Decimal(15,2)", MainCon)
        SKCREATE1("Alter table StaffAttndDetailss Add ExNW Decimal(15,2)", MainCon)
        SKCREATE1("Alter table StaffAttndDetailss Add Extra Decimal(15,2)", MainCon)
        SKCREATE1("Alter table StaffAttndDetailss Add Overs Decimal(15,2)", MainCon)
        SKCREATE1("Alter table StaffAttndDetailss Add NightP Decimal(15,2)", MainCon)
        SKCREATE1("Alter table StaffAttndDetailss Add NightM Decimal(15,2)", MainCon)
        SKCREATE1("Alter table StaffAttndDetailss Add NightS Decimal(15,2)", MainCon)
        SKCREATE1("Alter table StaffAttndDetailss Add UpTime DateTime", MainCon)
        SKCREATE1("Alter table StaffAttndDetailss Add Edi varchar(1)", MainCon)
        SKCREATE1("Alter table StaffAttndDetailss Add EdiStaff varchar(50)", MainCon)
        SKCREATE1("Alter table StaffAttndDetailss Add EDIDated smalldatetime", MainCon)
        SKCREATE1("Alter table StaffAttndDetailss Add EdiTime DateTime", MainCon)
        SKCREATE1("Alter table StaffAttndDetailss Add De varchar(1)", MainCon)
        SKCREATE1("Alter table StaffAttndDetailss Add DeDated smalldatetime", MainCon)
        SKCREATE1("Alter table StaffAttndDetailss Add DeTime DateTime", MainCon)
        SKCREATE1("Alter table StaffAttndDetailss Add deStaff varchar(50)", MainCon)
        SKCREATE1("Alter table StaffAttndDetailss Add ProjectCode int", MainCon)
        SKCREATE1("Alter table StaffAttndDetailss Add Shifts int", MainCon)


        SKCREATE1("Alter table StaffAttndDetailss Add UpDated smalldatetime", MainCon)
        SKCREATE1("Alter table StaffAttndDetailss Add UpStaff varchar(50)", MainCon)
        SKCREATE1("Alter table StaffAttndDetailss Add CusCode Decimal(20,5)", MainCon)

        SKCREATE1("Alter table StaffAttndDetailss Add Transfered char(1)", MainCon)
        SKCREATE1("Alter table StaffAttndDetailss Add TransferedDate smalldatetime", MainCon)
        SKCREATE1("Alter table StaffAttndDetailss Add TransferedTime DateTime", MainCon)
        'branchs
        rs1 = New DataTable
        ada1 = New SqlClient.SqlDataAdapter("Select * from branch Order by BranchCode", MainCon)
        cmd1 = New SqlClient.SqlCommandBuilder(ada1)
        ada1.Fill(rs1)
        ' Rerunning after a new branch has been added sends Add statements for every branch again;
        ' the server rejects those whose BR column already exists, and only the new branch gains a
        ' column.
        For R = 0 To rs1.Rows.Count - 1
            If Val(rs1.Rows(R)("BranchCode") & "") <> 0 Then
                SKCREATE1("Alter table StaffAttndDetailss Add BR" & Val(rs1.Rows(R)("BranchCode") & "") & " char(1)", MainCon)

            End If
        Next
        ' As in StaffAttnd, these columns follow the BR columns, so in a fresh table their
        ' position depends on how many branches exist.
        SKCREATE1("Alter table StaffAttndDetailss Add DesignationCode int", MainCon)
        SKCREATE1("Alter table StaffAttndDetailss Add SubCode int", MainCon)
        SKCREATE1("Alter table StaffAttndDetailss ADD StartHrs decimal(20,3)", MainCon)
        SKCREATE1("Alter table StaffAttndDetailss ADD EndHrs decimal(20,3)", MainCon)
        SKCREATE1("Alter table StaffAttndDetailss Add TmpRno BigInt", MainCon)

        SKCREATE1("Alter table StaffAttndDetailss Add DelReason varchar(100)", MainCon)
        SKCREATE1("Alter table StaffAttndDetailss Add Remarks varchar(100)", MainCon)

        SKCREATE1("Alter table StaffAttndDetailss Add Supervisor decimal(20,5)", MainCon)
        SKCREATE1("Alter table StaffAttndDetailss Add JobCardNo Varchar(20)", MainCon)


        SKCREATE1("Alter table StaffAttndDetailss Add RefNo decimal(20,5)", MainCon)
        SKCREATE1("Alter table StaffAttndDetailss Add YearControl Varchar(4)", MainCon)
        SKCREATE1("Alter table StaffAttndDetailss Add RecIssNo BigInt", MainCon)
        SKCREATE1("Alter table StaffAttndDetailss Add InOut char(1)", MainCon)

    End Sub

    Private Sub Designation()
        LBLDATABASENAME.Text = Trim(MainCon.Database)
        LBLDATABASENAME.Refresh()
        Me.Refresh()
        LblTableName.Text = "Designation"
        LblTableName.Refresh()
        Me.Refresh()

        ' Designation is a master table; DesignationCode int here matches the int type of the
        ' DesignationCode column added to both attendance tables.
        SKCREATE1("create table Designation (Rno int identity(1,1))", MainCon)
        SKCREATE1("Alter table Designation Add Designation varchar(50)", MainCon)
        SKCREATE1("Alter table Designation Add DesignationCode int", MainCon)
        SKCREATE1("Alter table Designation Add Active varchar(1)", MainCon)
        SKCREATE1("Alter table Designation Add UpDated smalldatetime", MainCon)
        SKCREATE1("Alter table Designation Add UpTime DateTime", MainCon)
        SKCREATE1("Alter table Designation Add upStaff varchar(50)", MainCon)
        ' DesignationOrder is a plain int with no constraint, so nothing here stops two
        ' designations from sharing the same order value.
        SKCREATE1("Alter table Designation Add DesignationOrder int", MainCon)

        SKCREATE1("Alter table Designation Add Transfered char(1)", MainCon)
        SKCREATE1("Alter table Designation Add TransferedDate smalldatetime", MainCon)
        SKCREATE1("Alter table Designation Add TransferedTime DateTime", MainCon)

        'branchs
        rs1 = New DataTable
        ada1 = New SqlClient.SqlDataAdapter("Select * from branch Order by BranchCode", MainCon)
        cmd1 = New SqlClient.SqlCommandBuilder(ada1)
        ada1.Fill(rs1)
        For R = 0 To rs1.Rows.Count - 1
            If Val(rs1.Rows(R)("BranchCode") & "") <> 0 Then
                ' Same branch loop as the attendance tables, giving each designation one
                ' single-character column per nonzero branch code.
                SKCREATE1("Alter table Designation Add BR" & Val(rs1.Rows(R)("BranchCode") & "") & " char(1)", MainCon)

            End If
        Next

    End Sub

    Private Sub FileMaster()
        LBLDATABASENAME.Text = Trim(MainCon.Database)
        LBLDATABASENAME.Refresh()
        Me.Refresh()
        LblTableName.Text = "FileMaster"
        LblTableName.Refresh()
        Me.Refresh()

        ' FileMaster stores its descriptive fields (Content, LockerName, RackName) as varchar(100)
        ' text, unlike LockerMaster, which keeps int code columns for the same kinds of items.
        SKCREATE1("create table FileMaster (Rno int identity(1,1))", MainCon)
        SKCREATE1("Alter table FileMaster Add Code int", MainCon)
        SKCREATE1("Alter table FileMaster Add FileName varchar(100)", MainCon)
        SKCREATE1("Alter table FileMaster Add Content varchar(100)", MainCon)
        SKCREATE1("Alter table FileMaster Add LockerName varchar(100)", MainCon)
        SKCREATE1("Alter table FileMaster Add RackName varchar(100)", MainCon)

        SKCREATE1("Alter table FileMaster Add Remarks varchar(100)", MainCon)


        SKCREATE1("Alter table FileMaster Add UpDated smalldatetime", MainCon)
        SKCREATE1("Alter table FileMaster Add UpTime DateTime", MainCon)
        SKCREATE1("Alter table FileMaster Add upStaff varchar(50)", MainCon)


        ' Edi and De are char(1) here, while the attendance tables declare them varchar(1); both
        ' hold a single character.
        SKCREATE1("Alter table FileMaster Add Edi char(1)", MainCon)
        SKCREATE1("Alter table FileMaster Add EdiDated smalldatetime", MainCon)
        SKCREATE1("Alter table FileMaster Add EdiTime DateTime", MainCon)
        SKCREATE1("Alter table FileMaster Add EdiStaff varchar(50)", MainCon)

        SKCREATE1("Alter table FileMaster Add De char(1)", MainCon)
        SKCREATE1("Alter table FileMaster Add DeDated smalldatetime", MainCon)
        SKCREATE1("Alter table FileMaster Add DeTime DateTime", MainCon)
        SKCREATE1("Alter table FileMaster Add DeStaff varchar(50)", MainCon)


        SKCREATE1("Alter table FileMaster Add Transfered char(1)", MainCon)
        SKCREATE1("Alter table FileMaster Add TransferedDate smalldatetime", MainCon)
        SKCREATE1("Alter table FileMaster Add TransferedTime DateTime", MainCon)

        'branchs
        rs1 = New DataTable
        ada1 = New SqlClient.SqlDataAdapter("Select * from branch Order by BranchCode", MainCon)
        cmd1 = New SqlClient.SqlCommandBuilder(ada1)
        ada1.Fill(rs1)
        For R = 0 To rs1.Rows.Count - 1
            If Val(rs1.Rows(R)("BranchCode") & "") <> 0 Then
                ' For example, with branch codes 1 and 2 this adds BR1 and BR2, and a row with a
                ' null code adds nothing.
                SKCREATE1("Alter table FileMaster Add BR" & Val(rs1.Rows(R)("BranchCode") & "") & " char(1)", MainCon)

            End If
        Next

    End Sub

    Private Sub LockerMaster()
        LBLDATABASENAME.Text = Trim(MainCon.Database)
        LBLDATABASENAME.Refresh()
        Me.Refresh()
        LblTableName.Text = "LockerMaster"
        LblTableName.Refresh()
        Me.Refresh()

        SKCREATE1("create table LockerMaster (Rno int identity(1,1))", MainCon)
        ' LockerMaster records its file, content, locker and rack as int codes rather than as
        ' names.
        SKCREATE1("Alter table LockerMaster Add Code int", MainCon)
        SKCREATE1("Alter table LockerMaster Add FileCode int", MainCon)
        SKCREATE1("Alter table LockerMaster Add ContentCode int", MainCon)
        SKCREATE1("Alter table LockerMaster Add LockerCode int", MainCon)
        SKCREATE1("Alter table LockerMaster Add RackCode int", MainCon)
        SKCREATE1("Alter table LockerMaster Add Remarks varchar(100)", MainCon)
        ' The Alter Column after the Add matters on a database where Remarks already exists with
        ' another type or length: the Add is rejected there, and this statement converts the
        ' existing column to varchar(100). On a fresh table it restates the same type.
        SKCREATE1("Alter table LockerMaster Alter Column Remarks varchar(100)", MainCon)

        ' Active here is char(1), while StaffAttnd and VehSalaryMaster declare their Active
        ' columns as varchar(1).
        SKCREATE1("Alter table LockerMaster Add Active char(1)", MainCon)
        SKCREATE1("Alter table LockerMaster Add UpDated smalldatetime", MainCon)
        SKCREATE1("Alter table LockerMaster Add UpTime DateTime", MainCon)
        SKCREATE1("Alter table LockerMaster Add upStaff varchar(50)", MainCon)


        SKCREATE1("Alter table LockerMaster Add Edi char(1)", MainCon)
        SKCREATE1("Alter table LockerMaster Add EdiDated smalldatetime", MainCon)
        SKCREATE1("Alter table LockerMaster Add EdiTime DateTime", MainCon)
        SKCREATE1("Alter table LockerMaster Add EdiStaff varchar(50)", MainCon)

        SKCREATE1("Alter table LockerMaster Add De char(1)", MainCon)
        SKCREATE1("Alter table LockerMaster Add DeDated smalldatetime", MainCon)
        SKCREATE1("Alter table LockerMaster Add DeTime DateTime", MainCon)
        SKCREATE1("Alter table LockerMaster Add DeStaff varchar(50)", MainCon)


        SKCREATE1("Alter table LockerMaster Add Transfered char(1)", MainCon)
        SKCREATE1("Alter table LockerMaster Add TransferedDate smalldatetime", MainCon)
        SKCREATE1("Alter table LockerMaster Add TransferedTime DateTime", MainCon)

        'branchs
        rs1 = New DataTable
        ada1 = New SqlClient.SqlDataAdapter("Select * from branch Order by BranchCode", MainCon)
        cmd1 = New SqlClient.SqlCommandBuilder(ada1)
        ada1.Fill(rs1)
        For R = 0 To rs1.Rows.Count - 1
            If Val(rs1.Rows(R)("BranchCode") & "") <> 0 Then
                SKCREATE1("Alter table LockerMaster Add BR" & Val(rs1.Rows(R)("BranchCode") & "") & " char(1)", MainCon)

            End If
        Next


        ' DocNo and DocDate are added after the branch loop, so in a freshly created table they
        ' follow all the BR columns.
        SKCREATE1("Alter table LockerMaster Add DocNo varchar(50)", MainCon)
        SKCREATE1("Alter table LockerMaster Add DocDate SmallDateTime", MainCon)

    End Sub

    Private Sub VehSalaryMaster()

        LBLDATABASENAME.Text = Trim(MainCon.Database)
        LBLDATABASENAME.Refresh()
        Me.Refresh()
        LblTableName.Text = "VehSalaryMaster"
        LblTableName.Refresh()
        Me.Refresh()

        ' Creates the vehicle salary table, which has its own FROMDate and TODate period range and
        ' one decimal amount column per shift kind.
        SKCREATE1("create table VehSalaryMaster(Rno int identity(1,1))", MainCon)

        SKCREATE1("Alter table VehSalaryMaster Add Oper_Code decimal(20,5)", MainCon)
        SKCREATE1("Alter table VehSalaryMaster Add ProCode int", MainCon)

        SKCREATE1("Alter table VehSalaryMaster Add FROMDate smalldatetime", MainCon)
        SKCREATE1("Alter table VehSalaryMaster Add TODate smalldatetime", MainCon)
        SKCREATE1("Alter table VehSalaryMaster Add Active varchar(1)", MainCon)
        ' FirstShift, SecondShift, WorkShop, WorkShop2 and Halt are Decimal(15,2), holding up to
        ' thirteen digits before the point and two after.
        SKCREATE1("Alter table VehSalaryMaster Add FirstShift Decimal(15,2)", MainCon)
        SKCREATE1("Alter table VehSalaryMaster Add SecondShift Decimal(15,2)", MainCon)
        SKCREATE1("Alter table VehSalaryMaster Add WorkShop Decimal(15,2)", MainCon)
        SKCREATE1("Alter table VehSalaryMaster Add WorkShop2 Decimal(15,2)", MainCon)
        SKCREATE1("Alter table VehSalaryMaster Add Halt Decimal(15,2)", MainCon)
        ' Fixed is a single character held next to the amount columns.
        SKCREATE1("Alter table VehSalaryMaster Add Fixed char(1)", MainCon)

        SKCREATE1("Alter table VehSalaryMaster Add CusCode Decimal(20,5)", MainCon)
        SKCREATE1("Alter table VehSalaryMaster Add ProjectCode int", MainCon)

        SKCREATE1("Alter table VehSalaryMaster Add UpDated smalldatetime", MainCon)
        SKCREATE1("Alter table VehSalaryMaster Add UpTime DateTime", MainCon)
        SKCREATE1("Alter table VehSalaryMaster Add UpStaff varchar(50)", MainCon)

        SKCREATE1("Alter table VehSalaryMaster Add Edi varchar(1)", MainCon)
        SKCREATE1("Alter table VehSalaryMaster Add EdiStaff varchar(50)", MainCon)
        SKCREATE1("Alter table VehSalaryMaster Add EDIDated smalldatetime", MainCon)
        SKCREATE1("Alter table VehSalaryMaster Add EdiTime DateTime", MainCon)

        SKCREATE1("Alter table VehSalaryMaster Add De varchar(1)", MainCon)
        SKCREATE1("Alter table VehSalaryMaster Add DeDated smalldatetime", MainCon)
        SKCREATE1("Alter table VehSalaryMaster Add DeTime DateTime", MainCon)
        SKCREATE1("Alter table VehSalaryMaster Add deStaff varchar(50)", MainCon)
        SKCREATE1("Alter table VehSalaryMaster Add Transfered char(1)", MainCon)
        SKCREATE1("Alter table VehSalaryMaster Add TransferedDate smalldatetime", MainCon)
        SKCREATE1("Alter table VehSalaryMaster Add TransferedTime DateTime", MainCon)

        'branchs
        rs1 = New DataTable
        ada1 = New SqlClient.SqlDataAdapter("Select * from branch Order by BranchCode", MainCon)
        cmd1 = New SqlClient.SqlCommandBuilder(ada1)
        ada1.Fill(rs1)
        For R = 0 To rs1.Rows.Count - 1
            If Val(rs1.Rows(R)("BranchCode") & "") <> 0 Then
                ' Same branch loop as the other tables; each nonzero branch code adds one char(1)
                ' BR column to VehSalaryMaster.
                SKCREATE1("Alter table VehSalaryMaster Add BR" & Val(rs1.Rows(R)("BranchCode") & "") & " char(1)", MainCon)

            End If
        Next
        ' CShift is added after the branch loop, so with three branches in a fresh table it lands
        ' after BR columns for all three, whereas FirstShift and the other amount columns sit
        ' before them.
        SKCREATE1("Alter table VehSalaryMaster Add CShift Decimal(15,2)", MainCon)
    End Sub


End Class
