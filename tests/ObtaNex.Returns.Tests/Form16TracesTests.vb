' Form 16 from TRACES (main menu): Part A read from the TRACES text file (as unzipped from the
' download), then Part B filled for the employee from the year's saved 24Q salary annexure.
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
        ' The year's 24Q salary annexure (the return's own table) for that employee.
        Dim salary = "TDS_Form24QSalaryNew_" & fy.Replace("-", "_")
        Dim amounts = {"SalaryA", "SalaryB", "SalaryC", "Allow10", "CommutedPension10of10A", "Gratuity10of10", "HRA10of13A", "LeaveEncashment10Of10AA", "TravelConcession10Of5", "OtherSection10Exempt",
                       "Ded16ia", "Ded16ii", "Ded16iii", "TotalDed16", "IncomeChargeableSalary", "HousePropertyIncome", "OtherIncome", "GrossIncome", "Ded80CCEAdmissible", "TotalDedVIA",
                       "TotalTaxableIncome", "IncomeTax", "Rebate87A", "Surcharge", "EduCess", "Relief89", "NetTaxPayable", "PrevEmplrTaxableIncome", "PrevEmplrTDS"}
        Sql("Create Table If Not Exists " & salary & " (AssesseeNo bigint, ReturnType varchar(20), UpdationMode varchar(10), SrNo int, EmployeeName varchar(75), PAN varchar(10), " &
            String.Join(", ", amounts.Select(Function(a) a & " double")) & ")")
        Sql("Insert Into " & salary & " (AssesseeNo, ReturnType, SrNo, EmployeeName, PAN, SalaryA, TotalDed16, Ded16ia, IncomeChargeableSalary, GrossIncome, TotalTaxableIncome, IncomeTax, NetTaxPayable) " &
            "Values (" & no & ", 'Original', 1, 'EMPLOYEE ONE', 'AAAPE1234E', 900000, 50000, 50000, 850000, 850000, 850000, 57500, 59800)")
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
    End Sub
End Class
