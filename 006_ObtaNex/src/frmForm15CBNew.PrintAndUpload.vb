' Copies the values typed into this form's controls onto a report, and drives an embedded browser
' through the first steps of a web portal login. Populate15CB reads text boxes and combo boxes and
' either sets text on named report objects through Report.SetCrText or toggles their suppression,
' so Report.ReportToView must already hold a report with those object names. The upload handler
' passes the user ID and password to frmWeb, navigates its WebBrowser1, clicks through two pages
' by matching button and input text, and then fills the login form. Both methods run under On
' Error Resume Next, so any failing statement is skipped silently and the rest still runs.
Partial Public Class frmForm15CBNew
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works section by section in form order, and each SetCrText call pairs a report object name
    ''' with a control's text. Renaming either side leaves that field blank, with no error, because
    ''' errors are resumed past. Choices such as I/We and the name prefixes are shown by suppressing
    ''' every object of a group except one, not by writing text.
    ''' </summary>
    Private Sub Populate15CB()

        ' With this in force, a missing report object or a null ReportToView makes only that
        ' statement fail and be skipped. The method never raises, so a blank field on the report
        ' is the only sign of a mismatch.
        On Error Resume Next

        ' PartA15CB and AccountantAddress hold comma-joined addresses built from the separate
        ' address boxes below.
        Dim PartA15CB As String
        Dim AccountantAddress As String

        '-----Optiom Type-------'
        Select Case cboIWe.Text
            ' The text is compared without UCase, so only the exact texts "I" and "We" match. "I"
            ' hides txtWeStrike and shows txtIStrike.
            Case "I"
                Report.ReportToView.ReportDefinition.ReportObjects.Item("txtWeStrike").ObjectFormat.EnableSuppress = True
                Report.ReportToView.ReportDefinition.ReportObjects.Item("txtIStrike").ObjectFormat.EnableSuppress = False
            Case "We"
                Report.ReportToView.ReportDefinition.ReportObjects.Item("txtWeStrike").ObjectFormat.EnableSuppress = False
                Report.ReportToView.ReportDefinition.ReportObjects.Item("txtIStrike").ObjectFormat.EnableSuppress = True
            ' Any other text, including empty, gives the same result as "We".
            Case Else
                Report.ReportToView.ReportDefinition.ReportObjects.Item("txtWeStrike").ObjectFormat.EnableSuppress = False
                Report.ReportToView.ReportDefinition.ReportObjects.Item("txtIStrike").ObjectFormat.EnableSuppress = True
        End Select

        '--------Remitter Name-------'
        Select Case UCase(cboPrefixRemitter.Text)
            ' The prefix is upper-cased first, so "Mr", "mr" and "MR" all land here. In every
            ' branch exactly one of the three prefix objects stays visible.
            Case "MR"
                Report.ReportToView.ReportDefinition.ReportObjects.Item("txtMrPrefix1").ObjectFormat.EnableSuppress = False
                Report.ReportToView.ReportDefinition.ReportObjects.Item("txtMissPrefix1").ObjectFormat.EnableSuppress = True
                Report.ReportToView.ReportDefinition.ReportObjects.Item("txtMsPrefix1").ObjectFormat.EnableSuppress = True
            ' "MS" shows the object named txtMissPrefix1, while "M/S" below shows txtMsPrefix1, so
            ' the object names do not follow the case labels.
            Case "MS"
                Report.ReportToView.ReportDefinition.ReportObjects.Item("txtMrPrefix1").ObjectFormat.EnableSuppress = True
                Report.ReportToView.ReportDefinition.ReportObjects.Item("txtMissPrefix1").ObjectFormat.EnableSuppress = False
                Report.ReportToView.ReportDefinition.ReportObjects.Item("txtMsPrefix1").ObjectFormat.EnableSuppress = True
            Case "M/S"
                Report.ReportToView.ReportDefinition.ReportObjects.Item("txtMrPrefix1").ObjectFormat.EnableSuppress = True
                Report.ReportToView.ReportDefinition.ReportObjects.Item("txtMissPrefix1").ObjectFormat.EnableSuppress = True
                Report.ReportToView.ReportDefinition.ReportObjects.Item("txtMsPrefix1").ObjectFormat.EnableSuppress = False
            ' Unknown or empty prefixes fall back to the MR layout.
            Case Else
                Report.ReportToView.ReportDefinition.ReportObjects.Item("txtMrPrefix1").ObjectFormat.EnableSuppress = False
                Report.ReportToView.ReportDefinition.ReportObjects.Item("txtMissPrefix1").ObjectFormat.EnableSuppress = True
                Report.ReportToView.ReportDefinition.ReportObjects.Item("txtMsPrefix1").ObjectFormat.EnableSuppress = True
        End Select

        Report.SetCrText(Report.ReportToView, "txtRemitter", txtRemitterName.Text)

        '--------Beneficiary Name-------'
        Select Case UCase(cboPrefixBeneficiary.Text)
            ' The same three-way choice as the remitter block, applied to the second set of prefix
            ' objects.
            Case "MR"
                Report.ReportToView.ReportDefinition.ReportObjects.Item("txtMrPrefix2").ObjectFormat.EnableSuppress = False
                Report.ReportToView.ReportDefinition.ReportObjects.Item("txtMissPrefix2").ObjectFormat.EnableSuppress = True
                Report.ReportToView.ReportDefinition.ReportObjects.Item("txtMsPrefix2").ObjectFormat.EnableSuppress = True
            Case "MS"
                Report.ReportToView.ReportDefinition.ReportObjects.Item("txtMrPrefix2").ObjectFormat.EnableSuppress = True
                Report.ReportToView.ReportDefinition.ReportObjects.Item("txtMissPrefix2").ObjectFormat.EnableSuppress = False
                Report.ReportToView.ReportDefinition.ReportObjects.Item("txtMsPrefix2").ObjectFormat.EnableSuppress = True
            Case "M/S"
                Report.ReportToView.ReportDefinition.ReportObjects.Item("txtMrPrefix2").ObjectFormat.EnableSuppress = True
                Report.ReportToView.ReportDefinition.ReportObjects.Item("txtMissPrefix2").ObjectFormat.EnableSuppress = True
                Report.ReportToView.ReportDefinition.ReportObjects.Item("txtMsPrefix2").ObjectFormat.EnableSuppress = False
            Case Else
                Report.ReportToView.ReportDefinition.ReportObjects.Item("txtMrPrefix2").ObjectFormat.EnableSuppress = False
                Report.ReportToView.ReportDefinition.ReportObjects.Item("txtMissPrefix2").ObjectFormat.EnableSuppress = True
                Report.ReportToView.ReportDefinition.ReportObjects.Item("txtMsPrefix2").ObjectFormat.EnableSuppress = True
        End Select

        ' The beneficiary name goes to two report objects, so both places on the report always
        ' show the same text.
        Report.SetCrText(Report.ReportToView, "txtBenificiary", txtBeneficiaryName.Text)
        Report.SetCrText(Report.ReportToView, "txtRecipientNAme", txtBeneficiaryName.Text)

        '----------Beneficiary Address--------'
        PartA15CB = ""
        ' The flat field starts the address as it is. Each later part is appended with ", " only
        ' when it is non-empty, and it becomes the start when everything before it is blank, so no
        ' leading or doubled commas appear. For example, flat "12", premises "", road "Main Rd",
        ' city "Pune" and ZIP "411001" give "12, Main Rd, Pune, PIN/ZIPCode :411001".
        PartA15CB = txtBeneficiaryFlat.Text
        If txtBeneficiaryPremises.Text <> "" Then
            If PartA15CB = "" Then
                PartA15CB = txtBeneficiaryPremises.Text
            Else
                PartA15CB = PartA15CB & ", " & txtBeneficiaryPremises.Text
            End If
        End If
        If txtBeneficiaryRoad.Text <> "" Then
            If PartA15CB = "" Then
                PartA15CB = txtBeneficiaryRoad.Text
            Else
                PartA15CB = PartA15CB & ", " & txtBeneficiaryRoad.Text
            End If
        End If
        If txtBeneficiaryArea.Text <> "" Then
            If PartA15CB = "" Then
                PartA15CB = txtBeneficiaryArea.Text
            Else
                PartA15CB = PartA15CB & ", " & txtBeneficiaryArea.Text
            End If
        End If
        If txtBeneficiaryCity.Text <> "" Then
            If PartA15CB = "" Then
                PartA15CB = txtBeneficiaryCity.Text
            Else
                PartA15CB = PartA15CB & ", " & txtBeneficiaryCity.Text
            End If
        End If
        If txtBeneficiaryState.Text <> "" Then
            If PartA15CB = "" Then
                PartA15CB = txtBeneficiaryState.Text
            Else
                PartA15CB = PartA15CB & ", " & txtBeneficiaryState.Text
            End If
        End If
        If cboBeneficiaryCountry.Text <> "" Then
            If PartA15CB = "" Then
                ' Only the text before the first "-" is kept, so an entry "ABC-123" adds "ABC".
                ' Text without a hyphen is kept whole.
                PartA15CB = cboBeneficiaryCountry.Text.Split("-")(0)
            Else
                PartA15CB = PartA15CB & ", " & cboBeneficiaryCountry.Text.Split("-")(0)
            End If
        End If
        If txtBeneficiaryZIPCode.Text <> "" Then
            If PartA15CB = "" Then
                ' The ZIP always carries its label, joined with no space after the colon.
                PartA15CB = "PIN/ZIPCode :" & txtBeneficiaryZIPCode.Text
            Else
                PartA15CB = PartA15CB & ", PIN/ZIPCode :" & txtBeneficiaryZIPCode.Text
            End If
        End If
        Report.SetCrText(Report.ReportToView, "txtBenificiaryAddress", PartA15CB)

        '----------Remittance Country------------------'
        If txtOtherCountry.Text <> "" Then
            ' A typed other country wins over the combo box. If both are empty,
            ' txtRemittanceCountry is not set here at all.
            Report.SetCrText(Report.ReportToView, "txtRemittanceCountry", txtOtherCountry.Text)
        Else
            If cboRemittanceCountry.Text <> "" Then
                Report.SetCrText(Report.ReportToView, "txtRemittanceCountry", cboRemittanceCountry.Text.Split("-")(0))
            End If
        End If

        '-----------Remittance Currency------------------'
        If txtOtherCurrency.Text <> "" Then
            Report.SetCrText(Report.ReportToView, "txtCurrency", txtOtherCurrency.Text)
        Else
            ' Unlike country and nature, the currency combo text is written whole, without
            ' splitting at "-".
            Report.SetCrText(Report.ReportToView, "txtCurrency", cboRemittanceCurrency.Text)
        End If
        Report.SetCrText(Report.ReportToView, "txtAmtPayForeign", txtRemittanceAmountPayableForeign.Text)
        Report.SetCrText(Report.ReportToView, "txtAmtPayINR", txtRemittanceAmountPayableINR.Text)

        '-----------Remittance Bank------------------'
        If txtRemittanceOtherBank.Text <> "" Then
            ' A typed other bank name takes precedence over the selected bank.
            Report.SetCrText(Report.ReportToView, "txtBankName", txtRemittanceOtherBank.Text)
        Else
            Report.SetCrText(Report.ReportToView, "txtBankName", cboRemittanceNameOfBank.Text)
        End If
        Report.SetCrText(Report.ReportToView, "txtBranchName", txtRemittanceBranchOfBank.Text)
        Report.SetCrText(Report.ReportToView, "txtBSRCode", txtBSRCode.Text)
        Report.SetCrText(Report.ReportToView, "txtProposedDate", mskRemittanceDate.Text)

        '-------Remittance Code----------------------'
        If txtOtherNatureOfRemittance.Text <> "" Then
            Report.SetCrText(Report.ReportToView, "txtNatureOfRemittance", txtOtherNatureOfRemittance.Text)
        Else
            If cboNatureOfRemittance.Text <> "" Then
                ' Uses the same precedence and hyphen split as the remittance country. When both
                ' are empty, the field is left unset.
                Report.SetCrText(Report.ReportToView, "txtNatureOfRemittance", cboNatureOfRemittance.Text.Split("-")(0))
            End If
        End If

        '----------GrossUp Mark----------------'
        If cboGrossUp.Text = "Yes" Then
            ' Each Yes/No pair writes the same mark character into only the matching object. The
            ' comparison is exact and case-sensitive, so any other combo text, including empty,
            ' marks neither.
            Report.SetCrText(Report.ReportToView, "txtGrossUpYes", "ü")
        ElseIf cboGrossUp.Text = "No" Then
            Report.SetCrText(Report.ReportToView, "txtGrossupNo", "ü")
        End If

        '----------Is Remittance Chargeable to tax in India Mark----------------'
        If cboTaxabilityUnderITAct.Text = "Yes" Then
            Report.SetCrText(Report.ReportToView, "txtRemittanceChargeableIndiaYes", "ü")
        ElseIf cboTaxabilityUnderITAct.Text = "No" Then
            Report.SetCrText(Report.ReportToView, "txtRemittanceChargeableIndiaNo", "ü")
        End If

        '----------If Remittance is Not Chargeable to tax in India----------------'
        Report.SetCrText(Report.ReportToView, "txt8iiReason", txtReasonTaxability.Text)
        ' These reason and section fields are written whatever the taxability answer is, so any
        ' text left in them still prints.
        Report.SetCrText(Report.ReportToView, "txtRelSec", txtITSec.Text)

        '----------If Remittance is Chargeable to tax in India----------------'

        Report.SetCrText(Report.ReportToView, "txtAmtChargeableToTax", txtAmtChargeableToTax.Text)
        Report.SetCrText(Report.ReportToView, "txtTaxLiability", txtTaxLiability.Text)
        Report.SetCrText(Report.ReportToView, "txtTaxBasis", txtBasis.Text)

        '-----------Remittance Resident Certificate Obtain  -----------------'
        If cboResCertificate.Text = "Yes" Then
            Report.SetCrText(Report.ReportToView, "txtResCertYes", "ü")
        ElseIf cboResCertificate.Text = "No" Then
            Report.SetCrText(Report.ReportToView, "txtResCertNo", "ü")
        End If

        '----------Article of DTAA-------------'
        Report.SetCrText(Report.ReportToView, "txtRelivantDTAA", txtRelDTAA.Text)

        '----------Any other relevant Provision of DTAA-------------'
        Report.SetCrText(Report.ReportToView, "txtDTAANatureOfPayment", txtDTAAArtical.Text)
        Report.SetCrText(Report.ReportToView, "txtDTAATaxableIncome", txtTaxableIncomeDTAA.Text)
        Report.SetCrText(Report.ReportToView, "txtTaxLiabilityDTAA", txtDTAATAx.Text)

        '-----------Technical Services -------------------------'
        If cboTechServices.Text = "Yes" Then
            ' The royalty mark objects are driven by the cboTechServices answer.
            Report.SetCrText(Report.ReportToView, "txtRoyaltiesYes", "ü")
        ElseIf cboTechServices.Text = "No" Then
            Report.SetCrText(Report.ReportToView, "txtRoyaltiesNo", "ü")
        End If
        Report.SetCrText(Report.ReportToView, "txtRoyaltyArtical", txtRoyaltyArtical.Text)
        Report.SetCrText(Report.ReportToView, "txtRoyaltyTDSRate", txtRoyaltyTDSRate.Text)

        ' ''''''Business Profit''''''''''''''''''''''''''''''''
        If cboBP.Text = "Yes" Then
            Report.SetCrText(Report.ReportToView, "txtBPYes", "ü")
        ElseIf cboBP.Text = "No" Then
            Report.SetCrText(Report.ReportToView, "txtBPNo", "ü")
        End If
        If cboBPLiableToTaxInIndia.Text = "Yes" Then
            Report.SetCrText(Report.ReportToView, "txtBPLiableToTaxIndiaYes", "ü")
        ElseIf cboBPLiableToTaxInIndia.Text = "No" Then
            Report.SetCrText(Report.ReportToView, "txtBPLiableToTaxIndiaNo", "ü")
        End If
        Report.SetCrText(Report.ReportToView, "txtBPBasis", txtBPBasis.Text)
        Report.SetCrText(Report.ReportToView, "txtBPReason", txtBPReasonDTAA.Text)

        ' ''''''Capital Gain''''''''''''''''''''''''''''''''
        If cboCG.Text = "Yes" Then
            Report.SetCrText(Report.ReportToView, "txtCGYes", "ü")
        ElseIf cboCG.Text = "No" Then
            Report.SetCrText(Report.ReportToView, "txtCGNo", "ü")
        End If
        Report.SetCrText(Report.ReportToView, "txtLTCG", txtLTCG.Text)
        Report.SetCrText(Report.ReportToView, "txtSTCG", txtSTCG.Text)
        Report.SetCrText(Report.ReportToView, "txtCGBasis", txtCGBasis.Text)


        ' ''''''Other Sources ''''''''''''''''''''''''''''''''
        If cboOS.Text = "Yes" Then
            Report.SetCrText(Report.ReportToView, "txtOSYes", "ü")
        ElseIf cboOS.Text = "No" Then
            Report.SetCrText(Report.ReportToView, "txtOSNo", "ü")
        End If
        Report.SetCrText(Report.ReportToView, "txtOSNature", txtOSNature.Text)
        ' cboTaxable text is written as it is, not turned into a Yes/No mark like the other
        ' answers.
        Report.SetCrText(Report.ReportToView, "txtOSTaxableInIndia", cboTaxable.Text)
        Report.SetCrText(Report.ReportToView, "txtOSTDSRate", txtOSRate.Text)
        Report.SetCrText(Report.ReportToView, "txtOSReason", txtOSReason.Text)

        '----------Amount Chargeable----------------'
        Report.SetCrText(Report.ReportToView, "txtTDSForeign", txtTDSForeign.Text)
        Report.SetCrText(Report.ReportToView, "txtTDSINR", txtTDSINR.Text)

        '----------TDS Calculation----------------'
        Select Case cboTDSRate.Text
            ' txtRate lands in only one of two report objects, chosen by the exact basis text. Any
            ' other selection writes it to neither.
            Case "AS PER INCOME-TAX ACT"
                Report.SetCrText(Report.ReportToView, "txtITRate", txtRate.Text)
            Case "AS PER DTAA"
                Report.SetCrText(Report.ReportToView, "txtDTAARate", txtRate.Text)
        End Select

        Report.SetCrText(Report.ReportToView, "txtActualTDS", txtActualTDS.Text)
        Report.SetCrText(Report.ReportToView, "txtTDSDate", mskTDSDate.Text)

        '----------CA Details----------------'
        Report.SetCrText(Report.ReportToView, "txtCertNo", txtCertNo.Text)
        Report.SetCrText(Report.ReportToView, "txtCAName", txtAccountantName.Text)
        Report.SetCrText(Report.ReportToView, "txtFirmName", txtFirmName.Text)
        AccountantAddress = ""
        ' Built the same way as the beneficiary address, from the accountant fields, with the same
        ' country split and PIN label.
        AccountantAddress = txtAccountantFlat.Text
        If txtAccountantPremises.Text <> "" Then
            If AccountantAddress = "" Then
                AccountantAddress = txtAccountantPremises.Text
            Else
                AccountantAddress = AccountantAddress & ", " & txtAccountantPremises.Text
            End If
        End If
        If txtAccountantRoad.Text <> "" Then
            If AccountantAddress = "" Then
                AccountantAddress = txtAccountantRoad.Text
            Else
                AccountantAddress = AccountantAddress & ", " & txtAccountantRoad.Text
            End If
        End If
        If txtAccountantArea.Text <> "" Then
            If AccountantAddress = "" Then
                AccountantAddress = txtAccountantArea.Text
            Else
                AccountantAddress = AccountantAddress & ", " & txtAccountantArea.Text
            End If
        End If
        If txtAccountantCity.Text <> "" Then
            If AccountantAddress = "" Then
                AccountantAddress = txtAccountantCity.Text
            Else
                AccountantAddress = AccountantAddress & ", " & txtAccountantCity.Text
            End If
        End If
        If txtAccountantState.Text <> "" Then
            If AccountantAddress = "" Then
                AccountantAddress = txtAccountantState.Text
            Else
                AccountantAddress = AccountantAddress & ", " & txtAccountantState.Text
            End If
        End If
        If cboAccountantCountry.Text <> "" Then
            If AccountantAddress = "" Then
                AccountantAddress = cboAccountantCountry.Text.Split("-")(0)
            Else
                AccountantAddress = AccountantAddress & ", " & cboAccountantCountry.Text.Split("-")(0)
            End If
        End If
        If txtAccountantPIN.Text <> "" Then
            If AccountantAddress = "" Then
                AccountantAddress = "PIN/ZIPCode :" & txtAccountantPIN.Text
            Else
                AccountantAddress = AccountantAddress & ", PIN/ZIPCode :" & txtAccountantPIN.Text
            End If
        End If
        Report.SetCrText(Report.ReportToView, "txtCAAddress", AccountantAddress)
        Report.SetCrText(Report.ReportToView, "txtCARegNo", txtRegistrationNumber.Text)
        Report.SetCrText(Report.ReportToView, "txtMembershipNo", txtMembershipNumber.Text)

    End Sub


    ''' <summary>
    ''' Navigates, waits for each page, then acts on it. Each wait has to finish before the document
    ''' is read, because the button or input being searched for may not exist yet in a page that is
    ''' still loading.
    ''' </summary>
    Private Sub btnUploadForm_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUploadForm.Click
        ' Any failure, such as a null Document or a missing login form, is skipped, and the
        ' following steps still run against whatever page is loaded.
        On Error Resume Next
        frmWeb.Show()
        frmWeb.BringToFront()
        frmWeb.lblChallan.Text = "15CB"

        frmWeb.WebBrowser1.ScriptErrorsSuppressed = True
        ' The credentials are copied onto frmWeb fields before navigation, and are also typed into
        ' the login form at the end.
        frmWeb.strLoginID = txtCAUserID.Text
        frmWeb.strPassword = txtCAPassword.Text
        ' False keeps navigation inside WebBrowser1 rather than opening a new window.
        frmWeb.WebBrowser1.Navigate("https://incometaxindiaefiling.gov.in", False)
        ' Spins on DoEvents until the control is no longer busy, and the next loop waits until
        ' ReadyState is Complete. DoEvents keeps the UI responding to messages meanwhile.
        While frmWeb.WebBrowser1.IsBusy = True
            Application.DoEvents()
        End While
        While frmWeb.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
            Application.DoEvents()
        End While
        Dim Total As Integer
        Dim i As Integer
        ' Total is taken once, and the collection is queried again on each pass. The first button
        ' whose inner text equals the phrase exactly gets both onclick and click raised, and the
        ' loop stops. If none matches, nothing is clicked and the code moves on.
        Total = frmWeb.WebBrowser1.Document.GetElementsByTagName("button").Count
        For i = 0 To Total - 1
            If frmWeb.WebBrowser1.Document.GetElementsByTagName("button")(i).InnerText = "Continue to Homepage" Then
                frmWeb.WebBrowser1.Document.GetElementsByTagName("button")(i).RaiseEvent("onclick")
                frmWeb.WebBrowser1.Document.GetElementsByTagName("button")(i).RaiseEvent("click")
                Exit For
            End If
        Next
        While frmWeb.WebBrowser1.IsBusy = True
            Application.DoEvents()
        End While
        While frmWeb.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
            Application.DoEvents()
        End While

        Total = frmWeb.WebBrowser1.Document.GetElementsByTagName("input").Count
        For i = 0 To Total - 1
            ' The value must match exactly, including the two spaces on each side.
            If frmWeb.WebBrowser1.Document.GetElementsByTagName("input")(i).GetAttribute("value") = "  Portal Login  " Then
                frmWeb.WebBrowser1.Document.GetElementsByTagName("input")(i).RaiseEvent("click")
                frmWeb.WebBrowser1.Document.GetElementsByTagName("input")(i).Focus()
                ' SendKeys sends Enter to whichever window has focus, so this step depends on the
                ' input just focused still holding it.
                SendKeys.Send("{ENTER}")
                Exit For
            End If
        Next
        ' Waits again for the page brought up by the click or the Enter key before the login form
        ' is touched.
        While frmWeb.WebBrowser1.IsBusy = True
            Application.DoEvents()
        End While
        While frmWeb.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
            Application.DoEvents()
        End While

        ' Uses late-bound DOM access by the form name "Login" and by field ids. If the page lacks
        ' them, these assignments fail and are skipped. The date field gets the text of mskCADOB
        ' exactly as it appears in the mask.
        frmWeb.WebBrowser1.Document.Forms("Login").DomElement("Login_userName").value = txtCAUserID.Text
        frmWeb.WebBrowser1.Document.Forms("Login").DomElement("Login_password").value = txtCAPassword.Text
        frmWeb.WebBrowser1.Document.Forms("Login").DomElement("dateField").value = mskCADOB.Text

    End Sub


    Private Sub tab15CB_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tab15CB.SelectedIndexChanged

    End Sub
End Class
