' Starts VelteLor.exe as the e-TDS programs do on exit and from the scheduled task, from a folder of
' its own, against a local stand-in for SQL Server.
Public Class AutoBackupTests
    Implements IDisposable

    Private ReadOnly dir As String = Path.Combine(Path.GetTempPath(), "backup005-start-" & Guid.NewGuid().ToString("N"))
    Private program As Process

    Public Sub New()
        Directory.CreateDirectory(dir)
        For Each f In Directory.GetFiles(AppDomain.CurrentDomain.BaseDirectory).Where(Function(n) n.EndsWith(".dll") OrElse n.EndsWith("VelteLor.exe"))
            File.Copy(f, Path.Combine(dir, Path.GetFileName(f)))
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not program.HasExited Then program.Kill()
        program.WaitForExit()
        Directory.Delete(dir, True)
    End Sub

    <Fact>
    Public Sub BackUpFromTDSSendsTheBackupToTheConfiguredServer()
        Using server As New FakeSqlServer
            Dim folder = Path.Combine(dir, "Backups")
            File.WriteAllText(Path.Combine(dir, "ApplicationSetting.xml"),
                "<NewDataSet><ApplicationSetting><KeyName>SQLConnectionString</KeyName><KeyValue>" & server.ConnectionString & "</KeyValue></ApplicationSetting></NewDataSet>")
            File.WriteAllText(Path.Combine(dir, "GalreRen e-TDS 2015 Auto Backup.xml"), "<NewDataSet><BackUpPath><Path>" & folder & "</Path></BackUpPath></NewDataSet>")
            Dim start As New ProcessStartInfo("mono", """" & Path.Combine(dir, "VelteLor.exe") & """ BackUpFromTDS") With {.UseShellExecute = False, .WorkingDirectory = dir}
            start.EnvironmentVariables("MONO_IOMAP") = "all"
            program = Process.Start(start)

            Dim until = DateTime.Now.AddSeconds(60)
            Dim backup As String = Nothing
            While backup Is Nothing AndAlso DateTime.Now < until
                Threading.Thread.Sleep(200)
                SyncLock server.Requests
                    backup = server.Requests.FirstOrDefault(Function(r) r.Contains("BACKUP DATABASE [GalreRenTDS] TO  DISK = @BackupFile"))
                End SyncLock
            End While
            Assert.NotNull(backup)
            Assert.Contains(folder & "\GalreRen e-TDS 2015 - " & Format(Today, "dd MMM yyyy") & ".bak", backup)
            Assert.True(Directory.Exists(folder))
        End Using
    End Sub
End Class
