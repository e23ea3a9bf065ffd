' Form 12BA (perquisites statement, bulk): the employees of the annual salary computation saved
' through Form 138's Q4 salary annexure are filled in, saved, and previewed through the report,
' which exports to PDF.
Public Class Form12BATests
    Const Annual As String = "TDS_AnnualSalaryTDSTransactionNew_2026_2027"

    <Fact>
    Public Sub Statement_FilledFromComputationAndPreviewed()
        Dim no = Steps.Selected()
        Sql("Delete From " & Annual & " Where AssesseeNo=" & no)
        ' The employee's year saved through Form 138's Q4 salary annexure, with designation,
        ' perquisites and the tax the employer deducted.
        Dim annexure = SalaryReturns.Annexure("EMPLOYEE TWO", "AAAPT1234T", 600000)
        Ui.Run(Sub()
                   Dim sheet = Field(Of FarPoint.Win.Spread.SheetView)(annexure, "sprEntry_Sheet1")
                   sheet.Cells(3, 1).Value = "MANAGER"
                   sheet.Cells(7, 1).Value = 25000
                   sheet.Cells(4, 5).Value = 12000
                   Ctl(Of Button)(annexure, "btnF5").PerformClick()
               End Sub)
        Deductor.CloseChildren()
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

    ' Filled from Form 138(24Q) Q4: the employee's year as its salary annexure saved it.
    <Fact>
    Public Sub Statement_FilledFrom24Q()
        Dim no = Steps.Selected()
        Sql("Delete From " & Annual & " Where AssesseeNo=" & no)
        Dim annexure = SalaryReturns.Annexure("EMPLOYEE FOUR", "AAAPF1234F", 480000)
        Ui.Run(Sub()
                   Field(Of FarPoint.Win.Spread.SheetView)(annexure, "sprEntry_Sheet1").Cells(4, 5).Value = 9000
                   Ctl(Of Button)(annexure, "btnF5").PerformClick()
               End Sub)
        Deductor.CloseChildren()
        Ui.Messages.Clear()
        Ui.Run(Sub()
                   Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), "Form12BAToolStripMenuItem").PerformClick()
                   Ctl(Of Button)(Deductor.Child("frmForm123_12BABulk"), "btnFillForm").PerformClick()
               End Sub)
        Assert.Equal({"This will delete the Table and its related details before filling. DO you want to continue?", "Data Imported Successfully from 24Q"}, Ui.Messages)
        Assert.Equal("480000|9000", CStr(Sql("Select Concat(IncomeSalary, '|', TDSSalary) From TDS_Form123_12BABulkMaster Where AssesseeNo=" & no & " And PAN='AAAPF1234F'")))
        Deductor.CloseChildren()
    End Sub
End Class
