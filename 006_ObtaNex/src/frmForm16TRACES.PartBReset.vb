' Resets the Part B salary, deduction, income and tax section of the form by blanking its text
' boxes and emptying its four spread grids.
Partial Public Class frmForm16TRACES
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes empty text rather than zero, so every Part B field shows blank afterwards; a field
    ''' added to Part B stays filled after a reset unless it gets its own line here.
    ''' </summary>
    Private Sub ClearPartB()
        txtSalaryA.Text = ""
        txtSalaryB.Text = ""
        txtSalaryC.Text = ""
        txtTotalGrossSalary.Text = ""

        txtTaxablePreviousEmployer.Text = ""
        txtTotalSalAfterDeduction.Text = ""

        ' The range runs from the top-left cell across the sheet's full row and column counts, so
        ' every entry is cleared but the rows stay.
        sprSection10_Sheet1.ClearRange(0, 0, sprSection10_Sheet1.RowCount, sprSection10_Sheet1.ColumnCount, True)
        txtDeduction10.Text = ""
        txtSalaryAfterDeduction10.Text = ""

        txtEntertainmentAllowance.Text = ""
        txtProfTax.Text = ""
        txtTotal16Deduction.Text = ""
        txtIncomeChargeableToSalary.Text = ""

        sprOtherIncome_Sheet1.ClearRange(0, 0, sprOtherIncome_Sheet1.RowCount, sprOtherIncome_Sheet1.ColumnCount, True)
        txtTotalOtherIncome.Text = ""
        txtGrossTotalIncome.Text = ""

        sprInvestment_Sheet1.ClearRange(0, 0, sprInvestment_Sheet1.RowCount, sprInvestment_Sheet1.ColumnCount, True)
        txtGross80CCE.Text = ""
        txtDeductible80CCE.Text = ""
        sprDeduction_Sheet1.ClearRange(0, 0, sprDeduction_Sheet1.RowCount, sprDeduction_Sheet1.ColumnCount, True)
        txtOtherChapVIA.Text = ""
        txtAgrDed.Text = ""
        txtTotIncome.Text = ""

        txtTaxOn11.Text = ""
        txtRebate87A.Text = ""
        txtTaxAfterRebate.Text = ""
        txtSurcharge.Text = ""
        txtEC.Text = ""
        txtTaxPayble.Text = ""
        txtRelief.Text = ""
        txtTaxAfterRelief.Text = ""
        txtTaxDeductedCurrEmployer.Text = ""
        txtTDSPrevEmployer.Text = ""
        txtTotalTaxDeducted.Text = ""
        txtTaxPayableOrRefund.Text = ""

        ' Standard deduction is cleared last, apart from the salary fields above, but belongs to
        ' the same reset.
        txtStandardDeduction.Text = ""
    End Sub


End Class
