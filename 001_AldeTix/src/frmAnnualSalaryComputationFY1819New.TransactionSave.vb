' Checks the entry sheet and then saves one annual salary TDS record into a table chosen by tax
' year, either editing the matching row or inserting a new one. SaveTransaction stops at the first
' blank required cell and moves the cursor to it. Otherwise it looks up the record by the ID in
' cell (11,9) through GetTable, copies the sheet cells and some form controls into that row, and
' passes the same SELECT and table to UpdateDataSet. It relies on form-level state (blnIsMySql,
' strTaxYear, strSec) and on lblAssesseeNo, lblReturnType, cboBranch and cboUpdationMode. After
' saving, it calls ClearTransaction.
Imports System.Net.Mail
Imports System.Windows.Forms
Imports System.Data.OleDb
Partial Public Class frmAnnualSalaryComputationFY1819New
    Inherits System.Windows.Forms.Form

#Region "Variable Declaration"

#End Region

    ''' <summary>
    ''' The required cells are checked in a fixed order: name (0,1), category (1,1), period from
    ''' (4,1), period to (5,1). Only the first blank one is reported, and nothing is read or written
    ''' until all four hold text.
    ''' </summary>
    Private Sub SaveTransaction()
        If sprEntry_Sheet1.Cells(0, 1).Text = "" Then
            MsgBox("Please check whether you have Selected Name of Deductee or Not before Saving the Transaction", MsgBoxStyle.Information)
            sprEntry.Focus()
            sprEntry_Sheet1.SetActiveCell(0, 1)
        ElseIf sprEntry_Sheet1.Cells(1, 1).Text = "" Then
            MsgBox("Employee Category not selected", MsgBoxStyle.Information)
            sprEntry.Focus()
            sprEntry_Sheet1.SetActiveCell(1, 1)
        ElseIf sprEntry_Sheet1.Cells(4, 1).Text = "" Then
            MsgBox("Period From not given", MsgBoxStyle.Information)
            sprEntry.Focus()
            sprEntry_Sheet1.SetActiveCell(4, 1)
        ElseIf sprEntry_Sheet1.Cells(5, 1).Text = "" Then
            MsgBox("Period To not given", MsgBoxStyle.Information)
            sprEntry.Focus()
            sprEntry_Sheet1.SetActiveCell(5, 1)
        Else
            Dim strSQL As String, strSQLTableName As String
            Dim intID As Long = 0
            Dim dt As DataTable
            Dim NewRow As DataRow

            ' Val turns a blank or non-numeric cell into 0, so an entry with no stored ID queries
            ' ID = 0; if that finds no row, the save becomes an insert.
            intID = Val(sprEntry_Sheet1.Cells(11, 9).Value)
            ' Non-MySQL names are quoted with brackets and MySQL names with backticks; the
            ' strTaxYear suffix gives each tax year its own table, e.g. "2018" gives
            ' [TDS_AnnualSalaryTDSTransactionNew_2018].
            If blnIsMySql = False Then
                strSQLTableName = "[TDS_AnnualSalaryTDSTransactionNew_" & strTaxYear & "]"
            Else
                strSQLTableName = "`TDS_AnnualSalaryTDSTransactionNew_" & strTaxYear & "`"
            End If

            strSQL = "Select * From " & strSQLTableName & " Where ID =" & intID

            ' dt takes its columns from the table even when no row matches, so NewRow below has
            ' every field name it needs.
            dt = GetTable(strSQL)

            ' An empty result means a new row is built from dt's schema; otherwise the first row
            ' found is edited in place.
            If dt.Rows.Count = 0 Then
                NewRow = dt.NewRow
            Else
                NewRow = dt.Rows(0)
            End If
            NewRow("AssesseeNo") = Val(lblAssesseeNo.Text)
            NewRow("ReturnType") = lblReturnType.Text
            NewRow("EmployeeName") = ReplaceSpecialCharacter(sprEntry_Sheet1.Cells(0, 1).Text)
            ' Only the first character of the category text is stored, but the full text is
            ' searched for "194P" to decide whether strSec goes into Section94P or an empty string
            ' does.
            NewRow("Category") = Strings.Left(sprEntry_Sheet1.Cells(1, 1).Text, 1)

            If sprEntry_Sheet1.Cells(1, 1).Text.Contains("194P") Then
                NewRow("Section94P") = strSec
            Else
                NewRow("Section94P") = ""
            End If

            NewRow("PAN") = sprEntry_Sheet1.Cells(2, 1).Text
            NewRow("Designation") = sprEntry_Sheet1.Cells(3, 1).Text
            NewRow("PeriodFrom") = sprEntry_Sheet1.Cells(4, 1).Text
            NewRow("PeriodTo") = sprEntry_Sheet1.Cells(5, 1).Text

            ' Amounts go through Val, so blank cells store 0 instead of raising an error; Val
            ' stops at the first character it cannot parse, e.g. "1,200" stores 1.
            NewRow("SalaryAndAllow") = Val(sprEntry_Sheet1.Cells(6, 1).Value)
            NewRow("Perquisites") = Val(sprEntry_Sheet1.Cells(7, 1).Value)
            NewRow("ProfitInLieu") = Val(sprEntry_Sheet1.Cells(8, 1).Value)
            NewRow("CurrEmplrTaxableAmt") = Val(sprEntry_Sheet1.Cells(9, 1).Value)
            NewRow("PrevEmplrTaxableAmt") = Val(sprEntry_Sheet1.Cells(10, 1).Value)
            NewRow("TotalSalary") = Val(sprEntry_Sheet1.Cells(11, 1).Value)
            NewRow("TravelConcession10Of5") = Val(sprEntry_Sheet1.Cells(12, 1).Value)
            NewRow("Gratuity10of10") = Val(sprEntry_Sheet1.Cells(13, 1).Value)
            NewRow("CommutedPension10of10A") = Val(sprEntry_Sheet1.Cells(14, 1).Value)
            NewRow("LeaveEncashment10Of10AA") = Val(sprEntry_Sheet1.Cells(15, 1).Value)
            NewRow("OtherSplAllow10of14") = Val(sprEntry_Sheet1.Cells(16, 1).Value)

            ' Column 3 of the sheet holds the exemptions, income totals, deductions and
            ' tax-on-income figures, read top to bottom.
            NewRow("HRA10of13A") = Val(sprEntry_Sheet1.Cells(0, 3).Value)
            NewRow("OtherSection10Exempt") = Val(sprEntry_Sheet1.Cells(1, 3).Value)
            NewRow("Allow10") = Val(sprEntry_Sheet1.Cells(2, 3).Value)
            NewRow("StandDeduction16ia") = Val(sprEntry_Sheet1.Cells(3, 3).Value)
            NewRow("EntertainmentTax") = Val(sprEntry_Sheet1.Cells(4, 3).Value)
            NewRow("ProfTax") = Val(sprEntry_Sheet1.Cells(5, 3).Value)
            NewRow("TotalSalaryIncome") = Val(sprEntry_Sheet1.Cells(6, 3).Value)
            NewRow("HPIncome") = Val(sprEntry_Sheet1.Cells(7, 3).Value)
            NewRow("OtherIncome") = Val(sprEntry_Sheet1.Cells(8, 3).Value)
            NewRow("GrossTotalIncome") = Val(sprEntry_Sheet1.Cells(9, 3).Value)
            NewRow("Ded80CCE") = Val(sprEntry_Sheet1.Cells(10, 3).Value)
            NewRow("OtherDedChapVIA") = Val(sprEntry_Sheet1.Cells(11, 3).Value)
            NewRow("TotalChapVIADeduction") = Val(sprEntry_Sheet1.Cells(12, 3).Value)
            NewRow("TotalTaxableIncome") = Val(sprEntry_Sheet1.Cells(13, 3).Value)
            NewRow("TaxOnIncome") = Val(sprEntry_Sheet1.Cells(14, 3).Value)
            NewRow("Rebate87A") = Val(sprEntry_Sheet1.Cells(15, 3).Value)


            ' Column 5 holds the surcharge, cess, relief, TDS totals and the first three landlord
            ' entries; the text fields are trimmed, while the WhetherHigherRate text is stored as
            ' typed.
            NewRow("Surcharge") = Val(sprEntry_Sheet1.Cells(0, 5).Value)
            NewRow("EduCess") = Val(sprEntry_Sheet1.Cells(1, 5).Value)
            NewRow("Relief89") = Val(sprEntry_Sheet1.Cells(2, 5).Value)
            NewRow("TotalTaxPayable") = Val(sprEntry_Sheet1.Cells(3, 5).Value)
            NewRow("TDSCurrEmployer") = Val(sprEntry_Sheet1.Cells(4, 5).Value)
            NewRow("TDSPrevEmployer") = Val(sprEntry_Sheet1.Cells(5, 5).Value)
            NewRow("TotalTDS") = Val(sprEntry_Sheet1.Cells(6, 5).Value)
            NewRow("ExcessShortfall") = Val(sprEntry_Sheet1.Cells(7, 5).Value)
            NewRow("WhetherHigherRate") = sprEntry_Sheet1.Cells(8, 5).Text
            NewRow("WhetherHRAClaim") = sprEntry_Sheet1.Cells(9, 5).Text.Trim
            NewRow("PANOfLandlord1") = sprEntry_Sheet1.Cells(10, 5).Text.Trim
            NewRow("NameOfLandlord1") = sprEntry_Sheet1.Cells(11, 5).Text.Trim
            NewRow("PANOfLandlord2") = sprEntry_Sheet1.Cells(12, 5).Text.Trim
            NewRow("NameOfLandlord2") = sprEntry_Sheet1.Cells(13, 5).Text.Trim
            NewRow("PANOfLandlord3") = sprEntry_Sheet1.Cells(14, 5).Text.Trim
            NewRow("NameOfLandlord3") = sprEntry_Sheet1.Cells(15, 5).Text.Trim

            ' Column 7 continues with the fourth landlord, the lender entries and the
            ' superannuation flag.
            NewRow("PANOfLandlord4") = sprEntry_Sheet1.Cells(0, 7).Text.Trim
            NewRow("NameOfLandlord4") = sprEntry_Sheet1.Cells(1, 7).Text.Trim
            NewRow("WhetherInterestPaidToLender") = sprEntry_Sheet1.Cells(2, 7).Text.Trim
            NewRow("PANOfLender1") = sprEntry_Sheet1.Cells(3, 7).Text.Trim
            NewRow("NameOfLender1") = sprEntry_Sheet1.Cells(4, 7).Text.Trim
            NewRow("PANOfLender2") = sprEntry_Sheet1.Cells(5, 7).Text.Trim
            NewRow("NameOfLender2") = sprEntry_Sheet1.Cells(6, 7).Text.Trim
            NewRow("PANOfLender3") = sprEntry_Sheet1.Cells(7, 7).Text.Trim
            NewRow("NameOfLender3") = sprEntry_Sheet1.Cells(8, 7).Text.Trim
            NewRow("PANOfLender4") = sprEntry_Sheet1.Cells(9, 7).Text.Trim
            NewRow("NameOfLender4") = sprEntry_Sheet1.Cells(10, 7).Text.Trim
            NewRow("WhetherContributionsPaidByTrusteesSuperannuationFund") = sprEntry_Sheet1.Cells(11, 7).Text.Trim
            ' Only a cell value equal to True stores "Y"; any other value stores "N".
            NewRow("OptedNewRegime") = IIf(sprEntry_Sheet1.Cells(14, 7).Value = True, "Y", "N")
            ' Column 9 holds the superannuation details followed by bookkeeping cells, including
            ' the ID read earlier from (11,9).
            NewRow("NameOfSuperannuationFund") = sprEntry_Sheet1.Cells(0, 9).Text.Trim
            NewRow("DateFromWhichContributed") = sprEntry_Sheet1.Cells(1, 9).Text.Trim
            NewRow("DateToWhichContributed") = sprEntry_Sheet1.Cells(2, 9).Text.Trim
            NewRow("AmountOfContributionRepaid") = Val(sprEntry_Sheet1.Cells(3, 9).Value)
            NewRow("AverageRateOfDeductionOfTax") = Val(sprEntry_Sheet1.Cells(4, 9).Value)
            NewRow("AmountOfTaxDeductedOnSuperannuationFund") = Val(sprEntry_Sheet1.Cells(5, 9).Value)
            NewRow("GrossTotalIncomeIncludingContribution") = Val(sprEntry_Sheet1.Cells(6, 9).Value)
            NewRow("PANFlag") = sprEntry_Sheet1.Cells(7, 9).Text
            NewRow("PANCounter") = sprEntry_Sheet1.Cells(8, 9).Text
            ' OtherTDSTCS is read from (16,5), the only column 5 cell below the landlord block.
            NewRow("OtherTDSTCS") = Val(sprEntry_Sheet1.Cells(16, 5).Value)

            ' These two fields are written only for revised returns; for other return types an
            ' edited row keeps its earlier values and a new row keeps the column defaults.
            If lblReturnType.Text = "Revised" Then
                NewRow("UpdationMode") = cboUpdationMode.Text
                NewRow("LastGrossTotalIncome") = Val(sprEntry_Sheet1.Cells(9, 9).Value)
            End If

            NewRow("SalDetRecNo") = Val(sprEntry_Sheet1.Cells(10, 9).Value)

            ' With the branch filter at "All", the branch comes from cell (12,9); otherwise the
            ' selected branch overrides whatever the sheet holds.
            If cboBranch.Text = "All" Then
                NewRow("Branch") = sprEntry_Sheet1.Cells(12, 9).Text
            Else
                NewRow("Branch") = cboBranch.Text
            End If
            ' A fetched row already belongs to dt, so only a newly built row is added; adding it
            ' twice would fail.
            If dt.Rows.Count = 0 Then
                dt.Rows.Add(NewRow)
            End If
            ' UpdateDataSet receives the SELECT that loaded dt together with the changed table.
            UpdateDataSet(strSQL, dt)

            ' The sheet is cleared only on this save path; an entry that fails the checks above
            ' keeps its contents for correction.
            ClearTransaction()
        End If

    End Sub

End Class
