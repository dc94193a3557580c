' Builds the per-period database name from the company code, the StrData prefix and the two-digit
' years of the two date pickers, then shows it and the table name on the form's labels. It creates
' the SRRMessage table in that database with only an identity column, and adds every other column
' through separate ALTER TABLE statements, all sent through SKCREATE1 on MainCon. When StrData is
' "BK", it then seeds release messages for each cash-counter node. Each message is inserted only
' if a lookup on BackCon finds no row for that node with that text.
Imports System.Data.SqlClient

Partial Public Class FrmDataBaseUtilities
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs with no parameters and reads compcode, StrData, TimeCaption and both date pickers. It
    ''' also reuses the shared rs1, ada1, cmd1, Rs and R variables, so their earlier contents are
    ''' overwritten here.
    ''' </summary>
    Private Sub SRRMessage()
        ' Mid(s, Len(s) - 1, 2) takes the last two characters of the "dd/MMM/yy" text, which are
        ' the two-digit year. A from-date in a year ending 15 and a to-date in a year ending 16
        ' give compcode & StrData & "1516". Every statement below rebuilds the same name inline.
        LBLDATABASENAME.Text = Trim(compcode & StrData & Mid(Trim(Format(Me.DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(Me.DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(Me.DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(Me.DtpToDate.Value, "dd/MMM/yy"))) - 1, 2))
        ' Refreshing the label and the form repaints them straight away, because the SQL calls
        ' that follow run on the same thread before the form would otherwise redraw.
        LBLDATABASENAME.Refresh()
        Me.Refresh()
        LblTableName.Text = "SRRMessage"
        LblTableName.Refresh()
        Me.Refresh()
        ' The CREATE statement defines only Rno, an identity column starting at 1 and stepping by
        ' 1. The columns the inserts below rely on (Message, Node_ID, InsertDate, InsertTime) come
        ' only from the ALTER statements that follow.
        SKCREATE1("Create Table " & compcode & StrData & Mid(Trim(Format(Me.DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(Me.DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(Me.DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(Me.DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SRRMessage (Rno int identity(1,1))", MainCon)
        ' Each column is added by its own ALTER TABLE statement against the three-part name
        ' Database.Dbo.SRRMessage, so the table is addressed in the derived database whatever
        ' database MainCon is using.
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(Me.DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(Me.DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(Me.DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(Me.DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SRRMessage Add Details Varchar(200)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(Me.DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(Me.DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(Me.DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(Me.DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SRRMessage Add Oper_Code decimal(20,5)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(Me.DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(Me.DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(Me.DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(Me.DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SRRMessage Add AgentName varchar(100)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(Me.DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(Me.DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(Me.DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(Me.DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SRRMessage Add Node_Id Varchar(4)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(Me.DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(Me.DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(Me.DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(Me.DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SRRMessage Add InsertDate smallDateTime", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(Me.DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(Me.DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(Me.DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(Me.DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SRRMessage Add InsertTime DateTime", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(Me.DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(Me.DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(Me.DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(Me.DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SRRMessage Add Adjt Varchar(1)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(Me.DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(Me.DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(Me.DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(Me.DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SRRMessage Add AdjtOper_Code decimal(20,5)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(Me.DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(Me.DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(Me.DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(Me.DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SRRMessage Add AdjtDate smallDateTime", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(Me.DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(Me.DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(Me.DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(Me.DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SRRMessage Add AdjtTime DateTime", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(Me.DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(Me.DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(Me.DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(Me.DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SRRMessage Add AdjtNode_Id Varchar(4)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(Me.DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(Me.DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(Me.DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(Me.DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SRRMessage Add RejectReason Varchar(200)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(Me.DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(Me.DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(Me.DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(Me.DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SRRMessage Add ProjectCode int", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(Me.DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(Me.DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(Me.DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(Me.DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SRRMessage Add RequestTo decimal(20,5)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(Me.DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(Me.DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(Me.DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(Me.DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SRRMessage Add ModuleName varchar(100)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(Me.DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(Me.DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(Me.DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(Me.DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SRRMessage Add RequestType varchar(100)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(Me.DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(Me.DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(Me.DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(Me.DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SRRMessage Add RequestValue Decimal(15,2)", MainCon)
        SKCREATE1("Alter table " & compcode & StrData & Mid(Trim(Format(Me.DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(Me.DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(Me.DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(Me.DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SRRMessage Add Message varchar(200)", MainCon)
        ' The node message seeding runs only when StrData is exactly "BK". For any other value,
        ' the procedure ends after the schema statements.
        If StrData = "BK" Then
            rs1 = New DataTable
            ' Loads every CashCounter row whose Node_Id is neither null nor empty, ordered by
            ' Node_ID. Each of these nodes gets its own copy of the messages.
            ada1 = New SqlClient.SqlDataAdapter("Select * from CashCounter where isnull(Node_Id,'')<>'' Order by Node_ID", MainCon)
            cmd1 = New SqlClient.SqlCommandBuilder(ada1)
            ada1.Fill(rs1)
            R = 0
            Dim I As Integer
            Dim V, MsgV As String
            V = ""
            MsgV = ""
            ' The release message is the same for every node; only its Node_ID differs per
            ' inserted row.
            V = "Latest Release " & Trim(TimeCaption)

            ' R indexes rs1 rows from 0 to Count - 1. If there are no counters, the loop body
            ' never runs.
            While (R < rs1.Rows.Count)
                ' Null Node_Id and Message values are compared as empty strings. The value is
                ' built by concatenation, so the Node_Id text goes into the SQL as written.
                Rs = SKDATA("Select * from SRRMessage where isnull(Node_Id,'')='" & Trim(rs1.Rows(R)("Node_Id") & "") & "' and isnull(Message,'')='" & Trim(V) & "'", BackCon)
                ' Rs.Read returning False means the lookup found no row, so the message is
                ' inserted. This keeps repeated runs from adding a duplicate message for the same
                ' node.
                If Rs.Read = False Then
                    ' InsertDate gets only the "dd/MMM/yyyy" date. InsertTime adds Hour, Minute
                    ' and Second without zero padding, so a time of 9:05:07 is written as "9:5:7".
                    SKCREATE1("insert into  " & compcode & StrData & Mid(Trim(Format(Me.DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(Me.DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(Me.DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(Me.DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SRRMessage(Message,Node_ID,InsertDate,InsertTime) values('" & Trim(V) & "','" & Trim(rs1.Rows(R)("Node_Id") & "") & "','" & Now.ToString("dd/MMM/yyyy") & "','" & Now.ToString("dd/MMM/yyyy") & " " & Now.Hour & ":" & Now.Minute & ":" & Now.Second & "')", MainCon)
                End If
                ' Three fixed message slots are checked for each node. A slot gets text only when
                ' the company condition below matches.
                For I = 1 To 3
                    MsgV = ""
                    ' The company code is trimmed and upper-cased before the comparison, so a
                    ' value differing only in case or surrounding spaces still matches one of the
                    ' three codes.
                    If UCase(Trim(compcode)) = "YERCD" Or UCase(Trim(compcode)) = "GIRIS" Or UCase(Trim(compcode)) = "HEADS" Then
                        If I = 1 Then
                            MsgV = "[22/Apr/2016] 1. Purchase Print"
                        End If
                        If I = 2 Then
                            MsgV = "[22/Apr/2016] 2. Combo Single Select in Sales"
                        End If
                        If I = 3 Then
                            MsgV = "[22/Apr/2016] 3. No Of Gifts in Gift Coupon Master "
                        End If
                    End If
                    ' For any other company, MsgV stays empty and the slot is skipped, so no
                    ' lookup or insert runs.
                    If Trim(MsgV) <> "" Then
                            ' This follows the same check-then-insert rule as the release message,
                            ' now keyed on this slot's text. The trailing space in the third
                            ' message text is removed by Trim before both the lookup and the
                            ' insert.
                            Rs = SKDATA("Select * from SRRMessage where isnull(Node_Id,'')='" & Trim(rs1.Rows(R)("Node_Id") & "") & "' and isnull(Message,'')='" & Trim(MsgV) & "'", BackCon)
                            If Rs.Read = False Then
                                SKCREATE1("insert into  " & compcode & StrData & Mid(Trim(Format(Me.DtpFrDate.Value, "dd/MMM/yy")), Len(Trim(Format(Me.DtpFrDate.Value, "dd/MMM/yy"))) - 1, 2) & Mid(Trim(Format(Me.DtpToDate.Value, "dd/MMM/yy")), Len(Trim(Format(Me.DtpToDate.Value, "dd/MMM/yy"))) - 1, 2) & ".Dbo.SRRMessage(Message,Node_ID,InsertDate,InsertTime) values('" & Trim(MsgV) & "','" & Trim(rs1.Rows(R)("Node_Id") & "") & "','" & Now.ToString("dd/MMM/yyyy") & "','" & Now.ToString("dd/MMM/yyyy") & " " & Now.Hour & ":" & Now.Minute & ":" & Now.Second & "')", MainCon)
                            End If
                    End If
                Next
                ' R is advanced by hand because this is a While loop. Without this line, the loop
                ' would repeat the same counter row without end.
                R = R + 1
            End While
        End If
    End Sub
End Class
