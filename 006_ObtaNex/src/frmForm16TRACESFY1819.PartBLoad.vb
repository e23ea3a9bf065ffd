' Loads one employee's saved Form 16 Part B data into this form from three tables, always in the
' same order. First the section 10 exemption rows fill the sprSection10 grid, then the single Part
' B summary row fills the text boxes, and then the Chapter VI-A deduction rows fill the
' sprDeduction grid. Each query is sent to SQL Server through GetReader or to MySQL through
' GetReaderMysql, chosen by TaxPro_TDS.blnIsMySql, and both branches fill the same controls the
' same way. Every reader is closed before the next query starts, and one error handler closes any
' reader left open and reports the failure.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.IO.File
Imports System.Windows.Forms
Imports System.Security.Cryptography
Partial Public Class frmForm16TRACESFY1819
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rows are matched on four keys: the PAN passed in, the assessee number from lblAssesseeNo,
    ''' the first four characters of txtAY, and the form-level strFormType. The two grids are
    ''' cleared and rebuilt on every call. The text boxes are overwritten only when a Part B row
    ''' exists.
    ''' </summary>
    Private Sub LoadForm16PartB(ByVal strPAN As String, ByVal strCertNo As String)


        ' From here on, any runtime error jumps to err_Renamed, so a failed query or a missing
        ' column stops the rest of the load.
        On Error GoTo err_Renamed


        ' With no certificate selected or an empty PAN, nothing is cleared or loaded, so the
        ' controls keep whatever the previous load put in them.
        If cboCertificateList.SelectedIndex = -1 Or strPAN = "" Then Exit Sub
        Dim strSql As String
        Dim rsGen As SqlDataReader = Nothing
        Dim rsGenMysql As MySqlDataReader = Nothing
        Dim J As Integer
        ' Single quotes are doubled so the PAN stays inside its quoted SQL literal, e.g. AB'C
        ' becomes AB''C.
        Dim strPANSql As String = Microsoft.VisualBasic.Replace(strPAN, "'", "''")
        ' Only the first four characters of the assessment year are compared, e.g. "2019-20"
        ' becomes "2019". The same doubling of quotes applies.
        Dim strAYSql As String = Microsoft.VisualBasic.Replace(Microsoft.VisualBasic.Left(txtAY.Text, 4), "'", "''")
        Dim strFormTypeSql As String = Microsoft.VisualBasic.Replace(strFormType, "'", "''")
        ' Val followed by CStr turns the label into a plain number, which is inserted unquoted.
        ' Val reads leading digits only, so "12A" gives "12", and text with no leading digits
        ' gives "0".
        Dim strAssesseeNoSql As String = CStr(Val(lblAssesseeNo.Text))


        ' Clears every cell of the section 10 grid, so rows from a previously loaded PAN cannot
        ' survive when the new PAN has fewer rows. The row count itself is not reduced.
        sprSection10_Sheet1.ClearRange(0, 0, sprSection10_Sheet1.RowCount, sprSection10_Sheet1.ColumnCount, True)
        ' The section 10 detail table is matched on DeducteePAN, whereas the Part B table below
        ' uses EmployeePAN.
        strSql = "Select * From TDS_TRACES_Form16New_OtherDeduction10_Details Where AssesseeNo =" & strAssesseeNoSql & _
                " And AY ='" & strAYSql & "' And FormType='" & strFormTypeSql & "' And DeducteePAN ='" & strPANSql & "'"
        ' Called before each of the three queries, so every reader is opened after the connection
        ' check.
        CheckDatabaseConnection()
        ' The SQL Server and MySQL branches are copies of each other, so a change to the columns
        ' or cells must be made in both.
        If TaxPro_TDS.blnIsMySql = False Then
            rsGen = GetReader(strSql)
            J = 0
            While rsGen.Read()
                ' Adds a row whenever J reaches the last row, so one empty row always stays below
                ' the data. For example, with RowCount 5, rows 0 to 3 are written directly. At J =
                ' 4 the test 4 >= 4 raises RowCount to 6, row 4 is written, and row 5 stays empty.
                If J >= sprSection10_Sheet1.RowCount - 1 Then sprSection10_Sheet1.RowCount = sprSection10_Sheet1.RowCount + 1
                ' IIf evaluates both of its arguments, which is harmless here because reading a
                ' DBNull field does not throw; DBNull is shown as an empty cell.
                sprSection10_Sheet1.Cells(J, 0).Text = IIf(IsDBNull(rsGen("SectionID")), "", rsGen("SectionID"))
                sprSection10_Sheet1.Cells(J, 1).Text = IIf(IsDBNull(rsGen("Description")), "", rsGen("Description"))
                ' Val turns the amount into a Double, and DBNull becomes 0, so the cell always
                ' holds a number.
                sprSection10_Sheet1.Cells(J, 2).Value = Val(IIf(IsDBNull(rsGen("Amount")), 0, rsGen("Amount")))
                J = J + 1
            End While
            rsGen.Close()
        Else
            Dim rsAgMysql As MySqlDataReader
            rsAgMysql = GetReaderMysql(strSql)
            ' rsGenMysql keeps a second reference to the same reader so that err_Renamed can close
            ' it if an error occurs inside this block.
            rsGenMysql = rsAgMysql
            J = 0
            While rsAgMysql.Read()
                If J >= sprSection10_Sheet1.RowCount - 1 Then sprSection10_Sheet1.RowCount = sprSection10_Sheet1.RowCount + 1
                sprSection10_Sheet1.Cells(J, 0).Text = IIf(IsDBNull(rsAgMysql("SectionID")), "", rsAgMysql("SectionID"))
                sprSection10_Sheet1.Cells(J, 1).Text = IIf(IsDBNull(rsAgMysql("Description")), "", rsAgMysql("Description"))
                sprSection10_Sheet1.Cells(J, 2).Value = Val(IIf(IsDBNull(rsAgMysql("Amount")), 0, rsAgMysql("Amount")))
                J = J + 1
            End While
            ' Closed here so the next query does not start while this reader is still open.
            rsAgMysql.Close()
        End If

        ' Only one Part B row per PAN, assessee, year and form type is expected, since just the
        ' first row is read below.
        strSql = "Select * From TDS_TRACES_Form_16New_PartB Where AssesseeNo =" & strAssesseeNoSql & _
        " And AY ='" & strAYSql & "' And FormType='" & strFormTypeSql & "' And EmployeePAN ='" & strPANSql & "'"
        CheckDatabaseConnection()
        If TaxPro_TDS.blnIsMySql = False Then
            rsGen = GetReader(strSql)
            ' If no Part B row matches, none of the text boxes are touched, so they keep values
            ' from an earlier load, unlike the grids, which were cleared.
            If rsGen.Read Then
                ' Text columns fall back to an empty string, and numeric columns fall back to 0
                ' through Val.
                txtCertificateNo.Text = IIf(IsDBNull(rsGen("CertificateNo")), "", rsGen("CertificateNo"))
                txtEmployeePAN.Text = IIf(IsDBNull(rsGen("EmployeePAN")), "", rsGen("EmployeePAN"))
                ' Passing through Val makes the box show a Double's text form, so a stored 1200.50
                ' appears as 1200.5.
                txtSalaryA.Text = Val(IIf(IsDBNull(rsGen("SalaryA")), 0, rsGen("SalaryA")))
                txtSalaryB.Text = Val(IIf(IsDBNull(rsGen("SalaryB")), 0, rsGen("SalaryB")))
                txtSalaryC.Text = Val(IIf(IsDBNull(rsGen("SalaryC")), 0, rsGen("SalaryC")))
                txtTotalGrossSalary.Text = Val(IIf(IsDBNull(rsGen("TotalGrossSalary")), 0, rsGen("TotalGrossSalary")))
                txtTaxablePreviousEmployer.Text = Val(IIf(IsDBNull(rsGen("PreviousEmployerTaxableSal")), 0, rsGen("PreviousEmployerTaxableSal")))
                txtTravelConcession10Of5.Text = Val(IIf(IsDBNull(rsGen("TravelConcession10Of5")), 0, rsGen("TravelConcession10Of5")))
                txtGratuity10of10.Text = Val(IIf(IsDBNull(rsGen("Gratuity10of10")), 0, rsGen("Gratuity10of10")))
                txtCommutedPension10of10A.Text = Val(IIf(IsDBNull(rsGen("CommutedPension10of10A")), 0, rsGen("CommutedPension10of10A")))
                txtLeaveEncashment10Of10AA.Text = Val(IIf(IsDBNull(rsGen("LeaveEncashment10Of10AA")), 0, rsGen("LeaveEncashment10Of10AA")))
                txtHRA10of13A.Text = Val(IIf(IsDBNull(rsGen("HRA10of13A")), 0, rsGen("HRA10of13A")))
                txtOtherSection10Exempt.Text = Val(IIf(IsDBNull(rsGen("OtherSection10Exempt")), 0, rsGen("OtherSection10Exempt")))
                txtDeduction10.Text = Val(IIf(IsDBNull(rsGen("Deduction10")), 0, rsGen("Deduction10")))
                txtCurrEmployerSalaryAfterUnderSec10Ded.Text = Val(IIf(IsDBNull(rsGen("CurrEmployerSalaryAfterUnderSec10Ded")), 0, rsGen("CurrEmployerSalaryAfterUnderSec10Ded")))
                txtStandardDeduction.Text = Val(IIf(IsDBNull(rsGen("StandardDeduction")), 0, rsGen("StandardDeduction")))
                txtEntertainmentAllowance.Text = Val(IIf(IsDBNull(rsGen("EntertainmentAllowance")), 0, rsGen("EntertainmentAllowance")))
                txtProfTax.Text = Val(IIf(IsDBNull(rsGen("ProfTax")), 0, rsGen("ProfTax")))
                txtTotal16Deduction.Text = Val(IIf(IsDBNull(rsGen("Total16Deduction")), 0, rsGen("Total16Deduction")))
                txtIncomeChargeableToSalary.Text = Val(IIf(IsDBNull(rsGen("IncomeChargeableToSalary")), 0, rsGen("IncomeChargeableToSalary")))
                txtTotalHPIncome.Text = Val(IIf(IsDBNull(rsGen("TotalHPIncome")), 0, rsGen("TotalHPIncome")))
                txtTotalOtherIncome.Text = Val(IIf(IsDBNull(rsGen("TotalOtherIncome")), 0, rsGen("TotalOtherIncome")))
                txtTotalOtherSourceIncome.Text = Val(IIf(IsDBNull(rsGen("TotalOtherSourceIncome")), 0, rsGen("TotalOtherSourceIncome")))
                txtGrossTotalIncome.Text = Val(IIf(IsDBNull(rsGen("GrossTotalIncome")), 0, rsGen("GrossTotalIncome")))
                ' Column names that begin with digits work here because fields are looked up by
                ' their string name.
                txt80CGross.Text = Val(IIf(IsDBNull(rsGen("80CGross")), 0, rsGen("80CGross")))
                txt80CDeductible.Text = Val(IIf(IsDBNull(rsGen("80CDeductible")), 0, rsGen("80CDeductible")))
                txt80CCCGross.Text = Val(IIf(IsDBNull(rsGen("80CCCGross")), 0, rsGen("80CCCGross")))
                txt80CCCDeductible.Text = Val(IIf(IsDBNull(rsGen("80CCCDeductible")), 0, rsGen("80CCCDeductible")))
                txt80CCD1Gross.Text = Val(IIf(IsDBNull(rsGen("80CCD1Gross")), 0, rsGen("80CCD1Gross")))
                txt80CCD1Deductible.Text = Val(IIf(IsDBNull(rsGen("80CCD1Deductible")), 0, rsGen("80CCD1Deductible")))
                txt80CCEGross.Text = Val(IIf(IsDBNull(rsGen("80CCEGross")), 0, rsGen("80CCEGross")))
                txt80CCEDeductible.Text = Val(IIf(IsDBNull(rsGen("80CCEDeductible")), 0, rsGen("80CCEDeductible")))
                txt80CCD1BGross.Text = Val(IIf(IsDBNull(rsGen("80CCD1BGross")), 0, rsGen("80CCD1BGross")))
                txt80CCD1BDeductible.Text = Val(IIf(IsDBNull(rsGen("80CCD1BDeductible")), 0, rsGen("80CCD1BDeductible")))
                txt80CCD2Gross.Text = Val(IIf(IsDBNull(rsGen("80CCD2Gross")), 0, rsGen("80CCD2Gross")))
                txt80CCD2Deductible.Text = Val(IIf(IsDBNull(rsGen("80CCD2Deductible")), 0, rsGen("80CCD2Deductible")))
                txt80DGross.Text = Val(IIf(IsDBNull(rsGen("80DGross")), 0, rsGen("80DGross")))
                txt80DDeductible.Text = Val(IIf(IsDBNull(rsGen("80DDeductible")), 0, rsGen("80DDeductible")))
                txt80EGross.Text = Val(IIf(IsDBNull(rsGen("80EGross")), 0, rsGen("80EGross")))
                txt80EDeductible.Text = Val(IIf(IsDBNull(rsGen("80EDeductible")), 0, rsGen("80EDeductible")))
                txt80GGross.Text = Val(IIf(IsDBNull(rsGen("80GGross")), 0, rsGen("80GGross")))
                txt80GQualifying.Text = Val(IIf(IsDBNull(rsGen("80GQualifying")), 0, rsGen("80GQualifying")))
                txt80GDeductible.Text = Val(IIf(IsDBNull(rsGen("80GDeductible")), 0, rsGen("80GDeductible")))
                txt80TTAGross.Text = Val(IIf(IsDBNull(rsGen("80TTAGross")), 0, rsGen("80TTAGross")))
                txt80TTAQualifying.Text = Val(IIf(IsDBNull(rsGen("80TTAQualifying")), 0, rsGen("80TTAQualifying")))
                txt80TTADeductible.Text = Val(IIf(IsDBNull(rsGen("80TTADeductible")), 0, rsGen("80TTADeductible")))
                txtOtherChapVIAGross.Text = Val(IIf(IsDBNull(rsGen("OtherChapVIAGross")), 0, rsGen("OtherChapVIAGross")))
                txtOtherChapVIAQualifying.Text = Val(IIf(IsDBNull(rsGen("OtherChapVIAQualifying")), 0, rsGen("OtherChapVIAQualifying")))
                txtOtherChapVIADeductible.Text = Val(IIf(IsDBNull(rsGen("OtherChapVIADeductible")), 0, rsGen("OtherChapVIADeductible")))
                txtAgrDed.Text = Val(IIf(IsDBNull(rsGen("AggregateChapVIADeduction")), 0, rsGen("AggregateChapVIADeduction")))
                txtTotalTaxableIncome.Text = Val(IIf(IsDBNull(rsGen("TotalTaxableIncome")), 0, rsGen("TotalTaxableIncome")))
                txtTaxOnTotalIncome.Text = Val(IIf(IsDBNull(rsGen("TaxOnTotalIncome")), 0, rsGen("TaxOnTotalIncome")))
                txtRebate87A.Text = Val(IIf(IsDBNull(rsGen("Rebate87A")), 0, rsGen("Rebate87A")))
                txtSurcharge.Text = Val(IIf(IsDBNull(rsGen("Surcharge")), 0, rsGen("Surcharge")))
                ' The EduCess column feeds the health and education cess box.
                txtHealthEduCess.Text = Val(IIf(IsDBNull(rsGen("EduCess")), 0, rsGen("EduCess")))
                txtTaxPayble.Text = Val(IIf(IsDBNull(rsGen("TaxPayable")), 0, rsGen("TaxPayable")))
                txtRelief.Text = Val(IIf(IsDBNull(rsGen("Relief89")), 0, rsGen("Relief89")))
                ' BalanceTaxPayable is the amount after relief, and BalanceRefund on the later
                ' line fills the payable-or-refund box.
                txtTaxAfterRelief.Text = Val(IIf(IsDBNull(rsGen("BalanceTaxPayable")), 0, rsGen("BalanceTaxPayable")))
                txtTaxDeductedCurrEmployer.Text = Val(IIf(IsDBNull(rsGen("TDSCurrEmployer")), 0, rsGen("TDSCurrEmployer")))
                txtTDSPrevEmployer.Text = Val(IIf(IsDBNull(rsGen("TDSPrevEmployer")), 0, rsGen("TDSPrevEmployer")))
                txtTotalTaxDeducted.Text = Val(IIf(IsDBNull(rsGen("TotalTDS")), 0, rsGen("TotalTDS")))
                txtTaxPayableOrRefund.Text = Val(IIf(IsDBNull(rsGen("BalanceRefund")), 0, rsGen("BalanceRefund")))
                txtPlace.Text = IIf(IsDBNull(rsGen("FormPlace")), "", rsGen("FormPlace"))
                ' A missing date is shown as the empty mask pattern, so the masked box shows
                ' blanks rather than a date.
                mskDate.Text = IIf(IsDBNull(rsGen("FormDate")), "__/__/____", rsGen("FormDate"))
                ' Caps the displayed 80CCE deductible at 150000: a stored 175000 shows as 150000,
                ' while 120000 is left as it is. Only the text box changes here, not the stored
                ' row.
                If Val(txt80CCEDeductible.Text) > 150000 Then
                    txt80CCEDeductible.Text = 150000
                End If
            End If
            ' Closed whether or not a row was found, before the deduction query runs.
            rsGen.Close()
        Else
            Dim rsAgMysql As MySqlDataReader
            rsAgMysql = GetReaderMysql(strSql)
            rsGenMysql = rsAgMysql
            ' Same single-row read as the SQL Server branch: if nothing matches, the text boxes
            ' keep their old values.
            If rsAgMysql.Read Then
                txtCertificateNo.Text = IIf(IsDBNull(rsAgMysql("CertificateNo")), "", rsAgMysql("CertificateNo"))
                txtEmployeePAN.Text = IIf(IsDBNull(rsAgMysql("EmployeePAN")), "", rsAgMysql("EmployeePAN"))
                txtSalaryA.Text = Val(IIf(IsDBNull(rsAgMysql("SalaryA")), 0, rsAgMysql("SalaryA")))
                txtSalaryB.Text = Val(IIf(IsDBNull(rsAgMysql("SalaryB")), 0, rsAgMysql("SalaryB")))
                txtSalaryC.Text = Val(IIf(IsDBNull(rsAgMysql("SalaryC")), 0, rsAgMysql("SalaryC")))
                txtTotalGrossSalary.Text = Val(IIf(IsDBNull(rsAgMysql("TotalGrossSalary")), 0, rsAgMysql("TotalGrossSalary")))
                txtTaxablePreviousEmployer.Text = Val(IIf(IsDBNull(rsAgMysql("PreviousEmployerTaxableSal")), 0, rsAgMysql("PreviousEmployerTaxableSal")))
                txtTravelConcession10Of5.Text = Val(IIf(IsDBNull(rsAgMysql("TravelConcession10Of5")), 0, rsAgMysql("TravelConcession10Of5")))
                txtGratuity10of10.Text = Val(IIf(IsDBNull(rsAgMysql("Gratuity10of10")), 0, rsAgMysql("Gratuity10of10")))
                txtCommutedPension10of10A.Text = Val(IIf(IsDBNull(rsAgMysql("CommutedPension10of10A")), 0, rsAgMysql("CommutedPension10of10A")))
                txtLeaveEncashment10Of10AA.Text = Val(IIf(IsDBNull(rsAgMysql("LeaveEncashment10Of10AA")), 0, rsAgMysql("LeaveEncashment10Of10AA")))
                txtHRA10of13A.Text = Val(IIf(IsDBNull(rsAgMysql("HRA10of13A")), 0, rsAgMysql("HRA10of13A")))
                txtOtherSection10Exempt.Text = Val(IIf(IsDBNull(rsAgMysql("OtherSection10Exempt")), 0, rsAgMysql("OtherSection10Exempt")))
                txtDeduction10.Text = Val(IIf(IsDBNull(rsAgMysql("Deduction10")), 0, rsAgMysql("Deduction10")))
                txtCurrEmployerSalaryAfterUnderSec10Ded.Text = Val(IIf(IsDBNull(rsAgMysql("CurrEmployerSalaryAfterUnderSec10Ded")), 0, rsAgMysql("CurrEmployerSalaryAfterUnderSec10Ded")))
                txtStandardDeduction.Text = Val(IIf(IsDBNull(rsAgMysql("StandardDeduction")), 0, rsAgMysql("StandardDeduction")))
                txtEntertainmentAllowance.Text = Val(IIf(IsDBNull(rsAgMysql("EntertainmentAllowance")), 0, rsAgMysql("EntertainmentAllowance")))
                txtProfTax.Text = Val(IIf(IsDBNull(rsAgMysql("ProfTax")), 0, rsAgMysql("ProfTax")))
                txtTotal16Deduction.Text = Val(IIf(IsDBNull(rsAgMysql("Total16Deduction")), 0, rsAgMysql("Total16Deduction")))
                txtIncomeChargeableToSalary.Text = Val(IIf(IsDBNull(rsAgMysql("IncomeChargeableToSalary")), 0, rsAgMysql("IncomeChargeableToSalary")))
                txtTotalHPIncome.Text = Val(IIf(IsDBNull(rsAgMysql("TotalHPIncome")), 0, rsAgMysql("TotalHPIncome")))
                txtTotalOtherIncome.Text = Val(IIf(IsDBNull(rsAgMysql("TotalOtherIncome")), 0, rsAgMysql("TotalOtherIncome")))
                txtTotalOtherSourceIncome.Text = Val(IIf(IsDBNull(rsAgMysql("TotalOtherSourceIncome")), 0, rsAgMysql("TotalOtherSourceIncome")))
                txtGrossTotalIncome.Text = Val(IIf(IsDBNull(rsAgMysql("GrossTotalIncome")), 0, rsAgMysql("GrossTotalIncome")))
                txt80CGross.Text = Val(IIf(IsDBNull(rsAgMysql("80CGross")), 0, rsAgMysql("80CGross")))
                txt80CDeductible.Text = Val(IIf(IsDBNull(rsAgMysql("80CDeductible")), 0, rsAgMysql("80CDeductible")))
                txt80CCCGross.Text = Val(IIf(IsDBNull(rsAgMysql("80CCCGross")), 0, rsAgMysql("80CCCGross")))
                txt80CCCDeductible.Text = Val(IIf(IsDBNull(rsAgMysql("80CCCDeductible")), 0, rsAgMysql("80CCCDeductible")))
                txt80CCD1Gross.Text = Val(IIf(IsDBNull(rsAgMysql("80CCD1Gross")), 0, rsAgMysql("80CCD1Gross")))
                txt80CCD1Deductible.Text = Val(IIf(IsDBNull(rsAgMysql("80CCD1Deductible")), 0, rsAgMysql("80CCD1Deductible")))
                txt80CCEGross.Text = Val(IIf(IsDBNull(rsAgMysql("80CCEGross")), 0, rsAgMysql("80CCEGross")))
                txt80CCEDeductible.Text = Val(IIf(IsDBNull(rsAgMysql("80CCEDeductible")), 0, rsAgMysql("80CCEDeductible")))
                txt80CCD1BGross.Text = Val(IIf(IsDBNull(rsAgMysql("80CCD1BGross")), 0, rsAgMysql("80CCD1BGross")))
                txt80CCD1BDeductible.Text = Val(IIf(IsDBNull(rsAgMysql("80CCD1BDeductible")), 0, rsAgMysql("80CCD1BDeductible")))
                txt80CCD2Gross.Text = Val(IIf(IsDBNull(rsAgMysql("80CCD2Gross")), 0, rsAgMysql("80CCD2Gross")))
                txt80CCD2Deductible.Text = Val(IIf(IsDBNull(rsAgMysql("80CCD2Deductible")), 0, rsAgMysql("80CCD2Deductible")))
                txt80DGross.Text = Val(IIf(IsDBNull(rsAgMysql("80DGross")), 0, rsAgMysql("80DGross")))
                txt80DDeductible.Text = Val(IIf(IsDBNull(rsAgMysql("80DDeductible")), 0, rsAgMysql("80DDeductible")))
                txt80EGross.Text = Val(IIf(IsDBNull(rsAgMysql("80EGross")), 0, rsAgMysql("80EGross")))
                txt80EDeductible.Text = Val(IIf(IsDBNull(rsAgMysql("80EDeductible")), 0, rsAgMysql("80EDeductible")))
                txt80GGross.Text = Val(IIf(IsDBNull(rsAgMysql("80GGross")), 0, rsAgMysql("80GGross")))
                txt80GQualifying.Text = Val(IIf(IsDBNull(rsAgMysql("80GQualifying")), 0, rsAgMysql("80GQualifying")))
                txt80GDeductible.Text = Val(IIf(IsDBNull(rsAgMysql("80GDeductible")), 0, rsAgMysql("80GDeductible")))
                txt80TTAGross.Text = Val(IIf(IsDBNull(rsAgMysql("80TTAGross")), 0, rsAgMysql("80TTAGross")))
                txt80TTAQualifying.Text = Val(IIf(IsDBNull(rsAgMysql("80TTAQualifying")), 0, rsAgMysql("80TTAQualifying")))
                txt80TTADeductible.Text = Val(IIf(IsDBNull(rsAgMysql("80TTADeductible")), 0, rsAgMysql("80TTADeductible")))
                txtOtherChapVIAGross.Text = Val(IIf(IsDBNull(rsAgMysql("OtherChapVIAGross")), 0, rsAgMysql("OtherChapVIAGross")))
                txtOtherChapVIAQualifying.Text = Val(IIf(IsDBNull(rsAgMysql("OtherChapVIAQualifying")), 0, rsAgMysql("OtherChapVIAQualifying")))
                txtOtherChapVIADeductible.Text = Val(IIf(IsDBNull(rsAgMysql("OtherChapVIADeductible")), 0, rsAgMysql("OtherChapVIADeductible")))
                txtAgrDed.Text = Val(IIf(IsDBNull(rsAgMysql("AggregateChapVIADeduction")), 0, rsAgMysql("AggregateChapVIADeduction")))
                txtTotalTaxableIncome.Text = Val(IIf(IsDBNull(rsAgMysql("TotalTaxableIncome")), 0, rsAgMysql("TotalTaxableIncome")))
                txtTaxOnTotalIncome.Text = Val(IIf(IsDBNull(rsAgMysql("TaxOnTotalIncome")), 0, rsAgMysql("TaxOnTotalIncome")))
                txtRebate87A.Text = Val(IIf(IsDBNull(rsAgMysql("Rebate87A")), 0, rsAgMysql("Rebate87A")))
                txtSurcharge.Text = Val(IIf(IsDBNull(rsAgMysql("Surcharge")), 0, rsAgMysql("Surcharge")))
                txtHealthEduCess.Text = Val(IIf(IsDBNull(rsAgMysql("EduCess")), 0, rsAgMysql("EduCess")))
                txtTaxPayble.Text = Val(IIf(IsDBNull(rsAgMysql("TaxPayable")), 0, rsAgMysql("TaxPayable")))
                txtRelief.Text = Val(IIf(IsDBNull(rsAgMysql("Relief89")), 0, rsAgMysql("Relief89")))
                txtTaxAfterRelief.Text = Val(IIf(IsDBNull(rsAgMysql("BalanceTaxPayable")), 0, rsAgMysql("BalanceTaxPayable")))
                txtTaxDeductedCurrEmployer.Text = Val(IIf(IsDBNull(rsAgMysql("TDSCurrEmployer")), 0, rsAgMysql("TDSCurrEmployer")))
                txtTDSPrevEmployer.Text = Val(IIf(IsDBNull(rsAgMysql("TDSPrevEmployer")), 0, rsAgMysql("TDSPrevEmployer")))
                txtTotalTaxDeducted.Text = Val(IIf(IsDBNull(rsAgMysql("TotalTDS")), 0, rsAgMysql("TotalTDS")))
                txtTaxPayableOrRefund.Text = Val(IIf(IsDBNull(rsAgMysql("BalanceRefund")), 0, rsAgMysql("BalanceRefund")))
                txtPlace.Text = IIf(IsDBNull(rsAgMysql("FormPlace")), "", rsAgMysql("FormPlace"))
                mskDate.Text = IIf(IsDBNull(rsAgMysql("FormDate")), "__/__/____", rsAgMysql("FormDate"))
                ' Same 150000 cap on the displayed 80CCE deductible as in the SQL Server branch.
                If Val(txt80CCEDeductible.Text) > 150000 Then
                    txt80CCEDeductible.Text = 150000
                End If
            End If
            ' Closed before the Chapter VI-A query, matching the SQL Server branch.
            rsAgMysql.Close()
        End If
        ' Cleared the same way as the section 10 grid, so deduction rows of the previous PAN do
        ' not remain.
        sprDeduction_Sheet1.ClearRange(0, 0, sprDeduction_Sheet1.RowCount, sprDeduction_Sheet1.ColumnCount, True)
        ' In this grid, Description goes in column 0 and SectionID in column 1, the reverse of the
        ' section 10 grid.
        strSql = "Select * From TDS_TRACES_Form16New_ChapVIA_Details Where AssesseeNo =" & strAssesseeNoSql & _
        " And AY ='" & strAYSql & "' And FormType='" & strFormTypeSql & "' And DeducteePAN ='" & strPANSql & "'"
        CheckDatabaseConnection()

        If TaxPro_TDS.blnIsMySql = False Then
            rsGen = GetReader(strSql)
            J = 0
            While rsGen.Read()
                ' Same growth rule as the section 10 grid: one spare empty row is kept below the
                ' last filled row.
                If J >= sprDeduction_Sheet1.RowCount - 1 Then sprDeduction_Sheet1.RowCount = sprDeduction_Sheet1.RowCount + 1
                sprDeduction_Sheet1.Cells(J, 0).Text = IIf(IsDBNull(rsGen("Description")), "", rsGen("Description"))
                sprDeduction_Sheet1.Cells(J, 1).Text = IIf(IsDBNull(rsGen("SectionID")), "", rsGen("SectionID"))
                ' Gross, qualifying and deductible amounts fill columns 2 to 4 as numbers, with
                ' DBNull shown as 0.
                sprDeduction_Sheet1.Cells(J, 2).Value = Val(IIf(IsDBNull(rsGen("GrossAmount")), 0, rsGen("GrossAmount")))
                sprDeduction_Sheet1.Cells(J, 3).Value = Val(IIf(IsDBNull(rsGen("QualifyingAmt")), 0, rsGen("QualifyingAmt")))
                sprDeduction_Sheet1.Cells(J, 4).Value = Val(IIf(IsDBNull(rsGen("DeductibleAmt")), 0, rsGen("DeductibleAmt")))
                J = J + 1
            End While
            ' The reader is closed only when one was actually returned.
            If Not rsGen Is Nothing Then rsGen.Close()
        Else
            Dim rsAgMysql As MySqlDataReader
            rsAgMysql = GetReaderMysql(strSql)
            rsGenMysql = rsAgMysql
            J = 0
            ' Same row-growth and column layout as the SQL Server branch above.
            While rsAgMysql.Read()
                If J >= sprDeduction_Sheet1.RowCount - 1 Then sprDeduction_Sheet1.RowCount = sprDeduction_Sheet1.RowCount + 1
                sprDeduction_Sheet1.Cells(J, 0).Text = IIf(IsDBNull(rsAgMysql("Description")), "", rsAgMysql("Description"))
                sprDeduction_Sheet1.Cells(J, 1).Text = IIf(IsDBNull(rsAgMysql("SectionID")), "", rsAgMysql("SectionID"))
                sprDeduction_Sheet1.Cells(J, 2).Value = Val(IIf(IsDBNull(rsAgMysql("GrossAmount")), 0, rsAgMysql("GrossAmount")))
                sprDeduction_Sheet1.Cells(J, 3).Value = Val(IIf(IsDBNull(rsAgMysql("QualifyingAmt")), 0, rsAgMysql("QualifyingAmt")))
                sprDeduction_Sheet1.Cells(J, 4).Value = Val(IIf(IsDBNull(rsAgMysql("DeductibleAmt")), 0, rsAgMysql("DeductibleAmt")))
                J = J + 1
            End While
            ' Closes the MySQL reader, after which the method falls through to sub_exit.
            If Not rsAgMysql Is Nothing Then rsAgMysql.Close()
        End If
' Shared exit point, used both by normal completion and by the Resume in the error handler.
sub_exit:
        Exit Sub
err_Renamed:
        ' rsGen can be Nothing, either on the MySQL path or when the error happens before the
        ' first reader opens. IsClosed prevents a second Close on a reader that already finished.
        If Not rsGen Is Nothing AndAlso Not rsGen.IsClosed Then rsGen.Close()
        ' Closes a MySQL reader only if it is still open, for the same reasons as the check above.
        If Not rsGenMysql Is Nothing AndAlso Not rsGenMysql.IsClosed Then rsGenMysql.Close()
        ' Shows the method name together with Err.Description. Controls filled before the error
        ' keep their new values, so the form can show a partial load.
        MsgBox("Error at frmForm16TRACESFY1819 : LoadForm16PartB " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        ' Resume clears the error state and leaves through sub_exit, so the error is never passed
        ' back to the caller.
        Resume sub_exit
    End Sub

End Class
