' Readers of the 24Q salary year: the employee's year entered in the 24Q return (the fourth quarter
' and its annual salary computation) shows in Part B of the older Form 16 TRACES screen and in the
' Form 12BA statements filled from 24Q.
Public Class SalaryYearTests
    <Fact>
    Public Sub Form16TracesOld_PartBFilledFrom24Q()
        Dim no = NewAssessee()
        Dim text = TracesFile(no, EnterYear(), "TRACESOLD1")
        ' The older screen (main menu Form 16 TRACES): the TRACES file imported, Part B filled.
        Ui.Run(Sub() Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), "Form16TRACESToolStripMenuItem").PerformClick())
        Dim f = OpenForm("frmForm16TRACES")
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
                   Click(f, "btnFillPartBSelected_Click")
                   f.Close()
               End Sub)
        Assert.Equal({"Part B Filled Successfully for selected employee (provided PAN is Valid)"}, Ui.Messages)
        Assert.Equal("900000", CStr(Sql("Select SalaryA From TDS_TRACES_Form_16_PartB Where AssesseeNo=" & no & " And CertificateNo='TRACESOLD1'")))
    End Sub

    <Fact>
    Public Sub Form12BA_FilledFrom24Q()
        Dim no = NewAssessee()
        EnterYear()
        Ui.Messages.Clear()
        Ui.Run(Sub() Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), "Form12BAToolStripMenuItem").PerformClick())
        Dim f = OpenForm("frmForm123_12BABulk")
        Ui.Run(Sub()
                   Click(f, "btnFillForm_Click")
                   f.Close()
               End Sub)
        Assert.Equal({"This will delete the Table and its related details before filling. DO you want to continue?", "Data Imported Successfully from 24Q"}, Ui.Messages)
        Assert.Equal("900000", CStr(Sql("Select IncomeSalary From TDS_Form123_12BABulkMaster Where AssesseeNo=" & no & " And PAN='AAAPE1234E'")))
    End Sub

    ' EMPLOYEE ONE's year in the 24Q return: the fourth quarter (from the client list's Q4 label) and
    ' its annual salary computation (F12), saved with F5. Returns the year.
    ' The TRACES text file as unzipped from the download: header (deductor, AY), trailer
    ' (signatory), one certificate line per payment (employee, amounts, receipt, challan,
    ' certificate number, quarter). Returns its path.
    Friend Shared Function TracesFile(no As String, fy As String, certificate As String) As String
        Dim ay = CStr(CInt(fy.Substring(0, 4)) + 1)
        Dim text = Path.Combine(Path.GetTempPath(), "h6traces-" & certificate & "-" & no & ".txt")
        File.WriteAllLines(text, {
            String.Join("^", {"FH", "", "", "ACME EMPLOYER", "1 MAIN ROAD", "", "", "", "", "MAHARASHTRA", "411001", "", "", "AAACA1234A", "PNEA12345A", ay, "", "QRCPT0001",
                              "CIT (TDS)", "", "", "", "", "", "PUNE", "411001", "", "", "15/06/" & ay}),
            String.Join("^", {"FT", "1.0", "R SIGNER", "S SIGNER", "DIRECTOR", "PUNE"}),
            String.Join("^", {"SP", "AAAPE1234E", "EMPLOYEE ONE", "2 SIDE ROAD", "", "", "", "", "900000", "", "", "F", "59800", "59800", "", "QRCPT0004", "", "", "", "", "", "",
                              "59800", "0510001", "00017", ay & "-01-07", "F", "", "", "", certificate, "6"})})
        Return text
    End Function

    Friend Shared Function EnterYear() As String
        Dim fy = Ui.Run(Function() Field(Of ComboBox)(List(), "cboFY").Text)
        Dim q4 = SaveQuarter("lbl24Q4_Click", "frmSalaryTDSComputation", 59800,
                             Sub(sheet, year)
                                 sheet.Cells(2, 1).Value = "EMPLOYEE ONE"
                                 sheet.Cells(2, 5).Value = "AAAPE1234E"
                                 sheet.Cells(0, 1).Value = "15/01/" & year.Substring(5, 4)
                                 sheet.Cells(1, 1).Value = "15/01/" & year.Substring(5, 4)
                                 sheet.Cells(4, 1).Value = "192A"
                                 sheet.Cells(5, 1).Value = 900000
                                 sheet.Cells(2, 3).Value = 59800
                             End Sub)
        Ui.Run(Sub() Click(q4, "btnF12_Click"))
        Dim annual = OpenForm("frmAnnualSalaryComputationFY1819")
        Ui.Run(Sub()
                   Dim sheet = Field(Of FarPoint.Win.Spread.SheetView)(annual, "sprEntry_Sheet1")
                   sheet.Cells(0, 1).Value = "EMPLOYEE ONE"
                   sheet.Cells(1, 1).Value = "Others"
                   sheet.Cells(2, 1).Value = "AAAPE1234E"
                   sheet.Cells(4, 1).Value = "01/04/" & fy.Substring(0, 4)
                   sheet.Cells(5, 1).Value = "31/03/" & fy.Substring(5, 4)
                   sheet.Cells(6, 1).Value = 900000
                   Click(annual, "btnF5_Click")
               End Sub)
        Return fy
    End Function
End Class
