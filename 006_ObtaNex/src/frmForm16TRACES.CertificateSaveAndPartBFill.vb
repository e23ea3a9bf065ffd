' Saves one Form 16 certificate's Part B figures and its four detail grids, and fills Part B for
' every certificate in the list. The save handler works through each table in turn. It reads the
' rows already stored under the certificate key, deletes them, and builds fresh rows from the text
' boxes and grids. These rows go into the empty table returned by a matching select, which is
' handed to Connect.UpdateDataSet. The bulk fill handler steps cboCertificateList through every
' item, passes the PAN and certificate boxes to one of two import routines, then restores the
' user's selection.
Partial Public Class frmForm16TRACES
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the certificate shown on the form by delete-then-insert across five tables: Part B,
    ''' section 10 details, other income, investments and Chapter VI-A. All five are keyed on
    ''' assessee, the four-character AY, PAN and certificate number, so saving twice replaces rather
    ''' than duplicates. No transaction wraps the steps: if one fails, the table being rewritten
    ''' gets back the rows read before its delete, and the tables already written keep the new rows.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        On Error GoTo L1

        Dim SQL As String
        Dim dt As DataTable
        Dim DR As DataRow
        Dim strAY As String
        Dim strPAN As String
        Dim dtOld As DataTable
        ' True only between a successful delete and the reset that follows that table's update, so
        ' the error handler restores dtOld only for the table caught mid-rewrite.
        Dim blnDeleted As Boolean

        strPAN = txtEmployeePAN.Text

        ' AssesseeNo is spliced in unquoted from the label, and the other key values have single
        ' quotes doubled to keep each literal closed. Unlike the four detail deletes, this one
        ' does not filter on FormType.
        SQL = "Delete From TDS_TRACES_Form_16_PartB " &
              "Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & Replace(Strings.Left(txtAY.Text, 4), "'", "''") & "' And EmployeePAN ='" & Replace(strPAN, "'", "''") & "' And CertificateNo='" & Replace(txtCertificateNo.Text, "'", "''") & "'"

        ' Turning the delete text into a select with the same Where clause captures exactly the
        ' rows about to be removed, for RestoreRows to put back.
        dtOld = Connect.GetTable(Replace(SQL, "Delete From", "Select * From"))
        blnDeleted = Connect.RunSql(SQL)

        dt = New DataTable

        SQL = "Select * From TDS_TRACES_Form_16_PartB " &
                   "Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & Replace(Strings.Left(txtAY.Text, 4), "'", "''") & "' And EmployeePAN ='" & Replace(strPAN, "'", "''") & "'  And CertificateNo='" & Replace(txtCertificateNo.Text, "'", "''") & "'"

        ' Run after the delete, this select finds no rows, so dt is an empty table carrying the
        ' column layout that the new row is added to.
        dt = Connect.GetTable(SQL)

        DR = dt.NewRow()
        ' Val reads leading digits and stops at the first character it cannot parse, so blank text
        ' saves 0 and a comma-grouped amount keeps only the part before the first comma.
        DR("AssesseeNo") = Val(lblAssesseeNo.Text)
        DR("AY") = Strings.Left(txtAY.Text, 4)
        DR("FormType") = "16"
        DR("CertificateNo") = txtCertificateNo.Text
        DR("EmployeePAN") = txtEmployeePAN.Text
        DR("SalaryA") = Val(txtSalaryA.Text)
        DR("SalaryB") = Val(txtSalaryB.Text)
        DR("SalaryC") = Val(txtSalaryC.Text)
        DR("TotalGrossSalary") = Val(txtTotalGrossSalary.Text)
        DR("Deduction10") = Val(txtDeduction10.Text)
        DR("SalaryAfterDeduction10") = Val(txtSalaryAfterDeduction10.Text)
        DR("PreviousEmployerTaxableSal") = Val(txtTaxablePreviousEmployer.Text)
        DR("TotalSal") = Val(txtTotalSalAfterDeduction.Text)
        DR("EntertainmentAllowance") = Val(txtEntertainmentAllowance.Text)
        DR("ProfTax") = Val(txtProfTax.Text)
        DR("Ded16ia") = Val(txtStandardDeduction.Text)
        DR("Total16Deduction") = Val(txtTotal16Deduction.Text)
        DR("IncomeChargeableToSalary") = Val(txtIncomeChargeableToSalary.Text)
        DR("TotalOtherIncome") = Val(txtTotalOtherIncome.Text)
        DR("IncomeChargeableToSalary") = Val(txtIncomeChargeableToSalary.Text)
        DR("GrossTotalIncome") = Val(txtGrossTotalIncome.Text)
        DR("Gross80CCE") = Val(txtGross80CCE.Text)
        DR("Deductible80CCE") = Val(txtDeductible80CCE.Text)
        DR("OtherChapVIA") = Val(txtOtherChapVIA.Text)
        DR("AggregateChapVIADeduction") = Val(txtAgrDed.Text)
        DR("TotalIncome") = Val(txtTotIncome.Text)
        DR("TaxOnTotalIncome") = Val(txtTaxOn11.Text)
        DR("Rebate87A") = Val(txtRebate87A.Text)
        DR("TaxAfterRebate") = Val(txtTaxAfterRebate.Text)
        DR("Surcharge") = Val(txtSurcharge.Text)
        DR("EduCess") = Val(txtEC.Text)
        DR("TaxPayable") = Val(txtTaxPayble.Text)
        DR("Relief89") = Val(txtRelief.Text)
        DR("BalanceTaxPayable") = Val(txtTaxAfterRelief.Text)
        DR("TDSCurrEmployer") = Val(txtTaxDeductedCurrEmployer.Text)
        DR("TDSPrevEmployer") = Val(txtTDSPrevEmployer.Text)
        DR("TotalTDS") = Val(txtTotalTaxDeducted.Text)
        DR("BalanceRefund") = Val(txtTaxPayableOrRefund.Text)
        DR("FormPlace") = txtPlace.Text
        ' Stored as the mask control's text rather than parsed into a date value.
        DR("FormDate") = mskDate.Text

        dt.Rows.Add(DR)
        ' The select text is passed again, along with the rows read before the delete, so a failed
        ' write puts the earlier rows back under the same key.
        If Not Connect.UpdateDataSet(SQL, dt) Then Connect.RestoreRows(SQL, dtOld)
        ' Cleared once this table is settled, so an error in a later step does not trigger a
        ' restore for Part B.
        blnDeleted = False

        ' The first four characters of the AY box are the key for every detail table, matching
        ' what Part B stored.
        strAY = Strings.Left(txtAY.Text, 4)

        SQL = "Delete From TDS_TRACES_Form16_Deduction10_Details " &
              "Where  AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & Replace(strAY, "'", "''") & "' And FormType ='16' " &
              " And DeducteePAN ='" & Replace(strPAN, "'", "''") & "' And CertificateNo='" & Replace(txtCertificateNo.Text, "'", "''") & "'"

        ' Called before each detail table's read and delete.
        Call DataGateway.CheckDatabaseConnection()
        dtOld = Connect.GetTable(Replace(SQL, "Delete From", "Select * From"))
        blnDeleted = Connect.RunSql(SQL)

        SQL = "Select * From TDS_TRACES_Form16_Deduction10_Details " &
              "Where  AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & Replace(strAY, "'", "''") & "' And FormType ='16' " &
              " And DeducteePAN ='" & Replace(strPAN, "'", "''") & "' And CertificateNo='" & Replace(txtCertificateNo.Text, "'", "''") & "'"

        Dim dtSec10 As New DataTable
        dtSec10 = Connect.GetTable(SQL)

        ' If the grid has no non-empty rows, the loop is skipped and the update writes nothing, so
        ' the table ends with no rows for this certificate.
        For i As Integer = 0 To sprSection10_Sheet1.NonEmptyRowCount - 1
            ' Only a zero amount is skipped here, so a negative value such as -500 is still saved
            ' as a section 10 row.
            If Val(sprSection10_Sheet1.Cells(i, 1).Value) = 0 Then Continue For
            DR = dtSec10.NewRow
            DR("AssesseeNo") = Val(lblAssesseeNo.Text)
            DR("AY") = Strings.Left(txtAY.Text, 4)
            DR("FormType") = "16"
            DR("DeducteePAN") = strPAN
            DR("CertificateNo") = txtCertificateNo.Text
            DR("Description") = sprSection10_Sheet1.Cells(i, 0).Text
            DR("Amount") = Val(sprSection10_Sheet1.Cells(i, 1).Value)
            dtSec10.Rows.Add(DR)
        Next
        If Not Connect.UpdateDataSet(SQL, dtSec10) Then Connect.RestoreRows(SQL, dtOld)
        blnDeleted = False

        SQL = "Delete From TDS_TRACES_Form16_Other_Income_Details " &
              "Where  AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & Replace(strAY, "'", "''") & "' And  FormType='16' " &
              " And DeducteePAN ='" & Replace(strPAN, "'", "''") & "' And CertificateNo='" & Replace(txtCertificateNo.Text, "'", "''") & "'"

        Call DataGateway.CheckDatabaseConnection()
        dtOld = Connect.GetTable(Replace(SQL, "Delete From", "Select * From"))
        blnDeleted = Connect.RunSql(SQL)

        SQL = "Select * From TDS_TRACES_Form16_Other_Income_Details " &
              "Where  AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & Replace(strAY, "'", "''") & "' And  FormType='16' " &
              " And DeducteePAN ='" & Replace(strPAN, "'", "''") & "' And CertificateNo='" & Replace(txtCertificateNo.Text, "'", "''") & "'"

        Dim dtOtherIncome As New DataTable
        dtOtherIncome = Connect.GetTable(SQL)

        For i As Integer = 0 To sprOtherIncome_Sheet1.NonEmptyRowCount - 1
            ' The same zero-only filter as section 10 applies, so negative other-income amounts
            ' are kept.
            If Val(sprOtherIncome_Sheet1.Cells(i, 1).Value) = 0 Then Continue For
            DR = dtOtherIncome.NewRow
            DR("AssesseeNo") = Val(lblAssesseeNo.Text)
            DR("AY") = Strings.Left(txtAY.Text, 4)
            DR("FormType") = "16"
            DR("DeducteePAN") = strPAN
            DR("CertificateNo") = txtCertificateNo.Text
            DR("Description") = sprOtherIncome_Sheet1.Cells(i, 0).Text
            DR("Amount") = Val(sprOtherIncome_Sheet1.Cells(i, 1).Value)
            dtOtherIncome.Rows.Add(DR)
        Next
        If Not Connect.UpdateDataSet(SQL, dtOtherIncome) Then Connect.RestoreRows(SQL, dtOld)
        blnDeleted = False

        SQL = "Delete From TDS_TRACES_Form16_Investment_Details " &
              "Where  AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & Replace(strAY, "'", "''") & "' And  FormType='16' " &
              " And DeducteePAN ='" & Replace(strPAN, "'", "''") & "' And CertificateNo='" & Replace(txtCertificateNo.Text, "'", "''") & "'"

        Call DataGateway.CheckDatabaseConnection()
        dtOld = Connect.GetTable(Replace(SQL, "Delete From", "Select * From"))
        blnDeleted = Connect.RunSql(SQL)

        SQL = "Select * From TDS_TRACES_Form16_Investment_Details " &
              "Where  AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & Replace(strAY, "'", "''") & "'And  FormType='16' " &
              " And DeducteePAN ='" & Replace(strPAN, "'", "''") & "' And CertificateNo='" & Replace(txtCertificateNo.Text, "'", "''") & "'"

        Dim dtSection80 As New DataTable
        dtSection80 = Connect.GetTable(SQL)

        For i As Integer = 0 To sprInvestment_Sheet1.NonEmptyRowCount - 1
            ' This grid skips anything not above zero: a row of -500 is dropped here, though it
            ' would be kept in the section 10 or other-income grids. The amount is read from
            ' column 2 because column 1 holds the section ID.
            If Val(sprInvestment_Sheet1.Cells(i, 2).Value) <= 0 Then Continue For
            DR = dtSection80.NewRow()
            DR("AssesseeNo") = Val(lblAssesseeNo.Text)
            DR("AY") = Strings.Left(txtAY.Text, 4)
            DR("FormType") = "16"
            DR("DeducteePAN") = strPAN
            DR("CertificateNo") = txtCertificateNo.Text
            DR("Description") = sprInvestment_Sheet1.Cells(i, 0).Text
            DR("SectionID") = sprInvestment_Sheet1.Cells(i, 1).Text
            DR("GrossAmount") = Val(sprInvestment_Sheet1.Cells(i, 2).Value)
            dtSection80.Rows.Add(DR)
        Next

        If Not Connect.UpdateDataSet(SQL, dtSection80) Then Connect.RestoreRows(SQL, dtOld)
        blnDeleted = False

        SQL = "Delete From TDS_TRACES_Form16_ChapVIA_Details " &
             "Where  AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & Replace(strAY, "'", "''") & "' And  FormType='16' " &
             " And DeducteePAN ='" & Replace(strPAN, "'", "''") & "' And CertificateNo='" & Replace(txtCertificateNo.Text, "'", "''") & "'"

        Call DataGateway.CheckDatabaseConnection()
        dtOld = Connect.GetTable(Replace(SQL, "Delete From", "Select * From"))
        blnDeleted = Connect.RunSql(SQL)

        SQL = "Select * From TDS_TRACES_Form16_ChapVIA_Details " &
              "Where  AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & Replace(strAY, "'", "''") & "' And  FormType='16' " &
              " And DeducteePAN ='" & Replace(strPAN, "'", "''") & "' And CertificateNo='" & Replace(txtCertificateNo.Text, "'", "''") & "'"

        Dim dtChapVIA As New DataTable
        dtChapVIA = Connect.GetTable(SQL)

        For i As Integer = 0 To sprDeduction_Sheet1.NonEmptyRowCount - 1
            ' Rows are filtered on gross amount alone, so a row with gross 1000 and deductible 0
            ' is still saved.
            If Val(sprDeduction_Sheet1.Cells(i, 2).Value) <= 0 Then Continue For
            DR = dtChapVIA.NewRow
            DR("AssesseeNo") = Val(lblAssesseeNo.Text)
            DR("AY") = Strings.Left(txtAY.Text, 4)
            DR("FormType") = "16"
            DR("DeducteePAN") = strPAN
            DR("CertificateNo") = txtCertificateNo.Text
            DR("Description") = sprDeduction_Sheet1.Cells(i, 0).Text
            DR("SectionID") = sprDeduction_Sheet1.Cells(i, 1).Text
            DR("GrossAmount") = Val(sprDeduction_Sheet1.Cells(i, 2).Value)
            ' Qualifying and deductible amounts are copied from grid columns 3 and 4 as displayed,
            ' without being recomputed here.
            DR("QualifyingAmt") = Val(sprDeduction_Sheet1.Cells(i, 3).Value)
            DR("DeductibleAmt") = Val(sprDeduction_Sheet1.Cells(i, 4).Value)
            dtChapVIA.Rows.Add(DR)
        Next
        If Not Connect.UpdateDataSet(SQL, dtChapVIA) Then Connect.RestoreRows(SQL, dtOld)

L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm16Traces : btnSave_Click " & vbCrLf & Err.Description, vbInformation + vbOKOnly)
        ' SQL and dtOld still hold the select text and old rows of the table whose step failed, so
        ' only that table is restored.
        If blnDeleted Then Connect.RestoreRows(SQL, dtOld)
        ' Resuming at L0 clears the error and leaves the sub, so the remaining tables are not
        ' written.
        Resume L0
    End Sub

    Private Sub btnFillPartBAll_Click(sender As Object, e As EventArgs) Handles btnFillPartBAll.Click

        On Error GoTo L1

        Dim idx As Integer
        Dim i As Long

        ' Remembered so the user's certificate can be reselected after the loop, including -1 when
        ' nothing was selected.
        idx = cboCertificateList.SelectedIndex

        ' An empty list skips the loop, but the success message is still shown.
        For i = 0 To cboCertificateList.Items.Count - 1
            ' Both import calls below read txtEmployeePAN and txtCertificateNo, so they depend on
            ' those boxes matching the certificate just selected.
            cboCertificateList.SelectedIndex = CInt(i)
            ' The checkbox is read on each pass, so every certificate in one run goes through the
            ' same import routine.
            If chkFillFromComputation.Checked = True Then
                Import16PARTBNewComputation(txtEmployeePAN.Text, txtCertificateNo.Text)
            Else
                Import16PARTBNew(txtEmployeePAN.Text, txtCertificateNo.Text)
            End If

        Next
        MsgBox("Part B Filled Successfully for all Employee having VALID PAN", vbOKOnly)
        cboCertificateList.SelectedIndex = idx
        ' Called directly because setting SelectedIndex to the index it already holds, which
        ' happens when idx is the last item visited, raises no change event.
        cboCertificateList_SelectedIndexChanged(sender, e)

L0:
        Exit Sub
L1:
        ' After an error the selection stays on the certificate that failed, because the restore
        ' lines above are skipped.
        MsgBox("Error at frmForm16Traces : btnFillPartBAll_Click " & vbCrLf & Err.Description, vbInformation + vbOKOnly)
        Resume L0
    End Sub

End Class
