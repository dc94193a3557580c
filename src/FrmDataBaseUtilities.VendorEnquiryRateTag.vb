' Brings four tables (VendorVisit, ProductEnquiry, CentRateMaster, TagType) and a fifth,
' GIFTFIXMASTER, up to their expected column layout on the database behind conset.MainCon. Each
' routine first shows the database and table name on the form, then sends one CREATE TABLE
' followed by one ALTER TABLE per column through conset.SKCREATE1, so every column is its own
' statement. Three routines run only for listed company codes; TagType and GIFTFIXMASTER run for
' every company. Those last two also read the branch table and add one flag column per branch.
' They reuse the shared form fields rs1, ada1, cmd1 and R, so a caller must not expect those
' fields to keep earlier values.
Imports System.Data.SqlClient
Partial Public Class FrmDataBaseUtilities
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the VendorVisit table, but only for the company codes accepted by the test below.
    ''' </summary>
    Private Sub VendorVisit()
        ' The empty Then and ElseIf branches let matching codes fall through to the table work.
        ' Every other code leaves at Exit Sub. The code is trimmed and uppercased first, so "
        ' srr05 " becomes "SRR05" and is accepted, while "SRR02" is not listed and exits without
        ' touching the database.
        If UCase(Trim(conset.compcode)) = "SKSUN" Then
        ElseIf UCase(Trim(conset.compcode)) = "HEADS" Or UCase(Trim(conset.compcode)) = "YERCD" Or UCase(Trim(conset.compcode)) = "GIRIS" Or UCase(Trim(conset.compcode)) = "SRR01" Or UCase(Trim(conset.compcode)) = "CCCCC" Or UCase(Trim(conset.compcode)) = "SRR03" Or UCase(Trim(conset.compcode)) = "SRR25" Or UCase(Trim(conset.compcode)) = "SRR25" Or UCase(Trim(conset.compcode)) = "SRR04" Or UCase(Trim(conset.compcode)) = "SRR12" Or UCase(Trim(conset.compcode)) = "SRR05" Or UCase(Trim(conset.compcode)) = "SRR09" Or UCase(Trim(conset.compcode)) = "SRR13" Or UCase(Trim(conset.compcode)) = "SRR14" Or UCase(Trim(conset.compcode)) = "SRR15" Or UCase(Trim(conset.compcode)) = "SRR16" Or UCase(Trim(conset.compcode)) = "SRR17" Or UCase(Trim(conset.compcode)) = "SRR18" Or UCase(Trim(conset.compcode)) = "SRR19" Or UCase(Trim(conset.compcode)) = "SRR20" Or UCase(Trim(conset.compcode)) = "SRR21" Or UCase(Trim(conset.compcode)) = "SRR22" Or UCase(Trim(conset.compcode)) = "SRR23" Or UCase(Trim(conset.compcode)) = "SRR06" Then
        Else
            Exit Sub
        End If
        ' Label updates are followed by Refresh so the form repaints straight away. The schema
        ' statements run on the UI thread, so without this the labels would not change until the
        ' whole routine returned.
        LBLDATABASENAME.Text = Trim(conset.MainCon.Database)
        LBLDATABASENAME.Refresh()
        Me.Refresh()
        LblTableName.Text = "VendorVisit"
        LblTableName.Refresh()
        Me.Refresh()
        ' The table is created with only the identity column. Every other column is added by its
        ' own ALTER statement, so the same sequence can be run again on a database where the table
        ' already exists. On such a database SQL Server rejects this CREATE and any ADD of a
        ' column that is already there.
        conset.SKCREATE1("create table VendorVisit (Rno int identity(1,1))", conset.MainCon)
        CheckIdentity("Rno")
        conset.SKCREATE1("Alter table VendorVisit Add Rno int identity(1,1)", conset.MainCon)
        ' Here CusCode is a decimal(20,5), as in CentRateMaster. ProductEnquiry declares its
        ' CusCode as varchar(100), so the two columns are not interchangeable.
        conset.SKCREATE1("Alter table VendorVisit Add CusCode decimal(20,5)", conset.MainCon)
        conset.SKCREATE1("Alter table VendorVisit Add WeekDayDate char(1)", conset.MainCon)
        conset.SKCREATE1("Alter table VendorVisit Add Days int", conset.MainCon)
        conset.SKCREATE1("Alter table VendorVisit Add Active varchar(1)", conset.MainCon)
        conset.SKCREATE1("Alter table VendorVisit Add UpDated smalldatetime", conset.MainCon)
        conset.SKCREATE1("Alter table VendorVisit Add UpTime DateTime", conset.MainCon)
        conset.SKCREATE1("Alter table VendorVisit Add upStaff varchar(50)", conset.MainCon)
        conset.SKCREATE1("Alter table VendorVisit Add De varchar(1)", conset.MainCon)
        conset.SKCREATE1("Alter table VendorVisit Add DeStaff varchar(30)", conset.MainCon)
        conset.SKCREATE1("Alter table VendorVisit Add DeDated smalldatetime", conset.MainCon)
        conset.SKCREATE1("Alter table VendorVisit Add DeTime DateTime", conset.MainCon)
        conset.SKCREATE1("Alter table VendorVisit Add VisitDate DateTime", conset.MainCon)
        conset.SKCREATE1("Alter table VendorVisit Add Transfered char(1)", conset.MainCon)
        conset.SKCREATE1("Alter table VendorVisit Add TransferedDate smalldatetime", conset.MainCon)
        conset.SKCREATE1("Alter table VendorVisit Add TransferedTime DateTime", conset.MainCon)
        conset.SKCREATE1("Alter table VendorVisit Add Remarks varchar(200)", conset.MainCon)
    End Sub

    ''' <summary>
    ''' Builds the ProductEnquiry table. It uses the same company-code gate as VendorVisit, so both
    ''' tables exist for exactly the same set of companies.
    ''' </summary>
    Private Sub ProductEnquiry()
        If UCase(Trim(conset.compcode)) = "SKSUN" Then
        ElseIf UCase(Trim(conset.compcode)) = "HEADS" Or UCase(Trim(conset.compcode)) = "YERCD" Or UCase(Trim(conset.compcode)) = "GIRIS" Or UCase(Trim(conset.compcode)) = "SRR01" Or UCase(Trim(conset.compcode)) = "CCCCC" Or UCase(Trim(conset.compcode)) = "SRR03" Or UCase(Trim(conset.compcode)) = "SRR25" Or UCase(Trim(conset.compcode)) = "SRR25" Or UCase(Trim(conset.compcode)) = "SRR04" Or UCase(Trim(conset.compcode)) = "SRR12" Or UCase(Trim(conset.compcode)) = "SRR05" Or UCase(Trim(conset.compcode)) = "SRR09" Or UCase(Trim(conset.compcode)) = "SRR13" Or UCase(Trim(conset.compcode)) = "SRR14" Or UCase(Trim(conset.compcode)) = "SRR15" Or UCase(Trim(conset.compcode)) = "SRR16" Or UCase(Trim(conset.compcode)) = "SRR17" Or UCase(Trim(conset.compcode)) = "SRR18" Or UCase(Trim(conset.compcode)) = "SRR19" Or UCase(Trim(conset.compcode)) = "SRR20" Or UCase(Trim(conset.compcode)) = "SRR21" Or UCase(Trim(conset.compcode)) = "SRR22" Or UCase(Trim(conset.compcode)) = "SRR23" Or UCase(Trim(conset.compcode)) = "SRR06" Then
        Else
            Exit Sub
        End If
        LBLDATABASENAME.Text = Trim(conset.MainCon.Database)
        LBLDATABASENAME.Refresh()
        Me.Refresh()
        LblTableName.Text = "ProductEnquiry"
        LblTableName.Refresh()
        Me.Refresh()
        ' Unlike VendorVisit, no CheckIdentity call or second Rno add follows the create here.
        conset.SKCREATE1("create table ProductEnquiry (Rno int identity(1,1))", conset.MainCon)
        conset.SKCREATE1("Alter table ProductEnquiry Add EntryCode int", conset.MainCon)
        conset.SKCREATE1("Alter table ProductEnquiry Add SubCode int", conset.MainCon)
        conset.SKCREATE1("Alter table ProductEnquiry Add SubProName varchar(100)", conset.MainCon)
        conset.SKCREATE1("Alter table ProductEnquiry Add CusCode varchar(100)", conset.MainCon)
        conset.SKCREATE1("Alter table ProductEnquiry Add CusName varchar(100)", conset.MainCon)
        conset.SKCREATE1("Alter table ProductEnquiry Add Cell varchar(100)", conset.MainCon)
        ' The ADD sets the type only when the column is new. The ALTER COLUMN on the next line
        ' then forces Pieces to decimal(15,3) even if the column already existed with a different
        ' type.
        conset.SKCREATE1("Alter table ProductEnquiry Add Pieces Decimal(15,3)", conset.MainCon)
        conset.SKCREATE1("Alter table ProductEnquiry Alter Column Pieces Decimal(15,3)", conset.MainCon)
        conset.SKCREATE1("Alter table ProductEnquiry Add NoDays int", conset.MainCon)
        conset.SKCREATE1("Alter table ProductEnquiry Add EntryDate smalldatetime", conset.MainCon)
        conset.SKCREATE1("Alter table ProductEnquiry Add DueDate smalldatetime", conset.MainCon)
        conset.SKCREATE1("Alter table ProductEnquiry Add Active varchar(1)", conset.MainCon)
        conset.SKCREATE1("Alter table ProductEnquiry Add Branch int", conset.MainCon)
        conset.SKCREATE1("Alter table ProductEnquiry Add upStaff varchar(50)", conset.MainCon)
        conset.SKCREATE1("Alter table ProductEnquiry Add UpDated smalldatetime", conset.MainCon)
        conset.SKCREATE1("Alter table ProductEnquiry Add UpTime DateTime", conset.MainCon)
        conset.SKCREATE1("Alter table ProductEnquiry Add Edi varchar(1)", conset.MainCon)
        conset.SKCREATE1("Alter table ProductEnquiry Add EDIDated smalldatetime", conset.MainCon)
        conset.SKCREATE1("Alter table ProductEnquiry Add EdiTime DateTime", conset.MainCon)
        conset.SKCREATE1("Alter table ProductEnquiry Add De varchar(1)", conset.MainCon)
        conset.SKCREATE1("Alter table ProductEnquiry Add DeDated smalldatetime", conset.MainCon)
        conset.SKCREATE1("Alter table ProductEnquiry Add DeTime DateTime", conset.MainCon)
        conset.SKCREATE1("Alter table ProductEnquiry Add DelReason Varchar(100)", conset.MainCon)
        conset.SKCREATE1("Alter table ProductEnquiry Add DeStaff varchar(50)", conset.MainCon)
        conset.SKCREATE1("Alter table ProductEnquiry Add EdiStaff varchar(50)", conset.MainCon)

    End Sub
    ''' <summary>
    ''' Builds CentRateMaster for a different company list from the two tables above, so a company
    ''' may get this table without VendorVisit and ProductEnquiry, and the reverse.
    ''' </summary>
    Private Sub CentRateMaster()
        ' The match is an exact string test after trimming and uppercasing. A code such as "SRR10"
        ' proceeds, while "SRR01", which the VendorVisit gate accepts, leaves here.
        If UCase(Trim(conset.compcode)) = "SKSUN" Or UCase(Trim(conset.compcode)) = "SRIKA" Or UCase(Trim(conset.compcode)) = "SRR10" Or UCase(Trim(conset.compcode)) = "SRR11" Or UCase(Trim(conset.compcode)) = "SRILJ" Or UCase(Trim(conset.compcode)) = "AAAAA" Or UCase(Trim(conset.compcode)) = "BBBBB" Or UCase(Trim(conset.compcode)) = "DDDDD" Then
        Else
            Exit Sub
        End If
        LBLDATABASENAME.Text = Trim(conset.MainCon.Database)
        LBLDATABASENAME.Refresh()
        Me.Refresh()
        LblTableName.Text = "CENTRATEMASTER"
        LblTableName.Refresh()
        Me.Refresh()
        ' FromWeight and ToWeight share the decimal(9,3) type, so both bounds hold at most six
        ' integer digits and three decimals.
        conset.SKCREATE1("Create table CentRateMaster (Rno int identity(1,1))", conset.MainCon)
        conset.SKCREATE1("Alter table CentRateMaster Add CusCode decimal(20,5)", conset.MainCon)
        conset.SKCREATE1("Alter table CentRateMaster Add FromWeight Decimal(9,3)", conset.MainCon)
        conset.SKCREATE1("Alter table CentRateMaster Add ToWeight Decimal(9,3)", conset.MainCon)
        conset.SKCREATE1("Alter table CentRateMaster Add Procode int", conset.MainCon)
        conset.SKCREATE1("Alter table CentRateMaster Add SubCode int", conset.MainCon)
        conset.SKCREATE1("Alter table CentRateMaster Add Rate Decimal(9,2)", conset.MainCon)
        conset.SKCREATE1("Alter table CentRateMaster Add CalcType char(1)", conset.MainCon)
        conset.SKCREATE1("Alter table CentRateMaster Add UpDated smalldatetime", conset.MainCon)
        conset.SKCREATE1("Alter table CentRateMaster Add UpTime DateTime", conset.MainCon)
        conset.SKCREATE1("Alter table CentRateMaster Add Edi varchar(1)", conset.MainCon)
        conset.SKCREATE1("Alter table CentRateMaster Add EDIDated smalldatetime", conset.MainCon)
        conset.SKCREATE1("Alter table CentRateMaster Add EdiTime DateTime", conset.MainCon)
        conset.SKCREATE1("Alter table CentRateMaster Add De varchar(1)", conset.MainCon)
        conset.SKCREATE1("Alter table CentRateMaster Add DeDated smalldatetime", conset.MainCon)
        conset.SKCREATE1("Alter table CentRateMaster Add DeTime DateTime", conset.MainCon)
        conset.SKCREATE1("Alter table CentRateMaster Add RefNo decimal(20,5)", conset.MainCon)
        conset.SKCREATE1("Alter table CentRateMaster Add YearControl Varchar(4)", conset.MainCon)
        conset.SKCREATE1("Alter table CentRateMaster Add Branch int", conset.MainCon)
        conset.SKCREATE1("Alter table CentRateMaster Add upStaff varchar(50)", conset.MainCon)
        conset.SKCREATE1("Alter table CentRateMaster Add EdiStaff varchar(50)", conset.MainCon)
        conset.SKCREATE1("Alter table CentRateMaster Add deStaff varchar(50)", conset.MainCon)
        conset.SKCREATE1("Alter table CentRateMaster Add SizeCode int", conset.MainCon)
        conset.SKCREATE1("Alter table CentRateMaster Add TagType int", conset.MainCon)
        conset.SKCREATE1("Alter table CentRateMaster Add ProjectCode int", conset.MainCon)
    End Sub
    ''' <summary>
    ''' Builds TagType with no company-code gate, so it runs for every company. It then adds one BRn
    ''' flag column for each branch found in the branch table.
    ''' </summary>
    Private Sub TagType()

        LBLDATABASENAME.Text = Trim(conset.MainCon.Database)
        LBLDATABASENAME.Refresh()
        Me.Refresh()
        LblTableName.Text = "TagType"
        LblTableName.Refresh()
        Me.Refresh()
        ' Same create-then-add pattern as VendorVisit, including the CheckIdentity("Rno") call
        ' before Rno is added again.
        conset.SKCREATE1("create table TagType (Rno int identity(1,1))", conset.MainCon)
        CheckIdentity("Rno")
        conset.SKCREATE1("Alter table TagType Add Rno int identity(1,1)", conset.MainCon)
        conset.SKCREATE1("Alter table TAGTYPE Add Type varchar(30)", conset.MainCon)
        conset.SKCREATE1("Alter table TAGTYPE Add Active varchar(1)", conset.MainCon)
        conset.SKCREATE1("Alter table TAGTYPE Add TagTypeCode int", conset.MainCon)
        conset.SKCREATE1("Alter table TAGTYPE Add UpDated smalldatetime", conset.MainCon)
        conset.SKCREATE1("Alter table TAGTYPE Add UpTime DateTime", conset.MainCon)
        conset.SKCREATE1("Alter table TAGTYPE Add upStaff varchar(50)", conset.MainCon)
        conset.SKCREATE1("Alter table TAGTYPE Add ProjectCode int", conset.MainCon)
        conset.SKCREATE1("Alter table TAGTYPE Add Transfered char(1)", conset.MainCon)
        conset.SKCREATE1("Alter table TAGTYPE Add TransferedDate smalldatetime", conset.MainCon)
        conset.SKCREATE1("Alter table TAGTYPE Add TransferedTime DateTime", conset.MainCon)
        conset.SKCREATE1("Alter table TAGTYPE Add TmpRno BigInt", conset.MainCon)
        ' The branch query reuses the shared rs1, ada1 and cmd1 fields, so after this routine they
        ' hold the branch table rather than any earlier result. Fill loads every branch row,
        ' ordered by BranchCode, into the fresh DataTable.
        rs1 = New DataTable
        ada1 = New SqlDataAdapter("Select * from branch Order by BranchCode", conset.MainCon)
        cmd1 = New SqlCommandBuilder(ada1)
        ada1.Fill(rs1)
        ' R is a shared form field used as the row index, so it is reset to 0 before the loop. The
        ' loop runs zero times when the branch table is empty, and then no BR columns are added.
        R = 0
        Do While R < rs1.Rows.Count
            ' Appending "" turns a DBNull BranchCode into an empty string, which Val reads as 0.
            ' Null, blank, non-numeric and zero codes are all skipped, so no column named "BR0" is
            ' produced.
            If Val(rs1.Rows(R).Item("BranchCode") & "") <> 0 Then
                ' The column name is built from the numeric value, not the raw text. A BranchCode
                ' of "03" gives Val = 3 and the statement "Alter table TAGTYPE Add BR3 char(1)".
                conset.SKCREATE1("Alter table TAGTYPE Add BR" & Val(rs1.Rows(R).Item("BranchCode") & "") & " char(1)", conset.MainCon)
            End If
            R = R + 1
        Loop
        ' These columns come after the branch loop, so on a new table they follow the BRn columns
        ' in column order.
        conset.SKCREATE1("Alter table TAGTYPE Add ImpExp char(1)", conset.MainCon)
        conset.SKCREATE1("Alter table TAGTYPE Add ImpExpDate smalldatetime", conset.MainCon)
        conset.SKCREATE1("Alter table TAGTYPE Add ImpExpTime DateTime", conset.MainCon)

    End Sub
    ''' <summary>
    ''' Builds GIFTFIXMASTER with the same steps as TagType and no company gate: create with the
    ''' identity column, CheckIdentity, the fixed columns, then one BRn column per nonzero branch
    ''' code.
    ''' </summary>
    Private Sub GIFTFIXMASTER()

        LBLDATABASENAME.Text = Trim(conset.MainCon.Database)
        LBLDATABASENAME.Refresh()
        Me.Refresh()
        LblTableName.Text = "GIFTFIXMASTER"
        LblTableName.Refresh()
        Me.Refresh()
        ' Fr_Amount and To_Amount are both decimal(15,2), the same scale as GiftValue, so amounts
        ' keep two decimal places throughout the table.
        conset.SKCREATE1("create table GIFTFIXMASTER (Rno int identity(1,1))", conset.MainCon)
        CheckIdentity("Rno")
        conset.SKCREATE1("Alter table GIFTFIXMASTER Add Rno int identity(1,1)", conset.MainCon)
        conset.SKCREATE1("Alter table GIFTFIXMASTER Add SchemeCode int", conset.MainCon)
        conset.SKCREATE1("Alter table GIFTFIXMASTER Add Fr_Amount decimal(15,2)", conset.MainCon)
        conset.SKCREATE1("Alter table GIFTFIXMASTER Add To_Amount decimal(15,2)", conset.MainCon)
        conset.SKCREATE1("Alter table GIFTFIXMASTER Add GiftValue decimal(15,2)", conset.MainCon)
        conset.SKCREATE1("Alter table GIFTFIXMASTER Add UpDated smalldatetime", conset.MainCon)
        conset.SKCREATE1("Alter table GIFTFIXMASTER Add UpTime DateTime", conset.MainCon)
        conset.SKCREATE1("Alter table GIFTFIXMASTER Add upStaff varchar(50)", conset.MainCon)
        conset.SKCREATE1("Alter table GIFTFIXMASTER Add Edi varchar(1)", conset.MainCon)
        conset.SKCREATE1("Alter table GIFTFIXMASTER Add EDIDated smalldatetime", conset.MainCon)
        conset.SKCREATE1("Alter table GIFTFIXMASTER Add EdiTime DateTime", conset.MainCon)
        conset.SKCREATE1("Alter table GIFTFIXMASTER Add De varchar(1)", conset.MainCon)
        conset.SKCREATE1("Alter table GIFTFIXMASTER Add DeDated smalldatetime", conset.MainCon)
        conset.SKCREATE1("Alter table GIFTFIXMASTER Add DeTime DateTime", conset.MainCon)
        conset.SKCREATE1("Alter table GIFTFIXMASTER Add EdiStaff varchar(50)", conset.MainCon)
        conset.SKCREATE1("Alter table GIFTFIXMASTER Add deStaff varchar(50)", conset.MainCon)
        conset.SKCREATE1("Alter table GIFTFIXMASTER Add ProjectCode int", conset.MainCon)
        conset.SKCREATE1("Alter table GIFTFIXMASTER Add TmpRno BigInt", conset.MainCon)
        conset.SKCREATE1("Alter table GIFTFIXMASTER Add Transfered char(1)", conset.MainCon)
        conset.SKCREATE1("Alter table GIFTFIXMASTER Add TransferedDate smalldatetime", conset.MainCon)
        conset.SKCREATE1("Alter table GIFTFIXMASTER Add TransferedTime DateTime", conset.MainCon)
        ' This again overwrites rs1, ada1, cmd1 and R. Running GIFTFIXMASTER straight after
        ' TagType re-reads the branch table instead of using the earlier rows.
        rs1 = New DataTable
        ada1 = New SqlDataAdapter("Select * from branch Order by BranchCode", conset.MainCon)
        cmd1 = New SqlCommandBuilder(ada1)
        ada1.Fill(rs1)
        R = 0
        Do While R < rs1.Rows.Count
            ' Skips a branch when Val of its code is zero, exactly as in TagType. A code of "12"
            ' adds column BR12, while an empty or null code adds nothing.
            If Val(rs1.Rows(R).Item("BranchCode") & "") <> 0 Then
                conset.SKCREATE1("Alter table GIFTFIXMASTER Add BR" & Val(rs1.Rows(R).Item("BranchCode") & "") & " char(1)", conset.MainCon)
            End If
            R = R + 1
        Loop
        ' Added after the branch loop, in the same order as in TagType.
        conset.SKCREATE1("Alter table GIFTFIXMASTER Add ImpExp char(1)", conset.MainCon)
        conset.SKCREATE1("Alter table GIFTFIXMASTER Add ImpExpDate smalldatetime", conset.MainCon)
        conset.SKCREATE1("Alter table GIFTFIXMASTER Add ImpExpTime DateTime", conset.MainCon)

    End Sub
End Class
