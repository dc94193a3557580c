' Adds an Authentication table to a company database whose name depends on the selected years, as
' one step of the form's database utilities. Authentication first builds the database name from
' the company code, StrData and the two-digit years of the From and To date pickers. It shows that
' name and the table name on the form's labels. It then sends one CREATE TABLE and a series of
' ALTER TABLE ADD statements through conset.SKCREATE1 on conset.MainCon. The create has to run
' before the alters, since every alter targets the table it made, and SRRMessage is called only
' after the last column is added.
Imports System.Data.SqlClient
Imports System.Data.Sql
Partial Public Class FrmDataBaseUtilities
    Inherits System.Windows.Forms.Form

    Private Sub Authentication()
        'AUTHENTICATION
        LBLDATABASENAME.Text = Trim(conset.compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2))
        ' Both the label and the form are refreshed because the work below runs without yielding
        ' to the message loop, so without this the new text would not be painted until the method
        ' ends.
        LBLDATABASENAME.Refresh()
        Me.Refresh()
        ' The table name is shown the same way, so the user can see which table is being built.
        LblTableName.Text = "Authentication"
        LblTableName.Refresh()
        Me.Refresh()
        ' The three-part name Database.Dbo.Authentication lets the statement run on MainCon
        ' whatever database that connection currently points at. Rno is an identity column
        ' starting at 1 and rising by 1, so the server numbers rows itself and inserts must not
        ' supply it.
        conset.SKCREATE1("Create Table " & conset.compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.Authentication (Rno int identity(1,1))", conset.MainCon)
        ' Each column is added with its own statement, so if one fails, the columns added before
        ' it are kept.
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.Authentication Add Details Varchar(200)", conset.MainCon)
        ' Oper_Code is stored as decimal(20,5), the same type later used for AcceptOper_Code and
        ' RequestTo.
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.Authentication Add Oper_Code decimal(20,5)", conset.MainCon)
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.Authentication Add AgentName varchar(100)", conset.MainCon)
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.Authentication Add Node_Id Varchar(4)", conset.MainCon)
        ' The insert moment is split into two columns: InsertDate as smallDateTime, which holds
        ' minutes only, and InsertTime as a full DateTime.
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.Authentication Add InsertDate smallDateTime", conset.MainCon)
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.Authentication Add InsertTime DateTime", conset.MainCon)
        ' AcceptYN holds exactly one character, so any flag written to it must be a single letter.
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.Authentication Add AcceptYN Varchar(1)", conset.MainCon)
        ' The Accept columns mirror the Insert ones (operator code, date, time and node),
        ' recording who accepted the row and when.
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.Authentication Add AcceptOper_Code decimal(20,5)", conset.MainCon)
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.Authentication Add AcceptDate smallDateTime", conset.MainCon)
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.Authentication Add AcceptTime DateTime", conset.MainCon)
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.Authentication Add AcceptNode_Id Varchar(4)", conset.MainCon)
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.Authentication Add RejectReason Varchar(200)", conset.MainCon)
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.Authentication Add ProjectCode int", conset.MainCon)
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.Authentication Add RequestTo decimal(20,5)", conset.MainCon)
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.Authentication Add ModuleName varchar(100)", conset.MainCon)
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.Authentication Add RequestType varchar(100)", conset.MainCon)
        ' RequestValue keeps two decimal places with at most 13 digits before the point.
        conset.SKCREATE1("Alter table " & conset.compcode & StrData & Mid(Trim(Format(DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.Authentication Add RequestValue Decimal(15,2)", conset.MainCon)
        ' SRRMessage is called only after every statement above has been sent.
        SRRMessage()
        'END AUTHENTICATION
    End Sub
End Class
