' Loads the saved Part B details of one Form 16 certificate into this form: four grids (section 10
' items, other income, investments and ChapVIA items) and the block of salary and tax text boxes.
' Each section follows the same steps. It clears the grid and calls CheckDatabaseConnection. It
' then builds a SELECT filtered by assessee number, the first four characters of the AY box, the
' certificate number and a form type taken from the radio buttons. Finally it reads the rows
' through a SQL Server or a MySQL reader, chosen by the shared blnIsMySql flag. EscapeSqlText
' checks the same flag to decide how quoted text is escaped, so both paths always agree on the
' server in use.
Imports VB = Microsoft.VisualBasic
Imports System.Windows.Forms
Imports ObtaNex.DBCommand
Imports OpenQA.Selenium
Imports OpenQA.Selenium.PhantomJS
Imports OpenQA.Selenium.Support.UI
Imports OpenQA.Selenium.Support.PageObjects
Imports ObtaNex.clsCAPTCHA
Imports ObtaNex.ExtractTaxCINewt
Imports System.IO.Compression
Imports RestSharp
Imports Newtonsoft.Json
Imports System.Security.Cryptography
Imports ObtaNex.ClsUnzip
Imports ObtaNex.clsOTP
Imports ICSharpCode.SharpZipLib.Zip

Partial Public Class frmForm16
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs five queries in a fixed order: section 10 details, other income details, the single
    ''' Part B summary row, investment details, then ChapVIA details. Only the certificate number
    ''' comes from the parameter. The assessee number, AY and form type are read from controls on
    ''' the form, so those must be set before this is called.
    ''' </summary>
    Private Sub LoadForm16PartB(ByVal strPAN As String, ByVal strCertNo As String)
        ' Any runtime error below jumps to Err_Renamed. Sections already loaded keep their new
        ' data, and sections not yet reached keep whatever they showed before.
        On Error GoTo Err_Renamed
        ' i is the next grid row to write, starting at 0. It is reused and reset for each grid.
        Dim i As Integer
        Dim rs As SqlClient.SqlDataReader
        Dim rs_Mysql As MySql.Data.MySqlClient.MySqlDataReader
        Dim strsql As String
        ' With no certificate selected, the method returns before anything is cleared or queried,
        ' so every control keeps its current contents.
        If cboCertificateList.SelectedIndex = -1 Then Exit Sub
        ' The form type matched in every query depends on which radio button is checked. If none
        ' of the three is checked it stays empty, and the queries match FormType = ''.
        Dim GalreRenFormType As String = ""
        If radManual.Checked = True Then
            GalreRenFormType = "16-Manual"
        Else
            If rad24Q.Checked = True Then
                GalreRenFormType = "16-24Q"
            Else
                If radComputation.Checked = True Then
                    GalreRenFormType = "16-Corporate"
                End If
            End If
        End If
        ' Clears the whole sheet before loading, so a certificate with fewer rows shows none left
        ' over from the previous one. RowCount is never reduced here, so rows added by an earlier
        ' load remain as blank rows.
        sprSection10_Sheet1.ClearRange(0, 0, sprSection10_Sheet1.RowCount, sprSection10_Sheet1.ColumnCount, True)
        Call CheckDatabaseConnection()
        ' AY is matched on the first four characters of the text box, e.g. "2019-20" gives '2019'.
        ' lblAssesseeNo.Text is inserted without quotes, so it must hold a plain number for the
        ' statement to parse.
        strsql = "Select * From TDS_TRACES_Form16_Deduction10_Details Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & EscapeSqlText(VB.Left(txtAY.Text, 4)) & "' " & _
                 " And CertificateNo ='" & EscapeSqlText(strCertNo) & "' And FormType='" & GalreRenFormType & "'"
        ' blnIsMySql picks the SQL Server reader or the MySQL reader. Every section repeats the
        ' same loop in both branches, so a change to one branch must be copied to the other.
        If blnIsMySql = False Then
            rs = GetReader(strsql)
            Do While rs.Read = True
                ' Keeps one spare row below the last written one. With 5 rows, rows 0 to 3 are
                ' written as is. At i = 4, 4 >= 4 grows the sheet to 6, and at i = 5 it grows to
                ' 7, so after writing row k the sheet has k + 2 rows.
                If i >= sprSection10_Sheet1.RowCount - 1 Then sprSection10_Sheet1.RowCount = sprSection10_Sheet1.RowCount + 1
                ' IIf evaluates both arguments. That works here because a null column comes back
                ' as DBNull instead of throwing, and the DBNull test then picks "".
                sprSection10_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(rs("Description")) = True, "", rs("Description"))
                ' Val turns the stored amount into a Double for the cell value. A null amount
                ' becomes 0.
                sprSection10_Sheet1.Cells(i, 1).Value = Val(IIf(IsDBNull(rs("Amount")) = True, 0, rs("Amount")))
                i = i + 1
            Loop
            ' Closes the reader before the next section opens its own.
            rs.Close()
        Else
            rs_Mysql = GetReaderMysql(strsql)
            Do While rs_Mysql.Read = True
                If i >= sprSection10_Sheet1.RowCount - 1 Then sprSection10_Sheet1.RowCount = sprSection10_Sheet1.RowCount + 1
                sprSection10_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(rs_Mysql("Description")) = True, "", rs_Mysql("Description"))
                sprSection10_Sheet1.Cells(i, 1).Value = Val(IIf(IsDBNull(rs_Mysql("Amount")) = True, 0, rs_Mysql("Amount")))
                i = i + 1
            Loop
            rs_Mysql.Close()
        End If
        ' i still holds the number of section 10 rows written, so it must go back to 0 before the
        ' other income grid is filled.
        i = 0
        sprOtherIncome_Sheet1.ClearRange(0, 0, sprOtherIncome_Sheet1.RowCount, sprOtherIncome_Sheet1.ColumnCount, True)
        Call CheckDatabaseConnection()
        ' Uses the same four filters as the section 10 query, against the other income table.
        strsql = "Select * From TDS_TRACES_Form16_Other_Income_Details Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & EscapeSqlText(VB.Left(txtAY.Text, 4)) & "' " & _
                " And CertificateNo ='" & EscapeSqlText(strCertNo) & "' And FormType ='" & GalreRenFormType & "'"
        If blnIsMySql = False Then
            rs = GetReader(strsql)
            i = 0
            Do While rs.Read = True
                ' Uses the same growth rule as the section 10 grid, leaving one blank row below
                ' the data.
                If i >= sprOtherIncome_Sheet1.RowCount - 1 Then sprOtherIncome_Sheet1.RowCount = sprOtherIncome_Sheet1.RowCount + 1
                sprOtherIncome_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(rs("Description")) = True, "", rs("Description"))
                sprOtherIncome_Sheet1.Cells(i, 1).Value = Val(IIf(IsDBNull(rs("Amount")) = True, 0, rs("Amount")))
                i = i + 1
            Loop
            rs.Close()
        Else
            rs_Mysql = GetReaderMysql(strsql)
            i = 0
            Do While rs_Mysql.Read = True
                If i >= sprOtherIncome_Sheet1.RowCount - 1 Then sprOtherIncome_Sheet1.RowCount = sprOtherIncome_Sheet1.RowCount + 1
                sprOtherIncome_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(rs_Mysql("Description")) = True, "", rs_Mysql("Description"))
                sprOtherIncome_Sheet1.Cells(i, 1).Value = Val(IIf(IsDBNull(rs_Mysql("Amount")) = True, 0, rs_Mysql("Amount")))
                i = i + 1
            Loop
            rs_Mysql.Close()
        End If
        Call CheckDatabaseConnection()
        ' The summary row holds the salary and tax figures. Only one row per filter set is read.
        strsql = "Select * From TDS_TRACES_Form_16_PartB Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & EscapeSqlText(VB.Left(txtAY.Text, 4)) & "' " & _
                " And CertificateNo ='" & EscapeSqlText(strCertNo) & "' And FormType ='" & GalreRenFormType & "'"
        If blnIsMySql = False Then
            rs = GetReader(strsql)
            ' Only the first matching row is used. If there is none, none of the text boxes below
            ' is cleared, so they keep the values of the previously loaded certificate.
            If rs.Read = True Then
                txtCertificateNo.Text = IIf(IsDBNull(rs("CertificateNo")) = True, "", rs("CertificateNo"))
                txtEmployeePAN.Text = IIf(IsDBNull(rs("EmployeePAN")) = True, "", rs("EmployeePAN"))
                ' The Double from Val is shown as text. A stored 150000.50 displays as "150000.5",
                ' and a null displays as "0".
                txtSalaryA.Text = Val(IIf(IsDBNull(rs("SalaryA")) = True, 0, rs("SalaryA")))
                txtSalaryB.Text = Val(IIf(IsDBNull(rs("SalaryB")) = True, 0, rs("SalaryB")))
                txtSalaryC.Text = Val(IIf(IsDBNull(rs("SalaryC")) = True, 0, rs("SalaryC")))
                txtTotalGrossSalary.Text = Val(IIf(IsDBNull(rs("TotalGrossSalary")) = True, 0, rs("TotalGrossSalary")))
                txtDeduction10.Text = Val(IIf(IsDBNull(rs("Deduction10")) = True, 0, rs("Deduction10")))
                txtSalaryAfterDeduction10.Text = Val(IIf(IsDBNull(rs("SalaryAfterDeduction10")) = True, 0, rs("SalaryAfterDeduction10")))
                txtTaxablePreviousEmployer.Text = Val(IIf(IsDBNull(rs("PreviousEmployerTaxableSal")) = True, 0, rs("PreviousEmployerTaxableSal")))
                txtTotalSalAfterDeduction.Text = Val(IIf(IsDBNull(rs("TotalSal")) = True, 0, rs("TotalSal")))
                txtEntertainmentAllowance.Text = Val(IIf(IsDBNull(rs("EntertainmentAllowance")) = True, 0, rs("EntertainmentAllowance")))
                txtProfTax.Text = Val(IIf(IsDBNull(rs("ProfTax")) = True, 0, rs("ProfTax")))
                ' The Ded16ia column fills the standard deduction box.
                txtStandardDeduction.Text = Val(IIf(IsDBNull(rs("Ded16ia")) = True, 0, rs("Ded16ia")))
                txtTotal16Deduction.Text = Val(IIf(IsDBNull(rs("Total16Deduction")) = True, 0, rs("Total16Deduction")))
                txtIncomeChargeableToSalary.Text = Val(IIf(IsDBNull(rs("IncomeChargeableToSalary")) = True, 0, rs("IncomeChargeableToSalary")))
                txtTotalOtherIncome.Text = Val(IIf(IsDBNull(rs("TotalOtherIncome")) = True, 0, rs("TotalOtherIncome")))
                txtIncomeChargeableToSalary.Text = Val(IIf(IsDBNull(rs("IncomeChargeableToSalary")) = True, 0, rs("IncomeChargeableToSalary")))
                txtGrossTotalIncome.Text = Val(IIf(IsDBNull(rs("GrossTotalIncome")) = True, 0, rs("GrossTotalIncome")))
                txtGross80CCE.Text = Val(IIf(IsDBNull(rs("Gross80CCE")) = True, 0, rs("Gross80CCE")))
                txtDeductible80CCE.Text = Val(IIf(IsDBNull(rs("Deductible80CCE")) = True, 0, rs("Deductible80CCE")))
                txtOtherChapVIA.Text = Val(IIf(IsDBNull(rs("OtherChapVIA")) = True, 0, rs("OtherChapVIA")))
                txtAgrDed.Text = Val(IIf(IsDBNull(rs("AggregateChapVIADeduction")) = True, 0, rs("AggregateChapVIADeduction")))
                txtTotIncome.Text = Val(IIf(IsDBNull(rs("TotalIncome")) = True, 0, rs("TotalIncome")))
                txtTaxOn11.Text = Val(IIf(IsDBNull(rs("TaxOnTotalIncome")) = True, 0, rs("TaxOnTotalIncome")))
                txtRebate87A.Text = Val(IIf(IsDBNull(rs("Rebate87A")) = True, 0, rs("Rebate87A")))
                txtTaxAfterRebate.Text = Val(IIf(IsDBNull(rs("TaxAfterRebate")) = True, 0, rs("TaxAfterRebate")))
                txtSurcharge.Text = Val(IIf(IsDBNull(rs("Surcharge")) = True, 0, rs("Surcharge")))
                txtEC.Text = Val(IIf(IsDBNull(rs("EduCess")) = True, 0, rs("EduCess")))
                txtTaxPayble.Text = Val(IIf(IsDBNull(rs("TaxPayable")) = True, 0, rs("TaxPayable")))
                txtRelief.Text = Val(IIf(IsDBNull(rs("Relief89")) = True, 0, rs("Relief89")))
                txtTaxAfterRelief.Text = Val(IIf(IsDBNull(rs("BalanceTaxPayable")) = True, 0, rs("BalanceTaxPayable")))
                txtTaxDeductedCurrEmployer.Text = Val(IIf(IsDBNull(rs("TDSCurrEmployer")) = True, 0, rs("TDSCurrEmployer")))
                txtTDSPrevEmployer.Text = Val(IIf(IsDBNull(rs("TDSPrevEmployer")) = True, 0, rs("TDSPrevEmployer")))
                txtTotalTaxDeducted.Text = Val(IIf(IsDBNull(rs("TotalTDS")) = True, 0, rs("TotalTDS")))
                txtTaxPayableOrRefund.Text = Val(IIf(IsDBNull(rs("BalanceRefund")) = True, 0, rs("BalanceRefund")))
                txtPlace.Text = IIf(IsDBNull(rs("FormPlace")) = True, "", rs("FormPlace"))
                ' A null date puts the mask placeholder into the masked box so it appears empty.
                ' Otherwise the stored value is assigned as is and has to fit the dd/mm/yyyy mask
                ' layout.
                mskDate.Text = IIf(IsDBNull(rs("FormDate")) = True, "__/__/____", rs("FormDate"))
            End If
            rs.Close()
        Else
            ' Maps the same columns to the same text boxes as the SQL Server branch above. Both
            ' lists must stay in step.
            rs_Mysql = GetReaderMysql(strsql)
            If rs_Mysql.Read = True Then
                txtCertificateNo.Text = IIf(IsDBNull(rs_Mysql("CertificateNo")) = True, "", rs_Mysql("CertificateNo"))
                txtEmployeePAN.Text = IIf(IsDBNull(rs_Mysql("EmployeePAN")) = True, "", rs_Mysql("EmployeePAN"))
                txtSalaryA.Text = Val(IIf(IsDBNull(rs_Mysql("SalaryA")) = True, 0, rs_Mysql("SalaryA")))
                txtSalaryB.Text = Val(IIf(IsDBNull(rs_Mysql("SalaryB")) = True, 0, rs_Mysql("SalaryB")))
                txtSalaryC.Text = Val(IIf(IsDBNull(rs_Mysql("SalaryC")) = True, 0, rs_Mysql("SalaryC")))
                txtTotalGrossSalary.Text = Val(IIf(IsDBNull(rs_Mysql("TotalGrossSalary")) = True, 0, rs_Mysql("TotalGrossSalary")))
                txtDeduction10.Text = Val(IIf(IsDBNull(rs_Mysql("Deduction10")) = True, 0, rs_Mysql("Deduction10")))
                txtSalaryAfterDeduction10.Text = Val(IIf(IsDBNull(rs_Mysql("SalaryAfterDeduction10")) = True, 0, rs_Mysql("SalaryAfterDeduction10")))
                txtTaxablePreviousEmployer.Text = Val(IIf(IsDBNull(rs_Mysql("PreviousEmployerTaxableSal")) = True, 0, rs_Mysql("PreviousEmployerTaxableSal")))
                txtTotalSalAfterDeduction.Text = Val(IIf(IsDBNull(rs_Mysql("TotalSal")) = True, 0, rs_Mysql("TotalSal")))
                txtEntertainmentAllowance.Text = Val(IIf(IsDBNull(rs_Mysql("EntertainmentAllowance")) = True, 0, rs_Mysql("EntertainmentAllowance")))
                txtProfTax.Text = Val(IIf(IsDBNull(rs_Mysql("ProfTax")) = True, 0, rs_Mysql("ProfTax")))
                txtStandardDeduction.Text = Val(IIf(IsDBNull(rs_Mysql("Ded16ia")) = True, 0, rs_Mysql("Ded16ia")))
                txtTotal16Deduction.Text = Val(IIf(IsDBNull(rs_Mysql("Total16Deduction")) = True, 0, rs_Mysql("Total16Deduction")))
                txtIncomeChargeableToSalary.Text = Val(IIf(IsDBNull(rs_Mysql("IncomeChargeableToSalary")) = True, 0, rs_Mysql("IncomeChargeableToSalary")))
                txtTotalOtherIncome.Text = Val(IIf(IsDBNull(rs_Mysql("TotalOtherIncome")) = True, 0, rs_Mysql("TotalOtherIncome")))
                txtIncomeChargeableToSalary.Text = Val(IIf(IsDBNull(rs_Mysql("IncomeChargeableToSalary")) = True, 0, rs_Mysql("IncomeChargeableToSalary")))
                txtGrossTotalIncome.Text = Val(IIf(IsDBNull(rs_Mysql("GrossTotalIncome")) = True, 0, rs_Mysql("GrossTotalIncome")))
                txtGross80CCE.Text = Val(IIf(IsDBNull(rs_Mysql("Gross80CCE")) = True, 0, rs_Mysql("Gross80CCE")))
                txtDeductible80CCE.Text = Val(IIf(IsDBNull(rs_Mysql("Deductible80CCE")) = True, 0, rs_Mysql("Deductible80CCE")))
                txtOtherChapVIA.Text = Val(IIf(IsDBNull(rs_Mysql("OtherChapVIA")) = True, 0, rs_Mysql("OtherChapVIA")))
                txtAgrDed.Text = Val(IIf(IsDBNull(rs_Mysql("AggregateChapVIADeduction")) = True, 0, rs_Mysql("AggregateChapVIADeduction")))
                txtTotIncome.Text = Val(IIf(IsDBNull(rs_Mysql("TotalIncome")) = True, 0, rs_Mysql("TotalIncome")))
                txtTaxOn11.Text = Val(IIf(IsDBNull(rs_Mysql("TaxOnTotalIncome")) = True, 0, rs_Mysql("TaxOnTotalIncome")))
                txtRebate87A.Text = Val(IIf(IsDBNull(rs_Mysql("Rebate87A")) = True, 0, rs_Mysql("Rebate87A")))
                txtTaxAfterRebate.Text = Val(IIf(IsDBNull(rs_Mysql("TaxAfterRebate")) = True, 0, rs_Mysql("TaxAfterRebate")))
                txtSurcharge.Text = Val(IIf(IsDBNull(rs_Mysql("Surcharge")) = True, 0, rs_Mysql("Surcharge")))
                txtEC.Text = Val(IIf(IsDBNull(rs_Mysql("EduCess")) = True, 0, rs_Mysql("EduCess")))
                txtTaxPayble.Text = Val(IIf(IsDBNull(rs_Mysql("TaxPayable")) = True, 0, rs_Mysql("TaxPayable")))
                txtRelief.Text = Val(IIf(IsDBNull(rs_Mysql("Relief89")) = True, 0, rs_Mysql("Relief89")))
                txtTaxAfterRelief.Text = Val(IIf(IsDBNull(rs_Mysql("BalanceTaxPayable")) = True, 0, rs_Mysql("BalanceTaxPayable")))
                txtTaxDeductedCurrEmployer.Text = Val(IIf(IsDBNull(rs_Mysql("TDSCurrEmployer")) = True, 0, rs_Mysql("TDSCurrEmployer")))
                txtTDSPrevEmployer.Text = Val(IIf(IsDBNull(rs_Mysql("TDSPrevEmployer")) = True, 0, rs_Mysql("TDSPrevEmployer")))
                txtTotalTaxDeducted.Text = Val(IIf(IsDBNull(rs_Mysql("TotalTDS")) = True, 0, rs_Mysql("TotalTDS")))
                txtTaxPayableOrRefund.Text = Val(IIf(IsDBNull(rs_Mysql("BalanceRefund")) = True, 0, rs_Mysql("BalanceRefund")))
                txtPlace.Text = IIf(IsDBNull(rs_Mysql("FormPlace")) = True, "", rs_Mysql("FormPlace"))
                mskDate.Text = IIf(IsDBNull(rs_Mysql("FormDate")) = True, "__/__/____", rs_Mysql("FormDate"))
            End If
            rs_Mysql.Close()
        End If
        ' The investment grid uses three columns: description, section ID as text, and gross
        ' amount as a number.
        sprInvestment_Sheet1.ClearRange(0, 0, sprInvestment_Sheet1.RowCount, sprInvestment_Sheet1.ColumnCount, True)
        Call CheckDatabaseConnection()
        strsql = "Select * From TDS_TRACES_Form16_Investment_Details Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & EscapeSqlText(VB.Left(txtAY.Text, 4)) & "' " & _
                                            " And CertificateNo ='" & EscapeSqlText(strCertNo) & "' And FormType ='" & GalreRenFormType & "'"
        If blnIsMySql = False Then
            rs = GetReader(strsql)
            ' Reset so investment rows start at the top of the sheet.
            i = 0
            Do While rs.Read = True
                If i >= sprInvestment_Sheet1.RowCount - 1 Then sprInvestment_Sheet1.RowCount = sprInvestment_Sheet1.RowCount + 1
                sprInvestment_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(rs("Description")) = True, "", rs("Description"))
                sprInvestment_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(rs("SectionID")) = True, "", rs("SectionID"))
                sprInvestment_Sheet1.Cells(i, 2).Value = Val(IIf(IsDBNull(rs("GrossAmount")) = True, 0, rs("GrossAmount")))
                i = i + 1
            Loop
            rs.Close()
        Else
            rs_Mysql = GetReaderMysql(strsql)
            i = 0
            Do While rs_Mysql.Read = True
                If i >= sprInvestment_Sheet1.RowCount - 1 Then sprInvestment_Sheet1.RowCount = sprInvestment_Sheet1.RowCount + 1
                sprInvestment_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(rs_Mysql("Description")) = True, "", rs_Mysql("Description"))
                sprInvestment_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(rs_Mysql("SectionID")) = True, "", rs_Mysql("SectionID"))
                sprInvestment_Sheet1.Cells(i, 2).Value = Val(IIf(IsDBNull(rs_Mysql("GrossAmount")) = True, 0, rs_Mysql("GrossAmount")))
                i = i + 1
            Loop
            rs_Mysql.Close()
        End If
        ' The ChapVIA grid uses five columns: description, section ID, gross, qualifying and
        ' deductible amounts.
        sprDeduction_Sheet1.ClearRange(0, 0, sprDeduction_Sheet1.RowCount, sprDeduction_Sheet1.ColumnCount, True)
        Call CheckDatabaseConnection()
        strsql = "Select * From TDS_TRACES_Form16_ChapVIA_Details Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & EscapeSqlText(VB.Left(txtAY.Text, 4)) & "' " & _
            " And CertificateNo ='" & EscapeSqlText(strCertNo) & "' And FormType ='" & GalreRenFormType & "'"
        If blnIsMySql = False Then
            rs = GetReader(strsql)
            i = 0
            Do While rs.Read = True
                If i >= sprDeduction_Sheet1.RowCount - 1 Then sprDeduction_Sheet1.RowCount = sprDeduction_Sheet1.RowCount + 1
                sprDeduction_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(rs("Description")) = True, "", rs("Description"))
                sprDeduction_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(rs("SectionID")) = True, "", rs("SectionID"))
                sprDeduction_Sheet1.Cells(i, 2).Value = Val(IIf(IsDBNull(rs("GrossAmount")) = True, 0, rs("GrossAmount")))
                ' Qualifying and deductible amounts go into columns 3 and 4. Nulls become 0, the
                ' same as the gross amount.
                sprDeduction_Sheet1.Cells(i, 3).Value = Val(IIf(IsDBNull(rs("QualifyingAmt")) = True, 0, rs("QualifyingAmt")))
                sprDeduction_Sheet1.Cells(i, 4).Value = Val(IIf(IsDBNull(rs("DeductibleAmt")) = True, 0, rs("DeductibleAmt")))
                i = i + 1
            Loop
            If rs IsNot Nothing Then
                rs.Close()
            End If
        Else
            rs_Mysql = GetReaderMysql(strsql)
            i = 0
            Do While rs_Mysql.Read = True
                If i >= sprDeduction_Sheet1.RowCount - 1 Then sprDeduction_Sheet1.RowCount = sprDeduction_Sheet1.RowCount + 1
                sprDeduction_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(rs_Mysql("Description")) = True, "", rs_Mysql("Description"))
                sprDeduction_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(rs_Mysql("SectionID")) = True, "", rs_Mysql("SectionID"))
                sprDeduction_Sheet1.Cells(i, 2).Value = Val(IIf(IsDBNull(rs_Mysql("GrossAmount")) = True, 0, rs_Mysql("GrossAmount")))
                sprDeduction_Sheet1.Cells(i, 3).Value = Val(IIf(IsDBNull(rs_Mysql("QualifyingAmt")) = True, 0, rs_Mysql("QualifyingAmt")))
                sprDeduction_Sheet1.Cells(i, 4).Value = Val(IIf(IsDBNull(rs_Mysql("DeductibleAmt")) = True, 0, rs_Mysql("DeductibleAmt")))
                i = i + 1
            Loop
            If rs_Mysql IsNot Nothing Then
                rs_Mysql.Close()
            End If
        End If
' Normal completion falls through to this label and leaves without showing a message.
Exit_Err:
        Exit Sub
Err_Renamed:
        ' The message names the form and method and adds Err.Description, so the failing method
        ' can be told apart from others that report the same way.
        MsgBox("Error at frmForm16 : LoadForm16PartB " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        ' Resume clears the error state and leaves through Exit Sub, so the caller gets no
        ' exception and cannot tell the load stopped early.
        Resume Exit_Err
    End Sub

    ''' <summary>
    ''' Prepares a value for use inside single quotes in the SQL built above. The escaping style
    ''' follows the same blnIsMySql flag that chooses the reader.
    ''' </summary>
    Private Function EscapeSqlText(ByVal strValue As String) As String
        ' Nothing becomes an empty string, so the query compares the column with ''.
        If strValue Is Nothing Then Return ""
        ' For MySQL, MySqlHelper.EscapeString backslash-escapes quote characters and backslashes.
        If blnIsMySql = True Then Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(strValue)
        ' For SQL Server, each single quote is doubled, e.g. AB'C becomes AB''C, so the quote
        ' stays part of the value.
        Return strValue.Replace("'", "''")
    End Function
End Class
