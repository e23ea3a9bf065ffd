' The form came without its layout code: the plainest layout with the controls its code uses,
' one after another in a scrolling panel (tab pages stay empty; menu items stand outside any strip).
Partial Class frmForm49A

    Friend WithEvents pnlLayout As System.Windows.Forms.FlowLayoutPanel

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.txtResFlat = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txtResDist = New System.Windows.Forms.TextBox()
        Me.txtResPremises = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.txtResPIN = New System.Windows.Forms.TextBox()
        Me.txtResState = New System.Windows.Forms.TextBox()
        Me.txtResTaluka = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.txtOffPIN = New System.Windows.Forms.TextBox()
        Me.txtOffState = New System.Windows.Forms.TextBox()
        Me.txtOffTaluka = New System.Windows.Forms.TextBox()
        Me.txtOffPremises = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.txtOffDist = New System.Windows.Forms.TextBox()
        Me.txtOffFlat = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.txtOfficeName = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.optCommAddr2 = New System.Windows.Forms.RadioButton()
        Me.optCommAddr1 = New System.Windows.Forms.RadioButton()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.txtPhone = New System.Windows.Forms.TextBox()
        Me.txtSTDCode = New System.Windows.Forms.TextBox()
        Me.txtCountryCode = New System.Windows.Forms.TextBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.chkLtdPartnership = New System.Windows.Forms.CheckBox()
        Me.chkGovernment = New System.Windows.Forms.CheckBox()
        Me.chkBOI = New System.Windows.Forms.CheckBox()
        Me.chkAOP = New System.Windows.Forms.CheckBox()
        Me.chkPartnershipFirm = New System.Windows.Forms.CheckBox()
        Me.chkCompany = New System.Windows.Forms.CheckBox()
        Me.chkHUF = New System.Windows.Forms.CheckBox()
        Me.chkIndividual = New System.Windows.Forms.CheckBox()
        Me.txtFatherFirstName = New System.Windows.Forms.TextBox()
        Me.chkTrusts = New System.Windows.Forms.CheckBox()
        Me.chkAJP = New System.Windows.Forms.CheckBox()
        Me.chkLocalAuthority = New System.Windows.Forms.CheckBox()
        Me.txtRegNo = New System.Windows.Forms.TextBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.txtAdharCardNumber = New System.Windows.Forms.TextBox()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.chkNoIncone = New System.Windows.Forms.CheckBox()
        Me.chkOtherSource = New System.Windows.Forms.CheckBox()
        Me.chkCapitalGain = New System.Windows.Forms.CheckBox()
        Me.chkHouse = New System.Windows.Forms.CheckBox()
        Me.chkBusiness = New System.Windows.Forms.CheckBox()
        Me.chkSalary = New System.Windows.Forms.CheckBox()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.cboBussCode = New System.Windows.Forms.ComboBox()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.txtRepMiddleName = New System.Windows.Forms.TextBox()
        Me.txtRepFirstName = New System.Windows.Forms.TextBox()
        Me.txtRepLastName = New System.Windows.Forms.TextBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.chkRepPrefix4 = New System.Windows.Forms.CheckBox()
        Me.chkRepPrefix3 = New System.Windows.Forms.CheckBox()
        Me.chkRepPrefix2 = New System.Windows.Forms.CheckBox()
        Me.chkRepPrefix1 = New System.Windows.Forms.CheckBox()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.txtRepPIN = New System.Windows.Forms.TextBox()
        Me.txtRepState = New System.Windows.Forms.TextBox()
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
        Me.cmdRepAddFill1 = New System.Windows.Forms.Button()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.cboProofIdentity = New System.Windows.Forms.ComboBox()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.cboDOBProof = New System.Windows.Forms.ComboBox()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.cboProofAddress = New System.Windows.Forms.ComboBox()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.mskVerifyDate = New System.Windows.Forms.MaskedTextBox()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.txtPlace = New System.Windows.Forms.TextBox()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.txtCapacity = New System.Windows.Forms.TextBox()
        Me.lblID = New System.Windows.Forms.Label()
        Me.cmdResAddFill1 = New System.Windows.Forms.Button()
        Me.cmdOffAddFill1 = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.chkOldForm = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtTop = New System.Windows.Forms.TextBox()
        Me.txtLeft = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.btnPreview = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnDeleteForm = New System.Windows.Forms.Button()
        Me.btnOnlineForm = New System.Windows.Forms.Button()
        Me.btnAnnexureABC = New Button()
        Me.btnInstruction = New System.Windows.Forms.Button()
        Me.lblAssesseeNo = New System.Windows.Forms.Label()
        Me.txtRepPO = New TextBox()
        Me.txtOffPO = New TextBox()
        Me.txtResPO = New TextBox()
        Me.grpAnnexure = New GroupBox()
        Me.btnPrintAnnexure = New Button()
        Me.btnPreviewAnnexure = New Button()
        Me.btnSaveAnnexure = New Button()
        Me.radC = New RadioButton()
        Me.radB = New RadioButton()
        Me.radA = New RadioButton()
        Me.btnCloseAnnexure = New Button()
        Me.btnClose = New Button()
        Me.grpAnnexureA = New GroupBox()
        Me.mskADate = New MaskedTextBox()
        Me.Label110 = New Label()
        Me.txtAPlace = New TextBox()
        Me.Label109 = New Label()
        Me.Label108 = New Label()
        Me.txtAMobile = New TextBox()
        Me.Label107 = New Label()
        Me.txtATelephone = New TextBox()
        Me.Label106 = New Label()
        Me.txtAIDCardNo = New TextBox()
        Me.Label105 = New Label()
        Me.txtADepartment = New TextBox()
        Me.Label104 = New Label()
        Me.txtAIssuerDesignation = New TextBox()
        Me.Label103 = New Label()
        Me.txtAIssuerName = New TextBox()
        Me.Label102 = New Label()
        Me.txtAIssuerAddress = New TextBox()
        Me.Label101 = New Label()
        Me.Label100 = New Label()
        Me.txtAPreviousName = New TextBox()
        Me.Label99 = New Label()
        Me.txtAOfficeAddress = New TextBox()
        Me.Label98 = New Label()
        Me.txtAResAddress = New TextBox()
        Me.Label97 = New Label()
        Me.mskADOB = New MaskedTextBox()
        Me.Label96 = New Label()
        Me.txtAFatherName = New TextBox()
        Me.Label95 = New Label()
        Me.txtAName = New TextBox()
        Me.Label94 = New Label()
        Me.Label93 = New Label()
        Me.txtAVFather = New TextBox()
        Me.Label92 = New Label()
        Me.txtAVerName = New TextBox()
        Me.Label91 = New Label()
        Me.Label90 = New Label()
        Me.grpAnnexureC = New GroupBox()
        Me.mskCDate = New MaskedTextBox()
        Me.Label143 = New Label()
        Me.txtCPlace = New TextBox()
        Me.Label142 = New Label()
        Me.txtCMobileNo = New TextBox()
        Me.Label141 = New Label()
        Me.txtCTelePhoneNo = New TextBox()
        Me.Label140 = New Label()
        Me.txtCOfficeAddress = New TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboPendingPAN = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.pnl49A = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtAreaCode = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtAONo = New System.Windows.Forms.TextBox()
        Me.txtRangeCode = New System.Windows.Forms.TextBox()
        Me.txtAOType = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.chkPrefix1 = New System.Windows.Forms.CheckBox()
        Me.Check1 = New System.Windows.Forms.CheckBox()
        Me.txtFirstName = New System.Windows.Forms.TextBox()
        Me.txtLastName = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.chkPrefix4 = New System.Windows.Forms.CheckBox()
        Me.chkPrefix3 = New System.Windows.Forms.CheckBox()
        Me.chkPrefix2 = New System.Windows.Forms.CheckBox()
        Me.txtMiddleName = New System.Windows.Forms.TextBox()
        Me.txtAbbreviation = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.chkOtherNameNo = New System.Windows.Forms.CheckBox()
        Me.chkOtherNameYes = New System.Windows.Forms.CheckBox()
        Me.Check2 = New System.Windows.Forms.CheckBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.chkOtherPrefix4 = New System.Windows.Forms.CheckBox()
        Me.chkOtherPrefix3 = New System.Windows.Forms.CheckBox()
        Me.chkOtherPrefix2 = New System.Windows.Forms.CheckBox()
        Me.chkOtherPrefix1 = New System.Windows.Forms.CheckBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtOthMiddleName = New System.Windows.Forms.TextBox()
        Me.txtOthFirstName = New System.Windows.Forms.TextBox()
        Me.txtOthLastName = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.chkSexFemale = New System.Windows.Forms.CheckBox()
        Me.chkSexMale = New System.Windows.Forms.CheckBox()
        Me.mskDOB = New System.Windows.Forms.MaskedTextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtFatherMiddleName = New System.Windows.Forms.TextBox()
        Me.txtFatherLastName = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtMotherMiddleName = New System.Windows.Forms.TextBox()
        Me.txtMotherFirstName = New System.Windows.Forms.TextBox()
        Me.txtMotherLastName = New System.Windows.Forms.TextBox()
        Me.chkMothersName = New System.Windows.Forms.CheckBox()
        Me.chkFathersName = New System.Windows.Forms.CheckBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label139 = New System.Windows.Forms.Label()
        Me.txtCPAN = New System.Windows.Forms.TextBox()
        Me.Label138 = New System.Windows.Forms.Label()
        Me.txtCDesignation = New System.Windows.Forms.TextBox()
        Me.Label137 = New System.Windows.Forms.Label()
        Me.txtCName = New System.Windows.Forms.TextBox()
        Me.Label136 = New System.Windows.Forms.Label()
        Me.Label135 = New System.Windows.Forms.Label()
        Me.Label134 = New System.Windows.Forms.Label()
        Me.txtCAccountNo = New System.Windows.Forms.TextBox()
        Me.Label133 = New System.Windows.Forms.Label()
        Me.txtCVerFather = New System.Windows.Forms.TextBox()
        Me.Label132 = New System.Windows.Forms.Label()
        Me.txtCVerName = New System.Windows.Forms.TextBox()
        Me.Label131 = New System.Windows.Forms.Label()
        Me.Label130 = New System.Windows.Forms.Label()
        Me.grpAnnexureB = New System.Windows.Forms.GroupBox()
        Me.mskBDate = New System.Windows.Forms.MaskedTextBox()
        Me.Label129 = New System.Windows.Forms.Label()
        Me.txtBPlace = New System.Windows.Forms.TextBox()
        Me.Label128 = New System.Windows.Forms.Label()
        Me.txtBMobile = New System.Windows.Forms.TextBox()
        Me.Label127 = New System.Windows.Forms.Label()
        Me.txtBTelephone = New System.Windows.Forms.TextBox()
        Me.Label126 = New System.Windows.Forms.Label()
        Me.txtBOfficeAddress = New System.Windows.Forms.TextBox()
        Me.Label125 = New System.Windows.Forms.Label()
        Me.txtBPAN = New System.Windows.Forms.TextBox()
        Me.Label124 = New System.Windows.Forms.Label()
        Me.txtBDesignation = New System.Windows.Forms.TextBox()
        Me.Label123 = New System.Windows.Forms.Label()
        Me.txtBFullName = New System.Windows.Forms.TextBox()
        Me.Label122 = New System.Windows.Forms.Label()
        Me.Label121 = New System.Windows.Forms.Label()
        Me.txtBCompanyPAN = New System.Windows.Forms.TextBox()
        Me.Label120 = New System.Windows.Forms.Label()
        Me.txtBRegNo = New System.Windows.Forms.TextBox()
        Me.Label119 = New System.Windows.Forms.Label()
        Me.txtBResAddress = New System.Windows.Forms.TextBox()
        Me.Label118 = New System.Windows.Forms.Label()
        Me.Label117 = New System.Windows.Forms.Label()
        Me.txtBCompanyAddress = New System.Windows.Forms.TextBox()
        Me.Label116 = New System.Windows.Forms.Label()
        Me.Label115 = New System.Windows.Forms.Label()
        Me.txtBSince = New System.Windows.Forms.TextBox()
        Me.Label114 = New System.Windows.Forms.Label()
        Me.txtBVerFather = New System.Windows.Forms.TextBox()
        Me.Label113 = New System.Windows.Forms.Label()
        Me.txtBVerName = New System.Windows.Forms.TextBox()
        Me.Label112 = New System.Windows.Forms.Label()
        Me.Label111 = New System.Windows.Forms.Label()
        Me.btnFillFromAssesseeIndex = New System.Windows.Forms.Button()
        Me.txtAadharName = New System.Windows.Forms.TextBox()
        Me.txtAadharId = New System.Windows.Forms.TextBox()
        Me.Label145 = New System.Windows.Forms.Label()
        Me.Label144 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.chkPreprinted = New System.Windows.Forms.CheckBox()
        Me.btnBlankForm = New System.Windows.Forms.Button()
        Me.chkTransgender = New System.Windows.Forms.CheckBox()
        Me.chkMotherIsSingleParentNo = New System.Windows.Forms.CheckBox()
        Me.chkMotherIsSingleParentYes = New System.Windows.Forms.CheckBox()
        Me.Label146 = New System.Windows.Forms.Label()
        Me.pnlLayout = New System.Windows.Forms.FlowLayoutPanel()
        Me.SuspendLayout()
        Me.txtResFlat.Name = "txtResFlat"
        Me.Label37.AutoSize = True
        Me.Label37.Name = "Label37"
        Me.Label38.AutoSize = True
        Me.Label38.Name = "Label38"
        Me.Label39.AutoSize = True
        Me.Label39.Name = "Label39"
        Me.Label36.AutoSize = True
        Me.Label36.Name = "Label36"
        Me.Label35.AutoSize = True
        Me.Label35.Name = "Label35"
        Me.txtResDist.Name = "txtResDist"
        Me.txtResPremises.Name = "txtResPremises"
        Me.Label43.AutoSize = True
        Me.Label43.Name = "Label43"
        Me.Label40.AutoSize = True
        Me.Label40.Name = "Label40"
        Me.Label41.AutoSize = True
        Me.Label41.Name = "Label41"
        Me.Label42.AutoSize = True
        Me.Label42.Name = "Label42"
        Me.txtResPIN.Name = "txtResPIN"
        Me.txtResState.Name = "txtResState"
        Me.txtResTaluka.Name = "txtResTaluka"
        Me.Label44.AutoSize = True
        Me.Label44.Name = "Label44"
        Me.txtOffPIN.Name = "txtOffPIN"
        Me.txtOffState.Name = "txtOffState"
        Me.txtOffTaluka.Name = "txtOffTaluka"
        Me.txtOffPremises.Name = "txtOffPremises"
        Me.Label46.AutoSize = True
        Me.Label46.Name = "Label46"
        Me.Label47.AutoSize = True
        Me.Label47.Name = "Label47"
        Me.Label48.AutoSize = True
        Me.Label48.Name = "Label48"
        Me.Label49.AutoSize = True
        Me.Label49.Name = "Label49"
        Me.txtOffDist.Name = "txtOffDist"
        Me.txtOffFlat.Name = "txtOffFlat"
        Me.Label50.AutoSize = True
        Me.Label50.Name = "Label50"
        Me.Label51.AutoSize = True
        Me.Label51.Name = "Label51"
        Me.Label52.AutoSize = True
        Me.Label52.Name = "Label52"
        Me.txtOfficeName.Name = "txtOfficeName"
        Me.Label45.AutoSize = True
        Me.Label45.Name = "Label45"
        Me.Label54.AutoSize = True
        Me.Label54.Name = "Label54"
        Me.optCommAddr2.Text = "CommAddr2"
        Me.optCommAddr2.AutoSize = True
        Me.optCommAddr2.Name = "optCommAddr2"
        Me.optCommAddr1.Text = "CommAddr1"
        Me.optCommAddr1.AutoSize = True
        Me.optCommAddr1.Name = "optCommAddr1"
        Me.Label53.AutoSize = True
        Me.Label53.Name = "Label53"
        Me.Label58.AutoSize = True
        Me.Label58.Name = "Label58"
        Me.Label57.AutoSize = True
        Me.Label57.Name = "Label57"
        Me.Label56.AutoSize = True
        Me.Label56.Name = "Label56"
        Me.Label55.AutoSize = True
        Me.Label55.Name = "Label55"
        Me.txtEmail.Name = "txtEmail"
        Me.txtPhone.Name = "txtPhone"
        Me.txtSTDCode.Name = "txtSTDCode"
        Me.txtCountryCode.Name = "txtCountryCode"
        Me.Label59.AutoSize = True
        Me.Label59.Name = "Label59"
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
        Me.txtFatherFirstName.Name = "txtFatherFirstName"
        Me.chkTrusts.Text = "Trusts"
        Me.chkTrusts.AutoSize = True
        Me.chkTrusts.Name = "chkTrusts"
        Me.chkAJP.Text = "AJP"
        Me.chkAJP.AutoSize = True
        Me.chkAJP.Name = "chkAJP"
        Me.chkLocalAuthority.Text = "LocalAuthority"
        Me.chkLocalAuthority.AutoSize = True
        Me.chkLocalAuthority.Name = "chkLocalAuthority"
        Me.txtRegNo.Name = "txtRegNo"
        Me.Label60.AutoSize = True
        Me.Label60.Name = "Label60"
        Me.Label61.AutoSize = True
        Me.Label61.Name = "Label61"
        Me.txtAdharCardNumber.Name = "txtAdharCardNumber"
        Me.Label64.AutoSize = True
        Me.Label64.Name = "Label64"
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
        Me.Label63.AutoSize = True
        Me.Label63.Name = "Label63"
        Me.cboBussCode.Name = "cboBussCode"
        Me.Label65.AutoSize = True
        Me.Label65.Name = "Label65"
        Me.txtRepMiddleName.Name = "txtRepMiddleName"
        Me.txtRepFirstName.Name = "txtRepFirstName"
        Me.txtRepLastName.Name = "txtRepLastName"
        Me.Label67.AutoSize = True
        Me.Label67.Name = "Label67"
        Me.Label68.AutoSize = True
        Me.Label68.Name = "Label68"
        Me.Label69.AutoSize = True
        Me.Label69.Name = "Label69"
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
        Me.Label70.AutoSize = True
        Me.Label70.Name = "Label70"
        Me.Label66.AutoSize = True
        Me.Label66.Name = "Label66"
        Me.txtRepPIN.Name = "txtRepPIN"
        Me.txtRepState.Name = "txtRepState"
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
        Me.cmdRepAddFill1.Text = "RepAddFill1"
        Me.cmdRepAddFill1.Name = "cmdRepAddFill1"
        Me.Label78.AutoSize = True
        Me.Label78.Name = "Label78"
        Me.cboProofIdentity.Name = "cboProofIdentity"
        Me.Label79.AutoSize = True
        Me.Label79.Name = "Label79"
        Me.Label81.AutoSize = True
        Me.Label81.Name = "Label81"
        Me.cboDOBProof.Name = "cboDOBProof"
        Me.Label80.AutoSize = True
        Me.Label80.Name = "Label80"
        Me.cboProofAddress.Name = "cboProofAddress"
        Me.txtName.Name = "txtName"
        Me.Label84.AutoSize = True
        Me.Label84.Name = "Label84"
        Me.Label83.AutoSize = True
        Me.Label83.Name = "Label83"
        Me.Label82.AutoSize = True
        Me.Label82.Name = "Label82"
        Me.mskVerifyDate.Name = "mskVerifyDate"
        Me.Label87.AutoSize = True
        Me.Label87.Name = "Label87"
        Me.txtPlace.Name = "txtPlace"
        Me.Label86.AutoSize = True
        Me.Label86.Name = "Label86"
        Me.Label85.AutoSize = True
        Me.Label85.Name = "Label85"
        Me.txtCapacity.Name = "txtCapacity"
        Me.lblID.AutoSize = True
        Me.lblID.Name = "lblID"
        Me.cmdResAddFill1.Text = "ResAddFill1"
        Me.cmdResAddFill1.Name = "cmdResAddFill1"
        Me.cmdOffAddFill1.Text = "OffAddFill1"
        Me.cmdOffAddFill1.Name = "cmdOffAddFill1"
        Me.Panel1.Name = "Panel1"
        Me.chkOldForm.Text = "OldForm"
        Me.chkOldForm.AutoSize = True
        Me.chkOldForm.Name = "chkOldForm"
        Me.GroupBox1.Name = "GroupBox1"
        Me.txtTop.Name = "txtTop"
        Me.txtLeft.Name = "txtLeft"
        Me.Label2.AutoSize = True
        Me.Label2.Name = "Label2"
        Me.Label88.AutoSize = True
        Me.Label88.Name = "Label88"
        Me.btnSave.Text = "Save"
        Me.btnSave.Name = "btnSave"
        Me.btnNew.Text = "New"
        Me.btnNew.Name = "btnNew"
        Me.btnPreview.Text = "Preview"
        Me.btnPreview.Name = "btnPreview"
        Me.btnPrint.Text = "Print"
        Me.btnPrint.Name = "btnPrint"
        Me.btnDeleteForm.Text = "DeleteForm"
        Me.btnDeleteForm.Name = "btnDeleteForm"
        Me.btnOnlineForm.Text = "OnlineForm"
        Me.btnOnlineForm.Name = "btnOnlineForm"
        Me.btnAnnexureABC.Text = "AnnexureABC"
        Me.btnAnnexureABC.Name = "btnAnnexureABC"
        Me.btnInstruction.Text = "Instruction"
        Me.btnInstruction.Name = "btnInstruction"
        Me.lblAssesseeNo.AutoSize = True
        Me.lblAssesseeNo.Name = "lblAssesseeNo"
        Me.txtRepPO.Name = "txtRepPO"
        Me.txtOffPO.Name = "txtOffPO"
        Me.txtResPO.Name = "txtResPO"
        Me.grpAnnexure.Name = "grpAnnexure"
        Me.btnPrintAnnexure.Text = "PrintAnnexure"
        Me.btnPrintAnnexure.Name = "btnPrintAnnexure"
        Me.btnPreviewAnnexure.Text = "PreviewAnnexure"
        Me.btnPreviewAnnexure.Name = "btnPreviewAnnexure"
        Me.btnSaveAnnexure.Text = "SaveAnnexure"
        Me.btnSaveAnnexure.Name = "btnSaveAnnexure"
        Me.radC.Text = "C"
        Me.radC.AutoSize = True
        Me.radC.Name = "radC"
        Me.radB.Text = "B"
        Me.radB.AutoSize = True
        Me.radB.Name = "radB"
        Me.radA.Text = "A"
        Me.radA.AutoSize = True
        Me.radA.Name = "radA"
        Me.btnCloseAnnexure.Text = "CloseAnnexure"
        Me.btnCloseAnnexure.Name = "btnCloseAnnexure"
        Me.btnClose.Text = "Close"
        Me.btnClose.Name = "btnClose"
        Me.grpAnnexureA.Name = "grpAnnexureA"
        Me.mskADate.Name = "mskADate"
        Me.Label110.AutoSize = True
        Me.Label110.Name = "Label110"
        Me.txtAPlace.Name = "txtAPlace"
        Me.Label109.AutoSize = True
        Me.Label109.Name = "Label109"
        Me.Label108.AutoSize = True
        Me.Label108.Name = "Label108"
        Me.txtAMobile.Name = "txtAMobile"
        Me.Label107.AutoSize = True
        Me.Label107.Name = "Label107"
        Me.txtATelephone.Name = "txtATelephone"
        Me.Label106.AutoSize = True
        Me.Label106.Name = "Label106"
        Me.txtAIDCardNo.Name = "txtAIDCardNo"
        Me.Label105.AutoSize = True
        Me.Label105.Name = "Label105"
        Me.txtADepartment.Name = "txtADepartment"
        Me.Label104.AutoSize = True
        Me.Label104.Name = "Label104"
        Me.txtAIssuerDesignation.Name = "txtAIssuerDesignation"
        Me.Label103.AutoSize = True
        Me.Label103.Name = "Label103"
        Me.txtAIssuerName.Name = "txtAIssuerName"
        Me.Label102.AutoSize = True
        Me.Label102.Name = "Label102"
        Me.txtAIssuerAddress.Name = "txtAIssuerAddress"
        Me.Label101.AutoSize = True
        Me.Label101.Name = "Label101"
        Me.Label100.AutoSize = True
        Me.Label100.Name = "Label100"
        Me.txtAPreviousName.Name = "txtAPreviousName"
        Me.Label99.AutoSize = True
        Me.Label99.Name = "Label99"
        Me.txtAOfficeAddress.Name = "txtAOfficeAddress"
        Me.Label98.AutoSize = True
        Me.Label98.Name = "Label98"
        Me.txtAResAddress.Name = "txtAResAddress"
        Me.Label97.AutoSize = True
        Me.Label97.Name = "Label97"
        Me.mskADOB.Name = "mskADOB"
        Me.Label96.AutoSize = True
        Me.Label96.Name = "Label96"
        Me.txtAFatherName.Name = "txtAFatherName"
        Me.Label95.AutoSize = True
        Me.Label95.Name = "Label95"
        Me.txtAName.Name = "txtAName"
        Me.Label94.AutoSize = True
        Me.Label94.Name = "Label94"
        Me.Label93.AutoSize = True
        Me.Label93.Name = "Label93"
        Me.txtAVFather.Name = "txtAVFather"
        Me.Label92.AutoSize = True
        Me.Label92.Name = "Label92"
        Me.txtAVerName.Name = "txtAVerName"
        Me.Label91.AutoSize = True
        Me.Label91.Name = "Label91"
        Me.Label90.AutoSize = True
        Me.Label90.Name = "Label90"
        Me.grpAnnexureC.Name = "grpAnnexureC"
        Me.mskCDate.Name = "mskCDate"
        Me.Label143.AutoSize = True
        Me.Label143.Name = "Label143"
        Me.txtCPlace.Name = "txtCPlace"
        Me.Label142.AutoSize = True
        Me.Label142.Name = "Label142"
        Me.txtCMobileNo.Name = "txtCMobileNo"
        Me.Label141.AutoSize = True
        Me.Label141.Name = "Label141"
        Me.txtCTelePhoneNo.Name = "txtCTelePhoneNo"
        Me.Label140.AutoSize = True
        Me.Label140.Name = "Label140"
        Me.txtCOfficeAddress.Name = "txtCOfficeAddress"
        Me.Label1.AutoSize = True
        Me.Label1.Name = "Label1"
        Me.cboPendingPAN.Name = "cboPendingPAN"
        Me.Label3.AutoSize = True
        Me.Label3.Name = "Label3"
        Me.pnl49A.Name = "pnl49A"
        Me.Label5.AutoSize = True
        Me.Label5.Name = "Label5"
        Me.Label4.AutoSize = True
        Me.Label4.Name = "Label4"
        Me.Label7.AutoSize = True
        Me.Label7.Name = "Label7"
        Me.Label6.AutoSize = True
        Me.Label6.Name = "Label6"
        Me.txtAreaCode.Name = "txtAreaCode"
        Me.Label11.AutoSize = True
        Me.Label11.Name = "Label11"
        Me.Label10.AutoSize = True
        Me.Label10.Name = "Label10"
        Me.Label9.AutoSize = True
        Me.Label9.Name = "Label9"
        Me.Label8.AutoSize = True
        Me.Label8.Name = "Label8"
        Me.txtAONo.Name = "txtAONo"
        Me.txtRangeCode.Name = "txtRangeCode"
        Me.txtAOType.Name = "txtAOType"
        Me.Label12.AutoSize = True
        Me.Label12.Name = "Label12"
        Me.Label13.AutoSize = True
        Me.Label13.Name = "Label13"
        Me.Label14.AutoSize = True
        Me.Label14.Name = "Label14"
        Me.chkPrefix1.Text = "Prefix1"
        Me.chkPrefix1.AutoSize = True
        Me.chkPrefix1.Name = "chkPrefix1"
        Me.Check1.Text = "Check1"
        Me.Check1.AutoSize = True
        Me.Check1.Name = "Check1"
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
        Me.txtMiddleName.Name = "txtMiddleName"
        Me.txtAbbreviation.Name = "txtAbbreviation"
        Me.Label18.AutoSize = True
        Me.Label18.Name = "Label18"
        Me.Label19.AutoSize = True
        Me.Label19.Name = "Label19"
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
        Me.Label21.AutoSize = True
        Me.Label21.Name = "Label21"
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
        Me.Label22.AutoSize = True
        Me.Label22.Name = "Label22"
        Me.txtOthMiddleName.Name = "txtOthMiddleName"
        Me.txtOthFirstName.Name = "txtOthFirstName"
        Me.txtOthLastName.Name = "txtOthLastName"
        Me.Label23.AutoSize = True
        Me.Label23.Name = "Label23"
        Me.Label24.AutoSize = True
        Me.Label24.Name = "Label24"
        Me.Label25.AutoSize = True
        Me.Label25.Name = "Label25"
        Me.Label26.AutoSize = True
        Me.Label26.Name = "Label26"
        Me.Label27.AutoSize = True
        Me.Label27.Name = "Label27"
        Me.chkSexFemale.Text = "SexFemale"
        Me.chkSexFemale.AutoSize = True
        Me.chkSexFemale.Name = "chkSexFemale"
        Me.chkSexMale.Text = "SexMale"
        Me.chkSexMale.AutoSize = True
        Me.chkSexMale.Name = "chkSexMale"
        Me.mskDOB.Name = "mskDOB"
        Me.Label28.AutoSize = True
        Me.Label28.Name = "Label28"
        Me.txtFatherMiddleName.Name = "txtFatherMiddleName"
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
        Me.txtMotherMiddleName.Name = "txtMotherMiddleName"
        Me.txtMotherFirstName.Name = "txtMotherFirstName"
        Me.txtMotherLastName.Name = "txtMotherLastName"
        Me.chkMothersName.Text = "MothersName"
        Me.chkMothersName.AutoSize = True
        Me.chkMothersName.Name = "chkMothersName"
        Me.chkFathersName.Text = "FathersName"
        Me.chkFathersName.AutoSize = True
        Me.chkFathersName.Name = "chkFathersName"
        Me.Label34.AutoSize = True
        Me.Label34.Name = "Label34"
        Me.Label139.AutoSize = True
        Me.Label139.Name = "Label139"
        Me.txtCPAN.Name = "txtCPAN"
        Me.Label138.AutoSize = True
        Me.Label138.Name = "Label138"
        Me.txtCDesignation.Name = "txtCDesignation"
        Me.Label137.AutoSize = True
        Me.Label137.Name = "Label137"
        Me.txtCName.Name = "txtCName"
        Me.Label136.AutoSize = True
        Me.Label136.Name = "Label136"
        Me.Label135.AutoSize = True
        Me.Label135.Name = "Label135"
        Me.Label134.AutoSize = True
        Me.Label134.Name = "Label134"
        Me.txtCAccountNo.Name = "txtCAccountNo"
        Me.Label133.AutoSize = True
        Me.Label133.Name = "Label133"
        Me.txtCVerFather.Name = "txtCVerFather"
        Me.Label132.AutoSize = True
        Me.Label132.Name = "Label132"
        Me.txtCVerName.Name = "txtCVerName"
        Me.Label131.AutoSize = True
        Me.Label131.Name = "Label131"
        Me.Label130.AutoSize = True
        Me.Label130.Name = "Label130"
        Me.grpAnnexureB.Name = "grpAnnexureB"
        Me.mskBDate.Name = "mskBDate"
        Me.Label129.AutoSize = True
        Me.Label129.Name = "Label129"
        Me.txtBPlace.Name = "txtBPlace"
        Me.Label128.AutoSize = True
        Me.Label128.Name = "Label128"
        Me.txtBMobile.Name = "txtBMobile"
        Me.Label127.AutoSize = True
        Me.Label127.Name = "Label127"
        Me.txtBTelephone.Name = "txtBTelephone"
        Me.Label126.AutoSize = True
        Me.Label126.Name = "Label126"
        Me.txtBOfficeAddress.Name = "txtBOfficeAddress"
        Me.Label125.AutoSize = True
        Me.Label125.Name = "Label125"
        Me.txtBPAN.Name = "txtBPAN"
        Me.Label124.AutoSize = True
        Me.Label124.Name = "Label124"
        Me.txtBDesignation.Name = "txtBDesignation"
        Me.Label123.AutoSize = True
        Me.Label123.Name = "Label123"
        Me.txtBFullName.Name = "txtBFullName"
        Me.Label122.AutoSize = True
        Me.Label122.Name = "Label122"
        Me.Label121.AutoSize = True
        Me.Label121.Name = "Label121"
        Me.txtBCompanyPAN.Name = "txtBCompanyPAN"
        Me.Label120.AutoSize = True
        Me.Label120.Name = "Label120"
        Me.txtBRegNo.Name = "txtBRegNo"
        Me.Label119.AutoSize = True
        Me.Label119.Name = "Label119"
        Me.txtBResAddress.Name = "txtBResAddress"
        Me.Label118.AutoSize = True
        Me.Label118.Name = "Label118"
        Me.Label117.AutoSize = True
        Me.Label117.Name = "Label117"
        Me.txtBCompanyAddress.Name = "txtBCompanyAddress"
        Me.Label116.AutoSize = True
        Me.Label116.Name = "Label116"
        Me.Label115.AutoSize = True
        Me.Label115.Name = "Label115"
        Me.txtBSince.Name = "txtBSince"
        Me.Label114.AutoSize = True
        Me.Label114.Name = "Label114"
        Me.txtBVerFather.Name = "txtBVerFather"
        Me.Label113.AutoSize = True
        Me.Label113.Name = "Label113"
        Me.txtBVerName.Name = "txtBVerName"
        Me.Label112.AutoSize = True
        Me.Label112.Name = "Label112"
        Me.Label111.AutoSize = True
        Me.Label111.Name = "Label111"
        Me.btnFillFromAssesseeIndex.Text = "FillFromAssesseeIndex"
        Me.btnFillFromAssesseeIndex.Name = "btnFillFromAssesseeIndex"
        Me.txtAadharName.Name = "txtAadharName"
        Me.txtAadharId.Name = "txtAadharId"
        Me.Label145.AutoSize = True
        Me.Label145.Name = "Label145"
        Me.Label144.AutoSize = True
        Me.Label144.Name = "Label144"
        Me.Label62.AutoSize = True
        Me.Label62.Name = "Label62"
        Me.Label89.AutoSize = True
        Me.Label89.Name = "Label89"
        Me.chkPreprinted.Text = "Preprinted"
        Me.chkPreprinted.AutoSize = True
        Me.chkPreprinted.Name = "chkPreprinted"
        Me.btnBlankForm.Text = "BlankForm"
        Me.btnBlankForm.Name = "btnBlankForm"
        Me.chkTransgender.Text = "Transgender"
        Me.chkTransgender.AutoSize = True
        Me.chkTransgender.Name = "chkTransgender"
        Me.chkMotherIsSingleParentNo.Text = "MotherIsSingleParentNo"
        Me.chkMotherIsSingleParentNo.AutoSize = True
        Me.chkMotherIsSingleParentNo.Name = "chkMotherIsSingleParentNo"
        Me.chkMotherIsSingleParentYes.Text = "MotherIsSingleParentYes"
        Me.chkMotherIsSingleParentYes.AutoSize = True
        Me.chkMotherIsSingleParentYes.Name = "chkMotherIsSingleParentYes"
        Me.Label146.AutoSize = True
        Me.Label146.Name = "Label146"
        Me.pnlLayout.Controls.Add(Me.txtResFlat)
        Me.pnlLayout.Controls.Add(Me.Label37)
        Me.pnlLayout.Controls.Add(Me.Label38)
        Me.pnlLayout.Controls.Add(Me.Label39)
        Me.pnlLayout.Controls.Add(Me.Label36)
        Me.pnlLayout.Controls.Add(Me.Label35)
        Me.pnlLayout.Controls.Add(Me.txtResDist)
        Me.pnlLayout.Controls.Add(Me.txtResPremises)
        Me.pnlLayout.Controls.Add(Me.Label43)
        Me.pnlLayout.Controls.Add(Me.Label40)
        Me.pnlLayout.Controls.Add(Me.Label41)
        Me.pnlLayout.Controls.Add(Me.Label42)
        Me.pnlLayout.Controls.Add(Me.txtResPIN)
        Me.pnlLayout.Controls.Add(Me.txtResState)
        Me.pnlLayout.Controls.Add(Me.txtResTaluka)
        Me.pnlLayout.Controls.Add(Me.Label44)
        Me.pnlLayout.Controls.Add(Me.txtOffPIN)
        Me.pnlLayout.Controls.Add(Me.txtOffState)
        Me.pnlLayout.Controls.Add(Me.txtOffTaluka)
        Me.pnlLayout.Controls.Add(Me.txtOffPremises)
        Me.pnlLayout.Controls.Add(Me.Label46)
        Me.pnlLayout.Controls.Add(Me.Label47)
        Me.pnlLayout.Controls.Add(Me.Label48)
        Me.pnlLayout.Controls.Add(Me.Label49)
        Me.pnlLayout.Controls.Add(Me.txtOffDist)
        Me.pnlLayout.Controls.Add(Me.txtOffFlat)
        Me.pnlLayout.Controls.Add(Me.Label50)
        Me.pnlLayout.Controls.Add(Me.Label51)
        Me.pnlLayout.Controls.Add(Me.Label52)
        Me.pnlLayout.Controls.Add(Me.txtOfficeName)
        Me.pnlLayout.Controls.Add(Me.Label45)
        Me.pnlLayout.Controls.Add(Me.Label54)
        Me.pnlLayout.Controls.Add(Me.optCommAddr2)
        Me.pnlLayout.Controls.Add(Me.optCommAddr1)
        Me.pnlLayout.Controls.Add(Me.Label53)
        Me.pnlLayout.Controls.Add(Me.Label58)
        Me.pnlLayout.Controls.Add(Me.Label57)
        Me.pnlLayout.Controls.Add(Me.Label56)
        Me.pnlLayout.Controls.Add(Me.Label55)
        Me.pnlLayout.Controls.Add(Me.txtEmail)
        Me.pnlLayout.Controls.Add(Me.txtPhone)
        Me.pnlLayout.Controls.Add(Me.txtSTDCode)
        Me.pnlLayout.Controls.Add(Me.txtCountryCode)
        Me.pnlLayout.Controls.Add(Me.Label59)
        Me.pnlLayout.Controls.Add(Me.chkLtdPartnership)
        Me.pnlLayout.Controls.Add(Me.chkGovernment)
        Me.pnlLayout.Controls.Add(Me.chkBOI)
        Me.pnlLayout.Controls.Add(Me.chkAOP)
        Me.pnlLayout.Controls.Add(Me.chkPartnershipFirm)
        Me.pnlLayout.Controls.Add(Me.chkCompany)
        Me.pnlLayout.Controls.Add(Me.chkHUF)
        Me.pnlLayout.Controls.Add(Me.chkIndividual)
        Me.pnlLayout.Controls.Add(Me.txtFatherFirstName)
        Me.pnlLayout.Controls.Add(Me.chkTrusts)
        Me.pnlLayout.Controls.Add(Me.chkAJP)
        Me.pnlLayout.Controls.Add(Me.chkLocalAuthority)
        Me.pnlLayout.Controls.Add(Me.txtRegNo)
        Me.pnlLayout.Controls.Add(Me.Label60)
        Me.pnlLayout.Controls.Add(Me.Label61)
        Me.pnlLayout.Controls.Add(Me.txtAdharCardNumber)
        Me.pnlLayout.Controls.Add(Me.Label64)
        Me.pnlLayout.Controls.Add(Me.chkNoIncone)
        Me.pnlLayout.Controls.Add(Me.chkOtherSource)
        Me.pnlLayout.Controls.Add(Me.chkCapitalGain)
        Me.pnlLayout.Controls.Add(Me.chkHouse)
        Me.pnlLayout.Controls.Add(Me.chkBusiness)
        Me.pnlLayout.Controls.Add(Me.chkSalary)
        Me.pnlLayout.Controls.Add(Me.Label63)
        Me.pnlLayout.Controls.Add(Me.cboBussCode)
        Me.pnlLayout.Controls.Add(Me.Label65)
        Me.pnlLayout.Controls.Add(Me.txtRepMiddleName)
        Me.pnlLayout.Controls.Add(Me.txtRepFirstName)
        Me.pnlLayout.Controls.Add(Me.txtRepLastName)
        Me.pnlLayout.Controls.Add(Me.Label67)
        Me.pnlLayout.Controls.Add(Me.Label68)
        Me.pnlLayout.Controls.Add(Me.Label69)
        Me.pnlLayout.Controls.Add(Me.chkRepPrefix4)
        Me.pnlLayout.Controls.Add(Me.chkRepPrefix3)
        Me.pnlLayout.Controls.Add(Me.chkRepPrefix2)
        Me.pnlLayout.Controls.Add(Me.chkRepPrefix1)
        Me.pnlLayout.Controls.Add(Me.Label70)
        Me.pnlLayout.Controls.Add(Me.Label66)
        Me.pnlLayout.Controls.Add(Me.txtRepPIN)
        Me.pnlLayout.Controls.Add(Me.txtRepState)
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
        Me.pnlLayout.Controls.Add(Me.cmdRepAddFill1)
        Me.pnlLayout.Controls.Add(Me.Label78)
        Me.pnlLayout.Controls.Add(Me.cboProofIdentity)
        Me.pnlLayout.Controls.Add(Me.Label79)
        Me.pnlLayout.Controls.Add(Me.Label81)
        Me.pnlLayout.Controls.Add(Me.cboDOBProof)
        Me.pnlLayout.Controls.Add(Me.Label80)
        Me.pnlLayout.Controls.Add(Me.cboProofAddress)
        Me.pnlLayout.Controls.Add(Me.txtName)
        Me.pnlLayout.Controls.Add(Me.Label84)
        Me.pnlLayout.Controls.Add(Me.Label83)
        Me.pnlLayout.Controls.Add(Me.Label82)
        Me.pnlLayout.Controls.Add(Me.mskVerifyDate)
        Me.pnlLayout.Controls.Add(Me.Label87)
        Me.pnlLayout.Controls.Add(Me.txtPlace)
        Me.pnlLayout.Controls.Add(Me.Label86)
        Me.pnlLayout.Controls.Add(Me.Label85)
        Me.pnlLayout.Controls.Add(Me.txtCapacity)
        Me.pnlLayout.Controls.Add(Me.lblID)
        Me.pnlLayout.Controls.Add(Me.cmdResAddFill1)
        Me.pnlLayout.Controls.Add(Me.cmdOffAddFill1)
        Me.pnlLayout.Controls.Add(Me.chkOldForm)
        Me.pnlLayout.Controls.Add(Me.txtTop)
        Me.pnlLayout.Controls.Add(Me.txtLeft)
        Me.pnlLayout.Controls.Add(Me.Label2)
        Me.pnlLayout.Controls.Add(Me.Label88)
        Me.pnlLayout.Controls.Add(Me.btnSave)
        Me.pnlLayout.Controls.Add(Me.btnNew)
        Me.pnlLayout.Controls.Add(Me.btnPreview)
        Me.pnlLayout.Controls.Add(Me.btnPrint)
        Me.pnlLayout.Controls.Add(Me.btnDeleteForm)
        Me.pnlLayout.Controls.Add(Me.btnOnlineForm)
        Me.pnlLayout.Controls.Add(Me.btnAnnexureABC)
        Me.pnlLayout.Controls.Add(Me.btnInstruction)
        Me.pnlLayout.Controls.Add(Me.lblAssesseeNo)
        Me.pnlLayout.Controls.Add(Me.txtRepPO)
        Me.pnlLayout.Controls.Add(Me.txtOffPO)
        Me.pnlLayout.Controls.Add(Me.txtResPO)
        Me.pnlLayout.Controls.Add(Me.btnPrintAnnexure)
        Me.pnlLayout.Controls.Add(Me.btnPreviewAnnexure)
        Me.pnlLayout.Controls.Add(Me.btnSaveAnnexure)
        Me.pnlLayout.Controls.Add(Me.radC)
        Me.pnlLayout.Controls.Add(Me.radB)
        Me.pnlLayout.Controls.Add(Me.radA)
        Me.pnlLayout.Controls.Add(Me.btnCloseAnnexure)
        Me.pnlLayout.Controls.Add(Me.btnClose)
        Me.pnlLayout.Controls.Add(Me.mskADate)
        Me.pnlLayout.Controls.Add(Me.Label110)
        Me.pnlLayout.Controls.Add(Me.txtAPlace)
        Me.pnlLayout.Controls.Add(Me.Label109)
        Me.pnlLayout.Controls.Add(Me.Label108)
        Me.pnlLayout.Controls.Add(Me.txtAMobile)
        Me.pnlLayout.Controls.Add(Me.Label107)
        Me.pnlLayout.Controls.Add(Me.txtATelephone)
        Me.pnlLayout.Controls.Add(Me.Label106)
        Me.pnlLayout.Controls.Add(Me.txtAIDCardNo)
        Me.pnlLayout.Controls.Add(Me.Label105)
        Me.pnlLayout.Controls.Add(Me.txtADepartment)
        Me.pnlLayout.Controls.Add(Me.Label104)
        Me.pnlLayout.Controls.Add(Me.txtAIssuerDesignation)
        Me.pnlLayout.Controls.Add(Me.Label103)
        Me.pnlLayout.Controls.Add(Me.txtAIssuerName)
        Me.pnlLayout.Controls.Add(Me.Label102)
        Me.pnlLayout.Controls.Add(Me.txtAIssuerAddress)
        Me.pnlLayout.Controls.Add(Me.Label101)
        Me.pnlLayout.Controls.Add(Me.Label100)
        Me.pnlLayout.Controls.Add(Me.txtAPreviousName)
        Me.pnlLayout.Controls.Add(Me.Label99)
        Me.pnlLayout.Controls.Add(Me.txtAOfficeAddress)
        Me.pnlLayout.Controls.Add(Me.Label98)
        Me.pnlLayout.Controls.Add(Me.txtAResAddress)
        Me.pnlLayout.Controls.Add(Me.Label97)
        Me.pnlLayout.Controls.Add(Me.mskADOB)
        Me.pnlLayout.Controls.Add(Me.Label96)
        Me.pnlLayout.Controls.Add(Me.txtAFatherName)
        Me.pnlLayout.Controls.Add(Me.Label95)
        Me.pnlLayout.Controls.Add(Me.txtAName)
        Me.pnlLayout.Controls.Add(Me.Label94)
        Me.pnlLayout.Controls.Add(Me.Label93)
        Me.pnlLayout.Controls.Add(Me.txtAVFather)
        Me.pnlLayout.Controls.Add(Me.Label92)
        Me.pnlLayout.Controls.Add(Me.txtAVerName)
        Me.pnlLayout.Controls.Add(Me.Label91)
        Me.pnlLayout.Controls.Add(Me.Label90)
        Me.pnlLayout.Controls.Add(Me.mskCDate)
        Me.pnlLayout.Controls.Add(Me.Label143)
        Me.pnlLayout.Controls.Add(Me.txtCPlace)
        Me.pnlLayout.Controls.Add(Me.Label142)
        Me.pnlLayout.Controls.Add(Me.txtCMobileNo)
        Me.pnlLayout.Controls.Add(Me.Label141)
        Me.pnlLayout.Controls.Add(Me.txtCTelePhoneNo)
        Me.pnlLayout.Controls.Add(Me.Label140)
        Me.pnlLayout.Controls.Add(Me.txtCOfficeAddress)
        Me.pnlLayout.Controls.Add(Me.Label1)
        Me.pnlLayout.Controls.Add(Me.cboPendingPAN)
        Me.pnlLayout.Controls.Add(Me.Label3)
        Me.pnlLayout.Controls.Add(Me.Label5)
        Me.pnlLayout.Controls.Add(Me.Label4)
        Me.pnlLayout.Controls.Add(Me.Label7)
        Me.pnlLayout.Controls.Add(Me.Label6)
        Me.pnlLayout.Controls.Add(Me.txtAreaCode)
        Me.pnlLayout.Controls.Add(Me.Label11)
        Me.pnlLayout.Controls.Add(Me.Label10)
        Me.pnlLayout.Controls.Add(Me.Label9)
        Me.pnlLayout.Controls.Add(Me.Label8)
        Me.pnlLayout.Controls.Add(Me.txtAONo)
        Me.pnlLayout.Controls.Add(Me.txtRangeCode)
        Me.pnlLayout.Controls.Add(Me.txtAOType)
        Me.pnlLayout.Controls.Add(Me.Label12)
        Me.pnlLayout.Controls.Add(Me.Label13)
        Me.pnlLayout.Controls.Add(Me.Label14)
        Me.pnlLayout.Controls.Add(Me.chkPrefix1)
        Me.pnlLayout.Controls.Add(Me.Check1)
        Me.pnlLayout.Controls.Add(Me.txtFirstName)
        Me.pnlLayout.Controls.Add(Me.txtLastName)
        Me.pnlLayout.Controls.Add(Me.Label17)
        Me.pnlLayout.Controls.Add(Me.Label16)
        Me.pnlLayout.Controls.Add(Me.Label15)
        Me.pnlLayout.Controls.Add(Me.chkPrefix4)
        Me.pnlLayout.Controls.Add(Me.chkPrefix3)
        Me.pnlLayout.Controls.Add(Me.chkPrefix2)
        Me.pnlLayout.Controls.Add(Me.txtMiddleName)
        Me.pnlLayout.Controls.Add(Me.txtAbbreviation)
        Me.pnlLayout.Controls.Add(Me.Label18)
        Me.pnlLayout.Controls.Add(Me.Label19)
        Me.pnlLayout.Controls.Add(Me.chkOtherNameNo)
        Me.pnlLayout.Controls.Add(Me.chkOtherNameYes)
        Me.pnlLayout.Controls.Add(Me.Check2)
        Me.pnlLayout.Controls.Add(Me.Label20)
        Me.pnlLayout.Controls.Add(Me.Label21)
        Me.pnlLayout.Controls.Add(Me.chkOtherPrefix4)
        Me.pnlLayout.Controls.Add(Me.chkOtherPrefix3)
        Me.pnlLayout.Controls.Add(Me.chkOtherPrefix2)
        Me.pnlLayout.Controls.Add(Me.chkOtherPrefix1)
        Me.pnlLayout.Controls.Add(Me.Label22)
        Me.pnlLayout.Controls.Add(Me.txtOthMiddleName)
        Me.pnlLayout.Controls.Add(Me.txtOthFirstName)
        Me.pnlLayout.Controls.Add(Me.txtOthLastName)
        Me.pnlLayout.Controls.Add(Me.Label23)
        Me.pnlLayout.Controls.Add(Me.Label24)
        Me.pnlLayout.Controls.Add(Me.Label25)
        Me.pnlLayout.Controls.Add(Me.Label26)
        Me.pnlLayout.Controls.Add(Me.Label27)
        Me.pnlLayout.Controls.Add(Me.chkSexFemale)
        Me.pnlLayout.Controls.Add(Me.chkSexMale)
        Me.pnlLayout.Controls.Add(Me.mskDOB)
        Me.pnlLayout.Controls.Add(Me.Label28)
        Me.pnlLayout.Controls.Add(Me.txtFatherMiddleName)
        Me.pnlLayout.Controls.Add(Me.txtFatherLastName)
        Me.pnlLayout.Controls.Add(Me.Label31)
        Me.pnlLayout.Controls.Add(Me.Label32)
        Me.pnlLayout.Controls.Add(Me.Label33)
        Me.pnlLayout.Controls.Add(Me.Label30)
        Me.pnlLayout.Controls.Add(Me.Label29)
        Me.pnlLayout.Controls.Add(Me.txtMotherMiddleName)
        Me.pnlLayout.Controls.Add(Me.txtMotherFirstName)
        Me.pnlLayout.Controls.Add(Me.txtMotherLastName)
        Me.pnlLayout.Controls.Add(Me.chkMothersName)
        Me.pnlLayout.Controls.Add(Me.chkFathersName)
        Me.pnlLayout.Controls.Add(Me.Label34)
        Me.pnlLayout.Controls.Add(Me.Label139)
        Me.pnlLayout.Controls.Add(Me.txtCPAN)
        Me.pnlLayout.Controls.Add(Me.Label138)
        Me.pnlLayout.Controls.Add(Me.txtCDesignation)
        Me.pnlLayout.Controls.Add(Me.Label137)
        Me.pnlLayout.Controls.Add(Me.txtCName)
        Me.pnlLayout.Controls.Add(Me.Label136)
        Me.pnlLayout.Controls.Add(Me.Label135)
        Me.pnlLayout.Controls.Add(Me.Label134)
        Me.pnlLayout.Controls.Add(Me.txtCAccountNo)
        Me.pnlLayout.Controls.Add(Me.Label133)
        Me.pnlLayout.Controls.Add(Me.txtCVerFather)
        Me.pnlLayout.Controls.Add(Me.Label132)
        Me.pnlLayout.Controls.Add(Me.txtCVerName)
        Me.pnlLayout.Controls.Add(Me.Label131)
        Me.pnlLayout.Controls.Add(Me.Label130)
        Me.pnlLayout.Controls.Add(Me.mskBDate)
        Me.pnlLayout.Controls.Add(Me.Label129)
        Me.pnlLayout.Controls.Add(Me.txtBPlace)
        Me.pnlLayout.Controls.Add(Me.Label128)
        Me.pnlLayout.Controls.Add(Me.txtBMobile)
        Me.pnlLayout.Controls.Add(Me.Label127)
        Me.pnlLayout.Controls.Add(Me.txtBTelephone)
        Me.pnlLayout.Controls.Add(Me.Label126)
        Me.pnlLayout.Controls.Add(Me.txtBOfficeAddress)
        Me.pnlLayout.Controls.Add(Me.Label125)
        Me.pnlLayout.Controls.Add(Me.txtBPAN)
        Me.pnlLayout.Controls.Add(Me.Label124)
        Me.pnlLayout.Controls.Add(Me.txtBDesignation)
        Me.pnlLayout.Controls.Add(Me.Label123)
        Me.pnlLayout.Controls.Add(Me.txtBFullName)
        Me.pnlLayout.Controls.Add(Me.Label122)
        Me.pnlLayout.Controls.Add(Me.Label121)
        Me.pnlLayout.Controls.Add(Me.txtBCompanyPAN)
        Me.pnlLayout.Controls.Add(Me.Label120)
        Me.pnlLayout.Controls.Add(Me.txtBRegNo)
        Me.pnlLayout.Controls.Add(Me.Label119)
        Me.pnlLayout.Controls.Add(Me.txtBResAddress)
        Me.pnlLayout.Controls.Add(Me.Label118)
        Me.pnlLayout.Controls.Add(Me.Label117)
        Me.pnlLayout.Controls.Add(Me.txtBCompanyAddress)
        Me.pnlLayout.Controls.Add(Me.Label116)
        Me.pnlLayout.Controls.Add(Me.Label115)
        Me.pnlLayout.Controls.Add(Me.txtBSince)
        Me.pnlLayout.Controls.Add(Me.Label114)
        Me.pnlLayout.Controls.Add(Me.txtBVerFather)
        Me.pnlLayout.Controls.Add(Me.Label113)
        Me.pnlLayout.Controls.Add(Me.txtBVerName)
        Me.pnlLayout.Controls.Add(Me.Label112)
        Me.pnlLayout.Controls.Add(Me.Label111)
        Me.pnlLayout.Controls.Add(Me.btnFillFromAssesseeIndex)
        Me.pnlLayout.Controls.Add(Me.txtAadharName)
        Me.pnlLayout.Controls.Add(Me.txtAadharId)
        Me.pnlLayout.Controls.Add(Me.Label145)
        Me.pnlLayout.Controls.Add(Me.Label144)
        Me.pnlLayout.Controls.Add(Me.Label62)
        Me.pnlLayout.Controls.Add(Me.Label89)
        Me.pnlLayout.Controls.Add(Me.chkPreprinted)
        Me.pnlLayout.Controls.Add(Me.btnBlankForm)
        Me.pnlLayout.Controls.Add(Me.chkTransgender)
        Me.pnlLayout.Controls.Add(Me.chkMotherIsSingleParentNo)
        Me.pnlLayout.Controls.Add(Me.chkMotherIsSingleParentYes)
        Me.pnlLayout.Controls.Add(Me.Label146)
        Me.pnlLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlLayout.AutoScroll = True
        Me.pnlLayout.Name = "pnlLayout"
        Me.ClientSize = New System.Drawing.Size(1000, 650)
        Me.Controls.Add(Me.pnlLayout)
        Me.Name = "frmForm49A"
        Me.Text = "PAN Form 49A"
        Me.ResumeLayout(False)
    End Sub

End Class
