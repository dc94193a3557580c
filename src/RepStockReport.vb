''' <summary>
''' Shows one of five Crystal report layouts, chosen by conset.StockFilter, either in the ActiveX
''' viewer (CmdReport_Click) or as a PDF file (PDFExport). Both paths pick the same .rpt file, query
''' the same table and pass the same label texts as parameters. The viewer path uses the CRAXDRT
''' automation model with 1-based parameter indexes, while the export path uses the .NET report
''' engine with 0-based indexes. The print and paging buttons act only on what CmdReport_Click has
''' loaded into the viewer. A timer copies conset.ProductionReportFilter into a label and ends the
''' process when the main form's from-date is later than its to-date.
''' </summary>
Public Class RepStockReport

    ''' <summary>
    ''' On each tick the label is refreshed. If DtpFrDate is after DtpToDate, the timer is disabled
    ''' before the modal message box so no further tick fires while it is open, and End then
    ''' terminates the whole application.
    ''' </summary>
    Private Sub SkTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SkTimer.Tick
        LblTrans.Text = conset.ProductionReportFilter

        If MainForm.DtpFrDate.Value > MainForm.DtpToDate.Value Then
            SkTimer.Enabled = False
            MsgBox("License Expired")
            End
        End If

    End Sub


    ''' <summary>
    ''' Opens the chosen layout, applies the logon to every table, replaces the stored query, fills
    ''' the parameters and hands the report to the viewer.
    ''' </summary>
    Public Sub CmdReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdReport.Click

        Dim CrApplicationClass As New CRAXDRT.Application
        Dim crReportDocument As CRAXDRT.Report
        Dim CrDatabaseTable As CRAXDRT.DatabaseTable
        Dim Password As String
        Dim Alias1 As String
        Dim UserName As String
        Dim FileName As String
        Dim ServerName As String
        ServerName = conset.server
        Alias1 = conset.TRANDB
        UserName = "sa"
        Password = conset.pass
        FileName = ""

        ' An empty or unknown StockFilter falls back to the part-name layout, the same file as
        ' STOCKREPORTPARTNAME.
        If conset.StockFilter = "STOCKREPORTPARTNAME" Then
            FileName = conset.SKCurDir & "\Reports\StockRepPartName.rpt"
        ElseIf conset.StockFilter = "STOCKREPORTPARTNO" Then
            FileName = conset.SKCurDir & "\Reports\StockRepPartNO.rpt"
        ElseIf conset.StockFilter = "STOCKREPORTDATE" Then
            FileName = conset.SKCurDir & "\Reports\StockRepDate.rpt"
        ElseIf conset.StockFilter = "STOCKREPORTTALLY" Then
            FileName = conset.SKCurDir & "\Reports\TallyReport.rpt"
        ElseIf conset.StockFilter = "SCHEDULEREPORT" Then
            FileName = conset.SKCurDir & "\Reports\ScheduleRep.rpt"
        Else
            FileName = conset.SKCurDir & "\Reports\StockRepPartName.rpt"
        End If

        crReportDocument = CrApplicationClass.OpenReport(FileName)
        ' Each table in the report holds its own connection, so every one gets the server and
        ' database from conset and the fixed user name.
        For Each CrDatabaseTable In crReportDocument.Database.Tables
            CrDatabaseTable.SetLogOnInfo(ServerName, Alias1, UserName, Password)
        Next
        ' The stored SQL is replaced, and ReportOrder is appended verbatim, so it must be empty or
        ' a valid trailing clause such as an ORDER BY. The tally report reads SKStkRepMet, the
        ' schedule report reads SKSchRep, and every other filter reads SKStkReport.
        If conset.StockFilter = "STOCKREPORTTALLY" Then
            crReportDocument.SQLQueryString = "Select * from SKStkRepMet " & conset.ReportOrder
        ElseIf conset.StockFilter = "SCHEDULEREPORT" Then
            crReportDocument.SQLQueryString = "Select * from SKSchRep " & conset.ReportOrder
        Else
            crReportDocument.SQLQueryString = "Select * from SKStkReport " & conset.ReportOrder
        End If

        ' Values must follow the parameter order defined in each .rpt. The schedule layout takes
        ' three (head, date, vehicle) and the others take six. ParameterFields is 1-based here, so
        ' index 1 is the first field.
        If conset.StockFilter = "SCHEDULEREPORT" Then
            crReportDocument.ParameterFields(1).AddCurrentValue(LblHead.Text)
            crReportDocument.ParameterFields(2).AddCurrentValue(LblDate.Text)
            crReportDocument.ParameterFields(3).AddCurrentValue(LblVehicle.Text)

        Else
            crReportDocument.ParameterFields(1).AddCurrentValue(LblReportName.Text)
            crReportDocument.ParameterFields(2).AddCurrentValue(LblHead.Text)
            crReportDocument.ParameterFields(3).AddCurrentValue(LblSite.Text)
            crReportDocument.ParameterFields(4).AddCurrentValue(LblMeterial.Text)
            crReportDocument.ParameterFields(5).AddCurrentValue(LblVehicle.Text)
            crReportDocument.ParameterFields(6).AddCurrentValue(LblDate.Text)
        End If
        AxCrystalActiveXReportViewer1.ReportSource = crReportDocument
        AxCrystalActiveXReportViewer1.ViewReport()
        AxCrystalActiveXReportViewer1.Zoom(1)
    End Sub
    ''' <summary>
    ''' Loads the same layout with the .NET engine, fills it from a DataSet and exports it to a PDF
    ''' path the user picks.
    ''' </summary>
    Private Sub PDFExport()
        Dim rpt As New CrystalDecisions.CrystalReports.Engine.ReportDocument
        Dim myDiskFileDestinationOptions As New CrystalDecisions.Shared.DiskFileDestinationOptions
        Dim myExportOptions As New CrystalDecisions.Shared.ExportOptions
        Dim SFD As New SaveFileDialog
        Dim ExportFile As String = ""
        SFD.Filter = "(*.pdf)|*.pdf"
        If SFD.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ExportFile = SFD.FileName
            SFD.Dispose()
        End If
        ' If the dialog is cancelled, ExportFile stays empty and the method exits with a message
        ' before any report is loaded.
        If Trim(ExportFile) = "" Then
            MsgBox("InValid File")
            Exit Sub
        End If
        Dim Server As String
        Dim Alias1 As String
        Dim UserName As String
        Dim Password As String
        Dim FileName As String
        Server = conset.server
        Alias1 = conset.TRANDB
        UserName = "sa"
        Password = conset.pass
        FileName = ""

        If conset.StockFilter = "STOCKREPORTPARTNAME" Then
            FileName = conset.SKCurDir & "\Reports\StockRepPartName.rpt"
        ElseIf conset.StockFilter = "STOCKREPORTPARTNO" Then
            FileName = conset.SKCurDir & "\Reports\StockRepPartNO.rpt"
        ElseIf conset.StockFilter = "STOCKREPORTDATE" Then
            FileName = conset.SKCurDir & "\Reports\StockRepDate.rpt"
        ElseIf conset.StockFilter = "STOCKREPORTTALLY" Then
            FileName = conset.SKCurDir & "\Reports\TallyReport.rpt"
        ElseIf conset.StockFilter = "SCHEDULEREPORT" Then
            FileName = conset.SKCurDir & "\Reports\ScheduleRep.rpt"
        Else
            FileName = conset.SKCurDir & "\Reports\StockRepPartName.rpt"
        End If

        rpt.Load(FileName)
        myDiskFileDestinationOptions.DiskFileName = ExportFile
        ' After this assignment, the With block edits the report's own ExportOptions object, so
        ' the disk-file destination and PDF format apply to rpt.Export.
        myExportOptions = rpt.ExportOptions
        With myExportOptions
            .ExportDestinationType = CrystalDecisions.Shared.ExportDestinationType.DiskFile
            .ExportFormatType = CrystalDecisions.Shared.ExportFormatType.PortableDocFormat
            .DestinationOptions = myDiskFileDestinationOptions
        End With
        rpt.SetDatabaseLogon(UserName, Password)
        ' Item(0) requires the report to have at least one data source connection, otherwise this
        ' line throws.
        rpt.DataSourceConnections.Item(0).SetConnection(Server, Alias1, UserName, Password)

        Dim cs = "Data Source=" & Server & ";Initial Catalog=" & Alias1 & ";Persist Security Info=True;User ID=" & UserName & ";Password=" & Password
        ' The connection string uses the same server, database and credentials. Using closes the
        ' connection once Fill has copied the rows into memory.
        Using cnSQL As New SqlClient.SqlConnection(cs)
        cnSQL.Open()
        Dim Sql As String
        If conset.StockFilter = "STOCKREPORTTALLY" Then
            Sql = "Select * from SKStkRepMet " & conset.ReportOrder
        ElseIf conset.StockFilter = "SCHEDULEREPORT" Then
            Sql = "Select * from SKSchRep " & conset.ReportOrder
        Else
            Sql = "Select * from SKStkReport " & conset.ReportOrder
        End If

        Dim dtAdapter1 As New SqlClient.SqlDataAdapter(Sql, cnSQL)
        Dim dtSet As New DataSet
        ' The rows go into a DataSet table named "sk1", and SetDataSource gives that DataSet to
        ' the report as its data.
        dtAdapter1.Fill(dtSet, "sk1")
        rpt.SetDataSource(dtSet)
        End Using
        ' Same parameter order as the viewer path but 0-based, so index 0 here matches
        ' ParameterFields(1) there.
        If conset.StockFilter = "SCHEDULEREPORT" Then
            rpt.SetParameterValue(0, LblHead.Text)
            rpt.SetParameterValue(1, LblDate.Text)
            rpt.SetParameterValue(2, LblVehicle.Text)
        Else

            rpt.SetParameterValue(0, LblReportName.Text)
            rpt.SetParameterValue(1, LblHead.Text)
            rpt.SetParameterValue(2, LblSite.Text)
            rpt.SetParameterValue(3, LblMeterial.Text)
            rpt.SetParameterValue(4, LblVehicle.Text)
            rpt.SetParameterValue(5, LblDate.Text)
        End If
        ' Writes the PDF to ExportFile using the options set above. The message appears only after
        ' Export returns without throwing.
        rpt.Export()
        MsgBox("Export Over")
    End Sub
    Private Sub AxCrystalActiveXReportViewer1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AxCrystalActiveXReportViewer1.Enter

    End Sub

    ''' <summary>
    ''' Print and paging act on whatever report the viewer holds, which is none until
    ''' CmdReport_Click has set ReportSource.
    ''' </summary>
    Private Sub CmdPrintIcon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdPrintIcon.Click
        AxCrystalActiveXReportViewer1.PrintReport()
    End Sub

    Private Sub CmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSave.Click
        PDFExport()
    End Sub

    Private Sub CmdFirstPageIcon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdFirstPageIcon.Click
        AxCrystalActiveXReportViewer1.ShowFirstPage()
    End Sub

    Private Sub CmdLastPageIcon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdLastPageIcon.Click
        AxCrystalActiveXReportViewer1.ShowLastPage()
    End Sub

    Private Sub CmdNextPageIcon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdNextPageIcon.Click
        AxCrystalActiveXReportViewer1.ShowNextPage()
    End Sub

    Private Sub CmdPreviousPageIcon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdPreviousPageIcon.Click
        AxCrystalActiveXReportViewer1.ShowPreviousPage()
    End Sub

End Class
