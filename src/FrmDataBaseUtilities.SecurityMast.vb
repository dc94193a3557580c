' Builds the SecurityMast table on the MainCon database by sending a fixed sequence of SQL
' statements through SKCREATE1, after showing the database and table names on the form's labels.
' The first statement creates the table with only an identity column, and each later statement
' adds or retypes one column, so their order matters.
Imports System.Data.SqlClient
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Math
Imports Microsoft.VisualBasic, Microsoft.VisualBasic.Compatibility
Imports System.Windows.Forms.DialogResult
Imports System.Management
Imports C1.Win.C1FlexGrid
Imports System.Drawing.Printing
Partial Public Class FrmDataBaseUtilities
    Inherits System.Windows.Forms.Form

    Private Sub emp()

    End Sub

    Private Sub SecurityMast()
        ' Refresh repaints each label at once, so the database and table names are visible before
        ' the schema statements below run.
        LBLDATABASENAME.Text = Trim(MainCon.Database)
        LBLDATABASENAME.Refresh()
        Me.Refresh()
        LblTableName.Text = "SecurityMast"
        LblTableName.Refresh()
        Me.Refresh()
        ' The table starts with only the identity key Rno, numbered 1, 2, 3 and so on. Every other
        ' column comes from the ALTER statements that follow.
        SKCREATE1("Create table SecurityMast (Rno int identity(1,1))", maincon)
        SKCREATE1("Alter table SecurityMast Add Oper_Code int", maincon)
        ' This retype must come after the Add above, because ALTER COLUMN needs the column to
        ' exist. Oper_Code ends as decimal(20,5), which can hold a value such as 12.34567.
        SKCREATE1("Alter table SecurityMast Alter column Oper_Code decimal(20,5)", maincon)
        SKCREATE1("Alter table SecurityMast Add Frdate smalldatetime", maincon)
        SKCREATE1("Alter table SecurityMast Add ToDate smalldatetime", maincon)
        SKCREATE1("Alter table SecurityMast Add ControlCode VarChar(100)", maincon)
        SKCREATE1("Alter table SecurityMast Add Visible Varchar(1)", maincon)
        SKCREATE1("Alter table SecurityMast Add Access Varchar(1)", maincon)
        SKCREATE1("Alter table SecurityMast Add Active varchar(1)", maincon)
        SKCREATE1("Alter table SecurityMast Add UpDated smalldatetime", maincon)
        SKCREATE1("Alter table SecurityMast Add UpTime DateTime", maincon)
        SKCREATE1("Alter table SecurityMast Add Edi varchar(1)", maincon)
        SKCREATE1("Alter table SecurityMast Add EDIDated smalldatetime", maincon)
        SKCREATE1("Alter table SecurityMast Add EdiTime varchar(20)", maincon)
        ' EdiTime and DeTime use the same two-step pattern: each is added as varchar(20), then
        ' converted to DateTime.
        SKCREATE1("Alter table SecurityMast Alter column EdiTime DateTime", maincon)
        SKCREATE1("Alter table SecurityMast Add De varchar(1)", maincon)
        SKCREATE1("Alter table SecurityMast Add DeDated smalldatetime", maincon)
        SKCREATE1("Alter table SecurityMast Add DeTime varchar(20)", maincon)
        SKCREATE1("Alter table SecurityMast Alter column DeTime DateTime", maincon)
        SKCREATE1("Alter table SecurityMast Add upStaff varchar(50)", maincon)
        SKCREATE1("Alter table SecurityMast Add EdiStaff varchar(50)", maincon)
        SKCREATE1("Alter table SecurityMast Add deStaff varchar(50)", maincon)
        SKCREATE1("Alter table SecurityMast Add ProjectCode int", maincon)
        SKCREATE1("Alter table SecurityMast Add MainMenuName VarChar(100)", maincon)
        SKCREATE1("Alter table SecurityMast Add SubMenuName VarChar(100)", maincon)
        SKCREATE1("Alter table SecurityMast Add MenuName VarChar(100)", maincon)
    End Sub

End Class
