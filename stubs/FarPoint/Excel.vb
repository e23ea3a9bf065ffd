' Stand-in for FarPoint Spread for WinForms 3.0, written from the project's callers: opening an Excel
' workbook (.xls or .xlsx) into the grid's sheets, read through the ExcelDataReader package.
Imports ExcelDataReader

Namespace FarPoint.Excel
    Friend NotInheritable Class ExcelReader
        ''' <summary>Fills the grid with the workbook's worksheets, values only; False when the file can't be read.</summary>
        Public Shared Function Open(spread As FarPoint.Win.Spread.FpSpread, fileName As String, flags As ExcelOpenFlags) As Boolean
            Try
                Dim book As New List(Of Tuple(Of String, List(Of Object())))
                Using stream = IO.File.Open(fileName, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite)
                    Using reader = ExcelReaderFactory.CreateReader(stream)
                        Do
                            Dim rows As New List(Of Object())
                            While reader.Read()
                                Dim values(reader.FieldCount - 1) As Object
                                For i = 0 To reader.FieldCount - 1 : values(i) = reader.GetValue(i) : Next
                                rows.Add(values)
                            End While
                            book.Add(Tuple.Create(reader.Name, rows))
                        Loop While reader.NextResult()
                    End Using
                End Using
                If book.Count = 0 Then Return False
                For i = 0 To book.Count - 1
                    Dim sheet As FarPoint.Win.Spread.SheetView
                    If i < spread.Sheets.Count Then
                        sheet = spread.Sheets(i)
                    Else
                        sheet = New FarPoint.Win.Spread.SheetView
                        spread.Sheets.Add(sheet)
                    End If
                    Dim rows = book(i).Item2
                    Dim first = 0
                    ' Of the flags only ColumnHeaders has an effect: RowHeaders leaves the first
                    ' column as data, and DataOnly changes nothing since only cell values are ever
                    ' copied, whereas the library imports formatting unless DataOnly is set and
                    ' takes row headers from the first column.
                    If (flags And ExcelOpenFlags.ColumnHeaders) = ExcelOpenFlags.ColumnHeaders AndAlso rows.Count > 0 Then first = 1
                    sheet.Reset()
                    If Not String.IsNullOrEmpty(book(i).Item1) Then sheet.SheetName = book(i).Item1
                    sheet.ColumnCount = Math.Max(1, If(rows.Count = 0, 0, rows.Max(Function(x) x.Length)))
                    sheet.RowCount = Math.Max(0, rows.Count - first)
                    If first = 1 Then
                        For c = 0 To rows(0).Length - 1
                            If rows(0)(c) IsNot Nothing Then sheet.ColumnHeader.Cells(0, c).Value = rows(0)(c).ToString()
                        Next
                    End If
                    For r = first To rows.Count - 1
                        Dim values = rows(r)
                        For c = 0 To values.Length - 1
                            If values(c) IsNot Nothing AndAlso Not IsDBNull(values(c)) Then sheet.Data.CellAt(r - first, c, True).Value = values(c)
                        Next
                    Next
                Next
                spread.ActiveSheetIndex = 0
                Return True
            Catch ex As Exception When TypeOf ex Is IO.IOException OrElse TypeOf ex Is UnauthorizedAccessException OrElse
                                       TypeOf ex Is ExcelDataReader.Exceptions.ExcelReaderException OrElse TypeOf ex Is InvalidOperationException OrElse
                                       TypeOf ex Is NotSupportedException OrElse TypeOf ex Is ArgumentException OrElse TypeOf ex Is FormatException
                Return False
            End Try
        End Function
    End Class
End Namespace
