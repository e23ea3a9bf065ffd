' Stand-in for the vendor's update libraries TaxProUpdate and GalreRenUpdate. The update server
' can't be reached: nothing is downloaded or installed, and no update is ever offered. Only the
' members the programs call are here.
Namespace TaxProUpdate

    Public Class Updater
        ' Would download and install the setup at UpdateLink; here it answers "not updated".
        Public Shared Function Update(ByVal UpdateLink As String) As Boolean
            Return False
        End Function
    End Class

End Namespace

Namespace GalreRenUpdate

    ' Only declared by the callers (frmApplicationSetting); holds nothing.
    Public Class UpdateConstants
    End Class

End Namespace
