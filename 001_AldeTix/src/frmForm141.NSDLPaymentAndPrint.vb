' Handles the payment and printing side of the Form 26QB screen: it fills the transferor details
' from the open assessee, saves the form, produces the Crystal Reports challan for preview or
' print, and pre-fills online tax payment pages in a browser. Save, preview and print each use a
' labelled error handler that shows Err.Description and then returns. The fill and e-payment
' handlers instead continue past errors. Preview and print both rebuild the shared
' Report.ReportToView from Form26QB.rpt, fill it through Populate26QB, then apply A4 size and the
' margins typed on the form. The browser routine types transferee, transferor, property and
' payment values in order, waiting for the portal's wizard to reach each page before going on.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class frmForm141
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the assessee open in frmAssesseeIndex into the transferor fields. Because of On Error
    ''' Resume Next, a failing assignment is skipped and the rest still run, so the transferor block
    ''' can end up partly filled.
    ''' </summary>
    Private Sub cmdFill2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFill2.Click

        On Error Resume Next

        ' The PAN is copied only when CheckPan accepts the trimmed value. The untrimmed text is
        ' what lands in the field. Otherwise ten underscores are shown so the field reads as
        ' blank.
        If CheckPan(Trim(frmAssesseeIndex.txtPAN.Text)) = True Then
            txtTransferorPAN.Text = frmAssesseeIndex.txtPAN.Text
        Else
            txtTransferorPAN.Text = "__________"
        End If

        ' The name comes from the shared strAssesseeName rather than from a control on
        ' frmAssesseeIndex.
        txtTransferorFullName.Text = strAssesseeName
        txtTransferorPremises.Text = frmAssesseeIndex.txtPremises.Text
        txtTransferorFlat.Text = frmAssesseeIndex.txtFlat.Text
        txtTransferorRoad.Text = frmAssesseeIndex.txtRoad.Text
        txtTransferorCity.Text = frmAssesseeIndex.txtCity.Text
        cboTransferorState.Text = frmAssesseeIndex.cboState.Text
        txtTransferorPIN.Text = frmAssesseeIndex.mskPIN.Text
        txtTransferorEmail.Text = frmAssesseeIndex.txtEmail1.Text
        txtTransferorMobileNo.Text = frmAssesseeIndex.txtMobile1.Text

    End Sub
    ''' <summary>
    ''' The header is written by SaveForm26QB first, then the detail rows by SaveForm26QBDetails.
    ''' The button stays disabled while both run, so it cannot start another save from a further
    ''' click.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        On Error GoTo L1
        btnSave.Enabled = False
        Call SaveForm26QB()
        Call SaveForm26QBDetails()

        btnSave.Enabled = True

        ' LoadList refreshes only after both saves succeed. Any error jumps to L1, which
        ' re-enables the button, shows the message and skips the refresh.
        MsgBox("Data Saved Successfully")
        Call LoadList()
L0:
        Exit Sub
L1:
        btnSave.Enabled = True
        MsgBox("Error at frmForm141: btnSave_Click " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub
    ''' <summary>
    ''' Builds a fresh challan report and shows it in the viewer on frmPreview.
    ''' </summary>
    Private Sub btnPreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        Dim Margin As New PageMargins

        On Error GoTo L1

        ' Margins typed on the form are stored under the "Form26QB" key only when blnMarginChange
        ' says they were edited. The flag is then cleared, so the same values are not stored again
        ' on the next preview or print.
        If blnMarginChange = True Then
            Call AddUpdateMargin("Form26QB", Val(txtLeft.Text), Val(txtTop.Text))
            blnMarginChange = False
        End If
        ' Clearing and then creating a new ReportDocument means each preview starts from the .rpt
        ' file, not from a document left by an earlier preview or print.
        Report.ReportToView = Nothing

        Report.ReportToView = New CrystalDecisions.CrystalReports.Engine.ReportDocument


        ' The file is read from the Reports folder under the application's startup path. If it
        ' cannot be loaded, the error handler reports it and nothing is shown.
        Report.ReportToView.Load(Application.StartupPath & "\Reports\Form26QB.rpt")

        ' Called only once the report file has been loaded into Report.ReportToView.
        Call Populate26QB()

        Report.ReportToView.PrintOptions.PaperSize = PaperSize.PaperA4

        ' Val reads the leading number of each box, so empty or non-numeric text gives 0.
        ' Multiplying by 56.7 converts millimetres to twips (1440 per inch over 25.4 mm); for
        ' example, 10 becomes 567.
        Margin.leftMargin = Val(txtLeft.Text) * 56.7
        Margin.topMargin = Val(txtTop.Text) * 56.7

        Report.ReportToView.PrintOptions.ApplyPageMargins(Margin)

        frmPreview.CrystalReportViewer1.ReportSource = Report.ReportToView

        frmPreview.Show()

L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm141 : btnPreview_Click " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub
    ''' <summary>
    ''' Follows the same steps as preview, with two differences. The paper is set to landscape
    ''' before the report is populated. The finished document is left in Report.ReportToView and
    ''' frmPrint is shown, instead of binding it to a viewer here.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Dim Margin As New PageMargins

        On Error GoTo L1

        If blnMarginChange = True Then
            Call AddUpdateMargin("Form26QB", Val(txtLeft.Text), Val(txtTop.Text))
            blnMarginChange = False
        End If
        Report.ReportToView = Nothing

        Report.ReportToView = New CrystalDecisions.CrystalReports.Engine.ReportDocument


        Report.ReportToView.Load(Application.StartupPath & "\Reports\Form26QB.rpt")

        ' Landscape is set only on this path; preview keeps the orientation stored in the report
        ' file.
        Report.ReportToView.PrintOptions.PaperOrientation = PaperOrientation.Landscape

        Call Populate26QB()

        Report.ReportToView.PrintOptions.PaperSize = PaperSize.PaperA4

        Margin.leftMargin = Val(txtLeft.Text) * 56.7
        Margin.topMargin = Val(txtTop.Text) * 56.7

        Report.ReportToView.PrintOptions.ApplyPageMargins(Margin)

        frmPrint.Show()

L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm141 : btnPrint_Click " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' An expired demo licence only gets the message. Every other licence type goes on to the
    ''' online payment routine, and errors raised inside it are ignored because of On Error Resume
    ''' Next.
    ''' </summary>
    Private Sub btnEPayment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEPayment.Click
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Demo Version Expired.Challan will be completly filled with master data for e-Payment." & vbNewLine & "This feature available only with License Version" & vbNewLine & "Pleasse contact Contoso Software Co. " & vbNewLine & "PhNo. (0000) 5550100 Fax: (0000) 5550101", MsgBoxStyle.Exclamation)
        Else
            On Error Resume Next
            Call EPaymentByIncomeTax()  '40 days onwards from 16th July, 2024
L0:
            Exit Sub
            Resume L0
        End If
    End Sub
    ''' <summary>
    ''' Drives a browser session through DriverForAutomation along the portal's multi-step challan
    ''' page, typing form values into fields found by name or XPath. The fixed sleeps of 300 or 500
    ''' ms give the page time to react between actions. There is no error handler, so a driver
    ''' failure or a bad conversion propagates out of this routine.
    ''' </summary>
    Private Sub EPaymentByNSDL()
        Dim wdTempMessage As DriverForAutomation

        Dim lnReminderTax As Int64
        Dim lnTaxPartDigits As Int64

        ' When no browser has been chosen, Chrome is passed to the driver by default.
        If strWebbrowser = Nothing Then strWebbrowser = "Chrome"
        wdTempMessage = New DriverForAutomation(strWebbrowser)

        wdTempMessage.Navigate("https://onlineservices.tin.egov-nsdl.com/etaxnew/tdsnontds.jsp")

        ' The loop body runs once: it pumps pending window messages, waits 300 ms and leaves.
        While 1

            Application.DoEvents()
            Threading.Thread.Sleep(300)
            Exit While

        End While

        wdTempMessage.ClickByXpath("/html/body/div[2]/div[2]/div[2]/form/div[3]/div[1]/section/div/div/a")

        Threading.Thread.Sleep(300)

        ' Chooses the tax option by element id: 0020 when optMajor1 is checked, otherwise 0021. In
        ' the second case optMajor2 is also checked on the form so the form matches what was sent.
        If optMajor1.Checked = True Then
            wdTempMessage.PerformXPath("//*[@id='0020']")
        Else
            optMajor2.Checked = True
            wdTempMessage.PerformXPath("//*[@id='0021']")
        End If

        Threading.Thread.Sleep(300)

        wdTempMessage.ClickByXpath("/html/body/div[2]/div[2]/div[2]/div[2]/div/section/div/form/div/div[2]/section[1]/div[6]/div/div/input")
        Threading.Thread.Sleep(300)

        ' Any value other than "Resident" is treated as non-resident, and the combo is rewritten
        ' to "Non Resident" to match the portal choice.
        If cboTransferorResident.Text = "Resident" Then
            wdTempMessage.PerformXPath("//*[@id='Indian']") 'Indian = Resident, NRI = Non-Resident
        Else
            cboTransferorResident.Text = "Non Resident"
            wdTempMessage.PerformXPath("//*[@id='NRI']") 'Indian = Resident, NRI = Non-Resident
        End If

        ' Each PAN is typed twice, into the field and its confirmation field, with the PAN
        ' category typed between them.
        wdTempMessage.PerformsendKeysByName("PAN_purchaser", txtTransfereePAN.Text)
        Threading.Thread.Sleep(300)
        wdTempMessage.PerformsendKeysByName("purchaserPANCategory", cboTransfereePANCategory.Text)
        Threading.Thread.Sleep(300)
        wdTempMessage.PerformsendKeysByName("PAN_purchaser_confirm", txtTransfereePAN.Text)
        Threading.Thread.Sleep(300)
        wdTempMessage.PerformsendKeysByName("PAN_seller", txtTransferorPAN.Text)
        Threading.Thread.Sleep(300)
        wdTempMessage.PerformsendKeysByName("sellerPANCategory", cboTransferorPANCategory.Text)
        Threading.Thread.Sleep(300)
        wdTempMessage.PerformsendKeysByName("PAN_seller_confirm", txtTransferorPAN.Text)
        Threading.Thread.Sleep(300)

        ' Waits for the user to move the wizard on by looping until the header with id
        ' steps-uid-0-h-1 has the class "title current". If the browser is closed or its URL is
        ' empty, the whole routine ends quietly instead of looping forever.
        Do
            If wdTempMessage.DriverClose() = True Then Exit Sub
            If wdTempMessage.Url() = "" Then Exit Sub
            Application.DoEvents()
        Loop While wdTempMessage.GetClassTextbyId("steps-uid-0-h-1") <> "title current"

        Threading.Thread.Sleep(300)
        wdTempMessage.PerformsendKeysByName("Add_Line2", txtTransfereePremises.Text)
        Threading.Thread.Sleep(300)
        wdTempMessage.PerformsendKeysByName("Add_Line1", txtTransfereeFlat.Text)
        Threading.Thread.Sleep(300)
        wdTempMessage.PerformsendKeysByName("Add_Line3", txtTransfereeRoad.Text)
        Threading.Thread.Sleep(300)
        wdTempMessage.PerformsendKeysByName("Add_Line5", txtTransfereeCity.Text)
        Threading.Thread.Sleep(300)
        ' State names go through StateNameMapping because the portal lists a few states under
        ' shorter labels.
        wdTempMessage.PerformsendKeysByName("Add_State", StateNameMapping(cboTransfereeState.Text))
        Threading.Thread.Sleep(300)
        wdTempMessage.PerformsendKeysByName("Add_PIN", txtTransfereePIN.Text)
        Threading.Thread.Sleep(300)
        wdTempMessage.PerformsendKeysByName("Add_EMAIL", txtTransfereeEmail.Text)
        Threading.Thread.Sleep(300)
        wdTempMessage.PerformsendKeysByName("Add_MOBILE", txtTransfereeMobileNo.Text)
        Threading.Thread.Sleep(300)
        wdTempMessage.PerformsendKeysByName("Buyer", cboTransferee.Text)
        Threading.Thread.Sleep(300)

        wdTempMessage.PerformsendKeysByName("transferer_Add_Line2", txtTransferorPremises.Text)
        Threading.Thread.Sleep(300)
        wdTempMessage.PerformsendKeysByName("transferer_Add_Line1", txtTransferorFlat.Text)
        Threading.Thread.Sleep(300)
        wdTempMessage.PerformsendKeysByName("transferer_Add_Line3", txtTransferorRoad.Text)
        Threading.Thread.Sleep(300)
        wdTempMessage.PerformsendKeysByName("transferer_Add_Line5", txtTransferorCity.Text)
        Threading.Thread.Sleep(300)
        wdTempMessage.PerformsendKeysByName("transferer_Add_State", StateNameMapping(cboTransferorState.Text))
        Threading.Thread.Sleep(300)
        wdTempMessage.PerformsendKeysByName("transferer_Add_PIN", txtTransferorPIN.Text)
        Threading.Thread.Sleep(300)
        wdTempMessage.PerformsendKeysByName("transferer_Add_EMAIL", txtTransferorEmail.Text)
        Threading.Thread.Sleep(300)
        wdTempMessage.PerformsendKeysByName("transferer_Add_MOBILE", txtTransferorMobileNo.Text)
        Threading.Thread.Sleep(300)
        wdTempMessage.PerformsendKeysByName("Seller", cboTransferor.Text)
        Threading.Thread.Sleep(300)

        ' The same wait for the next wizard step comes before the property fields are typed.
        Do
            If wdTempMessage.DriverClose() = True Then Exit Sub
            If wdTempMessage.Url() = "" Then Exit Sub
            Application.DoEvents()
        Loop While wdTempMessage.GetClassTextbyId("steps-uid-0-h-2") <> "title current"

        wdTempMessage.PerformsendKeysByName("propertyType", cboPropertype.Text)
        Threading.Thread.Sleep(300)
        wdTempMessage.PerformsendKeysByName("p_Add_Line2", txtPropertyPremises.Text)
        Threading.Thread.Sleep(300)
        wdTempMessage.PerformsendKeysByName("p_Add_Line1", txtPropertyFlat.Text)
        Threading.Thread.Sleep(300)
        wdTempMessage.PerformsendKeysByName("p_Add_Line3", txtPropertyRoad.Text)
        Threading.Thread.Sleep(300)
        wdTempMessage.PerformsendKeysByName("p_Add_Line5", txtPropertyCity.Text)
        Threading.Thread.Sleep(300)
        wdTempMessage.PerformsendKeysByName("p_Add_State", StateNameMapping(cboPropertyState.Text))
        Threading.Thread.Sleep(300)
        wdTempMessage.PerformsendKeysByName("p_Add_PIN", txtPropertyPIN.Text)


        Threading.Thread.Sleep(500)
        ' The agreement date is used only if IsDate accepts it. It is then split on "/" into day,
        ' month and year. Day and year are picked by option value and month by index, so text in
        ' dd/mm/yyyy form gives the day text, the month number as index, and the four-digit year.
        If IsDate(txtAgreementDate.Text) = True Then
            wdTempMessage.ClickByXpath("/html/body/div[2]/div[2]/div[2]/div[2]/div/section/div/form/div/div[2]/section[3]/div[8]/div/div/select[1]")
            wdTempMessage.PerformDropdownselectByValueByName("agmt_day", txtAgreementDate.Text.Split("/"c)(0))
            Threading.Thread.Sleep(300)
            wdTempMessage.PerformDropdownselectByIndexByName("agmt_month", CInt(txtAgreementDate.Text.Split("/"c)(1)))
            Threading.Thread.Sleep(300)
            wdTempMessage.PerformDropdownselectByValueByName("agmt_year", txtAgreementDate.Text.Split("/"c)(2))
            Threading.Thread.Sleep(300)
        End If
        Threading.Thread.Sleep(300)
        wdTempMessage.PerformsendKeysByName("totalPropertyValue", txtTotalConsideration.Text)
        Threading.Thread.Sleep(300)
        wdTempMessage.PerformsendKeysByName("stampdutyvalue", txtTotalPayment.Text)
        Threading.Thread.Sleep(300)
        wdTempMessage.PerformsendKeysByName("higherstampdutyconsideration", cboLumpsum.Text)
        wdTempMessage.PerformsendKeysByName("paymentType", cboPayementType.Text)
        Threading.Thread.Sleep(300)
        wdTempMessage.PerformsendKeysByName("lastinstallment", cboInstallment.Text)
        Threading.Thread.Sleep(300)
        wdTempMessage.PerformsendKeysByName("totalamountinpreviousinstallment", txtTotalAmtPaid.Text)


        Threading.Thread.Sleep(500)
        ' The payment date is taken from row 0, column 1 of the payment grid, and the deduction
        ' date from column 4 of the same row. Each date is skipped when it is not a valid date,
        ' and each is split the same way as the agreement date.
        If IsDate(sprPaymentDetails_Sheet1.Cells(0, 1).Text) = True Then
            wdTempMessage.ClickByXpath("/html/body/div[2]/div[2]/div[2]/div[2]/div/section/div/form/div/div[2]/section[3]/div[15]/div[1]/div/select[1]")
            wdTempMessage.PerformDropdownselectByValueByName("pymntDay", sprPaymentDetails_Sheet1.Cells(0, 1).Text.Split("/"c)(0))
            Threading.Thread.Sleep(300)
            wdTempMessage.PerformDropdownselectByIndexByName("pymntMonth", CInt(sprPaymentDetails_Sheet1.Cells(0, 1).Text.Split("/"c)(1)))
            Threading.Thread.Sleep(300)
            wdTempMessage.PerformDropdownselectByValueByName("pymntYear", sprPaymentDetails_Sheet1.Cells(0, 1).Text.Split("/"c)(2))
            Threading.Thread.Sleep(300)
        End If

        Threading.Thread.Sleep(500)
        If IsDate(sprPaymentDetails_Sheet1.Cells(0, 4).Text) = True Then
            wdTempMessage.ClickByXpath("/html/body/div[2]/div[2]/div[2]/div[2]/div/section/div/form/div/div[2]/section[3]/div[16]/div[1]/div/select[1]")
            wdTempMessage.PerformDropdownselectByValueByName("deductionDay", sprPaymentDetails_Sheet1.Cells(0, 4).Text.Split("/"c)(0))
            Threading.Thread.Sleep(300)
            wdTempMessage.PerformDropdownselectByIndexByName("deductionMonth", CInt(sprPaymentDetails_Sheet1.Cells(0, 4).Text.Split("/"c)(1)))
            Threading.Thread.Sleep(500)
            wdTempMessage.PerformDropdownselectByValueByName("deductionYear", sprPaymentDetails_Sheet1.Cells(0, 4).Text.Split("/"c)(2))
        End If
        Threading.Thread.Sleep(300)

        ' Assigning the text to an Int64 converts it, so non-numeric text raises an error here.
        ' The amount is then split into Indian place values, each picked by index from its own
        ' dropdown. Int floors each quotient from "/", so 12345678 gives 1 crore, 23 lakh, 45
        ' thousand, 6 hundreds, 7 tens and 8 ones.
        lnReminderTax = txtTotalAmtPaid.Text
        lnTaxPartDigits = Int(lnReminderTax / 10000000)
        If lnTaxPartDigits > 0 Then wdTempMessage.PerformDropdownselectByIndexByName("Crores", lnTaxPartDigits)
        lnReminderTax = lnReminderTax - (lnTaxPartDigits * 10000000)

        lnTaxPartDigits = Int(lnReminderTax / 100000)
        If lnTaxPartDigits > 0 Then wdTempMessage.PerformDropdownselectByIndexByName("Lakh", lnTaxPartDigits)
        lnReminderTax = lnReminderTax - (lnTaxPartDigits * 100000)

        lnTaxPartDigits = Int(lnReminderTax / 1000)
        ' A zero part is not selected, leaving that dropdown as the page set it. Skipping the
        ' subtraction changes nothing when the part is zero.
        If lnTaxPartDigits > 0 Then
            wdTempMessage.PerformDropdownselectByIndexByName("Thousands", lnTaxPartDigits)
            lnReminderTax = lnReminderTax - (lnTaxPartDigits * 1000)
        End If

        lnTaxPartDigits = Int(lnReminderTax / 100)
        If lnTaxPartDigits > 0 Then
            wdTempMessage.PerformDropdownselectByIndexByName("Hundreds", lnTaxPartDigits)
            lnReminderTax = lnReminderTax - (lnTaxPartDigits * 100)
        End If

        lnTaxPartDigits = Int(lnReminderTax / 10)
        If lnTaxPartDigits > 0 Then
            wdTempMessage.PerformDropdownselectByIndexByName("Tens", lnTaxPartDigits)
            lnReminderTax = lnReminderTax - (lnTaxPartDigits * 10)
        End If

        ' Ones is always selected, even when it is zero.
        wdTempMessage.PerformDropdownselectByIndexByName("Ones", lnReminderTax)


        Threading.Thread.Sleep(500)

        ' The same amount is also typed as a number. The rate, tax, interest, fee, total and
        ' amount in words from the form follow it.
        wdTempMessage.PerformsendKeysByName("value_entered_user", txtTotalAmtPaid.Text)
        Threading.Thread.Sleep(500)

        wdTempMessage.PerformsendKeysByName("TDS_rate", txtTDSPer.Text)
        Threading.Thread.Sleep(500)
        wdTempMessage.PerformsendKeysByName("TDS_amt", txtTDS.Text)
        Threading.Thread.Sleep(500)
        wdTempMessage.PerformsendKeysByName("interest", txtInterest.Text)
        Threading.Thread.Sleep(500)
        wdTempMessage.PerformsendKeysByName("fee", txtFee.Text)
        Threading.Thread.Sleep(500)
        wdTempMessage.PerformsendKeysByName("totalPayment", txtTotalPayment.Text)
        Threading.Thread.Sleep(500)
        wdTempMessage.PerformsendKeysByName("value_in_words", txtAmtInWords.Text)
        Threading.Thread.Sleep(500)
        ' Waits for the next wizard step and then returns without closing the browser, so the user
        ' continues on the page.
        Do
            If wdTempMessage.DriverClose() = True Then Exit Sub
            If wdTempMessage.Url() = "" Then Exit Sub
            Application.DoEvents()
        Loop While wdTempMessage.GetClassTextbyId("steps-uid-0-h-3") <> "title current"

    End Sub
    ''' <summary>
    ''' Converts the form's state name to the label the portal uses. Matching is exact and
    ''' case-sensitive. Four names are replaced, and Dadra and Nagar Haveli and Daman and Diu both
    ''' map to one combined label. Any other text is returned unchanged.
    ''' </summary>
    Private Function StateNameMapping(ByVal strStateName As String) As String

        Select Case strStateName
            Case "ANDAMAN AND NICOBAR ISLANDS"
                strStateName = "ANDM & NICOBAR"
            Case "ARUNACHAL PRADESH"
                strStateName = "ARUNACHAL PRAD"
            Case "DADRA AND NAGAR HAVELI", "DAMAN AND DIU"
                strStateName = "DADRA NGR HAV & DAMAN DIU"
            Case "JAMMU AND KASHMIR"
                strStateName = "JAMMU & KASHMIR"
        End Select

        Return strStateName
    End Function
    ''' <summary>
    ''' Opens Internet Explorer through COM automation on the portal page for subsequent payments.
    ''' It fills the purchaser PAN, seller PAN and acknowledgement number from this form. On Error
    ''' Resume Next lets any failed step be skipped silently.
    ''' </summary>
    Private Sub btnEPaymentSubSequent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEPaymentSubSequent.Click
        Dim objIExplore As Object
        On Error Resume Next

        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Demo Version Expired.Challan will be completly filled with master data for e-Payment." & vbNewLine & "This feature available only with License Version" & vbNewLine & "Pleasse contact Contoso Software Co. " & vbNewLine & "PhNo. (0000) 5550100 Fax: (0000) 5550101", MsgBoxStyle.Exclamation)
        Else

            objIExplore = CreateObject("InternetExplorer.Application")
            objIExplore.Visible = True
            objIExplore.AddressBar = False
            objIExplore.Navigate("https://onlineservices.tin.nsdl.com/etaxnew/PopServletOffline")
            ' The first loop pumps messages while the browser reports busy. The second spins until
            ' readyState reaches 4, the complete state, before the form named OfflineSbi is
            ' touched.
            Do While objIExplore.Busy
                System.Windows.Forms.Application.DoEvents()
            Loop
            Do While objIExplore.readyState <> 4
            Loop
            objIExplore.Document.Forms("OfflineSbi").elements("PANPurchaser").value = txtTransfereePAN.Text
            objIExplore.Document.Forms("OfflineSbi").elements("PANSeller").value = txtTransferorPAN.Text
            objIExplore.Document.Forms("OfflineSbi").elements("ack_no").value = txtAckNo.Text
            ' Selects the second entry, index 1, of the assessment year list.
            objIExplore.Document.Forms("OfflineSbi").elements("AssessYear").SelectedIndex = 1
        End If
    End Sub
    ''' <summary>
    ''' Prints the payment grid with a title built from the assessee name, the financial year label
    ''' and the selected month.
    ''' </summary>
    Private Sub btnPreviewPrintTable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreviewPrintTable.Click
        Call PrintSpreadSheet(sprPaymentDetails, strAssesseeName & "- Form No. 26QB - Details of Payment /" & lblFY.Text & "/" & cboMonth.Text, "GalreRen e-TDS")
    End Sub

    ''' <summary>
    ''' The hover and leave handlers swap a button's background between two images held on
    ''' frmAssesseeIndex.btnImage. Its Image is shown while the pointer is over the button, and its
    ''' BackgroundImage otherwise. The handlers below repeat this pair for the other buttons.
    ''' </summary>
    Private Sub btnClose_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.MouseHover
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnClose_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.MouseLeave
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnEPayment_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEPayment.MouseHover
        btnEPayment.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnEPayment_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEPayment.MouseLeave
        btnEPayment.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnEPaymentSubSequent_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEPaymentSubSequent.MouseHover
        btnEPaymentSubSequent.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnEPaymentSubSequent_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEPaymentSubSequent.MouseLeave
        btnEPaymentSubSequent.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnPreview_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreview.MouseHover
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnPreview_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreview.MouseLeave
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnPreviewPrintTable_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreviewPrintTable.MouseHover
        btnPreviewPrintTable.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnPreviewPrintTable_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreviewPrintTable.MouseLeave
        btnPreviewPrintTable.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnPrint_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.MouseHover
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnPrint_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.MouseLeave
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnSave_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.MouseHover
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnSave_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.MouseLeave
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    ''' <summary>
    ''' The fill buttons use the same hover pair of images as the rest.
    ''' </summary>
    Private Sub cmdFill1_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFill1.MouseHover
        cmdFill1.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub cmdFill1_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFill1.MouseLeave
        cmdFill1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub cmdFill2_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFill2.MouseHover
        cmdFill2.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub cmdFill2_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFill2.MouseLeave
        cmdFill2.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

End Class
