' Stand-in for Crystal Reports' CrystalDecisions.Shared: the enums and option holders the code sets.
Namespace CrystalDecisions.Shared
    Public Enum PaperSize
        DefaultPaperSize = 0
        PaperA4 = 9
    End Enum

    Public Enum PaperOrientation
        DefaultPaperOrientation = 0
        Portrait = 1
        Landscape = 2
    End Enum

    Public Enum OpenReportMethod
        OpenReportByDefault = 0
    End Enum

    Public Enum ExportFormatType
        WordForWindows = 3
        PortableDocFormat = 5
    End Enum

    Public Enum ExportDestinationType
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

    ''' <summary>Page range options, which the stand-in does not use: it writes the whole report.</summary>
    Public Class PdfRtfWordFormatOptions
    End Class

    Public Class ExportOptions
        Public Property ExportDestinationType As ExportDestinationType
        Public Property ExportFormatType As ExportFormatType
        Public Property DestinationOptions As Object
        Public Property FormatOptions As Object
    End Class
End Namespace
