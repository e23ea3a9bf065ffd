''' <summary>
''' The start of the backup and restore manager. The e-TDS programs run it as "VelteLor.exe BackUp"
''' (the manager's window) or "VelteLor.exe BackUpFromTDS" (the backup at once, without the window).
''' </summary>
Module frmDatabsePatch
    Public blnTDSAutobackUp As Boolean

    Sub Main()
        blnTDSAutobackUp = (Command() = "BackUpFromTDS")
        Application.EnableVisualStyles()
        Application.Run(New frmBackUp With {.connect = New Connect})
    End Sub
End Module
