' Saves the Form 16 certificate shown on the form into a series of MySQL tables, one table at a
' time, replacing the stored rows for the current key with rows built from the text boxes and
' spread sheets. Each table goes through the same sequence: build a Delete statement, snapshot the
' matching rows by turning it into a Select, run the delete, reload the Select to get a typed
' DataTable, add new rows, and push them with UpdateDataSet. If the push reports failure, the
' snapshot is passed to RestoreRows. An unexpected error jumps to a handler that does the same for
' the table in progress.
Imports System.Data
Imports MySql.Data.MySqlClient
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.CalcEngine

Partial Public Class frmForm16
    Inherits Form

    ''' <summary>
    ''' Rows are keyed by AssesseeNo, the first four characters of the AY text and FormType, and
    ''' every table except the file header and trailer also uses CertificateNo. So the header and
    ''' trailer hold one row set per assessee, year and mode, and saving any certificate in that
    ''' mode replaces them. Any runtime error outside the address block jumps to L2.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        On Error GoTo L2
        ' The PAN is captured once here and reused as DeducteePAN for the four detail grids
        ' further down. The annexure rows read the text box directly instead.
        Dim EmpPAN As String = txtEmployeePAN.Text
        Dim SQL As String
        ' dtOld holds the pre-delete snapshot of whichever table is being rewritten. blnDeleted is
        ' True while that table's delete has run but its replacement rows have not yet been
        ' pushed, so the L2 handler knows whether a restore is needed.
        Dim dtOld As DataTable, blnDeleted As Boolean
        ' FORMTYPE stays empty when none of the three mode buttons is checked. In that case the
        ' save still continues, and every key and every row uses an empty FormType.
        Dim FORMTYPE As String = ""

        ' Manual mode needs no certificate number up front. The 24Q and Corporate modes refuse to
        ' save without one, and the message tells the user to obtain it from the Generate
        ' Certificate button first.
        If radManual.Checked = True Then
            FORMTYPE = "16-Manual"
        ElseIf rad24Q.Checked = True Then
            FORMTYPE = "16-24Q"
            If txtCertificateNo.Text = "" Then
                MsgBox("Certificate No. can not be blank. First generate the certificate from Generate Certificate button. If you want to prepare the certificate manualy then select mode as Manual and first click on New button and then enter the details", MsgBoxStyle.Information)
                Exit Sub
            End If
        ElseIf radComputation.Checked = True Then
            FORMTYPE = "16-Corporate"
            If txtCertificateNo.Text = "" Then
                MsgBox("Certificate No. can not be blank. First generate the certificate from Generate Certificate button. If you want to prepare the certificate manualy then select mode as Manual and first click on New button and then enter the details", MsgBoxStyle.Information)
                Exit Sub
            End If
        End If


        ' Manual mode obtains its number here, before the employee-name check. A number can
        ' therefore be requested even when the save then stops because the name is blank.
        If radManual.Checked = True And txtCertificateNo.Text = "" Then
            GetCertificateNo()
        End If

        If radManual.Checked = True Then
            If txtEmployeeName.Text = "" Then
                MsgBox("Please Provide the Employee Name", MsgBoxStyle.Information)
                Exit Sub
            End If
        End If

        ' Only the first four characters of the AY text form the key; for example, a
        ' seven-character entry such as "ABCD-EF" is keyed as "ABCD". The same truncation is
        ' written into every AY column below. The AY and certificate keys are escaped because they
        ' are spliced into quoted literals in the SQL text.
        Dim AYKey As String = MySqlHelper.EscapeString(Strings.Left(txtAY.Text, 4))
        Dim CertNoKey As String = MySqlHelper.EscapeString(txtCertificateNo.Text)

        ' The snapshot Select is derived from this exact string by replacing "Delete From" with
        ' "Select * From". The Delete text must therefore keep that prefix and share its Where
        ' clause with the Select built afterwards.
        SQL = "Delete From TDS_TRACES_Certificate_FileHeader_16 Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & AYKey & "' And FormType='" & FORMTYPE & "' "
        CheckDatabaseConnection()
        ' The snapshot has to be taken before RunSql. Once the delete has run, these rows could no
        ' longer be read to hand to RestoreRows.
        dtOld = GetTable(Replace(SQL, "Delete From", "Select * From"))
        blnDeleted = RunSql(SQL)

        Dim dtFH As New DataTable
        ' Querying the same key again after the delete gives a DataTable that carries the table's
        ' columns. NewRow then produces a row with the right schema, and UpdateDataSet is driven
        ' by this same Select text.
        SQL = "Select * From TDS_TRACES_Certificate_FileHeader_16 Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & AYKey & "' And FormType='" & FORMTYPE & "'"
        dtFH = GetTable(SQL)
        Dim drFH As DataRow
        drFH = dtFH.NewRow
        ' Val turns the label text into a number and yields 0 when the text does not begin with
        ' digits.
        drFH("AssesseeNo") = Val(lblAssesseeNo.Text)
        drFH("AY") = Strings.Left(txtAY.Text, 4)
        drFH("DeductorName") = txtEmployerName.Text
        drFH("DeductorAddress1") = txtEmployerAddress.Text
        ' Header columns that have no field on this screen are written as empty strings rather
        ' than left unset.
        drFH("DeductorAddress2") = ""
        drFH("DeductorAddress3") = ""
        drFH("DeductorAddress4") = ""
        drFH("DeductorAddress5") = ""
        drFH("DeductorState") = ""
        drFH("DeductorPincode") = ""
        drFH("DeductorPhone") = ""
        drFH("DeductorEmail") = ""
        drFH("DeductorPAN") = txtEmployerPAN.Text
        drFH("DeductorTAN") = txtTAN.Text
        drFH("ProvReceiptNo") = ""
        drFH("CITName") = txtCITAddress.Text
        drFH("CITAddress1") = ""
        drFH("CITAddress2") = ""
        drFH("CITAddress3") = ""
        drFH("CITAddress4") = ""
        drFH("CITAddress5") = ""
        drFH("CITCity") = txtCITCity.Text
        drFH("CITPin") = txtCITPin.Text
        ' The header keeps the period exactly as typed in the masked boxes. The certificate info
        ' row below stores a reformatted date instead.
        drFH("PeriodFrom") = mskPeriodFrom.Text
        drFH("PeriodTo") = mskPeriodTo.Text
        drFH("LastUudatedOn") = ""
        drFH("FormType") = FORMTYPE
        dtFH.Rows.Add(drFH)
        ' On failure, RestoreRows gets the Select for this key together with the snapshot taken
        ' before the delete. Whether the push succeeded or not, blnDeleted is cleared next, so a
        ' later error will not restore this table again.
        If Not UpdateDataSet(SQL, dtFH) Then RestoreRows(SQL, dtOld)
        blnDeleted = False

        ' The trailer is keyed like the header, without CertificateNo, so it is also shared by
        ' every certificate of this assessee, year and mode.
        SQL = "Delete From TDS_TRACES_Certificate_File_Traler_16 Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & AYKey & "' And FormType='" & FORMTYPE & "'"
        CheckDatabaseConnection()
        dtOld = GetTable(Replace(SQL, "Delete From", "Select * From"))
        blnDeleted = RunSql(SQL)
        Dim dtFT As New DataTable
        SQL = "Select * From TDS_TRACES_Certificate_File_Traler_16 Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & AYKey & "' And FormType='" & FORMTYPE & "'"
        dtFT = GetTable(SQL)
        Dim drFT As DataRow
        drFT = dtFT.NewRow
        drFT("AssesseeNo") = Val(lblAssesseeNo.Text)
        drFT("AY") = Strings.Left(txtAY.Text, 4)
        drFT("FormType") = FORMTYPE
        ' The running application's product version is stored with the trailer row.
        drFT("UtilityVersion") = Application.ProductVersion
        drFT("AuthorizePerson") = txtPersonResponsibleName.Text
        drFT("AuthorizePersonFatherName") = txtSonOrDaughterOf.Text
        drFT("Designation") = txtCapacity.Text
        drFT("CityPlace") = txtPlace.Text
        dtFT.Rows.Add(drFT)
        If Not UpdateDataSet(SQL, dtFT) Then RestoreRows(SQL, dtOld)
        blnDeleted = False


        ' From this table on, every key includes CertificateNo, so only the rows belonging to this
        ' one certificate are replaced.
        SQL = "Delete From TDS_TRACES_Certificate_Info_16 Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & AYKey & "' And FormType='" & FORMTYPE & "' And CertificateNo='" & CertNoKey & "'"
        CheckDatabaseConnection()
        dtOld = GetTable(Replace(SQL, "Delete From", "Select * From"))
        blnDeleted = RunSql(SQL)
        Dim dtCI As New DataTable
        SQL = "Select * From TDS_TRACES_Certificate_Info_16 Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & AYKey & "' And FormType='" & FORMTYPE & "' And CertificateNo='" & CertNoKey & "'"
        dtCI = GetTable(SQL)
        Dim drCI As DataRow
        drCI = dtCI.NewRow
        drCI("AssesseeNo") = Val(lblAssesseeNo.Text)
        drCI("AY") = Strings.Left(txtAY.Text, 4)
        drCI("FormType") = FORMTYPE
        If IsDate(mskPeriodFrom.Text).ToString.Trim Then drCI("PeriodFrom") = CDate(mskPeriodFrom.Text).ToString("dd-MMM-yyyy")
        ' A period box whose text does not parse as a date leaves its column unset on the new row.
        ' A valid one is stored as text in day, abbreviated month, year form.
        If IsDate(mskPeriodTo.Text) Then drCI("PeriodTo") = CDate(mskPeriodTo.Text).ToString("dd-MMM-yyyy")
        drCI("DeducteeName") = txtEmployeeName.Text
        drCI("DeducteePAN") = txtEmployeePAN.Text
        ' Error trapping is suspended around the address split, so a failing column write skips
        ' that line instead of jumping to L2. Trapping is switched back to L2 immediately after
        ' the block.
        On Error Resume Next
        ' Each line of the multi-line address box fills one column in order. Text with no line
        ' breaks fills only Address1, and any lines after the fifth are dropped.
        Dim strAddress As String() = Split(txtEmployeeAddress.Text, vbCrLf)
        If strAddress.Length > 0 Then drCI("Address1") = strAddress(0)
        If strAddress.Length > 1 Then drCI("Address2") = strAddress(1)
        If strAddress.Length > 2 Then drCI("Address3") = strAddress(2)
        If strAddress.Length > 3 Then drCI("Address4") = strAddress(3)
        If strAddress.Length > 4 Then drCI("Address5") = strAddress(4)
        On Error GoTo L2
        drCI("CertificateNo") = txtCertificateNo.Text
        drCI("TotalTDSDeposited") = Val(txtTotalOfTotalTaxDeposited.Text)
        ' The amount in words is derived from the total tax deducted, not from the deposited total
        ' stored on the line above.
        drCI("AmtToWord") = AmtToWords(Val(txtTotalOfTotalTaxDeducted.Text))
        drCI("TotalTDSDeducted") = Val(txtTotalOfTotalTaxDeducted.Text)
        dtCI.Rows.Add(drCI)
        If Not UpdateDataSet(SQL, dtCI) Then RestoreRows(SQL, dtOld)
        blnDeleted = False

        'Save the Summary Table
        SQL = "Delete From TDS_TRACES_Form16_Payment_Summary Where AssesseeNo =" & lblAssesseeNo.Text & _
                            " And AY ='" & AYKey & _
                            "' And FormType ='" & FORMTYPE & _
                            "' And CertificateNo='" & CertNoKey & "'"
        dtOld = GetTable(Replace(SQL, "Delete From", "Select * From"))
        blnDeleted = RunSql(SQL)

        Dim dtSummary As New DataTable
        SQL = "Select * From TDS_TRACES_Form16_Payment_Summary Where AssesseeNo =" & lblAssesseeNo.Text & _
                            " And AY ='" & AYKey & _
                            "' And FormType ='" & FORMTYPE & _
                            "' And CertificateNo='" & CertNoKey & "'"
        dtSummary = GetTable(SQL)
        Dim drSummary As DataRow

        ' One summary row is written per quarter, and only when at least one of its three amounts
        ' is positive. For example, paid 0, deducted 0 and deposited 500 still yields a row, while
        ' three blank boxes yield none. The four blocks differ only in the text box suffix and the
        ' Quarter label, Q1 to Q4.
        If Val(txtAmtPaid1.Text) > 0 Or Val(txtTotalTaxDeducted1.Text) > 0 Or Val(txtTotalTaxDeposited1.Text) > 0 Then
            drSummary = dtSummary.NewRow
            drSummary("AssesseeNo") = Val(lblAssesseeNo.Text)
            drSummary("AY") = Strings.Left(txtAY.Text, 4)
            drSummary("AmtPaid") = Val(txtAmtPaid1.Text)
            drSummary("TaxAmtDeducted") = Val(txtTotalTaxDeducted1.Text)
            drSummary("TaxAmtDeposited") = Val(txtTotalTaxDeposited1.Text)
            drSummary("ReceiptNo") = txtReceiptNumber1.Text
            drSummary("Quarter") = "Q1"
            drSummary("BookingStatus") = ""
            drSummary("CertificateNo") = txtCertificateNo.Text
            drSummary("FormType") = FORMTYPE
            dtSummary.Rows.Add(drSummary)
        End If

        If Val(txtAmtPaid2.Text) > 0 Or Val(txtTotalTaxDeducted2.Text) > 0 Or Val(txtTotalTaxDeposited2.Text) > 0 Then
            drSummary = dtSummary.NewRow
            drSummary("AssesseeNo") = Val(lblAssesseeNo.Text)
            drSummary("AY") = Strings.Left(txtAY.Text, 4)
            drSummary("AmtPaid") = Val(txtAmtPaid2.Text)
            drSummary("TaxAmtDeducted") = Val(txtTotalTaxDeducted2.Text)
            drSummary("TaxAmtDeposited") = Val(txtTotalTaxDeposited2.Text)
            drSummary("ReceiptNo") = txtReceiptNumber2.Text
            drSummary("Quarter") = "Q2"
            drSummary("BookingStatus") = ""
            drSummary("CertificateNo") = txtCertificateNo.Text
            drSummary("FormType") = FORMTYPE
            dtSummary.Rows.Add(drSummary)
        End If

        If Val(txtAmtPaid3.Text) > 0 Or Val(txtTotalTaxDeducted3.Text) > 0 Or Val(txtTotalTaxDeposited3.Text) > 0 Then
            drSummary = dtSummary.NewRow
            drSummary("AssesseeNo") = Val(lblAssesseeNo.Text)
            drSummary("AY") = Strings.Left(txtAY.Text, 4)
            drSummary("AmtPaid") = Val(txtAmtPaid3.Text)
            drSummary("TaxAmtDeducted") = Val(txtTotalTaxDeducted3.Text)
            drSummary("TaxAmtDeposited") = Val(txtTotalTaxDeposited3.Text)
            drSummary("ReceiptNo") = txtReceiptNumber3.Text
            drSummary("Quarter") = "Q3"
            drSummary("BookingStatus") = ""
            drSummary("CertificateNo") = txtCertificateNo.Text
            drSummary("FormType") = FORMTYPE
            dtSummary.Rows.Add(drSummary)
        End If

        If Val(txtAmtPaid4.Text) > 0 Or Val(txtTotalTaxDeducted4.Text) > 0 Or Val(txtTotalTaxDeposited4.Text) > 0 Then
            drSummary = dtSummary.NewRow
            drSummary("AssesseeNo") = Val(lblAssesseeNo.Text)
            drSummary("AY") = Strings.Left(txtAY.Text, 4)
            drSummary("AmtPaid") = Val(txtAmtPaid4.Text)
            drSummary("TaxAmtDeducted") = Val(txtTotalTaxDeducted4.Text)
            drSummary("TaxAmtDeposited") = Val(txtTotalTaxDeposited4.Text)
            drSummary("ReceiptNo") = txtReceiptNumber4.Text
            drSummary("Quarter") = "Q4"
            drSummary("BookingStatus") = ""
            drSummary("CertificateNo") = txtCertificateNo.Text
            drSummary("FormType") = FORMTYPE
            dtSummary.Rows.Add(drSummary)
        End If

        ' All qualifying quarter rows go in a single push; dtSummary holds no new rows when no
        ' quarter qualified.
        If Not UpdateDataSet(SQL, dtSummary) Then RestoreRows(SQL, dtOld)
        blnDeleted = False

        'Annexure I
        SQL = "Delete From TDS_TRACES_AnnexureI_BIN_Details_16 Where AssesseeNo =" & lblAssesseeNo.Text & _
                        " And AY ='" & AYKey & _
                        "' And FormType ='" & FORMTYPE & _
                        "' And CertificateNo='" & CertNoKey & "'"
        dtOld = GetTable(Replace(SQL, "Delete From", "Select * From"))
        blnDeleted = RunSql(SQL)

        Dim dtAnnexureI As New DataTable
        SQL = "Select * From TDS_TRACES_AnnexureI_BIN_Details_16 Where AssesseeNo =" & lblAssesseeNo.Text & _
                                    " And AY ='" & AYKey & _
                                    "' And FormType ='" & FORMTYPE & _
                                    "' And CertificateNo='" & CertNoKey & "'"
        dtAnnexureI = GetTable(SQL)
        Dim drAnnexureI As DataRow
        Dim rowcnt As Integer
        ' Subtracting 1 turns the sheet's non-empty row count into a zero-based loop bound, so an
        ' empty sheet gives -1 and the loop does not run. This loop writes every row it reaches
        ' without testing any value.
        rowcnt = sprAnnexureI_Sheet1.NonEmptyRowCount - 1
        For I As Integer = 0 To rowcnt
            drAnnexureI = dtAnnexureI.NewRow
            drAnnexureI("AssesseeNo") = Val(lblAssesseeNo.Text)
            drAnnexureI("AY") = Strings.Left(txtAY.Text, 4)
            ' Column 0 is read through Value so that Val gets the numeric content. The other
            ' columns are read as displayed text, so the deposit date is stored in whatever format
            ' the cell shows.
            drAnnexureI("TaxDeposited") = Val(sprAnnexureI_Sheet1.Cells(I, 0).Value)
            drAnnexureI("ReceiptNo0f24G") = sprAnnexureI_Sheet1.Cells(I, 1).Text
            drAnnexureI("DDOSeqNo") = sprAnnexureI_Sheet1.Cells(I, 2).Text
            drAnnexureI("TaxDepositedDate") = sprAnnexureI_Sheet1.Cells(I, 3).Text
            drAnnexureI("BookingStatus") = ""
            drAnnexureI("CertificateNo") = txtCertificateNo.Text
            drAnnexureI("FormType") = FORMTYPE
            drAnnexureI("DeducteePAN") = txtEmployeePAN.Text
            dtAnnexureI.Rows.Add(drAnnexureI)
        Next
        If Not UpdateDataSet(SQL, dtAnnexureI) Then RestoreRows(SQL, dtOld)
        blnDeleted = False

        'Annexure II
        SQL = "Delete From TDS_TRACES_AnnexureII_TDS_Details_16 Where AssesseeNo =" & lblAssesseeNo.Text & _
                                    " And AY ='" & AYKey & _
                                    "' And FormType ='" & FORMTYPE & _
                                    "' And CertificateNo='" & CertNoKey & "'"
        dtOld = GetTable(Replace(SQL, "Delete From", "Select * From"))
        blnDeleted = RunSql(SQL)

        Dim dtAnnexureII As New DataTable
        SQL = "Select * From TDS_TRACES_AnnexureII_TDS_Details_16 Where AssesseeNo =" & lblAssesseeNo.Text & _
                                    " And AY ='" & AYKey & _
                                    "' And FormType ='" & FORMTYPE & _
                                    "' And CertificateNo='" & CertNoKey & "'"
        dtAnnexureII = GetTable(SQL)
        Dim drAnnexureII As DataRow
        ' Same loop shape as Annexure I, again writing every row without a value test.
        rowcnt = sprAnnexureII_Sheet1.NonEmptyRowCount - 1
        For I As Integer = 0 To rowcnt
            drAnnexureII = dtAnnexureII.NewRow
            drAnnexureII("AssesseeNo") = Val(lblAssesseeNo.Text)
            drAnnexureII("AY") = Strings.Left(txtAY.Text, 4)
            drAnnexureII("TaxDeposited") = Val(sprAnnexureII_Sheet1.Cells(I, 0).Value)
            drAnnexureII("BankBranchBSRCode") = sprAnnexureII_Sheet1.Cells(I, 1).Text
            drAnnexureII("ChallanSrNo") = sprAnnexureII_Sheet1.Cells(I, 3).Text
            drAnnexureII("TaxDepositedDate") = sprAnnexureII_Sheet1.Cells(I, 2).Text
            drAnnexureII("BookingStatus") = ""
            drAnnexureII("CertificateNo") = txtCertificateNo.Text
            drAnnexureII("FormType") = FORMTYPE
            drAnnexureII("DeducteePAN") = txtEmployeePAN.Text
            dtAnnexureII.Rows.Add(drAnnexureII)
        Next
        If Not UpdateDataSet(SQL, dtAnnexureII) Then RestoreRows(SQL, dtOld)
        blnDeleted = False

        'Form16 PARTB
        SQL = "Delete From TDS_TRACES_Form_16_PartB Where AssesseeNo =" & lblAssesseeNo.Text & _
                                " And AY ='" & AYKey & _
                                "' And FormType ='" & FORMTYPE & _
                                "' And CertificateNo='" & CertNoKey & "'"
        dtOld = GetTable(Replace(SQL, "Delete From", "Select * From"))
        blnDeleted = RunSql(SQL)
        Dim drForm16 As DataRow
        Dim dtForm16 As New DataTable
        SQL = "Select * From TDS_TRACES_Form_16_PartB Where AssesseeNo =" & lblAssesseeNo.Text & _
                                " And AY ='" & MySqlHelper.EscapeString(txtAY.Text) & _
                                "' And FormType ='" & FORMTYPE & "'  And CertificateNo='" & CertNoKey & "'"

        dtForm16 = GetTable(SQL)
        drForm16 = dtForm16.NewRow

        drForm16("AssesseeNo") = Val(lblAssesseeNo.Text)
        drForm16("AY") = Strings.Left(txtAY.Text, 4)
        drForm16("FormType") = FORMTYPE
        drForm16("CertificateNo") = txtCertificateNo.Text
        drForm16("EmployeePAN") = txtEmployeePAN.Text

        ' Part B values are copied straight from the computation text boxes through Val, so a
        ' blank or non-numeric box is stored as 0. Nothing is recalculated here.
        drForm16("SalaryA") = Val(txtSalaryA.Text)
        drForm16("SalaryB") = Val(txtSalaryB.Text)
        drForm16("SalaryC") = Val(txtSalaryC.Text)
        drForm16("TotalGrossSalary") = Val(txtTotalGrossSalary.Text)
        drForm16("Deduction10") = Val(txtDeduction10.Text)
        drForm16("SalaryAfterDeduction10") = Val(txtSalaryAfterDeduction10.Text)
        drForm16("PreviousEmployerTaxableSal") = Val(txtTaxablePreviousEmployer.Text)  'LA
        drForm16("TotalSal") = Val(txtTotalSalAfterDeduction.Text)
        drForm16("EntertainmentAllowance") = Val(txtEntertainmentAllowance.Text)
        drForm16("ProfTax") = Val(txtProfTax.Text)
        drForm16("Ded16ia") = Val(txtStandardDeduction.Text)
        drForm16("Total16Deduction") = Val(txtTotal16Deduction.Text)
        drForm16("IncomeChargeableToSalary") = Val(txtIncomeChargeableToSalary.Text)
        drForm16("TotalOtherIncome") = Val(txtTotalOtherIncome.Text)
        drForm16("IncomeChargeableToSalary") = Val(txtIncomeChargeableToSalary.Text)
        drForm16("GrossTotalIncome") = Val(txtGrossTotalIncome.Text)
        drForm16("Gross80CCE") = Val(txtGross80CCE.Text)
        drForm16("Deductible80CCE") = Val(txtDeductible80CCE.Text)
        drForm16("OtherChapVIA") = Val(txtOtherChapVIA.Text)    'LP
        drForm16("AggregateChapVIADeduction") = Val(txtAgrDed.Text)  'LR
        drForm16("TotalIncome") = Val(txtTotIncome.Text)
        drForm16("TaxOnTotalIncome") = Val(txtTaxOn11.Text)
        drForm16("Rebate87A") = Val(txtRebate87A.Text)
        drForm16("TaxAfterRebate") = Val(txtTaxAfterRebate.Text)
        drForm16("Surcharge") = Val(txtSurcharge.Text)
        drForm16("EduCess") = Val(txtEC.Text)
        drForm16("TaxPayable") = Val(txtTaxPayble.Text)
        drForm16("Relief89") = Val(txtRelief.Text)
        drForm16("BalanceTaxPayable") = Val(txtTaxAfterRelief.Text)
        drForm16("TDSCurrEmployer") = Val(txtTaxDeductedCurrEmployer.Text)
        drForm16("TDSPrevEmployer") = Val(txtTDSPrevEmployer.Text)
        drForm16("TotalTDS") = Val(txtTotalTaxDeducted.Text)
        drForm16("BalanceRefund") = Val(txtTaxPayableOrRefund.Text)
        drForm16("FormPlace") = txtPlace.Text
        ' FormPlace and FormDate are stored as entered; the masked date text is not parsed.
        drForm16("FormDate") = mskDate.Text
        dtForm16.Rows.Add(drForm16)
        If Not UpdateDataSet(SQL, dtForm16) Then RestoreRows(SQL, dtOld)
        blnDeleted = False

        'Deduction 10
        SQL = "Delete From TDS_TRACES_Form16_Deduction10_Details Where  AssesseeNo =" & lblAssesseeNo.Text & _
                " And AY ='" & AYKey & _
                "'  And FormType ='" & FORMTYPE & "' And CertificateNo='" & CertNoKey & "'"
        CheckDatabaseConnection()
        dtOld = GetTable(Replace(SQL, "Delete From", "Select * From"))
        blnDeleted = RunSql(SQL)
        SQL = "Select * From TDS_TRACES_Form16_Deduction10_Details Where  AssesseeNo =" & lblAssesseeNo.Text & _
                " And AY ='" & AYKey & _
                "'  And FormType ='" & FORMTYPE & "' And CertificateNo='" & CertNoKey & "'"
        Dim dtDeduction10 As New DataTable
        dtDeduction10 = GetTable(SQL)

        Dim drDeduction10 As DataRow
        ' Rows whose column 1 amount is exactly zero, which includes blank rows, are skipped.
        ' Negative amounts pass this test and are saved.
        rowcnt = sprSection10_Sheet1.NonEmptyRowCount - 1
        For I As Integer = 0 To rowcnt
            If Val(sprSection10_Sheet1.Cells(I, 1).Value) = 0 Then
            Else
                drDeduction10 = dtDeduction10.NewRow
                drDeduction10("AssesseeNo") = Val(lblAssesseeNo.Text)
                drDeduction10("AY") = Strings.Left(txtAY.Text, 4)
                drDeduction10("FormType") = FORMTYPE
                drDeduction10("DeducteePAN") = EmpPAN
                drDeduction10("CertificateNo") = txtCertificateNo.Text
                drDeduction10("Description") = sprSection10_Sheet1.Cells(I, 0).Text
                drDeduction10("Amount") = Val(sprSection10_Sheet1.Cells(I, 1).Value)
                dtDeduction10.Rows.Add(drDeduction10)
            End If
        Next
        If Not UpdateDataSet(SQL, dtDeduction10) Then RestoreRows(SQL, dtOld)
        blnDeleted = False

        'Other Income
        SQL = "Delete From TDS_TRACES_Form16_Other_Income_Details Where  AssesseeNo =" & lblAssesseeNo.Text & _
               " And AY ='" & AYKey & _
               "'  And FormType ='" & FORMTYPE & "' And CertificateNo='" & CertNoKey & "'"
        CheckDatabaseConnection()
        dtOld = GetTable(Replace(SQL, "Delete From", "Select * From"))
        blnDeleted = RunSql(SQL)
        SQL = "Select * From TDS_TRACES_Form16_Other_Income_Details Where  AssesseeNo =" & lblAssesseeNo.Text & _
                " And AY ='" & AYKey & _
                "'  And FormType ='" & FORMTYPE & "' And CertificateNo='" & CertNoKey & "'"
        Dim dtOtherIncome As New DataTable
        dtOtherIncome = GetTable(SQL)

        Dim drOtherIncome As DataRow
        rowcnt = sprOtherIncome_Sheet1.NonEmptyRowCount - 1
        For I As Integer = 0 To rowcnt
            ' The same zero-skip rule as the Section 10 grid is applied here to the other-income
            ' amount in column 1.
            If Val(sprOtherIncome_Sheet1.Cells(I, 1).Value) = 0 Then
            Else
                drOtherIncome = dtOtherIncome.NewRow
                drOtherIncome("AssesseeNo") = Val(lblAssesseeNo.Text)
                drOtherIncome("AY") = Strings.Left(txtAY.Text, 4)
                drOtherIncome("FormType") = FORMTYPE
                drOtherIncome("DeducteePAN") = EmpPAN
                drOtherIncome("CertificateNo") = txtCertificateNo.Text
                drOtherIncome("Description") = sprOtherIncome_Sheet1.Cells(I, 0).Text
                drOtherIncome("Amount") = Val(sprOtherIncome_Sheet1.Cells(I, 1).Value)
                dtOtherIncome.Rows.Add(drOtherIncome)
            End If
        Next
        If Not UpdateDataSet(SQL, dtOtherIncome) Then RestoreRows(SQL, dtOld)
        blnDeleted = False

        'Investment
        SQL = "Delete From TDS_TRACES_Form16_Investment_Details Where  AssesseeNo =" & lblAssesseeNo.Text & _
                                             " And AY ='" & AYKey & _
                                             "'  And FormType ='" & FORMTYPE & "' And CertificateNo='" & CertNoKey & "'"
        CheckDatabaseConnection()
        dtOld = GetTable(Replace(SQL, "Delete From", "Select * From"))
        blnDeleted = RunSql(SQL)

        SQL = "Select * From TDS_TRACES_Form16_Investment_Details Where  AssesseeNo =" & lblAssesseeNo.Text & _
               " And AY ='" & AYKey & _
               "'  And FormType ='" & FORMTYPE & "' And CertificateNo='" & CertNoKey & "'"
        Dim dtInvestment As New DataTable
        dtInvestment = GetTable(SQL)
        Dim drInvestment As DataRow
        rowcnt = sprInvestment_Sheet1.NonEmptyRowCount - 1
        For I As Integer = 0 To rowcnt
            ' Only rows with a positive gross amount in column 2 are saved, so zero and negative
            ' amounts are both dropped. This differs from the Section 10 and other-income grids.
            If Val(sprInvestment_Sheet1.Cells(I, 2).Value) > 0 Then
                drInvestment = dtInvestment.NewRow
                drInvestment("AssesseeNo") = Val(lblAssesseeNo.Text)
                drInvestment("AY") = Strings.Left(txtAY.Text, 4)
                drInvestment("FormType") = FORMTYPE
                drInvestment("DeducteePAN") = EmpPAN
                drInvestment("CertificateNo") = txtCertificateNo.Text
                drInvestment("Description") = sprInvestment_Sheet1.Cells(I, 0).Text
                drInvestment("SectionID") = sprInvestment_Sheet1.Cells(I, 1).Text
                drInvestment("GrossAmount") = Val(sprInvestment_Sheet1.Cells(I, 2).Value)
                dtInvestment.Rows.Add(drInvestment)
            End If
        Next
        If Not UpdateDataSet(SQL, dtInvestment) Then RestoreRows(SQL, dtOld)
        blnDeleted = False

        'ChapVIA
        SQL = "Delete From TDS_TRACES_Form16_ChapVIA_Details Where  AssesseeNo =" & lblAssesseeNo.Text & _
                              " And AY ='" & AYKey & _
                              "'  And FormType ='" & FORMTYPE & "' And CertificateNo='" & CertNoKey & "'"
        CheckDatabaseConnection()
        dtOld = GetTable(Replace(SQL, "Delete From", "Select * From"))
        blnDeleted = RunSql(SQL)

        ' This section keeps its Select in SQLDeduction, so SQL still holds the Delete text. If an
        ' error reaches L2 here, the handler's Replace turns that Delete back into the matching
        ' Select before restoring.
        Dim SQLDeduction As String
        SQLDeduction = "Select * From TDS_TRACES_Form16_ChapVIA_Details Where  AssesseeNo =" & lblAssesseeNo.Text & _
             " And AY ='" & AYKey & _
             "'  And FormType ='" & FORMTYPE & "' And CertificateNo='" & CertNoKey & "'"
        Dim dtDeduction As DataTable
        dtDeduction = GetTable(SQLDeduction)

        Dim drDeduction As DataRow

        rowcnt = sprDeduction_Sheet1.NonEmptyRowCount - 1
        For I As Integer = 0 To rowcnt
            ' Rows are kept only for a positive gross amount. The qualifying and deductible
            ' amounts in columns 3 and 4 are stored as entered, even when they are zero.
            If Val(sprDeduction_Sheet1.Cells(I, 2).Value) > 0 Then
                drDeduction = dtDeduction.NewRow
                drDeduction("AssesseeNo") = Val(lblAssesseeNo.Text)
                drDeduction("AY") = Strings.Left(txtAY.Text, 4)
                drDeduction("FormType") = FORMTYPE
                drDeduction("DeducteePAN") = EmpPAN
                drDeduction("CertificateNo") = txtCertificateNo.Text
                drDeduction("Description") = sprDeduction_Sheet1.Cells(I, 0).Text
                drDeduction("SectionID") = sprDeduction_Sheet1.Cells(I, 1).Text
                drDeduction("GrossAmount") = Val(sprDeduction_Sheet1.Cells(I, 2).Value)
                drDeduction("QualifyingAmt") = Val(sprDeduction_Sheet1.Cells(I, 3).Value)
                drDeduction("DeductibleAmt") = Val(sprDeduction_Sheet1.Cells(I, 4).Value)
                dtDeduction.Rows.Add(drDeduction)
            End If
        Next
        If Not UpdateDataSet(SQLDeduction, dtDeduction) Then RestoreRows(SQLDeduction, dtOld)
        blnDeleted = False

        ' The prompt appears only after every table has been written. Answering No leaves the
        ' saved list as it was.
        If MsgBox("Do you want to Reload the List", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then LoadSavedList()

L0:
        Exit Sub

' Reached from any trapped error. The restore runs only when the table in progress has been
' deleted but not yet pushed. SQL then normally holds that table's Select, which Replace leaves
' unchanged, so RestoreRows receives the Select and the dtOld snapshot for the same key. Tables
' finished before the error are not rolled back.
L2:
        MsgBox("Error at frmForm16 : btnSave_Click " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        If blnDeleted Then RestoreRows(Replace(SQL, "Delete From", "Select * From"), dtOld)
        ' Resume L0 clears the error state and leaves the procedure through the Exit Sub at L0.
        Resume L0
    End Sub
End Class
