' Stand-in for FarPoint Spread for WinForms 3.0, written from the project's callers: evaluation of the
' cell formulas the designers set (R1C1 references, absolute or relative, with + - * /, brackets and SUM).
Imports System.Text.RegularExpressions

Namespace FarPoint.Win.Spread
    Friend NotInheritable Class FormulaEngine
        <ThreadStatic> Private Shared depth As Integer

        ''' <summary>Keeps an R1C1 formula as it is; turns A1 references into absolute R1C1 ones.</summary>
        Public Shared Function ToR1C1(formula As String, row As Integer, column As Integer, style As Model.ReferenceStyle) As String
            If style = Model.ReferenceStyle.R1C1 Then Return formula
            Return Regex.Replace(formula, "\$?([A-Za-z]{1,3})\$?(\d+)",
                Function(m)
                    Dim c = 0
                    For Each ch In m.Groups(1).Value.ToUpperInvariant() : c = c * 26 + (AscW(ch) - 64) : Next
                    Return "R" & m.Groups(2).Value & "C" & c
                End Function)
        End Function

        Public Shared Function Evaluate(sheet As SheetView, formula As String, row As Integer, column As Integer) As Object
            If depth > 64 Then Return Nothing
            depth += 1
            Try
                Dim p As New Parser(sheet, formula, row, column)
                Return p.Expression()
            Catch
                Return Nothing
            Finally
                depth -= 1
            End Try
        End Function

        Private Class Parser
            Private ReadOnly sheet As SheetView
            Private ReadOnly s As String
            Private ReadOnly row, column As Integer
            Private pos As Integer
            Public Sub New(sheet As SheetView, text As String, row As Integer, column As Integer)
                Me.sheet = sheet : s = text.Replace(" ", "").ToUpperInvariant() : Me.row = row : Me.column = column
            End Sub
            Private Function Peek() As Char
                Return If(pos < s.Length, s(pos), ControlChars.NullChar)
            End Function
            Public Function Expression() As Double
                Dim v = Term()
                While Peek() = "+"c OrElse Peek() = "-"c
                    Dim op = s(pos) : pos += 1
                    Dim t = Term()
                    v = If(op = "+"c, v + t, v - t)
                End While
                Return v
            End Function
            Private Function Term() As Double
                Dim v = Factor()
                While Peek() = "*"c OrElse Peek() = "/"c
                    Dim op = s(pos) : pos += 1
                    Dim f = Factor()
                    ' A zero divisor gives 0 here, while Spread, like Excel, gives a #DIV/0! error
                    ' value.
                    v = If(op = "*"c, v * f, If(f = 0, 0, v / f))
                End While
                Return v
            End Function
            Private Function Factor() As Double
                Dim ch = Peek()
                If ch = "-"c Then pos += 1 : Return -Factor()
                If ch = "+"c Then pos += 1 : Return Factor()
                If ch = "("c Then
                    pos += 1
                    Dim v = Expression()
                    If Peek() = ")"c Then pos += 1
                    Return v
                End If
                If Char.IsDigit(ch) OrElse ch = "."c Then
                    Dim st = pos
                    While Char.IsDigit(Peek()) OrElse Peek() = "."c : pos += 1 : End While
                    Return Double.Parse(s.Substring(st, pos - st), CultureInfo.InvariantCulture)
                End If
                ' Only these five function names are read, along with + - * /, brackets, numbers
                ' and cell references. Comparison operators, text literals and any other function
                ' make the parse throw, so Evaluate returns Nothing, whereas Spread's own engine
                ' handles them and has a large Excel-style function library.
                Dim m = Regex.Match(s.Substring(pos), "^(SUM|MIN|MAX|ROUND|ABS)\(")
                If m.Success Then
                    pos += m.Length
                    Dim values As New List(Of Double)
                    Do
                        If Peek() = ")"c Then Exit Do
                        Dim rng = TryRange()
                        If rng IsNot Nothing Then values.AddRange(rng) Else values.Add(Expression())
                        If Peek() = ","c Then pos += 1 Else Exit Do
                    Loop
                    If Peek() = ")"c Then pos += 1
                    Select Case m.Groups(1).Value
                        Case "SUM" : Return values.Sum()
                        Case "MIN" : Return If(values.Count = 0, 0, values.Min())
                        Case "MAX" : Return If(values.Count = 0, 0, values.Max())
                        Case "ABS" : Return If(values.Count = 0, 0, Math.Abs(values(0)))
                        Case Else : Return If(values.Count = 0, 0, Math.Round(values(0), CInt(If(values.Count > 1, values(1), 0)), MidpointRounding.AwayFromZero))
                    End Select
                End If
                Dim refs = TryRange()
                If refs IsNot Nothing Then Return refs.Sum()
                Throw New FormatException("formula")
            End Function
            ''' <summary>A single reference or a range of references, read as the numbers in those cells.</summary>
            Private Function TryRange() As List(Of Double)
                Dim a = TryRef()
                If a Is Nothing Then Return Nothing
                Dim b = a
                If Peek() = ":"c Then
                    pos += 1
                    b = TryRef()
                    If b Is Nothing Then Throw New FormatException("range")
                End If
                Dim list As New List(Of Double)
                For r = Math.Min(a(0), b(0)) To Math.Max(a(0), b(0))
                    For c = Math.Min(a(1), b(1)) To Math.Max(a(1), b(1))
                        Dim d As Double
                        If CellType.NumberCellType.ToDouble(sheet.GetValue(sheet.Data, r, c), d) Then list.Add(d)
                    Next
                Next
                Return list
            End Function
            Private Function TryRef() As Integer()
                Dim m = Regex.Match(s.Substring(pos), "^R(\[-?\d+\]|\d+)?C(\[-?\d+\]|\d+)?")
                If Not m.Success Then Return Nothing
                pos += m.Length
                Return {Part(m.Groups(1).Value, row), Part(m.Groups(2).Value, column)}
            End Function
            Private Shared Function Part(text As String, current As Integer) As Integer
                If text = "" Then Return current
                If text.StartsWith("[") Then Return current + Integer.Parse(text.Trim("["c, "]"c), CultureInfo.InvariantCulture)
                Return Integer.Parse(text, CultureInfo.InvariantCulture) - 1
            End Function
        End Class
    End Class
End Namespace
