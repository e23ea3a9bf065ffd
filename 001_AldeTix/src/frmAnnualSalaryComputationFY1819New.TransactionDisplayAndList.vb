' Lists the annual salary TDS transactions of one assessee and return type, and shows any one of
' them in an entry sheet. The rows come from a table named per tax year, into the sprTransDetails
' grid. LoadAllTransaction builds and runs the query, filtered by PAN flag and branch, binds the
' result, then calls CalculateTotal to colour PAN cells and sum gross total income. A click in the
' grid passes that row's ID to ShowTransaction, which copies the stored fields into fixed cells of
' sprEntry, or calls ClearTransaction when there is no ID. Both the list and the single-row view
' depend on strTaxYear, blnIsMySql and lblReturnType, and both call
' CheckAnnualSalaryTDSTransactionTable before reading the table.
Imports FarPoint.Win.Spread.InputMap
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Drawing.Font
Imports FarPoint.Win
Imports iTextSharp.text
Imports iTextSharp.text.pdf

Imports System.Data.OleDb
Imports System.Text
Imports System.Text.RegularExpressions ' For Regular Expression
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports AldeTix.clsExcelOperations
Imports TPITTDSTools
Imports Newtonsoft.Json
Imports Microsoft.Web.WebView2.WinForms
Imports RestSharp
Imports System.Web.Script.Serialization


Partial Public Class frmAnnualSalaryComputationFY1819New
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the row whose ID is lnID and writes each field into a fixed cell of sprEntry, in
    ''' columns 1, 3, 5, 7 and 9. Numeric fields go through Val, so a null or empty value shows as
    ''' 0. If no row matches, the sheet keeps whatever it held before.
    ''' </summary>
    Private Sub ShowTransaction(ByVal lnID As Long)

        ' Run before the query, the same as in LoadAllTransaction, so the table check always comes
        ' before the table is read.
        CheckAnnualSalaryTDSTransactionTable("")

        Dim StrSql As String = ""
        Dim strTable As String = ""

        ' The table name is suffixed with strTaxYear as it stands. SQL Server names are quoted
        ' with square brackets and MySQL names with backticks.
        If blnIsMySql = False Then
            strTable = "[TDS_AnnualSalaryTDSTransactionNew_" & strTaxYear & "]"
        Else
            strTable = "`TDS_AnnualSalaryTDSTransactionNew_" & strTaxYear & "`"
        End If

        ' lnID is a Long, so it is added unquoted.
        StrSql = "Select *  From " & strTable & " Where ID =" & lnID

        Dim dtTable As DataTable = GetTable(StrSql)

        If dtTable.Rows.Count > 0 Then
            ' UpdationMode is only shown for revised returns. For original returns the list query
            ' selects '' in its place.
            If lblReturnType.Text = "Revised" Then
                cboUpdationMode.Text = dtTable.Rows(0)("UpdationMode").ToString()
            End If
            sprEntry_Sheet1.Cells(0, 1).Text = dtTable.Rows(0)("EmployeeName").ToString()
            ' Maps the one-letter category code to its display text. Any other code, or an empty
            ' one, leaves the cell blank.
            Select Case dtTable.Rows(0)("Category").ToString()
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
            ' This is a plain string comparison, which orders year labels of the same "YYYY-YYYY"
            ' shape by year. For example, "2022-2023" passes and "2020-2021" does not. For those
            ' years, a Section94P of O94P or S94P replaces the category text chosen above, any
            ' other value keeps it, and SetSec194P is called in every case.
            If lblFY.Text >= "2021-2022" Then
                If dtTable.Rows(0)("Section94P").ToString() = "O94P" Then
                    sprEntry_Sheet1.Cells(1, 1).Text = "O-Super Senior Citizen(194P)"
                ElseIf dtTable.Rows(0)("Section94P").ToString() = "S94P" Then
                    sprEntry_Sheet1.Cells(1, 1).Text = "S-Senior Citizon(194P)"
                End If
                SetSec194P()
            End If
            sprEntry_Sheet1.Cells(2, 1).Text = dtTable.Rows(0)("PAN").ToString()
            sprEntry_Sheet1.Cells(3, 1).Text = dtTable.Rows(0)("Designation").ToString()
            sprEntry_Sheet1.Cells(4, 1).Text = dtTable.Rows(0)("PeriodFrom").ToString()
            sprEntry_Sheet1.Cells(5, 1).Text = dtTable.Rows(0)("PeriodTo").ToString()
            ' Val reads only the leading numeric part of the text, and empty text gives 0.
            sprEntry_Sheet1.Cells(6, 1).Value = Val(dtTable.Rows(0)("SalaryAndAllow").ToString())
            sprEntry_Sheet1.Cells(7, 1).Value = Val(dtTable.Rows(0)("Perquisites").ToString())
            sprEntry_Sheet1.Cells(8, 1).Value = Val(dtTable.Rows(0)("ProfitInLieu").ToString())
            sprEntry_Sheet1.Cells(9, 1).Value = Val(dtTable.Rows(0)("CurrEmplrTaxableAmt").ToString())
            sprEntry_Sheet1.Cells(10, 1).Value = Val(dtTable.Rows(0)("PrevEmplrTaxableAmt").ToString())
            sprEntry_Sheet1.Cells(11, 1).Value = Val(dtTable.Rows(0)("TotalSalary").ToString())

            sprEntry_Sheet1.Cells(12, 1).Value = Val(dtTable.Rows(0)("TravelConcession10Of5").ToString())
            sprEntry_Sheet1.Cells(13, 1).Value = Val(dtTable.Rows(0)("Gratuity10of10").ToString())
            sprEntry_Sheet1.Cells(14, 1).Value = Val(dtTable.Rows(0)("CommutedPension10of10A").ToString())
            sprEntry_Sheet1.Cells(15, 1).Value = Val(dtTable.Rows(0)("LeaveEncashment10Of10AA").ToString())
            sprEntry_Sheet1.Cells(16, 1).Value = Val(dtTable.Rows(0)("OtherSplAllow10of14").ToString())

            sprEntry_Sheet1.Cells(0, 3).Value = Val(dtTable.Rows(0)("HRA10of13A").ToString())
            sprEntry_Sheet1.Cells(1, 3).Value = Val(dtTable.Rows(0)("OtherSection10Exempt").ToString())
            sprEntry_Sheet1.Cells(2, 3).Value = Val(dtTable.Rows(0)("Allow10").ToString())

            sprEntry_Sheet1.Cells(3, 3).Value = Val(dtTable.Rows(0)("StandDeduction16ia").ToString())
            sprEntry_Sheet1.Cells(4, 3).Value = Val(dtTable.Rows(0)("EntertainmentTax").ToString())
            sprEntry_Sheet1.Cells(5, 3).Value = Val(dtTable.Rows(0)("ProfTax").ToString())

            sprEntry_Sheet1.Cells(6, 3).Value = Val(dtTable.Rows(0)("TotalSalaryIncome").ToString())
            sprEntry_Sheet1.Cells(7, 3).Value = Val(dtTable.Rows(0)("HPIncome").ToString())
            sprEntry_Sheet1.Cells(8, 3).Value = Val(dtTable.Rows(0)("OtherIncome").ToString())
            sprEntry_Sheet1.Cells(9, 3).Value = Val(dtTable.Rows(0)("GrossTotalIncome").ToString())
            sprEntry_Sheet1.Cells(10, 3).Value = Val(dtTable.Rows(0)("Ded80CCE").ToString())
            sprEntry_Sheet1.Cells(11, 3).Value = Val(dtTable.Rows(0)("OtherDedChapVIA").ToString())
            sprEntry_Sheet1.Cells(12, 3).Value = Val(dtTable.Rows(0)("TotalChapVIADeduction").ToString())
            sprEntry_Sheet1.Cells(13, 3).Value = Val(dtTable.Rows(0)("TotalTaxableIncome").ToString())
            sprEntry_Sheet1.Cells(14, 3).Value = Val(dtTable.Rows(0)("TaxOnIncome").ToString())
            sprEntry_Sheet1.Cells(15, 3).Value = Val(dtTable.Rows(0)("Rebate87A").ToString())


            sprEntry_Sheet1.Cells(0, 5).Value = Val(dtTable.Rows(0)("Surcharge").ToString())
            sprEntry_Sheet1.Cells(1, 5).Value = Val(dtTable.Rows(0)("EduCess").ToString())
            sprEntry_Sheet1.Cells(2, 5).Value = Val(dtTable.Rows(0)("Relief89").ToString())
            sprEntry_Sheet1.Cells(3, 5).Value = Val(dtTable.Rows(0)("TotalTaxPayable").ToString())
            sprEntry_Sheet1.Cells(4, 5).Value = Val(dtTable.Rows(0)("TDSCurrEmployer").ToString())
            sprEntry_Sheet1.Cells(5, 5).Value = Val(dtTable.Rows(0)("TDSPrevEmployer").ToString())
            sprEntry_Sheet1.Cells(6, 5).Value = Val(dtTable.Rows(0)("TotalTDS").ToString())
            sprEntry_Sheet1.Cells(7, 5).Value = Val(dtTable.Rows(0)("ExcessShortfall").ToString())
            ' A positive ExcessShortfall is highlighted pink. Zero or a negative value clears the
            ' highlight.
            If Val(sprEntry_Sheet1.Cells(7, 5).Value) > 0 Then
                sprEntry_Sheet1.Cells(7, 5).BackColor = Color.LightPink
            Else
                sprEntry_Sheet1.Cells(7, 5).BackColor = Color.Transparent
            End If
            sprEntry_Sheet1.Cells(8, 5).Text = dtTable.Rows(0)("WhetherHigherRate").ToString()
            sprEntry_Sheet1.Cells(9, 5).Text = dtTable.Rows(0)("WhetherHRAClaim").ToString()
            sprEntry_Sheet1.Cells(10, 5).Text = dtTable.Rows(0)("PANOfLandlord1").ToString()
            sprEntry_Sheet1.Cells(11, 5).Text = dtTable.Rows(0)("NameOfLandlord1").ToString()
            sprEntry_Sheet1.Cells(12, 5).Text = dtTable.Rows(0)("PANOfLandlord2").ToString()
            sprEntry_Sheet1.Cells(13, 5).Text = dtTable.Rows(0)("NameOfLandlord2").ToString()
            sprEntry_Sheet1.Cells(14, 5).Text = dtTable.Rows(0)("PANOfLandlord3").ToString()
            sprEntry_Sheet1.Cells(15, 5).Text = dtTable.Rows(0)("NameOfLandlord3").ToString()
            sprEntry_Sheet1.Cells(0, 7).Text = dtTable.Rows(0)("PANOfLandlord4").ToString()
            sprEntry_Sheet1.Cells(1, 7).Text = dtTable.Rows(0)("NameOfLandlord4").ToString()
            sprEntry_Sheet1.Cells(2, 7).Text = dtTable.Rows(0)("WhetherInterestPaidToLender").ToString()
            sprEntry_Sheet1.Cells(3, 7).Text = dtTable.Rows(0)("PANOfLender1").ToString()
            sprEntry_Sheet1.Cells(4, 7).Text = dtTable.Rows(0)("NameOfLender1").ToString()
            sprEntry_Sheet1.Cells(5, 7).Text = dtTable.Rows(0)("PANOfLender2").ToString()
            sprEntry_Sheet1.Cells(6, 7).Text = dtTable.Rows(0)("NameOfLender2").ToString()
            sprEntry_Sheet1.Cells(7, 7).Text = dtTable.Rows(0)("PANOfLender3").ToString()
            sprEntry_Sheet1.Cells(8, 7).Text = dtTable.Rows(0)("NameOfLender3").ToString()
            sprEntry_Sheet1.Cells(9, 7).Text = dtTable.Rows(0)("PANOfLender4").ToString()
            sprEntry_Sheet1.Cells(10, 7).Text = dtTable.Rows(0)("NameOfLender4").ToString()
            sprEntry_Sheet1.Cells(11, 7).Text = dtTable.Rows(0)("WhetherContributionsPaidByTrusteesSuperannuationFund").ToString()

            sprEntry_Sheet1.Cells(0, 9).Text = dtTable.Rows(0)("NameOfSuperannuationFund").ToString()
            sprEntry_Sheet1.Cells(1, 9).Text = dtTable.Rows(0)("DateFromWhichContributed").ToString()
            sprEntry_Sheet1.Cells(2, 9).Text = dtTable.Rows(0)("DateToWhichContributed").ToString()
            sprEntry_Sheet1.Cells(3, 9).Value = Val(dtTable.Rows(0)("AmountOfContributionRepaid").ToString())
            sprEntry_Sheet1.Cells(4, 9).Value = Val(dtTable.Rows(0)("AverageRateOfDeductionOfTax").ToString())
            sprEntry_Sheet1.Cells(5, 9).Value = Val(dtTable.Rows(0)("AmountOfTaxDeductedOnSuperannuationFund").ToString())
            sprEntry_Sheet1.Cells(6, 9).Value = Val(dtTable.Rows(0)("GrossTotalIncomeIncludingContribution").ToString())

            ' The PAN flag drives the colour of the PAN cell (2,1): N is pink, Y is green and
            ' blank is transparent. Any other value leaves the colour from the previously shown
            ' row.
            sprEntry_Sheet1.Cells(7, 9).Text = dtTable.Rows(0)("PANFlag").ToString()
            If sprEntry_Sheet1.Cells(7, 9).Text = "N" Then
                sprEntry_Sheet1.Cells(2, 1).BackColor = Color.LightPink
            ElseIf sprEntry_Sheet1.Cells(7, 9).Text = "Y" Then
                sprEntry_Sheet1.Cells(2, 1).BackColor = Color.PaleGreen
            ElseIf sprEntry_Sheet1.Cells(7, 9).Text = "" Then
                sprEntry_Sheet1.Cells(2, 1).BackColor = Color.Transparent
            End If
            sprEntry_Sheet1.Cells(8, 9).Text = dtTable.Rows(0)("PANCounter").ToString()
            sprEntry_Sheet1.Cells(9, 9).Value = Val(dtTable.Rows(0)("LastGrossTotalIncome").ToString())
            sprEntry_Sheet1.Cells(10, 9).Text = dtTable.Rows(0)("SalDetRecNo").ToString()
            ' The row's ID is kept in this cell, and ClearTransaction blanks it along with the
            ' rest.
            sprEntry_Sheet1.Cells(11, 9).Text = dtTable.Rows(0)("ID").ToString()
            sprEntry_Sheet1.Cells(12, 9).Text = dtTable.Rows(0)("Branch").ToString()
            ' An OptedNewRegime of "Y" sets both the sheet cell (14,7) and ChkOldRegime to True.
            ' Every other value, including empty, sets both to False.
            sprEntry_Sheet1.Cells(14, 7).Value = IIf(dtTable.Rows(0)("OptedNewRegime").ToString() = "Y", True, False)
            ChkOldRegime.Checked = IIf(dtTable.Rows(0)("OptedNewRegime").ToString() = "Y", True, False)
            sprEntry_Sheet1.Cells(16, 5).Value = Val(dtTable.Rows(0)("OtherTDSTCS").ToString())
        End If
        ' The DataTable is only needed to fill the cells, so it is disposed once they are set.
        dtTable.Dispose()
    End Sub


    ''' <summary>
    ''' Walks the grid rows up to the last non-empty one. It colours each PAN cell (column 4) from
    ''' its flag (column 5), the same way ShowTransaction colours the entry sheet. It also totals
    ''' column 27, GrossTotalIncome in the select list of LoadAllTransaction, into
    ''' txtGrossTotalIncome.
    ''' </summary>
    Private Sub CalculateTotal()
        Dim lnCnt As Integer
        ' Cleared first so that Val of the empty text starts the sum at 0.
        txtGrossTotalIncome.Text = ""

        For lnCnt = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
            Select Case sprTransDetails_Sheet1.Cells(lnCnt, 5).Text
                Case "N"
                    sprTransDetails_Sheet1.Cells(lnCnt, 4).BackColor = Color.LightPink
                Case "Y"
                    sprTransDetails_Sheet1.Cells(lnCnt, 4).BackColor = Color.PaleGreen
                Case ""
                    sprTransDetails_Sheet1.Cells(lnCnt, 4).BackColor = Color.Transparent
            End Select
            ' Column 1 holds UpdationMode for revised returns, so rows marked Delete are left out
            ' of the total. For example, rows of 100, 250 (Delete) and 50 total 150. For original
            ' returns column 1 is the '' placeholder, so every row counts.
            If sprTransDetails_Sheet1.Cells(lnCnt, 1).Text <> "Delete" Then
                ' The running total is kept as text and parsed again with Val on each pass.
                txtGrossTotalIncome.Text = Val(txtGrossTotalIncome.Text) + Val(sprTransDetails_Sheet1.Cells(lnCnt, 27).Value)
            End If
        Next


    End Sub


    ''' <summary>
    ''' Builds a SELECT for the current assessee and return type, with an optional PAN-flag filter
    ''' and an optional branch filter. It binds the result to sprTransDetails, sizes the columns,
    ''' shows or hides the revision-only parts, and then recomputes the total.
    ''' </summary>
    Private Sub LoadAllTransaction()
        Dim strQryFields As String
        If lblReturnType.Text = "Original" Then
            ' The two column lists differ only in position 1, where original returns select an
            ' empty literal instead of UpdationMode. This keeps every column at the same index for
            ' both return types. CalculateTotal relies on that for columns 1 and 27, and the
            ' visibility code below relies on it for column 43 (SalDetRecNo).
            strQryFields = "ID,'',EmployeeName,Category,PAN,PANFlag,PeriodFrom,PeriodTo,SalaryAndAllow," &
                        "Perquisites,ProfitInLieu,CurrEmplrTaxableAmt,PrevEmplrTaxableAmt,TotalSalary,TravelConcession10Of5," _
                        & "Gratuity10of10,CommutedPension10of10A,LeaveEncashment10Of10AA,HRA10of13A,OtherSection10Exempt," _
                        & "Allow10,StandDeduction16ia,EntertainmentTax,ProfTax,TotalSalaryIncome,HPIncome," _
                        & "OtherIncome,GrossTotalIncome,Ded80CCE,OtherDedChapVIA,TotalChapVIADeduction,TotalTaxableIncome,TaxOnIncome,Rebate87A," _
                        & "Surcharge,EduCess,Relief89,TotalTaxPayable,TDSCurrEmployer,TDSPrevEmployer,TotalTDS,ExcessShortfall,WhetherHigherRate," _
                        & "SalDetRecNo,WhetherHRAClaim,PANOfLandlord1,NameOfLandlord1,PANOfLandlord2,NameOfLandlord2,PANOfLandlord3,NameOfLandlord3," _
                        & "PANOfLandlord4,NameOfLandlord4,WhetherInterestPaidToLender,PANOfLender1,NameOfLender1,PANOfLender2,NameOfLender2,PANOfLender3,NameOfLender3,PANOfLender4,NameOfLender4," _
                        & "WhetherContributionsPaidByTrusteesSuperannuationFund,NameOfSuperannuationFund,DateFromWhichContributed,DateToWhichContributed," _
                        & "AmountOfContributionRepaid,AverageRateOfDeductionOfTax,AmountOfTaxDeductedOnSuperannuationFund,GrossTotalIncomeIncludingContribution,OptedNewRegime,OtherSplAllow10of14,OtherTDSTCS"
        Else
            strQryFields = "ID,UpdationMode,EmployeeName,Category,PAN,PANFlag,PeriodFrom,PeriodTo,SalaryAndAllow," &
                        "Perquisites,ProfitInLieu,CurrEmplrTaxableAmt,PrevEmplrTaxableAmt,TotalSalary,TravelConcession10Of5," _
                        & "Gratuity10of10,CommutedPension10of10A,LeaveEncashment10Of10AA,HRA10of13A,OtherSection10Exempt," _
                        & "Allow10,StandDeduction16ia,EntertainmentTax,ProfTax,TotalSalaryIncome,HPIncome," _
                        & "OtherIncome,GrossTotalIncome,Ded80CCE,OtherDedChapVIA,TotalChapVIADeduction,TotalTaxableIncome,TaxOnIncome,Rebate87A," _
                        & "Surcharge,EduCess,Relief89,TotalTaxPayable,TDSCurrEmployer,TDSPrevEmployer,TotalTDS,ExcessShortfall,WhetherHigherRate," _
                        & "SalDetRecNo,WhetherHRAClaim,PANOfLandlord1,NameOfLandlord1,PANOfLandlord2,NameOfLandlord2,PANOfLandlord3,NameOfLandlord3," _
                        & "PANOfLandlord4,NameOfLandlord4,WhetherInterestPaidToLender,PANOfLender1,NameOfLender1,PANOfLender2,NameOfLender2,PANOfLender3,NameOfLender3,PANOfLender4,NameOfLender4," _
                        & "WhetherContributionsPaidByTrusteesSuperannuationFund,NameOfSuperannuationFund,DateFromWhichContributed,DateToWhichContributed," _
                        & "AmountOfContributionRepaid,AverageRateOfDeductionOfTax,AmountOfTaxDeductedOnSuperannuationFund,GrossTotalIncomeIncludingContribution,OptedNewRegime,OtherSplAllow10of14,OtherTDSTCS"
        End If

        Dim StrSql As String = ""
        Dim strTable As String = ""

        If blnIsMySql = False Then
            strTable = "[TDS_AnnualSalaryTDSTransactionNew_" & strTaxYear & "]"
        Else
            strTable = "`TDS_AnnualSalaryTDSTransactionNew_" & strTaxYear & "`"
        End If


        ' The grid is emptied before the query, so it shows no stale rows while the new result is
        ' bound.
        CheckAnnualSalaryTDSTransactionTable("")
        sprTransDetails_Sheet1.RowCount = 0
        ' An empty or "All" flag means no PAN-flag filter, and "Y" or "N" match that flag exactly.
        ' "Blank" matches rows whose flag is null or empty.
        Select Case cboPANFlag.Text
            Case "All", ""
                ' An empty or "All" branch means no branch filter. Otherwise the branch text is
                ' quoted with its single quotes doubled.
                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                    ' AssesseeNo is taken from the label text unquoted, while ReturnType is
                    ' quoted. Results are ordered by ID ascending, so grid rows follow ID order.
                    StrSql = "Select " & strQryFields & " From " & strTable & " Where AssesseeNo=" & lblAssesseeNo.Text _
                            & " And ReturnType='" & lblReturnType.Text & "' Order by ID "

                Else
                    StrSql = "Select " & strQryFields & " From " & strTable & " Where AssesseeNo=" & lblAssesseeNo.Text _
                            & " And ReturnType='" & lblReturnType.Text & "' And Branch ='" & Replace(cboBranch.Text, "'", "''") & "' Order by ID "

                End If
            Case "Y", "N"
                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                    StrSql = "Select " & strQryFields & " From " & strTable & " Where AssesseeNo=" & lblAssesseeNo.Text _
                    & " And ReturnType='" & lblReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' Order by ID "
                Else

                    StrSql = "Select " & strQryFields & " From " & strTable & " Where AssesseeNo=" & lblAssesseeNo.Text _
                    & " And  ReturnType='" & lblReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & Replace(cboBranch.Text, "'", "''") & "'  Order by ID "

                End If

            Case "Blank"
                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                    ' ISNULL(PANFlag,'') turns a null flag into empty text, so a single comparison
                    ' catches both null and empty flags.
                    StrSql = "Select " & strQryFields & " From " & strTable & " Where AssesseeNo=" & lblAssesseeNo.Text _
                    & " And ReturnType='" & lblReturnType.Text & "' And ISNULL(PANFlag ,'')='' Order by ID "
                Else
                    StrSql = "Select " & strQryFields & " From " & strTable & " Where AssesseeNo=" & lblAssesseeNo.Text _
                    & " And ReturnType='" & lblReturnType.Text & "' And ISNULL(PANFlag ,'')='' And Branch ='" & Replace(cboBranch.Text, "'", "''") & "' Order by ID "
                End If
        End Select

        ' RowCount is set from the result before binding, and the grid columns then follow the
        ' order of the select list.
        Dim dtTable As DataTable = GetTable(StrSql)
        sprTransDetails_Sheet1.RowCount = dtTable.Rows.Count
        sprTransDetails_Sheet1.DataSource = dtTable

        Dim lnCols As Integer

        ' Each column is sized to fit its bound content.
        For lnCols = 0 To sprTransDetails_Sheet1.ColumnCount - 1
            sprTransDetails_Sheet1.Columns(lnCols).Width = sprTransDetails_Sheet1.Columns(lnCols).GetPreferredWidth()
        Next

        ' Original returns hide the UpdationMode picker, column 1 (the placeholder) and column 43
        ' (SalDetRecNo). Revised returns show all three.
        If lblReturnType.Text = "Original" Then
            cboUpdationMode.Visible = False
            sprTransDetails_Sheet1.Columns(1).Visible = False
            sprTransDetails_Sheet1.Columns(43).Visible = False
        Else
            cboUpdationMode.Visible = True
            sprTransDetails_Sheet1.Columns(1).Visible = True
            sprTransDetails_Sheet1.Columns(43).Visible = True
        End If

        ' Recomputed after every reload, so the total and PAN colours always match the rows now
        ' shown.
        CalculateTotal()
    End Sub
    ''' <summary>
    ''' Resets the entry sheet for a new record. Only the cells listed here are reset; others, such
    ''' as the period cells (4,1) and (5,1) and the total cells (11,1), (6,3), (9,3), (12,3),
    ''' (13,3), (3,5), (6,5) and (7,5), keep their values, and cell colours are not touched.
    ''' </summary>
    Private Sub ClearTransaction()
        sprEntry_Sheet1.Cells(0, 1).Text = ""
        sprEntry_Sheet1.Cells(1, 1).Text = ""
        sprEntry_Sheet1.Cells(2, 1).Text = ""
        sprEntry_Sheet1.Cells(3, 1).Text = ""
        sprEntry_Sheet1.Cells(6, 1).Text = ""
        sprEntry_Sheet1.Cells(7, 1).Text = ""
        sprEntry_Sheet1.Cells(8, 1).Text = ""
        sprEntry_Sheet1.Cells(10, 1).Text = ""
        sprEntry_Sheet1.Cells(12, 1).Text = ""
        sprEntry_Sheet1.Cells(13, 1).Text = ""
        sprEntry_Sheet1.Cells(14, 1).Text = ""
        sprEntry_Sheet1.Cells(15, 1).Text = ""
        sprEntry_Sheet1.Cells(16, 1).Text = ""


        sprEntry_Sheet1.Cells(0, 3).Text = ""
        sprEntry_Sheet1.Cells(1, 3).Text = ""

        sprEntry_Sheet1.Cells(3, 3).Text = ""
        sprEntry_Sheet1.Cells(4, 3).Text = ""
        sprEntry_Sheet1.Cells(5, 3).Text = ""

        sprEntry_Sheet1.Cells(7, 3).Text = ""
        sprEntry_Sheet1.Cells(8, 3).Text = ""

        sprEntry_Sheet1.Cells(10, 3).Text = ""
        sprEntry_Sheet1.Cells(11, 3).Text = ""


        sprEntry_Sheet1.Cells(14, 3).Text = ""
        sprEntry_Sheet1.Cells(15, 3).Text = ""

        sprEntry_Sheet1.Cells(0, 5).Text = ""
        sprEntry_Sheet1.Cells(1, 5).Text = ""
        sprEntry_Sheet1.Cells(2, 5).Text = ""
        sprEntry_Sheet1.Cells(4, 5).Text = ""
        sprEntry_Sheet1.Cells(5, 5).Text = ""
        ' WhetherHigherRate is reset to "No" rather than to empty text.
        sprEntry_Sheet1.Cells(8, 5).Text = "No"
        sprEntry_Sheet1.Cells(9, 5).Text = ""
        sprEntry_Sheet1.Cells(10, 5).Text = ""
        sprEntry_Sheet1.Cells(11, 5).Text = ""
        sprEntry_Sheet1.Cells(12, 5).Text = ""
        sprEntry_Sheet1.Cells(13, 5).Text = ""
        sprEntry_Sheet1.Cells(14, 5).Text = ""
        sprEntry_Sheet1.Cells(15, 5).Text = ""
        sprEntry_Sheet1.Cells(16, 5).Text = ""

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
        sprEntry_Sheet1.Cells(11, 7).Text = ""


        sprEntry_Sheet1.Cells(0, 9).Text = ""
        sprEntry_Sheet1.Cells(1, 9).Text = ""
        sprEntry_Sheet1.Cells(2, 9).Text = ""
        sprEntry_Sheet1.Cells(3, 9).Text = ""
        sprEntry_Sheet1.Cells(4, 9).Text = ""
        sprEntry_Sheet1.Cells(5, 9).Text = ""
        sprEntry_Sheet1.Cells(6, 9).Text = ""
        sprEntry_Sheet1.Cells(7, 9).Text = ""
        sprEntry_Sheet1.Cells(8, 9).Text = ""
        sprEntry_Sheet1.Cells(9, 9).Text = ""
        sprEntry_Sheet1.Cells(10, 9).Text = ""
        sprEntry_Sheet1.Cells(11, 9).Text = ""
        ' The branch cell takes the current branch filter. When the filter is "All", it keeps the
        ' branch of the previously shown row.
        If cboBranch.Text <> "All" Then
            sprEntry_Sheet1.Cells(12, 9).Text = cboBranch.Text
        End If
        ' Both regime flags are reset together, the same pair that ShowTransaction sets from
        ' OptedNewRegime.
        sprEntry_Sheet1.Cells(14, 7).Value = False
        ChkOldRegime.Checked = False

    End Sub

    ''' <summary>
    ''' Reloads the list whenever the branch changes, except while blnFormLoad is True, so the
    ''' form's own setup of the combo does not trigger a query.
    ''' </summary>
    Private Sub cboBranch_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBranch.SelectedIndexChanged
        If blnFormLoad = True Then Exit Sub
        LoadAllTransaction()

    End Sub
    ''' <summary>
    ''' Column 0 of the active row holds the ID. An empty or zero ID counts as not greater than 0
    ''' and clears the entry sheet. The handler reads the active row index rather than the row in
    ''' the event arguments.
    ''' </summary>
    Private Sub sprTransDetails_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprTransDetails.CellClick

        If sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 0).Value > 0 Then
            ' blnShowTransaction is True only while ShowTransaction fills the sheet, and is reset
            ' right after it returns.
            blnShowTransaction = True
            ShowTransaction(Val(sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 0).Value))
            blnShowTransaction = False
        Else
            ClearTransaction()
        End If


    End Sub
End Class
