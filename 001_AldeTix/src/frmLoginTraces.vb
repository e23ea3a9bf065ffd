' A login dialog that fetches a captcha, shows it, and exchanges the user ID, password and captcha
' answer for an access token. GenerateNewCaptcha must run first (the refresh button calls it) so a
' captcha ID and image are present. The verify handler sends the typed answer with that captcha ID
' through GetTPTToken. On success it stores the token in TAToken, sets IsLoginSuccess and closes,
' so the caller reads these fields once the form is gone.
Imports System.IO
Imports GalreRen_TDS
Imports TPITTDSTools

Public Class frmLoginTraces
    Private _isVerified As Boolean = False
    Public ReadOnly Property IsVerified As Boolean
        Get
            Return _isVerified
        End Get
    End Property
    Public IsLoginSuccess As Boolean = False
    Public TAToken As String = ""
    ''' <summary>
    ''' Kept open because an Image built with Image.FromStream needs its stream for the image's
    ''' whole life.
    ''' </summary>
    Private _captchaStream As MemoryStream = Nothing

    Sub New()
        InitializeComponent()
    End Sub
    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
        GenerateNewCaptcha()
    End Sub
    ''' <summary>
    ''' Toggles masking of the password box.
    ''' </summary>
    Private Sub chkShowPassword_CheckedChanged(sender As Object, e As EventArgs) Handles chkShowPassword.CheckedChanged
        If chkShowPassword.Checked = True Then
            txtPassword.PasswordChar = ""
        Else
            txtPassword.PasswordChar = "*"
        End If
    End Sub
    Public Async Sub GenerateNewCaptcha()
        Cursor = Cursors.WaitCursor
        txtCaptchaID.Text = ""
        txtCaptcha.Text = ""
        ' The image is detached before being disposed, so the PictureBox never paints a disposed
        ' image.
        Dim oldImage As Image = picCaptcha.Image
        picCaptcha.Image = Nothing
        If oldImage IsNot Nothing Then oldImage.Dispose()
        If _captchaStream IsNot Nothing Then _captchaStream.Dispose()
        _captchaStream = Nothing

        Dim lCaptchaRes As New TxnRespWObj(Of LCaptchaRes)
        Try
            lCaptchaRes = Await GalreRenUtility.GetLCaptcha()
            Dim qwb As Byte()
            Dim lms As MemoryStream
            ' The call must succeed and return an object; otherwise the outcome text is shown and
            ' the captcha ID stays blank.
            If lCaptchaRes.IsSuccess And Not IsNothing(lCaptchaRes.RespObj) Then
                txtCaptchaID.Text = lCaptchaRes.RespObj.id
                ' The image arrives as Base64 text, and the decoded bytes back the shown picture.
                qwb = Convert.FromBase64String(lCaptchaRes.RespObj.image)
                lms = New MemoryStream(qwb)
                _captchaStream = lms
                picCaptcha.Image = Image.FromStream(lms)
            Else
                txtResp.Text = lCaptchaRes.TxnOutcome
            End If

        Catch ex As Exception
            ' Network errors, bad Base64 or unreadable image data all end up here as text.
            txtResp.Text = ex.Message
        End Try
        ' This sits outside the Try so the cursor is restored on both success and failure.
        Cursor = Cursors.Default
    End Sub

    Private Async Sub btnVerify_Click(sender As Object, e As EventArgs) Handles btnVerify.Click
        Try
            Dim pRes As New TxnRespWT
            ' The captcha ID ties the typed answer to the image fetched last.
            pRes = Await GetTPTToken(lnAssesseeNo, LType.PAN, txtUserID.Text, txtPassword.Text, txtCaptchaID.Text, txtCaptcha.Text)
            ' A success without a non-empty token counts as a failure.
            If pRes.IsSuccess And Not String.IsNullOrEmpty(pRes.AT) Then
                TAToken = pRes.AT
                ShowMessage("Login Successfull")
                Me.Close()
                IsLoginSuccess = True
            Else
                txtResp.Text = pRes.TxnOutcome
            End If
        Catch ex As Exception
            txtResp.Text = ex.Message
        End Try
    End Sub

End Class
