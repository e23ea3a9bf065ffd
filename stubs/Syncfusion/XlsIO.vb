' Stand-in for Syncfusion XlsIO: a workbook of cells (text, bold, italic, size, merges) held in memory
' and saved as an Excel 2003 XML spreadsheet, which Excel and LibreOffice open.
Imports System.Xml.Linq

Namespace Syncfusion.XlsIO
    Public Enum ExcelVersion
        Excel2016 = 4
    End Enum

    Public Class ExcelEngine
        Implements IDisposable
        Public ReadOnly Property Excel As New IApplication

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class IApplication
        Public Property DefaultVersion As ExcelVersion = ExcelVersion.Excel2016
        Public ReadOnly Property Workbooks As New IWorkbooks
    End Class

    Public Class IWorkbooks
        Public Function Create(numberOfSheets As Integer) As IWorkbook
            Dim wb As New IWorkbook
            For n = 1 To Math.Max(1, numberOfSheets)
                wb.Worksheets.Add(New IWorksheet With {.Name = "Sheet" & n})
            Next
            Return wb
        End Function
    End Class

    Public Class IWorkbook
        Public ReadOnly Property Worksheets As New List(Of IWorksheet)

        Public Sub SaveAs(fileName As String)
            Dim ss As XNamespace = "urn:schemas-microsoft-com:office:spreadsheet"
            Dim styles As New XElement(ss + "Styles")
            Dim book As New XElement(ss + "Workbook", New XAttribute(XNamespace.Xmlns + "ss", ss), styles)
            For Each ws In Worksheets
                Dim table As New XElement(ss + "Table")
                For Each g In ws.Cells.Keys.GroupBy(Function(k) k.Item1).OrderBy(Function(x) x.Key)
                    Dim row As New XElement(ss + "Row", New XAttribute(ss + "Index", g.Key))
                    For Each k In g.OrderBy(Function(x) x.Item2)
                        Dim c = ws.Cells(k)
                        Dim id = "s" & styles.Elements().Count()
                        styles.Add(New XElement(ss + "Style", New XAttribute(ss + "ID", id), New XElement(ss + "Font",
                            New XAttribute(ss + "Bold", If(c.CellStyle.Font.Bold, 1, 0)), New XAttribute(ss + "Italic", If(c.CellStyle.Font.Italic, 1, 0)),
                            New XAttribute(ss + "Size", c.CellStyle.Font.Size))))
                        Dim cell As New XElement(ss + "Cell", New XAttribute(ss + "Index", k.Item2), New XAttribute(ss + "StyleID", id),
                            New XElement(ss + "Data", New XAttribute(ss + "Type", "String"), c.Text))
                        If c.MergeAcross > 0 Then cell.Add(New XAttribute(ss + "MergeAcross", c.MergeAcross))
                        row.Add(cell)
                    Next
                    table.Add(row)
                Next
                book.Add(New XElement(ss + "Worksheet", New XAttribute(ss + "Name", ws.Name), table))
            Next
            Call New XDocument(New XProcessingInstruction("mso-application", "progid=""Excel.Sheet"""), book).Save(fileName)
        End Sub

        Public Sub Close()
        End Sub
    End Class

    Public Class IWorksheet
        Public Property Name As String = ""
        Friend ReadOnly Cells As New Dictionary(Of (Integer, Integer), IRange)

        Public ReadOnly Property Range(row As Integer, column As Integer) As IRange
            Get
                Dim c As IRange = Nothing
                If Not Cells.TryGetValue((row, column), c) Then c = New IRange(Me, row, column, row, column) : Cells((row, column)) = c
                Return c
            End Get
        End Property

        Public ReadOnly Property Range(row As Integer, column As Integer, lastRow As Integer, lastColumn As Integer) As IRange
            Get
                ' A range of several cells is a new object kept out of Cells, so Text or CellStyle
                ' set on it never reaches SaveAs, whereas XlsIO applies them to every cell of the
                ' range.
                Return If(row = lastRow AndAlso column = lastColumn, Range(row, column), New IRange(Me, row, column, lastRow, lastColumn))
            End Get
        End Property
    End Class

    Public Class IRange
        Private ReadOnly _ws As IWorksheet
        Private ReadOnly _row, _col, _lastRow, _lastCol As Integer
        Friend MergeAcross As Integer

        Public Property Text As String = ""
        Public ReadOnly Property CellStyle As New IStyle

        Friend Sub New(ws As IWorksheet, row As Integer, col As Integer, lastRow As Integer, lastCol As Integer)
            _ws = ws : _row = row : _col = col : _lastRow = lastRow : _lastCol = lastCol
        End Sub

        ''' <summary>Merges the cells of one row; the top-left cell spans the others.</summary>
        Public Sub Merge()
            ' Only the span across columns is recorded and lastRow is ignored, so a block of
            ' several rows merges as its first row alone, whereas XlsIO merges the whole block.
            _ws.Range(_row, _col).MergeAcross = _lastCol - _col
        End Sub
    End Class

    Public Class IStyle
        Public ReadOnly Property Font As New IFont
    End Class

    Public Class IFont
        Public Property Bold As Boolean
        Public Property Italic As Boolean
        Public Property Size As Double = 10
    End Class
End Namespace
