' Creates the VisitorsLog table in a database tied to one company and one period, adds its fixed
' columns, then adds one flag column per branch, all through the MainCon connection. The database
' name is rebuilt inside every statement from compcode, StrData and the two-digit year endings of
' the DtpFrDate and DtpToDate pickers, so every statement targets the same database as long as
' those values stay the same during the call. The form's labels are updated first, so the database
' and table being processed are visible while the statements run. Every statement is passed to
' SKCREATE1 one at a time. A read of the branch table drives the per-branch columns, and the
' DelReason column comes last.
Imports System.Data.SqlClient

Partial Public Class FrmDataBaseUtilities
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The steps run in a fixed order: create the table with its identity column, add the fixed
    ''' columns, add one BR column for each non-zero branch code, then add DelReason. CREATE comes
    ''' first because every ALTER below refers to the table, and SQL Server rejects an ALTER on a
    ''' table that does not exist.
    ''' </summary>
    Private Sub VisitorsLog()
        ' The name is compcode, then StrData, then the last two characters of each date formatted
        ' as "dd/MMM/yy". Mid(s, Len(s) - 1, 2) takes the final two characters whatever the length
        ' of the month part. For a nine-character result, Len - 1 is 8, so characters 8 and 9, the
        ' two-digit year, are taken. A from-year ending 23 and a to-year ending 24 give the suffix
        ' 2324. The same expression is repeated in each statement below, so changing it here alone
        ' changes only the label.
        LBLDATABASENAME.Text = Trim(compcode & StrData & Mid(Trim(Format((DtpFrDate.Value), "dd/MMM/yy")), Len(Trim(Format((DtpFrDate.Value), "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format((DtpToDate.Value), "dd/MMM/yy")), Len(Trim(Format((DtpToDate.Value), "dd/MMM/yy"))) - 1, 2))
        ' Refresh repaints the label at once. The rest of the method runs on the UI thread without
        ' returning to the message loop, so without it the new text might not show until every
        ' statement has finished.
        LBLDATABASENAME.Refresh()
        Me.Refresh()
        ' The table label is set after the database label, so both name the target before the
        ' first statement runs.
        LblTableName.Text = "VisitorsLog"
        LblTableName.Refresh()
        Me.Refresh()

        ' The table starts with only Rno, an identity column seeded at 1 and stepping by 1, so the
        ' first inserted row gets 1 and the next gets 2. The three-part name
        ' database.Dbo.VisitorsLog points the statement at the period database whatever database
        ' MainCon is currently using. SQL Server rejects CREATE TABLE when the table already
        ' exists.
        SKCREATE1("Create table " & compcode & StrData & Mid(Trim(Format((DtpFrDate.Value), "dd/MMM/yy")), Len(Trim(Format((DtpFrDate.Value), "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format((DtpToDate.Value), "dd/MMM/yy")), Len(Trim(Format((DtpToDate.Value), "dd/MMM/yy"))) - 1, 2) & ".Dbo.VisitorsLog (Rno int identity(1,1))", MainCon)


        ' Each ALTER adds exactly one column, so each column succeeds or fails in its own
        ' statement. SQL Server rejects adding a column name the table already has, which is what
        ' happens when this runs again against a database that already holds these columns.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format((DtpFrDate.Value), "dd/MMM/yy")), Len(Trim(Format((DtpFrDate.Value), "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format((DtpToDate.Value), "dd/MMM/yy")), Len(Trim(Format((DtpToDate.Value), "dd/MMM/yy"))) - 1, 2) & ".Dbo.VisitorsLog Add VisitID varchar(20)", MainCon)


        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format((DtpFrDate.Value), "dd/MMM/yy")), Len(Trim(Format((DtpFrDate.Value), "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format((DtpToDate.Value), "dd/MMM/yy")), Len(Trim(Format((DtpToDate.Value), "dd/MMM/yy"))) - 1, 2) & ".Dbo.VisitorsLog Add VisitDate smalldatetime", MainCon)


        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format((DtpFrDate.Value), "dd/MMM/yy")), Len(Trim(Format((DtpFrDate.Value), "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format((DtpToDate.Value), "dd/MMM/yy")), Len(Trim(Format((DtpToDate.Value), "dd/MMM/yy"))) - 1, 2) & ".Dbo.VisitorsLog Add VisitorsName varchar(100)", MainCon)

        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format((DtpFrDate.Value), "dd/MMM/yy")), Len(Trim(Format((DtpFrDate.Value), "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format((DtpToDate.Value), "dd/MMM/yy")), Len(Trim(Format((DtpToDate.Value), "dd/MMM/yy"))) - 1, 2) & ".Dbo.VisitorsLog Add VisitInTime DateTime", MainCon)

        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format((DtpFrDate.Value), "dd/MMM/yy")), Len(Trim(Format((DtpFrDate.Value), "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format((DtpToDate.Value), "dd/MMM/yy")), Len(Trim(Format((DtpToDate.Value), "dd/MMM/yy"))) - 1, 2) & ".Dbo.VisitorsLog Add VisitOutTime DateTime", MainCon)

        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format((DtpFrDate.Value), "dd/MMM/yy")), Len(Trim(Format((DtpFrDate.Value), "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format((DtpToDate.Value), "dd/MMM/yy")), Len(Trim(Format((DtpToDate.Value), "dd/MMM/yy"))) - 1, 2) & ".Dbo.VisitorsLog Add VisitorsType varchar(100)", MainCon)


        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format((DtpFrDate.Value), "dd/MMM/yy")), Len(Trim(Format((DtpFrDate.Value), "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format((DtpToDate.Value), "dd/MMM/yy")), Len(Trim(Format((DtpToDate.Value), "dd/MMM/yy"))) - 1, 2) & ".Dbo.VisitorsLog Add ContactPerson varchar(100)", MainCon)

        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format((DtpFrDate.Value), "dd/MMM/yy")), Len(Trim(Format((DtpFrDate.Value), "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format((DtpToDate.Value), "dd/MMM/yy")), Len(Trim(Format((DtpToDate.Value), "dd/MMM/yy"))) - 1, 2) & ".Dbo.VisitorsLog Add Adjt char(1)", MainCon)

        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format((DtpFrDate.Value), "dd/MMM/yy")), Len(Trim(Format((DtpFrDate.Value), "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format((DtpToDate.Value), "dd/MMM/yy")), Len(Trim(Format((DtpToDate.Value), "dd/MMM/yy"))) - 1, 2) & ".Dbo.VisitorsLog Add Remarks varchar(100)", MainCon)

        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format((DtpFrDate.Value), "dd/MMM/yy")), Len(Trim(Format((DtpFrDate.Value), "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format((DtpToDate.Value), "dd/MMM/yy")), Len(Trim(Format((DtpToDate.Value), "dd/MMM/yy"))) - 1, 2) & ".Dbo.VisitorsLog Add UpDated smalldatetime", MainCon)

        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format((DtpFrDate.Value), "dd/MMM/yy")), Len(Trim(Format((DtpFrDate.Value), "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format((DtpToDate.Value), "dd/MMM/yy")), Len(Trim(Format((DtpToDate.Value), "dd/MMM/yy"))) - 1, 2) & ".Dbo.VisitorsLog Add UpTime DateTime", MainCon)


        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format((DtpFrDate.Value), "dd/MMM/yy")), Len(Trim(Format((DtpFrDate.Value), "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format((DtpToDate.Value), "dd/MMM/yy")), Len(Trim(Format((DtpToDate.Value), "dd/MMM/yy"))) - 1, 2) & ".Dbo.VisitorsLog Add Edi varchar(1)", MainCon)

        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format((DtpFrDate.Value), "dd/MMM/yy")), Len(Trim(Format((DtpFrDate.Value), "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format((DtpToDate.Value), "dd/MMM/yy")), Len(Trim(Format((DtpToDate.Value), "dd/MMM/yy"))) - 1, 2) & ".Dbo.VisitorsLog Add EDIDated smalldatetime", MainCon)


        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format((DtpFrDate.Value), "dd/MMM/yy")), Len(Trim(Format((DtpFrDate.Value), "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format((DtpToDate.Value), "dd/MMM/yy")), Len(Trim(Format((DtpToDate.Value), "dd/MMM/yy"))) - 1, 2) & ".Dbo.VisitorsLog Add EdiTime DateTime", MainCon)

        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format((DtpFrDate.Value), "dd/MMM/yy")), Len(Trim(Format((DtpFrDate.Value), "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format((DtpToDate.Value), "dd/MMM/yy")), Len(Trim(Format((DtpToDate.Value), "dd/MMM/yy"))) - 1, 2) & ".Dbo.VisitorsLog Add De varchar(1)", MainCon)


        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format((DtpFrDate.Value), "dd/MMM/yy")), Len(Trim(Format((DtpFrDate.Value), "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format((DtpToDate.Value), "dd/MMM/yy")), Len(Trim(Format((DtpToDate.Value), "dd/MMM/yy"))) - 1, 2) & ".Dbo.VisitorsLog Add DeDated smalldatetime", MainCon)

        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format((DtpFrDate.Value), "dd/MMM/yy")), Len(Trim(Format((DtpFrDate.Value), "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format((DtpToDate.Value), "dd/MMM/yy")), Len(Trim(Format((DtpToDate.Value), "dd/MMM/yy"))) - 1, 2) & ".Dbo.VisitorsLog Add DeTime DateTime", MainCon)

        ' RefNo is decimal(20,5): up to 20 digits in all, 5 of them after the decimal point, which
        ' leaves 15 before it.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format((DtpFrDate.Value), "dd/MMM/yy")), Len(Trim(Format((DtpFrDate.Value), "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format((DtpToDate.Value), "dd/MMM/yy")), Len(Trim(Format((DtpToDate.Value), "dd/MMM/yy"))) - 1, 2) & ".Dbo.VisitorsLog Add RefNo decimal(20,5)", MainCon)


        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format((DtpFrDate.Value), "dd/MMM/yy")), Len(Trim(Format((DtpFrDate.Value), "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format((DtpToDate.Value), "dd/MMM/yy")), Len(Trim(Format((DtpToDate.Value), "dd/MMM/yy"))) - 1, 2) & ".Dbo.VisitorsLog Add RecIssNo int", MainCon)


        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format((DtpFrDate.Value), "dd/MMM/yy")), Len(Trim(Format((DtpFrDate.Value), "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format((DtpToDate.Value), "dd/MMM/yy")), Len(Trim(Format((DtpToDate.Value), "dd/MMM/yy"))) - 1, 2) & ".Dbo.VisitorsLog Add YearControl Varchar(4)", MainCon)


        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format((DtpFrDate.Value), "dd/MMM/yy")), Len(Trim(Format((DtpFrDate.Value), "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format((DtpToDate.Value), "dd/MMM/yy")), Len(Trim(Format((DtpToDate.Value), "dd/MMM/yy"))) - 1, 2) & ".Dbo.VisitorsLog Add Branch int", MainCon)


        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format((DtpFrDate.Value), "dd/MMM/yy")), Len(Trim(Format((DtpFrDate.Value), "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format((DtpToDate.Value), "dd/MMM/yy")), Len(Trim(Format((DtpToDate.Value), "dd/MMM/yy"))) - 1, 2) & ".Dbo.VisitorsLog Add RecIss varchar(1)", MainCon)

        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format((DtpFrDate.Value), "dd/MMM/yy")), Len(Trim(Format((DtpFrDate.Value), "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format((DtpToDate.Value), "dd/MMM/yy")), Len(Trim(Format((DtpToDate.Value), "dd/MMM/yy"))) - 1, 2) & ".Dbo.VisitorsLog Add upStaff varchar(50)", MainCon)

        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format((DtpFrDate.Value), "dd/MMM/yy")), Len(Trim(Format((DtpFrDate.Value), "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format((DtpToDate.Value), "dd/MMM/yy")), Len(Trim(Format((DtpToDate.Value), "dd/MMM/yy"))) - 1, 2) & ".Dbo.VisitorsLog Add EdiStaff varchar(50)", MainCon)

        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format((DtpFrDate.Value), "dd/MMM/yy")), Len(Trim(Format((DtpFrDate.Value), "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format((DtpToDate.Value), "dd/MMM/yy")), Len(Trim(Format((DtpToDate.Value), "dd/MMM/yy"))) - 1, 2) & ".Dbo.VisitorsLog Add deStaff varchar(50)", MainCon)


        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format((DtpFrDate.Value), "dd/MMM/yy")), Len(Trim(Format((DtpFrDate.Value), "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format((DtpToDate.Value), "dd/MMM/yy")), Len(Trim(Format((DtpToDate.Value), "dd/MMM/yy"))) - 1, 2) & ".Dbo.VisitorsLog Add Node_Id Varchar(4)", MainCon)


        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format((DtpFrDate.Value), "dd/MMM/yy")), Len(Trim(Format((DtpFrDate.Value), "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format((DtpToDate.Value), "dd/MMM/yy")), Len(Trim(Format((DtpToDate.Value), "dd/MMM/yy"))) - 1, 2) & ".Dbo.VisitorsLog Add CashCountercode Varchar(5)", MainCon)


        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format((DtpFrDate.Value), "dd/MMM/yy")), Len(Trim(Format((DtpFrDate.Value), "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format((DtpToDate.Value), "dd/MMM/yy")), Len(Trim(Format((DtpToDate.Value), "dd/MMM/yy"))) - 1, 2) & ".Dbo.VisitorsLog Add ProjectCode int", MainCon)


        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format((DtpFrDate.Value), "dd/MMM/yy")), Len(Trim(Format((DtpFrDate.Value), "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format((DtpToDate.Value), "dd/MMM/yy")), Len(Trim(Format((DtpToDate.Value), "dd/MMM/yy"))) - 1, 2) & ".Dbo.VisitorsLog Add Bckup Char(1)", MainCon)


        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format((DtpFrDate.Value), "dd/MMM/yy")), Len(Trim(Format((DtpFrDate.Value), "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format((DtpToDate.Value), "dd/MMM/yy")), Len(Trim(Format((DtpToDate.Value), "dd/MMM/yy"))) - 1, 2) & ".Dbo.VisitorsLog Add AuditStaff varchar(50)", MainCon)


        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format((DtpFrDate.Value), "dd/MMM/yy")), Len(Trim(Format((DtpFrDate.Value), "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format((DtpToDate.Value), "dd/MMM/yy")), Len(Trim(Format((DtpToDate.Value), "dd/MMM/yy"))) - 1, 2) & ".Dbo.VisitorsLog Add AuditDate smalldatetime", MainCon)

        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format((DtpFrDate.Value), "dd/MMM/yy")), Len(Trim(Format((DtpFrDate.Value), "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format((DtpToDate.Value), "dd/MMM/yy")), Len(Trim(Format((DtpToDate.Value), "dd/MMM/yy"))) - 1, 2) & ".Dbo.VisitorsLog ADD AuditTime DateTime", MainCon)

        SKCREATE1("Alter Table " & compcode & StrData & Mid(Trim(Format((DtpFrDate.Value), "dd/MMM/yy")), Len(Trim(Format((DtpFrDate.Value), "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format((DtpToDate.Value), "dd/MMM/yy")), Len(Trim(Format((DtpToDate.Value), "dd/MMM/yy"))) - 1, 2) & ".Dbo.VisitorsLog Add EntryPoint Varchar(50)", MainCon)

        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format((DtpFrDate.Value), "dd/MMM/yy")), Len(Trim(Format((DtpFrDate.Value), "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format((DtpToDate.Value), "dd/MMM/yy")), Len(Trim(Format((DtpToDate.Value), "dd/MMM/yy"))) - 1, 2) & ".Dbo.VisitorsLog Add TmpRno BigInt", MainCon)


        ' The Transfered group repeats the pattern of the Edi, De and Audit groups: a
        ' one-character flag or staff field, a smalldatetime date, then a DateTime time.
        ' smalldatetime rounds to the minute, while DateTime keeps seconds and fractions. Column
        ' order in the table follows the order of these statements.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format((DtpFrDate.Value), "dd/MMM/yy")), Len(Trim(Format((DtpFrDate.Value), "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format((DtpToDate.Value), "dd/MMM/yy")), Len(Trim(Format((DtpToDate.Value), "dd/MMM/yy"))) - 1, 2) & ".Dbo.VisitorsLog Add Transfered char(1)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format((DtpFrDate.Value), "dd/MMM/yy")), Len(Trim(Format((DtpFrDate.Value), "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format((DtpToDate.Value), "dd/MMM/yy")), Len(Trim(Format((DtpToDate.Value), "dd/MMM/yy"))) - 1, 2) & ".Dbo.VisitorsLog Add TransferedDate smalldatetime", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format((DtpFrDate.Value), "dd/MMM/yy")), Len(Trim(Format((DtpFrDate.Value), "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format((DtpToDate.Value), "dd/MMM/yy")), Len(Trim(Format((DtpToDate.Value), "dd/MMM/yy"))) - 1, 2) & ".Dbo.VisitorsLog Add TransferedTime DateTime", MainCon)


        ' A new DataTable is created before Fill because Fill adds rows to whatever the table
        ' already holds. Reusing an earlier rs1 would therefore repeat branches and issue
        ' duplicate ALTERs.
        rs1 = New DataTable
        ' Ordering by BranchCode makes the BR columns appear in ascending code order in the table.
        ada1 = New SqlDataAdapter("Select * from branch Order by BranchCode", MainCon)
        cmd1 = New SqlCommandBuilder(ada1)
        ada1.Fill(rs1)
        ' R runs from 0 to Count - 1. With an empty branch table the body never runs, and only the
        ' fixed columns and DelReason are added.
        For R = 0 To rs1.Rows.Count - 1
            ' Joining the code with "" turns a DBNull into an empty string, which Val reads as 0.
            ' So null, zero or non-numeric codes are skipped instead of producing a column named
            ' BR0.
            If Val(rs1.Rows(R).Item("BranchCode") & "") = 0 Then Continue For
            ' The column name is BR followed by the numeric value of the code: BranchCode 3 gives
            ' BR3, and a stored "007" also gives BR7 because Val drops the leading zeros. Two rows
            ' whose codes have the same value build the same ALTER twice, and SQL Server rejects
            ' the second one.
            SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format((DtpFrDate.Value), "dd/MMM/yy")), Len(Trim(Format((DtpFrDate.Value), "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format((DtpToDate.Value), "dd/MMM/yy")), Len(Trim(Format((DtpToDate.Value), "dd/MMM/yy"))) - 1, 2) & ".Dbo.VisitorsLog Add BR" & Val(rs1.Rows(R).Item("BranchCode") & "") & " char(1)", MainCon)

        Next

        ' DelReason is added after the loop, so it comes after all the branch columns in the
        ' table's column order.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format((DtpFrDate.Value), "dd/MMM/yy")), Len(Trim(Format((DtpFrDate.Value), "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format((DtpToDate.Value), "dd/MMM/yy")), Len(Trim(Format((DtpToDate.Value), "dd/MMM/yy"))) - 1, 2) & ".Dbo.VisitorsLog Add DelReason varchar(100)", MainCon)

    End Sub

End Class
