' Supplies the form's constructor, which builds the designer controls, its disposal of the
' component container, and form-level totals and file-name arrays.
Imports Syncfusion.Pdf
Imports Syncfusion.Pdf.Graphics
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports Syncfusion.DocToPDFConverter
Imports ObtaNex.frmForm16TRACES

Partial Public Class frmForm16TRACES
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Private dblTotalDeducted As Double = 0, dblTotalDeposited As Double = 0
    ''' <summary>
    ''' Upper bound 50000 gives 50001 slots, indexes 0 to 50000.
    ''' </summary>
    Dim strPartAFileList(50000) As String
    Dim strPartBFileList(50000) As String
    Dim strPart12BAFileList(50000) As String
    Dim strMergeFileList(50000) As String

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Finally still runs base disposal if disposing the container throws.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
