' Reports from saved data: the consumed and balance challan report (main menu) sets against each
' challan of a 26Q quarter saved through its form what its deductee rows used.
Public Class ReportTests
    <Fact>
    Public Sub ChallanReport_SetsWhatTheDeducteesUsedAgainstEachChallan()
        Dim no = NewAssessee()
        Ui.Messages.Clear()
        Dim fy = Save26QQuarter()
        Assert.True(Ui.Messages.All(Function(m) m.StartsWith("You have not selected the section")), String.Join(" | ", Ui.Messages))
        Ui.Messages.Clear()
        Ui.Run(Sub() Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), "ConsumedAndBalanceChallanReportToolStripMenuItem").PerformClick())
        Dim f = OpenForm("frmChallanReport")
        Dim row = Ui.Run(Function()
                             Field(Of ComboBox)(f, "cboTY").Text = fy
                             Field(Of ComboBox)(f, "cboReturnType").Text = "Original"
                             Field(Of ComboBox)(f, "cboQuater").Text = "Q1"
                             Field(Of ComboBox)(f, "cboForm").Text = "26Q"
                             Click(f, "btnViewData_Click")
                             Dim sheet = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprChallan_Sheet1")
                             Return {sheet.Cells(0, 8).Text, CStr(Val(sheet.Cells(0, 11).Value)), CStr(Val(sheet.Cells(0, 12).Value)), sheet.Rows(0).BackColor.Name}
                         End Function)
        ' The deductee rows tagged to the challan count as used; a challan with a balance is marked green.
        Assert.Equal({"00017", "7500", "2500", "LightGreen"}, row)
        Assert.Equal({"Data load successfully."}, Ui.Messages)
    End Sub
End Class

' The e-TDS report (main menu, Reports): the TDS summary of a 26Q quarter saved through its form,
' one line per deductee and section with a total for each PAN.
Public Class EtdsReportTests
    <Fact>
    Public Sub TdsSummary_GroupsTheSavedQuarterByDeductee()
        Dim no = NewAssessee()
        Save26QQuarter()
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
        Assert.Equal("AAAPS1234S,SUPPLIER ONE,26Q,Q1,Original,194C,,80000.00,7500.00", report(0))
        Assert.Contains(report, Function(r) r.Contains("Total") AndAlso r.EndsWith("80000.00,7500.00"))
    End Sub

    ' The assessee report lists each assessee with the person responsible saved in the client list.
    <Fact>
    Public Sub AssesseeReport_ShowsThePersonResponsible()
        Dim no = NewAssessee()
        Dim pr = "PR " & (DateTime.Now.Ticks Mod 100000).ToString()
        Ui.Run(Sub()
                   Click(List(), "btnModify_Click")
                   Field(Of Control)(List(), "txtPRNAme").Text = pr
                   Click(List(), "btnSave_Click")
               End Sub)
        Ui.Run(Sub() Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), "ReportsToolStripMenuItem").PerformClick())
        Dim f = OpenForm("frmETDSReport")
        Dim shown = Ui.Run(Function()
                               Field(Of RadioButton)(f, "radAssesseeReport").Checked = False
                               Field(Of RadioButton)(f, "radAssesseeReport").Checked = True
                               Dim sheet = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprAssesseeReport_Sheet1")
                               Return Enumerable.Range(0, sheet.RowCount).Where(Function(r) sheet.Cells(r, 33).Text = no).Select(Function(r) sheet.Cells(r, 31).Text).ToArray()
                           End Function)
        Assert.Equal({pr}, shown)
    End Sub
End Class

' The client list marks each quarter whose return holds challans: the 26Q first quarter once it is
' saved through its form.
Public Class ReturnStatusTests
    <Fact>
    Public Sub ClientList_TicksTheSavedQuarter()
        NewAssessee()
        Assert.Equal("", Ui.Run(Function() Field(Of Control)(List(), "lbl26Q1").Text))
        Save26QQuarter()
        Dim ticks = Ui.Run(Function()
                               Click(List(), "lstList_Click")
                               Return {Field(Of Control)(List(), "lbl26Q1").Text, Field(Of Control)(List(), "lbl26Q1R").Text, Field(Of Control)(List(), "lbl26Q2").Text}
                           End Function)
        Assert.Equal({"ü", "", ""}, ticks)
    End Sub
End Class
