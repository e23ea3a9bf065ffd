' Fills the online Form 26QC tax payment challan in a browser using the values already entered on
' this form. The picture click and the e-payment button both end in Payment26QCchrome; the button
' first stops when the demo licence has expired. Payment26QCchrome opens a driver and moves
' through the site by polling the URL or page checks, with DoEvents between polls. It then copies
' tenant, landlord, property, date and amount fields into the page, and always disposes the driver
' in its Finally block. The link label opens a correction tutorial PDF through explorer, and any
' error from Shell is ignored.
Imports System.Data.SqlClient
Imports Syncfusion.DocToPDFConverter
Imports iTextSharp
Imports FarPoint.Win.Spread
Partial Public Class frmForm26QC
    Inherits System.Windows.Forms.Form

    Private Sub lbl26QCOnlineCorrection_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lbl26QCOnlineCorrection.LinkClicked
        On Error Resume Next
        Shell("explorer http://contents.tdscpc.gov.in/docs/e-tutorial-26QC%20Correction.pdf", vbMaximizedFocus)
    End Sub
    ''' <summary>
    ''' The order of steps follows the page: navigation first, then PANs, tenant, landlord,
    ''' property, dates and the amount. Each wait loop must pass before the next block of fields is
    ''' sent.
    ''' </summary>
    Private Sub Payment26QCchrome()
        ' In VB a String compared with Nothing is also true for "", so both an unset and an empty
        ' browser name fall back to Chrome.
        If strWebbrowser = Nothing Then
            strWebbrowser = "Chrome"
        End If
        Dim wdriver As New DriverForAutomation(strWebbrowser)
        Try
        wdriver.Navigate("https://onlineservices.tin.egov-nsdl.com/etaxnew/tdsnontds.jsp")
        ' Polls until the entry page loads, calling DoEvents so the form stays responsive. An
        ' empty Url ends the fill, and the Finally block still runs.
        While wdriver.Url.Contains("tdsnontds.jsp") = False
            If wdriver.Url = "" Then Exit Sub
            System.Windows.Forms.Application.DoEvents()
        End While
        ' Runs the page's own script to open the 26QC form, then waits until the URL is back under
        ' the e-tax path.
        wdriver.PerformScript("javascript:sendRequest('Form26QC');")
        While wdriver.Url.Contains("https://onlineservices.tin.egov-nsdl.com/etaxnew/") = False
            If wdriver.Url = "" Then Exit Sub
            System.Windows.Forms.Application.DoEvents()
        End While

        ' If neither option is checked, no radio is clicked and the site keeps its own default.
        If optMajor1.Checked = True Then
            wdriver.PerformRadioClickById("0020")
        ElseIf optMajor2.Checked = True Then
            wdriver.PerformRadioClickById("0021")
        End If

        wdriver.PerformRadioClickById("appliedPanValid")
        wdriver.PerformRadioClickById("Indian")
        wdriver.PerformsendKeysById("PAN_tanant", txtTenantPAN.Text)
        wdriver.PerformsendKeysById("ConfirmTenant", txtTenantPAN.Text)
        wdriver.PerformsendKeysById("PAN_landlord", txtLandlordPAN.Text)
        wdriver.PerformsendKeysById("ConfirmLandlord", txtLandlordPAN.Text)
        ' Holds the address fields until the driver's tenant check passes after the PANs are
        ' entered.
        While wdriver.PageSource_containstenant = False
            If wdriver.Url = "" Then Exit Sub
            System.Windows.Forms.Application.DoEvents()
        End While

        wdriver.PerformsendKeysById("Add_Line2", txtTenantPremises.Text)
        wdriver.PerformXPathSendKey("//*[@id='div_add_Line1_error']/div/input", txtTenantFlat.Text)
        wdriver.PerformXPathSendKey("//*[@id='div_add_Line3_error']/div/input", txtTenantRoad.Text)
        wdriver.PerformXPathSendKey("//*[@id='div_add_Line5_error']/div/input", txtTenantCity.Text)
        wdriver.PerformDropdownselectByTextByXPath("//*[@id='div_add_state_error']/div/select", cboTenantState.Text)
        wdriver.PerformXPathSendKey("//*[@id='div_add_pin_error']/div/input", txtTenantPIN.Text)
        wdriver.PerformXPathSendKey("//*[@id='div_add_email_error']/div/input", txtTenantEmail.Text)
        wdriver.PerformXPathSendKey("//*[@id='div_add_mobile_error']/div/input", txtTenantMobileNo.Text)

        ' Both branches send the same selection. Any other index, such as -1 with nothing
        ' selected, leaves the dropdown unchanged.
        If cboTenant.SelectedIndex = 0 Then
            wdriver.PerformDropdownselectByTextByXPath("//*[@id='div_add_Buyer_error']/div/div/select", cboTenant.Text)
        ElseIf cboTenant.SelectedIndex = 1 Then
            wdriver.PerformDropdownselectByTextByXPath("//*[@id='div_add_Buyer_error']/div/div/select", cboTenant.Text)
        End If

        wdriver.PerformXPathSendKey("//*[@id='div_transferer_Add_Line2_error']/div/input", txtLandlordPremises.Text)
        wdriver.PerformXPathSendKey("//*[@id='div_transferer_Add_Line1_error']/div/input", txtLandlordFlat.Text)
        wdriver.PerformXPathSendKey("//*[@id='div_transferer_Add_Line3_error']/div/input", txtLandlordRoad.Text)
        wdriver.PerformXPathSendKey("//*[@id='div_transferer_Add_Line5_error']/div/input", txtLandlordCity.Text)
        wdriver.PerformDropdownselectByTextByXPath("//*[@id='div_transferer_Add_State_error']/div/select", cboLandlordState.Text)
        wdriver.PerformXPathSendKey("//*[@id='div_transferer_Add_PIN_error']/div/input", txtLandlordPIN.Text)
        wdriver.PerformXPathSendKey("//*[@id='div_transferer_Add_EMAIL_error']/div/input", txtLandlordEmail.Text)
        wdriver.PerformXPathSendKey("//*[@id='div_transferer_Add_MOBILE_error']/div/input", txtLandlordMobileNo.Text)
        If cboLandlord.SelectedIndex = 0 Then
            wdriver.PerformDropdownselectByTextByXPath("//*[@id='div_add_Seller_error']/div/div/select", cboLandlord.Text)
        ElseIf cboLandlord.SelectedIndex = 1 Then
            wdriver.PerformDropdownselectByTextByXPath("//*[@id='div_add_Seller_error']/div/div/select", cboLandlord.Text)
        End If
        ' Waits for the driver's letout check before the property fields are filled.
        While wdriver.PageSource_containsletout = False
            If wdriver.Url = "" Then Exit Sub
            System.Windows.Forms.Application.DoEvents()
        End While

        wdriver.PerformDropdownselectByTextByXPath("//*[@id='div_propertyType_error']/div/select", cboTypeofRentedCategory.Text)
        wdriver.PerformXPathSendKey("//*[@id='div_p_Add_Line2']/div/input", txtPropertyPremises.Text)
        wdriver.PerformXPathSendKey("//*[@id='p_Add_Line1']", txtPropertyFlat.Text)
        wdriver.PerformXPathSendKey("//*[@id='div_p_Add_Line3_error']/div/input", txtPropertyRoad.Text)
        wdriver.PerformXPathSendKey("//*[@id='div_p_Add_Line5_error']/div/input", txtPropertyCity.Text)
        wdriver.PerformDropdownselectByTextByXPath("//*[@id='div_p_Add_State_error']/div/select", cboPropertyState.Text)
        wdriver.PerformXPathSendKey("//*[@id='div_p_Add_PIN_error']/div/input", txtPropertyPIN.Text)
        wdriver.PerformsendKeysById("period_tenancy", txtPeriodofTenancy.Text)
        wdriver.PerformsendKeysById("total_value_rent", txtRentPayable.Text)
        wdriver.PerformsendKeysById("last_month_rent", txtRentPaidinLastMonth.Text)

        ' Row 0, column 1 of the payment grid holds the payment date, and it is used only when
        ' IsDate accepts it. The "dd" text is stored in a Short, so "07" becomes 7, and the day
        ' dropdown is chosen by the text 7. The month uses the "MMM" abbreviation of the current
        ' culture.
        If IsDate(sprPaymentDetails_Sheet1.Cells(0, 1).Text) Then
            Dim Day1 As Short
            Day1 = Format(CDate(sprPaymentDetails_Sheet1.Cells(0, 1).Text), "dd")
            wdriver.PerformDropdownselectByTextById("pymntMonth", Format(CDate(sprPaymentDetails_Sheet1.Cells(0, 1).Text), "MMM"))
            ' Pauses briefly after the month is selected, before the day is chosen.
            Threading.Thread.Sleep(200)
            wdriver.PerformDropdownselectByTextById("pymntDay", Val(Day1))
            wdriver.PerformDropdownselectByTextById("pymntYear", Format(CDate(sprPaymentDetails_Sheet1.Cells(0, 1).Text), "yyyy"))
        End If

        ' Column 4 of the same row supplies the deduction date, handled the same way as the
        ' payment date.
        If IsDate(sprPaymentDetails_Sheet1.Cells(0, 4).Text) Then
            Dim Day As Short
            Day = Format(CDate(sprPaymentDetails_Sheet1.Cells(0, 4).Text), "dd")
            wdriver.PerformDropdownselectByTextById("deductionMonth", Format(CDate(sprPaymentDetails_Sheet1.Cells(0, 4).Text), "MMM"))
            Threading.Thread.Sleep(200)
            wdriver.PerformDropdownselectByTextById("deductionDay", Val(Day))
            wdriver.PerformDropdownselectByTextById("deductionYear", Format(CDate(sprPaymentDetails_Sheet1.Cells(0, 4).Text), "yyyy"))
        End If
        Dim TotalAmt As Double
        Dim Div As Double
        ' CDbl throws on empty or non-numeric text, which stops the fill before any amount field
        ' is touched; the driver is closed by the Finally below.
        Try
            TotalAmt = CDbl(txtTotalAmtPaid.Text)
        Catch
            Exit Sub
        End Try
        ' Splits the amount into the page's word-wise dropdowns. For 23456789: crores is 2,
        ' leaving 3456789; lakh is 34, leaving 56789; thousands is 56; hundreds is 7; tens is 8;
        ' ones is 9.
        Div = Int(TotalAmt / 10000000)
        ' Crore, lakh and thousand dropdowns are skipped when their part is zero, leaving the page
        ' default.
        If Div > 0 Then
            wdriver.PerformDropdownselectByTextByXPath("//*[@id='div_CRORES_error']/div/select", Div)
        End If
        TotalAmt = TotalAmt - (Div * 10000000)
        Div = Int(TotalAmt / 100000)
        If Div > 0 Then
            wdriver.PerformDropdownselectByTextByXPath("//*[@id='div_LAKH_error']/div/select", Div)
        End If
        TotalAmt = TotalAmt - (Div * 100000)
        Div = Int(TotalAmt / 1000)
        If Div > 0 Then
            wdriver.PerformDropdownselectByTextByXPath("//*[@id='div_THOUSANDS_error']/div/select", Div)
        End If
        TotalAmt = TotalAmt - (Div * 1000)
        Div = Int(TotalAmt / 100)
        ' Hundreds, tens and ones are always set, even when their digit is 0.
        wdriver.PerformDropdownselectByTextByXPath("//*[@id='div_HUNDREDS_error']/div/select", Div)
        TotalAmt = TotalAmt - (Div * 100)
        Div = Int(TotalAmt / 10)
        ' The tens dropdown is found by an absolute path, so it depends on the exact page layout
        ' rather than on an id.
        wdriver.PerformDropdownselectByTextByXPath("/html/body/div[2]/div[2]/div[2]/div[2]/div/section/div/form/div/div[2]/section[3]/div[20]/div/select", Div)
        TotalAmt = TotalAmt - Div * 10
        ' Whatever remains after the tens are removed goes to the ones dropdown.
        wdriver.PerformDropdownselectByTextByXPath("//*[@id='div_ONES_error']/div/select", TotalAmt)

        ' The amount is also typed as entered, alongside TDS, interest and fee, with no further
        ' conversion.
        wdriver.PerformXPathSendKey("//*[@id='div_value_entered_user_error']/div/div/input", txtTotalAmtPaid.Text)
        wdriver.PerformXPathSendKey("//*[@id='div_TDS_amt_error']/div/div/input", txtTDS.Text)
        wdriver.PerformXPathSendKey("//*[@id='div_interest_error']/div/input", txtInterest.Text)
        wdriver.PerformXPathSendKey("//*[@id='div_fee_error']/div/input", txtFee.Text)
        Finally
        ' Runs on every exit: normal end, each early Exit Sub, or an exception from a driver call.
        wdriver.DisposeForDriver(strWebbrowser)
        End Try
    End Sub


    Private Sub picChrome_Click(sender As Object, e As EventArgs) Handles picChrome.Click
        ' Starts the fill without the licence check that the e-payment button performs.
        Call Payment26QCchrome()
    End Sub

    ' btnEPayment had no handler: the licence check of the subsequent-payment button, then
    ' the browser automation the Chrome picture starts.
    Private Sub btnEPayment_Click(sender As Object, e As EventArgs) Handles btnEPayment.Click
        ' Only an expired demo is blocked. Every other licence type goes on to the browser fill.
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Demo Version Expired.Challan will be completly filled with master data for e-Payment." & vbCrLf & "This feature available only with License Version", vbExclamation)
            Exit Sub
        End If
        Call Payment26QCchrome()
    End Sub
End Class
