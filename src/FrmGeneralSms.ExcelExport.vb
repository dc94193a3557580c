Partial Public Class FrmGeneralSms
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the list (a header row from the columns, then one row per item) to an Excel workbook
    ''' saved under the file name chosen, and shows it in Excel.
    ''' </summary>
    Private Sub ListViewToExcel(ByVal Lst As ListView)
        Dim xlApp, xlSheet As Object
        Dim dlg As New SaveFileDialog
        Dim FileName As String = ""
        Dim R, C As Integer
        dlg.Filter = "(*.xls)|*.xls"
        If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then FileName = dlg.FileName
        dlg.Dispose()
        If Trim(FileName) = "" Then MsgBox("InValid File") : Exit Sub
        xlApp = CreateObject("Excel.Application")
        If xlApp Is Nothing Then
            MsgBox("It appears that Excel is not installed on this machine. This operation requires MS Excel to be installed on this machine.", MsgBoxStyle.Critical)
            Exit Sub
        End If
        xlApp.Workbooks.Add()
        xlSheet = xlApp.Worksheets(1)
        For C = 0 To Lst.Columns.Count - 1
            xlSheet.Cells(1, C + 1).Value = Lst.Columns(C).Text
        Next
        For R = 0 To Lst.Items.Count - 1
            For C = 0 To Lst.Items(R).SubItems.Count - 1
                xlSheet.Cells(R + 2, C + 1).Value = Lst.Items(R).SubItems(C).Text
            Next
        Next
        xlApp.ActiveWorkbook.SaveAs(FileName)
        xlApp.Visible = True
    End Sub
End Class
