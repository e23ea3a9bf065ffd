' Clears the entry fields of this form so a new record can be keyed in, with an option to keep the
' header details. A full reset blanks the employee and amount fields and rebuilds the annexure
' grids. It also prefills the employer, period, person responsible and CIT details from the
' current values on frmAssesseeIndex, which must already hold the assessee's data. Both modes then
' blank the salary, exemption, deduction and tax computation fields, and clear the two computation
' grids.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model

Partial Public Class frmForm130_16
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' With blnPartBOnly left False, the whole form is reset. With True, the first block is
    ''' skipped, so header and annexure data survive and only the computation fields from txtSalaryA
    ''' onward are emptied.
    ''' </summary>
    Private Sub ResetForm(Optional ByVal blnPartBOnly As Boolean = False)
        If blnPartBOnly = False Then
            txtEmployeeName.Text = ""
            txtEmployeeAddress.Text = ""
            txtCertificateNo.Text = ""
            txtEmployeePAN.Text = ""
            txtEmpRefNo.Text = ""
            txtEmployerName.Text = strAssesseeName
            txtAY.Text = frmAssesseeIndex.cboFY.Text
            ' The custom format puts day before month before the four-digit year, whatever the
            ' user's short date pattern is.
            mskDate.Text = Date.Today.ToString("dd/MM/yyyy")
            ' The period comes from the first four and last four characters of the cboFY text. For
            ' example, "2023-2024" gives 01/04/2023 to 31/03/2024. Substring throws if the text is
            ' shorter than four characters, while Right returns what there is.
            mskPeriodFrom.Text = "01/04/" & frmAssesseeIndex.cboFY.Text.Substring(0, 4)
            mskPeriodTo.Text = "31/03/" & Microsoft.VisualBasic.Right(frmAssesseeIndex.cboFY.Text, 4)
            txtEmployerPAN.Text = frmAssesseeIndex.txtPAN.Text
            txtTAN.Text = frmAssesseeIndex.txtTAN.Text
            txtPlace.Text = frmAssesseeIndex.txtCity.Text

            ' The address is built by joining the non-blank parts in this order with ", ". Each
            ' part checks for an empty result first, so no leading comma appears. For example,
            ' flat "12" and road "MG Road" give "12, MG Road".
            txtEmployerAddress.Text = ""
            If frmAssesseeIndex.txtFlat.Text <> "" Then
                txtEmployerAddress.Text = frmAssesseeIndex.txtFlat.Text
            End If
            If frmAssesseeIndex.txtPremises.Text <> "" Then
                If txtEmployerAddress.Text = "" Then
                    txtEmployerAddress.Text = frmAssesseeIndex.txtPremises.Text
                Else
                    txtEmployerAddress.Text = txtEmployerAddress.Text & ", " & frmAssesseeIndex.txtPremises.Text
                End If
            End If
            If frmAssesseeIndex.txtRoad.Text <> "" Then
                If txtEmployerAddress.Text = "" Then
                    txtEmployerAddress.Text = frmAssesseeIndex.txtRoad.Text
                Else
                    txtEmployerAddress.Text = txtEmployerAddress.Text & ", " & frmAssesseeIndex.txtRoad.Text
                End If
            End If
            If frmAssesseeIndex.txtArea.Text <> "" Then
                If txtEmployerAddress.Text = "" Then
                    txtEmployerAddress.Text = frmAssesseeIndex.txtArea.Text
                Else
                    txtEmployerAddress.Text = txtEmployerAddress.Text & ", " & frmAssesseeIndex.txtArea.Text
                End If
            End If
            ' The PIN part is added only when the mask holds something other than its blank
            ' "______" prompt. City and district are joined with a bare comma and are appended
            ' even when they are empty.
            If frmAssesseeIndex.mskPIN.Text <> "" And frmAssesseeIndex.mskPIN.Text <> "______" Then
                If txtEmployerAddress.Text = "" Then
                    txtEmployerAddress.Text = frmAssesseeIndex.txtCity.Text & "," & frmAssesseeIndex.txtDistrict.Text & ", Pin-" & frmAssesseeIndex.mskPIN.Text
                Else
                    txtEmployerAddress.Text = txtEmployerAddress.Text & ", " & frmAssesseeIndex.txtCity.Text & "," & frmAssesseeIndex.txtDistrict.Text & ", Pin-" & frmAssesseeIndex.mskPIN.Text
                End If
            End If

            txtPersonResponsibleName.Text = frmAssesseeIndex.txtPRNAme.Text
            txtSonOrDaughterOf.Text = frmAssesseeIndex.txtPRFatherName.Text
            txtCapacity.Text = frmAssesseeIndex.txtPRDesignation.Text

            txtCITAddress.Text = frmAssesseeIndex.txtCITAddress.Text
            txtCITCity.Text = frmAssesseeIndex.txtCITCity.Text

            txtAmtPaid1.Text = ""
            txtAmtPaid2.Text = ""
            txtAmtPaid3.Text = ""
            txtAmtPaid4.Text = ""
            txtTotalTaxDeducted1.Text = ""
            txtTotalTaxDeducted2.Text = ""
            txtTotalTaxDeducted3.Text = ""
            txtTotalTaxDeducted4.Text = ""
            txtTotalTaxDeposited1.Text = ""
            txtTotalTaxDeposited2.Text = ""
            txtTotalTaxDeposited3.Text = ""
            txtTotalTaxDeposited4.Text = ""

            ' Setting RowCount to 0 and then to 5 drops every existing row and its contents,
            ' leaving exactly five blank rows whatever was there before.
            sprAnnexureI_Sheet1.RowCount = 0
            sprAnnexureI_Sheet1.RowCount = 5
            sprAnnexureII_Sheet1.RowCount = 0
            sprAnnexureII_Sheet1.RowCount = 5
        End If

        ' From here on, the code runs in both modes.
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
        txtOtherSplAllow10of14.Text = ""
        txtOtherSection10Exempt.Text = ""
        ' ClearRange covers the whole sheet with the data-only flag set, so cell values go but
        ' formatting stays. Unlike the annexure grids, the row count is left as it is.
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
        ' The grid is cleared the same way as the Section 10 grid: its values are emptied but its
        ' rows and formatting remain.
        sprDeduction_Sheet1.ClearRange(0, 0, sprDeduction_Sheet1.RowCount, sprDeduction_Sheet1.ColumnCount, True)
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

        ' This is the last computed figure. Blanking it leaves no stale result in view after
        ' either kind of reset.
        txtTaxPayableOrRefund.Text = ""
    End Sub

End Class
