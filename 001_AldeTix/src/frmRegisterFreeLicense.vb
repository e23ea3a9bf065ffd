' Registers a free product licence in two steps: the first button asks a remote API to send a
' one-time password to the entered email and mobile number, and the second sends that password,
' the client details and a machine-bound site key to register the product. Both requests share the
' base URL field and a certificate-check callback that passes only certificates with no SSL policy
' errors. On success, the registration details are stored encrypted in application settings and
' the form closes. Closing the form without a successful registration or the existing-user button
' ends the whole application.
Imports RestSharp
Imports Newtonsoft.Json
Imports System.Text.RegularExpressions
Imports System.Web
Imports CISPLLicense
Imports System.Security
Imports System.Net.Security
Imports System.Security.Cryptography.X509Certificates

Public Class frmRegisterFreeLicense
    ''' <summary>
    ''' Set True only after a successful registration or by the existing-user button, and checked on
    ''' closing to decide whether the program keeps running.
    ''' </summary>
    Dim blnProductRegistered As Boolean
    ''' <summary>
    ''' Prefix for both API endpoints, so one change here redirects the OTP and registration calls
    ''' together.
    ''' </summary>
    Public RegAPIBaseUrl As String = "https://products.example"

    ''' <summary>
    ''' End stops the whole process, not just this form, so the user cannot reach the rest of the
    ''' program unregistered.
    ''' </summary>
    Private Sub frmRegisterFreeLicense_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If blnProductRegistered = False Then
            End
        End If
    End Sub

    Private Sub frmRegisterFreeLicense_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error GoTo L1

        ' Forces TLS 1.2 for every later HTTPS call in the process, before either button can send
        ' a request.
        System.Net.ServicePointManager.SecurityProtocol = Net.SecurityProtocolType.Tls12

        blnProductRegistered = False

        ' Details from an earlier registration are shown read-only so the OTP is requested again
        ' for the same email and number.
        If strRegisteredEmailID <> "" Then
            txtEmail.Text = strRegisteredEmailID
            txtEmail.ReadOnly = True
        End If

        If strRegisteredMobileNo <> "" Then
            mskMobileNo.Text = strRegisteredMobileNo
            mskMobileNo.ReadOnly = True
        End If

        ' An OTP saved by an earlier verify attempt reopens the OTP box, so the user can retry
        ' verification without requesting a new one.
        If strLastOTPReceived <> "" Then
            txtOTP.ReadOnly = False
        Else
            txtOTP.ReadOnly = True
        End If

L0:     Exit Sub
' Resume L0 sends control to Exit Sub, so a load error only shows a message and the form still
' opens.
L1:     MsgBox("Error at frmRegisterFreeLicense_Load : " & Err.Description)
        Resume L0

    End Sub

    Private Sub btnRegisterForFreeLicense_Click(sender As Object, e As EventArgs) Handles btnRegisterForFreeLicenseAndSendOTP.Click

        Dim strUserID As String
        Dim strPassword As String
        Dim blnFlag As Boolean

        Try
            ' The mobile number needs a digit from 6 to 9 followed by nine more digits, so
            ' 9876543210 passes and 5876543210 is rejected.
            If Regex.Match(mskMobileNo.Text, "[6-9]{1}[0-9]{9}").Success = False Then
                MsgBox("Please Provide Valid Mobile No.")
                mskMobileNo.Focus()
                Exit Sub
            End If
            If Regex.Match(txtEmail.Text, "([\.a-zA-Z0-9_\-])+@([a-zA-Z0-9_\-])+(([a-zA-Z0-9_\-])*\.([a-zA-Z0-9_\-])+)+").Success = False Then
                MsgBox("Please Provide Valid e-Mail ID")
                txtEmail.Focus()
                Exit Sub
            End If

            strUserID = HttpUtility.UrlEncode(txtEmail.Text)
            strPassword = HttpUtility.UrlEncode(txtClientPassword.Text)

            ' Set on ServicePointManager, so the check applies to every HTTPS request in the
            ' process, not only this one.
            System.Net.ServicePointManager.ServerCertificateValidationCallback = New System.Net.Security.RemoteCertificateValidationCallback(AddressOf AcceptAllCertifications)

            Dim client = New RestClient(RegAPIBaseUrl & "/API/ProductRegistration/GetOTP?UserID=" & strUserID & "&MobileNo=" & mskMobileNo.Text & "&ProductCode=ETDSSTND")
            Dim request = New RestRequest(Method.GET)
            request.AddHeader("Content-Type", "application/json; charset=utf-8")
            request.RequestFormat = DataFormat.Json
            Dim respo As IRestResponse = client.Execute(request)
            ' A non-OK status leaves the log unchanged, so the user sees no message for a server
            ' or HTTP error.
            If respo.StatusCode = Net.HttpStatusCode.OK Then
                Dim respOTPLic As TxnOTPResp = JsonConvert.DeserializeObject(Of TxnOTPResp)(respo.Content)
                If respOTPLic.IsSuccess = True Then
                    ' A new user must fill in the client details, so that group is enabled only
                    ' when the API reports no existing account.
                    If respOTPLic.IsUserExist = False Then
                        blnFlag = True
                        grpClientInfo.Enabled = True
                    End If
                    txtOTP.ReadOnly = False
                    txtLog.Text = respOTPLic.ResponseMsg
                Else
                    txtLog.Text = respOTPLic.ResponseMsg
                End If
            End If
        Catch ex As Exception
            txtLog.Text = "Error at GetOTP : " & ex.Message
        End Try

    End Sub
    ''' <summary>
    ''' Accepts a server certificate only when the platform reported no SSL policy errors, so
    ''' invalid certificates still fail the request.
    ''' </summary>
    Public Function AcceptAllCertifications(ByVal sender As Object, ByVal certification As System.Security.Cryptography.X509Certificates.X509Certificate, ByVal chain As System.Security.Cryptography.X509Certificates.X509Chain, ByVal sslPolicyErrors As System.Net.Security.SslPolicyErrors) As Boolean
        Return sslPolicyErrors = System.Net.Security.SslPolicyErrors.None
    End Function
    Private Sub btnVerifyOTP_Click(sender As Object, e As EventArgs) Handles btnVerifyOTP.Click

        Try
            If Regex.Match(mskMobileNo.Text, "[6-9]{1}[0-9]{9}").Success = False Then
                txtLog.Text = "Error : Please Provide Valid Mobile No."
                Exit Sub
            End If
            If Regex.Match(txtEmail.Text, "([\.a-zA-Z0-9_\-])+@([a-zA-Z0-9_\-])+(([a-zA-Z0-9_\-])*\.([a-zA-Z0-9_\-])+)+").Success = False Then
                txtLog.Text = "Error : Please Provide Valid e-Mail ID."
                Exit Sub
            End If

            Dim objRP As RegisterProduct
            objRP = New RegisterProduct()
            objRP.UserID = (txtEmail.Text)
            objRP.Password = txtClientPassword.Text
            objRP.ClientName = txtClientName.Text
            objRP.City = txtClientCity.Text
            objRP.StateName = cboState.Text
            objRP.SiteKey = LicenseKey.GetServerBoundSiteKey()
            objRP.MachineName = Environment.MachineName
            objRP.OTP = txtOTP.Text
            objRP.MobileNo = mskMobileNo.Text
            objRP.ProductCode = "ETDSSTND"
            ' The OTP is saved before the request is sent, so it is kept even if registration
            ' fails and reloads into the OTP box next time.
            strLastOTPReceived = txtOTP.Text
            AddUpdateApplicationSetting("LastOTPReceived", EncryptString(strLastOTPReceived))

            System.Net.ServicePointManager.ServerCertificateValidationCallback = New System.Net.Security.RemoteCertificateValidationCallback(AddressOf AcceptAllCertifications)

            Dim client = New RestClient(RegAPIBaseUrl & "/API/ProductRegistration/RegisterFreeProduct")
            Dim request = New RestRequest(Method.POST)
            request.AddHeader("content-type", "application/json; charset=utf-8")
            request.RequestFormat = DataFormat.Json
            ' RequestFormat is JSON, so RestSharp serialises the object into a JSON request body.
            request.AddBody(objRP)
            Dim respo As IRestResponse = client.Execute(request)
            If respo.StatusCode = Net.HttpStatusCode.OK Then
                Dim respRegLic As RegisterProductResp = JsonConvert.DeserializeObject(Of RegisterProductResp)(respo.Content)
                If respRegLic.IsSuccess = True Then
                    txtLog.Text = respRegLic.ResponseMsg
                    ' Set before Me.Close so the FormClosing handler does not end the application.
                    blnProductRegistered = True
                    AddUpdateApplicationSetting("RegisteredMobileNo", EncryptString(mskMobileNo.Text))
                    strRegisteredMobileNo = mskMobileNo.Text
                    AddUpdateApplicationSetting("RegisterEmailID", EncryptString(txtEmail.Text))
                    AddUpdateApplicationSetting("Flag", EncryptString("Yes"))
                    AddUpdateApplicationSetting("LastOTPReceived", EncryptString(strLastOTPReceived))
                    ShowMessage("Product Registered Successfully. OTP Verified")
                    Me.Close()
                Else
                    txtLog.Text = respRegLic.ResponseMsg
                End If
            End If

        Catch ex As Exception
            ' Network, deserialisation and settings errors all surface here as one message, and
            ' the form stays open for a retry.
            ShowErrorMessage(ex.Message)
        End Try

    End Sub


    Private Sub btnExistingUser_Click(sender As Object, e As EventArgs) Handles btnExistingUser.Click
        ' Marks the product as registered without contacting the API, so closing the form lets the
        ' program continue.
        blnProductRegistered = True

        If strRegConnectionString <> "" And blnETDSStandard = True Then
        End If

        Me.Close()

    End Sub
End Class
