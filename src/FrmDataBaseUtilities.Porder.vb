Imports System.Data.SqlClient
Partial Public Class FrmDataBaseUtilities
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Makes sure the PORDER (purchase order) table exists in the yearly database picked by the two
    ''' date pickers, with the columns of its return table PORDERRETURN. Each statement is tried on its
    ''' own, so a run only adds what is missing.
    ''' </summary>
    Private Sub PORDER()
        ' Every failing statement is skipped and the next one runs, so a Create on an existing
        ' table or an Add of an existing column does not stop the routine.
        On Error Resume Next
        Dim StrDb, StrCol As String
        ' Takes the last two characters of each date in "dd/MMM/yy" form. For example, a start
        ' year ending in 24 and an end year ending in 25 give CompCode & StrData & "2425".
        StrDb = Trim(CompCode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2))
        LBLDATABASENAME.Text = StrDb
        LBLDATABASENAME.Refresh()
        Me.Refresh()

        LblTableName.Text = "PORDER"
        LblTableName.Refresh()
        Me.Refresh()
        ' The table is created with only Rno. If the table already exists, this fails and is
        ' skipped.
        SKCREATE1("Create table " & StrDb & ".Dbo.PORDER (Rno int identity(1,1))", Maincon)
        ' CheckIdentity reads the database and table names from the two labels, so they must be
        ' set first. It drops Rno only when the table has no identity column.
        Call CheckIdentity("Rno")
        ' Restores Rno as an identity column after a drop. If an identity column already exists,
        ' this Add fails and is skipped.
        SKCREATE1("Alter table " & StrDb & ".Dbo.PORDER Add Rno int identity(1,1)", Maincon)
        For Each StrCol In New String() {"CusCode decimal(20,5)", "Rdate smalldatetime", "Billno Varchar(20)", "Procode int", "SubCode int", "Pieces Decimal(15,3)", "Rate Decimal(9,2)", "Amount Decimal(15,2)", "Tax Decimal(9,2)", _
            "UpDated smalldatetime", "UpTime DateTime", "Edi varchar(1)", "EdiDated smalldatetime", "EdiTime DateTime", "De Varchar(1)", "DeDated smalldatetime", "DeTime DateTime", "RefNo decimal(20,5)", "RecIssNo int", _
            "YearControl Varchar(4)", "Branch int", "RecIss varchar(1)", "upStaff varchar(50)", "ediStaff varchar(50)", "deStaff varchar(50)", "Remarks Varchar(100)", "AdjFlag Varchar(4)", "Node_Id Varchar(4)", _
            "CashCountercode Varchar(5)", "ProjectCode int", "EanCode varchar(40)", "IntLineSet int", "InvoiceNo Varchar(20)", "InvDate smalldatetime", "Bckup Char(1)", "AuditStaff varchar(50)", "AuditDate smalldatetime", "AuditTime DateTime", _
            "OthRemarks Varchar(100)", "Metal char(1)", "EntryPoint Varchar(50)", "TmpRno BigInt", "Transfered char(1)", "TransferedDate smalldatetime", "TransferedTime DateTime"}
            SKCREATE1("Alter table " & StrDb & ".Dbo.PORDER Add " & StrCol, Maincon)
        Next

        rs1 = New DataTable
        ada1 = New SqlClient.SqlDataAdapter("Select * from branch Order by BranchCode", Maincon)
        cmd1 = New SqlClient.SqlCommandBuilder(ada1)
        ada1.Fill(rs1)
        R = 0
        While R < rs1.Rows.Count
            ' Appending "" makes a null code read as 0, so null and zero codes add no column. Code
            ' n adds BRn char(1).
            If Val(rs1.Rows(R).Item("BranchCode") & "") <> 0 Then SKCREATE1("Alter table " & StrDb & ".Dbo.PORDER Add BR" & Val(rs1.Rows(R).Item("BranchCode") & "") & " char(1)", Maincon)
            R = R + 1
        End While
        ' On a new table, these columns come after the BR columns.
        For Each StrCol In New String() {"PONO Varchar(20)", "PORECISSNO int", "DelReason varchar(100)", "PurRate Decimal(9,2)", "MRP Decimal(9,2)"}
            SKCREATE1("Alter table " & StrDb & ".Dbo.PORDER Add " & StrCol, Maincon)
        Next
    End Sub
End Class
