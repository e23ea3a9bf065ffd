' Keeps the chromedriver.exe in a given folder matched to the installed Chrome browser.
' UpdateChromeDriver reads Chrome's file version and asks GetDriverBuild for the current driver's
' version. If both share the same first three version parts, it stops there. Otherwise it looks up
' the matching release, downloads the zip and ends running chromedriver processes. It then
' extracts the new executable over the old one. It returns True on success, and returns False if
' Chrome is missing or any step throws.
Imports TPITTDSTools.Tool
Imports RestSharp
Imports System.Security.Permissions
Imports System.IO.Compression
Imports Syncfusion.DocIO.DLS
Imports Syncfusion.DocToPDFConverter
Partial Public Class frmAssesseeIndex
    Inherits System.Windows.Forms.Form

    Public Function UpdateChromeDriver(driverFolder As String) As Boolean
        Try
            ' TLS 1.2 is forced process-wide before the HTTPS downloads below.
            Net.ServicePointManager.SecurityProtocol = Net.SecurityProtocolType.Tls12


            Dim chromePath As String = Nothing
            Dim chromeCandidates() As String = {
        "C:\Program Files\Google\Chrome\Application\chrome.exe",
        "C:\Program Files (x86)\Google\Chrome\Application\chrome.exe"
    }

            ' The first candidate that exists wins, so the 64-bit location takes priority.
            For Each c In chromeCandidates
                If IO.File.Exists(c) Then
                    chromePath = c
                    Exit For
                End If
            Next

            If chromePath Is Nothing Then Return False


            Dim chromeVersion As String = FileVersionInfo.GetVersionInfo(chromePath).FileVersion
            ' Keeps the first three parts, e.g. "120.0.6099.109" becomes "120.0.6099", the key
            ' used both for comparison and for the release lookup.
            Dim chromeBuild As String = String.Join(".", chromeVersion.Split("."c).Take(3))


            Dim driverPath As String = IO.Path.Combine(driverFolder, "chromedriver.exe")


            If IO.File.Exists(driverPath) Then
                Dim driverBuild As String = GetDriverBuild(driverPath)
                ' A matching build means no network access is needed.
                If driverBuild = chromeBuild Then
                    Return True
                End If
            End If

            Using wc As New Net.WebClient()
                Dim latestUrl As String =
            "https://googlechromelabs.github.io/chrome-for-testing/LATEST_RELEASE_" & chromeBuild

                ' The response is a full version string for that build, trimmed so it can be
                ' spliced into the zip URL.
                Dim latestVer As String = wc.DownloadString(latestUrl).Trim()

                Dim zipTemp As String =
            IO.Path.Combine(IO.Path.GetTempPath(), "chromedriver.zip")

                Dim zipUrl As String =
            "https://storage.googleapis.com/chrome-for-testing-public/" &
            latestVer & "/win64/chromedriver-win64.zip"

                wc.DownloadFile(zipUrl, zipTemp)

                ' Running drivers are killed so the executable can be overwritten; kill failures
                ' are ignored and each Process is disposed.
                For Each p In Process.GetProcessesByName("chromedriver")
                    Try
                        p.Kill()
                        p.WaitForExit(3000)
                    Catch
                    Finally
                        p.Dispose()
                    End Try
                Next

                Using archive As ZipArchive = ZipFile.OpenRead(zipTemp)
                    For Each entry In archive.Entries
                        ' Entries are matched by file name alone, ignoring their folder inside the
                        ' archive; only the first match is extracted.
                        If entry.Name.Equals("chromedriver.exe", StringComparison.OrdinalIgnoreCase) Then
                            entry.ExtractToFile(driverPath, True)
                            Exit For
                        End If
                    Next
                End Using

                IO.File.Delete(zipTemp)
            End Using

            Return True

        Catch ex As Exception
            ' Failures are appended with a timestamp to a log in driverFolder; a failing log write
            ' is swallowed so the caller still gets False.
            Try
                IO.File.AppendAllText(
        IO.Path.Combine(driverFolder, "UpdateError.txt"),
        DateAndTime.Now & " " & ex.ToString() & vbCrLf)
            Catch
            End Try
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Returns the driver's first three version parts, or "" if it cannot run or its output lacks a
    ''' second token.
    ''' </summary>
    Private Function GetDriverBuild(driverExe As String) As String
        Try
            Dim psi As New ProcessStartInfo(driverExe, "--version") With {
                .UseShellExecute = False,
                .RedirectStandardOutput = True,
                .CreateNoWindow = True
            }

            Using p As Process = Process.Start(psi)
                ' Output is read to the end before waiting.
                Dim output As String = p.StandardOutput.ReadToEnd()
                p.WaitForExit(5000)

                ' chromedriver output: ChromeDriver 143.0.7499.169 (hash)
                Dim parts() As String = output.Split({" "c})
                If parts.Length > 1 Then
                    Dim verparts() As String = parts(1).Split({"."c})
                    Return String.Join(".", verparts.Take(3))
                End If
            End Using
        Catch

        End Try

        Return ""
    End Function
End Class
