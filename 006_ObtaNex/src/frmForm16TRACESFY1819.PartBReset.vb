' Resets Part B of this form by writing an empty string into each of its salary, deduction and tax
' text boxes and by clearing every cell of the section 10 and deduction grids. Nothing is
' recalculated or saved here; only controls on this form are touched.
Imports FarPoint.Win.Spread

Partial Public Class frmForm16TRACESFY1819
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fields get empty strings rather than zero, so each one shows blank until it is filled again.
    ''' </summary>
    Private Sub ClearPartB()
        txtSalaryA.Text = ""
        txtSalaryB.Text = ""
        txtSalaryC.Text = ""
        txtTotalGrossSalary.Text = ""
        txtTaxablePreviousEmployer.Text = ""
        txtTravelConcession10Of5.Text = ""
        txtGratuity10of10.Text = ""
        txtCommutedPension10of10A.Text = ""
        txtLeaveEncashment10Of10AA.Text = ""
        txtHRA10of13A.Text = ""
        txtOtherSection10Exempt.Text = ""
        ' Starting at row 0, column 0 and spanning RowCount by ColumnCount covers every cell of
        ' the sheet; the final True clears only cell data, so formatting and the number of rows
        ' stay as they were.
        sprSection10_Sheet1.ClearRange(0, 0, sprSection10_Sheet1.RowCount, sprSection10_Sheet1.ColumnCount, True)
        txtDeduction10.Text = ""
        txtCurrEmployerSalaryAfterUnderSec10Ded.Text = ""
        txtStandardDeduction.Text = ""
        txtEntertainmentAllowance.Text = ""
        txtProfTax.Text = ""
        txtTotal16Deduction.Text = ""
        txtIncomeChargeableToSalary.Text = ""
        txtTotalHPIncome.Text = ""
        txtTotalOtherIncome.Text = ""
        txtTotalOtherSourceIncome.Text = ""
        txtGrossTotalIncome.Text = ""
        txt80CGross.Text = ""
        txt80CDeductible.Text = ""
        txt80CCCGross.Text = ""
        txt80CCCDeductible.Text = ""
        txt80CCD1Gross.Text = ""
        txt80CCD1Deductible.Text = ""
        txt80CCEGross.Text = ""
        txt80CCEDeductible.Text = ""
        txt80CCD1BGross.Text = ""
        txt80CCD1BDeductible.Text = ""
        txt80CCD2Gross.Text = ""
        txt80CCD2Deductible.Text = ""
        txt80DGross.Text = ""
        txt80DDeductible.Text = ""
        txt80EGross.Text = ""
        txt80EDeductible.Text = ""
        txt80GGross.Text = ""
        txt80GQualifying.Text = ""
        txt80GDeductible.Text = ""
        txt80TTAGross.Text = ""
        txt80TTAQualifying.Text = ""
        txt80TTADeductible.Text = ""
        txtOtherChapVIAGross.Text = ""
        txtOtherChapVIAQualifying.Text = ""
        txtOtherChapVIADeductible.Text = ""
        ' Same whole-sheet clear as the section 10 grid, so the deduction sheet keeps its rows but
        ' loses their values.
        sprDeduction_Sheet1.ClearRange(0, 0, sprDeduction_Sheet1.RowCount, sprDeduction_Sheet1.ColumnCount, True)
        ' The assignments that follow are independent of one another, so their order has no effect
        ' on the result.
        txtAgrDed.Text = ""
        txtTotalTaxableIncome.Text = ""
        txtTaxOnTotalIncome.Text = ""
        txtRebate87A.Text = ""
        txtSurcharge.Text = ""
        txtHealthEduCess.Text = ""
        txtTaxPayble.Text = ""
        txtRelief.Text = ""
        txtTaxAfterRelief.Text = ""
        txtTaxDeductedCurrEmployer.Text = ""
        txtTDSPrevEmployer.Text = ""
        txtTotalTaxDeducted.Text = ""
        txtTaxPayableOrRefund.Text = ""
    End Sub
End Class
