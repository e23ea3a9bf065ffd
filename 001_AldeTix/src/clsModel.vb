''' <summary>
''' Holds one challan record: tender date, BSR code, serial number, head code and amount.
''' </summary>
Public Class clsModel
    Public Class OTLASChallan
        Public Property ChallanTenderDate As String
        Public Property BSRCode As String
        Public Property ChallanSerialNo As String
        Public Property LHeadCode As String
        Public Property ChallanAmt As Double
    End Class
End Class
