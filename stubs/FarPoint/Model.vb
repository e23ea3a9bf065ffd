' Stand-in for FarPoint Spread for WinForms 3.0, written from the project's callers: cell storage and
' the Cell, Row and Column objects through which the forms read and set cells.
Imports FarPoint.Win.Spread.CellType

Namespace FarPoint.Win.Spread
    Friend Class CellData
        Public Value As Object
        Public Formula As String
        Public Locked As Boolean?
        Public CellType As ICellType
        Public BackColor As Color = Color.Empty
        Public ForeColor As Color = Color.Empty
        Public Font As Font
        Public HAlign As CellHorizontalAlignment?
        Public VAlign As CellVerticalAlignment?
        Public TabStop As Boolean? 
        Public RowSpan As Integer = 1
        Public ColumnSpan As Integer = 1
        Public Tag As Object
        Public Note As String
        Public NoteStyle As NoteStyle = NoteStyle.PopupNote
        Public NoteIndicatorColor As Color = Color.Red
        Public Border As FarPoint.Win.LineBorder
        Public ParseFormatString As String
        Public ParseFormatInfo As IFormatProvider
        Public VisualStyles As FarPoint.Win.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Public Function Clone() As CellData
            Return DirectCast(MemberwiseClone(), CellData)
        End Function
    End Class

    ''' <summary>What a row or a column carries: size, visibility and the style its cells inherit.</summary>
    Friend Class AxisData
        Public Size As Single = -1
        Public Visible As Boolean = True
        Public Locked As Boolean?
        Public CellType As ICellType
        Public BackColor As Color = Color.Empty
        Public ForeColor As Color = Color.Empty
        Public Font As Font
        Public HAlign As CellHorizontalAlignment?
        Public VAlign As CellVerticalAlignment?
        Public Tag As Object
        Public AllowAutoFilter As Boolean
        Public AllowAutoSort As Boolean
        Public MergePolicy As Model.MergePolicy = Model.MergePolicy.None
        Public Resizable As Boolean = True
        Public DataField As String
        Public Border As FarPoint.Win.LineBorder
        Public VisualStyles As FarPoint.Win.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Public FilteredOut As Boolean
        Public BoundRow As DataRow
        Public Cells As Dictionary(Of Integer, CellData)
        Public Function CellAt(c As Integer, create As Boolean) As CellData
            If Cells Is Nothing Then
                If Not create Then Return Nothing
                Cells = New Dictionary(Of Integer, CellData)
            End If
            Dim d As CellData = Nothing
            If Not Cells.TryGetValue(c, d) AndAlso create Then
                d = New CellData
                Cells(c) = d
            End If
            Return d
        End Function
    End Class

    ''' <summary>A block of cells (the data area or a header) with its rows and columns.</summary>
    Friend Class CellStore
        Public ReadOnly Sheet As SheetView
        Public ReadOnly IsData As Boolean
        Public ReadOnly RowList As New List(Of AxisData)
        Public ReadOnly ColList As New List(Of AxisData)
        Public ReadOnly RowDefault As New AxisData
        Public ReadOnly ColDefault As New AxisData
        Public DefaultRowHeight As Single = 20
        Public DefaultColumnWidth As Single = 60

        Public Sub New(sheet As SheetView, isData As Boolean)
            Me.Sheet = sheet : Me.IsData = isData
        End Sub
        Public Property RowCount As Integer
            Get
                Return RowList.Count
            End Get
            Set(value As Integer)
                value = Math.Max(0, value)
                While RowList.Count < value : RowList.Add(New AxisData) : End While
                If RowList.Count > value Then RowList.RemoveRange(value, RowList.Count - value)
            End Set
        End Property
        Public Property ColumnCount As Integer
            Get
                Return ColList.Count
            End Get
            Set(value As Integer)
                value = Math.Max(0, value)
                While ColList.Count < value : ColList.Add(New AxisData) : End While
                If ColList.Count > value Then
                    ColList.RemoveRange(value, ColList.Count - value)
                    For Each r In RowList
                        If r.Cells IsNot Nothing Then
                            For Each k In r.Cells.Keys.Where(Function(x) x >= value).ToList() : r.Cells.Remove(k) : Next
                        End If
                    Next
                End If
            End Set
        End Property
        Public Function RowAt(r As Integer) As AxisData
            If r >= 0 AndAlso r < RowList.Count Then Return RowList(r)
            Return Nothing
        End Function
        Public Function ColAt(c As Integer) As AxisData
            If c >= 0 AndAlso c < ColList.Count Then Return ColList(c)
            Return Nothing
        End Function
        Public Function CellAt(r As Integer, c As Integer, create As Boolean) As CellData
            Dim row = RowAt(r)
            If row Is Nothing OrElse c < 0 OrElse c >= ColList.Count Then Return Nothing
            Return row.CellAt(c, create)
        End Function
        Public Sub InsertRows(index As Integer, count As Integer)
            index = Math.Max(0, Math.Min(index, RowList.Count))
            For i = 1 To count : RowList.Insert(index, New AxisData) : Next
        End Sub
        Public Sub RemoveRows(index As Integer, count As Integer)
            If index < 0 OrElse index >= RowList.Count Then Return
            RowList.RemoveRange(index, Math.Min(count, RowList.Count - index))
        End Sub
        Public Sub InsertColumns(index As Integer, count As Integer)
            index = Math.Max(0, Math.Min(index, ColList.Count))
            For Each r In RowList
                If r.Cells Is Nothing Then Continue For
                Dim moved = r.Cells.Where(Function(p) p.Key >= index).OrderByDescending(Function(p) p.Key).ToList()
                For Each p In moved : r.Cells.Remove(p.Key) : r.Cells(p.Key + count) = p.Value : Next
            Next
            For i = 1 To count : ColList.Insert(index, New AxisData) : Next
        End Sub
        Public Function RowHeight(r As Integer) As Single
            Dim a = RowAt(r)
            If a IsNot Nothing AndAlso a.Size >= 0 Then Return a.Size
            Return If(RowDefault.Size >= 0, RowDefault.Size, DefaultRowHeight)
        End Function
        Public Function ColumnWidth(c As Integer) As Single
            Dim a = ColAt(c)
            If a IsNot Nothing AndAlso a.Size >= 0 Then Return a.Size
            Return If(ColDefault.Size >= 0, ColDefault.Size, DefaultColumnWidth)
        End Function

        ' The style a cell shows: the cell's own, else its row's, else its column's, else the defaults.
        Public Function EffCellType(r As Integer, c As Integer) As ICellType
            Dim d = CellAt(r, c, False)
            If d IsNot Nothing AndAlso d.CellType IsNot Nothing Then Return d.CellType
            Dim ro = RowAt(r)
            If ro IsNot Nothing AndAlso ro.CellType IsNot Nothing Then Return ro.CellType
            Dim co = ColAt(c)
            If co IsNot Nothing AndAlso co.CellType IsNot Nothing Then Return co.CellType
            If RowDefault.CellType IsNot Nothing Then Return RowDefault.CellType
            If ColDefault.CellType IsNot Nothing Then Return ColDefault.CellType
            Return Nothing
        End Function
        Public Function EffLocked(r As Integer, c As Integer) As Boolean
            Dim d = CellAt(r, c, False)
            If d IsNot Nothing AndAlso d.Locked.HasValue Then Return d.Locked.Value
            Dim ro = RowAt(r)
            If ro IsNot Nothing AndAlso ro.Locked.HasValue Then Return ro.Locked.Value
            Dim co = ColAt(c)
            If co IsNot Nothing AndAlso co.Locked.HasValue Then Return co.Locked.Value
            If RowDefault.Locked.HasValue Then Return RowDefault.Locked.Value
            If ColDefault.Locked.HasValue Then Return ColDefault.Locked.Value
            Return Sheet IsNot Nothing AndAlso Sheet.DefaultStyle.Locked
        End Function
        Public Function EffBackColor(r As Integer, c As Integer) As Color
            Dim d = CellAt(r, c, False)
            If d IsNot Nothing AndAlso Not d.BackColor.IsEmpty Then Return d.BackColor
            Dim ro = RowAt(r)
            If ro IsNot Nothing AndAlso Not ro.BackColor.IsEmpty Then Return ro.BackColor
            Dim co = ColAt(c)
            If co IsNot Nothing AndAlso Not co.BackColor.IsEmpty Then Return co.BackColor
            If Not RowDefault.BackColor.IsEmpty Then Return RowDefault.BackColor
            If Not ColDefault.BackColor.IsEmpty Then Return ColDefault.BackColor
            Return Color.Empty
        End Function
        Public Function EffForeColor(r As Integer, c As Integer) As Color
            Dim d = CellAt(r, c, False)
            If d IsNot Nothing AndAlso Not d.ForeColor.IsEmpty Then Return d.ForeColor
            Dim ro = RowAt(r)
            If ro IsNot Nothing AndAlso Not ro.ForeColor.IsEmpty Then Return ro.ForeColor
            Dim co = ColAt(c)
            If co IsNot Nothing AndAlso Not co.ForeColor.IsEmpty Then Return co.ForeColor
            Return Color.Empty
        End Function
        Public Function EffFont(r As Integer, c As Integer) As Font
            Dim d = CellAt(r, c, False)
            If d IsNot Nothing AndAlso d.Font IsNot Nothing Then Return d.Font
            Dim ro = RowAt(r)
            If ro IsNot Nothing AndAlso ro.Font IsNot Nothing Then Return ro.Font
            Dim co = ColAt(c)
            If co IsNot Nothing AndAlso co.Font IsNot Nothing Then Return co.Font
            Return Nothing
        End Function
        Public Function EffHAlign(r As Integer, c As Integer) As CellHorizontalAlignment
            Dim d = CellAt(r, c, False)
            If d IsNot Nothing AndAlso d.HAlign.HasValue Then Return d.HAlign.Value
            Dim ro = RowAt(r)
            If ro IsNot Nothing AndAlso ro.HAlign.HasValue Then Return ro.HAlign.Value
            Dim co = ColAt(c)
            If co IsNot Nothing AndAlso co.HAlign.HasValue Then Return co.HAlign.Value
            Return CellHorizontalAlignment.General
        End Function
        Public Function EffVAlign(r As Integer, c As Integer) As CellVerticalAlignment
            Dim d = CellAt(r, c, False)
            If d IsNot Nothing AndAlso d.VAlign.HasValue Then Return d.VAlign.Value
            Dim ro = RowAt(r)
            If ro IsNot Nothing AndAlso ro.VAlign.HasValue Then Return ro.VAlign.Value
            Dim co = ColAt(c)
            If co IsNot Nothing AndAlso co.VAlign.HasValue Then Return co.VAlign.Value
            Return CellVerticalAlignment.Center
        End Function
    End Class

    ''' <summary>One cell, or a block of cells whose settings are written to each of them.</summary>
    Public Class Cell
        Private ReadOnly store As CellStore
        Private ReadOnly r1, c1, r2, c2 As Integer
        Friend Sub New(store As CellStore, row As Integer, column As Integer, row2 As Integer, column2 As Integer)
            Me.store = store : r1 = row : c1 = column : r2 = row2 : c2 = column2
        End Sub
        Private ReadOnly Property Data As CellData
            Get
                Return store.CellAt(r1, c1, False)
            End Get
        End Property
        Private Sub ForEachCell(action As Action(Of CellData))
            For r = r1 To r2
                For c = c1 To c2
                    Dim d = store.CellAt(r, c, True)
                    If d IsNot Nothing Then action(d)
                Next
            Next
            store.Sheet?.Repaint()
        End Sub
        Public Property Value As Object
            Get
                Return store.Sheet.GetValue(store, r1, c1)
            End Get
            Set(v As Object)
                For r = r1 To r2
                    For c = c1 To c2 : store.Sheet.SetValue(store, r, c, v) : Next
                Next
            End Set
        End Property
        Public Property Text As String
            Get
                Return store.Sheet.GetText(store, r1, c1)
            End Get
            Set(v As String)
                For r = r1 To r2
                    For c = c1 To c2 : store.Sheet.SetText(store, r, c, v) : Next
                Next
            End Set
        End Property
        Public Sub ResetText()
            Value = Nothing
        End Sub
        Public Property Formula As String
            Get
                Return If(Data?.Formula, "")
            End Get
            Set(v As String)
                Dim style = store.Sheet.ReferenceStyle
                For r = r1 To r2
                    For c = c1 To c2
                        Dim d = store.CellAt(r, c, True)
                        If d Is Nothing Then Continue For
                        d.Formula = If(String.IsNullOrEmpty(v), Nothing, FormulaEngine.ToR1C1(v.TrimStart("="c), r, c, style))
                    Next
                Next
                store.Sheet.Repaint()
            End Set
        End Property
        Public Property CellType As ICellType
            Get
                Return store.EffCellType(r1, c1)
            End Get
            Set(v As ICellType)
                ForEachCell(Sub(d) d.CellType = v)
            End Set
        End Property
        Public ReadOnly Property Editor As ICellEditor
            Get
                Return TryCast(store.Sheet.CellTypeAt(store, r1, c1), ICellEditor)
            End Get
        End Property
        Public Property Locked As Boolean
            Get
                Return store.EffLocked(r1, c1)
            End Get
            Set(v As Boolean)
                ForEachCell(Sub(d) d.Locked = v)
            End Set
        End Property
        Public Property BackColor As Color
            Get
                Return store.EffBackColor(r1, c1)
            End Get
            Set(v As Color)
                ForEachCell(Sub(d) d.BackColor = v)
            End Set
        End Property
        Public Property ForeColor As Color
            Get
                Return store.EffForeColor(r1, c1)
            End Get
            Set(v As Color)
                ForEachCell(Sub(d) d.ForeColor = v)
            End Set
        End Property
        Public Property Font As Font
            Get
                Return store.EffFont(r1, c1)
            End Get
            Set(v As Font)
                ForEachCell(Sub(d) d.Font = v)
            End Set
        End Property
        Public Property HorizontalAlignment As CellHorizontalAlignment
            Get
                Return store.EffHAlign(r1, c1)
            End Get
            Set(v As CellHorizontalAlignment)
                ForEachCell(Sub(d) d.HAlign = v)
            End Set
        End Property
        Public Property VerticalAlignment As CellVerticalAlignment
            Get
                Return store.EffVAlign(r1, c1)
            End Get
            Set(v As CellVerticalAlignment)
                ForEachCell(Sub(d) d.VAlign = v)
            End Set
        End Property
        Public Property TabStop As Boolean
            Get
                Dim d = Data
                Return d Is Nothing OrElse Not d.TabStop.HasValue OrElse d.TabStop.Value
            End Get
            Set(v As Boolean)
                ForEachCell(Sub(d) d.TabStop = v)
            End Set
        End Property
        Public Property RowSpan As Integer
            Get
                Return If(Data?.RowSpan, 1)
            End Get
            Set(v As Integer)
                Dim d = store.CellAt(r1, c1, True)
                If d IsNot Nothing Then d.RowSpan = Math.Max(1, v)
                store.Sheet.Repaint()
            End Set
        End Property
        Public Property ColumnSpan As Integer
            Get
                Return If(Data?.ColumnSpan, 1)
            End Get
            Set(v As Integer)
                Dim d = store.CellAt(r1, c1, True)
                If d IsNot Nothing Then d.ColumnSpan = Math.Max(1, v)
                store.Sheet.Repaint()
            End Set
        End Property
        Public Property Tag As Object
            Get
                Return Data?.Tag
            End Get
            Set(v As Object)
                ForEachCell(Sub(d) d.Tag = v)
            End Set
        End Property
        Public Property Note As String
            Get
                Return If(Data?.Note, "")
            End Get
            Set(v As String)
                ForEachCell(Sub(d) d.Note = v)
            End Set
        End Property
        Public Property NoteStyle As NoteStyle
            Get
                Return If(Data?.NoteStyle, NoteStyle.PopupNote)
            End Get
            Set(v As NoteStyle)
                ForEachCell(Sub(d) d.NoteStyle = v)
            End Set
        End Property
        Public Property NoteIndicatorColor As Color
            Get
                Return If(Data?.NoteIndicatorColor, Color.Red)
            End Get
            Set(v As Color)
                ForEachCell(Sub(d) d.NoteIndicatorColor = v)
            End Set
        End Property
        Public Property Border As FarPoint.Win.LineBorder
            Get
                Return Data?.Border
            End Get
            Set(v As FarPoint.Win.LineBorder)
                ForEachCell(Sub(d) d.Border = v)
            End Set
        End Property
        Public Property ParseFormatString As String
            Get
                Return Data?.ParseFormatString
            End Get
            Set(v As String)
                ForEachCell(Sub(d) d.ParseFormatString = v)
            End Set
        End Property
        Public Property ParseFormatInfo As IFormatProvider
            Get
                Return Data?.ParseFormatInfo
            End Get
            Set(v As IFormatProvider)
                ForEachCell(Sub(d) d.ParseFormatInfo = v)
            End Set
        End Property
        Public Property VisualStyles As FarPoint.Win.VisualStyles
            Get
                Return If(Data?.VisualStyles, FarPoint.Win.VisualStyles.Auto)
            End Get
            Set(v As FarPoint.Win.VisualStyles)
                ForEachCell(Sub(d) d.VisualStyles = v)
            End Set
        End Property
    End Class

    Public Class Cells
        Private ReadOnly store As CellStore
        Friend Sub New(store As CellStore)
            Me.store = store
        End Sub
        Default Public ReadOnly Property Item(row As Integer, column As Integer) As Cell
            Get
                Return New Cell(store, row, column, row, column)
            End Get
        End Property
        Default Public ReadOnly Property Item(row As Integer, column As Integer, row2 As Integer, column2 As Integer) As Cell
            Get
                Return New Cell(store, Math.Min(row, row2), Math.Min(column, column2), Math.Max(row, row2), Math.Max(column, column2))
            End Get
        End Property
        Public Function [Get](row As Integer, column As Integer) As Cell
            Return Item(row, column)
        End Function
        Public Function [Get](row As Integer, column As Integer, row2 As Integer, column2 As Integer) As Cell
            Return Item(row, column, row2, column2)
        End Function
    End Class

    Public Class Column
        Private ReadOnly store As CellStore
        Private ReadOnly index1, index2 As Integer
        Private ReadOnly isDefault As Boolean
        Friend Sub New(store As CellStore, index As Integer, Optional index2 As Integer = -1, Optional isDefault As Boolean = False)
            Me.store = store : index1 = index : Me.index2 = If(index2 < index, index, index2) : Me.isDefault = isDefault
        End Sub
        Private ReadOnly Property Data As AxisData
            Get
                If isDefault Then Return store.ColDefault
                Return If(store.ColAt(index1), New AxisData)
            End Get
        End Property
        Private Sub ForEachColumn(action As Action(Of AxisData))
            If isDefault Then
                action(store.ColDefault)
            Else
                For i = index1 To index2
                    Dim a = store.ColAt(i)
                    If a IsNot Nothing Then action(a)
                Next
            End If
            store.Sheet?.Repaint()
        End Sub
        Public Property Width As Single
            Get
                Return If(isDefault, If(store.ColDefault.Size >= 0, store.ColDefault.Size, store.DefaultColumnWidth), store.ColumnWidth(index1))
            End Get
            Set(v As Single)
                ForEachColumn(Sub(a) a.Size = v)
            End Set
        End Property
        ''' <summary>The column's caption: the text of its cell in the last column-header row.</summary>
        Public Property Label As String
            Get
                Return store.Sheet.ColumnLabel(index1)
            End Get
            Set(v As String)
                For i = index1 To index2 : store.Sheet.SetColumnLabel(i, v) : Next
            End Set
        End Property
        Public Property Visible As Boolean
            Get
                Return Data.Visible
            End Get
            Set(v As Boolean)
                ForEachColumn(Sub(a) a.Visible = v)
            End Set
        End Property
        Public Property Locked As Boolean
            Get
                Return Data.Locked.GetValueOrDefault(store.Sheet IsNot Nothing AndAlso store.Sheet.DefaultStyle.Locked)
            End Get
            Set(v As Boolean)
                ForEachColumn(Sub(a) a.Locked = v)
            End Set
        End Property
        Public Property CellType As ICellType
            Get
                Return If(Data.CellType, store.ColDefault.CellType)
            End Get
            Set(v As ICellType)
                ForEachColumn(Sub(a) a.CellType = v)
            End Set
        End Property
        Public ReadOnly Property Editor As ICellEditor
            Get
                Return TryCast(CellType, ICellEditor)
            End Get
        End Property
        Public Property BackColor As Color
            Get
                Return Data.BackColor
            End Get
            Set(v As Color)
                ForEachColumn(Sub(a) a.BackColor = v)
            End Set
        End Property
        Public Property Font As Font
            Get
                Return Data.Font
            End Get
            Set(v As Font)
                ForEachColumn(Sub(a) a.Font = v)
            End Set
        End Property
        Public Property HorizontalAlignment As CellHorizontalAlignment
            Get
                Return Data.HAlign.GetValueOrDefault(CellHorizontalAlignment.General)
            End Get
            Set(v As CellHorizontalAlignment)
                ForEachColumn(Sub(a) a.HAlign = v)
            End Set
        End Property
        Public Property VerticalAlignment As CellVerticalAlignment
            Get
                Return Data.VAlign.GetValueOrDefault(CellVerticalAlignment.General)
            End Get
            Set(v As CellVerticalAlignment)
                ForEachColumn(Sub(a) a.VAlign = v)
            End Set
        End Property
        Public Property AllowAutoFilter As Boolean
            Get
                Return Data.AllowAutoFilter
            End Get
            Set(v As Boolean)
                ForEachColumn(Sub(a) a.AllowAutoFilter = v)
            End Set
        End Property
        Public Property AllowAutoSort As Boolean
            Get
                Return Data.AllowAutoSort
            End Get
            Set(v As Boolean)
                ForEachColumn(Sub(a) a.AllowAutoSort = v)
            End Set
        End Property
        Public Property MergePolicy As Model.MergePolicy
            Get
                Return Data.MergePolicy
            End Get
            Set(v As Model.MergePolicy)
                ForEachColumn(Sub(a) a.MergePolicy = v)
            End Set
        End Property
        Public Property Resizable As Boolean
            Get
                Return Data.Resizable
            End Get
            Set(v As Boolean)
                ForEachColumn(Sub(a) a.Resizable = v)
            End Set
        End Property
        Public Property Tag As Object
            Get
                Return Data.Tag
            End Get
            Set(v As Object)
                ForEachColumn(Sub(a) a.Tag = v)
            End Set
        End Property
        Public Property VisualStyles As FarPoint.Win.VisualStyles
            Get
                Return Data.VisualStyles
            End Get
            Set(v As FarPoint.Win.VisualStyles)
                ForEachColumn(Sub(a) a.VisualStyles = v)
            End Set
        End Property
        ''' <summary>The width that fits the column's widest text.</summary>
        Public Function GetPreferredWidth() As Single
            Return store.Sheet.PreferredWidth(store, index1)
        End Function
    End Class

    Public Class Columns
        Private ReadOnly store As CellStore
        Friend Sub New(store As CellStore)
            Me.store = store
        End Sub
        Default Public ReadOnly Property Item(index As Integer) As Column
            Get
                Return New Column(store, index)
            End Get
        End Property
        Default Public ReadOnly Property Item(index As Integer, index2 As Integer) As Column
            Get
                Return New Column(store, index, index2)
            End Get
        End Property
        Public Function [Get](index As Integer) As Column
            Return Item(index)
        End Function
        Public Function [Get](index As Integer, index2 As Integer) As Column
            Return Item(index, index2)
        End Function
        Public ReadOnly Property [Default] As Column
            Get
                Return New Column(store, -1, -1, True)
            End Get
        End Property
        Public Property Count As Integer
            Get
                Return store.ColumnCount
            End Get
            Set(v As Integer)
                If store Is store.Sheet.Data Then store.Sheet.ColumnCount = v Else store.ColumnCount = v
            End Set
        End Property
        Public Sub Add(index As Integer, count As Integer)
            store.Sheet.AddColumns(index, count)
        End Sub
    End Class

    Public Class Row
        Private ReadOnly store As CellStore
        Private ReadOnly index1, index2 As Integer
        Private ReadOnly isDefault As Boolean
        Friend Sub New(store As CellStore, index As Integer, Optional index2 As Integer = -1, Optional isDefault As Boolean = False)
            Me.store = store : index1 = index : Me.index2 = If(index2 < index, index, index2) : Me.isDefault = isDefault
        End Sub
        Private ReadOnly Property Data As AxisData
            Get
                If isDefault Then Return store.RowDefault
                Return If(store.RowAt(index1), New AxisData)
            End Get
        End Property
        Private Sub ForEachRow(action As Action(Of AxisData))
            If isDefault Then
                action(store.RowDefault)
            Else
                For i = index1 To index2
                    Dim a = store.RowAt(i)
                    If a IsNot Nothing Then action(a)
                Next
            End If
            store.Sheet?.Repaint()
        End Sub
        Public Property Height As Single
            Get
                Return If(isDefault, If(store.RowDefault.Size >= 0, store.RowDefault.Size, store.DefaultRowHeight), store.RowHeight(index1))
            End Get
            Set(v As Single)
                ForEachRow(Sub(a) a.Size = v)
            End Set
        End Property
        Public Property Visible As Boolean
            Get
                Return Data.Visible
            End Get
            Set(v As Boolean)
                ForEachRow(Sub(a) a.Visible = v)
            End Set
        End Property
        Public Sub ResetVisible()
            Visible = True
        End Sub
        Public Property Locked As Boolean
            Get
                Return Data.Locked.GetValueOrDefault(store.Sheet IsNot Nothing AndAlso store.Sheet.DefaultStyle.Locked)
            End Get
            Set(v As Boolean)
                ForEachRow(Sub(a) a.Locked = v)
            End Set
        End Property
        Public Property CellType As ICellType
            Get
                Return Data.CellType
            End Get
            Set(v As ICellType)
                ForEachRow(Sub(a) a.CellType = v)
            End Set
        End Property
        Public Property BackColor As Color
            Get
                Return Data.BackColor
            End Get
            Set(v As Color)
                ForEachRow(Sub(a) a.BackColor = v)
            End Set
        End Property
        Public Property Font As Font
            Get
                Return Data.Font
            End Get
            Set(v As Font)
                ForEachRow(Sub(a) a.Font = v)
            End Set
        End Property
        Public Property HorizontalAlignment As CellHorizontalAlignment
            Get
                Return Data.HAlign.GetValueOrDefault(CellHorizontalAlignment.General)
            End Get
            Set(v As CellHorizontalAlignment)
                ForEachRow(Sub(a) a.HAlign = v)
            End Set
        End Property
        Public Property VerticalAlignment As CellVerticalAlignment
            Get
                Return Data.VAlign.GetValueOrDefault(CellVerticalAlignment.General)
            End Get
            Set(v As CellVerticalAlignment)
                ForEachRow(Sub(a) a.VAlign = v)
            End Set
        End Property
        Public Property Border As FarPoint.Win.LineBorder
            Get
                Return Data.Border
            End Get
            Set(v As FarPoint.Win.LineBorder)
                ForEachRow(Sub(a) a.Border = v)
            End Set
        End Property
        Public Property VisualStyles As FarPoint.Win.VisualStyles
            Get
                Return Data.VisualStyles
            End Get
            Set(v As FarPoint.Win.VisualStyles)
                ForEachRow(Sub(a) a.VisualStyles = v)
            End Set
        End Property
        ''' <summary>The height that fits the row's tallest text.</summary>
        Public Function GetPreferredHeight() As Single
            Return store.Sheet.PreferredHeight(store, index1)
        End Function
    End Class

    Public Class Rows
        Private ReadOnly store As CellStore
        Friend Sub New(store As CellStore)
            Me.store = store
        End Sub
        Default Public ReadOnly Property Item(index As Integer) As Row
            Get
                Return New Row(store, index)
            End Get
        End Property
        Default Public ReadOnly Property Item(index As Integer, index2 As Integer) As Row
            Get
                Return New Row(store, index, index2)
            End Get
        End Property
        Public Function [Get](index As Integer) As Row
            Return Item(index)
        End Function
        Public Function [Get](index As Integer, index2 As Integer) As Row
            Return Item(index, index2)
        End Function
        Public ReadOnly Property [Default] As Row
            Get
                Return New Row(store, -1, -1, True)
            End Get
        End Property
        Public Property Count As Integer
            Get
                Return store.RowCount
            End Get
            Set(v As Integer)
                If store Is store.Sheet.Data Then store.Sheet.RowCount = v Else store.RowCount = v
            End Set
        End Property
        Public Sub Add(index As Integer, count As Integer)
            If store Is store.Sheet.Data Then store.Sheet.AddRows(index, count) Else store.InsertRows(index, count)
        End Sub
        Public Sub Remove(index As Integer, count As Integer)
            If store Is store.Sheet.Data Then store.Sheet.RemoveRows(index, count) Else store.RemoveRows(index, count)
        End Sub
    End Class

    ''' <summary>The column header or the row header of a sheet: its own cells, rows and columns.</summary>
    Public Class SheetHeader
        Friend ReadOnly Store As CellStore
        Friend ReadOnly IsColumnHeader As Boolean
        Friend Sub New(sheet As SheetView, isColumnHeader As Boolean)
            Store = New CellStore(sheet, False)
            Me.IsColumnHeader = isColumnHeader
            If isColumnHeader Then Store.RowCount = 1 Else Store.ColumnCount = 1 : Store.DefaultColumnWidth = 35
        End Sub
        Public ReadOnly Property Cells As Cells
            Get
                Return New Cells(Store)
            End Get
        End Property
        Public ReadOnly Property Rows As Rows
            Get
                Return New Rows(Store)
            End Get
        End Property
        Public ReadOnly Property Columns As Columns
            Get
                Return New Columns(Store)
            End Get
        End Property
        Public Property RowCount As Integer
            Get
                Return Store.RowCount
            End Get
            Set(v As Integer)
                If IsColumnHeader Then Store.RowCount = v
            End Set
        End Property
        Public Property ColumnCount As Integer
            Get
                Return Store.ColumnCount
            End Get
            Set(v As Integer)
                If Not IsColumnHeader Then Store.ColumnCount = v
            End Set
        End Property
        Public Property Visible As Boolean = True
        ''' <summary>
        ''' Both headers start out numbered in this stub, whereas in Spread the column header's
        ''' automatic text defaults to letters and only the row header's to numbers.
        ''' </summary>
        Public Property AutoText As HeaderAutoText = HeaderAutoText.Numbers
        Public Property DefaultStyle As New StyleInfo
        Public Property HorizontalGridLine As New GridLine(GridLineType.Flat, Color.Gray)
        Public Property VerticalGridLine As New GridLine(GridLineType.Flat, Color.Gray)
    End Class
End Namespace
