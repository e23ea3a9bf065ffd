' Job 2 (15CB): the accountant's certificate from the Other TDS Form menu: filled, saved, listed
' among the saved certificates, written as XML and read back from that XML.
Public Class Form15CBTests
    <Fact>
    Public Sub Certificate_IsSavedWrittenAsXmlAndImported()
        Dim no = TheAssessee()
        Dim f = OpenByMenu("Form15CBNewToolStripMenuItem10_Click", "frmForm15CBNew")
        Dim remitter = "REMITTER " & (DateTime.Now.Ticks Mod 100000).ToString()
        Dim xml = Path.Combine(Path.GetTempPath(), "h7-15CB-" & DateTime.Now.Ticks & ".xml")
        Ui.Run(Sub()
                   Press(f, "btnNew")
                   SetText(f, "txtRemitterName", remitter)
                   SetText(f, "txtPANTAN", "ABCPR1234K")
                   SetText(f, "txtBeneficiaryName", "Overseas Beneficiary")
                   Press(f, "btnSave")
               End Sub)
        Assert.NotNull(Sql("Select AssesseeNo from TDS_Form15CBNew where AssesseeNo=" & no & " and RemitterName='" & remitter & "'"))
        ' The saved certificate is listed by beneficiary, remittance date and amount.
        Assert.True(Ui.Run(Function() Field(Of ComboBox)(f, "cboList").Text.StartsWith("Overseas Beneficiary |")), String.Join(" | ", Ui.Messages))
        AnswerFileDialog(xml)
        Ui.Run(Sub() Press(f, "btnGenerateXML"))
        Ui.Pump(500)
        Assert.True(File.Exists(xml), "no XML; messages: " & String.Join(" | ", Ui.Messages))
        Assert.Contains("<FORM15CB:NameRemitter>" & remitter & "</FORM15CB:NameRemitter>", File.ReadAllText(xml))
        Ui.Run(Sub() SetText(f, "txtRemitterName", ""))
        AnswerFileDialog(xml)
        Ui.Run(Sub() Press(f, "btnImportXML"))
        Ui.Pump(500)
        Assert.Equal(remitter, Ui.Run(Function() Field(Of Control)(f, "txtRemitterName").Text))
        Assert.DoesNotContain(Ui.Messages, Function(m) m.StartsWith("Error at"))
        File.Delete(xml)
        CloseForm("frmForm15CBNew")
    End Sub
End Class
