' Fills the Form 16 Part B screen for one PAN and assessment year from five tables. It clears and
' refills four grids (Deduction10, Other_Income, Investment and ChapVIA details) and fills the
' Part B text boxes. Each block filters its query on the assessee number, the first four
' characters of txtAY, form type '16' and the PAN. It then calls CheckDatabaseConnection and reads
' either a SqlDataReader from GetReader or a MySqlDataReader from GetReaderMysql, as the shared
' blnIsMySql flag decides. The blocks run in a fixed order, and each closes its reader before the
' next query opens one. Any runtime error jumps to one handler that closes open readers and shows
' a message.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.OleDb
Imports FarPoint.Win.Spread
Imports MySql.Data.MySqlClient
Imports System.Web
Imports FarPoint.Win.Spread.Model
Imports System.ServiceModel.Channels
Imports System.Web.UI.WebControls
Imports Newtonsoft.Json.Linq
Partial Public Class frmForm16TRACES
    Inherits System.Windows.Forms.Form

#Region " Load Form16 Part B"
    ''' <summary>
    ''' Loads everything for the given PAN and returns nothing; the results land directly in the
    ''' form's controls. It exits at once when no certificate is selected in cboCertificateList
    ''' (SelectedIndex -1) or the PAN is empty. Since `Or` evaluates both sides, the combo index is
    ''' read even when the PAN is blank. The strCertNo argument does not take part in any query
    ''' below.
    ''' </summary>
    Private Sub LoadForm16PartB(ByVal strPAN As String, ByVal strCertNo As String)
        ' Classic error handling: any failure in any of the five blocks skips all later blocks.
        ' Grids loaded before the failure keep their new rows, and later grids stay cleared.
        On Error GoTo L1

        If cboCertificateList.SelectedIndex = -1 Or strPAN = "" Then Exit Sub
        Dim strQuery As String
        Dim DR As SqlDataReader = Nothing
        Dim DR1 As MySqlDataReader = Nothing
        Dim i As Integer
        ' Doubles every apostrophe so the PAN stays inside its quoted SQL literal; for example,
        ' ab'c becomes ab''c.
        Dim strSafePAN As String = Replace(strPAN, "'", "''")
        ' Only the first four characters of txtAY take part in the match, and a shorter text is
        ' used whole. Apostrophes are doubled the same way as for the PAN.
        Dim strSafeAY As String = Replace(Microsoft.VisualBasic.Left(txtAY.Text, 4), "'", "''")

        ' Clears only the cell data (the last argument is True), so formatting and the current
        ' RowCount survive. Rows from a previously shown PAN are blanked but not removed.
        sprSection10_Sheet1.ClearRange(0, 0, sprSection10_Sheet1.RowCount, sprSection10_Sheet1.ColumnCount, True)
        ' AssesseeNo is concatenated without quotes, so lblAssesseeNo must hold numeric text; an
        ' empty label gives invalid SQL, and control then goes to L1.
        strQuery = "Select * From TDS_TRACES_Form16_Deduction10_Details Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strSafeAY & "' And FormType='16' And DeducteePAN ='" & strSafePAN & "'"


        ' Called before each of the five queries, each time ahead of choosing which provider's
        ' reader to open.
        CheckDatabaseConnection()
        ' blnIsMySql picks the provider; both branches read the same columns into the same cells,
        ' so the grid ends up identical either way.
        If blnIsMySql = False Then
            DR = GetReader(strQuery)
            i = 0
            Do While DR.Read
                ' The sheet grows one row at a time once i reaches the last row, which keeps one
                ' blank row below the data. Example: with RowCount 5, rows 0 to 3 fill without
                ' growth; at i = 4 RowCount becomes 6, and after a fifth record row 5 stays empty.
                If i >= sprSection10_Sheet1.RowCount - 1 Then sprSection10_Sheet1.RowCount = sprSection10_Sheet1.RowCount + 1
                ' A null Description shows as an empty string; with Option Strict Off, the object
                ' is converted to text implicitly.
                sprSection10_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(DR.Item("Description")) = True, "", DR.Item("Description"))
                ' A null Amount becomes 0, and Val turns the value into a Double taken from the
                ' leading numeric part of its text form.
                sprSection10_Sheet1.Cells(i, 1).Value = Val(IIf(IsDBNull(DR.Item("Amount")) = True, 0, DR.Item("Amount")))
                i = i + 1
            Loop
            ' Closed before the next query so the next GetReader call is not made while this
            ' reader is still open.
            DR.Close()
        Else
            ' MySQL path; it mirrors the SQL Server loop exactly, including the row-growth rule
            ' and the null defaults.
            DR1 = GetReaderMysql(strQuery)
            i = 0
            Do While DR1.Read
                If i >= sprSection10_Sheet1.RowCount - 1 Then sprSection10_Sheet1.RowCount = sprSection10_Sheet1.RowCount + 1
                sprSection10_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(DR1.Item("Description")) = True, "", DR1.Item("Description"))
                sprSection10_Sheet1.Cells(i, 1).Value = Val(IIf(IsDBNull(DR1.Item("Amount")) = True, 0, DR1.Item("Amount")))
                i = i + 1
            Loop
            DR1.Close()
        End If


        ' Other-income grid: same clearing rule as the Deduction10 grid, so old data is blanked
        ' while the row count is kept.
        sprOtherIncome_Sheet1.ClearRange(0, 0, sprOtherIncome_Sheet1.RowCount, sprOtherIncome_Sheet1.ColumnCount, True)

        ' Same filter as the Deduction10 query, against the other-income table.
        strQuery = "Select * From TDS_TRACES_Form16_Other_Income_Details Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strSafeAY & "' And FormType='16' And DeducteePAN ='" & strSafePAN & "'"

        CheckDatabaseConnection()
        If blnIsMySql = False Then
            DR = GetReader(strQuery)
            i = 0
            Do While DR.Read
                ' Same growth rule as the Deduction10 grid, which leaves one spare blank row after
                ' the last record.
                If i >= sprOtherIncome_Sheet1.RowCount - 1 Then sprOtherIncome_Sheet1.RowCount = sprOtherIncome_Sheet1.RowCount + 1
                sprOtherIncome_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(DR.Item("Description")) = True, "", DR.Item("Description"))
                sprOtherIncome_Sheet1.Cells(i, 1).Value = Val(IIf(IsDBNull(DR.Item("Amount")) = True, 0, DR.Item("Amount")))
                i = i + 1
            Loop
            DR.Close()
        Else
            DR1 = GetReaderMysql(strQuery)
            i = 0
            Do While DR1.Read
                If i >= sprOtherIncome_Sheet1.RowCount - 1 Then sprOtherIncome_Sheet1.RowCount = sprOtherIncome_Sheet1.RowCount + 1
                sprOtherIncome_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(DR1.Item("Description")) = True, "", DR1.Item("Description"))
                sprOtherIncome_Sheet1.Cells(i, 1).Value = Val(IIf(IsDBNull(DR1.Item("Amount")) = True, 0, DR1.Item("Amount")))
                i = i + 1
            Loop
            DR1.Close()
        End If
        ' Part B summary query; this table is matched on EmployeePAN, while the detail tables are
        ' matched on DeducteePAN.
        strQuery = "Select * From TDS_TRACES_Form_16_PartB Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strSafeAY & "' And FormType='16' And EmployeePAN ='" & strSafePAN & "'"

        CheckDatabaseConnection()
        If blnIsMySql = False Then
            DR = GetReader(strQuery)
            ' Only the first matching row is used. If no row matches, every text box and mskDate
            ' keeps whatever it showed before.
            If DR.Read = True Then
                ' Text columns default to an empty string when null.
                txtCertificateNo.Text = IIf(IsDBNull(DR.Item("CertificateNo")) = True, "", DR.Item("CertificateNo"))
                txtEmployeePAN.Text = IIf(IsDBNull(DR.Item("EmployeePAN")) = True, "", DR.Item("EmployeePAN"))
                ' Numeric columns go through Val and are then assigned to Text, so a null shows as
                ' "0" and a stored 1500.50 shows as 1500.5.
                txtSalaryA.Text = Val(IIf(IsDBNull(DR.Item("SalaryA")) = True, 0, DR.Item("SalaryA")))
                txtSalaryB.Text = Val(IIf(IsDBNull(DR.Item("SalaryB")) = True, 0, DR.Item("SalaryB")))
                txtSalaryC.Text = Val(IIf(IsDBNull(DR.Item("SalaryC")) = True, 0, DR.Item("SalaryC")))
                txtTotalGrossSalary.Text = Val(IIf(IsDBNull(DR.Item("TotalGrossSalary")) = True, 0, DR.Item("TotalGrossSalary")))
                txtDeduction10.Text = Val(IIf(IsDBNull(DR.Item("Deduction10")) = True, 0, DR.Item("Deduction10")))
                txtSalaryAfterDeduction10.Text = Val(IIf(IsDBNull(DR.Item("SalaryAfterDeduction10")) = True, 0, DR.Item("SalaryAfterDeduction10")))
                txtTaxablePreviousEmployer.Text = Val(IIf(IsDBNull(DR.Item("PreviousEmployerTaxableSal")) = True, 0, DR.Item("PreviousEmployerTaxableSal")))
                txtTotalSalAfterDeduction.Text = Val(IIf(IsDBNull(DR.Item("TotalSal")) = True, 0, DR.Item("TotalSal")))
                txtEntertainmentAllowance.Text = Val(IIf(IsDBNull(DR.Item("EntertainmentAllowance")) = True, 0, DR.Item("EntertainmentAllowance")))
                txtProfTax.Text = Val(IIf(IsDBNull(DR.Item("ProfTax")) = True, 0, DR.Item("ProfTax")))
                ' The Ded16ia column is shown in the standard-deduction box.
                txtStandardDeduction.Text = Val(IIf(IsDBNull(DR.Item("Ded16ia")) = True, 0, DR.Item("Ded16ia")))
                txtTotal16Deduction.Text = Val(IIf(IsDBNull(DR.Item("Total16Deduction")) = True, 0, DR.Item("Total16Deduction")))
                txtIncomeChargeableToSalary.Text = Val(IIf(IsDBNull(DR.Item("IncomeChargeableToSalary")) = True, 0, DR.Item("IncomeChargeableToSalary")))
                txtTotalOtherIncome.Text = Val(IIf(IsDBNull(DR.Item("TotalOtherIncome")) = True, 0, DR.Item("TotalOtherIncome")))
                txtIncomeChargeableToSalary.Text = Val(IIf(IsDBNull(DR.Item("IncomeChargeableToSalary")) = True, 0, DR.Item("IncomeChargeableToSalary")))
                txtGrossTotalIncome.Text = Val(IIf(IsDBNull(DR.Item("GrossTotalIncome")) = True, 0, DR.Item("GrossTotalIncome")))
                txtGross80CCE.Text = Val(IIf(IsDBNull(DR.Item("Gross80CCE")) = True, 0, DR.Item("Gross80CCE")))
                txtDeductible80CCE.Text = Val(IIf(IsDBNull(DR.Item("Deductible80CCE")) = True, 0, DR.Item("Deductible80CCE")))
                txtOtherChapVIA.Text = Val(IIf(IsDBNull(DR.Item("OtherChapVIA")) = True, 0, DR.Item("OtherChapVIA")))
                txtAgrDed.Text = Val(IIf(IsDBNull(DR.Item("AggregateChapVIADeduction")) = True, 0, DR.Item("AggregateChapVIADeduction")))
                txtTotIncome.Text = Val(IIf(IsDBNull(DR.Item("TotalIncome")) = True, 0, DR.Item("TotalIncome")))
                ' TaxOnTotalIncome feeds txtTaxOn11.
                txtTaxOn11.Text = Val(IIf(IsDBNull(DR.Item("TaxOnTotalIncome")) = True, 0, DR.Item("TaxOnTotalIncome")))
                txtRebate87A.Text = Val(IIf(IsDBNull(DR.Item("Rebate87A")) = True, 0, DR.Item("Rebate87A")))
                txtTaxAfterRebate.Text = Val(IIf(IsDBNull(DR.Item("TaxAfterRebate")) = True, 0, DR.Item("TaxAfterRebate")))
                txtSurcharge.Text = Val(IIf(IsDBNull(DR.Item("Surcharge")) = True, 0, DR.Item("Surcharge")))
                txtEC.Text = Val(IIf(IsDBNull(DR.Item("EduCess")) = True, 0, DR.Item("EduCess")))
                txtTaxPayble.Text = Val(IIf(IsDBNull(DR.Item("TaxPayable")) = True, 0, DR.Item("TaxPayable")))
                txtRelief.Text = Val(IIf(IsDBNull(DR.Item("Relief89")) = True, 0, DR.Item("Relief89")))
                txtTaxAfterRelief.Text = Val(IIf(IsDBNull(DR.Item("BalanceTaxPayable")) = True, 0, DR.Item("BalanceTaxPayable")))
                txtTaxDeductedCurrEmployer.Text = Val(IIf(IsDBNull(DR.Item("TDSCurrEmployer")) = True, 0, DR.Item("TDSCurrEmployer")))
                txtTDSPrevEmployer.Text = Val(IIf(IsDBNull(DR.Item("TDSPrevEmployer")) = True, 0, DR.Item("TDSPrevEmployer")))
                txtTotalTaxDeducted.Text = Val(IIf(IsDBNull(DR.Item("TotalTDS")) = True, 0, DR.Item("TotalTDS")))
                ' BalanceRefund feeds txtTaxPayableOrRefund, one box for both a payable and a
                ' refundable balance.
                txtTaxPayableOrRefund.Text = Val(IIf(IsDBNull(DR.Item("BalanceRefund")) = True, 0, DR.Item("BalanceRefund")))
                txtPlace.Text = IIf(IsDBNull(DR.Item("FormPlace")) = True, "", DR.Item("FormPlace"))
                ' A null FormDate writes the masked box's blank pattern; a non-null date is
                ' written as its text form, so that text must fit the mask's layout.
                mskDate.Text = IIf(IsDBNull(DR.Item("FormDate")) = True, "__/__/____", DR.Item("FormDate"))
            End If
            DR.Close()
        Else
            ' MySQL path: the same single-row read and the same column-to-box mapping as the SQL
            ' Server branch.
            DR1 = GetReaderMysql(strQuery)
            ' As in the SQL Server branch, a missing row leaves the previous values on screen.
            If DR1.Read = True Then
                txtCertificateNo.Text = IIf(IsDBNull(DR1.Item("CertificateNo")) = True, "", DR1.Item("CertificateNo"))
                txtEmployeePAN.Text = IIf(IsDBNull(DR1.Item("EmployeePAN")) = True, "", DR1.Item("EmployeePAN"))
                txtSalaryA.Text = Val(IIf(IsDBNull(DR1.Item("SalaryA")) = True, 0, DR1.Item("SalaryA")))
                txtSalaryB.Text = Val(IIf(IsDBNull(DR1.Item("SalaryB")) = True, 0, DR1.Item("SalaryB")))
                txtSalaryC.Text = Val(IIf(IsDBNull(DR1.Item("SalaryC")) = True, 0, DR1.Item("SalaryC")))
                txtTotalGrossSalary.Text = Val(IIf(IsDBNull(DR1.Item("TotalGrossSalary")) = True, 0, DR1.Item("TotalGrossSalary")))
                txtDeduction10.Text = Val(IIf(IsDBNull(DR1.Item("Deduction10")) = True, 0, DR1.Item("Deduction10")))
                txtSalaryAfterDeduction10.Text = Val(IIf(IsDBNull(DR1.Item("SalaryAfterDeduction10")) = True, 0, DR1.Item("SalaryAfterDeduction10")))
                txtTaxablePreviousEmployer.Text = Val(IIf(IsDBNull(DR1.Item("PreviousEmployerTaxableSal")) = True, 0, DR1.Item("PreviousEmployerTaxableSal")))
                txtTotalSalAfterDeduction.Text = Val(IIf(IsDBNull(DR1.Item("TotalSal")) = True, 0, DR1.Item("TotalSal")))
                txtEntertainmentAllowance.Text = Val(IIf(IsDBNull(DR1.Item("EntertainmentAllowance")) = True, 0, DR1.Item("EntertainmentAllowance")))
                txtProfTax.Text = Val(IIf(IsDBNull(DR1.Item("ProfTax")) = True, 0, DR1.Item("ProfTax")))
                txtStandardDeduction.Text = Val(IIf(IsDBNull(DR1.Item("Ded16ia")) = True, 0, DR1.Item("Ded16ia")))
                txtTotal16Deduction.Text = Val(IIf(IsDBNull(DR1.Item("Total16Deduction")) = True, 0, DR1.Item("Total16Deduction")))
                txtIncomeChargeableToSalary.Text = Val(IIf(IsDBNull(DR1.Item("IncomeChargeableToSalary")) = True, 0, DR1.Item("IncomeChargeableToSalary")))
                txtTotalOtherIncome.Text = Val(IIf(IsDBNull(DR1.Item("TotalOtherIncome")) = True, 0, DR1.Item("TotalOtherIncome")))
                txtIncomeChargeableToSalary.Text = Val(IIf(IsDBNull(DR1.Item("IncomeChargeableToSalary")) = True, 0, DR1.Item("IncomeChargeableToSalary")))
                txtGrossTotalIncome.Text = Val(IIf(IsDBNull(DR1.Item("GrossTotalIncome")) = True, 0, DR1.Item("GrossTotalIncome")))
                txtGross80CCE.Text = Val(IIf(IsDBNull(DR1.Item("Gross80CCE")) = True, 0, DR1.Item("Gross80CCE")))
                txtDeductible80CCE.Text = Val(IIf(IsDBNull(DR1.Item("Deductible80CCE")) = True, 0, DR1.Item("Deductible80CCE")))
                txtOtherChapVIA.Text = Val(IIf(IsDBNull(DR1.Item("OtherChapVIA")) = True, 0, DR1.Item("OtherChapVIA")))
                txtAgrDed.Text = Val(IIf(IsDBNull(DR1.Item("AggregateChapVIADeduction")) = True, 0, DR1.Item("AggregateChapVIADeduction")))
                txtTotIncome.Text = Val(IIf(IsDBNull(DR1.Item("TotalIncome")) = True, 0, DR1.Item("TotalIncome")))
                txtTaxOn11.Text = Val(IIf(IsDBNull(DR1.Item("TaxOnTotalIncome")) = True, 0, DR1.Item("TaxOnTotalIncome")))
                txtRebate87A.Text = Val(IIf(IsDBNull(DR1.Item("Rebate87A")) = True, 0, DR1.Item("Rebate87A")))
                txtTaxAfterRebate.Text = Val(IIf(IsDBNull(DR1.Item("TaxAfterRebate")) = True, 0, DR1.Item("TaxAfterRebate")))
                txtSurcharge.Text = Val(IIf(IsDBNull(DR1.Item("Surcharge")) = True, 0, DR1.Item("Surcharge")))
                txtEC.Text = Val(IIf(IsDBNull(DR1.Item("EduCess")) = True, 0, DR1.Item("EduCess")))
                txtTaxPayble.Text = Val(IIf(IsDBNull(DR1.Item("TaxPayable")) = True, 0, DR1.Item("TaxPayable")))
                txtRelief.Text = Val(IIf(IsDBNull(DR1.Item("Relief89")) = True, 0, DR1.Item("Relief89")))
                txtTaxAfterRelief.Text = Val(IIf(IsDBNull(DR1.Item("BalanceTaxPayable")) = True, 0, DR1.Item("BalanceTaxPayable")))
                txtTaxDeductedCurrEmployer.Text = Val(IIf(IsDBNull(DR1.Item("TDSCurrEmployer")) = True, 0, DR1.Item("TDSCurrEmployer")))
                txtTDSPrevEmployer.Text = Val(IIf(IsDBNull(DR1.Item("TDSPrevEmployer")) = True, 0, DR1.Item("TDSPrevEmployer")))
                txtTotalTaxDeducted.Text = Val(IIf(IsDBNull(DR1.Item("TotalTDS")) = True, 0, DR1.Item("TotalTDS")))
                txtTaxPayableOrRefund.Text = Val(IIf(IsDBNull(DR1.Item("BalanceRefund")) = True, 0, DR1.Item("BalanceRefund")))
                txtPlace.Text = IIf(IsDBNull(DR1.Item("FormPlace")) = True, "", DR1.Item("FormPlace"))
                mskDate.Text = IIf(IsDBNull(DR1.Item("FormDate")) = True, "__/__/____", DR1.Item("FormDate"))
            End If
            ' Closes the Part B reader before the investment query opens a new one.
            DR1.Close()
        End If

        ' Investment grid, filled in three columns: description, section and gross amount.
        sprInvestment_Sheet1.ClearRange(0, 0, sprInvestment_Sheet1.RowCount, sprInvestment_Sheet1.ColumnCount, True)

        ' Investment query, with the same assessee, AY, form type and DeducteePAN filter.
        strQuery = "Select * From TDS_TRACES_Form16_Investment_Details Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strSafeAY & "' And FormType='16' And DeducteePAN ='" & strSafePAN & "'"

        CheckDatabaseConnection()
        If blnIsMySql = False Then
            DR = GetReader(strQuery)
            i = 0
            Do While DR.Read
                If i >= sprInvestment_Sheet1.RowCount - 1 Then sprInvestment_Sheet1.RowCount = sprInvestment_Sheet1.RowCount + 1
                sprInvestment_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(DR.Item("Description")) = True, "", DR.Item("Description"))
                ' SectionID is shown as text, and a null becomes an empty string.
                sprInvestment_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(DR.Item("SectionID")) = True, "", DR.Item("SectionID"))
                ' GrossAmount goes through Val, so a null gives 0.
                sprInvestment_Sheet1.Cells(i, 2).Value = Val(IIf(IsDBNull(DR.Item("GrossAmount")) = True, 0, DR.Item("GrossAmount")))
                i = i + 1
            Loop
            DR.Close()
        Else
            DR1 = GetReaderMysql(strQuery)
            i = 0
            Do While DR1.Read
                ' The same one-spare-row growth rule as the other grids.
                If i >= sprInvestment_Sheet1.RowCount - 1 Then sprInvestment_Sheet1.RowCount = sprInvestment_Sheet1.RowCount + 1
                sprInvestment_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(DR1.Item("Description")) = True, "", DR1.Item("Description"))
                sprInvestment_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(DR1.Item("SectionID")) = True, "", DR1.Item("SectionID"))
                sprInvestment_Sheet1.Cells(i, 2).Value = Val(IIf(IsDBNull(DR1.Item("GrossAmount")) = True, 0, DR1.Item("GrossAmount")))
                i = i + 1
            Loop
            DR1.Close()
        End If

        ' ChapVIA grid, filled in five columns: description, section, gross, qualifying and
        ' deductible amounts.
        sprDeduction_Sheet1.ClearRange(0, 0, sprDeduction_Sheet1.RowCount, sprDeduction_Sheet1.ColumnCount, True)

        ' Last query of the method, with the same filter as the other detail tables.
        strQuery = "Select * From TDS_TRACES_Form16_ChapVIA_Details Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strSafeAY & "' And FormType='16' And DeducteePAN ='" & strSafePAN & "'"
        CheckDatabaseConnection()
        If blnIsMySql = False Then
            DR = GetReader(strQuery)
            i = 0
            Do While DR.Read
                If i >= sprDeduction_Sheet1.RowCount - 1 Then sprDeduction_Sheet1.RowCount = sprDeduction_Sheet1.RowCount + 1
                sprDeduction_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(DR.Item("Description")) = True, "", DR.Item("Description"))
                sprDeduction_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(DR.Item("SectionID")) = True, "", DR.Item("SectionID"))
                sprDeduction_Sheet1.Cells(i, 2).Value = Val(IIf(IsDBNull(DR.Item("GrossAmount")) = True, 0, DR.Item("GrossAmount")))
                ' QualifyingAmt and DeductibleAmt go through Val just like GrossAmount, so each
                ' null shows as 0.
                sprDeduction_Sheet1.Cells(i, 3).Value = Val(IIf(IsDBNull(DR.Item("QualifyingAmt")) = True, 0, DR.Item("QualifyingAmt")))
                sprDeduction_Sheet1.Cells(i, 4).Value = Val(IIf(IsDBNull(DR.Item("DeductibleAmt")) = True, 0, DR.Item("DeductibleAmt")))
                i = i + 1
            Loop
            ' Closes the reader only when a reader object exists.
            If Not DR Is Nothing Then
                DR.Close()
            End If
        Else
            DR1 = GetReaderMysql(strQuery)
            i = 0
            ' MySQL path: the same five columns and the same growth rule.
            Do While DR1.Read
                If i >= sprDeduction_Sheet1.RowCount - 1 Then sprDeduction_Sheet1.RowCount = sprDeduction_Sheet1.RowCount + 1
                sprDeduction_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(DR1.Item("Description")) = True, "", DR1.Item("Description"))
                sprDeduction_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(DR1.Item("SectionID")) = True, "", DR1.Item("SectionID"))
                sprDeduction_Sheet1.Cells(i, 2).Value = Val(IIf(IsDBNull(DR1.Item("GrossAmount")) = True, 0, DR1.Item("GrossAmount")))
                sprDeduction_Sheet1.Cells(i, 3).Value = Val(IIf(IsDBNull(DR1.Item("QualifyingAmt")) = True, 0, DR1.Item("QualifyingAmt")))
                sprDeduction_Sheet1.Cells(i, 4).Value = Val(IIf(IsDBNull(DR1.Item("DeductibleAmt")) = True, 0, DR1.Item("DeductibleAmt")))
                i = i + 1
            Loop
            ' Same existence check as the SQL Server branch before closing.
            If Not DR1 Is Nothing Then
                DR1.Close()
            End If
        End If

' Common exit point for both a normal finish and the error handler's Resume.
Lab:
        Exit Sub

L1:
        ' The IsClosed test matters because DR may still reference a reader an earlier block
        ' already closed. This way only a reader left open by the failure is closed.
        If Not DR Is Nothing AndAlso Not DR.IsClosed Then DR.Close()
        ' Same rule for the MySQL reader, which stays Nothing on the SQL Server path.
        If Not DR1 Is Nothing AndAlso Not DR1.IsClosed Then DR1.Close()
        ' Shows Err.Description in an information box and does not rethrow, so the caller never
        ' learns that loading failed.
        MsgBox("Error at frmForm16Traces : LoadForm16PartB " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        ' Resume clears the error state and jumps to Lab, which leaves the method.
        Resume Lab
    End Sub
#End Region

End Class
