' Form 16 from TRACES (FY 2018-19 on): a certificate whose tax came in two payments (two certificate
' lines of the TRACES text file, each with its own receipt) carries the total of both.
Public Class Form16TracesTotalTests
    <Fact>
    Public Sub Form16Traces_CertificateTotalAddsEveryPayment()
        Dim no = NewAssessee()
        Dim fy = Ui.Run(Function() Field(Of ComboBox)(List(), "cboFY").Text)
        ' The assessment year is one past the financial year's first four digits, so "2024-2025"
        ' gives "2025", used in the header, the deposit dates and the signing date.
        Dim ay = CStr(CInt(fy.Substring(0, 4)) + 1)
        ' Empty strings keep each header value at its caret-separated position.
        Dim header = {"FH", "", "", "ACME EMPLOYER", "1 MAIN ROAD", "", "", "", "", "MAHARASHTRA", "411001", "", "", "AAACA1234A", "PNEA12345A", ay, "", "QRCPT0001",
                      "CIT (TDS)", "", "", "", "", "", "PUNE", "411001", "", "", "15/06/" & ay}
        Dim trailer = {"FT", "1.0", "R SIGNER", "S SIGNER", "DIRECTOR", "PUNE"}
        ' Each SP line repeats its tax in three fields, and both lines name certificate
        ' TRACESTOTAL1, so they belong to one certificate.
        Dim payment = Function(tax As String, receipt As String, quarter As String) String.Join("^",
                          {"SP", "AAAPE1234E", "EMPLOYEE ONE", "2 SIDE ROAD", "", "", "", "", "90000", "", "", "F", tax, tax, "", receipt, "", "", "", "", "", "",
                           tax, "0510001", "00017", ay & "-01-07", "F", "", "", "", "TRACESTOTAL1", quarter})
        Dim text = Path.Combine(Path.GetTempPath(), "h6tracestotal-" & no & ".txt")
        File.WriteAllLines(text, {String.Join("^", header), String.Join("^", trailer), payment("4500", "QRCPT0003", "5"), payment("4800", "QRCPT0004", "6")})
        Ui.Messages.Clear()
        Ui.Run(Sub() Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), "Form16TRACESFY1819ToolStripMenuItem").PerformClick())
        Dim f = OpenForm("frmForm16TRACESFY1819")
        Dim before = Ui.DialogHandler
        ' The file dialog is answered with the temporary file; the previous handler is restored in
        ' Finally.
        Ui.DialogHandler = Function(d As Form) AnswerFileDialog(d, text, "Open") OrElse before(d)
        Try
            Ui.Run(Sub() Click(f, "btnImportFile_Click"))
        Finally
            Ui.DialogHandler = before
            File.Delete(text)
            Ui.Run(Sub() f.Close())
        End Try
        Assert.Equal({"Certificated Imported Successfully from the file"}, Ui.Messages)
        ' The expected total is 4500 + 4800 = 9300.
        Assert.Equal(9300.0, CDbl(Sql("Select TotalTDSDeducted From TDS_TRACES_Certificate_Info_16 Where AssesseeNo=" & no & " And CertificateNo='TRACESTOTAL1'")))
    End Sub
End Class
