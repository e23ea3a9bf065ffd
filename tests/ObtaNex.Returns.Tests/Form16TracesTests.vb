' Form 16 from TRACES (main menu): Part A read from the TRACES text file (as unzipped from the
' download), then Part B filled for the employee from the 24Q return's annual salary computation.
Public Class Form16TracesTests
    <Fact>
    Public Sub Form16Traces_PartAImportedAndPartBFilledFrom24Q()
        Dim no = NewAssessee()
        Dim fy = Ui.Run(Function() Field(Of ComboBox)(List(), "cboFY").Text)
        Dim ay = CStr(CInt(fy.Substring(0, 4)) + 1)
        ' The TRACES file: header (deductor, AY), trailer (signatory), one certificate line per
        ' payment (employee, amounts, receipt, challan, certificate number, quarter).
        Dim header = {"FH", "", "", "ACME EMPLOYER", "1 MAIN ROAD", "", "", "", "", "MAHARASHTRA", "411001", "", "", "AAACA1234A", "PNEA12345A", ay, "", "QRCPT0001",
                      "CIT (TDS)", "", "", "", "", "", "PUNE", "411001", "", "", "15/06/" & ay}
        Dim trailer = {"FT", "1.0", "R SIGNER", "S SIGNER", "DIRECTOR", "PUNE"}
        Dim payment = {"SP", "AAAPE1234E", "EMPLOYEE ONE", "2 SIDE ROAD", "", "", "", "", "900000", "", "", "F", "59800", "59800", "", "QRCPT0004", "", "", "", "", "", "",
                       "59800", "0510001", "00017", ay & "-01-07", "F", "", "", "", "TRACESCERT1", "6"}
        Dim text = Path.Combine(Path.GetTempPath(), "h6traces-" & no & ".txt")
        File.WriteAllLines(text, {String.Join("^", header), String.Join("^", trailer), String.Join("^", payment)})
        ' The employee's salary for the year, entered in the 24Q return: the fourth quarter (from the
        ' client list's Q4 label) and its annual salary computation (F12), saved with F5.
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
        Ui.Messages.Clear()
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
        Assert.Equal({"Certificated Imported Successfully from the file"}, Ui.Messages)
        Assert.Equal("EMPLOYEE ONE", CStr(Sql("Select DeducteeName From TDS_TRACES_Certificate_Info_16 Where AssesseeNo=" & no & " And CertificateNo='TRACESCERT1'")))
        Ui.Messages.Clear()
        Ui.Run(Sub()
                   Dim list = Field(Of ComboBox)(f, "cboCertificateList")
                   list.SelectedIndex = 0
                   Click(f, "btnFillPartBSelected_Click")
               End Sub)
        Assert.Equal({"Part B Filled Successfully for selected employee (provided PAN is Valid)"}, Ui.Messages)
        Assert.Equal("900000", CStr(Sql("Select SalaryA From TDS_TRACES_Form_16New_PartB Where AssesseeNo=" & no & " And CertificateNo='TRACESCERT1'")))
        ' less the standard deduction the computation worked out
        Assert.Equal("850000", CStr(Sql("Select IncomeChargeableToSalary From TDS_TRACES_Form_16New_PartB Where AssesseeNo=" & no & " And CertificateNo='TRACESCERT1'")))
    End Sub
End Class
