' Keeps the Part B salary, deduction and tax figures on the Form 16 screen consistent by
' recomputing each derived textbox whenever one of its inputs changes. Each TextChanged handler
' writes a sum or difference of Val-parsed inputs into the next box, and that write raises the
' next handler. An edit therefore ripples down two chains: from salary parts through gross salary,
' income chargeable, gross total income and total income, and from tax, rebate and surcharge
' through cess, tax payable and the final payable-or-refund figure. Grid CellChanged handlers
' rebuild their totals into textboxes that join the same chains. The grids share row-growth,
' cell-clearing and section-code fill-in behaviour, and a button fills Part B for one employee and
' then reloads the selected certificate.
Partial Public Class frmForm16TRACES
    Inherits System.Windows.Forms.Form

#Region "Buttons"
    ''' <summary>
    ''' Fills Part B for the PAN and certificate number in the textboxes, using the
    ''' computation-based import when the checkbox is ticked. It then calls the certificate list's
    ''' SelectedIndexChanged handler directly, so the boxes and grids reload and show the imported
    ''' figures.
    ''' </summary>
    Private Sub btnFillPartBSelected_Click(sender As Object, e As EventArgs) Handles btnFillPartBSelected.Click
        ' A runtime error in either import or in the reload jumps to L1, which shows
        ' Err.Description and resumes at L0 to leave the sub. An error during the reload comes
        ' after the success message has already been shown.
        On Error GoTo L1

        If chkFillFromComputation.Checked = True Then
            Import16PARTBNewComputation(txtEmployeePAN.Text, txtCertificateNo.Text)
        Else
            Import16PARTBNew(txtEmployeePAN.Text, txtCertificateNo.Text)
        End If

        ' This message appears whenever the import call returns without raising an error; nothing
        ' here checks the PAN itself.
        MsgBox("Part B Filled Successfully for selected employee (provided PAN is Valid)")

        Call cboCertificateList_SelectedIndexChanged(sender, e)
L0:

        Exit Sub
L1:
        MsgBox("Error at frmForm16Traces : btnFillPartBSelected_Click " & vbCrLf & Err.Description, vbOKOnly + vbInformation)
        Resume L0
    End Sub
#End Region

#Region "Part B Textboxes"
    ''' <summary>
    ''' Gross salary is the sum of the three salary parts, and all three handlers share this formula
    ''' so editing any part refreshes it. Val turns blank or non-numeric text into 0 and reads
    ''' leading digits only, so "12abc" counts as 12. Writing txtTotalGrossSalary raises its own
    ''' TextChanged and carries the change on down the chain.
    ''' </summary>
    Private Sub txtSalaryA_TextChanged(sender As Object, e As EventArgs) Handles txtSalaryA.TextChanged
        txtTotalGrossSalary.Text = Val(txtSalaryA.Text) + Val(txtSalaryB.Text) + Val(txtSalaryC.Text)
    End Sub

    Private Sub txtSalaryB_TextChanged(sender As Object, e As EventArgs) Handles txtSalaryB.TextChanged
        txtTotalGrossSalary.Text = Val(txtSalaryA.Text) + Val(txtSalaryB.Text) + Val(txtSalaryC.Text)
    End Sub

    Private Sub txtSalaryC_TextChanged(sender As Object, e As EventArgs) Handles txtSalaryC.TextChanged
        txtTotalGrossSalary.Text = Val(txtSalaryA.Text) + Val(txtSalaryB.Text) + Val(txtSalaryC.Text)
    End Sub

    ''' <summary>
    ''' Rebuilds the Section 10 total from column 1 of every row up to NonEmptyRowCount.
    ''' Notifications whose row or column is -1 are ignored, so only a specific cell change triggers
    ''' the rebuild.
    ''' </summary>
    Private Sub sprSection10_Sheet1_CellChanged(sender As Object, e As FarPoint.Win.Spread.SheetViewEventArgs) Handles sprSection10_Sheet1.CellChanged
        If e.Column = -1 Or e.Row = -1 Then Exit Sub
        Dim mRow As Integer

        ' Clearing first and then adding row by row changes txtDeduction10 once per row, and each
        ' change re-runs the salary chain below it. For rows of 5000 and 2000 the box goes "",
        ' 5000, then 7000, and only the last value stays.
        txtDeduction10.Text = ""
        For mRow = 0 To sprSection10_Sheet1.NonEmptyRowCount - 1
            txtDeduction10.Text = Val(txtDeduction10.Text) + Val(sprSection10_Sheet1.Cells(mRow, 1).Value)
        Next
    End Sub

    Private Sub txtTotalGrossSalary_TextChanged(sender As Object, e As EventArgs) Handles txtTotalGrossSalary.TextChanged
        ' Salary after Section 10 is gross minus exemptions, e.g. 600000 - 40000 = 560000. Nothing
        ' caps the exemptions, so a larger exemption than gross gives a negative figure.
        txtSalaryAfterDeduction10.Text = Val(txtTotalGrossSalary.Text) - Val(txtDeduction10.Text)
    End Sub

    Private Sub txtDeduction10_TextChanged(sender As Object, e As EventArgs) Handles txtDeduction10.TextChanged
        txtSalaryAfterDeduction10.Text = Val(txtTotalGrossSalary.Text) - Val(txtDeduction10.Text)
    End Sub

    Private Sub txtSalaryAfterDeduction10_TextChanged(sender As Object, e As EventArgs) Handles txtSalaryAfterDeduction10.TextChanged
        ' Adds the previous employer's taxable salary to the current figure. The result feeds
        ' income chargeable under salaries through its own TextChanged.
        txtTotalSalAfterDeduction.Text = Val(txtSalaryAfterDeduction10.Text) + Val(txtTaxablePreviousEmployer.Text)
    End Sub

    Private Sub txtTaxablePreviousEmployer_TextChanged(sender As Object, e As EventArgs) Handles txtTaxablePreviousEmployer.TextChanged
        txtTotalSalAfterDeduction.Text = Val(txtSalaryAfterDeduction10.Text) + Val(txtTaxablePreviousEmployer.Text)
    End Sub

    Private Sub txtEntertainmentAllowance_TextChanged(sender As Object, e As EventArgs) Handles txtEntertainmentAllowance.TextChanged
        ' Total16Deduction is entertainment allowance plus professional tax plus standard
        ' deduction, each read through Val, so a blank box counts as 0.
        txtTotal16Deduction.Text = Val(txtEntertainmentAllowance.Text) + Val(txtProfTax.Text) + Val(txtStandardDeduction.Text)
    End Sub

    Private Sub txtProfTax_TextChanged(sender As Object, e As EventArgs) Handles txtProfTax.TextChanged
        txtTotal16Deduction.Text = Val(txtEntertainmentAllowance.Text) + Val(txtProfTax.Text) + Val(txtStandardDeduction.Text)
    End Sub

    Private Sub txtTotalSalAfterDeduction_TextChanged(sender As Object, e As EventArgs) Handles txtTotalSalAfterDeduction.TextChanged
        ' Income chargeable under salaries is total salary after deduction minus Total16Deduction,
        ' e.g. 560000 - 52500 = 507500, which then flows into gross total income.
        txtIncomeChargeableToSalary.Text = Val(txtTotalSalAfterDeduction.Text) - Val(txtTotal16Deduction.Text)
    End Sub

    Private Sub txtTotal16Deduction_TextChanged(sender As Object, e As EventArgs) Handles txtTotal16Deduction.TextChanged
        txtIncomeChargeableToSalary.Text = Val(txtTotalSalAfterDeduction.Text) - Val(txtTotal16Deduction.Text)
    End Sub
#End Region

#Region "PART-B Spreads"
    ''' <summary>
    ''' Pressing past the last cell with AdvanceNext set appends one row, so the grid grows as the
    ''' user moves forward instead of stopping at the end.
    ''' </summary>
    Private Sub sprOtherIncome_Advance(sender As Object, e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprOtherIncome.Advance
        If e.AdvanceNext = True Then
            sprOtherIncome_Sheet1.RowCount = sprOtherIncome_Sheet1.RowCount + 1
        End If
    End Sub

    Private Sub sprOtherIncome_CellClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprOtherIncome.CellClick

    End Sub

    ''' <summary>
    ''' The other-income total is the sum of column 1, rebuilt from scratch on each cell change, and
    ''' it flows into gross total income.
    ''' </summary>
    Private Sub sprOtherIncome_Sheet1_CellChanged(sender As Object, e As FarPoint.Win.Spread.SheetViewEventArgs) Handles sprOtherIncome_Sheet1.CellChanged
        If e.Column = -1 Or e.Column = -1 Then Exit Sub
        Dim mRow As Integer

        txtTotalOtherIncome.Text = ""
        ' Rows after the last non-empty row are not visited, so blank rows added by Advance at the
        ' end do not change the total.
        For mRow = 0 To sprOtherIncome_Sheet1.NonEmptyRowCount - 1
            txtTotalOtherIncome.Text = Val(txtTotalOtherIncome.Text) + Val(sprOtherIncome_Sheet1.Cells(mRow, 1).Value)
        Next
    End Sub

    Private Sub txtIncomeChargeableToSalary_TextChanged(sender As Object, e As EventArgs) Handles txtIncomeChargeableToSalary.TextChanged
        ' Gross total income is salary income chargeable plus other income. Both of its input
        ' handlers use the same formula, so a change on either side refreshes it.
        txtGrossTotalIncome.Text = Val(txtIncomeChargeableToSalary.Text) + Val(txtTotalOtherIncome.Text)
    End Sub

    Private Sub txtTotalOtherIncome_TextChanged(sender As Object, e As EventArgs) Handles txtTotalOtherIncome.TextChanged
        txtGrossTotalIncome.Text = Val(txtIncomeChargeableToSalary.Text) + Val(txtTotalOtherIncome.Text)
    End Sub

    ''' <summary>
    ''' Same row growth as the other-income grid.
    ''' </summary>
    Private Sub sprInvestment_Advance(sender As Object, e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprInvestment.Advance
        If e.AdvanceNext = True Then
            sprInvestment_Sheet1.RowCount = sprInvestment_Sheet1.RowCount + 1
        End If
    End Sub

    Private Sub sprInvestment_CellClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprInvestment.CellClick

    End Sub

    ''' <summary>
    ''' Investments take the amount from column 2, because columns 0 and 1 hold the description and
    ''' the section code filled in by ComboCloseUp. Every row adds to the gross figure, whatever its
    ''' code.
    ''' </summary>
    Private Sub sprInvestment_Sheet1_CellChanged(sender As Object, e As FarPoint.Win.Spread.SheetViewEventArgs) Handles sprInvestment_Sheet1.CellChanged
        If e.Column = -1 Or e.Row = -1 Then Exit Sub
        Dim mRow As Integer

        txtGross80CCE.Text = ""

        For mRow = 0 To sprInvestment_Sheet1.NonEmptyRowCount - 1
            txtGross80CCE.Text = Val(txtGross80CCE.Text) + Val(sprInvestment_Sheet1.Cells(mRow, 2).Value)

        Next


        ' The cap depends on the first four characters of the assessment year, compared as
        ' strings. For "2015-16", "2015" >= "2015" gives a 150000 cap; "2014-15" gives 100000. A
        ' gross of 180000 becomes 150000 or 100000 respectively, while 90000 passes through
        ' unchanged.
        If Strings.Left(txtAY.Text, 4) >= "2015" Then
            txtDeductible80CCE.Text = IIf(Val(txtGross80CCE.Text) > 150000, 150000, Val(txtGross80CCE.Text))
        Else
            txtDeductible80CCE.Text = IIf(Val(txtGross80CCE.Text) > 100000, 100000, Val(txtGross80CCE.Text))
        End If


    End Sub

    Private Sub txtDeductible80CCE_TextChanged(sender As Object, e As EventArgs) Handles txtDeductible80CCE.TextChanged
        ' Aggregate deduction is the capped investment deduction plus other Chapter VIA
        ' deductions, and any change to it lowers total income.
        txtAgrDed.Text = Val(txtDeductible80CCE.Text) + Val(txtOtherChapVIA.Text)
    End Sub

    Private Sub txtOtherChapVIA_TextChanged(sender As Object, e As EventArgs) Handles txtOtherChapVIA.TextChanged
        txtAgrDed.Text = Val(txtDeductible80CCE.Text) + Val(txtOtherChapVIA.Text)
    End Sub

    Private Sub txtGrossTotalIncome_TextChanged(sender As Object, e As EventArgs) Handles txtGrossTotalIncome.TextChanged
        ' Total income is gross total income minus aggregate deduction, e.g. 507500 - 150000 =
        ' 357500. Nothing stops the result from going below zero.
        txtTotIncome.Text = Val(txtGrossTotalIncome.Text) - Val(txtAgrDed.Text)
    End Sub

    Private Sub txtAgrDed_TextChanged(sender As Object, e As EventArgs) Handles txtAgrDed.TextChanged
        txtTotIncome.Text = Val(txtGrossTotalIncome.Text) - Val(txtAgrDed.Text)
    End Sub

    Private Sub txtTaxOn11_TextChanged(sender As Object, e As EventArgs) Handles txtTaxOn11.TextChanged
        ' The tax chain starts from the tax and 87A rebate boxes as they stand; neither is derived
        ' from txtTotIncome here.
        txtTaxAfterRebate.Text = Val(txtTaxOn11.Text) - Val(txtRebate87A.Text)
    End Sub

    Private Sub txtRebate87A_TextChanged(sender As Object, e As EventArgs) Handles txtRebate87A.TextChanged
        txtTaxAfterRebate.Text = Val(txtTaxOn11.Text) - Val(txtRebate87A.Text)
    End Sub

    Private Sub txtTaxAfterRebate_TextChanged(sender As Object, e As EventArgs) Handles txtTaxAfterRebate.TextChanged
        ' The cess rate comes from a string comparison of the financial year text on
        ' frmAssesseeIndex: "2018-2019" and later give 4%, earlier years 3%. With tax 10000 and
        ' surcharge 500, cess is Math.Round(10500 * 0.04) = 420 and tax payable is 10920.
        ' Math.Round on a Double sends exact halves to the even neighbour, so 62.5 becomes 62.
        If frmAssesseeIndex.cboFY.Text >= "2018-2019" Then
            txtEC.Text = Math.Round((Val(txtTaxAfterRebate.Text) + Val(txtSurcharge.Text)) * 0.04)
        Else
            txtEC.Text = Math.Round((Val(txtTaxAfterRebate.Text) + Val(txtSurcharge.Text)) * 0.03)
        End If


        ' Tax payable is recomputed here from the cess just written. That keeps the total correct
        ' whether or not the cess write itself ran txtEC_TextChanged.
        txtTaxPayble.Text = Val(txtTaxAfterRebate.Text) + Val(txtSurcharge.Text) + Val(txtEC.Text)
    End Sub

    Private Sub txtSurcharge_TextChanged(sender As Object, e As EventArgs) Handles txtSurcharge.TextChanged
        ' Applies the same cess rule as the tax-after-rebate handler, so a surcharge edit
        ' refreshes both cess and tax payable.
        If frmAssesseeIndex.cboFY.Text >= "2018-2019" Then
            txtEC.Text = Math.Round((Val(txtTaxAfterRebate.Text) + Val(txtSurcharge.Text)) * 0.04)
        Else
            txtEC.Text = Math.Round((Val(txtTaxAfterRebate.Text) + Val(txtSurcharge.Text)) * 0.03)
        End If

        txtTaxPayble.Text = Val(txtTaxAfterRebate.Text) + Val(txtSurcharge.Text) + Val(txtEC.Text)
    End Sub

    Private Sub txtEC_TextChanged(sender As Object, e As EventArgs) Handles txtEC.TextChanged
        ' A cess typed directly, or written by the two handlers above, updates tax payable here.
        txtTaxPayble.Text = Val(txtTaxAfterRebate.Text) + Val(txtSurcharge.Text) + Val(txtEC.Text)
    End Sub

    Private Sub txtTaxPayble_TextChanged(sender As Object, e As EventArgs) Handles txtTaxPayble.TextChanged
        ' Tax after relief is tax payable minus relief, and it feeds the final balance.
        txtTaxAfterRelief.Text = Val(txtTaxPayble.Text) - Val(txtRelief.Text)
    End Sub

    Private Sub txtRelief_TextChanged(sender As Object, e As EventArgs) Handles txtRelief.TextChanged
        txtTaxAfterRelief.Text = Val(txtTaxPayble.Text) - Val(txtRelief.Text)
    End Sub

    Private Sub txtTaxDeductedCurrEmployer_TextChanged(sender As Object, e As EventArgs) Handles txtTaxDeductedCurrEmployer.TextChanged
        ' Total tax deducted adds the current and previous employers' deductions.
        txtTotalTaxDeducted.Text = Val(txtTaxDeductedCurrEmployer.Text) + Val(txtTDSPrevEmployer.Text)
    End Sub

    Private Sub txtTDSPrevEmployer_TextChanged(sender As Object, e As EventArgs) Handles txtTDSPrevEmployer.TextChanged
        txtTotalTaxDeducted.Text = Val(txtTaxDeductedCurrEmployer.Text) + Val(txtTDSPrevEmployer.Text)
    End Sub

    Private Sub txtTaxAfterRelief_TextChanged(sender As Object, e As EventArgs) Handles txtTaxAfterRelief.TextChanged
        ' The final balance is tax after relief minus tax deducted. A positive result means tax is
        ' still payable and a negative one a refund, e.g. 10920 - 12000 = -1080.
        txtTaxPayableOrRefund.Text = Val(txtTaxAfterRelief.Text) - Val(txtTotalTaxDeducted.Text)
    End Sub

    Private Sub txtTotalTaxDeducted_TextChanged(sender As Object, e As EventArgs) Handles txtTotalTaxDeducted.TextChanged
        txtTaxPayableOrRefund.Text = Val(txtTaxAfterRelief.Text) - Val(txtTotalTaxDeducted.Text)
    End Sub

    ''' <summary>
    ''' Same row growth as the other grids; Annexure II, deductions and Section 10 below repeat it.
    ''' </summary>
    Private Sub sprAnnexureI_Advance(sender As Object, e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprAnnexureI.Advance
        If e.AdvanceNext = True Then
            sprAnnexureI_Sheet1.RowCount = sprAnnexureI_Sheet1.RowCount + 1
        End If
    End Sub

    Private Sub sprAnnexureII_Advance(sender As Object, e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprAnnexureII.Advance
        If e.AdvanceNext = True Then
            sprAnnexureII_Sheet1.RowCount = sprAnnexureII_Sheet1.RowCount + 1
        End If
    End Sub

    Private Sub sprDeduction_Advance(sender As Object, e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprDeduction.Advance
        If e.AdvanceNext = True Then
            sprDeduction_Sheet1.RowCount = sprDeduction_Sheet1.RowCount + 1
        End If
    End Sub

    ''' <summary>
    ''' When a combo in column 0 closes, its exact description text is mapped to a section code in
    ''' column 1. Text that matches no case leaves column 1 as it was, and closing a combo in any
    ''' other column does nothing.
    ''' </summary>
    Private Sub sprDeduction_ComboCloseUp(sender As Object, e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprDeduction.ComboCloseUp
        Select Case e.Column
            Case 0
                Select Case sprDeduction_Sheet1.Cells(e.Row, 0).Text
                    Case "Mediclaim Insurance Premium"
                        sprDeduction_Sheet1.Cells(e.Row, 1).Text = "80D"
                    Case "Maintenance & Treatment of Handicapped Dependent"
                        sprDeduction_Sheet1.Cells(e.Row, 1).Text = "80DD"
                    Case "Medical Treatment of Specified Disease"
                        sprDeduction_Sheet1.Cells(e.Row, 1).Text = "80DDB"
                    Case "Repayment of Loan for Higher Education"
                        sprDeduction_Sheet1.Cells(e.Row, 1).Text = "80E"
                    Case "Donations for Scientific Research or Rural Development"
                        sprDeduction_Sheet1.Cells(e.Row, 1).Text = "80GGA"
                    Case "Rent Paid for Residential Accomodtion"
                        sprDeduction_Sheet1.Cells(e.Row, 1).Text = "80GG"
                    Case "Interest on Investments & Deposites"
                        sprDeduction_Sheet1.Cells(e.Row, 1).Text = "80L"
                    Case "Permanent Physical Disability"
                        sprDeduction_Sheet1.Cells(e.Row, 1).Text = "80U"
                    Case "Profits from industrial undertakings engaged in Infrastructure development, etc"
                        sprDeduction_Sheet1.Cells(e.Row, 1).Text = "80IA"
                    Case "Profits from industrial undertakings other than Infrastructure development"
                        sprDeduction_Sheet1.Cells(e.Row, 1).Text = "80IB"
                    Case "Royalty income of aurthors of books other than text books"
                        sprDeduction_Sheet1.Cells(e.Row, 1).Text = "80QQB"
                    Case "Royalty on patents"
                        sprDeduction_Sheet1.Cells(e.Row, 1).Text = "80RRB"
                    Case "Donations to Certain Funds, Charitable Institutions"
                        sprDeduction_Sheet1.Cells(e.Row, 1).Text = "80G"
                    Case "Donation to Political Party or an Electoral Trust"
                        sprDeduction_Sheet1.Cells(e.Row, 1).Text = "80GGC"
                    Case "Interest on deposits in saving account."
                        sprDeduction_Sheet1.Cells(e.Row, 1).Text = "80TTA"
                    Case "Other Deduction under Chapter VIA"
                        sprDeduction_Sheet1.Cells(e.Row, 1).Text = "OTHERS"
                    Case "Deductions on Home Loan Interest for First Time Home Owners"
                        sprDeduction_Sheet1.Cells(e.Row, 1).Text = "80EE"
                    Case "Additional contribution to NPS u/s 80CCD(1B)"
                        sprDeduction_Sheet1.Cells(e.Row, 1).Text = "80CCD(1B)"
                    Case "Exemption of interest from banks, post office (senior citizens)"
                        sprDeduction_Sheet1.Cells(e.Row, 1).Text = "80TTB"
                End Select

        End Select
    End Sub

    Private Sub sprSection10_Advance(sender As Object, e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprSection10.Advance
        If e.AdvanceNext = True Then
            sprSection10_Sheet1.RowCount = sprSection10_Sheet1.RowCount + 1
        End If
    End Sub

    ''' <summary>
    ''' Delete or Escape clears the active cell's text, but only when that cell is selected and not
    ''' locked; locked cells keep their content. The same rule is repeated for the other grids
    ''' below.
    ''' </summary>
    Private Sub sprAnnexureI_KeyDown(sender As Object, e As KeyEventArgs) Handles sprAnnexureI.KeyDown
        Dim activeRow As Integer = sprAnnexureI_Sheet1.ActiveRowIndex
        Dim activeColumn As Integer = sprAnnexureI_Sheet1.ActiveColumnIndex

        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            If sprAnnexureI_Sheet1.IsSelected(activeRow, activeColumn) = True And Not sprAnnexureI_Sheet1.Cells(activeRow, activeColumn).Locked Then
                sprAnnexureI_Sheet1.Cells(activeRow, activeColumn).ResetText()
            End If
        ElseIf e.KeyCode = Keys.Return Then

        End If
    End Sub

    Private Sub sprAnnexureII_KeyDown(sender As Object, e As KeyEventArgs) Handles sprAnnexureII.KeyDown
        Dim activeRow As Integer = sprAnnexureII_Sheet1.ActiveRowIndex
        Dim activeColumn As Integer = sprAnnexureII_Sheet1.ActiveColumnIndex

        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            If sprAnnexureII_Sheet1.IsSelected(activeRow, activeColumn) = True And Not sprAnnexureII_Sheet1.Cells(activeRow, activeColumn).Locked Then
                sprAnnexureII_Sheet1.Cells(activeRow, activeColumn).ResetText()
            End If
        ElseIf e.KeyCode = Keys.Return Then

        End If
    End Sub

    Private Sub sprDeduction_KeyDown(sender As Object, e As KeyEventArgs) Handles sprDeduction.KeyDown
        Dim activeRow As Integer = sprDeduction_Sheet1.ActiveRowIndex
        Dim activeColumn As Integer = sprDeduction_Sheet1.ActiveColumnIndex

        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            If sprDeduction_Sheet1.IsSelected(activeRow, activeColumn) = True And Not sprDeduction_Sheet1.Cells(activeRow, activeColumn).Locked Then
                sprDeduction_Sheet1.Cells(activeRow, activeColumn).ResetText()
            End If
        ElseIf e.KeyCode = Keys.Return Then

        End If
    End Sub
    Private Sub sprInvestment_KeyDown(sender As Object, e As KeyEventArgs) Handles sprInvestment.KeyDown
        Dim activeRow As Integer = sprInvestment_Sheet1.ActiveRowIndex
        Dim activeColumn As Integer = sprInvestment_Sheet1.ActiveColumnIndex

        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            If sprInvestment_Sheet1.IsSelected(activeRow, activeColumn) = True And Not sprInvestment_Sheet1.Cells(activeRow, activeColumn).Locked Then
                sprInvestment_Sheet1.Cells(activeRow, activeColumn).ResetText()
            End If
        ElseIf e.KeyCode = Keys.Return Then

        End If
    End Sub

    ''' <summary>
    ''' The section code comes from the ending of the chosen description, tested in order.
    ''' "80CCD(1)" does not end with "80CCD", so the plain 80CCD test cannot catch the bracketed
    ''' codes. Any text with none of these endings, including an empty cell, is coded 80C.
    ''' </summary>
    Private Sub sprInvestment_ComboCloseUp(sender As Object, e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprInvestment.ComboCloseUp
        If e.Column = 0 Then
            If sprInvestment_Sheet1.Cells(e.Row, 0).Text.EndsWith("80CCC") Then
                sprInvestment_Sheet1.Cells(e.Row, 1).Text = "80CCC"
            ElseIf sprInvestment_Sheet1.Cells(e.Row, 0).Text.EndsWith("80CCD") Then
                sprInvestment_Sheet1.Cells(e.Row, 1).Text = "80CCD"
            ElseIf sprInvestment_Sheet1.Cells(e.Row, 0).Text.EndsWith("80CCD(1)") Then
                sprInvestment_Sheet1.Cells(e.Row, 1).Text = "80CCD(1)"
            ElseIf sprInvestment_Sheet1.Cells(e.Row, 0).Text.EndsWith("80CCD(2)") Then
                sprInvestment_Sheet1.Cells(e.Row, 1).Text = "80CCD(2)"
            Else
                sprInvestment_Sheet1.Cells(e.Row, 1).Text = "80C"
            End If
        End If
    End Sub

    Private Sub sprOtherIncome_KeyDown(sender As Object, e As KeyEventArgs) Handles sprOtherIncome.KeyDown
        Dim activeRow As Integer = sprOtherIncome_Sheet1.ActiveRowIndex
        Dim activeColumn As Integer = sprOtherIncome_Sheet1.ActiveColumnIndex

        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            If sprOtherIncome_Sheet1.IsSelected(activeRow, activeColumn) = True And Not sprOtherIncome_Sheet1.Cells(activeRow, activeColumn).Locked Then
                sprOtherIncome_Sheet1.Cells(activeRow, activeColumn).ResetText()
            End If
        ElseIf e.KeyCode = Keys.Return Then

        End If
    End Sub

    Private Sub sprSection10_KeyDown(sender As Object, e As KeyEventArgs) Handles sprSection10.KeyDown
        Dim activeRow As Integer = sprSection10_Sheet1.ActiveRowIndex
        Dim activeColumn As Integer = sprSection10_Sheet1.ActiveColumnIndex

        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            If sprSection10_Sheet1.IsSelected(activeRow, activeColumn) = True And Not sprSection10_Sheet1.Cells(activeRow, activeColumn).Locked Then
                sprSection10_Sheet1.Cells(activeRow, activeColumn).ResetText()
            End If
        ElseIf e.KeyCode = Keys.Return Then

        End If
    End Sub

#End Region

    Private Sub sprAnnexureI_CellClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprAnnexureI.CellClick

    End Sub


End Class
