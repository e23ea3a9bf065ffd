' Form 15CA: the remitter's declaration from the Other TDS Form menu: the part chosen (A to D,
' by the remittance's amount and taxability) brings up that part's rule.
Public Class Form15CATests
    <Fact>
    Public Sub Declaration_ShowsTheRuleOfThePartChosen()
        TheAssessee()
        Dim f = OpenByMenu("Form15CAToolStripMenuItem_Click", "frmForm15CANew")
        Dim note = Function(part As String) Ui.Run(Function()
                                                         Field(Of ComboBox)(f, "cboPart").Text = part
                                                         Return Field(Of Control)(f, "lblNote").Text
                                                     End Function)
        Assert.Contains("Form No. 15CB", note("Part-C"))
        Assert.Contains("not chargeable to tax", note("Part-D"))
        Assert.Contains("195(2)", note("Part-B"))
        CloseForm("frmForm15CANew")
    End Sub
End Class
