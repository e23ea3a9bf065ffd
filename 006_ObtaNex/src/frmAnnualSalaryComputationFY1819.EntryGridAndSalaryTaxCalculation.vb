' Fills and recalculates the annual salary entry grid for one deductee. Choosing a deductee ID in
' the top-left combo copies that person's PAN, name, status, designation, branch and service dates
' from dtPAN into the grid and colours the PAN cell by its verification state. Edits to the income
' and deduction cells rerun SalaryTaxCalculation, which writes tax, rebate, surcharge and cess
' back into fixed cells of the same sheet. Enter and Tab move the cursor along a fixed cell path
' that ends by opening the save panel. The remaining handlers close the form, clear or reload
' transactions, and swap button images on hover.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports ObtaNex.GalreRen_TDS
Imports GalreRenUpdate
Imports MySql.Data.MySqlClient

Partial Public Class frmAnnualSalaryComputationFY1819
    Inherits System.Windows.Forms.Form

#Region "Variable"
#End Region

#Region "SpreadEntry EVent"
    ''' <summary>
    ''' Acts only when the combo at row 0, column 1 changes. It looks up the selected ID in dtPAN
    ''' and writes the matching fields into the grid. It then colours the PAN cell: pink when the
    ''' PAN is a placeholder, fails a check, or has no matching row, and green when it is verified.
    ''' </summary>
    Private Sub sprEntry_ComboSelChange(sender As Object, e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprEntry.ComboSelChange
        ' Any runtime error jumps to L2, which shows the message and resumes at L1 to leave the
        ' handler.
        On Error GoTo L2
        ' While either flag is set, cell values written by code are not overwritten by a fresh
        ' lookup.
        If blnShowTransaction = True Then Exit Sub
        If blnFormLoad = True Then Exit Sub
        Dim strTDSDeducted As String = ""
        Dim strStaus As String = ""
        Dim strSex As String
        Dim strDOB As String
        Dim strJD As String
        Dim strLD As String
        If e.Column = 1 And e.Row = 0 Then
            ' Val turns an empty or non-numeric editor value into 0, so clearing the combo skips
            ' all of the work below.
            Dim lngID As Long = Val(sprEntry_Sheet1.Cells(0, 1).Editor.GetEditorValue())
            If lngID > 0 Then
                ' The same filter is run again for every column read below. A DBNull in any column
                ' becomes an empty string, so missing data never reaches the grid as DBNull.
                If dtPAN.Select("ID=" & lngID.ToString()).Length > 0 Then
                    sprEntry_Sheet1.Cells(2, 1).Text = IIf(IsDBNull(dtPAN.Select("ID=" & lngID.ToString())(0)("PAN")), "", dtPAN.Select("ID=" & lngID.ToString())(0)("PAN")).ToString().ToUpper()
                    ' strStaus receives the same upper-cased PAN value as cell (2,1) and is passed
                    ' as the first argument to GetTDSDeducted together with the deductee name.
                    strStaus = IIf(IsDBNull(dtPAN.Select("ID=" & lngID.ToString())(0)("PAN")), "", dtPAN.Select("ID=" & lngID.ToString())(0)("PAN")).ToString().ToUpper()
                    strTDSDeducted = IIf(IsDBNull(dtPAN.Select("ID=" & lngID.ToString())(0)("DeducteeName")), "", dtPAN.Select("ID=" & lngID.ToString())(0)("DeducteeName")).ToString()
                    strSex = IIf(IsDBNull(dtPAN.Select("ID=" & lngID.ToString())(0)("Sex")), "", dtPAN.Select("ID=" & lngID.ToString())(0)("Sex"))
                    strDOB = IIf(IsDBNull(dtPAN.Select("ID=" & lngID.ToString())(0)("DOB")), "", dtPAN.Select("ID=" & lngID.ToString())(0)("DOB"))
                    strJD = IIf(IsDBNull(dtPAN.Select("ID=" & lngID.ToString())(0)("JoiningDate")), "", dtPAN.Select("ID=" & lngID.ToString())(0)("JoiningDate"))
                    strLD = IIf(IsDBNull(dtPAN.Select("ID=" & lngID.ToString())(0)("LeavingDate")), "", dtPAN.Select("ID=" & lngID.ToString())(0)("LeavingDate"))
                    ' The status code built from DOB and sex matters later: SalaryTaxCalculation
                    ' uses its first character as the resident status that selects slabs and
                    ' minimum-tax thresholds.
                    sprEntry_Sheet1.Cells(1, 1).Text = GetStatusCodeForSalaryDetails(strDOB, strSex)
                    sprEntry_Sheet1.Cells(5, 5).Value = GetTDSDeducted(strStaus, strTDSDeducted)
                    sprEntry_Sheet1.Cells(3, 1).Text = IIf(IsDBNull(dtPAN.Select("ID=" & lngID.ToString())(0)("Designation")), "", dtPAN.Select("ID=" & lngID.ToString())(0)("Designation"))
                    sprEntry_Sheet1.Cells(11, 5).Text = IIf(IsDBNull(dtPAN.Select("ID=" & lngID.ToString())(0)("Branch")), "", dtPAN.Select("ID=" & lngID.ToString())(0)("Branch"))
                    ' The period start is clamped to the financial year start, 1 April of the
                    ' first four characters of lblFY. For "2018-2019", a joining date of
                    ' 15/06/2018 is kept, while one of 10/01/2010 becomes 01/04/2018. A missing or
                    ' unparsable joining date also gives 01/04/2018.
                    If IsDate(strJD) Then
                        ' Both sides are reduced to dates through DateValue, so any time part in
                        ' the joining date does not affect the comparison.
                        If DateValue(CDate("01/04/" & Strings.Left(lblFY.Text, 4)).ToString("dd/MM/yyyy")) > DateValue(CDate(strJD).ToString("dd/MM/yyyy")) Then
                            sprEntry_Sheet1.Cells(4, 1).Text = "01/04/" & Strings.Left(lblFY.Text, 4)
                        Else
                            sprEntry_Sheet1.Cells(4, 1).Text = strJD
                        End If
                    Else
                        sprEntry_Sheet1.Cells(4, 1).Text = "01/04/" & Strings.Left(lblFY.Text, 4)
                    End If
                    ' Without a valid leaving date, the period end is 31 March of the last four
                    ' characters of lblFY, e.g. "2018-2019" gives 31/03/2019.
                    If IsDate(strLD) Then sprEntry_Sheet1.Cells(5, 1).Text = strLD Else sprEntry_Sheet1.Cells(5, 1).Text = "31/03/" & Strings.Right(lblFY.Text, 4)
                    ' The stored verification flag is copied only for an original return or in Add
                    ' mode. A PANVerified of 1 gives "Y"; anything else, including null (Val("")
                    ' is 0), gives "N".
                    If lblReturnType.Text = "Original" Or cboUpdationMode.Text = "Add" Then
                        sprEntry_Sheet1.Cells(7, 9).Text = IIf(Val(IIf(IsDBNull(dtPAN.Select("ID=" & lngID.ToString())(0)("PANVerified")), "", dtPAN.Select("ID=" & lngID.ToString())(0)("PANVerified"))) = 1, "Y", "N")
                    End If
                    ' Placeholder PANs and an empty PAN are marked pink, and the handler exits
                    ' before any format or existence check.
                    Select Case sprEntry_Sheet1.Cells(2, 1).Text
                        Case "PANAPPLIED", "PANINVALID", "PANNOTAVBL", ""
                            If lblReturnType.Text = "Original" Or cboUpdationMode.Text = "Add" Then
                                sprEntry_Sheet1.Cells(2, 1).BackColor = Color.LightPink
                            End If
                            Exit Sub
                        Case Else
                            ' An unverified PAN is first checked by CheckPan. Only if that passes
                            ' and chkValidatePAN is ticked is PANValidation.CheckPANExist called,
                            ' and a positive answer marks cell (7,9) as "Y" and turns the cell
                            ' green.
                            If sprEntry_Sheet1.Cells(7, 9).Text = "N" Or sprEntry_Sheet1.Cells(7, 9).Text = "" Then
                                If lblReturnType.Text = "Original" Or cboUpdationMode.Text = "Add" Then
                                    If CheckPan(sprEntry_Sheet1.Cells(2, 1).Text.Trim().ToUpper()) = False Then
                                        sprEntry_Sheet1.Cells(2, 1).BackColor = Color.LightPink
                                    Else
                                        If chkValidatePAN.Checked = True Then
                                            If PANValidation.CheckPANExist(sprEntry_Sheet1.Cells(2, 1).Text.Trim().ToUpper()) = False Then
                                                sprEntry_Sheet1.Cells(2, 1).BackColor = Color.LightPink
                                            Else
                                                sprEntry_Sheet1.Cells(7, 9).Text = "Y"
                                                sprEntry_Sheet1.Cells(2, 1).BackColor = Color.PaleGreen
                                            End If
                                        End If
                                    End If
                                End If
                            ElseIf sprEntry_Sheet1.Cells(7, 9).Text = "Y" Then
                                ' A PAN already flagged "Y" is shown green without being checked
                                ' again.
                                If lblReturnType.Text = "Original" Or cboUpdationMode.Text = "Add" Then
                                    sprEntry_Sheet1.Cells(2, 1).BackColor = Color.PaleGreen
                                End If
                            End If
                    End Select
                Else
                    ' No dtPAN row matches the selected ID, so only the PAN cell colour changes
                    ' and the other cells keep their previous values.
                    sprEntry_Sheet1.Cells(2, 1).BackColor = Color.LightPink
                    Exit Sub
                End If
            End If
        End If
' Shared exit point that the error handler resumes to.
L1:
        Exit Sub
L2:
        MsgBox("Error at frmAnnualSalaryComputationFY1819 : sprEntry_ComboSelChange " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L1
    End Sub

    ''' <summary>
    ''' Reruns the tax calculation after an edit to the input cells that feed it: column 1 rows 2
    ''' (PAN) and 6 to 11, and column 3 rows 0 to 8. Edits to any other cell, including the output
    ''' cells SalaryTaxCalculation writes, do nothing.
    ''' </summary>
    Private Sub sprEntry_EditChange(sender As Object, e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprEntry.EditChange
        On Error GoTo L1
        ' The PAN cell is included because the PAN state decides whether the 20% minimum tax
        ' applies.
        Select Case e.Column
            Case 1
                Select Case e.Row
                    Case 2, 6, 7, 8, 9, 10, 11
                        SalaryTaxCalculation()
                    Case Else
                        Exit Sub
                End Select
            Case 3
                Select Case e.Row
                    Case 0, 1, 2, 3, 4, 5, 6, 7, 8
                        SalaryTaxCalculation()
                    Case Else
                        Exit Sub
                End Select
        End Select
L0:
        Exit Sub
L1:
        MsgBox("Error at frmAnnualSalaryComputationFY1819 : sprEntry_EditChange " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Enter and Tab move the cursor along a fixed path through the input cells. The path goes down
    ''' column 1, then column 3, then column 5, then into column 7 and column 9. Several rows are
    ''' jumped over, for example 9 to 11 in column 1, 4 to 6 and 7 to 10 in column 3, and 3 to 5, 6
    ''' to 9 and 9 to 11 in column 5. Other keys are ignored.
    ''' </summary>
    Private Sub sprEntry_KeyDown(sender As Object, e As KeyEventArgs) Handles sprEntry.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
            Select Case sprEntry_Sheet1.ActiveColumnIndex
                Case 1
                    Select Case sprEntry_Sheet1.ActiveRowIndex
                        Case 2, 3
                            sprEntry_Sheet1.SetActiveCell(sprEntry_Sheet1.ActiveRowIndex + 1, 1)
                        Case 4
                            sprEntry_Sheet1.SetActiveCell(sprEntry_Sheet1.ActiveRowIndex + 1, 1)
                        Case 5
                            sprEntry_Sheet1.SetActiveCell(sprEntry_Sheet1.ActiveRowIndex + 1, 1)
                        Case 6
                            sprEntry_Sheet1.SetActiveCell(sprEntry_Sheet1.ActiveRowIndex + 1, 1)
                        Case 7
                            sprEntry_Sheet1.SetActiveCell(sprEntry_Sheet1.ActiveRowIndex + 1, 1)
                        Case 8
                            sprEntry_Sheet1.SetActiveCell(sprEntry_Sheet1.ActiveRowIndex + 1, 1)
                        Case 9
                            sprEntry_Sheet1.SetActiveCell(11, 1)
                        Case 10
                            sprEntry_Sheet1.SetActiveCell(sprEntry_Sheet1.ActiveRowIndex + 1, 1)
                        Case 11
                            ' The last cell of column 1 continues at row 2 of column 3.
                            sprEntry_Sheet1.SetActiveCell(2, 3)
                    End Select
                Case 3
                    Select Case sprEntry_Sheet1.ActiveRowIndex
                        Case 2
                            sprEntry_Sheet1.SetActiveCell(sprEntry_Sheet1.ActiveRowIndex + 1, 3)
                        Case 3
                            sprEntry_Sheet1.SetActiveCell(sprEntry_Sheet1.ActiveRowIndex + 1, 3)
                        Case 4
                            sprEntry_Sheet1.SetActiveCell(6, 3)
                        Case 5
                            sprEntry_Sheet1.SetActiveCell(sprEntry_Sheet1.ActiveRowIndex + 1, 3)
                        Case 6
                            sprEntry_Sheet1.SetActiveCell(sprEntry_Sheet1.ActiveRowIndex + 1, 3)
                        Case 7
                            sprEntry_Sheet1.SetActiveCell(10, 3)
                        Case 8
                            sprEntry_Sheet1.SetActiveCell(sprEntry_Sheet1.ActiveRowIndex + 1, 3)
                        Case 9
                            sprEntry_Sheet1.SetActiveCell(sprEntry_Sheet1.ActiveRowIndex + 1, 3)
                        Case 10
                            ' Rows 10 and 11 of column 3 both continue at row 3 of column 5.
                            sprEntry_Sheet1.SetActiveCell(3, 5)
                        Case 11
                            sprEntry_Sheet1.SetActiveCell(3, 5)
                    End Select
                Case 5
                    Select Case sprEntry_Sheet1.ActiveRowIndex
                        Case 0
                            sprEntry_Sheet1.SetActiveCell(sprEntry_Sheet1.ActiveRowIndex + 1, 5)
                        Case 1
                            sprEntry_Sheet1.SetActiveCell(sprEntry_Sheet1.ActiveRowIndex + 1, 5)
                        Case 2
                            sprEntry_Sheet1.SetActiveCell(sprEntry_Sheet1.ActiveRowIndex + 1, 5)
                        Case 3
                            sprEntry_Sheet1.SetActiveCell(5, 5)
                        Case 4
                            sprEntry_Sheet1.SetActiveCell(sprEntry_Sheet1.ActiveRowIndex + 1, 5)
                        Case 5
                            sprEntry_Sheet1.SetActiveCell(sprEntry_Sheet1.ActiveRowIndex + 1, 5)
                        Case 6
                            sprEntry_Sheet1.SetActiveCell(9, 5)
                        Case 7
                            sprEntry_Sheet1.SetActiveCell(sprEntry_Sheet1.ActiveRowIndex + 1, 5)
                        Case 8
                            sprEntry_Sheet1.SetActiveCell(sprEntry_Sheet1.ActiveRowIndex + 1, 5)
                        Case 9
                            sprEntry_Sheet1.SetActiveCell(11, 5)
                        Case 10
                            sprEntry_Sheet1.SetActiveCell(sprEntry_Sheet1.ActiveRowIndex + 1, 5)
                        Case 11
                            ' FY labels are compared as strings, which orders "yyyy-yyyy" labels
                            ' by year, e.g. "2015-2016" < "2016-2017". Earlier years continue at
                            ' row 10 of column 7, later ones at row 0.
                            If lblFY.Text < "2016-2017" Then
                                sprEntry_Sheet1.SetActiveCell(10, 7)
                            Else
                                sprEntry_Sheet1.SetActiveCell(0, 7)
                            End If
                    End Select
                ' In column 7 the cursor moves on only from rows 2, 4, 7 and 9. From any other row
                ' the key does nothing.
                Case 7
                    Select Case sprEntry_Sheet1.ActiveRowIndex
                        Case 2
                            sprEntry_Sheet1.SetActiveCell(sprEntry_Sheet1.ActiveRowIndex + 1, 7)
                        Case 4
                            sprEntry_Sheet1.SetActiveCell(sprEntry_Sheet1.ActiveRowIndex + 1, 7)
                        Case 7
                            sprEntry_Sheet1.SetActiveCell(sprEntry_Sheet1.ActiveRowIndex + 1, 7)
                        Case 9
                            sprEntry_Sheet1.SetActiveCell(sprEntry_Sheet1.ActiveRowIndex + 1, 7)
                        Case Else
                            Exit Sub
                    End Select
                Case 9
                    Select Case sprEntry_Sheet1.ActiveRowIndex
                        Case 0
                            sprEntry_Sheet1.SetActiveCell(sprEntry_Sheet1.ActiveRowIndex + 1, 9)
                        Case 1
                            sprEntry_Sheet1.SetActiveCell(sprEntry_Sheet1.ActiveRowIndex + 1, 9)
                        Case 2
                            sprEntry_Sheet1.SetActiveCell(sprEntry_Sheet1.ActiveRowIndex + 1, 9)
                        Case 3
                            sprEntry_Sheet1.SetActiveCell(sprEntry_Sheet1.ActiveRowIndex + 1, 9)
                        Case 4
                            sprEntry_Sheet1.SetActiveCell(sprEntry_Sheet1.ActiveRowIndex + 1, 9)
                        Case 5
                            sprEntry_Sheet1.SetActiveCell(sprEntry_Sheet1.ActiveRowIndex + 1, 9)
                        ' Leaving row 6 of column 9 ends the path by opening the save panel at a
                        ' fixed position and size over the grid.
                        Case 6
                            grpSaveTransaction.Visible = True
                            grpSaveTransaction.Left = 333
                            grpSaveTransaction.Top = 80
                            grpSaveTransaction.Width = 240
                            grpSaveTransaction.Height = 90
                            grpSaveTransaction.BringToFront()
                            ' The grid is disabled so keystrokes go to txtSave, which is emptied
                            ' first. Focus is set on the group before the textbox so the textbox
                            ' ends up with focus.
                            sprEntry.Enabled = False
                            txtSave.Text = ""
                            grpSaveTransaction.Focus()
                            txtSave.Focus()
                    End Select
            End Select
        End If
    End Sub
#End Region

#Region "Calculate"
    ''' <summary>
    ''' Computes the tax columns from income in cell (8,3), PAN in (2,1) and the first letter of the
    ''' status in (1,1). Base tax from CalculateTax is reduced by a year-dependent rebate. A 20%
    ''' minimum may replace the result when the PAN is missing or a placeholder. Surcharge and cess
    ''' are then added and the results are written to cells (9,3), (10,3), (11,3), (0,5), (1,5) and
    ''' (9,5).
    ''' </summary>
    Private Sub SalaryTaxCalculation()
        On Error GoTo L1
        Dim dbTax As Double = 0
        Dim dbSurcharge As Double = 0
        Dim dbTotalTax As Double = 0
        Dim dbIncome As Double = 0
        Dim dbRebateOnRA As Double = 0
        Dim strPanStatus As String = ""
        Dim strResidentStatus As String = ""
        Dim dblCessCurrent As Double = 0
        Dim blnRebate As Boolean
        ' Val gives 0 for an empty income cell, so a blank grid produces zero tax rather than an
        ' error.
        dbIncome = Val(sprEntry_Sheet1.Cells(8, 3).Value)
        strPanStatus = sprEntry_Sheet1.Cells(2, 1).Text
        strResidentStatus = Strings.Left(sprEntry_Sheet1.Cells(1, 1).Text, 1)
        dbTax = CalculateTax(lblFY.Text, strResidentStatus, dbIncome)
        ' The first four characters of lblFY are compared as strings, which orders four-digit
        ' years numerically. Rebate tiers: 2019 on, income up to 500000, at most 12500; 2017 and
        ' 2018, up to 350000, at most 2500; 2016, up to 500000, at most 5000; 2013 to 2015, up to
        ' 500000, at most 2000; earlier years get none. Example: FY 2019-2020, income 480000, and
        ' CalculateTax returns 11500; the rebate is 11500 and the tax becomes 0. At income 520000
        ' the rebate is 0.
        If lblFY.Text.Substring(0, 4) >= "2019" Then
            If dbIncome <= 500000 Then
                dbRebateOnRA = IIf(dbTax > 12500, 12500, dbTax)
            Else
                dbRebateOnRA = 0
            End If
        Else
            If lblFY.Text.Substring(0, 4) >= "2017" Then
                If dbIncome <= 350000 Then
                    dbRebateOnRA = IIf(dbTax > 2500, 2500, dbTax)
                Else
                    dbRebateOnRA = 0
                End If
            Else
                If lblFY.Text.Substring(0, 4) >= "2016" Then
                    If dbIncome <= 500000 Then
                        dbRebateOnRA = IIf(dbTax > 5000, 5000, dbTax)
                    Else
                        dbRebateOnRA = 0
                    End If
                Else
                    If lblFY.Text.Substring(0, 4) >= "2013" Then
                        If dbIncome <= 500000 Then
                            dbRebateOnRA = IIf(dbTax > 2000, 2000, dbTax)
                        Else
                            dbRebateOnRA = 0
                        End If
                    Else
                        dbRebateOnRA = 0
                    End If
                End If
            End If
        End If
        ' The rebate is capped at the tax itself, so this difference is never negative.
        dbTotalTax = dbTax - dbRebateOnRA
        Dim dbMinTax As Double
        blnRebate = False
        ' For an empty or placeholder PAN, the tax after rebate is raised to 20% of income when
        ' income is above a threshold. The threshold depends on the status letter and whether
        ' lblFY is at least "2014-2015". When the minimum applies, the rebate is cleared and
        ' blnRebate is set, which later zeroes the cess.
        If strPanStatus = "PANAPPLIED" Or strPanStatus = "" Or strPanStatus = "PANINVALID" Or strPanStatus = "PANNOTAVBL" Then
            If lblFY.Text >= "2014-2015" Then
                ' The tests run in order, so a status "O" income of 400000 fails this test and is
                ' then judged by the general threshold in the last branch. Example: FY 2018-2019,
                ' income 400000, tax after rebate 7500; the minimum 80000 is larger, so the tax
                ' becomes 80000 and the rebate 0.
                If strResidentStatus = "O" And dbIncome > 500000 Then
                    dbMinTax = dbIncome * 0.2
                    If dbTotalTax < dbMinTax Then
                        dbTotalTax = dbMinTax
                        dbRebateOnRA = 0
                        blnRebate = True
                    End If
                ElseIf strResidentStatus = "S" And dbIncome > 300000 Then
                    dbMinTax = dbIncome * 0.2
                    If dbTotalTax < dbMinTax Then
                        dbTotalTax = dbMinTax
                        blnRebate = True
                        dbRebateOnRA = 0
                    End If
                ElseIf dbIncome > 250000 Then
                    dbMinTax = dbIncome * 0.2
                    If dbTotalTax < dbMinTax Then
                        dbTotalTax = dbMinTax
                        blnRebate = True
                        dbRebateOnRA = 0
                    End If
                End If
            Else
                ' Before 2014-2015 the thresholds are 500000 for "O", 250000 for "S" and 200000
                ' otherwise. From 2014-2015 they are 500000, 300000 and 250000.
                If strResidentStatus = "O" And dbIncome > 500000 Then
                    dbMinTax = dbIncome * 0.2
                    If dbTotalTax < dbMinTax Then
                        dbTotalTax = dbMinTax
                        dbRebateOnRA = 0
                        blnRebate = True
                    End If
                ElseIf strResidentStatus = "S" And dbIncome > 250000 Then
                    dbMinTax = dbIncome * 0.2
                    If dbTotalTax < dbMinTax Then
                        dbTotalTax = dbMinTax
                        blnRebate = True
                        dbRebateOnRA = 0
                    End If
                ElseIf dbIncome > 200000 Then
                    dbMinTax = dbIncome * 0.2
                    If dbTotalTax < dbMinTax Then
                        dbTotalTax = dbMinTax
                        blnRebate = True
                        dbRebateOnRA = 0
                    End If
                End If
            End If
        End If
        ' Surcharge is computed on the final tax, after rebate or minimum tax, and rounded before
        ' it is used for cess.
        dbSurcharge = Math.Round(CalcIndividualSC(lblFY.Text, strResidentStatus, dbTotalTax, dbIncome))
        ' Math.Round with no mode rounds halves to the nearest even number, so 2.5 becomes 2.
        sprEntry_Sheet1.Cells(9, 3).Value = Math.Round(dbTax, 0)
        sprEntry_Sheet1.Cells(10, 3).Value = Math.Round(dbRebateOnRA, 0)
        sprEntry_Sheet1.Cells(11, 3).Value = Math.Round(dbTotalTax, 0)
        sprEntry_Sheet1.Cells(0, 5).Value = Math.Round(dbSurcharge, 0)
        ' When the minimum tax was applied, cess is 0 and the flag cell reads "Yes". Otherwise
        ' cess is 4% of tax plus surcharge, e.g. (100000 + 5000) * 0.04 = 4200.
        If blnRebate = True Then
            sprEntry_Sheet1.Cells(1, 5).Value = 0
            sprEntry_Sheet1.Cells(9, 5).Text = "Yes"
        Else
            sprEntry_Sheet1.Cells(1, 5).Value = Math.Round((dbTotalTax + dbSurcharge) * 0.04)
            sprEntry_Sheet1.Cells(9, 5).Text = "No"
        End If
L0:
        Exit Sub
L1:
        MsgBox("Error at frmAnnualSalaryComputationFY1819 : SalaryTaxCalculation " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub
#End Region

#Region "Button EVent"
    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' F7 clears the current entry through ClearTransaction.
    ''' </summary>
    Private Sub btnF7_Click(sender As System.Object, e As System.EventArgs) Handles btnF7.Click
        ClearTransaction()
    End Sub

    ''' <summary>
    ''' F6 reloads the transaction list through LoadAllTransaction.
    ''' </summary>
    Private Sub btnF6_Click(sender As System.Object, e As System.EventArgs) Handles btnF6.Click
        LoadAllTransaction()
    End Sub
#End Region

#Region "Mouse EVENT"
    ''' <summary>
    ''' On hover each button takes its background from the Image of btnImage on the default
    ''' frmAssesseeIndex instance. On leave it takes that control's BackgroundImage, so all buttons
    ''' share one pair of images.
    ''' </summary>
    Private Sub btnClose_MouseHover(sender As Object, e As EventArgs) Handles btnClose.MouseHover
        btnClose.BackgroundImage = My.Forms.frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnClose_MouseLeave(sender As Object, e As EventArgs) Handles btnClose.MouseLeave
        btnClose.BackgroundImage = My.Forms.frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    ''' <summary>
    ''' Same hover and leave image swap, repeated for btnF5 through btnF8.
    ''' </summary>
    Private Sub btnF5_MouseHover(sender As Object, e As EventArgs) Handles btnF5.MouseHover
        btnF5.BackgroundImage = My.Forms.frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnF5_MouseLeave(sender As Object, e As EventArgs) Handles btnF5.MouseLeave
        btnF5.BackgroundImage = My.Forms.frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnF6_MouseHover(sender As Object, e As EventArgs) Handles btnF6.MouseHover
        btnF6.BackgroundImage = My.Forms.frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnF6_MouseLeave(sender As Object, e As EventArgs) Handles btnF6.MouseLeave
        btnF6.BackgroundImage = My.Forms.frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnF7_MouseHover(sender As Object, e As EventArgs) Handles btnF7.MouseHover
        btnF7.BackgroundImage = My.Forms.frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnF7_MouseLeave(sender As Object, e As EventArgs) Handles btnF7.MouseLeave
        btnF7.BackgroundImage = My.Forms.frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnF8_MouseHover(sender As Object, e As EventArgs) Handles btnF8.MouseHover
        btnF8.BackgroundImage = My.Forms.frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnF8_MouseLeave(sender As Object, e As EventArgs) Handles btnF8.MouseLeave
        btnF8.BackgroundImage = My.Forms.frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
#End Region

End Class
