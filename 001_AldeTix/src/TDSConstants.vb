' Written from its callers (no part holds them): the remarks a TDS return carries in place of a PAN,
' the updation mode of a corrected PAN, the date format of the entry grids, the product names the
' licence messages show, and the title message boxes carry.
Public Module TDSConstants
    Public Const PANAPPLIED As String = "PANAPPLIED"
    Public Const PANINVALID As String = "PANINVALID"
    Public Const PANNOTAVBL As String = "PANNOTAVBL"
    Public Const strPANUPDATE As String = "PANUPDATE"
    Public strDateFormat As String = "dd/MM/yyyy"

    Friend Function SetProductName(ByVal lp As GalreRen_TDS.License_Product) As String
        Select Case lp
            Case GalreRen_TDS.License_Product.ETDS_PROFESSIONAL
                Return "TaxPro e-TDS Professional"
            Case GalreRen_TDS.License_Product.ETDS_CORPORATE
                Return "TaxPro e-TDS Corporate"
            Case Else
                Return "TaxPro e-TDS"
        End Select
    End Function

    Public Function ResolveResString(ByVal intResID As Integer) As String
        Return My.Application.Info.Title
    End Function
End Module
