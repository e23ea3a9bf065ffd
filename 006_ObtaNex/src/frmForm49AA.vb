' Fills a Crystal Reports form from the values on this window. Free text is spread one character
' per box across runs of numbered report objects named by a prefix and a number, such as txt1 to
' txt25. Check boxes, radio buttons and list choices are shown by writing the marker string "ü"
' into the report object for the chosen option. Populate49AA reads the controls and calls
' putValues for boxed fields and SetCrText for single objects, always against Report.ReportToView.
' It runs under On Error Resume Next, so one failed write does not stop the remaining fields.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class frmForm49AA
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declaring these controls WithEvents lets the form's handlers attach to their events through
    ''' Handles clauses; Populate49AA reads their Text and Checked values.
    ''' </summary>
    Friend WithEvents btnPreviewAnnexure As System.Windows.Forms.Button
    Friend WithEvents btnSaveAnnexure As System.Windows.Forms.Button
    Friend WithEvents cboCitizenshipCountry As System.Windows.Forms.ComboBox
    Friend WithEvents cboOfficeCountryName As System.Windows.Forms.ComboBox
    Friend WithEvents cboResCountryName As System.Windows.Forms.ComboBox
    Friend WithEvents cboRepState As System.Windows.Forms.ComboBox
    Friend WithEvents cboOffState As System.Windows.Forms.ComboBox
    Friend WithEvents cboResState As System.Windows.Forms.ComboBox
    Friend WithEvents txtOffFlat As System.Windows.Forms.TextBox
    Friend WithEvents txtOfficeName As System.Windows.Forms.TextBox
    Friend WithEvents txtResPIN As System.Windows.Forms.TextBox
    Friend WithEvents txtResTaluka As System.Windows.Forms.TextBox
    Friend WithEvents txtResPremises As System.Windows.Forms.TextBox
    Friend WithEvents txtResFlat As System.Windows.Forms.TextBox
    Friend WithEvents txtResDist As System.Windows.Forms.TextBox
    Friend WithEvents txtOffPIN As System.Windows.Forms.TextBox
    Friend WithEvents txtOffTaluka As System.Windows.Forms.TextBox
    Friend WithEvents txtOffPremises As System.Windows.Forms.TextBox
    Friend WithEvents txtOffDist As System.Windows.Forms.TextBox
    Friend WithEvents chkTrusts As System.Windows.Forms.CheckBox
    Friend WithEvents chkAJP As System.Windows.Forms.CheckBox
    Friend WithEvents chkLocalAuthority As System.Windows.Forms.CheckBox
    Friend WithEvents chkLtdPartnership As System.Windows.Forms.CheckBox
    Friend WithEvents chkGovernment As System.Windows.Forms.CheckBox
    Friend WithEvents chkBOI As System.Windows.Forms.CheckBox
    Friend WithEvents chkAOP As System.Windows.Forms.CheckBox
    Friend WithEvents chkPartnershipFirm As System.Windows.Forms.CheckBox
    Friend WithEvents chkCompany As System.Windows.Forms.CheckBox
    Friend WithEvents chkHUF As System.Windows.Forms.CheckBox
    Friend WithEvents chkIndividual As System.Windows.Forms.CheckBox
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents txtPhone As System.Windows.Forms.TextBox
    Friend WithEvents txtSTDCode As System.Windows.Forms.TextBox
    Friend WithEvents txtCountryCode As System.Windows.Forms.TextBox
    Friend WithEvents optCommAddr2 As System.Windows.Forms.RadioButton
    Friend WithEvents optCommAddr1 As System.Windows.Forms.RadioButton
    Friend WithEvents txtRegNo As System.Windows.Forms.TextBox
    Friend WithEvents txtISDCode As System.Windows.Forms.TextBox
    Friend WithEvents cboBussCode As System.Windows.Forms.ComboBox
    Friend WithEvents chkNoIncone As System.Windows.Forms.CheckBox
    Friend WithEvents chkOtherSource As System.Windows.Forms.CheckBox
    Friend WithEvents chkCapitalGain As System.Windows.Forms.CheckBox
    Friend WithEvents chkHouse As System.Windows.Forms.CheckBox
    Friend WithEvents chkBusiness As System.Windows.Forms.CheckBox
    Friend WithEvents chkSalary As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Writes FormText one character per object into the objects named CrText &amp; StartIndex
    ''' through CrText &amp; EndIndex. For example, "12/05/1980" becomes "12051980", and with
    ''' StartIndex 795 and EndIndex 802 txt795 gets "1" and txt802 gets "0". If the text is shorter
    ''' than the range, the trailing objects are left untouched. If it is longer, the extra
    ''' characters are dropped. Note that EndIndex comes before CrText and StartIndex in the
    ''' parameter list.
    ''' </summary>
    Public Sub putValues(ByVal CrReport As CrystalDecisions.CrystalReports.Engine.ReportDocument, ByVal FormText As String, ByVal EndIndex As Integer, ByVal CrText As String, ByVal StartIndex As Integer)
        ' Every slash is removed from every field, not only dates, so "12/3" in an address prints
        ' as "123" and uses three boxes.
        FormText = FormText.Replace("/", "")
        ' j is the offset into the cleaned text, while i is the report object number it is written
        ' to.
        Dim j As Integer = 0
        For i As Integer = StartIndex To EndIndex
            ' This guard stops Substring from reading past the end of the text when the text is
            ' shorter than the object range; empty text writes nothing.
            If j < FormText.Length Then
                Call SetCrText(CrReport, CrText & i.ToString, FormText.Substring(j, 1))
            End If
            ' j advances on every pass so that character j always lines up with object StartIndex
            ' + j.
            j = j + 1
        Next
    End Sub

    ''' <summary>
    ''' Copies every field on the form into the report. Each paired or grouped option is written
    ''' through an If/ElseIf chain, so only the first checked control in a chain is marked even if
    ''' several are checked. If none is checked, nothing is marked.
    ''' </summary>
    Private Sub Populate49AA()
        ' Any runtime error, such as a report object name that does not exist, skips to the next
        ' statement. The affected field stays blank and no message is shown.
        On Error Resume Next

        ' The four code parts use short runs: area code txt1112 to txt1114 (three boxes), type
        ' txt1115 to txt1116, range txt1117 to txt1119 and number txt1120 to txt1121.
        putValues(Report.ReportToView, txtAreaCode.Text, 1114, "txt", 1112)
        putValues(Report.ReportToView, txtAOType.Text, 1116, "txt", 1115)
        putValues(Report.ReportToView, txtRangeCode.Text, 1119, "txt", 1117)
        putValues(Report.ReportToView, txtAONo.Text, 1121, "txt", 1120)
        ' Only one title prefix is marked. The order of the checks decides which one wins when
        ' more than one box is ticked.
        If chkPrefix1.Checked = True Then
            Call SetCrText(Report.ReportToView, "txtPrefix0", "ü")
        ElseIf chkPrefix2.Checked = True Then
            Call SetCrText(Report.ReportToView, "txtPrefix1", "ü")
        ElseIf chkPrefix3.Checked = True Then
            Call SetCrText(Report.ReportToView, "txtPrefix2", "ü")
        ElseIf chkPrefix4.Checked = True Then
            Call SetCrText(Report.ReportToView, "txtPrefix3", "ü")
        End If

        ' Last name fills txt1 to txt25 (25 boxes), first name txt36 to txt60 and middle name
        ' txt62 to txt86.
        putValues(Report.ReportToView, txtLastName.Text, 25, "txt", 1)
        putValues(Report.ReportToView, txtFirstName.Text, 60, "txt", 36)
        putValues(Report.ReportToView, txtMiddleName.Text, 86, "txt", 62)

        ' The abbreviation range txt2000 to txt2077 gives 78 boxes.
        putValues(Report.ReportToView, txtAbbreviation.Text, 2077, "txt", 2000)
        ' The other-name prefix and name parts are written only when Yes is checked. With No
        ' checked, only the No marker is set. With neither checked, nothing in this block is
        ' written.
        If chkOtherNameYes.Checked Then
            Call SetCrText(Report.ReportToView, "txtOtherNameY", "ü")
            If chkOtherPrefix1.Checked = True Then
                Call SetCrText(Report.ReportToView, "txtOtherPrefix0", "ü")
            ElseIf chkOtherPrefix2.Checked = True Then
                Call SetCrText(Report.ReportToView, "txtOtherPrefix1", "ü")
            ElseIf chkOtherPrefix3.Checked = True Then
                Call SetCrText(Report.ReportToView, "txtOtherPrefix2", "ü")
            ElseIf chkOtherPrefix4.Checked = True Then
                Call SetCrText(Report.ReportToView, "txtOtherPrefix3", "ü")
            End If
            putValues(Report.ReportToView, txtOthLastName.Text, 141, "txt", 117)
            putValues(Report.ReportToView, txtOthFirstName.Text, 166, "txt", 142)
            putValues(Report.ReportToView, txtOthMiddleName.Text, 191, "txt", 167)
        ElseIf chkOtherNameNo.Checked Then
            Call SetCrText(Report.ReportToView, "txtOtherNameN", "ü")
        End If

        If chkSexMale.Checked Then
            Call SetCrText(Report.ReportToView, "txtSexMale", "ü")
        ElseIf chkSexFemale.Checked Then
            Call SetCrText(Report.ReportToView, "txtSexFemale", "ü")
        End If

        ' The date of birth gets eight boxes, txt795 to txt802. A date typed as two, two and four
        ' digits with slashes fills them exactly once putValues strips the slashes.
        putValues(Report.ReportToView, mskDOB.Text, 802, "txt", 795)

        putValues(Report.ReportToView, txtFatherLastName.Text, 226, "txt", 202)
        putValues(Report.ReportToView, txtFatherFirstName.Text, 251, "txt", 227)
        putValues(Report.ReportToView, txtFatherMiddleName.Text, 276, "txt", 252)

        ' The mother's name parts use the separate 6201 to 6275 range, with 25 boxes each.
        putValues(Report.ReportToView, txtMotherLastName.Text, 6225, "txt", 6201)
        putValues(Report.ReportToView, txtMotherFirstName.Text, 6250, "txt", 6226)
        putValues(Report.ReportToView, txtMotherMiddleName.Text, 6275, "txt", 6251)
        ' Marks which parent's name was chosen. The father's box wins if both are ticked.
        If chkFathersName.Checked Then
            Call SetCrText(Report.ReportToView, "txtFather", "ü")
        ElseIf chkMothersName.Checked Then
            Call SetCrText(Report.ReportToView, "txtMother", "ü")
        End If

        ' Each residential address line gets its own run of boxes, for example flat txt286 to
        ' txt310. State and country are written whole into single objects instead of boxes.
        putValues(Report.ReportToView, txtResFlat.Text, 310, "txt", 286)
        putValues(Report.ReportToView, txtResPremises.Text, 353, "txt", 329)
        putValues(Report.ReportToView, txtResPO.Text, 396, "txt", 372)
        putValues(Report.ReportToView, txtResTaluka.Text, 439, "txt", 415)
        putValues(Report.ReportToView, txtResDist.Text, 481, "txt", 458)
        Call SetCrText(Report.ReportToView, "txtState", cboResState.Text)
        ' The PIN gets six boxes, txt495 to txt500.
        putValues(Report.ReportToView, txtResPIN.Text, 500, "txt", 495)
        Call SetCrText(Report.ReportToView, "txtCountry", cboResCountryName.Text)

        ' The office address mirrors the residential block, starting with the office name at
        ' txt501 to txt525, and writes state and country to txtState1 and txtCountry1.
        putValues(Report.ReportToView, txtOfficeName.Text, 525, "txt", 501)
        putValues(Report.ReportToView, txtOffFlat.Text, 568, "txt", 544)
        putValues(Report.ReportToView, txtOffPremises.Text, 611, "txt", 587)
        putValues(Report.ReportToView, txtOffPO.Text, 654, "txt", 630)
        putValues(Report.ReportToView, txtOffTaluka.Text, 697, "txt", 673)
        putValues(Report.ReportToView, txtOffDist.Text, 740, "txt", 716)
        Call SetCrText(Report.ReportToView, "txtState1", cboOffState.Text)
        putValues(Report.ReportToView, txtOffPIN.Text, 758, "txt", 752)
        Call SetCrText(Report.ReportToView, "txtCountry1", cboOfficeCountryName.Text)

        ' Marks whether communication goes to the residential or the office address.
        If optCommAddr1.Checked Then
            Call SetCrText(Report.ReportToView, "txtCommAddrRes", "ü")
        ElseIf optCommAddr2.Checked Then
            Call SetCrText(Report.ReportToView, "txtCommAddrOff", "ü")
        End If

        ' Country code gets txt779 to txt781 (three boxes), STD code txt759 to txt765 (seven) and
        ' phone txt766 to txt778 (thirteen). The order of these calls does not matter because the
        ' ranges do not overlap.
        putValues(Report.ReportToView, txtCountryCode.Text, 781, "txt", 779)
        putValues(Report.ReportToView, txtSTDCode.Text, 765, "txt", 759)

        putValues(Report.ReportToView, txtPhone.Text, 778, "txt", 766)
        ' Email is written whole into one object rather than boxed.
        Call SetCrText(Report.ReportToView, "txtemail", txtEmail.Text)

        ' Applicant status works as a single choice: the first checked box in this chain is
        ' marked, and any later checked boxes are ignored.
        If chkIndividual.Checked Then
            Call SetCrText(Report.ReportToView, "txtIndividualTick", "ü")
        ElseIf chkHUF.Checked Then
            Call SetCrText(Report.ReportToView, "txtHUFTick", "ü")
        ElseIf chkCompany.Checked Then
            Call SetCrText(Report.ReportToView, "txtCompanyTick", "ü")
        ElseIf chkPartnershipFirm.Checked Then
            Call SetCrText(Report.ReportToView, "txtFirmTick", "ü")
        ElseIf chkAOP.Checked Then
            Call SetCrText(Report.ReportToView, "txtAOPTick", "ü")
        ElseIf chkLtdPartnership.Checked Then
            Call SetCrText(Report.ReportToView, "txtLLPTick", "ü")
        ElseIf chkBOI.Checked Then
            Call SetCrText(Report.ReportToView, "txtBOITick", "ü")
        ElseIf chkLocalAuthority.Checked Then
            Call SetCrText(Report.ReportToView, "txtLocalAuthTick", "ü")
        ElseIf chkAJP.Checked Then
            Call SetCrText(Report.ReportToView, "txtAJPTick", "ü")
        ElseIf chkGovernment.Checked Then
            Call SetCrText(Report.ReportToView, "txtGovernment", "ü")
        ElseIf chkTrusts.Checked Then
            Call SetCrText(Report.ReportToView, "txtAOPTrustTick", "ü")
        End If

        ' The registration number gets thirty boxes, txt87 to txt116.
        putValues(Report.ReportToView, txtRegNo.Text, 116, "txt", 87)

        Call SetCrText(Report.ReportToView, "txtCitizenshipCountry", cboCitizenshipCountry.Text)

        ' The ISD code uses its own "ISD" prefix, so it fills ISD1 to ISD3 and cannot collide with
        ' the txt-numbered objects.
        putValues(Report.ReportToView, txtISDCode.Text, 3, "ISD", 1)

        ' Sources of income are independent If blocks, not a chain, so any combination of them can
        ' be marked at the same time.
        If chkSalary.Checked Then
            Call SetCrText(Report.ReportToView, "chkSalary", "ü")
        End If

        If chkBusiness.Checked Then
            Call SetCrText(Report.ReportToView, "chkBusiness", "ü")
        End If

        If chkHouse.Checked Then
            Call SetCrText(Report.ReportToView, "chkHouse", "ü")
        End If

        If chkCapitalGain.Checked Then
            Call SetCrText(Report.ReportToView, "chkCapitalGain", "ü")
        End If

        If chkOtherSource.Checked Then
            Call SetCrText(Report.ReportToView, "chkOtherSource", "ü")
        End If

        If chkNoIncone.Checked Then
            Call SetCrText(Report.ReportToView, "chkNoIncone", "ü")
        End If

        ' The business code gets only two boxes, txt887 and txt888. Any further characters of the
        ' combo text are dropped.
        putValues(Report.ReportToView, cboBussCode.Text, 888, "txt", 887)

        ' The representative's prefix follows the same first-checked-wins rule as the applicant's
        ' prefix.
        If chkRepPrefix1.Checked = True Then
            Call SetCrText(Report.ReportToView, "txtRepPrefix", "ü")
        ElseIf chkRepPrefix2.Checked = True Then
            Call SetCrText(Report.ReportToView, "txtRepPrefix1", "ü")
        ElseIf chkRepPrefix3.Checked = True Then
            Call SetCrText(Report.ReportToView, "txtRepPrefix2", "ü")
        ElseIf chkRepPrefix4.Checked = True Then
            Call SetCrText(Report.ReportToView, "txtRepPrefix3", "ü")
        End If

        ' The representative's name parts and address lines each take 25 boxes, laid out in the
        ' same pattern as the applicant's blocks.
        putValues(Report.ReportToView, txtRepLastName.Text, 827, "txt", 803)
        putValues(Report.ReportToView, txtRepFirstName.Text, 853, "txt", 829)
        putValues(Report.ReportToView, txtRepMiddleName.Text, 878, "txt", 854)

        putValues(Report.ReportToView, txtRepFlat.Text, 913, "txt", 889)
        putValues(Report.ReportToView, txtRepPremises.Text, 956, "txt", 932)
        putValues(Report.ReportToView, txtRepPO.Text, 999, "txt", 975)
        putValues(Report.ReportToView, txtRepTaluka.Text, 1042, "txt", 1018)
        putValues(Report.ReportToView, txtRepDist.Text, 1085, "txt", 1061)
        ' The representative's state is written whole into the single numbered object txt1086,
        ' which sits between the district range (ending at txt1085) and the PIN range (starting at
        ' txt1087).
        Call SetCrText(Report.ReportToView, "txt1086", cboRepState.Text)

        putValues(Report.ReportToView, txtRepPIN.Text, 1092, "txt", 1087)

        ' The proof and certificate texts are copied as typed into single objects.
        Call SetCrText(Report.ReportToView, "txtProofIdentity", cboProofIdentity.Text)
        Call SetCrText(Report.ReportToView, "txtProofAddress", cboProofAddress.Text)
        Call SetCrText(Report.ReportToView, "txtMandatoryCertificates", txtMandatoryCertificates.Text)

        ' Marital status depends on the list's item order: index 0 to 3 each mark one object. No
        ' selection (-1) or any higher index marks nothing.
        If cboMaritalStatus.SelectedIndex = 0 Then
            Call SetCrText(Report.ReportToView, "txtSingle", "ü")
        ElseIf cboMaritalStatus.SelectedIndex = 1 Then
            Call SetCrText(Report.ReportToView, "txtMarried", "ü")
        ElseIf cboMaritalStatus.SelectedIndex = 2 Then
            Call SetCrText(Report.ReportToView, "txtDivorced", "ü")
        ElseIf cboMaritalStatus.SelectedIndex = 3 Then
            Call SetCrText(Report.ReportToView, "txtWidow", "ü")
        End If

        ' Only index 0 also writes the country of citizenship text. The other two choices set just
        ' their marker.
        If cboCitizenshipStatus.SelectedIndex = 0 Then
            Call SetCrText(Report.ReportToView, "txtForeigner", "ü")
            Call SetCrText(Report.ReportToView, "txtCountryofCitizenship", txtCountryofCitizenship.Text)
        ElseIf cboCitizenshipStatus.SelectedIndex = 1 Then
            Call SetCrText(Report.ReportToView, "txtPIO", "ü")
        ElseIf cboCitizenshipStatus.SelectedIndex = 2 Then
            Call SetCrText(Report.ReportToView, "txtOCI", "ü")
        End If

        ' Occupation indexes 0 to 6 and 8 each mark one object. Any other index, including 7 and
        ' -1, marks nothing.
        If cboOccupationDetails.SelectedIndex = 0 Then
            Call SetCrText(Report.ReportToView, "txtPrivate", "ü")
        ElseIf cboOccupationDetails.SelectedIndex = 1 Then
            Call SetCrText(Report.ReportToView, "txtPublic", "ü")
        ElseIf cboOccupationDetails.SelectedIndex = 2 Then
            Call SetCrText(Report.ReportToView, "txtBusiness", "ü")
        ElseIf cboOccupationDetails.SelectedIndex = 3 Then
            Call SetCrText(Report.ReportToView, "txtProfessional", "ü")
        ElseIf cboOccupationDetails.SelectedIndex = 4 Then
            Call SetCrText(Report.ReportToView, "txtAgriculturiest", "ü")
        ElseIf cboOccupationDetails.SelectedIndex = 5 Then
            Call SetCrText(Report.ReportToView, "txtRetired", "ü")
        ElseIf cboOccupationDetails.SelectedIndex = 6 Then
            Call SetCrText(Report.ReportToView, "txtHousewife", "ü")
        ElseIf cboOccupationDetails.SelectedIndex = 8 Then
            Call SetCrText(Report.ReportToView, "txtOthers", "ü")
        End If

        ' Stock exchange details are written only for a public company. Choosing No writes an
        ' empty string to txtStockExchangeName instead of the name.
        If chkPrivateCompany.Checked = True Then
            Call SetCrText(Report.ReportToView, "txtPrivateCompany", "ü")
        ElseIf chkPublicCompany.Checked = True Then
            Call SetCrText(Report.ReportToView, "txtPublicCompany", "ü")
            If chkStockExchangeYes.Checked Then
                Call SetCrText(Report.ReportToView, "txtStockExchangeYes", "ü")
                Call SetCrText(Report.ReportToView, "txtStockExchangeName", txtStockExchange.Text)
            ElseIf chkStockExchangeNo.Checked Then
                Call SetCrText(Report.ReportToView, "txtStockExchangeNo", "ü")
                Call SetCrText(Report.ReportToView, "txtStockExchangeName", "")
            End If
        ElseIf chkBodyCorporate.Checked Then
            Call SetCrText(Report.ReportToView, "txtBodyCorporate", "ü")
        ElseIf chkCharitableOrg.Checked Then
            Call SetCrText(Report.ReportToView, "txtCharitableOrg", "ü")
        ElseIf chkNonGovOrg.Checked Then
            Call SetCrText(Report.ReportToView, "txtNonGovOrg", "ü")
        ElseIf chkFinancialIns.Checked Then
            Call SetCrText(Report.ReportToView, "txtFinancialInstitution", "ü")
        End If

        ' Gross income and net worth are passed as typed, with no number formatting applied.
        Call SetCrText(Report.ReportToView, "txtINR", txtGrossINR.Text)
        Call SetCrText(Report.ReportToView, "txtNetwoth", txtNetwoth.Text)

        ' Each of these yes/no pairs marks Yes if its Yes box is checked, otherwise No if its No
        ' box is checked. If neither is checked, both objects are left untouched.
        If chkControlYes.Checked Then
            Call SetCrText(Report.ReportToView, "txtControlYes", "ü")
        ElseIf chkControlNo.Checked Then
            Call SetCrText(Report.ReportToView, "txtControlNo", "ü")
        End If


        If chkForeignExchangeYes.Checked Then
            Call SetCrText(Report.ReportToView, "txtForeignExchangeYes", "ü")
        ElseIf chkForeignExchangeNo.Checked Then
            Call SetCrText(Report.ReportToView, "txtForeignExchangeNo", "ü")
        End If

        If chkGamingYes.Checked Then
            Call SetCrText(Report.ReportToView, "txtGamingYes", "ü")
        ElseIf chkGamingNo.Checked Then
            Call SetCrText(Report.ReportToView, "txtGamingNo", "ü")
        End If

        If chkPawningYes.Checked Then
            Call SetCrText(Report.ReportToView, "txtPawningYes", "ü")
        ElseIf chkPawningNo.Checked Then
            Call SetCrText(Report.ReportToView, "txtPawningNo", "ü")
        End If

        If chkPoliticalYes.Checked Then
            Call SetCrText(Report.ReportToView, "txtPoliticalYes", "ü")
        ElseIf chkPoliticalNo.Checked Then
            Call SetCrText(Report.ReportToView, "txtPoliticalNo", "ü")
        End If

        If chkRelatedPoliticalYes.Checked Then
            Call SetCrText(Report.ReportToView, "txtRelatedPoliticalYes", "ü")
        ElseIf chkRelatedPoliticalNo.Checked Then
            Call SetCrText(Report.ReportToView, "txtRelatedPoliticalNo", "ü")
        End If

        ' The TIN uses the "TIN" prefix and fills TIN1 to TIN20, up to twenty characters.
        putValues(Report.ReportToView, txtTIN.Text, 20, "TIN", 1)
        Call SetCrText(Report.ReportToView, "txtApplicant", txtName.Text)
        Call SetCrText(Report.ReportToView, "txtCapacity", txtCapacity.Text)
        Call SetCrText(Report.ReportToView, "txtPLACE", txtPlace.Text)
        ' The verification date gets eight boxes, txt1104 to txt1111, and is slash-stripped like
        ' the date of birth.
        putValues(Report.ReportToView, mskVerifyDate.Text, 1111, "txt", 1104)
    End Sub

End Class
