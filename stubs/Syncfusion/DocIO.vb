' Stand-in for Syncfusion DocIO (Syncfusion.DocIO.DLS): reads a Word document saved as RTF (as the
' report stand-in writes it) or plain text into paragraphs and tables. No layout or rendering.
Imports System.IO
Imports System.Text

Namespace Syncfusion.DocIO.DLS
    Public Enum CellMerge
        None = 0
        Start = 1
        [Continue] = 2
    End Enum

    Public Class WordDocument
        Public ReadOnly Property Sections As New List(Of WSection)

        Public Sub New(fileName As String)
            Dim sec As New WSection
            Sections.Add(sec)
            ' Only RTF or plain text is understood here: any file not starting with an RTF header,
            ' a .docx or .doc included, is split into one paragraph per line of its decoded
            ' contents, while DocIO reads those formats.
            Dim text = File.ReadAllText(fileName, Encoding.Default)
            If text.StartsWith("{\rtf") Then
                ReadRtf(text, sec)
            Else
                For Each l In text.Replace(vbCrLf, vbLf).Split(ControlChars.Lf)
                    sec.Paragraphs.Add(New WParagraph With {.Text = l})
                Next
            End If
        End Sub

        ''' <summary>All paragraphs in order, table rows given as one line of cells joined by " | ".</summary>
        Friend Function Lines() As List(Of String)
            Dim r As New List(Of String)
            For Each s In Sections
                For Each b In s.Body
                    If TypeOf b Is WParagraph Then
                        r.Add(CType(b, WParagraph).Text)
                    Else
                        For Each row In CType(b, WTable).Rows
                            r.Add(String.Join(" | ", row.Cells.Select(Function(c) String.Join(" ", c.Paragraphs.Select(Function(p) p.Text)))))
                        Next
                    End If
                Next
            Next
            Return r
        End Function

        ''' <summary>Text, paragraphs (\par), table cells (\cell) and rows (\row), and the bold/italic/size at each paragraph mark.</summary>
        Private Shared Sub ReadRtf(rtf As String, sec As WSection)
            Dim saved As New Stack(Of (Boolean, Boolean, Boolean, Single)), skipping = False, i = 0
            Dim sb As New StringBuilder, bold = False, italic = False, size = 12.0F, inTable = False
            Dim table As WTable = Nothing, row As WTableRow = Nothing, cell As WTableCell = Nothing
            Dim endPara = Sub()
                              ' The bold, italic and size in force at the paragraph mark are
                              ' applied to the whole paragraph, whereas DocIO keeps each run of
                              ' text with its own formatting.
                              Dim p As New WParagraph With {.Text = sb.ToString(), .BreakCharacterFormat = New WCharacterFormat With {.Bold = bold, .Italic = italic, .FontSize = size}}
                              sb.Clear()
                              If inTable Then
                                  If cell Is Nothing Then cell = New WTableCell
                                  cell.Paragraphs.Add(p)
                              Else
                                  sec.Paragraphs.Add(p)
                                  table = Nothing
                              End If
                          End Sub
            While i < rtf.Length
                Dim ch = rtf(i)
                If ch = "{"c Then
                    saved.Push((skipping, bold, italic, size)) : i += 1
                    If rtf.Substring(i).StartsWith("\*") Then skipping = True
                ElseIf ch = "}"c Then
                    If saved.Count > 0 Then
                        Dim st = saved.Pop()
                        skipping = st.Item1 : bold = st.Item2 : italic = st.Item3 : size = st.Item4
                    End If
                    i += 1
                ElseIf ch = "\"c Then
                    Dim m = System.Text.RegularExpressions.Regex.Match(rtf.Substring(i, Math.Min(40, rtf.Length - i)), "^\\([a-z]+)(-?\d+)? ?|^\\'([0-9a-fA-F]{2})|^\\(.)")
                    i += m.Length
                    If skipping Then Continue While
                    Dim word = m.Groups(1).Value, num = m.Groups(2).Value
                    If m.Groups(3).Success Then
                        sb.Append(Encoding.Default.GetString({Convert.ToByte(m.Groups(3).Value, 16)}))
                    ElseIf m.Groups(4).Success Then
                        sb.Append(If(m.Groups(4).Value = "~", " ", m.Groups(4).Value))
                    Else
                        Select Case word
                            ' Font, colour and style tables, document info, pictures, headers and
                            ' footers are dropped in this stub, whereas DocIO loads headers,
                            ' footers and pictures into the document.
                            Case "fonttbl", "colortbl", "stylesheet", "info", "pict", "header", "footer" : skipping = True
                            Case "u" : sb.Append(ChrW(CInt(num) And &HFFFF)) : If i < rtf.Length AndAlso rtf(i) = "?"c Then i += 1
                            Case "par", "line" : endPara()
                            Case "tab" : sb.Append(vbTab)
                            Case "intbl" : inTable = True
                            Case "b" : bold = num <> "0"
                            Case "i" : italic = num <> "0"
                            Case "fs" : size = CSng(Val(num)) / 2
                            Case "plain" : bold = False : italic = False : size = 12
                            Case "cell"
                                If sb.Length > 0 OrElse cell Is Nothing Then endPara()
                                If row Is Nothing Then row = New WTableRow
                                row.Cells.Add(cell) : cell = Nothing
                            Case "row"
                                If table Is Nothing Then table = New WTable : sec.Tables.Add(table)
                                If row IsNot Nothing Then table.Rows.Add(row)
                                row = Nothing
                            Case "pard" : inTable = False
                        End Select
                    End If
                ElseIf ch = vbCr OrElse ch = vbLf Then
                    i += 1
                Else
                    If Not skipping Then sb.Append(ch)
                    i += 1
                End If
            End While
            If sb.Length > 0 Then endPara()
        End Sub

        Public Sub Close()
            Sections.Clear()
        End Sub
    End Class

    Public Class WSection
        ''' <summary>Paragraphs and tables in document order.</summary>
        Friend ReadOnly Body As New List(Of Object)
        Public ReadOnly Property Paragraphs As New BodyList(Of WParagraph)(Body)
        Public ReadOnly Property Tables As New BodyList(Of WTable)(Body)
    End Class

    ''' <summary>The paragraphs or the tables of a section, kept in the section's body order too.</summary>
    Public Class BodyList(Of T)
        Implements IEnumerable(Of T)
        Private ReadOnly _body As List(Of Object)

        Friend Sub New(body As List(Of Object))
            _body = body
        End Sub

        Friend Sub Add(item As T)
            _body.Add(item)
        End Sub

        Default Public ReadOnly Property Item(index As Integer) As T
            Get
                Return _body.OfType(Of T)()(index)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return _body.OfType(Of T)().Count()
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator(Of T) Implements IEnumerable(Of T).GetEnumerator
            Return _body.OfType(Of T)().ToList().GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Public Class WTable
        Public ReadOnly Property Rows As New List(Of WTableRow)
    End Class

    Public Class WTableRow
        Public ReadOnly Property Cells As New List(Of WTableCell)
    End Class

    Public Class WTableCell
        Public ReadOnly Property Paragraphs As New List(Of WParagraph)
        Public ReadOnly Property CellFormat As New CellFormat
    End Class

    Public Class CellFormat
        ''' <summary>
        ''' The RTF reader never sets this, so every cell reports None even where the document
        ''' merges cells, unlike DocIO, which reads cell merges from the file.
        ''' </summary>
        Public Property HorizontalMerge As CellMerge
    End Class

    Public Class WParagraph
        Public Property Text As String = ""
        Public Property BreakCharacterFormat As New WCharacterFormat
    End Class

    Public Class WCharacterFormat
        Public Property Bold As Boolean
        Public Property Italic As Boolean
        Public Property FontSize As Single = 10
    End Class
End Namespace
