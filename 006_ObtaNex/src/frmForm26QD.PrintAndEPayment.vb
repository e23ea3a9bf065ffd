' Handles the Form 26QD screen's output: printing a Crystal Reports layout, reloading data when
' the month changes, copying assessee details into the payer or payee fields, and filling the
' tax-payment web pages through browser automation. Printing builds a fresh report in the shared
' Report.ReportToView and then shows frmPrint. Payment filling reads the payer and payee text
' boxes, the payment type, the amount boxes and the first row of the payment grid, so these must
' be filled before a payment button is pressed. Both automation paths wait by polling the browser
' while pumping Windows messages, which keeps the form responsive. Button hover images all come
' from frmAssesseeIndex.
Imports System.Data.OleDb
Imports System.Linq
Imports RestSharp
Imports iTextSharp.text.pdf
Imports iTextSharp.text
Imports Newtonsoft.Json
Imports System.Runtime.InteropServices.Marshal
Imports CrystalDecisions.Shared
Imports System.Web

Partial Public Class frmForm26QD
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Any runtime error jumps to L1, which shows the message and resumes at L0 to leave the sub,
    ''' so a failed load or print setup never reaches the caller.
    ''' </summary>
    Private Sub btnPrint_Click(sender As System.Object, e As System.EventArgs) Handles btnPrint.Click
        On Error GoTo L1

        ' Margins are stored through AddUpdateMargin only when blnMarginChange is set. The flag is
        ' then cleared so that repeated prints do not write the same values again.
        If blnMarginChange = True Then
            AddUpdateMargin("Form26QD", Val(txtLeft.Text), Val(txtTop.Text))
            blnMarginChange = False
        End If

        ' A new ReportDocument replaces the previous one on each click, so every print starts from
        ' a freshly loaded layout rather than one left over from an earlier print.
        Report.ReportToView = Nothing
        Report.ReportToView = New CrystalDecisions.CrystalReports.Engine.ReportDocument()

        ' The layout file is looked up in the Reports folder under the application's startup
        ' directory. If the file is missing, Load raises an error and the handler reports it.
        Report.ReportToView.Load(Application.StartupPath & "\Reports\" & "Form26QD.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
        Report.ReportToView.PrintOptions.PaperOrientation = PaperOrientation.Landscape

        ' Populate26QD runs after the layout is loaded and the orientation is set, but before the
        ' paper size and margins are applied.
        Populate26QD()

        Report.ReportToView.PrintOptions.PaperSize = PaperSize.PaperA4
        Dim m As New CrystalDecisions.Shared.PageMargins
        ' The margin text boxes are scaled by 56.7 into Crystal's margin units. Val turns blank or
        ' non-numeric text into 0, so a left value of 10 gives 567 and an empty box gives a zero
        ' margin.
        m.leftMargin = (Val(txtLeft.Text)) * 56.7
        m.topMargin = (Val(txtTop.Text)) * 56.7
        Report.ReportToView.PrintOptions.ApplyPageMargins(m)

        frmPrint.Show()
L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm26QD : btnPrint_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub cboMonth_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboMonth.SelectedIndexChanged
        On Error GoTo L1

        ' The form is cleared before both loads so that values from the previously selected month
        ' do not linger where the new month has none.
        ClearForm()
        LoadForm26QD()
        LoadForm26QDDetails()
L0:
        Exit Sub
L1:
        MsgBox("Error at cboMonth_SelectedIndexChanged :  " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub cmdFill1_Click(sender As System.Object, e As System.EventArgs) Handles cmdFill1.Click
        'This function will move details from mother form to child form
        On Error Resume Next

        ' A PAN that fails CheckPan is not copied; the payer PAN gets the underscore placeholder
        ' instead. Under On Error Resume Next, any assignment that fails is skipped and the
        ' remaining fields are still copied.
        If CheckPan(frmAssesseeIndex.txtPAN.Text) = True Then : txtPayerPAN.Text = frmAssesseeIndex.txtPAN.Text
        Else : txtPayerPAN.Text = "__________" : End If
        txtPayerFullName.Text = strAssesseeName
        txtPayerPremises.Text = frmAssesseeIndex.txtPremises.Text
        txtPayerFlat.Text = frmAssesseeIndex.txtFlat.Text
        txtPayerRoad.Text = frmAssesseeIndex.txtRoad.Text
        txtPayerCity.Text = frmAssesseeIndex.txtCity.Text
        cboPayerState.Text = frmAssesseeIndex.cboState.Text
        txtPayerPIN.Text = frmAssesseeIndex.mskPIN.Text
        txtPayerEmail.Text = frmAssesseeIndex.txtEmail1.Text
        txtPayerMobileNo.Text = frmAssesseeIndex.txtMobile1.Text
    End Sub


    Private Sub cmdFill2_Click(sender As System.Object, e As System.EventArgs) Handles cmdFill2.Click
        'This function will move details from mother form to child form
        On Error Resume Next

        ' This is the same copy as cmdFill1_Click but into the payee fields, so the assessee can
        ' be entered as either party.
        If CheckPan(frmAssesseeIndex.txtPAN.Text) = True Then : txtPayeePAN.Text = frmAssesseeIndex.txtPAN.Text
        Else : txtPayeePAN.Text = "__________" : End If
        txtPayeeFullName.Text = strAssesseeName
        txtPayeePremises.Text = frmAssesseeIndex.txtPremises.Text
        txtPayeeFlat.Text = frmAssesseeIndex.txtFlat.Text
        txtPayeeRoad.Text = frmAssesseeIndex.txtRoad.Text
        txtPayeeCity.Text = frmAssesseeIndex.txtCity.Text
        cboPayeeState.Text = frmAssesseeIndex.cboState.Text
        txtPayeePIN.Text = frmAssesseeIndex.mskPIN.Text
        txtPayeeEmail.Text = frmAssesseeIndex.txtEmail1.Text
        txtPayeeMobileNo.Text = frmAssesseeIndex.txtMobile1.Text
    End Sub

    Private Sub lbl26QCOnlineCorrection_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lbl26QCOnlineCorrection.LinkClicked
        'To open NSDL e-filing portal for onlne correction
        On Error Resume Next
        ' Opens the correction page through explorer in a maximized window. Errors are ignored, so
        ' nothing is shown if the launch fails.
        Shell("explorer https://www.tin-nsdl.com/services/tds-on-payments-to-resident-contractors-and-professionals/introduction.html", AppWinStyle.MaximizedFocus)
    End Sub

    Private Sub btnPreviewPrintTable_Click(sender As System.Object, e As System.EventArgs)

        ' The print title joins the assessee name, a fixed form label, the financial-year label
        ' and the selected month, separated by slashes.
        PrintSpreadSheet(sprPaymentDetails, strAssesseeName & "- Form No. 26QD - Details of Payment /" & lblFY.Text & "/" & cboMonth.Text, "TaxPro e-TDS")
    End Sub

    ''' <summary>
    ''' Each hover/leave pair swaps the button's background between the Image and BackgroundImage of
    ''' frmAssesseeIndex.btnImage, so every button shares the one pair of pictures held on that
    ''' form.
    ''' </summary>
    Private Sub btnClose_MouseHover(sender As System.Object, e As System.EventArgs) Handles btnClose.MouseHover
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnClose_MouseLeave(sender As System.Object, e As System.EventArgs) Handles btnClose.MouseLeave
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnEPayment_MouseHover(sender As System.Object, e As System.EventArgs) Handles btnEPayment.MouseHover
        btnEPayment.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnEPayment_MouseLeave(sender As System.Object, e As System.EventArgs) Handles btnEPayment.MouseLeave
        btnEPayment.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnEPaymentSubSequent_MouseHover(sender As System.Object, e As System.EventArgs) Handles btnEPaymentSubSequent.MouseHover
        btnEPaymentSubSequent.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnEPaymentSubSequent_MouseLeave(sender As System.Object, e As System.EventArgs) Handles btnEPaymentSubSequent.MouseLeave
        btnEPaymentSubSequent.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnPreview_MouseHover(sender As System.Object, e As System.EventArgs) Handles btnPreview.MouseHover
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnPreview_MouseLeave(sender As System.Object, e As System.EventArgs) Handles btnPreview.MouseLeave
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnPrint_MouseHover(sender As System.Object, e As System.EventArgs) Handles btnPrint.MouseHover
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnPrint_MouseLeave(sender As System.Object, e As System.EventArgs) Handles btnPrint.MouseLeave
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnSave_MouseHover(sender As System.Object, e As System.EventArgs) Handles btnSave.MouseHover
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnSave_MouseLeave(sender As System.Object, e As System.EventArgs) Handles btnSave.MouseLeave
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub cmdFill1_MouseHover(sender As System.Object, e As System.EventArgs) Handles cmdFill1.MouseHover
        cmdFill1.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub cmdFill1_MouseLeave(sender As System.Object, e As System.EventArgs) Handles cmdFill1.MouseLeave
        cmdFill1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub cmdFill2_MouseHover(sender As System.Object, e As System.EventArgs) Handles cmdFill2.MouseHover
        cmdFill2.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub cmdFill2_MouseLeave(sender As System.Object, e As System.EventArgs) Handles cmdFill2.MouseLeave
        cmdFill2.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub


    Private Sub btnDemandPayment_Click(sender As System.Object, e As System.EventArgs) Handles btnDemandPayment.Click
        'One time payment against Demand order
        If LicenseType = License_Type.DEMO_EXPIRED Then
            ' An expired demo licence stops here, before any browser is started.
            MsgBox("Demo Version Expired." &
                    "Challan will be completly filled with master data for e-Payment." & vbCrLf &
                    "This feature available only with License Version" & vbCrLf &
                    "Pleasse contact Example Software Pvt. Ltd. " & vbCrLf &
                    "PhNo. (0000) 0000000 Fax: (0000) 0000001", vbExclamation)
            Exit Sub
        End If

        'Automation of epayment form
        On Error Resume Next
        Dim IE
        ' Internet Explorer is driven through late-bound COM, so Navigate, Busy, Document and the
        ' other members are resolved only at run time. Under On Error Resume Next, a failing call
        ' or a missing element is skipped silently and the next step still runs.
        IE = CreateObject("InternetExplorer.Application")
        IE.Visible = True
        IE.AddressBar = False
        IE.Navigate("https://onlineservices.tin.egov-nsdl.com/etaxnew/tdsnontds.jsp")
        ' Waits first while Busy, pumping messages, and then until readyState reaches 4 (complete)
        ' before the page is touched.
        Do While IE.Busy
            Application.DoEvents()
        Loop
        Do Until IE.readyState = 4
        Loop
        ' Calls the page's own script with the demand-payment argument, then repeats the same two
        ' waits so the next form is in place before its fields are set.
        IE.Document.parentwindow.execScript("sendRequestDemand(""PaymentAgainstDemand"");", "javascript")
        Do While IE.Busy
            Application.DoEvents()
        Loop
        Do Until IE.readyState = 4
        Loop
        ' Fields are set by element name inside the form named OfflineSbi: the payer PAN, the
        ' payee PAN and the acknowledgement number.
        IE.Document.Forms("OfflineSbi").elements("PANPurchaser").value = txtPayerPAN.Text
        IE.Document.Forms("OfflineSbi").elements("PANSeller").value = txtPayeePAN.Text
        IE.Document.Forms("OfflineSbi").elements("ack_no").value = txtAckNo.Text

        ' The financial-year label picks a position in the assessment-year list: "2015-2016" gives
        ' index 1, "2014-2015" index 2 and "2013-2014" index 3. Any other label leaves the list as
        ' the page set it.
        Select Case lblFY.Text
            Case "2015-2016"
                IE.Document.Forms("OfflineSbi").elements("AssessYear").SelectedIndex = 1
            Case "2014-2015"
                IE.Document.Forms("OfflineSbi").elements("AssessYear").SelectedIndex = 2
            Case "2013-2014"
                IE.Document.Forms("OfflineSbi").elements("AssessYear").SelectedIndex = 3
        End Select
    End Sub

    'Position of Mouse moves on button in NORMAL VIEW, move that picture in PRESS VIEW
    Private Sub btnDemandPayment_MouseHover(sender As System.Object, e As System.EventArgs) Handles btnDemandPayment.MouseHover
        btnDemandPayment.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    ' MultiBrowser-->Chrome
    Private Sub Payment26QDchrome()
        ' Comparing a String to Nothing with = is also true for an empty string, so both an unset
        ' and an empty browser name fall back to Chrome.
        If strWebbrowser = Nothing Then
            strWebbrowser = "Chrome"
        End If

        ' DriverForAutomation wraps the chosen browser, and the same strWebbrowser value is passed
        ' again when the driver is disposed in Finally.
        Dim driver As New DriverForAutomation(strWebbrowser)
        Try
        driver.Navigate("https://onlineservices.tin.egov-nsdl.com/etaxnew/tdsnontds.jsp")

        ' Polls until the URL contains the start page name. An empty URL is taken to mean the
        ' browser is gone, so the sub ends, which still runs the Finally block.
        While driver.Url.Contains("tdsnontds.jsp") <> True
            If driver.Url = "" Then
                Exit Sub
            End If
            Application.DoEvents()
        End While

        ' Runs the page script with 'Form26QD' to open this form's challan, then waits until the
        ' URL is under the service's path again.
        driver.PerformScript("javascript:sendRequest('Form26QD');")

        While driver.Url.Contains("https://onlineservices.tin.egov-nsdl.com/etaxnew/") <> True
            If driver.Url = "" Then
                Exit Sub
            End If
            Application.DoEvents()
        End While

        ' optMajor1 clicks radio "0020" and optMajor2 clicks "0021". With neither checked, no
        ' choice is made here.
        If optMajor1.Checked = True Then
            driver.PerformRadioClickById("0020")
        ElseIf optMajor2.Checked = True Then
            driver.PerformRadioClickById("0021")
        End If

        ' Two fixed radio buttons are always clicked before the PAN fields are filled.
        driver.PerformRadioClickById("appliedPanValid")
        driver.PerformRadioClickById("Indian")

        ' Each PAN is typed into both its entry box and its confirmation box, since the page has a
        ' separate confirm field for each party.
        driver.PerformsendKeysById("PAN_deductor", txtPayerPAN.Text)
        driver.PerformsendKeysById("Confirmdeductor", txtPayerPAN.Text)

        driver.PerformsendKeysById("PAN_deductee", txtPayeePAN.Text)
        driver.PerformsendKeysById("Confirmdeductee", txtPayeePAN.Text)

        ' Address fields are filled only after the driver's PageSource_containspayer turns True,
        ' with the same empty-URL exit as the earlier waits.
        While driver.PageSource_containspayer = False
            If driver.Url = "" Then
                Exit Sub
            End If
            Application.DoEvents()
        End While

        'Enter Payer details
        driver.PerformsendKeysById("Add_Line2", txtPayerPremises.Text)
        ' Payer address inputs are located by XPath under their error-wrapper divs, and each text
        ' box maps to one page input.
        driver.PerformXPathSendKey("//*[@id='div_add_Line1_error']/div/input", txtPayerFlat.Text)
        driver.PerformXPathSendKey("//*[@id='div_add_Line3_error']/div/input", txtPayerRoad.Text)
        driver.PerformXPathSendKey("//*[@id='div_add_Line5_error']/div/input", txtPayerCity.Text)
        driver.PerformDropdownselectByTextByXPath("//*[@id='div_add_state_error']/div/select", cboPayerState.Text)
        driver.PerformXPathSendKey("//*[@id='div_add_pin_error']/div/input", txtPayerPIN.Text)
        driver.PerformXPathSendKey("//*[@id='div_add_email_error']/div/input", txtPayerEmail.Text)
        driver.PerformXPathSendKey("//*[@id='div_add_mobile_error']/div/input", txtPayerMobileNo.Text)

        'Enter Payee details
        driver.PerformXPathSendKey("//*[@id='div_transferer_Add_Line2_error']/div/input", txtPayeePremises.Text)
        ' The payee inputs mirror the payer ones, under divs with the transferer_ prefix.
        driver.PerformXPathSendKey("//*[@id='div_transferer_Add_Line1_error']/div/input", txtPayeeFlat.Text)
        driver.PerformXPathSendKey("//*[@id='div_transferer_Add_Line3_error']/div/input", txtPayeeRoad.Text)
        driver.PerformXPathSendKey("//*[@id='div_transferer_Add_Line5_error']/div/input", txtPayeeCity.Text)
        driver.PerformDropdownselectByTextByXPath("//*[@id='div_transferer_Add_State_error']/div/select", cboPayeeState.Text)
        driver.PerformXPathSendKey("//*[@id='div_transferer_Add_PIN_error']/div/input", txtPayeePIN.Text)
        driver.PerformXPathSendKey("//*[@id='div_transferer_Add_EMAIL_error']/div/input", txtPayeeEmail.Text)
        driver.PerformXPathSendKey("//*[@id='div_transferer_Add_MOBILE_error']/div/input", txtPayeeMobileNo.Text)

        ' The nature of payment, transaction value and dates are entered only after
        ' PageSource_containsnature turns True.
        While driver.PageSource_containsnature = False
            If driver.Url = "" Then
                Exit Sub
            End If
            Application.DoEvents()
        End While

        'Select Nature of Payment
        driver.PerformDropdownselectByTextByXPath("//*[@id='div_propertyType_error']/div/select", cboTypeofPayment.Text)

        'Transaction Value
        driver.PerformsendKeysById("total_value_rent", txtTotalvalue.Text)

        'Date of Payment
        If IsDate((sprPaymentDetails_Sheet1.Cells(0, 1).Text)) = True Then
            ' Only the first grid row is read, and its column 1 gives the payment date. Text that
            ' is not a date leaves the date dropdowns untouched. The day passes through Short and
            ' Val, so "07" is sent as 7.
            Dim intInvoiceDay As Short
            intInvoiceDay = Format(CDate(sprPaymentDetails_Sheet1.Cells(0, 1).Text), "dd")
            driver.PerformDropdownselectByTextById("pymntMonth", Format(CDate(sprPaymentDetails_Sheet1.Cells(0, 1).Text), "MMM"))
            ' The day is chosen 200 ms after the month. Keep that order and pause if the page
            ' rebuilds its day list when the month changes.
            System.Threading.Thread.Sleep(200)
            driver.PerformDropdownselectByTextById("pymntDay", Val(intInvoiceDay))
            driver.PerformDropdownselectByTextById("pymntYear", Format(CDate(sprPaymentDetails_Sheet1.Cells(0, 1).Text), "yyyy"))
        End If

        'Date of Deduction/Collection
        If IsDate((sprPaymentDetails_Sheet1.Cells(0, 4).Text)) = True Then
            ' The deduction date gets the same handling, taken from column 4 of the first row.
            Dim intInvoiceDay As Short
            intInvoiceDay = Format(CDate(sprPaymentDetails_Sheet1.Cells(0, 4).Text), "dd")
            driver.PerformDropdownselectByTextById("deductionMonth", Format(CDate(sprPaymentDetails_Sheet1.Cells(0, 4).Text), "MMM"))
            System.Threading.Thread.Sleep(200)
            driver.PerformDropdownselectByTextById("deductionDay", Val(intInvoiceDay))
            driver.PerformDropdownselectByTextById("deductionYear", Format(CDate(sprPaymentDetails_Sheet1.Cells(0, 4).Text), "yyyy"))
        End If
        '------
        ' Select "Total"
        Dim lngValue As Double = Val(txtTotalAmtPaid.Text)
        ' The total paid is split into Indian place groups for the amount-in-words dropdowns. For
        ' example, 23548765 gives crores 2 (remainder 3548765), lakhs 35 (remainder 48765),
        ' thousands 48 (remainder 765), hundreds 7, tens 6 and ones 5.
        Dim lngSelect As Double

        '-----
        ' select crores amount
        lngSelect = Int(lngValue / 10000000)
        ' Crores, lakhs and thousands are selected only when non-zero, so those dropdowns keep the
        ' page default for a zero group. Hundreds, tens and ones are always selected, even when 0.
        If (lngSelect > 0) Then
            driver.PerformDropdownselectByTextByXPath("//*[@id='div_CRORES_error']/div/select", lngSelect)
        End If
        lngValue = lngValue - (lngSelect * 10000000)
        '-----
        ' select lakhs amount
        lngSelect = Int(lngValue / 100000)
        If (lngSelect > 0) Then
            driver.PerformDropdownselectByTextByXPath("//*[@id='div_LAKH_error']/div/select", lngSelect)
        End If
        lngValue = lngValue - (lngSelect * 100000)
        '-----
        ' select thousands amount
        lngSelect = Int(lngValue / 1000)
        If (lngSelect > 0) Then
            driver.PerformDropdownselectByTextByXPath("//*[@id='div_THOUSANDS_error']/div/select", lngSelect)
        End If
        lngValue = lngValue - (lngSelect * 1000)
        '-----
        ' select hundreds amount
        lngSelect = Int(lngValue / 100)
        driver.PerformDropdownselectByTextByXPath("//*[@id='div_HUNDREDS_error']/div/select", lngSelect)
        lngValue = lngValue - (lngSelect * 100)
        '-----
        ' select tens amount
        lngSelect = Int(lngValue / 10)
        ' The tens dropdown is found by an absolute page path, unlike its neighbours, which are
        ' found through their id-based wrapper divs.
        driver.PerformDropdownselectByTextByXPath("/html/body/div[2]/div[2]/div[2]/div[2]/div/section/div/form/div/div[2]/section[3]/div[20]/div/select", lngSelect)
        lngValue = lngValue - (lngSelect * 10)
        '-----
        ' select ones amount
        driver.PerformDropdownselectByTextByXPath("//*[@id='div_ONES_error']/div/select", lngValue)

        'Total Amount Paid
        driver.PerformXPathSendKey("//*[@id='div_value_entered_user_error']/div/div/input", txtTotalAmtPaid.Text)

        'TDS
        driver.PerformXPathSendKey("//*[@id='div_TDS_amt_error']/div/div/input", txtTDS.Text)

        ' enter the interest value in the interest input box
        driver.PerformXPathSendKey("//*[@id='div_interest_error']/div/input", txtInterest.Text)

        ' enter the fees value in the fees box
        driver.PerformXPathSendKey("//*[@id='div_fee_error']/div/input", txtFee.Text)

        ' The driver is released when the sub ends, including the early exits above.
        Finally
            driver.DisposeForDriver(strWebbrowser)
        End Try

    End Sub

    Private Sub picChrome_Click(sender As Object, e As EventArgs) Handles picChrome.Click
        ' Clicking the Chrome picture starts the same automation straight away.
        Payment26QDchrome()
    End Sub


    ' The e-payment buttons had no handlers: the licence check of 26QC's payment buttons,
    ' then the browser automation the Chrome picture starts (the portal asks first or subsequent).
    Private Sub btnEPayment_Click(sender As Object, e As EventArgs) Handles btnEPayment.Click, btnEPaymentSubSequent.Click
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Demo Version Expired.Challan will be completly filled with master data for e-Payment." & vbCrLf & "This feature available only with License Version", vbExclamation)
            Exit Sub
        End If
        Payment26QDchrome()
    End Sub
End Class
