' Form 15CC: the authorised dealer's quarterly statement from the Other TDS Form menu: filled
' from the assessee, validated, saved, written as XML and read back from that XML.
Public Class Form15CCTests
    <Fact>
    Public Sub Statement_IsSavedWrittenAsXmlAndImported()
        Dim no = TheAssessee()
        Dim f = OpenByMenu("ToolStripMenuItem7_Click_2", "frmForm15CC")
        Dim xml = Path.Combine(Path.GetTempPath(), "test-15CC-" & DateTime.Now.Ticks & ".xml")
        Dim pan = Ui.Run(Function() Field(Of Control)(f, "txtPAN").Text)
        Assert.False(String.IsNullOrEmpty(pan), "PAN not filled from the assessee")
        Ui.Run(Sub()
                   SetText(f, "txtVerifiedName", "Dealer Verifier")
                   SetText(f, "txtDate", DateTime.Today.ToString("dd/MM/yyyy"))
                   ' The rest of what validation asks for: one remittance, the verifier, the address.
                   For Each pair In {"txtVerificationPAN=ABCPV1234K", "txtFatherinfo=Father Verifier", "txtDesignation=Manager",
                                     "txtPlace=Pune", "txtflat=1", "txtArea=Camp", "txtCity=Pune", "txtpin=411001"}
                       SetText(f, pair.Split("="c)(0), pair.Split("="c)(1))
                   Next
                   Dim row = {"Remitter One", "Yes", "ABCPR1234K", "Remittee One", "", "1000", DateTime.Today.ToString("dd/MM/yyyy"), "GERMANY-49", "S1099", "123456789012345"}
                   For c = 0 To 9
                       Field(Of FarPoint.Win.Spread.SheetView)(f, "sprChallan_Sheet1").Cells(0, c).Text = row(c)
                   Next
                   Dim st = Field(Of ComboBox)(f, "cboState")
                   st.SelectedIndex = st.Items.IndexOf("19-Maharashtra")
                   Dim co = Field(Of ComboBox)(f, "cboCountry")
                   co.SelectedIndex = co.Items.IndexOf("91-INDIA")
                   Click(f, "btnValidateData_Click")
                   Click(f, "btnSave_Click")
               End Sub)
        Assert.Contains("Validate Successfully", Ui.Messages)
        Assert.Equal(pan, CStr(Sql("Select PAN from TDS_Form15CC where AssesseeNo=" & no)))
        AnswerFileDialog(xml)
        Ui.Run(Sub() Click(f, "btnGenerateXML_Click"))
        Ui.Pump(500)
        Assert.True(File.Exists(xml), "no XML; messages: " & String.Join(" | ", Ui.Messages))
        Assert.Contains("<F15CC:AuthDealerPAN>" & pan & "</F15CC:AuthDealerPAN>", File.ReadAllText(xml))
        Ui.Run(Sub()
                   SetText(f, "txtVerifiedName", "")
                   Field(Of ComboBox)(f, "cboState").SelectedIndex = -1
               End Sub)
        AnswerFileDialog(xml)
        Ui.Run(Sub() Click(f, "btnImportXML_Click"))
        Ui.Pump(500)
        Assert.Equal("Dealer Verifier", Ui.Run(Function() Field(Of Control)(f, "txtVerifiedName").Text))
        Assert.Equal("19-Maharashtra", Ui.Run(Function() Field(Of ComboBox)(f, "cboState").SelectedItem))
        Assert.DoesNotContain(Ui.Messages, Function(m) m.StartsWith("Error"))
        File.Delete(xml)
        CloseForm("frmForm15CC")
    End Sub

    ' On a new database (the form makes its table when it opens) a remittee's full name is kept.
    <Fact>
    Public Sub RemitteeName_IsKeptInFullTheFirstTime()
        Dim no = TheAssessee()
        Sql("Drop Table If Exists TDS_Form15CCDetails")
        Dim f = OpenByMenu("ToolStripMenuItem7_Click_2", "frmForm15CC")
        Ui.Run(Sub()
                   Dim row = {"Remitter One", "Yes", "ABCPR1234K", "Remittee With A Long Name", "", "1000"}
                   For c = 0 To 5
                       Field(Of FarPoint.Win.Spread.SheetView)(f, "sprChallan_Sheet1").Cells(0, c).Text = row(c)
                   Next
                   Click(f, "btnSave_Click")
               End Sub)
        Assert.Equal("Remittee With A Long Name", CStr(Sql("Select RemitteeName from TDS_Form15CCDetails where AssesseeNo=" & no)))
        CloseForm("frmForm15CC")
    End Sub
End Class
