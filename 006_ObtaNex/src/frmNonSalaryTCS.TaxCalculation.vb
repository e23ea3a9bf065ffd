' Works out a withheld tax amount on the form's sprEntry_Sheet1 grid and splits it back into base
' tax, surcharge and cess. Both methods read the amount from cell (5,1) and the rate from (0,3),
' falling back to (6,1) when (0,3) is blank. They write the gross tax to (0,5) and the three parts
' to (3,3), (4,3) and (5,3). The flags passed in, the surcharge rate and the year text in lblFY
' pick the divisor used to back each part out of the gross. CalculateTDS keeps the parts to two
' decimals; CalculateTDSRounded keeps whole units and adjusts the cess cell so the three parts add
' up exactly to the gross.
Imports FarPoint.Win.Spread
Partial Public Class frmNonSalaryTCS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Splits a gross tax into parts to two decimals. blnEC and blnSC pick the branch, and
    ''' dblSCRate is read only when blnSC is True. Unlike the rounded variant, there is no step that
    ''' makes the parts add up to the gross.
    ''' </summary>
    Private Sub CalculateTDS(ByVal blnEC As Boolean, ByVal blnSC As Boolean, ByVal dblSCRate As Double)
        ' Any runtime error jumps to Err_Renamed, which shows a message box and leaves the sub;
        ' cells written before the error keep their new values.
        On Error GoTo Err_Renamed
        Dim dblTotal, dblTDSRate, dblSTax, dblTax, dblSC As Double
        Dim strKeyCode As String
        strKeyCode = sprEntry_Sheet1.Cells(2, 5).Text

        ' Val turns blank or non-numeric text into 0, so an empty amount gives a gross tax of 0
        ' rather than an error.
        dblTotal = Val(sprEntry_Sheet1.Cells(5, 1).Value)

        ' A non-blank rate in (0,3) overrides the rate held in (6,1).
        If sprEntry_Sheet1.Cells(0, 3).Text <> "" Then
            dblTDSRate = Val(sprEntry_Sheet1.Cells(0, 3).Value)
        Else
            dblTDSRate = Val(sprEntry_Sheet1.Cells(6, 1).Value)
        End If
        ' The gross is rounded to whole units before any split, so every part below is derived
        ' from that rounded figure: 10000 at 2 gives 200. Math.Round sends exact halves to the
        ' even neighbour, so 12.5 becomes 12.
        sprEntry_Sheet1.Cells(0, 5).Value = Math.Round(dblTotal * dblTDSRate / 100, 0)
        dblTax = Math.Round(dblTotal * dblTDSRate / 100, 0)

        ' The label cell (4,2) is set to the surcharge text only when blnSC is True; nothing here
        ' sets it back when blnSC is False.
        If blnSC = True Then
            sprEntry_Sheet1.Cells(4, 2).Text = "   Surcharge"
        End If

        ' With neither flag set, the whole gross is reported as base tax, with zero surcharge and
        ' zero cess.
        If blnEC = False And blnSC = False Then
            sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(dblTax, 2)
            sprEntry_Sheet1.Cells(4, 3).Value = 0
            sprEntry_Sheet1.Cells(5, 3).Value = 0

        ElseIf blnEC = True And blnSC = False Then

            ' lblFY is compared as a string, so a later label such as "2019-2020" sorts after
            ' "2018-2019" and selects the 4% cess path; that label itself and earlier ones take
            ' the 3% path.
            If Me.lblFY.Text > "2018-2019" Then
                ' Dividing by 104 backs a 4% cess out of a gross that already includes it. For
                ' example, a gross of 200 gives a base of 192.31 and a cess of round(7.6924, 2) =
                ' 7.69, totalling 200.00.
                sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(dblTax / 104 * 100, 2)
                dblSTax = Math.Round(dblTax / 104 * 100, 2)
                sprEntry_Sheet1.Cells(4, 3).Value = 0
                dblSC = 0
                sprEntry_Sheet1.Cells(5, 3).Value = Math.Round((dblSTax + dblSC) * 0.04, 2)
            Else
                ' Same back-out for a 3% cess: a gross of 103 gives a base of 100.00 and a cess of
                ' 3.00.
                sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(dblTax / 103 * 100, 2)
                dblSTax = Math.Round(dblTax / 103 * 100, 2)
                sprEntry_Sheet1.Cells(4, 3).Value = 0
                dblSC = 0
                sprEntry_Sheet1.Cells(5, 3).Value = Math.Round((dblSTax + dblSC) * 0.03, 2)
            End If

        Else

            If sprEntry_Sheet1.Cells(4, 2).Text = "   No Surcharge" Then
                sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(dblTax, 2)
                sprEntry_Sheet1.Cells(4, 3).Value = 0
                sprEntry_Sheet1.Cells(5, 3).Value = 0
            Else
                ' Select Case compares the Double for exact equality, so only these literal rates
                ' match. Each divisor is 100 × (1 + surcharge) × (1 + cess), e.g. 1.05 × 1.04 ×
                ' 100 = 109.2.
                Select Case dblSCRate
                    Case 0.05
                        If Me.lblFY.Text > "2018-2019" Then
                            sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(dblTax / 109.2 * 100, 2)
                            dblSTax = Math.Round(dblTax / 109.2 * 100, 2)
                            sprEntry_Sheet1.Cells(4, 3).Value = Math.Round(dblSTax * 0.05, 2)
                            ' The cess is charged on base plus surcharge, not on the base alone,
                            ' which is why the divisor multiplies the two factors together.
                            dblSC = Math.Round(dblSTax * 0.05, 2)
                            sprEntry_Sheet1.Cells(5, 3).Value = Math.Round((dblSTax + dblSC) * 0.04, 2)
                        Else
                            ' 108.15 is 1.05 × 1.03 × 100, the same 5% surcharge under the 3%
                            ' cess.
                            sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(dblTax / 108.15 * 100, 2)
                            dblSTax = Math.Round(dblTax / 108.15 * 100, 2)
                            sprEntry_Sheet1.Cells(4, 3).Value = Math.Round(dblSTax * 0.05, 2)
                            dblSC = Math.Round(dblSTax * 0.05, 2)
                            sprEntry_Sheet1.Cells(5, 3).Value = Math.Round((dblSTax + dblSC) * 0.03, 2)
                        End If
                    Case 0.02
                        If Me.lblFY.Text > "2018-2019" Then
                            ' 106.08 is 1.02 × 1.04 × 100.
                            sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(dblTax / 106.08 * 100, 2)
                            dblSTax = Math.Round(dblTax / 106.08 * 100, 2)
                            sprEntry_Sheet1.Cells(4, 3).Value = Math.Round(dblSTax * 0.02, 2)
                            dblSC = Math.Round(dblSTax * 0.02, 2)
                            sprEntry_Sheet1.Cells(5, 3).Value = Math.Round((dblSTax + dblSC) * 0.04, 2)
                        Else
                            ' 105.06 is 1.02 × 1.03 × 100.
                            sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(dblTax / 105.06 * 100, 2)
                            dblSTax = Math.Round(dblTax / 105.06 * 100, 2)
                            sprEntry_Sheet1.Cells(4, 3).Value = Math.Round(dblSTax * 0.02, 2)
                            dblSC = Math.Round(dblSTax * 0.02, 2)
                            sprEntry_Sheet1.Cells(5, 3).Value = Math.Round((dblSTax + dblSC) * 0.03, 2)
                        End If
                    Case 0.1
                        If Me.lblFY.Text > "2018-2019" Then
                            ' 114.4 is 1.10 × 1.04 × 100. For example, a gross of 1000 gives a
                            ' base of 874.13, a surcharge of 87.41 and a cess of round(961.54 ×
                            ' 0.04, 2) = 38.46, totalling 1000.00.
                            sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(dblTax / 114.4 * 100, 2)
                            dblSTax = Math.Round(dblTax / 114.4 * 100, 2)
                            sprEntry_Sheet1.Cells(4, 3).Value = Math.Round(dblSTax * 0.1, 2)
                            dblSC = Math.Round(dblSTax * 0.1, 2)
                            sprEntry_Sheet1.Cells(5, 3).Value = Math.Round((dblSTax + dblSC) * 0.04, 2)
                        Else
                            ' 113.3 is 1.10 × 1.03 × 100.
                            sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(dblTax / 113.3 * 100, 2)
                            dblSTax = Math.Round(dblTax / 113.3 * 100, 2)
                            sprEntry_Sheet1.Cells(4, 3).Value = Math.Round(dblSTax * 0.1, 2)
                            dblSC = Math.Round(dblSTax * 0.1, 2)
                            sprEntry_Sheet1.Cells(5, 3).Value = Math.Round((dblSTax + dblSC) * 0.03, 2)

                        End If
                    Case 0.12
                        If Me.lblFY.Text > "2018-2019" Then
                            ' 116.48 is 1.12 × 1.04 × 100.
                            sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(dblTax / 116.48 * 100, 2)
                            dblSTax = Math.Round(dblTax / 116.48 * 100, 2)
                            sprEntry_Sheet1.Cells(4, 3).Value = Math.Round(dblSTax * 0.12, 2)
                            dblSC = Math.Round(dblSTax * 0.12, 2)
                            sprEntry_Sheet1.Cells(5, 3).Value = Math.Round((dblSTax + dblSC) * 0.04, 2)
                        Else
                            ' 115.36 is 1.12 × 1.03 × 100.
                            sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(dblTax / 115.36 * 100, 2)
                            dblSTax = Math.Round(dblTax / 115.36 * 100, 2)
                            sprEntry_Sheet1.Cells(4, 3).Value = Math.Round(dblSTax * 0.12, 2)
                            dblSC = Math.Round(dblSTax * 0.12, 2)
                            sprEntry_Sheet1.Cells(5, 3).Value = Math.Round((dblSTax + dblSC) * 0.03, 2)
                        End If
                    Case 0.15
                        If Me.lblFY.Text > "2018-2019" Then
                            ' 119.6 is 1.15 × 1.04 × 100.
                            sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(dblTax / 119.6 * 100, 2)
                            dblSTax = Math.Round(dblTax / 119.6 * 100, 2)
                            sprEntry_Sheet1.Cells(4, 3).Value = Math.Round(dblSTax * 0.15, 2)
                            dblSC = Math.Round(dblSTax * 0.15, 2)
                            sprEntry_Sheet1.Cells(5, 3).Value = Math.Round((dblSTax + dblSC) * 0.04, 2)
                        Else
                            ' 118.45 is 1.15 × 1.03 × 100.
                            sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(dblTax / 118.45 * 100, 2)
                            dblSTax = Math.Round(dblTax / 118.45 * 100, 2)
                            sprEntry_Sheet1.Cells(4, 3).Value = Math.Round(dblSTax * 0.15, 2)
                            dblSC = Math.Round(dblSTax * 0.15, 2)
                            sprEntry_Sheet1.Cells(5, 3).Value = Math.Round((dblSTax + dblSC) * 0.03, 2)
                        End If
                    ' Any other rate, including 0, is treated like no surcharge: the full gross
                    ' goes to the base and the other two parts are 0.
                    Case Else
                        sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(dblTax, 2)
                        sprEntry_Sheet1.Cells(4, 3).Value = 0
                        sprEntry_Sheet1.Cells(5, 3).Value = 0
                End Select
            End If

        End If

Exit_Renamed:
        Exit Sub
' The error message names the form and method so the user can tell which calculation failed;
' Resume then leaves through Exit_Renamed.
Err_Renamed:
        MsgBox("frmNonSalaryTCS - CalculateTDS : " & Err.Description)
        Resume Exit_Renamed
    End Sub

    ''' <summary>
    ''' Takes the same inputs as CalculateTDS and uses the same divisors, but rounds every part to
    ''' whole units. In each cess branch the cess cell absorbs the rounding difference, so base +
    ''' surcharge + cess equals the gross written to (0,5).
    ''' </summary>
    Private Sub CalculateTDSRounded(ByVal blnEC As Boolean, ByVal blnSC As Boolean, ByVal dblSCRate As Double)
        ' On any runtime error, control jumps to Err_Renamed; the cells already filled stay as
        ' they are.
        On Error GoTo Err_Renamed
        Dim dblTotal, dblTDSRate, dblSTax, dblTax, dblSC As Double
        Dim strKeyCode As String
        strKeyCode = sprEntry_Sheet1.Cells(2, 5).Text

        ' As in CalculateTDS, Val yields 0 for blank or non-numeric text.
        dblTotal = Val(sprEntry_Sheet1.Cells(5, 1).Value)

        If sprEntry_Sheet1.Cells(0, 3).Text <> "" Then
            dblTDSRate = Val(sprEntry_Sheet1.Cells(0, 3).Value)
        Else
            dblTDSRate = Val(sprEntry_Sheet1.Cells(6, 1).Value)
        End If


        ' The label cell (4,2) is written only when blnSC is True.
        If blnSC = True Then
            sprEntry_Sheet1.Cells(4, 2).Text = "   Surcharge"
        End If

        If blnEC = False And blnSC = False Then
            ' Here the gross is written inside each branch rather than once up front; every path
            ' through the method, including Case Else, writes it to (0,5).
            sprEntry_Sheet1.Cells(0, 5).Value = Math.Round(dblTotal * dblTDSRate / 100, 0)
            dblTax = Math.Round(dblTotal * dblTDSRate / 100, 0)
            sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(dblTax, 0)
            sprEntry_Sheet1.Cells(4, 3).Value = 0
            sprEntry_Sheet1.Cells(5, 3).Value = 0

        ElseIf blnEC = True And blnSC = False Then

            ' The string comparison on lblFY picks a 4% cess for labels after "2018-2019" and a 3%
            ' cess otherwise.
            If Me.lblFY.Text > "2018-2019" Then
                sprEntry_Sheet1.Cells(0, 5).Value = Math.Round(dblTotal * dblTDSRate / 100, 0)
                dblTax = Math.Round(dblTotal * dblTDSRate / 100, 0)
                ' The base is rounded to whole units, so for example a gross of 200 gives
                ' round(192.31) = 192.
                sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(dblTax / 104 * 100, 0)
                dblSTax = Math.Round(dblTax / 104 * 100, 0)
                sprEntry_Sheet1.Cells(4, 3).Value = 0
                dblSC = 0
                ' If base + surcharge + rounded cess misses the gross, both inner branches set the
                ' cess to gross − base − surcharge. With a gross of 200, the base is 192 and the
                ' cess is round(7.68) = 8, which totals 200, so the plain rounded cess is kept.
                If dblSTax + dblSC + Math.Round((dblSTax + dblSC) * 0.04, 0) <> dblTax Then
                    If dblSTax + dblSC + Math.Round((dblSTax + dblSC) * 0.04, 0) >= dblTax Then
                        ' The sum is too high, so the excess is taken off the rounded cess.
                        sprEntry_Sheet1.Cells(5, 3).Value = Math.Round((dblSTax + dblSC) * 0.04, 0) - (dblSTax + dblSC + Math.Round((dblSTax + dblSC) * 0.04, 0) - dblTax)
                    Else
                        ' The sum is too low, so the shortfall is added to the rounded cess.
                        sprEntry_Sheet1.Cells(5, 3).Value = Math.Round((dblSTax + dblSC) * 0.04, 0) + (dblTax - (dblSTax + dblSC + Math.Round((dblSTax + dblSC) * 0.04, 0)))
                    End If
                Else
                    ' The sum already matches the gross, so the plain rounded cess is written.
                    sprEntry_Sheet1.Cells(5, 3).Value = Math.Round((dblSTax + dblSC) * 0.04, 0)
                End If

            Else
                sprEntry_Sheet1.Cells(0, 5).Value = Math.Round(dblTotal * dblTDSRate / 100, 0)
                dblTax = Math.Round(dblTotal * dblTDSRate / 100, 0)
                ' 3% cess: the base is the gross divided by 1.03, rounded to whole units.
                sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(dblTax / 103 * 100, 0)
                dblSTax = Math.Round(dblTax / 103 * 100, 0)
                sprEntry_Sheet1.Cells(4, 3).Value = 0
                dblSC = 0
                ' This is the same reconciliation with 0.03; the cess ends up as gross − base −
                ' surcharge whenever the rounded sum misses.
                If dblSTax + dblSC + Math.Round((dblSTax + dblSC) * 0.03, 0) <> dblTax Then
                    If dblSTax + dblSC + Math.Round((dblSTax + dblSC) * 0.03, 0) >= dblTax Then
                        sprEntry_Sheet1.Cells(5, 3).Value = Math.Round((dblSTax + dblSC) * 0.03, 0) - (dblSTax + dblSC + Math.Round((dblSTax + dblSC) * 0.03, 0) - dblTax)
                    Else
                        sprEntry_Sheet1.Cells(5, 3).Value = Math.Round((dblSTax + dblSC) * 0.03, 0) + (dblTax - (dblSTax + dblSC + Math.Round((dblSTax + dblSC) * 0.03, 0)))
                    End If
                Else
                    sprEntry_Sheet1.Cells(5, 3).Value = Math.Round((dblSTax + dblSC) * 0.03, 0)
                End If
            End If

        Else

            ' The label text decides whether the surcharge is split out at all; a match reports
            ' the full gross as base.
            If sprEntry_Sheet1.Cells(4, 2).Text = "   No Surcharge" Then
                sprEntry_Sheet1.Cells(0, 5).Value = Math.Round(dblTotal * dblTDSRate / 100, 0)
                dblTax = Math.Round(dblTotal * dblTDSRate / 100, 0)
                sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(dblTax, 0)
                sprEntry_Sheet1.Cells(4, 3).Value = 0
                sprEntry_Sheet1.Cells(5, 3).Value = 0
            Else
                ' Exact Double matches, as in CalculateTDS; any unlisted rate falls to Case Else.
                Select Case dblSCRate
                    Case 0.05
                        If Me.lblFY.Text > "2018-2019" Then
                            sprEntry_Sheet1.Cells(0, 5).Value = Math.Round(dblTotal * dblTDSRate / 100, 0)
                            dblTax = Math.Round(dblTotal * dblTDSRate / 100, 0)

                            ' The base is the gross divided by 1.092 and rounded. For example,
                            ' 1000 gives 916, the surcharge is round(45.8) = 46 and the cess is
                            ' round(38.48) = 38, totalling exactly 1000.
                            sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(dblTax / 109.2 * 100, 0)
                            dblSTax = Math.Round(dblTax / 109.2 * 100, 0)
                            ' The surcharge is rounded before the cess is computed on base +
                            ' surcharge, so the cess inherits that rounding.
                            sprEntry_Sheet1.Cells(4, 3).Value = Math.Round(dblSTax * 0.05, 0)
                            dblSC = Math.Round(dblSTax * 0.05, 0)
                            If dblSTax + dblSC + Math.Round((dblSTax + dblSC) * 0.04, 0) <> dblTax Then
                                If dblSTax + dblSC + Math.Round((dblSTax + dblSC) * 0.04, 0) >= dblTax Then
                                    sprEntry_Sheet1.Cells(5, 3).Value = Math.Round((dblSTax + dblSC) * 0.04, 0) - (dblSTax + dblSC + Math.Round((dblSTax + dblSC) * 0.04, 0) - dblTax)
                                Else
                                    sprEntry_Sheet1.Cells(5, 3).Value = Math.Round((dblSTax + dblSC) * 0.04, 0) + (dblTax - (dblSTax + dblSC + Math.Round((dblSTax + dblSC) * 0.04, 0)))
                                End If
                            Else
                                sprEntry_Sheet1.Cells(5, 3).Value = Math.Round((dblSTax + dblSC) * 0.04, 0)
                            End If
                        Else
                            sprEntry_Sheet1.Cells(0, 5).Value = Math.Round(dblTotal * dblTDSRate / 100, 0)
                            dblTax = Math.Round(dblTotal * dblTDSRate / 100, 0)
                            ' The 3% cess variant of the 5% surcharge uses the divisor 108.15.
                            sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(dblTax / 108.15 * 100, 0)
                            dblSTax = Math.Round(dblTax / 108.15 * 100, 0)
                            sprEntry_Sheet1.Cells(4, 3).Value = Math.Round(dblSTax * 0.05, 0)
                            dblSC = Math.Round(dblSTax * 0.05, 0)
                            If dblSTax + dblSC + Math.Round((dblSTax + dblSC) * 0.03, 0) <> dblTax Then
                                If dblSTax + dblSC + Math.Round((dblSTax + dblSC) * 0.03, 0) >= dblTax Then
                                    sprEntry_Sheet1.Cells(5, 3).Value = Math.Round((dblSTax + dblSC) * 0.03, 0) - (dblSTax + dblSC + Math.Round((dblSTax + dblSC) * 0.03, 0) - dblTax)
                                Else
                                    sprEntry_Sheet1.Cells(5, 3).Value = Math.Round((dblSTax + dblSC) * 0.03, 0) + (dblTax - (dblSTax + dblSC + Math.Round((dblSTax + dblSC) * 0.03, 0)))
                                End If
                            Else
                                sprEntry_Sheet1.Cells(5, 3).Value = Math.Round((dblSTax + dblSC) * 0.03, 0)
                            End If
                        End If
                    Case 0.02
                        If Me.lblFY.Text > "2018-2019" Then
                            sprEntry_Sheet1.Cells(0, 5).Value = Math.Round(dblTotal * dblTDSRate / 100, 0)
                            dblTax = Math.Round(dblTotal * dblTDSRate / 100, 0)
                            ' 2% surcharge with a 4% cess: a gross of 1000 gives a base of 943, a
                            ' surcharge of 19 and a cess of 38, totalling 1000.
                            sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(dblTax / 106.08 * 100, 0)
                            dblSTax = Math.Round(dblTax / 106.08 * 100, 0)
                            sprEntry_Sheet1.Cells(4, 3).Value = Math.Round(dblSTax * 0.02, 0)
                            dblSC = Math.Round(dblSTax * 0.02, 0)
                            If dblSTax + dblSC + Math.Round((dblSTax + dblSC) * 0.04, 0) <> dblTax Then
                                If dblSTax + dblSC + Math.Round((dblSTax + dblSC) * 0.04, 0) >= dblTax Then
                                    sprEntry_Sheet1.Cells(5, 3).Value = Math.Round((dblSTax + dblSC) * 0.04, 0) - (dblSTax + dblSC + Math.Round((dblSTax + dblSC) * 0.04, 0) - dblTax)
                                Else
                                    sprEntry_Sheet1.Cells(5, 3).Value = Math.Round((dblSTax + dblSC) * 0.04, 0) + (dblTax - (dblSTax + dblSC + Math.Round((dblSTax + dblSC) * 0.04, 0)))
                                End If
                            Else
                                sprEntry_Sheet1.Cells(5, 3).Value = Math.Round((dblSTax + dblSC) * 0.04, 0)
                            End If
                        Else
                            sprEntry_Sheet1.Cells(0, 5).Value = Math.Round(dblTotal * dblTDSRate / 100, 0)
                            dblTax = Math.Round(dblTotal * dblTDSRate / 100, 0)
                            ' 2% surcharge with a 3% cess, divisor 105.06.
                            sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(dblTax / 105.06 * 100, 0)
                            dblSTax = Math.Round(dblTax / 105.06 * 100, 0)
                            sprEntry_Sheet1.Cells(4, 3).Value = Math.Round(dblSTax * 0.02, 0)
                            dblSC = Math.Round(dblSTax * 0.02, 0)
                            If dblSTax + dblSC + Math.Round((dblSTax + dblSC) * 0.03, 0) <> dblTax Then
                                If dblSTax + dblSC + Math.Round((dblSTax + dblSC) * 0.03, 0) >= dblTax Then
                                    sprEntry_Sheet1.Cells(5, 3).Value = Math.Round((dblSTax + dblSC) * 0.03, 0) - (dblSTax + dblSC + Math.Round((dblSTax + dblSC) * 0.03, 0) - dblTax)
                                Else
                                    sprEntry_Sheet1.Cells(5, 3).Value = Math.Round((dblSTax + dblSC) * 0.03, 0) + (dblTax - (dblSTax + dblSC + Math.Round((dblSTax + dblSC) * 0.03, 0)))
                                End If
                            Else
                                sprEntry_Sheet1.Cells(5, 3).Value = Math.Round((dblSTax + dblSC) * 0.03, 0)
                            End If
                        End If
                    Case 0.1
                        If Me.lblFY.Text > "2018-2019" Then
                            sprEntry_Sheet1.Cells(0, 5).Value = Math.Round(dblTotal * dblTDSRate / 100, 0)
                            dblTax = Math.Round(dblTotal * dblTDSRate / 100, 0)
                            ' Worked examples with a 10% surcharge and a 4% cess. For 1000: the
                            ' base is 874, the surcharge 87 and the cess round(38.44) = 38, a sum
                            ' of 999, so the cess becomes 39. For 900: the base is 787, the
                            ' surcharge round(78.7) = 79 and the cess round(34.64) = 35, a sum of
                            ' 901, so the cess becomes 34.
                            sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(dblTax / 114.4 * 100, 0)
                            dblSTax = Math.Round(dblTax / 114.4 * 100, 0)
                            sprEntry_Sheet1.Cells(4, 3).Value = Math.Round(dblSTax * 0.1, 0)
                            dblSC = Math.Round(dblSTax * 0.1, 0)
                            If dblSTax + dblSC + Math.Round((dblSTax + dblSC) * 0.04, 0) <> dblTax Then
                                If dblSTax + dblSC + Math.Round((dblSTax + dblSC) * 0.04, 0) >= dblTax Then
                                    ' This handles the 900 case above: the 1-unit excess comes off
                                    ' the cess.
                                    sprEntry_Sheet1.Cells(5, 3).Value = Math.Round((dblSTax + dblSC) * 0.04, 0) - (dblSTax + dblSC + Math.Round((dblSTax + dblSC) * 0.04, 0) - dblTax)
                                Else
                                    ' This handles the 1000 case above: the 1-unit shortfall is
                                    ' added to the cess.
                                    sprEntry_Sheet1.Cells(5, 3).Value = Math.Round((dblSTax + dblSC) * 0.04, 0) + (dblTax - (dblSTax + dblSC + Math.Round((dblSTax + dblSC) * 0.04, 0)))
                                End If
                            Else
                                sprEntry_Sheet1.Cells(5, 3).Value = Math.Round((dblSTax + dblSC) * 0.04, 0)
                            End If
                        Else
                            sprEntry_Sheet1.Cells(0, 5).Value = Math.Round(dblTotal * dblTDSRate / 100, 0)
                            dblTax = Math.Round(dblTotal * dblTDSRate / 100, 0)
                            ' 10% surcharge with a 3% cess, divisor 113.3. A gross of 1000 gives
                            ' 883 + 88 + 29 = 1000 with no adjustment.
                            sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(dblTax / 113.3 * 100, 0)
                            dblSTax = Math.Round(dblTax / 113.3 * 100, 0)
                            sprEntry_Sheet1.Cells(4, 3).Value = Math.Round(dblSTax * 0.1, 0)
                            dblSC = Math.Round(dblSTax * 0.1, 0)
                            If dblSTax + dblSC + Math.Round((dblSTax + dblSC) * 0.03, 0) <> dblTax Then
                                If dblSTax + dblSC + Math.Round((dblSTax + dblSC) * 0.03, 0) >= dblTax Then
                                    sprEntry_Sheet1.Cells(5, 3).Value = Math.Round((dblSTax + dblSC) * 0.03, 0) - (dblSTax + dblSC + Math.Round((dblSTax + dblSC) * 0.03, 0) - dblTax)
                                Else
                                    sprEntry_Sheet1.Cells(5, 3).Value = Math.Round((dblSTax + dblSC) * 0.03, 0) + (dblTax - (dblSTax + dblSC + Math.Round((dblSTax + dblSC) * 0.03, 0)))
                                End If
                            Else
                                sprEntry_Sheet1.Cells(5, 3).Value = Math.Round((dblSTax + dblSC) * 0.03, 0)
                            End If
                        End If
                    Case 0.12
                        If Me.lblFY.Text > "2018-2019" Then
                            sprEntry_Sheet1.Cells(0, 5).Value = Math.Round(dblTotal * dblTDSRate / 100, 0)
                            dblTax = Math.Round(dblTotal * dblTDSRate / 100, 0)
                            ' 12% surcharge with a 4% cess. A gross of 1000 gives 859 + 103 + 38 =
                            ' 1000.
                            sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(dblTax / 116.48 * 100, 0)
                            dblSTax = Math.Round(dblTax / 116.48 * 100, 0)
                            sprEntry_Sheet1.Cells(4, 3).Value = Math.Round(dblSTax * 0.12, 0)
                            dblSC = Math.Round(dblSTax * 0.12, 0)
                            If dblSTax + dblSC + Math.Round((dblSTax + dblSC) * 0.04, 0) <> dblTax Then
                                If dblSTax + dblSC + Math.Round((dblSTax + dblSC) * 0.04, 0) >= dblTax Then
                                    sprEntry_Sheet1.Cells(5, 3).Value = Math.Round((dblSTax + dblSC) * 0.04, 0) - (dblSTax + dblSC + Math.Round((dblSTax + dblSC) * 0.04, 0) - dblTax)
                                Else
                                    sprEntry_Sheet1.Cells(5, 3).Value = Math.Round((dblSTax + dblSC) * 0.04, 0) + (dblTax - (dblSTax + dblSC + Math.Round((dblSTax + dblSC) * 0.04, 0)))
                                End If
                            Else
                                sprEntry_Sheet1.Cells(5, 3).Value = Math.Round((dblSTax + dblSC) * 0.04, 0)
                            End If
                        Else
                            sprEntry_Sheet1.Cells(0, 5).Value = Math.Round(dblTotal * dblTDSRate / 100, 0)
                            dblTax = Math.Round(dblTotal * dblTDSRate / 100, 0)
                            ' 12% surcharge with a 3% cess, divisor 115.36.
                            sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(dblTax / 115.36 * 100, 0)
                            dblSTax = Math.Round(dblTax / 115.36 * 100, 0)
                            sprEntry_Sheet1.Cells(4, 3).Value = Math.Round(dblSTax * 0.12, 0)
                            dblSC = Math.Round(dblSTax * 0.12, 0)
                            If dblSTax + dblSC + Math.Round((dblSTax + dblSC) * 0.03, 0) <> dblTax Then
                                If dblSTax + dblSC + Math.Round((dblSTax + dblSC) * 0.03, 0) >= dblTax Then
                                    sprEntry_Sheet1.Cells(5, 3).Value = Math.Round((dblSTax + dblSC) * 0.03, 0) - (dblSTax + dblSC + Math.Round((dblSTax + dblSC) * 0.03, 0) - dblTax)
                                Else
                                    sprEntry_Sheet1.Cells(5, 3).Value = Math.Round((dblSTax + dblSC) * 0.03, 0) + (dblTax - (dblSTax + dblSC + Math.Round((dblSTax + dblSC) * 0.03, 0)))
                                End If
                            Else
                                sprEntry_Sheet1.Cells(5, 3).Value = Math.Round((dblSTax + dblSC) * 0.03, 0)
                            End If
                        End If
                    Case 0.15
                        If Me.lblFY.Text > "2018-2019" Then
                            sprEntry_Sheet1.Cells(0, 5).Value = Math.Round(dblTotal * dblTDSRate / 100, 0)
                            dblTax = Math.Round(dblTotal * dblTDSRate / 100, 0)
                            ' 15% surcharge with a 4% cess. A gross of 1000 gives 836 + 125 +
                            ' round(38.44) = 999, so the cess is raised to 39.
                            sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(dblTax / 119.6 * 100, 0)
                            dblSTax = Math.Round(dblTax / 119.6 * 100, 0)
                            sprEntry_Sheet1.Cells(4, 3).Value = Math.Round(dblSTax * 0.15, 0)
                            dblSC = Math.Round(dblSTax * 0.15, 0)
                            If dblSTax + dblSC + Math.Round((dblSTax + dblSC) * 0.04, 0) <> dblTax Then
                                If dblSTax + dblSC + Math.Round((dblSTax + dblSC) * 0.04, 0) >= dblTax Then
                                    sprEntry_Sheet1.Cells(5, 3).Value = Math.Round((dblSTax + dblSC) * 0.04, 0) - (dblSTax + dblSC + Math.Round((dblSTax + dblSC) * 0.04, 0) - dblTax)
                                Else
                                    sprEntry_Sheet1.Cells(5, 3).Value = Math.Round((dblSTax + dblSC) * 0.04, 0) + (dblTax - (dblSTax + dblSC + Math.Round((dblSTax + dblSC) * 0.04, 0)))
                                End If
                            Else
                                sprEntry_Sheet1.Cells(5, 3).Value = Math.Round((dblSTax + dblSC) * 0.04, 0)
                            End If
                        Else
                            sprEntry_Sheet1.Cells(0, 5).Value = Math.Round(dblTotal * dblTDSRate / 100, 0)
                            dblTax = Math.Round(dblTotal * dblTDSRate / 100, 0)
                            ' 15% surcharge with a 3% cess, divisor 118.45.
                            sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(dblTax / 118.45 * 100, 0)
                            dblSTax = Math.Round(dblTax / 118.45 * 100, 0)
                            sprEntry_Sheet1.Cells(4, 3).Value = Math.Round(dblSTax * 0.15, 0)
                            dblSC = Math.Round(dblSTax * 0.15, 0)
                            If dblSTax + dblSC + Math.Round((dblSTax + dblSC) * 0.03, 0) <> dblTax Then
                                If dblSTax + dblSC + Math.Round((dblSTax + dblSC) * 0.03, 0) >= dblTax Then
                                    sprEntry_Sheet1.Cells(5, 3).Value = Math.Round((dblSTax + dblSC) * 0.03, 0) - (dblSTax + dblSC + Math.Round((dblSTax + dblSC) * 0.03, 0) - dblTax)
                                Else
                                    sprEntry_Sheet1.Cells(5, 3).Value = Math.Round((dblSTax + dblSC) * 0.03, 0) + (dblTax - (dblSTax + dblSC + Math.Round((dblSTax + dblSC) * 0.03, 0)))
                                End If
                            Else
                                sprEntry_Sheet1.Cells(5, 3).Value = Math.Round((dblSTax + dblSC) * 0.03, 0)
                            End If
                        End If
                    ' For an unlisted surcharge rate, the gross is still written to (0,5) and
                    ' reported entirely as base, with a zero surcharge and zero cess.
                    Case Else
                        sprEntry_Sheet1.Cells(0, 5).Value = Math.Round(dblTotal * dblTDSRate / 100, 0)
                        dblTax = Math.Round(dblTotal * dblTDSRate / 100, 0)
                        sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(dblTax, 0)
                        sprEntry_Sheet1.Cells(4, 3).Value = 0
                        sprEntry_Sheet1.Cells(5, 3).Value = 0
                End Select
            End If

        End If

Exit_Renamed:
        Exit Sub
' The message carries the method name; Resume leaves through Exit_Renamed, so no later cells are
' written after an error.
Err_Renamed:
        MsgBox("frmNonSalaryTCS - CalculateTDSRounded -" & Err.Description)
        Resume Exit_Renamed
    End Sub

End Class
