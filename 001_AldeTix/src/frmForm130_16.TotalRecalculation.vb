' Keeps the form's derived totals in step with what the user types: each input box's TextChanged
' handler rebuilds a result box from Val of its sources, and some result boxes have handlers of
' their own, so one edit can run down a chain. For example, salary parts feed gross salary, then
' salary after deduction; tax, rebate and surcharge feed cess, then tax payable; deducted amounts
' feed total deducted, then payable or refund. Four Spread grids add a row when the user moves
' forward past their end and clear unlocked cells on Delete or Escape. Three of the grids also
' re-total one column into a text box when a cell changes. The deduction grid keeps a description
' and its code paired in both directions, and a small export panel is shown at a fixed size and
' hidden by its exit button.
Imports System.Data.OleDb
Partial Public Class frmForm130_16
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Selecting all text when the box gains focus lets the next keystroke replace the value
    ''' instead of appending to it; every Enter handler in this class follows this pattern.
    ''' </summary>
    Private Sub txtSalaryA_Enter(sender As Object, e As EventArgs) Handles txtSalaryA.Enter
        txtSalaryA.SelectAll()
    End Sub

    Private Sub txtSalaryB_Enter(sender As Object, e As EventArgs) Handles txtSalaryB.Enter
        txtSalaryB.SelectAll()
    End Sub

    Private Sub txtSalaryC_Enter(sender As Object, e As EventArgs) Handles txtSalaryC.Enter
        txtSalaryC.SelectAll()
    End Sub

    ''' <summary>
    ''' One handler serves all three salary boxes, and each pass re-reads all three, so edit order
    ''' doesn't matter. Val takes only the leading number and gives 0 for empty or non-numeric text.
    ''' For example, "25000", "abc" and "1,500" give 25000 + 0 + 1 = 25001, because the comma ends
    ''' the number. Writing the gross total raises its TextChanged, which then updates the
    ''' after-deduction figure.
    ''' </summary>
    Private Sub txtSalaryA_TextChanged(sender As Object, e As EventArgs) Handles txtSalaryA.TextChanged, txtSalaryB.TextChanged, txtSalaryC.TextChanged
        txtTotalGrossSalary.Text = (Val(txtSalaryA.Text) + Val(txtSalaryB.Text) + Val(txtSalaryC.Text))

    End Sub

    ''' <summary>
    ''' Rebuilds the Section 10 total from column 3 of every row, whichever column was edited, so
    ''' the total also stays right when a row's other cells change.
    ''' </summary>
    Private Sub sprSection10_Sheet1_CellChanged(sender As Object, e As FarPoint.Win.Spread.SheetViewEventArgs) Handles sprSection10_Sheet1.CellChanged
        ' Events carrying -1 for the row or column don't name a single cell and are ignored, so
        ' the total isn't rebuilt for them.
        If e.Column = -1 Or e.Row = -1 Then
            Exit Sub
        End If


        ' Clearing first makes the running total start from Val("") = 0. Each pass writes the
        ' partial sum back as text. For example, column 3 values 1200, empty and 800 give 1200,
        ' then 1200, then 2000.
        txtOtherSection10Exempt.Text = ""
        For cntRow As Integer = 0 To sprSection10_Sheet1.NonEmptyRowCount - 1
            txtOtherSection10Exempt.Text = Val(txtOtherSection10Exempt.Text) + Val(sprSection10_Sheet1.Cells(cntRow, 3).Value)
        Next


    End Sub

    Private Sub txtDeduction10_Enter(sender As Object, e As EventArgs) Handles txtDeduction10.Enter
        txtDeduction10.SelectAll()
    End Sub

    Private Sub txtTotalGrossSalary_Enter(sender As Object, e As EventArgs) Handles txtTotalGrossSalary.Enter
        txtTotalGrossSalary.SelectAll()
    End Sub

    ''' <summary>
    ''' Raised by either the gross total or the section 10 deduction box. The result goes negative
    ''' when the deduction exceeds the gross, for example 40000 - 45000 = -5000.
    ''' </summary>
    Private Sub txtTotalGrossSalary_TextChanged(sender As Object, e As EventArgs) Handles txtTotalGrossSalary.TextChanged, txtDeduction10.TextChanged
        txtCurrEmployerSalaryAfterUnderSec10Ded.Text = (Val(txtTotalGrossSalary.Text) - Val(txtDeduction10.Text))

    End Sub


    Private Sub txtIncomeChargeableToSalary_Enter(sender As Object, e As EventArgs) Handles txtIncomeChargeableToSalary.Enter
        txtIncomeChargeableToSalary.SelectAll()
    End Sub

    Private Sub txtTotalOtherSourceIncome_Enter(sender As Object, e As EventArgs) Handles txtTotalOtherSourceIncome.Enter
        txtTotalOtherSourceIncome.SelectAll()

    End Sub

    ''' <summary>
    ''' Gross total income is salary income plus other-source income, with blank or non-numeric
    ''' parts counting as 0.
    ''' </summary>
    Private Sub txtIncomeChargeableToSalary_TextChanged(sender As Object, e As EventArgs) Handles txtIncomeChargeableToSalary.TextChanged, txtTotalOtherSourceIncome.TextChanged
        txtGrossTotalIncome.Text = (Val(txtIncomeChargeableToSalary.Text) + Val(txtTotalOtherSourceIncome.Text))

    End Sub

    Private Sub txtHealthEduCess_Enter(sender As Object, e As EventArgs) Handles txtHealthEduCess.Enter
        txtHealthEduCess.SelectAll()
    End Sub

    Private Sub txtRebate87A_Enter(sender As Object, e As EventArgs) Handles txtRebate87A.Enter
        txtRebate87A.SelectAll()

    End Sub


    Private Sub txtSurcharge_Enter(sender As Object, e As EventArgs) Handles txtSurcharge.Enter
        txtSurcharge.SelectAll()

    End Sub


    Private Sub txtTaxOnTotalIncome_Enter(sender As Object, e As EventArgs) Handles txtTaxOnTotalIncome.Enter
        txtTaxOnTotalIncome.SelectAll()

    End Sub

    ''' <summary>
    ''' The four boxes share one handler, and the cess box is one of them. Typing into the cess box
    ''' therefore re-enters this handler and overwrites the typed value with the computed one.
    ''' </summary>
    Private Sub txtTaxOnTotalIncome_TextChanged(sender As Object, e As EventArgs) Handles txtTaxOnTotalIncome.TextChanged, txtRebate87A.TextChanged, txtSurcharge.TextChanged, txtHealthEduCess.TextChanged
        ' Cess is 4% of (tax - rebate + surcharge), rounded to a whole number with Math.Round's
        ' default round-half-to-even. For example, 10000 - 0 + 500 gives 10500 * 0.04 = 420.
        ' Writing the cess raises its TextChanged, and the pass that follows computes the same
        ' figure from unchanged inputs.
        txtHealthEduCess.Text = Math.Round(((Val(txtTaxOnTotalIncome.Text) - Val(txtRebate87A.Text) + Val(txtSurcharge.Text))) * 0.04).ToString()
        ' The cess box is read after the line above has rewritten it, so the payable includes the
        ' fresh cess. With the numbers above, 10000 - 0 + 500 + 420 = 10920.
        txtTaxPayble.Text = ((Val(txtTaxOnTotalIncome.Text) - Val(txtRebate87A.Text) + Val(txtSurcharge.Text) + Val(txtHealthEduCess.Text)))

    End Sub

    Private Sub txtTaxDeductedCurrEmployer_Enter(sender As Object, e As EventArgs) Handles txtTaxDeductedCurrEmployer.Enter
        txtTaxDeductedCurrEmployer.SelectAll()
    End Sub

    ''' <summary>
    ''' This handler and txtTDSPrevEmployer_TextChanged compute the same sum, so a change in either
    ''' box refreshes the total. The total's own TextChanged then carries the change on to
    ''' txtTaxPayableOrRefund.
    ''' </summary>
    Private Sub txtTaxDeductedCurrEmployer_TextChanged(sender As Object, e As EventArgs) Handles txtTaxDeductedCurrEmployer.TextChanged
        txtTotalTaxDeducted.Text = (Val(txtTaxDeductedCurrEmployer.Text) + Val(txtTDSPrevEmployer.Text))
    End Sub

    Private Sub txtTDSPrevEmployer_Enter(sender As Object, e As EventArgs) Handles txtTDSPrevEmployer.Enter
        txtTDSPrevEmployer.SelectAll()
    End Sub

    Private Sub txtTDSPrevEmployer_TextChanged(sender As Object, e As EventArgs) Handles txtTDSPrevEmployer.TextChanged
        txtTotalTaxDeducted.Text = (Val(txtTaxDeductedCurrEmployer.Text) + Val(txtTDSPrevEmployer.Text))

    End Sub

    Private Sub txtTaxAfterRelief_Enter(sender As Object, e As EventArgs) Handles txtTaxAfterRelief.Enter
        txtTaxAfterRelief.SelectAll()
    End Sub

    ''' <summary>
    ''' The result is negative when more tax was deducted than is due after relief. For example,
    ''' 5000 - 7000 gives -2000.
    ''' </summary>
    Private Sub txtTaxAfterRelief_TextChanged(sender As Object, e As EventArgs) Handles txtTaxAfterRelief.TextChanged, txtTotalTaxDeducted.TextChanged
        txtTaxPayableOrRefund.Text = (Val(txtTaxAfterRelief.Text) - Val(txtTotalTaxDeducted.Text))
    End Sub

    Private Sub txtTotalTaxDeducted_Enter(sender As Object, e As EventArgs) Handles txtTotalTaxDeducted.Enter
        txtTotalTaxDeducted.SelectAll()
    End Sub

    ''' <summary>
    ''' txtTaxAfterRelief_TextChanged is also attached to this event, and both handlers write the
    ''' same difference.
    ''' </summary>
    Private Sub txtTotalTaxDeducted_TextChanged(sender As Object, e As EventArgs) Handles txtTotalTaxDeducted.TextChanged
        txtTaxPayableOrRefund.Text = (Val(txtTaxAfterRelief.Text) - Val(txtTotalTaxDeducted.Text))

    End Sub

    ''' <summary>
    ''' Advance fires when navigation runs past the edge of the sheet. Only a forward move
    ''' (AdvanceNext) appends one row, so the grid grows as entries are keyed in. Moving backward
    ''' adds nothing.
    ''' </summary>
    Private Sub sprAnnexureI_Advance(sender As Object, e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprAnnexureI.Advance
        If e.AdvanceNext Then
            sprAnnexureI_Sheet1.RowCount = sprAnnexureI_Sheet1.RowCount + 1
        End If
    End Sub

    Private Sub sprAnnexureII_Advance(sender As Object, e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprAnnexureII.Advance
        If e.AdvanceNext Then
            sprAnnexureII_Sheet1.RowCount = sprAnnexureII_Sheet1.RowCount + 1
        End If
    End Sub

    Private Sub sprDeduction_Advance(sender As Object, e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprDeduction.Advance
        If e.AdvanceNext Then
            sprDeduction_Sheet1.RowCount = sprDeduction_Sheet1.RowCount + 1
        End If
    End Sub

    ''' <summary>
    ''' Keeps column 0 (description) and column 1 (code) of the same row paired: closing the
    ''' dropdown in either column fills in the other. Both lists must match the dropdown item text
    ''' character for character, and a close-up in any other column does nothing.
    ''' </summary>
    Private Sub sprDeduction_ComboCloseUp(sender As Object, e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprDeduction.ComboCloseUp
        Select Case e.Column
            Case 0

                ' Text that matches none of the cases leaves column 1 as it was. For example,
                ' picking "Permanent Physical Disability" writes "80U".
                Select Case sprDeduction_Sheet1.Cells(e.Row, 0).Text
                    Case "Maintenance & Treatment of Handicapped Dependent"
                        sprDeduction_Sheet1.Cells(e.Row, 1).Text = "80DD"
                    Case "Medical Treatment of Specified Disease"
                        sprDeduction_Sheet1.Cells(e.Row, 1).Text = "80DDB"
                    Case "Donations for Scientific Research or Rural Development"
                        sprDeduction_Sheet1.Cells(e.Row, 1).Text = "80GGA"
                    Case "Rent Paid for Residential Accomodtion"
                        sprDeduction_Sheet1.Cells(e.Row, 1).Text = "80GG"
                    Case "Permanent Physical Disability"
                        sprDeduction_Sheet1.Cells(e.Row, 1).Text = "80U"
                    Case "Exemption of interest from banks, post office (senior citizens)"
                        sprDeduction_Sheet1.Cells(e.Row, 1).Text = "80TTB"
                    Case "Other Deduction under Chapter VIA"
                        sprDeduction_Sheet1.Cells(e.Row, 1).Text = "OTHERS"
                    Case "Deduction in respect of contribution by the employee to Agnipath Scheme"
                        sprDeduction_Sheet1.Cells(e.Row, 1).Text = "80CCH"
                    Case "Deduction in respect of contribution by the Central Government to Agnipath Scheme"
                        sprDeduction_Sheet1.Cells(e.Row, 1).Text = "80CCH(1)"
                End Select
            Case 1
                ' Reverse lookup: choosing "80GG" in column 1 writes "Rent Paid for Residential
                ' Accomodtion" into column 0. Unmatched codes leave column 0 unchanged.
                Select Case sprDeduction_Sheet1.Cells(e.Row, 1).Text
                    Case "80DD"
                        sprDeduction_Sheet1.Cells(e.Row, 0).Text = "Maintenance & Treatment of Handicapped Dependent"
                    Case "80DDB"
                        sprDeduction_Sheet1.Cells(e.Row, 0).Text = "Medical Treatment of Specified Disease"
                    Case "80GGA"
                        sprDeduction_Sheet1.Cells(e.Row, 0).Text = "Donations for Scientific Research or Rural Development"
                    Case "80GG"
                        sprDeduction_Sheet1.Cells(e.Row, 0).Text = "Rent Paid for Residential Accomodtion"
                    Case "80U"
                        sprDeduction_Sheet1.Cells(e.Row, 0).Text = "Permanent Physical Disability"
                    Case "80TTB"
                        sprDeduction_Sheet1.Cells(e.Row, 0).Text = "Exemption of interest from banks, post office (senior citizens)"
                    Case "OTHERS"
                        sprDeduction_Sheet1.Cells(e.Row, 0).Text = "Other Deduction under Chapter VIA"
                    Case "80CCH"
                        sprDeduction_Sheet1.Cells(e.Row, 0).Text = "Deduction in respect of contribution by the employee to Agnipath Scheme"
                    Case "80CCH(1)"
                        sprDeduction_Sheet1.Cells(e.Row, 0).Text = "Deduction in respect of contribution by the Central Government to Agnipath Scheme"
                End Select
        End Select

    End Sub

    Private Sub sprSection10_Advance(sender As Object, e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprSection10.Advance
        If e.AdvanceNext Then
            sprSection10_Sheet1.RowCount = sprSection10_Sheet1.RowCount + 1
        End If
    End Sub

    ''' <summary>
    ''' Delete or Escape clears the active cell's text. Every other key, Enter included, leaves the
    ''' cell alone.
    ''' </summary>
    Private Sub sprAnnexureI_KeyDown(sender As Object, e As KeyEventArgs) Handles sprAnnexureI.KeyDown
        Dim Row As Integer = sprAnnexureI_Sheet1.ActiveRowIndex
        Dim Col As Integer = sprAnnexureI_Sheet1.ActiveColumnIndex
        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            ' The column lock and the cell lock are checked separately, because a cell's own
            ' Locked setting can differ from its column's. The cell is cleared only when it is
            ' selected and neither lock is set.
            If sprAnnexureI_Sheet1.IsSelected(Row, Col) And sprAnnexureI_Sheet1.Columns(Col).Locked = False Then
                If sprAnnexureI_Sheet1.Cells(Row, Col).Locked = False Then
                    sprAnnexureI_Sheet1.Cells(Row, Col).ResetText()
                End If
            End If
        ElseIf e.KeyCode = Keys.Enter Then

        End If
    End Sub

    ''' <summary>
    ''' Same clearing rule as sprAnnexureI_KeyDown, applied to the Annexure II grid.
    ''' </summary>
    Private Sub sprAnnexureII_KeyDown(sender As Object, e As KeyEventArgs) Handles sprAnnexureII.KeyDown
        Dim Row As Integer = sprAnnexureII_Sheet1.ActiveRowIndex
        Dim Col As Integer = sprAnnexureII_Sheet1.ActiveColumnIndex
        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            If sprAnnexureII_Sheet1.IsSelected(Row, Col) And sprAnnexureII_Sheet1.Columns(Col).Locked = False Then
                If sprAnnexureII_Sheet1.Cells(Row, Col).Locked = False Then
                    sprAnnexureII_Sheet1.Cells(Row, Col).ResetText()
                End If
            End If
        ElseIf e.KeyCode = Keys.Enter Then

        End If
    End Sub

    ''' <summary>
    ''' Same clearing rule as sprAnnexureI_KeyDown, applied to the deduction grid.
    ''' </summary>
    Private Sub sprDeduction_KeyDown(sender As Object, e As KeyEventArgs) Handles sprDeduction.KeyDown
        Dim Row As Integer = sprDeduction_Sheet1.ActiveRowIndex
        Dim Col As Integer = sprDeduction_Sheet1.ActiveColumnIndex
        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            If sprDeduction_Sheet1.IsSelected(Row, Col) And sprDeduction_Sheet1.Columns(Col).Locked = False Then
                If sprDeduction_Sheet1.Cells(Row, Col).Locked = False Then
                    sprDeduction_Sheet1.Cells(Row, Col).ResetText()
                End If
            End If
        ElseIf e.KeyCode = Keys.Enter Then

        End If
    End Sub

    ''' <summary>
    ''' Same clearing rule as sprAnnexureI_KeyDown, applied to the Section 10 grid.
    ''' </summary>
    Private Sub sprSection10_KeyDown(sender As Object, e As KeyEventArgs) Handles sprSection10.KeyDown
        Dim Row As Integer = sprSection10_Sheet1.ActiveRowIndex
        Dim Col As Integer = sprSection10_Sheet1.ActiveColumnIndex
        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            If sprSection10_Sheet1.IsSelected(Row, Col) And sprSection10_Sheet1.Columns(Col).Locked = False Then
                If sprSection10_Sheet1.Cells(Row, Col).Locked = False Then
                    sprSection10_Sheet1.Cells(Row, Col).ResetText()
                End If
            End If
        ElseIf e.KeyCode = Keys.Enter Then

        End If
    End Sub

    ''' <summary>
    ''' Unlike the Section 10 handler, this one re-totals only when column 0 changes. Edits in other
    ''' columns leave txtTotalDepositedI as it was.
    ''' </summary>
    Private Sub sprAnnexureI_Sheet1_CellChanged(sender As Object, e As FarPoint.Win.Spread.SheetViewEventArgs) Handles sprAnnexureI_Sheet1.CellChanged
        If e.Column = -1 Or e.Row = -1 Then
            Exit Sub
        End If

        ' Sums column 0 of rows 0 through NonEmptyRowCount - 1, and empty cells add 0 through Val.
        ' For example, 150.5 and 49.5 give 200.
        If e.Column = 0 Then
            txtTotalDepositedI.Text = ""
            For cntRow As Integer = 0 To sprAnnexureI_Sheet1.NonEmptyRowCount - 1
                txtTotalDepositedI.Text = Val(txtTotalDepositedI.Text) + Val(sprAnnexureI_Sheet1.Cells(cntRow, 0).Value)
            Next
        End If

    End Sub

    ''' <summary>
    ''' Mirrors sprAnnexureI_Sheet1_CellChanged for the Annexure II grid and txtTotalDepositedII.
    ''' </summary>
    Private Sub sprAnnexureII_Sheet1_CellChanged(sender As Object, e As FarPoint.Win.Spread.SheetViewEventArgs) Handles sprAnnexureII_Sheet1.CellChanged
        If e.Column = -1 Or e.Row = -1 Then
            Exit Sub
        End If

        If e.Column = 0 Then
            txtTotalDepositedII.Text = ""
            For cntRow As Integer = 0 To sprAnnexureII_Sheet1.NonEmptyRowCount - 1
                txtTotalDepositedII.Text = Val(txtTotalDepositedII.Text) + Val(sprAnnexureII_Sheet1.Cells(cntRow, 0).Value)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds both annexure totals from scratch, using the same loops as the two CellChanged
    ''' handlers. Here each sum is rounded to two decimals only after the loop, so only the final
    ''' figure is rounded. For example, 100.1 + 200.25 gives 300.35.
    ''' </summary>
    Private Sub CalculateAnnexureTotal()
        txtTotalDepositedI.Text = ""
        For cntRow As Integer = 0 To sprAnnexureI_Sheet1.NonEmptyRowCount - 1
            txtTotalDepositedI.Text = Val(txtTotalDepositedI.Text) + Val(sprAnnexureI_Sheet1.Cells(cntRow, 0).Value)
        Next

        txtTotalDepositedII.Text = ""
        For cntRow As Integer = 0 To sprAnnexureII_Sheet1.NonEmptyRowCount - 1
            txtTotalDepositedII.Text = Val(txtTotalDepositedII.Text) + Val(sprAnnexureII_Sheet1.Cells(cntRow, 0).Value)
        Next
        ' Val re-reads the accumulated text before rounding, because the running total is held
        ' only as the box's text.
        txtTotalDepositedI.Text = Math.Round(Val(txtTotalDepositedI.Text), 2)
        txtTotalDepositedII.Text = Math.Round(Val(txtTotalDepositedII.Text), 2)
    End Sub

    Private Sub cmdBrowse_Click(sender As Object, e As EventArgs) Handles cmdBrowse.Click
        ' Errors raised while showing the dialog are passed over. SelectedPath is copied only
        ' when the user picks OK, so Cancel keeps the existing path.
        On Error Resume Next
        ' The dialog starts with no selected folder set here, so it opens without pointing at the
        ' current txtPath value.
        Dim fd As New FolderBrowserDialog
        If fd.ShowDialog() = DialogResult.OK Then
            txtPath.Text = fd.SelectedPath
        End If
    End Sub

    ''' <summary>
    ''' Hiding the panel leaves txtPath and the other panel contents as they are, so reopening shows
    ''' the last values.
    ''' </summary>
    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        frBulkExport.Visible = False
    End Sub

    ''' <summary>
    ''' The panel is raised above sibling controls before it is resized, so it isn't drawn behind
    ''' them.
    ''' </summary>
    Private Sub btnExportCertificate_Click(sender As Object, e As EventArgs) Handles btnExportCertificate.Click
        frBulkExport.Visible = True
        frBulkExport.BringToFront()
        ' The same fixed width and height are applied each time the panel is shown, overriding any
        ' size it had before.
        frBulkExport.Width = 556
        frBulkExport.Height = 108
    End Sub

    '-Form 16
    Private Sub txtAmtPaid1_Enter(sender As Object, e As EventArgs) Handles txtAmtPaid1.Enter
        txtAmtPaid1.SelectAll()
    End Sub

    ''' <summary>
    ''' Each of the four amount boxes rebuilds the same total from all four, rounded to two
    ''' decimals. For example, "1000.5", "200.25", "" and "abc" give 1200.75.
    ''' </summary>
    Private Sub txtAmtPaid1_TextChanged(sender As Object, e As EventArgs) Handles txtAmtPaid1.TextChanged
        txtAmtPaid5.Text = Math.Round((Val(txtAmtPaid1.Text) + Val(txtAmtPaid2.Text) + Val(txtAmtPaid3.Text) + Val(txtAmtPaid4.Text)), 2)
    End Sub

    Private Sub txtAmtPaid2_Enter(sender As Object, e As EventArgs) Handles txtAmtPaid2.Enter
        txtAmtPaid2.SelectAll()
    End Sub

    ''' <summary>
    ''' Same total as txtAmtPaid1_TextChanged, triggered by the second amount box.
    ''' </summary>
    Private Sub txtAmtPaid2_TextChanged(sender As Object, e As EventArgs) Handles txtAmtPaid2.TextChanged
        txtAmtPaid5.Text = Math.Round((Val(txtAmtPaid1.Text) + Val(txtAmtPaid2.Text) + Val(txtAmtPaid3.Text) + Val(txtAmtPaid4.Text)), 2)
    End Sub

    Private Sub txtAmtPaid3_Enter(sender As Object, e As EventArgs) Handles txtAmtPaid3.Enter
        txtAmtPaid3.SelectAll()
    End Sub

    ''' <summary>
    ''' Same total as txtAmtPaid1_TextChanged, triggered by the third amount box.
    ''' </summary>
    Private Sub txtAmtPaid3_TextChanged(sender As Object, e As EventArgs) Handles txtAmtPaid3.TextChanged
        txtAmtPaid5.Text = Math.Round((Val(txtAmtPaid1.Text) + Val(txtAmtPaid2.Text) + Val(txtAmtPaid3.Text) + Val(txtAmtPaid4.Text)), 2)
    End Sub

    Private Sub txtAmtPaid4_Enter(sender As Object, e As EventArgs) Handles txtAmtPaid4.Enter
        txtAmtPaid4.SelectAll()
    End Sub

    ''' <summary>
    ''' Same total as txtAmtPaid1_TextChanged, triggered by the fourth amount box.
    ''' </summary>
    Private Sub txtAmtPaid4_TextChanged(sender As Object, e As EventArgs) Handles txtAmtPaid4.TextChanged
        txtAmtPaid5.Text = Math.Round((Val(txtAmtPaid1.Text) + Val(txtAmtPaid2.Text) + Val(txtAmtPaid3.Text) + Val(txtAmtPaid4.Text)), 2)
    End Sub

    Private Sub txtTotalTaxDeducted1_Enter(sender As Object, e As EventArgs) Handles txtTotalTaxDeducted1.Enter
        txtTotalTaxDeducted1.SelectAll()
    End Sub

    ''' <summary>
    ''' Totals the four tax-deducted boxes to two decimals. Each sibling handler repeats this
    ''' formula, so any one edit refreshes the same result.
    ''' </summary>
    Private Sub txtTotalTaxDeducted1_TextChanged(sender As Object, e As EventArgs) Handles txtTotalTaxDeducted1.TextChanged
        txtTotalOfTotalTaxDeducted.Text = Math.Round((Val(txtTotalTaxDeducted1.Text) + Val(txtTotalTaxDeducted2.Text) + Val(txtTotalTaxDeducted3.Text) + Val(txtTotalTaxDeducted4.Text)), 2)
    End Sub

    Private Sub txtTotalTaxDeposited1_Enter(sender As Object, e As EventArgs) Handles txtTotalTaxDeposited1.Enter
        txtTotalTaxDeposited1.SelectAll()
    End Sub

    ''' <summary>
    ''' Totals the four tax-deposited boxes to two decimals. A blank box counts as 0, so the total
    ''' is valid while boxes are still being filled in.
    ''' </summary>
    Private Sub txtTotalTaxDeposited1_TextChanged(sender As Object, e As EventArgs) Handles txtTotalTaxDeposited1.TextChanged
        txtTotalOfTotalTaxDeposited.Text = Math.Round((Val(txtTotalTaxDeposited1.Text) + Val(txtTotalTaxDeposited2.Text) + Val(txtTotalTaxDeposited3.Text) + Val(txtTotalTaxDeposited4.Text)), 2)
    End Sub

    Private Sub txtTotalTaxDeducted2_Enter(sender As Object, e As EventArgs) Handles txtTotalTaxDeducted2.Enter
        txtTotalTaxDeducted2.SelectAll()
    End Sub

    ''' <summary>
    ''' Same deducted total as txtTotalTaxDeducted1_TextChanged, triggered by the second box.
    ''' </summary>
    Private Sub txtTotalTaxDeducted2_TextChanged(sender As Object, e As EventArgs) Handles txtTotalTaxDeducted2.TextChanged
        txtTotalOfTotalTaxDeducted.Text = Math.Round((Val(txtTotalTaxDeducted1.Text) + Val(txtTotalTaxDeducted2.Text) + Val(txtTotalTaxDeducted3.Text) + Val(txtTotalTaxDeducted4.Text)), 2)
    End Sub

    Private Sub txtTotalTaxDeducted3_Enter(sender As Object, e As EventArgs) Handles txtTotalTaxDeducted3.Enter
        txtTotalTaxDeducted3.SelectAll()
    End Sub

    ''' <summary>
    ''' Same deducted total as txtTotalTaxDeducted1_TextChanged, triggered by the third box.
    ''' </summary>
    Private Sub txtTotalTaxDeducted3_TextChanged(sender As Object, e As EventArgs) Handles txtTotalTaxDeducted3.TextChanged
        txtTotalOfTotalTaxDeducted.Text = Math.Round((Val(txtTotalTaxDeducted1.Text) + Val(txtTotalTaxDeducted2.Text) + Val(txtTotalTaxDeducted3.Text) + Val(txtTotalTaxDeducted4.Text)), 2)
    End Sub

    Private Sub txtTotalTaxDeducted4_Enter(sender As Object, e As EventArgs) Handles txtTotalTaxDeducted4.Enter
        txtTotalTaxDeducted4.SelectAll()
    End Sub

    ''' <summary>
    ''' Same deducted total as txtTotalTaxDeducted1_TextChanged, triggered by the fourth box.
    ''' </summary>
    Private Sub txtTotalTaxDeducted4_TextChanged(sender As Object, e As EventArgs) Handles txtTotalTaxDeducted4.TextChanged
        txtTotalOfTotalTaxDeducted.Text = Math.Round((Val(txtTotalTaxDeducted1.Text) + Val(txtTotalTaxDeducted2.Text) + Val(txtTotalTaxDeducted3.Text) + Val(txtTotalTaxDeducted4.Text)), 2)
    End Sub

    Private Sub txtTotalTaxDeposited2_Enter(sender As Object, e As EventArgs) Handles txtTotalTaxDeposited2.Enter
        txtTotalTaxDeposited2.SelectAll()
    End Sub

    ''' <summary>
    ''' Same deposited total as txtTotalTaxDeposited1_TextChanged, triggered by the second box.
    ''' </summary>
    Private Sub txtTotalTaxDeposited2_TextChanged(sender As Object, e As EventArgs) Handles txtTotalTaxDeposited2.TextChanged
        txtTotalOfTotalTaxDeposited.Text = Math.Round((Val(txtTotalTaxDeposited1.Text) + Val(txtTotalTaxDeposited2.Text) + Val(txtTotalTaxDeposited3.Text) + Val(txtTotalTaxDeposited4.Text)), 2)

    End Sub

    Private Sub txtTotalTaxDeposited3_Enter(sender As Object, e As EventArgs) Handles txtTotalTaxDeposited3.Enter
        txtTotalTaxDeposited3.SelectAll()
    End Sub

    ''' <summary>
    ''' Same deposited total as txtTotalTaxDeposited1_TextChanged, triggered by the third box.
    ''' </summary>
    Private Sub txtTotalTaxDeposited3_TextChanged(sender As Object, e As EventArgs) Handles txtTotalTaxDeposited3.TextChanged
        txtTotalOfTotalTaxDeposited.Text = Math.Round((Val(txtTotalTaxDeposited1.Text) + Val(txtTotalTaxDeposited2.Text) + Val(txtTotalTaxDeposited3.Text) + Val(txtTotalTaxDeposited4.Text)), 2)

    End Sub

    Private Sub txtTotalTaxDeposited4_Enter(sender As Object, e As EventArgs) Handles txtTotalTaxDeposited4.Enter
        txtTotalTaxDeposited4.SelectAll()

    End Sub

    ''' <summary>
    ''' Same deposited total as txtTotalTaxDeposited1_TextChanged, triggered by the fourth box. The
    ''' result doesn't depend on which box changed last.
    ''' </summary>
    Private Sub txtTotalTaxDeposited4_TextChanged(sender As Object, e As EventArgs) Handles txtTotalTaxDeposited4.TextChanged
        txtTotalOfTotalTaxDeposited.Text = Math.Round((Val(txtTotalTaxDeposited1.Text) + Val(txtTotalTaxDeposited2.Text) + Val(txtTotalTaxDeposited3.Text) + Val(txtTotalTaxDeposited4.Text)), 2)

    End Sub
End Class
