''' <summary>
''' OTP request result: overall success, whether the user exists, whether the OTP was sent.
''' </summary>
Public Class TxnOTPResp
    Public IsSuccess As Boolean
    Public IsUserExist As Boolean
    Public IsOTPSend As Boolean
    Public ResponseMsg As String
End Class
