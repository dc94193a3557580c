' Stand-in for the C1.Win.C1FlexGrid grid control: the members the screens call, built on DataGridView.
' Grid row 0 is the fixed header row (Rows.Fixed = 1), so grid row r is DataGridView row r - 1; the screens'
' grids have no fixed column, so grid column c is DataGridView column c.
Imports System.Drawing.Printing

Namespace C1.Win.C1FlexGrid.Util.BaseControls
    Public Enum BorderStyleEnum
        XpThemes
    End Enum
End Namespace

Namespace C1.Win.C1FlexGrid
    Public Enum FileFlags
        None = 0
        IncludeFixedCells = 1
    End Enum

    ' 1 Or 4 Or 8 Or 16 (= 29) is what the screens pass for FitToPageWidth + the three dialogs.
    <Flags> Public Enum PrintGridFlags
        FitToPageWidth = 1
        FitToPage = 2
        ShowPageSetupDialog = 4
        ShowPreviewDialog = 8
        ShowPrintDialog = 16
        AllowCellFormatting = 32
        AllowColorPrinting = 64
        ShowFixedCells = 128
    End Enum

    Public Enum SelectionModeEnum
        Row
        RowRange
    End Enum

    Public Enum FocusRectEnum
        Solid
    End Enum

    Public Enum TextAlignEnum
        CenterCenter
    End Enum

    Public Class CellStyle
        Public Property BackColor As Color
    End Class

    Public Class CellStyleCollection
        Private ReadOnly Named As New Dictionary(Of String, CellStyle)(StringComparer.OrdinalIgnoreCase)
        ' A name already added gives back the style it names.
        Public Function Add(name As String) As CellStyle
            If Not Named.ContainsKey(name) Then Named(name) = New CellStyle
            Return Named(name)
        End Function
    End Class

    Public Class Column
        Private ReadOnly GridColumn As DataGridViewColumn
        Friend Sub New(gridColumn As DataGridViewColumn)
            Me.GridColumn = gridColumn
        End Sub
        Public WriteOnly Property Width As Integer
            Set(value As Integer)
                GridColumn.Width = value
            End Set
        End Property
        Public WriteOnly Property Visible As Boolean
            Set(value As Boolean)
                GridColumn.Visible = value
            End Set
        End Property
        Public WriteOnly Property TextAlign As TextAlignEnum
            Set(value As TextAlignEnum)
                GridColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End Set
        End Property
    End Class

    Public Class ColumnCollection
        Private ReadOnly Grid As C1FlexGrid
        Friend Sub New(grid As C1FlexGrid)
            Me.Grid = grid
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return Grid.Columns.Count
            End Get
        End Property
        Default Public ReadOnly Property Item(index As Integer) As Column
            Get
                Return New Column(Grid.Columns(index))
            End Get
        End Property
    End Class

    Public Class RowCollection
        Private ReadOnly Grid As C1FlexGrid
        Friend Sub New(grid As C1FlexGrid)
            Me.Grid = grid
        End Sub
        ' The header row counts: a grid with n data rows has Count n + 1.
        Public Property Count As Integer
            Get
                Return Grid.RowCount + 1
            End Get
            Set(value As Integer)
                Grid.RowCount = value - 1
            End Set
        End Property
        Public WriteOnly Property DefaultSize As Integer
            Set(value As Integer)
                Grid.RowTemplate.Height = value
                Grid.ColumnHeadersHeight = value
            End Set
        End Property
        ' On a bound grid this deletes the row from its DataTable.
        Public Sub Remove(index As Integer)
            Dim rows = DirectCast(Grid, DataGridView).Rows
            Dim bound = TryCast(rows(index - 1).DataBoundItem, DataRowView)
            If bound Is Nothing Then rows.RemoveAt(index - 1) Else bound.Delete()
        End Sub
    End Class

    Public Class C1FlexGrid
        Inherits DataGridView

        ' Raised when the current cell moves (keys, clicks, setting Row, binding).
        Public Event EnterCell As EventHandler

        Public ReadOnly Property Cols As New ColumnCollection(Me)
        Public Shadows ReadOnly Property Rows As New RowCollection(Me)
        Public ReadOnly Property Styles As New CellStyleCollection
        ' The serialized styles of the original control; kept, not applied.
        Public Property StyleInfo As String
        Public Property FocusRect As FocusRectEnum

        Public Sub New()
            AllowUserToAddRows = False
            AllowUserToDeleteRows = False
            RowHeadersVisible = False
            BackgroundColor = SystemColors.Window
        End Sub

        ' "count,fixedcols,...": only the column count is taken (every screen's grid has 0 fixed columns).
        Public WriteOnly Property ColumnInfo As String
            Set(value As String)
                ColumnCount = CInt(value.Split(","c)(0))
            End Set
        End Property

        Public WriteOnly Property AllowEditing As Boolean
            Set(value As Boolean)
                [ReadOnly] = Not value
            End Set
        End Property

        Public Shadows WriteOnly Property SelectionMode As SelectionModeEnum
            Set(value As SelectionModeEnum)
                MyBase.SelectionMode = DataGridViewSelectionMode.FullRowSelect
                MultiSelect = (value = SelectionModeEnum.RowRange)
            End Set
        End Property

        Public Shadows WriteOnly Property BorderStyle As Util.BaseControls.BorderStyleEnum
            Set(value As Util.BaseControls.BorderStyleEnum)
                MyBase.BorderStyle = Windows.Forms.BorderStyle.FixedSingle
            End Set
        End Property

        ' Binding a DataTable makes one column per DataColumn, named after it; data rows start at row 1.
        Public Shadows WriteOnly Property DataSource As Object
            Set(value As Object)
                MyBase.DataSource = Nothing
                Columns.Clear()
                MyBase.DataSource = value
            End Set
        End Property

        ' Current row: 1 .. Rows.Count - 1, or -1 with no current cell. Setting it moves the current cell.
        Public Property Row As Integer
            Get
                Return If(CurrentCell Is Nothing, -1, CurrentCell.RowIndex + 1)
            End Get
            Set(value As Integer)
                If value < 1 Then
                    CurrentCell = Nothing
                    Return
                End If
                Dim c = If(CurrentCell Is Nothing, 0, CurrentCell.ColumnIndex)
                Do While c < Columns.Count - 1 AndAlso Not Columns(c).Visible
                    c += 1
                Loop
                CurrentCell = MyBase.Rows(value - 1).Cells(c)
            End Set
        End Property

        ' Item(row, col): col is an index or a column name (any case); row 0 is the header text.
        Default Public Shadows Property Item(row As Integer, col As Object) As Object
            Get
                If row = 0 Then Return Columns(ColIndex(col)).HeaderText
                Return MyBase.Rows(row - 1).Cells(ColIndex(col)).Value
            End Get
            Set(value As Object)
                If row = 0 Then
                    Columns(ColIndex(col)).HeaderText = Convert.ToString(value)
                    Invalidate()
                Else
                    MyBase.Rows(row - 1).Cells(ColIndex(col)).Value = value
                End If
            End Set
        End Property

        Private Function ColIndex(col As Object) As Integer
            If Not TypeOf col Is String Then Return CInt(col)
            For Each c As DataGridViewColumn In Columns
                If String.Equals(c.Name, col, StringComparison.OrdinalIgnoreCase) Then Return c.Index
            Next
            Throw New ArgumentException("No column named " & col)
        End Function

        Public Sub SetCellStyle(row As Integer, col As Integer, style As CellStyle)
            MyBase.Rows(row - 1).Cells(col).Style.BackColor = style.BackColor
            Invalidate()
        End Sub

        ' Empties every cell and header text; rows and columns stay.
        Public Sub Clear()
            For Each r As DataGridViewRow In MyBase.Rows
                For Each c As DataGridViewCell In r.Cells
                    c.Value = Nothing
                Next
            Next
            For Each c As DataGridViewColumn In Columns
                c.HeaderText = ""
            Next
        End Sub

        Public Sub AutoSizeCols()
            AutoResizeColumns()
        End Sub

        Protected Overrides Sub OnCurrentCellChanged(e As EventArgs)
            MyBase.OnCurrentCellChanged(e)
            If CurrentCell IsNot Nothing Then RaiseEvent EnterCell(Me, EventArgs.Empty)
        End Sub

        ' Enter goes to the KeyDown handlers (as on the original grid) instead of moving down a row.
        Protected Overrides Function ProcessDialogKey(keyData As Keys) As Boolean
            If keyData <> Keys.Enter Then Return MyBase.ProcessDialogKey(keyData)
            OnKeyDown(New KeyEventArgs(keyData))
            Return True
        End Function

        ' A key a KeyDown handler marked Handled is not acted on by the grid.
        Protected Overrides Function ProcessDataGridViewKey(e As KeyEventArgs) As Boolean
            Return e.Handled OrElse MyBase.ProcessDataGridViewKey(e)
        End Function

        ' Writes an Excel 2003 XML workbook (SpreadsheetML): one sheet of every column, hidden ones marked
        ' hidden; the header row only with IncludeFixedCells. Excel and LibreOffice open it whatever the extension.
        Public Sub SaveExcel(fileName As String, sheetName As String, Optional flags As FileFlags = FileFlags.None)
            Dim x As New Text.StringBuilder("<?xml version=""1.0"" encoding=""utf-8""?><?mso-application progid=""Excel.Sheet""?>" &
                "<Workbook xmlns=""urn:schemas-microsoft-com:office:spreadsheet"" xmlns:ss=""urn:schemas-microsoft-com:office:spreadsheet"">" &
                "<Worksheet ss:Name=""" & Security.SecurityElement.Escape(sheetName) & """><Table>")
            For Each c As DataGridViewColumn In Columns
                x.Append("<Column ss:Width=""" & CInt(c.Width * 0.75) & """" & If(c.Visible, "", " ss:Hidden=""1""") & "/>")
            Next
            For r = If(flags.HasFlag(FileFlags.IncludeFixedCells), 0, 1) To Rows.Count - 1
                x.Append("<Row>")
                For c = 0 To Columns.Count - 1
                    Dim v = Item(r, c)
                    Dim number = IsNumeric(v) AndAlso Not TypeOf v Is String
                    x.Append("<Cell><Data ss:Type=""" & If(number, "Number", "String") & """>" &
                             Security.SecurityElement.Escape(If(number, Convert.ToString(v, Globalization.CultureInfo.InvariantCulture), Convert.ToString(v))) & "</Data></Cell>")
                Next
                x.Append("</Row>")
            Next
            IO.File.WriteAllText(fileName, x.Append("</Table></Worksheet></Workbook>").ToString())
        End Sub

        ' Prints the visible columns through System.Drawing.Printing on the default printer (or the one picked in
        ' the print dialog), header row repeated on each page, cell back colours kept. Header and footer are split at
        ' tabs into left, centre and right parts; {0} and {1} in the footer are the page number and page count.
        ' Returns False when a dialog is cancelled or there is no printer to print on. Text is drawn at points, cut to
        ' its cell, without clipping: Mono's printing drops text drawn into a layout rectangle or a clip region.
        Public Function PrintGrid(docName As String, Optional flags As PrintGridFlags = 0, Optional header As String = "", Optional footer As String = "") As Boolean
            Dim doc As New PrintDocument With {.DocumentName = docName}
            Dim nextRow = 1, page = 0
            AddHandler doc.BeginPrint, Sub()
                                           nextRow = 1
                                           page = 0
                                       End Sub
            AddHandler doc.PrintPage, Sub(sender As Object, e As PrintPageEventArgs) PrintPage(e, doc.PrintController.IsPreview, flags, header, footer, nextRow, page)
            If flags.HasFlag(PrintGridFlags.ShowPageSetupDialog) AndAlso (New PageSetupDialog With {.Document = doc}).ShowDialog() <> DialogResult.OK Then Return False
            If flags.HasFlag(PrintGridFlags.ShowPrintDialog) AndAlso (New PrintDialog With {.Document = doc}).ShowDialog() <> DialogResult.OK Then Return False
            Try
                If flags.HasFlag(PrintGridFlags.ShowPreviewDialog) Then
                    Using preview As New PrintPreviewDialog With {.Document = doc}
                        preview.ShowDialog()
                    End Using
                Else
                    doc.Print()
                End If
            Catch ex As InvalidPrinterException
                Return False
            End Try
            Return True
        End Function

        Private Sub PrintPage(e As PrintPageEventArgs, preview As Boolean, flags As PrintGridFlags, header As String, footer As String, ByRef nextRow As Integer, ByRef page As Integer)
            ' Mono draws text in device units whatever the page unit (points when printing, pixels in the preview),
            ' so everything is drawn in those units.
            e.Graphics.PageUnit = If(preview, GraphicsUnit.Pixel, GraphicsUnit.Point)
            Dim m = e.MarginBounds, perInch = If(preview, e.Graphics.DpiX, 72.0F), px = perInch / 96
            Dim area = New RectangleF(m.X * perInch / 100, m.Y * perInch / 100, m.Width * perInch / 100, m.Height * perInch / 100)
            Dim shown = Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).ToList()
            Dim rowHeight = RowTemplate.Height * px
            Dim width = shown.Sum(Function(c) c.Width) * px
            Dim scale = 1.0F
            If flags.HasFlag(PrintGridFlags.FitToPageWidth) OrElse flags.HasFlag(PrintGridFlags.FitToPage) Then scale = Math.Min(1.0F, area.Width / Math.Max(width, 1))
            If flags.HasFlag(PrintGridFlags.FitToPage) Then scale = Math.Min(scale, (area.Height - 3 * rowHeight) / (Rows.Count * rowHeight))
            Dim h = rowHeight * scale
            Dim perPage = Math.Max(1, CInt(Math.Floor((area.Height - 3 * rowHeight) / h)) - 1)
            Dim pages = Math.Max(1, CInt(Math.Ceiling((Rows.Count - 1) / perPage)))
            page += 1
            Using f As New Font(Font.FontFamily, Font.Size * scale), plain As New Font(Font.FontFamily, Font.Size)
                PrintParts(e.Graphics, header, plain, area.Left, area.Width, area.Top)
                PrintParts(e.Graphics, String.Format(footer, page, pages), plain, area.Left, area.Width, area.Bottom - rowHeight)
                Dim y = area.Top + 2 * rowHeight
                Dim printRows = New List(Of Integer) From {0}
                printRows.AddRange(Enumerable.Range(nextRow, Math.Min(perPage, Rows.Count - nextRow)))
                For Each r In printRows
                    Dim x = area.Left
                    For Each c In shown
                        Dim cell = New RectangleF(x, y, c.Width * px * scale, h)
                        Dim back = If(r = 0, Color.LightGray, MyBase.Rows(r - 1).Cells(c.Index).Style.BackColor)
                        If Not back.IsEmpty Then
                            Using b As New SolidBrush(back)
                                e.Graphics.FillRectangle(b, cell)
                            End Using
                        End If
                        e.Graphics.DrawRectangle(Pens.Gray, cell.X, cell.Y, cell.Width, cell.Height)
                        Dim cellText = Convert.ToString(Item(r, c.Index))
                        Do While cellText <> "" AndAlso e.Graphics.MeasureString(cellText, f).Width > cell.Width - 2
                            cellText = cellText.Remove(cellText.Length - 1)
                        Loop
                        e.Graphics.DrawString(cellText, f, Brushes.Black, cell.X + 1, cell.Y + (h - f.GetHeight(e.Graphics)) / 2)
                        x += cell.Width
                    Next
                    y += h
                Next
                nextRow += printRows.Count - 1
            End Using
            e.HasMorePages = nextRow < Rows.Count
        End Sub

        Private Shared Sub PrintParts(g As Graphics, text As String, f As Font, left As Single, width As Single, top As Single)
            Dim parts = text.Split(ControlChars.Tab)
            For i = 0 To Math.Min(parts.Length, 3) - 1
                g.DrawString(parts(i), f, Brushes.Black, left + (width - g.MeasureString(parts(i), f).Width) * i / 2, top)
            Next
        End Sub
    End Class
End Namespace
