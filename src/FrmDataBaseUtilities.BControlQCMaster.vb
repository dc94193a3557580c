' Extends the database schema by sending ALTER and CREATE statements through conset.SKCREATE1 on
' conset.MainCon. BControl adds a fixed set of bigint columns to the BControl table of a
' year-specific database. That database's name is built from conset.compcode, StrData and the
' two-digit years of DtpFrDate and DtpToDate. QCMaster builds the QCMaster table in the
' connection's current database and adds its fixed columns. It then adds one char(1) column for
' each non-zero branch code read from the branch table. Both routines depend on form-level state:
' the date pickers, StrData, and the shared rs1, ada1, cmd1 and R fields.
Partial Public Class FrmDataBaseUtilities
    Inherits System.Windows.Forms.Form

#Region "Tables Creations"
    ''' <summary>
    ''' This routine has no On Error Resume Next, so if SKCREATE1 raises for any statement, the rest
    ''' of the columns below are not attempted. Every statement repeats the same database-name
    ''' expression, so a change to how the name is built must be made on every line.
    ''' </summary>
    Private Sub BControl()
        ' The year suffix takes the last two characters of each date formatted as dd/MMM/yy. For
        ' example, 01/Apr/24 has length 9, so Mid(s, 8, 2) gives "24". With a to-date of 31/Mar/25
        ' the target becomes compcode & StrData & "2425" & ".Dbo.BControl". This only works
        ' because yy is the final part of the format string.
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.BControl Add TranNo bigint", conset.MainCon)
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.BControl Add ProductionEstNo bigint", conset.MainCon)
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.BControl Add ProductionNo bigint", conset.MainCon)
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.BControl Add IndentNo bigint", conset.MainCon)
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.BControl Add PONo bigint", conset.MainCon)
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.BControl Add JobCardNo bigint", conset.MainCon)
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.BControl Add JobCardRecNo bigint", conset.MainCon)
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.BControl Add BillNo bigint", conset.MainCon)
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.BControl Add IndentRecNo bigint", conset.MainCon)
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.BControl Add TyreTransNo bigint", conset.MainCon)
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.BControl Add POEnqNo bigint", conset.MainCon)
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.BControl Add EstBillNo bigint", conset.MainCon)
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.BControl Add SalaryPayNo bigint", conset.MainCon)
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.BControl Add OpStkNo bigint", conset.MainCon)
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.BControl Add JOBCARDTRANNO bigint", conset.MainCon)
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.BControl Add SalAdvanceNo bigint", conset.MainCon)
        ' The three-part name (database.Dbo.BControl) lets these statements reach the year
        ' database while still running on MainCon.
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.BControl Add BatchNo bigint", conset.MainCon)


    End Sub
#End Region
    Private Sub QCMaster()
        ' Any statement that raises below is skipped and execution continues with the next one, so
        ' existing tables or columns do not stop the later additions.
        On Error Resume Next
        ' The labels are refreshed, and the form repainted, so the user can see which database and
        ' table are being processed while this runs on the UI thread.
        LBLDATABASENAME.Text = Trim(conset.MainCon.Database)
        LBLDATABASENAME.Refresh()
        Me.Refresh()
        LblTableName.Text = "QCMaster"
        LblTableName.Refresh()
        Me.Refresh()

        ' The table name is unqualified, so it is created in whatever database MainCon currently
        ' points to, which is the one shown in LBLDATABASENAME.
        conset.SKCREATE1("create table QCMaster (Rno int identity(1,1))", conset.MainCon)
        Call CheckIdentity("Rno")
        ' Rno is also added here with identity(1,1); if CREATE TABLE already produced it, this
        ' statement fails and is passed over by On Error Resume Next.
        conset.SKCREATE1("Alter table QCMaster Add Rno int identity(1,1)", conset.MainCon)
        conset.SKCREATE1("Alter table QCMaster Add QCName varchar(30)", conset.MainCon)
        conset.SKCREATE1("Alter table QCMaster Add Code int", conset.MainCon)
        conset.SKCREATE1("Alter table QCMaster Add De varchar(1)", conset.MainCon)
        conset.SKCREATE1("Alter table QCMaster Add UpDated smalldatetime", conset.MainCon)
        conset.SKCREATE1("Alter table QCMaster Add UpTime DateTime", conset.MainCon)
        conset.SKCREATE1("Alter table QCMaster Add upStaff varchar(50)", conset.MainCon)
        conset.SKCREATE1("Alter table QCMaster Add ProjectCode int", conset.MainCon)
        conset.SKCREATE1("Alter table QCMaster Add Transfered char(1)", conset.MainCon)
        conset.SKCREATE1("Alter table QCMaster Add TransferedDate smalldatetime", conset.MainCon)
        conset.SKCREATE1("Alter table QCMaster Add TransferedTime DateTime", conset.MainCon)
        conset.SKCREATE1("Alter table QCMaster Add SubCode int", conset.MainCon)
        conset.SKCREATE1("Alter table QCMaster Add Results Varchar(50)", conset.MainCon)

        ' rs1, ada1, cmd1 and R are form-level fields, so they are overwritten here and must not
        ' be relied on by a caller across this call.
        rs1 = New DataTable
        ada1 = New SqlClient.SqlDataAdapter("Select * from branch Order by BranchCode", conset.MainCon)
        cmd1 = New SqlClient.SqlCommandBuilder(ada1)
        ada1.Fill(rs1)
        R = 0
        ' Subtracting 0 leaves the bound at Rows.Count, so every branch row is visited in
        ' BranchCode order; an empty branch table adds no columns.
        While R < rs1.Rows.Count - 0
            ' Appending "" turns a DBNull BranchCode into an empty string, which Val reads as 0,
            ' so null and zero codes are both skipped.
            If Val(rs1.Rows(R).Item("BranchCode") & "") = 0 Then
            Else
                ' Val strips the code to its number before naming the column: a BranchCode of "3"
                ' yields the column BR3 as char(1). Two rows whose codes share a numeric value
                ' produce the same column name a second time.
                conset.SKCREATE1("Alter table QCMaster Add BR" & CStr(Val(rs1.Rows(R).Item("BranchCode") & "")) & " char(1)", conset.MainCon)
            End If
            R = R + 1
        End While

    End Sub

End Class
