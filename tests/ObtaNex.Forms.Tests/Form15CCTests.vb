' Job 2 (15CC): the authorised dealer's quarterly statement from the Other TDS Form menu: filled
' from the assessee, saved, written as XML and read back from that XML.
Public Class Form15CCTests
    <Fact>
    Public Sub Statement_IsSavedWrittenAsXmlAndImported()
        Dim no = TheAssessee()
        Dim f = OpenByMenu("ToolStripMenuItem7_Click_2", "frmForm15CC")
        Dim xml = Path.Combine(Path.GetTempPath(), "h7-15CC-" & DateTime.Now.Ticks & ".xml")
        Dim pan = Ui.Run(Function() Field(Of Control)(f, "txtPAN").Text)
        Assert.False(String.IsNullOrEmpty(pan), "PAN not filled from the assessee")
        Ui.Run(Sub()
                   SetText(f, "txtVerifiedName", "Dealer Verifier")
                   SetText(f, "txtDate", DateTime.Today.ToString("dd/MM/yyyy"))
                   Click(f, "btnSave_Click")
               End Sub)
        Assert.Equal(pan, CStr(Sql("Select PAN from TDS_Form15CC where AssesseeNo=" & no)))
        AnswerFileDialog(xml)
        Ui.Run(Sub() Click(f, "btnGenerateXML_Click"))
        Ui.Pump(500)
        Assert.True(File.Exists(xml), "no XML; messages: " & String.Join(" | ", Ui.Messages))
        Assert.Contains("<F15CC:AuthDealerPAN>" & pan & "</F15CC:AuthDealerPAN>", File.ReadAllText(xml))
        Ui.Run(Sub() SetText(f, "txtVerifiedName", ""))
        AnswerFileDialog(xml)
        Ui.Run(Sub() Click(f, "btnImportXML_Click"))
        Ui.Pump(500)
        Assert.Equal("Dealer Verifier", Ui.Run(Function() Field(Of Control)(f, "txtVerifiedName").Text))
        Assert.DoesNotContain(Ui.Messages, Function(m) m.StartsWith("Error"))
        File.Delete(xml)
        CloseForm("frmForm15CC")
    End Sub
End Class
