' Stand-in for FarPoint Spread for WinForms 3.0, written from the project's callers: the cell types,
' which turn a cell's Value into its Text, parse typed text back into a Value, and give the editor control.
Namespace FarPoint.Win.Spread.CellType
    Public Interface ICellEditor
        Function GetEditorValue() As Object
    End Interface

    Public Interface ICellType
    End Interface

    Public MustInherit Class BaseCellType
        Implements ICellType, ICellEditor
        Friend ActiveEditor As Control
        Friend LastEditorValue As Object

        ''' <summary>The text a cell of this type shows for a value.</summary>
        Friend Overridable Function Format(value As Object) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return ""
            Return Convert.ToString(value, CultureInfo.CurrentCulture)
        End Function
        ''' <summary>The value that typed text stands for.</summary>
        Friend Overridable Function Parse(text As String) As Object
            If String.IsNullOrEmpty(text) Then Return Nothing
            Return text
        End Function
        Friend Overridable Function CreateEditor() As Control
            Return New TextBox With {.BorderStyle = BorderStyle.None}
        End Function
        Friend Overridable Sub LoadEditor(editor As Control, value As Object)
            editor.Text = Format(value)
        End Sub
        Friend Overridable Function ReadEditor(editor As Control) As Object
            Return Parse(editor.Text)
        End Function
        Friend Overridable ReadOnly Property EditsInPlace As Boolean
            Get
                Return True
            End Get
        End Property
        Friend Overridable ReadOnly Property DefaultAlignment As CellHorizontalAlignment
            Get
                Return CellHorizontalAlignment.Left
            End Get
        End Property

        ''' <summary>The value in the open editor of this type, else the last value it gave.</summary>
        Public Function GetEditorValue() As Object Implements ICellEditor.GetEditorValue
            If ActiveEditor IsNot Nothing AndAlso Not ActiveEditor.IsDisposed Then Return ReadEditor(ActiveEditor)
            Return LastEditorValue
        End Function

        Friend Shared Function FilterKey(cs As CharacterSet, c As Char) As Boolean
            If Char.IsControl(c) Then Return True
            Select Case cs
                Case CharacterSet.Numeric : Return Char.IsDigit(c)
                Case CharacterSet.Alpha : Return Char.IsLetter(c)
                Case CharacterSet.AlphaNumeric : Return Char.IsLetterOrDigit(c)
                ' Ascii, and any other set not matched above, lets every character through in this
                ' stub, so accented or other non-ASCII letters are typed freely, unlike the
                ' library's Ascii set, which keeps to ASCII characters.
                Case Else : Return True
            End Select
        End Function
    End Class

    Public MustInherit Class EditBaseCellType
        Inherits BaseCellType
        Public Property CharacterCasing As CharacterCasing = CharacterCasing.Normal
        Public Property CharacterSet As CharacterSet = CharacterSet.Ascii
        Public Property MaxLength As Integer = 255
        Public Property Multiline As Boolean
        Public Property WordWrap As Boolean
        Public Property [ReadOnly] As Boolean
        Public Property PasswordChar As Char

        Friend Overrides Function CreateEditor() As Control
            Dim t As New TextBox With {.BorderStyle = BorderStyle.None, .MaxLength = If(MaxLength > 0, MaxLength, 32767),
                .CharacterCasing = CharacterCasing, .Multiline = Multiline, .WordWrap = WordWrap, .ReadOnly = [ReadOnly]}
            If PasswordChar <> Nothing Then t.PasswordChar = PasswordChar
            AddHandler t.KeyPress, Sub(s, e) If Not AllowChar(e.KeyChar) Then e.Handled = True
            Return t
        End Function
        Friend Overridable Function AllowChar(c As Char) As Boolean
            Return FilterKey(CharacterSet, c)
        End Function
    End Class

    Public Class TextCellType
        Inherits EditBaseCellType
    End Class

    Public Class GeneralCellType
        Inherits EditBaseCellType
        Friend Overrides Function Parse(text As String) As Object
            If String.IsNullOrEmpty(text) Then Return Nothing
            Dim d As Double
            If Double.TryParse(text, NumberStyles.Float, CultureInfo.CurrentCulture, d) Then Return d
            Return text
        End Function
    End Class

    Public Class NumberCellType
        Inherits EditBaseCellType
        Public Property DecimalPlaces As Integer = 2
        Public Property MaximumValue As Double = 99999999999999.0R
        Public Property MinimumValue As Double = -99999999999999.0R
        Public Property NegativeFormat As NegativeFormat = NegativeFormat.Sign
        Public Property FixedPoint As Boolean = True

        Friend Overridable ReadOnly Property Scale As Double
            Get
                Return 1
            End Get
        End Property
        Friend Overridable ReadOnly Property Suffix As String
            Get
                Return ""
            End Get
        End Property
        Friend Overrides ReadOnly Property DefaultAlignment As CellHorizontalAlignment
            Get
                Return CellHorizontalAlignment.Right
            End Get
        End Property
        Friend Shared Function ToDouble(value As Object, ByRef d As Double) As Boolean
            If value Is Nothing OrElse IsDBNull(value) Then Return False
            If TypeOf value Is Boolean Then d = If(CBool(value), 1, 0) : Return True
            If TypeOf value Is String Then
                Dim s = CStr(value).Trim().Replace(",", "")
                If s.EndsWith("%") Then s = s.TrimEnd("%"c)
                Return s.Length > 0 AndAlso Double.TryParse(s, NumberStyles.Float, CultureInfo.InvariantCulture, d)
            End If
            Try
                d = Convert.ToDouble(value, CultureInfo.InvariantCulture)
                Return True
            Catch
                Return False
            End Try
        End Function
        Friend Overrides Function Format(value As Object) As String
            Dim d As Double
            If Not ToDouble(value, d) Then Return MyBase.Format(value)
            d *= Scale
            Dim dp = Math.Max(0, Math.Min(DecimalPlaces, 15))
            Dim f = "0" & If(dp > 0, "." & New String(If(FixedPoint, "0"c, "#"c), dp), "")
            ' Digits are always written with the invariant culture, with a point for decimals and
            ' no thousands separator, whereas the library follows the current culture's number
            ' format.
            Dim s = Math.Abs(d).ToString(f, CultureInfo.InvariantCulture)
            If d < 0 AndAlso Math.Round(d, dp) <> 0 Then s = If(NegativeFormat = NegativeFormat.Parentheses, "(" & s & ")", "-" & s)
            Return s & Suffix
        End Function
        Friend Overrides Function Parse(text As String) As Object
            If String.IsNullOrEmpty(text) OrElse text.Trim() = "" Then Return Nothing
            Dim s = text.Trim().Replace(",", "")
            Dim neg = s.StartsWith("(") AndAlso s.EndsWith(")")
            s = s.Trim("("c, ")"c).TrimEnd("%"c).Trim()
            Dim d As Double
            If Not Double.TryParse(s, NumberStyles.Float, CultureInfo.InvariantCulture, d) Then Return Nothing
            If neg Then d = -d
            d /= Scale
            If d > MaximumValue Then d = MaximumValue
            If d < MinimumValue Then d = MinimumValue
            Return d
        End Function
        Friend Overrides Function AllowChar(c As Char) As Boolean
            If c = "-"c Then Return MinimumValue < 0
            If c = "."c Then Return DecimalPlaces > 0
            Return Char.IsControl(c) OrElse Char.IsDigit(c) OrElse c = ","c
        End Function
        Friend Overrides Sub LoadEditor(editor As Control, value As Object)
            Dim d As Double
            If ToDouble(value, d) Then editor.Text = Format(value).TrimEnd("%"c) Else editor.Text = MyBase.Format(value)
        End Sub
    End Class

    Public Class PercentCellType
        Inherits NumberCellType
        Public Sub New()
            DecimalPlaces = 0
        End Sub
        Friend Overrides ReadOnly Property Scale As Double
            Get
                Return 100
            End Get
        End Property
        Friend Overrides ReadOnly Property Suffix As String
            Get
                Return "%"
            End Get
        End Property
    End Class

    Public Class DateTimeCellType
        Inherits BaseCellType
        Public Property DateTimeFormat As DateTimeFormat = DateTimeFormat.ShortDate
        Public Property UserDefinedFormat As String = ""
        Public Property EditorValue As DateTimeEditorValue = DateTimeEditorValue.DateTime
        ''' <summary>
        ''' Calendar, CalendarDayFont and CalendarSurroundingDaysColor are only stored and no code
        ''' here reads them, because this stub has no drop-down calendar, unlike the library's date
        ''' editor.
        ''' </summary>
        Public Property Calendar As Calendar
        Public Property CalendarDayFont As Font
        Public Property CalendarSurroundingDaysColor As Color
        Public Property DateDefault As DateTime = DateTime.Today
        Public Property TimeDefault As DateTime = DateTime.Today

        Friend ReadOnly Property Pattern As String
            Get
                Select Case DateTimeFormat
                    Case DateTimeFormat.UserDefined, DateTimeFormat.UserDefinedFormat
                        If Not String.IsNullOrEmpty(UserDefinedFormat) Then Return UserDefinedFormat
                        Return CultureInfo.CurrentCulture.DateTimeFormat.ShortDatePattern
                    Case DateTimeFormat.LongDate : Return CultureInfo.CurrentCulture.DateTimeFormat.LongDatePattern
                    Case DateTimeFormat.TimeOnly : Return CultureInfo.CurrentCulture.DateTimeFormat.LongTimePattern
                    Case DateTimeFormat.ShortDateWithTime : Return CultureInfo.CurrentCulture.DateTimeFormat.ShortDatePattern & " " & CultureInfo.CurrentCulture.DateTimeFormat.ShortTimePattern
                    Case Else : Return CultureInfo.CurrentCulture.DateTimeFormat.ShortDatePattern
                End Select
            End Get
        End Property
        Friend Function ToDate(value As Object, ByRef d As DateTime) As Boolean
            If value Is Nothing OrElse IsDBNull(value) Then Return False
            If TypeOf value Is DateTime Then d = CDate(value) : Return True
            Dim s = Convert.ToString(value, CultureInfo.InvariantCulture).Trim()
            If s = "" Then Return False
            Dim formats = {Pattern, "dd/MM/yyyy", "d/M/yyyy", "dd-MM-yyyy", "d-M-yyyy", "dd/MM/yyyy HH:mm:ss", "dd/MM/yyyy hh:mm:ss tt", "yyyy-MM-dd", "yyyy-MM-dd HH:mm:ss", "ddMMyyyy"}
            If DateTime.TryParseExact(s, formats, CultureInfo.InvariantCulture, DateTimeStyles.AllowWhiteSpaces, d) Then Return True
            If Not System.Text.RegularExpressions.Regex.IsMatch(s, "\d{4}|[A-Za-z]{3}") Then Return False
            Return DateTime.TryParse(s, CultureInfo.CurrentCulture, DateTimeStyles.AllowWhiteSpaces, d)
        End Function
        Friend Overrides Function Format(value As Object) As String
            Dim d As DateTime
            If Not ToDate(value, d) Then Return MyBase.Format(value)
            ' The pattern comes from the current culture but is applied with the invariant
            ' culture, so month and day names come out in English, while the library formats with
            ' the current culture throughout.
            Return d.ToString(Pattern, CultureInfo.InvariantCulture)
        End Function
        Friend Overrides Function Parse(text As String) As Object
            Dim d As DateTime
            If Not ToDate(text, d) Then Return Nothing
            Select Case EditorValue
                Case DateTimeEditorValue.FormattedString, DateTimeEditorValue.Text, DateTimeEditorValue.String
                    Return d.ToString(Pattern, CultureInfo.InvariantCulture)
                Case DateTimeEditorValue.Date
                    Return d.Date
                Case Else
                    Return d
            End Select
        End Function
        ''' <summary>
        ''' The editor is a plain text box that takes letters, digits, space and / - . :, with no
        ''' calendar drop-down such as the library's date editor offers.
        ''' </summary>
        Friend Overrides Function CreateEditor() As Control
            Dim t As New TextBox With {.BorderStyle = BorderStyle.None, .MaxLength = 30}
            AddHandler t.KeyPress, Sub(s, e) If Not (Char.IsControl(e.KeyChar) OrElse Char.IsLetterOrDigit(e.KeyChar) OrElse "/-.: ".IndexOf(e.KeyChar) >= 0) Then e.Handled = True
            Return t
        End Function
    End Class

    Public Class MaskCellType
        Inherits BaseCellType
        Public Property Mask As String = ""
        ''' <summary>
        ''' CustomMaskCharacters is stored but EditorMask never reads it, so custom mask positions
        ''' get no character sets of their own here, unlike the library.
        ''' </summary>
        Public Property CustomMaskCharacters As String()

        ''' <summary>The mask in the editor's own notation: # digit, ? letter, A letter or digit, U upper case, L lower case.</summary>
        Private Function EditorMask() As String
            Dim sb As New System.Text.StringBuilder
            For Each c In If(Mask, "")
                Select Case c
                    Case "#"c : sb.Append("0")
                    Case "?"c : sb.Append("L")
                    Case "A"c : sb.Append("A")
                    Case "U"c : sb.Append(">L|")
                    Case "L"c : sb.Append("<L|")
                    Case "0"c, "9"c, "C"c, "a"c, "&"c, "<"c, ">"c, "|"c, "\"c, "$"c, ","c, "."c, ":"c
                        sb.Append("\").Append(c)
                    Case Else : sb.Append(c)
                End Select
            Next
            Return sb.ToString()
        End Function
        Friend Overrides Function CreateEditor() As Control
            Return New MaskedTextBox With {.BorderStyle = BorderStyle.None, .Mask = EditorMask(), .PromptChar = "_"c,
                .TextMaskFormat = MaskFormat.IncludeLiterals, .HidePromptOnLeave = True}
        End Function
        Friend Overrides Sub LoadEditor(editor As Control, value As Object)
            editor.Text = Format(value)
        End Sub
        Friend Overrides Function ReadEditor(editor As Control) As Object
            Dim m = DirectCast(editor, MaskedTextBox)
            m.TextMaskFormat = MaskFormat.ExcludePromptAndLiterals
            Dim bare = m.Text
            m.TextMaskFormat = MaskFormat.IncludeLiterals
            If bare.Trim() = "" Then Return Nothing
            Return m.Text.Replace(m.PromptChar, " "c).TrimEnd()
        End Function
    End Class

    Public Class ComboBoxCellType
        Inherits BaseCellType
        Public Property Items As String() = New String() {}
        Public Property ItemData As String()
        Public Property Editable As Boolean
        ''' <summary>
        ''' ButtonAlign, AutoSearch, ListOffset and ListAlignment are only stored, and CreateEditor
        ''' does not read them, so the button side, type-to-search and list placement stay at the
        ''' ComboBox defaults, where the library applies them.
        ''' </summary>
        Public Property ButtonAlign As FarPoint.Win.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        Public Property ListWidth As Integer
        Public Property MaxDrop As Integer = 8
        Public Property MaxLength As Integer
        Public Property CharacterCasing As CharacterCasing = CharacterCasing.Normal
        Public Property AutoSearch As FarPoint.Win.AutoSearch = FarPoint.Win.AutoSearch.SingleCharacter
        Public Property EditorValue As EditorValue = EditorValue.String
        Public Property AutoCompleteSource As AutoCompleteSource = AutoCompleteSource.None
        Public Property AutoCompleteMode As AutoCompleteMode = AutoCompleteMode.None
        Public Property ListOffset As Integer
        Public Property ListAlignment As FarPoint.Win.ListAlignment = FarPoint.Win.ListAlignment.Left

        Friend Function IndexOfValue(value As Object) As Integer
            If value Is Nothing OrElse IsDBNull(value) OrElse Items Is Nothing Then Return -1
            Dim s = Convert.ToString(value, CultureInfo.InvariantCulture)
            Select Case EditorValue
                Case EditorValue.Index
                    Dim i As Integer
                    If Integer.TryParse(s, i) AndAlso i >= 0 AndAlso i < Items.Length Then Return i
                    Return -1
                Case EditorValue.ItemData
                    If ItemData IsNot Nothing Then
                        Dim i = Array.IndexOf(ItemData, s)
                        If i >= 0 AndAlso i < Items.Length Then Return i
                    End If
            End Select
            Return IndexOfText(s)
        End Function
        Friend Function IndexOfText(s As String) As Integer
            If Items Is Nothing OrElse s Is Nothing Then Return -1
            Dim i = Array.IndexOf(Items, s)
            If i < 0 Then i = Array.FindIndex(Items, Function(x) String.Equals(x, s, StringComparison.OrdinalIgnoreCase))
            Return i
        End Function
        Friend Function ValueAt(index As Integer) As Object
            Select Case EditorValue
                Case EditorValue.Index : Return index
                Case EditorValue.ItemData
                    If ItemData IsNot Nothing AndAlso index < ItemData.Length Then Return ItemData(index)
            End Select
            Return Items(index)
        End Function
        Friend Overrides Function Format(value As Object) As String
            Dim i = IndexOfValue(value)
            If i >= 0 Then Return Items(i)
            If EditorValue = EditorValue.Index Then Return ""
            Return MyBase.Format(value)
        End Function
        Friend Overrides Function Parse(text As String) As Object
            If String.IsNullOrEmpty(text) Then Return Nothing
            Dim i = IndexOfText(text)
            If i >= 0 Then Return ValueAt(i)
            Return If(EditorValue = EditorValue.Index, CObj(Nothing), text)
        End Function
        Friend Overrides Function CreateEditor() As Control
            Dim c As New ComboBox With {.DropDownStyle = If(Editable, ComboBoxStyle.DropDown, ComboBoxStyle.DropDownList),
                .MaxDropDownItems = Math.Max(1, MaxDrop), .FlatStyle = FlatStyle.Flat}
            If Items IsNot Nothing Then c.Items.AddRange(Items.Select(Function(x) CObj(If(x, ""))).ToArray())
            If ListWidth > 0 Then c.DropDownWidth = ListWidth
            If Editable AndAlso MaxLength > 0 Then c.MaxLength = MaxLength
            If Editable Then c.AutoCompleteSource = AutoCompleteSource : c.AutoCompleteMode = AutoCompleteMode
            Return c
        End Function
        Friend Overrides Sub LoadEditor(editor As Control, value As Object)
            Dim c = DirectCast(editor, ComboBox)
            Dim i = IndexOfValue(value)
            c.SelectedIndex = i
            If i < 0 AndAlso Editable Then c.Text = MyBase.Format(value)
        End Sub
        Friend Overrides Function ReadEditor(editor As Control) As Object
            Dim c = DirectCast(editor, ComboBox)
            If c.SelectedIndex >= 0 Then Return ValueAt(c.SelectedIndex)
            Return Parse(c.Text)
        End Function
    End Class

    Public Class CheckBoxPicture
        Public Property [True] As Image
        Public Property [False] As Image
    End Class

    Public Class CheckBoxCellType
        Inherits BaseCellType
        Public ReadOnly Property Picture As New CheckBoxPicture
        Friend Shared Function IsChecked(value As Object) As Boolean
            If value Is Nothing OrElse IsDBNull(value) Then Return False
            If TypeOf value Is Boolean Then Return CBool(value)
            Dim s = Convert.ToString(value, CultureInfo.InvariantCulture).Trim()
            Dim d As Double
            If Double.TryParse(s, NumberStyles.Float, CultureInfo.InvariantCulture, d) Then Return d <> 0
            Return s.Equals("True", StringComparison.OrdinalIgnoreCase) OrElse s.Equals("Y", StringComparison.OrdinalIgnoreCase)
        End Function
        Friend Overrides Function Format(value As Object) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return ""
            Return If(IsChecked(value), "True", "False")
        End Function
        Friend Overrides Function Parse(text As String) As Object
            If String.IsNullOrEmpty(text) Then Return Nothing
            Return IsChecked(text)
        End Function
        Friend Overrides ReadOnly Property EditsInPlace As Boolean
            Get
                Return False
            End Get
        End Property
    End Class

    Public Class ButtonCellType
        Inherits BaseCellType
        Public Property Text As String = ""
        Public Property ButtonColor As Color = SystemColors.ButtonFace
        Public Property ButtonColor2 As Color = SystemColors.ButtonFace
        Friend Overrides ReadOnly Property EditsInPlace As Boolean
            Get
                Return False
            End Get
        End Property
    End Class
End Namespace
