' Keeps the form's derived money fields current as the user types, by chaining TextChanged
' handlers so that each computed box feeds the next. On the income side, salary parts roll up to
' gross salary, then the Section 10 deduction, the previous employer's taxable amount, the other
' deductions, other income and the aggregate deductions, ending at total income. On the tax side,
' tax less rebate has cess and surcharge added, then relief and taxes already deducted are
' subtracted. Writing a Text property raises that box's own TextChanged, and that is how a change
' ripples down the chain. Grid handlers sum columns into total boxes, append rows on forward
' navigation, clear unlocked cells on Delete or Escape, and fill code columns from combo choices.
Option Strict Off
Option Explicit On
Imports System.data.oledb
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class frmForm16
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every input of the gross-salary sum has its own handler with the same formula, so editing
    ''' any one of them recomputes the total. Val reads leading numeric text and gives 0 for empty
    ''' text, so "50000" + "" + "1200.5" yields 51200.5, which Option Strict Off lets the code
    ''' assign straight to Text.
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
    ''' Rebuilds the Section 10 deduction total from column 1 of the grid whenever a cell changes.
    ''' The total box is cleared first so that the loop's running sum starts at zero. Each pass
    ''' writes the box again, so downstream handlers see every partial sum and settle on the final
    ''' one. For example, rows of 1000 and 500 give "", then "1000", then "1500".
    ''' </summary>
    Private Sub sprSection10_Sheet1_CellChanged(sender As Object, e As FarPoint.Win.Spread.SheetViewEventArgs) Handles sprSection10_Sheet1.CellChanged
        ' An index of -1 means the notification does not name a single cell, so there is nothing
        ' to recalculate.
        If e.Column = -1 Or e.Row = -1 Then Exit Sub
        Dim i As Integer
        txtDeduction10.Text = ""
        For i = 0 To sprSection10_Sheet1.NonEmptyRowCount - 1
            txtDeduction10.Text = Val(txtDeduction10.Text) + Val(sprSection10_Sheet1.Cells(i, 1).Value)
        Next i
    End Sub

    ''' <summary>
    ''' Net salary is gross minus the Section 10 total, and it is recomputed from whichever side
    ''' changed. Nothing stops it going negative when the deduction exceeds gross.
    ''' </summary>
    Private Sub txtTotalGrossSalary_TextChanged(sender As Object, e As EventArgs) Handles txtTotalGrossSalary.TextChanged
        txtSalaryAfterDeduction10.Text = Val(txtTotalGrossSalary.Text) - Val(txtDeduction10.Text)
    End Sub

    Private Sub txtDeduction10_TextChanged(sender As Object, e As EventArgs) Handles txtDeduction10.TextChanged
        txtSalaryAfterDeduction10.Text = Val(txtTotalGrossSalary.Text) - Val(txtDeduction10.Text)
    End Sub

    ''' <summary>
    ''' Adds the previous employer's taxable amount to the current net salary. Both operands have
    ''' handlers, so either one can trigger the update.
    ''' </summary>
    Private Sub txtSalaryAfterDeduction10_TextChanged(sender As Object, e As EventArgs) Handles txtSalaryAfterDeduction10.TextChanged
        txtTotalSalAfterDeduction.Text = Val(txtSalaryAfterDeduction10.Text) + Val(txtTaxablePreviousEmployer.Text)
    End Sub

    Private Sub txtTaxablePreviousEmployer_TextChanged(sender As Object, e As EventArgs) Handles txtTaxablePreviousEmployer.TextChanged
        txtTotalSalAfterDeduction.Text = Val(txtSalaryAfterDeduction10.Text) + Val(txtTaxablePreviousEmployer.Text)
    End Sub

    ''' <summary>
    ''' Sums three deduction boxes into the total deduction. Only these two inputs trigger a
    ''' recalculation in this file.
    ''' </summary>
    Private Sub txtEntertainmentAllowance_TextChanged(sender As Object, e As EventArgs) Handles txtEntertainmentAllowance.TextChanged
        txtTotal16Deduction.Text = Val(txtEntertainmentAllowance.Text) + Val(txtProfTax.Text) + Val(txtStandardDeduction.Text)
    End Sub

    Private Sub txtProfTax_TextChanged(sender As Object, e As EventArgs) Handles txtProfTax.TextChanged
        txtTotal16Deduction.Text = Val(txtEntertainmentAllowance.Text) + Val(txtProfTax.Text) + Val(txtStandardDeduction.Text)
    End Sub

    ''' <summary>
    ''' Income chargeable under salary is the combined salary less the total deduction. For example,
    ''' 600000 - 52500 = 547500.
    ''' </summary>
    Private Sub txtTotalSalAfterDeduction_TextChanged(sender As Object, e As EventArgs) Handles txtTotalSalAfterDeduction.TextChanged
        txtIncomeChargeableToSalary.Text = Val(txtTotalSalAfterDeduction.Text) - Val(txtTotal16Deduction.Text)
    End Sub

    Private Sub txtTotal16Deduction_TextChanged(sender As Object, e As EventArgs) Handles txtTotal16Deduction.TextChanged
        txtIncomeChargeableToSalary.Text = Val(txtTotalSalAfterDeduction.Text) - Val(txtTotal16Deduction.Text)
    End Sub

    ''' <summary>
    ''' When navigation advances forward past the sheet's end, one row is appended so that entry can
    ''' continue. Moving backward adds nothing.
    ''' </summary>
    Private Sub sprOtherIncome_Advance(sender As Object, e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprOtherIncome.Advance
        If e.AdvanceNext Then
            sprOtherIncome_Sheet1.RowCount = sprOtherIncome_Sheet1.RowCount + 1
        End If
    End Sub

    Private Sub sprOtherIncome_CellClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprOtherIncome.CellClick
    End Sub

    ''' <summary>
    ''' Sums column 1 of the other-income grid the same way as the Section 10 grid: it clears the
    ''' box, then accumulates, with each partial sum flowing downstream.
    ''' </summary>
    Private Sub sprOtherIncome_Sheet1_CellChanged(sender As Object, e As FarPoint.Win.Spread.SheetViewEventArgs) Handles sprOtherIncome_Sheet1.CellChanged
        If e.Column = -1 Or e.Column = -1 Then Exit Sub
        Dim i As Integer
        txtTotalOtherIncome.Text = ""
        For i = 0 To sprOtherIncome_Sheet1.NonEmptyRowCount - 1
            txtTotalOtherIncome.Text = Val(txtTotalOtherIncome.Text) + Val(sprOtherIncome_Sheet1.Cells(i, 1).Value)
        Next i
    End Sub

    ''' <summary>
    ''' Gross total income is salary income plus other income, and it is recalculated when either
    ''' part changes.
    ''' </summary>
    Private Sub txtIncomeChargeableToSalary_TextChanged(sender As Object, e As EventArgs) Handles txtIncomeChargeableToSalary.TextChanged
        txtGrossTotalIncome.Text = Val(txtIncomeChargeableToSalary.Text) + Val(txtTotalOtherIncome.Text)
    End Sub

    Private Sub txtTotalOtherIncome_TextChanged(sender As Object, e As EventArgs) Handles txtTotalOtherIncome.TextChanged
        txtGrossTotalIncome.Text = Val(txtIncomeChargeableToSalary.Text) + Val(txtTotalOtherIncome.Text)
    End Sub

    Private Sub sprInvestment_Advance(sender As Object, e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprInvestment.Advance
        If e.AdvanceNext Then
            sprInvestment_Sheet1.RowCount = sprInvestment_Sheet1.RowCount + 1
        End If
    End Sub

    Private Sub sprInvestment_CellClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprInvestment.CellClick
    End Sub

    ''' <summary>
    ''' Sums column 2 of the investment grid into the gross amount, then caps the deductible amount
    ''' by the assessment year in txtAY.
    ''' </summary>
    Private Sub sprInvestment_Sheet1_CellChanged(sender As Object, e As FarPoint.Win.Spread.SheetViewEventArgs) Handles sprInvestment_Sheet1.CellChanged
        If e.Column = -1 Or e.Row = -1 Then Exit Sub
        Dim i As Integer
        txtGross80CCE.Text = ""
        For i = 0 To sprInvestment_Sheet1.NonEmptyRowCount - 1
            txtGross80CCE.Text = Val(txtGross80CCE.Text) + Val(sprInvestment_Sheet1.Cells(i, 2).Value)
        Next i
        ' The first four characters of the year are compared as text, which orders four-digit
        ' years correctly. With a gross of 180000, "2016-2017" gives "2016" >= "2015", so the cap
        ' is 150000. "2014-2015" gives "2014", so the cap is 100000. Amounts under the cap pass
        ' through unchanged.
        If Strings.Left(txtAY.Text, 4) >= "2015" Then
            txtDeductible80CCE.Text = IIf(Val(txtGross80CCE.Text) > 150000, 150000, Val(txtGross80CCE.Text))
        Else
            txtDeductible80CCE.Text = IIf(Val(txtGross80CCE.Text) > 100000, 100000, Val(txtGross80CCE.Text))
        End If

    End Sub

    ''' <summary>
    ''' The aggregate deduction is the capped investment deduction plus the other Chapter VIA
    ''' amount, and a change to either recomputes it.
    ''' </summary>
    Private Sub txtDeductible80CCE_TextChanged(sender As Object, e As EventArgs) Handles txtDeductible80CCE.TextChanged
        txtAgrDed.Text = Val(txtDeductible80CCE.Text) + Val(txtOtherChapVIA.Text)
    End Sub

    Private Sub txtOtherChapVIA_TextChanged(sender As Object, e As EventArgs) Handles txtOtherChapVIA.TextChanged
        txtAgrDed.Text = Val(txtDeductible80CCE.Text) + Val(txtOtherChapVIA.Text)
    End Sub

    ''' <summary>
    ''' Total income is gross total income less the aggregate deductions. It is recalculated from
    ''' both sides, so the order in which upstream boxes settle does not affect the final value.
    ''' </summary>
    Private Sub txtGrossTotalIncome_TextChanged(sender As Object, e As EventArgs) Handles txtGrossTotalIncome.TextChanged
        txtTotIncome.Text = Val(txtGrossTotalIncome.Text) - Val(txtAgrDed.Text)
    End Sub

    Private Sub txtAgrDed_TextChanged(sender As Object, e As EventArgs) Handles txtAgrDed.TextChanged
        txtTotIncome.Text = Val(txtGrossTotalIncome.Text) - Val(txtAgrDed.Text)
    End Sub

    ''' <summary>
    ''' The rebate is subtracted from the tax on total income, and either box can trigger the
    ''' update.
    ''' </summary>
    Private Sub txtTaxOn11_TextChanged(sender As Object, e As EventArgs) Handles txtTaxOn11.TextChanged
        txtTaxAfterRebate.Text = Val(txtTaxOn11.Text) - Val(txtRebate87A.Text)
    End Sub

    Private Sub txtRebate87A_TextChanged(sender As Object, e As EventArgs) Handles txtRebate87A.TextChanged
        txtTaxAfterRebate.Text = Val(txtTaxOn11.Text) - Val(txtRebate87A.Text)
    End Sub

    ''' <summary>
    ''' Recomputes the cess on tax after rebate plus surcharge, then the payable amount. The rate
    ''' comes from the financial-year combo on frmAssesseeIndex, compared as text. "2019-2020" &gt;=
    ''' "2018-2019" selects 0.04, and earlier years select 0.03. For example, 50000 + 0 gives a cess
    ''' of 2000 and a payable amount of 52000. Math.Round rounds a .5 midpoint to the even whole
    ''' number.
    ''' </summary>
    Private Sub txtTaxAfterRebate_TextChanged(sender As Object, e As EventArgs) Handles txtTaxAfterRebate.TextChanged
        If frmAssesseeIndex.cboFY.Text >= "2018-2019" Then

            txtEC.Text = Math.Round((Val(txtTaxAfterRebate.Text) + Val(txtSurcharge.Text)) * 0.04).ToString
        Else
            txtEC.Text = Math.Round((Val(txtTaxAfterRebate.Text) + Val(txtSurcharge.Text)) * 0.03).ToString
        End If
        ' The cess must be written before this sum reads it. Writing txtEC also fires its own
        ' handler, which computes the same payable amount.
        txtTaxPayble.Text = Val(txtTaxAfterRebate.Text) + Val(txtSurcharge.Text) + Val(txtEC.Text)
    End Sub

    ''' <summary>
    ''' Same logic as the after-rebate handler, so a surcharge edit also refreshes both the cess and
    ''' the payable amount.
    ''' </summary>
    Private Sub txtSurcharge_TextChanged(sender As Object, e As EventArgs) Handles txtSurcharge.TextChanged
        If frmAssesseeIndex.cboFY.Text >= "2018-2019" Then

            txtEC.Text = Math.Round((Val(txtTaxAfterRebate.Text) + Val(txtSurcharge.Text)) * 0.04).ToString
        Else
            txtEC.Text = Math.Round((Val(txtTaxAfterRebate.Text) + Val(txtSurcharge.Text)) * 0.03).ToString
        End If
        txtTaxPayble.Text = Val(txtTaxAfterRebate.Text) + Val(txtSurcharge.Text) + Val(txtEC.Text)
    End Sub

    ''' <summary>
    ''' Covers direct edits to the cess box. The payable amount uses whatever the box holds, even if
    ''' it differs from the computed rate.
    ''' </summary>
    Private Sub txtEC_TextChanged(sender As Object, e As EventArgs) Handles txtEC.TextChanged
        txtTaxPayble.Text = Val(txtTaxAfterRebate.Text) + Val(txtSurcharge.Text) + Val(txtEC.Text)
    End Sub

    ''' <summary>
    ''' Tax after relief is the payable amount less the relief, and it is recalculated from either
    ''' side.
    ''' </summary>
    Private Sub txtTaxPayble_TextChanged(sender As Object, e As EventArgs) Handles txtTaxPayble.TextChanged
        txtTaxAfterRelief.Text = Val(txtTaxPayble.Text) - Val(txtRelief.Text)
    End Sub

    Private Sub txtRelief_TextChanged(sender As Object, e As EventArgs) Handles txtRelief.TextChanged
        txtTaxAfterRelief.Text = Val(txtTaxPayble.Text) - Val(txtRelief.Text)
    End Sub

    ''' <summary>
    ''' Total tax deducted adds the current and previous employers' amounts.
    ''' </summary>
    Private Sub txtTaxDeductedCurrEmployer_TextChanged(sender As Object, e As EventArgs) Handles txtTaxDeductedCurrEmployer.TextChanged
        txtTotalTaxDeducted.Text = Val(txtTaxDeductedCurrEmployer.Text) + Val(txtTDSPrevEmployer.Text)
    End Sub

    Private Sub txtTDSPrevEmployer_TextChanged(sender As Object, e As EventArgs) Handles txtTDSPrevEmployer.TextChanged
        txtTotalTaxDeducted.Text = Val(txtTaxDeductedCurrEmployer.Text) + Val(txtTDSPrevEmployer.Text)
    End Sub

    ''' <summary>
    ''' The final figure is tax after relief minus total tax deducted. It is negative when the tax
    ''' deducted exceeds the tax due.
    ''' </summary>
    Private Sub txtTaxAfterRelief_TextChanged(sender As Object, e As EventArgs) Handles txtTaxAfterRelief.TextChanged
        txtTaxPayableOrRefund.Text = Val(txtTaxAfterRelief.Text) - Val(txtTotalTaxDeducted.Text)
    End Sub

    Private Sub txtTotalTaxDeducted_TextChanged(sender As Object, e As EventArgs) Handles txtTotalTaxDeducted.TextChanged
        txtTaxPayableOrRefund.Text = Val(txtTaxAfterRelief.Text) - Val(txtTotalTaxDeducted.Text)
    End Sub

    ''' <summary>
    ''' Appends a row on forward advance past the end, like the other grids' Advance handlers.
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
    ''' When a combo in column 0 closes, the matching section code is written to column 1. Matching
    ''' is exact and case-sensitive against these description strings, so any text that matches none
    ''' of them leaves column 1 unchanged.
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
                    Case Else
                End Select
        End Select
    End Sub

    Private Sub sprSection10_Advance(sender As Object, e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprSection10.Advance
        If e.AdvanceNext Then
            sprSection10_Sheet1.RowCount = sprSection10_Sheet1.RowCount + 1
        End If
    End Sub

    ''' <summary>
    ''' Delete or Escape clears the active cell's text, but only when that cell is selected and both
    ''' its column and the cell itself are unlocked. Enter does nothing. The other grids' KeyDown
    ''' handlers apply the same rule.
    ''' </summary>
    Private Sub sprAnnexureI_KeyDown(sender As Object, e As KeyEventArgs) Handles sprAnnexureI.KeyDown
        Dim Row As Integer, Col As Integer
        Row = sprAnnexureI_Sheet1.ActiveRowIndex
        Col = sprAnnexureI_Sheet1.ActiveColumnIndex
        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            ' And evaluates both operands, so the column lock is read even when the cell is not
            ' selected.
            If sprAnnexureI_Sheet1.IsSelected(Row, Col) And sprAnnexureI_Sheet1.Columns(Col).Locked = False Then
                If sprAnnexureI_Sheet1.Cells(Row, Col).Locked = False Then
                    sprAnnexureI_Sheet1.Cells(Row, Col).ResetText()
                End If
            End If
        ElseIf e.KeyCode = Keys.Enter Then

        End If
    End Sub

    Private Sub sprAnnexureII_KeyDown(sender As Object, e As KeyEventArgs) Handles sprAnnexureII.KeyDown
        Dim Row As Integer, Col As Integer
        Row = sprAnnexureII_Sheet1.ActiveRowIndex
        Col = sprAnnexureII_Sheet1.ActiveColumnIndex
        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            If sprAnnexureII_Sheet1.IsSelected(Row, Col) And sprAnnexureII_Sheet1.Columns(Col).Locked = False Then
                If sprAnnexureII_Sheet1.Cells(Row, Col).Locked = False Then
                    sprAnnexureII_Sheet1.Cells(Row, Col).ResetText()
                End If
            End If
        ElseIf e.KeyCode = Keys.Enter Then

        End If
    End Sub

    Private Sub sprDeduction_KeyDown(sender As Object, e As KeyEventArgs) Handles sprDeduction.KeyDown
        Dim Row As Integer, Col As Integer
        Row = sprDeduction_Sheet1.ActiveRowIndex
        Col = sprDeduction_Sheet1.ActiveColumnIndex
        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            If sprDeduction_Sheet1.IsSelected(Row, Col) And sprDeduction_Sheet1.Columns(Col).Locked = False Then
                If sprDeduction_Sheet1.Cells(Row, Col).Locked = False Then
                    sprDeduction_Sheet1.Cells(Row, Col).ResetText()
                End If
            End If
        ElseIf e.KeyCode = Keys.Enter Then

        End If
    End Sub

    Private Sub sprInvestment_KeyDown(sender As Object, e As KeyEventArgs) Handles sprInvestment.KeyDown
        Dim Row As Integer, Col As Integer
        Row = sprInvestment_Sheet1.ActiveRowIndex
        Col = sprInvestment_Sheet1.ActiveColumnIndex
        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            If sprInvestment_Sheet1.IsSelected(Row, Col) And sprInvestment_Sheet1.Columns(Col).Locked = False Then
                If sprInvestment_Sheet1.Cells(Row, Col).Locked = False Then
                    sprInvestment_Sheet1.Cells(Row, Col).ResetText()
                End If
            End If
        ElseIf e.KeyCode = Keys.Enter Then

        End If

    End Sub

    ''' <summary>
    ''' Derives the investment code in column 1 from the ending of the column 0 choice.
    ''' "...80CCD(1)" does not end with "80CCD", so the bare 80CCD test cannot shadow the bracketed
    ''' codes. Any text that ends in none of the four checked codes, including an empty cell, gets
    ''' "80C".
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
        Dim Row As Integer, Col As Integer
        Row = sprOtherIncome_Sheet1.ActiveRowIndex
        Col = sprOtherIncome_Sheet1.ActiveColumnIndex
        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            If sprOtherIncome_Sheet1.IsSelected(Row, Col) And sprOtherIncome_Sheet1.Columns(Col).Locked = False Then
                If sprOtherIncome_Sheet1.Cells(Row, Col).Locked = False Then
                    sprOtherIncome_Sheet1.Cells(Row, Col).ResetText()
                End If
            End If
        ElseIf e.KeyCode = Keys.Enter Then

        End If
    End Sub

    Private Sub sprSection10_KeyDown(sender As Object, e As KeyEventArgs) Handles sprSection10.KeyDown
        Dim Row As Integer, Col As Integer
        Row = sprSection10_Sheet1.ActiveRowIndex
        Col = sprSection10_Sheet1.ActiveColumnIndex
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
    ''' Only edits to column 0 recompute the deposited total, and it sums that column over the
    ''' non-empty rows. The box is cleared first so the running sum starts from zero.
    ''' </summary>
    Private Sub sprAnnexureI_Sheet1_CellChanged(sender As Object, e As FarPoint.Win.Spread.SheetViewEventArgs) Handles sprAnnexureI_Sheet1.CellChanged
        If e.Column = -1 Or e.Row = -1 Then Exit Sub
        If e.Column = 0 Then
            Dim i As Integer
            txtTotalDepositedI.Text = ""
            For i = 0 To sprAnnexureI_Sheet1.NonEmptyRowCount - 1
                txtTotalDepositedI.Text = Val(txtTotalDepositedI.Text) + Val(sprAnnexureI_Sheet1.Cells(i, 0).Value)
            Next i
        End If
    End Sub

End Class
