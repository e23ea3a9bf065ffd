''' <summary>
''' Plain data holder for a TDS section, its nature of payment and return section code.
''' </summary>
Public Class cls26QSecMasterCorporateModel
    Public Property TDSSection As String
    Public Property NatureOfPayment As String
    Public Property ReturnSecCode As String
End Class
