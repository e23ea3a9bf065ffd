' Resets the Form 16 entry screen, either fully or only in its Part B salary and tax section. A
' full reset refills the Part A header and annexure fields from the assessee currently open on
' frmAssesseeIndex and from TaxPro_TDS.strAssesseeName. It also cuts the two annexure spreads back
' to five empty rows. Part B is cleared in both modes, with its spreads emptied in place.
' frmAssesseeIndex must already hold a financial year in cboFY at least nine characters long, or
' the Substring calls throw.
Imports FarPoint.Win.Spread
Partial Public Class frmForm16
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Passing True for blnPartBOnly leaves every Part A value as it is and blanks only the Part B
    ''' computation fields below.
    ''' </summary>
    Private Sub ResetForm(Optional ByVal blnPartBOnly As Boolean = False)
        If blnPartBOnly = False Then
            'Part A Header
            txtEmployeeName.Text = ""
            txtEmployeeAddress.Text = ""
            txtCertificateNo.Text = ""
            txtEmployeePAN.Text = ""
            txtEmpRefNo.Text = ""
            txtEmployerName.Text = TaxPro_TDS.strAssesseeName
            ' The assessment year comes from characters 5 to 8 of the year text. For "2023-2024"
            ' that gives "2024", and Val(...) + 1 gives 2025, so the result is "2024-2025". The +
            ' is evaluated before the &.
            txtAY.Text = frmAssesseeIndex.cboFY.Text.Substring(5, 4) & "-" & Val(frmAssesseeIndex.cboFY.Text.Substring(5, 4)) + 1
            mskDate.Text = Date.Today.ToString("dd/MM/yyyy")
            ' The period runs from the first four characters to the last four. For "2023-2024"
            ' this gives 01/04/2023 to 31/03/2024.
            mskPeriodFrom.Text = "01/04/" & frmAssesseeIndex.cboFY.Text.Substring(0, 4)
            mskPeriodTo.Text = "31/03/" & Strings.Right(frmAssesseeIndex.cboFY.Text, 4)
            'Part A annexure
            txtEmployerPAN.Text = frmAssesseeIndex.txtPAN.Text
            txtTAN.Text = frmAssesseeIndex.txtTAN.Text
            txtPlace.Text = frmAssesseeIndex.txtCity.Text
            ' The address is blanked first so the blocks below can build it from the assessee's
            ' parts. Blank parts are skipped and the rest are joined with ", ". For example, Flat
            ' "12", no Premises and Road "MG Road" give "12, MG Road".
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
            ' A PIN showing only the mask placeholder counts as empty. City and district are added
            ' only when a PIN exists, joined by "," with no space.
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
            txtCITPin.Text = frmAssesseeIndex.txtCITPincode.Text
            txtCITCity.Text = frmAssesseeIndex.txtCITCity.Text
            'Part A Clear Controls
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
            ' Dropping RowCount to zero discards all existing annexure rows, and setting it back
            ' to five leaves five fresh blank rows.
            sprAnnexureI_Sheet1.RowCount = 0
            sprAnnexureI_Sheet1.RowCount = 5
            sprAnnexureII_Sheet1.RowCount = 0
            sprAnnexureII_Sheet1.RowCount = 5
        End If
        'Part B
        txtSalaryA.Text = ""
        txtSalaryB.Text = ""
        txtSalaryC.Text = ""
        txtTotalGrossSalary.Text = ""
        txtTaxablePreviousEmployer.Text = ""
        txtTotalSalAfterDeduction.Text = ""
        ' ClearRange spans every row and column of the sheet. The final True clears only the data,
        ' so cell formatting and the row count stay unchanged.
        sprSection10_Sheet1.ClearRange(0, 0, sprSection10_Sheet1.RowCount, sprSection10_Sheet1.ColumnCount, True)
        txtDeduction10.Text = ""
        txtSalaryAfterDeduction10.Text = ""
        txtEntertainmentAllowance.Text = ""
        txtProfTax.Text = ""
        txtStandardDeduction.Text = ""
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

    End Sub

End Class
