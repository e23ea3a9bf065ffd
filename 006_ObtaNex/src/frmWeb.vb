' Fills tax portal pages in an embedded WebBrowser with data already entered on the application's
' other forms, reacting each time a page finishes loading. Every load runs one handler that picks
' a single branch from the page address, the flags blnLoginPage and blnViewTDSReturn, and the text
' of lblForm or lblChallan. Those flags and labels, the login fields strLoginID and strPassword,
' and the source forms must all be set before the first navigation. Several branches navigate or
' submit, so a flow such as login, account home, then upload form runs as a chain of loads, each
' handled by a later branch. Branches that clear a flag stop the chain from repeating when the
' same page loads again.
Imports System.Data.OleDb
Imports System.IO.StreamWriter
Imports System.Web
Imports System.Security.Cryptography
Imports System.Math

Partial Public Class frmWeb
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles every page load in the embedded browser. The ElseIf chain means only the first
    ''' branch whose flags and URL match runs. A branch placed earlier in the chain takes the load
    ''' away from any later branch that matches the same URL.
    ''' </summary>
    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
        ' A missing form or element, or an out-of-range index, skips only the failing statement.
        ' The remaining fills still run and no error ever reaches the caller. A wrong element id
        ' therefore shows up only as an empty field on the page.
        On Error Resume Next
        ' strBook is one local scratch string that a branch reuses for link addresses, minor head
        ' codes and page text. It is declared afresh on every load, so a challan branch whose
        ' radios are all clear sees it empty rather than holding a value from an earlier page.
        Dim strBook As String = ""
        ' DocumentCompleted is also raised for frames inside a page. In that case e.Url is the
        ' frame's address, while WebBrowser1.Document is still the top-level document, so a frame
        ' load with a matching address runs its branch against the top document. Only an exact
        ' match with this verification address leaves before the chain.
        If e.Url.ToString = "https://www.tdscpc.gov.in/app/ded/panverify.xhtml" Then Exit Sub
        ' Credentials are only filled in. The login form is not submitted from here.
        If blnLoginPage = True And lblForm.Text = "OnlineUpload" And e.Url.ToString.StartsWith("https://portal.incometaxindiaefiling.gov.in/e-Filing/UserLogin/LoginHome.html") Then
            ' DomElement is the page's script object, so userName and password are looked up by
            ' name at run time. A renamed field raises an error that the handler skips, which
            ' leaves the box empty.
            WebBrowser1.Document.Forms("Login").DomElement.userName.value = strLoginID
            ' The Login form is fetched again from Forms rather than kept in a variable, so each
            ' of the two writes succeeds or fails on its own.
            WebBrowser1.Document.Forms("Login").DomElement.password.value = strPassword
        ElseIf (blnLoginPage = True Or blnViewTDSReturn = True) And lblForm.Text = "OnlineUpload" And e.Url.ToString.StartsWith("https://portal.incometaxindiaefiling.gov.in/e-Filing/Services/AuthUpdatePostOfficeDtlsLink.html") Then
            blnActivityProgress = True
            ' SendKeys sends ENTER to whatever window and control has focus at that moment, not
            ' specifically to the browser. blnActivityProgress is raised only for the length of
            ' this call.
            SendKeys.Send("{ENTER}")
            ' SendKeys.Send returns as soon as the keystroke is queued and does not wait for it to
            ' be handled. The flag is therefore lowered, and the click below raised, right after
            ' queuing.
            blnActivityProgress = False
            ' After the keystroke, the click handler of the second contact-details control is
            ' raised directly.
            WebBrowser1.Document.GetElementById("UpdateContactDtls_2").RaiseEvent("onclick")
        ElseIf blnLoginPage = True And lblForm.Text = "OnlineUpload" And e.Url.ToString.StartsWith("https://portal.incometaxindiaefiling.gov.in/e-Filing/Services/SkipAddressUpdate.html") Then
            ' Follows the first anchor whose href starts with the upload link. Clearing
            ' blnLoginPage stops later loads of this page from navigating again. If no such anchor
            ' exists, the flag stays set.
            For i = 0 To WebBrowser1.Document.GetElementsByTagName("a").Count - 1
                ' Count is read once when the loop starts, and the anchor list is fetched again
                ' for each index. The href prefix test is case-sensitive, so the address must
                ' begin with exactly this upload link text.
                strBook = WebBrowser1.Document.GetElementsByTagName("a").Item(i).GetAttribute("href")
                If strBook.StartsWith("https://portal.incometaxindiaefiling.gov.in/e-Filing/Services/UploadTdsLink") Then
                    ' Navigate starts a new load. If that load completes at an address starting
                    ' with UploadTdsLink.html, the upload branch further down takes it, because
                    ' that branch tests only lblForm and the address, not a flag.
                    WebBrowser1.Navigate(strBook)
                    blnLoginPage = False
                    Exit For
                End If
            Next
        ElseIf blnViewTDSReturn = True And lblForm.Text = "OnlineUpload" And e.Url.ToString.StartsWith("https://portal.incometaxindiaefiling.gov.in/e-Filing/Services/SkipAddressUpdate.html") Then
            ' Anchors are scanned in page order, and the first one that matches either of the two
            ' prefixes below decides where the browser goes. When both flags are set, the
            ' blnLoginPage branch above takes this address first, so this branch runs only while
            ' blnLoginPage is False.
            For i = 0 To WebBrowser1.Document.GetElementsByTagName("a").Count - 1
                strBook = WebBrowser1.Document.GetElementsByTagName("a").Item(i).GetAttribute("href")
                If strBook.StartsWith("https://portal.incometaxindiaefiling.gov.in/e-Filing/Services/ViewFiledTdsLink.html") Then
                    ' Following the filed-returns link clears the flag. That page's own branch
                    ' then fills its search form, and this page is not followed again.
                    WebBrowser1.Navigate(strBook)
                    blnViewTDSReturn = False
                    Exit For
                ElseIf strBook.StartsWith("https://portal.incometaxindiaefiling.gov.in/e-Filing/Services/ViewTdsAckPdf.html") Then
                    ' The acknowledgement link is followed without clearing blnViewTDSReturn. A
                    ' later load of the skip page with the flag still set scans and navigates
                    ' again.
                    WebBrowser1.Navigate(strBook)
                    Exit For
                End If
            Next
        ElseIf blnLoginPage = True And lblForm.Text = "OnlineUpload" And e.Url.ToString.StartsWith("https://portal.incometaxindiaefiling.gov.in/e-Filing/MyAccount/MyAccountHome.html") Then
            ' This is the same search as on the skip-address page. The first upload link on the
            ' account home page is followed and blnLoginPage is cleared. If no link is found, the
            ' flag stays set and the next load of this page scans again.
            For i = 0 To WebBrowser1.Document.GetElementsByTagName("a").Count - 1
                strBook = WebBrowser1.Document.GetElementsByTagName("a").Item(i).GetAttribute("href")
                If strBook.StartsWith("https://portal.incometaxindiaefiling.gov.in/e-Filing/Services/UploadTdsLink") Then
                    WebBrowser1.Navigate(strBook)
                    blnLoginPage = False
                    Exit For
                End If
            Next
        ElseIf blnViewTDSReturn = True And lblForm.Text = "OnlineUpload" And e.Url.ToString.StartsWith("https://portal.incometaxindiaefiling.gov.in/e-Filing/UserLogin/LoginHome.html") Then
            ' This branch is reached only when blnLoginPage is False, because with both flags set
            ' the first branch takes the login page. Both branches fill the same two boxes in the
            ' same way.
            WebBrowser1.Document.Forms("Login").DomElement.userName.value = strLoginID
            WebBrowser1.Document.Forms("Login").DomElement.password.value = strPassword
        ElseIf blnViewTDSReturn = True And lblForm.Text = "OnlineUpload" And e.Url.ToString.StartsWith("https://portal.incometaxindiaefiling.gov.in/e-Filing/MyAccount/MyAccountHome.html") Then
            ' As on the skip-address page, the first matching link wins, and only the
            ' filed-returns link clears blnViewTDSReturn. With both flags set, the earlier account
            ' home branch takes this page and looks only for the upload link.
            For i = 0 To WebBrowser1.Document.GetElementsByTagName("a").Count - 1
                strBook = WebBrowser1.Document.GetElementsByTagName("a").Item(i).GetAttribute("href")
                If strBook.StartsWith("https://portal.incometaxindiaefiling.gov.in/e-Filing/Services/ViewFiledTdsLink.html") Then
                    WebBrowser1.Navigate(strBook)
                    blnViewTDSReturn = False
                    Exit For
                ElseIf strBook.StartsWith("https://portal.incometaxindiaefiling.gov.in/e-Filing/Services/ViewTdsAckPdf.html") Then
                    WebBrowser1.Navigate(strBook)
                    Exit For
                End If
            Next
        ElseIf lblForm.Text = "OnlineUpload" And e.Url.ToString.StartsWith("https://portal.incometaxindiaefiling.gov.in/e-Filing/Services/UploadTdsLink.html") Then
            ' Only FVU 9.5 selects option 1. Any other version text leaves the page's default
            ' choice.
            Select Case frmOnlineUpload.txtFVUVersion.Text
                ' The case value is built by joining "FVU " and "9.5" into "FVU 9.5". The text box
                ' must equal that exactly.
                Case "FVU " & "9.5".ToString
                    ' The Integer 1 is converted to the text "1" for SetAttribute. Setting
                    ' selectedIndex this way does not raise the select's change event, so page
                    ' script tied to that event does not run.
                    WebBrowser1.Document.GetElementById("UploadTdsParamValidate_stmtParamater_fvuVersion").SetAttribute("selectedIndex", 1)
            End Select
            ' Hyphens are removed from the year text: "2023-24" becomes "202324".
            WebBrowser1.Document.GetElementById("UploadTdsParamValidate_stmtParamater_finYr").SetAttribute("value", Replace(frmOnlineUpload.cboFY.Text, "-", ""))
            ' Form name and quarter are shifted by one, so combo item 0 selects page option 1. The
            ' page list must keep the combo's order.
            WebBrowser1.Document.GetElementById("UploadTdsParamValidate_stmtParamater_formName").SetAttribute("selectedIndex", frmOnlineUpload.cboFormName.SelectedIndex + 1)
            ' With no quarter chosen, SelectedIndex is -1, and -1 + 1 selects page option 0. The
            ' form name line above behaves the same way.
            WebBrowser1.Document.GetElementById("UploadTdsParamValidate_stmtParamater_period").SetAttribute("selectedIndex", frmOnlineUpload.cboQuarter.SelectedIndex + 1)
            ' A correction upload selects option 2 and blanks both earlier receipt-number fields.
            ' Every other return type selects option 1.
            If frmOnlineUpload.cboReturnType.Text = "Correction" Then
                ' Index 2 is chosen only when the return type text is exactly "Correction".
                WebBrowser1.Document.GetElementById("uploadType").SetAttribute("selectedIndex", 2)
                WebBrowser1.Document.GetElementById("stmtParamater.originalRrrNum").SetAttribute("value", "")
                WebBrowser1.Document.GetElementById("stmtParamater.previousRrrNum").SetAttribute("value", "")
            Else
                ' Any other text, including an empty combo, lands here.
                WebBrowser1.Document.GetElementById("uploadType").SetAttribute("selectedIndex", 1)
            End If

        ElseIf lblForm.Text = "OnlineUpload" And e.Url.ToString.StartsWith("https://portal.incometaxindiaefiling.gov.in/e-Filing/Services/ViewFiledTdsLink.html") Then
            ' The year index here is not shifted, unlike form name and quarter. The page's year
            ' list must therefore line up with cboFY item for item.
            WebBrowser1.Document.GetElementById("ViewFiledTds_searchCriteria_finYr").SetAttribute("selectedIndex", frmOnlineUpload.cboFY.SelectedIndex)
            ' An unselected form name or quarter gives -1 + 1 = 0. An unselected year on the line
            ' above passes -1 unchanged.
            WebBrowser1.Document.GetElementById("ViewFiledTds_searchCriteria_formName").SetAttribute("selectedIndex", frmOnlineUpload.cboFormName.SelectedIndex + 1)
            WebBrowser1.Document.GetElementById("ViewFiledTds_searchCriteria_period").SetAttribute("selectedIndex", frmOnlineUpload.cboQuarter.SelectedIndex + 1)
            ' In this search the upload type is always set to option 1, whatever cboReturnType
            ' holds.
            WebBrowser1.Document.GetElementById("ViewFiledTds_searchCriteria_uploadType").SetAttribute("selectedIndex", 1)
        ElseIf blnLoginPage = True And lblForm.Text = "15H" And e.Url.ToString.StartsWith("https://portal.incometaxindiaefiling.gov.in/e-Filing/UserLogin/LoginHome.html") Then
            ' The 15H and 15G branches differ from the OnlineUpload ones in lblForm and in the
            ' link they look for. They therefore never compete with the OnlineUpload branches for
            ' the same load.
            WebBrowser1.Document.Forms("Login").DomElement.userName.value = strLoginID
            WebBrowser1.Document.Forms("Login").DomElement.password.value = strPassword

        ElseIf blnLoginPage = True And lblForm.Text = "15H" And e.Url.ToString.StartsWith("https://portal.incometaxindiaefiling.gov.in/e-Filing/MyAccount/MyAccountHome.html") Then
            ' The first link that starts with the 15G/15H submission address is followed and
            ' blnLoginPage is cleared. The submission page branches below need no flag.
            For i = 0 To WebBrowser1.Document.GetElementsByTagName("a").Count - 1
                strBook = WebBrowser1.Document.GetElementsByTagName("a").Item(i).GetAttribute("href")
                If strBook.StartsWith("https://portal.incometaxindiaefiling.gov.in/e-Filing/MyServices/SubmitForm15GHLink.html") Then
                    WebBrowser1.Navigate(strBook)
                    blnLoginPage = False
                    Exit For
                End If
            Next
        ElseIf blnLoginPage = True And lblForm.Text = "15G" And e.Url.ToString.StartsWith("https://portal.incometaxindiaefiling.gov.in/e-Filing/UserLogin/LoginHome.html") = True Then
            ' This is the same credential fill as for 15H, keyed on lblForm "15G".
            WebBrowser1.Document.Forms("Login").DomElement.userName.value = strLoginID
            WebBrowser1.Document.Forms("Login").DomElement.password.value = strPassword
        ElseIf blnLoginPage = True And lblForm.Text = "15G" And e.Url.ToString.StartsWith("https://portal.incometaxindiaefiling.gov.in/e-Filing/MyAccount/MyAccountHome.html") = True Then
            ' The 15G and 15H flows follow the same submission link. lblForm alone decides which
            ' of the two submission branches fills the page that loads next.
            For i = 0 To WebBrowser1.Document.GetElementsByTagName("a").Count - 1
                strBook = WebBrowser1.Document.GetElementsByTagName("a").Item(i).GetAttribute("href")
                If strBook.StartsWith("https://portal.incometaxindiaefiling.gov.in/e-Filing/MyServices/SubmitForm15GHLink.html") Then
                    WebBrowser1.Navigate(strBook)
                    blnLoginPage = False
                    Exit For
                End If
            Next
        ElseIf lblForm.Text = "15H" And e.Url.ToString.StartsWith("https://portal.incometaxindiaefiling.gov.in/e-Filing/MyServices/SubmitForm15GHLink.html") Then
            ' Option 2 of the form list is 15H. The 15G branch below uses option 1.
            WebBrowser1.Document.GetElementById("SubmitForm15GHValidate_stmtParamater_formName").SetAttribute("selectedIndex", 2)
            ' Later years map to lower indexes. Only these four years are mapped, and any other
            ' lblFY text leaves the page's default year.
            Select Case frmForm15HSupplement.lblFY.Text
                ' The year table is written out again in the 15G branch, so a new year must be
                ' added in both places. For example, "2017-2018" selects index 2.
                Case "2015-2016"
                    WebBrowser1.Document.GetElementById("SubmitForm15GHValidate_stmtParamater_financialYear").SetAttribute("selectedIndex", 4)
                Case "2016-2017"
                    WebBrowser1.Document.GetElementById("SubmitForm15GHValidate_stmtParamater_financialYear").SetAttribute("selectedIndex", 3)
                Case "2017-2018"
                    WebBrowser1.Document.GetElementById("SubmitForm15GHValidate_stmtParamater_financialYear").SetAttribute("selectedIndex", 2)
                Case "2018-2019"
                    WebBrowser1.Document.GetElementById("SubmitForm15GHValidate_stmtParamater_financialYear").SetAttribute("selectedIndex", 1)
            End Select
            ' Quarter is shifted by one, so combo item 0 selects page option 1.
            WebBrowser1.Document.GetElementById("SubmitForm15GHValidate_stmtParamater_quarter").SetAttribute("selectedIndex", frmForm15HSupplement.cboQuarter.SelectedIndex + 1)
            ' For 15H the upload type is always option 1.
            WebBrowser1.Document.GetElementById("uploadType").SetAttribute("selectedIndex", 1)
        ElseIf lblForm.Text = "15G" And e.Url.ToString.StartsWith("https://portal.incometaxindiaefiling.gov.in/e-Filing/MyServices/SubmitForm15GHLink.html") Then
            ' Year and quarter for this form come from frmForm15GSupplement rather than the 15H
            ' form.
            WebBrowser1.Document.GetElementById("SubmitForm15GHValidate_stmtParamater_formName").SetAttribute("selectedIndex", 1)
            ' This uses the same four years and indexes as the 15H branch above.
            Select Case frmForm15GSupplement.lblFY.Text
                Case "2015-2016"
                    WebBrowser1.Document.GetElementById("SubmitForm15GHValidate_stmtParamater_financialYear").SetAttribute("selectedIndex", 4)
                Case "2016-2017"
                    WebBrowser1.Document.GetElementById("SubmitForm15GHValidate_stmtParamater_financialYear").SetAttribute("selectedIndex", 3)
                Case "2017-2018"
                    WebBrowser1.Document.GetElementById("SubmitForm15GHValidate_stmtParamater_financialYear").SetAttribute("selectedIndex", 2)
                Case "2018-2019"
                    WebBrowser1.Document.GetElementById("SubmitForm15GHValidate_stmtParamater_financialYear").SetAttribute("selectedIndex", 1)
            End Select
            ' An unselected quarter gives -1 + 1 = 0.
            WebBrowser1.Document.GetElementById("SubmitForm15GHValidate_stmtParamater_quarter").SetAttribute("selectedIndex", frmForm15GSupplement.cboQuarter.SelectedIndex + 1)
            WebBrowser1.Document.GetElementById("uploadType").SetAttribute("selectedIndex", 1)
        ElseIf lblChallan.Text = "15CB" And e.Url.ToString.StartsWith("https://portal.incometaxindiaefiling.gov.in/e-Filing/UserLogin/LoginHome.html") Then
            ' This login branch tests no flag. It fills the boxes on every load of the login page
            ' while lblChallan is "15CB", unless an earlier lblForm branch has already matched.
            WebBrowser1.Document.Forms("Login").DomElement.userName.value = strLoginID
            WebBrowser1.Document.Forms("Login").DomElement.password.value = strPassword

        ElseIf lblChallan.Text = "15CB" And e.Url.ToString.StartsWith("https://portal.incometaxindiaefiling.gov.in/e-Filing/MyAccount/UploadFormsHome.html?ID=") Then
            ' InnerText on these inputs sets the value the page submits.
            WebBrowser1.Document.GetElementById("UploadForms_formDetailsBean_panNumber").InnerText = frmForm15CBNew.txtPANTAN.Text
            ' Only the prefix up to "?ID=" is compared, so any ID value in the address matches
            ' this branch.
            WebBrowser1.Document.GetElementById("UploadForms_formDetailsBean_caPanNumber").InnerText = frmForm15CBNew.txtCAPAN.Text
            ' onchange is raised after the selection so the page's own handler runs as if the user
            ' had picked it.
            WebBrowser1.Document.GetElementById("filingType").SetAttribute("selectedIndex", "1")
            WebBrowser1.Document.GetElementById("filingType").RaiseEvent("onchange")

        ElseIf e.Url.ToString = "https://portal.incometaxindiaefiling.gov.in/e-Filing/Registration/RegistrationHome.html" Then
            ' Ticks only the userType input whose value is 101, then submits at once without
            ' waiting for another load.
            Dim myInput As HtmlElementCollection = WebBrowser1.Document.GetElementsByTagName("input")
            ' The value is compared with the number 101, so VB converts the attribute text to a
            ' number. "101" matches, while a non-numeric value raises an error that is skipped,
            ' and the loop moves on to the next input.
            For Each inp As HtmlElement In myInput
                If inp.GetAttribute("name") = "userType" And inp.GetAttribute("value") = 101 Then inp.SetAttribute("checked", "true")
            Next
            ' Submitting starts the next load, which the RegistrationControl branch below fills.
            WebBrowser1.Document.Forms("RegistrationControl").InvokeMember("submit")

        ElseIf e.Url.ToString = "https://portal.incometaxindiaefiling.gov.in/e-Filing/Registration/RegistrationControl.html" Then
            ' TAN and assessee name are filled and the form submitted straight away. The next page
            ' is handled by the branch below.
            WebBrowser1.Document.All.Item("userProfile.userId").SetAttribute("Value", frmAssesseeIndex.txtTAN.Text)
            ' strAssesseeName is a field set elsewhere. The same value is written again as the PAN
            ' organisation name on the next page.
            WebBrowser1.Document.All.Item("userProfile.orgName").SetAttribute("Value", strAssesseeName)
            ' Submitting the RegTdsHome form loads the validation page handled by the next branch.
            WebBrowser1.Document.Forms("RegTdsHome").InvokeMember("submit")

        ElseIf e.Url.ToString = "https://portal.incometaxindiaefiling.gov.in/e-Filing/Registration/RegistrationTDSValidation.html" Then
            On Error Resume Next
            ' All.Item looks the element up by name or id across the whole document rather than
            ' within one form.
            WebBrowser1.Document.All.Item("userProfile.contactPanNo").SetAttribute("Value", frmAssesseeIndex.txtPRPAN.Text)
            WebBrowser1.Document.All.Item("userProfile.contactDesignation").SetAttribute("Value", frmAssesseeIndex.txtPRDesignation.Text)
            Dim strCPName() As String
            ' Splits on single spaces. Exactly three parts fill first, middle and surname.
            ' Otherwise the first part is the first name and the second the surname, and anything
            ' further is dropped: "Alpha Beta Gamma Delta" gives Alpha and Beta. A one-word name
            ' leaves the surname unset, because index 1 does not exist and that error is skipped.
            strCPName = Split(frmAssesseeIndex.txtPRNAme.Text, " ")
            ' Two spaces in a row produce an empty part. "Alpha  Beta" splits into Alpha, empty
            ' and Beta, which gives first name Alpha, an empty middle name and surname Beta. Empty
            ' text splits into a single empty part, so the surname write fails and the first name
            ' is written empty.
            If strCPName.Length = 3 Then
                WebBrowser1.Document.All.Item("userProfile.userPersonalDetails.surName").SetAttribute("Value", strCPName(2))
                WebBrowser1.Document.All.Item("userProfile.userPersonalDetails.middleName").SetAttribute("Value", strCPName(1))
                WebBrowser1.Document.All.Item("userProfile.userPersonalDetails.firstName").SetAttribute("Value", strCPName(0))
            Else
                ' The surname is written first. For a one-part name the failing index stops only
                ' this statement, and the middle and first names are still written.
                WebBrowser1.Document.All.Item("userProfile.userPersonalDetails.surName").SetAttribute("Value", strCPName(1))
                WebBrowser1.Document.All.Item("userProfile.userPersonalDetails.middleName").SetAttribute("Value", "")
                WebBrowser1.Document.All.Item("userProfile.userPersonalDetails.firstName").SetAttribute("Value", strCPName(0))
            End If
            If IsDate(frmAssesseeIndex.mskPRDOB.Text) = True Then
                ' The date is parsed with IsDate and CDate under the current culture and written
                ' back as dd/MM/yyyy. Text that does not parse blanks the field.
                WebBrowser1.Document.All.Item("userProfile.userPersonalDetails.dateOfBirth").SetAttribute("Value", CDate(frmAssesseeIndex.mskPRDOB.Text).ToString("dd/MM/yyyy"))
            Else
                WebBrowser1.Document.All.Item("userProfile.userPersonalDetails.dateOfBirth").SetAttribute("Value", "")
            End If
            ' Mobile numbers and email addresses are copied as typed, with no format check here.
            WebBrowser1.Document.All.Item("userProfile.userContactDetails.mobileNumber").SetAttribute("Value", frmAssesseeIndex.txtMobile1.Text)
            WebBrowser1.Document.All.Item("userProfile.userContactDetails.altMobileNumber").SetAttribute("Value", frmAssesseeIndex.txtMobile2.Text)
            WebBrowser1.Document.All.Item("userProfile.userContactDetails.emailId").SetAttribute("Value", frmAssesseeIndex.txtEmail1.Text)
            WebBrowser1.Document.All.Item("userProfile.userContactDetails.altEmailId").SetAttribute("Value", frmAssesseeIndex.txtEmail2.Text)
            ' With no PAN entered, availability is N and the organisation PAN and name fields are
            ' not touched.
            If frmAssesseeIndex.txtPAN.Text = "" Then
                WebBrowser1.Document.All.Item("userProfile.panAvailability").SetAttribute("Value", "N")
            Else
                WebBrowser1.Document.All.Item("userProfile.panAvailability").SetAttribute("Value", "Y")
                ' The organisation PAN and its name are written only on this Y path.
                WebBrowser1.Document.All.Item("userProfile.orgPan").SetAttribute("Value", frmAssesseeIndex.txtPAN.Text)
                WebBrowser1.Document.All.Item("userProfile.panOrgName").SetAttribute("Value", strAssesseeName)
            End If
            ' Val drops leading zeros and non-digits: "022" becomes 22. The fax STD code on the
            ' next lines reuses txtSTD1.
            WebBrowser1.Document.All.Item("userProfile.userContactDetails.stdCode").SetAttribute("Value", Val(frmAssesseeIndex.txtSTD1.Text))
            ' The phone and fax numbers are copied as text, unlike the STD codes, so their leading
            ' zeros stay.
            WebBrowser1.Document.All.Item("userProfile.userContactDetails.phoneNumber").SetAttribute("Value", frmAssesseeIndex.txtPhone1.Text)
            WebBrowser1.Document.All.Item("userProfile.userContactDetails.faxStdCode").SetAttribute("Value", Val(frmAssesseeIndex.txtSTD1.Text))
            WebBrowser1.Document.All.Item("userProfile.userContactDetails.faxNumber").SetAttribute("Value", frmAssesseeIndex.txtFAXNo.Text)
            ' The address lines are copied as typed from the assessee form.
            WebBrowser1.Document.All.Item("userAddressDtls.userAddress.doorNumber").SetAttribute("Value", frmAssesseeIndex.txtFlat.Text)
            WebBrowser1.Document.All.Item("userAddressDtls.userAddress.streetName").SetAttribute("Value", frmAssesseeIndex.txtRoad.Text)
            WebBrowser1.Document.All.Item("userAddressDtls.userAddress.locality").SetAttribute("Value", frmAssesseeIndex.txtArea.Text)
            WebBrowser1.Document.All.Item("userAddressDtls.userAddress.city").SetAttribute("Value", frmAssesseeIndex.txtCity.Text)
            WebBrowser1.Document.All.Item("userAddressDtls.userAddress.pinCode").SetAttribute("Value", frmAssesseeIndex.mskPIN.Text)
            ' The country is a fixed value and is not read from any form.
            WebBrowser1.Document.All.Item("userAddressDtls.userAddress.country").SetAttribute("Value", "91")
            ' The state is converted with StateNameToCode before it is written.
            WebBrowser1.Document.All.Item("userAddressDtls.userAddress.state").SetAttribute("Value", StateNameToCode(frmAssesseeIndex.cboState.Text))
        ElseIf e.Url.ToString = "https://portal.incometaxindiaefiling.gov.in/e-Filing/Services/KnowYourTanLink.html" Then
            ' The click runs the page's handler for this search option before the TAN is filled
            ' in.
            WebBrowser1.Document.GetElementById("searchCriteria.searchOption").SetAttribute("Value", True)
            WebBrowser1.Document.GetElementById("searchCriteria.searchOption").InvokeMember("click")
            ' The TAN is written last, after the click handler has run, so any value that handler
            ' puts in this box is replaced.
            WebBrowser1.Document.GetElementById("searchCriteria.tan").SetAttribute("Value", frmAssesseeIndex.txtTAN.Text)
        ElseIf e.Url.ToString = "https://portal.incometaxindiaefiling.gov.in/e-Filing/Services/KnowYourPanLink.html" Then
            ' The date of birth is written exactly as it appears in the mask. It is not
            ' re-formatted as in the registration branch.
            WebBrowser1.Document.GetElementById("dateOfBirth").SetAttribute("Value", frmAssesseeIndex.mskDOB.Text)
            ' The name parts come from three separate boxes, so no splitting is needed here.
            WebBrowser1.Document.GetElementById("userNameDetails.surName").SetAttribute("Value", frmAssesseeIndex.txtLName.Text)
            WebBrowser1.Document.GetElementById("userNameDetails.middleName").SetAttribute("Value", frmAssesseeIndex.txtMName.Text)
            WebBrowser1.Document.GetElementById("userNameDetails.firstName").SetAttribute("Value", frmAssesseeIndex.txtFName.Text)
        ElseIf e.Url.ToString = "https://portal.incometaxindiaefiling.gov.in/e-Filing/Services/KnowYourJurisdictionLink.html" Then
            ' This page is left exactly as loaded.
            Exit Sub
        ElseIf e.Url.ToString = "https://tin.tin.nsdl.com/pan2/servlet/NewPanApp" Then
            ' Individual status comes only from chkIndividual. It decides which title, name, sex,
            ' father, residence and communication fields are filled.
            Dim blnIndividual As Boolean
            If frmForm49A.chkIndividual.Checked = True Then
                blnIndividual = True
            Else
                blnIndividual = False
            End If
            ' The ward text is taken from the assessee form, not from frmForm49A, and is then
            ' clicked.
            WebBrowser1.Document.GetElementById("PAN_WRD_CRCL").SetAttribute("Value", frmAssesseeIndex.cboWard.Text)
            ' A click follows each value so that handlers attached to the field run.
            WebBrowser1.Document.GetElementById("PAN_WRD_CRCL").InvokeMember("click")
            ' The commissioner field is always blanked.
            WebBrowser1.Document.GetElementById("PAN_COMSNR").SetAttribute("Value", "")
            ' Area code, AO type, range code and AO number are copied from frmForm49A as typed.
            WebBrowser1.Document.GetElementById("PAN_AREA_CD").SetAttribute("Value", frmForm49A.txtAreaCode.Text)
            WebBrowser1.Document.GetElementById("PAN_AO_TYP").SetAttribute("Value", frmForm49A.txtAOType.Text)
            WebBrowser1.Document.GetElementById("PAN_RNG_CD").SetAttribute("Value", frmForm49A.txtRangeCode.Text)
            WebBrowser1.Document.GetElementById("PAN_AO_NUM").SetAttribute("Value", frmForm49A.txtAONo.Text)
            ' A title is set only for individuals. With no prefix box checked, no title is chosen.
            If blnIndividual = True Then
                If frmForm49A.chkPrefix1.Checked = True Then
                    ' The prefix boxes are tested in order, so when more than one is checked the
                    ' first one wins.
                    WebBrowser1.Document.GetElementById("PAN_MN_TITL").SetAttribute("Value", "1") 'L: SHRI 
                    WebBrowser1.Document.GetElementById("PAN_MN_TITL").InvokeMember("click")
                ElseIf frmForm49A.chkPrefix2.Checked = True Then
                    WebBrowser1.Document.GetElementById("PAN_MN_TITL").SetAttribute("Value", "2") 'L: SMT 
                    WebBrowser1.Document.GetElementById("PAN_MN_TITL").InvokeMember("click")
                ElseIf frmForm49A.chkPrefix3.Checked = True Then
                    WebBrowser1.Document.GetElementById("PAN_MN_TITL").SetAttribute("Value", "3") 'L: KUMARI 
                    WebBrowser1.Document.GetElementById("PAN_MN_TITL").InvokeMember("click")
                End If
            End If

            If blnIndividual = True Then
                ' Individuals get each name part in its own field, plus the abbreviation as the
                ' card name.
                WebBrowser1.Document.GetElementById("PAN_LST_MN_NM").SetAttribute("Value", frmForm49A.txtLastName.Text)
                WebBrowser1.Document.GetElementById("PAN_FST_MN_NM").SetAttribute("Value", frmForm49A.txtFirstName.Text)
                WebBrowser1.Document.GetElementById("PAN_MDL_MN_NM").SetAttribute("Value", frmForm49A.txtMiddleName.Text)
                WebBrowser1.Document.GetElementById("PAN_CRD_MN_NM").SetAttribute("Value", frmForm49A.txtAbbreviation.Text)
            Else
                ' Non-individual names are written as one run-together string, for example "ABC" &
                ' "Traders" & "" gives "ABCTraders".
                WebBrowser1.Document.GetElementById("PAN_LST_MN_NM").SetAttribute("Value", frmForm49A.txtLastName.Text & frmForm49A.txtFirstName.Text & frmForm49A.txtMiddleName.Text)
            End If
            ' The alternate-name flag is Y or N. Only for individuals are the alternate title and
            ' name parts filled separately.
            If frmForm49A.chkOtherNameYes.Checked = True Then
                ' For Y the flag is written without a click. Only the N path below clicks the flag
                ' afterwards.
                WebBrowser1.Document.GetElementById("PAN_ANTH_NM_FLG").SetAttribute("Value", "Y")
                If blnIndividual = True Then
                    If frmForm49A.chkOtherPrefix1.Checked = True Then
                        ' As with the main title, the first checked alternate prefix box wins.
                        WebBrowser1.Document.GetElementById("PAN_AL_TITLE").SetAttribute("Value", "1") 'SHRI
                        WebBrowser1.Document.GetElementById("PAN_AL_TITLE").InvokeMember("click")
                    ElseIf frmForm49A.chkOtherPrefix2.Checked = True Then
                        WebBrowser1.Document.GetElementById("PAN_AL_TITLE").SetAttribute("Value", "2") 'SMT
                        WebBrowser1.Document.GetElementById("PAN_AL_TITLE").InvokeMember("click")
                    ElseIf frmForm49A.chkOtherPrefix3.Checked = True Then
                        WebBrowser1.Document.GetElementById("PAN_AL_TITLE").SetAttribute("Value", "3") 'KUMAR
                        WebBrowser1.Document.GetElementById("PAN_AL_TITLE").InvokeMember("click")
                    ElseIf frmForm49A.chkOtherPrefix4.Checked = True Then
                        WebBrowser1.Document.GetElementById("PAN_AL_TITLE").SetAttribute("Value", "4") 'KUMARI
                        WebBrowser1.Document.GetElementById("PAN_AL_TITLE").InvokeMember("click")
                    End If
                    ' The alternate name parts are written whether or not an alternate title box
                    ' is checked.
                    WebBrowser1.Document.GetElementById("PAN_LST_AL_NM").SetAttribute("Value", frmForm49A.txtOthLastName.Text)
                    WebBrowser1.Document.GetElementById("PAN_FST_AL_NM").SetAttribute("Value", frmForm49A.txtOthFirstName.Text)
                    WebBrowser1.Document.GetElementById("PAN_MDL_AL_NM").SetAttribute("Value", frmForm49A.txtOthMiddleName.Text)
                Else
                    ' For non-individuals the alternate name parts are run together into the
                    ' last-name field.
                    WebBrowser1.Document.GetElementById("PAN_LST_AL_NM").SetAttribute("Value", frmForm49A.txtOthLastName.Text & frmForm49A.txtOthFirstName.Text & frmForm49A.txtOthMiddleName.Text)
                End If
            Else
                WebBrowser1.Document.GetElementById("PAN_ANTH_NM_FLG").SetAttribute("Value", "N")
                WebBrowser1.Document.GetElementById("PAN_ANTH_NM_FLG").InvokeMember("click")
            End If
            If blnIndividual = True Then
                If frmForm49A.chkSexMale.Checked = True Then
                    ' If neither sex box is checked, no sex value is written.
                    WebBrowser1.Document.GetElementById("PAN_SEX").SetAttribute("Value", "M") 'M
                    WebBrowser1.Document.GetElementById("PAN_SEX").InvokeMember("click")
                ElseIf frmForm49A.chkSexFemale.Checked = True Then
                    WebBrowser1.Document.GetElementById("PAN_SEX").SetAttribute("Value", "F")
                    WebBrowser1.Document.GetElementById("PAN_SEX").InvokeMember("click")
                End If
            End If
            ' Assumes the mask text is laid out dd/MM/yyyy: "05/08/1990" gives 05, 08 and 1990
            ' from positions 1-2, 4-5 and the last four.
            WebBrowser1.Document.GetElementById("PAN_DT_BRTH_DD").SetAttribute("Value", Microsoft.VisualBasic.Left(frmForm49A.mskDOB.Text, 2))
            ' The date fields are filled for every applicant, individual or not.
            WebBrowser1.Document.GetElementById("PAN_DT_BRTH_MM").SetAttribute("Value", Mid(frmForm49A.mskDOB.Text, 4, 2))
            WebBrowser1.Document.GetElementById("PAN_DT_BRTH_YYYY").SetAttribute("Value", Microsoft.VisualBasic.Right(frmForm49A.mskDOB.Text, 4))
            If blnIndividual = True Then
                ' The father's name and the residential address are filled only for individuals.
                WebBrowser1.Document.GetElementById("PAN_LST_FTHR_NM").SetAttribute("Value", frmForm49A.txtFatherLastName.Text)
                WebBrowser1.Document.GetElementById("PAN_FST_FTHR_NM").SetAttribute("Value", frmForm49A.txtFatherFirstName.Text)
                WebBrowser1.Document.GetElementById("PAN_MDL_FTHR_NM").SetAttribute("Value", frmForm49A.txtFatherMiddleName.Text)
                WebBrowser1.Document.GetElementById("PAN_R_ADDR1").SetAttribute("Value", frmForm49A.txtResFlat.Text)
                WebBrowser1.Document.GetElementById("PAN_R_ADDR2").SetAttribute("Value", frmForm49A.txtResPremises.Text)
                WebBrowser1.Document.GetElementById("PAN_R_ADDR3").SetAttribute("Value", frmForm49A.txtResPO.Text)
                WebBrowser1.Document.GetElementById("PAN_R_ADDR4").SetAttribute("Value", frmForm49A.txtResTaluka.Text)
                WebBrowser1.Document.GetElementById("PAN_R_ADDR5").SetAttribute("Value", frmForm49A.txtResDist.Text)
                WebBrowser1.Document.GetElementById("PAN_R_STATE").SetAttribute("Value", frmForm49A.txtResState.Text)
                WebBrowser1.Document.GetElementById("PAN_R_PIN").SetAttribute("Value", frmForm49A.txtResPIN.Text)
                WebBrowser1.Document.GetElementById("PAN_R_COUNTRY").SetAttribute("Value", "India")
                ' The ZIP field receives the same PIN as the residential PIN field.
                WebBrowser1.Document.GetElementById("PAN_R_ZIP").SetAttribute("Value", frmForm49A.txtResPIN.Text)
            End If
            ' The office name and office address are filled for every applicant.
            WebBrowser1.Document.GetElementById("PAN_OFF_NM").SetAttribute("Value", frmForm49A.txtOfficeName.Text)
            WebBrowser1.Document.GetElementById("PAN_O_ADDR1").SetAttribute("Value", frmForm49A.txtOffFlat.Text)
            WebBrowser1.Document.GetElementById("PAN_O_ADDR2").SetAttribute("Value", frmForm49A.txtOffPremises.Text)
            WebBrowser1.Document.GetElementById("PAN_O_ADDR3").SetAttribute("Value", frmForm49A.txtOffPO.Text)
            WebBrowser1.Document.GetElementById("PAN_O_ADDR4").SetAttribute("Value", frmForm49A.txtOffTaluka.Text)
            WebBrowser1.Document.GetElementById("PAN_O_ADDR5").SetAttribute("Value", frmForm49A.txtOffDist.Text)
            ' The office state goes through EncodeState, while the residential state above is
            ' written as typed.
            WebBrowser1.Document.GetElementById("PAN_O_STATE").SetAttribute("Value", EncodeState(frmForm49A.txtOffState.Text))
            ' The office PIN, country code, STD code, phone and email are copied as typed.
            WebBrowser1.Document.GetElementById("PAN_O_PIN").SetAttribute("Value", frmForm49A.txtOffPIN.Text)
            WebBrowser1.Document.GetElementById("PAN_O_COUNTRY").SetAttribute("Value", frmForm49A.txtCountryCode.Text)
            WebBrowser1.Document.GetElementById("PAN_TEL_STD").SetAttribute("Value", frmForm49A.txtSTDCode.Text)
            WebBrowser1.Document.GetElementById("PAN_TEL_NUM").SetAttribute("Value", frmForm49A.txtPhone.Text)
            WebBrowser1.Document.GetElementById("PAN_EMAIL").SetAttribute("Value", frmForm49A.txtEmail.Text)
            ' The communication address flag is R when optCommAddr1 is checked and O otherwise. It
            ' is set only for individuals.
            If blnIndividual = True Then
                If frmForm49A.optCommAddr1.Checked = True Then
                    WebBrowser1.Document.GetElementById("PAN_CMNC_ADDR_FLG").SetAttribute("Value", "R")
                    WebBrowser1.Document.GetElementById("PAN_CMNC_ADDR_FLG").InvokeMember("click")
                Else
                    WebBrowser1.Document.GetElementById("PAN_CMNC_ADDR_FLG").SetAttribute("Value", "O")
                    WebBrowser1.Document.GetElementById("PAN_CMNC_ADDR_FLG").InvokeMember("click")
                End If
            End If
            ' The Aadhaar number is written for every applicant, even when the box is empty.
            WebBrowser1.Document.GetElementById("PAN_AADHAR_NUM").SetAttribute("Value", frmForm49A.txtAdharCardNumber.Text)
            ' Several checks below write the other-source code in turn, and each later one
            ' overwrites the one before. The pair and triple checks must stay after the single
            ' ones. House plus capital gain writes B, then A, then D. All three end on G. Salary
            ' only ticks its own box and never sets a code.
            If frmForm49A.chkSalary.Checked = True Then
                ' Salary writes Y with a click. The business, house, other-source and capital-gain
                ' checks write O instead.
                WebBrowser1.Document.GetElementById("PAN_PT_13A").SetAttribute("Value", "Y")
                WebBrowser1.Document.GetElementById("PAN_PT_13A").InvokeMember("click")
            End If
            If frmForm49A.chkBusiness.Checked = True Then
                ' The click runs while the value is O, so the page handler sees O before the
                ' business code replaces it.
                WebBrowser1.Document.GetElementById("PAN_PT_13B").SetAttribute("Value", "O")
                WebBrowser1.Document.GetElementById("PAN_PT_13B").InvokeMember("click")
                ' After the click, the same element's value is replaced by the business code.
                WebBrowser1.Document.GetElementById("PAN_PT_13B").SetAttribute("Value", frmForm49A.cboBussCode.Text)
            End If
            If frmForm49A.chkHouse.Checked = True Then
                ' Each of the house, other-source and capital-gain checks writes O to the same
                ' element, PAN_PT_13C, and clicks it. Only the code in PAN_ANTH_SRC_INCM_CD
                ' differs between them.
                WebBrowser1.Document.GetElementById("PAN_PT_13C").SetAttribute("Value", "O")
                WebBrowser1.Document.GetElementById("PAN_PT_13C").InvokeMember("click")
                WebBrowser1.Document.GetElementById("PAN_ANTH_SRC_INCM_CD").SetAttribute("Value", "B")
            End If
            ' On its own this box gives C. Together with house the code goes B, then C, then E at
            ' the pair check below.
            If frmForm49A.chkOtherSource.Checked = True Then
                WebBrowser1.Document.GetElementById("PAN_PT_13C").SetAttribute("Value", "O")
                WebBrowser1.Document.GetElementById("PAN_PT_13C").InvokeMember("click")
                WebBrowser1.Document.GetElementById("PAN_ANTH_SRC_INCM_CD").SetAttribute("Value", "C")
            End If
            ' On its own this box gives A. Together with other source the code goes C, then A,
            ' then F at the pair check below.
            If frmForm49A.chkCapitalGain.Checked = True Then
                WebBrowser1.Document.GetElementById("PAN_PT_13C").SetAttribute("Value", "O")
                WebBrowser1.Document.GetElementById("PAN_PT_13C").InvokeMember("click")
                WebBrowser1.Document.GetElementById("PAN_ANTH_SRC_INCM_CD").SetAttribute("Value", "A")
            End If
            If frmForm49A.chkHouse.Checked = True And frmForm49A.chkCapitalGain.Checked = True Then
                WebBrowser1.Document.GetElementById("PAN_PT_13C").SetAttribute("Value", "O")
                WebBrowser1.Document.GetElementById("PAN_PT_13C").InvokeMember("click")
                WebBrowser1.Document.GetElementById("PAN_ANTH_SRC_INCM_CD").SetAttribute("Value", "D")
            End If
            ' House with other source ends on E. If capital gain is also checked, F and then G
            ' follow.
            If frmForm49A.chkHouse.Checked = True And frmForm49A.chkOtherSource.Checked = True Then
                WebBrowser1.Document.GetElementById("PAN_PT_13C").SetAttribute("Value", "O")
                WebBrowser1.Document.GetElementById("PAN_PT_13C").InvokeMember("click")
                WebBrowser1.Document.GetElementById("PAN_ANTH_SRC_INCM_CD").SetAttribute("Value", "E")
            End If
            If frmForm49A.chkCapitalGain.Checked = True And frmForm49A.chkOtherSource.Checked = True Then
                WebBrowser1.Document.GetElementById("PAN_PT_13C").SetAttribute("Value", "O")
                WebBrowser1.Document.GetElementById("PAN_PT_13C").InvokeMember("click")
                WebBrowser1.Document.GetElementById("PAN_ANTH_SRC_INCM_CD").SetAttribute("Value", "F")
            End If
            If frmForm49A.chkCapitalGain.Checked = True And frmForm49A.chkHouse.Checked = True And frmForm49A.chkOtherSource.Checked = True Then
                WebBrowser1.Document.GetElementById("PAN_PT_13C").SetAttribute("Value", "O")
                WebBrowser1.Document.GetElementById("PAN_PT_13C").InvokeMember("click")
                WebBrowser1.Document.GetElementById("PAN_ANTH_SRC_INCM_CD").SetAttribute("Value", "G")
            End If

            ' The representative fields are written for every applicant, so empty boxes on the
            ' form blank these fields on the page.
            WebBrowser1.Document.GetElementById("PAN_LST_NM_REP").SetAttribute("Value", frmForm49A.txtRepLastName.Text)
            WebBrowser1.Document.GetElementById("PAN_FST_NM_REP").SetAttribute("Value", frmForm49A.txtRepFirstName.Text)
            WebBrowser1.Document.GetElementById("PAN_MDL_NM_REP").SetAttribute("Value", frmForm49A.txtRepMiddleName.Text)
            WebBrowser1.Document.GetElementById("PAN_REP_ADDR1").SetAttribute("Value", frmForm49A.txtRepFlat.Text)
            WebBrowser1.Document.GetElementById("PAN_REP_ADDR2").SetAttribute("Value", frmForm49A.txtRepPremises.Text)
            WebBrowser1.Document.GetElementById("PAN_REP_ADDR3").SetAttribute("Value", frmForm49A.txtRepPO.Text)
            WebBrowser1.Document.GetElementById("PAN_REP_ADDR4").SetAttribute("Value", frmForm49A.txtRepTaluka.Text)
            WebBrowser1.Document.GetElementById("PAN_REP_ADDR5").SetAttribute("Value", frmForm49A.txtRepDist.Text)
            WebBrowser1.Document.GetElementById("PAN_REP_STATE").SetAttribute("Value", frmForm49A.txtRepState.Text)
            WebBrowser1.Document.GetElementById("PAN_REP_PIN").SetAttribute("Value", frmForm49A.txtRepPIN.Text)
            ' The verification name and place are copied as typed. The capacity field gets a fixed
            ' value.
            WebBrowser1.Document.GetElementById("PAN_VERIFY_NAME").SetAttribute("Value", frmForm49A.txtName.Text)
            WebBrowser1.Document.GetElementById("PAN_PLACE").SetAttribute("Value", frmForm49A.txtPlace.Text)
            WebBrowser1.Document.GetElementById("PAN_PRF_IDNTY").SetAttribute("Value", frmForm49A.cboProofIdentity.Text)
            WebBrowser1.Document.GetElementById("PAN_PRF_ADDR").SetAttribute("Value", frmForm49A.cboProofAddress.Text)
            WebBrowser1.Document.GetElementById("PAN_VERIFY_CAPACITY").SetAttribute("Value", "07")
            ' The residential country is written here again for every applicant. This includes
            ' non-individuals, whose residential fields above are otherwise left alone.
            WebBrowser1.Document.GetElementById("PAN_R_COUNTRY").SetAttribute("Value", "India")


        ElseIf e.Url.ToString = "https://tin.tin.nsdl.com/oltas/servlet/TanSearch" Then
            ' GetElementsByName returns every element with that name, and (0) takes the first. If
            ' there is none, the index error is skipped.
            WebBrowser1.Document.All.GetElementsByName("TAN_NO")(0).InnerText = frmAssesseeIndex.txtTAN.Text
            ' The search runs from 1 April of the year in the first four characters of cboFY up to
            ' today. "2023-24" gives "01/04/2023", and both dates are split into day, month and
            ' year boxes.
            Dim StrFromDt As String = "01/04/" & Microsoft.VisualBasic.Left(frmAssesseeIndex.cboFY.Text, 4)
            ' In Format, "/" stands for the current culture's date separator, so the text may use
            ' another single character. The Left, Mid and Right cuts below still work because they
            ' take fixed positions.
            Dim strToDt As String = Format(Now, "dd/MM/yyyy")
            ' Each date box gets its part. For "01/04/2023" the day box gets 01, the month box 04
            ' and the year box 2023.
            WebBrowser1.Document.All.GetElementsByName("TAN_FROM_DT_DD")(0).InnerText = Microsoft.VisualBasic.Left(StrFromDt, 2)

            WebBrowser1.Document.All.GetElementsByName("TAN_FROM_DT_MM")(0).InnerText = Mid(StrFromDt, 4, 2)

            WebBrowser1.Document.All.GetElementsByName("TAN_FROM_DT_YY")(0).InnerText = Microsoft.VisualBasic.Right(StrFromDt, 4)

            WebBrowser1.Document.All.GetElementsByName("TAN_TO_DT_DD")(0).InnerText = Microsoft.VisualBasic.Left(strToDt, 2)

            WebBrowser1.Document.All.GetElementsByName("TAN_TO_DT_MM")(0).InnerText = Mid(strToDt, 4, 2)

            WebBrowser1.Document.All.GetElementsByName("TAN_TO_DT_YY")(0).InnerText = Microsoft.VisualBasic.Right(strToDt, 4)

            WebBrowser1.Document.Forms("DOWLOADFILE").InvokeMember("disabled")
            ' Submitting posts the DOWLOADFILE form and starts a new load.
            WebBrowser1.Document.Forms("DOWLOADFILE").InvokeMember("submit")

        ElseIf lblChallan.Text = "281" And Microsoft.VisualBasic.Left(e.Url.ToString, 55) = "https://onlineservices.tin.egov-nsdl.com/etaxnew/PopSer" Then
            ' strBook is reused to hold the minor head code. With neither radio checked it stays
            ' empty and the Else branch below writes an empty value.
            If frmChallan281.radTaxPayer.Checked = True Then
                ' Left with 55 characters cuts the address to exactly the length of the PopSer
                ' prefix, so the branch test is a starts-with match. If both radios are checked,
                ' the tax payer code wins because it is tested first.
                strBook = "200"
            ElseIf frmChallan281.radRegularAssessment.Checked = True Then
                strBook = "400"
            End If
            ' DoEvents keeps the browser working while this handler waits on the UI thread. Other
            ' events, including another DocumentCompleted, can run during the wait.
            While WebBrowser1.IsBusy
                ' These loops have no time limit. The handler stays here while the browser reports
                ' busy, and then until it reports Complete.
                Application.DoEvents()
            End While
            While WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
                Application.DoEvents()
            End While
            ' The TAN is set through the script object of the form named tax281.
            WebBrowser1.Document.Forms("tax281").DomElement.TAN.value = frmChallan281.txtTAN.Text
            ' blur runs the page's own handler for the TAN field, as leaving the field by hand
            ' would.
            WebBrowser1.Document.Forms("tax281").DomElement.TAN.blur()
            ' The second wait follows the blur, so anything the blur makes the browser load has
            ' finished before more fields are written.
            While WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
                Application.DoEvents()
            End While

            ' An unchecked company radio counts as non-company, so MajorHead(1) gets its code.
            If frmChallan281.radCompany.Checked = True Then
                ' Each radio index is paired with the value written into it, so the page list
                ' order must stay as assumed.
                WebBrowser1.Document.Forms("tax281").DomElement.MajorHead(0).value = "0020"
                WebBrowser1.Document.Forms("tax281").DomElement.MajorHead(0).Checked = True
            Else
                WebBrowser1.Document.Forms("tax281").DomElement.MajorHead(1).value = "0021"
                WebBrowser1.Document.Forms("tax281").DomElement.MajorHead(1).Checked = True
            End If
            ' Only "200" goes to MinorHead(0). Both "400" and the empty value go to MinorHead(1).
            If strBook = "200" Then
                WebBrowser1.Document.Forms("tax281").DomElement.MinorHead(0).value = strBook
                WebBrowser1.Document.Forms("tax281").DomElement.MinorHead(0).Checked = True
            Else
                WebBrowser1.Document.Forms("tax281").DomElement.MinorHead(1).value = strBook
                WebBrowser1.Document.Forms("tax281").DomElement.MinorHead(1).Checked = True
            End If

            ' The address lines and PIN are copied as typed.
            WebBrowser1.Document.Forms("tax281").DomElement.Add_Line1.value = frmChallan281.txtAddress1.Text
            WebBrowser1.Document.Forms("tax281").DomElement.Add_Line2.value = frmChallan281.txtAddress2.Text
            WebBrowser1.Document.Forms("tax281").DomElement.Add_Line3.value = frmChallan281.txtAddress3.Text
            WebBrowser1.Document.Forms("tax281").DomElement.Add_Line4.value = frmChallan281.txtAddress4.Text
            WebBrowser1.Document.Forms("tax281").DomElement.Add_Line5.value = frmChallan281.txtAddress5.Text
            WebBrowser1.Document.Forms("tax281").DomElement.Add_PIN.value = frmChallan281.txtPin.Text
            ' The state list index is the numeric code minus one: code "05" selects index 4. An
            ' empty code gives -1, which leaves no state selected.
            WebBrowser1.Document.Forms("tax281").DomElement.Add_State.SelectedIndex = Val(EncodeStateForEpayment2(frmChallan281.cboState.Text)) - 1


            ' Reads the page's visible text to choose the year index. When 2022-23 is listed,
            ' GetAYIndex is used as is. When it is not, the list is one shorter, so the index
            ' drops by one. The year 2022-2023 is then left unselected.
            strBook = WebBrowser1.Document.Body.InnerText
            ' InStr with vbTextCompare ignores case and searches all visible text on the page, not
            ' only the year list. "2022-23" appearing in any label therefore also counts.
            If InStr(1, strBook, "2022-23", vbTextCompare) > 0 Then
                WebBrowser1.Document.Forms("tax281").DomElement.AssessYear.SelectedIndex = GetAYIndex(frmChallan281.cboAY.Text)
            Else
                If frmChallan281.cboAY.Text <> "2022-2023" Then
                    ' For example, if GetAYIndex returns 3, index 2 is selected.
                    WebBrowser1.Document.Forms("tax281").DomElement.AssessYear.SelectedIndex = GetAYIndex(frmChallan281.cboAY.Text) - 1
                End If
            End If

            ' Only the first three characters of the chosen text are encoded. A shorter text makes
            ' Substring fail, and the field is then skipped.
            If frmChallan281.cboNatureOfPayment.SelectedIndex >= 0 Then
                WebBrowser1.Document.Forms("tax281").DomElement.NaturePayment.value = EncodeNatureOfPayment(frmChallan281.cboNatureOfPayment.Text.Substring(0, 3))
            End If
            ' Email and mobile are written last. Unlike the 280 to 287 branches, they get no focus
            ' call here.
            WebBrowser1.Document.Forms("tax281").DomElement.Add_EMAIL.value = frmChallan281.txtEmail.Text
            WebBrowser1.Document.Forms("tax281").DomElement.Add_MOBILE.value = frmChallan281.txtMobile.Text

        ElseIf lblChallan.Text = "280" And Microsoft.VisualBasic.Left(e.Url.ToString, 55) = "https://onlineservices.tin.egov-nsdl.com/etaxnew/PopSer" Then

            ' With none of these radios checked, strBook stays empty and no minor head is ticked.
            If frmChallan280.radAdvTax.Checked = True Then
                ' The radios are tested in this order, so the first checked one sets the code.
                strBook = "100"
            ElseIf frmChallan280.radSurtax.Checked = True Then
                strBook = "102"
            ElseIf frmChallan280.radSATax.Checked = True Then
                strBook = "300"
            ElseIf frmChallan280.radDomesticCompTax.Checked = True Then
                strBook = "106"
            ElseIf frmChallan280.radRegularAssmtTax.Checked = True Then
                strBook = "400"
            ElseIf frmChallan280.radUnitHoldersTax.Checked = True Then
                strBook = "107"
            End If
            ' This is the same wait as in the 281 branch. The handler stays here until the browser
            ' is idle and reports Complete.
            While WebBrowser1.IsBusy
                Application.DoEvents()
            End While
            While WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
                Application.DoEvents()
            End While

            ' onClick is called after Checked so the page script reacts to the change as if the
            ' user had clicked.
            If frmChallan280.radCorporationTax.Checked = True Then
                ' Any major head other than corporation tax, including none checked, goes to index
                ' 1.
                WebBrowser1.Document.Forms("tax280").DomElement.MajorHead_1(0).value = "0020"
                WebBrowser1.Document.Forms("tax280").DomElement.MajorHead_1(0).Checked = True
                WebBrowser1.Document.Forms("tax280").DomElement.MajorHead_1(0).onClick()
            Else
                WebBrowser1.Document.Forms("tax280").DomElement.MajorHead_1(1).value = "0021"
                WebBrowser1.Document.Forms("tax280").DomElement.MajorHead_1(1).Checked = True
                WebBrowser1.Document.Forms("tax280").DomElement.MajorHead_1(1).onClick()
            End If
            ' The codes map to MinorHead_1 indexes in this order: 100 to 0, 102 to 1, 300 to 2,
            ' 106 to 3, 400 to 4 and 107 to 5.
            If strBook = "100" Then
                WebBrowser1.Document.Forms("tax280").DomElement.MinorHead_1(0).value = strBook
                WebBrowser1.Document.Forms("tax280").DomElement.MinorHead_1(0).Checked = True
                WebBrowser1.Document.Forms("tax280").DomElement.MinorHead_1(0).onClick()
            ElseIf strBook = "102" Then
                WebBrowser1.Document.Forms("tax280").DomElement.MinorHead_1(1).value = strBook
                WebBrowser1.Document.Forms("tax280").DomElement.MinorHead_1(1).Checked = True
                WebBrowser1.Document.Forms("tax280").DomElement.MinorHead_1(1).onClick()
            ElseIf strBook = "300" Then
                WebBrowser1.Document.Forms("tax280").DomElement.MinorHead_1(2).value = strBook
                WebBrowser1.Document.Forms("tax280").DomElement.MinorHead_1(2).Checked = True
                WebBrowser1.Document.Forms("tax280").DomElement.MinorHead_1(2).onClick()
            ElseIf strBook = "106" Then
                WebBrowser1.Document.Forms("tax280").DomElement.MinorHead_1(3).value = strBook
                WebBrowser1.Document.Forms("tax280").DomElement.MinorHead_1(3).Checked = True
                WebBrowser1.Document.Forms("tax280").DomElement.MinorHead_1(3).onClick()
            ElseIf strBook = "400" Then
                WebBrowser1.Document.Forms("tax280").DomElement.MinorHead_1(4).value = strBook
                WebBrowser1.Document.Forms("tax280").DomElement.MinorHead_1(4).Checked = True
                WebBrowser1.Document.Forms("tax280").DomElement.MinorHead_1(4).onClick()
            ElseIf strBook = "107" Then
                WebBrowser1.Document.Forms("tax280").DomElement.MinorHead_1(5).value = strBook
                WebBrowser1.Document.Forms("tax280").DomElement.MinorHead_1(5).Checked = True
                WebBrowser1.Document.Forms("tax280").DomElement.MinorHead_1(5).onClick()
            End If
            ' On the 280 form the heads, state and year fields carry a _1 suffix, but the address
            ' and PIN fields do not.
            WebBrowser1.Document.Forms("tax280").DomElement.Add_Line1.value = frmChallan280.txtAddress1.Text
            WebBrowser1.Document.Forms("tax280").DomElement.Add_Line2.value = frmChallan280.txtAddress2.Text
            WebBrowser1.Document.Forms("tax280").DomElement.Add_Line3.value = frmChallan280.txtAddress3.Text
            WebBrowser1.Document.Forms("tax280").DomElement.Add_Line4.value = frmChallan280.txtAddress4.Text
            WebBrowser1.Document.Forms("tax280").DomElement.Add_Line5.value = frmChallan280.txtAddress5.Text
            WebBrowser1.Document.Forms("tax280").DomElement.Add_PIN.value = frmChallan280.txtPin.Text
            ' The state index follows the same rule as in the 281 branch. The state list is then
            ' told of the change.
            WebBrowser1.Document.Forms("tax280").DomElement.Add_State_1.SelectedIndex = Val(EncodeStateForEpayment2(frmChallan280.cboState.Text)) - 1
            ' onchange makes the page apply the new state selection.
            WebBrowser1.Document.Forms("tax280").DomElement.Add_State_1.onchange()

            ' The year choice uses the same 2022-23 text test as the 281 branch, and onchange is
            ' raised after each selection.
            strBook = WebBrowser1.Document.Body.InnerText
            If InStr(1, strBook, "2022-23", vbTextCompare) > 0 Then
                WebBrowser1.Document.Forms("tax280").DomElement.AssessYear_1.SelectedIndex = GetAYIndex(frmChallan280.cboAY.Text)
                WebBrowser1.Document.Forms("tax280").DomElement.AssessYear_1.onchange()
            Else
                If frmChallan280.cboAY.Text <> "2022-2023" Then
                    WebBrowser1.Document.Forms("tax280").DomElement.AssessYear_1.SelectedIndex = GetAYIndex(frmChallan280.cboAY.Text) - 1
                    WebBrowser1.Document.Forms("tax280").DomElement.AssessYear_1.onchange()
                End If
            End If

            ' PAN is written, the page is allowed to settle, and then PAN is written again between
            ' focus and blur. This lets the page's focus and blur handlers see the value.
            WebBrowser1.Document.Forms("tax280").DomElement.PAN.value = frmChallan280.txtPAN.Text
            While WebBrowser1.IsBusy
                Application.DoEvents()
            End While
            While WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
                Application.DoEvents()
            End While
            WebBrowser1.Document.Forms("tax280").DomElement.PAN.focus()
            WebBrowser1.Document.Forms("tax280").DomElement.PAN.value = frmChallan280.txtPAN.Text
            WebBrowser1.Document.Forms("tax280").DomElement.PAN.blur()
            ' Each field gets focus before its value is set, so focus handlers run in the order a
            ' user would trigger them.
            WebBrowser1.Document.Forms("tax280").DomElement.Add_EMAIL.focus()
            WebBrowser1.Document.Forms("tax280").DomElement.Add_EMAIL.value = frmChallan280.txtEmail.Text

            WebBrowser1.Document.Forms("tax280").DomElement.Add_MOBILE.focus()
            WebBrowser1.Document.Forms("tax280").DomElement.Add_MOBILE.value = frmChallan280.txtMobile.Text
            ' The final wait holds the handler until any loading set off by the focus and value
            ' changes has finished.
            While WebBrowser1.IsBusy
                Application.DoEvents()
            End While
            While WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
                Application.DoEvents()
            End While
        ElseIf lblChallan.Text = "282" And Microsoft.VisualBasic.Left(e.Url.ToString, 55) = "https://onlineservices.tin.egov-nsdl.com/etaxnew/PopSer" Then
            ' The first checked radio sets the code, and with none checked strBook stays empty.
            If frmChallan282.radAdvTax.Checked = True Then
                strBook = "100"
            ElseIf frmChallan282.radRegularAssmtTax.Checked = True Then
                strBook = "400"
            ElseIf frmChallan282.radSATax.Checked = True Then
                strBook = "300"
            End If
            While WebBrowser1.IsBusy
                Application.DoEvents()
            End While
            While WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
                Application.DoEvents()
            End While
            ' Index 0 of the 282 major head list is written only for securities transaction tax.
            ' The other heads use indexes 1 to 6. With no radio checked, no major head is set.
            If frmChallan282.radHotelTax.Checked = True Then
                WebBrowser1.Document.Forms("tax282").DomElement.MajorHead(1).value = "0023"
                WebBrowser1.Document.Forms("tax282").DomElement.MajorHead(1).Checked = True
            ElseIf frmChallan282.radEstateDuty.Checked = True Then
                WebBrowser1.Document.Forms("tax282").DomElement.MajorHead(2).value = "0031"
                WebBrowser1.Document.Forms("tax282").DomElement.MajorHead(2).Checked = True
            ElseIf frmChallan282.radInterestTax.Checked = True Then
                WebBrowser1.Document.Forms("tax282").DomElement.MajorHead(3).value = "0024"
                WebBrowser1.Document.Forms("tax282").DomElement.MajorHead(3).Checked = True
            ElseIf frmChallan282.radWealthTax.Checked = True Then
                WebBrowser1.Document.Forms("tax282").DomElement.MajorHead(4).value = "0032"
                WebBrowser1.Document.Forms("tax282").DomElement.MajorHead(4).Checked = True
            ElseIf frmChallan282.radExpenditureTax.Checked = True Then
                WebBrowser1.Document.Forms("tax282").DomElement.MajorHead(5).value = "0028"
                WebBrowser1.Document.Forms("tax282").DomElement.MajorHead(5).Checked = True
            ElseIf frmChallan282.radGiftTax.Checked = True Then
                WebBrowser1.Document.Forms("tax282").DomElement.MajorHead(6).value = "0033"
                WebBrowser1.Document.Forms("tax282").DomElement.MajorHead(6).Checked = True
            ElseIf frmChallan282.radSecTranTax.Checked = True Then
                ' Securities transaction tax is tested last but written to index 0.
                WebBrowser1.Document.Forms("tax282").DomElement.MajorHead(0).value = "0034"
                WebBrowser1.Document.Forms("tax282").DomElement.MajorHead(0).Checked = True
            End If
            ' The codes go to MinorHead indexes in this order: 100 to 0, 400 to 1 and 300 to 2. An
            ' empty code ticks nothing.
            If strBook = "100" Then
                WebBrowser1.Document.Forms("tax282").DomElement.MinorHead(0).value = strBook
                WebBrowser1.Document.Forms("tax282").DomElement.MinorHead(0).Checked = True
            ElseIf strBook = "400" Then
                WebBrowser1.Document.Forms("tax282").DomElement.MinorHead(1).value = strBook
                WebBrowser1.Document.Forms("tax282").DomElement.MinorHead(1).Checked = True
            ElseIf strBook = "300" Then
                WebBrowser1.Document.Forms("tax282").DomElement.MinorHead(2).value = strBook
                WebBrowser1.Document.Forms("tax282").DomElement.MinorHead(2).Checked = True
            End If
            ' The address, PIN and state follow the same rules as in the other challan branches.
            WebBrowser1.Document.Forms("tax282").DomElement.Add_Line1.value = frmChallan282.txtAddress1.Text
            WebBrowser1.Document.Forms("tax282").DomElement.Add_Line2.value = frmChallan282.txtAddress2.Text
            WebBrowser1.Document.Forms("tax282").DomElement.Add_Line3.value = frmChallan282.txtAddress3.Text
            WebBrowser1.Document.Forms("tax282").DomElement.Add_Line4.value = frmChallan282.txtAddress4.Text
            WebBrowser1.Document.Forms("tax282").DomElement.Add_Line5.value = frmChallan282.txtAddress5.Text
            WebBrowser1.Document.Forms("tax282").DomElement.Add_PIN.value = frmChallan282.txtPin.Text
            WebBrowser1.Document.Forms("tax282").DomElement.Add_State.SelectedIndex = Val(EncodeStateForEpayment2(frmChallan282.cboState.Text)) - 1

            strBook = WebBrowser1.Document.Body.InnerText
            If InStr(1, strBook, "2022-23", vbTextCompare) > 0 Then
                ' The financial year and assessment year lists get the same index under the same
                ' 2022-23 rule.
                WebBrowser1.Document.Forms("tax282").DomElement.FinancialYear.SelectedIndex = GetAYIndex(frmChallan282.cboAY.Text)
                WebBrowser1.Document.Forms("tax282").DomElement.AssessYear.SelectedIndex = GetAYIndex(frmChallan282.cboAY.Text)
            Else
                If frmChallan282.cboAY.Text <> "2022-2023" Then
                    ' For example, an index of 4 from GetAYIndex selects 3 in both lists.
                    WebBrowser1.Document.Forms("tax282").DomElement.FinancialYear.SelectedIndex = GetAYIndex(frmChallan282.cboAY.Text) - 1
                    WebBrowser1.Document.Forms("tax282").DomElement.AssessYear.SelectedIndex = GetAYIndex(frmChallan282.cboAY.Text) - 1
                End If
            End If
            ' PAN is written before the wait and then again between focus and blur, as in the 280
            ' branch.
            WebBrowser1.Document.Forms("tax282").DomElement.PAN.value = frmChallan282.txtPAN.Text
            While WebBrowser1.IsBusy
                Application.DoEvents()
            End While
            While WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
                Application.DoEvents()
            End While
            WebBrowser1.Document.Forms("tax282").DomElement.PAN.focus()
            WebBrowser1.Document.Forms("tax282").DomElement.PAN.value = frmChallan282.txtPAN.Text
            WebBrowser1.Document.Forms("tax282").DomElement.PAN.blur()
            WebBrowser1.Document.Forms("tax282").DomElement.Add_EMAIL.focus()
            WebBrowser1.Document.Forms("tax282").DomElement.Add_EMAIL.value = frmChallan282.txtEmail.Text

            WebBrowser1.Document.Forms("tax282").DomElement.Add_MOBILE.focus()
            WebBrowser1.Document.Forms("tax282").DomElement.Add_MOBILE.value = frmChallan282.txtMobile.Text
            While WebBrowser1.IsBusy
                Application.DoEvents()
            End While
            While WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
                Application.DoEvents()
            End While
        ElseIf lblChallan.Text = "284" And e.Url.ToString.StartsWith("https://onlineservices.tin.egov-nsdl.com/etaxnew/PopServlet") = True Then
            ' 109 goes to MinorHead(0) and 108 to MinorHead(1), the reverse of their numeric
            ' order.
            If frmChallan284.rad108.Checked Then
                ' If neither radio is checked, strBook stays empty and no minor head is ticked.
                strBook = "108"
            ElseIf frmChallan284.rad109.Checked Then
                strBook = "109"
            End If
            ' This branch matches with StartsWith on the longer PopServlet prefix. The other
            ' challan branches compare the first 55 characters, which is exactly the shorter
            ' PopSer prefix.
            While WebBrowser1.IsBusy
                Application.DoEvents()
            End While
            While WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
                Application.DoEvents()
            End While
            ' Any head other than corporation tax, including neither radio checked, goes to
            ' MajorHead(1).
            If frmChallan284.radCorporationTax.Checked = True Then
                WebBrowser1.Document.Forms("tax284").DomElement.MajorHead(0).value = "0020"
                WebBrowser1.Document.Forms("tax284").DomElement.MajorHead(0).Checked = True
            Else
                WebBrowser1.Document.Forms("tax284").DomElement.MajorHead(1).value = "0021"
                WebBrowser1.Document.Forms("tax284").DomElement.MajorHead(1).Checked = True
            End If
            If strBook = "109" Then
                WebBrowser1.Document.Forms("tax284").DomElement.MinorHead(0).value = strBook
                WebBrowser1.Document.Forms("tax284").DomElement.MinorHead(0).Checked = True
            ElseIf strBook = "108" Then
                WebBrowser1.Document.Forms("tax284").DomElement.MinorHead(1).value = strBook
                WebBrowser1.Document.Forms("tax284").DomElement.MinorHead(1).Checked = True
            End If
            ' The address, PIN and state follow the same rules as in the other challan branches.
            WebBrowser1.Document.Forms("tax284").DomElement.Add_Line1.value = frmChallan284.txtAddress1.Text
            WebBrowser1.Document.Forms("tax284").DomElement.Add_Line2.value = frmChallan284.txtAddress2.Text
            WebBrowser1.Document.Forms("tax284").DomElement.Add_Line3.value = frmChallan284.txtAddress3.Text
            WebBrowser1.Document.Forms("tax284").DomElement.Add_Line4.value = frmChallan284.txtAddress4.Text
            WebBrowser1.Document.Forms("tax284").DomElement.Add_Line5.value = frmChallan284.txtAddress5.Text
            WebBrowser1.Document.Forms("tax284").DomElement.Add_PIN.value = frmChallan284.txtPin.Text
            WebBrowser1.Document.Forms("tax284").DomElement.Add_State.SelectedIndex = Val(EncodeStateForEpayment2(frmChallan284.cboState.Text)) - 1
            strBook = WebBrowser1.Document.Body.InnerText
            If InStr(1, strBook, "2022-23", vbTextCompare) > 0 Then
                WebBrowser1.Document.Forms("tax284").DomElement.AssessYear.SelectedIndex = GetAYIndex(frmChallan284.cboAY.Text)
            Else
                If frmChallan284.cboAY.Text <> "2022-2023" Then
                    WebBrowser1.Document.Forms("tax284").DomElement.AssessYear.SelectedIndex = GetAYIndex(frmChallan284.cboAY.Text) - 1
                End If
            End If
            ' PAN is written here, then written again between focus and blur after the wait.
            WebBrowser1.Document.Forms("tax284").DomElement.PAN.value = frmChallan284.txtPAN.Text
            While WebBrowser1.IsBusy
                Application.DoEvents()
            End While
            While WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
                Application.DoEvents()
            End While
            WebBrowser1.Document.Forms("tax284").DomElement.PAN.focus()
            WebBrowser1.Document.Forms("tax284").DomElement.PAN.value = frmChallan284.txtPAN.Text
            WebBrowser1.Document.Forms("tax284").DomElement.PAN.blur()
            WebBrowser1.Document.Forms("tax284").DomElement.Add_EMAIL.focus()
            WebBrowser1.Document.Forms("tax284").DomElement.Add_EMAIL.value = frmChallan284.txtEmail.Text

            WebBrowser1.Document.Forms("tax284").DomElement.Add_MOBILE.focus()
            WebBrowser1.Document.Forms("tax284").DomElement.Add_MOBILE.value = frmChallan284.txtMobile.Text
            While WebBrowser1.IsBusy
                Application.DoEvents()
            End While
            While WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
                Application.DoEvents()
            End While
        ElseIf lblChallan.Text = "285" And Microsoft.VisualBasic.Left(e.Url.ToString, 55) = "https://onlineservices.tin.egov-nsdl.com/etaxnew/PopSer" Then
            On Error Resume Next
            ' Unless the levy radio is checked, strBook stays empty, yet MinorHead(0) is still
            ' written and ticked below.
            If frmChallan285.radLevyPayablebyTaxPayer.Checked = True Then
                strBook = "119"
            End If
            While WebBrowser1.IsBusy
                Application.DoEvents()
            End While
            While WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
                Application.DoEvents()
            End While
            ' The 285 challan always uses the first major head.
            WebBrowser1.Document.Forms("tax285").DomElement.MajorHead(0).value = "0045"
            WebBrowser1.Document.Forms("tax285").DomElement.MajorHead(0).Checked = True
            WebBrowser1.Document.Forms("tax285").DomElement.MinorHead(0).value = strBook
            WebBrowser1.Document.Forms("tax285").DomElement.MinorHead(0).Checked = True
            WebBrowser1.Document.Forms("tax285").DomElement.Add_Line1.value = frmChallan285.txtAddress1.Text
            WebBrowser1.Document.Forms("tax285").DomElement.Add_Line2.value = frmChallan285.txtAddress2.Text
            WebBrowser1.Document.Forms("tax285").DomElement.Add_Line3.value = frmChallan285.txtAddress3.Text
            WebBrowser1.Document.Forms("tax285").DomElement.Add_Line4.value = frmChallan285.txtAddress4.Text
            WebBrowser1.Document.Forms("tax285").DomElement.Add_Line5.value = frmChallan285.txtAddress5.Text
            WebBrowser1.Document.Forms("tax285").DomElement.Add_PIN.value = frmChallan285.txtPin.Text
            WebBrowser1.Document.Forms("tax285").DomElement.Add_State.SelectedIndex = Val(EncodeStateForEpayment2(frmChallan285.cboState.Text)) - 1
            ' The financial year is always the second option, whatever is chosen on the challan
            ' screen.
            WebBrowser1.Document.Forms("tax285").DomElement.FinancialYear.SelectedIndex = 1
            ' PAN is written once before the wait and again between focus and blur after it.
            WebBrowser1.Document.Forms("tax285").DomElement.PAN.value = frmChallan285.txtPAN.Text
            While WebBrowser1.IsBusy
                Application.DoEvents()
            End While
            While WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
                Application.DoEvents()
            End While
            WebBrowser1.Document.Forms("tax285").DomElement.PAN.focus()
            WebBrowser1.Document.Forms("tax285").DomElement.PAN.value = frmChallan285.txtPAN.Text
            WebBrowser1.Document.Forms("tax285").DomElement.PAN.blur()
            WebBrowser1.Document.Forms("tax285").DomElement.Add_EMAIL.focus()
            WebBrowser1.Document.Forms("tax285").DomElement.Add_EMAIL.value = frmChallan285.txtEmail.Text

            WebBrowser1.Document.Forms("tax285").DomElement.Add_MOBILE.focus()
            WebBrowser1.Document.Forms("tax285").DomElement.Add_MOBILE.value = frmChallan285.txtMobile.Text
            ' Each amount is followed by onchange so the page recalculates its totals before the
            ' next amount goes in.
            WebBrowser1.Document.Forms("tax285").DomElement.Equalization_Levy.focus()
            WebBrowser1.Document.Forms("tax285").DomElement.Equalization_Levy.value = frmChallan285.txtEqualisationLevy.Text
            WebBrowser1.Document.Forms("tax285").DomElement.Equalization_Levy.onchange()
            WebBrowser1.Document.Forms("tax285").DomElement.Interest.focus()
            WebBrowser1.Document.Forms("tax285").DomElement.Interest.value = frmChallan285.txtInterest.Text
            WebBrowser1.Document.Forms("tax285").DomElement.Interest.onchange()
            WebBrowser1.Document.Forms("tax285").DomElement.Penalty.focus()
            WebBrowser1.Document.Forms("tax285").DomElement.Penalty.value = frmChallan285.txtPenalty.Text
            WebBrowser1.Document.Forms("tax285").DomElement.Penalty.onchange()
            WebBrowser1.Document.Forms("tax285").DomElement.OtherTax.focus()
            WebBrowser1.Document.Forms("tax285").DomElement.OtherTax.value = frmChallan285.txtOther.Text
            WebBrowser1.Document.Forms("tax285").DomElement.OtherTax.onchange()
            ' Focus moves to the amount-in-words field before the denomination boxes are filled.
            WebBrowser1.Document.Forms("tax285").DomElement.value_in_words.focus()
            ' The browser is allowed to settle after the amount changes before the denomination
            ' boxes are filled.
            While WebBrowser1.IsBusy
                Application.DoEvents()
            End While
            While WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
                Application.DoEvents()
            End While
            ' Splits the total across the page's crore, lakh, thousand, hundred, ten and one
            ' boxes, largest first. For 12345678: 1 crore leaves 2345678, 23 lakh leaves 45678, 45
            ' thousand leaves 678, 6 hundreds leaves 78, 7 tens leaves 8 ones. Empty or
            ' non-numeric text gives 0 through Val.
            Dim ml As Double = Val(frmChallan285.txtTotal.Text)
            ' Int drops the fraction, so 12345678 / 10000000 = 1.2345678 gives 1 crore.
            Dim mc As Double = Int(ml / 10000000)
            ' A box whose count is zero is not written and keeps what the page had. Only Ones is
            ' always written.
            If mc > 0 Then
                WebBrowser1.Document.Forms("tax285").DomElement.Crores.focus()
                ' mc is a Double, and assigning it to value turns it into text such as "1".
                WebBrowser1.Document.Forms("tax285").DomElement.Crores.value = mc
                WebBrowser1.Document.Forms("tax285").DomElement.Crores.onchange()
            End If
            ' When a count is zero, nothing is subtracted and ml carries over whole to the next,
            ' smaller unit.
            ml = ml - (mc * 10000000)
            ' For 12345678 the remainder 2345678 gives Int(23.45678) = 23 lakh.
            mc = Int(ml / 100000)
            If mc > 0 Then
                WebBrowser1.Document.Forms("tax285").DomElement.Lakh.focus()
                WebBrowser1.Document.Forms("tax285").DomElement.Lakh.value = mc
                WebBrowser1.Document.Forms("tax285").DomElement.Lakh.onchange()
            End If
            ml = ml - (mc * 100000)
            ' A remainder of 45678 gives Int(45.678) = 45 thousand.
            mc = Int(ml / 1000)
            If mc > 0 Then
                WebBrowser1.Document.Forms("tax285").DomElement.Thousands.focus()
                WebBrowser1.Document.Forms("tax285").DomElement.Thousands.value = mc
                WebBrowser1.Document.Forms("tax285").DomElement.Thousands.onchange()
            End If
            ml = ml - (mc * 1000)
            ' A remainder of 678 gives 6 hundreds.
            mc = Int(ml / 100)
            If mc > 0 Then
                WebBrowser1.Document.Forms("tax285").DomElement.Hundreds.focus()
                WebBrowser1.Document.Forms("tax285").DomElement.Hundreds.value = mc
                WebBrowser1.Document.Forms("tax285").DomElement.Hundreds.onchange()
            End If
            ml = ml - (mc * 100)
            ' A remainder of 78 gives 7 tens.
            mc = Int(ml / 10)
            If mc > 0 Then
                WebBrowser1.Document.Forms("tax285").DomElement.Tens.focus()
                WebBrowser1.Document.Forms("tax285").DomElement.Tens.value = mc
                WebBrowser1.Document.Forms("tax285").DomElement.Tens.onchange()
            End If
            ' After the tens, ml holds the ones: 78 - 70 = 8.
            ml = ml - (mc * 10)
            WebBrowser1.Document.Forms("tax285").DomElement.Ones.focus()
            ' Ones receives whatever is left after the tens, including any fractional part of the
            ' total.
            WebBrowser1.Document.Forms("tax285").DomElement.Ones.value = ml
            WebBrowser1.Document.Forms("tax285").DomElement.Ones.onchange()

            ' With neither payment-mode radio checked, no mode is selected.
            If frmChallan285.radEpayImmediate.Checked = True Then
                ' If both radios are checked, both writes run. Checking the second option of the
                ' same radio group clears the first, so Offline ends up selected.
                WebBrowser1.Document.Forms("tax285").DomElement.pymtMode(0).value = "Online"
                WebBrowser1.Document.Forms("tax285").DomElement.pymtMode(0).Checked = True
            End If
            If frmChallan285.radEPaySubsequentDate.Checked = True Then
                WebBrowser1.Document.Forms("tax285").DomElement.pymtMode(1).value = "Offline"
                WebBrowser1.Document.Forms("tax285").DomElement.pymtMode(1).Checked = True
            End If
            ' Focus ends on the bank name field.
            WebBrowser1.Document.Forms("tax285").DomElement.BankName_c.focus()

        ElseIf lblChallan.Text = "286" And Microsoft.VisualBasic.Left(e.Url.ToString, 55) = "https://onlineservices.tin.egov-nsdl.com/etaxnew/PopSer" Then
            On Error Resume Next
            ' The 286 challan always uses these fixed major and minor heads, and the year is
            ' always the second option.
            WebBrowser1.Document.Forms("tax286").DomElement.MajorHead.value = "0028"
            WebBrowser1.Document.Forms("tax286").DomElement.MinorHead.value = "111"
            ' The address, PIN and state follow the same rules as in the other challan branches.
            WebBrowser1.Document.Forms("tax286").DomElement.Add_Line1.value = frmChallan286.txtAddress1.Text
            WebBrowser1.Document.Forms("tax286").DomElement.Add_Line2.value = frmChallan286.txtAddress2.Text
            WebBrowser1.Document.Forms("tax286").DomElement.Add_Line3.value = frmChallan286.txtAddress3.Text
            WebBrowser1.Document.Forms("tax286").DomElement.Add_Line4.value = frmChallan286.txtAddress4.Text
            WebBrowser1.Document.Forms("tax286").DomElement.Add_Line5.value = frmChallan286.txtAddress5.Text
            WebBrowser1.Document.Forms("tax286").DomElement.Add_PIN.value = frmChallan286.txtPin.Text
            WebBrowser1.Document.Forms("tax286").DomElement.Add_State.SelectedIndex = Val(EncodeStateForEpayment2(frmChallan286.cboState.Text)) - 1
            WebBrowser1.Document.Forms("tax286").DomElement.AssessYear.SelectedIndex = 1
            ' PAN is written before the wait and again between focus and blur after it.
            WebBrowser1.Document.Forms("tax286").DomElement.PAN.value = frmChallan286.txtPAN.Text
            While WebBrowser1.IsBusy
                Application.DoEvents()
            End While
            While WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
                Application.DoEvents()
            End While
            WebBrowser1.Document.Forms("tax286").DomElement.PAN.focus()
            WebBrowser1.Document.Forms("tax286").DomElement.PAN.value = frmChallan286.txtPAN.Text
            WebBrowser1.Document.Forms("tax286").DomElement.PAN.blur()
            ' For 286 only, PAN also gets onchange after blur.
            WebBrowser1.Document.Forms("tax286").DomElement.PAN.onchange()
            WebBrowser1.Document.Forms("tax286").DomElement.Add_EMAIL.focus()
            WebBrowser1.Document.Forms("tax286").DomElement.Add_EMAIL.value = frmChallan286.txtEmail.Text

            WebBrowser1.Document.Forms("tax286").DomElement.Add_MOBILE.focus()
            WebBrowser1.Document.Forms("tax286").DomElement.Add_MOBILE.value = frmChallan286.txtMobile.Text
            ' The final wait lets any loading set off by the focus and value changes finish before
            ' the handler returns.
            While WebBrowser1.IsBusy
                Application.DoEvents()
            End While
            While WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
                Application.DoEvents()
            End While

        ElseIf lblChallan.Text = "287" And Microsoft.VisualBasic.Left(e.Url.ToString, 55) = "https://onlineservices.tin.egov-nsdl.com/etaxnew/PopSer" Then
            On Error Resume Next
            ' The 287 challan writes the same major head value as 286 but a different minor head.
            WebBrowser1.Document.Forms("tax287").DomElement.MajorHead.value = "0028"
            WebBrowser1.Document.Forms("tax287").DomElement.MinorHead.value = "112"
            ' With a PAN application pending, the second HavingPAN_1 option is clicked to bring up
            ' the acknowledgement fields. Otherwise the PAN goes into both PAN fields and the
            ' company or non-company flag is set.
            If frmChallan287.chkAppliedForPAN.Checked = True Then
                WebBrowser1.Document.Forms("tax287").DomElement.HavingPAN_1(1).checked = True
                WebBrowser1.Document.Forms("tax287").DomElement.HavingPAN_1(1).onclick()
                ' The acknowledgement number and the applicant name are copied as typed.
                WebBrowser1.Document.Forms("tax287").DomElement.Ack_Num.value = frmChallan287.txtAckNo.Text
                ' The application date is written only when it parses. It is re-formatted as
                ' dd/MM/yyyy.
                If IsDate(frmChallan287.mskDateOfPANApplication.Text) = True Then
                    WebBrowser1.Document.Forms("tax287").DomElement.Date_Of_Application.value = CDate(frmChallan287.mskDateOfPANApplication.Text).ToString("dd/MM/yyyy")
                End If
                WebBrowser1.Document.Forms("tax287").DomElement.Name_Of_User.value = frmChallan287.txtName.Text
            Else
                ' The PAN goes into both PAN and PANAPPLIED_1.
                WebBrowser1.Document.Forms("tax287").DomElement.PAN.value = frmChallan287.txtPAN.Text
                WebBrowser1.Document.Forms("tax287").DomElement.PANAPPLIED_1.value = frmChallan287.txtPAN.Text
                ' Pan_Flag(0) is ticked for a company. Pan_Flag(1) is ticked otherwise, including
                ' when neither radio is checked.
                If frmChallan287.radCompany.Checked = True Then
                    WebBrowser1.Document.Forms("tax287").DomElement.Pan_Flag(0).checked = True
                Else
                    WebBrowser1.Document.Forms("tax287").DomElement.Pan_Flag(1).checked = True
                End If
            End If

            ' The address, PIN and state follow the same rules as in the other challan branches.
            WebBrowser1.Document.Forms("tax287").DomElement.Add_Line1.value = frmChallan287.txtAddress1.Text
            WebBrowser1.Document.Forms("tax287").DomElement.Add_Line2.value = frmChallan287.txtAddress2.Text
            WebBrowser1.Document.Forms("tax287").DomElement.Add_Line3.value = frmChallan287.txtAddress3.Text
            WebBrowser1.Document.Forms("tax287").DomElement.Add_Line4.value = frmChallan287.txtAddress4.Text
            WebBrowser1.Document.Forms("tax287").DomElement.Add_Line5.value = frmChallan287.txtAddress5.Text
            WebBrowser1.Document.Forms("tax287").DomElement.Add_PIN.value = frmChallan287.txtPin.Text
            WebBrowser1.Document.Forms("tax287").DomElement.Add_State.SelectedIndex = Val(EncodeStateForEpayment2(frmChallan287.cboState.Text)) - 1
            ' The 287 assessment year is always the second option.
            WebBrowser1.Document.Forms("tax287").DomElement.AssessYear.SelectedIndex = 1
            While WebBrowser1.IsBusy
                Application.DoEvents()
            End While
            While WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
                Application.DoEvents()
            End While
            ' After the wait, PAN is written again only on the path without a pending application.
            If frmChallan287.chkAppliedForPAN.Checked = False Then
                WebBrowser1.Document.Forms("tax287").DomElement.PAN.focus()
                ' No blur follows this second write, unlike the 280 to 286 branches.
                WebBrowser1.Document.Forms("tax287").DomElement.PAN.value = frmChallan287.txtPAN.Text
                WebBrowser1.Document.Forms("tax287").DomElement.PANAPPLIED_1.value = frmChallan287.txtPAN.Text
            End If
            WebBrowser1.Document.Forms("tax287").DomElement.Add_EMAIL.focus()
            WebBrowser1.Document.Forms("tax287").DomElement.Add_EMAIL.value = frmChallan287.txtEmail.Text

            WebBrowser1.Document.Forms("tax287").DomElement.Add_MOBILE.focus()
            WebBrowser1.Document.Forms("tax287").DomElement.Add_MOBILE.value = frmChallan287.txtMobile.Text
            ' The final wait, as in the other challan branches.
            While WebBrowser1.IsBusy
                Application.DoEvents()
            End While
            While WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
                Application.DoEvents()
            End While

        ElseIf e.Url.ToString = "https://tin.tin.nsdl.com/pan2/servlet/NewPanCorrect" Then
            ' Citizenship is always answered with the first option, Y.
            WebBrowser1.Document.Forms("newPanCorrect").DomElement.PAN_CTZN_FLG(0).value = "Y"
            WebBrowser1.Document.Forms("newPanCorrect").DomElement.PAN_CTZN_FLG(0).Checked = True
            ' The PAN to be corrected is always written, whichever sections are ticked.
            WebBrowser1.Document.Forms("newPanCorrect").DomElement.PAN_NUM.value = frmPANCorrectionForm.txtPAN.Text
            ' Each numbered check box here ticks the matching correction box on the page and fills
            ' only that section.
            If frmPANCorrectionForm.chk1.Checked = True Then
                If frmPANCorrectionForm.chkPrefix1.Checked = True Then
                    ' The first checked prefix box wins, and its title value goes into the radio
                    ' at the matching index.
                    WebBrowser1.Document.Forms("newPanCorrect").DomElement.PAN_MN_TITL(0).value = "1" 'L: SHRI 
                    WebBrowser1.Document.Forms("newPanCorrect").DomElement.PAN_MN_TITL(0).Checked = True
                ElseIf frmPANCorrectionForm.chkPrefix2.Checked = True Then
                    WebBrowser1.Document.Forms("newPanCorrect").DomElement.PAN_MN_TITL(1).value = "2" 'L: SMT 
                    WebBrowser1.Document.Forms("newPanCorrect").DomElement.PAN_MN_TITL(1).Checked = True
                ElseIf frmPANCorrectionForm.chkPrefix3.Checked = True Then
                    WebBrowser1.Document.Forms("newPanCorrect").DomElement.PAN_MN_TITL(2).value = "3" 'L: KUMARI 
                    WebBrowser1.Document.Forms("newPanCorrect").DomElement.PAN_MN_TITL(2).Checked = True
                End If
                ' The name-change box is ticked whether or not a title was chosen.
                WebBrowser1.Document.Forms("newPanCorrect").DomElement.PAN_MN_NM_CHK.Checked = True

                ' The fourth character of a PAN marks the holder type, and P (either case) is an
                ' individual. Only then are the name parts kept separate and the card name filled.
                ' Otherwise last, first and middle are run together with no separator.
                If Mid(frmPANCorrectionForm.txtPAN.Text, 4, 1) = "P" Or Mid(frmPANCorrectionForm.txtPAN.Text, 4, 1) = "p" Then
                    WebBrowser1.Document.Forms("newPanCorrect").DomElement.PAN_LST_MN_NM.value = frmPANCorrectionForm.txtLastName.Text
                    WebBrowser1.Document.Forms("newPanCorrect").DomElement.PAN_FST_MN_NM.value = frmPANCorrectionForm.txtFirstName.Text
                    WebBrowser1.Document.Forms("newPanCorrect").DomElement.PAN_MDL_MN_NM.value = frmPANCorrectionForm.txtMiddleName.Text
                    WebBrowser1.Document.Forms("newPanCorrect").DomElement.PAN_CRD_MN_NM.value = frmPANCorrectionForm.txtCardName.Text
                Else
                    ' For example, last name "North", first name "Traders" and an empty middle
                    ' name give "NorthTraders".
                    WebBrowser1.Document.Forms("newPanCorrect").DomElement.PAN_LST_MN_NM.value = frmPANCorrectionForm.txtLastName.Text & frmPANCorrectionForm.txtFirstName.Text & frmPANCorrectionForm.txtMiddleName.Text
                End If
            End If
            If frmPANCorrectionForm.chk2.Checked = True Then
                ' The father's name box is ticked and all three name parts are written, even when
                ' empty.
                WebBrowser1.Document.Forms("newPanCorrect").DomElement.PAN_FTHR_NM_CHK.Checked = True
                WebBrowser1.Document.Forms("newPanCorrect").DomElement.PAN_LST_FTHR_NM.value = frmPANCorrectionForm.txtFatherLastName.Text
                WebBrowser1.Document.Forms("newPanCorrect").DomElement.PAN_FST_FTHR_NM.value = frmPANCorrectionForm.txtFatherFirstName.Text
                WebBrowser1.Document.Forms("newPanCorrect").DomElement.PAN_MDL_FTHR_NM.value = frmPANCorrectionForm.txtFatherMiddleName.Text
            End If
            If frmPANCorrectionForm.chk3.Checked = True Then
                ' mskDOB is cut at fixed positions, as in the new-PAN branch: the first two
                ' characters, then characters 4 and 5, then the last four.
                WebBrowser1.Document.Forms("newPanCorrect").DomElement.PAN_BRTH_CHK.Checked = True
                WebBrowser1.Document.Forms("newPanCorrect").DomElement.PAN_DT_BRTH_DD.value = Microsoft.VisualBasic.Left(frmPANCorrectionForm.mskDOB.Text, 2)
                WebBrowser1.Document.Forms("newPanCorrect").DomElement.PAN_DT_BRTH_MM.value = Mid(frmPANCorrectionForm.mskDOB.Text, 4, 2)
                WebBrowser1.Document.Forms("newPanCorrect").DomElement.PAN_DT_BRTH_YYYY.value = Microsoft.VisualBasic.Right(frmPANCorrectionForm.mskDOB.Text, 4)
            End If
            If frmPANCorrectionForm.chk4.Checked = True Then
                ' Any state other than male, including neither box checked, writes F.
                WebBrowser1.Document.Forms("newPanCorrect").DomElement.PAN_SEX_CHK.Checked = True
                If frmPANCorrectionForm.chkSexMale.Checked = True Then
                    WebBrowser1.Document.Forms("newPanCorrect").DomElement.PAN_SEX(0).value = "M"
                    WebBrowser1.Document.Forms("newPanCorrect").DomElement.PAN_SEX(0).Checked = True
                Else
                    WebBrowser1.Document.Forms("newPanCorrect").DomElement.PAN_SEX(1).value = "F"
                    WebBrowser1.Document.Forms("newPanCorrect").DomElement.PAN_SEX(1).Checked = True
                End If
            End If
            If frmPANCorrectionForm.chk5.Checked = True Then
                ' chk5, chk6 and chk8 only tick their own boxes. No other field is filled for
                ' them.
                WebBrowser1.Document.Forms("newPanCorrect").DomElement.PAN_PHOTO_MIS_CHK.Checked = True
            End If
            If frmPANCorrectionForm.chk6.Checked = True Then
                WebBrowser1.Document.Forms("newPanCorrect").DomElement.PAN_SIG_MIS_CHK.Checked = True
            End If

            ' chk8 is handled before chk7, but each writes only its own fields, so the order has
            ' no effect.
            If frmPANCorrectionForm.chk8.Checked = True Then
                WebBrowser1.Document.Forms("newPanCorrect").DomElement.PAN_UPDATE_CHK.Checked = True
            End If
            ' With chk7 checked, the communication flag follows optCommAddr1 (R or O) and the
            ' office address is filled.
            If frmPANCorrectionForm.chk7.Checked = True Then
                ' The communication box gets the value Y before it is ticked.
                WebBrowser1.Document.Forms("newPanCorrect").DomElement.PAN_CMNC_ADDR_CHK.value = "Y"
                WebBrowser1.Document.Forms("newPanCorrect").DomElement.PAN_CMNC_ADDR_CHK.Checked = True
                If frmPANCorrectionForm.optCommAddr1.Checked = True Then
                    WebBrowser1.Document.Forms("newPanCorrect").DomElement.PAN_CMNC_ADDR_FLG(0).value = "R"
                    WebBrowser1.Document.Forms("newPanCorrect").DomElement.PAN_CMNC_ADDR_FLG(0).Checked = True
                Else
                    WebBrowser1.Document.Forms("newPanCorrect").DomElement.PAN_CMNC_ADDR_FLG(1).value = "O"
                    WebBrowser1.Document.Forms("newPanCorrect").DomElement.PAN_CMNC_ADDR_FLG(1).Checked = True
                End If
                WebBrowser1.Document.Forms("newPanCorrect").DomElement.PAN_OFF_NM.value = frmPANCorrectionForm.txtOffName.Text 'Office Name
                WebBrowser1.Document.Forms("newPanCorrect").DomElement.PAN_RO1_ADDR1.value = frmPANCorrectionForm.txtOffFlat.Text 'Office Flat
                WebBrowser1.Document.Forms("newPanCorrect").DomElement.PAN_RO1_ADDR2.value = frmPANCorrectionForm.txtOffPremises.Text 'Office Premises
                WebBrowser1.Document.Forms("newPanCorrect").DomElement.PAN_RO1_ADDR3.value = frmPANCorrectionForm.txtRoad.Text 'Office Road
                WebBrowser1.Document.Forms("newPanCorrect").DomElement.PAN_RO1_ADDR4.value = frmPANCorrectionForm.txtOffTaluka.Text 'Office Area
                WebBrowser1.Document.Forms("newPanCorrect").DomElement.PAN_RO1_ADDR5.value = frmPANCorrectionForm.txtOffDist.Text 'Office City
                ' The state goes through TaxPro_TDS.EncodeState. The other office fields are
                ' copied as typed.
                WebBrowser1.Document.Forms("newPanCorrect").DomElement.PAN_RO1_STATE.value = TaxPro_TDS.EncodeState(frmPANCorrectionForm.cboState.Text) 'Office State
                WebBrowser1.Document.Forms("newPanCorrect").DomElement.PAN_RO1_PIN.value = frmPANCorrectionForm.txtOffPIN.Text 'Office PIN
                WebBrowser1.Document.Forms("newPanCorrect").DomElement.PAN_RO1_COUNTRY.value = frmPANCorrectionForm.txtCountryCode.Text 'Office Country
            End If
            ' For any PAN whose fourth character is not P, the office address is filled and the
            ' communication flag set to O even when chk7 is clear. When chk7 is also checked, the
            ' same office values are written a second time here.
            If UCase(Mid(frmPANCorrectionForm.txtPAN.Text, 4, 1)) <> "P" Then 'Type of entity
                ' The test uses UCase, so a lower-case p counts as P, matching the individual test
                ' above.
                WebBrowser1.Document.Forms("newPanCorrect").DomElement.PAN_CMNC_ADDR_CHK.value = "Y"
                WebBrowser1.Document.Forms("newPanCorrect").DomElement.PAN_CMNC_ADDR_CHK.Checked = True
                WebBrowser1.Document.Forms("newPanCorrect").DomElement.PAN_CMNC_ADDR_FLG(1).value = "O"
                WebBrowser1.Document.Forms("newPanCorrect").DomElement.PAN_CMNC_ADDR_FLG(1).Checked = True
                WebBrowser1.Document.Forms("newPanCorrect").DomElement.PAN_OFF_NM.value = frmPANCorrectionForm.txtOffName.Text 'Office Name
                WebBrowser1.Document.Forms("newPanCorrect").DomElement.PAN_RO1_ADDR1.value = frmPANCorrectionForm.txtOffFlat.Text 'Office Flat
                WebBrowser1.Document.Forms("newPanCorrect").DomElement.PAN_RO1_ADDR2.value = frmPANCorrectionForm.txtOffPremises.Text 'Office Premises
                WebBrowser1.Document.Forms("newPanCorrect").DomElement.PAN_RO1_ADDR3.value = frmPANCorrectionForm.txtRoad.Text 'Office Road
                WebBrowser1.Document.Forms("newPanCorrect").DomElement.PAN_RO1_ADDR4.value = frmPANCorrectionForm.txtOffTaluka.Text 'Office Area
                WebBrowser1.Document.Forms("newPanCorrect").DomElement.PAN_RO1_ADDR5.value = frmPANCorrectionForm.txtOffDist.Text 'Office City
                WebBrowser1.Document.Forms("newPanCorrect").DomElement.PAN_RO1_STATE.value = TaxPro_TDS.EncodeState(frmPANCorrectionForm.cboState.Text) 'Office State
                WebBrowser1.Document.Forms("newPanCorrect").DomElement.PAN_RO1_PIN.value = frmPANCorrectionForm.txtOffPIN.Text 'Office PIN
                WebBrowser1.Document.Forms("newPanCorrect").DomElement.PAN_RO1_COUNTRY.value = frmPANCorrectionForm.txtCountryCode.Text 'Office Country
            End If

            If frmPANCorrectionForm.chk9.Checked = True Then
                ' Telephone group option 1 is set to T before the phone, STD and email are filled.
                WebBrowser1.Document.Forms("newPanCorrect").DomElement.PAN_TEL_NUM_GRP(1).value = "T"
                WebBrowser1.Document.Forms("newPanCorrect").DomElement.PAN_TEL_NUM_GRP(1).Checked = True
                ' The telephone box is ticked, and the phone, STD code and email are filled, only
                ' when chk9 is checked.
                WebBrowser1.Document.Forms("newPanCorrect").DomElement.PAN_TEL_CHK.Checked = True
                WebBrowser1.Document.Forms("newPanCorrect").DomElement.PAN_TEL_NUM.value = frmPANCorrectionForm.txtPhone.Text
                WebBrowser1.Document.Forms("newPanCorrect").DomElement.PAN_TEL_STD.value = frmPANCorrectionForm.txtSTDCode.Text 'Office STD
                WebBrowser1.Document.Forms("newPanCorrect").DomElement.PAN_EMAIL.value = frmPANCorrectionForm.txtemailID.Text
            End If
            If frmPANCorrectionForm.chk10.Checked = True Then
                ' The Aadhaar box and number are written only when chk10 is checked.
                WebBrowser1.Document.Forms("newPanCorrect").DomElement.PAN_AADHAR_CHK.Checked = True 'AADHAAR NUMBER
                WebBrowser1.Document.Forms("newPanCorrect").DomElement.PAN_AADHAR_NUM.value = frmPANCorrectionForm.txtAADHAARnumber.Text 'AADHAAR NUMBER
            End If
            ' chk11 ticks the other-PAN box and fills three further PAN fields.
            If frmPANCorrectionForm.chk11.Checked = True Then
                WebBrowser1.Document.Forms("newPanCorrect").DomElement.PAN_NUM_CHK.Checked = True
                WebBrowser1.Document.Forms("newPanCorrect").DomElement.PAN_NUM1.value = frmPANCorrectionForm.txtPAN1.Text
                WebBrowser1.Document.Forms("newPanCorrect").DomElement.PAN_NUM2.value = frmPANCorrectionForm.txtPAN2.Text
                WebBrowser1.Document.Forms("newPanCorrect").DomElement.PAN_NUM3.value = frmPANCorrectionForm.txtPAN3.Text
            End If

            ' The verification name, place and document count are written for every correction.
            ' The capacity is a fixed value, different from the one the new-PAN branch writes.
            WebBrowser1.Document.Forms("newPanCorrect").DomElement.PAN_VERIFY_NAME.value = frmPANCorrectionForm.txtName.Text
            WebBrowser1.Document.Forms("newPanCorrect").DomElement.PAN_PLACE.value = frmPANCorrectionForm.txtPLACE.Text
            WebBrowser1.Document.Forms("newPanCorrect").DomElement.PAN_VERIFY_CAPACITY.value = "01"
            ' The document count is copied as text, with no numeric check.
            WebBrowser1.Document.Forms("newPanCorrect").DomElement.PAN_NOCOPY.value = frmPANCorrectionForm.txtNoOfDoc.Text
        End If

    End Sub

End Class
