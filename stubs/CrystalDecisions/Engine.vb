' Stand-in for Crystal Reports' CrystalDecisions.CrystalReports.Engine. No report renderer and no .rpt
' file: a ReportDocument keeps what the code sets (loaded path, text objects, data sources, parameters,
' suppressed sections and objects, print options) and writes those values out on export or print.
Imports System.IO
Imports CrystalDecisions.Shared
Imports iTextSharp.text
Imports iTextSharp.text.pdf

Namespace CrystalDecisions.CrystalReports.Engine
    Public Class ReportDocument
        Implements IDisposable

        Private ReadOnly _tables As New List(Of DataTable)
        Private ReadOnly _parameters As New List(Of KeyValuePair(Of String, Object))
        Private ReadOnly _subreports As New Dictionary(Of String, ReportDocument)(StringComparer.OrdinalIgnoreCase)

        Private _name As String = ""
        Public ReadOnly Property ReportDefinition As New ReportDefinition
        Public ReadOnly Property PrintOptions As New PrintOptions
        Public ReadOnly Property ExportOptions As New ExportOptions

        ''' <summary>Keeps the path; a missing .rpt does not stop the later export.</summary>
        Public Sub Load(filename As String, Optional openMethod As OpenReportMethod = OpenReportMethod.OpenReportByDefault)
            _name = Path.GetFileNameWithoutExtension(Replace(filename, "\", "/"))
        End Sub

        Public Sub SetDataSource(dataSource As Object)
            ' A source of any other type leaves the report with no tables here, whereas Crystal
            ' Reports also takes collections of objects through its IEnumerable overload.
            _tables.Clear()
            If TypeOf dataSource Is DataSet Then
                _tables.AddRange(CType(dataSource, DataSet).Tables.Cast(Of DataTable)())
            ElseIf TypeOf dataSource Is DataTable Then
                _tables.Add(CType(dataSource, DataTable))
            ElseIf TypeOf dataSource Is DataView Then
                _tables.Add(CType(dataSource, DataView).ToTable())
            ElseIf TypeOf dataSource Is IDataReader Then
                Dim t As New DataTable
                t.Load(CType(dataSource, IDataReader))
                _tables.Add(t)
            End If
        End Sub

        Public Sub SetParameterValue(name As String, val As Object)
            ' Any name is accepted and replaces an earlier value of that name regardless of case;
            ' Crystal Reports throws instead for a parameter the loaded report does not define.
            _parameters.RemoveAll(Function(p) String.Equals(p.Key, name, StringComparison.OrdinalIgnoreCase))
            _parameters.Add(New KeyValuePair(Of String, Object)(name, val))
        End Sub

        ''' <summary>There is no database connection of the report's own; its data come from SetDataSource.</summary>
        Public Sub SetDatabaseLogon(user As String, password As String)
        End Sub

        Public Function OpenSubreport(subreportName As String) As ReportDocument
            Dim s As ReportDocument = Nothing
            ' An unknown name makes and keeps a new empty subreport, whose values then appear in
            ' the parent's Lines unless an object of that name is suppressed; Crystal Reports
            ' throws for a subreport the report does not contain.
            If Not _subreports.TryGetValue(subreportName, s) Then
                s = New ReportDocument With {._name = subreportName}
                _subreports(subreportName) = s
            End If
            Return s
        End Function

        ''' <summary>PDF, or for Word an RTF document (which Word opens) with the same values.</summary>
        Public Sub ExportToDisk(formatType As ExportFormatType, fileName As String)
            If formatType = ExportFormatType.PortableDocFormat Then WritePdf(fileName) Else WriteRtf(fileName)
        End Sub

        ''' <summary>Exports to the disk file named in ExportOptions.DestinationOptions.</summary>
        Public Sub Export()
            ExportToDisk(ExportOptions.ExportFormatType, CType(ExportOptions.DestinationOptions, DiskFileDestinationOptions).DiskFileName)
        End Sub

        ''' <summary>Hands the kept values to the default printer through a PrintDocument.</summary>
        Public Sub PrintToPrinter(nCopies As Integer, collated As Boolean, startPageN As Integer, endPageN As Integer)
            ' startPageN and endPageN are ignored and every line is printed, whereas Crystal
            ' Reports prints only that page range unless both are 0.
            Dim all = Lines(), i = 0
            Using pd As New System.Drawing.Printing.PrintDocument, f As New System.Drawing.Font("Arial", 9)
                pd.DocumentName = If(_name = "", "Report", _name)
                pd.PrinterSettings.Copies = CShort(Math.Max(1, nCopies))
                pd.PrinterSettings.Collate = collated
                pd.DefaultPageSettings.Landscape = (PrintOptions.PaperOrientation = PaperOrientation.Landscape)
                AddHandler pd.PrintPage,
                    Sub(s, e)
                        Dim y = e.MarginBounds.Top
                        While i < all.Count AndAlso y + f.Height <= e.MarginBounds.Bottom
                            e.Graphics.DrawString(all(i), f, System.Drawing.Brushes.Black, e.MarginBounds.Left, y)
                            y += CInt(f.GetHeight(e.Graphics)) + 1 : i += 1
                        End While
                        e.HasMorePages = i < all.Count
                    End Sub
                pd.Print()
            End Using
        End Sub

        Public Sub Close()
            _tables.Clear()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub

        ''' <summary>The kept values as text lines: name, parameters, text objects, data rows, subreports.</summary>
        Friend Function Lines() As List(Of String)
            Dim r As New List(Of String)
            If _name <> "" Then r.Add(_name)
            For Each p In _parameters
                r.Add(p.Key & ": " & Convert.ToString(p.Value))
            Next
            For Each o In ReportDefinition.ReportObjects.All
                If TypeOf o Is TextObject AndAlso ReportDefinition.Shows(o) AndAlso CType(o, TextObject).Text <> "" Then
                    r.Add(o.Name & ": " & CType(o, TextObject).Text)
                End If
            Next
            For Each t In _tables
                r.Add("[" & t.TableName & "]")
                For Each row As DataRow In t.Rows
                    r.Add(String.Join(" | ", t.Columns.Cast(Of DataColumn)().Select(Function(c) c.ColumnName & ": " & Convert.ToString(row(c)))))
                Next
            Next
            For Each s In _subreports.Values
                If ReportDefinition.ReportObjects.All.Any(Function(o) String.Equals(o.Name, s._name, StringComparison.OrdinalIgnoreCase) AndAlso Not ReportDefinition.Shows(o)) Then Continue For
                r.Add("")
                r.AddRange(s.Lines())
            Next
            Dim hidden = ReportDefinition.Sections.All.Where(Function(x) x.SectionFormat.EnableSuppress).Select(Function(x) x.Name) _
                .Concat(ReportDefinition.ReportObjects.All.Where(Function(o) o.ObjectFormat.EnableSuppress).Select(Function(o) o.Name)).ToList()
            If hidden.Count > 0 Then r.Add("Suppressed: " & String.Join(", ", hidden))
            Return r
        End Function

        Private Sub WritePdf(fileName As String)
            Dim size As Rectangle = PageSize.A4
            If PrintOptions.PaperOrientation = PaperOrientation.Landscape Then size = size.Rotate()
            Dim m = PrintOptions.PageMargins
            Using fs As New FileStream(fileName, FileMode.Create)
                Dim doc As New Document(size, m.leftMargin / 20.0F, m.rightMargin / 20.0F, m.topMargin / 20.0F, m.bottomMargin / 20.0F)
                PdfWriter.GetInstance(doc, fs)
                doc.Open()
                Dim font = FontFactory.GetFont(FontFactory.HELVETICA, 9)
                For Each l In Lines()
                    doc.Add(New Paragraph(If(l = "", " ", l), font))
                Next
                doc.Add(New Paragraph(" ", font))
                doc.Close()
            End Using
        End Sub

        Private Sub WriteRtf(fileName As String)
            Dim sb As New System.Text.StringBuilder("{\rtf1\ansi\deff0{\fonttbl{\f0 Arial;}}\fs18" & vbCrLf)
            For Each l In Lines()
                For Each ch In l
                    If ch = "\"c OrElse ch = "{"c OrElse ch = "}"c Then
                        sb.Append("\"c).Append(ch)
                    ElseIf AscW(ch) > 127 Then
                        sb.Append("\u").Append(If(AscW(ch) > 32767, AscW(ch) - 65536, AscW(ch))).Append("?")
                    Else
                        sb.Append(ch)
                    End If
                Next
                sb.Append("\par" & vbCrLf)
            Next
            File.WriteAllText(fileName, sb.Append("}").ToString(), System.Text.Encoding.ASCII)
        End Sub
    End Class

    Public Class PrintOptions
        Public Property PaperSize As PaperSize = PaperSize.PaperA4
        Public Property PaperOrientation As PaperOrientation = PaperOrientation.Portrait
        Public ReadOnly Property PageMargins As New PageMargins(360, 360, 360, 360)

        Public Sub ApplyPageMargins(margins As PageMargins)
            _PageMargins = margins
        End Sub
    End Class

    Public Class ReportDefinition
        Public ReadOnly Property ReportObjects As New ReportObjects
        Public ReadOnly Property Sections As New Sections(ReportObjects)

        ''' <summary>False when the object or the section that holds it is suppressed.</summary>
        Friend Function Shows(o As ReportObject) As Boolean
            Return Not o.ObjectFormat.EnableSuppress AndAlso
                Not Sections.All.Any(Function(s) s.SectionFormat.EnableSuppress AndAlso s.ReportObjects.All.Contains(o))
        End Function
    End Class

    Public Class Sections
        Implements IEnumerable
        Friend ReadOnly All As New List(Of Section)
        Private ReadOnly _reportObjects As ReportObjects

        Friend Sub New(reportObjects As ReportObjects)
            _reportObjects = reportObjects
        End Sub

        ''' <summary>A section by name or index; a name not seen before is made, since no .rpt defines them.</summary>
        Default Public ReadOnly Property Item(index As Object) As Section
            Get
                If TypeOf index Is String Then
                    Dim s = All.FirstOrDefault(Function(x) String.Equals(x.Name, CStr(index), StringComparison.OrdinalIgnoreCase))
                    If s Is Nothing Then s = New Section(CStr(index), _reportObjects) : All.Add(s)
                    Return s
                End If
                Return All(CInt(index))
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return All.GetEnumerator()
        End Function
    End Class

    Public Class Section
        Public ReadOnly Property Name As String
        Public ReadOnly Property SectionFormat As New SectionFormat
        Public ReadOnly Property ReportObjects As ReportObjects

        Friend Sub New(name As String, reportObjects As ReportObjects)
            _Name = name
            _ReportObjects = New ReportObjects(reportObjects)
        End Sub
    End Class

    Public Class SectionFormat
        Public Property EnableSuppress As Boolean
        Public Property EnableNewPageBefore As Boolean
    End Class

    ''' <summary>The objects of the report, or of one section (which are the report's too).</summary>
    Public Class ReportObjects
        Implements IEnumerable
        Friend ReadOnly All As New List(Of ReportObject)
        Private ReadOnly _report As ReportObjects

        Friend Sub New(Optional report As ReportObjects = Nothing)
            _report = report
        End Sub

        ''' <summary>An object by name or index; a name not seen before is made as a text object.</summary>
        Default Public ReadOnly Property Item(index As Object) As ReportObject
            Get
                If TypeOf index Is String Then
                    Dim o = All.FirstOrDefault(Function(x) String.Equals(x.Name, CStr(index), StringComparison.OrdinalIgnoreCase))
                    If o Is Nothing Then o = If(_report Is Nothing, New TextObject(CStr(index)), _report(index)) : All.Add(o)
                    Return o
                End If
                Return All(CInt(index))
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return All.GetEnumerator()
        End Function
    End Class

    Public Class ReportObject
        Public ReadOnly Property Name As String
        Public ReadOnly Property ObjectFormat As New ObjectFormat

        Friend Sub New(name As String)
            _Name = name
        End Sub
    End Class

    Public Class TextObject
        Inherits ReportObject
        Public Property Text As String = ""

        Friend Sub New(name As String)
            MyBase.New(name)
        End Sub
    End Class

    Public Class ObjectFormat
        Public Property EnableSuppress As Boolean
    End Class
End Namespace
