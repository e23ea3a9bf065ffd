' Backs the Form 26QC screen's payment buttons. The two e-payment handlers open Internet Explorer
' through late-bound COM automation, load an online tax payment page, and copy the tenant PAN,
' landlord PAN and acknowledgement number from this form's text boxes into the page's "OfflineSbi"
' form. Both handlers first stop with a message when the license is an expired demo. Before
' touching the page, each one waits for the browser to finish loading, because the target form
' does not exist until then. Another handler prints the payment-details grid under a title built
' from the assessee name, the year label and the month, and the remaining handlers give each
' button a hover look.
Partial Public Class frmForm26QC
    Inherits System.Windows.Forms.Form

    Private Sub btnEPaymentSubSequent_Click(sender As Object, e As EventArgs) Handles btnEPaymentSubSequent.Click
        ' Resume Next makes any failed COM call, such as a missing page, form or field, fall
        ' through to the next statement. The later fields are still attempted, and no error
        ' reaches the user.
        On Error Resume Next

        ' This license check runs before any browser is created, so an expired demo never opens
        ' the payment page.
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Demo Version Expired.Challan will be completly filled with master data for e-Payment." & vbCrLf & "This feature available only with License Version" & vbCrLf & "Pleasse contact Example Software Pvt. Ltd. " & vbCrLf & "PhNo. (0000) 5550100 Fax: (0000) 5550101", vbExclamation)
            Exit Sub
        End If
        ' The variable is declared without a type, so Busy, readyState and Document are resolved
        ' at run time against the IE automation object.
        Dim objIE
        objIE = CreateObject("InternetExplorer.Application")
        objIE.Visible = True
        objIE.AddressBar = False
        objIE.Navigate("https://onlineservices.tin.nsdl.com/etaxnew/PopServletOffline")

        ' Busy is polled while DoEvents keeps this form painting. The next loop waits for
        ' readyState 4 (complete) so the document's forms are built before they are written.
        Do While objIE.Busy
            Application.DoEvents()
        Loop

        Do While objIE.readyState <> 4
        Loop

        ' The element names must match the fields inside the page's OfflineSbi form.
        objIE.Document.Forms("OfflineSbi").elements("PANPurchaser").value = txtTenantPAN.Text
        objIE.Document.Forms("OfflineSbi").elements("PANSeller").value = txtLandlordPAN.Text
        objIE.Document.Forms("OfflineSbi").elements("ack_no").value = txtAckNo.Text
        ' Index 1 is set whatever lblFY shows, whereas the demand handler chooses the index from
        ' the financial year.
        objIE.Document.Forms("OfflineSbi").elements("AssessYear").SelectedIndex = 1

    End Sub

    Private Sub btnPreviewPrintTable_Click(sender As Object, e As EventArgs) Handles btnPreviewPrintTable.Click
        ' For assessee "ABC", year label "2015-2016" and month "April", the title becomes "ABC-
        ' Form No. 26QC - Details of Payment /2015-2016/April".
        PrintSpreadSheet(sprPaymentDetails, strAssesseeName & "- Form No. 26QC - Details of Payment /" & lblFY.Text & "/" & cboMonth.Text, "TaxPro e-TDS")
    End Sub


    ''' <summary>
    ''' Each hover handler swaps in frmAssesseeIndex.btnImage's Image, and the matching leave
    ''' handler restores that control's BackgroundImage. This shares one pair of images across every
    ''' button here.
    ''' </summary>
    Private Sub btnClose_MouseHover(sender As Object, e As EventArgs) Handles btnClose.MouseHover
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnClose_MouseLeave(sender As Object, e As EventArgs) Handles btnClose.MouseLeave
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnEPayment_MouseHover(sender As Object, e As EventArgs) Handles btnEPayment.MouseHover
        btnEPayment.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnEPayment_MouseLeave(sender As Object, e As EventArgs) Handles btnEPayment.MouseLeave
        btnEPayment.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnEPaymentSubSequent_MouseHover(sender As Object, e As EventArgs) Handles btnEPaymentSubSequent.MouseHover
        btnEPaymentSubSequent.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnEPaymentSubSequent_MouseLeave(sender As Object, e As EventArgs) Handles btnEPaymentSubSequent.MouseLeave
        btnEPaymentSubSequent.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnPreview_MouseHover(sender As Object, e As EventArgs) Handles btnPreview.MouseHover
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnPreview_MouseLeave(sender As Object, e As EventArgs) Handles btnPreview.MouseLeave
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnPreviewPrintTable_MouseHover(sender As Object, e As EventArgs) Handles btnPreviewPrintTable.MouseHover
        btnPreviewPrintTable.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnPreviewPrintTable_MouseLeave(sender As Object, e As EventArgs) Handles btnPreviewPrintTable.MouseLeave
        btnPreviewPrintTable.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnPrint_MouseHover(sender As Object, e As EventArgs) Handles btnPrint.MouseHover
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnPrint_MouseLeave(sender As Object, e As EventArgs) Handles btnPrint.MouseLeave
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnSave_MouseHover(sender As Object, e As EventArgs) Handles btnSave.MouseHover
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnSave_MouseLeave(sender As Object, e As EventArgs) Handles btnSave.MouseLeave
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub cmdFill1_MouseHover(sender As Object, e As EventArgs) Handles cmdFill1.MouseHover
        cmdFill1.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub cmdFill1_MouseLeave(sender As Object, e As EventArgs) Handles cmdFill1.MouseLeave
        cmdFill1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub cmdFill2_MouseHover(sender As Object, e As EventArgs) Handles cmdFill2.MouseHover
        cmdFill2.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub cmdFill2_MouseLeave(sender As Object, e As EventArgs) Handles cmdFill2.MouseLeave
        cmdFill2.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnDemandPayment_Click(sender As Object, e As EventArgs) Handles btnDemandPayment.Click
        ' Here the license check comes before Resume Next, so it runs under normal error handling.
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Demo Version Expired.Challan will be completly filled with master data for e-Payment." & vbCrLf & "This feature available only with License Version" & vbCrLf & "Pleasse contact Example Software Pvt. Ltd. " & vbCrLf & "PhNo. (0000) 5550100 Fax: (0000) 5550101", vbExclamation)
            Exit Sub
        End If
        On Error Resume Next
        Dim objIE = CreateObject("InternetExplorer.Application")
        objIE.Visible = True
        objIE.AddressBar = False
        objIE.Navigate("https://onlineservices.tin.egov-nsdl.com/etaxnew/tdsnontds.jsp")

        Do While objIE.Busy
            System.Windows.Forms.Application.DoEvents()
        Loop

        Do While objIE.readyState <> 4

        Loop

        ' This calls the page's own script function with "PaymentAgainstDemand". The second pair
        ' of waits then treats the result as a new page load, so the fields are filled only after
        ' OfflineSbi is present.
        objIE.Document.parentwindow.execScript("sendRequestDemand(""PaymentAgainstDemand"");", "javascript")

        Do While objIE.Busy
            System.Windows.Forms.Application.DoEvents()
        Loop

        Do While objIE.readyState <> 4

        Loop

        objIE.Document.Forms("OfflineSbi").elements("PANPurchaser").value = txtTenantPAN.Text
        objIE.Document.Forms("OfflineSbi").elements("PANSeller").value = txtLandlordPAN.Text
        objIE.Document.Forms("OfflineSbi").elements("ack_no").value = txtAckNo.Text
        ' The year maps to a list position: 2015-2016 to 1, 2014-2015 to 2, and 2013-2014 to 3,
        ' one step further down per earlier year. Any other label matches no case, leaving the
        ' assessment year list as the page set it.
        Select Case lblFY.Text
            Case "2015-2016"
                objIE.Document.Forms("OfflineSbi").elements("AssessYear").SelectedIndex = 1
            Case "2014-2015"
                objIE.Document.Forms("OfflineSbi").elements("AssessYear").SelectedIndex = 2
            Case "2013-2014"
                objIE.Document.Forms("OfflineSbi").elements("AssessYear").SelectedIndex = 3

        End Select
Finish:
        Exit Sub
        Resume Finish

    End Sub

    ''' <summary>
    ''' The demand payment button uses the same shared hover and leave image swap as the other
    ''' buttons.
    ''' </summary>
    Private Sub btnDemandPayment_MouseHover(sender As Object, e As EventArgs) Handles btnDemandPayment.MouseHover
        btnDemandPayment.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnDemandPayment_MouseLeave(sender As Object, e As EventArgs) Handles btnDemandPayment.MouseLeave
        btnDemandPayment.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

End Class
