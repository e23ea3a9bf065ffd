' Stand-in for Microsoft.Office.Interop.Excel. There is no Excel here: a workbook is read with
' ExcelDataReader into sheets of cells held in memory; cells can be read and written, and a
' workbook is saved in the text formats (tab-delimited text, CSV).
Imports System.IO
Imports ExcelDataReader

Namespace Microsoft.Office.Interop.Excel
    Public Enum XlCalculation
        xlCalculationAutomatic = -4105
        xlCalculationManual = -4135
        xlCalculationSemiautomatic = 2
    End Enum

    Public Enum XlDirection
        xlDown = -4121
        xlToLeft = -4159
        xlToRight = -4161
        xlUp = -4162
    End Enum

    Public Enum XlFileFormat
        xlCSV = 6
        xlTextWindows = 20
        xlUnicodeText = 42
        xlOpenXMLWorkbook = 51
        xlCurrentPlatformText = -4158
    End Enum

    Public Class Application
        ''' <summary>
        ''' These four settings are only stored here and change nothing, whereas in Excel they stop
        ''' redrawing, alerts, event handlers and automatic recalculation.
        ''' </summary>
        Public Property ScreenUpdating As Boolean = True
        Public Property DisplayAlerts As Boolean = True
        Public Property EnableEvents As Boolean = True
        Public Property Calculation As XlCalculation = XlCalculation.xlCalculationAutomatic
        Public ReadOnly Property Workbooks As New Workbooks
    End Class

    Public Class Workbooks
        ''' <summary>Reads the file (xls, xlsx, csv) through ExcelDataReader.</summary>
        Public Function Open(Filename As String) As Workbook
            Dim wb As New Workbook With {.FullName = Filename}
            Using fs = File.Open(Filename, FileMode.Open, FileAccess.Read, FileShare.ReadWrite),
                  reader = If(Filename.EndsWith(".csv", StringComparison.OrdinalIgnoreCase), ExcelReaderFactory.CreateCsvReader(fs), ExcelReaderFactory.CreateReader(fs))
                Do
                    Dim ws As New Worksheet With {.Name = reader.Name}
                    Dim r = 0
                    While reader.Read()
                        r += 1
                        For c = 0 To reader.FieldCount - 1
                            Dim v = reader.GetValue(c)
                            If v IsNot Nothing Then ws.SetCell(r, c + 1, v)
                        Next
                    End While
                    wb.Worksheets.Add(ws)
                Loop While reader.NextResult()
            End Using
            Return wb
        End Function

    End Class

    Public Class Workbook
        Public Property FullName As String = ""
        Public ReadOnly Property Worksheets As New List(Of Worksheet)

        Public ReadOnly Property ActiveSheet As Worksheet
            Get
                ' Always the first sheet in this stub, and it throws once Close has emptied the
                ' list, while in Excel the active sheet is the one last activated.
                Return Worksheets(0)
            End Get
        End Property

        ''' <summary>Saves the active sheet as tab-delimited text or CSV; other formats need Excel itself.</summary>
        Public Sub SaveAs(Optional Filename As Object = Nothing, Optional FileFormat As Object = Nothing, Optional Password As Object = Nothing,
                          Optional WriteResPassword As Object = Nothing, Optional ReadOnlyRecommended As Object = Nothing,
                          Optional CreateBackup As Object = Nothing)
            ' Without a FileFormat this stub writes tab-delimited text, whereas Excel keeps the
            ' workbook's existing format when the argument is left out.
            Dim fmt = If(FileFormat Is Nothing, XlFileFormat.xlCurrentPlatformText, CType(CInt(FileFormat), XlFileFormat))
            Dim sep As String
            Select Case fmt
                Case XlFileFormat.xlCurrentPlatformText, XlFileFormat.xlTextWindows, XlFileFormat.xlUnicodeText : sep = vbTab
                Case XlFileFormat.xlCSV : sep = ","
                Case Else : Throw New NotSupportedException("The Excel stand-in saves text and CSV only.")
            End Select
            Dim ws = ActiveSheet
            Dim lines As New List(Of String)
            For r = 1 To ws.LastRow
                lines.Add(String.Join(sep, Enumerable.Range(1, ws.LastColumn).Select(Function(c) Quote(ws.Text(r, c), sep))))
            Next
            File.WriteAllLines(CStr(Filename), lines, If(fmt = XlFileFormat.xlUnicodeText, System.Text.Encoding.Unicode, System.Text.Encoding.Default))
            FullName = CStr(Filename)
        End Sub

        Private Shared Function Quote(s As String, sep As String) As String
            If s.Contains(sep) OrElse s.Contains("""") OrElse s.Contains(vbLf) Then Return """" & s.Replace("""", """""") & """"
            Return s
        End Function

        Public Sub Close(Optional SaveChanges As Object = Nothing)
            ' SaveChanges is ignored and nothing is written here, unlike Excel, which saves the
            ' workbook first when it is True.
            Worksheets.Clear()
        End Sub
    End Class

    Public Class Worksheet
        Friend Const MaxRows As Integer = 1048576, MaxColumns As Integer = 16384
        Private ReadOnly _cells As New Dictionary(Of Long, Object)

        Public Property Name As String = ""

        Friend Sub SetCell(r As Integer, c As Integer, v As Object)
            If v Is Nothing OrElse (TypeOf v Is String AndAlso CStr(v) = "") Then _cells.Remove(Key(r, c)) Else _cells(Key(r, c)) = v
        End Sub

        Friend Function GetCell(r As Integer, c As Integer) As Object
            Dim v As Object = Nothing
            Return If(_cells.TryGetValue(Key(r, c), v), v, Nothing)
        End Function

        Friend Function Text(r As Integer, c As Integer) As String
            Dim v = GetCell(r, c)
            If TypeOf v Is Date Then Return CDate(v).ToString(If(CDate(v).TimeOfDay = TimeSpan.Zero, "dd-MMM-yyyy", "dd-MMM-yyyy HH:mm:ss"))
            Return Convert.ToString(v)
        End Function

        Friend ReadOnly Property Filled As IEnumerable(Of (Row As Integer, Col As Integer))
            Get
                Return _cells.Keys.Select(Function(k) (CInt(k \ (MaxColumns + 1)), CInt(k Mod (MaxColumns + 1))))
            End Get
        End Property

        Friend ReadOnly Property LastRow As Integer
            Get
                Return If(_cells.Count = 0, 0, Filled.Max(Function(x) x.Row))
            End Get
        End Property

        Friend ReadOnly Property LastColumn As Integer
            Get
                Return If(_cells.Count = 0, 0, Filled.Max(Function(x) x.Col))
            End Get
        End Property

        Private Shared Function Key(r As Integer, c As Integer) As Long
            Return CLng(r) * (MaxColumns + 1) + c
        End Function

        Public ReadOnly Property Cells As Range
            Get
                Return New Range(Me, 1, 1, MaxRows, MaxColumns)
            End Get
        End Property

        Public ReadOnly Property Rows As Range
            Get
                Return New Range(Me, 1, 1, MaxRows, MaxColumns, countRows:=True)
            End Get
        End Property

        Public ReadOnly Property Columns As Range
            Get
                Return New Range(Me, 1, 1, MaxRows, MaxColumns, countColumns:=True)
            End Get
        End Property

        ''' <summary>The range from one cell to another.</summary>
        Public ReadOnly Property Range(Cell1 As Object, Optional Cell2 As Object = Nothing) As Range
            Get
                ' Only Range objects are taken here, so an address string such as "A1:B2", which
                ' Excel accepts, fails the cast.
                Dim a = CType(Cell1, Range), b = If(Cell2 Is Nothing, a, CType(Cell2, Range))
                Return New Range(Me, Math.Min(a.Row, b.Row), Math.Min(a.Column, b.Column),
                                 Math.Max(a.Row + a.RowCount, b.Row + b.RowCount) - Math.Min(a.Row, b.Row),
                                 Math.Max(a.Column + a.ColumnCount, b.Column + b.ColumnCount) - Math.Min(a.Column, b.Column))
            End Get
        End Property
    End Class

    Public Class Range
        Private ReadOnly _ws As Worksheet
        Private ReadOnly _countRows, _countColumns As Boolean

        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
        Friend ReadOnly Property RowCount As Integer
        Friend ReadOnly Property ColumnCount As Integer
        ''' <summary>
        ''' Stored but never read in this stub, while in Excel the number format decides how values
        ''' are displayed and how they are saved as text.
        ''' </summary>
        Public Property NumberFormat As Object = "General"

        Friend Sub New(ws As Worksheet, row As Integer, column As Integer, rowCount As Integer, columnCount As Integer,
                       Optional countRows As Boolean = False, Optional countColumns As Boolean = False)
            _ws = ws : _Row = row : _Column = column : _RowCount = rowCount : _ColumnCount = columnCount
            _countRows = countRows : _countColumns = countColumns
        End Sub

        ''' <summary>The cell at the row and column counted from this range's top-left cell (1-based).</summary>
        Default Public ReadOnly Property Item(RowIndex As Object, Optional ColumnIndex As Object = Nothing) As Range
            Get
                ' A single index counts down the first column here, so Cells(5) is A5 and
                ' Columns(2) is A2, whereas Excel counts along the rows (Cells(5) is E1) and Rows
                ' or Columns give whole rows or columns.
                Return New Range(_ws, Row + CInt(RowIndex) - 1, Column + If(ColumnIndex Is Nothing, 1, CInt(ColumnIndex)) - 1, 1, 1)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return If(_countRows, RowCount, If(_countColumns, ColumnCount, RowCount * ColumnCount))
            End Get
        End Property

        ''' <summary>One cell's value, or a 2-D array for a larger range; setting an array spreads it over the cells.</summary>
        Public Property Value2 As Object
            Get
                If RowCount = 1 AndAlso ColumnCount = 1 Then Return _ws.GetCell(Row, Column)
                ' Zero-based here, while the array Excel returns for a multi-cell range is 1-based
                ' in both dimensions.
                Dim v(RowCount - 1, ColumnCount - 1) As Object
                For r = 0 To RowCount - 1
                    For c = 0 To ColumnCount - 1
                        v(r, c) = _ws.GetCell(Row + r, Column + c)
                    Next
                Next
                Return v
            End Get
            Set(value As Object)
                Dim a = TryCast(value, Array)
                For r = 0 To RowCount - 1
                    For c = 0 To ColumnCount - 1
                        If a Is Nothing Then
                            _ws.SetCell(Row + r, Column + c, value)
                        ElseIf a.Rank = 2 AndAlso r <= a.GetUpperBound(0) - a.GetLowerBound(0) AndAlso c <= a.GetUpperBound(1) - a.GetLowerBound(1) Then
                            _ws.SetCell(Row + r, Column + c, a.GetValue(a.GetLowerBound(0) + r, a.GetLowerBound(1) + c))
                        End If
                    Next
                Next
            End Set
        End Property

        Public Property Value As Object
            Get
                ' Same as Value2 in this stub, dates included, whereas in Excel Value2 gives dates
                ' as Double serial numbers and Value gives Date.
                Return Value2
            End Get
            Set(v As Object)
                Value2 = v
            End Set
        End Property

        ''' <summary>Like Ctrl+arrow: to the edge of the filled block, or to the next filled cell, or to the sheet's edge.</summary>
        Public ReadOnly Property [End](Direction As XlDirection) As Range
            Get
                Dim dr = 0, dc = 0
                Select Case Direction
                    Case XlDirection.xlUp : dr = -1
                    Case XlDirection.xlDown : dr = 1
                    Case XlDirection.xlToLeft : dc = -1
                    Case Else : dc = 1
                End Select
                Dim filled = New HashSet(Of (Integer, Integer))(_ws.Filled.Where(Function(x) If(dr <> 0, x.Col = Column, x.Row = Row)).Select(Function(x) (x.Row, x.Col)))
                Dim isFilled = Function(r As Integer, c As Integer) filled.Contains((r, c))
                Dim inside = Function(r As Integer, c As Integer) r >= 1 AndAlso c >= 1 AndAlso r <= Worksheet.MaxRows AndAlso c <= Worksheet.MaxColumns
                Dim rr = Row, cc = Column
                If isFilled(rr, cc) AndAlso inside(rr + dr, cc + dc) AndAlso isFilled(rr + dr, cc + dc) Then
                    While inside(rr + dr, cc + dc) AndAlso isFilled(rr + dr, cc + dc)
                        rr += dr : cc += dc
                    End While
                Else
                    Dim ahead = filled.Where(Function(x) If(dr <> 0, (x.Item1 - rr) * dr > 0, (x.Item2 - cc) * dc > 0)).ToList()
                    If ahead.Count = 0 Then
                        rr = If(dr < 0, 1, If(dr > 0, Worksheet.MaxRows, rr)) : cc = If(dc < 0, 1, If(dc > 0, Worksheet.MaxColumns, cc))
                    ElseIf dr <> 0 Then
                        rr = If(dr < 0, ahead.Max(Function(x) x.Item1), ahead.Min(Function(x) x.Item1))
                    Else
                        cc = If(dc < 0, ahead.Max(Function(x) x.Item2), ahead.Min(Function(x) x.Item2))
                    End If
                End If
                Return New Range(_ws, rr, cc, 1, 1)
            End Get
        End Property
    End Class
End Namespace
