''' <summary>
''' Checks that one Start leaves MDIParent1 and the client list both visible, with the list parented
''' inside MDIParent1, that the MySQL flag is set, and that the database's version table reads major
''' version 6.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub Start_ConnectsBuildsTablesPassesTheLicenceCheckAsDemoAndShowsTheClientList()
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
End Class
