' Turns imported certificate lines into in-memory certificate, payment and annexure rows, deletes
' saved certificate data, and saves the edited Part B figures and two deduction grids.
' ReadCertificateDetails is called once per split line and keeps the form-level fields
' strPrevCertNo, strPreviousReceiptNo, dblTotalDeducted and dblTotalDeposited between calls. Those
' fields are what group consecutive lines into one certificate and one payment. Each database
' statement is filtered by Val(lblAssesseeNo.Text), the first four characters of txtAY, and
' usually strFormType and txtCertificateNo, with text values passed through EscapeSqlValue. Saving
' takes a snapshot of the old rows, deletes them, then writes fresh rows, and puts the snapshot
' back if the write fails.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System
Imports System.Data
Partial Public Class frmForm16TRACESFY1819
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Expects one split line in FVUFields, read by fixed index: 1 to 7 deductee, 8 to 15 payment,
    ''' 17 to 21 Annexure I, 22 to 26 Annexure II, 30 certificate number, 31 quarter source. The
    ''' first call of an import must begin a new certificate. If it does not, the last-row lookup
    ''' below indexes row -1 and the error handler ends the call.
    ''' </summary>
    Private Sub ReadCertificateDetails(ByVal FVUFields() As String, ByVal dt16Info As DataTable, ByVal dt16Payment As DataTable, ByVal dtAnnexureII As DataTable, ByVal dtAnnexureI As DataTable)

        On Error GoTo LineError

        ' Locals start as Nothing on every call, so this stays Nothing unless the line starts a
        ' new certificate.
        Dim drCertInfo As DataRow
        ' Only the previous line is compared, so one certificate's lines must be contiguous. If a
        ' certificate number returns after a different one, it gets a second info row.
        If strPrevCertNo <> FVUFields(30) Then
            strPrevCertNo = FVUFields(30)
            drCertInfo = dt16Info.NewRow
            drCertInfo("AssesseeNo") = Val(lblAssesseeNo.Text)
            drCertInfo("AY") = strCertificateAY
            drCertInfo("FormType") = strFormType
            drCertInfo("CertificateNo") = FVUFields(30)
            drCertInfo("DeducteePAN") = FVUFields(1)
            drCertInfo("DeducteeName") = FVUFields(2)
            drCertInfo("Address1") = FVUFields(3)
            drCertInfo("Address2") = FVUFields(4)
            drCertInfo("Address3") = FVUFields(5)
            drCertInfo("Address4") = FVUFields(6)
            drCertInfo("Address5") = FVUFields(7)
            dblTotalDeducted = 0
            dblTotalDeposited = 0
            ' Clearing the receipt makes the first line of a new certificate take the new-payment
            ' branch, unless that line's receipt field is itself empty.
            strPreviousReceiptNo = ""
        End If

        Dim dr16Payment As DataRow
        ' Consecutive lines with the same receipt number are merged into one payment row instead
        ' of adding a new one.
        If strPreviousReceiptNo <> FVUFields(15) Then
            strPreviousReceiptNo = FVUFields(15)
            dr16Payment = dt16Payment.NewRow
            dr16Payment("AssesseeNo") = Val(lblAssesseeNo.Text)
            dr16Payment("AY") = strCertificateAY
            dr16Payment("AmtPaid") = Val(FVUFields(8))
            dr16Payment("TaxAmtDeducted") = Val(FVUFields(12))
            ' Only the first line of each receipt run adds to the certificate totals; the merge
            ' branch below leaves them unchanged.
            dblTotalDeducted = dblTotalDeducted + Val(FVUFields(12))
            dr16Payment("TaxAmtDeposited") = Val(FVUFields(13))
            dblTotalDeposited = dblTotalDeposited + Val(FVUFields(13))
            dr16Payment("ReceiptNo") = FVUFields(15)
            ' The & operator binds looser than subtraction, so this is "Q" & (Val - 2). A field of
            ' "5" gives "Q3", and a field of "3" gives "Q1".
            dr16Payment("Quarter") = "Q" & Val(FVUFields(31)) - 2
            dr16Payment("BookingStatus") = FVUFields(11)
            dr16Payment("CertificateNo") = FVUFields(30)
            dr16Payment("FormType") = strFormType
            dt16Payment.Rows.Add(dr16Payment)
        Else
            ' A matching row returned by Select already belongs to the table, so the assignments
            ' below change it in place.
            If dt16Payment.Select("ReceiptNo='" & FVUFields(15) & "' And CertificateNo='" & FVUFields(30) & "'").Length = 0 Then
                dr16Payment = dt16Payment.NewRow
            Else
                dr16Payment = dt16Payment.Select("ReceiptNo='" & FVUFields(15) & "' And CertificateNo='" & FVUFields(30) & "'")(0)
            End If
            strPreviousReceiptNo = FVUFields(15)
            dr16Payment("AssesseeNo") = Val(lblAssesseeNo.Text)
            dr16Payment("AY") = strCertificateAY
            ' The paid amount accumulates across the merged lines. Two lines on one receipt paying
            ' 1000 and 500 leave AmtPaid at 1500, and a DBNull start counts as 0.
            dr16Payment("AmtPaid") = Val(IIf(IsDBNull(dr16Payment("AmtPaid")), 0, dr16Payment("AmtPaid"))) + Val(FVUFields(8))
            ' Tax amounts are overwritten with the latest line's values, not summed.
            dr16Payment("TaxAmtDeducted") = Val(FVUFields(12))
            dr16Payment("TaxAmtDeposited") = Val(FVUFields(13))
            dr16Payment("ReceiptNo") = FVUFields(15)
            dr16Payment("Quarter") = "Q" & Val(FVUFields(31)) - 2
            dr16Payment("BookingStatus") = FVUFields(11)
            dr16Payment("CertificateNo") = FVUFields(30)
            dr16Payment("FormType") = strFormType
            If dt16Payment.Rows.Count = 0 Then
                dt16Payment.Rows.Add(dr16Payment)
            End If
        End If


        ' drCertInfo is set only when this line began a new certificate: its row is added once,
        ' and the later lines of the certificate update the totals on that row, the last added.
        If drCertInfo Is Nothing Then drCertInfo = dt16Info.Rows(dt16Info.Rows.Count - 1) Else dt16Info.Rows.Add(drCertInfo)
        ' Math.Round with no mode uses banker's rounding, so 1234.5 becomes 1234 and 1235.5
        ' becomes 1236. The amount in words is built from the unrounded total.
        drCertInfo("TotalTDSDeducted") = System.Math.Round(dblTotalDeducted, 0)
        drCertInfo("TotalTDSDeposited") = System.Math.Round(dblTotalDeposited, 0)
        drCertInfo("AmtToWord") = AmtToWords(dblTotalDeducted)

        Dim dr16Annexure As DataRow
        ' Each line with a non-empty challan serial adds its own Annexure II row; these rows are
        ' never merged or matched against earlier ones.
        If FVUFields(24) <> "" Then
            dr16Annexure = dtAnnexureII.NewRow
            dr16Annexure("AssesseeNo") = Val(lblAssesseeNo.Text)
            dr16Annexure("AY") = strCertificateAY
            dr16Annexure("TaxDeposited") = Val(FVUFields(22))
            dr16Annexure("BankBranchBSRCode") = FVUFields(23)
            dr16Annexure("ChallanSrNo") = FVUFields(24)
            ' The trimmed field is read as year in the first four characters, month in characters
            ' 6 and 7, and day in the last two. "2018-07-15" becomes "15/07/2018" for CDate, then
            ' "15-07-2018". CDate parses with the current culture settings.
            dr16Annexure("TaxDepositedDate") = CDate((Microsoft.VisualBasic.Strings.Right(Trim(FVUFields(25)), 2) & "/" & Mid(Trim(FVUFields(25)), 6, 2) & "/" & Microsoft.VisualBasic.Strings.Left(Trim(FVUFields(25)), 4))).ToString("dd-MM-yyyy")
            dr16Annexure("BookingStatus") = FVUFields(26)
            dr16Annexure("CertificateNo") = FVUFields(30)
            dr16Annexure("FormType") = strFormType
            dr16Annexure("DeducteePAN") = FVUFields(1)
            dtAnnexureII.Rows.Add(dr16Annexure)
        End If

        Dim dr16AnnexureI As DataRow
        If FVUFields(17) <> "" Then
            dr16AnnexureI = dtAnnexureI.NewRow
            dr16AnnexureI("AssesseeNo") = Val(lblAssesseeNo.Text)
            dr16AnnexureI("AY") = strCertificateAY
            dr16AnnexureI("TaxDeposited") = Val(FVUFields(17))
            dr16AnnexureI("ReceiptNo0f24G") = FVUFields(18)
            dr16AnnexureI("DDOSeqNo") = FVUFields(19)
            dr16AnnexureI("TaxDepositedDate") = CDate((Microsoft.VisualBasic.Strings.Right(Trim(FVUFields(20)), 2) & "/" & Mid(Trim(FVUFields(20)), 6, 2) & "/" & Microsoft.VisualBasic.Strings.Left(Trim(FVUFields(20)), 4))).ToString("dd-MM-yyyy")
            dr16AnnexureI("BookingStatus") = FVUFields(21)
            dr16AnnexureI("CertificateNo") = FVUFields(30)
            dr16AnnexureI("FormType") = strFormType
            dr16AnnexureI("DeducteePAN") = FVUFields(1)
            dtAnnexureI.Rows.Add(dr16AnnexureI)
        End If
LineExit:
        Exit Sub
' Rows already added and the form-level grouping fields changed before the error stay as they are.
' The current line's unfinished rows are dropped and the call ends.
LineError:
        MsgBox("Error at frmForm16TRACESFY1819 : ReadCertificateDetails " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume LineExit
    End Sub

    ''' <summary>
    ''' After confirmation, deletes one certificate's rows from seven tables, then reloads the saved
    ''' list.
    ''' </summary>
    Private Sub btnDeleteSelected_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnDeleteSelected.Click
        On Error GoTo LineError
        Dim strDeleteQry As String = ""
        If MsgBox("This will delete all the data of selected certificate. Do you want to continue?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = vbYes Then
            ' The assessee number goes in through Val, so it is always numeric text and
            ' non-numeric input becomes 0. AY uses only the first four characters, so "2019-20"
            ' matches "2019".
            strDeleteQry = "Delete From TDS_TRACES_AnnexureI_BIN_Details_16 Where AssesseeNo=" & Val(lblAssesseeNo.Text) & " And AY='" & EscapeSqlValue(VB.Left(txtAY.Text, 4)) & "' And CertificateNo='" & EscapeSqlValue(txtCertificateNo.Text) & "' And FormType='" & EscapeSqlValue(strFormType) & "'"
            ' The connection is checked again before every statement in the sequence.
            DataGateway.CheckDatabaseConnection()
            RunSql(strDeleteQry)

            strDeleteQry = "Delete From TDS_TRACES_AnnexureII_TDS_Details_16 Where AssesseeNo=" & Val(lblAssesseeNo.Text) & " And AY='" & EscapeSqlValue(VB.Left(txtAY.Text, 4)) & "' And CertificateNo='" & EscapeSqlValue(txtCertificateNo.Text) & "' And FormType='" & EscapeSqlValue(strFormType) & "'"
            DataGateway.CheckDatabaseConnection()
            RunSql(strDeleteQry)

            ' The statements run one by one with no transaction. If one raises an error, the
            ' earlier deletes remain, the handler shows the message, and the list is not reloaded.
            strDeleteQry = "Delete From TDS_TRACES_Certificate_Info_16 Where AssesseeNo=" & Val(lblAssesseeNo.Text) & " And AY='" & EscapeSqlValue(VB.Left(txtAY.Text, 4)) & "' And CertificateNo='" & EscapeSqlValue(txtCertificateNo.Text) & "' And FormType='" & EscapeSqlValue(strFormType) & "'"
            DataGateway.CheckDatabaseConnection()
            RunSql(strDeleteQry)

            strDeleteQry = "Delete From TDS_TRACES_Form_16New_PartB Where AssesseeNo=" & Val(lblAssesseeNo.Text) & " And AY='" & EscapeSqlValue(VB.Left(txtAY.Text, 4)) & "' And CertificateNo='" & EscapeSqlValue(txtCertificateNo.Text) & "' And FormType='" & EscapeSqlValue(strFormType) & "'"
            DataGateway.CheckDatabaseConnection()
            RunSql(strDeleteQry)

            strDeleteQry = "Delete From TDS_TRACES_Form16New_ChapVIA_Details Where AssesseeNo=" & Val(lblAssesseeNo.Text) & " And AY='" & EscapeSqlValue(VB.Left(txtAY.Text, 4)) & "' And CertificateNo='" & EscapeSqlValue(txtCertificateNo.Text) & "' And FormType='" & EscapeSqlValue(strFormType) & "'"
            DataGateway.CheckDatabaseConnection()
            RunSql(strDeleteQry)

            strDeleteQry = "Delete From TDS_TRACES_Form16New_OtherDeduction10_Details Where AssesseeNo=" & Val(lblAssesseeNo.Text) & " And AY='" & EscapeSqlValue(VB.Left(txtAY.Text, 4)) & "' And CertificateNo='" & EscapeSqlValue(txtCertificateNo.Text) & "' And FormType='" & EscapeSqlValue(strFormType) & "'"
            DataGateway.CheckDatabaseConnection()
            RunSql(strDeleteQry)

            strDeleteQry = "Delete From TDS_TRACES_Form16_Payment_Summary Where AssesseeNo=" & Val(lblAssesseeNo.Text) & " And AY='" & EscapeSqlValue(VB.Left(txtAY.Text, 4)) & "' And CertificateNo='" & EscapeSqlValue(txtCertificateNo.Text) & "' And FormType='" & EscapeSqlValue(strFormType) & "'"
            DataGateway.CheckDatabaseConnection()
            RunSql(strDeleteQry)

            MsgBox("Certificate Deleted Successfully")

            ' Reloads the list so the deleted certificate no longer appears.
            LoadSavedList()
        End If
LineExit:
        Exit Sub
LineError:
        MsgBox("Error at frmForm16TRACESFY1819 : btnDeleteSelected_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume LineExit
    End Sub


    ''' <summary>
    ''' Runs the same seven deletes without the certificate filter, removing every certificate for
    ''' this assessee number, AY and form type.
    ''' </summary>
    Private Sub btnDeleteAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnDeleteAll.Click
        On Error GoTo LineError
        Dim strDeleteQry As String = ""
        ' Declining the prompt leaves every table untouched and skips the reload.
        If MsgBox("This will delete all the data of all certificate of Selected Deductor. Do you want to continue?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = vbYes Then
            strDeleteQry = "Delete From TDS_TRACES_AnnexureI_BIN_Details_16 Where AssesseeNo=" & Val(lblAssesseeNo.Text) & " And AY='" & EscapeSqlValue(VB.Left(txtAY.Text, 4)) & "' And FormType='" & EscapeSqlValue(strFormType) & "'"
            DataGateway.CheckDatabaseConnection()
            RunSql(strDeleteQry)

            strDeleteQry = "Delete From TDS_TRACES_AnnexureII_TDS_Details_16 Where AssesseeNo=" & Val(lblAssesseeNo.Text) & " And AY='" & EscapeSqlValue(VB.Left(txtAY.Text, 4)) & "' And FormType='" & EscapeSqlValue(strFormType) & "'"
            DataGateway.CheckDatabaseConnection()
            RunSql(strDeleteQry)

            strDeleteQry = "Delete From TDS_TRACES_Certificate_Info_16 Where AssesseeNo=" & Val(lblAssesseeNo.Text) & " And AY='" & EscapeSqlValue(VB.Left(txtAY.Text, 4)) & "' And FormType='" & EscapeSqlValue(strFormType) & "'"
            DataGateway.CheckDatabaseConnection()
            RunSql(strDeleteQry)

            strDeleteQry = "Delete From TDS_TRACES_Form_16New_PartB Where AssesseeNo=" & Val(lblAssesseeNo.Text) & " And AY='" & EscapeSqlValue(VB.Left(txtAY.Text, 4)) & "' And FormType='" & EscapeSqlValue(strFormType) & "'"
            DataGateway.CheckDatabaseConnection()
            RunSql(strDeleteQry)

            strDeleteQry = "Delete From TDS_TRACES_Form16New_ChapVIA_Details Where AssesseeNo=" & Val(lblAssesseeNo.Text) & " And AY='" & EscapeSqlValue(VB.Left(txtAY.Text, 4)) & "' And FormType='" & EscapeSqlValue(strFormType) & "'"
            DataGateway.CheckDatabaseConnection()
            RunSql(strDeleteQry)

            strDeleteQry = "Delete From TDS_TRACES_Form16New_OtherDeduction10_Details Where AssesseeNo=" & Val(lblAssesseeNo.Text) & " And AY='" & EscapeSqlValue(VB.Left(txtAY.Text, 4)) & "' And FormType='" & EscapeSqlValue(strFormType) & "'"
            DataGateway.CheckDatabaseConnection()
            RunSql(strDeleteQry)

            strDeleteQry = "Delete From TDS_TRACES_Form16_Payment_Summary Where AssesseeNo=" & Val(lblAssesseeNo.Text) & " And AY='" & EscapeSqlValue(VB.Left(txtAY.Text, 4)) & "' And FormType='" & EscapeSqlValue(strFormType) & "'"
            DataGateway.CheckDatabaseConnection()
            RunSql(strDeleteQry)

            MsgBox("All Certificate Deleted Successfully")

            ' Reloads the list, which then has no certificates for this assessee number, AY and
            ' form type.
            LoadSavedList()
        End If
LineExit:
        Exit Sub
LineError:
        MsgBox("Error at frmForm16TRACESFY1819 : btnDeleteAll_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume LineExit
    End Sub

    Private Sub btnClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Saves three tables in sequence: the single Part B row, the section 10 grid, and the Chapter
    ''' VI-A grid. Each block deletes the existing rows, then writes rows rebuilt from the form, so
    ''' a save replaces rather than merges.
    ''' </summary>
    Private Sub btnSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnSave.Click
        On Error GoTo LineError

        Dim strEmployeePAN As String = txtEmployeePAN.Text
        Dim dtOld As DataTable, blnDeleted As Boolean
        ' This delete filters by employee PAN and certificate number but not form type, while the
        ' reload below filters by form type and certificate number but not PAN.
        Dim strSql As String = "Delete From TDS_TRACES_Form_16New_PartB Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And AY ='" & EscapeSqlValue(VB.Left(txtAY.Text, 4)) & "' And EmployeePAN ='" & EscapeSqlValue(strEmployeePAN) & "' And CertificateNo='" & EscapeSqlValue(txtCertificateNo.Text) & "'"
        ' Turning the delete into a select keeps a copy of exactly the rows about to be removed,
        ' for RestoreRows to put back.
        dtOld = GetTable(Replace(strSql, "Delete From", "Select * From"))
        blnDeleted = RunSql(strSql)

        Dim dtPartBObjects As New DataTable
        ' The reload gives the table its column layout for NewRow, along with any rows the delete
        ' did not match.
        strSql = "Select * From TDS_TRACES_Form_16New_PartB Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And AY ='" & EscapeSqlValue(VB.Left(txtAY.Text, 4)) & "' And FormType ='" & EscapeSqlValue(strFormType) & "'  And CertificateNo='" & EscapeSqlValue(txtCertificateNo.Text) & "'"
        dtPartBObjects = GetTable(strSql)

        Dim drPartBObjects As DataRow
        drPartBObjects = dtPartBObjects.NewRow
        drPartBObjects("AssesseeNo") = Val(lblAssesseeNo.Text)
        drPartBObjects("AY") = VB.Left(txtAY.Text, 4)
        drPartBObjects("FormType") = strFormType
        drPartBObjects("CertificateNo") = txtCertificateNo.Text
        drPartBObjects("EmployeePAN") = txtEmployeePAN.Text
        ' Val reads only the leading number, so blank text gives 0 and "1,200" gives 1 because Val
        ' stops at the comma.
        drPartBObjects("SalaryA") = Val(txtSalaryA.Text)
        drPartBObjects("SalaryB") = Val(txtSalaryB.Text)
        drPartBObjects("SalaryC") = Val(txtSalaryC.Text)
        drPartBObjects("TotalGrossSalary") = Val(txtTotalGrossSalary.Text)
        drPartBObjects("PreviousEmployerTaxableSal") = Val(txtTaxablePreviousEmployer.Text)
        drPartBObjects("TravelConcession10Of5") = Val(txtTravelConcession10Of5.Text)
        drPartBObjects("Gratuity10of10") = Val(txtGratuity10of10.Text)
        drPartBObjects("CommutedPension10of10A") = Val(txtCommutedPension10of10A.Text)
        drPartBObjects("LeaveEncashment10Of10AA") = Val(txtLeaveEncashment10Of10AA.Text)
        drPartBObjects("HRA10of13A") = Val(txtHRA10of13A.Text)
        drPartBObjects("OtherSection10Exempt") = Val(txtOtherSection10Exempt.Text)
        drPartBObjects("Deduction10") = Val(txtDeduction10.Text)
        drPartBObjects("CurrEmployerSalaryAfterUnderSec10Ded") = Val(txtCurrEmployerSalaryAfterUnderSec10Ded.Text)
        drPartBObjects("StandardDeduction") = Val(txtStandardDeduction.Text)
        drPartBObjects("EntertainmentAllowance") = Val(txtEntertainmentAllowance.Text)
        drPartBObjects("ProfTax") = Val(txtProfTax.Text)
        drPartBObjects("Total16Deduction") = Val(txtTotal16Deduction.Text)
        drPartBObjects("IncomeChargeableToSalary") = Val(txtIncomeChargeableToSalary.Text)
        drPartBObjects("TotalHPIncome") = Val(txtTotalHPIncome.Text)
        drPartBObjects("TotalOtherIncome") = Val(txtTotalOtherIncome.Text)
        drPartBObjects("TotalOtherSourceIncome") = Val(txtTotalOtherSourceIncome.Text)
        drPartBObjects("GrossTotalIncome") = Val(txtGrossTotalIncome.Text)
        drPartBObjects("80CGross") = Val(txt80CGross.Text)
        drPartBObjects("80CDeductible") = Val(txt80CDeductible.Text)
        drPartBObjects("80CCCGross") = Val(txt80CCCGross.Text)
        drPartBObjects("80CCCDeductible") = Val(txt80CCCDeductible.Text)
        drPartBObjects("80CCD1Gross") = Val(txt80CCD1Gross.Text)
        drPartBObjects("80CCD1Deductible") = Val(txt80CCD1Deductible.Text)
        drPartBObjects("80CCEGross") = Val(txt80CCEGross.Text)
        drPartBObjects("80CCEDeductible") = Val(txt80CCEDeductible.Text)
        drPartBObjects("80CCD1BGross") = Val(txt80CCD1BGross.Text)
        drPartBObjects("80CCD1BDeductible") = Val(txt80CCD1BDeductible.Text)
        drPartBObjects("80CCD2Gross") = Val(txt80CCD2Gross.Text)
        drPartBObjects("80CCD2Deductible") = Val(txt80CCD2Deductible.Text)
        drPartBObjects("80DGross") = Val(txt80DGross.Text)
        drPartBObjects("80DDeductible") = Val(txt80DDeductible.Text)
        drPartBObjects("80EGross") = Val(txt80EGross.Text)
        drPartBObjects("80EDeductible") = Val(txt80EDeductible.Text)
        drPartBObjects("80GGross") = Val(txt80GGross.Text)
        drPartBObjects("80GQualifying") = Val(txt80GQualifying.Text)
        drPartBObjects("80GDeductible") = Val(txt80GDeductible.Text)
        drPartBObjects("80TTAGross") = Val(txt80TTAGross.Text)
        drPartBObjects("80TTAQualifying") = Val(txt80TTAQualifying.Text)
        drPartBObjects("80TTADeductible") = Val(txt80TTADeductible.Text)
        drPartBObjects("OtherChapVIAGross") = Val(txtOtherChapVIAGross.Text)
        drPartBObjects("OtherChapVIAQualifying") = Val(txtOtherChapVIAQualifying.Text)
        drPartBObjects("OtherChapVIADeductible") = Val(txtOtherChapVIADeductible.Text)
        drPartBObjects("AggregateChapVIADeduction") = Val(txtAgrDed.Text)
        drPartBObjects("TotalTaxableIncome") = Val(txtTotalTaxableIncome.Text)
        drPartBObjects("TaxOnTotalIncome") = Val(txtTaxOnTotalIncome.Text)
        drPartBObjects("Rebate87A") = Val(txtRebate87A.Text)
        drPartBObjects("Surcharge") = Val(txtSurcharge.Text)
        drPartBObjects("EduCess") = Val(txtHealthEduCess.Text)
        drPartBObjects("TaxPayable") = Val(txtTaxPayble.Text)
        drPartBObjects("Relief89") = Val(txtRelief.Text)
        drPartBObjects("BalanceTaxPayable") = Val(txtTaxAfterRelief.Text)
        drPartBObjects("TDSCurrEmployer") = Val(txtTaxDeductedCurrEmployer.Text)
        drPartBObjects("TDSPrevEmployer") = Val(txtTDSPrevEmployer.Text)
        drPartBObjects("TotalTDS") = Val(txtTotalTaxDeducted.Text)
        drPartBObjects("BalanceRefund") = Val(txtTaxPayableOrRefund.Text)
        drPartBObjects("FormPlace") = txtPlace.Text
        ' The date is stored as the masked box's raw text, not converted to a date.
        drPartBObjects("FormDate") = mskDate.Text
        dtPartBObjects.Rows.Add(drPartBObjects)
        ' A False result is treated as a failed write, and the block's snapshot is put back
        ' through the same select.
        If Not UpdateDataSet(strSql, dtPartBObjects) Then RestoreRows(strSql, dtOld)
        ' Cleared once the block is finished, so the error handler restores only a block whose
        ' delete ran but whose write did not finish.
        blnDeleted = False

        strSql = "Delete From TDS_TRACES_Form16New_OtherDeduction10_Details Where  AssesseeNo =" & Val(lblAssesseeNo.Text) & " And AY ='" & EscapeSqlValue(VB.Left(txtAY.Text, 4)) & "' And FormType ='" & EscapeSqlValue(strFormType) & "' And CertificateNo='" & EscapeSqlValue(txtCertificateNo.Text) & "'"
        DataGateway.CheckDatabaseConnection()
        dtOld = GetTable(Replace(strSql, "Delete From", "Select * From"))
        blnDeleted = RunSql(strSql)

        strSql = "Select * From TDS_TRACES_Form16New_OtherDeduction10_Details Where  AssesseeNo =" & Val(lblAssesseeNo.Text) & " And AY ='" & EscapeSqlValue(VB.Left(txtAY.Text, 4)) & "'  And FormType ='" & EscapeSqlValue(strFormType) & "' And CertificateNo='" & EscapeSqlValue(txtCertificateNo.Text) & "'"
        Dim dtOtherUnderSec10 As New DataTable
        dtOtherUnderSec10 = GetTable(strSql)
        Dim drOtherUnderSec10 As DataRow
        ' Walks only the grid's non-empty rows. A row whose amount is zero or not numeric is
        ' skipped, while negative amounts are saved.
        For i As Integer = 0 To sprSection10_Sheet1.NonEmptyRowCount - 1
            If Val(sprSection10_Sheet1.Cells(i, 2).Value) = 0 Then
                'no need to save
            Else
                drOtherUnderSec10 = dtOtherUnderSec10.NewRow
                drOtherUnderSec10("AssesseeNo") = Val(lblAssesseeNo.Text)
                drOtherUnderSec10("AY") = VB.Left(txtAY.Text, 4)
                drOtherUnderSec10("FormType") = strFormType
                drOtherUnderSec10("DeducteePAN") = strEmployeePAN
                ' This grid holds the section ID in column 0, the description in column 1 and the
                ' amount in column 2.
                drOtherUnderSec10("SectionID") = sprSection10_Sheet1.Cells(i, 0).Text
                drOtherUnderSec10("CertificateNo") = txtCertificateNo.Text
                drOtherUnderSec10("Description") = sprSection10_Sheet1.Cells(i, 1).Text
                drOtherUnderSec10("Amount") = Val(sprSection10_Sheet1.Cells(i, 2).Value)
                dtOtherUnderSec10.Rows.Add(drOtherUnderSec10)
            End If
        Next
        If Not UpdateDataSet(strSql, dtOtherUnderSec10) Then RestoreRows(strSql, dtOld)
        blnDeleted = False

        strSql = "Delete From TDS_TRACES_Form16New_ChapVIA_Details Where  AssesseeNo =" & Val(lblAssesseeNo.Text) & " And AY ='" & EscapeSqlValue(VB.Left(txtAY.Text, 4)) & "'  And FormType ='" & EscapeSqlValue(strFormType) & "' And CertificateNo='" & EscapeSqlValue(txtCertificateNo.Text) & "'"
        DataGateway.CheckDatabaseConnection()
        dtOld = GetTable(Replace(strSql, "Delete From", "Select * From"))
        blnDeleted = RunSql(strSql)

        strSql = "Select * From TDS_TRACES_Form16New_ChapVIA_Details Where  AssesseeNo =" & Val(lblAssesseeNo.Text) & " And AY ='" & EscapeSqlValue(VB.Left(txtAY.Text, 4)) & "'  And FormType ='" & EscapeSqlValue(strFormType) & "' And CertificateNo='" & EscapeSqlValue(txtCertificateNo.Text) & "'"
        Dim dtChapVIADeductionSection As New DataTable
        dtChapVIADeductionSection = GetTable(strSql)
        Dim drChapVIADeductionSection As DataRow
        For i As Integer = 0 To sprDeduction_Sheet1.NonEmptyRowCount - 1
            ' Only rows with a positive gross amount are saved, so zero and negative gross rows
            ' are dropped here, unlike the section 10 loop.
            If Val(sprDeduction_Sheet1.Cells(i, 2).Value) > 0 Then
                drChapVIADeductionSection = dtChapVIADeductionSection.NewRow
                drChapVIADeductionSection("AssesseeNo") = Val(lblAssesseeNo.Text)
                drChapVIADeductionSection("AY") = VB.Left(txtAY.Text, 4)
                drChapVIADeductionSection("FormType") = strFormType
                drChapVIADeductionSection("DeducteePAN") = strEmployeePAN
                drChapVIADeductionSection("CertificateNo") = txtCertificateNo.Text
                ' In this grid column 0 is the description and column 1 the section ID, the
                ' reverse of the section 10 grid. Columns 2 to 4 hold the gross, qualifying and
                ' deductible amounts.
                drChapVIADeductionSection("Description") = sprDeduction_Sheet1.Cells(i, 0).Text
                drChapVIADeductionSection("SectionID") = sprDeduction_Sheet1.Cells(i, 1).Text
                drChapVIADeductionSection("GrossAmount") = Val(sprDeduction_Sheet1.Cells(i, 2).Value)
                drChapVIADeductionSection("QualifyingAmt") = Val(sprDeduction_Sheet1.Cells(i, 3).Value)
                drChapVIADeductionSection("DeductibleAmt") = Val(sprDeduction_Sheet1.Cells(i, 4).Value)
                dtChapVIADeductionSection.Rows.Add(drChapVIADeductionSection)
            End If
        Next
        If Not UpdateDataSet(strSql, dtChapVIADeductionSection) Then RestoreRows(strSql, dtOld)


        MsgBox("Data Saved Successfully")
LineExit:
        Exit Sub
' After the message, the rows are restored with whatever strSql and dtOld hold at the time of the
' error, but only if blnDeleted is still True.
LineError:
        MsgBox("Error at frmForm16TRACESFY1819 : btnSave_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        If blnDeleted Then RestoreRows(strSql, dtOld)
        Resume LineExit
    End Sub

    ''' <summary>
    ''' Doubles each backslash, then each single quote, for use inside quoted SQL text. O'Neil
    ''' becomes O''Neil, and a\b becomes a\\b.
    ''' </summary>
    Private Function EscapeSqlValue(ByVal value As String) As String
        Return Replace(Replace(value, "\", "\\"), "'", "''")
    End Function

End Class
