' Recomputes the derived cells of the sheet whenever one of its cells changes, choosing the work
' by the changed cell's column and then its row. Each branch reads its inputs through Val and
' writes one or more totals, capped values or balances back to the sheet. Most branches then call
' SalaryTaxCalculation after those writes. Several Yes/No cells lock or unlock groups of entry
' cells and switch them between white and transparent, and a "Y" in (11,7) also decides whether
' (5,9) and (3,9) count in the totals at (6,5) and (6,9). Many formulas are written out in more
' than one branch, so a formula change has to be made at every copy.
Option Explicit On

Imports System.Data.OleDb
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread
Imports System.Math
Imports CDOSalaryToPayVariableLibrary
Imports CDOSalaryTaxComputationLibrary
Imports System.Deployment.Application
Imports System.ComponentModel.Design.ObjectSelectorEditor

Partial Public Class frmAnnualSalaryComputationFY1819New
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles every edit on sprEntry_Sheet1, with cells addressed as zero-based (row, column).
    ''' Only the column and row pairs listed below do anything; an edit to any other cell falls
    ''' through both Select Case blocks with no effect.
    ''' </summary>
    Private Sub sprEntry_Sheet1_CellChanged(sender As Object, e As SheetViewEventArgs) Handles sprEntry_Sheet1.CellChanged
        ' A row or column index of -1 does not name a single cell, so there is nothing to
        ' recompute.
        If e.Column = -1 Or e.Row = -1 Then Exit Sub
        ' While either flag is True, no derived cell is rewritten and SalaryTaxCalculation is not
        ' called, so values placed on the sheet during that time stay exactly as written.
        If blnFormLoad = True Then Exit Sub
        If blnShowTransaction = True Then Exit Sub

        ' Nothing is recomputed until the assessee label holds a number; a blank or non-numeric
        ' label stops the handler here.
        If IsNumeric(lblAssesseeNo.Text) = False Then Exit Sub

        ' Only columns 1, 3, 5, 7 and 9 have handlers.
        Select Case e.Column
            Case 1
                Select Case e.Row
                    Case 6, 7, 8

                        ' Rows 6 to 8 of column 1 are summed into (9,1), e.g. 300000 + 50000 +
                        ' 20000 = 370000; (9,1) is itself one of the inputs summed by the row 9/10
                        ' branch below.
                        sprEntry_Sheet1.Cells(9, 1).Value = Val(sprEntry_Sheet1.Cells(6, 1).Value) + Val(sprEntry_Sheet1.Cells(7, 1).Value) + Val(sprEntry_Sheet1.Cells(8, 1).Value)
                        SalaryTaxCalculation()

                    Case 9, 10
                        ' (11,1) = (9,1) + (10,1), e.g. 370000 + 30000 = 400000; this is the
                        ' starting figure that the row 11 branch and column 3 rows 2 to 5 reduce.
                        sprEntry_Sheet1.Cells(11, 1).Value = Val(sprEntry_Sheet1.Cells(9, 1).Value) + Val(sprEntry_Sheet1.Cells(10, 1).Value)
                        SalaryTaxCalculation()

                    Case 12, 13, 14, 15, 16
                        ' (2,3) gathers five column 1 rows and two column 3 rows; the identical
                        ' formula sits under column 3 rows 0 and 1, so an edit on either side
                        ' refreshes the same total.
                        sprEntry_Sheet1.Cells(2, 3).Value = Val(sprEntry_Sheet1.Cells(12, 1).Value) + Val(sprEntry_Sheet1.Cells(13, 1).Value) + Val(sprEntry_Sheet1.Cells(14, 1).Value) + Val(sprEntry_Sheet1.Cells(15, 1).Value) + Val(sprEntry_Sheet1.Cells(16, 1).Value) + Val(sprEntry_Sheet1.Cells(0, 3).Value) + Val(sprEntry_Sheet1.Cells(1, 3).Value)
                        SalaryTaxCalculation()
                    ' Editing (11,1) recomputes the capped amount in (3,3) and then the balance in
                    ' (6,3); the same block is repeated under column 3 row 2, and the two copies
                    ' must change together.
                    Case 11
                        ' lblFY is compared as text, which orders years correctly only while every
                        ' value keeps the fixed YYYY-YYYY width; e.g. "2024-2025" >= "2023-2024"
                        ' is True because the first differing characters, '4' against '3', decide.
                        If lblFY.Text >= "2023-2024" Then
                            ' From 2023-2024 on, ChangeNewTaxRegime runs when the (14,7) check is
                            ' False; when it is True the limit stays at 50000 and
                            ' ChangeNewTaxRegime is not called.
                            If sprEntry_Sheet1.Cells(14, 7).Value = False Then
                                ChangeNewTaxRegime()
                                If lblFY.Text >= "2024-2025" Then
                                    ' (3,3) is the smaller of (11,1) minus (2,3) and 75000: 600000
                                    ' and 20000 leave 580000, which gives 75000, while 90000 and
                                    ' 20000 leave 70000, which is kept. IIf evaluates both
                                    ' branches before it chooses one, which only costs a repeated
                                    ' subtraction here.
                                    sprEntry_Sheet1.Cells(3, 3).Value = Val(IIf(Val(sprEntry_Sheet1.Cells(11, 1).Value) - Val(sprEntry_Sheet1.Cells(2, 3).Value) < 75000, Val(sprEntry_Sheet1.Cells(11, 1).Value) - Val(sprEntry_Sheet1.Cells(2, 3).Value), 75000))
                                Else
                                    ' Same rule with a 50000 limit, used for 2023-2024 itself.
                                    sprEntry_Sheet1.Cells(3, 3).Value = Val(IIf(Val(sprEntry_Sheet1.Cells(11, 1).Value) - Val(sprEntry_Sheet1.Cells(2, 3).Value) < 50000, Val(sprEntry_Sheet1.Cells(11, 1).Value) - Val(sprEntry_Sheet1.Cells(2, 3).Value), 50000))
                                End If
                            Else
                                sprEntry_Sheet1.Cells(3, 3).Value = Val(IIf(Val(sprEntry_Sheet1.Cells(11, 1).Value) - Val(sprEntry_Sheet1.Cells(2, 3).Value) < 50000, Val(sprEntry_Sheet1.Cells(11, 1).Value) - Val(sprEntry_Sheet1.Cells(2, 3).Value), 50000))
                            End If
                        ElseIf lblFY.Text >= "2020-2021" Then
                            ' For 2020-2021 up to 2022-2023 the check works the other way: True
                            ' calls ChangeNewTaxRegime and this branch does not write (3,3)
                            ' itself, while False applies the 50000 limit.
                            If sprEntry_Sheet1.Cells(14, 7).Value = True Then
                                ChangeNewTaxRegime()
                            Else
                                sprEntry_Sheet1.Cells(3, 3).Value = Val(IIf(Val(sprEntry_Sheet1.Cells(11, 1).Value) - Val(sprEntry_Sheet1.Cells(2, 3).Value) < 50000, Val(sprEntry_Sheet1.Cells(11, 1).Value) - Val(sprEntry_Sheet1.Cells(2, 3).Value), 50000))
                            End If
                        ElseIf lblFY.Text >= "2019-2020" Then
                            ' 2019-2020 uses the 50000 limit with no check of (14,7).
                            sprEntry_Sheet1.Cells(3, 3).Value = Val(IIf(Val(sprEntry_Sheet1.Cells(11, 1).Value) - Val(sprEntry_Sheet1.Cells(2, 3).Value) < 50000, Val(sprEntry_Sheet1.Cells(11, 1).Value) - Val(sprEntry_Sheet1.Cells(2, 3).Value), 50000))
                        Else
                            ' Any year string sorting before "2019-2020" uses 40000; e.g. a
                            ' difference of 35000 stays 35000 and one of 45000 becomes 40000.
                            sprEntry_Sheet1.Cells(3, 3).Value = Val(IIf(Val(sprEntry_Sheet1.Cells(11, 1).Value) - Val(sprEntry_Sheet1.Cells(2, 3).Value) < 40000, Val(sprEntry_Sheet1.Cells(11, 1).Value) - Val(sprEntry_Sheet1.Cells(2, 3).Value), 40000))
                        End If
                        ' (6,3) is what remains of (11,1) after (2,3), (3,3), (4,3) and (5,3);
                        ' e.g. 600000 - 20000 - 75000 - 10000 - 0 = 495000.
                        sprEntry_Sheet1.Cells(6, 3).Value = Val(sprEntry_Sheet1.Cells(11, 1).Value) - Val(sprEntry_Sheet1.Cells(2, 3).Value) - Val(sprEntry_Sheet1.Cells(3, 3).Value) - Val(sprEntry_Sheet1.Cells(4, 3).Value) - Val(sprEntry_Sheet1.Cells(5, 3).Value)
                        ' A balance below zero is stored as 0, so (6,3) is never left negative by
                        ' this branch.
                        If Val(sprEntry_Sheet1.Cells(6, 3).Value) < 0 Then
                            sprEntry_Sheet1.Cells(6, 3).Value = 0
                        End If
                        ' Called last, after both (3,3) and (6,3) have been rewritten.
                        SalaryTaxCalculation()
                End Select
            Case 3
                Select Case e.Row
                    Case 0, 1
                        ' Same (2,3) total as column 1 rows 12 to 16.
                        sprEntry_Sheet1.Cells(2, 3).Value = Val(sprEntry_Sheet1.Cells(12, 1).Value) + Val(sprEntry_Sheet1.Cells(13, 1).Value) + Val(sprEntry_Sheet1.Cells(14, 1).Value) + Val(sprEntry_Sheet1.Cells(15, 1).Value) + Val(sprEntry_Sheet1.Cells(16, 1).Value) + Val(sprEntry_Sheet1.Cells(0, 3).Value) + Val(sprEntry_Sheet1.Cells(1, 3).Value)
                        SalaryTaxCalculation()
                    Case 2
                        ' Changing (2,3) repeats the column 1 row 11 logic, because (11,1) and
                        ' (2,3) both feed the capped value in (3,3).
                        If lblFY.Text >= "2023-2024" Then
                            If sprEntry_Sheet1.Cells(14, 7).Value = False Then
                                ChangeNewTaxRegime()
                                If lblFY.Text >= "2024-2025" Then
                                    sprEntry_Sheet1.Cells(3, 3).Value = Val(IIf(Val(sprEntry_Sheet1.Cells(11, 1).Value) - Val(sprEntry_Sheet1.Cells(2, 3).Value) < 75000, Val(sprEntry_Sheet1.Cells(11, 1).Value) - Val(sprEntry_Sheet1.Cells(2, 3).Value), 75000))
                                Else
                                    sprEntry_Sheet1.Cells(3, 3).Value = Val(IIf(Val(sprEntry_Sheet1.Cells(11, 1).Value) - Val(sprEntry_Sheet1.Cells(2, 3).Value) < 50000, Val(sprEntry_Sheet1.Cells(11, 1).Value) - Val(sprEntry_Sheet1.Cells(2, 3).Value), 50000))
                                End If
                            Else
                                sprEntry_Sheet1.Cells(3, 3).Value = Val(IIf(Val(sprEntry_Sheet1.Cells(11, 1).Value) - Val(sprEntry_Sheet1.Cells(2, 3).Value) < 50000, Val(sprEntry_Sheet1.Cells(11, 1).Value) - Val(sprEntry_Sheet1.Cells(2, 3).Value), 50000))
                            End If
                        ElseIf lblFY.Text >= "2020-2021" Then
                            If sprEntry_Sheet1.Cells(14, 7).Value = True Then
                                ChangeNewTaxRegime()
                            Else
                                sprEntry_Sheet1.Cells(3, 3).Value = Val(IIf(Val(sprEntry_Sheet1.Cells(11, 1).Value) - Val(sprEntry_Sheet1.Cells(2, 3).Value) < 50000, Val(sprEntry_Sheet1.Cells(11, 1).Value) - Val(sprEntry_Sheet1.Cells(2, 3).Value), 50000))
                            End If
                        ElseIf lblFY.Text >= "2019-2020" Then
                            sprEntry_Sheet1.Cells(3, 3).Value = Val(IIf(Val(sprEntry_Sheet1.Cells(11, 1).Value) - Val(sprEntry_Sheet1.Cells(2, 3).Value) < 50000, Val(sprEntry_Sheet1.Cells(11, 1).Value) - Val(sprEntry_Sheet1.Cells(2, 3).Value), 50000))
                        Else
                            sprEntry_Sheet1.Cells(3, 3).Value = Val(IIf(Val(sprEntry_Sheet1.Cells(11, 1).Value) - Val(sprEntry_Sheet1.Cells(2, 3).Value) < 40000, Val(sprEntry_Sheet1.Cells(11, 1).Value) - Val(sprEntry_Sheet1.Cells(2, 3).Value), 40000))
                        End If
                        sprEntry_Sheet1.Cells(6, 3).Value = Val(sprEntry_Sheet1.Cells(11, 1).Value) - Val(sprEntry_Sheet1.Cells(2, 3).Value) - Val(sprEntry_Sheet1.Cells(3, 3).Value) - Val(sprEntry_Sheet1.Cells(4, 3).Value) - Val(sprEntry_Sheet1.Cells(5, 3).Value)
                        If Val(sprEntry_Sheet1.Cells(6, 3).Value) < 0 Then
                            sprEntry_Sheet1.Cells(6, 3).Value = 0
                        End If
                        SalaryTaxCalculation()
                    Case 3, 4, 5
                        ' Rows 3 to 5 are subtracted as they stand, so an edit here recomputes
                        ' (6,3) without reapplying the limit to (3,3); ChangeNewTaxRegime runs
                        ' before the subtraction.
                        ChangeNewTaxRegime()
                        sprEntry_Sheet1.Cells(6, 3).Value = Val(sprEntry_Sheet1.Cells(11, 1).Value) - Val(sprEntry_Sheet1.Cells(2, 3).Value) - Val(sprEntry_Sheet1.Cells(3, 3).Value) - Val(sprEntry_Sheet1.Cells(4, 3).Value) - Val(sprEntry_Sheet1.Cells(5, 3).Value)
                        If Val(sprEntry_Sheet1.Cells(6, 3).Value) < 0 Then
                            sprEntry_Sheet1.Cells(6, 3).Value = 0
                        End If
                        SalaryTaxCalculation()
                    Case 6, 7, 8
                        ' (9,3) is the sum of rows 6 to 8, so the balance in (6,3) is one of its
                        ' parts; (9,3) in turn feeds (13,3) and, when (11,7) is "Y", (6,9).
                        sprEntry_Sheet1.Cells(9, 3).Value = Val(sprEntry_Sheet1.Cells(6, 3).Value) + Val(sprEntry_Sheet1.Cells(7, 3).Value) + Val(sprEntry_Sheet1.Cells(8, 3).Value)
                        SalaryTaxCalculation()
                    Case 10, 11
                        ' (12,3) = (10,3) + (11,3), e.g. 100000 + 50000 = 150000; this branch does
                        ' not call SalaryTaxCalculation, and (13,3) is refreshed only by the row 9
                        ' and row 12 branches.
                        ChangeNewTaxRegime()
                        sprEntry_Sheet1.Cells(12, 3).Value = Val(sprEntry_Sheet1.Cells(10, 3).Value) + Val(sprEntry_Sheet1.Cells(11, 3).Value)
                    Case 9
                        ' (13,3) = (9,3) - (12,3) with no floor, e.g. 495000 - 150000 = 345000.
                        sprEntry_Sheet1.Cells(13, 3).Value = Val(sprEntry_Sheet1.Cells(9, 3).Value) - Val(sprEntry_Sheet1.Cells(12, 3).Value)
                        ' When (11,7) is "Y", (6,9) adds (3,9) to (9,3); any other text forces it
                        ' to 0. The same rule is written under column 7 row 11 and column 9 row 3.
                        If sprEntry_Sheet1.Cells(11, 7).Text = "Y" Then
                            sprEntry_Sheet1.Cells(6, 9).Value = Val(sprEntry_Sheet1.Cells(9, 3).Value) + Val(sprEntry_Sheet1.Cells(3, 9).Value)
                        Else
                            sprEntry_Sheet1.Cells(6, 9).Value = 0
                        End If
                        SalaryTaxCalculation()
                    Case 12
                        sprEntry_Sheet1.Cells(13, 3).Value = Val(sprEntry_Sheet1.Cells(9, 3).Value) - Val(sprEntry_Sheet1.Cells(12, 3).Value)
                        SalaryTaxCalculation()
                    Case 14, 15
                        ' (3,5) = (14,3) - (15,3) + (0,5) + (1,5) - (2,5), floored at 0; e.g.
                        ' 40000 - 5000 + 0 + 0 - 36000 = -1000 is stored as 0. Column 5 rows 0 to
                        ' 2 run the same formula.
                        sprEntry_Sheet1.Cells(3, 5).Value = Val(sprEntry_Sheet1.Cells(14, 3).Value) - Val(sprEntry_Sheet1.Cells(15, 3).Value) + Val(sprEntry_Sheet1.Cells(0, 5).Value) + Val(sprEntry_Sheet1.Cells(1, 5).Value) - Val(sprEntry_Sheet1.Cells(2, 5).Value)
                        If sprEntry_Sheet1.Cells(3, 5).Value < 0 Then
                            sprEntry_Sheet1.Cells(3, 5).Value = 0
                        End If
                End Select
            Case 5
                Select Case e.Row
                    Case 0, 1, 2
                        sprEntry_Sheet1.Cells(3, 5).Value = Val(sprEntry_Sheet1.Cells(14, 3).Value) - Val(sprEntry_Sheet1.Cells(15, 3).Value) + Val(sprEntry_Sheet1.Cells(0, 5).Value) + Val(sprEntry_Sheet1.Cells(1, 5).Value) - Val(sprEntry_Sheet1.Cells(2, 5).Value)
                        If sprEntry_Sheet1.Cells(3, 5).Value < 0 Then sprEntry_Sheet1.Cells(3, 5).Value = 0
                    Case 4, 5, 16
                        If sprEntry_Sheet1.Cells(11, 7).Text = "Y" Then
                            ' (6,5) sums (4,5), (5,5) and (16,5), plus (5,9) only when (11,7) is
                            ' "Y"; the same pair of formulas appears under column 7 row 11 and
                            ' column 9 row 5.
                            sprEntry_Sheet1.Cells(6, 5).Value = Val(sprEntry_Sheet1.Cells(4, 5).Value) + Val(sprEntry_Sheet1.Cells(5, 5).Value) + Val(sprEntry_Sheet1.Cells(5, 9).Value) + Val(sprEntry_Sheet1.Cells(16, 5).Value)
                        Else
                            sprEntry_Sheet1.Cells(6, 5).Value = Val(sprEntry_Sheet1.Cells(4, 5).Value) + Val(sprEntry_Sheet1.Cells(5, 5).Value) + Val(sprEntry_Sheet1.Cells(16, 5).Value)
                        End If
                    Case 3, 6
                        ' (7,5) is (3,5) minus (6,5), marked red when positive; e.g. 45000 - 30000
                        ' = 15000 turns red, while -15000 or an exact 0 sets it back to
                        ' transparent.
                        sprEntry_Sheet1.Cells(7, 5).Value = Val(sprEntry_Sheet1.Cells(3, 5).Value) - Val(sprEntry_Sheet1.Cells(6, 5).Value)
                        If Val(sprEntry_Sheet1.Cells(7, 5).Value) > 0 Then
                            sprEntry_Sheet1.Cells(7, 5).BackColor = Color.Red
                        Else
                            sprEntry_Sheet1.Cells(7, 5).BackColor = Color.Transparent
                        End If
                    Case 9
                        ' A "Y" in (9,5) unlocks (10,5) to (15,5) plus (0,7) and (1,7) and makes
                        ' them white; any other text, blank included, locks them and makes them
                        ' transparent. The values already in those cells are kept either way.
                        If sprEntry_Sheet1.Cells(9, 5).Text = "Y" Then
                            sprEntry_Sheet1.Cells(10, 5).Locked = False
                            sprEntry_Sheet1.Cells(10, 5).BackColor = Color.White
                            sprEntry_Sheet1.Cells(11, 5).Locked = False
                            sprEntry_Sheet1.Cells(11, 5).BackColor = Color.White
                            sprEntry_Sheet1.Cells(12, 5).Locked = False
                            sprEntry_Sheet1.Cells(12, 5).BackColor = Color.White
                            sprEntry_Sheet1.Cells(13, 5).Locked = False
                            sprEntry_Sheet1.Cells(13, 5).BackColor = Color.White
                            sprEntry_Sheet1.Cells(14, 5).Locked = False
                            sprEntry_Sheet1.Cells(14, 5).BackColor = Color.White
                            sprEntry_Sheet1.Cells(15, 5).Locked = False
                            sprEntry_Sheet1.Cells(15, 5).BackColor = Color.White
                            sprEntry_Sheet1.Cells(0, 7).Locked = False
                            sprEntry_Sheet1.Cells(0, 7).BackColor = Color.White
                            sprEntry_Sheet1.Cells(1, 7).Locked = False
                            sprEntry_Sheet1.Cells(1, 7).BackColor = Color.White
                        Else
                            sprEntry_Sheet1.Cells(10, 5).Locked = True
                            sprEntry_Sheet1.Cells(10, 5).BackColor = Color.Transparent
                            sprEntry_Sheet1.Cells(11, 5).Locked = True
                            sprEntry_Sheet1.Cells(11, 5).BackColor = Color.Transparent
                            sprEntry_Sheet1.Cells(12, 5).Locked = True
                            sprEntry_Sheet1.Cells(12, 5).BackColor = Color.Transparent
                            sprEntry_Sheet1.Cells(13, 5).Locked = True
                            sprEntry_Sheet1.Cells(13, 5).BackColor = Color.Transparent
                            sprEntry_Sheet1.Cells(14, 5).Locked = True
                            sprEntry_Sheet1.Cells(14, 5).BackColor = Color.Transparent
                            sprEntry_Sheet1.Cells(15, 5).Locked = True
                            sprEntry_Sheet1.Cells(15, 5).BackColor = Color.Transparent
                            sprEntry_Sheet1.Cells(0, 7).Locked = True
                            sprEntry_Sheet1.Cells(0, 7).BackColor = Color.Transparent
                            sprEntry_Sheet1.Cells(1, 7).Locked = True
                            sprEntry_Sheet1.Cells(1, 7).BackColor = Color.Transparent
                        End If
                End Select
            Case 7
                Select Case e.Row
                    Case 2
                        ' A "Y" in (2,7) opens rows 3 to 10 of column 7 for entry in the same way;
                        ' other text locks them without clearing them.
                        If sprEntry_Sheet1.Cells(2, 7).Text = "Y" Then
                            sprEntry_Sheet1.Cells(3, 7).Locked = False
                            sprEntry_Sheet1.Cells(3, 7).BackColor = Color.White
                            sprEntry_Sheet1.Cells(4, 7).Locked = False
                            sprEntry_Sheet1.Cells(4, 7).BackColor = Color.White
                            sprEntry_Sheet1.Cells(5, 7).Locked = False
                            sprEntry_Sheet1.Cells(5, 7).BackColor = Color.White
                            sprEntry_Sheet1.Cells(6, 7).Locked = False
                            sprEntry_Sheet1.Cells(6, 7).BackColor = Color.White
                            sprEntry_Sheet1.Cells(7, 7).Locked = False
                            sprEntry_Sheet1.Cells(7, 7).BackColor = Color.White
                            sprEntry_Sheet1.Cells(8, 7).Locked = False
                            sprEntry_Sheet1.Cells(8, 7).BackColor = Color.White
                            sprEntry_Sheet1.Cells(9, 7).Locked = False
                            sprEntry_Sheet1.Cells(9, 7).BackColor = Color.White
                            sprEntry_Sheet1.Cells(10, 7).Locked = False
                            sprEntry_Sheet1.Cells(10, 7).BackColor = Color.White
                        Else
                            sprEntry_Sheet1.Cells(3, 7).Locked = True
                            sprEntry_Sheet1.Cells(3, 7).BackColor = Color.Transparent
                            sprEntry_Sheet1.Cells(4, 7).Locked = True
                            sprEntry_Sheet1.Cells(4, 7).BackColor = Color.Transparent
                            sprEntry_Sheet1.Cells(5, 7).Locked = True
                            sprEntry_Sheet1.Cells(5, 7).BackColor = Color.Transparent
                            sprEntry_Sheet1.Cells(6, 7).Locked = True
                            sprEntry_Sheet1.Cells(6, 7).BackColor = Color.Transparent
                            sprEntry_Sheet1.Cells(7, 7).Locked = True
                            sprEntry_Sheet1.Cells(7, 7).BackColor = Color.Transparent
                            sprEntry_Sheet1.Cells(8, 7).Locked = True
                            sprEntry_Sheet1.Cells(8, 7).BackColor = Color.Transparent
                            sprEntry_Sheet1.Cells(9, 7).Locked = True
                            sprEntry_Sheet1.Cells(9, 7).BackColor = Color.Transparent
                            sprEntry_Sheet1.Cells(10, 7).Locked = True
                            sprEntry_Sheet1.Cells(10, 7).BackColor = Color.Transparent
                        End If
                    Case 11
                        ' (11,7) controls rows 0 to 5 of column 9, and because (5,9) and (3,9)
                        ' only count while it is "Y", both dependent totals are rebuilt here on
                        ' every toggle.
                        If sprEntry_Sheet1.Cells(11, 7).Text = "Y" Then
                            sprEntry_Sheet1.Cells(0, 9).Locked = False
                            sprEntry_Sheet1.Cells(0, 9).BackColor = Color.White
                            sprEntry_Sheet1.Cells(1, 9).Locked = False
                            sprEntry_Sheet1.Cells(1, 9).BackColor = Color.White
                            sprEntry_Sheet1.Cells(2, 9).Locked = False
                            sprEntry_Sheet1.Cells(2, 9).BackColor = Color.White
                            sprEntry_Sheet1.Cells(3, 9).Locked = False
                            sprEntry_Sheet1.Cells(3, 9).BackColor = Color.White
                            sprEntry_Sheet1.Cells(4, 9).Locked = False
                            sprEntry_Sheet1.Cells(4, 9).BackColor = Color.White
                            sprEntry_Sheet1.Cells(5, 9).Locked = False
                            sprEntry_Sheet1.Cells(5, 9).BackColor = Color.White


                            ' With the switch on, (5,9) is added into (6,5) and (3,9) into (6,9),
                            ' the same formulas used by column 5 rows 4, 5 and 16 and column 3 row
                            ' 9.
                            sprEntry_Sheet1.Cells(6, 5).Value = Val(sprEntry_Sheet1.Cells(4, 5).Value) + Val(sprEntry_Sheet1.Cells(5, 5).Value) + Val(sprEntry_Sheet1.Cells(5, 9).Value) + Val(sprEntry_Sheet1.Cells(16, 5).Value)

                            sprEntry_Sheet1.Cells(6, 9).Value = Val(sprEntry_Sheet1.Cells(9, 3).Value) + Val(sprEntry_Sheet1.Cells(3, 9).Value)

                        Else
                            ' Turning the switch off locks the column 9 cells but does not clear
                            ' them; their values stop counting, as (6,5) drops (5,9) and (6,9)
                            ' becomes 0.
                            sprEntry_Sheet1.Cells(0, 9).Locked = True
                            sprEntry_Sheet1.Cells(0, 9).BackColor = Color.Transparent
                            sprEntry_Sheet1.Cells(1, 9).Locked = True
                            sprEntry_Sheet1.Cells(1, 9).BackColor = Color.Transparent
                            sprEntry_Sheet1.Cells(2, 9).Locked = True
                            sprEntry_Sheet1.Cells(2, 9).BackColor = Color.Transparent
                            sprEntry_Sheet1.Cells(3, 9).Locked = True
                            sprEntry_Sheet1.Cells(3, 9).BackColor = Color.Transparent
                            sprEntry_Sheet1.Cells(4, 9).Locked = True
                            sprEntry_Sheet1.Cells(4, 9).BackColor = Color.Transparent
                            sprEntry_Sheet1.Cells(5, 9).Locked = True
                            sprEntry_Sheet1.Cells(5, 9).BackColor = Color.Transparent

                            sprEntry_Sheet1.Cells(6, 5).Value = Val(sprEntry_Sheet1.Cells(4, 5).Value) + Val(sprEntry_Sheet1.Cells(5, 5).Value) + Val(sprEntry_Sheet1.Cells(16, 5).Value)
                            sprEntry_Sheet1.Cells(6, 9).Value = 0

                        End If

                    Case 14
                        ' ChangeNewTaxRegime is called only when (14,7) compares equal to True or
                        ' to False; SalaryTaxCalculation runs whether or not that test passes.
                        If sprEntry_Sheet1.Cells(14, 7).Value = True Or sprEntry_Sheet1.Cells(14, 7).Value = False Then
                            ChangeNewTaxRegime()
                        End If
                        SalaryTaxCalculation()

                End Select
            ' Column 9 edits only refresh the single total they feed; unlike column 3 row 9, these
            ' branches do not call SalaryTaxCalculation.
            Case 9
                Select Case e.Row
                    Case 3
                        ' (3,9) counts toward (6,9) only while (11,7) is "Y"; otherwise (6,9) is
                        ' reset to 0.
                        If sprEntry_Sheet1.Cells(11, 7).Text = "Y" Then
                            sprEntry_Sheet1.Cells(6, 9).Value = Val(sprEntry_Sheet1.Cells(9, 3).Value) + Val(sprEntry_Sheet1.Cells(3, 9).Value)
                        Else
                            sprEntry_Sheet1.Cells(6, 9).Value = 0
                        End If
                    Case 5
                        ' (5,9) counts toward (6,5) only while (11,7) is "Y"; otherwise (6,5) is
                        ' rebuilt from (4,5), (5,5) and (16,5) alone.
                        If sprEntry_Sheet1.Cells(11, 7).Text = "Y" Then
                            sprEntry_Sheet1.Cells(6, 5).Value = Val(sprEntry_Sheet1.Cells(4, 5).Value) + Val(sprEntry_Sheet1.Cells(5, 5).Value) + Val(sprEntry_Sheet1.Cells(5, 9).Value) + Val(sprEntry_Sheet1.Cells(16, 5).Value)
                        Else
                            sprEntry_Sheet1.Cells(6, 5).Value = Val(sprEntry_Sheet1.Cells(4, 5).Value) + Val(sprEntry_Sheet1.Cells(5, 5).Value) + Val(sprEntry_Sheet1.Cells(16, 5).Value)

                        End If
                End Select
        End Select
    End Sub
End Class
