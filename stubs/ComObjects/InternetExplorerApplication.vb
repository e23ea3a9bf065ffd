' Stand-in for Internet Explorer's automation object (ProgId "InternetExplorer.Application"): the
' plain browser stand-in of stubs/Browser (SHDocVw.InternetExplorer), made by CreateObject.
Imports System.Runtime.InteropServices

Namespace SHDocVw
    <ProgId("InternetExplorer.Application")>
    Public Class InternetExplorerApplication
        Inherits InternetExplorer
    End Class
End Namespace
