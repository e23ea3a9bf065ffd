' Stand-in for the income-tax / OLTAS portal services the return forms call (no part holds them,
' and the portals can't be reached from here): a PAN counts as existing when it is well formed,
' no challan can be verified online, and no portal connection is available.
Public Class PANValidation
    Public Shared Function CheckPANExist(ByVal strPAN As String) As Boolean
        Return CheckPan(strPAN)
    End Function
End Class

Public Class PAN
    Public Shared Function IsConnectionAvailable() As Boolean
        Return False
    End Function

    Public Shared Function CheckChallan(ByVal strTAN As String, ByVal strFile As String, ByVal strBSR As String, ByVal strDate As String, ByVal strChallanNo As String, ByVal dblAmount As Double) As Boolean
        Return False
    End Function
End Class
