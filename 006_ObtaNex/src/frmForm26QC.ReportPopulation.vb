' Fills the Crystal Reports document in ReportToView from this form's controls, writing each value
' into a named report text object through SetCrText. It writes the tenant, landlord and property
' details first, then the payment grid rows, then the total payment split into Indian place-value
' groups. The grid's Advance handler adds rows as the user moves forward, so more payments can be
' entered before the report is filled.
Imports FarPoint.Win.Spread

Partial Public Class frmForm26QC
    Inherits System.Windows.Forms.Form

    Private Sub Populate26QC()
        ' Under On Error Resume Next, a failing call (such as a text object name the report lacks)
        ' is skipped and filling carries on, so no error reaches the caller.
        On Error Resume Next
        SetCrText(ReportToView, "txtFY", lblFY.Text)

        SetCrText(ReportToView, "txtFY", lblFY.Text)
        ' Only the checked option button sets the head code; with neither checked,
        ' txtMajorHeadCode is not written.
        If optMajor1.Checked = True Then
            SetCrText(ReportToView, "txtMajorHeadCode", "0020")
        ElseIf optMajor2.Checked = True Then
            SetCrText(ReportToView, "txtMajorHeadCode", "0021")
        End If
        SetCrText(ReportToView, "txtMinorHeadCode", "800")
        SetCrText(ReportToView, "txtPAN", txtTenantPAN.Text)

        SetCrText(ReportToView, "txtPANCategory", cboTenantPANCategory.Text)
        SetCrText(ReportToView, "txtPANStatus", cboTenantPANCategory.Text)

        SetCrText(ReportToView, "txtBuyerName", txtTenantFullName.Text)
        ' Parts are joined with commas exactly as typed, so an empty flat field still leaves its
        ' comma, e.g. "A,,Road,City,State".
        SetCrText(ReportToView, "txtBuyerAddress", txtTenantPremises.Text & "," & txtTenantFlat.Text & "," & txtTenantRoad.Text & "," & txtTenantCity.Text & "," & cboTenantState.Text)
        SetCrText(ReportToView, "txtBuyerPIN", txtTenantPIN.Text)
        SetCrText(ReportToView, "txtBuyerMobile", txtTenantMobileNo.Text)
        SetCrText(ReportToView, "txtBuyerEmailID", txtTenantEmail.Text)
        ' Index 0 puts the mark character in the Yes field and index 1 in the No field; with
        ' nothing selected (-1) neither is written.
        If cboTenant.SelectedIndex = 0 Then
            SetCrText(ReportToView, "txtBuyerYes", "ü")
        ElseIf cboTenant.SelectedIndex = 1 Then
            SetCrText(ReportToView, "txtBuyerNo", "ü")
        End If

        SetCrText(ReportToView, "txtPANOfSeller", txtLandlordPAN.Text)

        SetCrText(ReportToView, "txtSellerPANCatagory", cboLandlordPANCategory.Text)
        SetCrText(ReportToView, "txtSellerPANStatus", cboLandlordPANCategory.Text)

        SetCrText(ReportToView, "txtSellerName", txtLandlordFullName.Text)
        SetCrText(ReportToView, "txtSellerAddress", txtLandlordPremises.Text & "," & txtLandlordFlat.Text & "," & txtLandlordRoad.Text & "," & txtLandlordCity.Text & "," & cboLandlordState.Text)
        SetCrText(ReportToView, "txtSellerPIN", txtLandlordPIN.Text)
        SetCrText(ReportToView, "txtSMobile", txtLandlordMobileNo.Text)
        SetCrText(ReportToView, "txtSEmailId", txtLandlordEmail.Text)
        ' Same rule for the landlord: index 0 marks Yes, index 1 marks No, anything else marks
        ' neither.
        If cboLandlord.SelectedIndex = 0 Then
            SetCrText(ReportToView, "txtSellerYes", "ü")
        ElseIf cboLandlord.SelectedIndex = 1 Then
            SetCrText(ReportToView, "txtSellerNo", "ü")
        End If
        SetCrText(ReportToView, "txtAddressOfProTransferred", txtPropertyPremises.Text & "," & txtPropertyFlat.Text & "," & txtPropertyRoad.Text & "," & txtPropertyCity.Text & "," & cboPropertyState.Text)
        SetCrText(ReportToView, "txtPropertyPIN", txtPropertyPIN.Text)

        SetCrText(ReportToView, "txtAgreementDate", txtAgreementDate.Text)
        SetCrText(ReportToView, "txtTotValueOfConsideration", txtTotalConsideration.Text)
        SetCrText(ReportToView, "txtPayement", cboPayementType.Text)

        ' The report has room for five payment rows; with six or more it shows txtDetails with
        ' "Details as attached" and writes none of the rows.
        If sprPaymentDetails_Sheet1.NonEmptyRowCount > 5 Then
            ReportToView.ReportDefinition.Sections("DetailSection1").ReportObjects("txtDetails").ObjectFormat.EnableSuppress = False
            SetCrText(ReportToView, "txtDetails", "Details as attached")
        Else
            ReportToView.ReportDefinition.Sections("DetailSection1").ReportObjects("txtDetails").ObjectFormat.EnableSuppress = True
            ' Row i fills the fields suffixed i+1, so three rows fill txtAmountPaid1 to
            ' txtAmountPaid3; columns 0 to 4 are amount, payment date, rate, tax deducted and
            ' deduction date, and Val turns a non-numeric cell into 0.
            For lnRowIndex As Integer = 0 To sprPaymentDetails_Sheet1.NonEmptyRowCount - 1
                SetCrText(ReportToView, "txtAmountPaid" & lnRowIndex + 1, Val(sprPaymentDetails_Sheet1.Cells(lnRowIndex, 0).Value))
                SetCrText(ReportToView, "txtDateOfPayement" & lnRowIndex + 1, sprPaymentDetails_Sheet1.Cells(lnRowIndex, 1).Text)
                SetCrText(ReportToView, "txtDeductionRate" & lnRowIndex + 1, Val(sprPaymentDetails_Sheet1.Cells(lnRowIndex, 2).Value))
                SetCrText(ReportToView, "txtTaxDeductedAtSource" & lnRowIndex + 1, Val(sprPaymentDetails_Sheet1.Cells(lnRowIndex, 3).Value))
                SetCrText(ReportToView, "txtDeductionDate" & lnRowIndex + 1, sprPaymentDetails_Sheet1.Cells(lnRowIndex, 4).Text)
            Next
        End If
        SetCrText(ReportToView, "txtDateOfDeposit", txtDepositDate.Text)
        ' The simultaneous option takes priority; chketax is marked only when the first box is
        ' unchecked.
        If chkSimultaneousetax.Checked = True Then
            SetCrText(ReportToView, "chkSetax", "ü")
        ElseIf chketaxPayment.Checked = True Then
            SetCrText(ReportToView, "chketax", "ü")
        End If
        SetCrText(ReportToView, "txtTDS", txtTDS.Text)
        SetCrText(ReportToView, "txtInterest", txtInterest.Text)
        SetCrText(ReportToView, "txtFee", txtFee.Text)
        SetCrText(ReportToView, "txtTotalPayement", txtTotalPayment.Text)
        SetCrText(ReportToView, "txtAckNo", txtAckNo.Text)

        ' The total is split by repeated integer division, e.g. 123456789 gives 12 crores,
        ' remainder 3456789 gives 34 lakhs, 56789 gives 56 thousands, 789 gives 7 hundreds, 89
        ' gives 8 tens and 9 units.
        lnReminderTax = Val(txtTotalPayment.Text)
        lnTaxPartDigits = Int(lnReminderTax / 10000000)

        Dim lnSearchIndex As Integer
        If lnTaxPartDigits > 0 Then
            Dim lcAmtWords As String = AmtPartToWords(lnTaxPartDigits)
            ' InStr is 1-based, so Left(..., index - 1) keeps the words before the first space;
            ' the whole text is used when there is no space.
            lnSearchIndex = InStr(1, lcAmtWords, " ", CompareMethod.Text)
            If lnSearchIndex <> 0 Then
                SetCrText(ReportToView, "txtCorores", Strings.Left(lcAmtWords, lnSearchIndex - 1))
            Else
                SetCrText(ReportToView, "txtCorores", lcAmtWords)
            End If
        End If

        ' Each step subtracts the part just written, so the next division sees only the lower
        ' digits.
        lnReminderTax = lnReminderTax - (lnTaxPartDigits * 10000000)
        lnTaxPartDigits = Int(lnReminderTax / 100000)
        If lnTaxPartDigits > 0 Then
            Dim lcAmtWords As String = AmtPartToWords(lnTaxPartDigits)
            lnSearchIndex = InStr(1, lcAmtWords, " ", CompareMethod.Text)
            If lnSearchIndex <> 0 Then
                SetCrText(ReportToView, "txtLakhs", Strings.Left(lcAmtWords, lnSearchIndex - 1))
            Else
                SetCrText(ReportToView, "txtLakhs", lcAmtWords)
            End If
        Else
            SetCrText(ReportToView, "txtLakhs", "--")
        End If
        lnReminderTax = lnReminderTax - (lnTaxPartDigits * 100000)
        lnTaxPartDigits = Int(lnReminderTax / 1000)
        If lnTaxPartDigits > 0 Then
            Dim lcAmtWords As String = AmtPartToWords(lnTaxPartDigits)
            lnSearchIndex = InStr(1, lcAmtWords, " ", CompareMethod.Text)
            If lnSearchIndex <> 0 Then
                SetCrText(ReportToView, "txtThousands", Strings.Left(lcAmtWords, lnSearchIndex - 1))
            Else
                SetCrText(ReportToView, "txtThousands", lcAmtWords)
            End If
        Else
            SetCrText(ReportToView, "txtThousands", "--")
        End If
        lnReminderTax = lnReminderTax - (lnTaxPartDigits * 1000)
        ' Hundreds, tens and units write the full AmtPartToWords text with no trimming, and a zero
        ' part becomes "--".
        lnTaxPartDigits = Int(lnReminderTax / 100)
        If lnTaxPartDigits > 0 Then
            SetCrText(ReportToView, "txtHundreds", AmtPartToWords(lnTaxPartDigits))
        Else
            SetCrText(ReportToView, "txtHundreds", "--")
        End If
        lnReminderTax = lnReminderTax - (lnTaxPartDigits * 100)
        lnTaxPartDigits = Int(lnReminderTax / 10)
        If lnTaxPartDigits > 0 Then
            SetCrText(ReportToView, "txtTens", AmtPartToWords(lnTaxPartDigits))
        Else
            SetCrText(ReportToView, "txtTens", "--")
        End If

        ' The remainder after tens is the units digit, 0 to 9 for whole amounts.
        lnReminderTax = lnReminderTax - (lnTaxPartDigits * 10)
        If lnReminderTax > 0 Then
            SetCrText(ReportToView, "txtUnits", AmtPartToWords(lnReminderTax))
        Else
            SetCrText(ReportToView, "txtUnits", "--")
        End If
    End Sub

    ''' <summary>
    ''' When the user moves forward past the grid's last cell, one row is appended so entry can
    ''' continue into a new row; moving backward adds nothing.
    ''' </summary>
    Private Sub sprPaymentDetails_Advance(sender As Object, e As AdvanceEventArgs) Handles sprPaymentDetails.Advance
        If e.AdvanceNext Then
            sprPaymentDetails_Sheet1.RowCount += 1
        End If
    End Sub
End Class
