' The return forms' save key (F5) on an entry grid with no deductee chosen: each form's own
' message, no crash and nothing saved.
Public Class EntryTests
    ''' <summary>
    ''' Each of the four quarter-one labels on the client list opens its own return form. The test
    ''' expects every one to refuse an F5 save with the same message.
    ''' </summary>
    <Theory>
    <InlineData("lbl26Q1")>
    <InlineData("lbl27Q1")>
    <InlineData("lbl27EQ1")>
    <InlineData("lbl24Q1")>
    Public Sub SaveWithoutDeductee_GetsTheFormsMessage(label As String)
        Deductor.Selected()
        ' The messages are cleared only after Selected, so the program's start and the client-list
        ' selection cannot add to the single message compared below.
        Ui.Messages.Clear()
        Ui.Run(Sub()
                   Click(Ctl(Of Label)(DefaultForm("frmAssesseeIndex"), label))
                   Dim f = DefaultForm("MDIParent1").ActiveMdiChild
                   Ctl(Of Button)(f, "btnF5").PerformClick()
               End Sub)
        Assert.Equal({"Please check whether you have Selected Name of Deductee or Not before Saving the Transaction"}, Ui.Messages)
        ' CloseChildren disposes every MDI child except the client list. The next case then starts
        ' from the list alone.
        Deductor.CloseChildren()
    End Sub

    <Fact>
    Public Sub ChallanReport_AsksForItsChoices()
        Deductor.Selected()
        Ui.Messages.Clear()
        Ui.Run(Sub()
                   Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), "ChallanReportToolStripMenuItem").PerformClick()
                   Ctl(Of Button)(DefaultForm("frmChallanReport"), "btnViewData").PerformClick()
               End Sub)
        ' With no year, return type, quarter or form chosen in the report's lists, View Data must
        ' answer with this one message.
        Assert.Equal({"Please Select option from dropdown list"}, Ui.Messages)
        Deductor.CloseChildren()
    End Sub
End Class
