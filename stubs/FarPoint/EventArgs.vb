' Stand-in for FarPoint Spread for WinForms 3.0, written from the project's callers: the event arguments
' of the grid events the forms handle.
Namespace FarPoint.Win.Spread
    Public Delegate Sub SheetViewEventHandler(sender As Object, e As SheetViewEventArgs)
    Public Delegate Sub AdvanceEventHandler(sender As Object, e As AdvanceEventArgs)
    Public Delegate Sub CellClickEventHandler(sender As Object, e As CellClickEventArgs)
    Public Delegate Sub EditorNotifyEventHandler(sender As Object, e As EditorNotifyEventArgs)
    Public Delegate Sub ChangeEventHandler(sender As Object, e As ChangeEventArgs)
    Public Delegate Sub ClipboardPastingEventHandler(sender As Object, e As ClipboardPastingEventArgs)
    Public Delegate Sub EnterCellEventHandler(sender As Object, e As EnterCellEventArgs)
    Public Delegate Sub LeaveCellEventHandler(sender As Object, e As LeaveCellEventArgs)
    Public Delegate Sub SelectionChangedEventHandler(sender As Object, e As SelectionChangedEventArgs)
    Public Delegate Sub AutoFilteredColumnEventHandler(sender As Object, e As AutoFilteredColumnEventArgs)
    Public Delegate Sub ColumnWidthChangedEventHandler(sender As Object, e As ColumnWidthChangedEventArgs)

    Public Class SheetViewEventArgs
        Inherits EventArgs
        Public ReadOnly Property View As SheetView
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
        Public Sub New(view As SheetView, row As Integer, column As Integer)
            Me.View = view : Me.Row = row : Me.Column = column
        End Sub
    End Class

    ''' <summary>Raised when the user moves past the last cell; AdvanceNext tells the direction.</summary>
    Public Class AdvanceEventArgs
        Inherits EventArgs
        Public ReadOnly Property AdvanceNext As Boolean
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
        Public Sub New(advanceNext As Boolean, row As Integer, column As Integer)
            Me.AdvanceNext = advanceNext : Me.Row = row : Me.Column = column
        End Sub
    End Class

    Public Class CellClickEventArgs
        Inherits EventArgs
        Public ReadOnly Property View As SpreadView
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
        Public ReadOnly Property X As Integer
        Public ReadOnly Property Y As Integer
        Public ReadOnly Property Button As MouseButtons
        Public ReadOnly Property ColumnHeader As Boolean
        Public ReadOnly Property RowHeader As Boolean
        Public Property Cancel As Boolean
        Public Sub New(view As SpreadView, row As Integer, column As Integer, x As Integer, y As Integer, button As MouseButtons, columnHeader As Boolean, rowHeader As Boolean)
            Me.View = view : Me.Row = row : Me.Column = column : Me.X = x : Me.Y = y
            Me.Button = button : Me.ColumnHeader = columnHeader : Me.RowHeader = rowHeader
        End Sub
    End Class

    Public Class EditorNotifyEventArgs
        Inherits EventArgs
        Public ReadOnly Property View As SpreadView
        Public ReadOnly Property EditingControl As Control
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
        Public Sub New(view As SpreadView, editingControl As Control, row As Integer, column As Integer)
            Me.View = view : Me.EditingControl = editingControl : Me.Row = row : Me.Column = column
        End Sub
    End Class

    Public Class ChangeEventArgs
        Inherits EventArgs
        Public ReadOnly Property View As SpreadView
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
        Public Sub New(view As SpreadView, row As Integer, column As Integer)
            Me.View = view : Me.Row = row : Me.Column = column
        End Sub
    End Class

    Public Class ClipboardPastingEventArgs
        Inherits EventArgs
        Public Property Handled As Boolean
        Public ReadOnly Property ClipboardPasteOptions As ClipboardPasteOptions
        Public ReadOnly Property Data As IDataObject
        Public Sub New(data As IDataObject, options As ClipboardPasteOptions)
            Me.Data = data : ClipboardPasteOptions = options
        End Sub
    End Class

    <Flags> Public Enum ClipboardPasteOptions
        All = 0
        Values = 1
        Formatting = 2
        Formulas = 4
        AsString = 8
    End Enum

    Public Class EnterCellEventArgs
        Inherits EventArgs
        Public ReadOnly Property View As SpreadView
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
        Public Sub New(view As SpreadView, row As Integer, column As Integer)
            Me.View = view : Me.Row = row : Me.Column = column
        End Sub
    End Class

    Public Class LeaveCellEventArgs
        Inherits EventArgs
        Public ReadOnly Property View As SpreadView
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
        Public ReadOnly Property NewRow As Integer
        Public ReadOnly Property NewColumn As Integer
        Public Property Cancel As Boolean
        Public Sub New(view As SpreadView, row As Integer, column As Integer, newRow As Integer, newColumn As Integer)
            Me.View = view : Me.Row = row : Me.Column = column : Me.NewRow = newRow : Me.NewColumn = newColumn
        End Sub
    End Class

    Public Class SelectionChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Property View As SpreadView
        Public ReadOnly Property Range As Model.CellRange
        Public Sub New(view As SpreadView, range As Model.CellRange)
            Me.View = view : Me.Range = range
        End Sub
    End Class

    Public Class AutoFilteredColumnEventArgs
        Inherits EventArgs
        Public ReadOnly Property Column As Integer
        Public ReadOnly Property FilterString As String
        Public Sub New(column As Integer, filterString As String)
            Me.Column = column : Me.FilterString = filterString
        End Sub
    End Class

    Public Class ColumnWidthChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Property ColumnList As Integer()
        Public Sub New(columns As Integer())
            ColumnList = columns
        End Sub
    End Class

    ''' <summary>The view of a sheet in the control, as the event arguments hand it over.</summary>
    Public Class SpreadView
        Public ReadOnly Property Sheet As SheetView
        Public ReadOnly Property FpSpread As FpSpread
        Friend Sub New(spread As FpSpread, sheet As SheetView)
            FpSpread = spread : Me.Sheet = sheet
        End Sub
        Public ReadOnly Property Sheets As SheetViewCollection
            Get
                Return FpSpread.Sheets
            End Get
        End Property
        Public ReadOnly Property ActiveSheetIndex As Integer
            Get
                Return FpSpread.ActiveSheetIndex
            End Get
        End Property
    End Class
End Namespace
