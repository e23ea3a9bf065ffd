' Saves the Form 16 certificate shown on this form into nine tables, one after another: file
' header, file trailer, certificate info, quarterly payment summary, Annexure I, Annexure II, Part
' B, Section 10 details and Chapter VI-A details. Every table goes through the same cycle: read
' the rows matching the key, delete them, run the matching Select to get a DataTable with the
' table's columns, add rows built from the form's controls and spread sheets, then pass that table
' and the Select text to UpdateDataSet, calling RestoreRows with the earlier rows when it returns
' False. The key is the assessee number, the first four characters of the AY text and a form type
' chosen by the mode radio buttons; every table except the header and trailer also keys on the
' certificate number. The steps share strSQL, dtOld and blnDeleted, which the error handler at the
' end reads to put back the table that was in progress.
Imports AldeTix.Connect
Imports AldeTix.DataGateway

Partial Public Class frmForm130_16
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the whole save on one click; a failing table write does not stop the method, it
    ''' restores that table and moves on to the next one.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        ' Any runtime error jumps to L2, which reports it and may restore the current table before
        ' leaving.
        On Error GoTo L2
        Dim strSQL As String
        ' dtOld holds the rows that matched a table's key before its Delete, and blnDeleted is
        ' True only from a Delete until that table's rows have been written.
        Dim dtOld As DataTable, blnDeleted As Boolean
        ' The PAN is captured once here and used for the Section 10 and Chapter VI-A rows, while
        ' the other tables read txtEmployeePAN directly.
        Dim empPan As String = txtEmployeePAN.Text
        ' If no mode radio button is checked, the form type stays empty and every table is keyed
        ' with FormType=''.
        Dim strFormType As String = ""
        If radManual.Checked = True Then
            strFormType = "16New-Manual"
        Else
            ' The 24Q and Computation modes need a certificate number that already exists, so the
            ' save stops here with a message when it is blank.
            If rad24Q.Checked = True Then
                strFormType = "16New-24Q"
                If txtCertificateNo.Text = "" Then
                    MsgBox("Certificate No. can not be blank. First generate the certificate from Generate Certificate button. If you want to prepare the certificate manualy then select mode as Manual and first click on New button and then enter the details", MsgBoxStyle.Information)
                    Exit Sub
                End If
            ElseIf radComputation.Checked = True Then
                strFormType = "16New-Corporate"
                If txtCertificateNo.Text = "" Then
                    MsgBox("Certificate No. can not be blank. First generate the certificate from Generate Certificate button. If you want to prepare the certificate manualy then select mode as Manual and first click on New button and then enter the details", MsgBoxStyle.Information)
                    Exit Sub
                End If
            End If
        End If


        ' Only Manual mode may obtain a number at save time; strCertNoSql is built after this
        ' call, so whatever txtCertificateNo holds afterwards keys every certificate table.
        If radManual.Checked = True And txtCertificateNo.Text = "" Then
            GetCertificateNo()
        End If
        If radManual.Checked = True Then
            ' The name check comes after the number is obtained, so a Manual save with no name can
            ' stop with a certificate number already fetched.
            If txtEmployeeName.Text = "" Then
                MsgBox("Please Provide the Employee Name", MsgBoxStyle.Information)
                Exit Sub
            End If
        End If

        ' AY is cut to its first four characters and single quotes are doubled for the SQL text,
        ' so "2024-25" gives '2024'; the rows store the same four characters, so later deletes
        ' find them.
        Dim strAYSql As String = Replace(Microsoft.VisualBasic.Left(txtAY.Text, 4), "'", "''")
        Dim strCertNoSql As String = Replace(txtCertificateNo.Text, "'", "''")

        'Header
        strSQL = "Delete From TDS_TRACES_Certificate_FileHeader_16 Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & strAYSql & "' And FormType='" & strFormType & "' "
        ' The header is keyed without the certificate number, so saving any certificate for this
        ' assessee, AY and form type replaces the one header row.
        DataGateway.CheckDatabaseConnection()
        ' The old rows are read by turning the Delete text into a Select, which only works while
        ' each Delete statement starts exactly with "Delete From".
        dtOld = GetTable(Replace(strSQL, "Delete From", "Select * From"))
        ' RunSql's result goes into blnDeleted, so the error handler restores this table only when
        ' the Delete reported success.
        blnDeleted = RunSql(strSQL)
        Dim rstHead As New DataTable
        strSQL = "Select * From TDS_TRACES_Certificate_FileHeader_16 Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & strAYSql & "' And FormType='" & strFormType & "'"
        ' After the Delete this Select normally returns no rows; it supplies the columns for
        ' NewRow, and the same text is then passed to UpdateDataSet and RestoreRows.
        rstHead = GetTable(strSQL)
        Dim rowHead As DataRow
        rowHead = rstHead.NewRow
        rowHead("AssesseeNo") = Val(lblAssesseeNo.Text)
        rowHead("AY") = Microsoft.VisualBasic.Left(txtAY.Text, 4)
        rowHead("DeductorName") = txtEmployerName.Text
        ' The whole employer address text goes into the first address column and the other address
        ' parts, state, pincode, phone and email are stored empty.
        rowHead("DeductorAddress1") = txtEmployerAddress.Text
        rowHead("DeductorAddress2") = ""
        rowHead("DeductorAddress3") = ""
        rowHead("DeductorAddress4") = ""
        rowHead("DeductorAddress5") = ""
        rowHead("DeductorState") = ""
        rowHead("DeductorPincode") = ""
        rowHead("DeductorPhone") = ""
        rowHead("DeductorEmail") = ""
        rowHead("DeductorPAN") = txtEmployerPAN.Text
        rowHead("DeductorTAN") = txtTAN.Text
        rowHead("ProvReceiptNo") = ""
        ' The CIT address text box fills CITName, and the CIT address lines stay empty.
        rowHead("CITName") = txtCITAddress.Text
        rowHead("CITAddress1") = ""
        rowHead("CITAddress2") = ""
        rowHead("CITAddress3") = ""
        rowHead("CITAddress4") = ""
        rowHead("CITAddress5") = ""
        rowHead("CITCity") = txtCITCity.Text
        ' The header stores the masked period text as typed, unlike the certificate info row,
        ' which stores it reformatted.
        rowHead("PeriodFrom") = mskPeriodFrom.Text
        rowHead("PeriodTo") = mskPeriodTo.Text
        rowHead("LastUudatedOn") = ""
        rowHead("FormType") = strFormType
        rstHead.Rows.Add(rowHead)
        If Not UpdateDataSet(strSQL, rstHead) Then RestoreRows(strSQL, dtOld)
        ' The flag is cleared after each table so that a later error does not restore a table that
        ' has already been written.
        blnDeleted = False

        '-------------------------------------------------------------------'
        'File Traler
        strSQL = "Delete From TDS_TRACES_Certificate_File_Traler_16 Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & strAYSql & "' And FormType='" & strFormType & "'"
        DataGateway.CheckDatabaseConnection()
        dtOld = GetTable(Replace(strSQL, "Delete From", "Select * From"))
        blnDeleted = RunSql(strSQL)
        Dim rstFT As New DataTable
        strSQL = "Select * From TDS_TRACES_Certificate_File_Traler_16 Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & strAYSql & "' And FormType='" & strFormType & "'"
        rstFT = GetTable(strSQL)
        Dim rowFT As DataRow
        rowFT = rstFT.NewRow
        rowFT("AssesseeNo") = Val(lblAssesseeNo.Text)
        rowFT("AY") = Microsoft.VisualBasic.Left(txtAY.Text, 4)
        rowFT("FormType") = strFormType
        ' The running application's product version is recorded with the signatory details.
        rowFT("UtilityVersion") = Application.ProductVersion
        rowFT("AuthorizePerson") = txtPersonResponsibleName.Text
        rowFT("AuthorizePersonFatherName") = txtSonOrDaughterOf.Text
        rowFT("Designation") = txtCapacity.Text
        rowFT("CityPlace") = txtPlace.Text
        rstFT.Rows.Add(rowFT)
        If Not UpdateDataSet(strSQL, rstFT) Then RestoreRows(strSQL, dtOld)
        blnDeleted = False
        '---------------------------------------------------------------------------

        'Certificate Info

        strSQL = "Delete From TDS_TRACES_Certificate_Info_16 " & _
                 "Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & strAYSql & _
                 "' And FormType='" & strFormType & "' And CertificateNo='" & strCertNoSql & "'"
        DataGateway.CheckDatabaseConnection()
        dtOld = GetTable(Replace(strSQL, "Delete From", "Select * From"))
        blnDeleted = RunSql(strSQL)
        Dim rstCI As New DataTable
        strSQL = "Select * From TDS_TRACES_Certificate_Info_16 " & _
                 "Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & strAYSql & _
                 "' And FormType='" & strFormType & "' And CertificateNo='" & strCertNoSql & "'"
        rstCI = GetTable(strSQL)
        Dim rowCI As DataRow
        rowCI = rstCI.NewRow
        rowCI("AssesseeNo") = Val(lblAssesseeNo.Text)
        rowCI("AY") = Microsoft.VisualBasic.Left(txtAY.Text, 4)
        rowCI("FormType") = strFormType
        ' Each period date is written only when its text parses as a date, formatted like
        ' 01-Apr-2024; otherwise the column is left unset in the new row.
        If IsDate(mskPeriodFrom.Text).ToString.Trim Then
            rowCI("PeriodFrom") = CDate(mskPeriodFrom.Text).ToString("dd-MMM-yyyy")
        End If
        If IsDate(mskPeriodTo.Text) Then
            rowCI("PeriodTo") = CDate(mskPeriodTo.Text).ToString("dd-MMM-yyyy")
        End If
        rowCI("DeducteeName") = txtEmployeeName.Text
        rowCI("DeducteePAN") = txtEmployeePAN.Text
        ' Errors are ignored while splitting the address, so a failing address assignment leaves
        ' that column unset instead of going to L2.
        On Error Resume Next
        Dim arrStr() As String
        ' The address is split on line breaks into at most five columns; "A", "B", "C" on three
        ' lines fill Address1 to Address3, and any sixth line is dropped.
        arrStr = Split(txtEmployeeAddress.Text, vbCrLf)
        If arrStr.Length > 0 Then rowCI("Address1") = arrStr(0)
        If arrStr.Length > 1 Then rowCI("Address2") = arrStr(1)
        If arrStr.Length > 2 Then rowCI("Address3") = arrStr(2)
        If arrStr.Length > 3 Then rowCI("Address4") = arrStr(3)
        If arrStr.Length > 4 Then rowCI("Address5") = arrStr(4)
        ' The normal handler is restored before the remaining fields.
        On Error GoTo L2
        ' The raw certificate text is stored here; the quote-doubled copy is used only inside SQL
        ' strings.
        rowCI("CertificateNo") = txtCertificateNo.Text
        rowCI("TotalTDSDeposited") = Val(txtTotalOfTotalTaxDeposited.Text)
        ' The amount in words is built from the tax deducted total, not from the tax deposited
        ' total stored above it.
        rowCI("AmtToWord") = TaxPro_TDS.AmtToWords(Val(txtTotalOfTotalTaxDeducted.Text))
        rowCI("TotalTDSDeducted") = Val(txtTotalOfTotalTaxDeducted.Text)
        rstCI.Rows.Add(rowCI)
        If Not UpdateDataSet(strSQL, rstCI) Then RestoreRows(strSQL, dtOld)
        blnDeleted = False

        'Certificate Paywise
        strSQL = "Delete From TDS_TRACES_Form16_Payment_Summary " & _
                 "Where AssesseeNo =" & lblAssesseeNo.Text & _
                 " And AY ='" & strAYSql & _
                 "' And FormType ='" & strFormType & "' And CertificateNo='" & strCertNoSql & "'"
        dtOld = GetTable(Replace(strSQL, "Delete From", "Select * From"))
        blnDeleted = RunSql(strSQL)
        Dim rstCP As New DataTable
        strSQL = "Select * From TDS_TRACES_Form16_Payment_Summary " & _
                 "Where AssesseeNo =" & lblAssesseeNo.Text & _
                 " And AY ='" & strAYSql & _
                 "' And FormType ='" & strFormType & "' And CertificateNo='" & strCertNoSql & "'"
        rstCP = GetTable(strSQL)
        Dim rowCP As DataRow
        ' A quarter row is written when its amount paid, tax deducted or tax deposited is above
        ' zero.
        If (Val(txtAmtPaid1.Text) > 0 Or Val(txtTotalTaxDeducted1.Text) > 0 Or Val(txtTotalTaxDeposited1.Text) > 0) Then
            ' Each quarter writes its own row with a fixed Quarter label; a quarter whose three
            ' fields are all zero gets no row, and because its old row was deleted above it
            ' disappears from the table.
            rowCP = rstCP.NewRow
            rowCP("AssesseeNo") = Val(lblAssesseeNo.Text)
            rowCP("AY") = Microsoft.VisualBasic.Left(txtAY.Text, 4)
            ' Val reads only the leading number of the text, so "1500" gives 1500 while "1,500"
            ' gives 1 and an empty box gives 0.
            rowCP("AmtPaid") = Val(txtAmtPaid1.Text)
            rowCP("TaxAmtDeducted") = Val(txtTotalTaxDeducted1.Text)
            rowCP("TaxAmtDeposited") = Val(txtTotalTaxDeposited1.Text)
            rowCP("ReceiptNo") = txtReceiptNumber1.Text
            rowCP("Quarter") = "Q1"
            rowCP("BookingStatus") = ""
            rowCP("CertificateNo") = txtCertificateNo.Text
            rowCP("FormType") = strFormType
            rstCP.Rows.Add(rowCP)
        End If
        If (Val(txtAmtPaid2.Text) > 0 Or Val(txtTotalTaxDeducted2.Text) > 0 Or Val(txtTotalTaxDeposited2.Text) > 0) Then
            rowCP = rstCP.NewRow
            rowCP("AssesseeNo") = Val(lblAssesseeNo.Text)
            rowCP("AY") = Microsoft.VisualBasic.Left(txtAY.Text, 4)
            rowCP("AmtPaid") = Val(txtAmtPaid2.Text)
            rowCP("TaxAmtDeducted") = Val(txtTotalTaxDeducted2.Text)
            rowCP("TaxAmtDeposited") = Val(txtTotalTaxDeposited2.Text)
            rowCP("ReceiptNo") = txtReceiptNumber2.Text
            rowCP("Quarter") = "Q2"
            rowCP("BookingStatus") = ""
            rowCP("CertificateNo") = txtCertificateNo.Text
            rowCP("FormType") = strFormType
            rstCP.Rows.Add(rowCP)
        End If
        If (Val(txtAmtPaid3.Text) > 0 Or Val(txtTotalTaxDeducted3.Text) > 0 Or Val(txtTotalTaxDeposited3.Text) > 0) Then
            rowCP = rstCP.NewRow
            rowCP("AssesseeNo") = Val(lblAssesseeNo.Text)
            rowCP("AY") = Microsoft.VisualBasic.Left(txtAY.Text, 4)
            rowCP("AmtPaid") = Val(txtAmtPaid3.Text)
            rowCP("TaxAmtDeducted") = Val(txtTotalTaxDeducted3.Text)
            rowCP("TaxAmtDeposited") = Val(txtTotalTaxDeposited3.Text)
            rowCP("ReceiptNo") = txtReceiptNumber3.Text
            rowCP("Quarter") = "Q3"
            rowCP("BookingStatus") = ""
            rowCP("CertificateNo") = txtCertificateNo.Text
            rowCP("FormType") = strFormType
            rstCP.Rows.Add(rowCP)
        End If
        If (Val(txtAmtPaid4.Text) > 0 Or Val(txtTotalTaxDeducted4.Text) > 0 Or Val(txtTotalTaxDeposited4.Text) > 0) Then
            rowCP = rstCP.NewRow
            rowCP("AssesseeNo") = Val(lblAssesseeNo.Text)
            rowCP("AY") = Microsoft.VisualBasic.Left(txtAY.Text, 4)
            rowCP("AmtPaid") = Val(txtAmtPaid4.Text)
            rowCP("TaxAmtDeducted") = Val(txtTotalTaxDeducted4.Text)
            rowCP("TaxAmtDeposited") = Val(txtTotalTaxDeposited4.Text)
            rowCP("ReceiptNo") = txtReceiptNumber4.Text
            rowCP("Quarter") = "Q4"
            rowCP("BookingStatus") = ""
            rowCP("CertificateNo") = txtCertificateNo.Text
            rowCP("FormType") = strFormType
            rstCP.Rows.Add(rowCP)
        End If
        If Not UpdateDataSet(strSQL, rstCP) Then RestoreRows(strSQL, dtOld)
        blnDeleted = False

        'AnnexureI BIN Details
        strSQL = "Delete From TDS_TRACES_AnnexureI_BIN_Details_16 " & _
                 "Where AssesseeNo =" & lblAssesseeNo.Text & _
                 " And AY ='" & strAYSql & _
                 "' And FormType ='" & strFormType & "' And CertificateNo='" & strCertNoSql & "'"
        dtOld = GetTable(Replace(strSQL, "Delete From", "Select * From"))
        blnDeleted = RunSql(strSQL)
        Dim rstI24G As New DataTable
        strSQL = "Select * From TDS_TRACES_AnnexureI_BIN_Details_16 " & _
                 "Where AssesseeNo =" & lblAssesseeNo.Text & _
                 " And AY ='" & strAYSql & _
                 "' And FormType ='" & strFormType & "' And CertificateNo='" & strCertNoSql & "'"
        rstI24G = GetTable(strSQL)
        Dim rowI As DataRow
        ' Every row below NonEmptyRowCount is written, with no amount test, unlike the Section 10
        ' and Chapter VI-A loops.
        For i = 0 To sprAnnexureI_Sheet1.NonEmptyRowCount - 1
            rowI = rstI24G.NewRow
            rowI("AssesseeNo") = Val(lblAssesseeNo.Text)
            rowI("AY") = Microsoft.VisualBasic.Left(txtAY.Text, 4)
            rowI("TaxDeposited") = Val(sprAnnexureI_Sheet1.Cells(i, 0).Value)
            rowI("ReceiptNo0f24G") = sprAnnexureI_Sheet1.Cells(i, 1).Text
            rowI("DDOSeqNo") = sprAnnexureI_Sheet1.Cells(i, 2).Text
            ' The deposit date is stored as the cell's text, without the reformatting used for the
            ' period dates.
            rowI("TaxDepositedDate") = sprAnnexureI_Sheet1.Cells(i, 3).Text
            rowI("BookingStatus") = ""
            rowI("CertificateNo") = txtCertificateNo.Text
            rowI("FormType") = strFormType
            rowI("DeducteePAN") = txtEmployeePAN.Text
            rstI24G.Rows.Add(rowI)
        Next
        If Not UpdateDataSet(strSQL, rstI24G) Then RestoreRows(strSQL, dtOld)
        blnDeleted = False

        'AnnexureII 
        strSQL = "Delete From TDS_TRACES_AnnexureII_TDS_Details_16 " & _
                 "Where AssesseeNo =" & lblAssesseeNo.Text & _
                 " And AY ='" & strAYSql & _
                 "' And FormType ='" & strFormType & "' And CertificateNo='" & strCertNoSql & "'"
        dtOld = GetTable(Replace(strSQL, "Delete From", "Select * From"))
        blnDeleted = RunSql(strSQL)
        Dim rstII As New DataTable
        strSQL = "Select * From TDS_TRACES_AnnexureII_TDS_Details_16 " & _
                 "Where AssesseeNo =" & lblAssesseeNo.Text & _
                 " And AY ='" & strAYSql & _
                 "' And FormType ='" & strFormType & "' And CertificateNo='" & strCertNoSql & "'"
        rstII = GetTable(strSQL)
        Dim rowII As DataRow
        For i = 0 To sprAnnexureII_Sheet1.NonEmptyRowCount - 1
            rowII = rstII.NewRow
            rowII("AssesseeNo") = Val(lblAssesseeNo.Text)
            rowII("AY") = Microsoft.VisualBasic.Left(txtAY.Text, 4)
            rowII("TaxDeposited") = Val(sprAnnexureII_Sheet1.Cells(i, 0).Value)
            ' Spread column 2 holds the deposit date and column 3 the challan serial number, so
            ' the assignments below read them in that crossed order.
            rowII("BankBranchBSRCode") = sprAnnexureII_Sheet1.Cells(i, 1).Text
            rowII("ChallanSrNo") = sprAnnexureII_Sheet1.Cells(i, 3).Text
            rowII("TaxDepositedDate") = sprAnnexureII_Sheet1.Cells(i, 2).Text
            rowII("BookingStatus") = ""
            rowII("CertificateNo") = txtCertificateNo.Text
            rowII("FormType") = strFormType
            rowII("DeducteePAN") = txtEmployeePAN.Text
            rstII.Rows.Add(rowII)
        Next
        If Not UpdateDataSet(strSQL, rstII) Then RestoreRows(strSQL, dtOld)
        blnDeleted = False

        'PartB
        strSQL = "Delete From TDS_TRACES_Form_16New_PartB " & _
                 "Where AssesseeNo =" & lblAssesseeNo.Text & _
                 " And AY ='" & strAYSql & _
                 "' And FormType ='" & strFormType & "' And CertificateNo='" & strCertNoSql & "'"
        dtOld = GetTable(Replace(strSQL, "Delete From", "Select * From"))
        blnDeleted = RunSql(strSQL)
        Dim rstPB As New DataTable
        strSQL = "Select * From TDS_TRACES_Form_16New_PartB " & _
                 "Where AssesseeNo =" & lblAssesseeNo.Text & _
                 " And AY ='" & Replace(txtAY.Text, "'", "''") & _
                 "' And FormType ='" & strFormType & "'  And CertificateNo='" & strCertNoSql & "'"
        rstPB = GetTable(strSQL)
        Dim rowPB As DataRow
        rowPB = rstPB.NewRow
        rowPB("AssesseeNo") = Val(lblAssesseeNo.Text)
        rowPB("AY") = Microsoft.VisualBasic.Left(txtAY.Text, 4)
        rowPB("FormType") = strFormType
        ' The regime choice is stored as the combo box's displayed text.
        rowPB("OptedNewRegime") = cboNewTaxRegime.Text
        rowPB("CertificateNo") = txtCertificateNo.Text
        rowPB("EmployeePAN") = txtEmployeePAN.Text
        ' Each amount goes through Val, so blank or non-numeric boxes are stored as 0.
        rowPB("SalaryA") = Val(txtSalaryA.Text)
        rowPB("SalaryB") = Val(txtSalaryB.Text)
        rowPB("SalaryC") = Val(txtSalaryC.Text)
        rowPB("TotalGrossSalary") = Val(txtTotalGrossSalary.Text)
        rowPB("PreviousEmployerTaxableSal") = Val(txtTaxablePreviousEmployer.Text)
        rowPB("TravelConcession10Of5") = Val(txtTravelConcession10Of5.Text)
        rowPB("Gratuity10of10") = Val(txtGratuity10of10.Text)
        rowPB("CommutedPension10of10A") = Val(txtCommutedPension10of10A.Text)
        rowPB("LeaveEncashment10Of10AA") = Val(txtLeaveEncashment10Of10AA.Text)
        rowPB("HRA10of13A") = Val(txtHRA10of13A.Text)
        rowPB("OtherSplAllow10of14") = Val(txtOtherSplAllow10of14.Text)
        rowPB("OtherSection10Exempt") = Val(txtOtherSection10Exempt.Text)
        rowPB("Deduction10") = Val(txtDeduction10.Text)
        rowPB("CurrEmployerSalaryAfterUnderSec10Ded") = Val(txtCurrEmployerSalaryAfterUnderSec10Ded.Text)
        rowPB("StandardDeduction") = Val(txtStandardDeduction.Text)
        rowPB("EntertainmentAllowance") = Val(txtEntertainmentAllowance.Text)
        rowPB("ProfTax") = Val(txtProfTax.Text)
        rowPB("Total16Deduction") = Val(txtTotal16Deduction.Text)
        rowPB("IncomeChargeableToSalary") = Val(txtIncomeChargeableToSalary.Text)
        rowPB("TotalHPIncome") = Val(txtTotalHPIncome.Text)
        rowPB("TotalOtherIncome") = Val(txtTotalOtherIncome.Text)
        rowPB("TotalOtherSourceIncome") = Val(txtTotalOtherSourceIncome.Text)
        rowPB("GrossTotalIncome") = Val(txtGrossTotalIncome.Text)
        rowPB("80CGross") = Val(txt80CGross.Text)
        rowPB("80CDeductible") = Val(txt80CDeductible.Text)
        rowPB("80CCCGross") = Val(txt80CCCGross.Text)
        rowPB("80CCCDeductible") = Val(txt80CCCDeductible.Text)
        rowPB("80CCD1Gross") = Val(txt80CCD1Gross.Text)
        rowPB("80CCD1Deductible") = Val(txt80CCD1Deductible.Text)
        rowPB("80CCEGross") = Val(txt80CCEGross.Text)
        rowPB("80CCEDeductible") = Val(txt80CCEDeductible.Text)
        rowPB("80CCD1BGross") = Val(txt80CCD1BGross.Text)
        rowPB("80CCD1BDeductible") = Val(txt80CCD1BDeductible.Text)
        rowPB("80CCD2Gross") = Val(txt80CCD2Gross.Text)
        rowPB("80CCD2Deductible") = Val(txt80CCD2Deductible.Text)
        rowPB("80DGross") = Val(txt80DGross.Text)
        rowPB("80DDeductible") = Val(txt80DDeductible.Text)
        rowPB("80EGross") = Val(txt80EGross.Text)
        rowPB("80EDeductible") = Val(txt80EDeductible.Text)
        rowPB("80GGross") = Val(txt80GGross.Text)
        rowPB("80GQualifying") = Val(txt80GQualifying.Text)
        rowPB("80GDeductible") = Val(txt80GDeductible.Text)
        rowPB("80TTAGross") = Val(txt80TTAGross.Text)
        rowPB("80TTAQualifying") = Val(txt80TTAQualifying.Text)
        rowPB("80TTADeductible") = Val(txt80TTADeductible.Text)
        rowPB("OtherChapVIAGross") = Val(txtOtherChapVIAGross.Text)
        rowPB("OtherChapVIAQualifying") = Val(txtOtherChapVIAQualifying.Text)
        rowPB("OtherChapVIADeductible") = Val(txtOtherChapVIADeductible.Text)
        rowPB("AggregateChapVIADeduction") = Val(txtAgrDed.Text)
        rowPB("TotalTaxableIncome") = Val(txtTotalTaxableIncome.Text)
        rowPB("TaxOnTotalIncome") = Val(txtTaxOnTotalIncome.Text)
        rowPB("Rebate87A") = Val(txtRebate87A.Text)
        rowPB("Surcharge") = Val(txtSurcharge.Text)
        ' Several columns are filled from boxes with different names: education cess from the
        ' health and education cess box, relief from the relief box, balance from the
        ' tax-after-relief box and the refund figure from the payable-or-refund box.
        rowPB("EduCess") = Val(txtHealthEduCess.Text)
        rowPB("TaxPayable") = Val(txtTaxPayble.Text)
        rowPB("Relief89") = Val(txtRelief.Text)
        rowPB("BalanceTaxPayable") = Val(txtTaxAfterRelief.Text)
        rowPB("TDSCurrEmployer") = Val(txtTaxDeductedCurrEmployer.Text)
        rowPB("TDSPrevEmployer") = Val(txtTDSPrevEmployer.Text)
        rowPB("TotalTDS") = Val(txtTotalTaxDeducted.Text)
        rowPB("BalanceRefund") = Val(txtTaxPayableOrRefund.Text)
        rowPB("FormPlace") = txtPlace.Text
        ' The form date is stored as the masked text, without date parsing.
        rowPB("FormDate") = mskDate.Text
        rstPB.Rows.Add(rowPB)
        If Not UpdateDataSet(strSQL, rstPB) Then RestoreRows(strSQL, dtOld)
        blnDeleted = False

        'Sec 10
        strSQL = "Delete From TDS_TRACES_Form16New_OtherDeduction10_Details" & _
                " Where  AssesseeNo ="
        strSQL = strSQL & lblAssesseeNo.Text & " And AY ='" & strAYSql & "' " & _
                 " And FormType ='" & strFormType & "' And CertificateNo='" & strCertNoSql & "'"
        DataGateway.CheckDatabaseConnection()
        dtOld = GetTable(Replace(strSQL, "Delete From", "Select * From"))
        blnDeleted = RunSql(strSQL)
        strSQL = "Select * From TDS_TRACES_Form16New_OtherDeduction10_Details" & _
                " Where  AssesseeNo ="
        strSQL = strSQL & lblAssesseeNo.Text & " And AY ='" & strAYSql & "' " & _
                 " And FormType ='" & strFormType & "' And CertificateNo='" & strCertNoSql & "'"
        Dim rstNOD As New DataTable
        rstNOD = GetTable(strSQL)
        Dim rowNOD As DataRow
        ' Column 0 of the Section 10 sheet is not read; columns 1 to 3 give section, description
        ' and amount.
        For i = 0 To sprSection10_Sheet1.NonEmptyRowCount - 1
            ' A row is skipped when its column 3 amount reads as 0 under Val, which includes empty
            ' or non-numeric entries. The cell text, not the number, is stored as SectionID.
            If Val(sprSection10_Sheet1.Cells(i, 3).Value) = 0 Then Continue For
            rowNOD = rstNOD.NewRow
            rowNOD("AssesseeNo") = Val(lblAssesseeNo.Text)
            rowNOD("AY") = Microsoft.VisualBasic.Left(txtAY.Text, 4)
            rowNOD("FormType") = strFormType
            rowNOD("DeducteePAN") = empPan
            rowNOD("SectionID") = sprSection10_Sheet1.Cells(i, 1).Text
            rowNOD("CertificateNo") = txtCertificateNo.Text
            rowNOD("Description") = sprSection10_Sheet1.Cells(i, 2).Text
            ' A negative amount is kept, because only an exact 0 is skipped above.
            rowNOD("Amount") = Val(sprSection10_Sheet1.Cells(i, 3).Value)
            rstNOD.Rows.Add(rowNOD)
        Next
        If Not UpdateDataSet(strSQL, rstNOD) Then RestoreRows(strSQL, dtOld)
        blnDeleted = False

        'ChapVIA
        strSQL = "Delete From TDS_TRACES_Form16New_ChapVIA_Details" & _
               " Where  AssesseeNo ="
        strSQL = strSQL & lblAssesseeNo.Text & " And AY ='" & strAYSql & "' " & _
                 " And FormType ='" & strFormType & "' And CertificateNo='" & strCertNoSql & "'"
        DataGateway.CheckDatabaseConnection()
        dtOld = GetTable(Replace(strSQL, "Delete From", "Select * From"))
        blnDeleted = RunSql(strSQL)
        strSQL = "Select * From TDS_TRACES_Form16New_ChapVIA_Details" & _
                " Where  AssesseeNo ="
        strSQL = strSQL & lblAssesseeNo.Text & " And AY ='" & strAYSql & "' " & _
                 " And FormType ='" & strFormType & "' And CertificateNo='" & strCertNoSql & "'"
        Dim rstAg As New DataTable
        rstAg = GetTable(strSQL)
        Dim rowAg As DataRow
        For i = 0 To sprDeduction_Sheet1.NonEmptyRowCount - 1
            ' A line is written only when its gross amount in column 2 is above zero, so a line
            ' with gross 0 but a deductible amount is not stored, and negative gross amounts are
            ' skipped too.
            If Val(sprDeduction_Sheet1.Cells(i, 2).Value) > 0 Then
                rowAg = rstAg.NewRow
                rowAg("AssesseeNo") = Val(lblAssesseeNo.Text)
                rowAg("AY") = Microsoft.VisualBasic.Left(txtAY.Text, 4)
                rowAg("FormType") = strFormType
                rowAg("DeducteePAN") = empPan
                rowAg("CertificateNo") = txtCertificateNo.Text
                ' Columns 0 to 4 are read as description, section, gross, qualifying and
                ' deductible amount, a different order from the Section 10 sheet.
                rowAg("Description") = sprDeduction_Sheet1.Cells(i, 0).Text
                rowAg("SectionID") = sprDeduction_Sheet1.Cells(i, 1).Text
                rowAg("GrossAmount") = Val(sprDeduction_Sheet1.Cells(i, 2).Value)
                rowAg("QualifyingAmt") = Val(sprDeduction_Sheet1.Cells(i, 3).Value)
                rowAg("DeductibleAmt") = Val(sprDeduction_Sheet1.Cells(i, 4).Value)
                rstAg.Rows.Add(rowAg)
            End If
        Next
        If Not UpdateDataSet(strSQL, rstAg) Then RestoreRows(strSQL, dtOld)
        blnDeleted = False

        ' No success message is shown; the user is only asked whether to reload the saved list,
        ' and either answer ends the save.
        If MsgBox("Do you want to Reload the List", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = vbYes Then
            LoadSavedList()
        Else
            GoTo L0
        End If

L0:
        Exit Sub

' If a step fails after its Delete has run, that table gets back the rows read before the Delete;
' the tables before it keep their new rows and the tables after it their old ones.
L2:
        MsgBox("Error at frmForm130_16 : btnSave_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        ' strSQL then holds the current table's Select, since it is reassigned right after each
        ' Delete, so RestoreRows gets the same text the normal failure path uses.
        If blnDeleted Then RestoreRows(strSQL, dtOld)
        ' Resuming at L0 clears the error and leaves the method; no table after the failing one is
        ' written.
        Resume L0
    End Sub
End Class
