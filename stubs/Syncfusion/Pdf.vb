' Stand-in for Syncfusion Pdf and DocToPDFConverter: a PDF document of plain text lines, written with
' iTextSharp; the converter puts a Word document's text into one.
Imports System.IO
Imports iTextSharp.text
Imports iTextSharp.text.pdf

Namespace Syncfusion.Pdf
    Public Class PdfDocument
        Friend ReadOnly Lines As New List(Of String)

        Public Sub Save(fileName As String)
            Using fs As New FileStream(fileName, FileMode.Create)
                Dim doc As New Document(PageSize.A4, 36, 36, 36, 36)
                PdfWriter.GetInstance(doc, fs)
                doc.Open()
                Dim font = FontFactory.GetFont(FontFactory.HELVETICA, 9)
                For Each l In Lines
                    doc.Add(New Paragraph(If(l = "", " ", l), font))
                Next
                doc.Add(New Paragraph(" ", font))
                doc.Close()
            End Using
        End Sub

        Public Sub Close(Optional completely As Boolean = False)
            Lines.Clear()
        End Sub
    End Class
End Namespace

Namespace Syncfusion.DocToPDFConverter
    Public Class DocToPDFConverter
        Implements IDisposable

        ''' <summary>
        ''' Only the Word document's text lines are carried over, one paragraph each, whereas
        ''' Syncfusion's converter renders the document's layout, fonts and images.
        ''' </summary>
        Public Function ConvertToPDF(fileName As String) As Syncfusion.Pdf.PdfDocument
            Dim doc As New Syncfusion.DocIO.DLS.WordDocument(fileName)
            Dim pdf As New Syncfusion.Pdf.PdfDocument
            pdf.Lines.AddRange(doc.Lines())
            doc.Close()
            Return pdf
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class
End Namespace
