' Stand-in for ImapX (IMAP client library), written from the mail manager's calls; hands the IMAP
' work on to MailKit.
Imports System.Text.RegularExpressions
Imports MailKit.Net.Imap
Imports MailKit.Search
Imports MailKit.Security

Namespace ImapX.Enums
    ''' <summary>Present because the callers import the namespace.</summary>
    Public Enum MessageFlags
        None = 0
    End Enum
End Namespace

Namespace ImapX

    Public Class ImapClient
        Private ReadOnly host As String, port As Integer, ssl As Boolean
        Friend ReadOnly Client As New MailKit.Net.Imap.ImapClient

        Public Sub New(host As String, port As Integer, ssl As Boolean)
            Me.host = host : Me.port = port : Me.ssl = ssl
        End Sub

        ''' <summary>Connects to the server; False when it can't be reached.</summary>
        Public Function Connection() As Boolean
            Try
                Client.Connect(host, port, If(ssl, SecureSocketOptions.SslOnConnect, SecureSocketOptions.None))
                Return True
            Catch ex As Exception When TypeOf ex Is IO.IOException OrElse TypeOf ex Is Net.Sockets.SocketException OrElse TypeOf ex Is SslHandshakeException OrElse TypeOf ex Is ImapProtocolException
                Return False
            End Try
        End Function

        Public Function LogIn(user As String, password As String) As Boolean
            Try
                Client.Authenticate(user, password)
                Return True
            Catch ex As AuthenticationException
                Return False
            End Try
        End Function

        Private topFolders As FolderCollection

        ''' <summary>The top-level folders of the personal namespace, listed once.</summary>
        Public ReadOnly Property Folders As FolderCollection
            Get
                If topFolders Is Nothing Then
                    topFolders = New FolderCollection
                    For Each f In Client.GetFolder(Client.PersonalNamespaces(0)).GetSubfolders(False)
                        topFolders.Add(New Folder(f))
                    Next
                End If
                Return topFolders
            End Get
        End Property

        ''' <summary>
        ''' Does nothing, unlike ImapX, which sends LOGOUT to the server; in this stub that happens
        ''' in Disconnect instead, because MailKit's Disconnect(True) logs out before closing.
        ''' </summary>
        Public Sub LogOut()
        End Sub

        Public Sub Disconnect()
            Client.Disconnect(True)
        End Sub
    End Class

    Public Class FolderCollection
        Inherits List(Of Folder)

        Public Shadows ReadOnly Property Item(index As Integer) As Folder
            Get
                Return MyBase.Item(index)
            End Get
        End Property

        Public Shadows ReadOnly Property Item(name As String) As Folder
            Get
                Return Find(Function(f) f.Name = name)
            End Get
        End Property
    End Class

    Public Class Folder
        Private ReadOnly box As MailKit.IMailFolder

        Friend Sub New(box As MailKit.IMailFolder)
            Me.box = box
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return box.Name
            End Get
        End Property

        ''' <summary>Takes the form "From &lt;address&gt;"; Nothing for a folder that holds no messages.</summary>
        Public Function Search(query As String, processMessages As Boolean) As MessageCollection
            If box.Attributes.HasFlag(MailKit.FolderAttributes.NoSelect) Then Return Nothing
            If Not box.IsOpen Then box.Open(MailKit.FolderAccess.ReadOnly)
            ' Only a query of the form From <text> is understood, whereas ImapX passes any IMAP
            ' search criteria on to the server; here any other query leaves the sender text empty.
            Dim from = Regex.Match(query, "^From\s*<(.*)>$", RegexOptions.IgnoreCase).Groups(1).Value
            Dim found As New MessageCollection
            For Each uid In box.Search(SearchQuery.FromContains(from))
                Dim m As New Message(box, uid)
                If processMessages Then m.Process()
                found.Add(m)
            Next
            Return found
        End Function
    End Class

    Public Class MessageCollection
        Inherits List(Of Message)
    End Class

    Public Class Message
        Private ReadOnly box As MailKit.IMailFolder, uid As MailKit.UniqueId
        Private mime As MimeMessage

        Friend Sub New(box As MailKit.IMailFolder, uid As MailKit.UniqueId)
            Me.box = box : Me.uid = uid
        End Sub

        ''' <summary>Downloads the whole message.</summary>
        Public Sub Process()
            If mime Is Nothing Then mime = box.GetMessage(uid)
        End Sub

        ''' <summary>Writes folder &amp; name &amp; ".eml".</summary>
        Public Sub SaveAsEmlToFile(folder As String, name As String)
            Process()
            mime.WriteTo(folder & name & ".eml")
        End Sub

        Public ReadOnly Property TextBody As MessageContent
            Get
                Process()
                Return New MessageContent With {.TextData = If(mime.TextBody, "")}
            End Get
        End Property
    End Class

    Public Class MessageContent
        Public Property TextData As String
    End Class

End Namespace
