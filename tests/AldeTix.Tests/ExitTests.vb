' Exit from the main window's menu asks before closing.
Public Class ExitTests

    <Fact>
    Public Sub ExitAsksToCloseAndNoKeepsTheProgramOpen()
        Program.Start()
        Ui.Messages.Clear()
        Ui.Answers.Enqueue(DialogResult.No)
        Dim open = Ui.Run(Function()
                              Dim main = DefaultForm("MDIParent1")
                              Field(Of ToolStripMenuItem)(main, "ExitToolStripMenuItem").PerformClick()
                              Return main.Visible
                          End Function, 60)
        Assert.Equal({"Do you want to Close the TaxPro e-TDS Software"}, Ui.Messages)
        Assert.True(open)
    End Sub
End Class
