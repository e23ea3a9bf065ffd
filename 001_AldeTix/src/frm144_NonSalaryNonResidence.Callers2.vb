' Written from its callers in this form (none of its files holds them): the deductee master list
' that the entry grid's PAN combo offers (as Form 143 loads its own, for form 27Q), and the
' unrounded twin of CalculateTDSRounded (tax to two decimals), which the grid runs when whole-rupee
' rounding is off.
Partial Public Class frm144_NonSalaryNonResidence

    Private Sub LoadDeducteeMaster()
        On Error GoTo Err_Handler
        Dim strSql As String = ""

        ' "All", an empty text and "(Blank)" all mean no branch filter.
        If cboBranch.Text = "All" Or cboBranch.Text = "" Or cboBranch.Text = "(Blank)" Then
            ' When checked, hidden collectees are listed too. That query has no null function, so
            ' both databases share it.
            If chkDeducteeListWithHiddenDeductee.Checked = True Then
                strSql = "Select ID, DeducteeName ,Branch, PAN, Status,ResStatus,PANVerified from TDS_DeducteeDetails Where AssesseeNo =" & lblAssesseeNo.Text & " And FormNo='27Q' Order by DeducteeName"
            Else
                If blnIsMySql = False Then
                    ' ISNULL is the SQL Server form and IFNULL the MySQL form. In both, a NULL
                    ' HideFlag counts as not hidden.
                    strSql = "Select ID, DeducteeName ,Branch, PAN, Status,ResStatus,PANVerified from TDS_DeducteeDetails Where AssesseeNo =" & lblAssesseeNo.Text & " And FormNo='27Q' And Isnull(HideFlag,0)=0  Order by DeducteeName"
                Else
                    strSql = "Select ID, DeducteeName ,Branch, PAN, Status,ResStatus,PANVerified from TDS_DeducteeDetails Where AssesseeNo =" & lblAssesseeNo.Text & " And FormNo='27Q' And Ifnull(HideFlag,0)=0  Order by DeducteeName"
                End If
            End If
        Else
            If chkDeducteeListWithHiddenDeductee.Checked = True Then
                ' Single quotes in the branch name are doubled so the name stays one SQL string
                ' literal.
                strSql = "Select ID, DeducteeName ,Branch, PAN, Status,ResStatus,PANVerified from TDS_DeducteeDetails Where AssesseeNo =" & lblAssesseeNo.Text & " And FormNo='27Q' And Branch='" & cboBranch.Text.Replace("'", "''") & "' Order by DeducteeName"
            Else
                If blnIsMySql = False Then
                    strSql = "Select ID, DeducteeName ,Branch, PAN, Status,ResStatus,PANVerified from TDS_DeducteeDetails Where AssesseeNo =" & lblAssesseeNo.Text & " And FormNo='27Q' And Branch='" & cboBranch.Text.Replace("'", "''") & "' And Isnull(HideFlag,0)=0  Order by DeducteeName"
                Else
                    strSql = "Select ID, DeducteeName ,Branch, PAN, Status,ResStatus,PANVerified from TDS_DeducteeDetails Where AssesseeNo =" & lblAssesseeNo.Text & " And FormNo='27Q' And Branch='" & cboBranch.Text.Replace("'", "''") & "' And Ifnull(HideFlag,0)=0  Order by DeducteeName"
                End If
            End If
        End If

        dtPAN = Connect.GetTable(strSql)
        Dim cellType14 As New FarPoint.Win.Spread.CellType.ComboBoxCellType

        cellType14.Editable = False
        cellType14.AutoSearch = FarPoint.Win.AutoSearch.MultipleCharacter
        cellType14.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend

        cellType14.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems


        cellType14.ListWidth = 300
        cellType14.MaxDrop = 25


        ' With no rows the upper bound is -1, which gives zero-length arrays and an empty
        ' dropdown, not an error.
        Dim strDeducteeName((dtPAN.Rows.Count - 1)) As String
        Dim strID((dtPAN.Rows.Count - 1)) As String
        Dim intRow As Integer = 0

        For intRow = 0 To dtPAN.Rows.Count - 1
            ' Names and IDs share an index, so the Nth name pairs with the Nth ID. A NULL name or
            ' ID becomes an empty string.
            strDeducteeName(intRow) = IIf(IsDBNull(dtPAN.Rows(intRow).Item("DeducteeName")) = True, "", dtPAN.Rows(intRow).Item("DeducteeName"))
            strID(intRow) = IIf(IsDBNull(dtPAN.Rows(intRow).Item("ID")) = True, "", dtPAN.Rows(intRow).Item("ID"))
        Next

        cellType14.Items = strDeducteeName
        cellType14.ItemData = strID
        ' The cell's value becomes the collectee ID rather than the shown name.
        cellType14.EditorValue = FarPoint.Win.Spread.CellType.EditorValue.ItemData

        ' Only cell (2,1) gets this list. Calling this again replaces it with a new list built
        ' from the current branch and hidden-row settings.
        Me.sprEntry_Sheet1.Cells.Item(2, 1).CellType = cellType14


EndProc:
        Exit Sub
Err_Handler:
        MsgBox("frm144_NonSalaryNonResidence -LoadDeducteeMaster :" & Err.Description)
        Resume EndProc
    End Sub

    Private Sub CalculateTDS(blnEC As Boolean, blnSC As Boolean, dblSCRate As Double)

        Dim dblAmountPaid, dblTDSRate, dblTax, dblTotal, dblSurcharge As Double
        Dim strInterestShow As String = sprEntry_Sheet1.Cells(5, 7).Text
        dblAmountPaid = Val(sprEntry_Sheet1.Cells(5, 1).Value)

        ' A rate typed into (0,3) overrides the rate looked up into (7,1).
        If sprEntry_Sheet1.Cells(0, 3).Text <> "" Then
            dblTDSRate = Val(sprEntry_Sheet1.Cells(0, 3).Value)
        Else
            dblTDSRate = Val(sprEntry_Sheet1.Cells(7, 1).Value)
        End If

        ' Setting the label here happens before the label test further down, so that test sees the
        ' new text.
        If blnSC = True Then
            sprEntry_Sheet1.Cells(4, 2).Text = "   Surcharge"
        End If

        ' With neither surcharge nor cess, the whole deduction is tax.
        If blnEC = False And blnSC = False Then
            sprEntry_Sheet1.Cells(6, 3).Value = Math.Round(dblAmountPaid * dblTDSRate / 100, 2)
            dblTotal = Math.Round(dblAmountPaid * dblTDSRate / 100, 2)
            sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(dblTotal, 2)
            sprEntry_Sheet1.Cells(4, 3).Value = 0
            sprEntry_Sheet1.Cells(5, 3).Value = 0

        ElseIf blnEC = True And blnSC = False Then
            ' This is a string comparison. It orders financial years correctly only while the
            ' label keeps the fixed "yyyy-yyyy" shape with the starting year first.
            If lblFY.Text >= "2018-2019" Then 'cess is 4% from fy 2018-2019
                sprEntry_Sheet1.Cells(6, 3).Value = Math.Round(dblAmountPaid * dblTDSRate / 100, 2)
                dblTotal = Math.Round(dblAmountPaid * dblTDSRate / 100, 2)
                sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(dblTotal / 104 * 100, 2)
                dblTax = Math.Round(dblTotal / 104 * 100, 2)
                sprEntry_Sheet1.Cells(4, 3).Value = 0
                dblSurcharge = 0
                ' The tax was found by dividing the total back out, so tax plus cess may miss the
                ' total by a rupee. For example, a total of 10000 gives tax Round(10000 / 104 *
                ' 100) = 9615 and cess Round(9615 * 0.04) = 385, which add to exactly 10000, so
                ' this branch is taken.
                If dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.04), 2) = dblTotal Then
                    sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTax + dblSurcharge) * 0.04), 2)
                Else
                    ' When tax, surcharge and rounded cess overshoot the total, the cess is cut by
                    ' the excess so the three parts add back to dblTotal.
                    If dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.04), 2) >= dblTotal Then
                        sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTax + dblSurcharge) * 0.04), 2) - ((dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.04), 2)) - dblTotal)
                    Else
                        sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTax + dblSurcharge) * 0.04), 2) - (dblTotal - (dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.04), 2)))
                    End If
                End If

            Else
                sprEntry_Sheet1.Cells(6, 3).Value = Math.Round(dblAmountPaid * dblTDSRate / 100, 2)
                dblTotal = Math.Round(dblAmountPaid * dblTDSRate / 100, 2)
                sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(dblTotal / 103 * 100, 2)
                dblTax = Math.Round(dblTotal / 103 * 100, 2)
                sprEntry_Sheet1.Cells(4, 3).Value = 0
                dblSurcharge = 0
                If dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.03), 2) = dblTotal Then
                    sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTax + dblSurcharge) * 0.03), 2)
                Else
                    If dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.03), 2) >= dblTotal Then
                        sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTax + dblSurcharge) * 0.03), 2) - ((dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.03), 2)) - dblTotal)
                    Else
                        sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTax + dblSurcharge) * 0.03), 2) - (dblTotal - (dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.03), 2)))
                    End If
                End If
            End If
        Else

            ' This branch is reached whenever blnSC is True, whether or not blnEC is set. The
            ' label must match exactly, including its three leading spaces.
            If sprEntry_Sheet1.Cells(4, 2).Text = "   No Surcharge" Then
                sprEntry_Sheet1.Cells(6, 3).Value = Math.Round(dblAmountPaid * dblTDSRate / 100, 2)
                dblTotal = Math.Round(dblAmountPaid * dblTDSRate / 100, 2)
                sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(dblTotal, 2)
                sprEntry_Sheet1.Cells(4, 3).Value = 0
                sprEntry_Sheet1.Cells(5, 3).Value = 0

            Else
                ' Case values are matched exactly against a Double holding a fraction, so 5% must
                ' arrive as 0.05. Any other value, including 0 or 5, falls to Case Else with no
                ' surcharge or cess split.
                Select Case dblSCRate

                    Case 0.05
                        If lblFY.Text >= "2018-2019" Then
                            sprEntry_Sheet1.Cells(6, 3).Value = Math.Round(dblAmountPaid * dblTDSRate / 100, 2)
                            dblTotal = Math.Round(dblAmountPaid * dblTDSRate / 100, 2)
                            ' 109.2 is 100 × 1.05 × 1.04. The other cases follow the same rule:
                            ' 106.08, 114.4, 116.48 and 119.6 at 4% cess, and 108.15, 105.06,
                            ' 113.3, 115.36 and 118.45 at 3%.
                            sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(dblTotal / 109.2 * 100, 2)
                            dblTax = Math.Round(dblTotal / 109.2 * 100, 2)
                            sprEntry_Sheet1.Cells(4, 3).Value = Math.Round(dblTax * 0.05, 2)
                            ' The surcharge is kept to two decimals here, while the cell above
                            ' gets it rounded to whole rupees. The cess test below uses this
                            ' two-decimal value, so the cess can come out fractional.
                            dblSurcharge = Math.Round((dblTax * 0.05), 2)
                            If dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.04), 2) = dblTotal Then

                                sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTax + dblSurcharge) * 0.04), 2)
                            Else
                                If dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.04), 2) >= dblTotal Then
                                    sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTax + dblSurcharge) * 0.04), 2) - ((dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.04), 2)) - dblTotal)
                                Else
                                    sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTax + dblSurcharge) * 0.04), 2) - (dblTotal - (dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.04), 2)))
                                End If
                            End If
                        Else
                            sprEntry_Sheet1.Cells(6, 3).Value = Math.Round(dblAmountPaid * dblTDSRate / 100, 2)
                            dblTotal = Math.Round(dblAmountPaid * dblTDSRate / 100, 2)
                            sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(dblTotal / 108.15 * 100, 2)
                            dblTax = Math.Round(dblTotal / 108.15 * 100, 2)
                            sprEntry_Sheet1.Cells(4, 3).Value = Math.Round(dblTax * 0.05, 2)
                            dblSurcharge = Math.Round((dblTax * 0.05), 2)
                            If dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.03), 2) = dblTotal Then
                                sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTax + dblSurcharge) * 0.03), 2)
                            Else
                                If dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.03), 2) >= dblTotal Then
                                    sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTax + dblSurcharge) * 0.03), 2) - ((dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.03), 2)) - dblTotal)
                                Else
                                    sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTax + dblSurcharge) * 0.03), 2) - (dblTotal - (dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.03), 2)))
                                End If
                            End If
                        End If

                    Case 0.02
                        If lblFY.Text >= "2018-2019" Then
                            sprEntry_Sheet1.Cells(6, 3).Value = Math.Round(dblAmountPaid * dblTDSRate / 100, 2)
                            dblTotal = Math.Round(dblAmountPaid * dblTDSRate / 100, 2)
                            sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(dblTotal / 106.08 * 100, 2)
                            dblTax = Math.Round(dblTotal / 106.08 * 100, 2)
                            sprEntry_Sheet1.Cells(4, 3).Value = Math.Round(dblTax * 0.02, 2)
                            dblSurcharge = Math.Round((dblTax * 0.02), 2)
                            If dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.04), 2) = dblTotal Then
                                sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTax + dblSurcharge) * 0.04), 2)
                            Else
                                If dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.04), 2) >= dblTotal Then
                                    sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTax + dblSurcharge) * 0.04), 2) - ((dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.04), 2)) - dblTotal)
                                Else
                                    sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTax + dblSurcharge) * 0.04), 2) - (dblTotal - (dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.04), 2)))
                                End If
                            End If
                        Else
                            sprEntry_Sheet1.Cells(6, 3).Value = Math.Round(dblAmountPaid * dblTDSRate / 100, 2)
                            dblTotal = Math.Round(dblAmountPaid * dblTDSRate / 100, 2)
                            sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(dblTotal / 105.06 * 100, 2)
                            dblTax = Math.Round(dblTotal / 105.06 * 100, 2)
                            sprEntry_Sheet1.Cells(4, 3).Value = Math.Round(dblTax * 0.02, 2)
                            dblSurcharge = Math.Round((dblTax * 0.02), 2)
                            If dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.03), 2) = dblTotal Then
                                sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTax + dblSurcharge) * 0.03), 2)
                            Else
                                If dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.03), 2) >= dblTotal Then
                                    sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTax + dblSurcharge) * 0.03), 2) - ((dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.03), 2)) - dblTotal)
                                Else
                                    sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTax + dblSurcharge) * 0.03), 2) - (dblTotal - (dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.03), 2)))
                                End If
                            End If
                        End If
                    Case 0.1
                        If lblFY.Text >= "2018-2019" Then
                            sprEntry_Sheet1.Cells(6, 3).Value = Math.Round(dblAmountPaid * dblTDSRate / 100, 2)
                            dblTotal = Math.Round(dblAmountPaid * dblTDSRate / 100, 2)
                            ' The divisor is 100 × (1 + surcharge) × (1 + cess): 100 × 1.10 × 1.04
                            ' = 114.4. A total of 10000 gives tax 8741 and surcharge 874.1. The
                            ' cess rounds to 385, and the sum of 10000.1 cuts it to 384.9.
                            sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(dblTotal / 114.4 * 100, 2)
                            dblTax = Math.Round(dblTotal / 114.4 * 100, 2)
                            sprEntry_Sheet1.Cells(4, 3).Value = Math.Round(dblTax * 0.1, 2)
                            dblSurcharge = Math.Round((dblTax * 0.1), 2)
                            If dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.04), 2) = dblTotal Then
                                sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTax + dblSurcharge) * 0.04), 2)
                            Else
                                If dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.04), 2) >= dblTotal Then
                                    sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTax + dblSurcharge) * 0.04), 2) - ((dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.04), 2)) - dblTotal)
                                Else
                                    sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTax + dblSurcharge) * 0.04), 2) - (dblTotal - (dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.04), 2)))
                                End If
                            End If
                        Else
                            sprEntry_Sheet1.Cells(6, 3).Value = Math.Round(dblAmountPaid * dblTDSRate / 100, 2)
                            dblTotal = Math.Round(dblAmountPaid * dblTDSRate / 100, 2)
                            sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(dblTotal / 113.3 * 100, 2)
                            dblTax = Math.Round(dblTotal / 113.3 * 100, 2)
                            sprEntry_Sheet1.Cells(4, 3).Value = Math.Round(dblTax * 0.1, 2)
                            dblSurcharge = Math.Round((dblTax * 0.1), 2)
                            If dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.03), 2) = dblTotal Then
                                sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTax + dblSurcharge) * 0.03), 2)
                            Else
                                If dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.03), 2) >= dblTotal Then
                                    sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTax + dblSurcharge) * 0.03), 2) - ((dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.03), 2)) - dblTotal)
                                Else
                                    sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTax + dblSurcharge) * 0.03), 2) - (dblTotal - (dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.03), 2)))
                                End If
                            End If
                        End If


                    Case 0.12
                        If lblFY.Text >= "2018-2019" Then
                            sprEntry_Sheet1.Cells(6, 3).Value = Math.Round(dblAmountPaid * dblTDSRate / 100, 2)
                            dblTotal = Math.Round(dblAmountPaid * dblTDSRate / 100, 2)
                            sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(dblTotal / 116.48 * 100, 2)
                            dblTax = Math.Round(dblTotal / 116.48 * 100, 2)
                            sprEntry_Sheet1.Cells(4, 3).Value = Math.Round(dblTax * 0.12, 2)
                            dblSurcharge = Math.Round((dblTax * 0.12), 2)
                            If dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.04), 2) = dblTotal Then
                                sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTax + dblSurcharge) * 0.04), 2)
                            Else
                                If dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.04), 2) >= dblTotal Then
                                    sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTax + dblSurcharge) * 0.04), 2) - ((dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.04), 2)) - dblTotal)
                                Else
                                    sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTax + dblSurcharge) * 0.04), 2) - (dblTotal - (dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.04), 2)))
                                End If
                            End If
                        Else
                            sprEntry_Sheet1.Cells(6, 3).Value = Math.Round(dblAmountPaid * dblTDSRate / 100, 2)
                            dblTotal = Math.Round(dblAmountPaid * dblTDSRate / 100, 2)
                            sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(dblTotal / 115.36 * 100, 2)
                            dblTax = Math.Round(dblTotal / 115.36 * 100, 2)
                            sprEntry_Sheet1.Cells(4, 3).Value = Math.Round(dblTax * 0.12, 2)
                            dblSurcharge = Math.Round((dblTax * 0.12), 2)
                            If dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.03), 2) = dblTotal Then
                                sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTax + dblSurcharge) * 0.03), 2)
                            Else
                                If dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.03), 2) >= dblTotal Then
                                    sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTax + dblSurcharge) * 0.03), 2) - ((dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.03), 2)) - dblTotal)
                                Else
                                    sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTax + dblSurcharge) * 0.03), 2) - (dblTotal - (dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.03), 2)))
                                End If
                            End If
                        End If

                    Case 0.15
                        If lblFY.Text >= "2018-2019" Then
                            sprEntry_Sheet1.Cells(6, 3).Value = Math.Round(dblAmountPaid * dblTDSRate / 100, 2)
                            dblTotal = Math.Round(dblAmountPaid * dblTDSRate / 100, 2)
                            sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(dblTotal / 119.6 * 100, 2)
                            dblTax = Math.Round(dblTotal / 119.6 * 100, 2)
                            sprEntry_Sheet1.Cells(4, 3).Value = Math.Round(dblTax * 0.15, 2)
                            dblSurcharge = Math.Round((dblTax * 0.15), 2)
                            If dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.04), 2) = dblTotal Then
                                sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTax + dblSurcharge) * 0.04), 2)
                            Else
                                If dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.04), 2) >= dblTotal Then
                                    sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTax + dblSurcharge) * 0.04), 2) - ((dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.04), 2)) - dblTotal)
                                Else
                                    sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTax + dblSurcharge) * 0.04), 2) - (dblTotal - (dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.04), 2)))
                                End If
                            End If
                        Else
                            sprEntry_Sheet1.Cells(6, 3).Value = Math.Round(dblAmountPaid * dblTDSRate / 100, 2)
                            dblTotal = Math.Round(dblAmountPaid * dblTDSRate / 100, 2)
                            sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(dblTotal / 118.45 * 100, 2)
                            dblTax = Math.Round(dblTotal / 118.45 * 100, 2)
                            sprEntry_Sheet1.Cells(4, 3).Value = Math.Round(dblTax * 0.15, 2)
                            dblSurcharge = Math.Round((dblTax * 0.15), 2)
                            If dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.03), 2) = dblTotal Then
                                sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTax + dblSurcharge) * 0.03), 2)
                            Else
                                If dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.03), 2) >= dblTotal Then
                                    sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTax + dblSurcharge) * 0.03), 2) - ((dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.03), 2)) - dblTotal)
                                Else
                                    sprEntry_Sheet1.Cells(5, 3).Value = Math.Round(((dblTax + dblSurcharge) * 0.03), 2) - (dblTotal - (dblTax + dblSurcharge + Math.Round(((dblTax + dblSurcharge) * 0.03), 2)))
                                End If
                            End If
                        End If

                    ' Used for unlisted surcharge rates. The whole deduction is booked as tax.
                    Case Else

                        sprEntry_Sheet1.Cells(6, 3).Value = Math.Round(dblAmountPaid * dblTDSRate / 100, 2)
                        dblTotal = Math.Round(dblAmountPaid * dblTDSRate / 100, 2)
                        sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(dblTotal, 2)
                        sprEntry_Sheet1.Cells(4, 3).Value = 0
                        sprEntry_Sheet1.Cells(5, 3).Value = 0
                End Select
            End If
        End If
    End Sub
End Class
