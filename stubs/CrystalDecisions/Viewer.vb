' Stand-in for Crystal Reports' CrystalDecisions.Windows.Forms.CrystalReportViewer: a control that
' shows the values a ReportDocument keeps, with Print and Export (PDF) buttons.
Imports CrystalDecisions.CrystalReports.Engine

Namespace CrystalDecisions.Windows.Forms
    Public Class CrystalReportViewer
        Inherits System.Windows.Forms.UserControl

        Private ReadOnly _bar As New ToolStrip
        Private ReadOnly _print As New ToolStripButton("Print")
        Private ReadOnly _export As New ToolStripButton("Export")
        Private ReadOnly _text As New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Both,
                                                   .WordWrap = False, .Dock = DockStyle.Fill, .BackColor = Color.White, .TabStop = False}
        Private _source As Object

        Public Property ActiveViewIndex As Integer = -1
        Public Property DisplayGroupTree As Boolean
        Public Property SelectionFormula As String = ""
        Public Property ViewTimeSelectionFormula As String = ""

        Public Sub New()
            _bar.Items.AddRange({_print, _export})
            Controls.Add(_text)
            Controls.Add(_bar)
            AddHandler _print.Click, Sub() Report(AddressOf PrintReport)
            AddHandler _export.Click, Sub() Report(AddressOf ExportReport)
        End Sub

        Public Property ShowPrintButton As Boolean
            Get
                Return _print.Visible
            End Get
            Set(value As Boolean)
                _print.Visible = value
            End Set
        End Property

        Public Property ShowExportButton As Boolean
            Get
                Return _export.Visible
            End Get
            Set(value As Boolean)
                _export.Visible = value
            End Set
        End Property

        Public Property ReportSource As Object
            Get
                Return _source
            End Get
            Set(value As Object)
                _source = value
                RefreshReport()
            End Set
        End Property

        Private Shared Sub Report(action As Action)
            Try
                action()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End Sub

        Public Sub RefreshReport()
            Dim doc = TryCast(_source, ReportDocument)
            ' SelectionFormula and ViewTimeSelectionFormula are not applied here, so every kept
            ' row is shown.
            _text.Lines = If(doc Is Nothing, New String() {}, doc.Lines().ToArray())
            _text.Select(0, 0)
        End Sub

        Public Sub PrintReport()
            Dim doc = TryCast(_source, ReportDocument)
            ' Prints one copy straight to the default printer; the Crystal Reports viewer shows a
            ' print dialog first.
            If doc IsNot Nothing Then doc.PrintToPrinter(1, False, 0, 0)
        End Sub

        Public Sub ExportReport()
            Dim doc = TryCast(_source, ReportDocument)
            If doc Is Nothing Then Return
            Using d As New SaveFileDialog With {.Filter = "PDF Files (*.pdf)|*.pdf"}
                If d.ShowDialog() = DialogResult.OK Then doc.ExportToDisk([Shared].ExportFormatType.PortableDocFormat, d.FileName)
            End Using
        End Sub
    End Class
End Namespace
