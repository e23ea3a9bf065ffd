' Form 16 from the software's data (main menu): certificates generated from a saved 24Q fourth-quarter
' salary annexure, with Part B from its figures, and previewed through the report stand-in.
Public Class Form16Tests
    <Fact>
    Public Sub Form16_GeneratedFromThe24QSalaryAnnexureAndPreviewed()
        Dim no = NewAssessee()
        Dim fy = Ui.Run(Function() Field(Of ComboBox)(List(), "cboFY").Text)
        ' The year's 24Q salary annexure as the return keeps it: one employee for the whole year.
        Dim salary = "TDS_Form24QSalary_" & fy.Replace("-", "_")
        Dim amounts = {"SalaryA", "SalaryB", "SalaryC", "Allow10", "CurrEmplrTaxableIncome", "PrevEmplrTaxableIncome", "TotalSalary", "Ded16ia", "Ded16ii", "Ded16iii", "TotalDed16",
                       "IncomeChargeableSalary", "OtherIncome", "GrossIncome", "Ded80CCE", "Ded80CCG", "DedOtherVIA", "TotalDedVIA", "TotalTaxableIncome", "IncomeTaxAfterRebate",
                       "Rebate87A", "Surcharge", "EduCess", "Relief89", "NetTaxPayable", "PrevEmplrTDS", "TotalTDS"}
        Sql("Create Table If Not Exists " & salary & " (AssesseeNo bigint, ReturnType varchar(20), UpdationMode varchar(10), SrNo int, EmployeeName varchar(75), PAN varchar(10), DateFrom varchar(10), DateTo varchar(10), " &
            String.Join(", ", amounts.Select(Function(a) a & " double")) & ")")
        Sql("Insert Into " & salary & " (AssesseeNo, ReturnType, SrNo, EmployeeName, PAN, SalaryA, CurrEmplrTaxableIncome, TotalSalary, Ded16ia, TotalDed16, IncomeChargeableSalary, GrossIncome, TotalTaxableIncome, IncomeTaxAfterRebate, NetTaxPayable, TotalTDS) " &
            "Values (" & no & ", 'Original', 1, 'EMPLOYEE ONE', 'AAAPE1234E', 900000, 900000, 900000, 50000, 50000, 850000, 850000, 850000, 57500, 59800, 59800)")
        Ui.Messages.Clear()
        Ui.Run(Sub() Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), "Form16FY1819ToolStripMenuItem7").PerformClick())
        Dim f = OpenForm("frmForm16")
        Ui.Run(Sub()
                   Field(Of RadioButton)(f, "rad24Q").Checked = True
                   Click(f, "btnGenerateCertificate_Click")
               End Sub)
        Assert.True(Ui.Messages.Contains("Certificate Generate Successfully"), String.Join(" | ", Ui.Messages))
        Assert.Equal("EMPLOYEE ONE", CStr(Sql("Select DeducteeName From TDS_TRACES_Certificate_Info_16 Where AssesseeNo=" & no & " And FormType='16-24Q'")))
        Assert.Equal("900000", CStr(Sql("Select TotalGrossSalary From TDS_TRACES_Form_16_PartB Where AssesseeNo=" & no & " And FormType='16-24Q'")))
        Ui.Messages.Clear()
        Dim shown = Ui.Run(Function()
                               Click(f, "btnPreview_Click")
                               Return Field(Of Object)(DefaultForm("frmPreview"), "CrystalReportViewer1").ReportSource IsNot Nothing
                           End Function)
        Assert.True(shown)
        Assert.Empty(Ui.Messages)
        ' Exported to PDF from the preview (its Export button), the file named in the save dialog.
        Dim pdf = Path.Combine(Path.GetTempPath(), "h6form16-" & no & ".pdf")
        File.Delete(pdf)
        Dim before = Ui.DialogHandler
        Ui.DialogHandler = Function(d As Form) AnswerFileDialog(d, pdf, "Save") OrElse before(d)
        Try
            Ui.Run(Sub() Field(Of Object)(DefaultForm("frmPreview"), "CrystalReportViewer1").ExportReport())
        Finally
            Ui.DialogHandler = before
        End Try
        Assert.True(File.Exists(pdf), "no PDF")
        Assert.StartsWith("%PDF", File.ReadAllText(pdf))
        File.Delete(pdf)
    End Sub
End Class
