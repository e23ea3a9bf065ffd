' Fills the printed form for challan 282 and also starts online payment of it. Populate282 copies
' the form's controls into named text fields of Report.ReportToView, including the total broken
' into crore, lakh, thousand, hundred, ten and unit parts in words. The text-changed handlers keep
' the cess and total boxes up to date as amounts are typed, so the report prints whatever those
' handlers last wrote. Two payment buttons first check the license state. One loads the payment
' page in frmWeb's embedded browser, and the other drives a Selenium browser through
' DriverForAutomation to fill the page from the same controls.
Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports OpenQA.Selenium
Imports OpenQA.Selenium.Support.UI
Imports OpenQA.Selenium.PhantomJS
Imports System.Data.OleDb
Imports System.IO.IsolatedStorage
Imports System.Data.SqlClient


Partial Public Class frmChallan282
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes every challan value into the current report through Report.SetCrText. Because of On
    ''' Error Resume Next, a failing call (for example, a field name the report lacks) is skipped
    ''' and the remaining fields are still written.
    ''' </summary>
    Private Sub Populate282()
        On Error Resume Next
        ' Each tax-type radio that is checked puts the mark string into its own box and sets the
        ' shared txtTypeofTax caption. If more than one were checked, the caption from the last
        ' matching block would win.
        If radHotelTax.Checked = True Then 'Hotel Recipts Tax
            Report.SetCrText(Report.ReportToView, "txtHotelTax", "ü")
            Report.SetCrText(Report.ReportToView, "txtTypeofTax", "HOTEL RECEIPT TAX")
        End If
        If radInterestTax.Checked = True Then 'Interest Tax
            Report.SetCrText(Report.ReportToView, "txtInterestTax", "ü")
            Report.SetCrText(Report.ReportToView, "txtTypeofTax", "INTEREST TAX")
        End If
        If radExpenditureTax.Checked = True Then 'Expenditure/Other Tax
            Report.SetCrText(Report.ReportToView, "txtExpenditureTax", "ü")
            Report.SetCrText(Report.ReportToView, "txtTypeofTax", "EXPENDITURE/OTHER TAX")
        End If
        If radEstateDuty.Checked = True Then 'Estate Duty
            Report.SetCrText(Report.ReportToView, "txtEstateDuty", "ü")
            Report.SetCrText(Report.ReportToView, "txtTypeofTax", "ESTATE DUTY")
        End If
        If radGiftTax.Checked = True Then 'Gift Tax
            Report.SetCrText(Report.ReportToView, "txtGiftTax", "ü")
            Report.SetCrText(Report.ReportToView, "txtTypeofTax", "GIFT TAX")
        End If
        If radSecTranTax.Checked = True Then 'Securities Transaction Tax
            Report.SetCrText(Report.ReportToView, "txtSTT", "ü")
            Report.SetCrText(Report.ReportToView, "txtTypeofTax", "SECURITIES TRANSACTION TAX")
        End If
        If radWealthTax.Checked = True Then 'Wealth Tax
            Report.SetCrText(Report.ReportToView, "txtWealthTax", "ü")
            Report.SetCrText(Report.ReportToView, "txtTypeofTax", "WEALTH TAX")
        End If
        Report.SetCrText(Report.ReportToView, "txtPAN", txtPAN.Text.ToUpper)

        ' The barcode fields are written only when the check box is cleared. The PAN is wrapped in
        ' asterisks for the barcode field and also written plain under it.
        If chkPANBarCode.Checked = False Then
            Report.SetCrText(Report.ReportToView, "txtPANBarCode", "*" & txtPAN.Text.ToUpper & "*")
            Report.SetCrText(Report.ReportToView, "txtBCPAN", txtPAN.Text.ToUpper)
        End If

        Report.SetCrText(Report.ReportToView, "txtAY", cboAY.Text)
        Report.SetCrText(Report.ReportToView, "txtFY", lblFY.Text)
        Report.SetCrText(Report.ReportToView, "txtName", txtName.Text.ToUpper)

        ' This compares strings, which orders year ranges of the same YYYY-YYYY shape by year.
        ' "2015-2016" passes the first test but not the second, so it keeps "Education Cess".
        ' "2020-2021" passes both, and the later test overwrites the label.
        If cboAY.Text >= "2009-2010" Then
            Report.SetCrText(Report.ReportToView, "txtCess", "Education Cess")
        End If
        If cboAY.Text >= "2019-2020" Then
            Report.SetCrText(Report.ReportToView, "txtCess", "Health & Education Cess")
        End If

        Dim strAddress As String
        Dim strAddress1 As String

        strAddress1 = txtAddress1.Text 'without city
        If strAddress1 <> "" Then
            strAddress = txtAddress1.Text
            If txtAddress2.Text <> "" Then strAddress = strAddress & ", " & txtAddress2.Text
        Else
            strAddress = txtAddress2.Text
        End If
        If strAddress <> "" Then
            If txtAddress3.Text <> "" Then
                strAddress = strAddress & ", " & txtAddress3.Text
            End If
        Else
            strAddress = txtAddress3.Text
        End If
        If strAddress <> "" Then
            If txtAddress4.Text <> "" Then
                strAddress = strAddress & ", " & txtAddress4.Text
            End If
        Else
            strAddress = txtAddress4.Text
        End If
        If strAddress <> "" Then
            If txtAddress5.Text <> "" Then
                strAddress = strAddress & ", " & txtAddress5.Text
            End If
        Else
            strAddress = txtAddress5.Text
        End If

        If strAddress <> "" Then
            If cboState.Text <> "" Then
                strAddress = strAddress & " - " & cboState.Text
            End If
        Else
            strAddress = cboState.Text
        End If
        Report.SetCrText(Report.ReportToView, "txtAddress1", strAddress)
        Report.SetCrText(Report.ReportToView, "txtTelNo", txtPhone.Text)

        If radAdvTax.Checked = True Then 'Advance Tax
            Report.SetCrText(Report.ReportToView, "txtAdvTax", "ü")
        End If
        If radSATax.Checked = True Then 'Self Assessment Tax
            Report.SetCrText(Report.ReportToView, "txtSATax", "ü")
        End If
        If radRegularAssmtTax.Checked = True Then 'Regular Assessment Tax
            Report.SetCrText(Report.ReportToView, "txtRegTax", "ü")
        End If
        Report.SetCrText(Report.ReportToView, "txtTax", txtIncomeTax.Text)
        Report.SetCrText(Report.ReportToView, "txtSC", txtSurcharge.Text)
        Report.SetCrText(Report.ReportToView, "txtEduCess", txtEduCess.Text)
        Report.SetCrText(Report.ReportToView, "txtInterest", txtInterest.Text)
        Report.SetCrText(Report.ReportToView, "txtPenalty", txtPenalty.Text)
        Report.SetCrText(Report.ReportToView, "txtOthers", txtOther.Text)
        Report.SetCrText(Report.ReportToView, "txtTotal", txtTotal.Text)
        Dim StrAmtInWords As String
        Dim intPosition As Integer
        Dim lngValue As Long, lngValue1 As Long
        ' Splits the total into Indian place groups by repeated integer division. For 12345678:
        ' crores = 1, leaving 2345678; lakhs = 23, leaving 45678; thousands = 45, leaving 678;
        ' hundreds = 6; tens = 7; units = 8. Each non-zero part goes to AmtPartToWords. A total of
        ' zero or less skips this whole block.
        If Val(txtTotal.Text) > 0 Then
            ' Val yields a Double, and assigning it to a Long rounds any paise away before the
            ' place values are worked out.
            lngValue = Val(txtTotal.Text)
            'Crores
            lngValue1 = Int(lngValue / 10000000) 'To retrieve Crores
            ' The crore field is only written when non-zero. The lower places write "--" when
            ' their part is zero.
            If lngValue1 > 0 Then
                StrAmtInWords = AmtPartToWords(lngValue1)
                ' The words for a part are split at the first space into two report fields. If
                ' there is no space, the whole text goes to the first field.
                intPosition = InStr(1, StrAmtInWords, " ", CompareMethod.Text)
                If intPosition <> 0 Then
                    Report.SetCrText(Report.ReportToView, "txtCrores1", Mid(StrAmtInWords, 1, intPosition - 1))
                    Report.SetCrText(Report.ReportToView, "txtCrores2", Mid(StrAmtInWords, intPosition + 1, Len(StrAmtInWords)))
                Else
                    Report.SetCrText(Report.ReportToView, "txtCrores1", StrAmtInWords)
                End If
            End If
            lngValue = lngValue - (lngValue1 * 10000000)
            'Lacs
            lngValue1 = Int(lngValue / 100000) 'To retrieve Lacs
            If lngValue1 > 0 Then
                StrAmtInWords = AmtPartToWords(lngValue1)
                intPosition = InStr(1, StrAmtInWords, " ", CompareMethod.Text)
                If intPosition <> 0 Then
                    Report.SetCrText(Report.ReportToView, "txtLacs1", Mid(StrAmtInWords, 1, intPosition - 1))
                    Report.SetCrText(Report.ReportToView, "txtLacs2", Mid(StrAmtInWords, intPosition + 1, Len(StrAmtInWords)))
                Else
                    Report.SetCrText(Report.ReportToView, "txtLacs1", StrAmtInWords)
                End If
            Else
                Report.SetCrText(Report.ReportToView, "txtLacs1", "--")
            End If
            lngValue = lngValue - (lngValue1 * 100000)
            'Thousands
            lngValue1 = Int(lngValue / 1000) 'To retrieve Thousands
            If lngValue1 > 0 Then
                StrAmtInWords = AmtPartToWords(lngValue1)
                intPosition = InStr(1, StrAmtInWords, " ", CompareMethod.Text)
                If intPosition <> 0 Then
                    Report.SetCrText(Report.ReportToView, "txtThousand1", Mid(StrAmtInWords, 1, intPosition - 1))
                    Report.SetCrText(Report.ReportToView, "txtThousand2", Mid(StrAmtInWords, intPosition + 1, Len(StrAmtInWords)))
                Else
                    Report.SetCrText(Report.ReportToView, "txtThousand1", StrAmtInWords)
                End If
            Else
                Report.SetCrText(Report.ReportToView, "txtThousand1", "--")
            End If
            lngValue = lngValue - (lngValue1 * 1000)
            'Hundreds
            lngValue1 = Int(lngValue / 100) 'To retrieve Hundreds
            If lngValue1 > 0 Then
                StrAmtInWords = AmtPartToWords(lngValue1)
                Report.SetCrText(Report.ReportToView, "txthundred", StrAmtInWords)
            Else
                Report.SetCrText(Report.ReportToView, "txthundred", "--")
            End If
            lngValue = lngValue - (lngValue1 * 100)
            'Tens
            lngValue1 = Int(lngValue / 10) 'To retrieve Tens
            If lngValue1 > 0 Then
                StrAmtInWords = AmtPartToWords(lngValue1)
                Report.SetCrText(Report.ReportToView, "txtTen", StrAmtInWords)
            Else
                Report.SetCrText(Report.ReportToView, "txtTen", "--")
            End If
            lngValue = lngValue - (lngValue1 * 10)
            'Units
            If lngValue > 0 Then
                StrAmtInWords = AmtPartToWords(lngValue)
                Report.SetCrText(Report.ReportToView, "txtUnit", StrAmtInWords)
            Else
                Report.SetCrText(Report.ReportToView, "txtUnit", "--")
            End If
        End If
        ' Select Case True takes the first checked radio in this order. If none is checked,
        ' txtPayerOnAccount is left unset.
        Select Case True
            Case radAdvTax.Checked
                Report.SetCrText(Report.ReportToView, "txtPayerOnAccount", "Advance Tax")
            Case radSATax.Checked
                Report.SetCrText(Report.ReportToView, "txtPayerOnAccount", "Self Assessment Tax")
            Case radRegularAssmtTax.Checked
                Report.SetCrText(Report.ReportToView, "txtPayerOnAccount", "Tax on Regular Assessment")
        End Select



        Report.SetCrText(Report.ReportToView, "txtChequeNo", txtChequeNo.Text)
        Report.SetCrText(Report.ReportToView, "txtChqDate", mskChequeDate.Text)
        Report.SetCrText(Report.ReportToView, "txtDrawnOn", cboBankName.Text)
        Report.SetCrText(Report.ReportToView, "txtChallanDate", mskChallanDate.Text)

        ' Stays empty when the total box is empty. Otherwise it holds the full amount in words
        ' followed by " only", for the payer's counterfoil.
        Dim sInrupessWords As String = ""
        If txtTotal.Text = "" Then
        Else
            sInrupessWords = AmtToWords(Val(txtTotal.Text)) & " only"
        End If

        Report.SetCrText(Report.ReportToView, "txtPayerPAN", txtPAN.Text)
        Report.SetCrText(Report.ReportToView, "txtPayerName", txtName.Text)
        Report.SetCrText(Report.ReportToView, "txtPayerChequeNo", txtChequeNo.Text)
        Report.SetCrText(Report.ReportToView, "txtPayerRs", txtTotal.Text)
        Report.SetCrText(Report.ReportToView, "txtPayerInWords", sInrupessWords)

        Report.SetCrText(Report.ReportToView, "txtPayerBankName", cboBankName.Text)
        ' A securities transaction tax challan prints the financial year on the counterfoil. Every
        ' other tax type prints the assessment year instead.
        If radSecTranTax.Checked = True Then
            Report.SetCrText(Report.ReportToView, "txtSTTFY", lblFY.Text)
        Else
            Report.SetCrText(Report.ReportToView, "txtPayerAY", cboAY.Text)
        End If

    End Sub

    ''' <summary>
    ''' Recomputes cess on tax plus surcharge, with the rate chosen by assessment year, and then
    ''' recomputes the total. The case order matters: the "&gt;= 2019-2020" test must come before
    ''' "&gt;= 2008-2009", or newer years would get 3%. For tax 10000, surcharge 1000 and AY
    ''' "2020-2021", cess = Round(11000 × 0.04) = 440. Years below "2005-2006" match no case and
    ''' leave the cess box unchanged.
    ''' </summary>
    Private Sub txtIncomeTax_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIncomeTax.TextChanged
        Select Case cboAY.Text
            Case Is >= "2019-2020"
                ' Math.Round rounds halves to the nearest even number, so 12.5 becomes 12. Setting
                ' txtEduCess.Text also fires txtEduCess_TextChanged, which recomputes the total
                ' before the line below does it again.
                txtEduCess.Text = Math.Round((Val(txtIncomeTax.Text) + Val(txtSurcharge.Text)) * 0.04)
            Case "2005-2006", "2006-2007", "2007-2008"
                txtEduCess.Text = Math.Round((Val(txtIncomeTax.Text) + Val(txtSurcharge.Text)) * 0.02)
            Case Is >= "2008-2009"
                txtEduCess.Text = Math.Round((Val(txtIncomeTax.Text) + Val(txtSurcharge.Text)) * 0.03)
        End Select
        ' Val treats empty or non-numeric text as 0, so blank amount boxes add nothing to the
        ' total.
        txtTotal.Text = Val(txtIncomeTax.Text) + Val(txtSurcharge.Text) + Val(txtEduCess.Text) + Val(txtInterest.Text) + Val(txtPenalty.Text) + Val(txtOther.Text)
    End Sub

    ''' <summary>
    ''' Same cess-and-total calculation as the income tax handler, so a change to either input keeps
    ''' the cess current.
    ''' </summary>
    Private Sub txtSurcharge_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSurcharge.TextChanged
        Select Case cboAY.Text
            Case Is >= "2019-2020"
                txtEduCess.Text = Math.Round((Val(txtIncomeTax.Text) + Val(txtSurcharge.Text)) * 0.04)
            Case "2005-2006", "2006-2007", "2007-2008"
                txtEduCess.Text = Math.Round((Val(txtIncomeTax.Text) + Val(txtSurcharge.Text)) * 0.02)
            Case Is >= "2008-2009"
                txtEduCess.Text = Math.Round((Val(txtIncomeTax.Text) + Val(txtSurcharge.Text)) * 0.03)
        End Select
        txtTotal.Text = Val(txtIncomeTax.Text) + Val(txtSurcharge.Text) + Val(txtEduCess.Text) + Val(txtInterest.Text) + Val(txtPenalty.Text) + Val(txtOther.Text)
    End Sub

    ''' <summary>
    ''' Changes to cess, interest, penalty or other amounts only recompute the total. The cess is
    ''' not recalculated here, so a hand-edited cess stays until tax or surcharge changes.
    ''' </summary>
    Private Sub txtEduCess_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEduCess.TextChanged
        txtTotal.Text = Val(txtIncomeTax.Text) + Val(txtSurcharge.Text) + Val(txtEduCess.Text) + Val(txtInterest.Text) + Val(txtPenalty.Text) + Val(txtOther.Text)
    End Sub

    Private Sub txtInterest_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtInterest.TextChanged
        txtTotal.Text = Val(txtIncomeTax.Text) + Val(txtSurcharge.Text) + Val(txtEduCess.Text) + Val(txtInterest.Text) + Val(txtPenalty.Text) + Val(txtOther.Text)
    End Sub

    Private Sub txtPenalty_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPenalty.TextChanged
        txtTotal.Text = Val(txtIncomeTax.Text) + Val(txtSurcharge.Text) + Val(txtEduCess.Text) + Val(txtInterest.Text) + Val(txtPenalty.Text) + Val(txtOther.Text)
    End Sub

    Private Sub txtOther_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOther.TextChanged
        txtTotal.Text = Val(txtIncomeTax.Text) + Val(txtSurcharge.Text) + Val(txtEduCess.Text) + Val(txtInterest.Text) + Val(txtPenalty.Text) + Val(txtOther.Text)
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The Delete key clears the selection by setting SelectedIndex to -1. The same pattern is used
    ''' for the payment bank and state boxes below.
    ''' </summary>
    Private Sub cboBankName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboBankName.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Delete Then
            cboBankName.SelectedIndex = -1
        End If
    End Sub

    Private Sub cboPaymentBank_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboPaymentBank.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Delete Then
            cboPaymentBank.SelectedIndex = -1
        End If
    End Sub

    Private Sub cboState_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboState.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Delete Then
            cboState.SelectedIndex = -1
        End If
    End Sub

    ''' <summary>
    ''' Hover shows frmAssesseeIndex.btnImage's Image as the button background, and leaving restores
    ''' that control's BackgroundImage. Every button pair below repeats this swap.
    ''' </summary>
    Private Sub btnNew_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNew.MouseHover
        btnNew.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnNew_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNew.MouseLeave
        btnNew.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnSave_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.MouseHover
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnSave_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.MouseLeave
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnPreview_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreview.MouseHover
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnPreview_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreview.MouseLeave
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnPrint_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.MouseHover
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnPrint_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.MouseLeave
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnDelete_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.MouseHover
        btnDelete.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnDelete_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.MouseLeave
        btnDelete.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnPrintCheque_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrintCheque.MouseHover
        btnPrintCheque.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnPrintCheque_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrintCheque.MouseLeave
        btnPrintCheque.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnEPayment_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEPayment.MouseHover
        btnEPayment.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnEPayment_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEPayment.MouseLeave
        btnEPayment.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnClose_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.MouseHover
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnClose_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.MouseLeave
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
    Private Sub btnEPaymentWeb_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEPaymentWeb.MouseHover
        btnEPaymentWeb.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnEPaymentWeb_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEPaymentWeb.MouseLeave
        btnEPaymentWeb.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    ''' <summary>
    ''' An expired demo license shows a message and stops. Any other license state goes on to the
    ''' embedded-browser payment.
    ''' </summary>
    Private Sub btnEPaymentWeb_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnEPaymentWeb.Click
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Demo Version Expired.Challan will be completly filled with master data for e-Payment." & vbNewLine & "This feature available only with License Version" & _
            vbNewLine & "Pleasse contact Contoso Software Company " & vbNewLine & "PhNo. (0000) 5550100 Fax: (0000) 5550199", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        WebEPayment()
    End Sub

    ''' <summary>
    ''' Loads the payment page into frmWeb's browser and then runs the page's own sendRequest(282)
    ''' through a javascript: navigation. After each navigation, it pumps the message loop until the
    ''' browser is idle and the document is complete, so the script runs only on a fully loaded
    ''' page. With On Error Resume Next, a failing step does not stop frmWeb from being shown.
    ''' </summary>
    Private Sub WebEPayment()
        On Error Resume Next
        Dim strURL As String = "https://onlineservices.tin.egov-nsdl.com/etaxnew/tdsnontds.jsp"
        frmWeb.WebBrowser1.ScriptErrorsSuppressed = True
        ' Records the challan number on frmWeb before it is shown.
        frmWeb.lblChallan.Text = "282"
        frmWeb.WebBrowser1.Navigate(strURL)
        While frmWeb.WebBrowser1.IsBusy
            Application.DoEvents()
        End While
        While frmWeb.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
            Application.DoEvents()
        End While

        ' Navigating to a javascript: URL runs the script inside the loaded document and does not
        ' leave the page.
        frmWeb.WebBrowser1.Navigate("javascript:sendRequest(282)")

        While frmWeb.WebBrowser1.IsBusy
            Application.DoEvents()
        End While
        While frmWeb.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
            Application.DoEvents()
        End While
        frmWeb.Show()
        frmWeb.BringToFront()
    End Sub

    ''' <summary>
    ''' Same license check as the embedded-browser button, after which the fields are filled through
    ''' the Selenium driver.
    ''' </summary>
    Private Sub btnEPaymentChrome_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnEPaymentChrome.Click
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Demo Version Expired.Challan will be completly filled with master data for e-Payment." & vbNewLine & "This feature available only with License Version" & _
            vbNewLine & "Pleasse contact Contoso Software Company " & vbNewLine & "PhNo. (0000) 5550100 Fax: (0000) 5550199", MsgBoxStyle.Exclamation)
            Exit Sub
        End If


        EpaymentByChrome()
    End Sub


    ''' <summary>
    ''' Opens the payment page in an automated browser, runs sendRequest(282) and then fills the
    ''' form. It clicks the radio inputs whose value attributes match the codes chosen from the
    ''' checked tax-type and payment-type radios. It also types the address, PAN, email and mobile
    ''' by field name and picks the state and year from drop-downs by visible text.
    ''' </summary>
    Sub EpaymentByChrome()
        Dim driver26 As New DriverForAutomation("Chrome")
        Try
        Dim cboMinorHead As IList(Of IWebElement)

        driver26.Navigate("https://onlineservices.tin.egov-nsdl.com/etaxnew/tdsnontds.jsp")

        driver26.PerformScript("sendRequest(282)")
        'get Minorhead and major head

        Dim strPaymentType As String = ""
        If radAdvTax.Checked = True Then
            strPaymentType = "100" 'Advance Tax (Advin)
        ElseIf radRegularAssmtTax.Checked = True Then
            strPaymentType = "400" 'Regular Assesment Tax (RAT)
        ElseIf radSATax.Checked = True Then
            strPaymentType = "300" 'Self Assesment Tax (SAT)
        End If

        'select tax type
        Dim strTax As String = ""
        If radHotelTax.Checked = True Then
            strTax = "0023"
        ElseIf radEstateDuty.Checked = True Then
            strTax = "0031"
        ElseIf radInterestTax.Checked = True Then
            strTax = "0024"
        ElseIf radWealthTax.Checked = True Then
            strTax = "0032"
        ElseIf radExpenditureTax.Checked = True Then
            strTax = "0028"
        ElseIf radGiftTax.Checked = True Then
            strTax = "0033"
        ElseIf radSecTranTax.Checked = True Then
            strTax = "0034"
        End If

        ' The XPath picks the MajorHead input whose value equals the tax code, so exactly the
        ' radio for the checked tax type is clicked.
        driver26.PerformXPath("//input[@name='MajorHead'][@value='" & strTax & "']") 'select major head

        'fill address details,state
        driver26.PerformsendKeysByName("Add_Line1", txtAddress1.Text)
        driver26.PerformsendKeysByName("Add_Line2", txtAddress2.Text)
        driver26.PerformsendKeysByName("Add_Line3", txtAddress3.Text)
        driver26.PerformsendKeysByName("Add_Line4", txtAddress4.Text)
        driver26.PerformsendKeysByName("Add_Line5", txtAddress5.Text)
        driver26.PerformsendKeysByName("Add_PIN", txtPin.Text)

        ' The MinorHead radio is picked in the same way, using the payment-type code set above.
        driver26.PerformXPath("//input[@name='MinorHead'][@value='" & strPaymentType & "']")

        'select state
        cboMinorHead = driver26.getListofElementsbyIdOrName("Add_State")
        For Each i As IWebElement In cboMinorHead
            Call driver26.PerformDropdownUsingWebElement(i, cboState.Text, "Text")
        Next

        'select Assessment year
        cboMinorHead = driver26.getListofElementsbyIdOrName("AssessYear")
        For Each i As IWebElement In cboMinorHead
            ' The page lists years in short form, so "-20" is replaced with "-". For example,
            ' "2019-2020" becomes "2019-20".
            Call driver26.PerformDropdownUsingWebElement(i, cboAY.Text.Replace("-20", "-"), "Text")
        Next


        'fill PAN,email,mobile no
        driver26.PerformsendKeysByName("PAN", txtPAN.Text)
        driver26.PerformsendKeysByName("Add_EMAIL", txtEmail.Text)
        driver26.PerformsendKeysByName("Add_MOBILE", txtMobile.Text)


        ' The driver is disposed after every field has been sent, or when a step fails.
        Finally
            driver26.DisposeForDriver(strWebbrowser)
        End Try
    End Sub

    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint
    End Sub

End Class
