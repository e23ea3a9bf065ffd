''' <summary>
''' Holds a status code and a data payload, both as plain strings.
''' </summary>
Public Class APIResp
    Public Property Status_cd As String
    Public Property Data As String
End Class
