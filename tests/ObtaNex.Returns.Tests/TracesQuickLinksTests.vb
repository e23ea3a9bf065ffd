' TDS CPC quick links (main menu): the TRACES login details of a quarter - its challan and the PANs
' and amounts paid from it - taken from the 26Q return as its form saved it.
Public Class TracesQuickLinksTests
    <Fact>
    Public Sub LoginDetailsShowTheChallanAndDeducteesOfTheSaved26Q()
        NewAssessee()
        Dim fy = Save26QQuarter()
        Ui.Messages.Clear()
        Ui.Run(Sub() Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), "TDSCPCQuickLinksToolStripMenuItem").PerformClick())
        Dim f = OpenForm("frmTDSCPCQuickLinks")
        ' The year is typed (the form's list stops at 2018-2019); then the quarter and form are chosen.
        Dim shown = Ui.Run(Function()
                               Field(Of ComboBox)(f, "cboFY").Text = fy
                               Field(Of ComboBox)(f, "cboQuarter").Text = "Q1"
                               Field(Of ComboBox)(f, "cboFormType").Text = "26Q"
                               Dim boxes = {"txtBSRCode", "mskDateOFDeposit", "txtChallanNo", "txtChallanAmount", "txtPAN1", "txtAmount1", "txtPAN2", "txtAmount2", "txtPAN3"}
                               Dim texts = boxes.Select(Function(n) Field(Of Control)(f, n).Text).ToArray()
                               f.Close()
                               Return texts
                           End Function)
        Assert.True(Ui.Messages.Count = 0, String.Join(" | ", Ui.Messages))
        ' The deposit date as the form writes it (dd/MM/yyyy in the program's culture).
        Dim deposited = Ui.Run(Function() New Date(CInt(fy.Substring(0, 4)), 7, 7).ToString("dd/MM/yyyy"))
        Assert.Equal({"0510001", deposited, "00017", "10000.00", "AAAPS1234S", "6000.00", "AAAPS1234S", "1500.00", ""}, shown)
    End Sub
End Class
