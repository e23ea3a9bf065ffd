' Stand-in for FarPoint Spread for WinForms 3.0, written from the project's callers: a sheet of cells with
' its headers, selection, row filter, data binding and the R1C1 formulas that the designers set.
Imports FarPoint.Win.Spread.CellType

Namespace FarPoint.Win.Spread
    Public Class SheetView
        Implements ISupportInitialize

        Friend ReadOnly Data As CellStore
        Private _columnHeader As SheetHeader
        Private _rowHeader As SheetHeader
        Friend Owner As FpSpread
        Private ReadOnly generalType As New GeneralCellType
        Private ReadOnly selections As New List(Of Model.CellRange)
        Private _activeRow, _activeColumn As Integer
        Private _dataSource As Object
        Private initializing As Boolean

        Public Event CellChanged As SheetViewEventHandler
        Public Event RowChanged As SheetViewEventHandler

        Public Sub New()
            Data = New CellStore(Me, True)
            Reset()
        End Sub
        Public Sub New(name As String)
            Me.New()
            SheetName = name
        End Sub

        ''' <summary>Puts the sheet back to an empty 500 x 26 sheet with default styles.</summary>
        Public Sub Reset()
            Data.RowList.Clear() : Data.ColList.Clear()
            Data.RowCount = 500 : Data.ColumnCount = 26
            _columnHeader = New SheetHeader(Me, True) With {.AutoText = HeaderAutoText.Letters}
            _rowHeader = New SheetHeader(Me, False) With {.AutoText = HeaderAutoText.Numbers}
            _columnHeader.Store.ColumnCount = 26
            _rowHeader.Store.RowCount = 500
            selections.Clear()
            _activeRow = 0 : _activeColumn = 0
            DefaultStyle = New StyleInfo
            SheetCornerStyle = New StyleInfo
            RowFilter = New HideRowFilter(Me)
            Repaint()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            initializing = True
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            initializing = False
            Repaint()
        End Sub

        Public Property SheetName As String = "Sheet1"
        Public Property ReferenceStyle As Model.ReferenceStyle = Model.ReferenceStyle.A1
        Public Property DefaultStyle As StyleInfo
        Public Property SheetCornerStyle As StyleInfo
        Public Property GrayAreaBackColor As Color = SystemColors.ControlDark
        Public Property LockBackColor As Color = Color.Empty
        Public Property SelectionBackColor As Color = Color.FromArgb(80, SystemColors.Highlight)
        Public Property SelectionForeColor As Color = Color.Empty
        Public Property SelectionPolicy As Model.SelectionPolicy = Model.SelectionPolicy.MultiRange
        Public Property SelectionStyle As SelectionStyles = SelectionStyles.Both
        Public Property SelectionUnit As Model.SelectionUnit = Model.SelectionUnit.Cell
        Public Property OperationMode As OperationMode = OperationMode.Normal
        Public Property HorizontalGridLine As New GridLine(GridLineType.Flat, Color.LightGray)
        Public Property VerticalGridLine As New GridLine(GridLineType.Flat, Color.LightGray)
        Private _frozenColumns, _frozenRows As Integer
        Public Property FrozenColumnCount As Integer
            Get
                Return _frozenColumns
            End Get
            Set(v As Integer)
                _frozenColumns = Math.Max(0, v) : Repaint()
            End Set
        End Property
        Public Property FrozenRowCount As Integer
            Get
                Return _frozenRows
            End Get
            Set(v As Integer)
                _frozenRows = Math.Max(0, v) : Repaint()
            End Set
        End Property
        Public Property DataAutoSizeColumns As Boolean = True
        Public Property DataAutoCellTypes As Boolean = True
        Public Property DataAutoHeadings As Boolean = True
        Public Property AutoGenerateColumns As Boolean = True
        Public Property VisualStyles As FarPoint.Win.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Public Property PrintInfo As New PrintInfo
        Public Property RowFilter As IRowFilter
        Public Property Protect As Boolean = True
        Public Property StartingColumnNumber As Integer = 1
        Public Property GroupBarBackColor As Color = SystemColors.ControlDark

        Public ReadOnly Property Cells As Cells
            Get
                Return New Cells(Data)
            End Get
        End Property
        Public ReadOnly Property Rows As Rows
            Get
                Return New Rows(Data)
            End Get
        End Property
        Public ReadOnly Property Columns As Columns
            Get
                Return New Columns(Data)
            End Get
        End Property
        Public ReadOnly Property ColumnHeader As SheetHeader
            Get
                Return _columnHeader
            End Get
        End Property
        Public ReadOnly Property RowHeader As SheetHeader
            Get
                Return _rowHeader
            End Get
        End Property
        Public ReadOnly Property FpSpread As FpSpread
            Get
                Return Owner
            End Get
        End Property

        Public Property RowCount As Integer
            Get
                Return Data.RowCount
            End Get
            Set(v As Integer)
                Owner?.StopEditing(True)
                Data.RowCount = v
                _rowHeader.Store.RowCount = v
                ClampActive()
                Repaint()
            End Set
        End Property
        Public Property ColumnCount As Integer
            Get
                Return Data.ColumnCount
            End Get
            Set(v As Integer)
                Owner?.StopEditing(True)
                Data.ColumnCount = v
                _columnHeader.Store.ColumnCount = v
                ClampActive()
                Repaint()
            End Set
        End Property

        ''' <summary>One more than the last row that holds a value or a formula.</summary>
        Public ReadOnly Property NonEmptyRowCount As Integer
            Get
                For r = Data.RowList.Count - 1 To 0 Step -1
                    Dim cells = Data.RowList(r).Cells
                    If cells IsNot Nothing AndAlso cells.Values.Any(Function(d) HasContent(d)) Then Return r + 1
                Next
                Return 0
            End Get
        End Property
        Private Shared Function HasContent(d As CellData) As Boolean
            If d.Formula IsNot Nothing Then Return True
            If d.Value Is Nothing OrElse IsDBNull(d.Value) Then Return False
            Return Not (TypeOf d.Value Is String AndAlso CStr(d.Value) = "")
        End Function

        ' ---------------------------------------------------------------- active cell and selection
        Public Property ActiveRowIndex As Integer
            Get
                Return _activeRow
            End Get
            Set(v As Integer)
                SetActiveCell(v, _activeColumn)
            End Set
        End Property
        Public Property ActiveColumnIndex As Integer
            Get
                Return _activeColumn
            End Get
            Set(v As Integer)
                SetActiveCell(_activeRow, v)
            End Set
        End Property
        Public Sub SetActiveCell(row As Integer, column As Integer)
            SetActiveCell(row, column, True)
        End Sub
        Public Sub SetActiveCell(row As Integer, column As Integer, clearSelection As Boolean)
            Owner?.StopEditing(True)
            _activeRow = row : _activeColumn = column
            Owner?.SetAnchor(row, column)
            If clearSelection Then selections.Clear()
            Owner?.EnsureVisible(row, column)
            Repaint()
        End Sub
        Friend Sub MoveActive(row As Integer, column As Integer)
            _activeRow = row : _activeColumn = column
        End Sub
        Private Sub ClampActive()
            If _activeRow >= Data.RowCount Then _activeRow = Math.Max(0, Data.RowCount - 1)
            If _activeColumn >= Data.ColumnCount Then _activeColumn = Math.Max(0, Data.ColumnCount - 1)
            selections.RemoveAll(Function(s) s.Row >= Data.RowCount OrElse s.Column >= Data.ColumnCount)
        End Sub

        Public ReadOnly Property SelectionCount As Integer
            Get
                Return selections.Count
            End Get
        End Property
        Public Function GetSelection(index As Integer) As Model.CellRange
            If index < 0 OrElse index >= selections.Count Then Return Nothing
            Return selections(index)
        End Function
        Friend Sub AddSelection(row As Integer, column As Integer, rowCount As Integer, columnCount As Integer)
            If SelectionPolicy = Model.SelectionPolicy.Single OrElse SelectionPolicy = Model.SelectionPolicy.Range Then selections.Clear()
            selections.Add(New Model.CellRange(row, column, rowCount, columnCount))
            Owner?.RaiseSelectionChanged(Me, selections(selections.Count - 1))
            Repaint()
        End Sub
        Friend Sub ReplaceSelection(range As Model.CellRange)
            selections.Clear()
            If range IsNot Nothing Then selections.Add(range)
            Owner?.RaiseSelectionChanged(Me, range)
            Repaint()
        End Sub
        Public ReadOnly Property IsBlockSelected As Boolean
            Get
                Return selections.Any(Function(s) s.RowCount <> 1 OrElse s.ColumnCount <> 1)
            End Get
        End Property
        Public Function IsSelected(row As Integer, column As Integer) As Boolean
            Return selections.Any(Function(s) s.Contains(row, column))
        End Function
        Public Function IsAnyCellInRowSelected(row As Integer) As Boolean
            Return selections.Any(Function(s) s.ContainsRow(row))
        End Function
        Friend Function IsAnyCellInColumnSelected(column As Integer) As Boolean
            Return selections.Any(Function(s) s.ContainsColumn(column))
        End Function

        ' ---------------------------------------------------------------- rows and columns
        Public Sub AddRows(row As Integer, count As Integer)
            If count <= 0 Then Return
            Owner?.StopEditing(True)
            Data.InsertRows(row, count)
            _rowHeader.Store.InsertRows(row, count)
            Repaint()
            If Not initializing Then RaiseEvent RowChanged(Me, New SheetViewEventArgs(row, -1))
        End Sub
        Public Sub AddUnboundRows(row As Integer, count As Integer)
            AddRows(row, count)
        End Sub
        Public Sub RemoveRows(row As Integer, count As Integer)
            If count <= 0 OrElse row < 0 OrElse row >= Data.RowCount Then Return
            Owner?.StopEditing(False)
            Data.RemoveRows(row, count)
            _rowHeader.Store.RemoveRows(row, count)
            ClampActive()
            Repaint()
            If Not initializing Then RaiseEvent RowChanged(Me, New SheetViewEventArgs(row, -1))
        End Sub

        Friend Sub AddColumns(column As Integer, count As Integer)
            If count <= 0 Then Return
            Owner?.StopEditing(True)
            Data.InsertColumns(column, count)
            _columnHeader.Store.InsertColumns(column, count)
            Repaint()
        End Sub

        ''' <summary>Empties the values (and with dataOnly False also the styles) of a block of cells.</summary>
        Public Sub ClearRange(row As Integer, column As Integer, rowCount As Integer, columnCount As Integer, dataOnly As Boolean)
            Owner?.StopEditing(False)
            If row < 0 Then row = 0
            If column < 0 Then column = 0
            For r = row To Math.Min(Data.RowCount, row + rowCount) - 1
                Dim ro = Data.RowList(r)
                If ro.Cells Is Nothing Then Continue For
                For c = column To column + columnCount - 1
                    Dim d As CellData = Nothing
                    If Not ro.Cells.TryGetValue(c, d) Then Continue For
                    If dataOnly Then
                        If d.Value IsNot Nothing Then
                            d.Value = Nothing
                            If Not initializing Then RaiseEvent CellChanged(Me, New SheetViewEventArgs(r, c))
                        End If
                    Else
                        ro.Cells.Remove(c)
                    End If
                Next
            Next
            Repaint()
        End Sub

        ' ---------------------------------------------------------------- values and text
        Friend Function CellTypeAt(store As CellStore, r As Integer, c As Integer) As BaseCellType
            Dim ct = TryCast(store.EffCellType(r, c), BaseCellType)
            If ct Is Nothing AndAlso store Is Data Then ct = TryCast(DefaultStyle.CellType, BaseCellType)
            Return If(ct, generalType)
        End Function

        Friend Function GetValue(store As CellStore, r As Integer, c As Integer) As Object
            If store Is Data AndAlso Owner IsNot Nothing AndAlso Owner.IsEditing(Me, r, c) Then Return Owner.EditingValue
            Dim d = store.CellAt(r, c, False)
            If d Is Nothing Then Return Nothing
            If d.Formula IsNot Nothing AndAlso store Is Data Then Return FormulaEngine.Evaluate(Me, d.Formula, r, c)
            Return d.Value
        End Function

        Friend Sub SetValue(store As CellStore, r As Integer, c As Integer, v As Object, Optional raise As Boolean = True)
            If IsDBNull(v) Then v = Nothing
            Dim d = store.CellAt(r, c, v IsNot Nothing)
            If d Is Nothing Then Return
            Dim old = d.Value
            d.Value = v
            If store Is Data Then
                WriteBack(r, c, v)
                If raise AndAlso Not initializing AndAlso Not Object.Equals(old, v) Then RaiseEvent CellChanged(Me, New SheetViewEventArgs(r, c))
            End If
            Repaint()
        End Sub

        Friend Function GetText(store As CellStore, r As Integer, c As Integer) As String
            Dim v = GetValue(store, r, c)
            If store IsNot Data Then Return If(v Is Nothing OrElse IsDBNull(v), "", Convert.ToString(v, CultureInfo.CurrentCulture))
            Return CellTypeAt(store, r, c).Format(v)
        End Function

        Friend Sub SetText(store As CellStore, r As Integer, c As Integer, text As String)
            If store IsNot Data Then
                SetValue(store, r, c, If(String.IsNullOrEmpty(text), Nothing, text))
            Else
                SetValue(store, r, c, CellTypeAt(store, r, c).Parse(text))
            End If
        End Sub

        Friend Function ColumnLabel(c As Integer) As String
            Dim hr = _columnHeader.Store.RowCount - 1
            If hr < 0 Then Return ""
            Dim t = GetText(_columnHeader.Store, hr, c)
            If t = "" Then Return AutoColumnText(c)
            Return t
        End Function
        Friend Sub SetColumnLabel(c As Integer, text As String)
            Dim hr = _columnHeader.Store.RowCount - 1
            If hr >= 0 Then SetValue(_columnHeader.Store, hr, c, text)
        End Sub
        Friend Function AutoColumnText(c As Integer) As String
            Select Case _columnHeader.AutoText
                Case HeaderAutoText.Blank : Return ""
                Case HeaderAutoText.Numbers : Return (c + 1).ToString()
                Case Else : Return ColumnLetters(c)
            End Select
        End Function
        Friend Shared Function ColumnLetters(c As Integer) As String
            Dim s = ""
            c += 1
            While c > 0
                Dim m = (c - 1) Mod 26
                s = ChrW(65 + m) & s
                c = (c - 1) \ 26
            End While
            Return s
        End Function
        Friend Function RowLabel(r As Integer) As String
            Dim t = GetText(_rowHeader.Store, r, _rowHeader.Store.ColumnCount - 1)
            If t = "" AndAlso _rowHeader.AutoText = HeaderAutoText.Numbers Then Return (r + 1).ToString()
            Return t
        End Function

        Friend Function PreferredWidth(store As CellStore, c As Integer) As Single
            Dim f = If(Owner?.Font, Control.DefaultFont)
            Dim w As Single = 20
            Dim last = If(store Is Data, NonEmptyRowCount, store.RowCount)
            ' the longest texts of the first rows decide; measuring every row of a large sheet is slow
            Dim texts = Enumerable.Range(0, Math.Min(last, 2000)).Select(Function(r) Tuple.Create(GetText(store, r, c), store.EffFont(r, c))).
                Where(Function(x) x.Item1 <> "").OrderByDescending(Function(x) x.Item1.Length).Take(20)
            For Each x In texts
                w = Math.Max(w, TextRenderer.MeasureText(x.Item1, If(x.Item2, f)).Width + 6)
            Next
            If store Is Data Then
                Dim lbl = ColumnLabel(c)
                If lbl <> "" Then w = Math.Max(w, TextRenderer.MeasureText(lbl, f).Width + 8)
            End If
            Return w
        End Function
        Friend Function PreferredHeight(store As CellStore, r As Integer) As Single
            Dim f = If(Owner?.Font, Control.DefaultFont)
            Dim h As Single = f.Height + 4
            For c = 0 To store.ColumnCount - 1
                Dim t = GetText(store, r, c)
                If t = "" Then Continue For
                Dim w = CInt(store.ColumnWidth(c))
                h = Math.Max(h, TextRenderer.MeasureText(t, If(store.EffFont(r, c), f), New Size(Math.Max(w, 1), 0), TextFormatFlags.WordBreak).Height + 4)
            Next
            Return h
        End Function
        Public Function GetPreferredRowHeight(row As Integer) As Single
            Return PreferredHeight(Data, row)
        End Function

        Friend Sub Repaint()
            If Not initializing Then Owner?.SheetChanged()
        End Sub

        ' ---------------------------------------------------------------- data binding
        ''' <summary>Fills the sheet from a DataTable, DataView or DataSet; edits go back to the bound rows.</summary>
        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(v As Object)
                _dataSource = v
                Owner?.StopEditing(False)
                Dim view As DataView = Nothing
                If TypeOf v Is DataTable Then
                    view = DirectCast(v, DataTable).DefaultView
                ElseIf TypeOf v Is DataView Then
                    view = DirectCast(v, DataView)
                ElseIf TypeOf v Is DataSet Then
                    Dim ds = DirectCast(v, DataSet)
                    If ds.Tables.Count > 0 Then
                        view = ds.Tables(0).DefaultView
                    End If
                End If
                ' Only a DataTable, DataView or DataSet is bound in this stub. Any other object,
                ' such as a list, is stored in DataSource but leaves the cells as they were, while
                ' the library can also bind list sources.
                If view Is Nothing Then
                    If v Is Nothing Then RowCount = 0
                    Return
                End If
                Dim table = view.Table
                If AutoGenerateColumns Then
                    ColumnCount = table.Columns.Count
                    For c = 0 To table.Columns.Count - 1
                        Dim col = Data.ColList(c)
                        col.DataField = table.Columns(c).ColumnName
                        If DataAutoHeadings Then SetColumnLabel(c, table.Columns(c).ColumnName)
                        If DataAutoCellTypes AndAlso col.CellType Is Nothing Then col.CellType = AutoCellType(table.Columns(c).DataType)
                    Next
                End If
                Dim fields = New String(Data.ColumnCount - 1) {}
                For c = 0 To Data.ColumnCount - 1
                    Dim f = Data.ColList(c).DataField
                    If Not String.IsNullOrEmpty(f) AndAlso table.Columns.Contains(f) Then fields(c) = f
                Next
                Data.RowCount = 0
                RowCount = view.Count
                ' Field values are copied into the cells once. Nothing here subscribes to the
                ' table's change events, so rows added, removed or edited in the table later do
                ' not reach the sheet. The library's bound sheet follows such changes.
                For r = 0 To view.Count - 1
                    Dim drv = view(r)
                    Data.RowList(r).BoundRow = drv.Row
                    For c = 0 To fields.Length - 1
                        If fields(c) Is Nothing Then Continue For
                        Dim x = drv(fields(c))
                        If Not IsDBNull(x) Then Data.CellAt(r, c, True).Value = x
                    Next
                Next
                If AutoGenerateColumns AndAlso DataAutoSizeColumns Then
                    For c = 0 To Data.ColumnCount - 1 : Data.ColList(c).Size = Math.Min(PreferredWidth(Data, c), 300) : Next
                End If
                _activeRow = 0 : _activeColumn = 0
                selections.Clear()
                Repaint()
            End Set
        End Property
        Private Shared Function AutoCellType(t As Type) As ICellType
            If t Is GetType(Boolean) Then Return New CheckBoxCellType
            If t Is GetType(DateTime) Then Return New DateTimeCellType
            If t Is GetType(Integer) OrElse t Is GetType(Long) OrElse t Is GetType(Short) OrElse t Is GetType(Byte) OrElse
               t Is GetType(UInteger) OrElse t Is GetType(ULong) OrElse t Is GetType(UShort) OrElse t Is GetType(SByte) Then Return New NumberCellType With {.DecimalPlaces = 0}
            If t Is GetType(Decimal) OrElse t Is GetType(Double) OrElse t Is GetType(Single) Then Return New NumberCellType
            Return Nothing
        End Function
        ''' <summary>Binds a column to a field; on a bound sheet the column is filled from the bound rows at once.</summary>
        Public Sub BindDataColumn(column As Integer, field As String)
            Dim col = Data.ColAt(column)
            If col Is Nothing Then Return
            col.DataField = field
            For r = 0 To Data.RowCount - 1
                Dim row = Data.RowList(r).BoundRow
                If row Is Nothing OrElse row.RowState = DataRowState.Deleted OrElse Not row.Table.Columns.Contains(field) Then Continue For
                Dim x = row(field)
                Data.CellAt(r, column, True).Value = If(IsDBNull(x), Nothing, x)
            Next
            Repaint()
        End Sub
        Private Sub WriteBack(r As Integer, c As Integer, v As Object)
            Dim row = Data.RowAt(r)?.BoundRow
            If row Is Nothing Then Return
            Dim f = Data.ColAt(c)?.DataField
            If String.IsNullOrEmpty(f) OrElse Not row.Table.Columns.Contains(f) Then Return
            Try
                If row.RowState = DataRowState.Deleted OrElse row.RowState = DataRowState.Detached Then Return
                row(f) = If(v, DBNull.Value)
            Catch
            End Try
        End Sub

        ' ---------------------------------------------------------------- export
        ''' <summary>Writes the sheet's visible rows and columns as an HTML table.</summary>
        Public Function SaveHtml(fileName As String) As Boolean
            Try
                Dim sb As New System.Text.StringBuilder
                sb.AppendLine("<html><body><table border=""1"" cellspacing=""0"">")
                Dim cols = Enumerable.Range(0, ColumnCount).Where(Function(c) Data.ColList(c).Visible).ToList()
                sb.Append("<tr>")
                For Each c In cols : sb.Append("<th>").Append(System.Net.WebUtility.HtmlEncode(ColumnLabel(c))).Append("</th>") : Next
                sb.AppendLine("</tr>")
                For r = 0 To NonEmptyRowCount - 1
                    If Not Data.RowList(r).Visible Then Continue For
                    sb.Append("<tr>")
                    For Each c In cols : sb.Append("<td>").Append(System.Net.WebUtility.HtmlEncode(GetText(Data, r, c))).Append("</td>") : Next
                    sb.AppendLine("</tr>")
                Next
                sb.AppendLine("</table></body></html>")
                IO.File.WriteAllText(fileName, sb.ToString())
                Return True
            Catch
                Return False
            End Try
        End Function

    End Class

    Public Class SheetViewCollection
        Private ReadOnly owner As FpSpread
        Private ReadOnly list As New List(Of SheetView)
        Friend Sub New(owner As FpSpread)
            Me.owner = owner
        End Sub
        Default Public ReadOnly Property Item(index As Integer) As SheetView
            Get
                Return list(index)
            End Get
        End Property
        Public ReadOnly Property Count As Integer
            Get
                Return list.Count
            End Get
        End Property
        Public Function Add(sheet As SheetView) As Integer
            sheet.Owner = owner
            list.Add(sheet)
            owner.Invalidate()
            Return list.Count - 1
        End Function
        Public Sub AddRange(sheets As SheetView())
            For Each s In sheets : Add(s) : Next
        End Sub
        Friend Function IndexOf(sheet As SheetView) As Integer
            Return list.IndexOf(sheet)
        End Function
    End Class
End Namespace

Namespace FarPoint.Win.Spread.Model
    Public Class CellRange
        Public ReadOnly Row, Column, RowCount, ColumnCount As Integer
        Public Sub New(row As Integer, column As Integer, rowCount As Integer, columnCount As Integer)
            Me.Row = row : Me.Column = column : Me.RowCount = rowCount : Me.ColumnCount = columnCount
        End Sub
        ' A row or column of -1 means every row or column.
        Friend Function ContainsRow(r As Integer) As Boolean
            Return Row = -1 OrElse (r >= Row AndAlso r < Row + RowCount)
        End Function
        Friend Function ContainsColumn(c As Integer) As Boolean
            Return Column = -1 OrElse (c >= Column AndAlso c < Column + ColumnCount)
        End Function
        Friend Function Contains(r As Integer, c As Integer) As Boolean
            Return ContainsRow(r) AndAlso ContainsColumn(c)
        End Function
    End Class
End Namespace
