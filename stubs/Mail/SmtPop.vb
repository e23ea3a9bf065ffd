' Stand-in for SmtPop.Net (plain POP3 client and MIME reader), written from the mail manager's
' calls; hands the POP3 work on to MailKit and the parsing to MimeKit.
Imports MailKit.Security

Namespace SmtPop

    Public Class POP3Client
        Private ReadOnly client As New MailKit.Net.Pop3.Pop3Client

        ''' <summary>Milliseconds; 0 waits without limit.</summary>
        Public Property ReceiveTimeout As Integer

        Public Sub Open(host As String, port As Integer, user As String, password As String)
            client.Timeout = If(ReceiveTimeout = 0, Threading.Timeout.Infinite, ReceiveTimeout)
            client.Connect(host, port, SecureSocketOptions.None)
            client.Authenticate(user, password)
        End Sub

        Public Function GetMailList() As POPMessageId()
            Return Enumerable.Range(0, client.Count).Select(Function(i) New POPMessageId With {.Index = i}).ToArray()
        End Function

        Public Function GetMailReader(id As POPMessageId) As POPReader
            Return New POPReader With {.Stream = client.GetStream(id.Index)}
        End Function

        Public Sub Quit()
            client.Disconnect(True)
        End Sub
    End Class

    Public Class POPMessageId
        Friend Index As Integer
    End Class

    Public Class POPReader
        Friend Stream As IO.Stream
    End Class

    Public Class MimeMessage
        ''' <summary>The raw header block.</summary>
        Public m_header As String = ""
        Public Property Subject As String = ""
        Public Property Body As String = ""
        Public ReadOnly Property Attachments As New MimeAttachmentCollection
        Public ReadOnly Property AddressFrom As New List(Of MailAddress)

        Public Sub Read(reader As POPReader)
            Dim mime = MimeKit.MimeMessage.Load(reader.Stream)
            m_header = String.Concat(mime.Headers.Select(Function(h) h.ToString() & vbCrLf))
            Subject = If(mime.Subject, "")
            Body = If(mime.TextBody, "")
            For Each a In mime.Attachments.OfType(Of MimePart)()
                Dim ms As New MemoryStream
                a.Content.DecodeTo(ms)
                Attachments.Add(New MimeAttachment With {.Filename = If(a.FileName, ""), .Data = ms.ToArray()})
            Next
            For Each m In mime.From.Mailboxes
                AddressFrom.Add(New MailAddress With {.Mailbox = "<" & m.Address & ">"})
            Next
        End Sub
    End Class

    Public Class MailAddress
        ''' <summary>The address in angle brackets.</summary>
        Public Property Mailbox As String
    End Class

    Public Class MimeAttachmentCollection
        Inherits List(Of MimeAttachment)
        ''' <summary>1-based.</summary>
        Public Shadows Function Item(index As Integer) As MimeAttachment
            Return MyBase.Item(index - 1)
        End Function
    End Class

    Public Class MimeAttachment
        Public Property Filename As String
        Friend Data As Byte()
        Public Function GetStream() As MemoryStream
            Return New MemoryStream(Data)
        End Function
    End Class

End Namespace
