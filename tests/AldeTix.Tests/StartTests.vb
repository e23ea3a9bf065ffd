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
End Class
