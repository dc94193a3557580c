' Brings the DrawFixMaster table in the MainCon database up to the expected column layout by
' sending one CREATE TABLE and then a series of ALTER TABLE ADD statements through SKCREATE1. The
' statements are issued in a fixed order on every run, whether or not a column already exists. The
' branch table supplies one extra flag column per nonzero branch code. The form's labels show
' which database and table are being processed.
Imports System.Data.SqlClient

Partial Public Class FrmDataBaseUtilities
    Inherits System.Windows.Forms.Form

    Private Sub DrawFixMaster()
        ' Each label is set and refreshed, and then the form is refreshed, so the text repaints
        ' right away before the schema calls start.
        LBLDATABASENAME.Text = Trim(MainCon.Database)
        LBLDATABASENAME.Refresh()
        Me.Refresh()
        LblTableName.Text = "DrawFixMaster"
        LblTableName.Refresh()
        Me.Refresh()
        ' The table starts with only the identity key Rno, and every other column is added
        ' afterwards one statement at a time.
        SKCREATE1("create table DrawFixMaster (Rno int identity(1,1))", MainCon)
        CheckIdentity("Rno")

        ' Re-adds Rno for the case where DrawFixMaster already existed without that column; SQL
        ' Server rejects a duplicate column name where the column is already there.
        SKCREATE1("Alter table DrawFixMaster Add Rno int identity(1,1)", MainCon)

        SKCREATE1("Alter table DrawFixMaster Add SchemeCode int", MainCon)
        SKCREATE1("Alter table DrawFixMaster Add No_Ins int", MainCon)
        SKCREATE1("Alter table DrawFixMaster Add No_Cust int", MainCon)


        SKCREATE1("Alter table DrawFixMaster Add Ins_Amount decimal(15,2)", MainCon)
        SKCREATE1("Alter table DrawFixMaster Add Draw_Amount decimal(15,2)", MainCon)

        SKCREATE1("Alter table DrawFixMaster Add IntLineSet int", MainCon)
        SKCREATE1("Alter table DrawFixMaster Add Qty Decimal(15,2)", MainCon)
        SKCREATE1("Alter table DrawFixMaster Add GiftCode int", MainCon)

        SKCREATE1("Alter table DrawFixMaster Add Closed char(1)", MainCon)
        SKCREATE1("Alter table DrawFixMaster Add ClosedDate smalldatetime", MainCon)

        SKCREATE1("Alter table DrawFixMaster Add ClUpDated smalldatetime", MainCon)
        SKCREATE1("Alter table DrawFixMaster Add ClUpTime DateTime", MainCon)
        SKCREATE1("Alter table DrawFixMaster Add ClupStaff varchar(50)", MainCon)
        SKCREATE1("Alter table DrawFixMaster Add ClNode_ID varchar(4)", MainCon)
        SKCREATE1("Alter table DrawFixMaster Add ClCashCounterCode varchar(5)", MainCon)
        SKCREATE1("Alter table DrawFixMaster Add ClBranch int", MainCon)


        SKCREATE1("Alter table DrawFixMaster Add UpDated smalldatetime", MainCon)

        SKCREATE1("Alter table DrawFixMaster Add UpTime DateTime", MainCon)
        SKCREATE1("Alter table DrawFixMaster Add upStaff varchar(50)", MainCon)


        SKCREATE1("Alter table DrawFixMaster Add Edi varchar(1)", MainCon)
        SKCREATE1("Alter table DrawFixMaster Add EDIDated smalldatetime", MainCon)


        SKCREATE1("Alter table DrawFixMaster Add EdiTime DateTime", MainCon)
        SKCREATE1("Alter table DrawFixMaster Add De varchar(1)", MainCon)
        SKCREATE1("Alter table DrawFixMaster Add DeDated smalldatetime", MainCon)
        SKCREATE1("Alter table DrawFixMaster Add DeTime DateTime", MainCon)
        SKCREATE1("Alter table DrawFixMaster Add EdiStaff varchar(50)", MainCon)
        SKCREATE1("Alter table DrawFixMaster Add deStaff varchar(50)", MainCon)

        SKCREATE1("Alter table DrawFixMaster Add ProjectCode int", MainCon)

        SKCREATE1("Alter table DrawFixMaster Add TmpRno BigInt", MainCon)

        SKCREATE1("Alter table DrawFixMaster Add Transfered char(1)", MainCon)
        SKCREATE1("Alter table DrawFixMaster Add TransferedDate smalldatetime", MainCon)
        SKCREATE1("Alter table DrawFixMaster Add TransferedTime DateTime", MainCon)

        ' rs1, ada1 and cmd1 are form-level members that this routine reassigns, so earlier
        ' contents are replaced.
        rs1 = New DataTable
        ada1 = New SqlDataAdapter("Select * from branch Order by BranchCode", MainCon)
        cmd1 = New SqlCommandBuilder(ada1)
        ada1.Fill(rs1)


        For R = 0 To rs1.Rows.Count - 1
            ' Appending "" turns a null BranchCode into an empty string, which Val reads as 0, so
            ' null, zero and non-numeric codes get no column. For example, code 3 gives a char(1)
            ' column named BR3.
            If Val(rs1.Rows(R).Item("BranchCode") & "") <> 0 Then
                SKCREATE1("Alter table DrawFixMaster Add BR" & Val(rs1.Rows(R).Item("BranchCode") & "") & " char(1)", MainCon)
            End If
        Next

        ' The import/export flag columns and DrawDate are added after the branch columns.
        SKCREATE1("Alter table DrawFixMaster Add ImpExp char(1)", MainCon)
        SKCREATE1("Alter table DrawFixMaster Add ImpExpDate smalldatetime", MainCon)
        SKCREATE1("Alter table DrawFixMaster Add ImpExpTime DateTime", MainCon)

        SKCREATE1("Alter table DrawFixMaster Add DrawDate smalldatetime", MainCon)
    End Sub

    Private Sub MsfReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cmdTempFileClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTempFileClear.Click


    End Sub

End Class
