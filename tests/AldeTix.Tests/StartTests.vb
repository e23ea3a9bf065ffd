Public Class StartTests
    <Fact>
    Public Sub Start_ConnectsBuildsTablesAndShowsTheClientListInsideTheMainWindow()
        Program.Start()
        Dim shown = Ui.Run(Function()
                               Dim main = DefaultForm("MDIParent1")
                               Dim list = DefaultForm("frmAssesseeIndex")
                               Return main.Visible AndAlso list.Visible AndAlso list.MdiParent Is main
                           End Function)
        Assert.True(shown, "messages: " & String.Join(" | ", Ui.Messages))
        Assert.True(CBool(GlobalValue("blnIsMySql")))
        Assert.Equal("6", CStr(Sql("Select Major from TDS_DatabaseVersion")))
    End Sub

    ' The update server can't be reached here: the check the start and Update S/W run stays quiet.
    <Fact>
    Public Sub UpdateSoftware_WithTheServerOutOfReach_ShowsNoError()
        Program.Start()
        Ui.Messages.Clear()
        Ui.Run(Sub()
                   Dim link = Ctl(Of LinkLabel)(DefaultForm("frmAssesseeIndex"), "LinkUpdateSW")
                   GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(link, New Object() {New LinkLabelLinkClickedEventArgs(link.Links(0))})
               End Sub)
        Ui.Pump(5000)
        Assert.Equal({"Do you want to update the software"}, Ui.Messages)
    End Sub

    ' "Show previous FY at start-up" ticked in TDS Options: the next start (a process of its own,
    ' ExitTests.Main) opens the client list on the previous year.
    <Fact>
    Public Sub StartWithThePreviousFYOptionTicked_OpensTheClientListOnThePreviousYear()
        Program.Start()
        Ui.Run(Sub() Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), "DoNotUseFVUJarFileToolStripMenuItem").PerformClick())
        Dim options = Ui.Run(Function() Application.OpenForms.Cast(Of Form)().Last(Function(f) f.Name = "frmTDSOptions"))
        Dim tick = Sub(ticked As Boolean) Ui.Run(Sub()
                                                  Ctl(Of CheckBox)(options, "chkShowPreviousFYAtStartup").Checked = ticked
                                                  Ctl(Of Button)(options, "btnSave").PerformClick()
                                              End Sub)
        tick(True)
        Try
            Dim run As New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "AldeTix.Tests.exe") & """ Start") With {.UseShellExecute = False, .RedirectStandardOutput = True}
            Using p = Process.Start(run)
                Dim output = p.StandardOutput.ReadToEnd()
                If Not p.WaitForExit(240000) Then p.Kill()
                Assert.Contains("year " & CStr(GlobalValue("strPreviousFinancialYear")), output)
            End Using
        Finally
            tick(False)
            Ui.Run(Sub() options.Close())
        End Try
    End Sub
End Class
