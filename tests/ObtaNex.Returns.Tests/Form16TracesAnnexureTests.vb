' Form 16 TRACES: on the older screen a payment line carrying both the book-entry (Annexure I) details
' and the challan (Annexure II) tax deposited keeps the certificate number on its Annexure I row; on
' the FY 2018-19 screen Part B fills from an annual salary computation holding two salary rows of the
' employee.
Public Class Form16TracesAnnexureTests
    <Fact>
    Public Sub Form16TracesOld_BookEntryRowKeepsTheCertificateNo()
        Dim no = NewAssessee()
        Dim fy = Ui.Run(Function() Field(Of ComboBox)(List(), "cboFY").Text)
        Dim ay = CStr(CInt(fy.Substring(0, 4)) + 1)
        Dim text = TracesFile(no, fy, "TRACESBIN1",
            String.Join("^", {"SP", "AAAPE1234E", "EMPLOYEE ONE", "2 SIDE ROAD", "", "", "", "", "90000", "", "", "F", "4500", "4500", "", "QRCPT0004",
                              "", "4500", "24G0001", "00012", ay & "-01-07", "F", "4500", "0510001", "00017", ay & "-01-07", "F", "", "", "", "TRACESBIN1", "6"}))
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

    <Fact>
    Public Sub Form16Traces_PartBFilledFromComputationWithTwoSalaryRows()
        Dim no = NewAssessee()
        Dim fy = SaveSalaryYear(59800)
        ' A second salary row of the same employee, saved in the annual salary computation (F12).
        SaveAnnualRow(fy, 300000)
        Dim text = TracesFile(no, fy, "TRACESTWO1")
        Ui.Run(Sub() Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), "Form16TRACESFY1819ToolStripMenuItem").PerformClick())
        Dim f = OpenForm("frmForm16TRACESFY1819")
        Dim before = Ui.DialogHandler
        Ui.DialogHandler = Function(d As Form) AnswerFileDialog(d, text, "Open") OrElse before(d)
        Try
            Ui.Run(Sub() Click(f, "btnImportFile_Click"))
        Finally
            Ui.DialogHandler = before
            File.Delete(text)
        End Try
        Ui.Messages.Clear()
        Ui.Run(Sub()
                   Field(Of ComboBox)(f, "cboCertificateList").SelectedIndex = 0
                   Field(Of CheckBox)(f, "chkFillFromComputation").Checked = True
                   Click(f, "btnFillPartBSelected_Click")
                   f.Close()
               End Sub)
        Assert.Equal({"Part B Filled Successfully for selected employee (provided PAN is Valid)"}, Ui.Messages)
        Assert.Equal("900000", CStr(Sql("Select SalaryA From TDS_TRACES_Form_16New_PartB Where AssesseeNo=" & no & " And CertificateNo='TRACESTWO1'")))
    End Sub
End Class
