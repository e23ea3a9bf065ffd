' Moves one annual salary TDS record between the sprEntry sheet and a table chosen by the
' financial year in lblFY, and totals the rows of the sprTransDetails grid. SaveTransaction checks
' four required cells, loads the row whose ID sits in cell (10,5), updates it or inserts a new
' one, then clears the form. ShowTransaction does the reverse for a given ID, filling the same
' cells and colouring some of them by flag values. Both methods call
' CheckAnnualSalaryTDSTransactionTable before querying and share one cell-to-column layout, so
' moving a field in one means moving it in the other. CalculateTotal sums column 14 of
' sprTransDetails into txtGrossTotalIncome.
Imports VB = Microsoft.VisualBasic
Partial Public Class frmAnnualSalaryComputation
    Inherits System.Windows.Forms.Form

#Region " Code Lines related to Transaction "
    ''' <summary>
    ''' Writes the sheet's current contents to the year table, keyed by the ID stored in cell
    ''' (10,5).
    ''' </summary>
    Private Sub SaveTransaction()
        ' Any runtime error jumps to ErrPart1, where it is logged and reported, and the method
        ' then leaves through ErrPart. ClearTransaction is skipped, so the user's entries stay on
        ' screen.
        On Error GoTo ErrPart1

        ' The checks run in this order, and only the first empty cell is reported. Focus moves to
        ' that cell and nothing is written.
        If sprEntry_Sheet1.Cells(0, 1).Text = "" Then
            MsgBox("Please check whether you have Selected Name of Deductee or Not before Saving the Transaction", MsgBoxStyle.Information)
            sprEntry.Focus()
            sprEntry_Sheet1.SetActiveCell(0, 1)
            Exit Sub
        ElseIf sprEntry_Sheet1.Cells(1, 1).Text = "" Then
            MsgBox("Employee Category not selected", MsgBoxStyle.Information)
            sprEntry.Focus()
            sprEntry_Sheet1.SetActiveCell(1, 1)
            Exit Sub
        ElseIf sprEntry_Sheet1.Cells(4, 1).Text = "" Then
            MsgBox("Period From not given", MsgBoxStyle.Information)
            sprEntry.Focus()
            sprEntry_Sheet1.SetActiveCell(4, 1)
            Exit Sub
        ElseIf sprEntry_Sheet1.Cells(5, 1).Text = "" Then
            MsgBox("Period To not given", MsgBoxStyle.Information)
            sprEntry.Focus()
            sprEntry_Sheet1.SetActiveCell(5, 1)
            Exit Sub
        End If
        CheckAnnualSalaryTDSTransactionTable("")
        Dim cmd As String, sTableName As String
        Dim myRow As DataRow, mytable As DataTable
        Dim lID As Long = 0
        ' Val of an empty cell is 0. On a fresh form the query becomes "Where ID =0", which
        ' normally returns no rows, so a new row is created.
        lID = Val(sprEntry_Sheet1.Cells(10, 5).Value)
        ' Each financial year has its own table, so the same ID means different rows under
        ' different lblFY values.
        sTableName = "TDS_AnnualSalaryTDSTransaction_" & lblFY.Text
        cmd = "Select * From " & sTableName & " Where ID =" & lID
        mytable = GetTable(cmd)
        ' NewRow returns a detached row that is only added to the table further down. An existing
        ' row is edited in place, so UpdateDataSet sends an update for it.
        If mytable.Rows.Count = 0 Then
            myRow = mytable.NewRow
        Else
            myRow = mytable.Rows(0)
        End If
        myRow("AssesseeNo") = Val(lblAssesseeNo.Text)
        myRow("ReturnType") = lblReturnType.Text
        myRow("EmployeeName") = sprEntry_Sheet1.Cells(0, 1).Text
        ' Only the first character of the category is stored, e.g. "W-Women" is saved as "W".
        ' ShowTransaction maps the letter back to the display text.
        myRow("Category") = VB.Left(sprEntry_Sheet1.Cells(1, 1).Text, 1)
        myRow("PAN") = sprEntry_Sheet1.Cells(2, 1).Text
        myRow("Designation") = sprEntry_Sheet1.Cells(3, 1).Text
        myRow("PeriodFrom") = sprEntry_Sheet1.Cells(4, 1).Text
        myRow("PeriodTo") = sprEntry_Sheet1.Cells(5, 1).Text
        ' Val turns blank or non-numeric cell values into 0, so an amount left empty is stored as
        ' zero rather than null.
        myRow("SalaryAndAllow") = Val(sprEntry_Sheet1.Cells(6, 1).Value)
        myRow("Perquisites") = Val(sprEntry_Sheet1.Cells(7, 1).Value)
        myRow("ProfitInLieu") = Val(sprEntry_Sheet1.Cells(8, 1).Value)
        myRow("Allow10") = Val(sprEntry_Sheet1.Cells(9, 1).Value)
        myRow("CurrEmplrTaxableAmt") = Val(sprEntry_Sheet1.Cells(10, 1).Value)
        myRow("PrevEmplrTaxableAmt") = Val(sprEntry_Sheet1.Cells(11, 1).Value)
        myRow("TotalSalaryIncome") = Val(sprEntry_Sheet1.Cells(0, 3).Value)
        myRow("EntertainmentTax") = Val(sprEntry_Sheet1.Cells(1, 3).Value)
        myRow("ProfTax") = Val(sprEntry_Sheet1.Cells(2, 3).Value)
        myRow("OtherIncome") = Val(sprEntry_Sheet1.Cells(3, 3).Value)
        myRow("GrossTotalIncome") = Val(sprEntry_Sheet1.Cells(4, 3).Value)
        myRow("Ded80CCE") = Val(sprEntry_Sheet1.Cells(5, 3).Value)
        myRow("Ded80CCG") = Val(sprEntry_Sheet1.Cells(6, 3).Value)
        myRow("DedChapVIA") = Val(sprEntry_Sheet1.Cells(7, 3).Value)
        myRow("TotalTaxableIncome") = Val(sprEntry_Sheet1.Cells(8, 3).Value)
        myRow("TaxOnIncome") = Val(sprEntry_Sheet1.Cells(9, 3).Value)
        myRow("Rebate87A") = Val(sprEntry_Sheet1.Cells(10, 3).Value)
        myRow("TaxAfterRebate") = Val(sprEntry_Sheet1.Cells(11, 3).Value)
        myRow("Surcharge") = Val(sprEntry_Sheet1.Cells(0, 5).Value)
        myRow("EduCess") = Val(sprEntry_Sheet1.Cells(1, 5).Value)
        myRow("TotalTaxPayable") = Val(sprEntry_Sheet1.Cells(2, 5).Value)
        myRow("Relief89") = Val(sprEntry_Sheet1.Cells(3, 5).Value)
        myRow("TaxAfterRelief") = Val(sprEntry_Sheet1.Cells(4, 5).Value)
        myRow("TDSCurrEmployer") = Val(sprEntry_Sheet1.Cells(5, 5).Value)
        myRow("TDSPrevEmployer") = Val(sprEntry_Sheet1.Cells(6, 5).Value)
        myRow("TotalTDS") = Val(sprEntry_Sheet1.Cells(7, 5).Value)
        myRow("ExcessShortfall") = Val(sprEntry_Sheet1.Cells(8, 5).Value)
        myRow("WhetherHigherRate") = sprEntry_Sheet1.Cells(9, 5).Text
        ' When the branch filter is "All", the branch comes from cell (11,5), which
        ' ShowTransaction fills from the saved row. Otherwise the branch selected in the combo is
        ' written, replacing any stored branch.
        If cboBranch.Text = "All" Then
            myRow("Branch") = sprEntry_Sheet1.Cells(11, 5).Text
        Else
            myRow("Branch") = cboBranch.Text
        End If
        myRow("PANFlag") = sprEntry_Sheet1.Cells(7, 9).Text
        myRow("PANCounter") = sprEntry_Sheet1.Cells(8, 9).Text
        ' These two columns are written only for Revised returns. For other return types an
        ' existing row keeps its old values, and a new row keeps whatever defaults the table
        ' assigns.
        If lblReturnType.Text = "Revised" Then
            myRow("UpdationMode") = cboUpdationMode.Text
            myRow("LastGrossTotalIncome") = Val(sprEntry_Sheet1.Cells(9, 9).Value)
        End If
        myRow("SalDetRecNo") = Val(sprEntry_Sheet1.Cells(10, 9).Value)
        ' Text fields from here on are trimmed before storing; the fields above are stored exactly
        ' as typed.
        myRow("WhetherHRAClaim") = sprEntry_Sheet1.Cells(0, 7).Text.Trim
        myRow("PANOfLandlord1") = sprEntry_Sheet1.Cells(1, 7).Text.Trim
        myRow("NameOfLandlord1") = sprEntry_Sheet1.Cells(2, 7).Text.Trim
        myRow("PANOfLandlord2") = sprEntry_Sheet1.Cells(3, 7).Text.Trim
        myRow("NameOfLandlord2") = sprEntry_Sheet1.Cells(4, 7).Text.Trim
        myRow("WhetherInterestPaidToLender") = sprEntry_Sheet1.Cells(5, 7).Text.Trim
        myRow("PANOfLender1") = sprEntry_Sheet1.Cells(6, 7).Text.Trim
        myRow("NameOfLender1") = sprEntry_Sheet1.Cells(7, 7).Text.Trim
        myRow("PANOfLender2") = sprEntry_Sheet1.Cells(8, 7).Text.Trim
        myRow("NameOfLender2") = sprEntry_Sheet1.Cells(9, 7).Text.Trim
        myRow("WhetherContributionsPaidByTrusteesSuperannuationFund") = sprEntry_Sheet1.Cells(10, 7).Text.Trim
        myRow("NameOfSuperannuationFund") = sprEntry_Sheet1.Cells(0, 9).Text.Trim
        myRow("DateFromWhichContributed") = sprEntry_Sheet1.Cells(1, 9).Text.Trim
        myRow("DateToWhichContributed") = sprEntry_Sheet1.Cells(2, 9).Text.Trim
        myRow("AmountOfContributionRepaid") = Val(sprEntry_Sheet1.Cells(3, 9).Value)
        myRow("AverageRateOfDeductionOfTax") = Val(sprEntry_Sheet1.Cells(4, 9).Value)
        myRow("AmountOfTaxDeductedOnSuperannuationFund") = Val(sprEntry_Sheet1.Cells(5, 9).Value)
        myRow("GrossTotalIncomeIncludingContribution") = Val(sprEntry_Sheet1.Cells(6, 9).Value)
        ' The row count is still zero only in the insert case, because NewRow did not add the row.
        ' Without this Add, UpdateDataSet would have no new row to insert.
        If mytable.Rows.Count = 0 Then mytable.Rows.Add(myRow)
        ' UpdateDataSet receives the same select command used to load the table. The form is
        ' cleared only after this call returns without an error.
        UpdateDataSet(cmd, mytable)
        ClearTransaction()
ErrPart:
        Exit Sub
' Shared error exit: log the procedure name, report, then resume at ErrPart to leave the method.
ErrPart1:
        Dim sProcName As String
        sProcName = "Error at frmAnnualSalaryComputation : SaveTransaction "
        Call ClsError.LogError(sProcName)
        Call ClsError.ReportErrors()
        Resume ErrPart
    End Sub
    ''' <summary>
    ''' Fills the sheet from the row whose ID is lnID. If no such row exists, the sheet is left as
    ''' it was.
    ''' </summary>
    Private Sub ShowTransaction(ByVal lnID As Long)
        On Error GoTo ErrPart1
        Dim cmd As String, sTableName As String
        Dim mytable As DataTable
        CheckAnnualSalaryTDSTransactionTable("")
        sTableName = "TDS_AnnualSalaryTDSTransaction_" & lblFY.Text
        cmd = "Select *  From " & sTableName & " Where ID =" & lnID
        mytable = GetTable(cmd)
        If mytable.Rows.Count > 0 Then
            ' UpdationMode is loaded only for Revised returns, matching the condition used when
            ' saving.
            If lblReturnType.Text = "Revised" Then
                cboUpdationMode.Text = mytable.Rows(0).Item("UpdationMode").ToString
            End If
            sprEntry_Sheet1.Cells(0, 1).Text = mytable.Rows(0).Item("EmployeeName").ToString
            ' Turns the stored category letter back into display text. An unknown letter blanks
            ' the cell, and SaveTransaction will then refuse to save until a category is chosen.
            Select Case mytable.Rows(0).Item("Category").ToString
                Case "W"
                    sprEntry_Sheet1.Cells(1, 1).Text = "W-Women"
                Case "S"
                    sprEntry_Sheet1.Cells(1, 1).Text = "S-Senior Citizon"
                Case "G"
                    sprEntry_Sheet1.Cells(1, 1).Text = "G-Other"
                Case "O"
                    sprEntry_Sheet1.Cells(1, 1).Text = "O-Super Senior Citizen"
                Case Else
                    sprEntry_Sheet1.Cells(1, 1).Text = ""
            End Select
            sprEntry_Sheet1.Cells(2, 1).Text = mytable.Rows(0).Item("PAN").ToString
            sprEntry_Sheet1.Cells(3, 1).Text = mytable.Rows(0).Item("Designation").ToString
            sprEntry_Sheet1.Cells(4, 1).Text = mytable.Rows(0).Item("PeriodFrom").ToString
            sprEntry_Sheet1.Cells(5, 1).Text = mytable.Rows(0).Item("PeriodTo").ToString
            ' Numeric columns pass through ToString and Val, so a DBNull becomes "" and then 0
            ' instead of raising an error.
            sprEntry_Sheet1.Cells(6, 1).Value = Val(mytable.Rows(0).Item("SalaryAndAllow").ToString)
            sprEntry_Sheet1.Cells(7, 1).Value = Val(mytable.Rows(0).Item("Perquisites").ToString)
            sprEntry_Sheet1.Cells(8, 1).Value = Val(mytable.Rows(0).Item("ProfitInLieu").ToString)
            sprEntry_Sheet1.Cells(9, 1).Value = Val(mytable.Rows(0).Item("Allow10").ToString)
            sprEntry_Sheet1.Cells(10, 1).Value = Val(mytable.Rows(0).Item("CurrEmplrTaxableAmt").ToString)
            sprEntry_Sheet1.Cells(11, 1).Value = Val(mytable.Rows(0).Item("PrevEmplrTaxableAmt").ToString)
            sprEntry_Sheet1.Cells(0, 3).Value = Val(mytable.Rows(0).Item("TotalSalaryIncome").ToString)
            sprEntry_Sheet1.Cells(1, 3).Value = Val(mytable.Rows(0).Item("EntertainmentTax").ToString)
            sprEntry_Sheet1.Cells(2, 3).Value = Val(mytable.Rows(0).Item("ProfTax").ToString)
            sprEntry_Sheet1.Cells(3, 3).Value = Val(mytable.Rows(0).Item("OtherIncome").ToString)
            sprEntry_Sheet1.Cells(4, 3).Value = Val(mytable.Rows(0).Item("GrossTotalIncome").ToString)
            sprEntry_Sheet1.Cells(5, 3).Value = Val(mytable.Rows(0).Item("Ded80CCE").ToString)
            sprEntry_Sheet1.Cells(6, 3).Value = Val(mytable.Rows(0).Item("Ded80CCG").ToString)
            sprEntry_Sheet1.Cells(7, 3).Value = Val(mytable.Rows(0).Item("DedChapVIA").ToString)
            sprEntry_Sheet1.Cells(8, 3).Value = Val(mytable.Rows(0).Item("TotalTaxableIncome").ToString)
            sprEntry_Sheet1.Cells(9, 3).Value = Val(mytable.Rows(0).Item("TaxOnIncome").ToString)
            sprEntry_Sheet1.Cells(10, 3).Value = Val(mytable.Rows(0).Item("Rebate87A").ToString)
            sprEntry_Sheet1.Cells(11, 3).Value = Val(mytable.Rows(0).Item("TaxAfterRebate").ToString)
            sprEntry_Sheet1.Cells(0, 5).Value = Val(mytable.Rows(0).Item("Surcharge").ToString)
            sprEntry_Sheet1.Cells(1, 5).Value = Val(mytable.Rows(0).Item("EduCess").ToString)
            sprEntry_Sheet1.Cells(2, 5).Value = Val(mytable.Rows(0).Item("TotalTaxPayable").ToString)
            sprEntry_Sheet1.Cells(3, 5).Value = Val(mytable.Rows(0).Item("Relief89").ToString)
            sprEntry_Sheet1.Cells(4, 5).Value = Val(mytable.Rows(0).Item("TaxAfterRelief").ToString)
            sprEntry_Sheet1.Cells(5, 5).Value = Val(mytable.Rows(0).Item("TDSCurrEmployer").ToString)
            sprEntry_Sheet1.Cells(6, 5).Value = Val(mytable.Rows(0).Item("TDSPrevEmployer").ToString)
            sprEntry_Sheet1.Cells(7, 5).Value = Val(mytable.Rows(0).Item("TotalTDS").ToString)
            sprEntry_Sheet1.Cells(8, 5).Value = Val(mytable.Rows(0).Item("ExcessShortfall").ToString)
            ' A positive excess/shortfall is highlighted in pink, e.g. 500 turns pink while 0 or
            ' -200 stays transparent.
            If Val(sprEntry_Sheet1.Cells(8, 5).Value) > 0 Then
                sprEntry_Sheet1.Cells(8, 5).BackColor = Color.LightPink
            Else
                sprEntry_Sheet1.Cells(8, 5).BackColor = Color.Transparent
            End If
            sprEntry_Sheet1.Cells(9, 5).Text = mytable.Rows(0).Item("WhetherHigherRate").ToString
            ' Keeping the ID in this cell lets a later SaveTransaction update this row instead of
            ' inserting a duplicate.
            sprEntry_Sheet1.Cells(10, 5).Text = mytable.Rows(0).Item("ID").ToString
            sprEntry_Sheet1.Cells(11, 5).Text = mytable.Rows(0).Item("Branch").ToString
            sprEntry_Sheet1.Cells(7, 9).Text = mytable.Rows(0).Item("PANFlag").ToString
            ' The PAN flag colours the PAN cell: "N" is pink, "Y" is green and empty is
            ' transparent. Any other value leaves the current colour unchanged.
            If sprEntry_Sheet1.Cells(7, 9).Text = "N" Then
                sprEntry_Sheet1.Cells(2, 1).BackColor = Color.LightPink
            ElseIf sprEntry_Sheet1.Cells(7, 9).Text = "Y" Then
                sprEntry_Sheet1.Cells(2, 1).BackColor = Color.PaleGreen
            ElseIf sprEntry_Sheet1.Cells(7, 9).Text = "" Then
                sprEntry_Sheet1.Cells(2, 1).BackColor = Color.Transparent
            End If
            sprEntry_Sheet1.Cells(8, 9).Text = mytable.Rows(0).Item("PANCounter").ToString
            ' LastGrossTotalIncome is loaded for every return type, although SaveTransaction
            ' writes it only for Revised returns.
            sprEntry_Sheet1.Cells(9, 9).Value = Val(mytable.Rows(0).Item("LastGrossTotalIncome").ToString)
            sprEntry_Sheet1.Cells(10, 9).Text = mytable.Rows(0).Item("SalDetRecNo").ToString
            sprEntry_Sheet1.Cells(0, 7).Text = mytable.Rows(0).Item("WhetherHRAClaim").ToString
            sprEntry_Sheet1.Cells(1, 7).Text = mytable.Rows(0).Item("PANOfLandlord1").ToString
            sprEntry_Sheet1.Cells(2, 7).Text = mytable.Rows(0).Item("NameOfLandlord1").ToString
            sprEntry_Sheet1.Cells(3, 7).Text = mytable.Rows(0).Item("PANOfLandlord2").ToString
            sprEntry_Sheet1.Cells(4, 7).Text = mytable.Rows(0).Item("NameOfLandlord2").ToString
            sprEntry_Sheet1.Cells(5, 7).Text = mytable.Rows(0).Item("WhetherInterestPaidToLender").ToString
            sprEntry_Sheet1.Cells(6, 7).Text = mytable.Rows(0).Item("PANOfLender1").ToString
            sprEntry_Sheet1.Cells(7, 7).Text = mytable.Rows(0).Item("NameOfLender1").ToString
            sprEntry_Sheet1.Cells(8, 7).Text = mytable.Rows(0).Item("PANOfLender2").ToString
            sprEntry_Sheet1.Cells(9, 7).Text = mytable.Rows(0).Item("NameOfLender2").ToString
            sprEntry_Sheet1.Cells(10, 7).Text = mytable.Rows(0).Item("WhetherContributionsPaidByTrusteesSuperannuationFund").ToString
            sprEntry_Sheet1.Cells(0, 9).Text = mytable.Rows(0).Item("NameOfSuperannuationFund").ToString
            sprEntry_Sheet1.Cells(1, 9).Text = mytable.Rows(0).Item("DateFromWhichContributed").ToString
            sprEntry_Sheet1.Cells(2, 9).Text = mytable.Rows(0).Item("DateToWhichContributed").ToString
            sprEntry_Sheet1.Cells(3, 9).Value = Val(mytable.Rows(0).Item("AmountOfContributionRepaid").ToString)
            sprEntry_Sheet1.Cells(4, 9).Value = Val(mytable.Rows(0).Item("AverageRateOfDeductionOfTax").ToString)
            sprEntry_Sheet1.Cells(5, 9).Value = Val(mytable.Rows(0).Item("AmountOfTaxDeductedOnSuperannuationFund").ToString)
            sprEntry_Sheet1.Cells(6, 9).Value = Val(mytable.Rows(0).Item("GrossTotalIncomeIncludingContribution").ToString)
        End If
ErrPart:
        Exit Sub
ErrPart1:
        Dim sProcName As String
        sProcName = "Error at frmAnnualSalaryComputation : ShowTransaction "
        Call ClsError.LogError(sProcName)
        Call ClsError.ReportErrors()
        Resume ErrPart
    End Sub
#End Region
#Region "Code Lines related to Functions "
    ''' <summary>
    ''' Recolours the PAN cell on each listed row and totals column 14 into txtGrossTotalIncome.
    ''' </summary>
    Private Sub CalculateTotal()
        Dim i As Integer
        ' The total is reset first so that repeated calls do not add onto the previous result.
        txtGrossTotalIncome.Text = ""
        ' Only rows up to NonEmptyRowCount are visited.
        For i = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1

            ' Applies the same PAN colour rule as ShowTransaction, reading the flag from column 5
            ' and colouring column 4. Other flag values keep their colour.
            Select Case sprTransDetails_Sheet1.Cells(i, 5).Text
                Case "N"
                    sprTransDetails_Sheet1.Cells(i, 4).BackColor = Color.LightPink
                Case "Y"
                    sprTransDetails_Sheet1.Cells(i, 4).BackColor = Color.PaleGreen
                Case ""
                    sprTransDetails_Sheet1.Cells(i, 4).BackColor = Color.Transparent
            End Select

            ' Rows whose column 1 reads "Delete" are left out of the total but are still
            ' recoloured above.
            If sprTransDetails_Sheet1.Cells(i, 1).Text <> "Delete" Then
                ' The running sum is kept in the textbox text and re-read with Val on each pass.
                ' For example, rows of 1000 and 2500 plus a "Delete" row of 700 give 3500.
                txtGrossTotalIncome.Text = Val(txtGrossTotalIncome.Text) + Val(sprTransDetails_Sheet1.Cells(i, 14).Value)
            End If
        Next
    End Sub
#End Region
End Class
