' Stand-in for Crystal Reports' CrystalDecisions.Shared: the enums and option holders the code sets.
Namespace CrystalDecisions.Shared
    Public Enum PaperSize
        DefaultPaperSize = 0
        PaperLetter = 1
        PaperLegal = 5
        PaperA4 = 9
    End Enum

    Public Enum PaperOrientation
        DefaultPaperOrientation = 0
        Portrait = 1
        Landscape = 2
    End Enum

    Public Enum OpenReportMethod
        OpenReportByDefault = 0
        OpenReportByTempCopy = 1
    End Enum

    Public Enum ExportFormatType
        NoFormat = 0
        CrystalReport = 1
        RichText = 2
        WordForWindows = 3
        Excel = 4
        PortableDocFormat = 5
    End Enum

    Public Enum ExportDestinationType
        NoDestination = 0
        DiskFile = 1
    End Enum

    ''' <summary>Margins in twips (1/1440 inch).</summary>
    Public Structure PageMargins
        Public leftMargin As Integer
        Public topMargin As Integer
        Public rightMargin As Integer
        Public bottomMargin As Integer
        Public Sub New(leftMargin As Integer, topMargin As Integer, rightMargin As Integer, bottomMargin As Integer)
            Me.leftMargin = leftMargin : Me.topMargin = topMargin : Me.rightMargin = rightMargin : Me.bottomMargin = bottomMargin
        End Sub
    End Structure

    Public Class DiskFileDestinationOptions
        Public Property DiskFileName As String
    End Class

    Public Class PdfRtfWordFormatOptions
        Public Property FirstPageNumber As Integer = 1
        Public Property LastPageNumber As Integer
        Public Property UsePageRange As Boolean
    End Class

    Public Class ExportOptions
        Public Property ExportDestinationType As ExportDestinationType
        Public Property ExportFormatType As ExportFormatType
        Public Property DestinationOptions As Object
        Public Property FormatOptions As Object
    End Class
End Namespace
