' Loads one saved Form 16 Part B certificate into the form from three tables that share the same
' key: assessee number, the assessment year's first four characters, the certificate number, and a
' FormType tag chosen by the checked source radio button. The rows fill the section 10 exemption
' grid, then the Part B text boxes, then the Chapter VI-A deduction grid. Each of the three steps
' checks blnIsMySql to choose between a SQL Server reader from GetReader and a MySQL reader from
' GetReaderMysql, and both branches apply the same column-to-control mapping. Once all three are
' loaded, the tax-after-relief change handler runs so that values derived from the loaded fields
' are refreshed. Any runtime error jumps to one handler that shows a message box and leaves the
' sub. Controls already filled by then keep their new values.
Imports System.ServiceModel.Description
Imports FarPoint.Win.Spread
Imports TPITTDSTools
Imports TPITTDSTools.AssesseeDetailsTDS
Imports TPITTDSTools.Form16B1_Corporate

Partial Public Class frmForm130_16
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Reads the certificate for the selected assessee and year and writes it into the controls.
    ''' strCertNo is the only parameter placed in the SQL. The assessee number comes from
    ''' lblAssesseeNo and the year from txtAY. The controls get their values and nothing is
    ''' returned.
    ''' </summary>
    Private Sub LoadForm16PartB(ByVal strPAN As String, ByVal strCertNo As String)
        ' Old-style error trapping covers the whole sub, so a failure on a query, a reader or a
        ' column lookup skips the remaining steps and goes to Err_Renamed.
        On Error GoTo Err_Renamed
        ' With nothing selected in the certificate list the sub returns before any grid is
        ' cleared, so the screen keeps what was last loaded.
        If cboCertificateList.SelectedIndex = -1 Then Exit Sub
        Dim strSQL As String

        ' The FormType value separates rows saved for the same certificate by different entry
        ' modes. The radio buttons are tested in the order Manual, 24Q, Computation, and the first
        ' checked one sets the tag. The same tag is used in all three queries, so the grids and
        ' boxes always come from the same mode.
        Dim strManual As String = ""
        If radManual.Checked = True Then
            strManual = "16New-Manual"
        Else
            If rad24Q.Checked = True Then
                strManual = "16New-24Q"
            Else
                If radComputation.Checked = True Then
                    strManual = "16New-Corporate"
                End If
            End If
        End If
        ' Clears cell data over the whole sheet while leaving its formatting and row count alone.
        ' Without this, a certificate with fewer section 10 rows than the previous one would show
        ' the old rows below the new ones. The grid never shrinks, so rows added for an earlier
        ' certificate stay as blank rows.
        sprSection10_Sheet1.ClearRange(0, 0, sprSection10_Sheet1.RowCount, sprSection10_Sheet1.ColumnCount, True)

        ' AssesseeNo is placed in the SQL without quotes, as a number taken from the label. AY
        ' keeps only the first four characters of txtAY, so "2023-24" becomes '2023'. The
        ' certificate number has each single quote doubled so that it stays inside its SQL string
        ' literal.
        strSQL = "Select * From TDS_TRACES_Form16New_OtherDeduction10_Details Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & Replace(Strings.Left(txtAY.Text, 4), "'", "''") & "'  And CertificateNo ='" & Replace(strCertNo, "'", "''") & "' And FormType='" & strManual & "'"
        DataGateway.CheckDatabaseConnection()
        ' Both readers are declared but only one is opened on any run, depending on blnIsMySql.
        ' The same variables are reused for all three queries.
        Dim rd As SqlClient.SqlDataReader
        Dim myReader As MySql.Data.MySqlClient.MySqlDataReader

        Dim k As Integer
        If blnIsMySql = False Then
            rd = GetReader(strSQL)
            ' k is the next grid row to fill. It restarts at zero for each grid, so the data
            ' always begins at the top row.
            k = 0
            Do While rd.Read()
                ' The sheet grows so that one empty row always follows the last filled row. With
                ' RowCount 3, rows 0 and 1 are filled as they are; at k = 2 the test 2 >= 2 raises
                ' RowCount to 4 before row 2 is written, leaving row 3 empty for entry.
                If k >= sprSection10_Sheet1.RowCount - 1 Then sprSection10_Sheet1.RowCount = sprSection10_Sheet1.RowCount + 1
                ' Column 0 of the section 10 sheet is not written here. SectionID, Description and
                ' Amount go into columns 1 to 3, and a null text column becomes an empty string.
                sprSection10_Sheet1.Cells(k, 1).Text = IIf(IsDBNull(rd("SectionID")) = True, "", rd("SectionID"))
                sprSection10_Sheet1.Cells(k, 2).Text = IIf(IsDBNull(rd("Description")) = True, "", rd("Description"))
                ' A null amount becomes 0. Val turns the stored number into a Double before it is
                ' set as the cell Value, so the cell holds a number rather than text.
                sprSection10_Sheet1.Cells(k, 3).Value = Val(IIf(IsDBNull(rd("Amount")) = True, 0, rd("Amount")))
                k = k + 1
            Loop
            ' The SQL Server reader is closed before the next query opens another one on this
            ' path.
            rd.Close()
        Else
            ' The MySQL branch repeats the same row growth and column mapping as the SQL Server
            ' loop above, so a change to one must be copied to the other.
            myReader = GetReaderMysql(strSQL)
            k = 0
            Do While myReader.Read()
                If k >= sprSection10_Sheet1.RowCount - 1 Then sprSection10_Sheet1.RowCount = sprSection10_Sheet1.RowCount + 1
                sprSection10_Sheet1.Cells(k, 1).Text = IIf(IsDBNull(myReader("SectionID")) = True, "", myReader("SectionID"))
                sprSection10_Sheet1.Cells(k, 2).Text = IIf(IsDBNull(myReader("Description")) = True, "", myReader("Description"))
                sprSection10_Sheet1.Cells(k, 3).Value = Val(IIf(IsDBNull(myReader("Amount")) = True, 0, myReader("Amount")))
                k = k + 1
            Loop
            myReader.Close()
        End If

        ' The Part B summary table uses the same four-part key. Only the first row returned is
        ' used, even if several match.
        strSQL = "Select * From TDS_TRACES_Form_16New_PartB Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & Replace(Strings.Left(txtAY.Text, 4), "'", "''") & "'  And CertificateNo ='" & Replace(strCertNo, "'", "''") & "' And FormType ='" & strManual & "'"
        DataGateway.CheckDatabaseConnection()
        If blnIsMySql = False Then
            rd = GetReader(strSQL)
            ' If no summary row exists, none of the text boxes below are reset, and they keep the
            ' previous certificate's values while both grids have already been cleared.
            If rd.Read Then
                ' Unlike the other fields, the regime flag uses ToString, which gives an empty
                ' string for DBNull, so the combo box text is cleared rather than defaulted.
                cboNewTaxRegime.Text = rd("OptedNewRegime").ToString
                ' Text fields turn null into an empty string. Numeric fields below turn null into
                ' 0.
                txtCertificateNo.Text = IIf(IsDBNull(rd("CertificateNo")) = True, "", rd("CertificateNo"))
                txtEmployeePAN.Text = IIf(IsDBNull(rd("EmployeePAN")) = True, "", rd("EmployeePAN"))
                ' Each amount goes through Val and is then assigned as text. A stored 50000.00
                ' becomes the Double 50000 and shows as "50000", and a null shows as "0".
                txtSalaryA.Text = Val(IIf(IsDBNull(rd("SalaryA")) = True, 0, rd("SalaryA")))
                txtSalaryB.Text = Val(IIf(IsDBNull(rd("SalaryB")) = True, 0, rd("SalaryB")))
                txtSalaryC.Text = Val(IIf(IsDBNull(rd("SalaryC")) = True, 0, rd("SalaryC")))
                ' Totals such as gross salary are read back as stored, not recomputed here. The
                ' boxes show exactly what was saved with the certificate.
                txtTotalGrossSalary.Text = Val(IIf(IsDBNull(rd("TotalGrossSalary")) = True, 0, rd("TotalGrossSalary")))
                txtTaxablePreviousEmployer.Text = Val(IIf(IsDBNull(rd("PreviousEmployerTaxableSal")) = True, 0, rd("PreviousEmployerTaxableSal")))
                txtTravelConcession10Of5.Text = Val(IIf(IsDBNull(rd("TravelConcession10Of5")) = True, 0, rd("TravelConcession10Of5")))
                txtGratuity10of10.Text = Val(IIf(IsDBNull(rd("Gratuity10of10")) = True, 0, rd("Gratuity10of10")))
                txtCommutedPension10of10A.Text = Val(IIf(IsDBNull(rd("CommutedPension10of10A")) = True, 0, rd("CommutedPension10of10A")))
                txtLeaveEncashment10Of10AA.Text = Val(IIf(IsDBNull(rd("LeaveEncashment10Of10AA")) = True, 0, rd("LeaveEncashment10Of10AA")))
                txtHRA10of13A.Text = Val(IIf(IsDBNull(rd("HRA10of13A")) = True, 0, rd("HRA10of13A")))
                txtOtherSplAllow10of14.Text = Val(IIf(IsDBNull(rd("OtherSplAllow10of14")) = True, 0, rd("OtherSplAllow10of14")))
                txtOtherSection10Exempt.Text = Val(IIf(IsDBNull(rd("OtherSection10Exempt")) = True, 0, rd("OtherSection10Exempt")))
                txtDeduction10.Text = Val(IIf(IsDBNull(rd("Deduction10")) = True, 0, rd("Deduction10")))
                ' Column names in this block are mapped one-to-one onto text boxes whose names
                ' mostly match. Where the names differ, the column string in the rd(...) call is
                ' the one that counts.
                txtCurrEmployerSalaryAfterUnderSec10Ded.Text = Val(IIf(IsDBNull(rd("CurrEmployerSalaryAfterUnderSec10Ded")) = True, 0, rd("CurrEmployerSalaryAfterUnderSec10Ded")))
                txtStandardDeduction.Text = Val(IIf(IsDBNull(rd("StandardDeduction")) = True, 0, rd("StandardDeduction")))
                txtEntertainmentAllowance.Text = Val(IIf(IsDBNull(rd("EntertainmentAllowance")) = True, 0, rd("EntertainmentAllowance")))
                txtProfTax.Text = Val(IIf(IsDBNull(rd("ProfTax")) = True, 0, rd("ProfTax")))
                txtTotal16Deduction.Text = Val(IIf(IsDBNull(rd("Total16Deduction")) = True, 0, rd("Total16Deduction")))
                txtIncomeChargeableToSalary.Text = Val(IIf(IsDBNull(rd("IncomeChargeableToSalary")) = True, 0, rd("IncomeChargeableToSalary")))
                txtTotalHPIncome.Text = Val(IIf(IsDBNull(rd("TotalHPIncome")) = True, 0, rd("TotalHPIncome")))
                txtTotalOtherIncome.Text = Val(IIf(IsDBNull(rd("TotalOtherIncome")) = True, 0, rd("TotalOtherIncome")))
                txtTotalOtherSourceIncome.Text = Val(IIf(IsDBNull(rd("TotalOtherSourceIncome")) = True, 0, rd("TotalOtherSourceIncome")))
                txtGrossTotalIncome.Text = Val(IIf(IsDBNull(rd("GrossTotalIncome")) = True, 0, rd("GrossTotalIncome")))

                ' Column names beginning with a digit, such as "80CGross", are looked up by string
                ' name, which the reader indexer accepts without quoting.
                txt80CGross.Text = Val(IIf(IsDBNull(rd("80CGross")) = True, 0, rd("80CGross")))
                txt80CDeductible.Text = Val(IIf(IsDBNull(rd("80CDeductible")) = True, 0, rd("80CDeductible")))
                txt80CCCGross.Text = Val(IIf(IsDBNull(rd("80CCCGross")) = True, 0, rd("80CCCGross")))
                txt80CCCDeductible.Text = Val(IIf(IsDBNull(rd("80CCCDeductible")) = True, 0, rd("80CCCDeductible")))
                txt80CCD1Gross.Text = Val(IIf(IsDBNull(rd("80CCD1Gross")) = True, 0, rd("80CCD1Gross")))
                txt80CCD1Deductible.Text = Val(IIf(IsDBNull(rd("80CCD1Deductible")) = True, 0, rd("80CCD1Deductible")))
                txt80CCEGross.Text = Val(IIf(IsDBNull(rd("80CCEGross")) = True, 0, rd("80CCEGross")))
                txt80CCEDeductible.Text = Val(IIf(IsDBNull(rd("80CCEDeductible")) = True, 0, rd("80CCEDeductible")))

                txt80CCD1BGross.Text = Val(IIf(IsDBNull(rd("80CCD1BGross")) = True, 0, rd("80CCD1BGross")))
                txt80CCD1BDeductible.Text = Val(IIf(IsDBNull(rd("80CCD1BDeductible")) = True, 0, rd("80CCD1BDeductible")))
                txt80CCD2Gross.Text = Val(IIf(IsDBNull(rd("80CCD2Gross")) = True, 0, rd("80CCD2Gross")))
                txt80CCD2Deductible.Text = Val(IIf(IsDBNull(rd("80CCD2Deductible")) = True, 0, rd("80CCD2Deductible")))

                txt80DGross.Text = Val(IIf(IsDBNull(rd("80DGross")) = True, 0, rd("80DGross")))
                txt80DDeductible.Text = Val(IIf(IsDBNull(rd("80DDeductible")) = True, 0, rd("80DDeductible")))
                txt80EGross.Text = Val(IIf(IsDBNull(rd("80EGross")) = True, 0, rd("80EGross")))
                txt80EDeductible.Text = Val(IIf(IsDBNull(rd("80EDeductible")) = True, 0, rd("80EDeductible")))
                txt80GGross.Text = Val(IIf(IsDBNull(rd("80GGross")) = True, 0, rd("80GGross")))
                ' For 80G, 80TTA and other Chapter VI-A items there are three values: gross,
                ' qualifying and deductible, each in its own box.
                txt80GQualifying.Text = Val(IIf(IsDBNull(rd("80GQualifying")) = True, 0, rd("80GQualifying")))
                txt80GDeductible.Text = Val(IIf(IsDBNull(rd("80GDeductible")) = True, 0, rd("80GDeductible")))
                txt80TTAGross.Text = Val(IIf(IsDBNull(rd("80TTAGross")) = True, 0, rd("80TTAGross")))
                txt80TTAQualifying.Text = Val(IIf(IsDBNull(rd("80TTAQualifying")) = True, 0, rd("80TTAQualifying")))
                txt80TTADeductible.Text = Val(IIf(IsDBNull(rd("80TTADeductible")) = True, 0, rd("80TTADeductible")))
                txtOtherChapVIAGross.Text = Val(IIf(IsDBNull(rd("OtherChapVIAGross")) = True, 0, rd("OtherChapVIAGross")))
                txtOtherChapVIAQualifying.Text = Val(IIf(IsDBNull(rd("OtherChapVIAQualifying")) = True, 0, rd("OtherChapVIAQualifying")))
                txtOtherChapVIADeductible.Text = Val(IIf(IsDBNull(rd("OtherChapVIADeductible")) = True, 0, rd("OtherChapVIADeductible")))
                ' The aggregate deduction box is filled from AggregateChapVIADeduction despite its
                ' shorter control name.
                txtAgrDed.Text = Val(IIf(IsDBNull(rd("AggregateChapVIADeduction")) = True, 0, rd("AggregateChapVIADeduction")))
                txtTotalTaxableIncome.Text = Val(IIf(IsDBNull(rd("TotalTaxableIncome")) = True, 0, rd("TotalTaxableIncome")))
                txtTaxOnTotalIncome.Text = Val(IIf(IsDBNull(rd("TaxOnTotalIncome")) = True, 0, rd("TaxOnTotalIncome")))
                txtRebate87A.Text = Val(IIf(IsDBNull(rd("Rebate87A")) = True, 0, rd("Rebate87A")))
                txtSurcharge.Text = Val(IIf(IsDBNull(rd("Surcharge")) = True, 0, rd("Surcharge")))
                ' The health and education cess box reads the EduCess column.
                txtHealthEduCess.Text = Val(IIf(IsDBNull(rd("EduCess")) = True, 0, rd("EduCess")))
                txtTaxPayble.Text = Val(IIf(IsDBNull(rd("TaxPayable")) = True, 0, rd("TaxPayable")))
                txtRelief.Text = Val(IIf(IsDBNull(rd("Relief89")) = True, 0, rd("Relief89")))
                ' txtTaxAfterRelief is filled from BalanceTaxPayable. Setting its Text can raise
                ' its TextChanged handler during the load, before the remaining fields are set.
                txtTaxAfterRelief.Text = Val(IIf(IsDBNull(rd("BalanceTaxPayable")) = True, 0, rd("BalanceTaxPayable")))
                txtTaxDeductedCurrEmployer.Text = Val(IIf(IsDBNull(rd("TDSCurrEmployer")) = True, 0, rd("TDSCurrEmployer")))
                txtTDSPrevEmployer.Text = Val(IIf(IsDBNull(rd("TDSPrevEmployer")) = True, 0, rd("TDSPrevEmployer")))
                txtTotalTaxDeducted.Text = Val(IIf(IsDBNull(rd("TotalTDS")) = True, 0, rd("TotalTDS")))
                ' The final payable or refund figure comes from the BalanceRefund column.
                txtTaxPayableOrRefund.Text = Val(IIf(IsDBNull(rd("BalanceRefund")) = True, 0, rd("BalanceRefund")))

                txtPlace.Text = IIf(IsDBNull(rd("FormPlace")) = True, "", rd("FormPlace"))
                ' A null date puts the empty mask pattern into the masked box. A stored date is
                ' converted to text by implicit conversion, so its layout follows that conversion
                ' rather than the mask.
                mskDate.Text = IIf(IsDBNull(rd("FormDate")) = True, "__/__/____", rd("FormDate"))
            End If
            rd.Close()
        Else
            ' The MySQL path mirrors the SQL Server mapping field for field. Adding or renaming a
            ' column means editing both blocks the same way.
            myReader = GetReaderMysql(strSQL)
            If myReader.Read Then
                cboNewTaxRegime.Text = myReader("OptedNewRegime").ToString
                txtCertificateNo.Text = IIf(IsDBNull(myReader("CertificateNo")) = True, "", myReader("CertificateNo"))
                txtEmployeePAN.Text = IIf(IsDBNull(myReader("EmployeePAN")) = True, "", myReader("EmployeePAN"))
                txtSalaryA.Text = Val(IIf(IsDBNull(myReader("SalaryA")) = True, 0, myReader("SalaryA")))
                txtSalaryB.Text = Val(IIf(IsDBNull(myReader("SalaryB")) = True, 0, myReader("SalaryB")))
                txtSalaryC.Text = Val(IIf(IsDBNull(myReader("SalaryC")) = True, 0, myReader("SalaryC")))
                txtTotalGrossSalary.Text = Val(IIf(IsDBNull(myReader("TotalGrossSalary")) = True, 0, myReader("TotalGrossSalary")))
                txtTaxablePreviousEmployer.Text = Val(IIf(IsDBNull(myReader("PreviousEmployerTaxableSal")) = True, 0, myReader("PreviousEmployerTaxableSal")))
                txtTravelConcession10Of5.Text = Val(IIf(IsDBNull(myReader("TravelConcession10Of5")) = True, 0, myReader("TravelConcession10Of5")))
                txtGratuity10of10.Text = Val(IIf(IsDBNull(myReader("Gratuity10of10")) = True, 0, myReader("Gratuity10of10")))
                txtCommutedPension10of10A.Text = Val(IIf(IsDBNull(myReader("CommutedPension10of10A")) = True, 0, myReader("CommutedPension10of10A")))
                txtLeaveEncashment10Of10AA.Text = Val(IIf(IsDBNull(myReader("LeaveEncashment10Of10AA")) = True, 0, myReader("LeaveEncashment10Of10AA")))
                txtHRA10of13A.Text = Val(IIf(IsDBNull(myReader("HRA10of13A")) = True, 0, myReader("HRA10of13A")))
                txtOtherSplAllow10of14.Text = Val(IIf(IsDBNull(myReader("OtherSplAllow10of14")) = True, 0, myReader("OtherSplAllow10of14")))
                txtOtherSection10Exempt.Text = Val(IIf(IsDBNull(myReader("OtherSection10Exempt")) = True, 0, myReader("OtherSection10Exempt")))
                txtDeduction10.Text = Val(IIf(IsDBNull(myReader("Deduction10")) = True, 0, myReader("Deduction10")))
                txtCurrEmployerSalaryAfterUnderSec10Ded.Text = Val(IIf(IsDBNull(myReader("CurrEmployerSalaryAfterUnderSec10Ded")) = True, 0, myReader("CurrEmployerSalaryAfterUnderSec10Ded")))
                txtStandardDeduction.Text = Val(IIf(IsDBNull(myReader("StandardDeduction")) = True, 0, myReader("StandardDeduction")))
                txtEntertainmentAllowance.Text = Val(IIf(IsDBNull(myReader("EntertainmentAllowance")) = True, 0, myReader("EntertainmentAllowance")))
                txtProfTax.Text = Val(IIf(IsDBNull(myReader("ProfTax")) = True, 0, myReader("ProfTax")))
                txtTotal16Deduction.Text = Val(IIf(IsDBNull(myReader("Total16Deduction")) = True, 0, myReader("Total16Deduction")))
                txtIncomeChargeableToSalary.Text = Val(IIf(IsDBNull(myReader("IncomeChargeableToSalary")) = True, 0, myReader("IncomeChargeableToSalary")))
                txtTotalHPIncome.Text = Val(IIf(IsDBNull(myReader("TotalHPIncome")) = True, 0, myReader("TotalHPIncome")))
                txtTotalOtherIncome.Text = Val(IIf(IsDBNull(myReader("TotalOtherIncome")) = True, 0, myReader("TotalOtherIncome")))
                txtTotalOtherSourceIncome.Text = Val(IIf(IsDBNull(myReader("TotalOtherSourceIncome")) = True, 0, myReader("TotalOtherSourceIncome")))
                ' Gross total income closes the salary and other-income part. The Chapter VI-A
                ' deduction figures follow.
                txtGrossTotalIncome.Text = Val(IIf(IsDBNull(myReader("GrossTotalIncome")) = True, 0, myReader("GrossTotalIncome")))


                txt80CGross.Text = Val(IIf(IsDBNull(myReader("80CGross")) = True, 0, myReader("80CGross")))
                txt80CDeductible.Text = Val(IIf(IsDBNull(myReader("80CDeductible")) = True, 0, myReader("80CDeductible")))
                txt80CCCGross.Text = Val(IIf(IsDBNull(myReader("80CCCGross")) = True, 0, myReader("80CCCGross")))
                txt80CCCDeductible.Text = Val(IIf(IsDBNull(myReader("80CCCDeductible")) = True, 0, myReader("80CCCDeductible")))
                txt80CCD1Gross.Text = Val(IIf(IsDBNull(myReader("80CCD1Gross")) = True, 0, myReader("80CCD1Gross")))
                txt80CCD1Deductible.Text = Val(IIf(IsDBNull(myReader("80CCD1Deductible")) = True, 0, myReader("80CCD1Deductible")))
                txt80CCEGross.Text = Val(IIf(IsDBNull(myReader("80CCEGross")) = True, 0, myReader("80CCEGross")))
                txt80CCEDeductible.Text = Val(IIf(IsDBNull(myReader("80CCEDeductible")) = True, 0, myReader("80CCEDeductible")))

                txt80CCD1BGross.Text = Val(IIf(IsDBNull(myReader("80CCD1BGross")) = True, 0, myReader("80CCD1BGross")))
                txt80CCD1BDeductible.Text = Val(IIf(IsDBNull(myReader("80CCD1BDeductible")) = True, 0, myReader("80CCD1BDeductible")))
                txt80CCD2Gross.Text = Val(IIf(IsDBNull(myReader("80CCD2Gross")) = True, 0, myReader("80CCD2Gross")))
                txt80CCD2Deductible.Text = Val(IIf(IsDBNull(myReader("80CCD2Deductible")) = True, 0, myReader("80CCD2Deductible")))
                txt80DGross.Text = Val(IIf(IsDBNull(myReader("80DGross")) = True, 0, myReader("80DGross")))
                txt80DDeductible.Text = Val(IIf(IsDBNull(myReader("80DDeductible")) = True, 0, myReader("80DDeductible")))
                txt80EGross.Text = Val(IIf(IsDBNull(myReader("80EGross")) = True, 0, myReader("80EGross")))
                txt80EDeductible.Text = Val(IIf(IsDBNull(myReader("80EDeductible")) = True, 0, myReader("80EDeductible")))
                txt80GGross.Text = Val(IIf(IsDBNull(myReader("80GGross")) = True, 0, myReader("80GGross")))
                txt80GQualifying.Text = Val(IIf(IsDBNull(myReader("80GQualifying")) = True, 0, myReader("80GQualifying")))
                txt80GDeductible.Text = Val(IIf(IsDBNull(myReader("80GDeductible")) = True, 0, myReader("80GDeductible")))
                txt80TTAGross.Text = Val(IIf(IsDBNull(myReader("80TTAGross")) = True, 0, myReader("80TTAGross")))
                txt80TTAQualifying.Text = Val(IIf(IsDBNull(myReader("80TTAQualifying")) = True, 0, myReader("80TTAQualifying")))
                txt80TTADeductible.Text = Val(IIf(IsDBNull(myReader("80TTADeductible")) = True, 0, myReader("80TTADeductible")))
                txtOtherChapVIAGross.Text = Val(IIf(IsDBNull(myReader("OtherChapVIAGross")) = True, 0, myReader("OtherChapVIAGross")))
                txtOtherChapVIAQualifying.Text = Val(IIf(IsDBNull(myReader("OtherChapVIAQualifying")) = True, 0, myReader("OtherChapVIAQualifying")))
                txtOtherChapVIADeductible.Text = Val(IIf(IsDBNull(myReader("OtherChapVIADeductible")) = True, 0, myReader("OtherChapVIADeductible")))
                txtAgrDed.Text = Val(IIf(IsDBNull(myReader("AggregateChapVIADeduction")) = True, 0, myReader("AggregateChapVIADeduction")))
                txtTotalTaxableIncome.Text = Val(IIf(IsDBNull(myReader("TotalTaxableIncome")) = True, 0, myReader("TotalTaxableIncome")))
                txtTaxOnTotalIncome.Text = Val(IIf(IsDBNull(myReader("TaxOnTotalIncome")) = True, 0, myReader("TaxOnTotalIncome")))
                txtRebate87A.Text = Val(IIf(IsDBNull(myReader("Rebate87A")) = True, 0, myReader("Rebate87A")))
                txtSurcharge.Text = Val(IIf(IsDBNull(myReader("Surcharge")) = True, 0, myReader("Surcharge")))
                txtHealthEduCess.Text = Val(IIf(IsDBNull(myReader("EduCess")) = True, 0, myReader("EduCess")))
                ' The column is TaxPayable while the control is named txtTaxPayble. The spelling
                ' of each has to stay as it is for the mapping to work.
                txtTaxPayble.Text = Val(IIf(IsDBNull(myReader("TaxPayable")) = True, 0, myReader("TaxPayable")))
                txtRelief.Text = Val(IIf(IsDBNull(myReader("Relief89")) = True, 0, myReader("Relief89")))
                txtTaxAfterRelief.Text = Val(IIf(IsDBNull(myReader("BalanceTaxPayable")) = True, 0, myReader("BalanceTaxPayable")))
                txtTaxDeductedCurrEmployer.Text = Val(IIf(IsDBNull(myReader("TDSCurrEmployer")) = True, 0, myReader("TDSCurrEmployer")))
                txtTDSPrevEmployer.Text = Val(IIf(IsDBNull(myReader("TDSPrevEmployer")) = True, 0, myReader("TDSPrevEmployer")))
                txtTotalTaxDeducted.Text = Val(IIf(IsDBNull(myReader("TotalTDS")) = True, 0, myReader("TotalTDS")))
                txtTaxPayableOrRefund.Text = Val(IIf(IsDBNull(myReader("BalanceRefund")) = True, 0, myReader("BalanceRefund")))

                txtPlace.Text = IIf(IsDBNull(myReader("FormPlace")) = True, "", myReader("FormPlace"))
                mskDate.Text = IIf(IsDBNull(myReader("FormDate")) = True, "__/__/____", myReader("FormDate"))
            End If
            myReader.Close()
        End If


        ' The deduction grid is cleared the same way as the section 10 grid, just before its own
        ' query. Its rows from an earlier certificate therefore stay visible until this step runs.
        sprDeduction_Sheet1.ClearRange(0, 0, sprDeduction_Sheet1.RowCount, sprDeduction_Sheet1.ColumnCount, True)

        ' Per-section Chapter VI-A detail rows for the same certificate and FormType.
        strSQL = "Select * From TDS_TRACES_Form16New_ChapVIA_Details Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & Replace(Strings.Left(txtAY.Text, 4), "'", "''") & "'  And CertificateNo ='" & Replace(strCertNo, "'", "''") & "' And FormType ='" & strManual & "'"
        DataGateway.CheckDatabaseConnection()
        If blnIsMySql = False Then
            rd = GetReader(strSQL)
            k = 0
            Do While rd.Read()
                If k >= sprDeduction_Sheet1.RowCount - 1 Then sprDeduction_Sheet1.RowCount = sprDeduction_Sheet1.RowCount + 1
                ' This sheet uses columns 0 to 4: description, section, gross, qualifying and
                ' deductible. Its column order differs from the section 10 sheet, where the
                ' section comes before the description.
                sprDeduction_Sheet1.Cells(k, 0).Text = IIf(IsDBNull(rd("Description")) = True, "", rd("Description"))
                sprDeduction_Sheet1.Cells(k, 1).Text = IIf(IsDBNull(rd("SectionID")) = True, "", rd("SectionID"))
                ' All three amounts are stored as numeric cell values, with null read as 0, so
                ' that grid formulas or totals can work on them.
                sprDeduction_Sheet1.Cells(k, 2).Value = Val(IIf(IsDBNull(rd("GrossAmount")) = True, 0, rd("GrossAmount")))
                sprDeduction_Sheet1.Cells(k, 3).Value = Val(IIf(IsDBNull(rd("QualifyingAmt")) = True, 0, rd("QualifyingAmt")))
                sprDeduction_Sheet1.Cells(k, 4).Value = Val(IIf(IsDBNull(rd("DeductibleAmt")) = True, 0, rd("DeductibleAmt")))
                k = k + 1
            Loop
            ' The reader is closed only when it was assigned. Reaching this line means GetReader
            ' returned and Read ran, so the check matters only if GetReader can return Nothing.
            If Not rd Is Nothing Then
                rd.Close()
            End If
        Else
            myReader = GetReaderMysql(strSQL)
            k = 0
            Do While myReader.Read
                If k >= sprDeduction_Sheet1.RowCount - 1 Then sprDeduction_Sheet1.RowCount = sprDeduction_Sheet1.RowCount + 1
                sprDeduction_Sheet1.Cells(k, 0).Text = IIf(IsDBNull(myReader("Description")) = True, "", myReader("Description"))
                sprDeduction_Sheet1.Cells(k, 1).Text = IIf(IsDBNull(myReader("SectionID")) = True, "", myReader("SectionID"))
                sprDeduction_Sheet1.Cells(k, 2).Value = Val(IIf(IsDBNull(myReader("GrossAmount")) = True, 0, myReader("GrossAmount")))
                sprDeduction_Sheet1.Cells(k, 3).Value = Val(IIf(IsDBNull(myReader("QualifyingAmt")) = True, 0, myReader("QualifyingAmt")))
                sprDeduction_Sheet1.Cells(k, 4).Value = Val(IIf(IsDBNull(myReader("DeductibleAmt")) = True, 0, myReader("DeductibleAmt")))
                k = k + 1
            Loop
            If Not myReader Is Nothing Then
                myReader.Close()
            End If
        End If

        ' The change handler is called directly with Nothing for sender and event args.
        ' TextChanged fires only when the text actually changes, so without this call a
        ' certificate whose tax-after-relief equals the previous one would leave the derived
        ' values stale. It runs last so that it sees all three loads finished.
        txtTaxAfterRelief_TextChanged(Nothing, Nothing)

' Normal exit point. The error handler also returns here through Resume.
Exit_Renamed:
        Exit Sub
Err_Renamed:
        ' The message names the form and routine and adds Err.Description, and is shown as an
        ' information box rather than raised to the caller.
        MsgBox("Error at frmForm130_16 : LoadForm16PartB " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        ' Resume clears the error state and continues at the exit label, so the caller never sees
        ' an exception.
        Resume Exit_Renamed
    End Sub
End Class
