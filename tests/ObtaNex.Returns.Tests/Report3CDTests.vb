' The TDS report for 3CD (main menu) built from the computation: a 26Q deductee row saved through
' the quarter's form is summed under its section.
Public Class Report3CDTests
    ''' <summary>
    ''' The 26Q row here is typed in and saved with F5 alone, with no challan prepared for it, and
    ''' the 3CD report must still sum it from the computation.
    ''' </summary>
    <Fact>
    Public Sub FromComputation_SumsTheSavedDeducteeRowUnderItsSection()
        NewAssessee()
        Ui.Messages.Clear()
        Ui.Run(Sub() Click(List(), "lbl26Q1_Click"))
        Dim f = OpenForm("frmNonSalaryTDS")
        ' The first four characters of lblFY are the start year, so 15/05 of that year falls
        ' inside the first quarter; these dates are read day first under the en-IN culture that
        ' NewAssessee sets.
        Dim fy = Ui.Run(Function() Field(Of Control)(f, "lblFY").Text)
        Ui.Run(Sub()
                   Dim sheet = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprEntry_Sheet1")
                   sheet.Cells(2, 1).Value = "SUPPLIER ONE"
                   sheet.Cells(4, 5).Value = "AAAPS1234S"
                   sheet.Cells(0, 1).Value = "15/05/" & fy.Substring(0, 4)
                   sheet.Cells(1, 1).Value = "15/05/" & fy.Substring(0, 4)
                   sheet.Cells(3, 1).Value = "Payment of contractors and sub contractors u/s -194C"
                   sheet.Cells(4, 1).Value = 50000
                   sheet.Cells(3, 3).Value = 1000
                   Click(f, "btnF5_Click")
                   Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), "TDSReportFor3CDToolStripMenuItem7").PerformClick()
               End Sub)
        Dim report = OpenForm("frmTDSReportFor3CDMySQL")
        Dim rows = Ui.Run(Function()
                              Field(Of ComboBox)(report, "cboReportType").Text = "TDS/TCS Detail Report"
                              Field(Of ComboBox)(report, "cboGenerateFrom").SelectedIndex = 1
                              Field(Of CheckBox)(report, "chkInclude26QB").Checked = False
                              Click(report, "btnGenerateTDSSummaryReport_Click")
                              Dim sheet = Field(Of FarPoint.Win.Spread.SheetView)(report, "sprTDSReport_Sheet1")
                              ' Each grid row becomes "section,amount". Val turns an empty or
                              ' non-numeric cell into 0, so the single 194C row of 50000 gives
                              ' "194C,50000", and the 1000 tax is not compared.
                              Return Enumerable.Range(0, sheet.RowCount).Select(Function(r) sheet.Cells(r, 1).Text & "," & CStr(Val(sheet.Cells(r, 3).Value))).ToList()
                          End Function)
        ' Any message raised while saving or generating fails the test, and the failure shows all
        ' the messages joined.
        Assert.True(Ui.Messages.Count = 0, String.Join(" | ", Ui.Messages))
        Assert.Equal({"194C,50000"}, rows)
    End Sub
End Class
