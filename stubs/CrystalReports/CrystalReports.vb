' Stand-in for the Crystal Reports renderer (CrystalDecisions.Shared, CrystalDecisions.CrystalReports.Engine, the
' CRAXDRT automation library and the AxCrystalActiveXReportViewerLib105 viewer control). No report is rendered:
' the members the program calls keep what the code gives them, and Export writes the report's file name,
' parameters and data as plain text at the path the code names.
Imports System.ComponentModel
Imports System.Windows.Forms
Imports CrystalDecisions.Shared

Namespace CrystalDecisions.Shared
    Public Enum ExportDestinationType
        DiskFile = 1
    End Enum

    Public Enum ExportFormatType
        PortableDocFormat = 5
    End Enum

    Public Class DiskFileDestinationOptions
        Public Property DiskFileName As String
    End Class

    Public Class PdfRtfWordFormatOptions
    End Class

    Public Class ExportOptions
        Public Property ExportDestinationType As ExportDestinationType
        Public Property ExportFormatType As ExportFormatType
        Public Property DestinationOptions As Object
        Public Property FormatOptions As Object
    End Class

    ' One data source connection of a report; the stand-in reads no data through it.
    Public Class ConnectionInfo
        Public Sub SetConnection(ByVal Server As String, ByVal Database As String, ByVal User As String, ByVal Password As String)
        End Sub
    End Class
End Namespace

Namespace CrystalDecisions.CrystalReports.Engine
    Public Class ReportDocument
        Private FileName As String
        Private DataSource As Object
        Private ReadOnly Parameters As New SortedDictionary(Of Integer, Object)
        Public ReadOnly Property ExportOptions As New ExportOptions
        Public ReadOnly Property DataSourceConnections As New List(Of ConnectionInfo) From {New ConnectionInfo}
        Public ReadOnly Property Subreports As New List(Of ReportDocument)

        Public Sub Load(ByVal FileName As String)
            Me.FileName = FileName
        End Sub

        Public Sub SetDatabaseLogon(ByVal User As String, ByVal Password As String)
        End Sub

        ' A DataSet (each of its tables) or a DataTable.
        Public Sub SetDataSource(ByVal DataSource As Object)
            Me.DataSource = DataSource
        End Sub

        Public Sub SetParameterValue(ByVal Index As Integer, ByVal Value As Object)
            Parameters(Index) = Value
        End Sub

        ' Writes "Report <file>", one "Parameter <index> = <value>" line each, then per table "Table <name>",
        ' a line of column names and a line per row, values separated by tabs.
        Public Sub Export()
            Using Out As New IO.StreamWriter(CType(ExportOptions.DestinationOptions, DiskFileDestinationOptions).DiskFileName)
                Out.WriteLine("Report " & FileName)
                For Each P In Parameters
                    Out.WriteLine("Parameter " & P.Key & " = " & Convert.ToString(P.Value))
                Next
                Dim Tables = If(TypeOf DataSource Is DataSet, CType(DataSource, DataSet).Tables.Cast(Of DataTable)(), {CType(DataSource, DataTable)})
                For Each Table In Tables.Where(Function(T) T IsNot Nothing)
                    Out.WriteLine("Table " & Table.TableName)
                    Out.WriteLine(String.Join(vbTab, Table.Columns.Cast(Of DataColumn).Select(Function(C) C.ColumnName)))
                    For Each Row As DataRow In Table.Rows
                        Out.WriteLine(String.Join(vbTab, Row.ItemArray.Select(Function(V) Convert.ToString(V))))
                    Next
                Next
            End Using
        End Sub
    End Class
End Namespace

Namespace CRAXDRT
    Public Class Application
        Public Function OpenReport(ByVal FilePath As String) As Report
            Return New Report
        End Function
    End Class

    ' The query and parameter values the code sets are kept on the report.
    Public Class Report
        Private ReadOnly Parameters As New Dictionary(Of Integer, ParameterFieldDefinition)
        Public Property SQLQueryString As String
        Public ReadOnly Property Database As New Database

        Public ReadOnly Property ParameterFields(ByVal Index As Integer) As ParameterFieldDefinition
            Get
                If Not Parameters.ContainsKey(Index) Then Parameters(Index) = New ParameterFieldDefinition
                Return Parameters(Index)
            End Get
        End Property

        Public Function OpenSubreport(ByVal SubreportName As String) As Report
            Return New Report
        End Function
    End Class

    Public Class ParameterFieldDefinition
        Public ReadOnly Property CurrentValues As New List(Of Object)

        Public Sub AddCurrentValue(ByVal Value As Object)
            CurrentValues.Add(Value)
        End Sub
    End Class

    Public Class Database
        Public ReadOnly Property Tables As New List(Of DatabaseTable) From {New DatabaseTable}
    End Class

    Public Class DatabaseTable
        Public Sub SetLogOnInfo(ByVal Server As String, ByVal Database As String, ByVal User As String, ByVal Password As String)
        End Sub
    End Class
End Namespace

Namespace AxCrystalActiveXReportViewerLib105
    ' The report viewer control (an ActiveX host in the original): a plain control that holds the report given.
    Public Class AxCrystalActiveXReportViewer
        Inherits Control
        Implements ISupportInitialize

        Public Property ReportSource As Object
        Public Property OcxState As AxHost.State

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public Sub ViewReport()
        End Sub

        Public Sub PrintReport()
        End Sub

        Public Sub Zoom(ByVal ZoomLevel As Integer)
        End Sub

        Public Sub ShowFirstPage()
        End Sub

        Public Sub ShowNextPage()
        End Sub

        Public Sub ShowPreviousPage()
        End Sub

        Public Sub ShowLastPage()
        End Sub
    End Class
End Namespace
