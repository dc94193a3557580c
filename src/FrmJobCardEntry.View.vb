' Lists job cards from the JobWorks table for a chosen date range in the Msf grid, skipping rows
' whose de flag is 'Y' and optionally keeping only one receiving staff member. CmdView_Click
' queries the table and binds the result to the grid. Msf_KeyDown then acts on whatever is bound:
' it exports it to Excel, prints it, or writes the selected row to a text file. Because of that,
' the key actions need a prior View, and the D key depends on the column names in the select list.
' The Leave handlers on the combo boxes reset each box's back colour to white.
Partial Public Class FrmJobCardEntry
    Inherits System.Windows.Forms.Form

    Private Sub TxtJobCardNo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtJobCardNo.TextChanged

    End Sub

    Private Sub CboCompalaints_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CboCompalaints.KeyPress

    End Sub

    Private Sub CboIMEINo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CboIMEINo.KeyPress

    End Sub

    Private Sub CboModel_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CboModel.KeyPress

    End Sub

    Private Sub CboStaff_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CboStaff.KeyPress

    End Sub

    ''' <summary>
    ''' Rebuilds the grid from scratch on each click, so the grid always shows the latest query and
    ''' no earlier rows.
    ''' </summary>
    Private Sub CmdView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdView.Click

        Dim cnAdo As New SqlClient.SqlConnection
        cnAdo.ConnectionString = TranStr
        cnAdo.Open()

        Dim da As SqlClient.SqlDataAdapter
        Dim ds As DataSet
        Dim StrFilter As String

        ' JobDateTime joins the style-103 date to the time taken from the right of the style-100
        ' text; Right(...,7) gives " 2:30PM" or "10:05AM", and LTrim drops the leading space. Only
        ' RDate is compared with the range bounds.
        StrFilter = "Select CONVERT(VARCHAR(10), RecdTime, 103) +  ' ' +  LTrim(Right(CONVERT(VARCHAR(20), RecdTime, 100),7)) JobDateTime,RDate,JobCardNo,JobCardRecIssNo JobNo,CusName,Brand,IMEINO,Complaints,OthRemarks Others,RecdStaff,EstAmount,Advance,RefNo,YearControl from JobWorks where isnull(de,'')<>'Y' and RDate Between '" & Format(Me.DtpFrDate.Value, "dd/MMM/yyyy") & "' and '" & Format(Me.DtpToDate.Value, "dd/MMM/yyyy") & "' "
        ' The staff clause is added only when the filter box is ticked and the staff text is not
        ' blank; a blank name with the box ticked lists every staff member.
        If ChkFilter.Checked = True Then
            If Trim(Me.CboStaff.Text) <> "" Then
                StrFilter = StrFilter & " and RecdStaff=@RecdStaff "
            End If
        End If

        StrFilter = StrFilter & " Order by RDate,RecIssno,RefNo "

        da = New SqlClient.SqlDataAdapter(StrFilter, cnAdo)
        ' This test must stay identical to the one above, so the @RecdStaff parameter is supplied
        ' exactly when the query text uses it.
        If ChkFilter.Checked = True Then
            If Trim(Me.CboStaff.Text) <> "" Then
                da.SelectCommand.Parameters.AddWithValue("@RecdStaff", Trim(Me.CboStaff.Text))
            End If
        End If
        ds = New DataSet
        ' The table name built from Node_Id must match the one read back when binding the grid
        ' below.
        da.Fill(ds, "SKJobCard" & Node_Id)
        cnAdo.Close()

        ' Widths and visibility are set by column position, so adding, removing or reordering
        ' fields in the select list shifts which column each setting hits.
        With Msf
            .DataSource = Nothing
            .DataSource = ds.Tables("SKJobCard" & Node_Id)
            .Cols(0).Width = 135
            .Cols(1).Visible = False
            .Cols(2).Width = 125
            .Cols(3).Visible = False
            .Cols(4).Width = 150
            .Cols(5).Width = 150
            .Cols(6).Width = 150
            .Cols(7).Width = 150
            .Cols(8).Width = 150
            .Cols(9).Width = 150
            .Cols(10).Width = 75
            .Cols(11).Width = 75
            .Cols(12).Visible = False
            .Cols(13).Visible = False
            .Refresh()
        End With

    End Sub

    Private Sub Msf_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Msf.Click

    End Sub

    ''' <summary>
    ''' F4 exports to Excel, P prints the grid, and D writes the selected row to a text file and
    ''' then calls RecPrint.
    ''' </summary>
    Private Sub Msf_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Msf.KeyDown

        If e.KeyCode = Keys.F4 Then    ' XL

            Dim SaveFD As New SaveFileDialog
            Dim FilePath As String = ""
            SaveFD.Filter = "(*.xls)|*.xls"
            If SaveFD.ShowDialog() = DialogResult.OK Then
                FilePath = SaveFD.FileName
                SaveFD.Dispose()
            End If

            ' If the save dialog is cancelled, FilePath stays empty and the export stops here.
            If Trim(FilePath) = "" Then
                MsgBox("InValid File")
                Exit Sub
            End If

            With Msf
                .SaveExcel(FilePath, "JOBCARDENTRY", C1.Win.C1FlexGrid.FileFlags.IncludeFixedCells)
            End With

            ' Excel is created through late-bound COM, so the code compiles without an Excel
            ' reference and only fails at run time when Excel is absent.
            Dim oExcel As Object
            Try
                oExcel = CreateObject("Excel.Application")
            Catch ex As Exception
                oExcel = Nothing
            End Try
            If oExcel Is Nothing Then MsgBox("It appears that Excel is not installed on this machine. This operation requires MS Excel to be installed on this machine.", MsgBoxStyle.Critical) : Exit Sub

            oExcel.Workbooks.Open(FilePath)
            oExcel.Visible = True

        ElseIf e.KeyCode = Keys.P Then

            Dim Header As String = "JOB CARD ENTRY " & Format(Me.DtpFrDate.Value, "dd/MMM/yyyy") & " - " & Format(Me.DtpToDate.Value, "dd/MMM/yyyy")
            With Msf
                ' The grid fills the {0} and {1} placeholders in the footer with the page number
                ' and the page count.
                .PrintGrid("JOBCARDENTRY", C1.Win.C1FlexGrid.PrintGridFlags.FitToPageWidth + C1.Win.C1FlexGrid.PrintGridFlags.ShowPreviewDialog + C1.Win.C1FlexGrid.PrintGridFlags.ShowPageSetupDialog + C1.Win.C1FlexGrid.PrintGridFlags.ShowPrintDialog, Header, " " & vbTab & "Page {0} of {1}")
            End With

        ElseIf e.KeyCode = Keys.D Then

            If MsgBox("Do You Want Print", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "R.Mason") = MsgBoxResult.Yes Then
                With Me.Msf
                    ' Each label is padded to 12 characters before the colon. For example, "RefNo"
                    ' plus 7 spaces and "YearControl" plus 1 space both reach 12, so every colon
                    ' lines up in the same column.
                    FileOpen(1, SKCurDir & "\SkJobCardPrint.txt", OpenMode.Output, OpenAccess.Write, , Len(1))
                    Try
                    ' Val turns an empty RefNo into 0, so the line is always numeric. The RecIssNo
                    ' line below takes its value from the JobCardNo column.
                    PrintLine(1, "RefNo" + Space(7) + ":" + CStr(Val(.Item(.Row, "RefNo") & "")))
                    PrintLine(1, "RecIssNo" + Space(4) + ":" + Trim((.Item(.Row, "JobCardNo") & "")))
                    PrintLine(1, "BillType" + Space(4) + ":" + "R")
                    PrintLine(1, "YearControl" + Space(1) + ":" + Trim((.Item(.Row, "YearControl") & "")))
                    PrintLine(1, "BillDate" + Space(4) + ":" + Format(.Item(.Row, "RDate"), "dd/MMM/yyyy"))
                    Finally
                        ' The file is closed in Finally, even when writing fails, and always
                        ' before RecPrint is reached, so RecPrint runs only after the file is
                        ' fully written.
                        FileClose(1)
                    End Try

                    RecPrint()
                End With
            End If

        End If


    End Sub

    Private Sub CboBrand_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboBrand.SelectedIndexChanged

    End Sub

    Private Sub CboModel_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboModel.Leave
        ' Every Leave handler in this file calls BackColorSk with white for the control that lost
        ' focus.
        Call BackColorSk(sender, Clr.White)
    End Sub

    Private Sub CboModel_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboModel.SelectedIndexChanged

    End Sub

    Private Sub CboIMEINo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboIMEINo.Leave
        Call BackColorSk(sender, Clr.White)
    End Sub

    Private Sub CboIMEINo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboIMEINo.SelectedIndexChanged

    End Sub

    Private Sub CboCompalaints_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboCompalaints.Leave
        Call BackColorSk(sender, Clr.White)
    End Sub

    Private Sub CboCompalaints_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboCompalaints.SelectedIndexChanged

    End Sub

    Private Sub CboStaff_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboStaff.Leave
        Call BackColorSk(sender, Clr.White)
    End Sub

    Private Sub CboStaff_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboStaff.SelectedIndexChanged

    End Sub
End Class
