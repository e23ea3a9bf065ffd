' Loads annual salary TDS records for one financial year into a list grid (sprTransDetails), shows
' a chosen record field by field in an entry grid (sprEntry), and steers the cursor through the
' entry grid as combo cells close. The table name is built from lblFY, and the same name rule is
' repeated in LoadAllTransaction and ShowTransaction. LoadAllTransaction fills the list and then
' calls CalculateTotal. Clicking or selecting a list row either calls ShowTransaction with that
' row's ID or calls ClearTransaction for an empty entry. The flag blnShowTransaction is set around
' ShowTransaction so that sprEntry_ComboCloseUp ignores combo events raised while the grid is
' being filled.
Option Strict Off
Option Explicit On


Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Partial Public Class frmAnnualSalaryComputationFY1819
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the single row whose ID equals lnID into fixed cells of sprEntry. Column 1 holds
    ''' identity and salary, column 3 the income computation, column 5 tax and TDS, column 7 the
    ''' HRA, lender and superannuation yes/no and name fields, and column 9 superannuation amounts
    ''' plus bookkeeping fields. If no row matches, the grid is left as it was.
    ''' </summary>
    Private Sub ShowTransaction(ByVal lnID As Long)

        On Error GoTo L6

        Dim strSQL, strTable As String
        Dim dtTable As DataTable
        Dim strCategory As String

        ' The table is checked before the query runs, so a missing year table does not reach the
        ' Select.
        CheckAnnualSalaryTDSTransactionTable()

        strTable = "TDS_AnnualSalaryTDSTransaction_" + lblFY.Text
        ' MySQL table names use underscores where the label has hyphens, so a label "A-B" gives
        ' the suffix "A_B" there, but "A-B" on other servers.
        If blnIsMySql Then strTable = "TDS_AnnualSalaryTDSTransaction_" & lblFY.Text.Replace("-", "_")

        strSQL = "Select *  From " & strTable & " Where ID =" & lnID

        dtTable = Connect.GetTable(strSQL)

        If dtTable.Rows.Count > 0 Then

            ' Only revised returns carry an updation mode, so the combo is left untouched for
            ' originals.
            If lblReturnType.Text = "Revised" Then
                cboUpdationMode.Text = dtTable.Rows(0).Item("UpdationMode").ToString
            End If


            sprEntry_Sheet1.Cells(0, 1).Text = dtTable.Rows(0).Item("EmployeeName").ToString
            strCategory = dtTable.Rows(0).Item("Category").ToString
            ' Stored one-letter codes are expanded to the same display strings that
            ' GetStatusCodeForSalaryDetails returns. Any other code, including an empty one,
            ' blanks the cell.
            Select Case strCategory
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

            sprEntry_Sheet1.Cells(2, 1).Text = dtTable.Rows(0).Item("PAN").ToString
            sprEntry_Sheet1.Cells(3, 1).Text = dtTable.Rows(0).Item("Designation").ToString
            sprEntry_Sheet1.Cells(4, 1).Text = dtTable.Rows(0).Item("PeriodFrom").ToString
            sprEntry_Sheet1.Cells(5, 1).Text = dtTable.Rows(0).Item("PeriodTo").ToString
            ' A null column turns into an empty string through ToString, and Val gives 0 for it,
            ' so missing amounts show as zero rather than raising.
            sprEntry_Sheet1.Cells(6, 1).Value = Val(dtTable.Rows(0).Item("SalaryAndAllow").ToString)
            sprEntry_Sheet1.Cells(7, 1).Value = Val(dtTable.Rows(0).Item("Perquisites").ToString)
            sprEntry_Sheet1.Cells(8, 1).Value = Val(dtTable.Rows(0).Item("ProfitInLieu").ToString)
            sprEntry_Sheet1.Cells(9, 1).Value = Val(dtTable.Rows(0).Item("Allow10").ToString)
            sprEntry_Sheet1.Cells(10, 1).Value = Val(dtTable.Rows(0).Item("CurrEmplrTaxableAmt").ToString)
            sprEntry_Sheet1.Cells(11, 1).Value = Val(dtTable.Rows(0).Item("PrevEmplrTaxableAmt").ToString)

            sprEntry_Sheet1.Cells(0, 3).Value = Val(dtTable.Rows(0).Item("TotalSalaryIncome").ToString)
            sprEntry_Sheet1.Cells(1, 3).Value = Val(dtTable.Rows(0).Item("StandDeduction16ia").ToString)
            sprEntry_Sheet1.Cells(2, 3).Value = Val(dtTable.Rows(0).Item("EntertainmentTax").ToString)
            sprEntry_Sheet1.Cells(3, 3).Value = Val(dtTable.Rows(0).Item("ProfTax").ToString)
            sprEntry_Sheet1.Cells(4, 3).Value = Val(dtTable.Rows(0).Item("OtherIncome").ToString)
            sprEntry_Sheet1.Cells(5, 3).Value = Val(dtTable.Rows(0).Item("GrossTotalIncome").ToString)
            sprEntry_Sheet1.Cells(6, 3).Value = Val(dtTable.Rows(0).Item("Ded80CCE").ToString)
            sprEntry_Sheet1.Cells(7, 3).Value = Val(dtTable.Rows(0).Item("DedChapVIA").ToString)
            sprEntry_Sheet1.Cells(8, 3).Value = Val(dtTable.Rows(0).Item("TotalTaxableIncome").ToString)
            sprEntry_Sheet1.Cells(9, 3).Value = Val(dtTable.Rows(0).Item("TaxOnIncome").ToString)
            sprEntry_Sheet1.Cells(10, 3).Value = Val(dtTable.Rows(0).Item("Rebate87A").ToString)
            sprEntry_Sheet1.Cells(11, 3).Value = Val(dtTable.Rows(0).Item("TaxAfterRebate").ToString)

            sprEntry_Sheet1.Cells(0, 5).Value = Val(dtTable.Rows(0).Item("Surcharge").ToString)
            sprEntry_Sheet1.Cells(1, 5).Value = Val(dtTable.Rows(0).Item("EduCess").ToString)
            sprEntry_Sheet1.Cells(2, 5).Value = Val(dtTable.Rows(0).Item("TotalTaxPayable").ToString)
            sprEntry_Sheet1.Cells(3, 5).Value = Val(dtTable.Rows(0).Item("Relief89").ToString)
            sprEntry_Sheet1.Cells(4, 5).Value = Val(dtTable.Rows(0).Item("TaxAfterRelief").ToString)
            sprEntry_Sheet1.Cells(5, 5).Value = Val(dtTable.Rows(0).Item("TDSCurrEmployer").ToString)
            sprEntry_Sheet1.Cells(6, 5).Value = Val(dtTable.Rows(0).Item("TDSPrevEmployer").ToString)
            sprEntry_Sheet1.Cells(7, 5).Value = Val(dtTable.Rows(0).Item("TotalTDS").ToString)
            sprEntry_Sheet1.Cells(8, 5).Value = Val(dtTable.Rows(0).Item("ExcessShortfall").ToString)
            ' A positive excess or shortfall amount is highlighted in pink; zero or negative
            ' clears the highlight.
            If Val(sprEntry_Sheet1.Cells(8, 5).Value) > 0 Then
                sprEntry_Sheet1.Cells(8, 5).BackColor = Color.LightPink
            Else
                sprEntry_Sheet1.Cells(8, 5).BackColor = Color.Transparent
            End If
            sprEntry_Sheet1.Cells(9, 5).Text = dtTable.Rows(0).Item("WhetherHigherRate").ToString
            sprEntry_Sheet1.Cells(10, 5).Text = dtTable.Rows(0).Item("ID").ToString
            sprEntry_Sheet1.Cells(11, 5).Text = dtTable.Rows(0).Item("Branch").ToString

            sprEntry_Sheet1.Cells(7, 9).Text = dtTable.Rows(0).Item("PANFlag").ToString
            ' The PAN cell is coloured from the stored PAN flag: N gives pink, Y green, and empty
            ' clears it. Any other flag text leaves the previous colour in place.
            If sprEntry_Sheet1.Cells(7, 9).Text = "N" Then
                sprEntry_Sheet1.Cells(2, 1).BackColor = Color.LightPink
            ElseIf sprEntry_Sheet1.Cells(7, 9).Text = "Y" Then
                sprEntry_Sheet1.Cells(2, 1).BackColor = Color.PaleGreen
            ElseIf sprEntry_Sheet1.Cells(7, 9).Text = "" Then
                sprEntry_Sheet1.Cells(2, 1).BackColor = Color.Transparent
            End If

            sprEntry_Sheet1.Cells(8, 9).Text = dtTable.Rows(0).Item("PANCounter").ToString
            sprEntry_Sheet1.Cells(9, 9).Value = Val(dtTable.Rows(0).Item("LastGrossTotalIncome").ToString)
            ' Column 9 rows 7 to 10 hold bookkeeping values (PAN flag, counter, last gross income,
            ' salary detail record number) that ClearTransaction also resets.
            sprEntry_Sheet1.Cells(10, 9).Text = dtTable.Rows(0).Item("SalDetRecNo").ToString

            sprEntry_Sheet1.Cells(0, 7).Text = dtTable.Rows(0).Item("WhetherHRAClaim").ToString
            sprEntry_Sheet1.Cells(1, 7).Text = dtTable.Rows(0).Item("PANOfLandlord1").ToString
            sprEntry_Sheet1.Cells(2, 7).Text = dtTable.Rows(0).Item("NameOfLandlord1").ToString
            sprEntry_Sheet1.Cells(3, 7).Text = dtTable.Rows(0).Item("PANOfLandlord2").ToString
            sprEntry_Sheet1.Cells(4, 7).Text = dtTable.Rows(0).Item("NameOfLandlord2").ToString
            sprEntry_Sheet1.Cells(5, 7).Text = dtTable.Rows(0).Item("WhetherInterestPaidToLender").ToString
            sprEntry_Sheet1.Cells(6, 7).Text = dtTable.Rows(0).Item("PANOfLender1").ToString
            sprEntry_Sheet1.Cells(7, 7).Text = dtTable.Rows(0).Item("NameOfLender1").ToString
            sprEntry_Sheet1.Cells(8, 7).Text = dtTable.Rows(0).Item("PANOfLender2").ToString
            sprEntry_Sheet1.Cells(9, 7).Text = dtTable.Rows(0).Item("NameOfLender2").ToString
            sprEntry_Sheet1.Cells(10, 7).Text = dtTable.Rows(0).Item("WhetherContributionsPaidByTrusteesSuperannuationFund").ToString

            sprEntry_Sheet1.Cells(0, 9).Text = dtTable.Rows(0).Item("NameOfSuperannuationFund").ToString
            sprEntry_Sheet1.Cells(1, 9).Text = dtTable.Rows(0).Item("DateFromWhichContributed").ToString
            sprEntry_Sheet1.Cells(2, 9).Text = dtTable.Rows(0).Item("DateToWhichContributed").ToString
            sprEntry_Sheet1.Cells(3, 9).Value = Val(dtTable.Rows(0).Item("AmountOfContributionRepaid").ToString)
            sprEntry_Sheet1.Cells(4, 9).Value = Val(dtTable.Rows(0).Item("AverageRateOfDeductionOfTax").ToString)
            sprEntry_Sheet1.Cells(5, 9).Value = Val(dtTable.Rows(0).Item("AmountOfTaxDeductedOnSuperannuationFund").ToString)
            sprEntry_Sheet1.Cells(6, 9).Value = Val(dtTable.Rows(0).Item("GrossTotalIncomeIncludingContribution").ToString)

        End If

L5:
        Exit Sub
L6:
        ' On any error the message is logged and reported and the sub exits, so cells written
        ' before the failure keep their new values.
        ClsError.LogError("Error at frmAnnualSalaryComputationFY1819 : ShowTransaction ")
        ClsError.ReportErrors()
        Resume L5

    End Sub

    ''' <summary>
    ''' Recolours each list row's PAN cell (column 4) from its PAN flag (column 5) and sums column
    ''' 15, GrossTotalIncome, into txtGrossTotalIncome. Rows whose column 1 reads "Delete" are
    ''' skipped. For rows of 500000, 300000 marked Delete, and 200000, the total is 700000.
    ''' </summary>
    Private Sub CalculateTotal()

        Dim i As Integer

        txtGrossTotalIncome.Text = ""

        ' NonEmptyRowCount limits the loop to rows that hold data.
        For i = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1

            Select Case sprTransDetails_Sheet1.Cells(i, 5).Text
                Case "N"
                    sprTransDetails_Sheet1.Cells(i, 4).BackColor = Color.LightPink
                Case "Y"
                    sprTransDetails_Sheet1.Cells(i, 4).BackColor = Color.PaleGreen
                Case ""
                    sprTransDetails_Sheet1.Cells(i, 4).BackColor = Color.Transparent
            End Select

            If sprTransDetails_Sheet1.Cells(i, 1).Text <> "Delete" Then
                ' The running total is kept as text and read back through Val each time, so an
                ' empty box starts the sum at 0.
                txtGrossTotalIncome.Text = Val(txtGrossTotalIncome.Text) + Val(sprTransDetails_Sheet1.Cells(i, 15).Value)
            End If

        Next

    End Sub

    ''' <summary>
    ''' Rebuilds the list grid from the year table for the current assessee and return type,
    ''' filtered by the PAN flag and branch combos. It then binds the result, fits the column
    ''' widths, shows or hides the revised-only columns and recomputes the total.
    ''' </summary>
    Private Sub LoadAllTransaction()

        On Error GoTo L4

        Dim strFields As String
        Dim strSQL As String
        Dim strTable As String
        Dim dtTable As DataTable
        Dim i As Integer

        ' Both field lists keep every column at the same position. Original returns select ''
        ' placeholders where revised returns select UpdationMode (index 1) and SalDetRecNo (index
        ' 32), so column indexes used later (1, 4, 5, 15, 32) hold for both.
        If lblReturnType.Text = "Original" Then
            strFields = "ID,'',EmployeeName,Category,PAN,PANFlag,PeriodFrom,PeriodTo,CurrEmplrTaxableAmt,PrevEmplrTaxableAmt,TotalSalaryIncome,StandDeduction16ia,EntertainmentTax,ProfTax,OtherIncome,GrossTotalIncome,Ded80CCE,DedChapVIA,TotalTaxableIncome,TaxOnIncome,Rebate87A,TaxAfterRebate,Surcharge,EduCess,TotalTaxPayable,Relief89,TaxAfterRelief,TDSCurrEmployer,TDSPrevEmployer,TotalTDS,ExcessShortfall,WhetherHigherRate,'',WhetherHRAClaim,PANOfLandlord1,NameOfLandlord1,PANOfLandlord2,NameOfLandlord2,WhetherInterestPaidToLender,PANOfLender1,NameOfLender1,PANOfLender2,NameOfLender2,WhetherContributionsPaidByTrusteesSuperannuationFund,NameOfSuperannuationFund,DateFromWhichContributed,DateToWhichContributed,AmountOfContributionRepaid,AverageRateOfDeductionOfTax,AmountOfTaxDeductedOnSuperannuationFund,GrossTotalIncomeIncludingContribution"
        Else
            strFields = "ID,UpdationMode,EmployeeName,Category,PAN,PANFlag,PeriodFrom,PeriodTo,CurrEmplrTaxableAmt,PrevEmplrTaxableAmt,TotalSalaryIncome,StandDeduction16ia,EntertainmentTax,ProfTax,OtherIncome,GrossTotalIncome,Ded80CCE,DedChapVIA,TotalTaxableIncome,TaxOnIncome,Rebate87A,TaxAfterRebate,Surcharge,EduCess,TotalTaxPayable,Relief89,TaxAfterRelief,TDSCurrEmployer,TDSPrevEmployer,TotalTDS,ExcessShortfall,WhetherHigherRate,SalDetRecNo,WhetherHRAClaim,PANOfLandlord1,NameOfLandlord1,PANOfLandlord2,NameOfLandlord2,WhetherInterestPaidToLender,PANOfLender1,NameOfLender1,PANOfLender2,NameOfLender2,WhetherContributionsPaidByTrusteesSuperannuationFund,NameOfSuperannuationFund,DateFromWhichContributed,DateToWhichContributed,AmountOfContributionRepaid,AverageRateOfDeductionOfTax,AmountOfTaxDeductedOnSuperannuationFund,GrossTotalIncomeIncludingContribution"
        End If

        strTable = ""
        strSQL = ""

        strTable = "TDS_AnnualSalaryTDSTransaction_" + lblFY.Text
        If blnIsMySql Then strTable = "TDS_AnnualSalaryTDSTransaction_" & lblFY.Text.Replace("-", "_")

        CheckAnnualSalaryTDSTransactionTable()

        ' The grid is emptied before the query, so an error later leaves an empty list rather than
        ' stale rows.
        sprTransDetails_Sheet1.RowCount = 0

        ' "All" or empty means no PAN flag filter, "Y" or "N" filters on that value, and "Blank"
        ' matches null or empty flags. For any other flag text no statement is built here.
        Select Case cboPANFlag.Text
            Case "All", ""
                ' A branch of "" or "All" drops the branch condition. Otherwise quotes in the
                ' branch name are doubled inside the literal.
                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                    strSQL = "Select " & strFields & " From " & strTable & " Where AssesseeNo=" + lblAssesseeNo.Text + " And ReturnType='" + lblReturnType.Text + "' Order by ID "
                Else
                    strSQL = "Select " & strFields & " From " & strTable & " Where AssesseeNo=" + lblAssesseeNo.Text + " And ReturnType='" + lblReturnType.Text + "' And Branch ='" + Replace(cboBranch.Text, "'", "''") + "' Order by ID "
                End If
            Case "Y", "N"
                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                    strSQL = "Select " & strFields & " From " & strTable & " Where AssesseeNo=" + lblAssesseeNo.Text + " And ReturnType='" + lblReturnType.Text + "' And PANFlag ='" + cboPANFlag.Text + "' Order by ID "
                Else
                    strSQL = "Select " & strFields & " From " & strTable & " Where AssesseeNo=" + lblAssesseeNo.Text + " And  ReturnType='" + lblReturnType.Text + "' And PANFlag ='" + cboPANFlag.Text + "' And Branch ='" + Replace(cboBranch.Text, "'", "''") + "'  Order by ID "
                End If
            Case "Blank"
                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                    strSQL = "Select " & strFields & " From " & strTable & " Where AssesseeNo=" + lblAssesseeNo.Text + " And ReturnType='" + lblReturnType.Text + "' And ISNULL(PANFlag ,'')='' Order by ID "
                Else
                    strSQL = "Select " & strFields & " From " & strTable & " Where AssesseeNo=" + lblAssesseeNo.Text + " And ReturnType='" + lblReturnType.Text + "' And ISNULL(PANFlag ,'')='' And Branch ='" + Replace(cboBranch.Text, "'", "''") + "' Order by ID "
                End If
        End Select

        If blnIsMySql Then
            ' MySQL spells ISNULL as IFNULL: the same lists, their values as parameters.
            Dim adp As New MySql.Data.MySqlClient.MySqlDataAdapter("Select " & strFields & " From " & strTable & " Where AssesseeNo=@No And ReturnType=@Type" _
                & If(cboPANFlag.Text = "Y" Or cboPANFlag.Text = "N", " And PANFlag =@Flag", If(cboPANFlag.Text = "Blank", " And IFNULL(PANFlag ,'')=''", "")) _
                & If(cboBranch.Text = "" Or cboBranch.Text = "All", "", " And Branch =@Branch") & " Order by ID ", cnTPTDSMySql)
            ' The assessee number is passed as the numeric value of the label text through Val.
            adp.SelectCommand.Parameters.AddWithValue("@No", Val(lblAssesseeNo.Text))
            adp.SelectCommand.Parameters.AddWithValue("@Type", lblReturnType.Text)
            adp.SelectCommand.Parameters.AddWithValue("@Flag", cboPANFlag.Text)
            adp.SelectCommand.Parameters.AddWithValue("@Branch", cboBranch.Text)
            dtTable = New DataTable
            adp.Fill(dtTable)
        Else
            dtTable = Connect.GetTable(strSQL)
        End If

        ' The row count is set to match the table before binding it as the data source.
        sprTransDetails_Sheet1.RowCount = dtTable.Rows.Count
        sprTransDetails_Sheet1.DataSource = dtTable

        ' Each column is sized to its preferred width after binding, so widths follow the loaded
        ' content.
        For i = 0 To sprTransDetails_Sheet1.ColumnCount - 1
            sprTransDetails_Sheet1.Columns.Get(i).Width = sprTransDetails_Sheet1.Columns.Get(i).GetPreferredWidth()
        Next i

        ' Column 1 (updation mode) and column 32 (salary detail record number) only carry data for
        ' revised returns, so they and the updation mode combo are shown only for those.
        If lblReturnType.Text = "Original" Then
            cboUpdationMode.Visible = False
            sprTransDetails_Sheet1.Columns.Get(1).Visible = False
            sprTransDetails_Sheet1.Columns.Get(32).Visible = False
        Else
            cboUpdationMode.Visible = True
            sprTransDetails_Sheet1.Columns.Get(1).Visible = True
            sprTransDetails_Sheet1.Columns.Get(32).Visible = True
        End If

        ' Colours and the gross total are recomputed only after the grid has been bound.
        CalculateTotal()
L3:
        Exit Sub
L4:
        ClsError.LogError("Error at frmAnnualSalaryComputationFY1819 : LoadAllTransaction ")
        ClsError.ReportErrors()
        Resume L3

    End Sub

    ''' <summary>
    ''' Prepares sprEntry for a new record by blanking the input cells. It leaves untouched the
    ''' period cells (rows 4 and 5 of column 1), cell (10,1), the total and derived cells at (0,3),
    ''' (8,3), (11,3), (2,5), (4,5), (7,5) and (8,5), and every back colour.
    ''' </summary>
    Private Sub ClearTransaction()

        sprEntry_Sheet1.Cells(0, 1).Text = ""
        sprEntry_Sheet1.Cells(1, 1).Text = ""
        sprEntry_Sheet1.Cells(2, 1).Text = ""
        sprEntry_Sheet1.Cells(3, 1).Text = ""
        sprEntry_Sheet1.Cells(6, 1).Text = ""
        sprEntry_Sheet1.Cells(7, 1).Text = ""
        sprEntry_Sheet1.Cells(8, 1).Text = ""
        sprEntry_Sheet1.Cells(9, 1).Text = ""
        sprEntry_Sheet1.Cells(11, 1).Text = ""

        sprEntry_Sheet1.Cells(1, 3).Text = ""
        sprEntry_Sheet1.Cells(2, 3).Text = ""
        sprEntry_Sheet1.Cells(3, 3).Text = ""
        sprEntry_Sheet1.Cells(4, 3).Text = ""
        sprEntry_Sheet1.Cells(5, 3).Text = ""
        sprEntry_Sheet1.Cells(6, 3).Text = ""
        sprEntry_Sheet1.Cells(7, 3).Text = ""
        sprEntry_Sheet1.Cells(9, 3).Text = ""
        sprEntry_Sheet1.Cells(10, 3).Text = ""


        sprEntry_Sheet1.Cells(0, 5).Text = ""
        sprEntry_Sheet1.Cells(1, 5).Text = ""
        sprEntry_Sheet1.Cells(3, 5).Text = ""
        sprEntry_Sheet1.Cells(5, 5).Text = ""
        sprEntry_Sheet1.Cells(6, 5).Text = ""
        ' The higher rate field is reset to "No" rather than blank.
        sprEntry_Sheet1.Cells(9, 5).Text = "No"
        ' Blanking the ID cell leaves no record ID in the entry grid.
        sprEntry_Sheet1.Cells(10, 5).Text = ""
        ' The branch cell takes the branch filter, unless the filter is "All", in which case the
        ' previous branch value stays.
        If cboBranch.Text <> "All" Then
            sprEntry_Sheet1.Cells(11, 5).Text = cboBranch.Text
        End If

        sprEntry_Sheet1.Cells(7, 9).Text = ""
        sprEntry_Sheet1.Cells(8, 9).Text = ""
        sprEntry_Sheet1.Cells(9, 9).Text = ""
        sprEntry_Sheet1.Cells(10, 9).Text = ""

        sprEntry_Sheet1.Cells(0, 7).Text = ""
        sprEntry_Sheet1.Cells(1, 7).Text = ""
        sprEntry_Sheet1.Cells(2, 7).Text = ""
        sprEntry_Sheet1.Cells(3, 7).Text = ""
        sprEntry_Sheet1.Cells(4, 7).Text = ""
        sprEntry_Sheet1.Cells(5, 7).Text = ""
        sprEntry_Sheet1.Cells(6, 7).Text = ""
        sprEntry_Sheet1.Cells(7, 7).Text = ""
        sprEntry_Sheet1.Cells(8, 7).Text = ""
        sprEntry_Sheet1.Cells(9, 7).Text = ""
        sprEntry_Sheet1.Cells(10, 7).Text = ""

        sprEntry_Sheet1.Cells(0, 9).Text = ""
        sprEntry_Sheet1.Cells(1, 9).Text = ""
        sprEntry_Sheet1.Cells(2, 9).Text = ""
        sprEntry_Sheet1.Cells(3, 9).Text = ""
        sprEntry_Sheet1.Cells(4, 9).Text = ""
        sprEntry_Sheet1.Cells(5, 9).Text = ""
        sprEntry_Sheet1.Cells(6, 9).Text = ""

    End Sub

    Private Sub cboBranch_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboBranch.SelectedIndexChanged

        ' blnFormLoad suppresses the reload while the form is still setting up its combos.
        If blnFormLoad = True Then
            Exit Sub
        End If

        Call LoadAllTransaction()

    End Sub

    Private Sub sprTransDetails_CellClick(ByVal eventSender As System.Object, ByVal eventArgs As FarPoint.Win.Spread.CellClickEventArgs) Handles sprTransDetails.CellClick

        ' Column 0 holds the record ID. A positive ID shows that record; an empty or zero ID
        ' clears the entry grid instead.
        If sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 0).Value > 0 Then
            ' The flag is raised before ShowTransaction and lowered after it, so combo events
            ' fired by filling sprEntry are ignored. ShowTransaction handles its own errors, so
            ' the flag is lowered even when loading fails.
            blnShowTransaction = True
            Call ShowTransaction(Val(sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 0).Value))
            blnShowTransaction = False
        Else
            Call ClearTransaction()
        End If


    End Sub

    Private Sub sprTransDetails_SelectionChanged(ByVal eventSender As System.Object, ByVal eventArgs As FarPoint.Win.Spread.SelectionChangedEventArgs) Handles sprTransDetails.SelectionChanged

        ' Uses the same ID test and flag handling as the cell click handler, so keyboard or
        ' programmatic selection changes also refresh the entry grid.
        If sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 0).Value > 0 Then
            blnShowTransaction = True
            Call ShowTransaction(Val(sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 0).Value))
            blnShowTransaction = False
        Else
            Call ClearTransaction()
        End If

    End Sub

    ''' <summary>
    ''' Moves the active cell after a combo in sprEntry closes, skipping fields that a "not Y"
    ''' answer makes irrelevant. After the last yes/no answer it opens the save panel. It does
    ''' nothing while a record is being shown.
    ''' </summary>
    Private Sub sprEntry_ComboCloseUp(ByVal eventSender As System.Object, ByVal eventArgs As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprEntry.ComboCloseUp

        On Error GoTo L1

        If blnShowTransaction = True Then
            Exit Sub
        End If

        Select Case eventArgs.Column
            Case 1
                Select Case eventArgs.Row
                    ' After the name or category combo in column 1 closes, the cursor moves down
                    ' one row and the tax computation is rerun through SalaryTaxCalculation.
                    Case 0, 1
                        sprEntry_Sheet1.SetActiveCell(eventArgs.Row + 1, eventArgs.Column)

                        Call SalaryTaxCalculation()
                End Select

            Case 5
                Select Case eventArgs.Row
                    ' From the higher rate combo at row 9 the cursor jumps to row 11, the branch,
                    ' passing over row 10, which holds the ID.
                    Case 9
                        sprEntry_Sheet1.SetActiveCell(11, eventArgs.Column)
                End Select
            Case 7
                Select Case eventArgs.Row
                    Case 0
                        ' An HRA claim of "Y" moves on to the landlord fields in rows 1 to 4. Any
                        ' other answer skips to the lender question in row 5.
                        If sprEntry_Sheet1.Cells(0, 7).Text = "Y" Then
                            sprEntry_Sheet1.SetActiveCell(eventArgs.Row + 1, eventArgs.Column)
                        Else
                            sprEntry_Sheet1.SetActiveCell(5, eventArgs.Column)
                        End If
                    Case 5
                        ' Lender interest of "Y" moves on to the lender fields in rows 6 to 9.
                        ' Otherwise the cursor goes straight to the superannuation question in row
                        ' 10.
                        If sprEntry_Sheet1.Cells(5, 7).Text = "Y" Then
                            sprEntry_Sheet1.SetActiveCell(eventArgs.Row + 1, eventArgs.Column)
                        Else
                            sprEntry_Sheet1.SetActiveCell(10, eventArgs.Column)
                        End If
                    Case 1, 3, 6, 8
                        sprEntry_Sheet1.SetActiveCell(eventArgs.Row + 1, eventArgs.Column)
                    Case 10
                        ' A superannuation answer of "Y" moves to the fund details starting at
                        ' column 9 row 0. Otherwise entry is finished and the save panel is shown.
                        If sprEntry_Sheet1.Cells(10, 7).Text = "Y" Then
                            sprEntry_Sheet1.SetActiveCell(0, 9)
                        Else
                            grpSaveTransaction.Visible = True
                            grpSaveTransaction.Left = 333
                            grpSaveTransaction.Top = 80
                            grpSaveTransaction.Width = 240
                            grpSaveTransaction.Height = 90
                            grpSaveTransaction.BringToFront()
                            ' sprEntry is disabled while the save panel is open, so focus stays on
                            ' the panel and txtSave, which is cleared before it gets focus.
                            sprEntry.Enabled = False

                            txtSave.Text = ""

                            grpSaveTransaction.Focus()
                            txtSave.Focus()
                        End If
                End Select


        End Select

L0:

        Exit Sub

L1:
        ' Errors are shown in a message box and the handler exits without moving the cursor.
        MsgBox("Error at frmAnnualSalaryComputationFY1819 : sprEntry_ComboCloseUp " + vbNewLine + Err.Description, MsgBoxStyle.Information)
        Resume L0

    End Sub


    ''' <summary>
    ''' Returns the category display string for a date of birth and sex. Age is judged against a
    ''' cutoff date built from "01/04/" and the last four characters of lblFY. Sex is compared to
    ''' "FEMALE" without regard to case, and any other value, empty included, counts as "G-Other".
    ''' </summary>
    Private Function GetStatusCodeForSalaryDetails(ByVal strDOB As String, ByVal strSex As String) As String

        On Error GoTo L1

        Dim dDOB As Date

        ' Without a readable date of birth, only sex decides between "W-Women" and "G-Other".
        If IsDate(strDOB) = False Then
            If UCase(strSex) = "FEMALE" Then
                GetStatusCodeForSalaryDetails = "W-Women"
            Else
                GetStatusCodeForSalaryDetails = "G-Other"
            End If
        Else
            ' The date is written out in day/month/year form and parsed again, which leaves a date
            ' with no time part for the comparisons below.
            dDOB = CDate(CDate(strDOB).ToString("dd/MM/yyyy"))
            ' The comparison uses <=, so a birth date exactly 80 years before the cutoff counts as
            ' super senior. If a label ends in 2019, a birth date on the cutoff day of 1939 gives
            ' "O-Super Senior Citizen", and one a day later falls through to the 60-year test.
            If dDOB <= DateAdd(DateInterval.Year, -80, CDate("01/04/" & Strings.Right(lblFY.Text, 4))) Then
                GetStatusCodeForSalaryDetails = "O-Super Senior Citizen"
            ElseIf dDOB <= DateAdd(DateInterval.Year, -60, CDate("01/04/" & Strings.Right(lblFY.Text, 4))) Then
                GetStatusCodeForSalaryDetails = "S-Senior Citizon"
            Else
                If UCase(strSex) = "FEMALE" Then
                    GetStatusCodeForSalaryDetails = "W-Women"
                Else
                    GetStatusCodeForSalaryDetails = "G-Other"
                End If
            End If
        End If

L0:
        Exit Function

L1:

        ' On error a message is shown and the function exits with its return value never set, so
        ' the caller receives Nothing.
        MsgBox("Error at frmAnnualSalaryComputationFY1819 : GetStatusCodeForSalaryDetails " + vbNewLine + Err.Description, MsgBoxStyle.Information)
        Resume L0

    End Function


End Class
