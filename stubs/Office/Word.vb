' Stand-in for Microsoft.Office.Interop.Word: only the Document type, which the code declares and
' never uses.
Namespace Microsoft.Office.Interop.Word
    Public Class Document
    End Class
End Namespace
