' Holds the entry-grid logic of the non-salary, non-resident deduction form. Editing the amount
' paid runs a rate lookup, stores the looked-up rate in (7,1) and splits the deducted total into
' tax, surcharge and cess; editing a rate cell redoes only the split. The cess and surcharge flags
' and the surcharge rate are form-level fields that the amount edit sets and later rate edits
' reuse, so a rate edit depends on the last amount edit. Choosing a return type shows or hides the
' revision controls and reloads the deductor, challan and transaction data. A key handler answers
' the save prompt, and a schema routine makes sure the custom-section table exists on SQL Server
' or MySQL.
Imports FarPoint.Win.Spread.CellType
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports System.Web.UI.WebControls
Imports TIN.TDS2CSV
Imports System.Math
Imports AldeTix.GalreRen_TDS
Imports AldeTix.TaxProfile
Imports System.ServiceModel.Description


Partial Public Class frm144_NonSalaryNonResidence
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Splits the deducted amount into tax (3,3), surcharge (4,3) and cess (5,3), rounded to whole
    ''' rupees (to intDigits decimals when given). The total is amount paid × rate / 100, rounded first, and the parts are derived
    ''' backwards from it. A zero amount or rate gives zero in every cell.
    ''' </summary>
    Private Sub CalculateTDSRounded(blnEC As Boolean, blnSC As Boolean, dblSCRate As Double, Optional intDigits As Integer = 0)

        Dim dblAmountPaid, dblTDSRate, dblTax, dblTotal, dblSurcharge As Double
        Dim strInterestShow As String = sprEntry_Sheet1.Cells(5, 7).Text
        ' Val reads only the leading number, so an empty or non-numeric amount cell counts as 0
        ' and every computed cell below becomes 0.
        dblAmountPaid = Val(sprEntry_Sheet1.Cells(5, 1).Value)

        ' A rate typed into (0,3) takes priority; otherwise the rate that the amount edit wrote
        ' into (7,1) is used.
        If sprEntry_Sheet1.Cells(0, 3).Text <> "" Then
            dblTDSRate = Val(sprEntry_Sheet1.Cells(0, 3).Value)
        Else
            dblTDSRate = Val(sprEntry_Sheet1.Cells(7, 1).Value)
        End If

        ' The label is overwritten before any branch reads (4,2), so with blnSC set the text there
        ' is "   Surcharge" by the time the surcharge branch looks at it.
        If blnSC = True Then
            sprEntry_Sheet1.Cells(4, 2).Text = "   Surcharge"
        End If

        ' With neither cess nor surcharge, the whole rounded total is tax, and the surcharge and
        ' cess cells are zeroed so values from an earlier split don't remain.
        If blnEC = False And blnSC = False Then
            sprEntry_Sheet1.Cells(6, 3).Value = Math.Round(dblAmountPaid * dblTDSRate / 100, intDigits)
            dblTotal = Math.Round(dblAmountPaid * dblTDSRate / 100, intDigits)
            sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(dblTotal, intDigits)
            sprEntry_Sheet1.Cells(4, 3).Value = 0
            sprEntry_Sheet1.Cells(5, 3).Value = 0

        ElseIf blnEC = True And blnSC = False Then
            ' This is a plain string comparison, so it works only while lblFY holds years in the
            ' "yyyy-yyyy" form: "2019-2020" passes and "2017-2018" does not.
            If lblFY.Text >= "2018-2019" Then 'cess is 4% from fy 2018-2019
                sprEntry_Sheet1.Cells(6, 3).Value = Math.Round(dblAmountPaid * dblTDSRate / 100, intDigits)
                dblTotal = Math.Round(dblAmountPaid * dblTDSRate / 100, intDigits)
                ' Tax is found backwards by dividing the total by 1.04, so tax plus 4% of tax
                ' comes back near the total.
                sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(dblTotal / 104 * 100, intDigits)
                dblTax = Math.Round(dblTotal / 104 * 100, intDigits)
                sprEntry_Sheet1.Cells(4, 3).Value = 0
                dblSurcharge = 0
                ' In each of the three branches the cess comes out as total minus tax minus
                ' surcharge, so the three cells add to the total exactly. Example: total 13 gives
                ' 13 / 104 × 100 = 12.5, which Math.Round's default banker's rounding makes 12; 4%
                ' of 12 rounds to 0, the sum 12 is below 13, and the else branch raises the cess
                ' to 1.
                If dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.04), intDigits) = dblTotal Then
                    sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTax + dblSurcharge) * 0.04), intDigits)
                Else
                    If dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.04), intDigits) >= dblTotal Then
                        ' Any excess over the total is taken off the cess, so the rounding of tax
                        ' and cess can't push the parts above the amount shown as deducted.
                        sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTax + dblSurcharge) * 0.04), intDigits) - ((dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.04), intDigits)) - dblTotal)
                    Else
                        sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTax + dblSurcharge) * 0.04), intDigits) + (dblTotal - (dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.04), intDigits)))
                    End If
                End If

            Else
                sprEntry_Sheet1.Cells(6, 3).Value = Math.Round(dblAmountPaid * dblTDSRate / 100, intDigits)
                dblTotal = Math.Round(dblAmountPaid * dblTDSRate / 100, intDigits)
                ' Years before 2018-2019 use a 3% cess, giving the divisor 103. A total of 1000
                ' gives tax round(970.87) = 971 and cess round(29.13) = 29, which add back to
                ' 1000.
                sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(dblTotal / 103 * 100, intDigits)
                dblTax = Math.Round(dblTotal / 103 * 100, intDigits)
                sprEntry_Sheet1.Cells(4, 3).Value = 0
                dblSurcharge = 0
                If dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.03), intDigits) = dblTotal Then
                    sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTax + dblSurcharge) * 0.03), intDigits)
                Else
                    If dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.03), intDigits) >= dblTotal Then
                        sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTax + dblSurcharge) * 0.03), intDigits) - ((dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.03), intDigits)) - dblTotal)
                    Else
                        sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTax + dblSurcharge) * 0.03), intDigits) + (dblTotal - (dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.03), intDigits)))
                    End If
                End If
            End If
        Else

            If sprEntry_Sheet1.Cells(4, 2).Text = "   No Surcharge" Then
                sprEntry_Sheet1.Cells(6, 3).Value = Math.Round(dblAmountPaid * dblTDSRate / 100, intDigits)
                dblTotal = Math.Round(dblAmountPaid * dblTDSRate / 100, intDigits)
                sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(dblTotal, intDigits)
                sprEntry_Sheet1.Cells(4, 3).Value = 0
                sprEntry_Sheet1.Cells(5, 3).Value = 0

            Else
                ' This branch runs whenever blnSC is set, and it adds a cess whether or not blnEC
                ' is set. The rate is matched by exact Double equality, so a value such as 5 or
                ' 0.051 falls to Case Else.
                Select Case dblSCRate

                    Case 0.05
                        If lblFY.Text >= "2018-2019" Then
                            sprEntry_Sheet1.Cells(6, 3).Value = Math.Round(dblAmountPaid * dblTDSRate / 100, intDigits)
                            dblTotal = Math.Round(dblAmountPaid * dblTDSRate / 100, intDigits)
                            ' 109.2 is 100 × 1.05 × 1.04. A total of 10000 gives tax 9158,
                            ' surcharge round(457.9) = 458 and cess round(384.64) = 385; these add
                            ' to 10001, so the branch below lowers the cess to 384.
                            sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(dblTotal / 109.2 * 100, intDigits)
                            dblTax = Math.Round(dblTotal / 109.2 * 100, intDigits)
                            sprEntry_Sheet1.Cells(4, 3).Value = Math.Round(dblTax * 0.05, intDigits)
                            ' The surcharge is kept rounded as the cell above gets it, so the
                            ' cess test below uses the same value as the number on screen.
                            dblSurcharge = Math.Round((dblTax * 0.05), intDigits)
                            If dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.04), intDigits) = dblTotal Then

                                sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTax + dblSurcharge) * 0.04), intDigits)
                            Else
                                If dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.04), intDigits) >= dblTotal Then
                                    sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTax + dblSurcharge) * 0.04), intDigits) - ((dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.04), intDigits)) - dblTotal)
                                Else
                                    sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTax + dblSurcharge) * 0.04), intDigits) + (dblTotal - (dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.04), intDigits)))
                                End If
                            End If
                        Else
                            sprEntry_Sheet1.Cells(6, 3).Value = Math.Round(dblAmountPaid * dblTDSRate / 100, intDigits)
                            dblTotal = Math.Round(dblAmountPaid * dblTDSRate / 100, intDigits)
                            ' 108.15 is 100 × 1.05 × 1.03, for a 5% surcharge with the 3% cess.
                            sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(dblTotal / 108.15 * 100, intDigits)
                            dblTax = Math.Round(dblTotal / 108.15 * 100, intDigits)
                            sprEntry_Sheet1.Cells(4, 3).Value = Math.Round(dblTax * 0.05, intDigits)
                            dblSurcharge = Math.Round((dblTax * 0.05), intDigits)
                            If dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.03), intDigits) = dblTotal Then
                                sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTax + dblSurcharge) * 0.03), intDigits)
                            Else
                                If dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.03), intDigits) >= dblTotal Then
                                    sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTax + dblSurcharge) * 0.03), intDigits) - ((dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.03), intDigits)) - dblTotal)
                                Else
                                    sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTax + dblSurcharge) * 0.03), intDigits) + (dblTotal - (dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.03), intDigits)))
                                End If
                            End If
                        End If

                    Case 0.02
                        If lblFY.Text >= "2018-2019" Then
                            sprEntry_Sheet1.Cells(6, 3).Value = Math.Round(dblAmountPaid * dblTDSRate / 100, intDigits)
                            dblTotal = Math.Round(dblAmountPaid * dblTDSRate / 100, intDigits)
                            ' 106.08 is 100 × 1.02 × 1.04, for a 2% surcharge with the 4% cess.
                            sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(dblTotal / 106.08 * 100, intDigits)
                            dblTax = Math.Round(dblTotal / 106.08 * 100, intDigits)
                            sprEntry_Sheet1.Cells(4, 3).Value = Math.Round(dblTax * 0.02, intDigits)
                            dblSurcharge = Math.Round((dblTax * 0.02), intDigits)
                            If dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.04), intDigits) = dblTotal Then
                                sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTax + dblSurcharge) * 0.04), intDigits)
                            Else
                                If dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.04), intDigits) >= dblTotal Then
                                    sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTax + dblSurcharge) * 0.04), intDigits) - ((dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.04), intDigits)) - dblTotal)
                                Else
                                    sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTax + dblSurcharge) * 0.04), intDigits) + (dblTotal - (dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.04), intDigits)))
                                End If
                            End If
                        Else
                            sprEntry_Sheet1.Cells(6, 3).Value = Math.Round(dblAmountPaid * dblTDSRate / 100, intDigits)
                            dblTotal = Math.Round(dblAmountPaid * dblTDSRate / 100, intDigits)
                            ' 105.06 is 100 × 1.02 × 1.03. A total of 1000 gives tax 952,
                            ' surcharge round(19.04) = 19 and cess round(29.13) = 29, which add to
                            ' 1000 with no adjustment.
                            sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(dblTotal / 105.06 * 100, intDigits)
                            dblTax = Math.Round(dblTotal / 105.06 * 100, intDigits)
                            sprEntry_Sheet1.Cells(4, 3).Value = Math.Round(dblTax * 0.02, intDigits)
                            dblSurcharge = Math.Round((dblTax * 0.02), intDigits)
                            If dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.03), intDigits) = dblTotal Then
                                sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTax + dblSurcharge) * 0.03), intDigits)
                            Else
                                If dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.03), intDigits) >= dblTotal Then
                                    sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTax + dblSurcharge) * 0.03), intDigits) - ((dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.03), intDigits)) - dblTotal)
                                Else
                                    sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTax + dblSurcharge) * 0.03), intDigits) + (dblTotal - (dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.03), intDigits)))
                                End If
                            End If
                        End If
                    Case 0.1
                        If lblFY.Text >= "2018-2019" Then
                            sprEntry_Sheet1.Cells(6, 3).Value = Math.Round(dblAmountPaid * dblTDSRate / 100, intDigits)
                            dblTotal = Math.Round(dblAmountPaid * dblTDSRate / 100, intDigits)
                            ' The divisor is 100 × (1 + surcharge) × (1 + cess): 100 × 1.10 × 1.04
                            ' = 114.4. A total of 10000 gives tax 8741, surcharge 874 and cess
                            ' 385, which add back to 10000.
                            sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(dblTotal / 114.4 * 100, intDigits)
                            dblTax = Math.Round(dblTotal / 114.4 * 100, intDigits)
                            sprEntry_Sheet1.Cells(4, 3).Value = Math.Round(dblTax * 0.1, intDigits)
                            dblSurcharge = Math.Round((dblTax * 0.1), intDigits)
                            If dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.04), intDigits) = dblTotal Then
                                sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTax + dblSurcharge) * 0.04), intDigits)
                            Else
                                If dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.04), intDigits) >= dblTotal Then
                                    sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTax + dblSurcharge) * 0.04), intDigits) - ((dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.04), intDigits)) - dblTotal)
                                Else
                                    sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTax + dblSurcharge) * 0.04), intDigits) + (dblTotal - (dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.04), intDigits)))
                                End If
                            End If
                        Else
                            sprEntry_Sheet1.Cells(6, 3).Value = Math.Round(dblAmountPaid * dblTDSRate / 100, intDigits)
                            dblTotal = Math.Round(dblAmountPaid * dblTDSRate / 100, intDigits)
                            ' 113.3 is 100 × 1.10 × 1.03, the pre-2018-2019 form of the 114.4 case
                            ' above.
                            sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(dblTotal / 113.3 * 100, intDigits)
                            dblTax = Math.Round(dblTotal / 113.3 * 100, intDigits)
                            sprEntry_Sheet1.Cells(4, 3).Value = Math.Round(dblTax * 0.1, intDigits)
                            dblSurcharge = Math.Round((dblTax * 0.1), intDigits)
                            If dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.03), intDigits) = dblTotal Then
                                sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTax + dblSurcharge) * 0.03), intDigits)
                            Else
                                If dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.03), intDigits) >= dblTotal Then
                                    sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTax + dblSurcharge) * 0.03), intDigits) - ((dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.03), intDigits)) - dblTotal)
                                Else
                                    sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTax + dblSurcharge) * 0.03), intDigits) + (dblTotal - (dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.03), intDigits)))
                                End If
                            End If
                        End If


                    Case 0.12
                        If lblFY.Text >= "2018-2019" Then
                            sprEntry_Sheet1.Cells(6, 3).Value = Math.Round(dblAmountPaid * dblTDSRate / 100, intDigits)
                            dblTotal = Math.Round(dblAmountPaid * dblTDSRate / 100, intDigits)
                            ' 116.48 is 100 × 1.12 × 1.04. A total of 10000 gives tax 8585,
                            ' surcharge round(1030.2) = 1030 and cess round(384.6) = 385, summing
                            ' to 10000.
                            sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(dblTotal / 116.48 * 100, intDigits)
                            dblTax = Math.Round(dblTotal / 116.48 * 100, intDigits)
                            sprEntry_Sheet1.Cells(4, 3).Value = Math.Round(dblTax * 0.12, intDigits)
                            dblSurcharge = Math.Round((dblTax * 0.12), intDigits)
                            If dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.04), intDigits) = dblTotal Then
                                sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTax + dblSurcharge) * 0.04), intDigits)
                            Else
                                If dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.04), intDigits) >= dblTotal Then
                                    sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTax + dblSurcharge) * 0.04), intDigits) - ((dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.04), intDigits)) - dblTotal)
                                Else
                                    sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTax + dblSurcharge) * 0.04), intDigits) + (dblTotal - (dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.04), intDigits)))
                                End If
                            End If
                        Else
                            sprEntry_Sheet1.Cells(6, 3).Value = Math.Round(dblAmountPaid * dblTDSRate / 100, intDigits)
                            dblTotal = Math.Round(dblAmountPaid * dblTDSRate / 100, intDigits)
                            ' 115.36 is 100 × 1.12 × 1.03, for a 12% surcharge with the 3% cess.
                            sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(dblTotal / 115.36 * 100, intDigits)
                            dblTax = Math.Round(dblTotal / 115.36 * 100, intDigits)
                            sprEntry_Sheet1.Cells(4, 3).Value = Math.Round(dblTax * 0.12, intDigits)
                            dblSurcharge = Math.Round((dblTax * 0.12), intDigits)
                            If dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.03), intDigits) = dblTotal Then
                                sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTax + dblSurcharge) * 0.03), intDigits)
                            Else
                                If dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.03), intDigits) >= dblTotal Then
                                    sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTax + dblSurcharge) * 0.03), intDigits) - ((dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.03), intDigits)) - dblTotal)
                                Else
                                    sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTax + dblSurcharge) * 0.03), intDigits) + (dblTotal - (dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.03), intDigits)))
                                End If
                            End If
                        End If

                    Case 0.15
                        If lblFY.Text >= "2018-2019" Then
                            sprEntry_Sheet1.Cells(6, 3).Value = Math.Round(dblAmountPaid * dblTDSRate / 100, intDigits)
                            dblTotal = Math.Round(dblAmountPaid * dblTDSRate / 100, intDigits)
                            ' 119.6 is 100 × 1.15 × 1.04, for a 15% surcharge with the 4% cess.
                            sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(dblTotal / 119.6 * 100, intDigits)
                            dblTax = Math.Round(dblTotal / 119.6 * 100, intDigits)
                            sprEntry_Sheet1.Cells(4, 3).Value = Math.Round(dblTax * 0.15, intDigits)
                            dblSurcharge = Math.Round((dblTax * 0.15), intDigits)
                            If dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.04), intDigits) = dblTotal Then
                                sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTax + dblSurcharge) * 0.04), intDigits)
                            Else
                                If dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.04), intDigits) >= dblTotal Then
                                    sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTax + dblSurcharge) * 0.04), intDigits) - ((dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.04), intDigits)) - dblTotal)
                                Else
                                    sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTax + dblSurcharge) * 0.04), intDigits) + (dblTotal - (dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.04), intDigits)))
                                End If
                            End If
                        Else
                            sprEntry_Sheet1.Cells(6, 3).Value = Math.Round(dblAmountPaid * dblTDSRate / 100, intDigits)
                            dblTotal = Math.Round(dblAmountPaid * dblTDSRate / 100, intDigits)
                            ' 118.45 is 100 × 1.15 × 1.03. A total of 10000 gives tax 8442,
                            ' surcharge round(1266.3) = 1266 and cess round(291.24) = 291; these
                            ' add to 9999, so the else branch raises the cess to 292.
                            sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(dblTotal / 118.45 * 100, intDigits)
                            dblTax = Math.Round(dblTotal / 118.45 * 100, intDigits)
                            sprEntry_Sheet1.Cells(4, 3).Value = Math.Round(dblTax * 0.15, intDigits)
                            dblSurcharge = Math.Round((dblTax * 0.15), intDigits)
                            If dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.03), intDigits) = dblTotal Then
                                sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTax + dblSurcharge) * 0.03), intDigits)
                            Else
                                If dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.03), intDigits) >= dblTotal Then
                                    sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTax + dblSurcharge) * 0.03), intDigits) - ((dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.03), intDigits)) - dblTotal)
                                Else
                                    sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTax + dblSurcharge) * 0.03), intDigits) + (dblTotal - (dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.03), intDigits)))
                                End If
                            End If
                        End If

                    ' Any other surcharge rate, zero included, books the whole total as tax with
                    ' no surcharge or cess, even though blnSC is set.
                    Case Else

                        sprEntry_Sheet1.Cells(6, 3).Value = Math.Round(dblAmountPaid * dblTDSRate / 100, intDigits)
                        dblTotal = Math.Round(dblAmountPaid * dblTDSRate / 100, intDigits)
                        sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(dblTotal, intDigits)
                        sprEntry_Sheet1.Cells(4, 3).Value = 0
                        sprEntry_Sheet1.Cells(5, 3).Value = 0
                End Select
            End If
        End If
    End Sub

    Private Sub sprEntry_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles sprEntry.KeyDown

    End Sub
    ''' <summary>
    ''' Recomputes the deduction when certain cells change. Column 1 row 0 is the assessee code, row
    ''' 5 is the amount paid, and rows 3 and 6 plus column 3 rows 0 and 1 are rate cells. The totals
    ''' and the tax flag at the end are refreshed after every edit that gets past the first check.
    ''' </summary>
    Private Sub sprEntry_EditChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprEntry.EditChange

        ' While blnShowTransaction is set, edits change nothing else in the grid, so filling the
        ' grid from a stored transaction doesn't trigger recalculation.
        If blnShowTransaction = True Then Exit Sub
        Dim blnNoSC As Boolean = False
        Select Case e.Column
            Case 1
                Select Case e.Row
                    Case 0 'Assessee Code
                        ' Only an original return copies the code from row 0 into row 1 and
                        ' refreshes the reason and certificate number.
                        If cboReturnType.Text = "Original" Then
                            sprEntry_Sheet1.Cells(1, e.Column).Text = sprEntry_Sheet1.Cells(0, e.Column).Text
                            PopulateReasonCertificateNo()

                        End If
                    Case 5
                        Dim dblSurchargeRate As Double

                        ' The flags and rate are form-level fields shared with the rate-cell cases
                        ' below. They are cleared before the lookup, so if the lookup leaves them
                        ' untouched the split falls back to the no-cess, no-surcharge case.
                        blnNoSC = False
                        blnSC = False
                        blnEC = False
                        dblSCRate = 0
                        ' The lookup gets the year, several grid cells, the amount paid and the
                        ' literal "27Q". The rate written to (7,1) is dblSurchargeRate as it
                        ' stands after this call.
                        GetTDSTCSRate(lblFY.Text, sprEntry_Sheet1.Cells(1, 9).Text, sprEntry_Sheet1.Cells(3, 5).Text.Trim, Strings.Left(sprEntry_Sheet1.Cells(1, 3).Text, 1), sprEntry_Sheet1.Cells(2, 3).Text.Trim, Val(sprEntry_Sheet1.Cells(5, 1).Value), dblSurchargeRate, "", blnNoSC, sprEntry_Sheet1.Cells(5, 7).Text, sprEntry_Sheet1.Cells(6, 7).Text, blnEC, blnSC, dblSCRate, "27Q", sprEntry_Sheet1.Cells(3, 1).Text.Trim, sprEntry_Sheet1.Cells(0, 1).Text)
                        ' For a revised return whose (1,3) text starts with "C", the rate already
                        ' in (7,1) is left in place.
                        If cboReturnType.Text = "Revised" And sprEntry_Sheet1.Cells(1, 3).Text.StartsWith("C") Then

                        Else
                            ' The rate is kept to four decimals. CalculateTDSRounded reads (7,1)
                            ' only when (0,3) is empty.
                            sprEntry_Sheet1.Cells(7, 1).Text = CStr(Math.Round(dblSurchargeRate, 4))
                        End If

                        ' blnRoundTDS picks the whole-unit split. intDigits is not passed, so the
                        ' default of 0 decimals applies.
                        If blnRoundTDS Then
                            CalculateTDSRounded(blnEC, blnSC, dblSCRate)
                        Else
                            CalculateTDS(blnEC, blnSC, dblSCRate)
                        End If

                    ' A rate edit refreshes only the surcharge rate from (2,9). blnEC and blnSC
                    ' keep whatever values the last amount edit left in them.
                    Case 3, 6 'Rate
                        dblSCRate = Val(sprEntry_Sheet1.Cells(2, 9).Value)
                        If blnRoundTDS Then
                            CalculateTDSRounded(blnEC, blnSC, dblSCRate)
                        Else
                            CalculateTDS(blnEC, blnSC, dblSCRate)
                        End If

                End Select
            ' Row 0 of column 3 is the rate that CalculateTDSRounded prefers over (7,1), so
            ' editing it changes the total as well as the split.
            Case 3
                Select Case e.Row
                    Case 0, 1
                        dblSCRate = Val(sprEntry_Sheet1.Cells(2, 9).Value)
                        If blnRoundTDS Then
                            CalculateTDSRounded(blnEC, blnSC, dblSCRate)
                        Else
                            CalculateTDS(blnEC, blnSC, dblSCRate)
                        End If

                End Select
        End Select
        ' After any edit, the deducted total in (6,3) is rebuilt from the tax, surcharge and cess
        ' cells. The rounded split adds up to the total the calculation wrote, so the same total
        ' comes back here. Row 7 then holds the amount paid minus this total.
        sprEntry_Sheet1.Cells(6, 3).Value = Val(sprEntry_Sheet1.Cells(3, 3).Value) + Val(sprEntry_Sheet1.Cells(4, 3).Value) + Val(sprEntry_Sheet1.Cells(5, 3).Value)
        sprEntry_Sheet1.Cells(7, 3).Value = Val(sprEntry_Sheet1.Cells(5, 1).Value) - Val(sprEntry_Sheet1.Cells(6, 3).Value)
        ' (2,11) becomes "Y" only when the tax cell holds a positive number; a zero, negative or
        ' empty tax gives "N".
        If Val(sprEntry_Sheet1.Cells(3, 3).Value) > 0 Then
            sprEntry_Sheet1.Cells(2, 11).Text = "Y"
        Else
            sprEntry_Sheet1.Cells(2, 11).Text = "N"
        End If

    End Sub
    ''' <summary>
    ''' Answers the save prompt from the keyboard. Y saves and then closes the prompt, N or Escape
    ''' closes it without saving, and any other key leaves the prompt and grid as they are.
    ''' </summary>
    Private Sub txtSave_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtSave.KeyDown
        If e.KeyCode = Keys.Y Then
            ' The save runs before the prompt is hidden and the grid is re-enabled. The key
            ' arguments are passed through as its EventArgs.
            btnF5_Click(sender, e)
            grpSaveTransaction.Visible = False
            sprEntry.Enabled = True
        ElseIf (e.KeyCode = Keys.N) Or (e.KeyCode = Keys.Escape) Then
            grpSaveTransaction.Visible = False
            sprEntry.Enabled = True
        End If

    End Sub
    Private Sub cboReturnType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboReturnType.SelectedIndexChanged
        ' While the form is loading, changing the return type does nothing, so the reloads below
        ' don't run in the middle of initialisation.
        If blnFormLoad = True Then Exit Sub
        ' Any text other than "Original" is handled as a revised return: it shows the receipt,
        ' hash and updation-mode controls and hides the previous-period acknowledgement.
        If cboReturnType.Text = "Original" Then
            sprTransDetails_Sheet1.Columns(1).Visible = False 'Revised
            sprChallan_Sheet1.Columns(2).Visible = False 'PreviousChallanSR
            lblOriginalReceiptNo.Visible = False
            txtOrgReceiptNo.Visible = False
            lblPreviousReceiptNo.Visible = False
            txtPreviousReceiptNo.Visible = False
            txtConsolidateHash.Visible = False
            lblConsolidateHash.Visible = False
            lbllUpdationMode.Visible = False
            cboUpdationMode.Visible = False
            lblPreviousPeriodAck.Visible = True
            txtPreviousAckNo.Visible = True
        Else
            sprChallan_Sheet1.Columns(2).Visible = True
            sprTransDetails_Sheet1.Columns(1).Visible = True
            lblOriginalReceiptNo.Visible = True
            txtOrgReceiptNo.Visible = True
            lblPreviousReceiptNo.Visible = True
            txtPreviousReceiptNo.Visible = True
            txtConsolidateHash.Visible = True
            lblConsolidateHash.Visible = True
            lbllUpdationMode.Visible = True
            cboUpdationMode.Visible = True
            lblPreviousPeriodAck.Visible = False
            txtPreviousAckNo.Visible = False
        End If
        ' The reloads run after the visibility switch, in the order deductor, challans,
        ' transactions.
        LoadDeductorInfo()
        LoadChallanDetails()
        LoadAllTransaction(False)

    End Sub
    ''' <summary>
    ''' Makes sure the custom-section table exists in the active database, creating it when missing
    ''' and otherwise setting SectionCode to nvarchar(20).
    ''' </summary>
    Private Sub CheckCustomizeSectionTable()
        ' The connection is checked first because both branches query the database straight away.
        CheckDatabaseConnection()
        Dim strSQL As String
        Dim TableName As String
        TableName = "TDSForm144_CustomizeSection"
        Dim sqlDr As SqlDataReader
        'SQL Server
        If blnIsMySql = False Then
            strSQL = "Select * from sys.Tables where name ='" & TableName & "'"
            sqlDr = GetReader(strSQL)
            ' The reader is closed in both branches before the next statement runs, as a
            ' SqlConnection without MARS allows only one open reader.
            If sqlDr.HasRows Then
                sqlDr.Close()
                ' Resume Next keeps a failing ALTER from raising, and Exit Sub then skips the
                ' creation step for a table that already exists.
                On Error Resume Next
                ' An existing table is altered so that its SectionCode column has the same type as
                ' the one the CREATE below would make.
                strSQL = "Alter Table " & TableName & " Alter Column SectionCode [nvarchar](20) NULL"
                RunSqlResumeNext(strSQL)
                Exit Sub
            Else
                sqlDr.Close()
                ' The new table has an identity ID as clustered primary key plus nullable
                ' AssesseeNo, SectionCode and FormType, the same columns as in the MySQL branch.
                strSQL = "CREATE TABLE [dbo]." & TableName & _
                        "([ID] [bigint] IDENTITY(1,1) NOT NULL," &
                          "[AssesseeNo] [bigint] NULL," &
                          "[SectionCode] [nvarchar](20) NULL," &
                          "[FormType] [nvarchar](10) NULL," &
                             "CONSTRAINT [PK_TDSForm144_CustomizeSection] PRIMARY KEY CLUSTERED" &
                        "([ID] ASC)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"
                Call RunSql(strSQL)

            End If
        Else
            ' The lookup is limited to the schema named in strMySQLDBname, so a table of the same
            ' name in another MySQL database is not counted.
            strSQL = "SELECT Table_name from information_schema.tables " &
                                          " Where table_schema = '" & strMySQLDBname & "' AND  TABLE_NAME ='" & TableName & "' "
            If Getsqlvalue(strSQL, Nothing).ToString <> "" Then
                On Error Resume Next
                strSQL = "Alter Table " & TableName & " Modify SectionCode nvarchar(20) NULL"
                RunSqlResumeNext(strSQL)
                Exit Sub
            Else
                ' IF NOT EXISTS makes the CREATE harmless if the table appears between the lookup
                ' and this statement.
                strSQL = "CREATE TABLE IF NOT EXISTS " & TableName & "(ID bigint NOT NULL AUTO_INCREMENT," &
                            "AssesseeNo bigint NULL," &
                            "SectionCode nvarchar(20) NULL," &
                            "FormType nvarchar(10) NULL ,PRIMARY KEY (`ID`));"
                Call RunSql(strSQL)
            End If
        End If


L0:
        Exit Sub
Err1:
        MsgBox("Error at frm144_NonSalaryNonResidence : CheckCustomizeSectionTable " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

End Class
