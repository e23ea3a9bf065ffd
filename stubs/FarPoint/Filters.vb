' Stand-in for FarPoint Spread for WinForms 3.0, written from the project's callers: the row filter behind
' the column-header filter lists, which hides the rows that do not match and reports the rows it keeps.
Namespace FarPoint.Win.Spread
    Public Interface IRowFilter
        Function GetIntersectedFilteredInRows() As Integer()
    End Interface

    Public Class DefaultRowFilter
        Implements IRowFilter
        Protected ReadOnly Sheet As SheetView
        Private ReadOnly criteria As New Dictionary(Of Integer, String)
        Public Const BlanksText As String = "(Blanks)"

        Public Sub New(sheet As SheetView)
            Me.Sheet = sheet
        End Sub
        ''' <summary>The rows every active column filter lets through, or Nothing when no filter is in effect.</summary>
        Public Function GetIntersectedFilteredInRows() As Integer() Implements IRowFilter.GetIntersectedFilteredInRows
            If criteria.Count = 0 Then Return Nothing
            Dim list As New List(Of Integer)
            For r = 0 To Sheet.RowCount - 1
                If Passes(r) Then list.Add(r)
            Next
            Return list.ToArray()
        End Function
        Friend Function Passes(r As Integer) As Boolean
            For Each p In criteria
                Dim t = Sheet.Cells(r, p.Key).Text
                If p.Value = BlanksText Then
                    If t.Trim() <> "" Then Return False
                ElseIf Not String.Equals(t, p.Value, StringComparison.OrdinalIgnoreCase) Then
                    Return False
                End If
            Next
            Return True
        End Function
        Friend Function GetFilterText(column As Integer) As String
            Dim s As String = Nothing
            criteria.TryGetValue(column, s)
            Return s
        End Function
        Friend Sub Filter(column As Integer, text As String)
            If text Is Nothing Then criteria.Remove(column) Else criteria(column) = text
            Apply()
        End Sub
        Friend Sub Unfilter(column As Integer)
            criteria.Remove(column)
            Apply()
        End Sub
        Protected Overridable Sub Apply()
            For r = 0 To Sheet.RowCount - 1
                Sheet.Data.RowList(r).FilteredOut = criteria.Count > 0 AndAlso Not Passes(r)
            Next
            Sheet.Repaint()
        End Sub
    End Class

    ''' <summary>A filter that hides the rows it leaves out.</summary>
    Public Class HideRowFilter
        Inherits DefaultRowFilter
        Public Sub New(sheet As SheetView)
            MyBase.New(sheet)
        End Sub
    End Class
End Namespace
