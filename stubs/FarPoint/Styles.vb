' Stand-in for FarPoint Spread for WinForms 3.0, written from the project's callers: styles, borders, tips, key maps, print settings.
Namespace FarPoint.Win
    ''' <summary>A border drawn around a cell or row: colour, thickness and which sides.</summary>
    Public Class LineBorder
        Private ReadOnly Color As Color
        Private ReadOnly Thickness As Integer = 1
        Private ReadOnly Left As Boolean = True
        Private ReadOnly Top As Boolean = True
        Private ReadOnly Right As Boolean = True
        Private ReadOnly Bottom As Boolean = True
        Public Sub New(color As Color)
            Me.Color = color
        End Sub
        Public Sub New(color As Color, thickness As Integer)
            Me.Color = color : Me.Thickness = thickness
        End Sub
        Public Sub New(color As Color, thickness As Integer, left As Boolean, top As Boolean, right As Boolean, bottom As Boolean)
            Me.Color = color : Me.Thickness = thickness
            Me.Left = left : Me.Top = top : Me.Right = right : Me.Bottom = bottom
        End Sub
        Friend Sub Draw(g As Graphics, r As Rectangle)
            Using p As New Pen(Color, Math.Max(1, Thickness))
                If Left Then g.DrawLine(p, r.Left, r.Top, r.Left, r.Bottom - 1)
                If Top Then g.DrawLine(p, r.Left, r.Top, r.Right - 1, r.Top)
                If Right Then g.DrawLine(p, r.Right - 1, r.Top, r.Right - 1, r.Bottom - 1)
                If Bottom Then g.DrawLine(p, r.Left, r.Bottom - 1, r.Right - 1, r.Bottom - 1)
            End Using
        End Sub
    End Class
End Namespace

Namespace FarPoint.Win.Spread
    ''' <summary>Appearance settings shared by an area (header, corner, data area).</summary>
    Public Class StyleInfo
        Public Property Name As String
        Public Property Parent As String
        Public Property BackColor As Color = Color.Empty
        Public Property ForeColor As Color = Color.Empty
        Public Property Font As Font
        Public Property HorizontalAlignment As CellHorizontalAlignment = CellHorizontalAlignment.General
        Public Property VerticalAlignment As CellVerticalAlignment = CellVerticalAlignment.General
        Public Property CellType As FarPoint.Win.Spread.CellType.ICellType
        Public Property Locked As Boolean
        Public Property VisualStyles As FarPoint.Win.VisualStyles = FarPoint.Win.VisualStyles.Auto
    End Class

    Public Class NamedStyle
        Inherits StyleInfo
        Public Sub New()
        End Sub
        Public Sub New(name As String)
            Me.Name = name
        End Sub
        Public Sub New(name As String, parent As String)
            Me.Name = name : Me.Parent = parent
        End Sub
    End Class

    Public Class NamedStyleCollection
        Inherits System.Collections.ObjectModel.Collection(Of NamedStyle)
        Public Sub AddRange(styles As NamedStyle())
            For Each s In styles
                If s IsNot Nothing AndAlso Find(s.Name) Is Nothing Then Add(s)
            Next
        End Sub
        Public Function Find(name As String) As NamedStyle
            For Each s In Me
                If s.Name = name Then Return s
            Next
            Return Nothing
        End Function
    End Class

    Public Class TipAppearance
        Public Property BackColor As Color = SystemColors.Info
        Public Property ForeColor As Color = SystemColors.InfoText
        Public Property Font As Font
    End Class

    Public Class GridLine
        Friend ReadOnly Type As GridLineType = GridLineType.Flat
        Friend ReadOnly Color As Color = Color.LightGray
        Public Sub New(type As GridLineType, color As Color)
            Me.Type = type : Me.Color = color
        End Sub
    End Class

    ''' <summary>A key with its modifiers, as put into an input map.</summary>
    Public Class Keystroke
        Private ReadOnly KeyCode As Keys
        Private ReadOnly Modifiers As Keys
        Public Sub New(keyCode As Keys, modifiers As Keys)
            Me.KeyCode = keyCode : Me.Modifiers = modifiers
        End Sub
        Public Overrides Function Equals(obj As Object) As Boolean
            Dim k = TryCast(obj, Keystroke)
            Return k IsNot Nothing AndAlso k.KeyCode = KeyCode AndAlso k.Modifiers = Modifiers
        End Function
        Public Overrides Function GetHashCode() As Integer
            Return CInt(KeyCode) Xor (CInt(Modifiers) >> 8)
        End Function
    End Class

    ''' <summary>A named action the grid carries out for a key.</summary>
    Public Class SpreadActions
        Private ReadOnly Name As String
        Private Sub New(name As String)
            Me.Name = name
        End Sub
        ''' <summary>
        ''' Only StartEditing is defined in this stub, whereas FarPoint's SpreadActions offers many
        ''' more shared actions for key maps, such as moving between cells and stopping editing.
        ''' </summary>
        Public Shared ReadOnly StartEditing As New SpreadActions("StartEditing")
    End Class

    Public Class InputMap
        Private ReadOnly map As New Dictionary(Of Keystroke, Object)
        Public Sub Put(keystroke As Keystroke, action As Object)
            map(keystroke) = action
        End Sub
        Public Function [Get](keystroke As Keystroke) As Object
            Dim a As Object = Nothing
            map.TryGetValue(keystroke, a)
            Return a
        End Function
        Public Sub Remove(keystroke As Keystroke)
            map.Remove(keystroke)
        End Sub
    End Class

    Public Class PrintInfo
        Public Property Header As String
        Public Property Footer As String
        Public Property JobName As String
        Public Property Orientation As PrintOrientation = PrintOrientation.Auto
        Public Property PrintType As PrintType = PrintType.All
        Public Property PageStart As Integer = 1
        Public Property PageEnd As Integer = 1
        Public Property ShowBorder As Boolean = True
        Public Property ShowColor As Boolean = True
        Public Property ShowPrintDialog As Boolean
        Public Property Preview As Boolean
        Public Property UseMax As Boolean = True
        Public Property Margin As New PrintMargin
        Public Property Printer As String
        Public Property PaperSize As System.Drawing.Printing.PaperSize
        Public Property UseSmartPrint As Boolean
        Public Property ShowShadows As Boolean = True
    End Class

    Public Class PrintMargin
        Public Property Left As Integer = 50
        Public Property Right As Integer = 50
        Public Property Top As Integer = 50
        Public Property Bottom As Integer = 50
    End Class
End Namespace
