' Replaces chromedriver.exe in the startup folder with a copy downloaded as a zip. The constructor
' renames any current driver to chromedriverOld.exe and deletes a stale zip. Because
' ExtractToDirectory will not overwrite existing files, this clears the way for ChromeDownload to
' extract into the same folder.
Imports System.IO
Imports System.Net
Imports System.IO.Compression
Public Class clsDownload
    Sub New()
        If File.Exists(Application.StartupPath & "\chromedriver.exe") = True Then
            ' Any previous backup is deleted first because renaming onto an existing file name
            ' fails.
            If File.Exists(Application.StartupPath & "\chromedriverOld.exe") Then
                IO.File.Delete(Application.StartupPath & "\chromedriverOld.exe")
            End If
            My.Computer.FileSystem.RenameFile(Application.StartupPath & "\chromedriver.exe", "chromedriverOld.exe")
        End If
        If IO.File.Exists(Application.StartupPath & "\chromedriver.zip") = True Then
            IO.File.Delete(Application.StartupPath & "\chromedriver.zip")
        End If
    End Sub
    Public Function ChromeDownload() As Boolean

        Dim client As New WebClient()

        client.DownloadFile("https://products.vendor.example/Temp/chromedriver.zip", Application.StartupPath & "\chromedriver.zip")

        ChromeDownload = Unzipchromedriver()

    End Function
    Private Function Unzipchromedriver() As Boolean
        If IO.File.Exists(Application.StartupPath & "\chromedriver.zip") = True Then
            ZipFile.ExtractToDirectory(Application.StartupPath & "\chromedriver.zip", Application.StartupPath)
        End If
        Unzipchromedriver = True
    End Function
End Class
