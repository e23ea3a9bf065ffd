' Stand-in for Internet Explorer's SHDocVw automation library. There is no browser here: the object
' keeps what the code sets, Navigate records the address and gives a fresh, empty document at once,
' and the page is reported complete so that the waiting loops end.
Namespace SHDocVw
    Public Enum tagREADYSTATE
        READYSTATE_UNINITIALIZED = 0
        READYSTATE_LOADING = 1
        READYSTATE_LOADED = 2
        READYSTATE_INTERACTIVE = 3
        READYSTATE_COMPLETE = 4
    End Enum

    Public Class InternetExplorer
        Public Property Visible As Boolean
        Public Property AddressBar As Boolean = True
        Public Property Left As Integer
        Public Property Top As Integer
        Public Property Width As Integer = 800
        Public Property Height As Integer = 600
        Public ReadOnly Property Busy As Boolean
        Public ReadOnly Property ReadyState As tagREADYSTATE = tagREADYSTATE.READYSTATE_UNINITIALIZED
        Public ReadOnly Property LocationURL As String = ""
        Public ReadOnly Property Document As Object = New mshtml.HTMLDocument

        Public Sub New()
            ShellWindows.Open.Add(Me)
        End Sub

        Public Sub Navigate(URL As String, Optional ByRef Flags As Object = Nothing, Optional ByRef TargetFrameName As Object = Nothing,
                            Optional ByRef PostData As Object = Nothing, Optional ByRef Headers As Object = Nothing)
            _LocationURL = URL
            _Document = New mshtml.HTMLDocument(URL)
            _ReadyState = tagREADYSTATE.READYSTATE_COMPLETE
        End Sub

        Public Sub Navigate2(ByRef URL As Object, Optional ByRef Flags As Object = Nothing, Optional ByRef TargetFrameName As Object = Nothing,
                             Optional ByRef PostData As Object = Nothing, Optional ByRef Headers As Object = Nothing)
            Navigate(CStr(URL))
        End Sub

        Public Sub [Stop]()
        End Sub

        Public Sub Quit()
            ShellWindows.Open.Remove(Me)
            _Visible = False
        End Sub
    End Class

    Public Class InternetExplorerClass
        Inherits InternetExplorer
    End Class

    Public Class InternetExplorerMedium
        Inherits InternetExplorer
    End Class

    ''' <summary>The browser windows of this process that are not quit.</summary>
    Public Class ShellWindows
        Implements IEnumerable
        Friend Shared ReadOnly Open As New List(Of InternetExplorer)

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Open.ToArray().GetEnumerator()
        End Function
    End Class
End Namespace
