' Stand-in for the Excel host program. Mono's CreateObject("Excel.Application") looks in the calling assembly and
' in every *.dll and *.exe of the program's folder for a class whose ProgId matches (without regard to case), so
' this class is found once this assembly sits next to OBVARIO.exe. It has the members the program calls:
' Workbooks.Open reads a workbook as the program's grids write it (Excel 2003 XML, one sheet), Workbooks.Add starts
' an empty one, Worksheets gives its sheet, whose UsedRange and Cells read and write its values, and
' ActiveWorkbook.SaveAs writes the cells to the file named in the same format; Visible is kept (there is no window).
Imports System.Runtime.InteropServices
Imports System.Xml.Linq

Namespace Excel
    <ProgId("Excel.Application")>
    Public Class Application
        Friend Sheet As New Worksheet
        Public Property Visible As Boolean
        Public ReadOnly Property Workbooks As New Workbooks(Me)

        Public ReadOnly Property Application As Application
            Get
                Return Me
            End Get
        End Property

        Public ReadOnly Property ActiveWorkbook As Workbooks
            Get
                Return Workbooks
            End Get
        End Property

        ' The workbook holds one sheet, so every index or name gives it.
        Public Function Worksheets(ByVal Index As Object) As Worksheet
            Return Sheet
        End Function
    End Class

    Public Class Workbooks
        Private ReadOnly Owner As Application
        Private Shared ReadOnly Ss As XNamespace = "urn:schemas-microsoft-com:office:spreadsheet"

        Friend Sub New(ByVal Owner As Application)
            Me.Owner = Owner
        End Sub

        Public Sub Add()
            Owner.Sheet = New Worksheet
        End Sub

        ' Each <Row> of the file is a sheet row, each <Cell> a cell holding its <Data> (a Number as Double).
        Public Sub Open(ByVal Filename As String, Optional ByVal UpdateLinks As Object = Nothing, Optional ByVal [ReadOnly] As Object = Nothing)
            Owner.Sheet = New Worksheet
            For Each Row In XDocument.Load(Filename).Descendants().Where(Function(E) E.Name.LocalName = "Row")
                Owner.Sheet.Rows.Add(Row.Elements().Where(Function(E) E.Name.LocalName = "Cell").Select(Function(Cell) As Object
                    Dim Data = Cell.Elements().FirstOrDefault(Function(E) E.Name.LocalName = "Data")
                    If Data Is Nothing Then Return Nothing
                    If Data.Attributes().Any(Function(A) A.Name.LocalName = "Type" AndAlso A.Value = "Number") Then Return Double.Parse(Data.Value, Globalization.CultureInfo.InvariantCulture)
                    Return Data.Value
                End Function).ToList())
            Next
        End Sub

        ' Writes the sheet as Excel 2003 XML, which spreadsheet programs open.
        Public Sub SaveAs(ByVal Filename As String)
            Dim Table As New XElement(Ss + "Table", Owner.Sheet.Rows.Select(Function(R) New XElement(Ss + "Row", R.Select(Function(V) New XElement(Ss + "Cell",
                New XElement(Ss + "Data", New XAttribute(Ss + "Type", If(TypeOf V Is Double, "Number", "String")), Convert.ToString(V, Globalization.CultureInfo.InvariantCulture)))))))
            Dim Doc As New XDocument(New XProcessingInstruction("mso-application", "progid=""Excel.Sheet"""),
                New XElement(Ss + "Workbook", New XAttribute(XNamespace.Xmlns + "ss", Ss), New XElement(Ss + "Worksheet", New XAttribute(Ss + "Name", "Sheet1"), Table)))
            Doc.Save(Filename)
        End Sub
    End Class

    Public Class Worksheet
        Friend ReadOnly Rows As New List(Of List(Of Object))

        ' From A1 to the last row and the widest row.
        Public ReadOnly Property UsedRange As Range
            Get
                Return New Range(Nothing, 0, 0, New Range(Nothing, 0, 0, Nothing, Nothing, Rows.Count), New Range(Nothing, 0, 0, Nothing, Nothing, If(Rows.Count = 0, 0, Rows.Max(Function(R) R.Count))))
            End Get
        End Property

        ' Row and Column count from 1; a cell outside the data is empty (Nothing).
        Public Function Cells(ByVal Row As Integer, ByVal Column As Integer) As Range
            Return New Range(Me, Row, Column, Nothing, Nothing)
        End Function
    End Class

    Public Class Range
        Private ReadOnly Sheet As Worksheet
        Private ReadOnly Row, Column As Integer
        Public ReadOnly Property Rows As Range
        Public ReadOnly Property Columns As Range
        Public ReadOnly Property Count As Integer

        Friend Sub New(ByVal Sheet As Worksheet, ByVal Row As Integer, ByVal Column As Integer, ByVal Rows As Range, ByVal Columns As Range, Optional ByVal Count As Integer = 1)
            Me.Sheet = Sheet : Me.Row = Row : Me.Column = Column : _Rows = Rows : _Columns = Columns : _Count = Count
        End Sub

        Public Property Value As Object
            Get
                If Sheet Is Nothing OrElse Row > Sheet.Rows.Count OrElse Column > Sheet.Rows(Row - 1).Count Then Return Nothing
                Return Sheet.Rows(Row - 1)(Column - 1)
            End Get
            Set(ByVal V As Object)
                While Sheet.Rows.Count < Row : Sheet.Rows.Add(New List(Of Object)) : End While
                While Sheet.Rows(Row - 1).Count < Column : Sheet.Rows(Row - 1).Add(Nothing) : End While
                Sheet.Rows(Row - 1)(Column - 1) = V
            End Set
        End Property
    End Class
End Namespace
