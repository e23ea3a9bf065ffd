' Form 16 from the software's data (main menu): certificates generated from a 24Q return saved through
' 006's forms (the fourth quarter's salary row and challan from the client list, its annual salary
' computation F12/F5), Part B from the computation, the tax and challan from the quarter, and previewed
' through the report stand-in.
Public Class Form16Tests
    <Fact>
    Public Sub Form16_GeneratedFromThe24QSalaryAnnexureAndPreviewed()
        Dim no = NewAssessee()
        Dim q4 = SaveQuarter("lbl24Q4_Click", "frmSalaryTDSComputation", 2500,
                             Sub(sheet, year)
                                 sheet.Cells(2, 1).Value = "EMPLOYEE ONE"
                                 sheet.Cells(2, 5).Value = "AAAPE1234E"
                                 sheet.Cells(0, 1).Value = "15/01/" & year.Substring(5, 4)
                                 sheet.Cells(1, 1).Value = "15/01/" & year.Substring(5, 4)
                                 sheet.Cells(4, 1).Value = "192A"
                                 sheet.Cells(5, 1).Value = 900000
                                 sheet.Cells(2, 3).Value = 2500
                             End Sub)
        Ui.Run(Sub() Click(q4, "btnF12_Click"))
        Dim annual = OpenForm("frmAnnualSalaryComputationFY1819")
        Dim fy = Ui.Run(Function() Field(Of Control)(annual, "lblFY").Text)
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
        Ui.Run(Sub() Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), "Form16FY1819ToolStripMenuItem7").PerformClick())
        Dim f = OpenForm("frmForm16")
        Ui.Run(Sub()
                   Field(Of RadioButton)(f, "rad24Q").Checked = True
                   Click(f, "btnGenerateCertificate_Click")
               End Sub)
        Assert.True(Ui.Messages.Contains("Certificate Generate Successfully"), String.Join(" | ", Ui.Messages))
        Assert.Equal("EMPLOYEE ONE", CStr(Sql("Select DeducteeName From TDS_TRACES_Certificate_Info_16 Where AssesseeNo=" & no & " And FormType='16-24Q'")))
        Assert.Equal("900000", CStr(Sql("Select TotalGrossSalary From TDS_TRACES_Form_16_PartB Where AssesseeNo=" & no & " And FormType='16-24Q'")))
        Assert.Equal("2500", CStr(Sql("Select TotalTDSDeposited From TDS_TRACES_Certificate_Info_16 Where AssesseeNo=" & no & " And FormType='16-24Q'")))
        Assert.Equal("0510001", CStr(Sql("Select BankBranchBSRCode From TDS_TRACES_AnnexureII_TDS_Details_16 Where AssesseeNo=" & no & " And FormType='16-24Q'")))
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
