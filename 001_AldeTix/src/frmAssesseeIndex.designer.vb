Partial Class frmAssesseeIndex
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAssesseeIndex))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ApplyPresetThemesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ApplyThemeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnAutoFill = New System.Windows.Forms.Button()
        Me.txtTokenExp = New System.Windows.Forms.TextBox()
        Me.txtToken = New System.Windows.Forms.TextBox()
        Me.LinkUpdateSW = New System.Windows.Forms.LinkLabel()
        Me.LabelLastSeen = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.lblscrolltext = New System.Windows.Forms.Label()
        Me.lnkPaymentDetails = New System.Windows.Forms.LinkLabel()
        Me.pnlHighlight = New System.Windows.Forms.Panel()
        Me.lblMsg = New System.Windows.Forms.Label()
        Me.lnk194Q = New System.Windows.Forms.LinkLabel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblTPITCalc = New System.Windows.Forms.Label()
        Me.picTPITCalc = New System.Windows.Forms.PictureBox()
        Me.lblBSSMS = New System.Windows.Forms.Label()
        Me.picBSSMS = New System.Windows.Forms.PictureBox()
        Me.lblSignerDigital = New System.Windows.Forms.Label()
        Me.picSignerDigital = New System.Windows.Forms.PictureBox()
        Me.lblNotifier = New System.Windows.Forms.Label()
        Me.picNotifier = New System.Windows.Forms.PictureBox()
        Me.lblPayroll = New System.Windows.Forms.Label()
        Me.picPayroll = New System.Windows.Forms.PictureBox()
        Me.lblXBRL = New System.Windows.Forms.Label()
        Me.picXBRL = New System.Windows.Forms.PictureBox()
        Me.lblGST = New System.Windows.Forms.Label()
        Me.picGST = New System.Windows.Forms.PictureBox()
        Me.picIncomeTax = New System.Windows.Forms.PictureBox()
        Me.lblIncomeTax = New System.Windows.Forms.Label()
        Me.btnUpdateFreeUserProfile = New System.Windows.Forms.Button()
        Me.lblNewVersion = New System.Windows.Forms.LinkLabel()
        Me.picAddDeductorFromTextConsolidateFile = New System.Windows.Forms.PictureBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lnkNewVersionChanges = New System.Windows.Forms.LinkLabel()
        Me.lnkFVUChanges = New System.Windows.Forms.LinkLabel()
        Me.lblOldAssesseeNo = New System.Windows.Forms.Label()
        Me.btnImage = New System.Windows.Forms.Button()
        Me.grpLogin = New System.Windows.Forms.GroupBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.txtDeductorEfilingOtherFormPassword = New System.Windows.Forms.TextBox()
        Me.txtTaxPayerPassword = New System.Windows.Forms.TextBox()
        Me.txtTaxPayerID = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtTDSPassword = New System.Windows.Forms.TextBox()
        Me.Label200 = New System.Windows.Forms.Label()
        Me.txtTDSLoginID = New System.Windows.Forms.TextBox()
        Me.Label199 = New System.Windows.Forms.Label()
        Me.txtTRACESPassword = New System.Windows.Forms.TextBox()
        Me.Label198 = New System.Windows.Forms.Label()
        Me.txtTRACESID = New System.Windows.Forms.TextBox()
        Me.Label197 = New System.Windows.Forms.Label()
        Me.txtNSDLPassword = New System.Windows.Forms.TextBox()
        Me.Label196 = New System.Windows.Forms.Label()
        Me.txtNSDLID = New System.Windows.Forms.TextBox()
        Me.Label195 = New System.Windows.Forms.Label()
        Me.txtITEfilingPassword = New System.Windows.Forms.TextBox()
        Me.Label194 = New System.Windows.Forms.Label()
        Me.txtTANRegNo = New System.Windows.Forms.TextBox()
        Me.Label193 = New System.Windows.Forms.Label()
        Me.grpAuthorizePerson = New System.Windows.Forms.GroupBox()
        Me.btnCopyFromDeductor = New System.Windows.Forms.Button()
        Me.mskPRDOB = New System.Windows.Forms.MaskedTextBox()
        Me.txtPREmail2 = New System.Windows.Forms.TextBox()
        Me.Label181 = New System.Windows.Forms.Label()
        Me.txtPREmail1 = New System.Windows.Forms.TextBox()
        Me.Label180 = New System.Windows.Forms.Label()
        Me.txtPRAltPhone = New System.Windows.Forms.TextBox()
        Me.txtPRAltStd = New System.Windows.Forms.TextBox()
        Me.Label179 = New System.Windows.Forms.Label()
        Me.txtPRPhone = New System.Windows.Forms.TextBox()
        Me.txtPRStd = New System.Windows.Forms.TextBox()
        Me.Label178 = New System.Windows.Forms.Label()
        Me.txtPRMobileNo = New System.Windows.Forms.TextBox()
        Me.Label177 = New System.Windows.Forms.Label()
        Me.cboPRState = New System.Windows.Forms.ComboBox()
        Me.Label176 = New System.Windows.Forms.Label()
        Me.txtPRPIN = New System.Windows.Forms.TextBox()
        Me.Label175 = New System.Windows.Forms.Label()
        Me.txtPRCity = New System.Windows.Forms.TextBox()
        Me.Label173 = New System.Windows.Forms.Label()
        Me.txtPRArea = New System.Windows.Forms.TextBox()
        Me.Label172 = New System.Windows.Forms.Label()
        Me.txtPRRoad = New System.Windows.Forms.TextBox()
        Me.Label171 = New System.Windows.Forms.Label()
        Me.txtPRPremises = New System.Windows.Forms.TextBox()
        Me.Label170 = New System.Windows.Forms.Label()
        Me.txtPRFlat = New System.Windows.Forms.TextBox()
        Me.Label169 = New System.Windows.Forms.Label()
        Me.txtPRDesignation = New System.Windows.Forms.TextBox()
        Me.Label168 = New System.Windows.Forms.Label()
        Me.Label167 = New System.Windows.Forms.Label()
        Me.txtPRPAN = New System.Windows.Forms.TextBox()
        Me.Label166 = New System.Windows.Forms.Label()
        Me.txtPRFatherName = New System.Windows.Forms.TextBox()
        Me.Label165 = New System.Windows.Forms.Label()
        Me.txtPRNAme = New System.Windows.Forms.TextBox()
        Me.Label164 = New System.Windows.Forms.Label()
        Me.picGTalk = New System.Windows.Forms.PictureBox()
        Me.piCTwiter = New System.Windows.Forms.PictureBox()
        Me.picFaceBook = New System.Windows.Forms.PictureBox()
        Me.Label122 = New System.Windows.Forms.Label()
        Me.Label123 = New System.Windows.Forms.Label()
        Me.Label124 = New System.Windows.Forms.Label()
        Me.Label125 = New System.Windows.Forms.Label()
        Me.optAuthorize = New System.Windows.Forms.RadioButton()
        Me.optTDSReturn = New System.Windows.Forms.RadioButton()
        Me.lblNotAssign = New System.Windows.Forms.Label()
        Me.Label161 = New System.Windows.Forms.Label()
        Me.lblRevised = New System.Windows.Forms.Label()
        Me.Label159 = New System.Windows.Forms.Label()
        Me.lblRetFiled = New System.Windows.Forms.Label()
        Me.optCIT = New System.Windows.Forms.RadioButton()
        Me.optLogin = New System.Windows.Forms.RadioButton()
        Me.lbl27EQ4R = New System.Windows.Forms.Label()
        Me.lbl27EQ3R = New System.Windows.Forms.Label()
        Me.lbl27EQ2R = New System.Windows.Forms.Label()
        Me.lbl27EQ1R = New System.Windows.Forms.Label()
        Me.lbl27Q4R = New System.Windows.Forms.Label()
        Me.lbl27Q3R = New System.Windows.Forms.Label()
        Me.lbl27Q2R = New System.Windows.Forms.Label()
        Me.lbl27Q1R = New System.Windows.Forms.Label()
        Me.optGovt = New System.Windows.Forms.RadioButton()
        Me.lbl26Q4R = New System.Windows.Forms.Label()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.optBank = New System.Windows.Forms.RadioButton()
        Me.lbl26Q3R = New System.Windows.Forms.Label()
        Me.lbl26Q2R = New System.Windows.Forms.Label()
        Me.lbl26Q1R = New System.Windows.Forms.Label()
        Me.lbl24Q4R = New System.Windows.Forms.Label()
        Me.lbl24Q3R = New System.Windows.Forms.Label()
        Me.lbl24Q2R = New System.Windows.Forms.Label()
        Me.lbl24Q1R = New System.Windows.Forms.Label()
        Me.lbl27EQ4 = New System.Windows.Forms.Label()
        Me.lbl27EQ3 = New System.Windows.Forms.Label()
        Me.lbl27EQ2 = New System.Windows.Forms.Label()
        Me.lbl27EQ1 = New System.Windows.Forms.Label()
        Me.lbl27Q4 = New System.Windows.Forms.Label()
        Me.lbl27Q3 = New System.Windows.Forms.Label()
        Me.lbl27Q2 = New System.Windows.Forms.Label()
        Me.lbl27Q1 = New System.Windows.Forms.Label()
        Me.lbl26Q4 = New System.Windows.Forms.Label()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.Label202 = New System.Windows.Forms.Label()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnModify = New System.Windows.Forms.Button()
        Me.optTCS = New System.Windows.Forms.RadioButton()
        Me.btnTDSComputation = New System.Windows.Forms.Button()
        Me.optSal = New System.Windows.Forms.RadioButton()
        Me.optNonSal = New System.Windows.Forms.RadioButton()
        Me.optNonRes = New System.Windows.Forms.RadioButton()
        Me.grpComputation = New System.Windows.Forms.GroupBox()
        Me.lbl26Q3 = New System.Windows.Forms.Label()
        Me.lbl26Q2 = New System.Windows.Forms.Label()
        Me.lbl26Q1 = New System.Windows.Forms.Label()
        Me.lbl24Q4 = New System.Windows.Forms.Label()
        Me.lbl24Q3 = New System.Windows.Forms.Label()
        Me.lbl24Q2 = New System.Windows.Forms.Label()
        Me.lbl24Q1 = New System.Windows.Forms.Label()
        Me.Label121 = New System.Windows.Forms.Label()
        Me.Label120 = New System.Windows.Forms.Label()
        Me.Label119 = New System.Windows.Forms.Label()
        Me.Label118 = New System.Windows.Forms.Label()
        Me.Label117 = New System.Windows.Forms.Label()
        Me.Label116 = New System.Windows.Forms.Label()
        Me.Label115 = New System.Windows.Forms.Label()
        Me.Label114 = New System.Windows.Forms.Label()
        Me.Label113 = New System.Windows.Forms.Label()
        Me.Label112 = New System.Windows.Forms.Label()
        Me.Label111 = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.Label182 = New System.Windows.Forms.Label()
        Me.txtDDORegNo = New System.Windows.Forms.TextBox()
        Me.Label186 = New System.Windows.Forms.Label()
        Me.txtPAORegNo = New System.Windows.Forms.TextBox()
        Me.Label185 = New System.Windows.Forms.Label()
        Me.txtDDOCode = New System.Windows.Forms.TextBox()
        Me.Label184 = New System.Windows.Forms.Label()
        Me.txtPAOCode = New System.Windows.Forms.TextBox()
        Me.Label183 = New System.Windows.Forms.Label()
        Me.Label187 = New System.Windows.Forms.Label()
        Me.Label205 = New System.Windows.Forms.Label()
        Me.txtCITPincode = New System.Windows.Forms.TextBox()
        Me.Label204 = New System.Windows.Forms.Label()
        Me.txtCITAddress = New System.Windows.Forms.TextBox()
        Me.Label203 = New System.Windows.Forms.Label()
        Me.txtCITCity = New System.Windows.Forms.TextBox()
        Me.cboCITList = New System.Windows.Forms.ComboBox()
        Me.Label201 = New System.Windows.Forms.Label()
        Me.picBG5 = New System.Windows.Forms.PictureBox()
        Me.picBG4 = New System.Windows.Forms.PictureBox()
        Me.picBG3 = New System.Windows.Forms.PictureBox()
        Me.sprBank = New FarPoint.Win.Spread.FpSpread()
        Me.sprBank_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.grpThemes = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.picBG6 = New System.Windows.Forms.PictureBox()
        Me.picBG2 = New System.Windows.Forms.PictureBox()
        Me.picBG1 = New System.Windows.Forms.PictureBox()
        Me.cboStateName = New System.Windows.Forms.ComboBox()
        Me.Label192 = New System.Windows.Forms.Label()
        Me.txtOtherName = New System.Windows.Forms.TextBox()
        Me.Label191 = New System.Windows.Forms.Label()
        Me.cboMinistryName = New System.Windows.Forms.ComboBox()
        Me.cboMinistryType = New System.Windows.Forms.ComboBox()
        Me.Label189 = New System.Windows.Forms.Label()
        Me.Label188 = New System.Windows.Forms.Label()
        Me.txtAIN = New System.Windows.Forms.TextBox()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.lblCtlF3 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.grpAlt = New System.Windows.Forms.GroupBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.lblAltF12 = New System.Windows.Forms.Label()
        Me.lblAltF11 = New System.Windows.Forms.Label()
        Me.lblAltF10 = New System.Windows.Forms.Label()
        Me.lblAltF9 = New System.Windows.Forms.Label()
        Me.lblAltF8 = New System.Windows.Forms.Label()
        Me.lblAltF7 = New System.Windows.Forms.Label()
        Me.lblAltF6 = New System.Windows.Forms.Label()
        Me.lblAltF5 = New System.Windows.Forms.Label()
        Me.lblAltF4 = New System.Windows.Forms.Label()
        Me.lblAltF3 = New System.Windows.Forms.Label()
        Me.lblAltF2 = New System.Windows.Forms.Label()
        Me.lblAltF1 = New System.Windows.Forms.Label()
        Me.grpGovt = New System.Windows.Forms.GroupBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.grpNormal = New System.Windows.Forms.GroupBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.lblF12 = New System.Windows.Forms.Label()
        Me.lblF11 = New System.Windows.Forms.Label()
        Me.lblF10 = New System.Windows.Forms.Label()
        Me.lblF9 = New System.Windows.Forms.Label()
        Me.lblF8 = New System.Windows.Forms.Label()
        Me.lblF7 = New System.Windows.Forms.Label()
        Me.lblF6 = New System.Windows.Forms.Label()
        Me.lblF5 = New System.Windows.Forms.Label()
        Me.lblF4 = New System.Windows.Forms.Label()
        Me.lblF3 = New System.Windows.Forms.Label()
        Me.lblF2 = New System.Windows.Forms.Label()
        Me.lblF1 = New System.Windows.Forms.Label()
        Me.lblCtlF2 = New System.Windows.Forms.Label()
        Me.lblCtlF1 = New System.Windows.Forms.Label()
        Me.lblCtlF4 = New System.Windows.Forms.Label()
        Me.grpSearch = New System.Windows.Forms.GroupBox()
        Me.picSearch = New System.Windows.Forms.PictureBox()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SearchOnToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.PANToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TANToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.OfficeNameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddressToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CityToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileNoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MobileNoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AadhaarNoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EmailToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.grpBank = New System.Windows.Forms.GroupBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.grpCtl = New System.Windows.Forms.GroupBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.lblCtlF12 = New System.Windows.Forms.Label()
        Me.lblCtlF11 = New System.Windows.Forms.Label()
        Me.lblCtlF10 = New System.Windows.Forms.Label()
        Me.lblCtlF9 = New System.Windows.Forms.Label()
        Me.lblCtlF8 = New System.Windows.Forms.Label()
        Me.lblCtlF7 = New System.Windows.Forms.Label()
        Me.lblCtlF6 = New System.Windows.Forms.Label()
        Me.lblCtlF5 = New System.Windows.Forms.Label()
        Me.grpIndex = New System.Windows.Forms.GroupBox()
        Me.chkNoTAN = New System.Windows.Forms.CheckBox()
        Me.btnRefreshGroup = New System.Windows.Forms.Button()
        Me.chkTAN = New System.Windows.Forms.CheckBox()
        Me.lblNoOfAssessee = New System.Windows.Forms.Label()
        Me.lstList = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ContextMenuStrip3 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MarkSelectedAssesseeForSMSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoveSMSMarkForSelectedAssesseeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportMasterFromOldAccessDatabaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportSelectedAssesseeFromOldAccessDatabaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteAllAssesseeFromTheDatabaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SendSMSToSelectedAsssesseeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SendSMSToAllInListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TransferAssesseeToNewTaxProITToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HideAssesseeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UnhideAssesseeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cboCategory = New System.Windows.Forms.ComboBox()
        Me.cboSubGroup = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboGroup = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.grpCIT = New System.Windows.Forms.GroupBox()
        Me.cboResStatus = New System.Windows.Forms.ComboBox()
        Me.Label190 = New System.Windows.Forms.Label()
        Me.cboDeductorType = New System.Windows.Forms.ComboBox()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.cboStatus = New System.Windows.Forms.ComboBox()
        Me.txtRemark = New System.Windows.Forms.TextBox()
        Me.Label110 = New System.Windows.Forms.Label()
        Me.Label109 = New System.Windows.Forms.Label()
        Me.txtFileNo = New System.Windows.Forms.TextBox()
        Me.txtAadhaarNo = New System.Windows.Forms.TextBox()
        Me.lblAadhaar = New System.Windows.Forms.Label()
        Me.Label107 = New System.Windows.Forms.Label()
        Me.cboSubGroupMain = New System.Windows.Forms.ComboBox()
        Me.cboGroupMain = New System.Windows.Forms.ComboBox()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.txtFAXNo = New System.Windows.Forms.TextBox()
        Me.Label105 = New System.Windows.Forms.Label()
        Me.cboWard = New System.Windows.Forms.ComboBox()
        Me.Label104 = New System.Windows.Forms.Label()
        Me.cboGender = New System.Windows.Forms.ComboBox()
        Me.Label103 = New System.Windows.Forms.Label()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.txtEmail2 = New System.Windows.Forms.TextBox()
        Me.txtEmail1 = New System.Windows.Forms.TextBox()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.txtMobile2 = New System.Windows.Forms.TextBox()
        Me.txtMobile1 = New System.Windows.Forms.TextBox()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.txtPhone2 = New System.Windows.Forms.TextBox()
        Me.txtSTD2 = New System.Windows.Forms.TextBox()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.txtPhone1 = New System.Windows.Forms.TextBox()
        Me.txtSTD1 = New System.Windows.Forms.TextBox()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.cboState = New System.Windows.Forms.ComboBox()
        Me.Label96 = New System.Windows.Forms.Label()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.txtDistrict = New System.Windows.Forms.TextBox()
        Me.txtCity = New System.Windows.Forms.TextBox()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.txtArea = New System.Windows.Forms.TextBox()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.txtRoad = New System.Windows.Forms.TextBox()
        Me.txtPremises = New System.Windows.Forms.TextBox()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.txtFlat = New System.Windows.Forms.TextBox()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.cboCategoryMain = New System.Windows.Forms.ComboBox()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.txtBranchName = New System.Windows.Forms.TextBox()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.txtOfficeName = New System.Windows.Forms.TextBox()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.grpReturnStatus = New System.Windows.Forms.GroupBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.lnkForm16MergeUtility = New System.Windows.Forms.LinkLabel()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.lblNA = New System.Windows.Forms.Label()
        Me.lnkRegisterTAN = New System.Windows.Forms.LinkLabel()
        Me.lnkOnlineFiling = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label253 = New System.Windows.Forms.Label()
        Me.lbl24GRMar = New System.Windows.Forms.Label()
        Me.lbl24GRFeb = New System.Windows.Forms.Label()
        Me.lbl24GRJan = New System.Windows.Forms.Label()
        Me.lbl24GRDec = New System.Windows.Forms.Label()
        Me.lbl24GRNov = New System.Windows.Forms.Label()
        Me.lbl24GROct = New System.Windows.Forms.Label()
        Me.lbl24GMar = New System.Windows.Forms.Label()
        Me.lbl24GFeb = New System.Windows.Forms.Label()
        Me.lbl24GJan = New System.Windows.Forms.Label()
        Me.lbl24GDec = New System.Windows.Forms.Label()
        Me.lbl24GNov = New System.Windows.Forms.Label()
        Me.lbl24GOct = New System.Windows.Forms.Label()
        Me.lbl24GRSep = New System.Windows.Forms.Label()
        Me.lbl24GRAug = New System.Windows.Forms.Label()
        Me.lbl24GRJul = New System.Windows.Forms.Label()
        Me.lbl24GRJun = New System.Windows.Forms.Label()
        Me.lbl24GRMay = New System.Windows.Forms.Label()
        Me.lbl24GRApr = New System.Windows.Forms.Label()
        Me.lbl24GSep = New System.Windows.Forms.Label()
        Me.lbl24GAug = New System.Windows.Forms.Label()
        Me.lbl24GJul = New System.Windows.Forms.Label()
        Me.lbl24GJun = New System.Windows.Forms.Label()
        Me.lbl24GMay = New System.Windows.Forms.Label()
        Me.lbl24GApr = New System.Windows.Forms.Label()
        Me.Label218 = New System.Windows.Forms.Label()
        Me.Label219 = New System.Windows.Forms.Label()
        Me.Label220 = New System.Windows.Forms.Label()
        Me.Label217 = New System.Windows.Forms.Label()
        Me.Label221 = New System.Windows.Forms.Label()
        Me.Label222 = New System.Windows.Forms.Label()
        Me.Label210 = New System.Windows.Forms.Label()
        Me.Label209 = New System.Windows.Forms.Label()
        Me.Label208 = New System.Windows.Forms.Label()
        Me.Label207 = New System.Windows.Forms.Label()
        Me.Label206 = New System.Windows.Forms.Label()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.Label163 = New System.Windows.Forms.Label()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.txtFatherName = New System.Windows.Forms.TextBox()
        Me.txtLName = New System.Windows.Forms.TextBox()
        Me.txtMName = New System.Windows.Forms.TextBox()
        Me.txtFName = New System.Windows.Forms.TextBox()
        Me.lblFatherName = New System.Windows.Forms.Label()
        Me.txtPrefix = New System.Windows.Forms.TextBox()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.txtTAN = New System.Windows.Forms.TextBox()
        Me.grpToolbar = New System.Windows.Forms.GroupBox()
        Me.lnkNewTAXYear = New System.Windows.Forms.LinkLabel()
        Me.PicRestoreBk = New System.Windows.Forms.PictureBox()
        Me.lnRenewalRequest = New System.Windows.Forms.LinkLabel()
        Me.cboFY = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.picMaster = New System.Windows.Forms.PictureBox()
        Me.picMasterMouseOver = New System.Windows.Forms.PictureBox()
        Me.picDelete = New System.Windows.Forms.PictureBox()
        Me.picWinCalc = New System.Windows.Forms.PictureBox()
        Me.picDeleteMouseOver = New System.Windows.Forms.PictureBox()
        Me.picWinCalcMouseOver = New System.Windows.Forms.PictureBox()
        Me.picTPCalc = New System.Windows.Forms.PictureBox()
        Me.picTPCalcMouseOver = New System.Windows.Forms.PictureBox()
        Me.picHelp = New System.Windows.Forms.PictureBox()
        Me.picHelpMouseOver = New System.Windows.Forms.PictureBox()
        Me.picLiveUpdate = New System.Windows.Forms.PictureBox()
        Me.picLiveUpdateMouseOver = New System.Windows.Forms.PictureBox()
        Me.picAutoBAckup = New System.Windows.Forms.PictureBox()
        Me.picAutoBackupMouseover = New System.Windows.Forms.PictureBox()
        Me.picAbout = New System.Windows.Forms.PictureBox()
        Me.picAboutMouseOver = New System.Windows.Forms.PictureBox()
        Me.picSetting = New System.Windows.Forms.PictureBox()
        Me.pnlSettingMouseOver = New System.Windows.Forms.Panel()
        Me.picSettingMouseOver = New System.Windows.Forms.PictureBox()
        Me.txtPAN = New System.Windows.Forms.TextBox()
        Me.grpMain = New System.Windows.Forms.GroupBox()
        Me.mskTAD = New System.Windows.Forms.MaskedTextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.txtITDPwd = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.txtGSTIN = New System.Windows.Forms.TextBox()
        Me.grpDSC = New System.Windows.Forms.GroupBox()
        Me.cboNameOfIssuingAuthority = New System.Windows.Forms.ComboBox()
        Me.cboClassOfDSC = New System.Windows.Forms.ComboBox()
        Me.txtDesignation = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.txtNameOfAuthoritySignatory = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtEmailID = New System.Windows.Forms.TextBox()
        Me.txtDSCSerialNo = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtDesignationOfDSCHolder = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtContactNo = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtNameOfDSC = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.txtUserID = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.picAutoFillAssesseeInfo = New System.Windows.Forms.PictureBox()
        Me.picAutoFillNameFromPAN = New System.Windows.Forms.PictureBox()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.grpOption = New System.Windows.Forms.GroupBox()
        Me.optDSC = New System.Windows.Forms.RadioButton()
        Me.mskDOB = New System.Windows.Forms.MaskedTextBox()
        Me.grpAddress = New System.Windows.Forms.GroupBox()
        Me.btnContact = New System.Windows.Forms.Button()
        Me.mskPIN = New System.Windows.Forms.MaskedTextBox()
        Me.grpContacts = New System.Windows.Forms.GroupBox()
        Me.btnAddress = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.timRotateText = New System.Windows.Forms.Timer(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.bgLicensing = New System.ComponentModel.BackgroundWorker()
        Me.bgUpdate = New System.ComponentModel.BackgroundWorker()
        Me.TimerAutoUpdate = New System.Windows.Forms.Timer(Me.components)
        Me.bgRenewal = New System.ComponentModel.BackgroundWorker()
        Me.Timerscroll = New System.Windows.Forms.Timer(Me.components)
        Me.TimerLastSeen = New System.Windows.Forms.Timer(Me.components)
        Me.bgWorkAutoUpdateChrome = New System.ComponentModel.BackgroundWorker()
        Me.PANVerifyForSelectedAssesseeSingleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.pnlHighlight.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.picTPITCalc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBSSMS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSignerDigital, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picNotifier, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPayroll, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picXBRL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picGST, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIncomeTax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAddDeductorFromTextConsolidateFile, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.grpLogin.SuspendLayout()
        Me.grpAuthorizePerson.SuspendLayout()
        CType(Me.picGTalk, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.piCTwiter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFaceBook, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpComputation.SuspendLayout()
        CType(Me.picBG5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBG4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBG3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprBank, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprBank_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpThemes.SuspendLayout()
        CType(Me.picBG6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBG2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBG1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpAlt.SuspendLayout()
        Me.grpGovt.SuspendLayout()
        Me.grpNormal.SuspendLayout()
        Me.grpSearch.SuspendLayout()
        CType(Me.picSearch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.grpBank.SuspendLayout()
        Me.grpCtl.SuspendLayout()
        Me.grpIndex.SuspendLayout()
        Me.ContextMenuStrip3.SuspendLayout()
        Me.grpCIT.SuspendLayout()
        Me.grpReturnStatus.SuspendLayout()
        Me.grpToolbar.SuspendLayout()
        CType(Me.PicRestoreBk, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMasterMouseOver, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDelete, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picWinCalc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDeleteMouseOver, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picWinCalcMouseOver, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTPCalc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTPCalcMouseOver, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHelp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHelpMouseOver, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLiveUpdate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLiveUpdateMouseOver, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAutoBAckup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAutoBackupMouseover, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAbout, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAboutMouseOver, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSetting, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSettingMouseOver.SuspendLayout()
        CType(Me.picSettingMouseOver, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpMain.SuspendLayout()
        Me.grpDSC.SuspendLayout()
        CType(Me.picAutoFillAssesseeInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAutoFillNameFromPAN, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpOption.SuspendLayout()
        Me.grpAddress.SuspendLayout()
        Me.grpContacts.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.Panel1.Controls.Add(Me.btnAutoFill)
        Me.Panel1.Controls.Add(Me.txtTokenExp)
        Me.Panel1.Controls.Add(Me.txtToken)
        Me.Panel1.Controls.Add(Me.LinkUpdateSW)
        Me.Panel1.Controls.Add(Me.LabelLastSeen)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.lnkPaymentDetails)
        Me.Panel1.Controls.Add(Me.pnlHighlight)
        Me.Panel1.Controls.Add(Me.lnk194Q)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.btnUpdateFreeUserProfile)
        Me.Panel1.Controls.Add(Me.lblNewVersion)
        Me.Panel1.Controls.Add(Me.picAddDeductorFromTextConsolidateFile)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.lblOldAssesseeNo)
        Me.Panel1.Controls.Add(Me.btnImage)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1924, 895)
        Me.Panel1.TabIndex = 0
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ApplyPresetThemesToolStripMenuItem, Me.ApplyThemeToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(217, 52)
        '
        'ApplyPresetThemesToolStripMenuItem
        '
        Me.ApplyPresetThemesToolStripMenuItem.Name = "ApplyPresetThemesToolStripMenuItem"
        Me.ApplyPresetThemesToolStripMenuItem.Size = New System.Drawing.Size(216, 24)
        Me.ApplyPresetThemesToolStripMenuItem.Text = "Apply Preset Themes"
        '
        'ApplyThemeToolStripMenuItem
        '
        Me.ApplyThemeToolStripMenuItem.Name = "ApplyThemeToolStripMenuItem"
        Me.ApplyThemeToolStripMenuItem.Size = New System.Drawing.Size(216, 24)
        Me.ApplyThemeToolStripMenuItem.Text = "Apply Theme"
        Me.ApplyThemeToolStripMenuItem.Visible = False
        '
        'btnAutoFill
        '
        Me.btnAutoFill.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.btnAutoFill.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnAutoFill.Enabled = False
        Me.btnAutoFill.FlatAppearance.BorderColor = System.Drawing.Color.Purple
        Me.btnAutoFill.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAutoFill.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAutoFill.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAutoFill.Location = New System.Drawing.Point(847, 41)
        Me.btnAutoFill.Margin = New System.Windows.Forms.Padding(4)
        Me.btnAutoFill.Name = "btnAutoFill"
        Me.btnAutoFill.Size = New System.Drawing.Size(261, 32)
        Me.btnAutoFill.TabIndex = 46
        Me.btnAutoFill.Text = "Auto Fill from TAN && Pwd"
        Me.ToolTip1.SetToolTip(Me.btnAutoFill, "Auto Fill Assessee Information from TAN & Password.")
        Me.btnAutoFill.UseVisualStyleBackColor = False
        '
        'txtTokenExp
        '
        Me.txtTokenExp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTokenExp.Location = New System.Drawing.Point(975, 42)
        Me.txtTokenExp.Name = "txtTokenExp"
        Me.txtTokenExp.ReadOnly = True
        Me.txtTokenExp.Size = New System.Drawing.Size(35, 22)
        Me.txtTokenExp.TabIndex = 97
        Me.txtTokenExp.Visible = False
        '
        'txtToken
        '
        Me.txtToken.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtToken.Location = New System.Drawing.Point(928, 42)
        Me.txtToken.Name = "txtToken"
        Me.txtToken.ReadOnly = True
        Me.txtToken.Size = New System.Drawing.Size(35, 22)
        Me.txtToken.TabIndex = 96
        Me.txtToken.Visible = False
        '
        'LinkUpdateSW
        '
        Me.LinkUpdateSW.AutoSize = True
        Me.LinkUpdateSW.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LinkUpdateSW.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LinkUpdateSW.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LinkUpdateSW.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkUpdateSW.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkUpdateSW.LinkColor = System.Drawing.Color.White
        Me.LinkUpdateSW.Location = New System.Drawing.Point(1810, 12)
        Me.LinkUpdateSW.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LinkUpdateSW.Name = "LinkUpdateSW"
        Me.LinkUpdateSW.Size = New System.Drawing.Size(96, 19)
        Me.LinkUpdateSW.TabIndex = 94
        Me.LinkUpdateSW.TabStop = True
        Me.LinkUpdateSW.Text = "Update S/W"
        Me.ToolTip1.SetToolTip(Me.LinkUpdateSW, "Click To Update The Software")
        '
        'LabelLastSeen
        '
        Me.LabelLastSeen.AutoSize = True
        Me.LabelLastSeen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLastSeen.Location = New System.Drawing.Point(1647, 41)
        Me.LabelLastSeen.Name = "LabelLastSeen"
        Me.LabelLastSeen.Size = New System.Drawing.Size(66, 18)
        Me.LabelLastSeen.TabIndex = 115
        Me.LabelLastSeen.Text = "Label47"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel3.Controls.Add(Me.lblscrolltext)
        Me.Panel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel3.Location = New System.Drawing.Point(16, 8)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1787, 27)
        Me.Panel3.TabIndex = 114
        '
        'lblscrolltext
        '
        Me.lblscrolltext.AutoSize = True
        Me.lblscrolltext.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblscrolltext.ForeColor = System.Drawing.Color.Red
        Me.lblscrolltext.Location = New System.Drawing.Point(376, 4)
        Me.lblscrolltext.Name = "lblscrolltext"
        Me.lblscrolltext.Size = New System.Drawing.Size(0, 20)
        Me.lblscrolltext.TabIndex = 0
        '
        'lnkPaymentDetails
        '
        Me.lnkPaymentDetails.AutoSize = True
        Me.lnkPaymentDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lnkPaymentDetails.LinkColor = System.Drawing.Color.Red
        Me.lnkPaymentDetails.Location = New System.Drawing.Point(1418, 64)
        Me.lnkPaymentDetails.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnkPaymentDetails.Name = "lnkPaymentDetails"
        Me.lnkPaymentDetails.Size = New System.Drawing.Size(283, 18)
        Me.lnkPaymentDetails.TabIndex = 94
        Me.lnkPaymentDetails.TabStop = True
        Me.lnkPaymentDetails.Text = "Payment Option Purchase / Renewal"
        '
        'pnlHighlight
        '
        Me.pnlHighlight.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlHighlight.Controls.Add(Me.lblMsg)
        Me.pnlHighlight.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlHighlight.Location = New System.Drawing.Point(1411, 600)
        Me.pnlHighlight.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlHighlight.Name = "pnlHighlight"
        Me.pnlHighlight.Size = New System.Drawing.Size(415, 271)
        Me.pnlHighlight.TabIndex = 113
        '
        'lblMsg
        '
        Me.lblMsg.AutoSize = True
        Me.lblMsg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg.ForeColor = System.Drawing.Color.Navy
        Me.lblMsg.Location = New System.Drawing.Point(13, 13)
        Me.lblMsg.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblMsg.Name = "lblMsg"
        Me.lblMsg.Size = New System.Drawing.Size(14, 18)
        Me.lblMsg.TabIndex = 68
        Me.lblMsg.Text = "-"
        '
        'lnk194Q
        '
        Me.lnk194Q.AutoSize = True
        Me.lnk194Q.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnk194Q.ForeColor = System.Drawing.Color.DarkRed
        Me.lnk194Q.LinkColor = System.Drawing.Color.Maroon
        Me.lnk194Q.Location = New System.Drawing.Point(1414, 570)
        Me.lnk194Q.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnk194Q.Name = "lnk194Q"
        Me.lnk194Q.Size = New System.Drawing.Size(362, 18)
        Me.lnk194Q.TabIndex = 112
        Me.lnk194Q.TabStop = True
        Me.lnk194Q.Text = "Compliance Check for Section 206AB & 206CCA"
        Me.lnk194Q.UseMnemonic = False
        Me.ToolTip1.SetToolTip(Me.lnk194Q, "Online filling for e-TDS/e-TCS Return (from e-Filing Portal)")
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblTPITCalc)
        Me.GroupBox1.Controls.Add(Me.picTPITCalc)
        Me.GroupBox1.Controls.Add(Me.lblBSSMS)
        Me.GroupBox1.Controls.Add(Me.picBSSMS)
        Me.GroupBox1.Controls.Add(Me.lblSignerDigital)
        Me.GroupBox1.Controls.Add(Me.picSignerDigital)
        Me.GroupBox1.Controls.Add(Me.lblNotifier)
        Me.GroupBox1.Controls.Add(Me.picNotifier)
        Me.GroupBox1.Controls.Add(Me.lblPayroll)
        Me.GroupBox1.Controls.Add(Me.picPayroll)
        Me.GroupBox1.Controls.Add(Me.lblXBRL)
        Me.GroupBox1.Controls.Add(Me.picXBRL)
        Me.GroupBox1.Controls.Add(Me.lblGST)
        Me.GroupBox1.Controls.Add(Me.picGST)
        Me.GroupBox1.Controls.Add(Me.picIncomeTax)
        Me.GroupBox1.Controls.Add(Me.lblIncomeTax)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox1.Location = New System.Drawing.Point(1410, 95)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(416, 464)
        Me.GroupBox1.TabIndex = 72
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Our Products"
        '
        'lblTPITCalc
        '
        Me.lblTPITCalc.AutoSize = True
        Me.lblTPITCalc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTPITCalc.ForeColor = System.Drawing.Color.Black
        Me.lblTPITCalc.Location = New System.Drawing.Point(75, 420)
        Me.lblTPITCalc.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTPITCalc.Name = "lblTPITCalc"
        Me.lblTPITCalc.Size = New System.Drawing.Size(214, 20)
        Me.lblTPITCalc.TabIndex = 15
        Me.lblTPITCalc.Text = "TaxPro Income Tax Calc"
        Me.ToolTip1.SetToolTip(Me.lblTPITCalc, "TaxPro Calc :- TaxPro Income Tax Caalculator ")
        '
        'picTPITCalc
        '
        Me.picTPITCalc.BackgroundImage = CType(resources.GetObject("picTPITCalc.BackgroundImage"), System.Drawing.Image)
        Me.picTPITCalc.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picTPITCalc.InitialImage = CType(resources.GetObject("picTPITCalc.InitialImage"), System.Drawing.Image)
        Me.picTPITCalc.Location = New System.Drawing.Point(15, 407)
        Me.picTPITCalc.Margin = New System.Windows.Forms.Padding(4)
        Me.picTPITCalc.Name = "picTPITCalc"
        Me.picTPITCalc.Size = New System.Drawing.Size(48, 44)
        Me.picTPITCalc.TabIndex = 14
        Me.picTPITCalc.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picTPITCalc, "TaxPro Calc :- TaxPro Income Tax Caalculator ")
        '
        'lblBSSMS
        '
        Me.lblBSSMS.AutoSize = True
        Me.lblBSSMS.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBSSMS.ForeColor = System.Drawing.Color.Black
        Me.lblBSSMS.Location = New System.Drawing.Point(71, 366)
        Me.lblBSSMS.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblBSSMS.Name = "lblBSSMS"
        Me.lblBSSMS.Size = New System.Drawing.Size(206, 20)
        Me.lblBSSMS.TabIndex = 13
        Me.lblBSSMS.Text = "Business SMS Solution"
        Me.ToolTip1.SetToolTip(Me.lblBSSMS, "Business SMS Solution :- SMS solution for Sending Bulk SMS using API")
        '
        'picBSSMS
        '
        Me.picBSSMS.BackgroundImage = CType(resources.GetObject("picBSSMS.BackgroundImage"), System.Drawing.Image)
        Me.picBSSMS.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picBSSMS.InitialImage = CType(resources.GetObject("picBSSMS.InitialImage"), System.Drawing.Image)
        Me.picBSSMS.Location = New System.Drawing.Point(16, 353)
        Me.picBSSMS.Margin = New System.Windows.Forms.Padding(4)
        Me.picBSSMS.Name = "picBSSMS"
        Me.picBSSMS.Size = New System.Drawing.Size(48, 44)
        Me.picBSSMS.TabIndex = 12
        Me.picBSSMS.TabStop = False
        '
        'lblSignerDigital
        '
        Me.lblSignerDigital.AutoSize = True
        Me.lblSignerDigital.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSignerDigital.ForeColor = System.Drawing.Color.Black
        Me.lblSignerDigital.Location = New System.Drawing.Point(72, 311)
        Me.lblSignerDigital.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSignerDigital.Name = "lblSignerDigital"
        Me.lblSignerDigital.Size = New System.Drawing.Size(281, 20)
        Me.lblSignerDigital.TabIndex = 11
        Me.lblSignerDigital.Text = "Signer.Digital [Bulk PDF Signer]"
        Me.ToolTip1.SetToolTip(Me.lblSignerDigital, "Signer Digital :- Bulk PDF Signing Software with Signing from pfx, DSC, HSM, Klui" &
        "s API.")
        '
        'picSignerDigital
        '
        Me.picSignerDigital.BackgroundImage = CType(resources.GetObject("picSignerDigital.BackgroundImage"), System.Drawing.Image)
        Me.picSignerDigital.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picSignerDigital.InitialImage = CType(resources.GetObject("picSignerDigital.InitialImage"), System.Drawing.Image)
        Me.picSignerDigital.Location = New System.Drawing.Point(16, 299)
        Me.picSignerDigital.Margin = New System.Windows.Forms.Padding(4)
        Me.picSignerDigital.Name = "picSignerDigital"
        Me.picSignerDigital.Size = New System.Drawing.Size(48, 44)
        Me.picSignerDigital.TabIndex = 10
        Me.picSignerDigital.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picSignerDigital, "Signer Digital :- Bulk PDF Signing Software with Signing from pfx, DSC, HSM, Klui" &
        "s API.")
        '
        'lblNotifier
        '
        Me.lblNotifier.AutoSize = True
        Me.lblNotifier.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNotifier.ForeColor = System.Drawing.Color.Black
        Me.lblNotifier.Location = New System.Drawing.Point(72, 257)
        Me.lblNotifier.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblNotifier.Name = "lblNotifier"
        Me.lblNotifier.Size = New System.Drawing.Size(246, 20)
        Me.lblNotifier.TabIndex = 9
        Me.lblNotifier.Text = "TaxPro TDS Default Notifier"
        Me.ToolTip1.SetToolTip(Me.lblNotifier, "TaxPro TDS Default Notifier - Tool to check your TDS Text and FVU before submitti" &
        "ng to check for any default like Short Payment, Late Payment, Short Deduction..." &
        "etc.")
        '
        'picNotifier
        '
        Me.picNotifier.BackgroundImage = CType(resources.GetObject("picNotifier.BackgroundImage"), System.Drawing.Image)
        Me.picNotifier.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picNotifier.Location = New System.Drawing.Point(15, 245)
        Me.picNotifier.Margin = New System.Windows.Forms.Padding(4)
        Me.picNotifier.Name = "picNotifier"
        Me.picNotifier.Size = New System.Drawing.Size(48, 44)
        Me.picNotifier.TabIndex = 8
        Me.picNotifier.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picNotifier, "TaxPro TDS Default Notifier - Tool to check your TDS Text and FVU before submitti" &
        "ng to check for any default like Short Payment, Late Payment, Short Deduction..." &
        "etc.")
        '
        'lblPayroll
        '
        Me.lblPayroll.AutoSize = True
        Me.lblPayroll.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPayroll.ForeColor = System.Drawing.Color.Black
        Me.lblPayroll.Location = New System.Drawing.Point(75, 203)
        Me.lblPayroll.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPayroll.Name = "lblPayroll"
        Me.lblPayroll.Size = New System.Drawing.Size(132, 20)
        Me.lblPayroll.TabIndex = 7
        Me.lblPayroll.Text = "TaxPro Payroll"
        Me.ToolTip1.SetToolTip(Me.lblPayroll, "TaxPro Payroll :- Salary and Attendance Processing Software")
        '
        'picPayroll
        '
        Me.picPayroll.BackgroundImage = CType(resources.GetObject("picPayroll.BackgroundImage"), System.Drawing.Image)
        Me.picPayroll.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picPayroll.Location = New System.Drawing.Point(15, 191)
        Me.picPayroll.Margin = New System.Windows.Forms.Padding(4)
        Me.picPayroll.Name = "picPayroll"
        Me.picPayroll.Size = New System.Drawing.Size(48, 44)
        Me.picPayroll.TabIndex = 6
        Me.picPayroll.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picPayroll, "TaxPro Payroll :- Salary and Attendance Processing Software")
        '
        'lblXBRL
        '
        Me.lblXBRL.AutoSize = True
        Me.lblXBRL.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXBRL.ForeColor = System.Drawing.Color.Black
        Me.lblXBRL.Location = New System.Drawing.Point(75, 149)
        Me.lblXBRL.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblXBRL.Name = "lblXBRL"
        Me.lblXBRL.Size = New System.Drawing.Size(198, 20)
        Me.lblXBRL.TabIndex = 5
        Me.lblXBRL.Text = "TaxPro XBRL - Ind-AS"
        Me.ToolTip1.SetToolTip(Me.lblXBRL, "TaxPro XBRL Ind-AS :- For preparation and generation of Financial Statement in XB" &
        "RL format as per MCA XBRL Ind-AS Taxonomy.")
        '
        'picXBRL
        '
        Me.picXBRL.BackgroundImage = CType(resources.GetObject("picXBRL.BackgroundImage"), System.Drawing.Image)
        Me.picXBRL.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picXBRL.Location = New System.Drawing.Point(16, 137)
        Me.picXBRL.Margin = New System.Windows.Forms.Padding(4)
        Me.picXBRL.Name = "picXBRL"
        Me.picXBRL.Size = New System.Drawing.Size(48, 44)
        Me.picXBRL.TabIndex = 4
        Me.picXBRL.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picXBRL, "TaxPro XBRL Ind-AS :- For preparation and generation of Financial Statement in XB" &
        "RL format as per MCA XBRL Ind-AS Taxonomy.")
        '
        'lblGST
        '
        Me.lblGST.AutoSize = True
        Me.lblGST.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGST.ForeColor = System.Drawing.Color.Black
        Me.lblGST.Location = New System.Drawing.Point(72, 95)
        Me.lblGST.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblGST.Name = "lblGST"
        Me.lblGST.Size = New System.Drawing.Size(111, 20)
        Me.lblGST.TabIndex = 3
        Me.lblGST.Text = "TaxPro GST"
        Me.ToolTip1.SetToolTip(Me.lblGST, "TaxPro GST - GST Return Filing Software")
        '
        'picGST
        '
        Me.picGST.BackgroundImage = CType(resources.GetObject("picGST.BackgroundImage"), System.Drawing.Image)
        Me.picGST.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picGST.Location = New System.Drawing.Point(15, 82)
        Me.picGST.Margin = New System.Windows.Forms.Padding(4)
        Me.picGST.Name = "picGST"
        Me.picGST.Size = New System.Drawing.Size(48, 44)
        Me.picGST.TabIndex = 2
        Me.picGST.TabStop = False
        '
        'picIncomeTax
        '
        Me.picIncomeTax.BackgroundImage = CType(resources.GetObject("picIncomeTax.BackgroundImage"), System.Drawing.Image)
        Me.picIncomeTax.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picIncomeTax.Location = New System.Drawing.Point(15, 28)
        Me.picIncomeTax.Margin = New System.Windows.Forms.Padding(4)
        Me.picIncomeTax.Name = "picIncomeTax"
        Me.picIncomeTax.Size = New System.Drawing.Size(48, 44)
        Me.picIncomeTax.TabIndex = 1
        Me.picIncomeTax.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picIncomeTax, "TaxPro IT - Income Tax Computation and Return Filing Software")
        '
        'lblIncomeTax
        '
        Me.lblIncomeTax.AutoSize = True
        Me.lblIncomeTax.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIncomeTax.ForeColor = System.Drawing.Color.Black
        Me.lblIncomeTax.Location = New System.Drawing.Point(72, 41)
        Me.lblIncomeTax.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblIncomeTax.Name = "lblIncomeTax"
        Me.lblIncomeTax.Size = New System.Drawing.Size(204, 20)
        Me.lblIncomeTax.TabIndex = 0
        Me.lblIncomeTax.Text = "TaxPro IT [Income Tax]"
        Me.ToolTip1.SetToolTip(Me.lblIncomeTax, "TaxPro IT - Income Tax Computation and Return Filing Software")
        '
        'btnUpdateFreeUserProfile
        '
        Me.btnUpdateFreeUserProfile.BackColor = System.Drawing.Color.Transparent
        Me.btnUpdateFreeUserProfile.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnUpdateFreeUserProfile.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnUpdateFreeUserProfile.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUpdateFreeUserProfile.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnUpdateFreeUserProfile.Location = New System.Drawing.Point(95, 719)
        Me.btnUpdateFreeUserProfile.Margin = New System.Windows.Forms.Padding(4)
        Me.btnUpdateFreeUserProfile.Name = "btnUpdateFreeUserProfile"
        Me.btnUpdateFreeUserProfile.Size = New System.Drawing.Size(176, 32)
        Me.btnUpdateFreeUserProfile.TabIndex = 71
        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
        Me.InitializeComponentPart5()
        Me.InitializeComponentPart6()
    End Sub

End Class
