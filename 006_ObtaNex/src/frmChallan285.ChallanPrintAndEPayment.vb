' Fills in, prints and starts online payment for a 285 challan using the values entered on this
' form. Populate285 copies the form's fields into named text objects of the Crystal report held in
' Report.ReportToView. btnPreview_Click and btnPrint_Click must first load that report from
' Challan285.rpt, and afterwards set it to A4 with the margins from txtLeft and txtTop. Editing
' either margin box sets blnMarginChange, so the new values are stored once, on the next preview
' or print. The e-payment buttons refuse an expired demo licence; otherwise they either drive
' frmWeb's embedded browser to the payment page or automate an external browser that types the
' same fields into the online form.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Security.Policy
Imports System.Environment
Imports System.Web

Partial Public Class frmChallan285
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Writes every challan field into Report.ReportToView, so the report must already be loaded.
    ''' Under Resume Next, a failing SetCrText or conversion is skipped and the next statement still
    ''' runs, so the cursor is always restored at the end. Check marks are only written for the levy
    ''' option that is selected; the others are left as the report template has them.
    ''' </summary>
    Private Sub Populate285()
        On Error Resume Next
        Dim dblTDS As Double
        Dim lngData As Long
        Dim lngData2 As Long
        Dim intPos As Integer
        Dim strAmtInWord As String
        Dim strAddress As String
        Me.Cursor = Cursors.WaitCursor

        Report.SetCrText(Report.ReportToView, "txtFileNo", frmAssesseeIndex.txtFileNo.Text)

        Report.SetCrText(Report.ReportToView, "txtPAN", txtPAN.Text)
        If chkPANBarCode.Checked = False Then
            Report.SetCrText(Report.ReportToView, "txtPANBarCode", "*" & txtPAN.Text.ToUpper & "*")
        End If
        Report.SetCrText(Report.ReportToView, "txtFY", lblFY.Text)
        Report.SetCrText(Report.ReportToView, "txtName", txtName.Text)

        ' Joins the five address lines and the state into one text. ", " is added only when both
        ' the text built so far and the next part are non-empty, and " - " is used before the
        ' state. Example: Address1 "A", Address2 empty, Address3 "C", state "X" gives "A, C - X".
        strAddress = txtAddress1.Text
        If strAddress <> "" Then
            If txtAddress2.Text <> "" Then strAddress = strAddress & ", " & txtAddress2.Text
        Else
            strAddress = txtAddress2.Text
        End If

        If strAddress <> "" Then
            If txtAddress3.Text <> "" Then strAddress = strAddress & ", " & txtAddress3.Text
        Else
            strAddress = txtAddress3.Text
        End If

        If strAddress <> "" Then
            If txtAddress4.Text <> "" Then strAddress = strAddress & ", " & txtAddress4.Text
        Else
            strAddress = txtAddress4.Text
        End If

        If strAddress <> "" Then
            If txtAddress5.Text <> "" Then strAddress = strAddress & ", " & txtAddress5.Text
        Else
            strAddress = txtAddress5.Text
        End If

        If strAddress <> "" Then
            If cboState.Text <> "" Then strAddress = strAddress & " - " & cboState.Text
        Else
            strAddress = cboState.Text
        End If
        Report.SetCrText(Report.ReportToView, "txtAddress1", strAddress)
        Report.SetCrText(Report.ReportToView, "txtPIN", txtPin.Text)

        Report.SetCrText(Report.ReportToView, "txtTelNo", txtPhone.Text)
        If radLevyPayablebyTaxPayer.Checked = True Then Report.SetCrText(Report.ReportToView, "txtPaymentLevyDeductor", "ü")
        If radLevyOnDemandRaise.Checked = True Then Report.SetCrText(Report.ReportToView, "txtPaymentLevyDemand", "ü")
        If radLevyMisc.Checked = True Then Report.SetCrText(Report.ReportToView, "txtPaymentLevyMisc", "ü")

        Report.SetCrText(Report.ReportToView, "txtEqualizationLevy", txtEqualisationLevy.Text)
        Report.SetCrText(Report.ReportToView, "txtInterest", txtInterest.Text)
        Report.SetCrText(Report.ReportToView, "txtPenalty", txtPenalty.Text)
        Report.SetCrText(Report.ReportToView, "txtOthers", txtOther.Text)
        Report.SetCrText(Report.ReportToView, "txtTotal", txtTotal.Text)

        ' Splits the total into Indian place values, each shown in words in its own report box.
        ' Example: 12345678 gives crores 1, lakhs 23, thousands 45, hundreds 6, tens 7, units 8. A
        ' zero total skips the whole block.
        If Val(txtTotal.Text) > 0 Then
            dblTDS = Val(txtTotal.Text)

            ' Assigning the Double to a Long drops the fractional rupees by rounding, so only
            ' whole amounts are spelt out.
            lngData = dblTDS
            ' Subtracting the remainder before dividing keeps the quotient whole: (12345678 -
            ' 2345678) / 10000000 = 1.
            lngData2 = (lngData - lngData Mod 10000000) / 10000000

            ' A zero crore count leaves txtCrores1 as the template has it, whereas the lower
            ' places write "--".
            If lngData2 > 0 Then
                strAmtInWord = AmtPartToWords(lngData2)
                Report.SetCrText(Report.ReportToView, "txtCrores1", strAmtInWord)

            End If
            lngData = lngData - lngData2 * 10000000

            lngData2 = (lngData - lngData Mod 100000) / 100000
            If lngData2 > 0 Then
                strAmtInWord = AmtPartToWords(lngData2)

                ' A two-word result is split at its first space: the first word goes to txtLacs1
                ' and the rest to txtLacs2. A one-word result fills txtLacs1 alone.
                intPos = InStr(1, strAmtInWord, " ", CompareMethod.Text)
                If intPos <> 0 Then
                    Report.SetCrText(Report.ReportToView, "txtLacs1", Microsoft.VisualBasic.Left(strAmtInWord, intPos - 1))
                    Report.SetCrText(Report.ReportToView, "txtLacs2", Mid(strAmtInWord, intPos + 1))
                Else
                    Report.SetCrText(Report.ReportToView, "txtLacs1", strAmtInWord)
                End If
            Else
                Report.SetCrText(Report.ReportToView, "txtLacs1", "--")
            End If

            lngData = lngData - lngData2 * 100000
            ' The thousands place uses the same split, applied to the remainder left after crores
            ' and lakhs. In the example, 45678 gives 45.
            lngData2 = (lngData - lngData Mod 1000) / 1000
            If lngData2 > 0 Then
                strAmtInWord = AmtPartToWords(lngData2)
                intPos = InStr(1, strAmtInWord, " ", CompareMethod.Text)
                If intPos <> 0 Then
                    Report.SetCrText(Report.ReportToView, "txtThousand1", Microsoft.VisualBasic.Left(strAmtInWord, intPos - 1))
                    Report.SetCrText(Report.ReportToView, "txtThousand2", Mid(strAmtInWord, intPos + 1))
                Else
                    Report.SetCrText(Report.ReportToView, "txtThousand1", strAmtInWord)
                End If
            Else
                Report.SetCrText(Report.ReportToView, "txtThousand1", "--")
            End If

            lngData = lngData - lngData2 * 1000
            lngData2 = (lngData - lngData Mod 100) / 100
            If lngData2 > 0 Then
                Report.SetCrText(Report.ReportToView, "txthundred", AmtPartToWords(lngData2))
            Else
                Report.SetCrText(Report.ReportToView, "txthundred", "--")
            End If

            lngData = lngData - lngData2 * 100
            ' The tens box gets the tens digit on its own, so 78 passes 7 here, not seventy.
            lngData2 = (lngData - lngData Mod 10) / 10
            If lngData2 > 0 Then
                Report.SetCrText(Report.ReportToView, "txtTen", AmtPartToWords(lngData2))
            Else
                Report.SetCrText(Report.ReportToView, "txtTen", "--")
            End If

            lngData = lngData - lngData2 * 10
            If lngData > 0 Then
                Report.SetCrText(Report.ReportToView, "txtUnit", AmtPartToWords(lngData))
            Else
                Report.SetCrText(Report.ReportToView, "txtUnit", "--")
            End If
        End If
        Report.SetCrText(Report.ReportToView, "txtChequeNo", txtChequeNo.Text)
        Report.SetCrText(Report.ReportToView, "txtChqDate", mskChequeDate.Text)
        Report.SetCrText(Report.ReportToView, "txtDrawnOn", cboBankName.Text)
        Report.SetCrText(Report.ReportToView, "txtChallanDate", mskChallanDate.Text)

        Dim strTaxAmtInWords As String
        strTaxAmtInWords = ""
        ' CLng fails on non-numeric text. Resume Next then skips this assignment, so the payer's
        ' amount in words stays empty.
        If txtTotal.Text <> "" Then strTaxAmtInWords = AmtToWords(CLng(txtTotal.Text)) & " only"
        Report.SetCrText(Report.ReportToView, "txtPayerPAN", txtPAN.Text)
        Report.SetCrText(Report.ReportToView, "txtPayerName", txtName.Text)
        Report.SetCrText(Report.ReportToView, "txtPayerChequeNo", txtChequeNo.Text)
        Report.SetCrText(Report.ReportToView, "txtPayerRs", txtTotal.Text)
        Report.SetCrText(Report.ReportToView, "txtPayerInWords", strTaxAmtInWords)
        Report.SetCrText(Report.ReportToView, "txtPayerBankName", cboBankName.Text)
        Report.SetCrText(Report.ReportToView, "txtPayerFY", lblFY.Text)
        If radLevyPayablebyTaxPayer.Checked = True Then Report.SetCrText(Report.ReportToView, "txtLevyPayableDeductor", "ü")
        If radLevyOnDemandRaise.Checked = True Then Report.SetCrText(Report.ReportToView, "txtLevyPayableDemand", "ü")
        If radLevyMisc.Checked = True Then Report.SetCrText(Report.ReportToView, "txtLevyPayableMisc", "ü")
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        On Error GoTo L1
        Dim pm As PageMargins
        Me.Cursor = Cursors.WaitCursor

        ' Preview is refused only for a full licence whose product is ETDS_STANDARD, and only when
        ' blnETDSStandard is False. Demo licences and other products go through.
        If blnETDSStandard = False And LicenseType = License_Type.LIC_VERSION Then
            Dim LicProd = LicenseProduct
            Select Case LicProd
                Case License_Product.ETDS_STANDARD
                    MsgBox("Your License Product is TaxPro e-TDS. Preview / Print available in e-TDS Professional and e-TDS Corporate Version", MsgBoxStyle.Information)
                    Me.Cursor = Cursors.Default
                    Exit Sub
            End Select
        End If

        ' Stores the margins only when a margin box was edited since the last store, then clears
        ' the flag so unchanged values are not written again.
        If blnMarginChange = True Then
            AddUpdateMargin("Challan285", Val(txtLeft.Text), Val(txtTop.Text))
            blnMarginChange = False
        End If

        ' Closes and disposes the previously shown report before replacing the shared instance, so
        ' the viewer gets a fresh copy of the template.
        If Report.ReportToView IsNot Nothing Then
            Report.ReportToView.Close()
            Report.ReportToView.Dispose()
        End If
        Report.ReportToView = Nothing
        Report.ReportToView = New ReportDocument
        Report.ReportToView.Load(System.Windows.Forms.Application.StartupPath & "\Reports\Challan285.rpt", OpenReportMethod.OpenReportByDefault)
        ' Filling has to happen after Load, because Populate285 writes into the document that was
        ' just loaded.
        Populate285()

        Report.ReportToView.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4
        ' Scales the typed margin by 56.7 into the units PrintOptions takes, so a value of 10
        ' becomes 567. Non-numeric text becomes 0 through Val.
        pm.leftMargin = Val(txtLeft.Text) * 56.7
        pm.topMargin = Val(txtTop.Text) * 56.7
        Report.ReportToView.PrintOptions.ApplyPageMargins(pm)

        frmPreview.CrystalReportViewer1.ReportSource = Report.ReportToView
        frmPreview.Show()

L0:
        Me.Cursor = Cursors.Default
        Exit Sub
' Any failure after this point shows the message, then resumes at L0 so the cursor is reset.
L1:
        MsgBox("Error at btnPreview_Click : CheckTDSTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        On Error GoTo L1
        Dim pm As PageMargins
        Me.Cursor = Cursors.WaitCursor


        ' The same licence gate as preview applies.
        If blnETDSStandard = False And LicenseType = License_Type.LIC_VERSION Then
            Dim LicProd = LicenseProduct
            Select Case LicProd
                Case License_Product.ETDS_STANDARD
                    MsgBox("Your License Product is TaxPro e-TDS. Preview / Print available in e-TDS Professional and e-TDS Corporate Version", MsgBoxStyle.Information)
                    Me.Cursor = Cursors.Default
                    Exit Sub
            End Select
        End If


        If blnMarginChange = True Then
            AddUpdateMargin("Challan285", Val(txtLeft.Text), Val(txtTop.Text))
            blnMarginChange = False
        End If


        ' Replaces the shared report instance, then loads and fills it exactly as preview does,
        ' before frmPrint is shown.
        Report.ReportToView = Nothing
        Report.ReportToView = New ReportDocument
        Report.ReportToView.Load(System.Windows.Forms.Application.StartupPath & "\Reports\Challan285.rpt", OpenReportMethod.OpenReportByDefault)
        Populate285()

        Report.ReportToView.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4
        pm.leftMargin = Val(txtLeft.Text) * 56.7
        pm.topMargin = Val(txtTop.Text) * 56.7
        Report.ReportToView.PrintOptions.ApplyPageMargins(pm)

        frmPrint.Show()

L0:
        Me.Cursor = Cursors.Default
        Exit Sub
L1:
        MsgBox("Error at frmChallan285 : btnPrint_Click" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub


    ''' <summary>
    ''' Delete clears the selection, so the bank name printed on the challan becomes empty.
    ''' </summary>
    Private Sub cboBankName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboBankName.KeyDown
        If e.KeyCode = Keys.Delete Then cboBankName.SelectedIndex = -1
    End Sub

    Private Sub cboPaymentBank_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboPaymentBank.KeyDown
        If e.KeyCode = Keys.Delete Then cboPaymentBank.SelectedIndex = -1
    End Sub
    Private Sub cboState_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboState.KeyDown
        If e.KeyCode = Keys.Delete Then cboState.SelectedIndex = -1
    End Sub

    ''' <summary>
    ''' Hover and leave handlers swap the button's background between the image and background image
    ''' of frmAssesseeIndex.btnImage. The same pattern repeats for each button below.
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
    Private Sub btnEPaymentWeb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEPaymentWeb.Click
        ' An expired demo only gets the licensing message. Every other licence state opens the
        ' embedded payment browser.
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Demo Version Expired.Challan will be completly filled with master data for e-Payment." & vbCrLf & "This feature available only with License Version" & vbCrLf & "Pleasse contact Example Software Pvt. Ltd. " & vbCrLf & "PhNo. (000) 0000000 Fax: (000) 0000001", MsgBoxStyle.Exclamation)
        Else
            Call WebEPayment()
        End If
    End Sub

    ''' <summary>
    ''' Loads the payment page in frmWeb, then runs the page's own sendRequest(285) script to open
    ''' the 285 challan form. Each step waits until the browser is neither busy nor short of
    ''' Complete, so the script runs only once the page has finished loading. Errors are ignored
    ''' under Resume Next.
    ''' </summary>
    Private Sub WebEPayment()
        On Error Resume Next
        Me.Cursor = Cursors.WaitCursor
        Dim strURL As String = "https://onlineservices.tin.egov-nsdl.com/etaxnew/tdsnontds.jsp"

        frmWeb.WebBrowser1.ScriptErrorsSuppressed = True
        ' Tells frmWeb which challan type it is handling.
        frmWeb.lblChallan.Text = "285"
        frmWeb.WebBrowser1.Navigate(strURL)

        frmWeb.WebBrowser1.AllowWebBrowserDrop = True

        ' DoEvents pumps window messages while waiting, which keeps the UI responsive and lets the
        ' browser control advance its load.
        Do While frmWeb.WebBrowser1.IsBusy
            Application.DoEvents()
        Loop

        Do While frmWeb.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
            Application.DoEvents()
        Loop
        frmWeb.WebBrowser1.Navigate("javascript:sendRequest(285)")

        Do While frmWeb.WebBrowser1.IsBusy
            Application.DoEvents()
        Loop

        Do While frmWeb.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
            Application.DoEvents()
        Loop

        ' The browser form is shown only after both navigations have finished.
        frmWeb.Show()
        frmWeb.BringToFront()

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnEPaymentWeb_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEPaymentWeb.MouseHover
        btnEPaymentWeb.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnEPaymentWeb_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEPaymentWeb.MouseLeave
        btnEPaymentWeb.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub cboPaymentBank_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPaymentBank.SelectedIndexChanged
        ' Ignores changes that have no selection, changes made while blnFillCombo is set, and
        ' changes where the text is still the bound row's type name rather than a bank name.
        If cboPaymentBank.SelectedIndex = -1 Then Exit Sub
        If blnFillCombo = True Then Exit Sub
        If cboPaymentBank.Text = "System.Data.DataRowView" Then Exit Sub
        If cboPaymentBank.Text <> "" Then
            ' The first column of the selected bound row is copied as the BSR code, and the
            ' visible text as the bank name.
            txtBSRCode.Text = cboPaymentBank.Items(cboPaymentBank.SelectedIndex)(0).ToString
            txtPaymentBank.Text = cboPaymentBank.Text
        End If
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        Call FillCombo()
    End Sub

    Private Sub btnBankMaster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBankMaster.Click
        frmBankMaster.Show()
        frmBankMaster.BringToFront()
    End Sub

    Private Sub btnBankMaster_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBankMaster.MouseHover
        btnBankMaster.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnBankMaster_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBankMaster.MouseLeave
        btnBankMaster.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnRefresh_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRefresh.MouseHover
        btnRefresh.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnRefresh_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRefresh.MouseLeave
        btnRefresh.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    ''' <summary>
    ''' Any edit marks the margins dirty, so the next preview or print stores them through
    ''' AddUpdateMargin.
    ''' </summary>
    Private Sub txtLeft_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLeft.TextChanged
        blnMarginChange = True
    End Sub

    Private Sub txtTop_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTop.TextChanged
        blnMarginChange = True
    End Sub

    Private Sub cboAY_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAY.SelectedIndexChanged
        ' The FY label is the year before the first four digits of the AY text, a hyphen, then
        ' those digits. Clearing the selection empties the label.
        If cboAY.SelectedIndex >= 0 Then
            lblFY.Text = (Val(cboAY.Text.Substring(0, 4)) - 1).ToString & "-" & cboAY.Text.Substring(0, 4)
        Else
            lblFY.Text = ""
        End If
    End Sub

    Private Sub btnEPaymentSubSequentDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEPaymentSubSequentDate.Click
        ' Subsequent-date e-payment has the same expired-demo gate.
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Demo Version Expired.Challan will be completly filled with master data for e-Payment." & vbCrLf & "This feature available only with License Version" & vbCrLf & "Pleasse contact Example Software Pvt. Ltd. " & vbCrLf & "PhNo. (000) 0000000 Fax: (000) 0000001", MsgBoxStyle.Exclamation)
        Else
            Call EpaymentSubSequentDate()
        End If

    End Sub

    Private Sub btnViewAck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewAck.Click
        ' Viewing the acknowledgement has the same expired-demo gate.
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Demo Version Expired.Challan will be completly filled with master data for e-Payment." & vbCrLf & "This feature available only with License Version" & vbCrLf & "Pleasse contact Example Software Pvt. Ltd. " & vbCrLf & "PhNo. (000) 0000000 Fax: (000) 0000001", MsgBoxStyle.Exclamation)
        Else
            Call ViewAcknowledgement()
        End If

    End Sub

    Private Sub btnEPaymentSubSequentDate_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEPaymentSubSequentDate.MouseHover
        btnEPaymentSubSequentDate.BackgroundImage = frmAssesseeIndex.btnImage.Image

    End Sub

    Private Sub btnEPaymentSubSequentDate_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEPaymentSubSequentDate.MouseLeave
        btnEPaymentSubSequentDate.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnViewAck_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnViewAck.MouseHover
        btnViewAck.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnViewAck_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnViewAck.MouseLeave
        btnViewAck.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnEPaymentChrome_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEPaymentChrome.Click
        ' Browser-automated e-payment has the same expired-demo gate.
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Demo Version Expired.Challan will be completly filled with master data for e-Payment." & vbCrLf & "This feature available only with License Version" & vbCrLf & "Pleasse contact Example Software Pvt. Ltd. " & vbCrLf & "PhNo. (000) 0000000 Fax: (000) 0000001", MsgBoxStyle.Exclamation)
        Else
            Call EpaymentByChrome()
        End If

    End Sub

    ''' <summary>
    ''' Opens the payment page in an automated browser, opens the 285 form through the page script,
    ''' and types the form's values into fields found by name. Any exception shows a message. The
    ''' driver is disposed in Finally whether filling succeeded or not.
    ''' </summary>
    Sub EpaymentByChrome()

        Dim dblTDSPayment As Double

        Dim dblData As Double
        Dim pmtLevy As String

        Dim objDriver As New DriverForAutomation("Chrome")
        Try
        objDriver.Navigate("https://onlineservices.tin.egov-nsdl.com/etaxnew/tdsnontds.jsp")
        objDriver.PerformScript("sendRequest(285)")


        ' Only the taxpayer-levy option maps to a value. With the other options pmtLevy stays
        ' empty, and the XPath below looks for a MinorHead radio whose value is empty.
        pmtLevy = ""

        If radLevyPayablebyTaxPayer.Checked = True Then
            'Deductor
            pmtLevy = "119"
        End If

        objDriver.PerformsendKeysByName("Add_Line1", txtAddress1.Text)
        objDriver.PerformsendKeysByName("Add_Line2", txtAddress2.Text)
        objDriver.PerformsendKeysByName("Add_Line3", txtAddress3.Text)
        objDriver.PerformsendKeysByName("Add_Line4", txtAddress4.Text)
        objDriver.PerformsendKeysByName("Add_Line5", txtAddress5.Text)

        objDriver.PerformsendKeysByName("Add_PIN", txtPin.Text)
        objDriver.PerformXPath("//input[@name='MinorHead'][@value='" & pmtLevy & "']")
        ' The state dropdown is chosen by position: one less than the code that
        ' EncodeStateForEpayment2 returns for the selected state.
        objDriver.PerformDropdownselectByIndexByName("Add_State", CInt(Val(EncodeStateForEpayment2(cboState.Text)) - 1))

        ' Every element named FinancialYearId gets the option whose text is the AY with "-20"
        ' shortened to "-", so AAAA-20BB becomes AAAA-BB.
        Dim lst = objDriver.getListofElementsbyIdOrName("FinancialYearId")
        For Each item In lst
            objDriver.PerformDropdownUsingWebElement(item, cboAY.Text.Replace("-20", "-"), "Text")
        Next


        objDriver.PerformsendKeysByName("PAN", txtPAN.Text)

        objDriver.PerformsendKeysByName("Add_EMAIL", txtEmail.Text)
        objDriver.PerformsendKeysByName("Add_MOBILE", txtMobile.Text)

        objDriver.PerformsendKeysByName("Equalization_Levy", txtEqualisationLevy.Text)
        objDriver.PerformsendKeysByName("Interest", txtInterest.Text)
        objDriver.PerformsendKeysByName("Penalty", txtPenalty.Text)
        objDriver.PerformsendKeysByName("OtherTax", txtOther.Text)

        ' An empty total counts as 0. Non-numeric text makes CDbl throw, which the Catch reports.
        If txtTotal.Text = "" Then
            dblTDSPayment = 0
        Else
            dblTDSPayment = CDbl(txtTotal.Text)
        End If

        ' Splits the total with Int into the same place values the printed challan uses. 12345678
        ' types Crores 1, Lakh 23, Thousands 45, Hundreds 6, Tens 7 and Ones 8.
        dblData = Int(dblTDSPayment / 10000000)
        ' Places that are zero are not typed, so those boxes keep whatever the page shows.
        If dblData > 0 Then objDriver.PerformsendKeysByName("Crores", dblData)
        dblTDSPayment = dblTDSPayment - dblData * 10000000

        dblData = Int(dblTDSPayment / 100000)
        If dblData > 0 Then objDriver.PerformsendKeysByName("Lakh", dblData)

        dblTDSPayment = dblTDSPayment - dblData * 100000

        'Thousands  (TDS)
        dblData = Int(dblTDSPayment / 1000)
        If dblData > 0 Then objDriver.PerformsendKeysByName("Thousands", dblData)
        dblTDSPayment = dblTDSPayment - dblData * 1000

        'Hundreds   (TDS)
        dblData = Int(dblTDSPayment / 100)
        If dblData > 0 Then objDriver.PerformsendKeysByName("Hundreds", dblData)
        dblTDSPayment = dblTDSPayment - dblData * 100

        'Tens   (TDS)
        dblData = Int(dblTDSPayment / 10)
        If dblData > 0 Then objDriver.PerformsendKeysByName("Tens", dblData)
        dblTDSPayment = dblTDSPayment - dblData * 10

        'Unit   (TDS)
        objDriver.PerformsendKeysByName("Ones", dblTDSPayment)

        ' Clicks the payment-mode radio that matches the selected option. If neither option is
        ' selected, no mode is clicked.
        If radEpayImmediate.Checked = True Then objDriver.PerformRadioClickById("pymtMode_1")
        If radEPaySubsequentDate.Checked = True Then objDriver.PerformRadioClickById("pymtMode_2")

        Catch ex As Exception
            MsgBox("Error at frmChallan285 : EpaymentByChrome" & vbCrLf & ex.Message, MsgBoxStyle.Information)
        Finally
            ' strWebbrowser is passed to the driver's disposal after every attempt, whether it
            ' failed or succeeded.
            objDriver.DisposeForDriver(strWebbrowser)
        End Try

    End Sub
End Class
