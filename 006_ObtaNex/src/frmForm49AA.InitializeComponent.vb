' The form came without its layout code: the plainest layout with the controls its code uses,
' one after another in a scrolling panel (tab pages stay empty; menu items stand outside any strip).
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmForm49AA

    Friend WithEvents pnlLayout As System.Windows.Forms.FlowLayoutPanel

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.txtRepPIN = New System.Windows.Forms.TextBox()
        Me.txtRepTaluka = New System.Windows.Forms.TextBox()
        Me.txtRepPremises = New System.Windows.Forms.TextBox()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.txtRepDist = New System.Windows.Forms.TextBox()
        Me.txtRepFlat = New System.Windows.Forms.TextBox()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.txtRepMiddleName = New System.Windows.Forms.TextBox()
        Me.txtRepFirstName = New System.Windows.Forms.TextBox()
        Me.txtRepLastName = New System.Windows.Forms.TextBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.chkRepPrefix4 = New System.Windows.Forms.CheckBox()
        Me.chkRepPrefix3 = New System.Windows.Forms.CheckBox()
        Me.chkRepPrefix2 = New System.Windows.Forms.CheckBox()
        Me.chkRepPrefix1 = New System.Windows.Forms.CheckBox()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.cboProofAddress = New System.Windows.Forms.ComboBox()
        Me.cboProofIdentity = New System.Windows.Forms.ComboBox()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.txtMandatoryCertificates = New System.Windows.Forms.TextBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.txtCountryofCitizenship = New System.Windows.Forms.TextBox()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.cboOccupationDetails = New System.Windows.Forms.ComboBox()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.cboCitizenshipStatus = New System.Windows.Forms.ComboBox()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.cboMaritalStatus = New System.Windows.Forms.ComboBox()
        Me.chkFinancialIns = New System.Windows.Forms.CheckBox()
        Me.chkNonGovOrg = New System.Windows.Forms.CheckBox()
        Me.chkCharitableOrg = New System.Windows.Forms.CheckBox()
        Me.chkBodyCorporate = New System.Windows.Forms.CheckBox()
        Me.chkPublicCompany = New System.Windows.Forms.CheckBox()
        Me.chkPrivateCompany = New System.Windows.Forms.CheckBox()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.chkStockExchangeNo = New System.Windows.Forms.CheckBox()
        Me.chkStockExchangeYes = New System.Windows.Forms.CheckBox()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.txtNetwoth = New System.Windows.Forms.TextBox()
        Me.txtGrossINR = New System.Windows.Forms.TextBox()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.chkControlNo = New System.Windows.Forms.CheckBox()
        Me.chkControlYes = New System.Windows.Forms.CheckBox()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.txtStockExchange = New System.Windows.Forms.TextBox()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.chkPawningNo = New System.Windows.Forms.CheckBox()
        Me.chkPawningYes = New System.Windows.Forms.CheckBox()
        Me.chkGamingNo = New System.Windows.Forms.CheckBox()
        Me.chkGamingYes = New System.Windows.Forms.CheckBox()
        Me.chkForeignExchangeNo = New System.Windows.Forms.CheckBox()
        Me.chkForeignExchangeYes = New System.Windows.Forms.CheckBox()
        Me.Label96 = New System.Windows.Forms.Label()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.Label93 = New Label()
        Me.chkPoliticalYes = New CheckBox()
        Me.Label99 = New Label()
        Me.Label98 = New Label()
        Me.Label97 = New Label()
        Me.txtTIN = New TextBox()
        Me.Label100 = New Label()
        Me.chkRelatedPoliticalNo = New CheckBox()
        Me.chkRelatedPoliticalYes = New CheckBox()
        Me.chkPoliticalNo = New CheckBox()
        Me.mskVerifyDate = New MaskedTextBox()
        Me.Label101 = New Label()
        Me.txtPlace = New TextBox()
        Me.Label102 = New Label()
        Me.Label103 = New Label()
        Me.txtCapacity = New TextBox()
        Me.txtName = New TextBox()
        Me.Label104 = New Label()
        Me.Label105 = New Label()
        Me.lblID = New Label()
        Me.Panel2 = New Panel()
        Me.cmdResAddFill1 = New Button()
        Me.cmdOffAddFill1 = New Button()
        Me.Label2 = New Label()
        Me.Label4 = New Label()
        Me.Label5 = New Label()
        Me.lblAssesseeNo = New Label()
        Me.btnNew = New Button()
        Me.btnSave = New Button()
        Me.btnPreview = New Button()
        Me.btnPrint = New Button()
        Me.btnDeleteForm = New Button()
        Me.btnAnnexureABC = New Button()
        Me.btnInstruction = New Button()
        Me.btnClose = New Button()
        Me.GroupBox1 = New GroupBox()
        Me.txtTop = New TextBox()
        Me.txtLeft = New TextBox()
        Me.Label106 = New Label()
        Me.Label107 = New Label()
        Me.txtRepPO = New TextBox()
        Me.txtOffPO = New TextBox()
        Me.txtResPO = New TextBox()
        Me.grpAnnexure = New GroupBox()
        Me.txt1BankAddress = New TextBox()
        Me.Label116 = New Label()
        Me.msk1Date = New MaskedTextBox()
        Me.Label115 = New Label()
        Me.txt1Place = New TextBox()
        Me.Label114 = New Label()
        Me.txt1Capacity = New TextBox()
        Me.Label113 = New Label()
        Me.Label112 = New Label()
        Me.txt1CertifyingName = New TextBox()
        Me.Label111 = New Label()
        Me.Label110 = New Label()
        Me.txt1Type = New TextBox()
        Me.Label109 = New Label()
        Me.Label108 = New Label()
        Me.btnCloseAnnexure = New Button()
        Me.btnPrintAnnexure = New Button()
        Me.cboPendingPAN = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtAONo = New System.Windows.Forms.TextBox()
        Me.txtRangeCode = New System.Windows.Forms.TextBox()
        Me.txtAOType = New System.Windows.Forms.TextBox()
        Me.txtAreaCode = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtMiddleName = New System.Windows.Forms.TextBox()
        Me.txtFirstName = New System.Windows.Forms.TextBox()
        Me.txtLastName = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.chkPrefix4 = New System.Windows.Forms.CheckBox()
        Me.chkPrefix3 = New System.Windows.Forms.CheckBox()
        Me.chkPrefix2 = New System.Windows.Forms.CheckBox()
        Me.chkPrefix1 = New System.Windows.Forms.CheckBox()
        Me.Check1 = New System.Windows.Forms.CheckBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtAbbreviation = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtOthMiddleName = New System.Windows.Forms.TextBox()
        Me.txtOthFirstName = New System.Windows.Forms.TextBox()
        Me.txtOthLastName = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.chkOtherNameNo = New System.Windows.Forms.CheckBox()
        Me.chkOtherNameYes = New System.Windows.Forms.CheckBox()
        Me.Check2 = New System.Windows.Forms.CheckBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.chkOtherPrefix4 = New System.Windows.Forms.CheckBox()
        Me.chkOtherPrefix3 = New System.Windows.Forms.CheckBox()
        Me.chkOtherPrefix2 = New System.Windows.Forms.CheckBox()
        Me.chkOtherPrefix1 = New System.Windows.Forms.CheckBox()
        Me.chkMothersName = New System.Windows.Forms.CheckBox()
        Me.chkFathersName = New System.Windows.Forms.CheckBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtMotherMiddleName = New System.Windows.Forms.TextBox()
        Me.txtMotherFirstName = New System.Windows.Forms.TextBox()
        Me.txtMotherLastName = New System.Windows.Forms.TextBox()
        Me.txtFatherMiddleName = New System.Windows.Forms.TextBox()
        Me.txtFatherFirstName = New System.Windows.Forms.TextBox()
        Me.txtFatherLastName = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.mskDOB = New System.Windows.Forms.MaskedTextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.chkSexFemale = New System.Windows.Forms.CheckBox()
        Me.chkSexMale = New System.Windows.Forms.CheckBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.btnPreviewAnnexure = New System.Windows.Forms.Button()
        Me.btnSaveAnnexure = New System.Windows.Forms.Button()
        Me.cboCitizenshipCountry = New System.Windows.Forms.ComboBox()
        Me.cboOfficeCountryName = New System.Windows.Forms.ComboBox()
        Me.cboResCountryName = New System.Windows.Forms.ComboBox()
        Me.cboRepState = New System.Windows.Forms.ComboBox()
        Me.cboOffState = New System.Windows.Forms.ComboBox()
        Me.cboResState = New System.Windows.Forms.ComboBox()
        Me.txtOffFlat = New System.Windows.Forms.TextBox()
        Me.txtOfficeName = New System.Windows.Forms.TextBox()
        Me.txtResPIN = New System.Windows.Forms.TextBox()
        Me.txtResTaluka = New System.Windows.Forms.TextBox()
        Me.txtResPremises = New System.Windows.Forms.TextBox()
        Me.txtResFlat = New System.Windows.Forms.TextBox()
        Me.txtResDist = New System.Windows.Forms.TextBox()
        Me.txtOffPIN = New System.Windows.Forms.TextBox()
        Me.txtOffTaluka = New System.Windows.Forms.TextBox()
        Me.txtOffPremises = New System.Windows.Forms.TextBox()
        Me.txtOffDist = New System.Windows.Forms.TextBox()
        Me.chkTrusts = New System.Windows.Forms.CheckBox()
        Me.chkAJP = New System.Windows.Forms.CheckBox()
        Me.chkLocalAuthority = New System.Windows.Forms.CheckBox()
        Me.chkLtdPartnership = New System.Windows.Forms.CheckBox()
        Me.chkGovernment = New System.Windows.Forms.CheckBox()
        Me.chkBOI = New System.Windows.Forms.CheckBox()
        Me.chkAOP = New System.Windows.Forms.CheckBox()
        Me.chkPartnershipFirm = New System.Windows.Forms.CheckBox()
        Me.chkCompany = New System.Windows.Forms.CheckBox()
        Me.chkHUF = New System.Windows.Forms.CheckBox()
        Me.chkIndividual = New System.Windows.Forms.CheckBox()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.txtPhone = New System.Windows.Forms.TextBox()
        Me.txtSTDCode = New System.Windows.Forms.TextBox()
        Me.txtCountryCode = New System.Windows.Forms.TextBox()
        Me.optCommAddr2 = New System.Windows.Forms.RadioButton()
        Me.optCommAddr1 = New System.Windows.Forms.RadioButton()
        Me.txtRegNo = New System.Windows.Forms.TextBox()
        Me.txtISDCode = New System.Windows.Forms.TextBox()
        Me.cboBussCode = New System.Windows.Forms.ComboBox()
        Me.chkNoIncone = New System.Windows.Forms.CheckBox()
        Me.chkOtherSource = New System.Windows.Forms.CheckBox()
        Me.chkCapitalGain = New System.Windows.Forms.CheckBox()
        Me.chkHouse = New System.Windows.Forms.CheckBox()
        Me.chkBusiness = New System.Windows.Forms.CheckBox()
        Me.chkSalary = New System.Windows.Forms.CheckBox()
        Me.pnlLayout = New System.Windows.Forms.FlowLayoutPanel()
        Me.SuspendLayout()
        Me.txtRepPIN.Name = "txtRepPIN"
        Me.txtRepTaluka.Name = "txtRepTaluka"
        Me.txtRepPremises.Name = "txtRepPremises"
        Me.Label71.AutoSize = True
        Me.Label71.Name = "Label71"
        Me.Label72.AutoSize = True
        Me.Label72.Name = "Label72"
        Me.Label73.AutoSize = True
        Me.Label73.Name = "Label73"
        Me.Label74.AutoSize = True
        Me.Label74.Name = "Label74"
        Me.txtRepDist.Name = "txtRepDist"
        Me.txtRepFlat.Name = "txtRepFlat"
        Me.Label75.AutoSize = True
        Me.Label75.Name = "Label75"
        Me.Label76.AutoSize = True
        Me.Label76.Name = "Label76"
        Me.Label77.AutoSize = True
        Me.Label77.Name = "Label77"
        Me.txtRepMiddleName.Name = "txtRepMiddleName"
        Me.txtRepFirstName.Name = "txtRepFirstName"
        Me.txtRepLastName.Name = "txtRepLastName"
        Me.Label67.AutoSize = True
        Me.Label67.Name = "Label67"
        Me.Label68.AutoSize = True
        Me.Label68.Name = "Label68"
        Me.Label69.AutoSize = True
        Me.Label69.Name = "Label69"
        Me.Label70.AutoSize = True
        Me.Label70.Name = "Label70"
        Me.Label65.AutoSize = True
        Me.Label65.Name = "Label65"
        Me.chkRepPrefix4.Text = "RepPrefix4"
        Me.chkRepPrefix4.AutoSize = True
        Me.chkRepPrefix4.Name = "chkRepPrefix4"
        Me.chkRepPrefix3.Text = "RepPrefix3"
        Me.chkRepPrefix3.AutoSize = True
        Me.chkRepPrefix3.Name = "chkRepPrefix3"
        Me.chkRepPrefix2.Text = "RepPrefix2"
        Me.chkRepPrefix2.AutoSize = True
        Me.chkRepPrefix2.Name = "chkRepPrefix2"
        Me.chkRepPrefix1.Text = "RepPrefix1"
        Me.chkRepPrefix1.AutoSize = True
        Me.chkRepPrefix1.Name = "chkRepPrefix1"
        Me.Label82.AutoSize = True
        Me.Label82.Name = "Label82"
        Me.Label80.AutoSize = True
        Me.Label80.Name = "Label80"
        Me.cboProofAddress.Name = "cboProofAddress"
        Me.cboProofIdentity.Name = "cboProofIdentity"
        Me.Label79.AutoSize = True
        Me.Label79.Name = "Label79"
        Me.Label78.AutoSize = True
        Me.Label78.Name = "Label78"
        Me.txtMandatoryCertificates.Name = "txtMandatoryCertificates"
        Me.Label61.AutoSize = True
        Me.Label61.Name = "Label61"
        Me.Label62.AutoSize = True
        Me.Label62.Name = "Label62"
        Me.Label66.AutoSize = True
        Me.Label66.Name = "Label66"
        Me.Label81.AutoSize = True
        Me.Label81.Name = "Label81"
        Me.txtCountryofCitizenship.Name = "txtCountryofCitizenship"
        Me.Label85.AutoSize = True
        Me.Label85.Name = "Label85"
        Me.cboOccupationDetails.Name = "cboOccupationDetails"
        Me.Label84.AutoSize = True
        Me.Label84.Name = "Label84"
        Me.cboCitizenshipStatus.Name = "cboCitizenshipStatus"
        Me.Label83.AutoSize = True
        Me.Label83.Name = "Label83"
        Me.cboMaritalStatus.Name = "cboMaritalStatus"
        Me.chkFinancialIns.Text = "FinancialIns"
        Me.chkFinancialIns.AutoSize = True
        Me.chkFinancialIns.Name = "chkFinancialIns"
        Me.chkNonGovOrg.Text = "NonGovOrg"
        Me.chkNonGovOrg.AutoSize = True
        Me.chkNonGovOrg.Name = "chkNonGovOrg"
        Me.chkCharitableOrg.Text = "CharitableOrg"
        Me.chkCharitableOrg.AutoSize = True
        Me.chkCharitableOrg.Name = "chkCharitableOrg"
        Me.chkBodyCorporate.Text = "BodyCorporate"
        Me.chkBodyCorporate.AutoSize = True
        Me.chkBodyCorporate.Name = "chkBodyCorporate"
        Me.chkPublicCompany.Text = "PublicCompany"
        Me.chkPublicCompany.AutoSize = True
        Me.chkPublicCompany.Name = "chkPublicCompany"
        Me.chkPrivateCompany.Text = "PrivateCompany"
        Me.chkPrivateCompany.AutoSize = True
        Me.chkPrivateCompany.Name = "chkPrivateCompany"
        Me.Label86.AutoSize = True
        Me.Label86.Name = "Label86"
        Me.chkStockExchangeNo.Text = "StockExchangeNo"
        Me.chkStockExchangeNo.AutoSize = True
        Me.chkStockExchangeNo.Name = "chkStockExchangeNo"
        Me.chkStockExchangeYes.Text = "StockExchangeYes"
        Me.chkStockExchangeYes.AutoSize = True
        Me.chkStockExchangeYes.Name = "chkStockExchangeYes"
        Me.Label89.AutoSize = True
        Me.Label89.Name = "Label89"
        Me.txtNetwoth.Name = "txtNetwoth"
        Me.txtGrossINR.Name = "txtGrossINR"
        Me.Label88.AutoSize = True
        Me.Label88.Name = "Label88"
        Me.Label87.AutoSize = True
        Me.Label87.Name = "Label87"
        Me.chkControlNo.Text = "ControlNo"
        Me.chkControlNo.AutoSize = True
        Me.chkControlNo.Name = "chkControlNo"
        Me.chkControlYes.Text = "ControlYes"
        Me.chkControlYes.AutoSize = True
        Me.chkControlYes.Name = "chkControlYes"
        Me.Label92.AutoSize = True
        Me.Label92.Name = "Label92"
        Me.Label91.AutoSize = True
        Me.Label91.Name = "Label91"
        Me.txtStockExchange.Name = "txtStockExchange"
        Me.Label90.AutoSize = True
        Me.Label90.Name = "Label90"
        Me.chkPawningNo.Text = "PawningNo"
        Me.chkPawningNo.AutoSize = True
        Me.chkPawningNo.Name = "chkPawningNo"
        Me.chkPawningYes.Text = "PawningYes"
        Me.chkPawningYes.AutoSize = True
        Me.chkPawningYes.Name = "chkPawningYes"
        Me.chkGamingNo.Text = "GamingNo"
        Me.chkGamingNo.AutoSize = True
        Me.chkGamingNo.Name = "chkGamingNo"
        Me.chkGamingYes.Text = "GamingYes"
        Me.chkGamingYes.AutoSize = True
        Me.chkGamingYes.Name = "chkGamingYes"
        Me.chkForeignExchangeNo.Text = "ForeignExchangeNo"
        Me.chkForeignExchangeNo.AutoSize = True
        Me.chkForeignExchangeNo.Name = "chkForeignExchangeNo"
        Me.chkForeignExchangeYes.Text = "ForeignExchangeYes"
        Me.chkForeignExchangeYes.AutoSize = True
        Me.chkForeignExchangeYes.Name = "chkForeignExchangeYes"
        Me.Label96.AutoSize = True
        Me.Label96.Name = "Label96"
        Me.Label95.AutoSize = True
        Me.Label95.Name = "Label95"
        Me.Label94.AutoSize = True
        Me.Label94.Name = "Label94"
        Me.Label93.AutoSize = True
        Me.Label93.Name = "Label93"
        Me.chkPoliticalYes.Text = "PoliticalYes"
        Me.chkPoliticalYes.AutoSize = True
        Me.chkPoliticalYes.Name = "chkPoliticalYes"
        Me.Label99.AutoSize = True
        Me.Label99.Name = "Label99"
        Me.Label98.AutoSize = True
        Me.Label98.Name = "Label98"
        Me.Label97.AutoSize = True
        Me.Label97.Name = "Label97"
        Me.txtTIN.Name = "txtTIN"
        Me.Label100.AutoSize = True
        Me.Label100.Name = "Label100"
        Me.chkRelatedPoliticalNo.Text = "RelatedPoliticalNo"
        Me.chkRelatedPoliticalNo.AutoSize = True
        Me.chkRelatedPoliticalNo.Name = "chkRelatedPoliticalNo"
        Me.chkRelatedPoliticalYes.Text = "RelatedPoliticalYes"
        Me.chkRelatedPoliticalYes.AutoSize = True
        Me.chkRelatedPoliticalYes.Name = "chkRelatedPoliticalYes"
        Me.chkPoliticalNo.Text = "PoliticalNo"
        Me.chkPoliticalNo.AutoSize = True
        Me.chkPoliticalNo.Name = "chkPoliticalNo"
        Me.mskVerifyDate.Name = "mskVerifyDate"
        Me.Label101.AutoSize = True
        Me.Label101.Name = "Label101"
        Me.txtPlace.Name = "txtPlace"
        Me.Label102.AutoSize = True
        Me.Label102.Name = "Label102"
        Me.Label103.AutoSize = True
        Me.Label103.Name = "Label103"
        Me.txtCapacity.Name = "txtCapacity"
        Me.txtName.Name = "txtName"
        Me.Label104.AutoSize = True
        Me.Label104.Name = "Label104"
        Me.Label105.AutoSize = True
        Me.Label105.Name = "Label105"
        Me.lblID.AutoSize = True
        Me.lblID.Name = "lblID"
        Me.Panel2.Name = "Panel2"
        Me.cmdResAddFill1.Text = "ResAddFill1"
        Me.cmdResAddFill1.Name = "cmdResAddFill1"
        Me.cmdOffAddFill1.Text = "OffAddFill1"
        Me.cmdOffAddFill1.Name = "cmdOffAddFill1"
        Me.Label2.AutoSize = True
        Me.Label2.Name = "Label2"
        Me.Label4.AutoSize = True
        Me.Label4.Name = "Label4"
        Me.Label5.AutoSize = True
        Me.Label5.Name = "Label5"
        Me.lblAssesseeNo.AutoSize = True
        Me.lblAssesseeNo.Name = "lblAssesseeNo"
        Me.btnNew.Text = "New"
        Me.btnNew.Name = "btnNew"
        Me.btnSave.Text = "Save"
        Me.btnSave.Name = "btnSave"
        Me.btnPreview.Text = "Preview"
        Me.btnPreview.Name = "btnPreview"
        Me.btnPrint.Text = "Print"
        Me.btnPrint.Name = "btnPrint"
        Me.btnDeleteForm.Text = "DeleteForm"
        Me.btnDeleteForm.Name = "btnDeleteForm"
        Me.btnAnnexureABC.Text = "AnnexureABC"
        Me.btnAnnexureABC.Name = "btnAnnexureABC"
        Me.btnInstruction.Text = "Instruction"
        Me.btnInstruction.Name = "btnInstruction"
        Me.btnClose.Text = "Close"
        Me.btnClose.Name = "btnClose"
        Me.GroupBox1.Name = "GroupBox1"
        Me.txtTop.Name = "txtTop"
        Me.txtLeft.Name = "txtLeft"
        Me.Label106.AutoSize = True
        Me.Label106.Name = "Label106"
        Me.Label107.AutoSize = True
        Me.Label107.Name = "Label107"
        Me.txtRepPO.Name = "txtRepPO"
        Me.txtOffPO.Name = "txtOffPO"
        Me.txtResPO.Name = "txtResPO"
        Me.grpAnnexure.Name = "grpAnnexure"
        Me.txt1BankAddress.Name = "txt1BankAddress"
        Me.Label116.AutoSize = True
        Me.Label116.Name = "Label116"
        Me.msk1Date.Name = "msk1Date"
        Me.Label115.AutoSize = True
        Me.Label115.Name = "Label115"
        Me.txt1Place.Name = "txt1Place"
        Me.Label114.AutoSize = True
        Me.Label114.Name = "Label114"
        Me.txt1Capacity.Name = "txt1Capacity"
        Me.Label113.AutoSize = True
        Me.Label113.Name = "Label113"
        Me.Label112.AutoSize = True
        Me.Label112.Name = "Label112"
        Me.txt1CertifyingName.Name = "txt1CertifyingName"
        Me.Label111.AutoSize = True
        Me.Label111.Name = "Label111"
        Me.Label110.AutoSize = True
        Me.Label110.Name = "Label110"
        Me.txt1Type.Name = "txt1Type"
        Me.Label109.AutoSize = True
        Me.Label109.Name = "Label109"
        Me.Label108.AutoSize = True
        Me.Label108.Name = "Label108"
        Me.btnCloseAnnexure.Text = "CloseAnnexure"
        Me.btnCloseAnnexure.Name = "btnCloseAnnexure"
        Me.btnPrintAnnexure.Text = "PrintAnnexure"
        Me.btnPrintAnnexure.Name = "btnPrintAnnexure"
        Me.cboPendingPAN.Name = "cboPendingPAN"
        Me.Label1.AutoSize = True
        Me.Label1.Name = "Label1"
        Me.txtAONo.Name = "txtAONo"
        Me.txtRangeCode.Name = "txtRangeCode"
        Me.txtAOType.Name = "txtAOType"
        Me.txtAreaCode.Name = "txtAreaCode"
        Me.Label11.AutoSize = True
        Me.Label11.Name = "Label11"
        Me.Label10.AutoSize = True
        Me.Label10.Name = "Label10"
        Me.Label9.AutoSize = True
        Me.Label9.Name = "Label9"
        Me.Label8.AutoSize = True
        Me.Label8.Name = "Label8"
        Me.Label7.AutoSize = True
        Me.Label7.Name = "Label7"
        Me.Panel1.Name = "Panel1"
        Me.txtMiddleName.Name = "txtMiddleName"
        Me.txtFirstName.Name = "txtFirstName"
        Me.txtLastName.Name = "txtLastName"
        Me.Label17.AutoSize = True
        Me.Label17.Name = "Label17"
        Me.Label16.AutoSize = True
        Me.Label16.Name = "Label16"
        Me.Label15.AutoSize = True
        Me.Label15.Name = "Label15"
        Me.chkPrefix4.Text = "Prefix4"
        Me.chkPrefix4.AutoSize = True
        Me.chkPrefix4.Name = "chkPrefix4"
        Me.chkPrefix3.Text = "Prefix3"
        Me.chkPrefix3.AutoSize = True
        Me.chkPrefix3.Name = "chkPrefix3"
        Me.chkPrefix2.Text = "Prefix2"
        Me.chkPrefix2.AutoSize = True
        Me.chkPrefix2.Name = "chkPrefix2"
        Me.chkPrefix1.Text = "Prefix1"
        Me.chkPrefix1.AutoSize = True
        Me.chkPrefix1.Name = "chkPrefix1"
        Me.Check1.Text = "Check1"
        Me.Check1.AutoSize = True
        Me.Check1.Name = "Check1"
        Me.Label14.AutoSize = True
        Me.Label14.Name = "Label14"
        Me.Label13.AutoSize = True
        Me.Label13.Name = "Label13"
        Me.txtAbbreviation.Name = "txtAbbreviation"
        Me.Label18.AutoSize = True
        Me.Label18.Name = "Label18"
        Me.txtOthMiddleName.Name = "txtOthMiddleName"
        Me.txtOthFirstName.Name = "txtOthFirstName"
        Me.txtOthLastName.Name = "txtOthLastName"
        Me.Label23.AutoSize = True
        Me.Label23.Name = "Label23"
        Me.Label24.AutoSize = True
        Me.Label24.Name = "Label24"
        Me.Label25.AutoSize = True
        Me.Label25.Name = "Label25"
        Me.Label22.AutoSize = True
        Me.Label22.Name = "Label22"
        Me.Label21.AutoSize = True
        Me.Label21.Name = "Label21"
        Me.chkOtherNameNo.Text = "OtherNameNo"
        Me.chkOtherNameNo.AutoSize = True
        Me.chkOtherNameNo.Name = "chkOtherNameNo"
        Me.chkOtherNameYes.Text = "OtherNameYes"
        Me.chkOtherNameYes.AutoSize = True
        Me.chkOtherNameYes.Name = "chkOtherNameYes"
        Me.Check2.Text = "Check2"
        Me.Check2.AutoSize = True
        Me.Check2.Name = "Check2"
        Me.Label20.AutoSize = True
        Me.Label20.Name = "Label20"
        Me.Label19.AutoSize = True
        Me.Label19.Name = "Label19"
        Me.chkOtherPrefix4.Text = "OtherPrefix4"
        Me.chkOtherPrefix4.AutoSize = True
        Me.chkOtherPrefix4.Name = "chkOtherPrefix4"
        Me.chkOtherPrefix3.Text = "OtherPrefix3"
        Me.chkOtherPrefix3.AutoSize = True
        Me.chkOtherPrefix3.Name = "chkOtherPrefix3"
        Me.chkOtherPrefix2.Text = "OtherPrefix2"
        Me.chkOtherPrefix2.AutoSize = True
        Me.chkOtherPrefix2.Name = "chkOtherPrefix2"
        Me.chkOtherPrefix1.Text = "OtherPrefix1"
        Me.chkOtherPrefix1.AutoSize = True
        Me.chkOtherPrefix1.Name = "chkOtherPrefix1"
        Me.chkMothersName.Text = "MothersName"
        Me.chkMothersName.AutoSize = True
        Me.chkMothersName.Name = "chkMothersName"
        Me.chkFathersName.Text = "FathersName"
        Me.chkFathersName.AutoSize = True
        Me.chkFathersName.Name = "chkFathersName"
        Me.Label34.AutoSize = True
        Me.Label34.Name = "Label34"
        Me.txtMotherMiddleName.Name = "txtMotherMiddleName"
        Me.txtMotherFirstName.Name = "txtMotherFirstName"
        Me.txtMotherLastName.Name = "txtMotherLastName"
        Me.txtFatherMiddleName.Name = "txtFatherMiddleName"
        Me.txtFatherFirstName.Name = "txtFatherFirstName"
        Me.txtFatherLastName.Name = "txtFatherLastName"
        Me.Label31.AutoSize = True
        Me.Label31.Name = "Label31"
        Me.Label32.AutoSize = True
        Me.Label32.Name = "Label32"
        Me.Label33.AutoSize = True
        Me.Label33.Name = "Label33"
        Me.Label30.AutoSize = True
        Me.Label30.Name = "Label30"
        Me.Label29.AutoSize = True
        Me.Label29.Name = "Label29"
        Me.Label28.AutoSize = True
        Me.Label28.Name = "Label28"
        Me.mskDOB.Name = "mskDOB"
        Me.Label27.AutoSize = True
        Me.Label27.Name = "Label27"
        Me.chkSexFemale.Text = "SexFemale"
        Me.chkSexFemale.AutoSize = True
        Me.chkSexFemale.Name = "chkSexFemale"
        Me.chkSexMale.Text = "SexMale"
        Me.chkSexMale.AutoSize = True
        Me.chkSexMale.Name = "chkSexMale"
        Me.Label26.AutoSize = True
        Me.Label26.Name = "Label26"
        Me.btnPreviewAnnexure.Text = "PreviewAnnexure"
        Me.btnPreviewAnnexure.Name = "btnPreviewAnnexure"
        Me.btnSaveAnnexure.Text = "SaveAnnexure"
        Me.btnSaveAnnexure.Name = "btnSaveAnnexure"
        Me.cboCitizenshipCountry.Name = "cboCitizenshipCountry"
        Me.cboOfficeCountryName.Name = "cboOfficeCountryName"
        Me.cboResCountryName.Name = "cboResCountryName"
        Me.cboRepState.Name = "cboRepState"
        Me.cboOffState.Name = "cboOffState"
        Me.cboResState.Name = "cboResState"
        Me.txtOffFlat.Name = "txtOffFlat"
        Me.txtOfficeName.Name = "txtOfficeName"
        Me.txtResPIN.Name = "txtResPIN"
        Me.txtResTaluka.Name = "txtResTaluka"
        Me.txtResPremises.Name = "txtResPremises"
        Me.txtResFlat.Name = "txtResFlat"
        Me.txtResDist.Name = "txtResDist"
        Me.txtOffPIN.Name = "txtOffPIN"
        Me.txtOffTaluka.Name = "txtOffTaluka"
        Me.txtOffPremises.Name = "txtOffPremises"
        Me.txtOffDist.Name = "txtOffDist"
        Me.chkTrusts.Text = "Trusts"
        Me.chkTrusts.AutoSize = True
        Me.chkTrusts.Name = "chkTrusts"
        Me.chkAJP.Text = "AJP"
        Me.chkAJP.AutoSize = True
        Me.chkAJP.Name = "chkAJP"
        Me.chkLocalAuthority.Text = "LocalAuthority"
        Me.chkLocalAuthority.AutoSize = True
        Me.chkLocalAuthority.Name = "chkLocalAuthority"
        Me.chkLtdPartnership.Text = "LtdPartnership"
        Me.chkLtdPartnership.AutoSize = True
        Me.chkLtdPartnership.Name = "chkLtdPartnership"
        Me.chkGovernment.Text = "Government"
        Me.chkGovernment.AutoSize = True
        Me.chkGovernment.Name = "chkGovernment"
        Me.chkBOI.Text = "BOI"
        Me.chkBOI.AutoSize = True
        Me.chkBOI.Name = "chkBOI"
        Me.chkAOP.Text = "AOP"
        Me.chkAOP.AutoSize = True
        Me.chkAOP.Name = "chkAOP"
        Me.chkPartnershipFirm.Text = "PartnershipFirm"
        Me.chkPartnershipFirm.AutoSize = True
        Me.chkPartnershipFirm.Name = "chkPartnershipFirm"
        Me.chkCompany.Text = "Company"
        Me.chkCompany.AutoSize = True
        Me.chkCompany.Name = "chkCompany"
        Me.chkHUF.Text = "HUF"
        Me.chkHUF.AutoSize = True
        Me.chkHUF.Name = "chkHUF"
        Me.chkIndividual.Text = "Individual"
        Me.chkIndividual.AutoSize = True
        Me.chkIndividual.Name = "chkIndividual"
        Me.txtEmail.Name = "txtEmail"
        Me.txtPhone.Name = "txtPhone"
        Me.txtSTDCode.Name = "txtSTDCode"
        Me.txtCountryCode.Name = "txtCountryCode"
        Me.optCommAddr2.Text = "CommAddr2"
        Me.optCommAddr2.AutoSize = True
        Me.optCommAddr2.Name = "optCommAddr2"
        Me.optCommAddr1.Text = "CommAddr1"
        Me.optCommAddr1.AutoSize = True
        Me.optCommAddr1.Name = "optCommAddr1"
        Me.txtRegNo.Name = "txtRegNo"
        Me.txtISDCode.Name = "txtISDCode"
        Me.cboBussCode.Name = "cboBussCode"
        Me.chkNoIncone.Text = "NoIncone"
        Me.chkNoIncone.AutoSize = True
        Me.chkNoIncone.Name = "chkNoIncone"
        Me.chkOtherSource.Text = "OtherSource"
        Me.chkOtherSource.AutoSize = True
        Me.chkOtherSource.Name = "chkOtherSource"
        Me.chkCapitalGain.Text = "CapitalGain"
        Me.chkCapitalGain.AutoSize = True
        Me.chkCapitalGain.Name = "chkCapitalGain"
        Me.chkHouse.Text = "House"
        Me.chkHouse.AutoSize = True
        Me.chkHouse.Name = "chkHouse"
        Me.chkBusiness.Text = "Business"
        Me.chkBusiness.AutoSize = True
        Me.chkBusiness.Name = "chkBusiness"
        Me.chkSalary.Text = "Salary"
        Me.chkSalary.AutoSize = True
        Me.chkSalary.Name = "chkSalary"
        Me.pnlLayout.Controls.Add(Me.txtRepPIN)
        Me.pnlLayout.Controls.Add(Me.txtRepTaluka)
        Me.pnlLayout.Controls.Add(Me.txtRepPremises)
        Me.pnlLayout.Controls.Add(Me.Label71)
        Me.pnlLayout.Controls.Add(Me.Label72)
        Me.pnlLayout.Controls.Add(Me.Label73)
        Me.pnlLayout.Controls.Add(Me.Label74)
        Me.pnlLayout.Controls.Add(Me.txtRepDist)
        Me.pnlLayout.Controls.Add(Me.txtRepFlat)
        Me.pnlLayout.Controls.Add(Me.Label75)
        Me.pnlLayout.Controls.Add(Me.Label76)
        Me.pnlLayout.Controls.Add(Me.Label77)
        Me.pnlLayout.Controls.Add(Me.txtRepMiddleName)
        Me.pnlLayout.Controls.Add(Me.txtRepFirstName)
        Me.pnlLayout.Controls.Add(Me.txtRepLastName)
        Me.pnlLayout.Controls.Add(Me.Label67)
        Me.pnlLayout.Controls.Add(Me.Label68)
        Me.pnlLayout.Controls.Add(Me.Label69)
        Me.pnlLayout.Controls.Add(Me.Label70)
        Me.pnlLayout.Controls.Add(Me.Label65)
        Me.pnlLayout.Controls.Add(Me.chkRepPrefix4)
        Me.pnlLayout.Controls.Add(Me.chkRepPrefix3)
        Me.pnlLayout.Controls.Add(Me.chkRepPrefix2)
        Me.pnlLayout.Controls.Add(Me.chkRepPrefix1)
        Me.pnlLayout.Controls.Add(Me.Label82)
        Me.pnlLayout.Controls.Add(Me.Label80)
        Me.pnlLayout.Controls.Add(Me.cboProofAddress)
        Me.pnlLayout.Controls.Add(Me.cboProofIdentity)
        Me.pnlLayout.Controls.Add(Me.Label79)
        Me.pnlLayout.Controls.Add(Me.Label78)
        Me.pnlLayout.Controls.Add(Me.txtMandatoryCertificates)
        Me.pnlLayout.Controls.Add(Me.Label61)
        Me.pnlLayout.Controls.Add(Me.Label62)
        Me.pnlLayout.Controls.Add(Me.Label66)
        Me.pnlLayout.Controls.Add(Me.Label81)
        Me.pnlLayout.Controls.Add(Me.txtCountryofCitizenship)
        Me.pnlLayout.Controls.Add(Me.Label85)
        Me.pnlLayout.Controls.Add(Me.cboOccupationDetails)
        Me.pnlLayout.Controls.Add(Me.Label84)
        Me.pnlLayout.Controls.Add(Me.cboCitizenshipStatus)
        Me.pnlLayout.Controls.Add(Me.Label83)
        Me.pnlLayout.Controls.Add(Me.cboMaritalStatus)
        Me.pnlLayout.Controls.Add(Me.chkFinancialIns)
        Me.pnlLayout.Controls.Add(Me.chkNonGovOrg)
        Me.pnlLayout.Controls.Add(Me.chkCharitableOrg)
        Me.pnlLayout.Controls.Add(Me.chkBodyCorporate)
        Me.pnlLayout.Controls.Add(Me.chkPublicCompany)
        Me.pnlLayout.Controls.Add(Me.chkPrivateCompany)
        Me.pnlLayout.Controls.Add(Me.Label86)
        Me.pnlLayout.Controls.Add(Me.chkStockExchangeNo)
        Me.pnlLayout.Controls.Add(Me.chkStockExchangeYes)
        Me.pnlLayout.Controls.Add(Me.Label89)
        Me.pnlLayout.Controls.Add(Me.txtNetwoth)
        Me.pnlLayout.Controls.Add(Me.txtGrossINR)
        Me.pnlLayout.Controls.Add(Me.Label88)
        Me.pnlLayout.Controls.Add(Me.Label87)
        Me.pnlLayout.Controls.Add(Me.chkControlNo)
        Me.pnlLayout.Controls.Add(Me.chkControlYes)
        Me.pnlLayout.Controls.Add(Me.Label92)
        Me.pnlLayout.Controls.Add(Me.Label91)
        Me.pnlLayout.Controls.Add(Me.txtStockExchange)
        Me.pnlLayout.Controls.Add(Me.Label90)
        Me.pnlLayout.Controls.Add(Me.chkPawningNo)
        Me.pnlLayout.Controls.Add(Me.chkPawningYes)
        Me.pnlLayout.Controls.Add(Me.chkGamingNo)
        Me.pnlLayout.Controls.Add(Me.chkGamingYes)
        Me.pnlLayout.Controls.Add(Me.chkForeignExchangeNo)
        Me.pnlLayout.Controls.Add(Me.chkForeignExchangeYes)
        Me.pnlLayout.Controls.Add(Me.Label96)
        Me.pnlLayout.Controls.Add(Me.Label95)
        Me.pnlLayout.Controls.Add(Me.Label94)
        Me.pnlLayout.Controls.Add(Me.Label93)
        Me.pnlLayout.Controls.Add(Me.chkPoliticalYes)
        Me.pnlLayout.Controls.Add(Me.Label99)
        Me.pnlLayout.Controls.Add(Me.Label98)
        Me.pnlLayout.Controls.Add(Me.Label97)
        Me.pnlLayout.Controls.Add(Me.txtTIN)
        Me.pnlLayout.Controls.Add(Me.Label100)
        Me.pnlLayout.Controls.Add(Me.chkRelatedPoliticalNo)
        Me.pnlLayout.Controls.Add(Me.chkRelatedPoliticalYes)
        Me.pnlLayout.Controls.Add(Me.chkPoliticalNo)
        Me.pnlLayout.Controls.Add(Me.mskVerifyDate)
        Me.pnlLayout.Controls.Add(Me.Label101)
        Me.pnlLayout.Controls.Add(Me.txtPlace)
        Me.pnlLayout.Controls.Add(Me.Label102)
        Me.pnlLayout.Controls.Add(Me.Label103)
        Me.pnlLayout.Controls.Add(Me.txtCapacity)
        Me.pnlLayout.Controls.Add(Me.txtName)
        Me.pnlLayout.Controls.Add(Me.Label104)
        Me.pnlLayout.Controls.Add(Me.Label105)
        Me.pnlLayout.Controls.Add(Me.lblID)
        Me.pnlLayout.Controls.Add(Me.cmdResAddFill1)
        Me.pnlLayout.Controls.Add(Me.cmdOffAddFill1)
        Me.pnlLayout.Controls.Add(Me.Label2)
        Me.pnlLayout.Controls.Add(Me.Label4)
        Me.pnlLayout.Controls.Add(Me.Label5)
        Me.pnlLayout.Controls.Add(Me.lblAssesseeNo)
        Me.pnlLayout.Controls.Add(Me.btnNew)
        Me.pnlLayout.Controls.Add(Me.btnSave)
        Me.pnlLayout.Controls.Add(Me.btnPreview)
        Me.pnlLayout.Controls.Add(Me.btnPrint)
        Me.pnlLayout.Controls.Add(Me.btnDeleteForm)
        Me.pnlLayout.Controls.Add(Me.btnAnnexureABC)
        Me.pnlLayout.Controls.Add(Me.btnInstruction)
        Me.pnlLayout.Controls.Add(Me.btnClose)
        Me.pnlLayout.Controls.Add(Me.txtTop)
        Me.pnlLayout.Controls.Add(Me.txtLeft)
        Me.pnlLayout.Controls.Add(Me.Label106)
        Me.pnlLayout.Controls.Add(Me.Label107)
        Me.pnlLayout.Controls.Add(Me.txtRepPO)
        Me.pnlLayout.Controls.Add(Me.txtOffPO)
        Me.pnlLayout.Controls.Add(Me.txtResPO)
        Me.pnlLayout.Controls.Add(Me.txt1BankAddress)
        Me.pnlLayout.Controls.Add(Me.Label116)
        Me.pnlLayout.Controls.Add(Me.msk1Date)
        Me.pnlLayout.Controls.Add(Me.Label115)
        Me.pnlLayout.Controls.Add(Me.txt1Place)
        Me.pnlLayout.Controls.Add(Me.Label114)
        Me.pnlLayout.Controls.Add(Me.txt1Capacity)
        Me.pnlLayout.Controls.Add(Me.Label113)
        Me.pnlLayout.Controls.Add(Me.Label112)
        Me.pnlLayout.Controls.Add(Me.txt1CertifyingName)
        Me.pnlLayout.Controls.Add(Me.Label111)
        Me.pnlLayout.Controls.Add(Me.Label110)
        Me.pnlLayout.Controls.Add(Me.txt1Type)
        Me.pnlLayout.Controls.Add(Me.Label109)
        Me.pnlLayout.Controls.Add(Me.Label108)
        Me.pnlLayout.Controls.Add(Me.btnCloseAnnexure)
        Me.pnlLayout.Controls.Add(Me.btnPrintAnnexure)
        Me.pnlLayout.Controls.Add(Me.cboPendingPAN)
        Me.pnlLayout.Controls.Add(Me.Label1)
        Me.pnlLayout.Controls.Add(Me.txtAONo)
        Me.pnlLayout.Controls.Add(Me.txtRangeCode)
        Me.pnlLayout.Controls.Add(Me.txtAOType)
        Me.pnlLayout.Controls.Add(Me.txtAreaCode)
        Me.pnlLayout.Controls.Add(Me.Label11)
        Me.pnlLayout.Controls.Add(Me.Label10)
        Me.pnlLayout.Controls.Add(Me.Label9)
        Me.pnlLayout.Controls.Add(Me.Label8)
        Me.pnlLayout.Controls.Add(Me.Label7)
        Me.pnlLayout.Controls.Add(Me.txtMiddleName)
        Me.pnlLayout.Controls.Add(Me.txtFirstName)
        Me.pnlLayout.Controls.Add(Me.txtLastName)
        Me.pnlLayout.Controls.Add(Me.Label17)
        Me.pnlLayout.Controls.Add(Me.Label16)
        Me.pnlLayout.Controls.Add(Me.Label15)
        Me.pnlLayout.Controls.Add(Me.chkPrefix4)
        Me.pnlLayout.Controls.Add(Me.chkPrefix3)
        Me.pnlLayout.Controls.Add(Me.chkPrefix2)
        Me.pnlLayout.Controls.Add(Me.chkPrefix1)
        Me.pnlLayout.Controls.Add(Me.Check1)
        Me.pnlLayout.Controls.Add(Me.Label14)
        Me.pnlLayout.Controls.Add(Me.Label13)
        Me.pnlLayout.Controls.Add(Me.txtAbbreviation)
        Me.pnlLayout.Controls.Add(Me.Label18)
        Me.pnlLayout.Controls.Add(Me.txtOthMiddleName)
        Me.pnlLayout.Controls.Add(Me.txtOthFirstName)
        Me.pnlLayout.Controls.Add(Me.txtOthLastName)
        Me.pnlLayout.Controls.Add(Me.Label23)
        Me.pnlLayout.Controls.Add(Me.Label24)
        Me.pnlLayout.Controls.Add(Me.Label25)
        Me.pnlLayout.Controls.Add(Me.Label22)
        Me.pnlLayout.Controls.Add(Me.Label21)
        Me.pnlLayout.Controls.Add(Me.chkOtherNameNo)
        Me.pnlLayout.Controls.Add(Me.chkOtherNameYes)
        Me.pnlLayout.Controls.Add(Me.Check2)
        Me.pnlLayout.Controls.Add(Me.Label20)
        Me.pnlLayout.Controls.Add(Me.Label19)
        Me.pnlLayout.Controls.Add(Me.chkOtherPrefix4)
        Me.pnlLayout.Controls.Add(Me.chkOtherPrefix3)
        Me.pnlLayout.Controls.Add(Me.chkOtherPrefix2)
        Me.pnlLayout.Controls.Add(Me.chkOtherPrefix1)
        Me.pnlLayout.Controls.Add(Me.chkMothersName)
        Me.pnlLayout.Controls.Add(Me.chkFathersName)
        Me.pnlLayout.Controls.Add(Me.Label34)
        Me.pnlLayout.Controls.Add(Me.txtMotherMiddleName)
        Me.pnlLayout.Controls.Add(Me.txtMotherFirstName)
        Me.pnlLayout.Controls.Add(Me.txtMotherLastName)
        Me.pnlLayout.Controls.Add(Me.txtFatherMiddleName)
        Me.pnlLayout.Controls.Add(Me.txtFatherFirstName)
        Me.pnlLayout.Controls.Add(Me.txtFatherLastName)
        Me.pnlLayout.Controls.Add(Me.Label31)
        Me.pnlLayout.Controls.Add(Me.Label32)
        Me.pnlLayout.Controls.Add(Me.Label33)
        Me.pnlLayout.Controls.Add(Me.Label30)
        Me.pnlLayout.Controls.Add(Me.Label29)
        Me.pnlLayout.Controls.Add(Me.Label28)
        Me.pnlLayout.Controls.Add(Me.mskDOB)
        Me.pnlLayout.Controls.Add(Me.Label27)
        Me.pnlLayout.Controls.Add(Me.chkSexFemale)
        Me.pnlLayout.Controls.Add(Me.chkSexMale)
        Me.pnlLayout.Controls.Add(Me.Label26)
        Me.pnlLayout.Controls.Add(Me.btnPreviewAnnexure)
        Me.pnlLayout.Controls.Add(Me.btnSaveAnnexure)
        Me.pnlLayout.Controls.Add(Me.cboCitizenshipCountry)
        Me.pnlLayout.Controls.Add(Me.cboOfficeCountryName)
        Me.pnlLayout.Controls.Add(Me.cboResCountryName)
        Me.pnlLayout.Controls.Add(Me.cboRepState)
        Me.pnlLayout.Controls.Add(Me.cboOffState)
        Me.pnlLayout.Controls.Add(Me.cboResState)
        Me.pnlLayout.Controls.Add(Me.txtOffFlat)
        Me.pnlLayout.Controls.Add(Me.txtOfficeName)
        Me.pnlLayout.Controls.Add(Me.txtResPIN)
        Me.pnlLayout.Controls.Add(Me.txtResTaluka)
        Me.pnlLayout.Controls.Add(Me.txtResPremises)
        Me.pnlLayout.Controls.Add(Me.txtResFlat)
        Me.pnlLayout.Controls.Add(Me.txtResDist)
        Me.pnlLayout.Controls.Add(Me.txtOffPIN)
        Me.pnlLayout.Controls.Add(Me.txtOffTaluka)
        Me.pnlLayout.Controls.Add(Me.txtOffPremises)
        Me.pnlLayout.Controls.Add(Me.txtOffDist)
        Me.pnlLayout.Controls.Add(Me.chkTrusts)
        Me.pnlLayout.Controls.Add(Me.chkAJP)
        Me.pnlLayout.Controls.Add(Me.chkLocalAuthority)
        Me.pnlLayout.Controls.Add(Me.chkLtdPartnership)
        Me.pnlLayout.Controls.Add(Me.chkGovernment)
        Me.pnlLayout.Controls.Add(Me.chkBOI)
        Me.pnlLayout.Controls.Add(Me.chkAOP)
        Me.pnlLayout.Controls.Add(Me.chkPartnershipFirm)
        Me.pnlLayout.Controls.Add(Me.chkCompany)
        Me.pnlLayout.Controls.Add(Me.chkHUF)
        Me.pnlLayout.Controls.Add(Me.chkIndividual)
        Me.pnlLayout.Controls.Add(Me.txtEmail)
        Me.pnlLayout.Controls.Add(Me.txtPhone)
        Me.pnlLayout.Controls.Add(Me.txtSTDCode)
        Me.pnlLayout.Controls.Add(Me.txtCountryCode)
        Me.pnlLayout.Controls.Add(Me.optCommAddr2)
        Me.pnlLayout.Controls.Add(Me.optCommAddr1)
        Me.pnlLayout.Controls.Add(Me.txtRegNo)
        Me.pnlLayout.Controls.Add(Me.txtISDCode)
        Me.pnlLayout.Controls.Add(Me.cboBussCode)
        Me.pnlLayout.Controls.Add(Me.chkNoIncone)
        Me.pnlLayout.Controls.Add(Me.chkOtherSource)
        Me.pnlLayout.Controls.Add(Me.chkCapitalGain)
        Me.pnlLayout.Controls.Add(Me.chkHouse)
        Me.pnlLayout.Controls.Add(Me.chkBusiness)
        Me.pnlLayout.Controls.Add(Me.chkSalary)
        Me.pnlLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlLayout.AutoScroll = True
        Me.pnlLayout.Name = "pnlLayout"
        Me.ClientSize = New System.Drawing.Size(1000, 650)
        Me.Controls.Add(Me.pnlLayout)
        Me.Name = "frmForm49AA"
        Me.Text = "PAN Form 49AA"
        Me.ResumeLayout(False)
    End Sub

End Class
