' Form 12BA (perquisites statement, bulk): the employees of the saved annual salary computation
' are filled in, saved, and previewed through the report, which exports to PDF.
Public Class Form12BATests
    Const Annual As String = "TDS_AnnualSalaryTDSTransactionNew_2026_2027"

    <Fact>
    Public Sub Statement_FilledFromComputationAndPreviewed()
        Dim no = Steps.Selected()
        Sql("Delete From " & Annual & " Where AssesseeNo=" & no)
        Sql("Insert Into " & Annual & " (AssesseeNo, ReturnType, EmployeeName, PAN, SalaryAndAllow, Perquisites, ProfitInLieu, TDSCurrEmployer, Designation) Values (" &
            no & ", 'Original', 'EMPLOYEE TWO', 'AAAPT1234T', '600000', '25000', '0', '12000', 'MANAGER')")
        Ui.Messages.Clear()
        Dim master = Ui.Run(Function()
                                Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), "Form12BAToolStripMenuItem").PerformClick()
                                Dim f = Deductor.Child("frmForm123_12BABulk")
                                Ctl(Of Button)(f, "btnFillFromComputation").PerformClick()
                                Return SheetText(Field(Of FarPoint.Win.Spread.SheetView)(f, "sprPerquisitesMaster_Sheet1"))
                            End Function)
        Assert.True(master.Contains("EMPLOYEE TWO"), master & " | " & String.Join(" | ", Ui.Messages))
        Assert.Equal("12000", CStr(Sql("Select TDSSalary From TDS_Form123_12BABulkMaster Where AssesseeNo=" & no & " And PAN='AAAPT1234T'")))

        Ui.Run(Sub() Ctl(Of Button)(Deductor.Child("frmForm123_12BABulk"), "btnPreview").PerformClick())
        Dim text = PdfText(Steps.ExportPreview("form12ba"))
        Assert.True(text.Contains("EMPLOYEETWO"), text)
        Assert.True(text.Contains("MANAGER"), text)
        Deductor.CloseChildren()
    End Sub
End Class
