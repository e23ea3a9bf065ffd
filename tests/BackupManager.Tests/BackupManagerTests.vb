' The backup manager's jobs, run through frmBackUp as VelteLor.exe runs it. Its files stand beside
' the running exe (here the test host's folder, whose own files are put back afterwards).
Public Class BackupManagerTests
    Implements IDisposable

    Private ReadOnly backupXml As String = Path.Combine(Application.StartupPath, "GalreRen e-TDS 2015 Auto Backup.xml")
    Private ReadOnly settingXml As String = Path.Combine(Application.StartupPath, "ApplicationSetting.xml")
    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), "backup005-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly kept As New Dictionary(Of String, String)

    Public Sub New()
        For Each f In {backupXml, settingXml}
            If File.Exists(f) Then kept(f) = File.ReadAllText(f)
        Next
        File.WriteAllText(backupXml, "<NewDataSet><BackUpPath><Path>" & folder & "</Path></BackUpPath></NewDataSet>")
        File.WriteAllText(settingXml, "<NewDataSet><ApplicationSetting><KeyName>SQLConnectionString</KeyName><KeyValue>Data Source=127.0.0.1,1;Initial Catalog=GalreRenTDS</KeyValue></ApplicationSetting></NewDataSet>")
        Ui.Messages.Clear()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f In {backupXml, settingXml}
            If kept.ContainsKey(f) Then File.WriteAllText(f, kept(f)) Else File.Delete(f)
        Next
        If Directory.Exists(folder) Then Directory.Delete(folder, True)
    End Sub

    Private Function Open() As VelteLor.frmBackUp
        Dim f As New VelteLor.frmBackUp
        f.Show()
        Return f
    End Function

    Private Shared Function Find(f As Form, name As String) As Control
        Return f.Controls.Find(name, True).Single()
    End Function

    <Fact>
    Public Sub BackUpShowsTheSavedPathAndOkSavesATypedOne()
        Dim typed = folder & "-typed"
        Ui.Run(Sub()
                   Dim f = Open()
                   Assert.Equal(folder, Find(f, "txtBNackUpPath").Text)
                   Assert.True(Directory.Exists(folder), "the backup folder was not made")
                   Find(f, "txtBNackUpPath").Text = typed
                   CType(Find(f, "btnBackupPathOK"), Button).PerformClick()
                   f.Dispose()
               End Sub)
        Assert.Contains("<Path>" & typed & "</Path>", File.ReadAllText(backupXml))
        Assert.Empty(Ui.Messages)
    End Sub

    <Fact>
    Public Sub BackUpWhenTheServerCannotBeReachedSaysWhy()
        ' The saved connection string names a port where nothing listens.
        Ui.Run(Sub()
                   Dim f = Open()
                   CType(Find(f, "btnBackUp"), Button).PerformClick()
                   Assert.Equal(Cursors.Default, f.Cursor)
                   f.Dispose()
               End Sub)
        Assert.Single(Ui.Messages)
        Assert.DoesNotContain("successfully", Ui.Messages(0))
    End Sub

    <Fact>
    Public Sub ScheduleRegistersTheDailyBackupTaskAndKeepsItsTime()
        Ui.Run(Sub()
                   Dim f = Open()
                   Find(f, "mskTime").Text = "07:45"
                   Find(f, "cboAMPM").Text = "PM"
                   CType(Find(f, "btnOK"), Button).PerformClick()
                   f.Dispose()
               End Sub)
        Dim task = CType(TaskScheduler.TaskSchedulerClass.RegisteredTasks("GalreRenTDSAutoBackup"), TaskScheduler.TaskDefinition)
        Dim trigger = CType(task.TriggerList.Single(), TaskScheduler.DailyTrigger)
        Dim action = CType(task.ActionList.Single(), TaskScheduler.ExecAction)
        Assert.Equal(Format(Today, "yyyy-MM-dd") & "T19:45:00", trigger.StartBoundary)
        Assert.Equal(1, trigger.DaysInterval)
        Assert.Equal(Application.StartupPath & "\VelteLor.exe", action.Path)
        Assert.Equal("BackUpFromTDS", action.Arguments)
        Assert.Contains("<KeyName>ScheduleTime</KeyName>" & vbLf & "    <KeyValue>07:45 PM</KeyValue>", File.ReadAllText(settingXml).Replace(vbCrLf, vbLf))
        Assert.Equal({"GalreRen e-TDS Backup Schedule Successfully at 07:45PM"}, Ui.Messages)

        ' The next start shows the kept time.
        Dim shown = Ui.Run(Function()
                               Dim f = Open()
                               Dim t = Find(f, "mskTime").Text & " " & Find(f, "cboAMPM").Text
                               f.Dispose()
                               Return t
                           End Function)
        Assert.Equal("07:45 PM", shown)
    End Sub
End Class
