' Stand-in for CDO for Windows (cdosys) and the ADODB.Stream it hands out: a plain message that
' takes its content from the stream loaded into it (parsed by MimeKit).
Namespace ADODB

    Public Enum StreamTypeEnum
        adTypeBinary = 1
        adTypeText = 2
    End Enum

    Public Class Stream
        Public Property Type As StreamTypeEnum = StreamTypeEnum.adTypeBinary
        Friend Owner As CDO.Message
        Private loaded As Byte()

        Public Sub LoadFromFile(fileName As String)
            loaded = IO.File.ReadAllBytes(fileName)
        End Sub

        ''' <summary>Hands what was loaded to the message the stream came from.</summary>
        Public Sub Flush()
            If Owner IsNot Nothing AndAlso loaded IsNot Nothing Then Owner.Load(loaded)
        End Sub
    End Class

End Namespace

Namespace CDO

    Public Class Message
        Private mime As New MimeMessage

        Public Function GetStream() As ADODB.Stream
            ' The returned stream starts empty, whereas the stream CDO hands out holds the
            ' message's current content; here the message changes only after LoadFromFile then
            ' Flush, and the stream's Type is never read.
            Return New ADODB.Stream With {.Owner = Me}
        End Function

        Friend Sub Load(data As Byte())
            mime = MimeMessage.Load(New MemoryStream(data))
        End Sub

        Public ReadOnly Property Subject As String
            Get
                Return If(mime.Subject, "")
            End Get
        End Property

        Public ReadOnly Property SentOn As Date
            Get
                Return mime.Date.LocalDateTime
            End Get
        End Property

        Public ReadOnly Property Attachments As IBodyParts
            Get
                Dim parts As New IBodyParts
                For Each a In mime.Attachments.OfType(Of MimePart)()
                    parts.Add(New IBodyPart(a))
                Next
                Return parts
            End Get
        End Property
    End Class

    Public Class IBodyParts
        Inherits List(Of IBodyPart)
        ''' <summary>1-based, as in CDO.</summary>
        Default Public Shadows ReadOnly Property Item(index As Integer) As IBodyPart
            Get
                Return MyBase.Item(index - 1)
            End Get
        End Property
    End Class

    Public Class IBodyPart
        Private ReadOnly part As MimePart

        Friend Sub New(part As MimePart)
            Me.part = part
        End Sub

        Public ReadOnly Property FileName As String
            Get
                Return If(part.FileName, "")
            End Get
        End Property

        Public Sub SaveToFile(fileName As String)
            Using fs = IO.File.Create(fileName)
                part.Content.DecodeTo(fs)
            End Using
        End Sub
    End Class

End Namespace
