' Splits a total computed from a base amount and a rate into tax, surcharge and levy rows on the
' entry grid, and moves the grid cursor through its input cells. Both calculation routines read
' the amount from row 5 column 1 and the rate from row 0 column 3, or from row 7 column 1 when
' that cell is empty. They write the whole-unit total to row 6 of column 3 and back it out into
' rows 3, 4 and 5 of the same column, dividing by a factor chosen from the surcharge rate and the
' lblFY text. CalculateTDS keeps two decimals in each split row, while CalculateTDSRounded works
' in whole units and makes the three rows add up exactly to row 6. The key handler walks Enter and
' Tab down columns 1, 3 and 5, and after the last row of column 5 it disables the grid and opens
' the save panel.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Math
Imports System.Reflection.Emit
Imports System.Windows.Forms.ListView

Partial Public Class frmNonSalaryNonResidence
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills rows 3 to 6 of column 3, keeping two decimals in the split rows. blnEC brings in the
    ''' levy row, blnSC brings in the surcharge row, and dblSCRate picks the surcharge factor. The
    ''' rate is matched against exact Double literals, so a caller must pass exactly 0.05, 0.02,
    ''' 0.1, 0.12 or 0.15 to get a surcharge split. With blnSC set but blnEC clear, no branch runs:
    ''' rows 3 to 5 keep their earlier values and only row 6 is refreshed.
    ''' </summary>
    Private Sub CalculateTDS(blnEC As Boolean, blnSC As Boolean, dblSCRate As Double)
        'Black line calculation -Both not
        Dim dblCessAmountToDeduct, dblSurchargeAmountToDeduct, dblEductionAmountToDeduct, dblTaxAmountToDeduct, dblTDSToDeduct, dblRoundOff, dblActualTDS As Double
        Dim strRoundedTDS As String
        Dim RateOfTax As Double
        strRoundedTDS = sprEntry_Sheet1.Cells(5, 7).Text
        ' Val reads only the leading number in the cell, so an entry that does not start with
        ' digits counts as 0 and every row of the split comes out 0.
        dblTDSToDeduct = Val(sprEntry_Sheet1.Cells(5, 1).Value)
        ' A rate typed in row 0 of column 3 takes precedence. The rate in row 7 of column 1 is
        ' used only when that cell's text is empty.
        If sprEntry_Sheet1.Cells(0, 3).Text <> "" Then
            RateOfTax = Val(sprEntry_Sheet1.Cells(0, 3).Value)
        Else
            RateOfTax = Val(sprEntry_Sheet1.Cells(7, 1).Value)
        End If
        ' Row 6 holds amount times rate over 100, rounded to a whole unit; for example, 100000 at
        ' rate 10 gives 10000. Math.Round with no mode uses banker's rounding, so an exact half
        ' goes to the even neighbour (2.5 becomes 2, 3.5 becomes 4).
        sprEntry_Sheet1.Cells(6, 3).Value = Math.Round(dblTDSToDeduct * RateOfTax / 100, 0)
        ' The same whole-unit total is kept in a local, so every branch splits exactly the figure
        ' shown in row 6.
        dblActualTDS = Math.Round(dblTDSToDeduct * RateOfTax / 100, 0)
        ' The row 4 label in column 2 is set whenever blnSC is true, whatever the rate turns out
        ' to be.
        If blnSC Then sprEntry_Sheet1.Cells(4, 2).Text = "   Surcharge"
        ' With neither flag set, the whole total goes to the tax row and the surcharge and levy
        ' rows are zeroed.
        If (blnEC = False) And (blnSC = False) Then
            ' The total is already whole, so rounding it to two places leaves it unchanged.
            sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(dblActualTDS, 2)
            sprEntry_Sheet1.Cells(4, 3).Value = 0
            sprEntry_Sheet1.Cells(5, 3).Value = 0
        ElseIf (blnEC = True) And (blnSC = False) Then
            ' lblFY.Text is compared as a string. This works as a year test only while the label
            ' keeps the same fixed-width year-year form as the cut-off text. At or after the
            ' cut-off the levy is 4 percent; before it, 3 percent.
            If lblFY.Text >= "2018-2019" Then
                ' The levy is a percentage of tax, so total = tax × 1.04 and tax = total / 104 ×
                ' 100. A total of 10000 gives a tax of 9615.38 and a levy of 384.62, which add
                ' back to 10000.00.
                sprEntry_Sheet1.Cells(3, 3).Value = Math.Round((dblActualTDS / 104) * 100, 2)
                ' The levy is computed from the rounded tax rather than the raw quotient, so it
                ' matches the figure shown in row 3.
                dblTaxAmountToDeduct = Math.Round(((dblActualTDS / 104) * 100), 2)
                sprEntry_Sheet1.Cells(4, 3).Value = 0
                dblSurchargeAmountToDeduct = 0
                ' The surcharge is 0 here, so the levy is 4 percent of tax alone.
                sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.04), 2)
            Else
                ' This is the same back-out with a 3 percent levy: tax = total / 103 × 100. A
                ' total of 10000 gives 9708.74 and a levy of 291.26, adding to 10000.00.
                sprEntry_Sheet1.Cells(3, 3).Value = Math.Round((dblActualTDS / 103) * 100, 2)
                dblTaxAmountToDeduct = Math.Round(((dblActualTDS / 103) * 100), 2)
                sprEntry_Sheet1.Cells(4, 3).Value = 0
                dblSurchargeAmountToDeduct = 0
                sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.03), 2)
            End If
        ElseIf (blnEC = True) And (blnSC = True) Then
            ' With both flags set, the surcharge is split out unless the row 4 label reads "   No
            ' Surcharge". In that case the whole total stays in the tax row, as when neither flag
            ' is set.
            If sprEntry_Sheet1.Cells(4, 2).Text = "   No Surcharge" Then
                sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(dblActualTDS, 2)
                sprEntry_Sheet1.Cells(4, 3).Value = 0
                sprEntry_Sheet1.Cells(5, 3).Value = 0
            Else
                ' Each surcharge rate has its own divisor, equal to 100 × (1 + surcharge) × (1 +
                ' levy). Tax, plus surcharge on tax, plus levy on both, therefore rebuilds the
                ' total. A rate that matches no case puts the whole total in the tax row.
                Select Case dblSCRate
                    Case 0.05
                        If lblFY.Text >= "2018-2019" Then 'Updated new input output.pdf on June 22 2018
                            ' For a 5 percent surcharge with a 4 percent levy, the divisor is 100
                            ' × 1.05 × 1.04 = 109.2. A total of 10000 gives tax 9157.51, surcharge
                            ' 457.88 and levy 384.62. Each row is rounded on its own, so here they
                            ' add to 10000.01 rather than row 6's 10000.
                            sprEntry_Sheet1.Cells(3, 3).Value = Math.Round((dblActualTDS / 109.2) * 100, 2)
                            dblTaxAmountToDeduct = Math.Round(((dblActualTDS / 109.2) * 100), 2)
                            sprEntry_Sheet1.Cells(4, 3).Value = Math.Round((dblTaxAmountToDeduct * 0.05), 2)
                            ' The surcharge is taken on the already rounded tax, and the levy on
                            ' the rounded tax plus the rounded surcharge, so each row follows from
                            ' the figures displayed above it.
                            dblSurchargeAmountToDeduct = Math.Round((dblTaxAmountToDeduct * 0.05), 2)
                            sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.04), 2)
                        Else
                            ' Before the cut-off the levy is 3 percent, so the divisor is 100 ×
                            ' 1.05 × 1.03 = 108.15.
                            sprEntry_Sheet1.Cells(3, 3).Value = Math.Round((dblActualTDS / 108.15) * 100, 2)
                            dblTaxAmountToDeduct = Math.Round(((dblActualTDS / 108.15) * 100), 2)
                            sprEntry_Sheet1.Cells(4, 3).Value = Math.Round((dblTaxAmountToDeduct * 0.05), 2)
                            dblSurchargeAmountToDeduct = Math.Round((dblTaxAmountToDeduct * 0.05), 2)
                            sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.03), 2)
                        End If
                    Case 0.02
                        If lblFY.Text >= "2018-2019" Then
                            ' For a 2 percent surcharge with a 4 percent levy, the divisor is 100
                            ' × 1.02 × 1.04 = 106.08.
                            sprEntry_Sheet1.Cells(3, 3).Value = Math.Round((dblActualTDS / 106.08) * 100, 2)
                            dblTaxAmountToDeduct = Math.Round(((dblActualTDS / 106.08) * 100), 2)
                            sprEntry_Sheet1.Cells(4, 3).Value = Math.Round((dblTaxAmountToDeduct * 0.02), 2)
                            dblSurchargeAmountToDeduct = Math.Round((dblTaxAmountToDeduct * 0.02), 2)
                            sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.04), 2)
                        Else
                            ' For a 2 percent surcharge with a 3 percent levy, the divisor is 100
                            ' × 1.02 × 1.03 = 105.06.
                            sprEntry_Sheet1.Cells(3, 3).Value = Math.Round((dblActualTDS / 105.06) * 100, 2)
                            dblTaxAmountToDeduct = Math.Round(((dblActualTDS / 105.06) * 100), 2)
                            sprEntry_Sheet1.Cells(4, 3).Value = Math.Round((dblTaxAmountToDeduct * 0.02), 2)
                            dblSurchargeAmountToDeduct = Math.Round((dblTaxAmountToDeduct * 0.02), 2)
                            sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.03), 2)
                        End If
                    Case 0.1
                        If lblFY.Text >= "2018-2019" Then
                            ' For a 10 percent surcharge with a 4 percent levy, the divisor is 100
                            ' × 1.10 × 1.04 = 114.4.
                            sprEntry_Sheet1.Cells(3, 3).Value = Math.Round((dblActualTDS / 114.4) * 100, 2)
                            dblTaxAmountToDeduct = Math.Round(((dblActualTDS / 114.4) * 100), 2)
                            sprEntry_Sheet1.Cells(4, 3).Value = Math.Round((dblTaxAmountToDeduct * 0.1), 2)
                            dblSurchargeAmountToDeduct = Math.Round((dblTaxAmountToDeduct * 0.1), 2)
                            sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.04), 2)
                        Else
                            ' For a 10 percent surcharge with a 3 percent levy, the divisor is 100
                            ' × 1.10 × 1.03 = 113.3.
                            sprEntry_Sheet1.Cells(3, 3).Value = Math.Round((dblActualTDS / 113.3) * 100, 2)
                            dblTaxAmountToDeduct = Math.Round(((dblActualTDS / 113.3) * 100), 2)
                            sprEntry_Sheet1.Cells(4, 3).Value = Math.Round((dblTaxAmountToDeduct * 0.1), 2)
                            dblSurchargeAmountToDeduct = Math.Round((dblTaxAmountToDeduct * 0.1), 2)
                            sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.03), 2)
                        End If
                    Case 0.12
                        If lblFY.Text >= "2018-2019" Then
                            ' For a 12 percent surcharge with a 4 percent levy, the divisor is 100
                            ' × 1.12 × 1.04 = 116.48.
                            sprEntry_Sheet1.Cells(3, 3).Value = Math.Round((dblActualTDS / 116.48) * 100, 2)
                            dblTaxAmountToDeduct = Math.Round(((dblActualTDS / 116.48) * 100), 2)
                            sprEntry_Sheet1.Cells(4, 3).Value = Math.Round((dblTaxAmountToDeduct * 0.12), 2)
                            dblSurchargeAmountToDeduct = Math.Round((dblTaxAmountToDeduct * 0.12), 2)
                            sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.04), 2)
                        Else
                            ' For a 12 percent surcharge with a 3 percent levy, the divisor is 100
                            ' × 1.12 × 1.03 = 115.36.
                            sprEntry_Sheet1.Cells(3, 3).Value = Math.Round((dblActualTDS / 115.36) * 100, 2)
                            dblTaxAmountToDeduct = Math.Round(((dblActualTDS / 115.36) * 100), 2)
                            sprEntry_Sheet1.Cells(4, 3).Value = Math.Round((dblTaxAmountToDeduct * 0.12), 2)
                            dblSurchargeAmountToDeduct = Math.Round((dblTaxAmountToDeduct * 0.12), 2)
                            sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.03), 2)
                        End If
                    Case 0.15
                        If lblFY.Text >= "2018-2019" Then
                            ' For a 15 percent surcharge with a 4 percent levy, the divisor is 100
                            ' × 1.15 × 1.04 = 119.6.
                            sprEntry_Sheet1.Cells(3, 3).Value = Math.Round((dblActualTDS / 119.6) * 100, 2)
                            dblTaxAmountToDeduct = Math.Round(((dblActualTDS / 119.6) * 100), 2)
                            sprEntry_Sheet1.Cells(4, 3).Value = Math.Round((dblTaxAmountToDeduct * 0.15), 2)
                            dblSurchargeAmountToDeduct = Math.Round((dblTaxAmountToDeduct * 0.15), 2)
                            sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.04), 2)
                        Else
                            ' For a 15 percent surcharge with a 3 percent levy, the divisor is 100
                            ' × 1.15 × 1.03 = 118.45.
                            sprEntry_Sheet1.Cells(3, 3).Value = Math.Round((dblActualTDS / 118.45) * 100, 2)
                            dblTaxAmountToDeduct = Math.Round(((dblActualTDS / 118.45) * 100), 2)
                            sprEntry_Sheet1.Cells(4, 3).Value = Math.Round((dblTaxAmountToDeduct * 0.15), 2)
                            dblSurchargeAmountToDeduct = Math.Round((dblTaxAmountToDeduct * 0.15), 2)
                            sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.03), 2)
                        End If
                    Case Else
                        ' This handles any rate not listed above. Matching is exact Double
                        ' equality, so a value such as 0.050000001 lands here too, and the whole
                        ' total goes to tax with surcharge and levy zeroed.
                        sprEntry_Sheet1.Cells(3, 3).Value = Math.Round((dblActualTDS), 2)
                        sprEntry_Sheet1.Cells(4, 3).Value = 0
                        sprEntry_Sheet1.Cells(5, 3).Value = 0
                End Select
            End If
        End If
    End Sub

    ''' <summary>
    ''' Whole-unit counterpart of CalculateTDS, reading the same inputs and filling the same cells.
    ''' It rounds tax and surcharge to whole units, then sets the levy row so that rows 3, 4 and 5
    ''' add up exactly to row 6. Row 6 is written inside each branch here. So with blnSC set and
    ''' blnEC clear, nothing on the sheet changes except the row 4 label.
    ''' </summary>
    Private Sub CalculateTDSRounded(blnEC As Boolean, blnSC As Boolean, dblSCRate As Double)
        Dim dblCessAmountToDeduct, dblSurchargeAmountToDeduct, dblEductionAmountToDeduct, dblTaxAmountToDeduct, dblTDSToDeduct, dblRoundOff, dblActualTDS As Double
        Dim strRoundedTDS As String
        Dim RateOfTax As Double
        strRoundedTDS = sprEntry_Sheet1.Cells(5, 7).Text
        ' Val reads the leading number in the cell, so an amount with no leading digits gives a
        ' total of 0, and every row below becomes 0.
        dblTDSToDeduct = Val(sprEntry_Sheet1.Cells(5, 1).Value)
        ' As in CalculateTDS, a rate typed in row 0 of column 3 overrides the one in row 7 of
        ' column 1.
        If sprEntry_Sheet1.Cells(0, 3).Text <> "" Then
            RateOfTax = Val(sprEntry_Sheet1.Cells(0, 3).Value)
        Else
            RateOfTax = Val(sprEntry_Sheet1.Cells(7, 1).Value)
        End If
        If blnSC Then sprEntry_Sheet1.Cells(4, 2).Text = "   Surcharge"
        If (blnEC = False) And (blnSC = False) Then
            ' With no flags set, the rounded total goes entirely into the tax row and the other
            ' two rows are zeroed.
            sprEntry_Sheet1.Cells(6, 3).Value = Math.Round(dblTDSToDeduct * RateOfTax / 100, 0)
            dblActualTDS = Math.Round(dblTDSToDeduct * RateOfTax / 100, 0)
            sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(dblActualTDS, 0)
            sprEntry_Sheet1.Cells(4, 3).Value = 0
            sprEntry_Sheet1.Cells(5, 3).Value = 0
        ElseIf (blnEC = True) And (blnSC = False) Then
            ' The same string comparison on lblFY as in CalculateTDS chooses between the 4 and 3
            ' percent levy.
            If lblFY.Text >= "2018-2019" Then
                sprEntry_Sheet1.Cells(6, 3).Value = Math.Round(dblTDSToDeduct * RateOfTax / 100, 0)
                dblActualTDS = Math.Round(dblTDSToDeduct * RateOfTax / 100, 0)
                ' Tax is total / 104 × 100, rounded to a whole unit. For a total of 10000 this
                ' gives 9615, and the rounded levy is 385; they add to exactly 10000, so the first
                ' test below holds.
                sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(((dblActualTDS / 104) * 100), 0)
                dblTaxAmountToDeduct = Math.Round(((dblActualTDS / 104) * 100), 0)
                sprEntry_Sheet1.Cells(4, 3).Value = 0
                dblSurchargeAmountToDeduct = 0
                ' The three branches that follow all give the same levy: total minus tax minus
                ' surcharge. If the rounded levy already balances it is used as is, an overshoot
                ' is subtracted from it, and a shortfall is added to it. Row 3 + row 4 + row 5
                ' therefore equals row 6 in every case of this block.
                If (dblTaxAmountToDeduct + dblSurchargeAmountToDeduct + Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.04), 0) = dblActualTDS) Then
                    sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.04), 0)
                Else
                    If dblTaxAmountToDeduct + dblSurchargeAmountToDeduct + Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.04), 0) >= dblActualTDS Then
                        ' Overshoot: the excess of the sum over the total comes off the levy, so a
                        ' sum of 10001 against a total of 10000 lowers the levy by 1.
                        sprEntry_Sheet1.Cells(5, 3).Value = (Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.04), 0)) - ((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct + Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.04), 0)) - dblActualTDS)
                    Else
                        ' Shortfall: the missing units are added to the levy, so a sum of 9999
                        ' against a total of 10000 raises it by 1.
                        sprEntry_Sheet1.Cells(5, 3).Value = (Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.04), 0)) + (dblActualTDS - (dblTaxAmountToDeduct + dblSurchargeAmountToDeduct + Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.04), 0)))
                    End If
                End If
            Else
                sprEntry_Sheet1.Cells(6, 3).Value = Math.Round(dblTDSToDeduct * RateOfTax / 100, 0)
                dblActualTDS = Math.Round(dblTDSToDeduct * RateOfTax / 100, 0)
                ' With a 3 percent levy, a total of 10000 gives tax round(9708.74) = 9709 and levy
                ' round(291.27) = 291, which add to exactly 10000.
                sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(((dblActualTDS / 103) * 100), 0)
                dblTaxAmountToDeduct = Math.Round(((dblActualTDS / 103) * 100), 0)
                sprEntry_Sheet1.Cells(4, 3).Value = 0
                dblSurchargeAmountToDeduct = 0
                ' The balancing works as in the 4 percent branch, with 0.03 in place of 0.04.
                If (dblTaxAmountToDeduct + dblSurchargeAmountToDeduct + Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.03), 0) = dblActualTDS) Then
                    sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.03), 0)
                Else
                    If dblTaxAmountToDeduct + dblSurchargeAmountToDeduct + Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.03), 0) >= dblActualTDS Then

                        sprEntry_Sheet1.Cells(5, 3).Value = (Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.03), 0)) - ((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct + Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.03), 0)) - dblActualTDS)
                    Else
                        sprEntry_Sheet1.Cells(5, 3).Value = (Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.03), 0)) + (dblActualTDS - (dblTaxAmountToDeduct + dblSurchargeAmountToDeduct + Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.03), 0)))
                    End If
                End If
            End If
        ElseIf (blnEC = True) And (blnSC = True) Then
            ' The "   No Surcharge" label puts the whole rounded total into the tax row and zeroes
            ' the surcharge and levy, as in CalculateTDS.
            If sprEntry_Sheet1.Cells(4, 2).Text = "   No Surcharge" Then
                'calculations for 0% surcharge
                sprEntry_Sheet1.Cells(6, 3).Value = Math.Round(dblTDSToDeduct * RateOfTax / 100, 0)
                dblActualTDS = Math.Round(dblTDSToDeduct * RateOfTax / 100, 0)
                sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(dblActualTDS, 0)
                sprEntry_Sheet1.Cells(4, 3).Value = 0
                sprEntry_Sheet1.Cells(5, 3).Value = 0
            Else
                ' The divisors match CalculateTDS case for case. Only the whole-unit rounding and
                ' the balancing of the levy differ.
                Select Case dblSCRate
                    Case 0.05
                        If lblFY.Text >= "2018-2019" Then
                            'calculations for 5% surcharge new
                            sprEntry_Sheet1.Cells(6, 3).Value = Math.Round(dblTDSToDeduct * RateOfTax / 100, 0)
                            dblActualTDS = Math.Round(dblTDSToDeduct * RateOfTax / 100, 0)
                            ' Total 10000: tax is round(9157.51) = 9158 and surcharge is
                            ' round(457.9) = 458. The levy is round(9616 × 0.04 = 384.64) = 385.
                            ' These add to 10001, so the overshoot branch lowers the levy to 384
                            ' and the rows sum to 10000.
                            sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(((dblActualTDS / 109.2) * 100), 0)
                            dblTaxAmountToDeduct = Math.Round(((dblActualTDS / 109.2) * 100), 0)
                            sprEntry_Sheet1.Cells(4, 3).Value = Math.Round((dblTaxAmountToDeduct * 0.05), 0)
                            ' The surcharge is kept in whole rupees here, as row 4 shows it. The
                            ' balancing test below works from this same value as the number on
                            ' screen.
                            dblSurchargeAmountToDeduct = Math.Round((dblTaxAmountToDeduct * 0.05), 0)
                            If (dblTaxAmountToDeduct + dblSurchargeAmountToDeduct + Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.04), 0) = dblActualTDS) Then
                                sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.04), 0)
                            Else
                                ' Overshoot lowers the levy by the excess, so the levy row can end
                                ' one or more units below its own rounded percentage.
                                If dblTaxAmountToDeduct + dblSurchargeAmountToDeduct + Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.04), 0) >= dblActualTDS Then

                                    sprEntry_Sheet1.Cells(5, 3).Value = (Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.04), 0)) - ((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct + Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.04), 0)) - dblActualTDS)
                                Else
                                    sprEntry_Sheet1.Cells(5, 3).Value = (Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.04), 0)) + (dblActualTDS - (dblTaxAmountToDeduct + dblSurchargeAmountToDeduct + Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.04), 0)))
                                End If
                            End If
                        Else
                            'calculations for 5% surcharge new
                            sprEntry_Sheet1.Cells(6, 3).Value = Math.Round(dblTDSToDeduct * RateOfTax / 100, 0)
                            dblActualTDS = Math.Round(dblTDSToDeduct * RateOfTax / 100, 0)
                            ' Before the cut-off, the 5 percent divisor is 100 × 1.05 × 1.03 =
                            ' 108.15.
                            sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(((dblActualTDS / 108.15) * 100), 0)
                            dblTaxAmountToDeduct = Math.Round(((dblActualTDS / 108.15) * 100), 0)
                            sprEntry_Sheet1.Cells(4, 3).Value = Math.Round((dblTaxAmountToDeduct * 0.05), 0)
                            dblSurchargeAmountToDeduct = Math.Round((dblTaxAmountToDeduct * 0.05), 0)
                            ' The balancing works as in the 4 percent branch, with 0.03 as the
                            ' levy rate.
                            If (dblTaxAmountToDeduct + dblSurchargeAmountToDeduct + Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.03), 0) = dblActualTDS) Then
                                sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.03), 0)
                            Else
                                If dblTaxAmountToDeduct + dblSurchargeAmountToDeduct + Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.03), 0) >= dblActualTDS Then

                                    sprEntry_Sheet1.Cells(5, 3).Value = (Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.03), 0)) - ((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct + Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.03), 0)) - dblActualTDS)
                                Else
                                    sprEntry_Sheet1.Cells(5, 3).Value = (Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.03), 0)) + (dblActualTDS - (dblTaxAmountToDeduct + dblSurchargeAmountToDeduct + Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.03), 0)))
                                End If
                            End If
                        End If
                    Case 0.02
                        If lblFY.Text >= "2018-2019" Then
                            'calculations for 2% surcharge
                            sprEntry_Sheet1.Cells(6, 3).Value = Math.Round(dblTDSToDeduct * RateOfTax / 100, 0)
                            dblActualTDS = Math.Round(dblTDSToDeduct * RateOfTax / 100, 0)
                            ' The divisor is 100 × 1.02 × 1.04 = 106.08. A total of 10000 gives
                            ' tax 9427, surcharge round(188.54) = 189 and levy round(384.64) =
                            ' 385. These add to 10001, so the levy is lowered to 384.
                            sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(((dblActualTDS / 106.08) * 100), 0)
                            dblTaxAmountToDeduct = Math.Round(((dblActualTDS / 106.08) * 100), 0)
                            sprEntry_Sheet1.Cells(4, 3).Value = Math.Round((dblTaxAmountToDeduct * 0.02), 0)
                            dblSurchargeAmountToDeduct = Math.Round((dblTaxAmountToDeduct * 0.02), 0)
                            If (dblTaxAmountToDeduct + dblSurchargeAmountToDeduct + Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.04), 0) = dblActualTDS) Then
                                sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.04), 0)
                            Else
                                If dblTaxAmountToDeduct + dblSurchargeAmountToDeduct + Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.04), 0) >= dblActualTDS Then

                                    sprEntry_Sheet1.Cells(5, 3).Value = (Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.04), 0)) - ((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct + Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.04), 0)) - dblActualTDS)
                                Else
                                    sprEntry_Sheet1.Cells(5, 3).Value = (Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.04), 0)) + (dblActualTDS - (dblTaxAmountToDeduct + dblSurchargeAmountToDeduct + Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.04), 0)))
                                End If
                            End If
                        Else
                            'calculations for 2% surcharge
                            sprEntry_Sheet1.Cells(6, 3).Value = Math.Round(dblTDSToDeduct * RateOfTax / 100, 0)
                            dblActualTDS = Math.Round(dblTDSToDeduct * RateOfTax / 100, 0)
                            ' Before the cut-off, the 2 percent divisor is 100 × 1.02 × 1.03 =
                            ' 105.06.
                            sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(((dblActualTDS / 105.06) * 100), 0)
                            dblTaxAmountToDeduct = Math.Round(((dblActualTDS / 105.06) * 100), 0)
                            sprEntry_Sheet1.Cells(4, 3).Value = Math.Round((dblTaxAmountToDeduct * 0.02), 0)
                            dblSurchargeAmountToDeduct = Math.Round((dblTaxAmountToDeduct * 0.02), 0)
                            ' The balancing works as in the other branches, with 0.03 as the levy
                            ' rate.
                            If (dblTaxAmountToDeduct + dblSurchargeAmountToDeduct + Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.03), 0) = dblActualTDS) Then
                                sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.03), 0)
                            Else
                                If dblTaxAmountToDeduct + dblSurchargeAmountToDeduct + Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.03), 0) >= dblActualTDS Then

                                    sprEntry_Sheet1.Cells(5, 3).Value = (Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.03), 0)) - ((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct + Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.03), 0)) - dblActualTDS)
                                Else
                                    sprEntry_Sheet1.Cells(5, 3).Value = (Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.03), 0)) + (dblActualTDS - (dblTaxAmountToDeduct + dblSurchargeAmountToDeduct + Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.03), 0)))
                                End If
                            End If
                        End If
                    Case 0.1
                        If lblFY.Text >= "2018-2019" Then
                            'calculations for 10% surcharge
                            sprEntry_Sheet1.Cells(6, 3).Value = Math.Round(dblTDSToDeduct * RateOfTax / 100, 0)
                            dblActualTDS = Math.Round(dblTDSToDeduct * RateOfTax / 100, 0)
                            ' The divisor is 100 × 1.10 × 1.04 = 114.4. A total of 10000 gives tax
                            ' 8741, surcharge round(874.1) = 874 and levy round(384.6) = 385.
                            ' These add to exactly 10000, so the levy is kept unchanged.
                            sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(((dblActualTDS / 114.4) * 100), 0)
                            dblTaxAmountToDeduct = Math.Round(((dblActualTDS / 114.4) * 100), 0)
                            sprEntry_Sheet1.Cells(4, 3).Value = Math.Round((dblTaxAmountToDeduct * 0.1), 0)
                            dblSurchargeAmountToDeduct = Math.Round((dblTaxAmountToDeduct * 0.1), 0)
                            If (dblTaxAmountToDeduct + dblSurchargeAmountToDeduct + Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.04), 0) = dblActualTDS) Then
                                sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.04), 0)
                            Else
                                If dblTaxAmountToDeduct + dblSurchargeAmountToDeduct + Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.04), 0) >= dblActualTDS Then

                                    sprEntry_Sheet1.Cells(5, 3).Value = (Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.04), 0)) - ((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct + Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.04), 0)) - dblActualTDS)
                                Else
                                    sprEntry_Sheet1.Cells(5, 3).Value = (Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.04), 0)) + (dblActualTDS - (dblTaxAmountToDeduct + dblSurchargeAmountToDeduct + Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.04), 0)))
                                End If
                            End If
                        Else
                            'calculations for 10% surcharge
                            sprEntry_Sheet1.Cells(6, 3).Value = Math.Round(dblTDSToDeduct * RateOfTax / 100, 0)
                            dblActualTDS = Math.Round(dblTDSToDeduct * RateOfTax / 100, 0)
                            ' Before the cut-off, the 10 percent divisor is 100 × 1.10 × 1.03 =
                            ' 113.3.
                            sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(((dblActualTDS / 113.3) * 100), 0)
                            dblTaxAmountToDeduct = Math.Round(((dblActualTDS / 113.3) * 100), 0)
                            sprEntry_Sheet1.Cells(4, 3).Value = Math.Round((dblTaxAmountToDeduct * 0.1), 0)
                            dblSurchargeAmountToDeduct = Math.Round((dblTaxAmountToDeduct * 0.1), 0)
                            If (dblTaxAmountToDeduct + dblSurchargeAmountToDeduct + Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.03), 0) = dblActualTDS) Then
                                sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.03), 0)
                            Else
                                If dblTaxAmountToDeduct + dblSurchargeAmountToDeduct + Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.03), 0) >= dblActualTDS Then

                                    sprEntry_Sheet1.Cells(5, 3).Value = (Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.03), 0)) - ((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct + Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.03), 0)) - dblActualTDS)
                                Else
                                    sprEntry_Sheet1.Cells(5, 3).Value = (Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.03), 0)) + (dblActualTDS - (dblTaxAmountToDeduct + dblSurchargeAmountToDeduct + Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.03), 0)))
                                End If
                            End If
                        End If
                    Case 0.12
                        If lblFY.Text >= "2018-2019" Then
                            'calculations for 12% surcharge
                            sprEntry_Sheet1.Cells(6, 3).Value = Math.Round(dblTDSToDeduct * RateOfTax / 100, 0)
                            dblActualTDS = Math.Round(dblTDSToDeduct * RateOfTax / 100, 0)
                            ' The divisor for a 12 percent surcharge is 100 × 1.12 × 1.04 =
                            ' 116.48.
                            sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(((dblActualTDS / 116.48) * 100), 0)
                            dblTaxAmountToDeduct = Math.Round(((dblActualTDS / 116.48) * 100), 0)
                            sprEntry_Sheet1.Cells(4, 3).Value = Math.Round((dblTaxAmountToDeduct * 0.12), 0)
                            dblSurchargeAmountToDeduct = Math.Round((dblTaxAmountToDeduct * 0.12), 0)
                            If (dblTaxAmountToDeduct + dblSurchargeAmountToDeduct + Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.04), 0) = dblActualTDS) Then
                                sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.04), 0)
                            Else
                                If dblTaxAmountToDeduct + dblSurchargeAmountToDeduct + Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.04), 0) >= dblActualTDS Then

                                    sprEntry_Sheet1.Cells(5, 3).Value = (Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.04), 0)) - ((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct + Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.04), 0)) - dblActualTDS)
                                Else
                                    sprEntry_Sheet1.Cells(5, 3).Value = (Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.04), 0)) + (dblActualTDS - (dblTaxAmountToDeduct + dblSurchargeAmountToDeduct + Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.04), 0)))
                                End If
                            End If
                        Else
                            'calculations for 12% surcharge
                            sprEntry_Sheet1.Cells(6, 3).Value = Math.Round(dblTDSToDeduct * RateOfTax / 100, 0)
                            dblActualTDS = Math.Round(dblTDSToDeduct * RateOfTax / 100, 0)
                            ' Before the cut-off, the 12 percent divisor is 100 × 1.12 × 1.03 =
                            ' 115.36.
                            sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(((dblActualTDS / 115.36) * 100), 0)
                            dblTaxAmountToDeduct = Math.Round(((dblActualTDS / 115.36) * 100), 0)
                            sprEntry_Sheet1.Cells(4, 3).Value = Math.Round((dblTaxAmountToDeduct * 0.12), 0)
                            dblSurchargeAmountToDeduct = Math.Round((dblTaxAmountToDeduct * 0.12), 0)
                            If (dblTaxAmountToDeduct + dblSurchargeAmountToDeduct + Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.03), 0) = dblActualTDS) Then
                                sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.03), 0)
                            Else
                                If dblTaxAmountToDeduct + dblSurchargeAmountToDeduct + Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.03), 0) >= dblActualTDS Then

                                    sprEntry_Sheet1.Cells(5, 3).Value = (Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.03), 0)) - ((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct + Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.03), 0)) - dblActualTDS)
                                Else
                                    sprEntry_Sheet1.Cells(5, 3).Value = (Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.03), 0)) + (dblActualTDS - (dblTaxAmountToDeduct + dblSurchargeAmountToDeduct + Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.03), 0)))
                                End If
                            End If
                        End If
                    Case 0.15
                        If lblFY.Text >= "2018-2019" Then
                            'calculations for 15% surcharge
                            sprEntry_Sheet1.Cells(6, 3).Value = Math.Round(dblTDSToDeduct * RateOfTax / 100, 0)
                            dblActualTDS = Math.Round(dblTDSToDeduct * RateOfTax / 100, 0)
                            ' The divisor for a 15 percent surcharge is 100 × 1.15 × 1.04 = 119.6.
                            sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(((dblActualTDS / 119.6) * 100), 0)
                            dblTaxAmountToDeduct = Math.Round(((dblActualTDS / 119.6) * 100), 0)
                            sprEntry_Sheet1.Cells(4, 3).Value = Math.Round((dblTaxAmountToDeduct * 0.15), 0)
                            dblSurchargeAmountToDeduct = Math.Round((dblTaxAmountToDeduct * 0.15), 0)
                            If (dblTaxAmountToDeduct + dblSurchargeAmountToDeduct + Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.04), 0) = dblActualTDS) Then
                                sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.04), 0)
                            Else
                                If dblTaxAmountToDeduct + dblSurchargeAmountToDeduct + Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.04), 0) >= dblActualTDS Then

                                    sprEntry_Sheet1.Cells(5, 3).Value = (Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.04), 0)) - ((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct + Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.04), 0)) - dblActualTDS)
                                Else
                                    sprEntry_Sheet1.Cells(5, 3).Value = (Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.04), 0)) + (dblActualTDS - (dblTaxAmountToDeduct + dblSurchargeAmountToDeduct + Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.04), 0)))
                                End If
                            End If
                        Else
                            'calculations for 15% surcharge
                            sprEntry_Sheet1.Cells(6, 3).Value = Math.Round(dblTDSToDeduct * RateOfTax / 100, 0)
                            dblActualTDS = Math.Round(dblTDSToDeduct * RateOfTax / 100, 0)
                            ' Before the cut-off, the 15 percent divisor is 100 × 1.15 × 1.03 =
                            ' 118.45.
                            sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(((dblActualTDS / 118.45) * 100), 0)
                            dblTaxAmountToDeduct = Math.Round(((dblActualTDS / 118.45) * 100), 0)
                            sprEntry_Sheet1.Cells(4, 3).Value = Math.Round((dblTaxAmountToDeduct * 0.15), 0)
                            dblSurchargeAmountToDeduct = Math.Round((dblTaxAmountToDeduct * 0.15), 0)
                            If (dblTaxAmountToDeduct + dblSurchargeAmountToDeduct + Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.03), 0) = dblActualTDS) Then
                                sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.03), 0)
                            Else
                                If dblTaxAmountToDeduct + dblSurchargeAmountToDeduct + Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.03), 0) >= dblActualTDS Then

                                    sprEntry_Sheet1.Cells(5, 3).Value = (Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.03), 0)) - ((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct + Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.03), 0)) - dblActualTDS)
                                Else
                                    sprEntry_Sheet1.Cells(5, 3).Value = (Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.03), 0)) + (dblActualTDS - (dblTaxAmountToDeduct + dblSurchargeAmountToDeduct + Math.Round(((dblTaxAmountToDeduct + dblSurchargeAmountToDeduct) * 0.03), 0)))
                                End If
                            End If
                        End If
                    Case Else
                        ' For a rate matching no case, the rounded total is written to row 6 and
                        ' to the tax row, and the surcharge and levy rows are zeroed.
                        sprEntry_Sheet1.Cells(6, 3).Value = Math.Round(dblTDSToDeduct * RateOfTax / 100, 0)
                        dblActualTDS = Math.Round(dblTDSToDeduct * RateOfTax / 100, 0)
                        sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(dblActualTDS, 0)
                        sprEntry_Sheet1.Cells(4, 3).Value = 0

                        sprEntry_Sheet1.Cells(5, 3).Value = 0
                End Select
            End If
        End If
    End Sub

    ''' <summary>
    ''' On Enter or Tab, moves the active cell along a fixed path: down column 1, then column 3,
    ''' then column 5. After row 7 of column 5 it hands input to the save panel. Rows not listed for
    ''' a column get no move from this handler, and keys other than Enter and Tab are not touched.
    ''' </summary>
    Private Sub sprEntry_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles sprEntry.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
            Select Case sprEntry_Sheet1.ActiveColumnIndex
                Case 1 'column 1
                    Select Case sprEntry_Sheet1.ActiveRowIndex
                        ' Rows 0, 1 and 5 step down one row. Rows 2, 3, 4 and 6 are not listed, so
                        ' the handler does not move the cursor from them.
                        Case 0,
                        1,
                        5
                            sprEntry_Sheet1.SetActiveCell(sprEntry_Sheet1.ActiveRowIndex + 1, 1) 'skip the rows
                        ' The last row of column 1 jumps to the top of column 3.
                        Case 7
                            sprEntry_Sheet1.SetActiveCell(0, 3)
                    End Select
                    Exit Select
                Case 3
                    Select Case sprEntry_Sheet1.ActiveRowIndex
                        ' Row 1 is missing from this list, so the handler does not move the cursor
                        ' from row 1 of column 3. Rows 0 and 2 to 6 step down.
                        Case 0, 2, 3, 4, 5, 6
                            sprEntry_Sheet1.SetActiveCell(sprEntry_Sheet1.ActiveRowIndex + 1, 3) 'traverse in the Tax Deduction column
                        Case 7
                            ' Row 7 of column 3 jumps to the top of column 5.
                            sprEntry_Sheet1.SetActiveCell(0, 5)
                    End Select
                    Exit Select
                Case 5
                    Select Case sprEntry_Sheet1.ActiveRowIndex
                        ' Rows 1 and 2 are not listed for column 5, so the handler does not move
                        ' the cursor from them.
                        Case 0,
                        3,
                        4,
                        5,
                        6
                            sprEntry_Sheet1.SetActiveCell(sprEntry_Sheet1.ActiveRowIndex + 1, 5)
                        Case 7
                            ' Finishing column 5 shows the save panel at a fixed position and
                            ' size, brought in front of the other controls.
                            grpSaveTransaction.Visible = True
                            grpSaveTransaction.Left = 333
                            grpSaveTransaction.Top = 80
                            grpSaveTransaction.Width = 240
                            grpSaveTransaction.Height = 90
                            grpSaveTransaction.BringToFront()
                            ' Disabling the grid keeps further keystrokes out of it while the
                            ' panel is open, and txtSave is cleared so each entry starts blank.
                            sprEntry.Enabled = False
                            txtSave.Text = ""
                            ' Focus goes to the panel first and then to txtSave, so the caret ends
                            ' up in the text box.
                            grpSaveTransaction.Focus()
                            txtSave.Focus()

                    End Select
            End Select
        End If
    End Sub

End Class
