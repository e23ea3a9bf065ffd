' Form 16 TRACES, older screen: a payment line carrying both the book-entry (Annexure I) details and
' the challan (Annexure II) tax deposited keeps the certificate number on its Annexure I row.
Public Class Form16TracesAnnexureTests
    <Fact>
    Public Sub Form16TracesOld_BookEntryRowKeepsTheCertificateNo()
        Dim no = NewAssessee()
        Dim fy = Ui.Run(Function() Field(Of ComboBox)(List(), "cboFY").Text)
        Dim ay = CStr(CInt(fy.Substring(0, 4)) + 1)
        Dim text = Path.Combine(Path.GetTempPath(), "h6tracesbin-" & no & ".txt")
        File.WriteAllLines(text, {
            String.Join("^", {"FH", "", "", "ACME EMPLOYER", "1 MAIN ROAD", "", "", "", "", "MAHARASHTRA", "411001", "", "", "AAACA1234A", "PNEA12345A", ay, "", "QRCPT0001",
                              "CIT (TDS)", "", "", "", "", "", "PUNE", "411001", "", "", "15/06/" & ay}),
            String.Join("^", {"FT", "1.0", "R SIGNER", "S SIGNER", "DIRECTOR", "PUNE"}),
            String.Join("^", {"SP", "AAAPE1234E", "EMPLOYEE ONE", "2 SIDE ROAD", "", "", "", "", "90000", "", "", "F", "4500", "4500", "", "QRCPT0004",
                              "", "4500", "24G0001", "00012", ay & "-01-07", "F", "4500", "0510001", "00017", ay & "-01-07", "F", "", "", "", "TRACESBIN1", "6"})})
        Ui.Run(Sub() Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), "Form16TRACESToolStripMenuItem").PerformClick())
        Dim f = OpenForm("frmForm16TRACES")
        Dim before = Ui.DialogHandler
        Ui.DialogHandler = Function(d As Form) AnswerFileDialog(d, text, "Open") OrElse before(d)
        Ui.Messages.Clear()
        Try
            Ui.Run(Sub() Click(f, "btnImportFile_Click"))
        Finally
            Ui.DialogHandler = before
            File.Delete(text)
            Ui.Run(Sub() f.Close())
        End Try
        Assert.Contains("Certificated Imported Successfully from the file", Ui.Messages)
        Assert.Equal("TRACESBIN1|4500", CStr(Sql("Select Concat(CertificateNo, '|', TaxDeposited) From TDS_TRACES_AnnexureI_BIN_Details_16 Where AssesseeNo=" & no)))
    End Sub
End Class
