' Builds a Form 15CB XML file from the values on this form, and also handles loading the form and
' clearing it for a new entry. The generate handler asks for a target path and writes the document
' with an XmlTextWriter, one section at a time in a fixed order. It then runs
' CheckXMLFileForValidation on the written file. Most combo values are turned into codes by
' splitting their display text on a hyphen or a pipe, or by taking its first character. Loading
' copies the assessee's data and images from frmAssesseeIndex, runs the table checks and fills the
' combos, while ResetForm blanks the beneficiary, remittance, tax and TDS fields.
Imports System.Data.OleDb
Imports ObtaNex.XmlDocument
Imports System.Xml.Serialization
Imports System.IO

Partial Public Class frmForm15CBNew
    Inherits System.Windows.Forms.Form

    Private Sub btnGenerateXML_Click(sender As Object, e As EventArgs) Handles btnGenerateXML.Click
        ' Any runtime error, including a bad split index further down, jumps to ErrPart. If the
        ' writer was already created, ErrPart closes it and deletes the partly written file.
        On Error GoTo ErrPart

        MsgBox("Assessment Year (AY) will be write as Fix 2017 in XML File for proper uploading of xml file because it is fix in the schema available on Income Tax Website.")

        Dim saveFile As New SaveFileDialog
        Dim strTempAppVersion As String

        strTempAppVersion = System.Windows.Forms.Application.ProductVersion.ToString
        saveFile.Filter = "XML files (*.xml)|*.xml|All files (*.*)|*.*"
        saveFile.FilterIndex = 0
        ' The default name joins the assessee PAN, the financial year without hyphens, "Form15CB",
        ' the PAN/TAN box and today's date. For example, a year label of "2016-17" contributes
        ' "201617" and the date is appended as ddMMyyyy.
        saveFile.FileName = frmAssesseeIndex.txtPAN.Text & lblFY.Text.Replace("-", "") & "Form15CB" & txtPANTAN.Text & Date.Today.ToString("ddMMyyyy")
        If saveFile.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        ' The path is stored in class-level state before anything is written. It therefore holds
        ' the chosen path even if generation later fails and ErrPart deletes the file.
        filePath = saveFile.FileName

        ' Passing False to UTF8Encoding writes the file without a byte order mark.
        Dim x As Xml.XmlTextWriter = New Xml.XmlTextWriter(saveFile.FileName, New System.Text.UTF8Encoding(False))
        x.Formatting = Xml.Formatting.Indented
        x.WriteStartDocument()
        ' Element names carry their prefix literally. The two xmlns attributes on this root
        ' element bind both prefixes for the whole document, so they must be written before any
        ' child element.
        x.WriteStartElement("FORM15CB:FORM15CB")
        x.WriteAttributeString("xmlns:Form", "http://incometaxindiaefiling.gov.in/common")
        x.WriteAttributeString("xmlns:FORM15CB", "http://incometaxindiaefiling.gov.in/FORM15CAB")
        x.WriteStartElement("Form:CreationInfo")
        x.WriteElementString("Form:SWVersionNo", System.Windows.Forms.Application.ProductVersion.ToString)
        x.WriteElementString("Form:SWCreatedBy", "GalreRen")
        x.WriteElementString("Form:XMLCreatedBy", "GalreRen e-TDS")
        x.WriteElementString("Form:XMLCreationDate", Date.Today.ToString("yyyy-MM-dd"))
        x.WriteElementString("Form:IntermediaryCity", "NAGPUR")
        x.WriteEndElement() 'End CreationInfo

        x.WriteStartElement("Form:Form_Details")
        x.WriteElementString("Form:FormName", "FORM15CB")
        x.WriteElementString("Form:Description", "FORM15CB")
        ' The assessment year is written as a constant, not derived from lblFY, which is why the
        ' message at the top warns the user.
        x.WriteElementString("Form:AssessmentYear", "2017")
        x.WriteElementString("Form:SchemaVer", "Ver1.1")
        x.WriteElementString("Form:FormVer", "1")
        x.WriteEndElement() 'End Form_Details

        x.WriteStartElement("FORM15CB:RemitterDetails")
        ' The + binds tighter than the &, so the value is "0" followed by index+1. The first item
        ' gives "01" and the second "02", while no selection (-1) gives "00". An index of 9 or
        ' more would give a three-character value.
        x.WriteElementString("FORM15CB:IorWe", "0" & cboIWe.SelectedIndex + 1)
        x.WriteElementString("FORM15CB:RemitterHonorific", "0" & cboPrefixRemitter.SelectedIndex + 1)
        x.WriteElementString("FORM15CB:NameRemitter", txtRemitterName.Text.Trim)
        x.WriteElementString("FORM15CB:PAN", txtPANTAN.Text.Trim)
        x.WriteElementString("FORM15CB:BeneficiaryHonorific", "0" & cboPrefixBeneficiary.SelectedIndex + 1)
        x.WriteEndElement() 'End RemitterDetails

        x.WriteStartElement("FORM15CB:RemitteeDetls")
        x.WriteElementString("FORM15CB:NameRemittee", txtBeneficiaryName.Text.Trim)
        x.WriteStartElement("FORM15CB:RemitteeAddrs")
        ' The premises element is left out entirely when the box is empty, whereas the town, flat
        ' and area elements below are always written, even when empty.
        If txtBeneficiaryPremises.Text <> "" Then
            x.WriteElementString("FORM15CB:PremisesBuildingVillage", txtBeneficiaryPremises.Text.Trim)
        End If
        x.WriteElementString("FORM15CB:TownCityDistrict", txtBeneficiaryCity.Text.Trim)
        x.WriteElementString("FORM15CB:FlatDoorBuilding", txtBeneficiaryFlat.Text.Trim)
        x.WriteElementString("FORM15CB:AreaLocality", txtBeneficiaryArea.Text.Trim)
        ' Only the exact text "India-91" selects Pincode. Any other country, or no country at all,
        ' writes the same box as ZipCode, and in both cases nothing is written if the box is
        ' empty.
        If cboBeneficiaryCountry.Text = "India-91" Then
            If txtBeneficiaryZIPCode.Text <> "" Then
                x.WriteElementString("FORM15CB:Pincode", txtBeneficiaryZIPCode.Text.Trim)
            End If
        Else
            If txtBeneficiaryZIPCode.Text <> "" Then
                x.WriteElementString("FORM15CB:ZipCode", txtBeneficiaryZIPCode.Text.Trim)
            End If
        End If
        ' State is written under the common Form prefix, unlike its FORM15CB siblings.
        x.WriteElementString("Form:State", txtBeneficiaryState.Text.Trim)
        x.WriteElementString("FORM15CB:RoadStreet", txtBeneficiaryRoad.Text.Trim)
        If cboBeneficiaryCountry.Text <> "" Then
            ' The country code is the part after the first hyphen, so "India-91" becomes "91". A
            ' non-empty text with no hyphen makes index 1 fail, which sends control to ErrPart.
            x.WriteElementString("FORM15CB:Country", cboBeneficiaryCountry.Text.Split("-")(1).ToString())
        Else
            x.WriteElementString("FORM15CB:Country", "")
        End If
        x.WriteEndElement() 'End RemitteeAddrs
        x.WriteEndElement() 'End RemitteeDetails

        x.WriteStartElement("FORM15CB:RemittanceDetails")
        If cboRemittanceCountry.Text <> "" Then
            x.WriteElementString("FORM15CB:CountryRemMadeSecb", cboRemittanceCountry.Text.Split("-")(1).ToString().Trim)
            If txtOtherCountry.Text <> "" Then
                x.WriteElementString("FORM15CB:CountryRemMadeSecbDesc", txtOtherCountry.Text.Trim.ToUpper)
            End If
        Else
            x.WriteElementString("FORM15CB:CountryRemMadeSecb", "")
        End If
        ' Currency and bank (below) are checked for a hyphen first. Without one, the whole trimmed
        ' text is written rather than raising an error.
        If cboRemittanceCurrency.Text.Contains("-") Then
            x.WriteElementString("FORM15CB:CurrencySecbCode", Trim(cboRemittanceCurrency.Text.Split("-")(1)))
        Else
            x.WriteElementString("FORM15CB:CurrencySecbCode", cboRemittanceCurrency.Text.Trim)
        End If

        If txtOtherCurrency.Text <> "" Then
            x.WriteElementString("FORM15CB:CurrencySecbDesc", txtOtherCurrency.Text.Trim.ToUpper)
        End If
        ' Val reads leading numeric characters and returns 0 for an empty box. It stops at the
        ' first character it cannot parse, so "1,500" becomes 1.
        x.WriteElementString("FORM15CB:AmtPayForgnRem", Val(txtRemittanceAmountPayableForeign.Text.Trim))
        x.WriteElementString("FORM15CB:AmtPayIndRem", Val(txtRemittanceAmountPayableINR.Text.Trim))
        If cboRemittanceNameOfBank.Text.Contains("-") Then
            x.WriteElementString("FORM15CB:NameBankCode", Trim(cboRemittanceNameOfBank.Text.Split("-")(1)))
        Else
            x.WriteElementString("FORM15CB:NameBankCode", cboRemittanceNameOfBank.Text.Trim)
        End If

        If txtRemittanceOtherBank.Text <> "" Then
            x.WriteElementString("FORM15CB:NameBankDesc", txtRemittanceOtherBank.Text.Trim.ToUpper)
        End If
        x.WriteElementString("FORM15CB:BranchName", txtRemittanceBranchOfBank.Text.Trim)
        If txtBSRCode.Text.Trim <> "" Then
            x.WriteElementString("FORM15CB:BsrCode", txtBSRCode.Text.Trim)
        End If
        ' An unfilled masked box ("__/__/____") is not a date and writes an empty PropDateRem. A
        ' valid date is reformatted as yyyy-MM-dd, whatever the local display format.
        If IsDate(mskRemittanceDate.Text) Then
            x.WriteElementString("FORM15CB:PropDateRem", CDate(mskRemittanceDate.Text).ToString("yyyy-MM-dd"))
        Else
            x.WriteElementString("FORM15CB:PropDateRem", "")
        End If
        If cboNatureOfRemittance.Text <> "" Then
            ' The category is the text after the first hyphen, trimmed.
            x.WriteElementString("FORM15CB:NatureRemCategory", cboNatureOfRemittance.Text.Split("-")(1).ToString().Trim())
        Else
            x.WriteElementString("FORM15CB:NatureRemCategory", "")
        End If
        If txtOtherNatureOfRemittance.Text.Trim <> "" Then
            x.WriteElementString("FORM15CB:NatureRemCode", txtOtherNatureOfRemittance.Text.Trim.ToUpper)
        End If
        If cboNatureOfRemittanceCode.Text <> "" Then
            ' The part after the first pipe is used. A non-empty text with no pipe fails the index
            ' and goes to ErrPart.
            x.WriteElementString("FORM15CB:RevPurCategory", cboNatureOfRemittanceCode.Text.Split("|")(1).ToString().Trim())
        Else
            x.WriteElementString("FORM15CB:RevPurCategory", "")
        End If
        If cboRBICode.Text <> "" Then
            ' The pipe count is checked here, so a non-empty RBI code text with no pipe omits
            ' RevPurCode instead of raising an error. Only an empty combo writes an empty element.
            If cboRBICode.Text.Split("|").Length > 1 Then
                x.WriteElementString("FORM15CB:RevPurCode", cboRBICode.Text.Split("|")(1).ToString().Trim())
            End If
        Else
            x.WriteElementString("FORM15CB:RevPurCode", "")
        End If

        If cboGrossUp.Text <> "" Then
            ' Only the first character of the choice is written, and the element is omitted when
            ' nothing is chosen. By contrast, RemittanceCharIndia below writes an empty element in
            ' that case.
            x.WriteElementString("FORM15CB:TaxPayGrossSecb", cboGrossUp.Text.Substring(0, 1))
        End If
        x.WriteEndElement() 'End RemittanceDetails

        x.WriteStartElement("FORM15CB:ItActDetails")
        If cboTaxabilityUnderITAct.Text <> "" Then
            x.WriteElementString("FORM15CB:RemittanceCharIndia", cboTaxabilityUnderITAct.Text.Substring(0, 1))
        Else
            x.WriteElementString("FORM15CB:RemittanceCharIndia", "")
        End If
        If txtReasonTaxability.Text <> "" Then
            x.WriteElementString("FORM15CB:ReasonNot", txtReasonTaxability.Text.Trim)
        End If
        If txtITSec.Text <> "" Then
            x.WriteElementString("FORM15CB:SecRemCovered", txtITSec.Text.Trim.ToUpper)
        End If
        x.WriteElementString("FORM15CB:AmtIncChrgIt", Val(txtAmtChargeableToTax.Text))
        x.WriteElementString("FORM15CB:TaxLiablIt", Val(txtTaxLiability.Text))
        If txtBasis.Text <> "" Then
            x.WriteElementString("FORM15CB:BasisDeterTax", txtBasis.Text.Trim.ToUpper)
        End If
        x.WriteEndElement() 'End ItActDetails

        x.WriteStartElement("FORM15CB:DTAADetails")
        If cboResCertificate.Text <> "" Then
            ' The yes/no style combos in this section follow one pattern. The first character is
            ' upper-cased, and an empty selection writes an empty element for the mandatory flags
            ' or omits the element for the optional ones.
            x.WriteElementString("FORM15CB:TaxResidCert", cboResCertificate.Text.Substring(0, 1).ToUpper)
        Else
            x.WriteElementString("FORM15CB:TaxResidCert", "")
        End If
        If txtRelDTAA.Text <> "" Then
            x.WriteElementString("FORM15CB:RelevantDtaa", txtRelDTAA.Text.Trim.ToUpper)
        End If
        If txtDTAAArtical.Text <> "" Then
            x.WriteElementString("FORM15CB:RelevantArtDtaa", txtDTAAArtical.Text.Trim.ToUpper)
        End If
        x.WriteElementString("FORM15CB:TaxIncDtaa", Val(txtTaxableIncomeDTAA.Text))
        x.WriteElementString("FORM15CB:TaxLiablDtaa", Val(txtDTAATAx.Text))
        If cboTechServices.Text <> "" Then
            x.WriteElementString("FORM15CB:RemForRoyFlg", cboTechServices.Text.Substring(0, 1).ToUpper)
        Else
            x.WriteElementString("FORM15CB:RemForRoyFlg", "")
        End If
        If txtRoyaltyArtical.Text <> "" Then
            x.WriteElementString("FORM15CB:ArtDtaa", txtRoyaltyArtical.Text.Trim.ToUpper)
        End If
        If txtRoyaltyTDSRate.Text <> "" Then
            ' The percent sign is stripped before Val, so "10.5%" is written as 10.5.
            x.WriteElementString("FORM15CB:RateTdsADtaa", Val(txtRoyaltyTDSRate.Text.Trim.Replace("%", "")))
        End If
        If cboBP.Text <> "" Then
            x.WriteElementString("FORM15CB:RemAcctBusIncFlg", cboBP.Text.Substring(0, 1).ToUpper)
        Else
            x.WriteElementString("FORM15CB:RemAcctBusIncFlg", "")
        End If
        If cboBPLiableToTaxInIndia.Text <> "" Then
            x.WriteElementString("FORM15CB:IncLiabIndiaFlg", cboBPLiableToTaxInIndia.Text.Substring(0, 1).ToUpper)
        End If
        If txtBPBasis.Text <> "" Then
            x.WriteElementString("FORM15CB:ArrAtRateDedTax", txtBPBasis.Text.Trim.ToUpper)
        End If
        If txtBPReasonDTAA.Text <> "" Then
            x.WriteElementString("FORM15CB:ReasonofReleventArtDtaa", txtBPReasonDTAA.Text.Trim.ToUpper)
        End If
        If cboCG.Text <> "" Then
            x.WriteElementString("FORM15CB:RemOnCapGainFlg", cboCG.Text.Substring(0, 1).ToUpper)
        Else
            x.WriteElementString("FORM15CB:RemOnCapGainFlg", "")
        End If
        If txtLTCG.Text <> "" Then
            x.WriteElementString("FORM15CB:AmtLongTrm", Val(txtLTCG.Text.Trim))
        End If
        If txtSTCG.Text <> "" Then
            x.WriteElementString("FORM15CB:AmtShortTrm", Val(txtSTCG.Text.Trim))
        End If
        If txtCGBasis.Text <> "" Then
            x.WriteElementString("FORM15CB:BasisTaxIncDtaa", txtCGBasis.Text.Trim.ToUpper)
        End If
        If cboOS.Text <> "" Then
            x.WriteElementString("FORM15CB:OtherRemDtaa", cboOS.Text.Substring(0, 1).ToUpper)
        Else
            x.WriteElementString("FORM15CB:OtherRemDtaa", "")
        End If
        If txtOSNature.Text <> "" Then
            x.WriteElementString("FORM15CB:NatureRemDtaa", txtOSNature.Text.Trim.ToUpper)
        End If
        If cboTaxable.Text <> "" Then
            x.WriteElementString("FORM15CB:TaxIndDtaaFlg", cboTaxable.Text.Substring(0, 1).ToUpper)
        End If
        If txtOSRate.Text <> "" Then
            ' Unlike the royalty rate above, this rate is written as upper-cased text rather than
            ' through Val, so any "%" typed in stays in the output.
            x.WriteElementString("FORM15CB:RateTdsDDtaa", txtOSRate.Text.Trim.ToUpper)
        End If
        If txtOSReason.Text <> "" Then
            x.WriteElementString("FORM15CB:RelArtDetlDDtaa", txtOSReason.Text.Trim.ToUpper)
        End If
        x.WriteEndElement() 'End DTAADetails

        x.WriteStartElement("FORM15CB:TDSDetails")
        x.WriteElementString("FORM15CB:AmtPayForgnTds", Val(txtTDSForeign.Text))
        x.WriteElementString("FORM15CB:AmtPayIndianTds", Val(txtTDSINR.Text))
        If cboTDSRate.Text <> "" Then
            ' The flag is the one-based position of the selection without zero padding, so the
            ' first item writes "1".
            x.WriteElementString("FORM15CB:RateTdsSecbFlg", cboTDSRate.SelectedIndex + 1)
        End If
        If txtRate.Text <> "" Then
            x.WriteElementString("FORM15CB:RateTdsSecB", Val(txtRate.Text.Replace("%", "")))
        End If
        If txtActualTDS.Text <> "" Then
            x.WriteElementString("FORM15CB:ActlAmtTdsForgn", Val(txtActualTDS.Text))
        End If
        ' The deduction date is omitted when the masked box does not hold a valid date. This
        ' differs from PropDateRem, which writes an empty element.
        If IsDate(mskTDSDate.Text) Then
            x.WriteElementString("FORM15CB:DednDateTds", CDate(mskTDSDate.Text).ToString("yyyy-MM-dd"))
        End If
        x.WriteEndElement() 'End TDSDetails

        x.WriteStartElement("FORM15CB:AcctntDetls")
        x.WriteElementString("FORM15CB:NameAcctnt", txtAccountantName.Text.Trim.ToUpper)
        x.WriteElementString("FORM15CB:NameFirmAcctnt", txtFirmName.Text.Trim.ToUpper)
        x.WriteStartElement("FORM15CB:AcctntAddrs")
        ' The accountant address follows the same rules as the remittee address: premises is
        ' optional and the country decides between Pincode and ZipCode. Here, though, RoadStreet
        ' is also omitted when empty.
        If txtAccountantPremises.Text <> "" Then
            x.WriteElementString("FORM15CB:PremisesBuildingVillage", txtAccountantPremises.Text.Trim)
        End If
        x.WriteElementString("FORM15CB:TownCityDistrict", txtAccountantCity.Text.Trim)
        x.WriteElementString("FORM15CB:FlatDoorBuilding", txtAccountantFlat.Text.Trim)
        x.WriteElementString("FORM15CB:AreaLocality", txtAccountantArea.Text.Trim)
        If cboAccountantCountry.Text = "India-91" Then
            If txtAccountantPIN.Text <> "" Then
                x.WriteElementString("FORM15CB:Pincode", txtAccountantPIN.Text.Trim)
            End If
        Else
            If txtAccountantPIN.Text <> "" Then
                x.WriteElementString("FORM15CB:ZipCode", txtAccountantPIN.Text.Trim)
            End If
        End If

        x.WriteElementString("Form:State", txtAccountantState.Text.Trim)
        If txtAccountantRoad.Text <> "" Then
            x.WriteElementString("FORM15CB:RoadStreet", txtAccountantRoad.Text.Trim)
        End If
        If cboAccountantCountry.Text <> "" Then
            ' As for the remittee, the country code is the text after the first hyphen, and a text
            ' without a hyphen goes to ErrPart.
            x.WriteElementString("FORM15CB:Country", cboAccountantCountry.Text.Split("-")(1).Trim)
        Else
            x.WriteElementString("FORM15CB:Country", "")
        End If
        x.WriteEndElement() 'End AcctntAddrs
        x.WriteElementString("FORM15CB:MembershipNumber", txtMembershipNumber.Text.Trim)
        x.WriteElementString("FORM15CB:RegNoAcctnt", txtRegistrationNumber.Text.Trim)
        x.WriteEndElement() 'End AcctntDetls

        x.WriteEndElement() 'End FORM15CB
        x.WriteEndDocument()
        ' Closing the writer flushes and releases the file, so the validation call can open it.
        x.Close()
        ' With x cleared, an error raised inside the validation call no longer deletes the file in
        ' ErrPart.
        x = Nothing

        CheckXMLFileForValidation(1)

ExitPart:
        Exit Sub
ErrPart:
        MsgBox("Error at frmForm15CB : btnGenerateXML_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        ' x is Nothing if the error happened before the writer was created, for example while
        ' building the default file name. In that case no file exists to remove.
        If x IsNot Nothing Then
            x.Close()
            File.Delete(saveFile.FileName)
        End If
        ' Resume clears the error state and leaves through ExitPart.
        Resume ExitPart
    End Sub

    Private Sub frmForm15CBNew_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error GoTo ErrPart
        Dim intLeftMargin, intTopMargin As Int16
        ' The form is attached as a child of the MDI parent and takes its colours and background
        ' images from the shared frmAssesseeIndex instance. That form must already be loaded.
        MdiParent = MDIParent1
        Me.BackColor = frmAssesseeIndex.BackColor

        ' Both table checks run before FillCombo and FillComboAccountant, which read the data that
        ' the combos are filled from.
        Call CheckForm15CBNewTable()
        Call CheckAccountantMasterTable()

        ' The flag stays True while controls are being assigned. ExitPart resets it on both the
        ' normal and the error path, because the error path resumes there.
        blnFormLoad = True
        Me.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.BackgroundImageLayout = ImageLayout.Stretch
        Panel1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel1.BackgroundImageLayout = ImageLayout.Stretch

        Panel2.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel2.BackgroundImageLayout = ImageLayout.Stretch

        blnFormLoad = True
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnDeleteForm.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnNew.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnDSC.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnGenerateXML.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnImportXML.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnMaster.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnRefreshList.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnUploadForm.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnValidateData.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnValidateXml.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage

        ' The year label, remitter name and PAN come from the currently selected assessee. The XML
        ' handler later reuses lblFY and txtPANTAN for the default file name.
        lblFY.Text = frmAssesseeIndex.cboFY.Text
        txtRemitterName.Text = strAssesseeName
        txtPANTAN.Text = frmAssesseeIndex.txtPAN.Text

        ' GetMargin fills the two margin variables by reference with the stored left and top
        ' offsets for this form.
        Call GetMargin("Form15CBNew", intLeftMargin, intTopMargin)
        txtLeft.Text = intLeftMargin
        txtTop.Text = intTopMargin
        ' Cleared only after both margin boxes have been assigned, so the flag ends loading as
        ' False regardless of what those assignments set.
        blnMarginChange = False

        ' An id of -1 marks the form as holding no saved record.
        lblID.Text = "-1"

        Call FillCombo()
        Call FillComboAccountant()
        ' The assessee name is appended to the caption on each load.
        Me.Text = Me.Text & "- " & strAssesseeName
ExitPart:
        blnFormLoad = False
        Exit Sub

ErrPart:
        MsgBox("Error at frmForm15CBNew : frmForm15CBNew_Load " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitPart
    End Sub

    Private Sub ResetForm()
        ' The id is reset before the question is asked, so the form is treated as a new record
        ' even when the user answers No and keeps the field contents.
        lblID.Text = -1
        If MsgBox("Do you want to clear the content of the Form for the New Form?", MsgBoxStyle.YesNo) = vbYes Then
            ' Remitter, accountant and margin fields are not in this list, so they keep their
            ' values for the next entry.
            cboPrefixBeneficiary.SelectedIndex = -1
            txtBeneficiaryName.Text = ""
            txtBeneficiaryFlat.Text = ""
            txtBeneficiaryPremises.Text = ""
            txtBeneficiaryRoad.Text = ""
            txtBeneficiaryArea.Text = ""
            txtBeneficiaryCity.Text = ""
            txtBeneficiaryState.Text = ""
            cboBeneficiaryCountry.SelectedIndex = -1
            txtBeneficiaryZIPCode.Text = ""

            cboRemittanceCountry.SelectedIndex = -1
            txtOtherCountry.Text = ""
            cboRemittanceCurrency.SelectedIndex = -1
            txtOtherCurrency.Text = ""
            txtRemittanceAmountPayableForeign.Text = ""
            txtRemittanceAmountPayableINR.Text = ""
            cboRemittanceNameOfBank.SelectedIndex = -1
            txtRemittanceOtherBank.Text = ""

            txtRemittanceBranchOfBank.Text = ""
            txtBSRCode.Text = ""
            ' The masked date boxes are reset to their empty mask pattern. IsDate rejects that
            ' pattern, so the XML handler treats these dates as unset.
            mskRemittanceDate.Text = "__/__/____"
            cboNatureOfRemittance.SelectedIndex = -1
            txtOtherNatureOfRemittance.Text = ""
            cboNatureOfRemittanceCode.SelectedIndex = -1
            cboRBICode.SelectedIndex = -1
            cboGrossUp.SelectedIndex = -1
            cboTaxabilityUnderITAct.SelectedIndex = -1
            txtReasonTaxability.Text = ""
            txtITSec.Text = ""
            txtAmtChargeableToTax.Text = ""
            txtTaxLiability.Text = ""

            txtBasis.Text = ""
            cboResCertificate.SelectedIndex = -1
            txtRelDTAA.Text = ""
            txtDTAAArtical.Text = ""
            txtTaxableIncomeDTAA.Text = ""
            txtDTAATAx.Text = ""

            cboTechServices.SelectedIndex = -1
            txtRoyaltyArtical.Text = ""
            txtRoyaltyTDSRate.Text = ""
            cboBP.SelectedIndex = -1
            cboBPLiableToTaxInIndia.SelectedIndex = -1
            txtBPIncome.Text = ""
            txtBPBasis.Text = ""
            txtBPReasonDTAA.Text = ""
            cboCG.SelectedIndex = -1
            txtLTCG.Text = ""
            txtSTCG.Text = ""
            txtCGBasis.Text = ""
            cboOS.SelectedIndex = -1
            txtOSNature.Text = ""
            cboTaxable.SelectedIndex = -1
            txtOSRate.Text = ""
            txtOSReason.Text = ""
            txtTDSForeign.Text = ""
            txtTDSINR.Text = ""
            cboTDSRate.SelectedIndex = -1
            txtRate.Text = ""
            txtActualTDS.Text = ""
            mskTDSDate.Text = "__/__/____"
            txtCertNo.Text = ""
        End If
    End Sub

    Private Sub btnNew_Click(sender As Object, e As EventArgs) Handles btnNew.Click
        Call ResetForm()
    End Sub

End Class
