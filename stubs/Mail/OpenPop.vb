' Stand-in for OpenPop.NET (POP3 client and MIME parser), written from the mail manager's calls;
' hands the POP3 work on to MailKit and the parsing to MimeKit.
Imports MailKit.Security

Namespace OpenPop.Pop3

    Public Class Pop3Client
        Private ReadOnly client As New MailKit.Net.Pop3.Pop3Client

        Public Sub Connect(hostname As String, port As Integer, useSsl As Boolean)
            client.Connect(hostname, port, If(useSsl, SecureSocketOptions.SslOnConnect, SecureSocketOptions.None))
        End Sub

        Public Sub Authenticate(username As String, password As String)
            client.Authenticate(username, password)
        End Sub

        Public Function GetMessageCount() As Integer
            Return client.Count
        End Function

        ''' <summary>Message numbers run from 1 to GetMessageCount(), as in POP3.</summary>
        Public Function GetMessage(messageNumber As Integer) As OpenPop.Mime.Message
            If messageNumber < 1 OrElse messageNumber > client.Count Then Throw New ArgumentOutOfRangeException(NameOf(messageNumber))
            Return New OpenPop.Mime.Message(client.GetMessage(messageNumber - 1))
        End Function
    End Class

End Namespace

Namespace OpenPop.Mime

    Public Class Message
        Private ReadOnly mime As MimeMessage

        Public Sub New(mime As MimeMessage)
            Me.mime = mime
            Headers = New Header.MessageHeader(mime)
        End Sub

        Public ReadOnly Property Headers As Header.MessageHeader

        Public Function FindFirstPlainTextVersion() As MessagePart
            Dim part = mime.BodyParts.OfType(Of TextPart)().FirstOrDefault(Function(p) p.IsPlain AndAlso Not p.IsAttachment)
            Return If(part Is Nothing, Nothing, New MessagePart(part))
        End Function

        Public Function FindFirstHtmlVersion() As MessagePart
            Dim part = mime.BodyParts.OfType(Of TextPart)().FirstOrDefault(Function(p) p.IsHtml AndAlso Not p.IsAttachment)
            Return If(part Is Nothing, Nothing, New MessagePart(part))
        End Function

        Public Function FindAllAttachments() As List(Of MessagePart)
            Return mime.Attachments.OfType(Of MimePart)().Select(Function(p) New MessagePart(p)).ToList()
        End Function
    End Class

    Public Class MessagePart
        Private ReadOnly part As MimePart

        Friend Sub New(part As MimePart)
            Me.part = part
        End Sub

        Public ReadOnly Property FileName As String
            Get
                Return If(part.FileName, "")
            End Get
        End Property

        ''' <summary>The decoded content.</summary>
        Public ReadOnly Property Body As Byte()
            Get
                Using ms As New MemoryStream
                    part.Content.DecodeTo(ms)
                    Return ms.ToArray()
                End Using
            End Get
        End Property

        Public Function GetBodyAsText() As String
            ' A part that is not a text part makes this cast throw InvalidCastException in this
            ' stub, unlike OpenPop, which decodes any part's body with that part's character set.
            Return CType(part, TextPart).Text
        End Function
    End Class

End Namespace

Namespace OpenPop.Mime.Header

    Public Class MessageHeader
        Private ReadOnly mime As MimeMessage

        Friend Sub New(mime As MimeMessage)
            Me.mime = mime
        End Sub

        Public ReadOnly Property From As RfcMailAddress
            Get
                Return New RfcMailAddress With {.Address = If(mime.From.Mailboxes.FirstOrDefault()?.Address, "")}
            End Get
        End Property

        Public ReadOnly Property Subject As String
            Get
                Return If(mime.Subject, "")
            End Get
        End Property

        ''' <summary>The Date header, in UTC.</summary>
        Public ReadOnly Property DateSent As DateTime
            Get
                Return mime.Date.UtcDateTime
            End Get
        End Property
    End Class

    Public Class RfcMailAddress
        Public Property Address As String
    End Class

End Namespace
