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

    ''' <summary>A cell (Row, Column) an event is about; -1 where a whole column or row is meant.</summary>
    Public Class CellEventArgs
        Inherits EventArgs
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
        Public Sub New(row As Integer, column As Integer)
            Me.Row = row : Me.Column = column
        End Sub
    End Class

    Public Class SheetViewEventArgs
        Inherits CellEventArgs
        Public Sub New(row As Integer, column As Integer)
            MyBase.New(row, column)
        End Sub
    End Class

    ''' <summary>Raised when the user moves past the last cell (AdvanceNext) or before the first.</summary>
    Public Class AdvanceEventArgs
        Inherits CellEventArgs
        Public ReadOnly Property AdvanceNext As Boolean
        Public Sub New(advanceNext As Boolean, row As Integer, column As Integer)
            MyBase.New(row, column)
            Me.AdvanceNext = advanceNext
        End Sub
    End Class

    ''' <summary>
    ''' Only the cell and Cancel are carried here, while the library's click arguments also give the
    ''' mouse button, position, whether a header was clicked, and the view.
    ''' </summary>
    Public Class CellClickEventArgs
        Inherits CellEventArgs
        Public Property Cancel As Boolean
        Public Sub New(row As Integer, column As Integer)
            MyBase.New(row, column)
        End Sub
    End Class

    Public Class EditorNotifyEventArgs
        Inherits CellEventArgs
        Public Sub New(row As Integer, column As Integer)
            MyBase.New(row, column)
        End Sub
    End Class

    Public Class ChangeEventArgs
        Inherits CellEventArgs
        Public Sub New(row As Integer, column As Integer)
            MyBase.New(row, column)
        End Sub
    End Class

    Public Class ClipboardPastingEventArgs
        Inherits EventArgs
        Public Property Handled As Boolean
    End Class

    Public Class EnterCellEventArgs
        Inherits CellEventArgs
        Public Sub New(row As Integer, column As Integer)
            MyBase.New(row, column)
        End Sub
    End Class

    ''' <summary>
    ''' NewRow is kept but there is no NewColumn, which the library's arguments also carry for the
    ''' cell being moved to.
    ''' </summary>
    Public Class LeaveCellEventArgs
        Inherits CellEventArgs
        Public ReadOnly Property NewRow As Integer
        Public Property Cancel As Boolean
        Public Sub New(row As Integer, column As Integer, newRow As Integer)
            MyBase.New(row, column)
            Me.NewRow = newRow
        End Sub
    End Class

    Public Class SelectionChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Property Range As Model.CellRange
        Public Sub New(range As Model.CellRange)
            Me.Range = range
        End Sub
    End Class

    Public Class AutoFilteredColumnEventArgs
        Inherits EventArgs
        Public ReadOnly Property Column As Integer
        Public Sub New(column As Integer)
            Me.Column = column
        End Sub
    End Class

    Public Class ColumnWidthChangedEventArgs
        Inherits EventArgs
    End Class
End Namespace
