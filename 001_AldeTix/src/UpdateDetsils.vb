''' <summary>
''' Update and notification settings: current version, change notes, notification, popup and
''' scrolling messages with their links, a license block value and two integer tool flags.
''' </summary>
Public Class UpdateDetsils
    Public Property CurrentSoftwareVersion As String
    Public Property ChangesInVersion As String
    Public Property NotificationLink As String
    Public Property NotificationMsg As String
    Public Property BlockLicense As String
    Public Property NewChangeLink As String
    Public Property DefaultMsg As String
    Public Property PopupMsg As String
    Public Property PopupLink As String
    Public Property ScrollingMsg As String
    Public Property TaxProToolEnabled As Int32
    Public Property TracesToolEnabled As Int32

End Class
