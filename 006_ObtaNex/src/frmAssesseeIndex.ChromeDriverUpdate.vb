' Keeps chromedriver.exe in the given folder matched to the installed Chrome build.
' UpdateChromeDriver finds chrome.exe in the two standard Program Files locations and cuts its
' file version to major.minor.build. It compares that with the build GetDriverBuild reads from the
' driver's --version output. Only when the driver is missing or differs does it download the
' newest driver for that build, stop running chromedriver processes and overwrite the exe from the
' zip. Errors are appended to UpdateError.txt and reported as False.
Imports System.IO
Imports System.IO.Compression
Imports System.Net

Partial Public Class frmAssesseeIndex
    Inherits System.Windows.Forms.Form

    Public Function UpdateChromeDriver(driverFolder As String) As Boolean
        Try
            ' ---------------- 1. Force modern TLS ----------------
            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12

            ' ---------------- 2. Locate Chrome ----------------
            Dim chromePath As String = Nothing
            Dim possiblePaths() As String = {
            "C:\Program Files\Google\Chrome\Application\chrome.exe",
            "C:\Program Files (x86)\Google\Chrome\Application\chrome.exe"
        }
            For Each candidatePath As String In possiblePaths
                If File.Exists(candidatePath) Then
                    chromePath = candidatePath
                    Exit For
                End If
            Next
            If chromePath Is Nothing Then Return False

            ' ---------------- 3. Chrome version ----------------
            Dim chromeVersion = FileVersionInfo.GetVersionInfo(chromePath).FileVersion
            ' For example, "132.0.6834.159" becomes "132.0.6834", which is the key the release
            ' lookup below is built from.
            Dim chromeBuild = String.Join(".", chromeVersion.Split("."c).Take(3)) ' major.minor.build

            ' ---------------- 4. Driver path ----------------
            Dim chromeDriverPath = Path.Combine(driverFolder, "chromedriver.exe")

            ' ---------------- 5. Check driver version ----------------
            If File.Exists(chromeDriverPath) Then
                Dim driverBuild = GetDriverBuild(chromeDriverPath)
                ' A driver whose version can't be read gives "" from GetDriverBuild, which never
                ' equals a build, so it gets replaced.
                If driverBuild = chromeBuild Then Return True
            End If

            ' ---------------- 6. Download latest driver ----------------
            Using wc As New WebClient()
                ' The response text is the full driver version for this build, trimmed of
                ' surrounding whitespace before it goes into the zip URL.
                Dim latestVersion = wc.DownloadString($"https://googlechromelabs.github.io/chrome-for-testing/LATEST_RELEASE_{chromeBuild}").Trim()
                Dim zipPath = Path.Combine(Path.GetTempPath(), "chromedriver.zip")

                wc.DownloadFile($"https://storage.googleapis.com/chrome-for-testing-public/{latestVersion}/win64/chromedriver-win64.zip", zipPath)

                ' ---------------- 6a. Kill running drivers ----------------
                For Each p In Process.GetProcessesByName("chromedriver")
                    ' A running driver can hold chromedriver.exe open, so each one is killed
                    ' before extraction overwrites it; kill failures are ignored and every handle
                    ' is disposed.
                    Try
                        p.Kill()
                        p.WaitForExit(3000)
                    Catch
                    Finally
                        p.Dispose()
                    End Try
                Next

                ' ---------------- 6b. Extract chromedriver.exe ----------------
                Using archive As ZipArchive = ZipFile.OpenRead(zipPath)
                    For Each entry In archive.Entries
                        If entry.Name.Equals("chromedriver.exe", StringComparison.OrdinalIgnoreCase) Then
                            entry.ExtractToFile(chromeDriverPath, True)
                            ' Only the first entry named chromedriver.exe is extracted, from
                            ' whatever folder it sits in; if none matches, the old driver stays
                            ' and True is still returned.
                            Exit For
                        End If
                    Next
                End Using

                File.Delete(zipPath)
            End Using

            Return True

        Catch ex As Exception
            Try
                ' The log write has its own Try so an unwritable folder can't throw out of the
                ' handler.
                File.AppendAllText(Path.Combine(driverFolder, "UpdateError.txt"),
                               Now & " " & ex.ToString() & vbCrLf)
            Catch
            End Try
            Return False
        End Try
    End Function

    Private Function GetDriverBuild(driverExe As String) As String
        Try
            Dim psi As New ProcessStartInfo(driverExe, "--version")
            psi.UseShellExecute = False
            psi.RedirectStandardOutput = True
            psi.CreateNoWindow = True

            Using p As Process = Process.Start(psi)
                Dim output As String = p.StandardOutput.ReadToEnd()
                p.WaitForExit(5000)
                ' Example output: "ChromeDriver 132.0.6834.159"
                Dim version = output.Split(" "c)(1)
                Return String.Join(".", version.Split("."c).Take(3))
            End Using
        Catch
            Return ""
        End Try
    End Function

End Class
