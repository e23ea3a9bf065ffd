' Reports from saved data: the consumed and balance challan report (main menu) sets against each
' challan of a saved 26Q quarter what its deductee rows used.
Public Class ReportTests
    <Fact>
    Public Sub ChallanReport_SetsWhatTheDeducteesUsedAgainstEachChallan()
        Dim no = NewAssessee()
        ' A saved 26Q quarter (the tables the return keeps per quarter): one challan of 10000 tax,
        ' deductee rows paid from it in the original and in a revised return.
        Dim challans = "TDS_Form26QChallan_2018_2019_Q2", deductees = "TDS_Form26QTDS_2018_2019_Q2"
        Sql("Create Table If Not Exists " & challans & " (AssesseeNo bigint, ReturnType varchar(20), SrNo int, TDS double, Interest double, Fees double, Other double, TotalTaxDeposited double, ModeOfDeposit varchar(5), BankBranchCodeReceiptNo varchar(10), ChallanDDOSNo varchar(10), DateOfChallan varchar(10), MinorHead varchar(5))")
        Sql("Create Table If Not Exists " & deductees & " (AssesseeNo bigint, ReturnType varchar(20), ChallanRowNo int, TotalTaxDeposited double)")
        Sql("Insert Into " & challans & " Values (" & no & ", 'Original', 1, 10000, 100, 0, 0, 10100, 'B', '0510001', '00017', '07/08/2018', '200')")
        Sql("Insert Into " & deductees & " Values (" & no & ", 'Original', 1, 6000), (" & no & ", 'Original', 1, 1500), (" & no & ", 'Revised', 1, 900)")
        Ui.Messages.Clear()
        Ui.Run(Sub() Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), "ConsumedAndBalanceChallanReportToolStripMenuItem").PerformClick())
        Dim f = OpenForm("frmChallanReport")
        Dim row = Ui.Run(Function()
                             Field(Of ComboBox)(f, "cboTY").Text = "2018-2019"
                             Field(Of ComboBox)(f, "cboReturnType").Text = "Original"
                             Field(Of ComboBox)(f, "cboQuater").Text = "Q2"
                             Field(Of ComboBox)(f, "cboForm").Text = "26Q"
                             Click(f, "btnViewData_Click")
                             Dim sheet = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprChallan_Sheet1")
                             Return {sheet.Cells(0, 8).Text, CStr(Val(sheet.Cells(0, 11).Value)), CStr(Val(sheet.Cells(0, 12).Value)), sheet.Rows(0).BackColor.Name}
                         End Function)
        ' Only the original return's rows count as used; a row with a balance is marked green.
        Assert.Equal({"00017", "7500", "2500", "LightGreen"}, row)
        Assert.Equal({"Data load successfully."}, Ui.Messages)
    End Sub
End Class

' The e-TDS report (main menu, Reports): the TDS summary of a saved 26Q quarter, one line per
' deductee and section with a total for each PAN; deleted rows are left out.
Public Class EtdsReportTests
    <Fact>
    Public Sub TdsSummary_GroupsTheSavedQuarterByDeductee()
        Dim no = NewAssessee()
        Dim fy = Ui.Run(Function() Field(Of ComboBox)(List(), "cboFY").Text)
        Dim deductees = "TDS_Form26QTDS_" & fy.Replace("-", "_") & "_Q1"
        Sql("Create Table If Not Exists " & deductees & " (AssesseeNo bigint, ReturnType varchar(20), UpdationMode varchar(10), DudecteePAN varchar(10), DudecteeName varchar(75), SectionCode varchar(10), AmountOfPayment double, TotalTaxDeducted double)")
        Sql("Insert Into " & deductees & " Values (" & no & ", 'Original', '', 'AAAPS1234S', 'SUPPLIER ONE', '94C', 50000, 500), (" & no & ", 'Original', '', 'AAAPS1234S', 'SUPPLIER ONE', '94C', 30000, 300), (" & no & ", 'Original', 'Delete', 'AAAPS1234S', 'SUPPLIER ONE', '94C', 9000, 90)")
        Ui.Messages.Clear()
        Ui.Run(Sub() Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), "ReportsToolStripMenuItem").PerformClick())
        Dim f = OpenForm("frmETDSReport")
        Dim report = Ui.Run(Function()
                                Field(Of FarPoint.Win.Spread.SheetView)(f, "sprStatus_Sheet1").Cells(2, 2).Value = True
                                Click(f, "btnGenerateTDSSummaryReport_Click")
                                Dim sheet = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprReport_Sheet1")
                                Return Enumerable.Range(0, sheet.RowCount).Select(Function(r) String.Join(",", Enumerable.Range(0, 9).Select(Function(c) sheet.Cells(r, c).Text))).ToArray()
                            End Function)
        Assert.True(Ui.Messages.Count = 0, String.Join(" | ", Ui.Messages))
        Assert.Equal("AAAPS1234S,SUPPLIER ONE,26Q,Q1,Original,94C,,80000.00,800.00", report(0))
        Assert.Contains(report, Function(r) r.Contains("Total") AndAlso r.EndsWith("80000.00,800.00"))
    End Sub
End Class
