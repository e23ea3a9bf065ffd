' Loads the annual salary TDS transactions of the current assessee and return type into the list
' grid, filtered by branch and PAN flag, and drives the entry grid from that list. Selecting a
' list row with a positive ID calls ShowTransaction with blnShowTransaction raised, so the combo
' handlers here return at once; any other row clears the entry grid. Picking an employee in the
' entry grid fills PAN, status, designation, branch, period and TDS deducted from dtPAN and
' colours the PAN cell. Edits and combo choices in set cells re-run SalaryTaxCalculation or move
' focus along a fixed path that ends at the save panel, while blnFormLoad suppresses reloads and
' autofill during form setup.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model

Partial Public Class frmAnnualSalaryComputation
    Inherits System.Windows.Forms.Form

    Private Sub LoadAllTransaction()
        On Error GoTo PROC_ERR
        Dim strColList As String
        ' For Original returns, positions 1 and 32 select a literal '' instead of UpdationMode and
        ' SalDetRecNo. The bound grid therefore keeps the same column indexes for both return
        ' types, which the hide/show step after binding relies on.
        If lblReturnType.Text = "Original" Then
            strColList = "ID,'',EmployeeName,Category,PAN,PANFlag,PeriodFrom,PeriodTo,CurrEmplrTaxableAmt,PrevEmplrTaxableAmt,TotalSalaryIncome,EntertainmentTax,ProfTax,OtherIncome," & _
                   "GrossTotalIncome,Ded80CCE,Ded80CCG,DedChapVIA,TotalTaxableIncome,TaxOnIncome,Rebate87A,TaxAfterRebate,Surcharge,EduCess,TotalTaxPayable,Relief89,TaxAfterRelief," & _
                   "TDSCurrEmployer,TDSPrevEmployer,TotalTDS,ExcessShortfall,WhetherHigherRate,'',WhetherHRAClaim,PANOfLandlord1,NameOfLandlord1,PANOfLandlord2,NameOfLandlord2," & _
                   "WhetherInterestPaidToLender,PANOfLender1,NameOfLender1,PANOfLender2,NameOfLender2,WhetherContributionsPaidByTrusteesSuperannuationFund,NameOfSuperannuationFund," & _
                   "DateFromWhichContributed,DateToWhichContributed,AmountOfContributionRepaid,AverageRateOfDeductionOfTax,AmountOfTaxDeductedOnSuperannuationFund,GrossTotalIncomeIncludingContribution"
        Else
            strColList = "ID,UpdationMode,EmployeeName,Category,PAN,PANFlag,PeriodFrom,PeriodTo,CurrEmplrTaxableAmt,PrevEmplrTaxableAmt,TotalSalaryIncome,EntertainmentTax,ProfTax,OtherIncome," & _
                  "GrossTotalIncome,Ded80CCE,Ded80CCG,DedChapVIA,TotalTaxableIncome,TaxOnIncome,Rebate87A,TaxAfterRebate,Surcharge,EduCess,TotalTaxPayable,Relief89,TaxAfterRelief," & _
                  "TDSCurrEmployer,TDSPrevEmployer,TotalTDS,ExcessShortfall,WhetherHigherRate,SalDetRecNo,WhetherHRAClaim,PANOfLandlord1,NameOfLandlord1,PANOfLandlord2,NameOfLandlord2," & _
                  "WhetherInterestPaidToLender,PANOfLender1,NameOfLender1,PANOfLender2,NameOfLender2,WhetherContributionsPaidByTrusteesSuperannuationFund,NameOfSuperannuationFund," & _
                  "DateFromWhichContributed,DateToWhichContributed,AmountOfContributionRepaid,AverageRateOfDeductionOfTax,AmountOfTaxDeductedOnSuperannuationFund,GrossTotalIncomeIncludingContribution"
        End If
        Dim strSQL As String = "", strTableName As String = ""
        Dim i As Integer
        Dim dt As DataTable
        ' Doubling apostrophes keeps a branch name such as O'Hara inside the quoted SQL literal
        ' below.
        Dim strBranch As String = Replace(cboBranch.Text, "'", "''")

        ' Each financial year has its own table, named by appending the lblFY text.
        strTableName = "TDS_AnnualSalaryTDSTransaction_" & lblFY.Text
        CheckAnnualSalaryTDSTransactionTable("")
        ' Old rows are dropped before the new query is bound.
        sprTransDetails_Sheet1.RowCount = 0
        ' There are four filter shapes. Empty or All applies no PAN flag filter, Y or N matches
        ' the flag exactly, and Blank matches a null or empty flag through ISNULL. Each shape adds
        ' a Branch condition unless the branch combo is empty or All. For example, PAN flag Blank
        ' with branch North selects rows where ISNULL(PANFlag,'')='' And Branch='North'.
        Select Case cboPANFlag.Text
            Case "", "All"
                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                    strSQL = "Select " & strColList & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & lblReturnType.Text & "' Order by ID "
                Else
                    strSQL = "Select " & strColList & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & lblReturnType.Text & "' And Branch ='" & strBranch & "' Order by ID "
                End If
            Case "Y", "N"
                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                    strSQL = "Select " & strColList & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & lblReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' Order by ID "
                Else
                    strSQL = "Select " & strColList & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  ReturnType='" & lblReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & strBranch & "'  Order by ID "
                End If
            Case "Blank"
                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                    strSQL = "Select " & strColList & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & lblReturnType.Text & "' And ISNULL(PANFlag ,'')='' Order by ID "
                Else
                    strSQL = "Select " & strColList & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & lblReturnType.Text & "' And ISNULL(PANFlag ,'')='' And Branch ='" & strBranch & "' Order by ID "
                End If
        End Select
        ' Binding the DataTable makes the grid columns follow strColList order, so column 0 is ID
        ' and columns 1 and 32 are the UpdationMode and SalDetRecNo slots.
        dt = GetTable(strSQL) : sprTransDetails_Sheet1.RowCount = dt.Rows.Count : sprTransDetails_Sheet1.DataSource = dt
        ' Columns are sized to their content only after the data is bound.
        For i = 0 To sprTransDetails_Sheet1.ColumnCount - 1
            sprTransDetails_Sheet1.Columns(i).Width = sprTransDetails_Sheet1.Columns(i).GetPreferredWidth
        Next
        ' Original returns hide the updation mode combo and the two placeholder columns. Other
        ' return types show them, since those columns then hold real data.
        If lblReturnType.Text = "Original" Then
            cboUpdationMode.Visible = False : sprTransDetails_Sheet1.Columns(1).Visible = False
            sprTransDetails_Sheet1.Columns(32).Visible = False
        Else
            cboUpdationMode.Visible = True : sprTransDetails_Sheet1.Columns(1).Visible = True
            sprTransDetails_Sheet1.Columns(32).Visible = True
        End If
        ' Totals are recomputed after every reload, so they always match the rows currently shown.
        Call CalculateTotal()
PROC_EXIT:
        Exit Sub
' A failure at any step shows the message and exits. The grid may stay cleared or only partly set
' up.
PROC_ERR:
        MsgBox("Error at frmAnnualSalaryComputation : LoadAllTransaction " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume PROC_EXIT
    End Sub
    ''' <summary>
    ''' Blanks the entry grid's input cells by fixed coordinates. Cells not listed here, such as
    ''' (4,1), (5,1), (10,1), (0,3) and (8,3), keep whatever text they had.
    ''' </summary>
    Private Sub ClearTransaction()
        sprEntry_Sheet1.Cells(0, 1).Text = "" : sprEntry_Sheet1.Cells(1, 1).Text = "" : sprEntry_Sheet1.Cells(2, 1).Text = "" : sprEntry_Sheet1.Cells(3, 1).Text = ""
        sprEntry_Sheet1.Cells(6, 1).Text = "" : sprEntry_Sheet1.Cells(7, 1).Text = "" : sprEntry_Sheet1.Cells(8, 1).Text = "" : sprEntry_Sheet1.Cells(9, 1).Text = ""
        sprEntry_Sheet1.Cells(11, 1).Text = ""

        sprEntry_Sheet1.Cells(1, 3).Text = "" : sprEntry_Sheet1.Cells(2, 3).Text = "" : sprEntry_Sheet1.Cells(3, 3).Text = "" : sprEntry_Sheet1.Cells(4, 3).Text = ""
        sprEntry_Sheet1.Cells(5, 3).Text = "" : sprEntry_Sheet1.Cells(6, 3).Text = "" : sprEntry_Sheet1.Cells(7, 3).Text = "" : sprEntry_Sheet1.Cells(9, 3).Text = "" : sprEntry_Sheet1.Cells(10, 3).Text = ""

        sprEntry_Sheet1.Cells(0, 5).Text = "" : sprEntry_Sheet1.Cells(1, 5).Text = "" : sprEntry_Sheet1.Cells(3, 5).Text = "" : sprEntry_Sheet1.Cells(5, 5).Text = ""
        ' Cell (9,5) is reset to "No" rather than left blank.
        sprEntry_Sheet1.Cells(6, 5).Text = "" : sprEntry_Sheet1.Cells(9, 5).Text = "No"
        sprEntry_Sheet1.Cells(10, 5).Text = "" : sprEntry_Sheet1.Cells(11, 5).Text = ""
        ' When a specific branch is filtered, the new entry defaults to that branch. Otherwise the
        ' branch cell stays empty.
        If cboBranch.Text <> "All" Then sprEntry_Sheet1.Cells(11, 5).Text = cboBranch.Text
        sprEntry_Sheet1.Cells(7, 9).Text = "" : sprEntry_Sheet1.Cells(8, 9).Text = "" : sprEntry_Sheet1.Cells(9, 9).Text = "" : sprEntry_Sheet1.Cells(10, 9).Text = ""

        sprEntry_Sheet1.Cells(0, 7).Text = "" : sprEntry_Sheet1.Cells(1, 7).Text = "" : sprEntry_Sheet1.Cells(2, 7).Text = "" : sprEntry_Sheet1.Cells(3, 7).Text = ""
        sprEntry_Sheet1.Cells(4, 7).Text = "" : sprEntry_Sheet1.Cells(5, 7).Text = "" : sprEntry_Sheet1.Cells(6, 7).Text = "" : sprEntry_Sheet1.Cells(7, 7).Text = ""
        sprEntry_Sheet1.Cells(8, 7).Text = "" : sprEntry_Sheet1.Cells(9, 7).Text = "" : sprEntry_Sheet1.Cells(10, 7).Text = ""

        sprEntry_Sheet1.Cells(0, 9).Text = "" : sprEntry_Sheet1.Cells(1, 9).Text = "" : sprEntry_Sheet1.Cells(2, 9).Text = "" : sprEntry_Sheet1.Cells(3, 9).Text = ""
        sprEntry_Sheet1.Cells(4, 9).Text = "" : sprEntry_Sheet1.Cells(5, 9).Text = "" : sprEntry_Sheet1.Cells(6, 9).Text = ""
    End Sub
    Private Sub cboBranch_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBranch.SelectedIndexChanged
        ' Skips reloading while the form is still loading, when the combo is being filled from
        ' code.
        If blnFormLoad = True Then Exit Sub
        LoadAllTransaction()
    End Sub
    Private Sub sprTransDetails_CellClick(ByVal sender As Object, ByVal e As CellClickEventArgs) Handles sprTransDetails.CellClick
        ' Column 0 holds the row's ID. Rows without a positive ID clear the entry grid instead of
        ' loading a record. The flag is held true only for the duration of ShowTransaction, so
        ' ComboCloseUp and ComboSelChange ignore combo events raised in that time.
        If sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 0).Value > 0 Then
            blnShowTransaction = True
            ShowTransaction(CLng(Val(sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 0).Value)))
            blnShowTransaction = False
        Else
            Call ClearTransaction()
        End If
    End Sub
    Private Sub sprTransDetails_SelectionChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SelectionChangedEventArgs) Handles sprTransDetails.SelectionChanged
        ' Repeats the CellClick logic, so moving the selection by keyboard loads the record the
        ' same way a click does.
        If sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 0).Value > 0 Then
            blnShowTransaction = True
            ShowTransaction(CLng(Val(sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 0).Value)))
            blnShowTransaction = False
        Else
            Call ClearTransaction()
        End If
    End Sub
    ''' <summary>
    ''' Moves the active cell along a fixed entry path when a combo closes. In column 1, rows 0 and
    ''' 1 step down and recalculate tax. Column 5 row 9 jumps to row 11. In column 7, a Y at row 0
    ''' steps to row 1, while N skips rows 1 to 4 and goes to row 5. Row 5 likewise goes to 6 or 10.
    ''' </summary>
    Private Sub sprEntry_ComboCloseUp(ByVal sender As Object, ByVal e As EditorNotifyEventArgs) Handles sprEntry.ComboCloseUp
        On Error GoTo PROC_ERR

        If blnShowTransaction = True Then Exit Sub
        Select Case e.Column
            Case 1
                Select Case e.Row
                    Case 0, 1
                        sprEntry_Sheet1.SetActiveCell(e.Row + 1, e.Column) : SalaryTaxCalculation()
                End Select
            Case 5
                Select Case e.Row
                    Case 9
                        sprEntry_Sheet1.SetActiveCell(11, e.Column)
                End Select
            Case 7
                Select Case e.Row
                    Case 0
                        If sprEntry_Sheet1.Cells(0, 7).Text = "Y" Then
                            sprEntry_Sheet1.SetActiveCell(e.Row + 1, e.Column)
                        Else
                            sprEntry_Sheet1.SetActiveCell(5, e.Column)
                        End If
                    Case 5
                        If sprEntry_Sheet1.Cells(5, 7).Text = "Y" Then
                            sprEntry_Sheet1.SetActiveCell(e.Row + 1, e.Column)
                        Else
                            sprEntry_Sheet1.SetActiveCell(10, e.Column)
                        End If
                    Case 1, 3, 6, 8
                        sprEntry_Sheet1.SetActiveCell(e.Row + 1, e.Column)
                    ' A Y at (10,7) continues to (0,9). Anything else ends entry by showing the
                    ' save panel and disabling the entry grid until the panel is dealt with.
                    Case 10
                        If sprEntry_Sheet1.Cells(10, 7).Text = "Y" Then
                            sprEntry_Sheet1.SetActiveCell(0, 9)
                        Else
                            grpSaveTransaction.Visible = True
                            grpSaveTransaction.Left = 333 : grpSaveTransaction.Top = 80 : grpSaveTransaction.Width = 240 : grpSaveTransaction.Height = 90
                            grpSaveTransaction.BringToFront() : sprEntry.Enabled = False
                            txtSave.Text = "" : grpSaveTransaction.Focus() : txtSave.Focus()
                        End If
                End Select
        End Select
PROC_EXIT:
        Exit Sub
PROC_ERR:
        MsgBox("Error at frmAnnualSalaryComputation : sprEntry_ComboCloseUp " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume PROC_EXIT
    End Sub
    ''' <summary>
    ''' Classifies the employee by age against 1 April of the year formed from the last four
    ''' characters of lblFY, then by sex. If those characters are 2025, someone born on or before
    ''' 01/04/1945 is super senior, and someone born on or before 01/04/1965 is senior. A younger
    ''' person is Women if sex is "female" in any case, otherwise Other. A DOB that is not a date
    ''' skips the age checks entirely.
    ''' </summary>
    Private Function GetStatusCodeForSalaryDetails(strDOB As String, strSex As String) As String
        On Error GoTo PROC_ERR
        If IsDate(strDOB) = False Then
            If UCase(strSex) = "FEMALE" Then
                Return "W-Women"
            Else
                Return "G-Other"
            End If
        Else
            Dim dtBirthdate As Date
            ' The dd/MM/yyyy round trip drops any time part. This string and the 01/04 literals
            ' below are parsed with the current culture's date order.
            dtBirthdate = CDate(CDate(strDOB).ToString("dd/MM/yyyy"))
            ' Not (birth > boundary) places a birthday falling exactly on the boundary in the
            ' older band.
            If Not (dtBirthdate > DateAdd("yyyy", -80, CDate("01/04/" & Microsoft.VisualBasic.Right(lblFY.Text, 4)))) Then
                Return "O-Super Senior Citizen"
            ElseIf Not (dtBirthdate > DateAdd("yyyy", -60, CDate("01/04/" & Microsoft.VisualBasic.Right(lblFY.Text, 4)))) Then
                Return "S-Senior Citizon"
            ElseIf UCase(strSex) = "FEMALE" Then
                Return "W-Women"
            Else
                Return "G-Other"
            End If
        End If
PROC_EXIT:
        Exit Function
' After the message, the function returns Nothing because no Return has run.
PROC_ERR:
        MsgBox("Error at frmAnnualSalaryComputation : GetStatusCodeForSalaryDetails " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume PROC_EXIT
    End Function
    ''' <summary>
    ''' Only the employee combo at (0,1) is handled. Choosing an ID autofills the employee's details
    ''' from dtPAN.
    ''' </summary>
    Private Sub sprEntry_ComboSelChange(ByVal sender As Object, ByVal e As EditorNotifyEventArgs) Handles sprEntry.ComboSelChange
        On Error GoTo PROC_ERR

        If blnShowTransaction = True Then Exit Sub
        If blnFormLoad = True Then Exit Sub
        Dim strSex As String, strDOB As String, strPAN As String = "", strEmployeeName As String = "", strJoiningDate As String, strLeavingDate As String
        If e.Column = 1 And e.Row = 0 Then
            Dim lngID As Long
            ' Val turns a non-numeric editor value into 0, which skips all filling below.
            lngID = CLng(Val(sprEntry_Sheet1.Cells(0, 1).Editor.GetEditorValue))
            If lngID > 0 Then
                If dtPAN.Select("ID=" & lngID.ToString).Length > 0 Then
                    ' Null columns become "". The PAN is upper-cased both in the cell and in
                    ' strPAN, which is passed to GetTDSDeducted.
                    sprEntry_Sheet1.Cells(2, 1).Text = IIf(IsDBNull(dtPAN.Select("ID=" & lngID.ToString)(0).Item("PAN")) = True, "", dtPAN.Select("ID=" & lngID.ToString)(0).Item("PAN")).ToString.ToUpper
                    strPAN = IIf(IsDBNull(dtPAN.Select("ID=" & lngID.ToString)(0).Item("PAN")) = True, "", dtPAN.Select("ID=" & lngID.ToString)(0).Item("PAN")).ToString.ToUpper
                    strEmployeeName = IIf(IsDBNull(dtPAN.Select("ID=" & lngID.ToString)(0).Item("DeducteeName")) = True, "", dtPAN.Select("ID=" & lngID.ToString)(0).Item("DeducteeName")).ToString
                    strSex = IIf(IsDBNull(dtPAN.Select("ID=" & lngID.ToString)(0).Item("Sex")) = True, "", dtPAN.Select("ID=" & lngID.ToString)(0).Item("Sex"))
                    strDOB = IIf(IsDBNull(dtPAN.Select("ID=" & lngID.ToString)(0).Item("DOB")) = True, "", dtPAN.Select("ID=" & lngID.ToString)(0).Item("DOB"))
                    strJoiningDate = IIf(IsDBNull(dtPAN.Select("ID=" & lngID.ToString)(0).Item("JoiningDate")) = True, "", dtPAN.Select("ID=" & lngID.ToString)(0).Item("JoiningDate"))
                    strLeavingDate = IIf(IsDBNull(dtPAN.Select("ID=" & lngID.ToString)(0).Item("LeavingDate")) = True, "", dtPAN.Select("ID=" & lngID.ToString)(0).Item("LeavingDate"))
                    sprEntry_Sheet1.Cells(1, 1).Text = GetStatusCodeForSalaryDetails(strDOB, strSex)
                    sprEntry_Sheet1.Cells(5, 5).Value = GetTDSDeducted(strPAN, strEmployeeName)
                    sprEntry_Sheet1.Cells(3, 1).Text = IIf(IsDBNull(dtPAN.Select("ID=" & lngID.ToString)(0).Item("Designation")) = True, "", dtPAN.Select("ID=" & lngID.ToString)(0).Item("Designation"))
                    sprEntry_Sheet1.Cells(11, 5).Text = IIf(IsDBNull(dtPAN.Select("ID=" & lngID.ToString)(0).Item("Branch")) = True, "", dtPAN.Select("ID=" & lngID.ToString)(0).Item("Branch"))
                    ' The period start is the later of 1 April of the first four characters of
                    ' lblFY and the joining date. With 2024 there, joining on 15/06/2024 gives
                    ' 15/06/2024. Joining in 2019, or having no valid joining date, gives
                    ' 01/04/2024.
                    If IsDate(strJoiningDate) = True Then
                        If DateValue(CDate("01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)).ToString("dd/MM/yyyy")) > DateValue(CDate(strJoiningDate).ToString("dd/MM/yyyy")) Then
                            sprEntry_Sheet1.Cells(4, 1).Text = "01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
                        Else
                            sprEntry_Sheet1.Cells(4, 1).Text = strJoiningDate
                        End If
                    Else
                        sprEntry_Sheet1.Cells(4, 1).Text = "01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
                    End If

                    ' The period end is the leaving date if valid, else 31 March of the year in
                    ' lblFY's last four characters.
                    If IsDate(strLeavingDate) = True Then
                        sprEntry_Sheet1.Cells(5, 1).Text = strLeavingDate
                    Else
                        sprEntry_Sheet1.Cells(5, 1).Text = "31/03/" & Microsoft.VisualBasic.Right(lblFY.Text, 4)
                    End If
                    ' Only for Original returns or Add mode, PANVerified equal to 1 sets (7,9) to
                    ' Y and anything else sets N. In other modes (7,9) keeps its current text.
                    If lblReturnType.Text = "Original" Or cboUpdationMode.Text = "Add" Then sprEntry_Sheet1.Cells(7, 9).Text = IIf(Val(IIf(IsDBNull(dtPAN.Select("ID=" & lngID.ToString)(0).Item("PANVerified")) = True, "", dtPAN.Select("ID=" & lngID.ToString)(0).Item("PANVerified"))) = 1, "Y", "N")

                    ' The PAN cell is coloured only for Original returns or Add mode. Placeholder
                    ' PAN texts and blank PANs turn pink. A PAN not yet verified turns pink if
                    ' CheckPan rejects it. If CheckPan accepts it and chkValidatePAN is checked,
                    ' CheckPANExist decides between pink and green plus marking (7,9) as Y. If the
                    ' box is unchecked, the colour is left unchanged. No branch resets the colour,
                    ' so a cell may keep its previous one.
                    Select Case sprEntry_Sheet1.Cells(2, 1).Text
                        Case "PANAPPLIED", "PANINVALID", "PANNOTAVBL", ""
                            If lblReturnType.Text = "Original" Or cboUpdationMode.Text = "Add" Then
                                sprEntry_Sheet1.Cells(2, 1).BackColor = Color.LightPink
                            End If
                        Case Else
                            If (sprEntry_Sheet1.Cells(7, 9).Text = "N") Or (sprEntry_Sheet1.Cells(7, 9).Text = "") Then
                                If lblReturnType.Text = "Original" Or cboUpdationMode.Text = "Add" Then
                                    If CheckPan(sprEntry_Sheet1.Cells(2, 1).Text.Trim.ToUpper) = False Then
                                        sprEntry_Sheet1.Cells(2, 1).BackColor = Color.LightPink
                                    Else
                                        If chkValidatePAN.Checked = True Then
                                            If CheckPANExist(sprEntry_Sheet1.Cells(2, 1).Text.Trim.ToUpper) = False Then
                                                sprEntry_Sheet1.Cells(2, 1).BackColor = Color.LightPink
                                            Else
                                                sprEntry_Sheet1.Cells(7, 9).Text = "Y"
                                                sprEntry_Sheet1.Cells(2, 1).BackColor = Color.PaleGreen
                                            End If
                                        End If
                                    End If
                                End If
                            Else
                                If sprEntry_Sheet1.Cells(7, 9).Text = "Y" And (lblReturnType.Text = "Original" Or cboUpdationMode.Text = "Add") Then
                                    sprEntry_Sheet1.Cells(2, 1).BackColor = Color.PaleGreen
                                End If
                            End If
                    End Select
                Else
                    ' An ID missing from dtPAN leaves the details unfilled and marks the PAN cell
                    ' pink.
                    sprEntry_Sheet1.Cells(2, 1).BackColor = Color.LightPink
                End If
            End If
        End If
PROC_EXIT:
        Exit Sub
PROC_ERR:
        MsgBox("Error at frmAnnualSalaryComputation : sprEntry_ComboSelChange " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume PROC_EXIT
    End Sub
    ''' <summary>
    ''' Recalculates tax as the user types in the amount cells: column 1 rows 2 and 6 to 11, and
    ''' column 3 rows 0 to 8.
    ''' </summary>
    Private Sub sprEntry_EditChange(ByVal sender As Object, ByVal e As EditorNotifyEventArgs) Handles sprEntry.EditChange
        On Error GoTo PROC_ERR

        Select Case e.Column
            Case 1
                Select Case e.Row
                    Case 2, 6, 7, 8, 9, 10, 11
                        Call SalaryTaxCalculation()
                End Select
            Case 3
                Select Case e.Row
                    Case 0, 1, 2, 3, 4, 5, 6, 7, 8
                        Call SalaryTaxCalculation()
                End Select
        End Select
PROC_EXIT:
        Exit Sub
PROC_ERR:
        MsgBox("Error at frmAnnualSalaryComputation : sprEntry_EditChange " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume PROC_EXIT
    End Sub
End Class
