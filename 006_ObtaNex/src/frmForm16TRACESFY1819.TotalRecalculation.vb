' Keeps the derived amounts on this certificate screen in step with what the user types, and
' handles the grid, button and panel events around them. Amount boxes are read with Val, so blank
' or non-numeric text counts as zero, and each TextChanged handler writes a sum or difference into
' another box. Writing a box's Text raises that box's own TextChanged, so totals flow down a
' chain: salary parts A, B and C feed gross salary, whose change then recomputes the salary left
' after section 10. The spreadsheet grids add a row when the user advances forward, clear an
' unlocked selected cell on Delete or Escape, and re-total a fixed column when one of their cells
' changes. Buttons start the Part B fill, the export panel and the folder choice.
Imports FarPoint.Win.Spread

Partial Public Class frmForm16TRACESFY1819
    Inherits Form

    Private Sub btnFillPartBSelected_Click(sender As Object, e As EventArgs) Handles btnFillPartBSelected.Click
        ' Any error in the import jumps to L1, so the success message and the refresh below run
        ' only when the chosen import returns normally.
        On Error GoTo L1

        ' The checkbox picks the source for Part B: ticked calls the Computation variant, unticked
        ' the plain one, and both receive the PAN and certificate number exactly as typed.
        If chkFillFromComputation.Checked = True Then
            Import16PARTBNewComputation(txtEmployeePAN.Text, txtCertificateNo.Text)
        Else
            Import16PARTBNew(txtEmployeePAN.Text, txtCertificateNo.Text)
        End If

        ' This handler does not check the PAN itself; it only passes it through, which is why the
        ' message is conditional.
        MsgBox("Part B Filled Successfully for selected employee (provided PAN is Valid)")
        ' Calls the certificate list's selection-changed handler directly with this click's sender
        ' and arguments, so whatever that handler does on a new selection runs again after the
        ' import.
        cboCertificateList_SelectedIndexChanged(sender, e)
L0:     Exit Sub
' Err.Description is shown on its own line; Resume L0 then clears the error and leaves through
' Exit Sub.
L1:     MsgBox("Error at frmForm16TRACESFY1819 : btnFillPartBSelected_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Selecting all on entry makes typing replace the old amount rather than append to it; the
    ''' other Enter handlers in this file do the same for their boxes.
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

    Private Sub txtSalaryA_TextChanged(sender As Object, e As EventArgs) Handles txtSalaryA.TextChanged, txtSalaryB.TextChanged, txtSalaryC.TextChanged
        ' Example: A = "500000", B = "20000", C = "" gives 500000 + 20000 + 0 = 520000. Val stops
        ' at the first character it cannot read, so "1,20,000" counts as 1. Writing the sum raises
        ' txtTotalGrossSalary's TextChanged, which updates the salary after section 10.
        txtTotalGrossSalary.Text = Val(txtSalaryA.Text) + Val(txtSalaryB.Text) + Val(txtSalaryC.Text)
    End Sub

    Private Sub sprSection10_Sheet1_CellChanged(sender As Object, e As SheetViewEventArgs) Handles sprSection10_Sheet1.CellChanged
        ' A -1 row or column index does not name a single cell, so such changes are ignored.
        If e.Column = -1 Or e.Row = -1 Then Exit Sub
        ' The total is rebuilt from scratch on each change; clearing first makes the loop start
        ' from Val("") = 0, so edits that lower a value are reflected too.
        txtOtherSection10Exempt.Text = ""
        For u = 0 To sprSection10_Sheet1.NonEmptyRowCount - 1
            ' Only column 2 is summed, over rows 0 to NonEmptyRowCount - 1, and blank or text
            ' cells add 0. The running total is kept in the box's own text between iterations;
            ' example: 12000 and 8000 in column 2 give "20000".
            txtOtherSection10Exempt.Text = CStr(Val(txtOtherSection10Exempt.Text) + Val(sprSection10_Sheet1.Cells(u, 2).Value))
        Next
    End Sub

    Private Sub txtDeduction10_Enter(sender As Object, e As EventArgs) Handles txtDeduction10.Enter
        txtDeduction10.SelectAll()
    End Sub

    Private Sub txtTotalGrossSalary_Enter(sender As Object, e As EventArgs) Handles txtTotalGrossSalary.Enter
        txtTotalGrossSalary.SelectAll()
    End Sub

    Private Sub txtTotalGrossSalary_TextChanged(sender As Object, e As EventArgs) Handles txtTotalGrossSalary.TextChanged, txtDeduction10.TextChanged
        ' Example: gross 520000 less a section 10 deduction of 20000 leaves 500000; a deduction
        ' larger than gross gives a negative result, as nothing here clamps it.
        txtCurrEmployerSalaryAfterUnderSec10Ded.Text = Val(txtTotalGrossSalary.Text) - Val(txtDeduction10.Text)
    End Sub

    Private Sub txtEntertainmentAllowance_Enter(sender As Object, e As EventArgs) Handles txtEntertainmentAllowance.Enter
        txtEntertainmentAllowance.SelectAll()
    End Sub

    Private Sub txtEntertainmentAllowance_TextChanged(sender As Object, e As EventArgs) Handles txtEntertainmentAllowance.TextChanged
        ' Entertainment allowance, professional tax and standard deduction are added; txtProfTax's
        ' handler recomputes the same sum, so an edit to either of those two boxes refreshes the
        ' total.
        txtTotal16Deduction.Text = Val(txtEntertainmentAllowance.Text) + Val(txtProfTax.Text) + Val(txtStandardDeduction.Text)
    End Sub

    Private Sub txtProfTax_Enter(sender As Object, e As EventArgs) Handles txtProfTax.Enter
        txtProfTax.SelectAll()
    End Sub

    Private Sub txtProfTax_TextChanged(sender As Object, e As EventArgs) Handles txtProfTax.TextChanged
        txtTotal16Deduction.Text = Val(txtEntertainmentAllowance.Text) + Val(txtProfTax.Text) + Val(txtStandardDeduction.Text)
    End Sub

    Private Sub txtIncomeChargeableToSalary_Enter(sender As Object, e As EventArgs) Handles txtIncomeChargeableToSalary.Enter
        txtIncomeChargeableToSalary.SelectAll()
    End Sub

    Private Sub txtTotalOtherSourceIncome_Enter(sender As Object, e As EventArgs) Handles txtTotalOtherSourceIncome.Enter
        txtTotalOtherSourceIncome.SelectAll()
    End Sub

    Private Sub txtIncomeChargeableToSalary_TextChanged(sender As Object, e As EventArgs) Handles txtIncomeChargeableToSalary.TextChanged, txtTotalOtherSourceIncome.TextChanged
        ' Writing the result raises txtGrossTotalIncome's TextChanged, which in turn refreshes
        ' taxable income.
        txtGrossTotalIncome.Text = Val(txtIncomeChargeableToSalary.Text) + Val(txtTotalOtherSourceIncome.Text)
    End Sub

    Private Sub txtAgrDed_Enter(sender As Object, e As EventArgs) Handles txtAgrDed.Enter
        txtAgrDed.SelectAll()
    End Sub

    Private Sub txtGrossTotalIncome_Enter(sender As Object, e As EventArgs) Handles txtGrossTotalIncome.Enter
        txtGrossTotalIncome.SelectAll()
    End Sub

    Private Sub txtGrossTotalIncome_TextChanged_1(sender As Object, e As EventArgs) Handles txtAgrDed.TextChanged, txtGrossTotalIncome.TextChanged
        ' Handles both boxes, so changing either gross total income or the aggregate deduction
        ' recomputes taxable income, e.g. 550000 - 150000 = 400000.
        txtTotalTaxableIncome.Text = Val(txtGrossTotalIncome.Text) - Val(txtAgrDed.Text)
    End Sub

    Private Sub txtTaxPayble_Enter(sender As Object, e As EventArgs) Handles txtTaxPayble.Enter
        txtTaxPayble.SelectAll()
    End Sub

    Private Sub txtTaxPayble_TextChanged(sender As Object, e As EventArgs) Handles txtTaxPayble.TextChanged
        ' Writing tax after relief raises its TextChanged, which pushes the new figure into tax
        ' payable or refund; the relief handler below repeats this formula so edits on either side
        ' take effect.
        txtTaxAfterRelief.Text = Val(txtTaxPayble.Text) - Val(txtRelief.Text)
    End Sub

    Private Sub txtRelief_Enter(sender As Object, e As EventArgs) Handles txtRelief.Enter
        txtRelief.SelectAll()
    End Sub

    Private Sub txtRelief_TextChanged(sender As Object, e As EventArgs) Handles txtRelief.TextChanged
        txtTaxAfterRelief.Text = Val(txtTaxPayble.Text) - Val(txtRelief.Text)
    End Sub

    Private Sub txtTaxDeductedCurrEmployer_Enter(sender As Object, e As EventArgs) Handles txtTaxDeductedCurrEmployer.Enter
        txtTaxDeductedCurrEmployer.SelectAll()
    End Sub

    Private Sub txtTaxDeductedCurrEmployer_TextChanged(sender As Object, e As EventArgs) Handles txtTaxDeductedCurrEmployer.TextChanged
        ' Current-employer tax plus previous-employer TDS; the result reaches tax payable or
        ' refund through txtTotalTaxDeducted's TextChanged.
        txtTotalTaxDeducted.Text = Val(txtTaxDeductedCurrEmployer.Text) + Val(txtTDSPrevEmployer.Text)
    End Sub

    Private Sub txtTDSPrevEmployer_Enter(sender As Object, e As EventArgs) Handles txtTDSPrevEmployer.Enter
        txtTDSPrevEmployer.SelectAll()
    End Sub

    Private Sub txtTDSPrevEmployer_TextChanged(sender As Object, e As EventArgs) Handles txtTDSPrevEmployer.TextChanged
        txtTotalTaxDeducted.Text = Val(txtTaxDeductedCurrEmployer.Text) + Val(txtTDSPrevEmployer.Text)
    End Sub

    Private Sub txtTaxAfterRelief_Enter(sender As Object, e As EventArgs) Handles txtTaxAfterRelief.Enter
        txtTaxAfterRelief.SelectAll()
    End Sub

    Private Sub txtTaxAfterRelief_TextChanged(sender As Object, e As EventArgs) Handles txtTaxAfterRelief.TextChanged
        ' Positive when tax after relief exceeds the tax deducted and negative otherwise, e.g.
        ' 45000 after relief against 50000 deducted gives -5000.
        txtTaxPayableOrRefund.Text = Val(txtTaxAfterRelief.Text) - Val(txtTotalTaxDeducted.Text)
    End Sub

    Private Sub txtTotalTaxDeducted_Enter(sender As Object, e As EventArgs) Handles txtTotalTaxDeducted.Enter
        txtTotalTaxDeducted.SelectAll()
    End Sub

    Private Sub txtTotalTaxDeducted_TextChanged(sender As Object, e As EventArgs) Handles txtTotalTaxDeducted.TextChanged
        ' Same formula as above, so the result stays current whichever of its two inputs changes
        ' last.
        txtTaxPayableOrRefund.Text = Val(txtTaxAfterRelief.Text) - Val(txtTotalTaxDeducted.Text)
    End Sub

    Private Sub sprAnnexureI_Advance(sender As Object, e As AdvanceEventArgs) Handles sprAnnexureI.Advance
        ' Only a forward advance grows the sheet by one row, giving the user a fresh row to keep
        ' typing into; a backward advance leaves the row count alone. The other three grids follow
        ' the same pattern.
        If e.AdvanceNext = True Then
            sprAnnexureI_Sheet1.RowCount += 1
        End If
    End Sub

    Private Sub sprAnnexureII_Advance(sender As Object, e As AdvanceEventArgs) Handles sprAnnexureII.Advance
        If e.AdvanceNext = True Then
            sprAnnexureII_Sheet1.RowCount += 1
        End If
    End Sub

    Private Sub sprDeduction_Advance(sender As Object, e As AdvanceEventArgs) Handles sprDeduction.Advance
        If e.AdvanceNext = True Then
            sprDeduction_Sheet1.RowCount += 1
        End If
    End Sub

    ''' <summary>
    ''' Keeps the two combo columns of a deduction row consistent: picking a description in column 0
    ''' fills its section code in column 1, and picking a code fills the description.
    ''' </summary>
    Private Sub sprDeduction_ComboCloseUp(sender As Object, e As EditorNotifyEventArgs) Handles sprDeduction.ComboCloseUp
        Dim sSection As String
        Dim sSubSection As String

        Select Case e.Column
            Case 0
                sSection = sprDeduction_Sheet1.Cells(e.Row, 0).Text

                ' The text must match a case exactly as written, including its spelling; any other
                ' value leaves column 1 unchanged.
                Select Case sSection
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
                End Select


            ' The reverse of the table above, so each pair must read the same in both lists;
            ' changing one entry needs the same change in the other.
            Case 1
                sSubSection = sprDeduction_Sheet1.Cells(e.Row, 1).Text

                Select Case sSubSection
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
                End Select


        End Select
    End Sub


    Private Sub sprSection10_Advance(sender As Object, e As AdvanceEventArgs) Handles sprSection10.Advance
        If e.AdvanceNext = True Then
            sprSection10_Sheet1.RowCount += 1
        End If
    End Sub

    Private Sub sprAnnexureI_KeyDown(sender As Object, e As KeyEventArgs) Handles sprAnnexureI.KeyDown
        Dim Row As Integer = sprAnnexureI_Sheet1.ActiveRowIndex
        Dim Col As Integer = sprAnnexureI_Sheet1.ActiveColumnIndex

        ' Delete or Escape clears only the active cell, and only when it is selected and not
        ' locked.
        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            If sprAnnexureI_Sheet1.IsSelected(Row, Col) And Not sprAnnexureI_Sheet1.Cells(Row, Col).Locked Then
                sprAnnexureI_Sheet1.Cells(Row, Col).ResetText()
            End If
        ElseIf e.KeyCode = Keys.Enter Then

        End If
    End Sub

    Private Sub sprAnnexureII_KeyDown(sender As Object, e As KeyEventArgs) Handles sprAnnexureII.KeyDown
        Dim Row As Integer = sprAnnexureII_Sheet1.ActiveRowIndex
        Dim Col As Integer = sprAnnexureII_Sheet1.ActiveColumnIndex

        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            If sprAnnexureII_Sheet1.IsSelected(Row, Col) And Not sprAnnexureII_Sheet1.Cells(Row, Col).Locked Then
                sprAnnexureII_Sheet1.Cells(Row, Col).ResetText()
            End If
        ElseIf e.KeyCode = Keys.Enter Then

        End If
    End Sub

    Private Sub sprDeduction_KeyDown(sender As Object, e As KeyEventArgs) Handles sprDeduction.KeyDown
        Dim Row As Integer = sprDeduction_Sheet1.ActiveRowIndex
        Dim Col As Integer = sprDeduction_Sheet1.ActiveColumnIndex

        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            If sprDeduction_Sheet1.IsSelected(Row, Col) And Not sprDeduction_Sheet1.Cells(Row, Col).Locked Then
                sprDeduction_Sheet1.Cells(Row, Col).ResetText()
            End If

        ElseIf e.KeyCode = Keys.Enter Then
        End If
    End Sub

    Private Sub sprSection10_KeyDown(sender As Object, e As KeyEventArgs) Handles sprSection10.KeyDown
        Dim Row As Integer = sprSection10_Sheet1.ActiveRowIndex
        Dim Col As Integer = sprSection10_Sheet1.ActiveColumnIndex

        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            If sprSection10_Sheet1.IsSelected(Row, Col) And Not sprSection10_Sheet1.Cells(Row, Col).Locked Then
                sprSection10_Sheet1.Cells(Row, Col).ResetText()
            End If
        ElseIf e.KeyCode = Keys.Enter Then

        End If
    End Sub

    Private Sub sprAnnexureI_Sheet1_CellChanged(sender As Object, e As SheetViewEventArgs) Handles sprAnnexureI_Sheet1.CellChanged
        If e.Column = -1 Or e.Row = -1 Then Exit Sub

        ' Only edits in column 0 trigger a re-total, since column 0 is the only column summed into
        ' txtTotalDepositedI; unlike CalculateAnnexureTotal, this total is not rounded.
        If e.Column = 0 Then
            txtTotalDepositedI.Text = ""
            For u = 0 To sprAnnexureI_Sheet1.NonEmptyRowCount - 1
                txtTotalDepositedI.Text = CStr(Val(txtTotalDepositedI.Text) + Val(sprAnnexureI_Sheet1.Cells(u, 0).Value))
            Next
        End If

    End Sub


    Private Sub sprAnnexureII_Sheet1_CellChanged(sender As Object, e As SheetViewEventArgs) Handles sprAnnexureII_Sheet1.CellChanged
        If e.Column = -1 Or e.Row = -1 Then Exit Sub

        ' Same as Annexure I, totalling column 0 of Annexure II into txtTotalDepositedII.
        If e.Column = 0 Then
            txtTotalDepositedII.Text = ""
            For u = 0 To sprAnnexureII_Sheet1.NonEmptyRowCount - 1
                txtTotalDepositedII.Text = CStr(Val(txtTotalDepositedII.Text) + Val(sprAnnexureII_Sheet1.Cells(u, 0).Value))
            Next
        End If
    End Sub

    ''' <summary>
    ''' Recomputes both annexure totals from column 0 of each sheet with the same loop as the two
    ''' CellChanged handlers, then rounds each to two decimals.
    ''' </summary>
    Private Sub CalculateAnnexureTotal()
        Dim i As Integer

        txtTotalDepositedI.Text = ""
        For i = 0 To sprAnnexureI_Sheet1.NonEmptyRowCount - 1
            txtTotalDepositedI.Text = CStr(Val(txtTotalDepositedI.Text) + Val(sprAnnexureI_Sheet1.Cells(i, 0).Value))
        Next

        txtTotalDepositedII.Text = ""
        For i = 0 To sprAnnexureII_Sheet1.NonEmptyRowCount - 1
            txtTotalDepositedII.Text = CStr(Val(txtTotalDepositedII.Text) + Val(sprAnnexureII_Sheet1.Cells(i, 0).Value))
        Next

        ' Math.Round defaults to banker's rounding, so an exact halfway value goes to the even
        ' digit; e.g. 1234.567 becomes 1234.57.
        txtTotalDepositedI.Text = Math.Round(Val(txtTotalDepositedI.Text), 2)
        txtTotalDepositedII.Text = Math.Round(Val(txtTotalDepositedII.Text), 2)
    End Sub

    ''' <summary>
    ''' Each click uses a new dialog. Only a folder picked with OK overwrites txtPath; Cancel keeps
    ''' it.
    ''' </summary>
    Private Sub cmdBrowse_Click(sender As Object, e As EventArgs) Handles cmdBrowse.Click
        On Error Resume Next
        Dim FBD As New FolderBrowserDialog
        If FBD.ShowDialog() = DialogResult.OK Then
            txtPath.Text = FBD.SelectedPath
        End If
    End Sub

    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        ' Only hides the group; it stays a child of Panel2, so the next export click simply shows
        ' it again.
        grpExportAndMerge.Visible = False
    End Sub

    Private Sub btnExportCertificate_Click(sender As Object, e As EventArgs) Handles btnExportCertificate.Click
        ' Making Panel2 the parent means the location (0, 0) below is measured from Panel2's
        ' top-left corner, and the 950 by 600 size covers that area.
        Panel2.Controls.Add(grpExportAndMerge)
        grpExportAndMerge.Visible = True
        grpExportAndMerge.BringToFront()
        grpExportAndMerge.Location = New Point(0, 0)
        grpExportAndMerge.Size = New Point(950, 600)
        ' The bulk export frame is shown and brought in front of its sibling controls so it is not
        ' left hidden behind them.
        frBulkExport.Visible = True
        frBulkExport.BringToFront()
    End Sub


    Private Sub txtAmtPaid1_Enter(sender As Object, e As EventArgs) Handles txtAmtPaid1.Enter
        txtAmtPaid1.SelectAll()
    End Sub

    Private Sub txtAmtPaid1_TextChanged(sender As Object, e As EventArgs) Handles txtAmtPaid1.TextChanged
        ' Boxes 1 to 4 are summed and rounded to two decimals into box 5; example: "1000.5",
        ' "250.25", "" and "abc" give 1250.75. Each of the four boxes carries its own copy of this
        ' formula.
        txtAmtPaid5.Text = Math.Round(Val(txtAmtPaid1.Text) + Val(txtAmtPaid2.Text) + Val(txtAmtPaid3.Text) + Val(txtAmtPaid4.Text), 2)
    End Sub

    Private Sub txtAmtPaid2_Enter(sender As Object, e As EventArgs) Handles txtAmtPaid2.Enter
        txtAmtPaid2.SelectAll()
    End Sub

    Private Sub txtAmtPaid2_TextChanged(sender As Object, e As EventArgs) Handles txtAmtPaid2.TextChanged
        txtAmtPaid5.Text = Math.Round(Val(txtAmtPaid1.Text) + Val(txtAmtPaid2.Text) + Val(txtAmtPaid3.Text) + Val(txtAmtPaid4.Text), 2)
    End Sub

    Private Sub txtAmtPaid3_Enter(sender As Object, e As EventArgs) Handles txtAmtPaid3.Enter
        txtAmtPaid3.SelectAll()
    End Sub

    Private Sub txtAmtPaid3_TextChanged(sender As Object, e As EventArgs) Handles txtAmtPaid3.TextChanged
        txtAmtPaid5.Text = Math.Round(Val(txtAmtPaid1.Text) + Val(txtAmtPaid2.Text) + Val(txtAmtPaid3.Text) + Val(txtAmtPaid4.Text), 2)
    End Sub

    Private Sub txtAmtPaid4_Enter(sender As Object, e As EventArgs) Handles txtAmtPaid4.Enter
        txtAmtPaid4.SelectAll()
    End Sub

    Private Sub txtAmtPaid4_TextChanged(sender As Object, e As EventArgs) Handles txtAmtPaid4.TextChanged
        txtAmtPaid5.Text = Math.Round(Val(txtAmtPaid1.Text) + Val(txtAmtPaid2.Text) + Val(txtAmtPaid3.Text) + Val(txtAmtPaid4.Text), 2)
    End Sub

    Private Sub txtTotalTaxDeducted1_Enter(sender As Object, e As EventArgs) Handles txtTotalTaxDeducted1.Enter
        txtTotalTaxDeducted1.SelectAll()
    End Sub

    Private Sub txtTotalTaxDeducted1_TextChanged(sender As Object, e As EventArgs) Handles txtTotalTaxDeducted1.TextChanged
        ' The four deducted amounts total into txtTotalOfTotalTaxDeducted, rounded to two places;
        ' the handlers for boxes 1 to 4 repeat this line so an edit to any of them refreshes it.
        txtTotalOfTotalTaxDeducted.Text = Math.Round(Val(txtTotalTaxDeducted1.Text) + Val(txtTotalTaxDeducted2.Text) + Val(txtTotalTaxDeducted3.Text) + Val(txtTotalTaxDeducted4.Text), 2)
    End Sub

    Private Sub txtTotalTaxDeposited1_Enter(sender As Object, e As EventArgs) Handles txtTotalTaxDeposited1.Enter
        txtTotalTaxDeposited1.SelectAll()
    End Sub

    Private Sub txtTotalTaxDeposited1_TextChanged(sender As Object, e As EventArgs) Handles txtTotalTaxDeposited1.TextChanged
        ' Deposited amounts 1 to 4 are totalled the same way into txtTotalOfTotalTaxDeposited; the
        ' handlers for boxes 2 and 3 below repeat this formula.
        txtTotalOfTotalTaxDeposited.Text = Math.Round(Val(txtTotalTaxDeposited1.Text) + Val(txtTotalTaxDeposited2.Text) + Val(txtTotalTaxDeposited3.Text) + Val(txtTotalTaxDeposited4.Text), 2)
    End Sub

    Private Sub txtTotalTaxDeducted2_Enter(sender As Object, e As EventArgs) Handles txtTotalTaxDeducted2.Enter
        txtTotalTaxDeducted2.SelectAll()
    End Sub

    Private Sub txtTotalTaxDeducted2_TextChanged(sender As Object, e As EventArgs) Handles txtTotalTaxDeducted2.TextChanged
        txtTotalOfTotalTaxDeducted.Text = Math.Round(Val(txtTotalTaxDeducted1.Text) + Val(txtTotalTaxDeducted2.Text) + Val(txtTotalTaxDeducted3.Text) + Val(txtTotalTaxDeducted4.Text), 2)
    End Sub

    Private Sub txtTotalTaxDeducted3_Enter(sender As Object, e As EventArgs) Handles txtTotalTaxDeducted3.Enter
        txtTotalTaxDeducted3.SelectAll()
    End Sub

    Private Sub txtTotalTaxDeducted3_TextChanged(sender As Object, e As EventArgs) Handles txtTotalTaxDeducted3.TextChanged
        txtTotalOfTotalTaxDeducted.Text = Math.Round(Val(txtTotalTaxDeducted1.Text) + Val(txtTotalTaxDeducted2.Text) + Val(txtTotalTaxDeducted3.Text) + Val(txtTotalTaxDeducted4.Text), 2)
    End Sub

    Private Sub txtTotalTaxDeducted4_EnabledChanged(sender As Object, e As EventArgs) Handles txtTotalTaxDeducted4.EnabledChanged

    End Sub

    Private Sub txtTotalTaxDeducted4_Enter(sender As Object, e As EventArgs) Handles txtTotalTaxDeducted4.Enter
        txtTotalTaxDeducted4.SelectAll()
    End Sub

    Private Sub txtTotalTaxDeducted4_TextChanged(sender As Object, e As EventArgs) Handles txtTotalTaxDeducted4.TextChanged
        txtTotalOfTotalTaxDeducted.Text = Math.Round(Val(txtTotalTaxDeducted1.Text) + Val(txtTotalTaxDeducted2.Text) + Val(txtTotalTaxDeducted3.Text) + Val(txtTotalTaxDeducted4.Text), 2)
    End Sub

    Private Sub txtTotalTaxDeposited2_Enter(sender As Object, e As EventArgs) Handles txtTotalTaxDeposited2.Enter
        txtTotalTaxDeposited2.SelectAll()
    End Sub

    Private Sub txtTotalTaxDeposited2_TextChanged(sender As Object, e As EventArgs) Handles txtTotalTaxDeposited2.TextChanged
        txtTotalOfTotalTaxDeposited.Text = Math.Round(Val(txtTotalTaxDeposited1.Text) + Val(txtTotalTaxDeposited2.Text) + Val(txtTotalTaxDeposited3.Text) + Val(txtTotalTaxDeposited4.Text), 2)
    End Sub

    Private Sub txtTotalTaxDeposited3_Enter(sender As Object, e As EventArgs) Handles txtTotalTaxDeposited3.Enter
        txtTotalTaxDeposited3.SelectAll()
    End Sub

    Private Sub txtTotalTaxDeposited3_TextChanged(sender As Object, e As EventArgs) Handles txtTotalTaxDeposited3.TextChanged
        txtTotalOfTotalTaxDeposited.Text = Math.Round(Val(txtTotalTaxDeposited1.Text) + Val(txtTotalTaxDeposited2.Text) + Val(txtTotalTaxDeposited3.Text) + Val(txtTotalTaxDeposited4.Text), 2)
    End Sub

    Private Sub txtTotalTaxDeposited4_Enter(sender As Object, e As EventArgs) Handles txtTotalTaxDeposited4.Enter
        ' Selects the whole amount on entry, like the other boxes in this group.
        txtTotalTaxDeposited4.SelectAll()
    End Sub
End Class
