' Serializable description of a downloadable product: its link, type, version, notification email
' and optional update details.
Imports Newtonsoft.Json

Public Class DownloadProductLink
    Public Property Id As Int32
    Public Property ProductName As String
    Public Property ProductLink As String
    Public Property Type As String
    Public Property Version As String
    Public Property NotifyEMail As String
    ''' <summary>
    ''' Json.NET leaves this property out of the JSON when it is Nothing.
    ''' </summary>
    <JsonProperty(NullValueHandling:=NullValueHandling.Ignore)>
    Public Property UpdateDetails As String
End Class
