' The form came without its layout code: the plainest layout with the controls its code uses,
' one after another in a scrolling panel (tab pages stay empty; menu items stand outside any strip).
Partial Class frmForm15CBNew

    Friend WithEvents pnlLayout As System.Windows.Forms.FlowLayoutPanel

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtBeneficiaryName = New System.Windows.Forms.TextBox()
        Me.txtRemitterName = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtBeneficiaryFlat = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtOtherCurrency = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cboRemittanceCountry = New System.Windows.Forms.ComboBox()
        Me.txtRemittanceAmountPayableINR = New System.Windows.Forms.TextBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.txtRemittanceAmountPayableForeign = New System.Windows.Forms.TextBox()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtRemittanceOtherBank = New System.Windows.Forms.TextBox()
        Me.txtRemittanceBranchOfBank = New System.Windows.Forms.TextBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.txtBSRCode = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.mskRemittanceDate = New System.Windows.Forms.MaskedTextBox()
        Me.cboGrossUp = New System.Windows.Forms.ComboBox()
        Me.txtAmtChargeableToTax = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtITSec = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtBasis = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtTaxLiability = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtDTAAArtical = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtRelDTAA = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.cboResCertificate = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtRoyaltyTDSRate = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtRoyaltyArtical = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.cboTechServices = New System.Windows.Forms.ComboBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtDTAATAx = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtTaxableIncomeDTAA = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.txtOSNature = New System.Windows.Forms.TextBox()
        Me.cboOS = New System.Windows.Forms.ComboBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.txtCGBasis = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtSTCG = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtLTCG = New System.Windows.Forms.TextBox()
        Me.cboCG = New System.Windows.Forms.ComboBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtBPBasis = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtBPIncome = New System.Windows.Forms.TextBox()
        Me.cboBP = New System.Windows.Forms.ComboBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.cboTaxable = New System.Windows.Forms.ComboBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.txtOSReason = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.txtOSRate = New System.Windows.Forms.TextBox()
        Me.Label329 = New System.Windows.Forms.Label()
        Me.Label330 = New System.Windows.Forms.Label()
        Me.txtTDSForeign = New System.Windows.Forms.TextBox()
        Me.Label328 = New System.Windows.Forms.Label()
        Me.txtTDSINR = New System.Windows.Forms.TextBox()
        Me.Label331 = New System.Windows.Forms.Label()
        Me.mskTDSDate = New System.Windows.Forms.MaskedTextBox()
        Me.Label335 = New System.Windows.Forms.Label()
        Me.txtActualTDS = New System.Windows.Forms.TextBox()
        Me.Label334 = New System.Windows.Forms.Label()
        Me.txtRate = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.txtCertNo = New System.Windows.Forms.TextBox()
        Me.txtFirmName = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.txtMembershipNumber = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.lblID = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnPreview = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtTop = New System.Windows.Forms.TextBox()
        Me.txtLeft = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label270 = New System.Windows.Forms.Label()
        Me.lblAssesseeNo = New System.Windows.Forms.Label()
        Me.cboPrefixRemitter = New System.Windows.Forms.ComboBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.cboIWe = New System.Windows.Forms.ComboBox()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.txtBeneficiaryCity = New System.Windows.Forms.TextBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.txtBeneficiaryArea = New System.Windows.Forms.TextBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.txtBeneficiaryRoad = New System.Windows.Forms.TextBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.txtBeneficiaryPremises = New System.Windows.Forms.TextBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.cboPrefixBeneficiary = New System.Windows.Forms.ComboBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.txtPANTAN = New System.Windows.Forms.TextBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.txtOtherCountry = New System.Windows.Forms.TextBox()
        Me.txtBeneficiaryZIPCode = New System.Windows.Forms.TextBox()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.txtBPReasonDTAA = New System.Windows.Forms.TextBox()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.cboBPLiableToTaxInIndia = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.txtReasonTaxability = New System.Windows.Forms.TextBox()
        Me.cboTaxabilityUnderITAct = New System.Windows.Forms.ComboBox()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.cboNatureOfRemittanceCode = New System.Windows.Forms.ComboBox()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.cboNatureOfRemittance = New System.Windows.Forms.ComboBox()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.cboRemittanceNameOfBank = New System.Windows.Forms.ComboBox()
        Me.cboBeneficiaryCountry = New System.Windows.Forms.ComboBox()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.cboRemittanceCurrency = New System.Windows.Forms.ComboBox()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.cboTDSRate = New System.Windows.Forms.ComboBox()
        Me.Label85 = New Label()
        Me.cboAccountantCountry = New ComboBox()
        Me.Label84 = New Label()
        Me.Label83 = New Label()
        Me.txtAccountantCity = New TextBox()
        Me.Label82 = New Label()
        Me.txtAccountantArea = New TextBox()
        Me.Label81 = New Label()
        Me.txtAccountantRoad = New TextBox()
        Me.Label80 = New Label()
        Me.txtAccountantPremises = New TextBox()
        Me.Label79 = New Label()
        Me.Label78 = New Label()
        Me.txtAccountantFlat = New TextBox()
        Me.txtRegistrationNumber = New TextBox()
        Me.txtAccountantPIN = New TextBox()
        Me.Label86 = New Label()
        Me.lnkNotification = New LinkLabel()
        Me.lnkInstruction = New LinkLabel()
        Me.btnValidateData = New System.Windows.Forms.Button()
        Me.tab15CB = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.btnUploadForm = New System.Windows.Forms.Button()
        Me.btnDSC = New System.Windows.Forms.Button()
        Me.btnValidateXml = New System.Windows.Forms.Button()
        Me.btnImportXML = New System.Windows.Forms.Button()
        Me.btnGenerateXML = New System.Windows.Forms.Button()
        Me.cboAccountantName = New System.Windows.Forms.ComboBox()
        Me.cboRBICode = New System.Windows.Forms.ComboBox()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtOtherNatureOfRemittance = New System.Windows.Forms.TextBox()
        Me.txtBeneficiaryState = New System.Windows.Forms.TextBox()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.btnRefreshList = New System.Windows.Forms.Button()
        Me.btnMaster = New System.Windows.Forms.Button()
        Me.sprValidation = New FarPoint.Win.Spread.FpSpread()
        Me.sprValidation_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.txtCAPAN = New System.Windows.Forms.TextBox()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.txtCAUserID = New System.Windows.Forms.TextBox()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.txtAccountantName = New System.Windows.Forms.TextBox()
        Me.lblFY = New System.Windows.Forms.Label()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.cboList = New System.Windows.Forms.ComboBox()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.btnDeleteForm = New System.Windows.Forms.Button()
        Me.txtAccountantState = New System.Windows.Forms.TextBox()
        Me.grpCAMaster = New System.Windows.Forms.GroupBox()
        Me.btnCancelCAMaster = New System.Windows.Forms.Button()
        Me.btnSaveCAMaster = New System.Windows.Forms.Button()
        Me.sprCAMaster = New FarPoint.Win.Spread.FpSpread()
        Me.sprCAMaster_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.txtCAPassword = New System.Windows.Forms.TextBox()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.mskCADOB = New System.Windows.Forms.MaskedTextBox()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.Label96 = New System.Windows.Forms.Label()
        Me.Label103 = New System.Windows.Forms.Label()
        Me.Label104 = New System.Windows.Forms.Label()
        Me.pnlLayout = New System.Windows.Forms.FlowLayoutPanel()
        Me.SuspendLayout()
        Me.Label3.AutoSize = True
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "FORM NO. 15CB  [See rule 37BB]"
        Me.Label106.AutoSize = True
        Me.Label106.Name = "Label106"
        Me.Label106.Text = "have examined the agreement (wherever applicable) between"
        Me.Label1.AutoSize = True
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Name of the Remitter *"
        Me.Label4.AutoSize = True
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Name of the Beneficiary *"
        Me.txtBeneficiaryName.Name = "txtBeneficiaryName"
        Me.txtRemitterName.Name = "txtRemitterName"
        Me.Label6.AutoSize = True
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Flat / Door / Building *"
        Me.txtBeneficiaryFlat.Name = "txtBeneficiaryFlat"
        Me.Label5.AutoSize = True
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Other Currency"
        Me.txtOtherCurrency.Name = "txtOtherCurrency"
        Me.Label12.AutoSize = True
        Me.Label12.Name = "Label12"
        Me.Label12.Text = "In Indian Rs. *"
        Me.Label7.AutoSize = True
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "1. Country to which remittance is made *"
        Me.cboRemittanceCountry.Items.AddRange(New Object() {"Afghanistan-93", "Albania-355", "Algeria-213", " Andorra-376", "Angola-244", "Antigua and Barbuda-1268", "Argentina-54", "Armenia-374", "Australia-61", "Austria-43", "Azerbaijan-994", "Bahamas-1242", "Bahrain-973", "Bangladesh-880", "Barbados-1246", "Belarus-375", "Belgium-32", "Belize-501", "Benin-229", "Bhutan-975", "Bolivia-591", "Bosnia and", "Herzegovina-387", "Botswana-267", "Brazil-55", "Brunei Darussalam-673", "Bulgaria-359", "Burkina Faso-226", "Burundi-257", "Cambodia-855", "Cameroon-237", "Canada-1", "Cape Verde-238", "Central African Republic-236", "Chad-235", "Chile-56", "China-86", "Colombia-57", "Comoros-270", "Congo-242", "Costa Rica-506", "Côte d'Ivoire (IVORY COAST)-225", "Croatia-385", "Cuba-53", "Cyprus-357", "Czech Republic-420", "Democratic People's Republic of", "Korea (North Korea)-850", "Democratic Republic of the Congo-243", "Denmark-45", "Djibouti-253", "Dominica-1767", "Dominican Republic-1809", "Ecuador-593", "Egypt-20", "El Salvador-503", "Equatorial Guinea-240", "Eritrea-291", "Estonia-372", "Ethiopia-251", "Fiji Islands-679", "Finland-358", "France-33", "Gabon-241", "Gambia-220", "Georgia-995", "Germany-49", "Ghana-233", "Greece-30", "Grenada-1473", "Guatemala-502", "Guinea-224", "Guinea Bissau-245", "Guyana-592", "Haiti-509", "Honduras-504", "Hungary-36", "Iceland-354", "India-91", "Indonesia-62", "Iran-98", "Iraq-964", "Ireland-353", "Israel-972", "Italy-5", "Jamaica-1876", "Japan-81", "Jordan-962", "Kazakhstan-7", "Kenya-254", "Kiribati-686", "Kuwait-965", "Kyrgyzstan-996", "Lao People's Democratic", "Republic-856", "Latvia-371", "Lebanon-961", "Lesotho-266", "Liberia-231", "Libya-218", "Liechtenstein-423", "Lithuania-370", "Luxembourg-352", "Macedonia-389", "Madagascar-261", "Malawi-265", "Malaysia-60", "Maldives-960", "Mali-223", "Malta-356", "Marshall Islands-692", "Mauritania-222", "Mauritius-230", "Mexico-52", "Micronesia-691", "Monaco-377", "Mongolia-976", "Montenegro-382", "Morocco-212", "Mozambique-258", "Myanmar-95", "Namibia-264", "Nauru-674", "Nepal-977", "Netherlands-31", "New Zealand-64", "Nicaragua-505", "Niger-227", "Nigeria-234", "Norway-47", "Oman-968", "Pakistan-92", "Palau-680", "Panama-507", "Papua New Guinea-675", "Paraguay-595", "Peru-51", "Philippines-63", "Poland-48", "Portugal-14", "Qatar-974", "Republic of Korea (South Korea)-82", "Republic of Moldova-373", "Romania-40", "Russian Federation-8", "Rwanda-250", "Saint Kitts and Nevis-1869", "Saint Lucia-1758", "Saint Vincent and the Grenadines-1784", "Samoa-685", "San Marino-378", "Sao Tome and Principe-239", "Saudi Arabia-966", "Senegal-221", "Serbia-381", "Seychelles-248", "Sierra Leone-232", "Singapore-65", "Slovakia-421", "Slovenia-386", "Solomon Islands-677", "Somalia-252", "South Africa-28", "South Sudan-211", "Spain-35", "Sri Lanka-94", "Sudan-249", "Suriname-597", "Swaziland-268", "Sweden-46", "Switzerland-41", "Syrian Arab Republic-963", "Tajikistan-992", "Thailand-66", "Timor Leste-670", "Togo-228", "Tonga-676", "Trinidad and Tobago-1868", "Tunisia-216", "Turkey-90", "Turkmenistan-993", "Tuvalu-688", "Uganda-256", "Ukraine-380", "United Arab Emirates-971", "United Kingdom of Great Britain and Northern Ireland-44", "United Republic of Tanzania-255", "United States of America-2", "Uruguay-598", "Uzbekistan-998", "Vanuatu-678", "Venezuela-58", "Vietnam-84", "Yemen-967", "Zambia-260", "Zimbabwe-263", "Others-9999"})
        Me.cboRemittanceCountry.Name = "cboRemittanceCountry"
        Me.txtRemittanceAmountPayableINR.Name = "txtRemittanceAmountPayableINR"
        Me.Label62.AutoSize = True
        Me.Label62.Name = "Label62"
        Me.Label62.Text = "In foreign currency *"
        Me.txtRemittanceAmountPayableForeign.Name = "txtRemittanceAmountPayableForeign"
        Me.Label73.AutoSize = True
        Me.Label73.Name = "Label73"
        Me.Label73.Text = "2. Amount payable:"
        Me.Label13.AutoSize = True
        Me.Label13.Name = "Label13"
        Me.Label13.Text = "Other Bank"
        Me.txtRemittanceOtherBank.Name = "txtRemittanceOtherBank"
        Me.txtRemittanceBranchOfBank.Name = "txtRemittanceBranchOfBank"
        Me.Label56.AutoSize = True
        Me.Label56.Name = "Label56"
        Me.Label56.Text = "Branch of the bank *"
        Me.Label74.AutoSize = True
        Me.Label74.Name = "Label74"
        Me.Label74.Text = "4. BSR code of the bank branch (7 digit)"
        Me.txtBSRCode.Name = "txtBSRCode"
        Me.Label8.AutoSize = True
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "B. Remittance Details"
        Me.Label9.AutoSize = True
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "7. In case the remittance is net of taxes, whether tax payable has been grossed up?"
        Me.Label14.AutoSize = True
        Me.Label14.Name = "Label14"
        Me.Label14.Text = "8. Taxability under the provisions of the Income-tax Act (without considering DTAA)"
        Me.Label11.AutoSize = True
        Me.Label11.Name = "Label11"
        Me.Label11.Text = "5. Proposed date of remittance (DD/MM/YYYY) *"
        Me.mskRemittanceDate.Name = "mskRemittanceDate"
        Me.cboGrossUp.Items.AddRange(New Object() {"Yes", "No"})
        Me.cboGrossUp.Name = "cboGrossUp"
        Me.txtAmtChargeableToTax.Name = "txtAmtChargeableToTax"
        Me.Label17.AutoSize = True
        Me.Label17.Name = "Label17"
        Me.Label17.Text = "(a) the relevant section of the Act under which the remittance is covered"
        Me.txtITSec.Name = "txtITSec"
        Me.Label16.AutoSize = True
        Me.Label16.Name = "Label16"
        Me.Label16.Text = "(b) the amount of income chargeable to tax *"
        Me.Label15.AutoSize = True
        Me.Label15.Name = "Label15"
        Me.Label15.Text = "(d) basis of determining taxable income and tax liability"
        Me.txtBasis.Name = "txtBasis"
        Me.Label18.AutoSize = True
        Me.Label18.Name = "Label18"
        Me.Label18.Text = "(c) the tax liability *"
        Me.txtTaxLiability.Name = "txtTaxLiability"
        Me.Label19.AutoSize = True
        Me.Label19.Name = "Label19"
        Me.Label19.Text = "(iii) Please specify relevant article of DTAA"
        Me.txtDTAAArtical.Name = "txtDTAAArtical"
        Me.Label24.AutoSize = True
        Me.Label24.Name = "Label24"
        Me.Label24.Text = "(ii) Please specify relevant DTAA"
        Me.txtRelDTAA.Name = "txtRelDTAA"
        Me.Label22.AutoSize = True
        Me.Label22.Name = "Label22"
        Me.Label22.Text = "(i) Whether tax residency certificate is obtained from the recipient of remittance *"
        Me.cboResCertificate.Items.AddRange(New Object() {"Yes", "No"})
        Me.cboResCertificate.Name = "cboResCertificate"
        Me.Label21.AutoSize = True
        Me.Label21.Name = "Label21"
        Me.Label21.Text = "9. If income is chargeable to tax in India and any relief is claimed under DTAA"
        Me.Label20.AutoSize = True
        Me.Label20.Name = "Label20"
        Me.Label20.Text = "(b) Rate of TDS required to be deducted in terms of such article of the applicable DTAA"
        Me.txtRoyaltyTDSRate.Name = "txtRoyaltyTDSRate"
        Me.Label28.AutoSize = True
        Me.Label28.Name = "Label28"
        Me.Label28.Text = "(a) Article of DTAA"
        Me.txtRoyaltyArtical.Name = "txtRoyaltyArtical"
        Me.Label29.AutoSize = True
        Me.Label29.Name = "Label29"
        Me.Label29.Text = "A. If the remittance is for royalties, fee for technical services, interest, dividend, etc. (not connected with permanent establishment)"
        Me.cboTechServices.Items.AddRange(New Object() {"Yes", "No"})
        Me.cboTechServices.Name = "cboTechServices"
        Me.Label27.AutoSize = True
        Me.Label27.Name = "Label27"
        Me.Label27.Text = "(v) Tax liability as per DTAA (in Indian Rs.)"
        Me.txtDTAATAx.Name = "txtDTAATAx"
        Me.Label25.AutoSize = True
        Me.Label25.Name = "Label25"
        Me.Label25.Text = "(iv) Taxable income as per DTAA (in Indian Rs.)"
        Me.txtTaxableIncomeDTAA.Name = "txtTaxableIncomeDTAA"
        Me.Label26.AutoSize = True
        Me.Label26.Name = "Label26"
        Me.Label26.Text = "B. In case the remittance is on account of business income"
        Me.Label37.AutoSize = True
        Me.Label37.Name = "Label37"
        Me.Label37.Text = "D. In case of other remittance not covered by sub-items A, B and C"
        Me.Label38.AutoSize = True
        Me.Label38.Name = "Label38"
        Me.Label38.Text = "(a) Please specify nature of remittance"
        Me.txtOSNature.Name = "txtOSNature"
        Me.cboOS.Items.AddRange(New Object() {"Yes", "No"})
        Me.cboOS.Name = "cboOS"
        Me.Label39.AutoSize = True
        Me.Label39.Name = "Label39"
        Me.Label39.Text = "(b) Whether taxable in India as per DTAA"
        Me.Label36.AutoSize = True
        Me.Label36.Name = "Label36"
        Me.Label36.Text = "(c) Basis of arriving at taxable income"
        Me.txtCGBasis.Name = "txtCGBasis"
        Me.Label33.AutoSize = True
        Me.Label33.Name = "Label33"
        Me.Label33.Text = "(b) Amount of short-term capital gains"
        Me.txtSTCG.Name = "txtSTCG"
        Me.Label34.AutoSize = True
        Me.Label34.Name = "Label34"
        Me.Label34.Text = "(a) Amount of long-term capital gains"
        Me.txtLTCG.Name = "txtLTCG"
        Me.cboCG.Items.AddRange(New Object() {"Yes", "No"})
        Me.cboCG.Name = "cboCG"
        Me.Label35.AutoSize = True
        Me.Label35.Name = "Label35"
        Me.Label35.Text = "C. In case the remittance is on account of capital gains"
        Me.Label32.AutoSize = True
        Me.Label32.Name = "Label32"
        Me.Label32.Text = "(b) If so, the basis of arriving at the rate of deduction of tax"
        Me.txtBPBasis.Name = "txtBPBasis"
        Me.Label31.AutoSize = True
        Me.Label31.Name = "Label31"
        Me.Label31.Text = "Amount of income liable to tax in India"
        Me.txtBPIncome.Name = "txtBPIncome"
        Me.cboBP.Items.AddRange(New Object() {"Yes", "No"})
        Me.cboBP.Name = "cboBP"
        Me.Label30.AutoSize = True
        Me.Label30.Name = "Label30"
        Me.Label30.Text = "Certificate of an accountant"
        Me.cboTaxable.Items.AddRange(New Object() {"Yes", "No"})
        Me.cboTaxable.Name = "cboTaxable"
        Me.Label40.AutoSize = True
        Me.Label40.Name = "Label40"
        Me.Label40.Text = "(d) If not, please furnish brief reasons thereof, specifying relevant article of DTAA"
        Me.txtOSReason.Name = "txtOSReason"
        Me.Label41.AutoSize = True
        Me.Label41.Name = "Label41"
        Me.Label41.Text = "(c) If yes, rate of TDS required to be deducted in terms of such article of the applicable DTAA"
        Me.txtOSRate.Name = "txtOSRate"
        Me.Label329.AutoSize = True
        Me.Label329.Name = "Label329"
        Me.Label329.Text = "10. Amount of TDS:"
        Me.Label330.AutoSize = True
        Me.Label330.Name = "Label330"
        Me.Label330.Text = "(i) In foreign currency *"
        Me.txtTDSForeign.Name = "txtTDSForeign"
        Me.Label328.AutoSize = True
        Me.Label328.Name = "Label328"
        Me.Label328.Text = "(ii) In Indian Rs. *"
        Me.txtTDSINR.Name = "txtTDSINR"
        Me.Label331.AutoSize = True
        Me.Label331.Name = "Label331"
        Me.Label331.Text = "13. Date of deduction of tax at source, if any (DD/MM/YYYY)"
        Me.mskTDSDate.Name = "mskTDSDate"
        Me.Label335.AutoSize = True
        Me.Label335.Name = "Label335"
        Me.Label335.Text = "12. Actual amount of remittance after TDS (in foreign currency)"
        Me.txtActualTDS.Name = "txtActualTDS"
        Me.Label334.AutoSize = True
        Me.Label334.Name = "Label334"
        Me.Label334.Text = "Rate of TDS (%) *"
        Me.txtRate.Name = "txtRate"
        Me.Label42.AutoSize = True
        Me.Label42.Name = "Label42"
        Me.Label42.Text = "Accountant"
        Me.Label43.AutoSize = True
        Me.Label43.Name = "Label43"
        Me.Label43.Text = "Name of the proprietorship / firm of the Accountant *"
        Me.Label44.AutoSize = True
        Me.Label44.Name = "Label44"
        Me.Label44.Text = "Certificate No."
        Me.txtCertNo.Name = "txtCertNo"
        Me.txtFirmName.Name = "txtFirmName"
        Me.Label46.AutoSize = True
        Me.Label46.Name = "Label46"
        Me.Label46.Text = "Membership No. of the Accountant *"
        Me.txtMembershipNumber.Name = "txtMembershipNumber"
        Me.Label47.AutoSize = True
        Me.Label47.Name = "Label47"
        Me.Label47.Text = "e-Filing login of the Accountant (for upload)"
        Me.Label49.AutoSize = True
        Me.Label49.Name = "Label49"
        Me.Label49.Text = "* Mandatory fields"
        Me.Label45.AutoSize = True
        Me.Label45.Name = "Label45"
        Me.Label45.Text = "Name of the Accountant *"
        Me.Label48.AutoSize = True
        Me.Label48.Name = "Label48"
        Me.Label48.Text = "Print margins"
        Me.lblID.AutoSize = True
        Me.lblID.Name = "lblID"
        Me.lblID.Visible = False
        Me.Panel1.Name = "Panel1"
        Me.btnSave.Text = "Save"
        Me.btnSave.Name = "btnSave"
        Me.btnPreview.Text = "Preview"
        Me.btnPreview.Name = "btnPreview"
        Me.btnClose.Text = "Close"
        Me.btnClose.Name = "btnClose"
        Me.Panel2.Name = "Panel2"
        Me.Label51.AutoSize = True
        Me.Label51.Name = "Label51"
        Me.Label51.Text = "Top"
        Me.GroupBox1.Name = "GroupBox1"
        Me.txtTop.Name = "txtTop"
        Me.txtLeft.Name = "txtLeft"
        Me.Label52.AutoSize = True
        Me.Label52.Name = "Label52"
        Me.Label52.Text = "Left"
        Me.Label270.AutoSize = True
        Me.Label270.Name = "Label270"
        Me.Label270.Text = "Assessee No."
        Me.Label270.Visible = False
        Me.lblAssesseeNo.AutoSize = True
        Me.lblAssesseeNo.Name = "lblAssesseeNo"
        Me.lblAssesseeNo.Visible = False
        Me.cboPrefixRemitter.Items.AddRange(New Object() {"Mr", "Ms", "M/s"})
        Me.cboPrefixRemitter.Name = "cboPrefixRemitter"
        Me.Label50.AutoSize = True
        Me.Label50.Name = "Label50"
        Me.Label50.Text = "Mr/Ms/M/s *"
        Me.Label53.AutoSize = True
        Me.Label53.Name = "Label53"
        Me.Label53.Text = "I/We *"
        Me.cboIWe.Items.AddRange(New Object() {"I", "We"})
        Me.cboIWe.Name = "cboIWe"
        Me.Label63.AutoSize = True
        Me.Label63.Name = "Label63"
        Me.Label63.Text = "Town / City / District *"
        Me.txtBeneficiaryCity.Name = "txtBeneficiaryCity"
        Me.Label61.AutoSize = True
        Me.Label61.Name = "Label61"
        Me.Label61.Text = "Area / Locality *"
        Me.txtBeneficiaryArea.Name = "txtBeneficiaryArea"
        Me.Label60.AutoSize = True
        Me.Label60.Name = "Label60"
        Me.Label60.Text = "Road / Street"
        Me.txtBeneficiaryRoad.Name = "txtBeneficiaryRoad"
        Me.Label59.AutoSize = True
        Me.Label59.Name = "Label59"
        Me.Label59.Text = "Premises / Building / Village"
        Me.txtBeneficiaryPremises.Name = "txtBeneficiaryPremises"
        Me.Label58.AutoSize = True
        Me.Label58.Name = "Label58"
        Me.Label58.Text = "(Beneficiary) requiring the above remittance as well as the relevant documents and books of account required"
        Me.Label57.AutoSize = True
        Me.Label57.Name = "Label57"
        Me.Label57.Text = "and Mr/Ms/M/s *"
        Me.cboPrefixBeneficiary.Items.AddRange(New Object() {"Mr", "Ms", "M/s"})
        Me.cboPrefixBeneficiary.Name = "cboPrefixBeneficiary"
        Me.Label55.AutoSize = True
        Me.Label55.Name = "Label55"
        Me.Label55.Text = "PAN of the Remitter"
        Me.txtPANTAN.Name = "txtPANTAN"
        Me.Label54.AutoSize = True
        Me.Label54.Name = "Label54"
        Me.Label54.Text = "A. Name and address of the beneficiary of the remittance"
        Me.Label67.AutoSize = True
        Me.Label67.Name = "Label67"
        Me.Label67.Text = "Other Country"
        Me.txtOtherCountry.Name = "txtOtherCountry"
        Me.txtBeneficiaryZIPCode.Name = "txtBeneficiaryZIPCode"
        Me.Label66.AutoSize = True
        Me.Label66.Name = "Label66"
        Me.Label66.Text = "PIN Code / ZIP Code"
        Me.Label65.AutoSize = True
        Me.Label65.Name = "Label65"
        Me.Label65.Text = "Country *"
        Me.Label64.AutoSize = True
        Me.Label64.Name = "Label64"
        Me.Label64.Text = "(c) If not, brief reasons thereof, specifying relevant article of DTAA"
        Me.txtBPReasonDTAA.Name = "txtBPReasonDTAA"
        Me.Label76.AutoSize = True
        Me.Label76.Name = "Label76"
        Me.Label76.Text = "(a) Whether such income is liable to tax in India"
        Me.cboBPLiableToTaxInIndia.Items.AddRange(New Object() {"Yes", "No"})
        Me.cboBPLiableToTaxInIndia.Name = "cboBPLiableToTaxInIndia"
        Me.Label23.AutoSize = True
        Me.Label23.Name = "Label23"
        Me.Label23.Text = "(iii) If yes,"
        Me.Label75.AutoSize = True
        Me.Label75.Name = "Label75"
        Me.Label75.Text = "(i) Is remittance chargeable to tax in India *"
        Me.Label72.AutoSize = True
        Me.Label72.Name = "Label72"
        Me.Label72.Text = "(ii) If not, reasons thereof"
        Me.txtReasonTaxability.Name = "txtReasonTaxability"
        Me.cboTaxabilityUnderITAct.Items.AddRange(New Object() {"Yes", "No"})
        Me.cboTaxabilityUnderITAct.Name = "cboTaxabilityUnderITAct"
        Me.Label71.AutoSize = True
        Me.Label71.Name = "Label71"
        Me.Label71.Text = "Category (purpose group) of remittance *"
        Me.cboNatureOfRemittanceCode.Items.AddRange(New Object() {"Capital Account|RB-0.1", "Foreign Direct Investments|RB-0.2", "Foreign Portfolio Investment|RB-0.3", "External Commercial Borrowings|RB-0.4", "Short term Loans|RB-0.5", "Banking Capital|RB-0.6", "Financial Derivatives and Others|RB-0.7", "External Assistance|RB-0.8", "Imports|RB-1.1", "Transport|RB-2.1", "Travel|RB-3.1", "Construction Services|RB-5.1", "Insurance and Pension Services|RB-6.1", "Financial Services|RB-7.1", "Telecommunication, Computer \u2013 Information  Services|RB-8.1", "Charges for the use of intellectual property n.i.e|RB-9.1", "Other Business Services|RB-10.1", "Personal, Cultural \u2013 Recreational services|RB-11.1", "Govt. not included elsewhere (G.n.i.e.)|RB-12.1", "Secondary Income|RB-13.1", "Primary Income|RB-14.1", "Others|RB-15.1", "Maintenance and repair services n.i.e|RB-16.1", "Manufacturing services (goods for processing)|RB-17.1"})
        Me.cboNatureOfRemittanceCode.Name = "cboNatureOfRemittanceCode"
        Me.Label70.AutoSize = True
        Me.Label70.Name = "Label70"
        Me.Label70.Text = "6. Nature of remittance as per agreement / document *"
        Me.cboNatureOfRemittance.Items.AddRange(New Object() {"ADVERTISEMENT FEE-16.1", "AMC CHARGES-16.2", "ARCHITECTURAL SERVICES-16.3", "BANDWIDTH CHARGES-16.4", "BROKEREAGE CHARGES-16.5", "BUSINESS INCOME OTHER THAN THAT COVERED BY CATEGORIES ABOVE-16.6", "CARGO HANDLING SERVICES INSPECTION and LOGISTICS SERVICES-16.7", "CELLULAR ROAMING CHARGES-16.8", "CHARTER HIRE CHARGES (SHIPPING)-16.9", "CLEARING and FORWARDING CHARGES-16.10", "COMMISSION-16.11", "COMMUNICATION CHARGES-16.12", "CONSULTING SERVICES-16.13", "DESIGNING FEE-16.14", "DIRECTORS FEES-16.15", "DIVIDEND-16.16", "DRILLING-16.17", "ENGINEERING SERVICES-16.18", "EQUIPMENT RENTAL CHARGES-16.19", "FABRICATION SERVICES-16.20", "FEES FOR TECHNICAL SERVICES/ FEES FOR INCLUDED SERVICES-16.21", "FREIGHT CHARGES-16.22", "INCOME FROM IMMOVEABLE PROPERTY-16.23", "INCOME FROM SHIPPING, INLAND WATERWAYS OR AIR TRANSPORT-16.24", "INSTALLATION and COMMISSIONING SERVICES-16.25", "INSURANCE COMMISSIONS-16.26", "INTEREST PAYMENT-16.27", "INVESTMENT INCOME-16.28", "LEASE PAYMENT-16.29", "LICENSING FEE-16.30", "LONG TERM CAPITAL GAINS-16.31", "MEMBERSHIP FEE-16.32", "MOBILESTATION CHARGES-16.33", "PAYMENTS FOR SOFTWARE BUNDLED WITH HARDWARE-16.34", "PAYMENTS TO PROFESSORS, TEACHERS OR RESEARCH SCHOLARS-16.35", "PAYMENTS TO SPORTS PERSON and ARTISTS-16.36", "PAYMENTS TO STUDENTS OR BUSINESS APPRENTICE-16.37", "PENSIONS(OTHER THAN THOSE RELATED TO PAST EMPLOYMENT)-16.38", "PROCESSING CHARGES-16.39", "PROFESSIONAL SERVICES-16.40", "PURCHASE OF SOFTWARE-16.41", "RandD CHARGES-16.42", "REGISTRATION CHARGES-16.43", "REIMBURSEMENT OF EXPENSES-16.44", "REPATRIATION OF SURPLUS FUNDS-16.45", "RETAINERSHIP FEES-16.46", "RETENTION FEES-16.47", "ROYALTY-16.48", "SALES AND MARKETING SERVICES-16.49", "SEISMIC DATA PROCESSING-16.50", "SHORT TERM CAPITAL GAINS-16.51", "SOFTWARE LICENCES-16.52", "SPONSORSHIP FEES-16.53", "SUBSCRIPTION FEES-16.54", "SUPERVISION CHARGES-16.55", "SURVEY FEES-16.56", "TELECASTING SERVICES-16.57", "TENDER FEES-16.58", "TESTING CHARGES-16.59", "TRAINING-16.60", "WARRANTY SERVICES-16.61", "WINNING FROM HORSE RACES-16.62", "WINNING FROM LOTTERIES, CROSSWORD PUZZLES, CARD GAMES AND OTHER GAMES OF ANY SORT-16.63", "CONSULAR RECEIPTS-16.64", "OTHER INCOME / OTHER (NOT IN THE NATURE OF INCOME)-16.99"})
        Me.cboNatureOfRemittance.Name = "cboNatureOfRemittance"
        Me.Label69.AutoSize = True
        Me.Label69.Name = "Label69"
        Me.Label69.Text = "3. Name of the bank *"
        Me.cboRemittanceNameOfBank.Items.AddRange(New Object() {"Abhyudaya Cooperative Bank", "Abu Dhabi Commercial Bank", "Ahmedabad Mercantile Cooperative Bank", "Akola Janata Commercial Cooperative Bank", "Allahabad Bank", "Almora Urban Co-Operative Bank Ltd", " Andhra Bank", " Andhra Pragathi Grameena Bank", "Apna Sahakari Bank Ltd", "Australia and New Zealand Banking Group Ltd", "Axis Bank", "Bank Internasional Indonesia", "Bank of America", "Bank of Bahrein and Kuwait", "Bank of Baroda", "Bank of Ceylon", "Bank of India", "Bank of Maharashtra", "Bank of Tokyo Mitsubishi Ltd", "Barclays Bank", "Bassein Catholic Co-Op Bank Ltd", "Bharat Cooperative Bank Mumbai Ltd", "Bharatiya Mahila Bank Ltd", "BNP Paribas Bank", "Canara Bank", "Capital Local Area Bank Ltd", "Catholic Syrian Bank", "Central Bank of India", "Chinatrust Commercial Bank", "CITI Bank", "Citizen Credit Cooperative Bank", "City Union Bank Ltd", "Commonwealth Bank of Australia", "Corporation Bank", "Credit Agricole Corporate and Investment Bank", "Credit Suisse AG", "DBS Bank Ltd", "DCB Bank Ltd", "Dena Bank", "Deposit Insurance and Credit Guarantee Corporation", "Deutsche Bank", "Dhanlaxmi Bank Ltd", "DICGC", "Doha Bank QSC", "Dombivli Nagari Sahakari Bank Ltd", "Export Import Bank of India", "Federal Bank Ltd", "Firstrand Bank Ltd", "G P Parsik Bank", "Gurgaon Gramin Bank Ltd", "HDFC Bank Ltd", "HSBX", "HSBC Bank Oman Saog", "ICICI Bank Ltd", "IDBI Ltd", "Indian Bank", "Indian Overseas Bank", "Indusind Bank Ltd", "Industrial and Commercial Bank of China Ltd", "ING Vysya Bank Ltd", "Jalgaon Janata Sahkari Bank Ltd", "Janakalyan Sahkari Bank Ltd", "Janaseva Sahakari Bank (Borivli) Ltd", "Janaseva Sahakari Bank Ltd", "Janata Sahakari Bank Ltd (Pune)", "Jankalyan Sahakari Bank Ltd", "JP Morgan Chase Bank NA", "Kallappanna Awade Ichalkaranji Janata Sahakari Bank Ltd", "Kalupur Commercial Cooperative Bank", "Kapol Cooperative Bank", "Karnataka Bank Ltd", "Karnataka Vikas Grameena Bank", "Karur Vysya Bank", "Kerala Gramin Bank", "Kotak Mahindra Bank", "Laxmi Vilas Bank", "Mahanagar Cooperative Bank Ltd", "Maharashtra State Cooperative Bank", "Mashreq Bank", "Mizuho Corporation Bank Ltd", "Nagar Urban Co-Operative Bank", "Nagpur Nagrik Sahakari Bank Ltd", "National Australia Bank", "New India Cooperative Bank Ltd", "NKGSB Cooperative Bank Ltd", "North Malabar Sahakari Bank Ltd", "Oman International Bank", "Oriental Bank of Commerce", "Pragathi Krishna Gramin Bank", "Prathama Bank", "Prime Co-Operative Bank Ltd", "Punjab and Maharashtra Cooperative Bank Ltd", "Punjab and Sind Bank", "Punjab National Bank", "Rabobank International", "Rajgurunagar Sahakari Bank Ltd", "Rajkot Nagarik Sahakari Bank Ltd", "Ratnakar Bank Ltd", "Reserve Bank of India", "Sahebrao Deshmukh Co-Op. Bank Ltd", "SBER Bank", "Shikshak Sahakari Bank Ltd", "Shinhan Bank", "Shri Chhatrapati Rajarshi Shahu Urban Co-Op Bank Ltd", "Societe Generale", "Solapur Janata Sahkari Bank Ltd", "South Indian Bank", "Standard Chartered Bank", "State Bank of Bikaner and Jaipur", "State Bank of Hyderabad", "State Bank of India", "State Bank of Mauritius Ltd", "State Bank of Mysore", "State Bank of Patiala", "State Bank of Travancore", "Sumitomo Mitsui Banking Corporation", "Sutex Cooperative Bank Ltd", "Syndicate Bank", "Tamil Nadu Mercantile Bank", "The A.P. Mahesh Co-Op Urban Bank Ltd", "The Akola District Central Co-Operative Bank", "The Andhra Pradesh State Coop Bank Ltd", "The Bank of Nova Scotia", "The Cosmos Cooperative Bank Ltd", "The Delhi State Cooperative Bank Ltd", "The Gadchiroli District Central Cooperative Bank Ltd", "The Greater Bombay Co-operative Bank Ltd", "The Gujarat Peoples Co-Op Bank", "The Jalgaon Peoples Co-Op Bank", "The Jammu and Kashmir Bank", "The Kalyan Janata Sahakari Bank Ltd", "The Kangra Central Cooperative Bank Ltd", "The Kangra Cooperative Bank Ltd", "The Karad Urban Co-op Bank Ltd", "The Karnataka State Apex Cooperative Bank Ltd", "The Kurmanchal Nagar Sahkari Bank Ltd", "The Mehsana Urban Cooperative Bank Ltd", "The Mumbai District Central Co-Op Bank Ltd", "The Muncipal Co Operative Bank Ltd, Mumbai", "The Nainital Bank Ltd", "The Nasik Merchants Co-Op Bank Ltd", "The Rajasthan State Cooperative Bank Ltd", "The Royal Bank of Scotland N.V.", "The Saraswat Cooperative Bank Ltd", "The Seva Vikas Co-Operative Bank Ltd", "The Shamrao Vithal Cooperative Bank Ltd", "The Surat District Co Operative Bank Ltd", "The Surat Peoples Co-Op Bank Ltd", "The Tamilnadu State Apex Cooperative Bank", "The Thane Bharat Sahakari Bank Ltd", "The Thane District Central Co-Op Bank Ltd", "The Varachha Co-Op. Bank Ltd", "The Vishweshwar Sahakari Bank Ltd", "The West Bengal State Cooperative Bank Ltd", "The Zeroastrian Cooperative Bank Limited", "TJSB Sahakari Bank Ltd", "Tumkur Grain Merchant Cooperative Bank Ltd", "UCO Bank", "Union Bank of India", "United Bank of India", "United Overseas Bank", "Vasai Vikas Sahakari Bank Ltd", "Vijaya Bank", "Westpac Banking Corporation", "Woori Bank", "Yes Bank Ltd", "Zila Sahkari Bank Ltd Ghaziabad", "The HASTI Co-Operative Bank Ltd", "Bandhan Bank Limited", "IDFC Bank Limited", "Industrial Bank of Korea", "National Bank of Abu Dhabi PJSC", "Surat National Cooperative Bank Limited", "Other Bank"})
        Me.cboRemittanceNameOfBank.Name = "cboRemittanceNameOfBank"
        Me.cboBeneficiaryCountry.Items.AddRange(New Object() {"Afghanistan-93", "Albania-355", "Algeria-213", " Andorra-376", "Angola-244", "Antigua and Barbuda-1268", "Argentina-54", "Armenia-374", "Australia-61", "Austria-43", "Azerbaijan-994", "Bahamas-1242", "Bahrain-973", "Bangladesh-880", "Barbados-1246", "Belarus-375", "Belgium-32", "Belize-501", "Benin-229", "Bhutan-975", "Bolivia-591", "Bosnia and", "Herzegovina-387", "Botswana-267", "Brazil-55", "Brunei Darussalam-673", "Bulgaria-359", "Burkina Faso-226", "Burundi-257", "Cambodia-855", "Cameroon-237", "Canada-1", "Cape Verde-238", "Central African Republic-236", "Chad-235", "Chile-56", "China-86", "Colombia-57", "Comoros-270", "Congo-242", "Costa Rica-506", "Côte d'Ivoire (IVORY COAST)-225", "Croatia-385", "Cuba-53", "Cyprus-357", "Czech Republic-420", "Democratic People's Republic of", "Korea (North Korea)-850", "Democratic Republic of the Congo-243", "Denmark-45", "Djibouti-253", "Dominica-1767", "Dominican Republic-1809", "Ecuador-593", "Egypt-20", "El Salvador-503", "Equatorial Guinea-240", "Eritrea-291", "Estonia-372", "Ethiopia-251", "Fiji Islands-679", "Finland-358", "France-33", "Gabon-241", "Gambia-220", "Georgia-995", "Germany-49", "Ghana-233", "Greece-30", "Grenada-1473", "Guatemala-502", "Guinea-224", "Guinea Bissau-245", "Guyana-592", "Haiti-509", "Honduras-504", "Hungary-36", "Iceland-354", "India-91", "Indonesia-62", "Iran-98", "Iraq-964", "Ireland-353", "Israel-972", "Italy-5", "Jamaica-1876", "Japan-81", "Jordan-962", "Kazakhstan-7", "Kenya-254", "Kiribati-686", "Kuwait-965", "Kyrgyzstan-996", "Lao People's Democratic", "Republic-856", "Latvia-371", "Lebanon-961", "Lesotho-266", "Liberia-231", "Libya-218", "Liechtenstein-423", "Lithuania-370", "Luxembourg-352", "Macedonia-389", "Madagascar-261", "Malawi-265", "Malaysia-60", "Maldives-960", "Mali-223", "Malta-356", "Marshall Islands-692", "Mauritania-222", "Mauritius-230", "Mexico-52", "Micronesia-691", "Monaco-377", "Mongolia-976", "Montenegro-382", "Morocco-212", "Mozambique-258", "Myanmar-95", "Namibia-264", "Nauru-674", "Nepal-977", "Netherlands-31", "New Zealand-64", "Nicaragua-505", "Niger-227", "Nigeria-234", "Norway-47", "Oman-968", "Pakistan-92", "Palau-680", "Panama-507", "Papua New Guinea-675", "Paraguay-595", "Peru-51", "Philippines-63", "Poland-48", "Portugal-14", "Qatar-974", "Republic of Korea (South Korea)-82", "Republic of Moldova-373", "Romania-40", "Russian Federation-8", "Rwanda-250", "Saint Kitts and Nevis-1869", "Saint Lucia-1758", "Saint Vincent and the Grenadines-1784", "Samoa-685", "San Marino-378", "Sao Tome and Principe-239", "Saudi Arabia-966", "Senegal-221", "Serbia-381", "Seychelles-248", "Sierra Leone-232", "Singapore-65", "Slovakia-421", "Slovenia-386", "Solomon Islands-677", "Somalia-252", "South Africa-28", "South Sudan-211", "Spain-35", "Sri Lanka-94", "Sudan-249", "Suriname-597", "Swaziland-268", "Sweden-46", "Switzerland-41", "Syrian Arab Republic-963", "Tajikistan-992", "Thailand-66", "Timor Leste-670", "Togo-228", "Tonga-676", "Trinidad and Tobago-1868", "Tunisia-216", "Turkey-90", "Turkmenistan-993", "Tuvalu-688", "Uganda-256", "Ukraine-380", "United Arab Emirates-971", "United Kingdom of Great Britain and Northern Ireland-44", "United Republic of Tanzania-255", "United States of America-2", "Uruguay-598", "Uzbekistan-998", "Vanuatu-678", "Venezuela-58", "Vietnam-84", "Yemen-967", "Zambia-260", "Zimbabwe-263", "Others-9999"})
        Me.cboBeneficiaryCountry.Name = "cboBeneficiaryCountry"
        Me.Label68.AutoSize = True
        Me.Label68.Name = "Label68"
        Me.Label68.Text = "Currency *"
        Me.cboRemittanceCurrency.Items.AddRange(New Object() {"AFGAHANI", "ALBANIAN LEK", "ALGERIAN DINAR", " AndORAN PESTA", "ANGOLAN NEW KWANZA", "ARGEBTINE PESOS", "ARMENIAN DRAM", "ARUBAN GUILDER", "AUSTRALIAN DOLLAR", "AUSTRIAN SCHILLING", "AZERBAIJAN MANAT", "BAHAMIAN DOLLAR", "BAHRAINI DINAR", "BANGLADESH TAKA", "BARBADOS DOLLAR", "BELARUSSIAN RUBLE", "BELGIAN FRANC", "BELIZE DOLLAR", "BERMUDIAN DOLLAR", "BHUTAN NGULTRUM", "BOLIVIAN BOLIVIANO", "BOTSWANA PULA", "BRAZILIAN REAL", "BRUNEI DOLLAR", "BULGARIAN LEV", "BURUNDI FRANC", "CBMBODIAN REIL", "CBNDIAN DOLLAR", "CBPE VERDE ESCUDO", "CBYMAN ISLANDS DOLLAR", "CFP FRANCS", "CHILEAN PESO", "COLOMBIAN PESO", "COMOROS FRANC", "COSTA RICBN COLON", "CROATIA KUNA", "CUBAN PESO", "CYPRUS POUND", "DANISH KRONE", "DEUTSCH MARK", "DJIBOUTI FRANC", "DOBRA", "DOMINICBN PESO", "EAST CBRRIBEAN DOLLAR", "ECUADOR SUCRE", "EGYPTIAN POUND", "EL SALVADOR COLON", "ESTONIAN KROON", "ETHOPIAN BIRR", "EURO", "FALKLAND ISLANDSPOUND", "FIJI DOLLAR", "FINISH MARKKA", "FRENCH FRANC", "GAMBIAN DALASI", "GEORGIAN LARI", "GHANA CEDI", "GIBRALTAR POUND", "GREEN DRACHMA", "GUATEMALA QUETZAL", "GUINEA FRANC", "GUINEA-BISSAU PESO", "GUYANA DOLLAR", "HAITI GOURDE", "HONDURAS LEMPIRA", "HONGKONG DOLLAR", "HRYVNIA", "HUNGARIAN FORINT", "ICELAND KRONA", "INDIAN RUPEE", "INDONESIAN RUPIAH", "IRANIAN RIAL", "IRAQI DINAR", "IRISH POUNDS", "ISRAELI SHEKEL", "ITALIAN LIRA", "JAMAICBN DOLLAR", "JAPANESE YEN", "JORDANIAN DINAR", "KAZAKSTAN TENGE", "KENYAN SHILLING", "KINA", "KORUNA", "KUWAITI DINAR", "KWACHA", "KYAT", "KYRGYZSTAN SOM", "LAOS KIP", "LATVIAN LAT", "LEBANESE POUND", "LEONE", "LESOTHO LOTI", "LIBERIAN DOLLAR", "LIBYAN DINAR", "LILANGENI", "LITHUANIAN LITAS", "LUXEMBOURG FRANCS", "MACBU PATACB", "MACEDONIAN DENAR", "MALAGASSY FRANC", "MALAWIAN KWACHA", "MALAYSIAN RINGGIT", "MALTESE LIRA", "MAURITANIAN OUGUIYA", "MAURITIUS RUPEE", "MEXICBN PESO", "MOLDOVAN LEU", "MONGOLIAN TUGRIK", "MORACCBN DIRHAM", "MOZAMBIQUE METICBL", "NAMIBIA DOLLAR", "NEPALESE RUPEE", "NETHERLAND ANTILLIAN GUILDER", "NETHERLANDS GUILDER", "NEW DINAR", "NEW TAIWAN DOLLAR", "NEW ZEALAND DOLLAR", "NICBRAGUAN CORDOBA ORO", "NIGERIAN NAIRA", "NORTH KOREAN WON", "NORWEGIAN KRONES", "PAKISTANI RUPEE", "PANAMAN BALBOA", "PARAGUAY GUARANI", "PARANGA", "PERUVIAN NUEVO SOL", "PESO", "PHILLIPINES PESOS", "POLISH ZLOTY", "PORTUGUESE ESCUDO", "POUND STERLING", "QATARI RIAL", "RAND", "RIAL OMANIS", "ROMANIAN LEU", "ROUBLE", "RWANDA FRANC", "SAUDI RIYAL", "SEYCHELLES RUPEE", "SINGAPORE DOLLAR", "SLOVAKI KORUNA", "SLOVENIAN TOLAR", "SOLOMAN ISLANDS DOLLAR", "SOMALI SHILLING", "SOUTH KOREAN WON", "SPANISH PESETA", ">SRI LANKA RUPEE", "ST. HELENA POUND", "SUDANESE DINAR", "SURINAME GUILDER", "SWEDISH KRONA", "SWISS FRANC", "SYRIAN POUND", "TAJIK ROUBLE", "TALA", "TANZANIAN SCHILLING", "THAI BAHTS", "TIMOR ESCUDO", "TRINIDAD & TOBAGO DOLLAR", "TURKEMENI MANAT", "TURKISH LIRA", "TURNISIAN DINAR", "UAE DIRHAM", "UGANDA SHILLING", "US DOLLAR", "UZBEKISTAN SUM", "VATU", "VENEZUELAN BOLIVAR", "VIETNAM DONG", "YEMENI RIAL", "YUAN RENMINBI", "ZAIRE", "ZIMBABWE DOLLAR", "CFA FRANC", "OTHERS"})
        Me.cboRemittanceCurrency.Name = "cboRemittanceCurrency"
        Me.Label77.AutoSize = True
        Me.Label77.Name = "Label77"
        Me.Label77.Text = "11. Rate of TDS as per *"
        Me.cboTDSRate.Items.AddRange(New Object() {"AS PER INCOME-TAX ACT", "AS PER DTAA"})
        Me.cboTDSRate.Name = "cboTDSRate"
        Me.Label85.AutoSize = True
        Me.Label85.Name = "Label85"
        Me.Label85.Text = "PIN Code / ZIP Code"
        Me.cboAccountantCountry.Items.AddRange(New Object() {"Afghanistan-93", "Albania-355", "Algeria-213", " Andorra-376", "Angola-244", "Antigua and Barbuda-1268", "Argentina-54", "Armenia-374", "Australia-61", "Austria-43", "Azerbaijan-994", "Bahamas-1242", "Bahrain-973", "Bangladesh-880", "Barbados-1246", "Belarus-375", "Belgium-32", "Belize-501", "Benin-229", "Bhutan-975", "Bolivia-591", "Bosnia and", "Herzegovina-387", "Botswana-267", "Brazil-55", "Brunei Darussalam-673", "Bulgaria-359", "Burkina Faso-226", "Burundi-257", "Cambodia-855", "Cameroon-237", "Canada-1", "Cape Verde-238", "Central African Republic-236", "Chad-235", "Chile-56", "China-86", "Colombia-57", "Comoros-270", "Congo-242", "Costa Rica-506", "Côte d'Ivoire (IVORY COAST)-225", "Croatia-385", "Cuba-53", "Cyprus-357", "Czech Republic-420", "Democratic People's Republic of", "Korea (North Korea)-850", "Democratic Republic of the Congo-243", "Denmark-45", "Djibouti-253", "Dominica-1767", "Dominican Republic-1809", "Ecuador-593", "Egypt-20", "El Salvador-503", "Equatorial Guinea-240", "Eritrea-291", "Estonia-372", "Ethiopia-251", "Fiji Islands-679", "Finland-358", "France-33", "Gabon-241", "Gambia-220", "Georgia-995", "Germany-49", "Ghana-233", "Greece-30", "Grenada-1473", "Guatemala-502", "Guinea-224", "Guinea Bissau-245", "Guyana-592", "Haiti-509", "Honduras-504", "Hungary-36", "Iceland-354", "India-91", "Indonesia-62", "Iran-98", "Iraq-964", "Ireland-353", "Israel-972", "Italy-5", "Jamaica-1876", "Japan-81", "Jordan-962", "Kazakhstan-7", "Kenya-254", "Kiribati-686", "Kuwait-965", "Kyrgyzstan-996", "Lao People's Democratic", "Republic-856", "Latvia-371", "Lebanon-961", "Lesotho-266", "Liberia-231", "Libya-218", "Liechtenstein-423", "Lithuania-370", "Luxembourg-352", "Macedonia-389", "Madagascar-261", "Malawi-265", "Malaysia-60", "Maldives-960", "Mali-223", "Malta-356", "Marshall Islands-692", "Mauritania-222", "Mauritius-230", "Mexico-52", "Micronesia-691", "Monaco-377", "Mongolia-976", "Montenegro-382", "Morocco-212", "Mozambique-258", "Myanmar-95", "Namibia-264", "Nauru-674", "Nepal-977", "Netherlands-31", "New Zealand-64", "Nicaragua-505", "Niger-227", "Nigeria-234", "Norway-47", "Oman-968", "Pakistan-92", "Palau-680", "Panama-507", "Papua New Guinea-675", "Paraguay-595", "Peru-51", "Philippines-63", "Poland-48", "Portugal-14", "Qatar-974", "Republic of Korea (South Korea)-82", "Republic of Moldova-373", "Romania-40", "Russian Federation-8", "Rwanda-250", "Saint Kitts and Nevis-1869", "Saint Lucia-1758", "Saint Vincent and the Grenadines-1784", "Samoa-685", "San Marino-378", "Sao Tome and Principe-239", "Saudi Arabia-966", "Senegal-221", "Serbia-381", "Seychelles-248", "Sierra Leone-232", "Singapore-65", "Slovakia-421", "Slovenia-386", "Solomon Islands-677", "Somalia-252", "South Africa-28", "South Sudan-211", "Spain-35", "Sri Lanka-94", "Sudan-249", "Suriname-597", "Swaziland-268", "Sweden-46", "Switzerland-41", "Syrian Arab Republic-963", "Tajikistan-992", "Thailand-66", "Timor Leste-670", "Togo-228", "Tonga-676", "Trinidad and Tobago-1868", "Tunisia-216", "Turkey-90", "Turkmenistan-993", "Tuvalu-688", "Uganda-256", "Ukraine-380", "United Arab Emirates-971", "United Kingdom of Great Britain and Northern Ireland-44", "United Republic of Tanzania-255", "United States of America-2", "Uruguay-598", "Uzbekistan-998", "Vanuatu-678", "Venezuela-58", "Vietnam-84", "Yemen-967", "Zambia-260", "Zimbabwe-263", "Others-9999"})
        Me.cboAccountantCountry.Name = "cboAccountantCountry"
        Me.Label84.AutoSize = True
        Me.Label84.Name = "Label84"
        Me.Label84.Text = "Country *"
        Me.Label83.AutoSize = True
        Me.Label83.Name = "Label83"
        Me.Label83.Text = "State *"
        Me.txtAccountantCity.Name = "txtAccountantCity"
        Me.Label82.AutoSize = True
        Me.Label82.Name = "Label82"
        Me.Label82.Text = "Town / City / District *"
        Me.txtAccountantArea.Name = "txtAccountantArea"
        Me.Label81.AutoSize = True
        Me.Label81.Name = "Label81"
        Me.Label81.Text = "Area / Locality *"
        Me.txtAccountantRoad.Name = "txtAccountantRoad"
        Me.Label80.AutoSize = True
        Me.Label80.Name = "Label80"
        Me.Label80.Text = "Road / Street"
        Me.txtAccountantPremises.Name = "txtAccountantPremises"
        Me.Label79.AutoSize = True
        Me.Label79.Name = "Label79"
        Me.Label79.Text = "Premises / Building / Village"
        Me.Label78.AutoSize = True
        Me.Label78.Name = "Label78"
        Me.Label78.Text = "Flat / Door / Building *"
        Me.txtAccountantFlat.Name = "txtAccountantFlat"
        Me.txtRegistrationNumber.Name = "txtRegistrationNumber"
        Me.txtAccountantPIN.Name = "txtAccountantPIN"
        Me.Label86.AutoSize = True
        Me.Label86.Name = "Label86"
        Me.Label86.Text = "Registration No. of the firm"
        Me.lnkNotification.AutoSize = True
        Me.lnkNotification.Name = "lnkNotification"
        Me.lnkNotification.Text = "Notification No. 93/2015 (Form 15CA / 15CB)"
        Me.lnkInstruction.AutoSize = True
        Me.lnkInstruction.Name = "lnkInstruction"
        Me.lnkInstruction.Text = "Instructions for Form 15CA / 15CB"
        Me.btnValidateData.Text = "Validate Data"
        Me.btnValidateData.AutoSize = True
        Me.btnValidateData.Name = "btnValidateData"
        Me.tab15CB.Size = New System.Drawing.Size(900, 40)
        Me.tab15CB.Name = "tab15CB"
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage2.Name = "TabPage2"
        Me.btnUploadForm.Text = "Upload Form"
        Me.btnUploadForm.AutoSize = True
        Me.btnUploadForm.Name = "btnUploadForm"
        Me.btnDSC.Text = "DSC Utility"
        Me.btnDSC.AutoSize = True
        Me.btnDSC.Name = "btnDSC"
        Me.btnValidateXml.Text = "Validate XML"
        Me.btnValidateXml.AutoSize = True
        Me.btnValidateXml.Name = "btnValidateXml"
        Me.btnImportXML.Text = "Import XML"
        Me.btnImportXML.AutoSize = True
        Me.btnImportXML.Name = "btnImportXML"
        Me.btnGenerateXML.Text = "Generate XML"
        Me.btnGenerateXML.AutoSize = True
        Me.btnGenerateXML.Name = "btnGenerateXML"
        Me.cboAccountantName.Name = "cboAccountantName"
        Me.cboRBICode.Name = "cboRBICode"
        Me.Label87.AutoSize = True
        Me.Label87.Name = "Label87"
        Me.Label87.Text = "RBI purpose code *"
        Me.Label10.AutoSize = True
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "Other Nature of remittance"
        Me.Label2.AutoSize = True
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "for ascertaining the nature of remittance and for determining the rate of deduction of tax at source as per Chapter XVII-B. I/We hereby certify the following:"
        Me.txtOtherNatureOfRemittance.Name = "txtOtherNatureOfRemittance"
        Me.txtBeneficiaryState.Name = "txtBeneficiaryState"
        Me.Label89.AutoSize = True
        Me.Label89.Name = "Label89"
        Me.Label89.Text = "Select Accountant (from the master)"
        Me.Label88.AutoSize = True
        Me.Label88.Name = "Label88"
        Me.Label88.Text = "State *"
        Me.btnRefreshList.Text = "Refresh List"
        Me.btnRefreshList.AutoSize = True
        Me.btnRefreshList.Name = "btnRefreshList"
        Me.btnMaster.Text = "Accountant Master"
        Me.btnMaster.AutoSize = True
        Me.btnMaster.Name = "btnMaster"
        Me.sprValidation.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprValidation_Sheet1})
        Me.sprValidation.Size = New System.Drawing.Size(900, 220)
        Me.sprValidation.Name = "sprValidation"
        Me.sprValidation_Sheet1.Columns.Get(0).Label = "Validation Errors"
        Me.sprValidation_Sheet1.Columns.Get(0).Width = 860.0!
        Me.txtCAPAN.Name = "txtCAPAN"
        Me.Label91.AutoSize = True
        Me.Label91.Name = "Label91"
        Me.Label91.Text = "PAN of the Accountant"
        Me.txtCAUserID.Name = "txtCAUserID"
        Me.Label90.AutoSize = True
        Me.Label90.Name = "Label90"
        Me.Label90.Text = "User ID"
        Me.txtAccountantName.Name = "txtAccountantName"
        Me.lblFY.AutoSize = True
        Me.lblFY.Name = "lblFY"
        Me.Label92.AutoSize = True
        Me.Label92.Name = "Label92"
        Me.Label92.Text = "F.Y."
        Me.cboList.Name = "cboList"
        Me.Label93.AutoSize = True
        Me.Label93.Name = "Label93"
        Me.Label93.Text = "Saved Form 15CB (Beneficiary)"
        Me.btnNew.Text = "New"
        Me.btnNew.Name = "btnNew"
        Me.btnDeleteForm.Text = "Delete Form"
        Me.btnDeleteForm.AutoSize = True
        Me.btnDeleteForm.Name = "btnDeleteForm"
        Me.txtAccountantState.Name = "txtAccountantState"
        Me.grpCAMaster.Name = "grpCAMaster"
        Me.grpCAMaster.Visible = False
        Me.btnCancelCAMaster.Text = "Close Accountant Master"
        Me.btnCancelCAMaster.AutoSize = True
        Me.btnCancelCAMaster.Name = "btnCancelCAMaster"
        Me.btnCancelCAMaster.Location = New System.Drawing.Point(200, 250)
        Me.btnSaveCAMaster.Text = "Save Accountant Master"
        Me.btnSaveCAMaster.AutoSize = True
        Me.btnSaveCAMaster.Name = "btnSaveCAMaster"
        Me.btnSaveCAMaster.Location = New System.Drawing.Point(12, 250)
        Me.sprCAMaster.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprCAMaster_Sheet1})
        Me.sprCAMaster.Location = New System.Drawing.Point(12, 20)
        Me.sprCAMaster.Size = New System.Drawing.Size(900, 220)
        Me.sprCAMaster.Name = "sprCAMaster"
        Me.sprCAMaster_Sheet1.DataAutoHeadings = False
        Me.sprCAMaster_Sheet1.DataAutoSizeColumns = False
        Me.sprCAMaster_Sheet1.ColumnCount = 17
        Me.sprCAMaster_Sheet1.Columns.Default.Width = 130.0!
        Me.sprCAMaster_Sheet1.Columns.Get(0).Label = "ID"
        Me.sprCAMaster_Sheet1.Columns.Get(1).Label = "Name"
        Me.sprCAMaster_Sheet1.Columns.Get(2).Label = "Firm Name"
        Me.sprCAMaster_Sheet1.Columns.Get(3).Label = "Flat"
        Me.sprCAMaster_Sheet1.Columns.Get(4).Label = "Premises"
        Me.sprCAMaster_Sheet1.Columns.Get(5).Label = "Road"
        Me.sprCAMaster_Sheet1.Columns.Get(6).Label = "Area"
        Me.sprCAMaster_Sheet1.Columns.Get(7).Label = "City"
        Me.sprCAMaster_Sheet1.Columns.Get(8).Label = "State"
        Me.sprCAMaster_Sheet1.Columns.Get(9).Label = "Country"
        Me.sprCAMaster_Sheet1.Columns.Get(10).Label = "PIN"
        Me.sprCAMaster_Sheet1.Columns.Get(11).Label = "Membership Number"
        Me.sprCAMaster_Sheet1.Columns.Get(12).Label = "Registration Number"
        Me.sprCAMaster_Sheet1.Columns.Get(13).Label = "CA User ID"
        Me.sprCAMaster_Sheet1.Columns.Get(14).Label = "CA PAN"
        Me.sprCAMaster_Sheet1.Columns.Get(15).Label = "CA DOB"
        Me.sprCAMaster_Sheet1.Columns.Get(16).Label = "CA Password"
        Me.sprCAMaster_Sheet1.Columns.Get(0).Width = 40.0!
        Me.txtCAPassword.Name = "txtCAPassword"
        Me.Label95.AutoSize = True
        Me.Label95.Name = "Label95"
        Me.Label95.Text = "Password"
        Me.mskCADOB.Name = "mskCADOB"
        Me.Label94.AutoSize = True
        Me.Label94.Name = "Label94"
        Me.Label94.Text = "Date of Birth (DD/MM/YYYY)"
        Me.TabPage3.Name = "TabPage3"
        Me.Label102.AutoSize = True
        Me.Label102.Name = "Label102"
        Me.Label102.Text = "Import a Form 15CB XML file"
        Me.Label101.AutoSize = True
        Me.Label101.Name = "Label101"
        Me.Label101.Text = "Step 5: Upload the form on the e-filing portal"
        Me.Label100.AutoSize = True
        Me.Label100.Name = "Label100"
        Me.Label100.Text = "Step 4: Sign the XML file with the DSC"
        Me.Label99.AutoSize = True
        Me.Label99.Name = "Label99"
        Me.Label99.Text = "Step 3: Validate the XML file"
        Me.Label98.AutoSize = True
        Me.Label98.Name = "Label98"
        Me.Label98.Text = "Step 2: Generate the XML file"
        Me.Label97.AutoSize = True
        Me.Label97.Name = "Label97"
        Me.Label97.Text = "Step 1: Validate the data"
        Me.Label96.AutoSize = True
        Me.Label96.Name = "Label96"
        Me.Label96.Text = "e-Filing of Form 15CB:"
        Me.Label103.AutoSize = True
        Me.Label103.Name = "Label103"
        Me.Label103.Text = "Errors found in validation:"
        Me.Label104.AutoSize = True
        Me.Label104.Name = "Label104"
        Me.Label104.Text = "Accountant master"
        Me.tab15CB.Controls.Add(Me.TabPage1)
        Me.tab15CB.Controls.Add(Me.TabPage2)
        Me.tab15CB.Controls.Add(Me.TabPage3)
        Me.grpCAMaster.Controls.Add(Me.sprCAMaster)
        Me.grpCAMaster.Controls.Add(Me.btnSaveCAMaster)
        Me.grpCAMaster.Controls.Add(Me.btnCancelCAMaster)
        Me.pnlLayout.Controls.Add(Me.Label270)
        Me.pnlLayout.Controls.Add(Me.lblAssesseeNo)
        Me.pnlLayout.Controls.Add(Me.Label92)
        Me.pnlLayout.Controls.Add(Me.lblFY)
        Me.pnlLayout.Controls.Add(Me.Label93)
        Me.pnlLayout.Controls.Add(Me.cboList)
        Me.pnlLayout.Controls.Add(Me.btnNew)
        Me.pnlLayout.Controls.Add(Me.btnDeleteForm)
        Me.pnlLayout.Controls.Add(Me.lnkNotification)
        Me.pnlLayout.Controls.Add(Me.lnkInstruction)
        Me.pnlLayout.Controls.Add(Me.Label3)
        Me.pnlLayout.Controls.Add(Me.Label30)
        Me.pnlLayout.Controls.Add(Me.Label53)
        Me.pnlLayout.Controls.Add(Me.cboIWe)
        Me.pnlLayout.Controls.Add(Me.Label106)
        Me.pnlLayout.Controls.Add(Me.Label50)
        Me.pnlLayout.Controls.Add(Me.cboPrefixRemitter)
        Me.pnlLayout.Controls.Add(Me.Label1)
        Me.pnlLayout.Controls.Add(Me.txtRemitterName)
        Me.pnlLayout.Controls.Add(Me.Label55)
        Me.pnlLayout.Controls.Add(Me.txtPANTAN)
        Me.pnlLayout.Controls.Add(Me.Label57)
        Me.pnlLayout.Controls.Add(Me.cboPrefixBeneficiary)
        Me.pnlLayout.Controls.Add(Me.Label4)
        Me.pnlLayout.Controls.Add(Me.txtBeneficiaryName)
        Me.pnlLayout.Controls.Add(Me.Label58)
        Me.pnlLayout.Controls.Add(Me.Label2)
        Me.pnlLayout.Controls.Add(Me.Label54)
        Me.pnlLayout.Controls.Add(Me.Label6)
        Me.pnlLayout.Controls.Add(Me.txtBeneficiaryFlat)
        Me.pnlLayout.Controls.Add(Me.Label59)
        Me.pnlLayout.Controls.Add(Me.txtBeneficiaryPremises)
        Me.pnlLayout.Controls.Add(Me.Label60)
        Me.pnlLayout.Controls.Add(Me.txtBeneficiaryRoad)
        Me.pnlLayout.Controls.Add(Me.Label61)
        Me.pnlLayout.Controls.Add(Me.txtBeneficiaryArea)
        Me.pnlLayout.Controls.Add(Me.Label63)
        Me.pnlLayout.Controls.Add(Me.txtBeneficiaryCity)
        Me.pnlLayout.Controls.Add(Me.Label88)
        Me.pnlLayout.Controls.Add(Me.txtBeneficiaryState)
        Me.pnlLayout.Controls.Add(Me.Label65)
        Me.pnlLayout.Controls.Add(Me.cboBeneficiaryCountry)
        Me.pnlLayout.Controls.Add(Me.Label66)
        Me.pnlLayout.Controls.Add(Me.txtBeneficiaryZIPCode)
        Me.pnlLayout.Controls.Add(Me.Label8)
        Me.pnlLayout.Controls.Add(Me.Label7)
        Me.pnlLayout.Controls.Add(Me.cboRemittanceCountry)
        Me.pnlLayout.Controls.Add(Me.Label67)
        Me.pnlLayout.Controls.Add(Me.txtOtherCountry)
        Me.pnlLayout.Controls.Add(Me.Label68)
        Me.pnlLayout.Controls.Add(Me.cboRemittanceCurrency)
        Me.pnlLayout.Controls.Add(Me.Label5)
        Me.pnlLayout.Controls.Add(Me.txtOtherCurrency)
        Me.pnlLayout.Controls.Add(Me.Label73)
        Me.pnlLayout.Controls.Add(Me.Label62)
        Me.pnlLayout.Controls.Add(Me.txtRemittanceAmountPayableForeign)
        Me.pnlLayout.Controls.Add(Me.Label12)
        Me.pnlLayout.Controls.Add(Me.txtRemittanceAmountPayableINR)
        Me.pnlLayout.Controls.Add(Me.Label69)
        Me.pnlLayout.Controls.Add(Me.cboRemittanceNameOfBank)
        Me.pnlLayout.Controls.Add(Me.Label13)
        Me.pnlLayout.Controls.Add(Me.txtRemittanceOtherBank)
        Me.pnlLayout.Controls.Add(Me.Label56)
        Me.pnlLayout.Controls.Add(Me.txtRemittanceBranchOfBank)
        Me.pnlLayout.Controls.Add(Me.Label74)
        Me.pnlLayout.Controls.Add(Me.txtBSRCode)
        Me.pnlLayout.Controls.Add(Me.Label11)
        Me.pnlLayout.Controls.Add(Me.mskRemittanceDate)
        Me.pnlLayout.Controls.Add(Me.Label70)
        Me.pnlLayout.Controls.Add(Me.cboNatureOfRemittance)
        Me.pnlLayout.Controls.Add(Me.Label10)
        Me.pnlLayout.Controls.Add(Me.txtOtherNatureOfRemittance)
        Me.pnlLayout.Controls.Add(Me.Label71)
        Me.pnlLayout.Controls.Add(Me.cboNatureOfRemittanceCode)
        Me.pnlLayout.Controls.Add(Me.Label87)
        Me.pnlLayout.Controls.Add(Me.cboRBICode)
        Me.pnlLayout.Controls.Add(Me.Label9)
        Me.pnlLayout.Controls.Add(Me.cboGrossUp)
        Me.pnlLayout.Controls.Add(Me.Label14)
        Me.pnlLayout.Controls.Add(Me.Label75)
        Me.pnlLayout.Controls.Add(Me.cboTaxabilityUnderITAct)
        Me.pnlLayout.Controls.Add(Me.Label72)
        Me.pnlLayout.Controls.Add(Me.txtReasonTaxability)
        Me.pnlLayout.Controls.Add(Me.Label23)
        Me.pnlLayout.Controls.Add(Me.Label17)
        Me.pnlLayout.Controls.Add(Me.txtITSec)
        Me.pnlLayout.Controls.Add(Me.Label16)
        Me.pnlLayout.Controls.Add(Me.txtAmtChargeableToTax)
        Me.pnlLayout.Controls.Add(Me.Label18)
        Me.pnlLayout.Controls.Add(Me.txtTaxLiability)
        Me.pnlLayout.Controls.Add(Me.Label15)
        Me.pnlLayout.Controls.Add(Me.txtBasis)
        Me.pnlLayout.Controls.Add(Me.Label21)
        Me.pnlLayout.Controls.Add(Me.Label22)
        Me.pnlLayout.Controls.Add(Me.cboResCertificate)
        Me.pnlLayout.Controls.Add(Me.Label24)
        Me.pnlLayout.Controls.Add(Me.txtRelDTAA)
        Me.pnlLayout.Controls.Add(Me.Label19)
        Me.pnlLayout.Controls.Add(Me.txtDTAAArtical)
        Me.pnlLayout.Controls.Add(Me.Label25)
        Me.pnlLayout.Controls.Add(Me.txtTaxableIncomeDTAA)
        Me.pnlLayout.Controls.Add(Me.Label27)
        Me.pnlLayout.Controls.Add(Me.txtDTAATAx)
        Me.pnlLayout.Controls.Add(Me.Label29)
        Me.pnlLayout.Controls.Add(Me.cboTechServices)
        Me.pnlLayout.Controls.Add(Me.Label28)
        Me.pnlLayout.Controls.Add(Me.txtRoyaltyArtical)
        Me.pnlLayout.Controls.Add(Me.Label20)
        Me.pnlLayout.Controls.Add(Me.txtRoyaltyTDSRate)
        Me.pnlLayout.Controls.Add(Me.Label26)
        Me.pnlLayout.Controls.Add(Me.cboBP)
        Me.pnlLayout.Controls.Add(Me.Label76)
        Me.pnlLayout.Controls.Add(Me.cboBPLiableToTaxInIndia)
        Me.pnlLayout.Controls.Add(Me.Label31)
        Me.pnlLayout.Controls.Add(Me.txtBPIncome)
        Me.pnlLayout.Controls.Add(Me.Label32)
        Me.pnlLayout.Controls.Add(Me.txtBPBasis)
        Me.pnlLayout.Controls.Add(Me.Label64)
        Me.pnlLayout.Controls.Add(Me.txtBPReasonDTAA)
        Me.pnlLayout.Controls.Add(Me.Label35)
        Me.pnlLayout.Controls.Add(Me.cboCG)
        Me.pnlLayout.Controls.Add(Me.Label34)
        Me.pnlLayout.Controls.Add(Me.txtLTCG)
        Me.pnlLayout.Controls.Add(Me.Label33)
        Me.pnlLayout.Controls.Add(Me.txtSTCG)
        Me.pnlLayout.Controls.Add(Me.Label36)
        Me.pnlLayout.Controls.Add(Me.txtCGBasis)
        Me.pnlLayout.Controls.Add(Me.Label37)
        Me.pnlLayout.Controls.Add(Me.cboOS)
        Me.pnlLayout.Controls.Add(Me.Label38)
        Me.pnlLayout.Controls.Add(Me.txtOSNature)
        Me.pnlLayout.Controls.Add(Me.Label39)
        Me.pnlLayout.Controls.Add(Me.cboTaxable)
        Me.pnlLayout.Controls.Add(Me.Label41)
        Me.pnlLayout.Controls.Add(Me.txtOSRate)
        Me.pnlLayout.Controls.Add(Me.Label40)
        Me.pnlLayout.Controls.Add(Me.txtOSReason)
        Me.pnlLayout.Controls.Add(Me.Label329)
        Me.pnlLayout.Controls.Add(Me.Label330)
        Me.pnlLayout.Controls.Add(Me.txtTDSForeign)
        Me.pnlLayout.Controls.Add(Me.Label328)
        Me.pnlLayout.Controls.Add(Me.txtTDSINR)
        Me.pnlLayout.Controls.Add(Me.Label77)
        Me.pnlLayout.Controls.Add(Me.cboTDSRate)
        Me.pnlLayout.Controls.Add(Me.Label334)
        Me.pnlLayout.Controls.Add(Me.txtRate)
        Me.pnlLayout.Controls.Add(Me.Label335)
        Me.pnlLayout.Controls.Add(Me.txtActualTDS)
        Me.pnlLayout.Controls.Add(Me.Label331)
        Me.pnlLayout.Controls.Add(Me.mskTDSDate)
        Me.pnlLayout.Controls.Add(Me.Label42)
        Me.pnlLayout.Controls.Add(Me.Label89)
        Me.pnlLayout.Controls.Add(Me.cboAccountantName)
        Me.pnlLayout.Controls.Add(Me.btnRefreshList)
        Me.pnlLayout.Controls.Add(Me.btnMaster)
        Me.pnlLayout.Controls.Add(Me.Label45)
        Me.pnlLayout.Controls.Add(Me.txtAccountantName)
        Me.pnlLayout.Controls.Add(Me.Label43)
        Me.pnlLayout.Controls.Add(Me.txtFirmName)
        Me.pnlLayout.Controls.Add(Me.Label78)
        Me.pnlLayout.Controls.Add(Me.txtAccountantFlat)
        Me.pnlLayout.Controls.Add(Me.Label79)
        Me.pnlLayout.Controls.Add(Me.txtAccountantPremises)
        Me.pnlLayout.Controls.Add(Me.Label80)
        Me.pnlLayout.Controls.Add(Me.txtAccountantRoad)
        Me.pnlLayout.Controls.Add(Me.Label81)
        Me.pnlLayout.Controls.Add(Me.txtAccountantArea)
        Me.pnlLayout.Controls.Add(Me.Label82)
        Me.pnlLayout.Controls.Add(Me.txtAccountantCity)
        Me.pnlLayout.Controls.Add(Me.Label83)
        Me.pnlLayout.Controls.Add(Me.txtAccountantState)
        Me.pnlLayout.Controls.Add(Me.Label84)
        Me.pnlLayout.Controls.Add(Me.cboAccountantCountry)
        Me.pnlLayout.Controls.Add(Me.Label85)
        Me.pnlLayout.Controls.Add(Me.txtAccountantPIN)
        Me.pnlLayout.Controls.Add(Me.Label86)
        Me.pnlLayout.Controls.Add(Me.txtRegistrationNumber)
        Me.pnlLayout.Controls.Add(Me.Label46)
        Me.pnlLayout.Controls.Add(Me.txtMembershipNumber)
        Me.pnlLayout.Controls.Add(Me.Label44)
        Me.pnlLayout.Controls.Add(Me.txtCertNo)
        Me.pnlLayout.Controls.Add(Me.Label47)
        Me.pnlLayout.Controls.Add(Me.Label91)
        Me.pnlLayout.Controls.Add(Me.txtCAPAN)
        Me.pnlLayout.Controls.Add(Me.Label90)
        Me.pnlLayout.Controls.Add(Me.txtCAUserID)
        Me.pnlLayout.Controls.Add(Me.Label95)
        Me.pnlLayout.Controls.Add(Me.txtCAPassword)
        Me.pnlLayout.Controls.Add(Me.Label94)
        Me.pnlLayout.Controls.Add(Me.mskCADOB)
        Me.pnlLayout.Controls.Add(Me.Label48)
        Me.pnlLayout.Controls.Add(Me.Label51)
        Me.pnlLayout.Controls.Add(Me.txtTop)
        Me.pnlLayout.Controls.Add(Me.Label52)
        Me.pnlLayout.Controls.Add(Me.txtLeft)
        Me.pnlLayout.Controls.Add(Me.Label49)
        Me.pnlLayout.Controls.Add(Me.btnSave)
        Me.pnlLayout.Controls.Add(Me.btnPreview)
        Me.pnlLayout.Controls.Add(Me.btnClose)
        Me.pnlLayout.Controls.Add(Me.Label96)
        Me.pnlLayout.Controls.Add(Me.Label97)
        Me.pnlLayout.Controls.Add(Me.btnValidateData)
        Me.pnlLayout.Controls.Add(Me.Label98)
        Me.pnlLayout.Controls.Add(Me.btnGenerateXML)
        Me.pnlLayout.Controls.Add(Me.Label99)
        Me.pnlLayout.Controls.Add(Me.btnValidateXml)
        Me.pnlLayout.Controls.Add(Me.Label100)
        Me.pnlLayout.Controls.Add(Me.btnDSC)
        Me.pnlLayout.Controls.Add(Me.Label101)
        Me.pnlLayout.Controls.Add(Me.btnUploadForm)
        Me.pnlLayout.Controls.Add(Me.Label102)
        Me.pnlLayout.Controls.Add(Me.btnImportXML)
        Me.pnlLayout.Controls.Add(Me.tab15CB)
        Me.pnlLayout.Controls.Add(Me.Label103)
        Me.pnlLayout.Controls.Add(Me.sprValidation)
        Me.pnlLayout.Controls.Add(Me.Label104)
        Me.pnlLayout.SetFlowBreak(Me.lnkInstruction, True)
        Me.pnlLayout.SetFlowBreak(Me.Label3, True)
        Me.pnlLayout.SetFlowBreak(Me.Label30, True)
        Me.pnlLayout.SetFlowBreak(Me.Label106, True)
        Me.pnlLayout.SetFlowBreak(Me.txtPANTAN, True)
        Me.pnlLayout.SetFlowBreak(Me.txtBeneficiaryName, True)
        Me.pnlLayout.SetFlowBreak(Me.Label58, True)
        Me.pnlLayout.SetFlowBreak(Me.Label2, True)
        Me.pnlLayout.SetFlowBreak(Me.Label54, True)
        Me.pnlLayout.SetFlowBreak(Me.txtBeneficiaryRoad, True)
        Me.pnlLayout.SetFlowBreak(Me.txtBeneficiaryState, True)
        Me.pnlLayout.SetFlowBreak(Me.txtBeneficiaryZIPCode, True)
        Me.pnlLayout.SetFlowBreak(Me.Label8, True)
        Me.pnlLayout.SetFlowBreak(Me.txtOtherCountry, True)
        Me.pnlLayout.SetFlowBreak(Me.txtOtherCurrency, True)
        Me.pnlLayout.SetFlowBreak(Me.txtRemittanceAmountPayableINR, True)
        Me.pnlLayout.SetFlowBreak(Me.txtRemittanceBranchOfBank, True)
        Me.pnlLayout.SetFlowBreak(Me.mskRemittanceDate, True)
        Me.pnlLayout.SetFlowBreak(Me.txtOtherNatureOfRemittance, True)
        Me.pnlLayout.SetFlowBreak(Me.cboRBICode, True)
        Me.pnlLayout.SetFlowBreak(Me.cboGrossUp, True)
        Me.pnlLayout.SetFlowBreak(Me.Label14, True)
        Me.pnlLayout.SetFlowBreak(Me.txtReasonTaxability, True)
        Me.pnlLayout.SetFlowBreak(Me.txtITSec, True)
        Me.pnlLayout.SetFlowBreak(Me.txtTaxLiability, True)
        Me.pnlLayout.SetFlowBreak(Me.txtBasis, True)
        Me.pnlLayout.SetFlowBreak(Me.Label21, True)
        Me.pnlLayout.SetFlowBreak(Me.cboResCertificate, True)
        Me.pnlLayout.SetFlowBreak(Me.txtDTAAArtical, True)
        Me.pnlLayout.SetFlowBreak(Me.txtDTAATAx, True)
        Me.pnlLayout.SetFlowBreak(Me.cboTechServices, True)
        Me.pnlLayout.SetFlowBreak(Me.txtRoyaltyTDSRate, True)
        Me.pnlLayout.SetFlowBreak(Me.cboBP, True)
        Me.pnlLayout.SetFlowBreak(Me.txtBPIncome, True)
        Me.pnlLayout.SetFlowBreak(Me.txtBPBasis, True)
        Me.pnlLayout.SetFlowBreak(Me.txtBPReasonDTAA, True)
        Me.pnlLayout.SetFlowBreak(Me.cboCG, True)
        Me.pnlLayout.SetFlowBreak(Me.txtSTCG, True)
        Me.pnlLayout.SetFlowBreak(Me.txtCGBasis, True)
        Me.pnlLayout.SetFlowBreak(Me.cboOS, True)
        Me.pnlLayout.SetFlowBreak(Me.cboTaxable, True)
        Me.pnlLayout.SetFlowBreak(Me.txtOSRate, True)
        Me.pnlLayout.SetFlowBreak(Me.txtOSReason, True)
        Me.pnlLayout.SetFlowBreak(Me.txtTDSINR, True)
        Me.pnlLayout.SetFlowBreak(Me.txtRate, True)
        Me.pnlLayout.SetFlowBreak(Me.txtActualTDS, True)
        Me.pnlLayout.SetFlowBreak(Me.mskTDSDate, True)
        Me.pnlLayout.SetFlowBreak(Me.Label42, True)
        Me.pnlLayout.SetFlowBreak(Me.btnMaster, True)
        Me.pnlLayout.SetFlowBreak(Me.txtFirmName, True)
        Me.pnlLayout.SetFlowBreak(Me.txtAccountantRoad, True)
        Me.pnlLayout.SetFlowBreak(Me.txtAccountantState, True)
        Me.pnlLayout.SetFlowBreak(Me.txtAccountantPIN, True)
        Me.pnlLayout.SetFlowBreak(Me.txtMembershipNumber, True)
        Me.pnlLayout.SetFlowBreak(Me.txtCertNo, True)
        Me.pnlLayout.SetFlowBreak(Me.Label47, True)
        Me.pnlLayout.SetFlowBreak(Me.mskCADOB, True)
        Me.pnlLayout.SetFlowBreak(Me.txtLeft, True)
        Me.pnlLayout.SetFlowBreak(Me.Label49, True)
        Me.pnlLayout.SetFlowBreak(Me.btnClose, True)
        Me.pnlLayout.SetFlowBreak(Me.Label96, True)
        Me.pnlLayout.SetFlowBreak(Me.btnValidateXml, True)
        Me.pnlLayout.SetFlowBreak(Me.btnImportXML, True)
        Me.pnlLayout.SetFlowBreak(Me.tab15CB, True)
        Me.pnlLayout.SetFlowBreak(Me.sprValidation, True)
        Me.pnlLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlLayout.AutoScroll = True
        Me.pnlLayout.Name = "pnlLayout"
        Me.ClientSize = New System.Drawing.Size(1000, 650)
        ' The accountant master is shown over the page (btnMaster_Click places it). The hidden record
        ' number is kept out of the scrolling panel: Mono lays the panel out again on each change of a
        ' label's text, and a layout while scrolled down puts all its rows on its top line.
        Me.Controls.Add(Me.grpCAMaster)
        Me.Controls.Add(Me.lblID)
        Me.Controls.Add(Me.pnlLayout)
        Me.Name = "frmForm15CBNew"
        Me.Text = "Form 15CB"
        Me.ResumeLayout(False)
    End Sub

End Class
