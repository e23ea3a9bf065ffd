' Starts ValviMex2016.exe as the user does, from a folder of its own.
Public Class StartTests

    <Fact>
    Public Sub WithoutApplicationSettingItStaysOnItsIdleForm()
        Dim dir = Path.Combine(Path.GetTempPath(), "mail004-start-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        For Each f In Directory.GetFiles(AppDomain.CurrentDomain.BaseDirectory).Where(Function(n) n.EndsWith(".dll") OrElse n.EndsWith("ValviMex2016.exe"))
            File.Copy(f, Path.Combine(dir, Path.GetFileName(f)))
        Next
        Dim p = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(dir, "ValviMex2016.exe") & """") With {.UseShellExecute = False, .WorkingDirectory = dir})
        Try
            Assert.False(p.WaitForExit(6000), "the mail manager ended at start")
        Finally
            If Not p.HasExited Then p.Kill()
            p.WaitForExit()
            Directory.Delete(dir, True)
        End Try
    End Sub
End Class
