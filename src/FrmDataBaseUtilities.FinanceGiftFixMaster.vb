' Brings the FINANCEGIFTFIXMASTER table on MainCon up to a fixed column layout and seeds four
' default tag types. The table routine first creates the table with its identity column Rno. It
' then adds each fixed column with its own ALTER statement, then one flag column for each nonzero
' branch code read from the branch table, and finally the import/export columns. TagTypeFill looks
' up each of four type names in TagType and inserts only the ones that are missing, giving each
' new row the next code above the current highest TagTypeCode.
Imports C1.Win.C1FlexGrid
Imports System.Data.SqlClient
Partial Public Class FrmDataBaseUtilities
    Inherits System.Windows.Forms.Form

    Private Sub FINANCEFINANCEGIFTFIXMASTER()
        ' Refresh forces an immediate repaint, so the database and table names appear while the
        ' long run of statements that follows is still executing.
        LBLDATABASENAME.Text = Trim(MainCon.Database)
        LBLDATABASENAME.Refresh()
        Me.Refresh()
        LblTableName.Text = "FINANCEGIFTFIXMASTER"
        LblTableName.Refresh()
        Me.Refresh()

        ' The table is created with only Rno, and every other column is added by a separate ALTER.
        ' This builds the same layout step by step, one column per statement, whether the table is
        ' new or older.
        SKCREATE1("create table FINANCEGIFTFIXMASTER (Rno int identity(1,1))", MainCon)
        CheckIdentity("Rno")
        SKCREATE1("Alter table FINANCEGIFTFIXMASTER Add Rno int identity(1,1)", MainCon)
        SKCREATE1("Alter table FINANCEGIFTFIXMASTER Add SchemeCode int", MainCon)
        SKCREATE1("Alter table FINANCEGIFTFIXMASTER Add No_Ins int", MainCon)
        SKCREATE1("Alter table FINANCEGIFTFIXMASTER Add No_Cust int", MainCon)
        SKCREATE1("Alter table FINANCEGIFTFIXMASTER Add Ins_Amount decimal(15,2)", MainCon)
        SKCREATE1("Alter table FINANCEGIFTFIXMASTER Add Draw_Amount decimal(15,2)", MainCon)
        SKCREATE1("Alter table FINANCEGIFTFIXMASTER Add IntLineSet int", MainCon)
        SKCREATE1("Alter table FINANCEGIFTFIXMASTER Add Qty Decimal(15,2)", MainCon)
        SKCREATE1("Alter table FINANCEGIFTFIXMASTER Add GiftCode int", MainCon)
        SKCREATE1("Alter table FINANCEGIFTFIXMASTER Add Closed char(1)", MainCon)
        SKCREATE1("Alter table FINANCEGIFTFIXMASTER Add ClosedDate smalldatetime", MainCon)
        SKCREATE1("Alter table FINANCEGIFTFIXMASTER Add ClUpDated smalldatetime", MainCon)
        SKCREATE1("Alter table FINANCEGIFTFIXMASTER Add ClUpTime DateTime", MainCon)
        SKCREATE1("Alter table FINANCEGIFTFIXMASTER Add ClupStaff varchar(50)", MainCon)
        SKCREATE1("Alter table FINANCEGIFTFIXMASTER Add ClNode_ID varchar(4)", MainCon)
        SKCREATE1("Alter table FINANCEGIFTFIXMASTER Add ClCashCounterCode varchar(5)", MainCon)
        SKCREATE1("Alter table FINANCEGIFTFIXMASTER Add ClBranch int", MainCon)
        SKCREATE1("Alter table FINANCEGIFTFIXMASTER Add UpDated smalldatetime", MainCon)
        SKCREATE1("Alter table FINANCEGIFTFIXMASTER Add UpTime DateTime", MainCon)
        SKCREATE1("Alter table FINANCEGIFTFIXMASTER Add upStaff varchar(50)", MainCon)
        SKCREATE1("Alter table FINANCEGIFTFIXMASTER Add Edi varchar(1)", MainCon)
        SKCREATE1("Alter table FINANCEGIFTFIXMASTER Add EDIDated smalldatetime", MainCon)
        SKCREATE1("Alter table FINANCEGIFTFIXMASTER Add EdiTime DateTime", MainCon)
        SKCREATE1("Alter table FINANCEGIFTFIXMASTER Add De varchar(1)", MainCon)
        SKCREATE1("Alter table FINANCEGIFTFIXMASTER Add DeDated smalldatetime", MainCon)
        SKCREATE1("Alter table FINANCEGIFTFIXMASTER Add DeTime DateTime", MainCon)
        SKCREATE1("Alter table FINANCEGIFTFIXMASTER Add EdiStaff varchar(50)", MainCon)
        SKCREATE1("Alter table FINANCEGIFTFIXMASTER Add deStaff varchar(50)", MainCon)
        SKCREATE1("Alter table FINANCEGIFTFIXMASTER Add ProjectCode int", MainCon)
        SKCREATE1("Alter table FINANCEGIFTFIXMASTER Add TmpRno BigInt", MainCon)
        SKCREATE1("Alter table FINANCEGIFTFIXMASTER Add Transfered char(1)", MainCon)
        SKCREATE1("Alter table FINANCEGIFTFIXMASTER Add TransferedDate smalldatetime", MainCon)
        SKCREATE1("Alter table FINANCEGIFTFIXMASTER Add TransferedTime DateTime", MainCon)

        ' Branch rows come back in ascending BranchCode order, so the per-branch columns are added
        ' in that order.
        rs1 = New DataTable
        ada1 = New SqlDataAdapter("Select * from branch Order by BranchCode", MainCon)
        cmd1 = New SqlCommandBuilder(ada1)
        ada1.Fill(rs1)

        For R = 0 To rs1.Rows.Count - 1
            ' Val turns an empty or non-numeric code into 0, so those branches, like a branch with
            ' code 0, get no column. For example, branch code 5 produces the char(1) column BR5.
            If Val(rs1.Rows(R)("BranchCode") & "") <> 0 Then
                SKCREATE1("Alter table FINANCEGIFTFIXMASTER Add BR" & Val(rs1.Rows(R)("BranchCode") & "") & " char(1)", MainCon)
            End If
        Next

        ' The import/export columns are added after the per-branch columns, so in a freshly built
        ' table they come last.
        SKCREATE1("Alter table FINANCEGIFTFIXMASTER Add ImpExp char(1)", MainCon)
        SKCREATE1("Alter table FINANCEGIFTFIXMASTER Add ImpExpDate smalldatetime", MainCon)
        SKCREATE1("Alter table FINANCEGIFTFIXMASTER Add ImpExpTime DateTime", MainCon)

    End Sub

    '----ADDING TAGTYPE MASTER 
    Private Sub TagTypeFill()

        ' Any runtime error jumps straight to L0, which skips every tag type not yet checked. On a
        ' normal run, control simply falls through to L0 with no error recorded.
        On Error GoTo L0
        Dim TCodeval As Double

        ' The preset value is only a fallback. The max query below is an aggregate, so it always
        ' returns a row and overwrites this value.
        TCodeval = 1
        Rs = SKDATA("select * from TagType where Type='HALLMARK'", MainCon)
        If Rs.Read = False Then
            ' isnull makes an empty TagType table report 0, so the first inserted type gets code
            ' 1. For example, if codes 1 to 3 already exist, the missing type gets 4.
            Rs = SKDATA("select isnull(max(TagTypeCode),0) Code from TagType", MainCon)
            If Rs.Read = True Then
                TCodeval = Val(Trim(Rs("Code") & "")) + 1
            End If
            ' The insert has no column list, so its three values must match TagType's column
            ' order: the type name, the 'Y' flag, then the code.
            SKCREATE1("insert into TagType values ('HALLMARK','Y'," & Val(TCodeval) & ")", MainCon)
        End If

        TCodeval = 2
        Rs = SKDATA("select * from TagType where Type='916 KDM'", MainCon)
        If Rs.Read = False Then
            Rs = SKDATA("select isnull(max(TagTypeCode),0) Code from TagType", MainCon)
            If Rs.Read = True Then
                TCodeval = Val(Trim(Rs("Code") & "")) + 1
            End If
            SKCREATE1("insert into TagType values ('916 KDM','Y'," & Val(TCodeval) & ")", MainCon)
        End If

        TCodeval = 3
        Rs = SKDATA("select * from TagType where Type='NON KDM'", MainCon)
        If Rs.Read = False Then
            Rs = SKDATA("select isnull(max(TagTypeCode),0) Code from TagType", MainCon)
            If Rs.Read = True Then
                TCodeval = Val(Trim(Rs("Code") & "")) + 1
            End If
            SKCREATE1("insert into TagType values ('NON KDM','Y'," & Val(TCodeval) & ")", MainCon)
        End If

        TCodeval = 4
        Rs = SKDATA("select * from TagType where Type='NONE'", MainCon)
        If Rs.Read = False Then
            Rs = SKDATA("select isnull(max(TagTypeCode),0) Code from TagType", MainCon)
            If Rs.Read = True Then
                TCodeval = Val(Trim(Rs("Code") & "")) + 1
            End If
            SKCREATE1("insert into TagType values ('NONE','Y'," & Val(TCodeval) & ")", MainCon)
        End If
L0:
        ' Err.Description is empty unless an error was raised, so a message box appears only when
        ' one of the statements failed.
        If Err.Description <> "" Then MsgBox(Err.Description)
    End Sub

End Class
