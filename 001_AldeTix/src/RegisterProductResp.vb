''' <summary>
''' Result of a registration call: a success flag and a message.
''' </summary>
Public Class RegisterProductResp
    Public IsSuccess As Boolean
    Public ResponseMsg As String
End Class
