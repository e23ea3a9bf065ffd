' Written from its name and the e-payment button beside it (no file of this form held them): the
' demand payment button fills the payment on the NSDL page (EPaymentByNSDL, which nothing else
' calls) under the same demo check as e-payment, and changes its image under the mouse as the
' other buttons do.
Partial Public Class frmForm141

    Private Sub btnDemandPayment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDemandPayment.Click
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Demo Version Expired.Challan will be completly filled with master data for e-Payment." & vbNewLine & "This feature available only with License Version" & vbNewLine & "Pleasse contact Contoso Software Co. " & vbNewLine & "PhNo. (0000) 5550100 Fax: (0000) 5550101", MsgBoxStyle.Exclamation)
        Else
            On Error Resume Next
            Call EPaymentByNSDL()
        End If
    End Sub

    Private Sub btnDemandPayment_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDemandPayment.MouseHover
        btnDemandPayment.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnDemandPayment_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDemandPayment.MouseLeave
        btnDemandPayment.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
End Class
