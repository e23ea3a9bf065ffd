' Drives two license routines and the focus styling of the assessee form's input fields.
' DoLicensingOld reads shared license state, may change the shared edition flags and the
' financial-year and assessment-year strings, and writes status, product and user-id text onto
' labels of MDIParent1. In some demo paths it also opens frmRegistrationNew modally. DoRenewal
' queries a license-file service, walks the returned ProductInfo nodes and sets the shared
' blnRenewalDoneAndPresent flag when a product for the requested year matches the stored site key.
' The remaining handlers select a field's text on Enter, paint editable fields white on GotFocus,
' restore a fixed shade on Leave, clear two combo boxes on Delete, and move focus into the next
' group after the category and state combos.
#Region "Imports..."

Imports ObtaNex.TaxPro_TDS
Imports System.Xml

#End Region

Partial Public Class frmAssesseeIndex
    Inherits System.Windows.Forms.Form

#Region "Constants..."

#End Region

#Region "Enums..."

#End Region

#Region "Structures..."

#End Region

#Region "Classes, Delegates and Events..."

#End Region

#Region "Declarations..."

#End Region

#Region "Form Events..."

#End Region

#Region "Button Events..."

#End Region

#Region "Checkbox,Combobox,Radio Button Events..."

#End Region

#Region "TextBox Events..."

#End Region

#Region "Procedures,Functions and Methods..."

#End Region

#Region "Other Events..."

 ''' <summary>
 ''' Turns the current license type into status text on MDIParent1 in three branches: licensed,
 ''' expired demo, and anything else. It then sets the product and user-id labels from the product
 ''' type. All of its effects go into shared fields and form labels, so they outlast the call. For a
 ''' blocked non-standard product, a second call subtracts another year from the FY and AY strings,
 ''' because the blocked branch rewrites them in place.
 ''' </summary>
 Private Sub DoLicensingOld()
        Dim clsLicenseDtls As New clsLicenseDtls

        ' This runs before any branch below. Every test that follows reads shared license fields
        ' rather than a return value, and strServerName is passed straight through.
        clsLicenseDtls.CheckLicenseFromDB(strServerName)

        'Assign License property i.e., version or demo expired etc.
        If TaxPro_TDS.LicenseType = TaxPro_TDS.License_Type.LIC_VERSION Then

            ' A professional product sets the three edition flags so that only the professional
            ' one is True, so later tests of blnETDSStandard see False for it. Other products
            ' leave the flags as they were.
            If (TaxPro_TDS.LicenseProduct = TaxPro_TDS.License_Product.ETDS_PROFESSIONAL) Then
                TaxPro_TDS.blnETDSStandard = False
                TaxPro_TDS.blnETDSCorporate = False
                TaxPro_TDS.blnETDSProfessional = True
            End If

            ' A blocked license still shows as licensed, but its financial-year and
            ' assessment-year strings are moved back by one year.
            If TaxPro_TDS.blnLicenseBlocked = True Then
                'blocked version
                MDIParent1.lblLicenseStatus.Text = "License Version[Blocked]"
                ' The expiry labels are hidden in both licensed branches, blocked or not.
                MDIParent1.lblExpire.Visible = False
                MDIParent1.lblExpiryDate.Visible = False

                ' Standard products shift the years by literal text replacement, so only strings
                ' that hold exactly those year texts change. Any other value passes through
                ' unchanged.
                If TaxPro_TDS.LicenseProduct = TaxPro_TDS.License_Product.ETDS_STANDARD Then
                    TaxPro_TDS.LicenseFY = TaxPro_TDS.LicenseFY.Replace("2019-2020", "2018-2019")
                    TaxPro_TDS.LicenseAY = TaxPro_TDS.LicenseAY.Replace("2020", "2019")
                Else
                    ' Rebuilds the FY as "previous year, dash, start year" from the first four
                    ' characters; a value starting with 1234 becomes 1233-1234. LicenseFY needs at
                    ' least four characters here, or Substring throws, and this sub has no error
                    ' handler to catch it.
                    TaxPro_TDS.LicenseFY = Val(TaxPro_TDS.LicenseFY.Substring(0, 4)) - 1 & "-" & TaxPro_TDS.LicenseFY.Substring(0, 4)

                    ' Val reads the leading numeric part of the AY text, so 1234 becomes 1233, and
                    ' the number is turned back into text on assignment.
                    TaxPro_TDS.LicenseAY = Val(TaxPro_TDS.LicenseAY) - 1

                End If

            Else
                ' A licensed, unblocked copy only gets its status text, with no expiry shown.
                MDIParent1.lblLicenseStatus.Text = "License Version"
                MDIParent1.lblExpire.Visible = False
                MDIParent1.lblExpiryDate.Visible = False
            End If
        ElseIf TaxPro_TDS.LicenseType = TaxPro_TDS.License_Type.DEMO_EXPIRED Then
            ' VB's And evaluates both sides, and the free path needs the standard flag set and the
            ' client flag clear. This branch sets the product label and the FY label itself, and
            ' the Case Else further down leaves those labels untouched under the same condition.
            If TaxPro_TDS.blnETDSStandard = True And TaxPro_TDS.blnClient = False Then
                MDIParent1.lblLicenseStatus.Text = "Free Version"
                MDIParent1.lblExpire.Visible = False
                MDIParent1.lblExpiryDate.Visible = False

                MDIParent1.lblLicenseProduct.Text = "TaxPro e-TDS"
                ' The FY label lists the previous and the current financial year, joined by a
                ' comma.
                MDIParent1.lblLicenseFY.Text = strPreviousFinancialYear & "," & TaxPro_TDS.strCurrentFinancialYear
            Else
                MDIParent1.lblLicenseStatus.Text = "Demo Expired"
                ' lblExpire and lblExpiryDate are made visible only here and in the non-free demo
                ' path further down.
                MDIParent1.lblExpire.Visible = True
                MDIParent1.lblExpiryDate.Visible = True
                frmRegistrationNew.Visible = True

                ' ShowDialog is modal, so the BringToFront on the next line runs only after the
                ' user closes the registration form.
                frmRegistrationNew.ShowDialog()
                frmRegistrationNew.BringToFront()

            End If
        Else

            'demo version
            If TaxPro_TDS.blnETDSStandard = True And TaxPro_TDS.blnClient = False Then
                ' Same free-version labelling as in the expired-demo branch, applied when the
                ' license type is neither licensed nor expired demo.
                MDIParent1.lblLicenseStatus.Text = "Free Version"
                MDIParent1.lblExpire.Visible = False
                MDIParent1.lblExpiryDate.Visible = False

                MDIParent1.lblLicenseProduct.Text = "TaxPro e-TDS"
                MDIParent1.lblLicenseFY.Text = strPreviousFinancialYear & "," & TaxPro_TDS.strCurrentFinancialYear

            Else
                ' In this path the dialog comes first, so the status labels change only after the
                ' registration form closes. Any change the dialog makes to shared license state is
                ' not read again by this sub.
                frmRegistrationNew.ShowDialog()

                ' Demo status shows the expiry labels, unlike the licensed and free paths.
                MDIParent1.lblLicenseStatus.Text = "Demo Version"
                MDIParent1.lblExpire.Visible = True
                MDIParent1.lblExpiryDate.Visible = True
            End If
        End If

        ' The product label and user-id line are set from the product type, overwriting any
        ' product text set in the branches above.
        If TaxPro_TDS.LicenseProduct.ToString() <> "" Then
            ' Select Case compares the enum value. The three named products get label text, and
            ' any other value falls to Case Else.
            Select Case TaxPro_TDS.LicenseProduct
                Case TaxPro_TDS.License_Product.ETDS_STANDARD
                    MDIParent1.lblLicenseProduct.Text = "TaxPro e-TDS"
                    ' The user-id line adds the TPCRN in parentheses when it is non-empty. For
                    ' example, user id U1 with TPCRN T9 gives "User Id : U1 (T9)", and an empty
                    ' TPCRN gives "User Id : U1".
                    If TaxPro_TDS.LicenseTPCRN <> "" Then
                        MDIParent1.lblTPCRN.Text = "User Id : " & TaxPro_TDS.LicenseUserId & " (" & TaxPro_TDS.LicenseTPCRN & ")"
                    Else
                        MDIParent1.lblTPCRN.Text = "User Id : " & TaxPro_TDS.LicenseUserId
                    End If
                ' This case and the corporate case repeat the user-id format above; only the
                ' product label text differs.
                Case TaxPro_TDS.License_Product.ETDS_PROFESSIONAL
                    MDIParent1.lblLicenseProduct.Text = "TaxPro e-TDS Professional"
                    If TaxPro_TDS.LicenseTPCRN <> "" Then
                        MDIParent1.lblTPCRN.Text = "User Id : " & TaxPro_TDS.LicenseUserId & " (" & TaxPro_TDS.LicenseTPCRN & ")"
                    Else
                        MDIParent1.lblTPCRN.Text = "User Id : " & TaxPro_TDS.LicenseUserId
                    End If
                Case TaxPro_TDS.License_Product.ETDS_CORPORATE
                    MDIParent1.lblLicenseProduct.Text = "TaxPro e-TDS Corporate"
                    If TaxPro_TDS.LicenseTPCRN <> "" Then
                        MDIParent1.lblTPCRN.Text = "User Id : " & TaxPro_TDS.LicenseUserId & " (" & TaxPro_TDS.LicenseTPCRN & ")"
                    Else
                        MDIParent1.lblTPCRN.Text = "User Id : " & TaxPro_TDS.LicenseUserId
                    End If
                ' For an unrecognised product, the free combination keeps the labels set in the
                ' demo branches, and everyone else sees placeholder product and TPCRN text.
                Case Else
                    If TaxPro_TDS.blnETDSStandard = True And TaxPro_TDS.blnClient = False Then

                    Else
                        MDIParent1.lblLicenseProduct.Text = "Not Available"
                        MDIParent1.lblTPCRN.Text = "TPCRN : Demo"
                    End If
            End Select
        End If

    End Sub
    ''' <summary>
    ''' Sets blnRenewalDoneAndPresent to True only when a returned product's site key contains
    ''' strStoredSiteKey and its name has the expected prefix and contains strCheckForFY. The flag
    ''' is never set to False here, so a caller that tests it must reset it first. Any runtime error
    ''' jumps to L0 and ends the sub, leaving the flag and the shared file-detail fields as far as
    ''' they got.
    ''' </summary>
    Private Sub DoRenewal(strCheckForFY As String)
        ' With no Resume at L0, every failure below (the service call, the cast, or a missing XML
        ' element) becomes a silent return.
        On Error GoTo L0

        ' This is stored before the service call, so the shared field holds the year being checked
        ' even if the call fails.
        LinceneFYChecked = strCheckForFY

        ' A new service client is created on each call, and LicenseTPCRN and strLicenseLocation
        ' are taken from shared state rather than from parameters.
        Dim objGetLicneseFileClient As New ObtaNex.TaxProLicense.GetLicenseFile()
        Dim XmlDoc_GetLicenseFile As XmlElement
        ' The service result is cast to XmlElement, and a result of any other type raises an error
        ' that is handled at L0.
        XmlDoc_GetLicenseFile = CType(objGetLicneseFileClient.CallGetLicenseFile(LicenseTPCRN, strLicenseLocation), XmlElement)
        Dim intLoop As Integer
        Dim CountProduct As Integer
        Dim Response As String
        Dim strSiteKey As String = ""

        ' Reads the text of the first Response element. If there is none, Item(0) is Nothing and
        ' InnerText raises, which ends the sub through L0. Any text other than the exact success
        ' string is treated like a demo and exits.
        Response = XmlDoc_GetLicenseFile.GetElementsByTagName("Response").Item(0).InnerText
        If Response = "Records found" Then
            ' The loop queries ProductInfo by tag name again on each pass. Item on a node returns
            ' its first child element of that name, and a missing child raises and ends the sub.
            CountProduct = XmlDoc_GetLicenseFile.GetElementsByTagName("ProductInfo").Count
            For intLoop = 0 To CountProduct - 1
                ' strSiteKey is taken fresh from each node's SiteKey child, so a node is tested
                ' only against its own key.
                strSiteKey = XmlDoc_GetLicenseFile.GetElementsByTagName("ProductInfo").Item(intLoop).Item("SiteKey").InnerText

                ' These product details go into shared fields, so after the loop they hold the
                ' last node read. That node is the matching one when Exit For fired.
                strFileProductName = XmlDoc_GetLicenseFile.GetElementsByTagName("ProductInfo").Item(intLoop).Item("ProductName").InnerText

                strFileClientPCName = XmlDoc_GetLicenseFile.GetElementsByTagName("ProductInfo").Item(intLoop).Item("ClientPCName").InnerText
                strFileUnlimitedClientFlag = XmlDoc_GetLicenseFile.GetElementsByTagName("ProductInfo").Item(intLoop).Item("UnlimitedFlag").InnerText

                ' Exits the whole sub, not just the loop, when the stored key isn't found in this
                ' product's key and either key is blank. Later ProductInfo nodes are then never
                ' examined.
                If strSiteKey.Contains(strStoredSiteKey) = False And (strSiteKey = "" Or strStoredSiteKey = "") Then
                    Exit Sub
                End If

                ' A match needs the stored key inside the product's site key, plus a product name
                ' that starts with the fixed prefix and contains the requested year. A node that
                ' doesn't match just moves the loop on.
                If strSiteKey.Contains(strStoredSiteKey) Then
                    If strFileProductName.StartsWith("TaxPro e-TDS") And strFileProductName.Contains(strCheckForFY) Then
                        ' Stops at the first match, so the shared detail fields keep that node's
                        ' values.
                        blnRenewalDoneAndPresent = True
                        Exit For
                    End If
                End If
            Next

        Else
            'Demo version 
            Exit Sub
        End If
' Target of the error handler. Falling through to it or jumping to it on an error both end the
' sub.
L0:
    End Sub

#Region "TextBoxEvents"

#Region "Enter"

    ''' <summary>
    ''' When a control is activated, Enter fires before GotFocus. Selecting all the text means the
    ''' first keystroke replaces the old value. Every Enter handler below does the same for its own
    ''' control.
    ''' </summary>
    Private Sub txtPrefix_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrefix.Enter
        txtPrefix.SelectAll()
    End Sub

    Private Sub txtFName_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFName.Enter
        txtFName.SelectAll()
    End Sub

    Private Sub txtMName_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMName.Enter
        txtMName.SelectAll()
    End Sub

    Private Sub txtLName_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLName.Enter
        txtLName.SelectAll()
    End Sub

    Private Sub txtFatherName_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFatherName.Enter
        txtFatherName.SelectAll()
    End Sub

    Private Sub txtOfficeName_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOfficeName.Enter
        txtOfficeName.SelectAll()
    End Sub

    Private Sub txtBranchName_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBranchName.Enter
        txtBranchName.SelectAll()
    End Sub

    ''' <summary>
    ''' ComboBox.SelectAll selects the editable text portion, which gives the same replace-on-type
    ''' behaviour as the text boxes.
    ''' </summary>
    Private Sub cboCategoryMain_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCategoryMain.Enter
        cboCategoryMain.SelectAll()
    End Sub

    Private Sub txtFlat_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFlat.Enter
        txtFlat.SelectAll()
    End Sub

    Private Sub txtPremises_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPremises.Enter
        txtPremises.SelectAll()
    End Sub

    Private Sub txtRoad_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRoad.Enter
        txtRoad.SelectAll()
    End Sub

    Private Sub txtArea_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtArea.Enter
        txtArea.SelectAll()
    End Sub

    Private Sub txtCity_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCity.Enter
        txtCity.SelectAll()
    End Sub

    Private Sub txtDistrict_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDistrict.Enter
        txtDistrict.SelectAll()
    End Sub

    ''' <summary>
    ''' MaskedTextBox has the same SelectAll, so the PIN field acts like the plain text boxes on
    ''' entry.
    ''' </summary>
    Private Sub mskPIN_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles mskPIN.Enter
        mskPIN.SelectAll()
    End Sub

    Private Sub cboState_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboState.Enter
        cboState.SelectAll()
    End Sub

    Private Sub txtSTD1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSTD1.Enter
        txtSTD1.SelectAll()
    End Sub

    Private Sub txtAadhaarNo_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAadhaarNo.Enter
        txtAadhaarNo.SelectAll()
    End Sub

    Private Sub txtAIN_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAIN.Enter
        txtAIN.SelectAll()
    End Sub

    Private Sub txtCITAddress_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCITAddress.Enter
        txtCITAddress.SelectAll()
    End Sub

    Private Sub txtCITCity_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCITCity.Enter
        txtCITCity.SelectAll()
    End Sub

    Private Sub txtCITPincode_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCITPincode.Enter
        txtCITPincode.SelectAll()
    End Sub

    Private Sub txtEmail1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEmail1.Enter
        txtEmail1.SelectAll()
    End Sub

    Private Sub txtEmail2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEmail2.Enter
        txtEmail2.SelectAll()
    End Sub

    Private Sub txtFAXNo_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFAXNo.Enter
        txtFAXNo.SelectAll()
    End Sub

    Private Sub txtFileNo_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFileNo.Enter
        txtFileNo.SelectAll()
    End Sub

    ''' <summary>
    ''' Password-style boxes are handled the same way, so retyping a password overwrites the old
    ''' value rather than appending to it.
    ''' </summary>
    Private Sub txtITEfilingPassword_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtITEfilingPassword.Enter
        txtITEfilingPassword.SelectAll()
    End Sub

    Private Sub txtMobile1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMobile1.Enter
        txtMobile1.SelectAll()
    End Sub

    Private Sub txtMobile2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMobile2.Enter
        txtMobile2.SelectAll()
    End Sub

    Private Sub txtNSDLID_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNSDLID.Enter
        txtNSDLID.SelectAll()
    End Sub

    Private Sub txtNSDLPassword_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNSDLPassword.Enter
        txtNSDLPassword.SelectAll()
    End Sub

    Private Sub txtOtherName_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOtherName.Enter
        txtOtherName.SelectAll()
    End Sub

    Private Sub txtPAOCode_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPAOCode.Enter
        txtPAOCode.SelectAll()
    End Sub

    Private Sub txtPAORegNo_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPAORegNo.Enter
        txtPAORegNo.SelectAll()
    End Sub

    Private Sub txtPhone1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPhone1.Enter
        txtPhone1.SelectAll()
    End Sub

    Private Sub txtPhone2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPhone2.Enter
        txtPhone2.SelectAll()
    End Sub

    Private Sub txtPRAltPhone_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPRAltPhone.Enter
        txtPRAltPhone.SelectAll()
    End Sub

    Private Sub txtPRAltStd_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPRAltStd.Enter
        txtPRAltStd.SelectAll()
    End Sub

    Private Sub txtPRArea_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPRArea.Enter
        txtPRArea.SelectAll()
    End Sub

    Private Sub txtPRCity_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPRCity.Enter
        txtPRCity.SelectAll()
    End Sub

    Private Sub txtPRDesignation_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPRDesignation.Enter
        txtPRDesignation.SelectAll()
    End Sub

    Private Sub txtPREmail1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPREmail1.Enter
        txtPREmail1.SelectAll()
    End Sub

    Private Sub txtPREmail2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPREmail2.Enter
        txtPREmail2.SelectAll()
    End Sub

    Private Sub txtPRFatherName_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPRFatherName.Enter
        txtPRFatherName.SelectAll()
    End Sub

    Private Sub txtPRFlat_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPRFlat.Enter
        txtPRFlat.SelectAll()
    End Sub

    Private Sub txtPRMobileNo_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPRMobileNo.Enter
        txtPRMobileNo.SelectAll()
    End Sub

    Private Sub txtPRNAme_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPRNAme.Enter
        txtPRNAme.SelectAll()
    End Sub

    Private Sub txtPRPAN_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPRPAN.Enter
        txtPRPAN.SelectAll()
    End Sub

    Private Sub txtPRPhone_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPRPhone.Enter
        txtPRPhone.SelectAll()
    End Sub

    Private Sub txtPRPIN_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPRPIN.Enter
        txtPRPIN.SelectAll()
    End Sub

    Private Sub txtPRPremises_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPRPremises.Enter
        txtPRPremises.SelectAll()
    End Sub

    Private Sub txtPRRoad_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPRRoad.Enter
        txtPRRoad.SelectAll()
    End Sub

    Private Sub txtPRStd_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPRStd.Enter
        txtPRStd.SelectAll()
    End Sub

    Private Sub txtRemark_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRemark.Enter
        txtRemark.SelectAll()
    End Sub

    ''' <summary>
    ''' The search box also selects all on entry, so a new search term replaces the previous one.
    ''' </summary>
    Private Sub txtSearch_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearch.Enter
        txtSearch.SelectAll()
    End Sub

    Private Sub txtSTD2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSTD2.Enter
        txtSTD2.SelectAll()
    End Sub

    Private Sub txtTAN_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTAN.Enter
        txtTAN.SelectAll()
    End Sub

    Private Sub txtTANRegNo_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTANRegNo.Enter
        txtTANRegNo.SelectAll()
    End Sub

    Private Sub txtTDSLoginID_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTDSLoginID.Enter
        txtTDSLoginID.SelectAll()
    End Sub

    Private Sub txtTDSPassword_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTDSPassword.Enter
        txtTDSPassword.SelectAll()
    End Sub

    Private Sub txtTRACESID_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTRACESID.Enter
        txtTRACESID.SelectAll()
    End Sub

#End Region

#Region "GotFocus"

    ''' <summary>
    ''' An editable box turns white while focused, and a read-only box keeps its current colour.
    ''' Most GotFocus handlers below use this ReadOnly test.
    ''' </summary>
    Private Sub txtPrefix_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrefix.GotFocus
        If txtPrefix.ReadOnly = False Then txtPrefix.BackColor = Color.White
    End Sub

    Private Sub txtFName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFName.GotFocus
        If txtFName.ReadOnly = False Then txtFName.BackColor = Color.White
    End Sub

    Private Sub txtMName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMName.GotFocus
        If txtMName.ReadOnly = False Then txtMName.BackColor = Color.White
    End Sub

    Private Sub txtLName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLName.GotFocus
        If txtLName.ReadOnly = False Then txtLName.BackColor = Color.White
    End Sub

    Private Sub txtFatherName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFatherName.GotFocus
        If txtFatherName.ReadOnly = False Then txtFatherName.BackColor = Color.White
    End Sub

    Private Sub txtOfficeName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOfficeName.GotFocus
        If txtOfficeName.ReadOnly = False Then txtOfficeName.BackColor = Color.White
    End Sub

    Private Sub txtBranchName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBranchName.GotFocus
        If txtBranchName.ReadOnly = False Then txtBranchName.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' ComboBox has no ReadOnly property, so Enabled is the condition here.
    ''' </summary>
    Private Sub cboCategoryMain_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCategoryMain.GotFocus
        If cboCategoryMain.Enabled = True Then cboCategoryMain.BackColor = Color.White
    End Sub

    Private Sub txtFlat_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFlat.GotFocus
        If txtFlat.ReadOnly = False Then txtFlat.BackColor = Color.White
    End Sub

    Private Sub txtPremises_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPremises.GotFocus
        If txtPremises.ReadOnly = False Then txtPremises.BackColor = Color.White
    End Sub

    Private Sub txtRoad_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRoad.GotFocus
        If txtRoad.ReadOnly = False Then txtRoad.BackColor = Color.White
    End Sub

    Private Sub txtArea_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtArea.GotFocus
        If txtArea.ReadOnly = False Then txtArea.BackColor = Color.White
    End Sub

    Private Sub txtCity_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCity.GotFocus
        If txtCity.ReadOnly = False Then txtCity.BackColor = Color.White
    End Sub

    Private Sub txtDistrict_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDistrict.GotFocus
        If txtDistrict.ReadOnly = False Then txtDistrict.BackColor = Color.White
    End Sub

    Private Sub mskPIN_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mskPIN.GotFocus
        If mskPIN.ReadOnly = False Then mskPIN.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' cboState turns white on focus with no condition at all.
    ''' </summary>
    Private Sub cboState_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboState.GotFocus
        cboState.BackColor = Color.White
    End Sub

    Private Sub txtSTD1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSTD1.GotFocus
        If txtSTD1.ReadOnly = False Then txtSTD1.BackColor = Color.White
    End Sub

    Private Sub txtAadhaarNo_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAadhaarNo.GotFocus
        If txtAadhaarNo.ReadOnly = False Then txtAadhaarNo.BackColor = Color.White
    End Sub

    Private Sub txtAIN_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAIN.GotFocus
        If txtAIN.ReadOnly = False Then txtAIN.BackColor = Color.White
    End Sub

    Private Sub txtCITAddress_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCITAddress.GotFocus
        If txtCITAddress.ReadOnly = False Then txtCITAddress.BackColor = Color.White
    End Sub

    Private Sub txtCITCity_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCITCity.GotFocus
        If txtCITCity.ReadOnly = False Then txtCITCity.BackColor = Color.White
    End Sub

    Private Sub txtCITPincode_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCITPincode.GotFocus
        If txtCITPincode.ReadOnly = False Then txtCITPincode.BackColor = Color.White
    End Sub

    Private Sub txtEmail1_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEmail1.GotFocus
        If txtEmail1.ReadOnly = False Then txtEmail1.BackColor = Color.White
    End Sub

    Private Sub txtEmail2_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEmail2.GotFocus
        If txtEmail2.ReadOnly = False Then txtEmail2.BackColor = Color.White
    End Sub

    Private Sub txtFAXNo_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFAXNo.GotFocus
        If txtFAXNo.ReadOnly = False Then txtFAXNo.BackColor = Color.White
    End Sub

    Private Sub txtFileNo_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFileNo.GotFocus
        If txtFileNo.ReadOnly = False Then txtFileNo.BackColor = Color.White
    End Sub

    Private Sub txtITEfilingPassword_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtITEfilingPassword.GotFocus
        If txtITEfilingPassword.ReadOnly = False Then txtITEfilingPassword.BackColor = Color.White
    End Sub

    Private Sub txtMobile1_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMobile1.GotFocus
        If txtMobile1.ReadOnly = False Then txtMobile1.BackColor = Color.White
    End Sub

    Private Sub txtMobile2_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMobile2.GotFocus
        If txtMobile2.ReadOnly = False Then txtMobile2.BackColor = Color.White
    End Sub

    Private Sub txtNSDLID_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNSDLID.GotFocus
        If txtNSDLID.ReadOnly = False Then txtNSDLID.BackColor = Color.White
    End Sub

    Private Sub txtNSDLPassword_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNSDLPassword.GotFocus
        If txtNSDLPassword.ReadOnly = False Then txtNSDLPassword.BackColor = Color.White
    End Sub

    Private Sub txtOtherName_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOtherName.GotFocus
        If txtOtherName.ReadOnly = False Then txtOtherName.BackColor = Color.White
    End Sub

    Private Sub txtPAOCode_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPAOCode.GotFocus
        If txtPAOCode.ReadOnly = False Then txtPAOCode.BackColor = Color.White
    End Sub

    Private Sub txtPAORegNo_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPAORegNo.GotFocus
        If txtPAORegNo.ReadOnly = False Then txtPAORegNo.BackColor = Color.White
    End Sub

    Private Sub txtPhone1_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPhone1.GotFocus
        If txtPhone1.ReadOnly = False Then txtPhone1.BackColor = Color.White
    End Sub

    Private Sub txtPhone2_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPhone2.GotFocus
        If txtPhone2.ReadOnly = False Then txtPhone2.BackColor = Color.White
    End Sub

    Private Sub txtPRAltPhone_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPRAltPhone.GotFocus
        If txtPRAltPhone.ReadOnly = False Then txtPRAltPhone.BackColor = Color.White
    End Sub

    Private Sub txtPRAltStd_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPRAltStd.GotFocus
        If txtPRAltStd.ReadOnly = False Then txtPRAltStd.BackColor = Color.White
    End Sub

    Private Sub txtPRArea_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPRArea.GotFocus
        If txtPRArea.ReadOnly = False Then txtPRArea.BackColor = Color.White
    End Sub

    Private Sub txtPRCity_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPRCity.GotFocus
        If txtPRCity.ReadOnly = False Then txtPRCity.BackColor = Color.White
    End Sub

    Private Sub txtPRDesignation_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPRDesignation.GotFocus
        If txtPRDesignation.ReadOnly = False Then txtPRDesignation.BackColor = Color.White
    End Sub

    Private Sub txtPREmail1_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPREmail1.GotFocus
        If txtPREmail1.ReadOnly = False Then txtPREmail1.BackColor = Color.White
    End Sub

    Private Sub txtPREmail2_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPREmail2.GotFocus
        If txtPREmail2.ReadOnly = False Then txtPREmail2.BackColor = Color.White
    End Sub

    Private Sub txtPRFatherName_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPRFatherName.GotFocus
        If txtPRFatherName.ReadOnly = False Then txtPRFatherName.BackColor = Color.White
    End Sub

    Private Sub txtPRFlat_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPRFlat.GotFocus
        If txtPRFlat.ReadOnly = False Then txtPRFlat.BackColor = Color.White
    End Sub

    Private Sub txtPRMobileNo_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPRMobileNo.GotFocus
        If txtPRMobileNo.ReadOnly = False Then txtPRMobileNo.BackColor = Color.White
    End Sub

    Private Sub txtPRNAme_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPRNAme.GotFocus
        If txtPRNAme.ReadOnly = False Then txtPRNAme.BackColor = Color.White
    End Sub

    Private Sub txtPRPAN_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPRPAN.GotFocus
        If txtPRPAN.ReadOnly = False Then txtPRPAN.BackColor = Color.White
    End Sub

    Private Sub txtPRPhone_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPRPhone.GotFocus
        If txtPRPhone.ReadOnly = False Then txtPRPhone.BackColor = Color.White
    End Sub

    Private Sub txtPRPIN_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPRPIN.GotFocus
        If txtPRPIN.ReadOnly = False Then txtPRPIN.BackColor = Color.White
    End Sub

    Private Sub txtPRPremises_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPRPremises.GotFocus
        If txtPRPremises.ReadOnly = False Then txtPRPremises.BackColor = Color.White
    End Sub

    Private Sub txtPRRoad_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPRRoad.GotFocus
        If txtPRRoad.ReadOnly = False Then txtPRRoad.BackColor = Color.White
    End Sub

    Private Sub txtPRStd_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPRStd.GotFocus
        If txtPRStd.ReadOnly = False Then txtPRStd.BackColor = Color.White
    End Sub

    Private Sub txtRemark_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRemark.GotFocus
        If txtRemark.ReadOnly = False Then txtRemark.BackColor = Color.White
    End Sub

    Private Sub txtSearch_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearch.GotFocus
        If txtSearch.ReadOnly = False Then txtSearch.BackColor = Color.White
    End Sub

    Private Sub txtSTD2_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSTD2.GotFocus
        If txtSTD2.ReadOnly = False Then txtSTD2.BackColor = Color.White
    End Sub

    Private Sub txtTAN_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTAN.GotFocus
        If txtTAN.ReadOnly = False Then txtTAN.BackColor = Color.White
    End Sub

    Private Sub txtTANRegNo_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTANRegNo.GotFocus
        If txtTANRegNo.ReadOnly = False Then txtTANRegNo.BackColor = Color.White
    End Sub

    Private Sub txtTDSLoginID_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTDSLoginID.GotFocus
        If txtTDSLoginID.ReadOnly = False Then txtTDSLoginID.BackColor = Color.White
    End Sub

    Private Sub txtTDSPassword_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTDSPassword.GotFocus
        If txtTDSPassword.ReadOnly = False Then txtTDSPassword.BackColor = Color.White
    End Sub

#End Region

#Region "KeyDown"

    ''' <summary>
    ''' Delete sets SelectedIndex to -1, the list's no-selection value, so the category can be
    ''' cleared from the keyboard. Other keys pass through untouched.
    ''' </summary>
    Private Sub cboCategoryMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboCategoryMain.KeyDown
        If e.KeyCode = Keys.Delete Then cboCategoryMain.SelectedIndex = -1
    End Sub

    ''' <summary>
    ''' Same Delete-to-clear rule for the state list.
    ''' </summary>
    Private Sub cboState_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboState.KeyDown
        If e.KeyCode = Keys.Delete Then cboState.SelectedIndex = -1
    End Sub

#End Region

#Region "Leave"

    ''' <summary>
    ''' Leave restores the fixed resting shade (red 242, green 236, blue 255) without checking
    ''' ReadOnly. A read-only box that never turned white therefore still ends up in this shade
    ''' after losing focus. Every Leave handler below uses this same colour, so changing it means
    ''' changing each one.
    ''' </summary>
    Private Sub txtPrefix_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrefix.Leave
        txtPrefix.BackColor = Color.FromArgb(242, 236, 255)
    End Sub

    Private Sub txtFName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFName.Leave
        txtFName.BackColor = Color.FromArgb(242, 236, 255)
    End Sub

    Private Sub txtMName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMName.Leave
        txtMName.BackColor = Color.FromArgb(242, 236, 255)
    End Sub

    Private Sub txtLName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLName.Leave
        txtLName.BackColor = Color.FromArgb(242, 236, 255)
    End Sub

    Private Sub txtFatherName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFatherName.Leave
        txtFatherName.BackColor = Color.FromArgb(242, 236, 255)
    End Sub

    Private Sub txtOfficeName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOfficeName.Leave
        txtOfficeName.BackColor = Color.FromArgb(242, 236, 255)
    End Sub

    Private Sub txtBranchName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBranchName.Leave
        txtBranchName.BackColor = Color.FromArgb(242, 236, 255)
    End Sub

    Private Sub cboCategoryMain_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCategoryMain.Leave
        cboCategoryMain.BackColor = Color.FromArgb(242, 236, 255)
        ' Raising grpAddress to the top of the z-order before focusing txtFlat puts the address
        ' group above any overlapping siblings when its first field becomes active.
        grpAddress.BringToFront()
        ' Focus goes to txtFlat whichever control the user was moving to, so leaving the category
        ' combo always leads into the address fields.
        txtFlat.Focus()
    End Sub

    Private Sub txtFlat_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFlat.Leave
        txtFlat.BackColor = Color.FromArgb(242, 236, 255)
    End Sub

    Private Sub txtPremises_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPremises.Leave
        txtPremises.BackColor = Color.FromArgb(242, 236, 255)
    End Sub

    Private Sub txtRoad_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRoad.Leave
        txtRoad.BackColor = Color.FromArgb(242, 236, 255)
    End Sub

    Private Sub txtArea_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtArea.Leave
        txtArea.BackColor = Color.FromArgb(242, 236, 255)
    End Sub

    Private Sub txtCity_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCity.Leave
        txtCity.BackColor = Color.FromArgb(242, 236, 255)
    End Sub

    Private Sub txtDistrict_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDistrict.Leave
        txtDistrict.BackColor = Color.FromArgb(242, 236, 255)
    End Sub

    Private Sub mskPIN_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles mskPIN.Leave
        mskPIN.BackColor = Color.FromArgb(242, 236, 255)
    End Sub

    Private Sub cboState_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboState.Leave
        cboState.BackColor = Color.FromArgb(242, 236, 255)
        ' Leaving the state combo hands off the same way, to the contacts group and txtSTD1.
        grpContacts.BringToFront()
        txtSTD1.Focus()
    End Sub

    ''' <summary>
    ''' txtSTD1 only restores the shade on Leave and sends focus nowhere, so the chain of forced
    ''' moves ends here.
    ''' </summary>
    Private Sub txtSTD1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSTD1.Leave
        txtSTD1.BackColor = Color.FromArgb(242, 236, 255)
    End Sub

#End Region

#End Region

#Region "SubForm Events..."

#End Region

#Region "Web Events..."

#End Region

#End Region

End Class
