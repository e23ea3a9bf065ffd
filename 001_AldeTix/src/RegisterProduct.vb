''' <summary>
''' Registration request built from public fields: credentials, mobile number, OTP, product code,
''' site key, machine and client location.
''' </summary>
Public Class RegisterProduct
    Public UserID As String
    Public Password As String
    Public MobileNo As String
    Public ProductCode As String
    Public OTP As String
    Public SiteKey As String
    Public MachineName As String
    Public ClientName As String
    Public City As String
    Public StateName As String
End Class
