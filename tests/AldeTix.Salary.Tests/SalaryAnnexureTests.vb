' Form 138 in quarter 4: the salary annexure (annual salary computation) opens from the return,
' works out the employee's tax and saves the computation.
Public Class SalaryAnnexureTests
    ''' <summary>
    ''' The annual computation table for 2026-2027, which the tests clear and query by AssesseeNo.
    ''' </summary>
    Private Const Table As String = "TDS_AnnualSalaryTDSTransactionNew_2026_2027"

    <Fact>
    Public Sub AnnualComputation_IsWorkedOutAndSaved()
        Dim no = Deductor.Selected()
        Try
            Sql("Delete From " & Table & " Where AssesseeNo=" & no)
        Catch
        End Try
        Ui.Messages.Clear()
        ' SalaryReturns.Annexure opens the annexure for this employee, PAN and salary of 1500000,
        ' and returns the form.
        Dim f = SalaryReturns.Annexure("EMPLOYEE TWO", "AAAPE2345E", 1500000)
        Dim figures = Ui.Run(Function()
                                 Dim sheet = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprEntry_Sheet1")
                                 ' The figures are read before F5, so the save's effect on the
                                 ' sheet does not enter the comparison.
                                 Dim result = {sheet.Cells(3, 3).Value, sheet.Cells(13, 3).Value, sheet.Cells(14, 3).Value, sheet.Cells(1, 5).Value, sheet.Cells(3, 5).Value}.Select(Function(v) CDbl(v)).ToArray()
                                 Ctl(Of Button)(f, "btnF5").PerformClick()
                                 Return result
                             End Function)
        ' 1500000 − 75000 = 1425000 income, tax 93750, cess 3750 (4% of the tax), total 93750 +
        ' 3750 = 97500.
        Assert.Equal({75000.0, 1425000.0, 93750.0, 3750.0, 97500.0}, figures)
        ' The stored TaxOnIncome must equal the tax the sheet showed in (14,3).
        Assert.Equal("93750", CStr(Sql("Select TaxOnIncome From " & Table & " Where AssesseeNo=" & no & " And EmployeeName='EMPLOYEE TWO'")))
        Assert.Empty(Ui.Messages)
        Deductor.CloseChildren()
    End Sub

    ' The rebate u/s 87A takes away the tax on income up to 12 lakh, with marginal relief just
    ' above it; without a PAN the tax is at least 20% of the income.
    <Theory>
    <InlineData("AAAPE2345E", 1275000, 60000, 60000, 0, 0)>
    <InlineData("AAAPE2345E", 1285000, 61500, 51500, 400, 10400)>
    <InlineData("", 1275000, 240000, 0, 0, 240000)>
    Public Sub Tax_FollowsRebateAndPanRules(pan As String, salary As Double, tax As Double, rebate As Double, cess As Double, total As Double)
        Deductor.Selected()
        Ui.Messages.Clear()
        Dim figures = Ui.Run(Function()
                                 ' lbl24Q4 opens Form 138 for quarter 4, and its btnSalaryAnnexure
                                 ' opens frmAnnualSalaryComputationFY1819New.
                                 Click(Ctl(Of Label)(DefaultForm("frmAssesseeIndex"), "lbl24Q4"))
                                 Ctl(Of Button)(Child("frm138_SalaryTDSComputation"), "btnSalaryAnnexure").PerformClick()
                                 Dim sheet = Field(Of FarPoint.Win.Spread.SheetView)(Child("frmAnnualSalaryComputationFY1819New"), "sprEntry_Sheet1")
                                 sheet.Cells(0, 1).Value = "EMPLOYEE THREE"
                                 sheet.Cells(1, 1).Value = "G-Other"
                                 sheet.Cells(2, 1).Value = pan
                                 ' Only the worked-out figures are read and nothing is saved, so
                                 ' no table is cleared first.
                                 sheet.Cells(6, 1).Value = salary
                                 Return {sheet.Cells(14, 3).Value, sheet.Cells(15, 3).Value, sheet.Cells(1, 5).Value, sheet.Cells(3, 5).Value}.Select(Function(v) CDbl(v)).ToArray()
                             End Function)
        ' 1275000 − 75000 = 1200000, and its tax of 60000 is fully rebated; 1285000 gives 1210000,
        ' tax 61500, and a rebate of 51500 leaves 10000 (the income above 12 lakh), plus cess 400
        ' = 10400; with no PAN, 20% of 1200000 = 240000, with no rebate and no cess.
        Assert.Equal({tax, rebate, cess, total}, figures)
        Assert.Empty(Ui.Messages)
        Deductor.CloseChildren()
    End Sub

    ' Without a PAN the tax is at least 20% of the income, but under the old regime only above
    ' the exemption limit of the employee's category: 3 lakh for a senior, 5 lakh for a super
    ' senior citizen; below it the tax stays nil.
    <Theory>
    <InlineData("S-Senior Citizon", 330000)>
    <InlineData("O-Super Senior Citizen", 500000)>
    Public Sub TaxWithoutPan_StaysNilUpToTheSeniorExemptionLimit(category As String, salary As Double)
        Deductor.Selected()
        Ui.Messages.Clear()
        Dim figures = Ui.Run(Function()
                                 Click(Ctl(Of Label)(DefaultForm("frmAssesseeIndex"), "lbl24Q4"))
                                 Ctl(Of Button)(Child("frm138_SalaryTDSComputation"), "btnSalaryAnnexure").PerformClick()
                                 Dim f = Child("frmAnnualSalaryComputationFY1819New")
                                 ' The old regime is ticked before any value is typed, so every
                                 ' figure is worked out under it.
                                 Ctl(Of CheckBox)(f, "ChkOldRegime").Checked = True
                                 Dim sheet = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprEntry_Sheet1")
                                 sheet.Cells(0, 1).Value = "EMPLOYEE FIVE"
                                 ' The category is typed as the grid's own item spells it.
                                 sheet.Cells(1, 1).Value = category
                                 sheet.Cells(2, 1).Value = ""
                                 sheet.Cells(6, 1).Value = salary
                                 Return {sheet.Cells(13, 3).Value, sheet.Cells(14, 3).Value, sheet.Cells(3, 5).Value}.Select(Function(v) CDbl(v)).ToArray()
                             End Function)
        ' Income is the salary less 50000: 280000 is below 3 lakh and 450000 below 5 lakh, so the
        ' tax and the total stay 0.
        Assert.Equal({salary - 50000, 0.0, 0.0}, figures)
        Assert.Empty(Ui.Messages)
        Deductor.CloseChildren()
    End Sub

    ' The investment details (F8) list the saved employee; the 80CCE details entered for the
    ' employee are saved for the year.
    <Fact>
    Public Sub InvestmentDetails_AreSavedForTheEmployee()
        Dim no = Deductor.Selected()
        ' Both tables are cleared, so the saved employee and the single 80C detail belong to this
        ' test.
        Sql("Delete From " & Table & " Where AssesseeNo=" & no)
        Sql("Delete From TDS_AnnualInvestment80CCE Where AssesseeNo=" & no)
        Ui.Messages.Clear()
        Ui.Run(Sub()
                   Click(Ctl(Of Label)(DefaultForm("frmAssesseeIndex"), "lbl24Q4"))
                   Ctl(Of Button)(Child("frm138_SalaryTDSComputation"), "btnSalaryAnnexure").PerformClick()
                   Dim f = Child("frmAnnualSalaryComputationFY1819New")
                   Ctl(Of CheckBox)(f, "ChkOldRegime").Checked = True
                   Dim sheet = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprEntry_Sheet1")
                   sheet.Cells(0, 1).Value = "EMPLOYEE FOUR"
                   sheet.Cells(1, 1).Value = "G-Other"
                   sheet.Cells(2, 1).Value = "AAAPE4567E"
                   ' The period covers the whole year, April to March.
                   sheet.Cells(4, 1).Value = "01/04/2026"
                   sheet.Cells(5, 1).Value = "31/03/2027"
                   sheet.Cells(6, 1).Value = 1000000
                   sheet.Cells(10, 3).Value = 150000
                   ' F5 saves the employee before F8, so the investment details have the employee
                   ' to list.
                   Ctl(Of Button)(f, "btnF5").PerformClick()
                   Ctl(Of Button)(f, "btnF8").PerformClick()
                   Dim inv = DefaultForm("frmInvestmentDetails")
                   Dim summary = Field(Of FarPoint.Win.Spread.FpSpread)(inv, "sprDetailsSummary")
                   ' The non-public CellRect gives the rectangle of summary cell (0,8); a left
                   ' mouse-down 3 pixels inside it, raised through Control.OnMouseDown, opens that
                   ' cell's detail grid.
                   Dim rect = CType(summary.GetType().GetMethod("CellRect", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(summary, New Object() {0, 8}), Drawing.Rectangle)
                   GetType(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(summary, New Object() {New MouseEventArgs(MouseButtons.Left, 1, rect.X + 3, rect.Y + 3, 0)})
                   Dim details = Field(Of FarPoint.Win.Spread.SheetView)(inv, "sprInvestment_Sheet1")
                   details.Cells(0, 1).Value = "Life Insurance Premium"
                   details.Cells(0, 2).Value = "80C"
                   ' 150000 under 80C is what the query below reads back as DeductibleAmount.
                   details.Cells(0, 3).Value = 150000
                   Ctl(Of Button)(inv, "btnSaveInvestment").PerformClick()
                   inv.Close()
               End Sub)
        Assert.Empty(Ui.Messages)
        Assert.Equal("150000", CStr(Sql("Select DeductibleAmount From TDS_AnnualInvestment80CCE Where AssesseeNo=" & no & " And PAN='AAAPE4567E' And SectionID='80C'")))
        Deductor.CloseChildren()
    End Sub

    ' The other income of the annexure is broken up in the investment details (F8): a detail row
    ' deleted before the save no longer counts, so details that match the income are saved.
    <Fact>
    Public Sub OtherIncomeDetails_AreSavedAfterARowIsDeleted()
        Dim no = Deductor.Selected()
        Sql("Delete From " & Table & " Where AssesseeNo=" & no)
        Sql("Delete From TDS_TDSOtherSalDetailsComputation Where AssesseeNo=" & no)
        Ui.Messages.Clear()
        Dim f = SalaryReturns.Annexure("EMPLOYEE SIX", "AAAPE6789E", 1000000)
        Ui.Run(Sub()
                   ' Other income of 20000 is set in (8,3) before the save, and the details below
                   ' must add up to it.
                   Field(Of FarPoint.Win.Spread.SheetView)(f, "sprEntry_Sheet1").Cells(8, 3).Value = 20000
                   Ctl(Of Button)(f, "btnF5").PerformClick()
                   Ctl(Of Button)(f, "btnF8").PerformClick()
                   Dim inv = DefaultForm("frmInvestmentDetails")
                   Dim summary = Field(Of FarPoint.Win.Spread.FpSpread)(inv, "sprDetailsSummary")
                   ' Summary cell (0,6) opens the other-income breakup grid instead of the
                   ' investment grid.
                   Dim rect = CType(summary.GetType().GetMethod("CellRect", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(summary, New Object() {0, 6}), Drawing.Rectangle)
                   GetType(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(summary, New Object() {New MouseEventArgs(MouseButtons.Left, 1, rect.X + 3, rect.Y + 3, 0)})
                   Dim details = Field(Of FarPoint.Win.Spread.SheetView)(inv, "sprOtherBifurcation_Sheet1")
                   details.Cells(0, 1).Value = "Interest"
                   ' The two rows, 20000 and 5000, add up to 25000, more than the income; deleting
                   ' the second leaves 20000, which matches it.
                   details.Cells(0, 2).Value = 20000
                   details.Cells(1, 1).Value = "Dividend"
                   details.Cells(1, 2).Value = 5000
                   ' The active cell marks the Dividend row for the delete.
                   details.SetActiveCell(1, 1)
                   Field(Of ToolStripMenuItem)(inv, "DeleteRowToolStripMenuItem").PerformClick()
                   Ctl(Of Button)(inv, "btnOk10Other").PerformClick()
                   inv.Close()
               End Sub)
        ' The only message is the delete confirmation, so btnOk10Other raised no prompt about the
        ' details.
        Assert.Equal({"Do you want to delete the selected row?"}, Ui.Messages)
        ' The sum of 20000 shows that only the Interest row was saved under section Other.
        Assert.Equal("20000", CStr(Sql("Select Sum(Amount) From TDS_TDSOtherSalDetailsComputation Where AssesseeNo=" & no & " And PAN='AAAPE6789E' And Section='Other'")))
        Deductor.CloseChildren()
    End Sub
End Class
