' TDS options (Options menu) saved and taken into the running program; the colour theme chooser
' opens from its menu item.
Public Class OptionsTests
    <Fact>
    Public Sub RoundingOptionIsSavedAndTakenIntoTheProgram()
        Deductor.Selected()
        Ui.Messages.Clear()
        Menu("DoNotUseFVUJarFileToolStripMenuItem")
        Dim f = OpenForm("frmTDSOptions")
        Dim was = Ui.Run(Function() Ctl(Of CheckBox)(f, "chkAlwaysRoundTDSinTDSComputation").Checked)
        Try
            Ui.Run(Sub()
                       Ctl(Of CheckBox)(f, "chkAlwaysRoundTDSinTDSComputation").Checked = Not was
                       Ctl(Of Button)(f, "btnSave").PerformClick()
                   End Sub)
            Assert.Contains("Saved Successfully", Ui.Messages)
            Assert.Equal(If(was, 0L, 1L), CLng(Sql("Select RoundTDS From TDS_Option")))
            Assert.Equal(Not was, CBool(GlobalValue("blnRoundTDS")))
        Finally
            Ui.Run(Sub()
                       Ctl(Of CheckBox)(f, "chkAlwaysRoundTDSinTDSComputation").Checked = was
                       Ctl(Of Button)(f, "btnSave").PerformClick()
                   End Sub)
        End Try
        ' Colour: the theme chooser on the client list.
        Menu("ColourToolStripMenuItem")
        Assert.True(Ui.Run(Function() Ctl(Of GroupBox)(DefaultForm("frmAssesseeIndex"), "grpThemes").Visible))
    End Sub
End Class
