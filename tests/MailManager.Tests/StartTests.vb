' Starts ValviMex2016.exe as the user and the calling programs do, from a folder of its own.
Public Class StartTests
    Implements IDisposable

    ''' <summary>
    ''' Each test gets its own folder, so a settings file written there belongs to this copy of the
    ''' program only.
    ''' </summary>
    Private ReadOnly dir As String = Path.Combine(Path.GetTempPath(), "mail004-start-" & Guid.NewGuid().ToString("N"))
    Private program As Process

    Public Sub New()
        Directory.CreateDirectory(dir)
        ' The DLLs and ValviMex2016.exe are copied next to each other, so the program starts from
        ' a folder of its own with its dependencies beside it.
        For Each f In Directory.GetFiles(AppDomain.CurrentDomain.BaseDirectory).Where(Function(n) n.EndsWith(".dll") OrElse n.EndsWith("ValviMex2016.exe"))
            File.Copy(f, Path.Combine(dir, Path.GetFileName(f)))
        Next
    End Sub

    Private Sub Start(Optional args As String = "")
        ' The program is run under mono with its path quoted and the arguments appended; the
        ' working directory is the copy folder.
        program = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(dir, "ValviMex2016.exe") & """ " & args) With {.UseShellExecute = False, .WorkingDirectory = dir})
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' A program still running is killed, and the wait lets the process exit before the folder
        ' is deleted.
        If Not program.HasExited Then program.Kill()
        program.WaitForExit()
        Directory.Delete(dir, True)
    End Sub

    <Fact>
    Public Sub WithoutApplicationSettingItStaysOnItsIdleForm()
        Start()
        ' The test passes only if the process is still running after six seconds.
        Assert.False(program.WaitForExit(6000), "the mail manager ended at start")
    End Sub

    <Fact>
    Public Sub WithTheCallersArgumentsItChecksTheMailboxSetInTheDatabase()
        Dim imap As New TcpListener(IPAddress.Loopback, 0)
        imap.Start()
        Using server As New FakeSqlServer
            server.Table("TDS_AssesseeInfo", {"AssesseeNo", "Assessee_Name", "TAN", "File_No"})
            ' The single settings row points the mailbox at the loopback listener's port.
            server.Table("TDS_TDSMailManager", {"SearchDate", "SettingFlag", "Pop3Host", "PortNumber", "LoginID", "UserPassword", "UseSSL", "UseIMAP", "AdditionalEmail", "PrefixFileNo"},
                         {"01/04/2024", "1", "localhost", CType(imap.LocalEndpoint, IPEndPoint).Port.ToString(), "tds@example.com", "x", "1", "1", Nothing, "0"})
            File.WriteAllText(Path.Combine(dir, "ApplicationSetting.xml"),
                "<NewDataSet><ApplicationSetting><KeyName>SQLConnectionString</KeyName><KeyValue>" & server.ConnectionString & "</KeyValue></ApplicationSetting>" &
                "<ApplicationSetting><KeyName>SharedFolder</KeyName><KeyValue>" & dir & "</KeyValue></ApplicationSetting></NewDataSet>")
            ' KEY 1 0 are the arguments the calling programs pass.
            Start("KEY 1 0")

            Dim mailbox = imap.AcceptTcpClientAsync()
            ' An accepted connection shows that the program read its settings from the database
            ' and went on to the IMAP check; 30 seconds leaves room for startup under mono.
            Assert.True(mailbox.Wait(30000), "the check never reached the IMAP server")
            mailbox.Result.Close()
            imap.Stop()
            ' The assessee table must also have been read during the same run.
            Assert.Contains(server.Requests, Function(r) r.Contains("Select * From [TDS_AssesseeInfo]"))
        End Using
    End Sub
End Class
