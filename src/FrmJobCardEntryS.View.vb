' Loads job-card rows from the JobWorks table into the grid Msf according to the view filters, and
' lets the user act on the selected row by key. FillView builds the query, fills a DataSet and
' binds it. The key handler then reads the bound grid by column name, so the aliases in FillView's
' select must stay in step with those names. Delivery updates go through conset.SKCREATE on
' conset.TranCon, while FillView opens its own connection from conset.TranStr.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports C1.Win.C1FlexGrid
Partial Public Class FrmJobCardEntryS
    Inherits System.Windows.Forms.Form

    Private Sub CboModel_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CboModel.KeyPress
    End Sub

    Private Sub CboStaff_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CboStaff.KeyPress

    End Sub

    Private Sub CmdView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdView.Click
        ' Passing "Y" makes FillView apply the date range and every filled-in filter box.
        FillView("Y")
    End Sub

    ''' <summary>
    ''' Builds the select from the view text boxes and date pickers, runs it on a connection it
    ''' opens and closes itself, then binds the result to Msf and lays out its columns.
    ''' </summary>
    Private Sub FillView(ByVal StrAlias As String)
        GroupBox2.Visible = False
        Dim AdoCon As New SqlClient.SqlConnection
        AdoCon.ConnectionString = conset.TranStr
        AdoCon.Open()
        ' An empty book number aborts before any query runs, so whenever StrAlias is non-empty the
        ' book filter below is also always applied.
        If Trim(TxtBookNoV.Text) = "" Then MsgBox("Invalid Book No") : AdoCon.Close() : Exit Sub
        Dim adapter As SqlDataAdapter
        Dim mds As DataSet
        Dim StrSql As String
        ' The aliases matter: IMEINO becomes SNo, Complaints becomes Models, Purity becomes
        ' FineNess and Brand becomes Metal, and Deli is 'G' once a delivery date exists. The
        ' column layout below addresses columns by position, so reordering this list changes which
        ' columns it hides or sizes.
        StrSql = "Select IMEINO SNo,RDate,JobCardNo,CONVERT(VARCHAR(10), RecdTime, 103) JobDate,CusName,(case when isnull(deliverydate,'')<>'' then 'G' else '' end) Deli,JobCardRecIssNo JobNo,Complaints Models,OthRemarks Others,RecdStaff,EstAmount,Advance,RefNo,YearControl,BookNo,Purity FineNess,CusCode,OthRemarks,Brand Metal,CONVERT(VARCHAR(10), deliverydate, 103) Deliv_Date from JobWorks where isnull(de,'')<>'Y' "
        ' With an empty StrAlias the date, serial, book, model, name, cell and purity filters
        ' are all skipped, and only rows flagged as deleted are excluded.
        If Trim(StrAlias) <> "" Then
            StrSql = StrSql & " and RDate Between '" & Format(DtpFrDate.Value, "dd/MMM/yyyy") & "' and '" & Format(DtpToDate.Value, "dd/MMM/yyyy") & "' "
            If Trim(TxtSNoV.Text) <> "" Then StrSql = StrSql & " and isnull(IMEINO,'')=@SNo "
            If Trim(TxtBookNoV.Text) <> "" Then StrSql = StrSql & " and isnull(BookNo,'')=@BookNo "
            ' Model, customer name and cell filters are prefix matches, with the typed text
            ' followed by '%'.
            If Trim(TxtModelV.Text) <> "" Then StrSql = StrSql & " and isnull(Complaints,'') like @Model + '%' "
            ' Name and cell are matched through the Customer table in the conset.MAINDB database,
            ' ignoring customers flagged as deleted.
            If Trim(TxtNameV.Text) <> "" Then StrSql = StrSql & " and CusCode in(select CusCode from " & conset.MAINDB & ".Dbo.Customer where isnull(de,'')<>'Y' and isnull(Cusname,'') like @CusName + '%') "
            If Trim(TxtCellV.Text) <> "" Then StrSql = StrSql & " and CusCode in(select CusCode from " & conset.MAINDB & ".Dbo.Customer where isnull(de,'')<>'Y' and isnull(Cell,'') like @Cell + '%') "
            ' A value with a dot matches purity exactly; without one it matches the whole part.
            ' For example, "91.6" finds only 91.6, while "91" finds both 91 and 91.6. A zero or
            ' non-numeric entry skips this filter.
            If Val(TxtFineV.Text) <> 0 Then
                If InStr(Trim(TxtFineV.Text), ".") > 0 Then
                    StrSql = StrSql & " and isnull(Purity,0) =" & Val(TxtFineV.Text) & ""
                Else
                    StrSql = StrSql & " and floor(isnull(Purity,0)) =" & Val(TxtFineV.Text) & ""
                End If
            End If
        End If
        StrSql = StrSql + " Order by cast(IMEINO as int),RDate,RecIssno,RefNo "
        adapter = New SqlClient.SqlDataAdapter(StrSql, AdoCon)
        ' All five parameters are added even when their filter text is absent from the SQL; the
        ' unreferenced ones go unused.
        adapter.SelectCommand.Parameters.AddWithValue("@SNo", Trim(TxtSNoV.Text))
        adapter.SelectCommand.Parameters.AddWithValue("@BookNo", Trim(TxtBookNoV.Text))
        adapter.SelectCommand.Parameters.AddWithValue("@Model", Trim(TxtModelV.Text))
        adapter.SelectCommand.Parameters.AddWithValue("@CusName", Trim(TxtNameV.Text))
        adapter.SelectCommand.Parameters.AddWithValue("@Cell", Trim(TxtCellV.Text))
        mds = New DataSet
        Try
            ' The table name carries conset.Node_Id. The Finally block closes the connection even
            ' if Fill throws.
            adapter.Fill(mds, "SKJobCard" & conset.Node_Id & "")
        Finally
            AdoCon.Close()
        End Try


        With Msf
            ' Clearing the source first makes the grid rebind to the new table instead of keeping
            ' the previous binding.
            .DataSource = Nothing
            .DataSource = mds.Tables("SKJobCard" & conset.Node_Id & "")

            .Cols(0).Width = 60
            .Cols(1).Visible = False
            .Cols(2).Visible = False
            .Cols(3).Width = 90
            .Cols(4).Width = 260
            .Cols(5).Width = 40
            .Cols(6).Visible = False
            .Cols(7).Width = 335
            .Cols(8).Visible = False
            .Cols(9).Visible = False
            .Cols(10).Visible = False
            .Cols(11).Visible = False
            .Cols(12).Visible = False
            .Cols(13).Visible = False
            .Cols(14).Width = 45
            .Cols(15).Width = 60
            .Cols(16).Visible = False
            .Cols(17).Visible = False
            .Cols(18).Visible = False
            .Cols(19).Width = 90
            .Refresh()
            ' A positive CurRow restores an earlier selection; otherwise the cursor goes to the
            ' last row.
            If CurRow > 0 Then .Row = CurRow Else .Row = .Rows.Count - 1
            .Focus()
        End With

    End Sub

    Private Sub Msf_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Msf.Click

    End Sub


    ''' <summary>
    ''' Dispatches keys on the grid: F4 exports, Enter edits, P prints, D writes a print-parameter
    ''' file, G marks delivered and R clears delivery.
    ''' </summary>
    Private Sub Msf_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Msf.KeyDown
        If e.KeyCode = Keys.F4 Then
            Dim MyDlg As New SaveFileDialog()
            Dim FileNa As String = ""
            MyDlg.Filter = "(*.xls)|*.xls"
            If MyDlg.ShowDialog = Windows.Forms.DialogResult.OK Then
                FileNa = MyDlg.FileName
                MyDlg.Dispose()
            End If
            ' A cancelled dialog leaves FileNa empty, so the export stops here.
            If Trim(FileNa) = "" Then MsgBox("InValid File") : Exit Sub
            ' The file is written before Excel is started, so it stays saved even when Excel
            ' cannot be created below.
            Msf.SaveExcel(FileNa, "JOBCARDENTRY", FileFlags.IncludeFixedCells)
            Dim MExcel As Object = Nothing
            Try
                MExcel = CreateObject("Excel.Application", "")
            Catch ex As Exception
                MExcel = Nothing
            End Try
            If MExcel Is Nothing Then
                MsgBox("It appears that Excel is not installed on this machine. This operation requires MS Excel to be installed on this machine.", MsgBoxStyle.Critical)
                Exit Sub
            End If
            MExcel.Workbooks.Open(FileNa)
            MExcel.Visible = True
        ElseIf e.KeyCode = Keys.Enter Then
            CmdEdit_Click(CmdEdit, e)
        ElseIf e.KeyCode = Keys.P Then
            Dim MCpTitle As String
            MCpTitle = "JOB CARD ENTRY " & Format(DtpFrDate.Value, "dd/MMM/yyyy") & " - " & Format(DtpToDate.Value, "dd/MMM/yyyy")
            ' The page header placeholders {0} and {1} are filled in by the grid's print routine.
            Msf.PrintGrid("JOBCARDENTRY", CType(29, PrintGridFlags), MCpTitle, " " & vbTab & "Page {0} of {1}")
        ElseIf e.KeyCode = Keys.D Then
            With Msf
                ' Rows with zero fineness are ignored by both D and G.
                If Val(.Item(.Row, "Fineness") & "") = 0 Then Exit Sub
                ' Overwrites SkJobCardPrint.txt in conset.SKCurDir on every press. The Finally
                ' block releases file number 1 before RecPrint runs.
                FileOpen(1, conset.SKCurDir & "\SkJobCardPrint.txt", OpenMode.Output, OpenAccess.Write, , Len(1))
                Try
                ' Each label is padded to twelve characters, e.g. "RefNo" plus seven spaces, so
                ' every colon lines up.
                PrintLine(1, "RefNo" & Space(7) & ":" & Val(.Item(.Row, "RefNo") & ""))
                PrintLine(1, "RecIssNo" & Space(4) & ":" & Trim(.Item(.Row, "JobCardNo") & ""))
                PrintLine(1, "BillType" & Space(4) & ":R")
                PrintLine(1, "YearControl" & Space(1) & ":" & Trim(.Item(.Row, "YearControl") & ""))
                PrintLine(1, "BillDate" & Space(4) & ":" & Format(.Item(.Row, "RDate"), "dd/MMM/yyyy"))
                Finally
                    FileClose(1)
                End Try
                RecPrint()

            End With
        ElseIf e.KeyCode = Keys.G Then
            With Msf
                If Val(.Item(.Row, "Fineness") & "") = 0 Then Exit Sub
                ' Rows already marked delivered are left alone.
                If UCase(.Item(.Row, "Deli") & "") = "G" Then Exit Sub
                If .Row > 0 Then
                    ' The row's keys are copied into form-level fields. Together, JobCardNo,
                    ' RefNo, JobCardRecIssNo and YearControl pick the row to update.
                    ERefNo = Val(.Item(.Row, "RefNo") & "")
                    EReceiptNo = Val(.Item(.Row, "JobNo") & "")
                    EYearNo = Trim(.Item(.Row, "YearControl") & "")
                    EBillNo = Trim(.Item(.Row, "JobCardNo") & "")
                    ' Text keys have single quotes doubled, and numeric keys go through Val. On
                    ' success only the grid cells are changed, without reloading. Deliv_Date is
                    ' shown as dd/MM/yyyy to match the style-103 format used by FillView.
                    If conset.SKCREATE("update JobWorks Set DeliveryDate='" & Now.ToString("dd/MMM/yyyy") & "' where JobCardNo='" & Replace(Trim(EBillNo), "'", "''") & "' and RefNo=" & Val(ERefNo) & " and JobCardRecIssNo=" & EReceiptNo & " and isnull(de,'')<>'Y' and YearControl='" & Replace(Trim(EYearNo), "'", "''") & "'", conset.TranCon) = True Then
                        .Item(.Row, "Deli") = "G"
                        .Item(.Row, "Deliv_Date") = Now.ToString("dd/MM/yyyy")
                    Else
                        MsgBox("Create Error Kindly ReTry")
                    End If
                End If
            End With

        ElseIf e.KeyCode = Keys.R Then
            With Msf
                ' The reverse of G: it only acts on rows that have a delivery mark, and it has no
                ' fineness check.
                If UCase(.Item(.Row, "Deli") & "") = "" Then Exit Sub
                If .Row > 0 Then
                    ERefNo = Val(.Item(.Row, "RefNo") & "")
                    EReceiptNo = Val(.Item(.Row, "JobNo") & "")
                    EYearNo = Trim(.Item(.Row, "YearControl") & "")
                    EBillNo = Trim(.Item(.Row, "JobCardNo") & "")
                    ' Sets DeliveryDate back to Null for the same four-key match used by G, then
                    ' blanks the grid cells.
                    If conset.SKCREATE("update JobWorks Set DeliveryDate=Null where JobCardNo='" & Replace(Trim(EBillNo), "'", "''") & "' and RefNo=" & Val(ERefNo) & " and JobCardRecIssNo=" & EReceiptNo & " and isnull(de,'')<>'Y' and YearControl='" & Replace(Trim(EYearNo), "'", "''") & "'", conset.TranCon) = True Then
                        .Item(.Row, "Deli") = ""
                        .Item(.Row, "Deliv_Date") = ""
                    Else
                        MsgBox("Create Error Kindly ReTry")
                    End If
                End If

            End With

        End If
    End Sub

    Private Sub CboBrand_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboBrand.SelectedIndexChanged

    End Sub

    Private Sub CboModel_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboModel.Leave
        ' Each combo's Leave handler resets its colour through BackColorSk with 0.
        BackColorSk(sender, 0)
    End Sub

    Private Sub CboModel_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboModel.SelectedIndexChanged

    End Sub

    Private Sub CboIMEINo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboIMEINo.Leave
        BackColorSk(sender, 0)
    End Sub

    Private Sub CboIMEINo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboIMEINo.SelectedIndexChanged

    End Sub

    Private Sub CboCompalaints_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboCompalaints.Leave
        BackColorSk(sender, 0)
    End Sub

    Private Sub CboCompalaints_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboCompalaints.SelectedIndexChanged

    End Sub

    Private Sub CboStaff_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboStaff.Leave
        BackColorSk(sender, 0)
    End Sub

    Private Sub CboStaff_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboStaff.SelectedIndexChanged

    End Sub
End Class
