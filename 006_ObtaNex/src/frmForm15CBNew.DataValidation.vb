' Checks the Form 15CB entry controls for blank, over-long or badly sized values and lists each
' failure as a text row in the validation spreadsheet, then reports the outcome in a way that
' depends on which button started the check. CheckXMLFileForValidation empties the sheet and
' resets it to 50 rows, runs its checks in a fixed order, and passes a running row index to
' WriteErrorFile, which writes the message into column 0 of that row and grows the sheet by one
' row. Pass or fail is decided afterwards from the sheet's non-empty row count rather than from
' the running index. The error list is shown by selecting the second tab of tab15CB.
Partial Public Class frmForm15CBNew
    Inherits System.Windows.Forms.Form

#Region "New Validation Code of Form 15CB"
    ''' <summary>
    ''' intButton selects the reporting path: 0 shows a success message only when nothing failed,
    ''' and 1 reports that the XML file was written to filePath, with or without errors. Any other
    ''' value, and 0 with errors, falls through to the final Else, which switches to the error tab
    ''' without a message.
    ''' </summary>
    Private Sub CheckXMLFileForValidation(ByVal intButton As Short)
        ' Any runtime error in the checks jumps to Line1, which shows Err.Description and resumes
        ' at Line0 to leave the method, so a partly filled error list may remain on the sheet.
        On Error GoTo Line1
        Dim strMsg As String
        ' flag stays True unless the sheet ends up holding at least one message.
        Dim flag As Boolean = True
        Dim rowCount As Integer

        ' Clearing the data and then setting RowCount to 0 and back to 50 removes the messages and
        ' the extra rows added by an earlier run. After this the sheet always starts with exactly
        ' 50 empty rows, which WriteErrorFile relies on.
        sprValidation_Sheet1.ClearRange(0, 0, sprValidation_Sheet1.RowCount - 1, sprValidation_Sheet1.ColumnCount - 1, True)
        sprValidation_Sheet1.RowCount = 0
        sprValidation_Sheet1.RowCount = 50
        ' rowCount is the next free row, so messages land in rows 0, 1, 2 and so on, in the order
        ' of the checks below, with no gaps.
        rowCount = 0
        If cboIWe.Text = "" Then
            strMsg = "I/We * : Please select I /We i.e. by whome it has been examined"
            WriteErrorFile(rowCount, strMsg)
            rowCount = rowCount + 1
        End If
        If cboPrefixRemitter.Text = "" Then
            strMsg = "Mr,Ms,M/s * : Please select Mr,Ms,M/s for Name of Remitter"
            WriteErrorFile(rowCount, strMsg)
            rowCount = rowCount + 1
        End If
        If txtRemitterName.Text = "" Then
            strMsg = "Please enter Name of Remitter"
            WriteErrorFile(rowCount, strMsg)
            rowCount = rowCount + 1
        End If
        If cboPrefixBeneficiary.Text = "" Then
            strMsg = "Mr,Ms,M/s * : Please select Mr,Ms,M/s for Name of Beneficiary "
            WriteErrorFile(rowCount, strMsg)
            rowCount = rowCount + 1
        End If
        If txtBeneficiaryName.Text = "" Then
            strMsg = "Please enter Name of Beneficiary "
            WriteErrorFile(rowCount, strMsg)
            rowCount = rowCount + 1
        End If
        ' Flat, Area and City are mandatory and capped at 50 characters. A 51-character value
        ' fails, and so does an empty one, because Len("") is 0 but the blank test catches it.
        If txtBeneficiaryFlat.Text = "" Or Len(txtBeneficiaryFlat.Text) > 50 Then
            strMsg = "Flat / Door / Building in Address of the beneficiary of the remittance can not be blank or greater than 50 Character"
            WriteErrorFile(rowCount, strMsg)
            rowCount = rowCount + 1
        End If
        If txtBeneficiaryArea.Text = "" Or Len(txtBeneficiaryArea.Text) > 50 Then
            strMsg = "Area / Locality in Address of the beneficiary of the remittance can not be blank or greater than 50 Character"
            WriteErrorFile(rowCount, strMsg)
            rowCount = rowCount + 1
        End If
        If txtBeneficiaryCity.Text = "" Or Len(txtBeneficiaryCity.Text) > 50 Then
            strMsg = "Town / City / District in Address of the beneficiary of the remittance can not be blank or greater than 50 Character"
            WriteErrorFile(rowCount, strMsg)
            rowCount = rowCount + 1
        End If
        ' Premises and Road are optional but still limited to 50 characters, so only the length
        ' test applies.
        If Len(txtBeneficiaryPremises.Text) > 50 Then
            strMsg = "Premises / Building  / Village in Address of the beneficiary of the remittance can not be greater than 50 Character"
            WriteErrorFile(rowCount, strMsg)
            rowCount = rowCount + 1
        End If
        If Len(txtBeneficiaryRoad.Text) > 50 Then
            strMsg = "Road / Street in Address of the beneficiary of the remittance can not be greater than 50 Character"
            WriteErrorFile(rowCount, strMsg)
            rowCount = rowCount + 1
        End If
        If txtBeneficiaryState.Text = "" Then
            strMsg = "State in Address of the beneficiary of the remittance can not be blank"
            WriteErrorFile(rowCount, strMsg)
            rowCount = rowCount + 1
        End If
        If cboBeneficiaryCountry.Text = "" Then
            strMsg = "Country in Address of the beneficiary of the remittance can not be blank"
            WriteErrorFile(rowCount, strMsg)
            rowCount = rowCount + 1
        End If
        ' The ZIP code may be blank, but a value of 9 or more characters is rejected.
        If Len(txtBeneficiaryZIPCode.Text) > 8 Then
            strMsg = "PIN Code / Zipcode in Address of the beneficiary of the remittance can not be greater than 8 character"
            WriteErrorFile(rowCount, strMsg)
            rowCount = rowCount + 1
        End If
        If cboRemittanceCountry.Text = "" Then
            strMsg = "Country to which remittance is made in 'B. Remittance Details' can not be blank"
            WriteErrorFile(rowCount, strMsg)
            rowCount = rowCount + 1
        End If
        ' The last item of the country list acts as the Other choice. Only when it is selected
        ' must the free-text country be filled in. The currency, bank and nature-of-remittance
        ' lists below follow the same rule with their own text boxes.
        If cboRemittanceCountry.SelectedIndex = cboRemittanceCountry.Items.Count - 1 Then
            If txtOtherCountry.Text = "" Then
                strMsg = "Other Country In case of Country is Other in 'B. Remittance Details' can not be blank"
                WriteErrorFile(rowCount, strMsg)
                rowCount = rowCount + 1
            End If
        End If
        If cboRemittanceCurrency.Text = "" Then
            strMsg = "Remittance Currencyy in 'B. Remittance Details' can not be blank"
            WriteErrorFile(rowCount, strMsg)
            rowCount = rowCount + 1
        End If
        If cboRemittanceCurrency.SelectedIndex = cboRemittanceCurrency.Items.Count - 1 Then
            If txtOtherCurrency.Text = "" Then
                strMsg = "Other Currency In case of Courrency is Other in 'B. Remittance Details' can not be blank"
                WriteErrorFile(rowCount, strMsg)
                rowCount = rowCount + 1
            End If
        End If
        If txtRemittanceAmountPayableForeign.Text = "" Then
            strMsg = "Amount payable in foreign currency in 'B. Remittance Details' can not be blank"
            WriteErrorFile(rowCount, strMsg)
            rowCount = rowCount + 1
        End If
        If txtRemittanceAmountPayableINR.Text = "" Then
            strMsg = "Amount payable in Indian Rs. in 'B. Remittance Details' can not be blank"
            WriteErrorFile(rowCount, strMsg)
            rowCount = rowCount + 1
        End If
        If cboRemittanceNameOfBank.Text = "" Then
            strMsg = "Name of the bank in 'B. Remittance Details' can not be blank"
            WriteErrorFile(rowCount, strMsg)
            rowCount = rowCount + 1
        End If
        If cboRemittanceNameOfBank.SelectedIndex = cboRemittanceNameOfBank.Items.Count - 1 Then
            If txtRemittanceOtherBank.Text = "" Then
                strMsg = "Other Bank in case of Other Bank in 'B. Remittance Details' can not be blank"
                WriteErrorFile(rowCount, strMsg)
                rowCount = rowCount + 1
            End If
        End If
        If txtRemittanceBranchOfBank.Text = "" Then
            strMsg = "Branch of the bank in 'B. Remittance Details' can not be blank"
            WriteErrorFile(rowCount, strMsg)
            rowCount = rowCount + 1
        End If
        ' An untouched masked box shows its prompt pattern "__/__/____", so that pattern is
        ' treated as blank too. A partly typed date is not caught by this test.
        If mskRemittanceDate.Text = "" Or mskRemittanceDate.Text = "__/__/____" Then
            strMsg = "Proposed date of remittance in 'B. Remittance Details' can not be blank"
            WriteErrorFile(rowCount, strMsg)
            rowCount = rowCount + 1
        End If
        If cboNatureOfRemittance.Text = "" Then
            strMsg = "Nature of remittance as per agreement/ document in 'B. Remittance Details' can not be blank"
            WriteErrorFile(rowCount, strMsg)
            rowCount = rowCount + 1
        End If
        If cboNatureOfRemittance.SelectedIndex = cboNatureOfRemittance.Items.Count - 1 Then
            If txtOtherNatureOfRemittance.Text = "" Then
                strMsg = "Other Nature in case of Nature of remittance as per agreement/ document in 'B. Remittance Details' can not be blank"
                WriteErrorFile(rowCount, strMsg)
                rowCount = rowCount + 1
            End If
        End If
        If cboNatureOfRemittanceCode.Text = "" Then
            strMsg = "Category for Nature of remittance in 'B. Remittance Details' can not be blank"
            WriteErrorFile(rowCount, strMsg)
            rowCount = rowCount + 1
        End If
        If cboRBICode.Text = "" Then
            strMsg = "RBI Code for Nature of remittance in 'B. Remittance Details' can not be blank"
            WriteErrorFile(rowCount, strMsg)
            rowCount = rowCount + 1
        End If
        If cboTaxabilityUnderITAct.Text = "" Then
            strMsg = "8 (i) is remittance chargeable to tax in India in 'B. Remittance Details' can not be blank"
            WriteErrorFile(rowCount, strMsg)
            rowCount = rowCount + 1
        End If
        If txtAmtChargeableToTax.Text = "" Then
            strMsg = "8 (b) the amount of income chargeable to tax in 'B. Remittance Details' can not be blank"
            WriteErrorFile(rowCount, strMsg)
            rowCount = rowCount + 1
        End If
        If txtTaxLiability.Text = "" Then
            strMsg = "8 (c) the tax liability in 'B. Remittance Details' can not be blank"
            WriteErrorFile(rowCount, strMsg)
            rowCount = rowCount + 1
        End If
        If cboResCertificate.Text = "" Then
            strMsg = "9 (i) whether tax residency certificate is obtained from the recipient of remittance in 'B. Remittance Details' can not be blank"
            WriteErrorFile(rowCount, strMsg)
            rowCount = rowCount + 1
        End If
        ' The DTAA taxable income and DTAA tax fields are required only when the residency
        ' certificate answer reads exactly "Yes". Any other answer lets them stay blank.
        If txtTaxableIncomeDTAA.Text = "" And cboResCertificate.Text = "Yes" Then
            strMsg = "(iv) taxable income as per DTAA(In Indian Rs.) in 'B. Remittance Details' can not be blank"
            WriteErrorFile(rowCount, strMsg)
            rowCount = rowCount + 1
        End If
        If txtDTAATAx.Text = "" And cboResCertificate.Text = "Yes" Then
            strMsg = "(v) tax liability as per DTAA (In Indian Rs.) * in 'B. Remittance Details' can not be blank"
            WriteErrorFile(rowCount, strMsg)
            rowCount = rowCount + 1
        End If
        If cboTechServices.Text = "" Then
            strMsg = "Point 9 (A) If the remittance is for royalties, fee for technical services, interest, dividend, etc. Please indiacate can not be blank"
            WriteErrorFile(rowCount, strMsg)
            rowCount = rowCount + 1
        End If
        ' The royalty TDS rate is required only when the technical-services answer is "Yes".
        If txtRoyaltyTDSRate.Text = "" And cboTechServices.Text = "Yes" Then
            strMsg = "Point 9 (A)(b) Rate of TDS as per DTAA can not be blank"
            WriteErrorFile(rowCount, strMsg)
            rowCount = rowCount + 1
        End If
        If cboBP.Text = "" Then
            strMsg = "In point 9 B. In case the remittance is on account of business income, please indicate can not be blank"
            WriteErrorFile(rowCount, strMsg)
            rowCount = rowCount + 1
        End If
        If cboCG.Text = "" Then
            strMsg = "In point 9 C. In case the remittance is on account of capital gains, please indicate can not be blank"
            WriteErrorFile(rowCount, strMsg)
            rowCount = rowCount + 1
        End If
        If cboOS.Text = "" Then
            strMsg = "In point 9 D. In case of other remittance not covered by sub-items A, B and C , please indicate can not be blank"
            WriteErrorFile(rowCount, strMsg)
            rowCount = rowCount + 1
        End If
        If txtTDSForeign.Text = "" Then
            strMsg = "In Point 10 Amount of TDS in  foreign currency can not be blank"
            WriteErrorFile(rowCount, strMsg)
            rowCount = rowCount + 1
        End If
        If txtTDSINR.Text = "" Then
            strMsg = "In point 10 Amount of TDS in  Indian RS. can not be blank"
            WriteErrorFile(rowCount, strMsg)
            rowCount = rowCount + 1
        End If
        If cboTDSRate.Text = "" Then
            strMsg = "In Point 11 Mention Rate of TDS is as per DTAA / Income Tax Act"
            WriteErrorFile(rowCount, strMsg)
            rowCount = rowCount + 1
        End If
        If txtRate.Text = "" Then
            strMsg = "In Point 11 Mention Rate of TDS"
            WriteErrorFile(rowCount, strMsg)
            rowCount = rowCount + 1
        End If
        If txtAccountantName.Text = "" Then
            strMsg = "Accountant Name can not be blank"
            WriteErrorFile(rowCount, strMsg)
            rowCount = rowCount + 1
        End If
        If txtFirmName.Text = "" Then
            strMsg = "Name of the proprietorship/ firm of Accountant can not be blank"
            WriteErrorFile(rowCount, strMsg)
            rowCount = rowCount + 1
        End If
        If txtAccountantFlat.Text = "" Then
            strMsg = "Flat / Door of Accountant can not be blank"
            WriteErrorFile(rowCount, strMsg)
            rowCount = rowCount + 1
        End If
        If txtAccountantArea.Text = "" Then
            strMsg = "Area / Locality of Accountant can not be blank"
            WriteErrorFile(rowCount, strMsg)
            rowCount = rowCount + 1
        End If
        If txtAccountantCity.Text = "" Then
            strMsg = "Town / City / District of Accountant can not be blank"
            WriteErrorFile(rowCount, strMsg)
            rowCount = rowCount + 1
        End If
        If txtAccountantState.Text = "" Then
            strMsg = "State of Accountant can not be blank"
            WriteErrorFile(rowCount, strMsg)
            rowCount = rowCount + 1
        End If
        If cboAccountantCountry.Text = "" Then
            strMsg = "Country of Accountant can not be blank"
            WriteErrorFile(rowCount, strMsg)
            rowCount = rowCount + 1
        End If
        ' The length test alone already rejects a blank value, since Len("") is 0. For example,
        ' "12345" and "1234567" fail and "123456" passes. The characters themselves are not
        ' checked.
        If txtMembershipNumber.Text = "" Or Len(txtMembershipNumber.Text) <> 6 Then
            strMsg = "Membership Number of Accountant in not given or invalid"
            WriteErrorFile(rowCount, strMsg)
            rowCount = rowCount + 1
        End If
        ' Because the sheet was emptied at the start, a non-zero count here can only come from
        ' messages written during this run.
        If sprValidation_Sheet1.NonEmptyRowCount > 0 Then
            flag = False
        End If
        ' Validation-only call with no errors: confirm success and leave without changing tabs.
        If flag = True And intButton = 0 Then
            MsgBox("Data Validation Successfully.")
            Exit Sub
        End If
        ' Call from XML generation with errors: the message names filePath, and tab index 1 is
        ' selected so the error list is in view.
        If flag = False And intButton = 1 Then
            MsgBox("XML file Generated in " & filePath & " but Error found During Validation.", MsgBoxStyle.Critical)
            tab15CB.SelectTab(1)
            Exit Sub
        End If
        ' Call from XML generation with no errors: confirm and leave.
        If flag = True And intButton = 1 Then
            MsgBox("XML Generated Successfully.")
            Exit Sub
        Else
            tab15CB.SelectTab(1)
        End If
' Common exit point, also the target of the error handler's Resume.
Line0:
        Exit Sub
Line1:
        ' Resume Line0 clears the error state before the method exits.
        MsgBox("Error at frmForm15CB : CheckXMLFileForValidation " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Line0
    End Sub
    ''' <summary>
    ''' Stores one validation message in the given row of column 0. It does not check the row index
    ''' itself; it relies on the caller's index always being below RowCount.
    ''' </summary>
    Private Sub WriteErrorFile(ByVal IntRowNum As Integer, ByVal strText As String)

        ' The sheet is reset to 50 rows before the first call, so this test is true on every call
        ' and each message adds one row. After n calls RowCount is 50 + n, for example 53 after
        ' three messages in rows 0 to 2, so the written row always exists.
        If sprValidation_Sheet1.RowCount >= 50 Then
            sprValidation_Sheet1.RowCount += 1
        End If
        ' Only the cell text is set. The messages are plain strings with no link back to the
        ' control that failed.
        sprValidation_Sheet1.Cells(IntRowNum, 0).Text = strText
    End Sub

#End Region



End Class
