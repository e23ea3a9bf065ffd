' Fetches and resubmits the user's registration profile through a remote license service, copying
' its XML fields into the form's controls. On load, the form adds two tinyint columns to the local
' LicenseDetails table and copies its styling from frmAssesseeIndex. It then fills the TPCRN from
' LicenseTPCRN and the password from a per-user registry value, and fetches automatically when a
' password was stored. Fetching shows the service's Response text and reveals the update button
' only when that text is "Record Found". Updating packs the controls into a ProfileInfo object and
' sends it, then marks the local license record on "success". The form closes after any reply.
Imports System.Xml

Public Class frmUpdateProfile

    ''' <summary>
    ''' Adds the ProfileUpdated and LBStatus columns on SQL Server connections only; with MySQL
    ''' nothing is done. Resume Next skips any ALTER that fails, for instance because the column
    ''' already exists from an earlier load, so the method can run on every form load.
    ''' </summary>
    Private Sub UpdateLicenseTable()
        On Error Resume Next
        ' Runs before the commands so that cnTPTDS is usable; blnIsMySql picks the branch.
        Call CheckDatabaseConnection()
        If blnIsMySql = False Then
            Dim strTemp As String = "Alter Table LicenseDetails Add ProfileUpdated tinyint null"
            Dim cmd As New SqlClient.SqlCommand(strTemp, cnTPTDS)
            cmd.ExecuteNonQuery()
            cmd = Nothing

            ' Runs even when the first ALTER failed, because each statement's error is ignored on
            ' its own.
            strTemp = "Alter Table LicenseDetails Add LBStatus tinyint null"
            cmd = New SqlClient.SqlCommand(strTemp, cnTPTDS)
            cmd.ExecuteNonQuery()
        Else
        End If

    End Sub

    Private Sub btnGetProfileInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetProfileInfo.Click
        ' A failed call or a missing Response element is reported and ends the handler; after that,
        ' a missing field only skips its own line and the rest still run.
        On Error GoTo err
        Dim objLicenseFile As New GalreRenLicense.GetLicenseFile()

        Dim xmlResponse As System.Xml.XmlElement
        Dim strResponse As String
        ' Sends the entered credentials; the reply is an XML element whose Response child drives
        ' the rest of the handler.
        xmlResponse = objLicenseFile.GetTPCRNInfo(txtTPCRN.Text, txtPassword.Text)

        ' Item(0) is Nothing when the reply has no Response element, so reading InnerText raises
        ' and jumps to err.
        strResponse = xmlResponse.GetElementsByTagName("Response").Item(0).InnerText
        lblResponse.Text = strResponse
        On Error Resume Next
        ' cntr is never assigned, so it stays 0 and every lookup below reads the first TPCRNInfo
        ' element.
        Dim cntr As Integer

        ' Clearing the check boxes first means a tick from an earlier fetch never survives a new
        ' one.
        chkInterestedInGSTDesktopApp.Checked = False
        chkInterestedInGSTWebApp.Checked = False
        chkInterestedInCloudDB.Checked = False
        chkInstalledTaxProGST.Checked = False
        If strResponse = "Record Found" Then
            ' The update button appears only after a successful lookup, so btnUpdateProfile_Click
            ' normally runs with fields taken from the service.
            btnUpdateProfile.Visible = True
            txtCompanyName.Text = xmlResponse.GetElementsByTagName("TPCRNInfo").Item(cntr).Item("CompanyName").InnerText
            txtPrefix1.Text = xmlResponse.GetElementsByTagName("TPCRNInfo").Item(cntr).Item("PrefixCP1").InnerText
            txtCP1.Text = xmlResponse.GetElementsByTagName("TPCRNInfo").Item(cntr).Item("ContactPerson1").InnerText
            mskMobileNo1.Text = xmlResponse.GetElementsByTagName("TPCRNInfo").Item(cntr).Item("MobileNo1").InnerText

            txtPrefix2.Text = xmlResponse.GetElementsByTagName("TPCRNInfo").Item(cntr).Item("PrefixCP2").InnerText
            txtCP2.Text = xmlResponse.GetElementsByTagName("TPCRNInfo").Item(cntr).Item("ContactPerson2").InnerText
            mskMobileNo2.Text = xmlResponse.GetElementsByTagName("TPCRNInfo").Item(cntr).Item("MobileNo2").InnerText

            txtSTD.Text = xmlResponse.GetElementsByTagName("TPCRNInfo").Item(cntr).Item("STDNo").InnerText
            txtPhone.Text = xmlResponse.GetElementsByTagName("TPCRNInfo").Item(cntr).Item("PhoneNo").InnerText
            txtGSTIN.Text = xmlResponse.GetElementsByTagName("TPCRNInfo").Item(cntr).Item("GSTIN").InnerText
            txtAddress1.Text = xmlResponse.GetElementsByTagName("TPCRNInfo").Item(cntr).Item("Address1").InnerText
            txtAddress2.Text = xmlResponse.GetElementsByTagName("TPCRNInfo").Item(cntr).Item("Address2").InnerText
            txtAddress3.Text = xmlResponse.GetElementsByTagName("TPCRNInfo").Item(cntr).Item("Address3").InnerText
            txtCity.Text = xmlResponse.GetElementsByTagName("TPCRNInfo").Item(cntr).Item("City").InnerText
            txtState.Text = xmlResponse.GetElementsByTagName("TPCRNInfo").Item(cntr).Item("State").InnerText
            txtPIN.Text = xmlResponse.GetElementsByTagName("TPCRNInfo").Item(cntr).Item("Pin").InnerText
            cboProfession.Text = xmlResponse.GetElementsByTagName("TPCRNInfo").Item(cntr).Item("Profession").InnerText
            txtEmail.Text = xmlResponse.GetElementsByTagName("TPCRNInfo").Item(cntr).Item("EmailID").InnerText

            txtNoOfTaxPayer.Text = xmlResponse.GetElementsByTagName("TPCRNInfo").Item(cntr).Item("NoOfTaxPayer").InnerText
            ' Only the exact text "1" ticks a box; every box was unticked above.
            If xmlResponse.GetElementsByTagName("TPCRNInfo").Item(cntr).Item("InterestedGSTDesktop").InnerText = "1" Then
                chkInterestedInGSTDesktopApp.Checked = True
            End If
            If xmlResponse.GetElementsByTagName("TPCRNInfo").Item(cntr).Item("InterestedGSTWeb").InnerText = "1" Then
                chkInterestedInGSTWebApp.Checked = True
            End If
            If xmlResponse.GetElementsByTagName("TPCRNInfo").Item(cntr).Item("InterestedCloudDB").InnerText = "1" Then
                chkInterestedInCloudDB.Checked = True
            End If
            If xmlResponse.GetElementsByTagName("TPCRNInfo").Item(cntr).Item("InstalledGSTDesktopAppl").InnerText = "1" Then
                chkInstalledTaxProGST.Checked = True
            End If
        Else
            ' Any other reply hides the update button and blanks the text fields; txtNoOfTaxPayer
            ' is not cleared here and keeps its previous text.
            btnUpdateProfile.Visible = False
            txtCompanyName.Text = ""
            txtPrefix1.Text = ""
            txtCP1.Text = ""
            mskMobileNo1.Text = ""

            txtPrefix2.Text = ""
            txtCP2.Text = ""
            mskMobileNo2.Text = ""

            txtSTD.Text = ""
            txtPhone.Text = ""
            txtGSTIN.Text = ""
            txtAddress1.Text = ""
            txtAddress2.Text = ""
            txtAddress3.Text = ""
            txtCity.Text = ""
            txtState.Text = ""
            txtPIN.Text = ""
            cboProfession.Text = ""
            txtEmail.Text = ""
        End If
L0:
        Exit Sub
err:
        MsgBox("Error at btnGetProfileInfo_Click " & Err.Description)
        ' Resume L0 clears the error state and leaves through Exit Sub.
        Resume L0
    End Sub

    Private Sub frmUpdateProfile_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Errors from the table change or the registry read are ignored; GetValue returns the
        ' given default "" when the value is missing.
        On Error Resume Next
        Call UpdateLicenseTable()
        Dim strPopulate As String
        strPopulate = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\JalviDex\TaxPro Forms", "TPW", "")
        ' From here on, any failure in styling or in the auto-fetch is reported once and ends the
        ' load.
        On Error GoTo L2
        Me.BackColor = frmAssesseeIndex.BackColor
        Me.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.BackgroundImageLayout = ImageLayout.Stretch
        Panel1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel1.BackgroundImageLayout = ImageLayout.Stretch

        Panel2.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel2.BackgroundImageLayout = ImageLayout.Stretch

        btnGetProfileInfo.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnUpdateProfile.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage

        ' LicenseTPCRN is a shared value set outside this form.
        txtTPCRN.Text = LicenseTPCRN
        txtPassword.Text = strPopulate
        If strPopulate <> "" Then
            ' The auto-fetch passes the Load arguments through; the handler does not use them.
            Call btnGetProfileInfo_Click(sender, e)
        Else
            Exit Sub
        End If

L0:
        Exit Sub
L2:
        MsgBox("Error at frmUpdateProfile_Load " & Err.Description)
        Resume L0
    End Sub

    Private Sub btnUpdateProfile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdateProfile.Click
        ' Both credentials must be present, since the service call needs them.
        If txtTPCRN.Text = "" Or txtPassword.Text = "" Then
            MsgBox("TPCRN and Password is mandatory")
            Exit Sub
        End If
        ' Only blankness is checked here; the number itself is parsed where it is assigned below.
        If txtNoOfTaxPayer.Text = "" Then
            MsgBox("For How many No. TaxPayer you will be filing GST Return, can not be blank")
            Exit Sub
        End If
        On Error GoTo err
        Dim objLicenseFile As New GalreRenLicense.GetLicenseFile()
        Dim objProfileInfo As New GalreRenLicense.ProfileInfo()
        Dim xmlResponse As System.Xml.XmlElement
        Dim strResponse As String
        objProfileInfo.CompanyName = txtCompanyName.Text
        objProfileInfo.PrefixCP1 = txtPrefix1.Text
        objProfileInfo.ContactPerson1 = txtCP1.Text
        ' A mobile field that is not numeric, such as one containing spaces or dashes, is sent as
        ' an empty string rather than as its text.
        If IsNumeric(mskMobileNo1.Text) Then
            objProfileInfo.MobileNo1 = mskMobileNo1.Text
        Else
            objProfileInfo.MobileNo1 = ""
        End If
        objProfileInfo.PrefixCP2 = txtPrefix2.Text
        objProfileInfo.ContactPerson2 = txtCP2.Text
        If IsNumeric(mskMobileNo2.Text) Then
            objProfileInfo.MobileNo2 = mskMobileNo2.Text
        Else
            objProfileInfo.MobileNo2 = ""
        End If
        objProfileInfo.STDNo = txtSTD.Text
        objProfileInfo.PhoneNo = txtPhone.Text
        objProfileInfo.GSTIN = txtGSTIN.Text
        objProfileInfo.Address1 = txtAddress1.Text
        objProfileInfo.Address2 = txtAddress2.Text
        objProfileInfo.Address3 = txtAddress3.Text
        objProfileInfo.City = txtCity.Text
        objProfileInfo.Pin = txtPIN.Text
        objProfileInfo.Profession = cboProfession.Text
        objProfileInfo.Email = txtEmail.Text
        ' Val reads leading digits and stops at the first non-numeric character, so "12abc"
        ' becomes 12 and "abc" becomes 0.
        objProfileInfo.NoOfTaxPayer = CInt(Val(txtNoOfTaxPayer.Text))
        objProfileInfo.InterestedGSTDesktop = chkInterestedInGSTDesktopApp.Checked
        objProfileInfo.InterestedGSTWeb = chkInterestedInGSTWebApp.Checked
        objProfileInfo.InterestedCloudDB = chkInterestedInCloudDB.Checked
        objProfileInfo.InstalledGSTDesktopAppl = chkInstalledTaxProGST.Checked
        ' The credentials go separately from the profile object; the reply's Response element
        ' decides the outcome.
        xmlResponse = objLicenseFile.UpdateProfile(txtTPCRN.Text, txtPassword.Text, objProfileInfo)
        strResponse = xmlResponse.GetElementsByTagName("Response").Item(0).InnerText

        If strResponse = "success" Then
            MsgBox("Profile Updated Successfully")
            ' The statement has no WHERE clause, so every LicenseDetails row is flagged; it relies
            ' on the column that UpdateLicenseTable adds on load.
            Dim strData As String = "Update LicenseDetails Set ProfileUpdated = 1"
            Call RunSql(strData)
            Me.Close()
        Else
            ' Any other reply is shown as it stands and the form still closes, so the user must
            ' reopen it to try again.
            MsgBox(strResponse)
            Me.Close()
        End If
L0:
        Exit Sub
err:
        MsgBox("Error at btnUpdateProfile_Click " & Err.Description)
        Resume L0
    End Sub

End Class
