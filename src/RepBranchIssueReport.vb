' Shows and exports Crystal Reports chosen by the text in conset.BranchIssueFilter.
' CmdReport_Click maps that text to an .rpt file under conset.SKCurDir\Reports and logs the
' report's tables on to conset.server and conset.TRANDB. It then sets an SQL query and, for some
' filters, parameters taken from the form's labels, and hands the report to the ActiveX viewer,
' which the page and print buttons drive. CmdSave_Click runs PDFExport, which repeats the mapping,
' fills a DataSet through SqlClient and writes a PDF to a path picked in a save dialog.
' SkTimer_Tick mirrors a conset value into LblTrans and can end the application.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.SqlClient
''' <summary>
''' Form that keeps no fields of its own: every run reads its settings from conset, its labels,
''' MainForm's date pickers and frmSKSUNMAIN's user-name label. The label texts must be set before a
''' report or export runs, because they become report parameters.
''' </summary>
Public Class RepBranchIssueReport
    ''' <summary>
    ''' Runs on every SkTimer tick while the timer is enabled. It refreshes a label and compares two
    ''' dates held on MainForm.
    ''' </summary>
    Private Sub SkTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SkTimer.Tick
        LblTrans.Text = conset.ProductionReportFilter
        ' The check is strict: equal dates pass, and any from-date later than the to-date stops
        ' the program. For example, a from-date one day after the to-date disables the timer,
        ' shows the message and ends the application.
        If MainForm.DtpFrDate.Value > MainForm.DtpToDate.Value Then
            SkTimer.Enabled = False
            ' The timer is disabled first so that no further tick can show a second message while
            ' this modal box is open. The End that follows stops the whole process without running
            ' the usual form-closing steps.
            MsgBox("License Expired")
            End
        End If
    End Sub

    ''' <summary>
    ''' Builds the on-screen report in three steps: pick the file, log on every table, then set the
    ''' query and parameters by filter. A missing or unreadable .rpt makes OpenReport throw, and
    ''' nothing in this handler catches the error.
    ''' </summary>
    Public Sub CmdReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdReport.Click
        ' Uses the COM automation objects of CRAXDRT rather than the .NET ReportDocument that
        ' PDFExport uses. That is why parameter indexes here start at 1 and not 0.
        Dim CrAPP As New CRAXDRT.Application
        Dim CrREP As CRAXDRT.Report
        Dim CrTBL As CRAXDRT.DatabaseTable
        Dim ServerName As String = conset.server
        Dim DatabaseName As String = conset.TRANDB
        Dim UserID As String = "sa"
        Dim Password As String = conset.pass
        Dim ReportPath As String = ""
        ' Each test trims and upper-cases the filter first, so leading spaces and letter case are
        ' ignored. For example, " daybook " becomes "DAYBOOK" and opens DAYBOOK.rpt.
        If UCase(Trim(conset.BranchIssueFilter)) = "PURCHASERETURN" Then
            ReportPath = conset.SKCurDir + "\Reports\PurchaseReturn.rpt"
        ElseIf UCase(Trim(conset.BranchIssueFilter)) = "INDENT" Then
            ReportPath = conset.SKCurDir + "\Reports\BranchIssue.rpt"
        ElseIf UCase(Trim(conset.BranchIssueFilter)) = "INDENTSTATUS" Then
            ReportPath = conset.SKCurDir + "\Reports\IndentReport.rpt"
        ElseIf UCase(Trim(conset.BranchIssueFilter)) = "BRANCHRECEIPTS" Then
            ReportPath = conset.SKCurDir + "\Reports\BranchReceipts.rpt"
        ElseIf UCase(Trim(conset.BranchIssueFilter)) = "BRANCHRECEIPTSSTATUS" Then
            ReportPath = conset.SKCurDir + "\Reports\IndentReport.rpt"
        ElseIf UCase(Trim(conset.BranchIssueFilter)) = "PURCHASEORDER" Then
            ReportPath = conset.SKCurDir + "\Reports\PurchaseOrder.rpt"
        ElseIf UCase(Trim(conset.BranchIssueFilter)) = "PURCHASERETURN" Then
            ReportPath = conset.SKCurDir + "\Reports\PurchaseReturn.rpt"
        ElseIf UCase(Trim(conset.BranchIssueFilter)) = "PURCHASEENQUIRY" Then
            ReportPath = conset.SKCurDir + "\Reports\PurchaseEnquiry.rpt"
        ElseIf UCase(Trim(conset.BranchIssueFilter)) = "BRANCHISSUEALL" Then
            ReportPath = conset.SKCurDir + "\Reports\BranchIssueAll.rpt"
        ElseIf UCase(Trim(conset.BranchIssueFilter)) = "METERIALWITHVEHICLE" Then
            ReportPath = conset.SKCurDir + "\Reports\MeterialWiseReport.rpt"
        ElseIf UCase(Trim(conset.BranchIssueFilter)) = "MACHINEWITHSHIFT" Then
            ReportPath = conset.SKCurDir + "\Reports\MachineShiftWise.rpt"
        ElseIf UCase(Trim(conset.BranchIssueFilter)) = "SHIFTWITHPIT" Then
            ReportPath = conset.SKCurDir + "\Reports\ShiftWiseReport.rpt"
        ElseIf UCase(Trim(conset.BranchIssueFilter)) = "JOBCARDRECEIPTS" Then
            ReportPath = conset.SKCurDir + "\Reports\JobCardReceipt.rpt"
        ElseIf UCase(Trim(conset.BranchIssueFilter)) = "JOBCARDISSUE" Then
            ReportPath = conset.SKCurDir + "\Reports\JobCardIssue.rpt"
        ElseIf UCase(Trim(conset.BranchIssueFilter)) = "ACCOUNTSLEDGER" Then
            ReportPath = conset.SKCurDir + "\Reports\AccountsLedger.rpt"
        ElseIf UCase(Trim(conset.BranchIssueFilter)) = "ACCOUNTSLEDGERALL" Then
            ReportPath = conset.SKCurDir + "\Reports\AccountsLedgerAll.rpt"
        ElseIf UCase(Trim(conset.BranchIssueFilter)) = "DAYBOOK" Then
            ReportPath = conset.SKCurDir + "\Reports\DAYBOOK.rpt"
        Else
            ' Any filter text not listed, including an empty one, opens BranchIssue.rpt, the same
            ' file INDENT uses.
            ReportPath = conset.SKCurDir + "\Reports\BranchIssue.rpt"
        End If
        ' The report path is built by plain string concatenation. If SKCurDir is "C:\App", the
        ' INDENT filter opens "C:\App\Reports\BranchIssue.rpt".
        CrREP = CrAPP.OpenReport(ReportPath)
        ' Points each table of the main report at the server and database held in conset. Without
        ' this step the tables keep whatever logon the .rpt file was saved with.
        For Each CrTBL In CrREP.Database.Tables
            CrTBL.SetLogOnInfo(ServerName, DatabaseName, UserID, Password)
        Next
        ' Only the ACCOUNTSLEDGERALL filter touches the subreport. It then repeats the logon loop
        ' over CrREP.Database.Tables.
        If UCase(Trim(conset.BranchIssueFilter)) = "ACCOUNTSLEDGERALL" Then
            CrREP.OpenSubreport("AccountsLedgerAllIndex.rpt")
            For Each CrTBL In CrREP.Database.Tables
                CrTBL.SetLogOnInfo(ServerName, DatabaseName, UserID, Password)
            Next
        End If
        ' Sets the report's SQL to a fixed SELECT on a view or table chosen by filter. The ORDER
        ' BY column lists fix the row sequence the report receives.
        If UCase(Trim(conset.BranchIssueFilter)) = "JOBCARDRECEIPTS" Then
            CrREP.SQLQueryString = "Select * from SKJobCardRep Order By RDate"
        Else
            If UCase(Trim(conset.BranchIssueFilter)) = "JOBCARDISSUE" Then
                CrREP.SQLQueryString = "Select * from SKJobCardRepIss Order By RDate"
            Else
                ' Both status filters read SKIndBalView and open IndentReport.rpt, so they differ
                ' only in the label texts passed as parameters.
                If UCase(Trim(conset.BranchIssueFilter)) = "INDENTSTATUS" Or UCase(Trim(conset.BranchIssueFilter)) = "BRANCHRECEIPTSSTATUS" Then
                    CrREP.SQLQueryString = "Select * from SKIndBalView order by IndentBranch,indentrecissno"
                    ' ParameterFields is 1-based, so positions 1 to 6 receive the report name,
                    ' head, site, material, vehicle and date labels in that order. A report file
                    ' with fewer than six parameters would fail at the first missing index.
                    CrREP.ParameterFields(1).AddCurrentValue(LblReportName.Text)
                    CrREP.ParameterFields(2).AddCurrentValue(LblHead.Text)
                    CrREP.ParameterFields(3).AddCurrentValue(LblSite.Text)
                    CrREP.ParameterFields(4).AddCurrentValue(LblMeterial.Text)
                    CrREP.ParameterFields(5).AddCurrentValue(LblVehicle.Text)
                    CrREP.ParameterFields(6).AddCurrentValue(LblDate.Text)
                Else
                    If UCase(Trim(conset.BranchIssueFilter)) = "PURCHASERETURN" Then
                        CrREP.SQLQueryString = "Select * from SKPR Order By RDate,IntLineSet"
                    Else
                        ' INDENT, PURCHASEORDER and BRANCHRECEIPTS share the SKBranchIssue query
                        ' even though their report files differ.
                        If UCase(Trim(conset.BranchIssueFilter)) = "INDENT" Or UCase(Trim(conset.BranchIssueFilter)) = "PURCHASEORDER" Or UCase(Trim(conset.BranchIssueFilter)) = "BRANCHRECEIPTS" Then
                            CrREP.SQLQueryString = "Select * from SKBranchIssue Order By RDate"
                            ' Each label text here gets a single trailing space appended, unlike
                            ' the status branch above, which passes the texts unchanged.
                            CrREP.ParameterFields(1).AddCurrentValue(LblReportName.Text & " ")
                            CrREP.ParameterFields(2).AddCurrentValue(LblHead.Text & " ")
                            CrREP.ParameterFields(3).AddCurrentValue(LblSite.Text & " ")
                            CrREP.ParameterFields(4).AddCurrentValue(LblMeterial.Text & " ")
                            CrREP.ParameterFields(5).AddCurrentValue(LblVehicle.Text & " ")
                            CrREP.ParameterFields(6).AddCurrentValue(LblDate.Text & " ")
                        Else
                            ' The ledger branches use a different parameter order: vehicle,
                            ' material, site, head and date labels fill slots 1 to 5.
                            If UCase(Trim(conset.BranchIssueFilter)) = "ACCOUNTSLEDGER" Then
                                CrREP.SQLQueryString = "Select * from SKLedAcRep Order By CusCode,Sno,RDate,VchType,VchNo"
                                CrREP.ParameterFields(1).AddCurrentValue(LblVehicle.Text & " ")
                                CrREP.ParameterFields(2).AddCurrentValue(LblMeterial.Text & " ")
                                CrREP.ParameterFields(3).AddCurrentValue(LblSite.Text & " ")
                                CrREP.ParameterFields(4).AddCurrentValue(LblHead.Text & " ")
                                CrREP.ParameterFields(5).AddCurrentValue(LblDate.Text & " ")
                                ' Slot 6 receives "Prepared By. " followed by the trimmed user
                                ' name from frmSKSUNMAIN. If that label holds "  Ravi ", the value
                                ' becomes "Prepared By. Ravi".
                                CrREP.ParameterFields(6).AddCurrentValue("Prepared By. " & Trim(frmSKSUNMAIN.LBLUSERNAME.Text))
                            Else
                                If UCase(Trim(conset.BranchIssueFilter)) = "ACCOUNTSLEDGERALL" Then
                                    CrREP.SQLQueryString = "Select * from SKLedAcRepAll Order By ACName,CusCode,Sno,RDate,VchType,VchNo"
                                    CrREP.ParameterFields(1).AddCurrentValue(LblVehicle.Text & " ")
                                    CrREP.ParameterFields(2).AddCurrentValue(LblMeterial.Text & " ")
                                    CrREP.ParameterFields(3).AddCurrentValue(LblSite.Text & " ")
                                    CrREP.ParameterFields(4).AddCurrentValue(LblHead.Text & " ")
                                    CrREP.ParameterFields(5).AddCurrentValue(LblDate.Text & " ")
                                    CrREP.ParameterFields(6).AddCurrentValue("Prepared By. " & Trim(frmSKSUNMAIN.LBLUSERNAME.Text))
                                Else
                                    ' DAYBOOK sorts by date first, while the ledger queries sort
                                    ' by account code first, so the same label layout yields a
                                    ' date-ordered listing.
                                    If UCase(Trim(conset.BranchIssueFilter)) = "DAYBOOK" Then
                                        CrREP.SQLQueryString = "Select * from SKSavDAYBOOK Order By RDate,Sno,VchType,VchNo "
                                        CrREP.ParameterFields(1).AddCurrentValue(LblVehicle.Text & " ")
                                        CrREP.ParameterFields(2).AddCurrentValue(LblMeterial.Text & " ")
                                        CrREP.ParameterFields(3).AddCurrentValue(LblSite.Text & " ")
                                        CrREP.ParameterFields(4).AddCurrentValue(LblHead.Text & " ")
                                        CrREP.ParameterFields(5).AddCurrentValue(LblDate.Text & " ")
                                        CrREP.ParameterFields(6).AddCurrentValue("Prepared By. " & Trim(frmSKSUNMAIN.LBLUSERNAME.Text))
                                    Else
                                        ' Every filter not matched above, such as BRANCHISSUEALL,
                                        ' METERIALWITHVEHICLE or an unknown text, reaches this
                                        ' query and gets no parameter values.
                                        CrREP.SQLQueryString = "Select * from SKPR Order By RDate"
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If
        ' The report must be assigned before ViewReport. The navigation and print handlers below
        ' all act on whatever report the viewer currently holds.
        AxCrystalActiveXReportViewer1.ReportSource = CrREP
        AxCrystalActiveXReportViewer1.ViewReport()
        AxCrystalActiveXReportViewer1.Zoom(1)
        ' MsgBox is modal, so the jump to the last page happens only after the user dismisses this
        ' box. The code then waits on "Finished" before returning to page one.
        MsgBox("Report Generate Start")
        ' Calls the last-page handler directly, passing that button as the sender and this click's
        ' event arguments.
        Call CmdLastPageIcon_Click(CmdLastPageIcon, e)
        MsgBox("Finished")
        Call CmdFirstPageIcon_Click(CmdFirstPageIcon, e)
        Exit Sub
    End Sub
    ''' <summary>
    ''' Exports to PDF through the .NET ReportDocument. Unlike CmdReport_Click, it fetches the rows
    ''' itself through SqlClient and binds them as a DataSet. Its filter-to-file mapping has no
    ''' PURCHASEORDER, PURCHASEENQUIRY or BRANCHRECEIPTS entry, so those filters load
    ''' BranchIssue.rpt.
    ''' </summary>
    Private Sub PDFExport()


        Dim Report As New ReportDocument()
        Dim dso As New DiskFileDestinationOptions()
        Dim eo As New ExportOptions()
        Dim dialoge As New SaveFileDialog()
        Dim FullPath As String = ""
        ' The filter string follows the description|pattern form the dialog expects, so only .pdf
        ' files are listed.
        dialoge.Filter = "(*.pdf)|*.pdf"
        If dialoge.ShowDialog() = Windows.Forms.DialogResult.OK Then
            FullPath = dialoge.FileName
            dialoge.Dispose()
        End If
        ' A cancelled dialog leaves FullPath empty, so the user sees "InValid File" and nothing is
        ' loaded or exported. A path of only spaces is rejected the same way.
        If Trim(FullPath) = "" Then
            MsgBox("InValid File")
            Exit Sub
        End If
        Dim Query As String
        Dim rptDatabase As String
        Dim rptServer As String
        Dim rptID As String
        Dim rptPass As String
        Dim ReportPath As String

        ' Reads the same server, database and password values as the on-screen report, so the
        ' preview and the PDF read from one database.
        rptDatabase = conset.TRANDB
        rptServer = conset.server
        rptID = "sa"
        rptPass = conset.pass

        ReportPath = ""
        ' Same trimmed, upper-cased comparison as CmdReport_Click. For example, "JobCardIssue"
        ' loads JobCardIssue.rpt.
        If UCase(Trim(conset.BranchIssueFilter)) = "PURCHASERETURN" Then
            ReportPath = conset.SKCurDir + "\Reports\PurchaseReturn.rpt"
        ElseIf UCase(Trim(conset.BranchIssueFilter)) = "INDENT" Then
            ReportPath = conset.SKCurDir + "\Reports\BranchIssue.rpt"
        ElseIf UCase(Trim(conset.BranchIssueFilter)) = "INDENTSTATUS" Then
            ReportPath = conset.SKCurDir + "\Reports\IndentReport.rpt"
        ElseIf UCase(Trim(conset.BranchIssueFilter)) = "BRANCHRECEIPTSSTATUS" Then
            ReportPath = conset.SKCurDir + "\Reports\IndentReport.rpt"
        ElseIf UCase(Trim(conset.BranchIssueFilter)) = "BRANCHISSUEALL" Then
            ReportPath = conset.SKCurDir + "\Reports\BranchIssueAll.rpt"
        ElseIf UCase(Trim(conset.BranchIssueFilter)) = "PURCHASERETURN" Then
            ReportPath = conset.SKCurDir + "\Reports\PurchaseReturn.rpt"
            ReportPath = conset.SKCurDir + "\Reports\BranchIssueAll.rpt"
        ElseIf UCase(Trim(conset.BranchIssueFilter)) = "METERIALWITHVEHICLE" Then
            ReportPath = conset.SKCurDir + "\Reports\MeterialWiseReport.rpt"
        ElseIf UCase(Trim(conset.BranchIssueFilter)) = "MACHINEWITHSHIFT" Then
            ReportPath = conset.SKCurDir + "\Reports\MachineShiftWise.rpt"
        ElseIf UCase(Trim(conset.BranchIssueFilter)) = "SHIFTWITHPIT" Then
            ReportPath = conset.SKCurDir + "\Reports\ShiftWiseReport.rpt"
        ElseIf UCase(Trim(conset.BranchIssueFilter)) = "JOBCARDRECEIPTS" Then
            ReportPath = conset.SKCurDir + "\Reports\JobCardReceipt.rpt"
        ElseIf UCase(Trim(conset.BranchIssueFilter)) = "JOBCARDISSUE" Then
            ReportPath = conset.SKCurDir + "\Reports\JobCardIssue.rpt"
        ElseIf UCase(Trim(conset.BranchIssueFilter)) = "ACCOUNTSLEDGER" Then
            ReportPath = conset.SKCurDir + "\Reports\AccountsLedger.rpt"
        ElseIf UCase(Trim(conset.BranchIssueFilter)) = "ACCOUNTSLEDGERALL" Then
            ReportPath = conset.SKCurDir + "\Reports\AccountsLedgerAll.rpt"
        ElseIf UCase(Trim(conset.BranchIssueFilter)) = "DAYBOOK" Then
            ReportPath = conset.SKCurDir + "\Reports\DAYBOOK.rpt"
        Else
            ' Unlisted filters fall back to BranchIssue.rpt here too.
            ReportPath = conset.SKCurDir + "\Reports\BranchIssue.rpt"
        End If
        ' Load must come before ExportOptions is read. The options object belongs to the loaded
        ' report, and the settings made below are what Export uses.
        Report.Load(ReportPath)
        dso.DiskFileName = FullPath
        ' eo is rebound to the report's own ExportOptions, so the With block configures the export
        ' itself. The object created at the start of the method is dropped.
        eo = Report.ExportOptions
        With eo
            .ExportDestinationType = CrystalDecisions.Shared.ExportDestinationType.DiskFile
            .ExportFormatType = CrystalDecisions.Shared.ExportFormatType.PortableDocFormat
            .DestinationOptions = dso
        End With

        ' Sets logon details for the report, then the full server and database for its first data
        ' connection. A report with no connections would fail on index 0.
        Report.SetDatabaseLogon(rptID, rptPass)
        Report.DataSourceConnections(0).SetConnection(rptServer, rptDatabase, rptID, rptPass)
        ' The connection string is assembled from the same four values. With server "SRV" and
        ' database "DB" it reads "Data Source=SRV;Initial Catalog=DB;..." followed by the
        ' credentials.
        Dim Conn As String = "Data Source=" & rptServer & ";Initial Catalog=" & rptDatabase & ";Persist Security Info=True;User ID=" & rptID & ";Password=" & rptPass
        Dim cn As New SqlConnection(Conn)
        cn.Open()
        ' This chain mirrors the one in CmdReport_Click, with one difference: the ledger query
        ' here orders by AcName.
        If UCase(Trim(conset.BranchIssueFilter)) = "JOBCARDRECEIPTS" Then
            Query = "Select * from SKJobCardRep Order By RDate"
        Else
            If UCase(Trim(conset.BranchIssueFilter)) = "JOBCARDISSUE" Then
                Query = "Select * from SKJobCardRepIss Order By RDate"
            Else
                If UCase(Trim(conset.BranchIssueFilter)) = "INDENTSTATUS" Or UCase(Trim(conset.BranchIssueFilter)) = "BRANCHRECEIPTSSTATUS" Then
                    Query = "Select * from SKIndBalView order by IndentBranch,indentrecissno"
                Else
                    If UCase(Trim(conset.BranchIssueFilter)) = "PURCHASERETURN" Then
                        Query = "Select * from SKPR Order By RDate,IntLineSet"
                    Else
                        If UCase(Trim(conset.BranchIssueFilter)) = "INDENT" Or UCase(Trim(conset.BranchIssueFilter)) = "PURCHASEORDER" Or UCase(Trim(conset.BranchIssueFilter)) = "BRANCHRECEIPTS" Then
                            Query = "Select * from SKBranchIssue Order By RDate"
                        Else
                            If UCase(Trim(conset.BranchIssueFilter)) = "ACCOUNTSLEDGER" Then
                                Query = "Select * from SKLedAcRep  Order By CusCode,Sno,RDate,VchType,VchNo"
                            Else
                                If UCase(Trim(conset.BranchIssueFilter)) = "ACCOUNTSLEDGERALL" Then
                                    Query = "Select * from SKLedAcRepAll Order By AcName,CusCode,Sno,RDate,VchType,VchNo"
                                Else
                                    If UCase(Trim(conset.BranchIssueFilter)) = "DAYBOOK" Then
                                        Query = "Select * from SKSavDAYBOOK Order By RDate,Sno,VchType,VchNo"
                                    Else
                                        Query = "Select * from SKPR Order By RDate"
                                    End If
                                End If
                            End If

                        End If
                    End If
                End If
            End If
        End If


        ' The chosen query's rows land in a DataSet table named "sk1", which is table index 0.
        Dim da As New SqlDataAdapter(Query, cn)
        Dim ds As New DataSet()
        da.Fill(ds, "sk1")

        ' SKLedAcRepAllIndex is read for every filter into table "sk2", index 1, on the same open
        ' connection.
        Dim ds1 As SqlDataAdapter = New SqlDataAdapter("Select * from SKLedAcRepAllIndex", cn)
        ds1.Fill(ds, "sk2")

        ' The index rows go to the first subreport only for ACCOUNTSLEDGERALL, and only when the
        ' report has at least one subreport. Otherwise ds.Tables(1) is still bound below as part
        ' of the whole DataSet.
        If UCase(Trim(conset.BranchIssueFilter)) = "ACCOUNTSLEDGERALL" Then
            If Report.Subreports.Count > 0 Then
                Report.Subreports(0).SetDataSource(ds.Tables(1))
            End If
        End If
        ' Binds the whole DataSet, both sk1 and sk2, to the main report after the subreport has
        ' been given its table.
        Report.SetDataSource(ds)
        ' Only ACCOUNTSLEDGER, ACCOUNTSLEDGERALL and DAYBOOK set parameter values. Every other
        ' filter, including the status and indent ones that receive six values on screen, takes
        ' the empty branches.
        If UCase(Trim(conset.BranchIssueFilter)) = "JOBCARDRECEIPTS" Then
        Else
            If UCase(Trim(conset.BranchIssueFilter)) = "JOBCARDISSUE" Then
            Else
                If UCase(Trim(conset.BranchIssueFilter)) = "INDENTSTATUS" Or UCase(Trim(conset.BranchIssueFilter)) = "BRANCHRECEIPTSSTATUS" Then
                Else
                    If UCase(Trim(conset.BranchIssueFilter)) = "PURCHASERETURN" Then
                    Else
                        If UCase(Trim(conset.BranchIssueFilter)) = "INDENT" Or UCase(Trim(conset.BranchIssueFilter)) = "PURCHASEORDER" Or UCase(Trim(conset.BranchIssueFilter)) = "BRANCHRECEIPTS" Then
                        Else
                            If UCase(Trim(conset.BranchIssueFilter)) = "ACCOUNTSLEDGER" Then
                                ' SetParameterValue is 0-based, so indexes 0 to 5 here match
                                ' ParameterFields 1 to 6 in CmdReport_Click, in the same label
                                ' order.
                                Report.SetParameterValue(0, LblVehicle.Text)
                                Report.SetParameterValue(1, LblMeterial.Text)
                                Report.SetParameterValue(2, LblSite.Text)
                                Report.SetParameterValue(3, LblHead.Text)
                                Report.SetParameterValue(4, LblDate.Text)
                                Report.SetParameterValue(5, "Prepared By. " & Trim(frmSKSUNMAIN.LBLUSERNAME.Text))
                            Else
                                If UCase(Trim(conset.BranchIssueFilter)) = "ACCOUNTSLEDGERALL" Then
                                    Report.SetParameterValue(0, LblVehicle.Text)
                                    Report.SetParameterValue(1, LblMeterial.Text)
                                    Report.SetParameterValue(2, LblSite.Text)
                                    Report.SetParameterValue(3, LblHead.Text)
                                    Report.SetParameterValue(4, LblDate.Text)
                                    ' For ACCOUNTSLEDGERALL and DAYBOOK the last parameter is the
                                    ' fixed text "Prepared By. " with no user name appended,
                                    ' unlike the on-screen report.
                                    Report.SetParameterValue(5, "Prepared By. ")
                                Else
                                    If UCase(Trim(conset.BranchIssueFilter)) = "DAYBOOK" Then
                                        Report.SetParameterValue(0, LblVehicle.Text)
                                        Report.SetParameterValue(1, LblMeterial.Text)
                                        Report.SetParameterValue(2, LblSite.Text)
                                        Report.SetParameterValue(3, LblHead.Text)
                                        Report.SetParameterValue(4, LblDate.Text)
                                        Report.SetParameterValue(5, "Prepared By.  ")
                                    Else
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If

        ' Writes the PDF to FullPath using the disk-file destination and PortableDocFormat set
        ' earlier. If the file cannot be written, the exception leaves the method before "Export
        ' Over" is shown.
        Report.Export()
        MsgBox("Export Over")
        ' This test neither trims nor upper-cases the filter, so the form closes only when the
        ' stored text is exactly "ACCOUNTSLEDGERALL".
        If conset.BranchIssueFilter = "ACCOUNTSLEDGERALL" Then
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Another PDF export that sets live database connections on the report and its subreports
    ''' instead of binding a DataSet. Its file mapping has no DAYBOOK entry, so DAYBOOK loads
    ''' BranchIssue.rpt here.
    ''' </summary>
    Private Sub PdfExportNew()


        Dim Report As New ReportDocument()
        Dim dso As New DiskFileDestinationOptions()
        Dim eo As New ExportOptions()
        Dim dialoge As New SaveFileDialog()
        Dim FullPath As String = ""
        dialoge.Filter = "(*.pdf)|*.pdf"
        If dialoge.ShowDialog() = Windows.Forms.DialogResult.OK Then
            FullPath = dialoge.FileName
            dialoge.Dispose()
        End If
        If Trim(FullPath) = "" Then
            MsgBox("InValid File")
            Exit Sub
        End If
        Dim Query As String
        Dim rptDatabase As String
        Dim rptServer As String
        Dim rptID As String
        Dim rptPass As String
        Dim ReportPath As String

        rptDatabase = conset.TRANDB
        rptServer = conset.server
        rptID = "sa"
        rptPass = conset.pass

        ReportPath = ""
        ' Same mapping as PDFExport, minus DAYBOOK.
        If UCase(Trim(conset.BranchIssueFilter)) = "PURCHASERETURN" Then
            ReportPath = conset.SKCurDir + "\Reports\PurchaseReturn.rpt"
        ElseIf UCase(Trim(conset.BranchIssueFilter)) = "INDENT" Then
            ReportPath = conset.SKCurDir + "\Reports\BranchIssue.rpt"
        ElseIf UCase(Trim(conset.BranchIssueFilter)) = "INDENTSTATUS" Then
            ReportPath = conset.SKCurDir + "\Reports\IndentReport.rpt"
        ElseIf UCase(Trim(conset.BranchIssueFilter)) = "BRANCHRECEIPTSSTATUS" Then
            ReportPath = conset.SKCurDir + "\Reports\IndentReport.rpt"
        ElseIf UCase(Trim(conset.BranchIssueFilter)) = "BRANCHISSUEALL" Then
            ReportPath = conset.SKCurDir + "\Reports\BranchIssueAll.rpt"
        ElseIf UCase(Trim(conset.BranchIssueFilter)) = "PURCHASERETURN" Then
            ReportPath = conset.SKCurDir + "\Reports\PurchaseReturn.rpt"
            ReportPath = conset.SKCurDir + "\Reports\BranchIssueAll.rpt"
        ElseIf UCase(Trim(conset.BranchIssueFilter)) = "METERIALWITHVEHICLE" Then
            ReportPath = conset.SKCurDir + "\Reports\MeterialWiseReport.rpt"
        ElseIf UCase(Trim(conset.BranchIssueFilter)) = "MACHINEWITHSHIFT" Then
            ReportPath = conset.SKCurDir + "\Reports\MachineShiftWise.rpt"
        ElseIf UCase(Trim(conset.BranchIssueFilter)) = "SHIFTWITHPIT" Then
            ReportPath = conset.SKCurDir + "\Reports\ShiftWiseReport.rpt"
        ElseIf UCase(Trim(conset.BranchIssueFilter)) = "JOBCARDRECEIPTS" Then
            ReportPath = conset.SKCurDir + "\Reports\JobCardReceipt.rpt"
        ElseIf UCase(Trim(conset.BranchIssueFilter)) = "JOBCARDISSUE" Then
            ReportPath = conset.SKCurDir + "\Reports\JobCardIssue.rpt"
        ElseIf UCase(Trim(conset.BranchIssueFilter)) = "ACCOUNTSLEDGER" Then
            ReportPath = conset.SKCurDir + "\Reports\AccountsLedger.rpt"
        ElseIf UCase(Trim(conset.BranchIssueFilter)) = "ACCOUNTSLEDGERALL" Then
            ReportPath = conset.SKCurDir + "\Reports\AccountsLedgerAll.rpt"
        Else
            ' Any unmatched filter, DAYBOOK included, loads BranchIssue.rpt.
            ReportPath = conset.SKCurDir + "\Reports\BranchIssue.rpt"
        End If

        Dim diskOpts As New DiskFileDestinationOptions()
        Dim pdfFormatOpts As New PdfRtfWordFormatOptions()
        Dim crExportOptions As ExportOptions

        Dim crReportDocument As New ReportDocument
        ' The report is loaded into crReportDocument; the Report object declared at the start of
        ' the method is not used afterwards.
        crReportDocument.Load(ReportPath)

        For i = 0 To crReportDocument.DataSourceConnections.Count - 1
            crReportDocument.DataSourceConnections(0).SetConnection(rptServer, rptDatabase, rptID, rptPass)
        Next

        ' Walks every subreport and every connection inside it, so each subreport reads from the
        ' same server and database as the main report.
        For j = 0 To crReportDocument.Subreports.Count - 1
            For i = 0 To crReportDocument.Subreports(j).DataSourceConnections.Count - 1
                crReportDocument.Subreports(j).DataSourceConnections(i).SetConnection(rptServer, rptDatabase, rptID, rptPass)
            Next
        Next
        ' The save path chosen at the start of the method becomes the export destination.
        diskOpts.DiskFileName = FullPath

        ' As in PDFExport, the report's own ExportOptions is what gets configured. The default
        ' PdfRtfWordFormatOptions adds PDF format settings with no page range set.
        crExportOptions = crReportDocument.ExportOptions
        With crExportOptions
            ' Specify the type of export
            .ExportDestinationType = ExportDestinationType.DiskFile
            .ExportFormatType = ExportFormatType.PortableDocFormat
            .DestinationOptions = diskOpts
            .FormatOptions = pdfFormatOpts
        End With

        If UCase(Trim(conset.BranchIssueFilter)) = "JOBCARDRECEIPTS" Then
            Query = "Select * from SKJobCardRep Order By RDate"
        Else
            If UCase(Trim(conset.BranchIssueFilter)) = "JOBCARDISSUE" Then
                Query = "Select * from SKJobCardRepIss Order By RDate"
            Else
                If UCase(Trim(conset.BranchIssueFilter)) = "INDENTSTATUS" Or UCase(Trim(conset.BranchIssueFilter)) = "BRANCHRECEIPTSSTATUS" Then
                    Query = "Select * from SKIndBalView order by IndentBranch,indentrecissno"
                Else
                    If UCase(Trim(conset.BranchIssueFilter)) = "PURCHASERETURN" Then
                        Query = "Select * from SKPR Order By RDate,IntLineSet"
                    Else
                        If UCase(Trim(conset.BranchIssueFilter)) = "INDENT" Or UCase(Trim(conset.BranchIssueFilter)) = "PURCHASEORDER" Or UCase(Trim(conset.BranchIssueFilter)) = "BRANCHRECEIPTS" Then
                            Query = "Select * from SKBranchIssue Order By RDate"
                        Else
                            If UCase(Trim(conset.BranchIssueFilter)) = "ACCOUNTSLEDGER" Then
                                Query = "Select * from SKLedAcRep  Order By CusCode,Sno,RDate,VchType,VchNo"
                            Else
                                If UCase(Trim(conset.BranchIssueFilter)) = "ACCOUNTSLEDGERALL" Then
                                    Query = "Select * from SKLedAcRepAll Order By AcName,CusCode,Sno,RDate,VchType,VchNo"
                                Else
                                    Query = "Select * from SKPR Order By RDate"
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If

        ' Only the two ledger filters receive parameter values; every other filter takes an empty
        ' branch.
        If UCase(Trim(conset.BranchIssueFilter)) = "JOBCARDRECEIPTS" Then
        Else
            If UCase(Trim(conset.BranchIssueFilter)) = "JOBCARDISSUE" Then
            Else
                If UCase(Trim(conset.BranchIssueFilter)) = "INDENTSTATUS" Or UCase(Trim(conset.BranchIssueFilter)) = "BRANCHRECEIPTSSTATUS" Then
                Else
                    If UCase(Trim(conset.BranchIssueFilter)) = "PURCHASERETURN" Then
                    Else
                        If UCase(Trim(conset.BranchIssueFilter)) = "INDENT" Or UCase(Trim(conset.BranchIssueFilter)) = "PURCHASEORDER" Or UCase(Trim(conset.BranchIssueFilter)) = "BRANCHRECEIPTS" Then
                        Else
                            If UCase(Trim(conset.BranchIssueFilter)) = "ACCOUNTSLEDGER" Then
                                crReportDocument.SetParameterValue(0, LblVehicle.Text)
                                crReportDocument.SetParameterValue(1, LblMeterial.Text)
                                crReportDocument.SetParameterValue(2, LblSite.Text)
                                crReportDocument.SetParameterValue(3, LblHead.Text)
                                crReportDocument.SetParameterValue(4, LblDate.Text)
                                crReportDocument.SetParameterValue(5, "Prepared By. " & Trim(frmSKSUNMAIN.LBLUSERNAME.Text))
                            Else
                                If UCase(Trim(conset.BranchIssueFilter)) = "ACCOUNTSLEDGERALL" Then
                                    crReportDocument.SetParameterValue(0, LblVehicle.Text)
                                    crReportDocument.SetParameterValue(1, LblMeterial.Text)
                                    crReportDocument.SetParameterValue(2, LblSite.Text)
                                    crReportDocument.SetParameterValue(3, LblHead.Text)
                                    crReportDocument.SetParameterValue(4, LblDate.Text)
                                    crReportDocument.SetParameterValue(5, "Prepared By. " & Trim(frmSKSUNMAIN.LBLUSERNAME.Text))
                                Else
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If
        ' Export reads the data through the connections set above and writes the PDF to
        ' diskOpts.DiskFileName.
        crReportDocument.Export()
        MsgBox("Export Over")

    End Sub
    Private Sub AxCrystalActiveXReportViewer1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AxCrystalActiveXReportViewer1.Enter

    End Sub

    ''' <summary>
    ''' Prints whatever report CmdReport_Click last placed in the viewer.
    ''' </summary>
    Private Sub CmdPrintIcon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdPrintIcon.Click
        AxCrystalActiveXReportViewer1.PrintReport()
    End Sub

    ''' <summary>
    ''' Save always uses PDFExport, so the PDF comes from SqlClient rows bound as a DataSet, not
    ''' from the viewer's current report.
    ''' </summary>
    Public Sub CmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSave.Click
        Call PDFExport()
    End Sub

    ''' <summary>
    ''' The first and last page buttons call the viewer directly with no error trap. CmdReport_Click
    ''' also calls these handlers in code.
    ''' </summary>
    Private Sub CmdFirstPageIcon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdFirstPageIcon.Click
        AxCrystalActiveXReportViewer1.ShowFirstPage()
    End Sub

    Private Sub CmdLastPageIcon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdLastPageIcon.Click
        AxCrystalActiveXReportViewer1.ShowLastPage()
    End Sub

    ''' <summary>
    ''' On Error Resume Next discards any error raised by the viewer call, so a failed page move
    ''' shows nothing to the user.
    ''' </summary>
    Private Sub CmdNextPageIcon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdNextPageIcon.Click
        On Error Resume Next
        AxCrystalActiveXReportViewer1.ShowNextPage()
    End Sub

    Private Sub CmdPreviousPageIcon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdPreviousPageIcon.Click
        On Error Resume Next
        AxCrystalActiveXReportViewer1.ShowPreviousPage()
    End Sub
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub CmdLastPageIcon_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdLastPageIcon.Enter
        For i As Integer = 1 To 10
        Next

    End Sub

    Private Sub CmdFirstPageIcon_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdFirstPageIcon.Enter
        For i As Integer = 1 To 10
        Next

    End Sub

    ''' <summary>
    ''' Picks the same report path as the export methods from the trimmed, upper-cased filter, but
    ''' the path is kept only in a local variable.
    ''' </summary>
    Private Sub NewRep()
        Dim rptDatabase As String
        Dim rptServer As String
        Dim rptID As String
        Dim rptPass As String
        Dim ReportPath As String

        rptServer = conset.server
        rptDatabase = conset.TRANDB
        rptID = "sa"
        rptPass = conset.pass

        ReportPath = ""
        If UCase(Trim(conset.BranchIssueFilter)) = "PURCHASERETURN" Then
            ReportPath = conset.SKCurDir + "\Reports\PurchaseReturn.rpt"
        ElseIf UCase(Trim(conset.BranchIssueFilter)) = "INDENT" Then
            ReportPath = conset.SKCurDir + "\Reports\BranchIssue.rpt"
        ElseIf UCase(Trim(conset.BranchIssueFilter)) = "INDENTSTATUS" Then
            ReportPath = conset.SKCurDir + "\Reports\IndentReport.rpt"
        ElseIf UCase(Trim(conset.BranchIssueFilter)) = "BRANCHRECEIPTSSTATUS" Then
            ReportPath = conset.SKCurDir + "\Reports\IndentReport.rpt"
        ElseIf UCase(Trim(conset.BranchIssueFilter)) = "BRANCHISSUEALL" Then
            ' BRANCHISSUEALL leaves the method before any path is chosen.
            Exit Sub
        ElseIf UCase(Trim(conset.BranchIssueFilter)) = "PURCHASERETURN" Then
            ReportPath = conset.SKCurDir + "\Reports\PurchaseReturn.rpt"
            ReportPath = conset.SKCurDir + "\Reports\BranchIssueAll.rpt"
        ElseIf UCase(Trim(conset.BranchIssueFilter)) = "METERIALWITHVEHICLE" Then
            ReportPath = conset.SKCurDir + "\Reports\MeterialWiseReport.rpt"
        ElseIf UCase(Trim(conset.BranchIssueFilter)) = "MACHINEWITHSHIFT" Then
            ReportPath = conset.SKCurDir + "\Reports\MachineShiftWise.rpt"
        ElseIf UCase(Trim(conset.BranchIssueFilter)) = "SHIFTWITHPIT" Then
            ReportPath = conset.SKCurDir + "\Reports\ShiftWiseReport.rpt"
        ElseIf UCase(Trim(conset.BranchIssueFilter)) = "JOBCARDRECEIPTS" Then
            ReportPath = conset.SKCurDir + "\Reports\JobCardReceipt.rpt"
        ElseIf UCase(Trim(conset.BranchIssueFilter)) = "JOBCARDISSUE" Then
            ReportPath = conset.SKCurDir + "\Reports\JobCardIssue.rpt"
        ElseIf UCase(Trim(conset.BranchIssueFilter)) = "ACCOUNTSLEDGER" Then
            ReportPath = conset.SKCurDir + "\Reports\AccountsLedger.rpt"
        ElseIf UCase(Trim(conset.BranchIssueFilter)) = "ACCOUNTSLEDGERALL" Then
            ReportPath = conset.SKCurDir + "\Reports\AccountsLedgerAll.rpt"
        Else
            ReportPath = conset.SKCurDir + "\Reports\BranchIssue.rpt"
        End If
    End Sub

End Class
