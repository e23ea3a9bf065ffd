' Lets a registered free user view and update their profile through a remote license service,
' keyed by mobile number. On load, the mobile and email boxes are filled from shared values. Get
' Profile fills the fields from the service's first matching record and shows the Update button.
' Update asks the service for an OTP, keeps it in OTPReceived and reveals the OTP controls. Submit
' checks the typed OTP against that value, then sends every field to the service. Each handler
' traps errors with On Error and reports them in a message box.
Imports System.Text.RegularExpressions
Imports System.Xml

Public Class frmUpdateProfileFreeUser

    ''' <summary>
    ''' Holds the OTP text from the most recent successful OTP request. Each new request overwrites
    ''' it, and Submit compares against it.
    ''' </summary>
    Dim OTPReceived As String

    Private Sub btnUpdateProfile_Click(sender As Object, e As EventArgs) Handles btnUpdateProfile.Click
        On Error GoTo L1
        Dim IValidate As Match
        'check mobile no is 10 digit
        IValidate = Regex.Match(txtMobileNo.Text, "^[7-9]{1}[0-9]{9}$")
        If IValidate.Success = False Then MsgBox("Invalid Registered Mobile No.") : Exit Sub

        'check eMail ID
        IValidate = Regex.Match(txtRegisteredEmail.Text, "([\.a-zA-Z0-9_\-])+@([a-zA-Z0-9_\-])+(([a-zA-Z0-9_\-])*\.([a-zA-Z0-9_\-])+)+")
        If IValidate.Success = False Then MsgBox("Invalid Registered e-Mail ID") : txtRegisteredEmail.Focus() : Exit Sub

        Dim objGalreRen As New GalreRenLicense.GetLicenseFile
        Dim xmlResponse As System.Xml.XmlElement = objGalreRen.UpdateRegisteredUserProfileRequest(txtMobileNo.Text)
        ' If the reply has no Response element, Item(0) is Nothing and reading InnerText raises an
        ' error, which goes to L1.
        Dim strResponse As String = xmlResponse.GetElementsByTagName("Response").Item(0).InnerText
        If strResponse.StartsWith("OTP") = True Then
            ' Strips the literal "OTP :" prefix, so "OTP :123456" stores "123456". Any other text
            ' after the prefix, including spaces, is kept as part of the stored value.
            OTPReceived = strResponse.Replace("OTP :", "")
            lblOTP.Visible = True
            btnSubmitt.Visible = True
            txtOTP.Visible = True
        Else
            ' Any reply not starting with "OTP" is shown to the user, and the OTP controls are
            ' hidden so Submit cannot be used.
            MsgBox(strResponse)
            lblOTP.Visible = False
            btnSubmitt.Visible = False
            txtOTP.Visible = False
        End If

L0:
        Exit Sub
L1:
        MsgBox("Error at frmUpdateProfileFreeUser btnUpdateProfile_Click : " & Err.Description)
        ' Resume clears the error state and continues at L0, so the handler exits normally after
        ' the message.
        Resume L0
    End Sub

    Private Sub btnGetProfileInfo_Click(sender As Object, e As EventArgs) Handles btnGetProfileInfo.Click
        On Error GoTo L1
        Dim IValidate As Match
        'check mobile no is 10 digit
        IValidate = Regex.Match(txtMobileNo.Text, "^[7-9]{1}[0-9]{9}$")
        If IValidate.Success = False Then MsgBox("Invalid Registered Mobile No.") : Exit Sub

        'check eMail ID
        IValidate = Regex.Match(txtRegisteredEmail.Text, "([\.a-zA-Z0-9_\-])+@([a-zA-Z0-9_\-])+(([a-zA-Z0-9_\-])*\.([a-zA-Z0-9_\-])+)+")
        If IValidate.Success = False Then MsgBox("Invalid Registered e-Mail ID") : txtRegisteredEmail.Focus() : Exit Sub

        Dim objGalreRen As New GalreRenLicense.GetLicenseFile
        Dim xmlResponse As System.Xml.XmlElement = objGalreRen.GetRegisteredUserProfile(txtMobileNo.Text)
        Dim strResponse As String = xmlResponse.GetElementsByTagName("Response").Item(0).InnerText
        ' i stays 0, so only the first FreeLicenseRegisteredUser element is read even if the reply
        ' holds several.
        Dim i As Integer = 0
        ' Only the exact text "Record Found" counts as success. Every other reply is shown as a
        ' message and clears the form.
        If strResponse = "Record Found" Then
            btnUpdateProfile.Visible = True
            txtCompanyName.Text = xmlResponse.GetElementsByTagName("FreeLicenseRegisteredUser").Item(i)("CompanyName").InnerText
            txtPrefix1.Text = xmlResponse.GetElementsByTagName("FreeLicenseRegisteredUser").Item(i)("PrefixCP").InnerText
            txtCP1.Text = xmlResponse.GetElementsByTagName("FreeLicenseRegisteredUser").Item(i)("ContactPerson").InnerText
            txtSTD.Text = xmlResponse.GetElementsByTagName("FreeLicenseRegisteredUser").Item(i)("STDCode").InnerText
            txtPhone.Text = xmlResponse.GetElementsByTagName("FreeLicenseRegisteredUser").Item(i)("PhoneNo").InnerText
            txtGSTIN.Text = xmlResponse.GetElementsByTagName("FreeLicenseRegisteredUser").Item(i)("GSTIN").InnerText
            txtAddress1.Text = xmlResponse.GetElementsByTagName("FreeLicenseRegisteredUser").Item(i)("Address1").InnerText
            txtAddress2.Text = xmlResponse.GetElementsByTagName("FreeLicenseRegisteredUser").Item(i)("Address2").InnerText
            txtAddress3.Text = xmlResponse.GetElementsByTagName("FreeLicenseRegisteredUser").Item(i)("Address3").InnerText
            txtCity.Text = xmlResponse.GetElementsByTagName("FreeLicenseRegisteredUser").Item(i)("City").InnerText
            ' An empty State clears the combo selection instead of setting its text to an empty
            ' string. Profession is handled the same way below.
            If xmlResponse.GetElementsByTagName("FreeLicenseRegisteredUser").Item(i)("State").InnerText <> "" Then
                cboState.Text = xmlResponse.GetElementsByTagName("FreeLicenseRegisteredUser").Item(i)("State").InnerText
            Else
                cboState.SelectedIndex = -1
            End If
            txtPIN.Text = xmlResponse.GetElementsByTagName("FreeLicenseRegisteredUser").Item(i)("Pin").InnerText
            If xmlResponse.GetElementsByTagName("FreeLicenseRegisteredUser").Item(i)("Profession").InnerText <> "" Then
                cboProfession.Text = xmlResponse.GetElementsByTagName("FreeLicenseRegisteredUser").Item(i)("Profession").InnerText
            Else
                cboProfession.SelectedIndex = -1
            End If
            txtWebsite.Text = xmlResponse.GetElementsByTagName("FreeLicenseRegisteredUser").Item(i)("Website").InnerText
        Else
            MsgBox(strResponse)
            txtCompanyName.Text = ""
            txtPrefix1.Text = ""
            txtCP1.Text = ""
            txtSTD.Text = ""
            txtPhone.Text = ""
            txtGSTIN.Text = ""
            txtAddress1.Text = ""
            txtAddress2.Text = ""
            txtAddress3.Text = ""
            txtCity.Text = ""
            cboState.SelectedIndex = -1
            txtPIN.Text = ""
            cboProfession.SelectedIndex = -1
            txtWebsite.Text = ""
            ' Hiding Update stops an OTP request for a number whose profile was not found.
            btnUpdateProfile.Visible = False
        End If
L0:
        Exit Sub
L1:
        MsgBox("Error at frmUpdateProfileFreeUser btnGetProfileInfo_Click : " & Err.Description)
        Resume L0
    End Sub

    Private Sub btnSubmitt_Click(sender As Object, e As EventArgs) Handles btnSubmitt.Click
        On Error GoTo L1
        If txtOTP.Text = "" Then MsgBox("Enter Verification OTP") : txtOTP.Focus() : Exit Sub
        ' The check is an exact, case-sensitive string match against the stored OTP, so an extra
        ' space or a different case is rejected.
        If txtOTP.Text <> OTPReceived Then MsgBox("Invalid OTP. Data not updated Enter Correct OTP") : txtOTP.Focus() : Exit Sub

        Dim objGalreRen As New GalreRenLicense.GetLicenseFile
        Dim objFreeLicenseRegisteredUser As New GalreRenLicense.FreeLicenseRegisteredUser
        With objFreeLicenseRegisteredUser
            .Address1 = txtAddress1.Text
            .Address2 = txtAddress2.Text
            .Address3 = txtAddress3.Text
            .City = txtCity.Text
            .CompanyName = txtCompanyName.Text
            .ContactPerson = txtCP1.Text
            .EmailID = txtRegisteredEmail.Text
            .GSTIN = txtGSTIN.Text
            .MobileNo = txtMobileNo.Text
            .PhoneNo = txtPhone.Text
            .Pin = txtPIN.Text
            .PrefixCP = txtPrefix1.Text
            .Profession = cboProfession.Text
            .State = cboState.Text
            .STDCode = txtSTD.Text
            .Website = txtWebsite.Text
            ' Remark and OrgType are not on this form, so they are always sent empty.
            .Remark = ""
            .OrgType = ""
        End With
        ' The typed OTP goes to the service as well as the record, along with the mobile number.
        Dim xmlResponse As System.Xml.XmlElement = objGalreRen.UpdateRegisteredUserProfile(txtMobileNo.Text, txtOTP.Text, objFreeLicenseRegisteredUser)
        Dim strResponse As String = xmlResponse.GetElementsByTagName("Response").Item(0).InnerText
        ' Only the lowercase text "success" counts as success. Any other reply is shown as it is.
        If strResponse = "success" Then
            MsgBox("Profile Updated Successfully")
        Else : MsgBox(strResponse)
        End If
L0:
        Exit Sub
L1:
        MsgBox("Error at frmUpdateProfileFreeUser btnSubmitt_Click " & Err.Description)
        Resume L0
    End Sub

    Private Sub frmUpdateProfileFreeUser_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Fills the keys from shared values so the user can fetch the profile without typing them
        ' again.
        Me.txtMobileNo.Text = strRegisteredMobileNo
        Me.txtRegisteredEmail.Text = strRegisteredEmailID
    End Sub
End Class
