' Previews a Crystal report and saves it as a PDF by exporting it to a Word file, then converting
' that file. Load hides the viewer's own print and export buttons for an expired demo licence. The
' export handler stores the viewer's report in the shared Report.ReportToView before exporting it.
Imports Syncfusion.Pdf
Imports Syncfusion.DocToPDFConverter
Imports System.IO
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Public Class frmPreview
    ' Made a child of the main window as soon as it is made, before any caller shows it: Mono
    ' hangs when a shown top-level form turns itself into an MDI child (the Load below).
    Public Sub New()
        InitializeComponent()
        Me.MdiParent = MDIParent1
    End Sub

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.MdiParent = MDIParent1
        Me.BackColor = frmAssesseeIndex.BackColor

        ' btnExportPDF stays enabled here; only the viewer's buttons are hidden.
        If GalreRen_TDS.LicenseType = GalreRen_TDS.License_Type.DEMO_EXPIRED Then
            CrystalReportViewer1.ShowPrintButton = False
            CrystalReportViewer1.ShowExportButton = False
        End If
    End Sub


    Private Sub btnExportPDF_Click(sender As Object, e As EventArgs) Handles btnExportPDF.Click
        Try
            ' The cast throws into the outer Catch if the viewer's source is not a ReportDocument.
            Report.ReportToView = CType(CrystalReportViewer1.ReportSource, ReportDocument)
            Dim _SaveFileDialog As New SaveFileDialog
            _SaveFileDialog.Filter = "PDF Files (*.pdf)|*.pdf"
            If _SaveFileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then

                Dim DiskOpt As New DiskFileDestinationOptions
                Dim WordOpt As New PdfRtfWordFormatOptions
                ' The Word file sits beside the chosen PDF, e.g. C:\out\a.pdf gives C:\out\a.doc.
                Dim strDocFile As String = Path.ChangeExtension(_SaveFileDialog.FileName, ".doc")
                DiskOpt.DiskFileName = strDocFile

                With Report.ReportToView.ExportOptions
                    .ExportDestinationType = ExportDestinationType.DiskFile
                    .ExportFormatType = ExportFormatType.WordForWindows
                    .DestinationOptions = DiskOpt
                    .FormatOptions = WordOpt
                End With
                Dim converter As New DocToPDFConverter()
                Dim Pdoc As PdfDocument = Nothing
                Try
                    ' The export must finish first, because the converter reads the .doc file it
                    ' writes.
                    Report.ReportToView.Export()
                    Pdoc = converter.ConvertToPDF(strDocFile)

                    DiskOpt.DiskFileName = GalreRen_TDS.strSharedFolderPath & "\" & frmAssesseeIndex.txtTAN.Text & ".pdf"

                    Pdoc.Save(_SaveFileDialog.FileName)
                Finally
                    ' Runs on success or failure, so the temporary .doc is deleted either way; an
                    ' exception thrown here still reaches the outer Catch.
                    If Pdoc IsNot Nothing Then Pdoc.Close()
                    converter.Dispose()

                    File.Delete(strDocFile)
                End Try

                ' This runs only when no exception was raised; a cancelled dialog shows nothing.
                MessageBox.Show("Export Successfully")
            End If
        Catch ex As Exception
            ' Every failure, from the export, conversion or save, is reported by its message
            ' alone.
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
