' Stand-in for Microsoft.Office.Interop.Outlook (Outlook is a host program that can't be had here).
' Only the members the mail manager calls. Starting Outlook fails as COM does on a machine without it.
Imports System.Runtime.InteropServices

Namespace Microsoft.Office.Interop.Outlook

    Public Enum OlDefaultFolders
        olFolderInbox = 6
    End Enum

    Public Class Application
        Public Sub New()
            Throw New COMException("Retrieving the COM class factory for component with CLSID {0006F03A-0000-0000-C000-000000000046} failed due to the following error: 80040154 Class not registered (Outlook is not installed).", &H80040154)
        End Sub

        Public Function GetNamespace(type As String) As [NameSpace]
            Return New [NameSpace]
        End Function
    End Class

    Public Class [NameSpace]
        Public ReadOnly Property Folders As New Folders
        Public Sub Logon()
        End Sub
        Public Sub Logoff()
        End Sub
        Public Function GetDefaultFolder(folderType As OlDefaultFolders) As Folder
            Return New Folder With {.Name = "Inbox"}
        End Function
    End Class

    Public Class Folders
        Inherits List(Of Folder)
        ''' <summary>1-based, as in Outlook.</summary>
        Public Shadows Function Item(index As Object) As Folder
            Return MyBase.Item(CInt(index) - 1)
        End Function
    End Class

    Public Class Folder
        Public Property Name As String = ""
        Public ReadOnly Property Folders As New Folders
        Public ReadOnly Property Items As New Items
    End Class

    Public Class Items
        Inherits List(Of Object)
        ''' <summary>1-based, as in Outlook.</summary>
        Default Public Shadows ReadOnly Property Item(index As Object) As Object
            Get
                Return MyBase.Item(CInt(index) - 1)
            End Get
        End Property
    End Class

    Public Class MailItem
        ''' <summary>The store's identifier of the item, the same in every session.</summary>
        Public Property EntryID As String = ""
        Public Property ReceivedTime As Date
        Public Property SenderEmailAddress As String = ""
        Public Property Subject As String = ""
        Public Property Body As String = ""
        Public ReadOnly Property Attachments As New Attachments
    End Class

    Public Class Attachments
        Inherits List(Of Attachment)
        ''' <summary>1-based, as in Outlook.</summary>
        Public Shadows Function Item(index As Object) As Attachment
            Return MyBase.Item(CInt(index) - 1)
        End Function
    End Class

    Public Class Attachment
        Public Property FileName As String = ""
        Public Property Content As Byte() = {}
        Public Sub SaveAsFile(path As String)
            IO.File.WriteAllBytes(path, Content)
        End Sub
    End Class

End Namespace
