' Ends every running chromedriver process, then starts the AutoUpdateChromeDriver.exe updater from
' the application folder in a hidden window if that file exists; any error is swallowed.
Partial Public Class frmAssesseeIndex
    Inherits System.Windows.Forms.Form

    Public Async Function AutoUpdateChromeDriver() As Task
        Try
            ' The short delay makes the method hand a pending task back to its caller before the
            ' kill and launch steps run.
            Await Task.Delay(20)

            Dim allChromeDriverProcesses() As Process = Process.GetProcessesByName("chromedriver")
            For Each proc As Process In allChromeDriverProcesses
                Try
                    proc.Kill()
                    ' Waits at most five seconds per process; a failure on one process is ignored
                    ' so the loop continues.
                    proc.WaitForExit(5000)
                Catch ex As Exception

                Finally
                    proc.Dispose()
                End Try
            Next

            If IO.File.Exists(Application.StartupPath & "\AutoUpdateChromeDriver.exe") Then
                Dim ChromeDriverTmp As New Process()
                ChromeDriverTmp.StartInfo = New ProcessStartInfo()
                ChromeDriverTmp.StartInfo.FileName = AppDomain.CurrentDomain.BaseDirectory & "AutoUpdateChromeDriver.exe"
                ChromeDriverTmp.StartInfo.WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory
                ChromeDriverTmp.StartInfo.Arguments = ""
                ChromeDriverTmp.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
                ChromeDriverTmp.Start()
                ' Releases only this handle; the updater keeps running and is not awaited.
                ChromeDriverTmp.Dispose()
            End If


        Catch ex As Exception

        End Try
    End Function

End Class
