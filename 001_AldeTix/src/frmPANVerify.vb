' Runs a captcha-gated PAN check. Loading the form copies PAN and date of birth from
' frmAssesseeIndex. The captcha button fetches a captcha image and its ID, and the verify button
' sends that ID with the typed answer. Only if the captcha passes does it request PAN validation
' and fill the result fields. Each raw response, or exception message, is shown as JSON in
' txtResp.
Imports TPITTDSTools

Public Class frmPANVerify
    Private Sub frmPANVerify_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' These values are read once from frmAssesseeIndex's default instance, and edits made here
        ' never flow back to it.
        txtPAN.Text = frmAssesseeIndex.txtPAN.Text
        mskDOB.Text = frmAssesseeIndex.mskDOB.Text
    End Sub

    Private Async Sub btnVerify_Click(sender As Object, e As EventArgs) Handles btnVerify.Click
        Try
            Me.Cursor = Cursors.WaitCursor

            Dim respCValidate As TxnResp = Await GalreRen_TDS.GalreRenUtility.TValidateSPVCaptcha(txtCaptchaIDPanVer.Text, txtCaptchaPANVer.Text)
            txtResp.Text = Newtonsoft.Json.JsonConvert.SerializeObject(respCValidate)
            ' On a captcha failure, txtResp keeps the captcha response, and Finally still restores
            ' the cursor.
            If Not respCValidate.IsSuccess Then
                Exit Sub
            End If

            ' The date of birth is sent exactly as the mask displays it.
            Dim pvJson As TxnRespWObj(Of PANResult) = Await GalreRen_TDS.GalreRenUtility.TValidatePAN(txtPAN.Text, mskDOB.Text)
            txtResp.Text = Newtonsoft.Json.JsonConvert.SerializeObject(pvJson)

            If pvJson.IsSuccess Then
                Dim panvRes = pvJson.RespObj
                ' A success with no result object leaves all fields unchanged.
                If Not panvRes Is Nothing Then
                    txtPAN.Text = panvRes.PAN
                    txtNameAsPerPAN.Text = panvRes.NameAsPerPAN
                    txtPANStatus.Text = panvRes.PANStatus
                    txtAadharPANLinkingDate.Text = panvRes.AadharPANLinkingDate
                    txtApplicabilityForITRFilerOrNonFiler.Text = panvRes.ApplicabilityForITRFilerOrNonFiler

                End If
            End If
        Catch ex As Exception
            txtResp.Text = ex.Message
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Async Sub btnGetCaptchaPANVerification_Click(sender As Object, e As EventArgs) Handles btnGetCaptchaPANVerification.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim cptch As New TxnRespWObj(Of LCaptchaRes)

            cptch = Await GalreRen_TDS.GalreRenUtility.TGetSPVCaptcha()

            txtResp.Text = Newtonsoft.Json.JsonConvert.SerializeObject(cptch)

            If cptch.IsSuccess Then
                If Not cptch.RespObj Is Nothing Then
                    Dim retByt As Byte()
                    ' Invalid Base64 throws and is caught below, so its message lands in txtResp.
                    retByt = Convert.FromBase64String(cptch.RespObj.image)
                    txtCaptchaIDPanVer.Text = cptch.RespObj.id
                    Using ms As New IO.MemoryStream(retByt)
                        Using img As Image = Image.FromStream(ms)
                            ' Copying into a new Bitmap frees the picture from the stream, which
                            ' Image.FromStream needs open, so both can be disposed.
                            picPANVerCaptcha.Image = New Bitmap(img)
                        End Using
                    End Using
                End If
            End If
        Catch ex As Exception
            txtResp.Text = ex.Message
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

End Class
