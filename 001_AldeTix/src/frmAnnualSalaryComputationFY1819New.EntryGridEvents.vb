' Drives keyboard and combo navigation, auto-fill and recalculation on the salary entry grid
' sprEntry, and loads saved rows from the sprTransDetails list back into it. Selecting a list row
' calls ShowTransaction while blnShowTransaction is set, which makes the combo handlers return
' early so that loading does not re-trigger their lookups and jumps. Picking a deductee in the
' combo at (0,1) copies that person's details from dtPAN into the sheet and checks the PAN, and
' edits to income and deduction cells rerun SalaryTaxCalculation. Return, Tab and combo close-ups
' walk the cursor along a fixed cell order that ends by disabling the grid and showing the
' grpSaveTransaction panel for txtSave.
Imports FarPoint.Win.Spread.CellType
Imports System.Data.OleDb
Imports System.Data


Partial Public Class frmAnnualSalaryComputationFY1819New
    Inherits System.Windows.Forms.Form

#Region "Save & Open Transaction"

    ''' <summary>
    ''' Column 0 of the transaction list holds the saved transaction's ID. A positive ID reloads
    ''' that transaction into the entry sheet, and any other value, such as a blank or zero row,
    ''' empties the sheet through ClearTransaction.
    ''' </summary>
    Private Sub sprTransDetails_SelectionChanged(sender As Object, e As FarPoint.Win.Spread.SelectionChangedEventArgs) Handles sprTransDetails.SelectionChanged
        If sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 0).Value > 0 Then
            ' The flag is raised only while ShowTransaction runs, so ComboCloseUp and
            ' ComboSelChange, which test it first, ignore the combo events fired as the saved
            ' values are written back.
            blnShowTransaction = True
            ShowTransaction(CLng(Val(sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 0).Value)))
            blnShowTransaction = False
        Else
            ClearTransaction()
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Maps the status text in cell (1,1) to the section code kept in strSec. Only the two "(194P)"
    ''' texts give a code, and any other status, including every text returned by
    ''' GetStatusCodeForSalaryDetails, sets it to "".
    ''' </summary>
    Private Sub SetSec194P()
        If sprEntry_Sheet1.Cells(1, 1).Text = "S-Senior Citizon(194P)" Then
            strSec = "S94P"
        ElseIf sprEntry_Sheet1.Cells(1, 1).Text = "O-Super Senior Citizen(194P)" Then
            strSec = "O94P"
        Else
            strSec = ""
        End If
    End Sub


    ''' <summary>
    ''' Runs when a combo list closes, and the column and row pick the next cell to focus. Most
    ''' cases here cover the combo cells that sprEntry_KeyDown leaves out of its Return/Tab order.
    ''' </summary>
    Private Sub sprEntry_ComboCloseUp(sender As Object, e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprEntry.ComboCloseUp
        If blnShowTransaction Then
            Exit Sub
        End If
        Select Case e.Column
            Case 1
                Select Case e.Row
                    Case 0
                        ' After a deductee is picked, scans the non-empty rows of the transaction
                        ' list for the same PAN in column 4, and blank PANs never match. Declining
                        ' the prompt clears the entry. Accepting keeps scanning, so each further
                        ' duplicate asks again. The message shows 1-based row numbers.
                        For r = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                            If sprTransDetails_Sheet1.Cells(r, 4).Text = sprEntry_Sheet1.Cells(2, 1).Text And Not sprTransDetails_Sheet1.Cells(r, 4).Text = "" Then

                                If ShowDialogMSG("PAN already exist in the below sheet at row no.  " & (r + 1).ToString & "." & vbCrLf & "Do you want to Add/Update it again.") = DialogResult.No Then
                                    ClearTransaction()
                                    Exit Sub
                                End If
                            End If
                        Next
                    ' For the status cell (1,1), moves down one row, refreshes strSec from the new
                    ' status and then recalculates tax with it.
                    Case 1
                        sprEntry_Sheet1.SetActiveCell(e.Row + 1, e.Column)
                        SetSec194P()
                        SalaryTaxCalculation()
                End Select
                'Form 16 Part B
            Case 5
                Select Case e.Row


                    'Other Income
                    ''Income from deposits and saving

                    Case 8
                        sprEntry_Sheet1.SetActiveCell(e.Row + 1, e.Column)

                    ' A "Y" in (9,5) continues down the column. Any other value skips the rest of
                    ' column 5 and jumps to the first deduction combo at (2,7).
                    Case 9
                        If sprEntry_Sheet1.Cells(9, 5).Text = "Y" Then
                            sprEntry_Sheet1.SetActiveCell(e.Row + 1, e.Column)
                        Else
                            sprEntry_Sheet1.SetActiveCell(2, 7)
                        End If
                    Case 10, 12, 14
                        sprEntry_Sheet1.SetActiveCell(e.Row + 1, e.Column)


                End Select
                'Deduction u/s 80C to 80U
            Case 7
                Select Case e.Row
                    Case 2

                        ' A "Y" continues to (3,7). Otherwise focus skips to the regime cell
                        ' (14,7), whose close-up then leads to (11,7).
                        If sprEntry_Sheet1.Cells(2, 7).Text = "Y" Then
                            sprEntry_Sheet1.SetActiveCell(e.Row + 1, e.Column)
                        Else
                            sprEntry_Sheet1.SetActiveCell(14, 7)
                        End If

                    Case 14
                        sprEntry_Sheet1.SetActiveCell(11, 7)
                    Case 11
                        ' (11,7) ends the deduction section. With "Y", focus moves to column 9,
                        ' (6,9) becomes (9,3)+(3,9), and (6,5) adds (5,9) to (4,5)+(5,5)+(16,5).
                        ' For example, 1000, 200, 300 and 50 give 1550. Val turns blank or
                        ' non-numeric cells into 0.
                        If sprEntry_Sheet1.Cells(11, 7).Text = "Y" Then
                            sprEntry_Sheet1.SetActiveCell(0, 9)
                            sprEntry_Sheet1.Cells(6, 9).Value = Val(sprEntry_Sheet1.Cells(9, 3).Value) + Val(sprEntry_Sheet1.Cells(3, 9).Value)
                            sprEntry_Sheet1.Cells(6, 5).Value = Val(sprEntry_Sheet1.Cells(4, 5).Value) + Val(sprEntry_Sheet1.Cells(5, 5).Value) + Val(sprEntry_Sheet1.Cells(5, 9).Value) + Val(sprEntry_Sheet1.Cells(16, 5).Value)

                        Else
                            ' Without "Y", (6,9) is zeroed and (6,5) leaves out (5,9), so the same
                            ' figures give 1250. Column 9 is skipped and the save panel opens
                            ' straight away.
                            sprEntry_Sheet1.Cells(6, 9).Value = 0
                            sprEntry_Sheet1.Cells(6, 5).Value = Val(sprEntry_Sheet1.Cells(4, 5).Value) + Val(sprEntry_Sheet1.Cells(5, 5).Value) + Val(sprEntry_Sheet1.Cells(16, 5).Value)


                            ' Uses the same panel setup as the end of the column-9 Return/Tab path
                            ' in sprEntry_KeyDown. The panel gets a fixed position and size, and
                            ' the grid is disabled so its cells cannot change while the save text
                            ' is typed. The save box is then emptied and focused.
                            grpSaveTransaction.Visible = True
                            grpSaveTransaction.Left = 333
                            grpSaveTransaction.Top = 80
                            grpSaveTransaction.Width = 240
                            grpSaveTransaction.Height = 90
                            grpSaveTransaction.BringToFront()
                            sprEntry.Enabled = False
                            txtSave.Text = ""
                            grpSaveTransaction.Focus()
                            txtSave.Focus()
                        End If
                    Case 0, 3, 5, 7, 9
                        sprEntry_Sheet1.SetActiveCell(e.Row + 1, e.Column)


                End Select

        End Select
    End Sub

    ''' <summary>
    ''' Chooses the status text from date of birth and sex. The cutoffs are 1 April of the year in
    ''' the last four characters of lblFY, moved back 80 and 60 years. A birth on or before a cutoff
    ''' counts, so someone born exactly on the 60-year cutoff gets "S-Senior Citizon". An
    ''' unparseable or empty DOB falls back to sex alone, and the sex test ignores case.
    ''' </summary>
    Private Function GetStatusCodeForSalaryDetails(ByVal strDOB As String, ByVal strSex As String) As String

        If IsDate(strDOB) = False Then


            If UCase(strSex) = "FEMALE" Then
                Return "W-Women"
            Else
                Return "G-Other"
            End If

        Else
            Dim dtDOB As Date
            ' Formatting to dd/MM/yyyy and parsing back drops any time of day, and the parse reads
            ' the text in the current culture.
            dtDOB = CDate(CDate(strDOB).ToString("dd/MM/yyyy"))
            If dtDOB <= DateAdd(DateInterval.Year, -80, CDate("01/04/" & Microsoft.VisualBasic.Right(lblFY.Text, 4))) Then
                Return "O-Super Senior Citizen"
            ElseIf dtDOB <= DateAdd(DateInterval.Year, -60, CDate("01/04/" & Microsoft.VisualBasic.Right(lblFY.Text, 4))) Then
                Return "S-Senior Citizon"
            ElseIf UCase(strSex) = "FEMALE" Then
                Return "W-Women"
            Else
                Return "G-Other"
            End If
        End If

    End Function

    ''' <summary>
    ''' Only the deductee combo at (0,1) is handled, and nothing happens during form load or while a
    ''' saved transaction is being shown.
    ''' </summary>
    Private Sub sprEntry_ComboSelChange(sender As Object, e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprEntry.ComboSelChange
        If blnShowTransaction Then
            Exit Sub
        End If

        If blnFormLoad Then
            Exit Sub
        End If

        Dim strDOB, strSex, strJoiningDate, strRelievingDate As String
        Dim strDeducteeName As String = ""
        Dim strDeducteePAN As String = ""
        If e.Column = 1 And e.Row = 0 Then

            ' The combo editor's value is the deductee ID. Val gives 0 for a blank or non-numeric
            ' value, and then nothing in the sheet changes.
            Dim ID As Long = Val(sprEntry_Sheet1.Cells(0, 1).Editor.GetEditorValue)
            If ID > 0 Then
                If dtPAN.Select("ID=" & ID.ToString).Length > 0 Then
                    ' Each DBNull column becomes "" before use. The PAN is upper-cased both for
                    ' the cell and for the TDS lookup.
                    sprEntry_Sheet1.Cells(2, 1).Text = IIf(IsDBNull(dtPAN.Select("ID=" & ID.ToString)(0)("PAN")) = True, "", dtPAN.Select("ID=" & ID.ToString)(0)("PAN")).ToString.ToUpper
                    strDeducteePAN = IIf(IsDBNull(dtPAN.Select("ID=" & ID.ToString)(0)("PAN")) = True, "", dtPAN.Select("ID=" & ID.ToString)(0)("PAN")).ToString.ToUpper
                    strDeducteeName = IIf(IsDBNull(dtPAN.Select("ID=" & ID.ToString)(0)("DeducteeName")) = True, "", dtPAN.Select("ID=" & ID.ToString)(0)("DeducteeName")).ToString
                    strSex = IIf(IsDBNull(dtPAN.Select("ID=" & ID.ToString)(0)("Sex")) = True, "", dtPAN.Select("ID=" & ID.ToString)(0)("Sex"))
                    strDOB = IIf(IsDBNull(dtPAN.Select("ID=" & ID.ToString)(0)("DOB")) = True, "", dtPAN.Select("ID=" & ID.ToString)(0)("DOB"))
                    strJoiningDate = IIf(IsDBNull(dtPAN.Select("ID=" & ID.ToString)(0)("JoiningDate")) = True, "", dtPAN.Select("ID=" & ID.ToString)(0)("JoiningDate"))
                    strRelievingDate = IIf(IsDBNull(dtPAN.Select("ID=" & ID.ToString)(0)("LeavingDate")) = True, "", dtPAN.Select("ID=" & ID.ToString)(0)("LeavingDate"))
                    ' Status (1,1) and TDS deducted (4,5) are filled for the looked-up person, and
                    ' (4,5) later feeds the (6,5) total in ComboCloseUp.
                    sprEntry_Sheet1.Cells(1, 1).Text = GetStatusCodeForSalaryDetails(strDOB, strSex)
                    sprEntry_Sheet1.Cells(4, 5).Value = GetTDSDeducted(strDeducteePAN, strDeducteeName)

                    sprEntry_Sheet1.Cells(3, 1).Text = IIf(IsDBNull(dtPAN.Select("ID=" & ID.ToString)(0)("Designation")) = True, "", dtPAN.Select("ID=" & ID.ToString)(0)("Designation"))
                    sprEntry_Sheet1.Cells(12, 9).Text = IIf(IsDBNull(dtPAN.Select("ID=" & ID.ToString)(0)("Branch")) = True, "", dtPAN.Select("ID=" & ID.ToString)(0)("Branch"))
                    ' The period start (4,1) is the later of the joining date and 1 April of the
                    ' year in the first four characters of lblFY. A missing or unparseable joining
                    ' date gives that 1 April.
                    If IsDate(strJoiningDate) Then
                        If DateValue(CDate("01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)).ToString("dd/MM/yyyy")) >
                            DateValue(CDate(strJoiningDate).ToString("dd/MM/yyyy")) Then
                            sprEntry_Sheet1.Cells(4, 1).Text = "01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
                        Else
                            sprEntry_Sheet1.Cells(4, 1).Text = strJoiningDate
                        End If
                    Else
                        sprEntry_Sheet1.Cells(4, 1).Text = "01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
                    End If
                    ' The period end (5,1) is the leaving date when it parses, copied as stored.
                    ' Otherwise it is 31 March of the year in the last four characters of lblFY.
                    If IsDate(strRelievingDate) Then
                        sprEntry_Sheet1.Cells(5, 1).Text = strRelievingDate
                    Else
                        sprEntry_Sheet1.Cells(5, 1).Text = "31/03/" & Microsoft.VisualBasic.Right(lblFY.Text, 4)
                    End If

                    ' The PAN-verified flag (7,9) and the colouring below are only touched for an
                    ' original return or in Add mode, and otherwise the existing values stay. Only
                    ' a stored value of 1 gives "Y".
                    If lblReturnType.Text = "Original" Or cboUpdationMode.Text = "Add" Then
                        sprEntry_Sheet1.Cells(7, 9).Text = IIf(Val(IIf(IsDBNull(dtPAN.Select("ID=" & ID.ToString)(0)("PANVerified")) = True, "", dtPAN.Select("ID=" & ID.ToString)(0)("PANVerified"))) = 1, "Y", "N")
                    End If

                    ' Placeholder PAN texts and an empty PAN are marked pink and end the handler
                    ' without any format or existence check.
                    Select Case sprEntry_Sheet1.Cells(2, 1).Text
                        Case "PANAPPLIED", "PANINVALID", "PANNOTAVBL", ""

                            If lblReturnType.Text = "Original" Or cboUpdationMode.Text = "Add" Then
                                sprEntry_Sheet1.Cells(2, 1).BackColor = Color.LightPink
                            End If

                            Exit Sub
                        Case Else
                            ' An unverified PAN is first checked for format by CheckPan. Only if
                            ' it passes and chkValidatePAN is ticked is
                            ' PANValidation.CheckPANExist consulted, and a PAN found there is
                            ' marked "Y" and green. With the box unticked, a well-formed PAN keeps
                            ' its colour and flag.
                            If sprEntry_Sheet1.Cells(7, 9).Text = "N" Or sprEntry_Sheet1.Cells(7, 9).Text = "" Then
                                'CHK PAN LOOSE OR PER FORMAT OR NOT

                                If lblReturnType.Text = "Original" Or cboUpdationMode.Text = "Add" Then

                                    If CheckPan(sprEntry_Sheet1.Cells(2, 1).Text.Trim.ToUpper) = False Then
                                        sprEntry_Sheet1.Cells(2, 1).BackColor = Color.LightPink
                                    ElseIf chkValidatePAN.Checked Then
                                        If PANValidation.CheckPANExist(sprEntry_Sheet1.Cells(2, 1).Text.Trim.ToUpper) = False Then
                                            sprEntry_Sheet1.Cells(2, 1).BackColor = Color.LightPink
                                        Else

                                            sprEntry_Sheet1.Cells(7, 9).Text = "Y"
                                            sprEntry_Sheet1.Cells(2, 1).BackColor = Color.PaleGreen
                                        End If
                                    End If
                                End If

                            ElseIf sprEntry_Sheet1.Cells(7, 9).Text = "Y" And (lblReturnType.Text = "Original" Or cboUpdationMode.Text = "Add") Then

                                sprEntry_Sheet1.Cells(2, 1).BackColor = Color.PaleGreen
                            End If

                    End Select

                Else
                    ' An ID with no row in dtPAN leaves the other cells as they were and only
                    ' marks the PAN cell pink.
                    sprEntry_Sheet1.Cells(2, 1).BackColor = Color.LightPink
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Recalculates tax as values are typed. Any error raised here is shown in a message box, and
    ''' the handler then leaves through L0.
    ''' </summary>
    Private Sub sprEntry_EditChange(sender As Object, e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprEntry.EditChange
        On Error GoTo L1
        Select Case e.Column
            Case 1
                Select Case e.Row
                    ' Column 1 rows 0 and 1 are combos handled by ComboCloseUp, and rows 3 to 5
                    ' hold the designation and period dates, so none of these recalculate here.
                    Case 2, 6 To 16
                        SalaryTaxCalculation()
                End Select
                'ALLOWANCES EXEMPT
            Case 3

                Select Case e.Row
                    Case 0 To 13
                        SalaryTaxCalculation()
                End Select
                'Deductions U/S 80C
            Case 7
                Select Case e.Row

                    ' (14,7) holds the regime choice. A True or False value first runs
                    ' ChangeNewTaxRegime, and tax is then recalculated either way.
                    Case 14

                        If sprEntry_Sheet1.Cells(14, 7).Value = True Or sprEntry_Sheet1.Cells(14, 7).Value = False Then
                            ChangeNewTaxRegime()
                        End If
                        SalaryTaxCalculation()

                        Exit Sub
                End Select
        End Select
L0:
        Exit Sub
L1:
        MsgBox("Error at frmAnnualSalaryComputationFY1819New : sprEntry_EditChange " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Return or Tab moves focus through a fixed order for each column, and other keys are ignored.
    ''' Listed rows step down one; the others jump past rows that ComboCloseUp moves from or that
    ''' are left out. The last row of each column leads on to the next column.
    ''' </summary>
    Private Sub sprEntry_KeyDown(sender As Object, e As KeyEventArgs) Handles sprEntry.KeyDown
        If e.KeyCode = Keys.Return Or e.KeyCode = Keys.Tab Then

            Select Case sprEntry_Sheet1.ActiveColumnIndex
                Case 1
                    Select Case sprEntry_Sheet1.ActiveRowIndex
                        ''sl.no2 is noncondition
                        Case 2, 3, 4, 5, 6, 7, 9, 11 To 14
                            sprEntry_Sheet1.SetActiveCell(sprEntry_Sheet1.ActiveRowIndex + 1, 1)
                        ' Rows 9 and 11 of column 1 are jumped over in this order.
                        Case 8
                            sprEntry_Sheet1.SetActiveCell(10, 1)
                            ''sl.no11 is 0
                        Case 10
                            sprEntry_Sheet1.SetActiveCell(12, 1)
                        Case 15
                            sprEntry_Sheet1.SetActiveCell(16, 1)
                        Case 16

                            ' After column 1, entry continues at the top of the allowances column
                            ' 3.
                            sprEntry_Sheet1.SetActiveCell(0, 3)
                    End Select
                Case 3
                    Select Case sprEntry_Sheet1.ActiveRowIndex
                        Case 0, 2, 3, 4, 6, 7, 9, 10, 12 To 14
                            sprEntry_Sheet1.SetActiveCell(sprEntry_Sheet1.ActiveRowIndex + 1, 3)
                        ' Column 3 jumps over rows 2, 6 and 9. Row 11 leaves the column for (2,5),
                        ' so rows 12 to 15 are stepped through only when focus is placed there
                        ' directly.
                        Case 1
                            sprEntry_Sheet1.SetActiveCell(3, 3)
                        Case 5
                            sprEntry_Sheet1.SetActiveCell(7, 3)
                        Case 8
                            sprEntry_Sheet1.SetActiveCell(10, 3)
                        Case 11, 15
                            sprEntry_Sheet1.SetActiveCell(2, 5)

                    End Select
                Case 5
                    Select Case sprEntry_Sheet1.ActiveRowIndex
                        Case 0, 1, 3, 4, 6, 7, 11, 13
                            sprEntry_Sheet1.SetActiveCell(sprEntry_Sheet1.ActiveRowIndex + 1, 5)
                        ' Column 5 jumps from row 2 to row 4, then from row 5 down to row 16 and
                        ' back up to row 8. From there, combo close-ups and this handler alternate
                        ' down to row 15, which leads to the deductions column at (0,7).
                        Case 2
                            sprEntry_Sheet1.SetActiveCell(4, 5)
                        Case 5
                            sprEntry_Sheet1.SetActiveCell(16, 5)


                        Case 16
                            sprEntry_Sheet1.SetActiveCell(8, 5)
                        Case 15

                            sprEntry_Sheet1.SetActiveCell(0, 7)


                    End Select

                Case 7
                    Select Case sprEntry_Sheet1.ActiveRowIndex
                        ' In column 7, rows 1, 4, 6 and 8 step down and row 10 jumps to the regime
                        ' cell. Most of the remaining rows are combos moved by ComboCloseUp.
                        Case 1, 4, 6, 8
                            sprEntry_Sheet1.SetActiveCell(sprEntry_Sheet1.ActiveRowIndex + 1, 7)
                        Case 10
                            sprEntry_Sheet1.SetActiveCell(14, 7)
                        Case 14

                            ' Yes stores True in (14,7) for the old regime, and No, the default
                            ' button, stores False. Focus then moves to (11,7), matching the
                            ' ComboCloseUp route from row 14.
                            If MessageBox.Show("Do you want to opted Old tax regime", Application.ProductName,
                                               MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                                               MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                                sprEntry_Sheet1.Cells(14, 7).Value = True

                            Else
                                sprEntry_Sheet1.Cells(14, 7).Value = False
                            End If
                            sprEntry_Sheet1.SetActiveCell(11, 7)
                    End Select
                Case 9
                    Select Case sprEntry_Sheet1.ActiveRowIndex
                        ' Column 9 rows 0 to 6 are entered in order. Return or Tab on row 6 opens
                        ' the save panel, as the non-"Y" branch of the (11,7) close-up does.
                        Case 0 To 5
                            sprEntry_Sheet1.SetActiveCell(sprEntry_Sheet1.ActiveRowIndex + 1, 9)

                        Case 6
                            grpSaveTransaction.Visible = True
                            grpSaveTransaction.Left = 333
                            grpSaveTransaction.Top = 80
                            grpSaveTransaction.Width = 240
                            grpSaveTransaction.Height = 90
                            grpSaveTransaction.BringToFront()
                            sprEntry.Enabled = False
                            txtSave.Text = ""
                            grpSaveTransaction.Focus()
                            txtSave.Focus()
                    End Select
            End Select
        End If
    End Sub

End Class
