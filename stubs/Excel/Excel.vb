' Stand-in for the Excel host program. Mono's CreateObject("Excel.Application") looks in the calling assembly and
' in every *.dll and *.exe of the program's folder for a class whose ProgId matches (without regard to case), so
' this class is found once this assembly sits next to OBVARIO.exe. It has the members the program calls:
' Workbooks.Open reads a workbook as the program's grids write it (Excel 2003 XML, one sheet), Worksheets gives
' that sheet, whose UsedRange and Cells read its values; Visible is kept (there is no window to show).
Imports System.Runtime.InteropServices
Imports System.Xml.Linq

Namespace Excel
    <ProgId("Excel.Application")>
    Public Class Application
        Friend Sheet As Worksheet
        Public Property Visible As Boolean
        Public ReadOnly Property Workbooks As New Workbooks(Me)

        Public ReadOnly Property Application As Application
            Get
                Return Me
            End Get
        End Property

        ' The opened workbook holds one sheet, so every index or name gives it.
        Public Function Worksheets(ByVal Index As Object) As Worksheet
            Return Sheet
        End Function
    End Class

    Public Class Workbooks
        Private ReadOnly Owner As Application

        Friend Sub New(ByVal Owner As Application)
            Me.Owner = Owner
        End Sub

        ' Each <Row> of the file is a sheet row, each <Cell> a cell holding its <Data> (a Number as Double).
        Public Sub Open(ByVal Filename As String, Optional ByVal UpdateLinks As Object = Nothing, Optional ByVal [ReadOnly] As Object = Nothing)
            Dim Rows As New List(Of Object())
            For Each Row In XDocument.Load(Filename).Descendants().Where(Function(E) E.Name.LocalName = "Row")
                Rows.Add(Row.Elements().Where(Function(E) E.Name.LocalName = "Cell").Select(Function(Cell) As Object
                    Dim Data = Cell.Elements().FirstOrDefault(Function(E) E.Name.LocalName = "Data")
                    If Data Is Nothing Then Return Nothing
                    If Data.Attributes().Any(Function(A) A.Name.LocalName = "Type" AndAlso A.Value = "Number") Then Return Double.Parse(Data.Value, Globalization.CultureInfo.InvariantCulture)
                    Return Data.Value
                End Function).ToArray())
            Next
            Owner.Sheet = New Worksheet(Rows)
        End Sub
    End Class

    Public Class Worksheet
        Private ReadOnly Rows As List(Of Object())

        Friend Sub New(ByVal Rows As List(Of Object()))
            Me.Rows = Rows
        End Sub

        ' From A1 to the last row and the widest row.
        Public ReadOnly Property UsedRange As Range
            Get
                Return New Range(Nothing, New Range(Nothing, Nothing, Nothing, Rows.Count), New Range(Nothing, Nothing, Nothing, If(Rows.Count = 0, 0, Rows.Max(Function(R) R.Length))))
            End Get
        End Property

        ' Row and Column count from 1; a cell outside the data is empty (Nothing).
        Public Function Cells(ByVal Row As Integer, ByVal Column As Integer) As Range
            Return New Range(If(Row <= Rows.Count AndAlso Column <= Rows(Row - 1).Length, Rows(Row - 1)(Column - 1), Nothing), Nothing, Nothing)
        End Function
    End Class

    Public Class Range
        Public ReadOnly Property Value As Object
        Public ReadOnly Property Rows As Range
        Public ReadOnly Property Columns As Range
        Public ReadOnly Property Count As Integer

        Friend Sub New(ByVal Value As Object, ByVal Rows As Range, ByVal Columns As Range, Optional ByVal Count As Integer = 1)
            _Value = Value : _Rows = Rows : _Columns = Columns : _Count = Count
        End Sub
    End Class
End Namespace
