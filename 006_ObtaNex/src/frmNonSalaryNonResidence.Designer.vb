Partial Class frmNonSalaryNonResidence
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim TextTipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNonSalaryNonResidence))
        Dim TextTipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType8 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType9 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CheckBoxCellType1 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.pnlFVUError = New System.Windows.Forms.Panel()
        Me.btnexit = New System.Windows.Forms.Button()
        Me.btnValidate = New System.Windows.Forms.Button()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.sprErrorFile = New FarPoint.Win.Spread.FpSpread()
        Me.ContextMenuFVUEr = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Deleterow = New System.Windows.Forms.ToolStripMenuItem()
        Me.sprErrorFile_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.picFVUError = New System.Windows.Forms.PictureBox()
        Me.cbobrowser = New System.Windows.Forms.ComboBox()
        Me.picHelp = New System.Windows.Forms.PictureBox()
        Me.grpCustomize = New System.Windows.Forms.Panel()
        Me.chkAll = New System.Windows.Forms.CheckBox()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.sprCustomize = New FarPoint.Win.Spread.FpSpread()
        Me.sprCustomize_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.grpHelp = New System.Windows.Forms.GroupBox()
        Me.btnCloseHelp = New System.Windows.Forms.Button()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.chkDeducteeListWithHiddenDeductee = New System.Windows.Forms.CheckBox()
        Me.picViewReturn = New System.Windows.Forms.PictureBox()
        Me.picDSCUtility = New System.Windows.Forms.PictureBox()
        Me.picUploadReturn = New System.Windows.Forms.PictureBox()
        Me.btnReports = New System.Windows.Forms.Button()
        Me.btnViewData = New System.Windows.Forms.Button()
        Me.mskPeriodTo = New System.Windows.Forms.MaskedTextBox()
        Me.mskPeriodFrom = New System.Windows.Forms.MaskedTextBox()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.picMaster = New System.Windows.Forms.PictureBox()
        Me.grpAddDeductee = New System.Windows.Forms.GroupBox()
        Me.radNo = New System.Windows.Forms.RadioButton()
        Me.radYes = New System.Windows.Forms.RadioButton()
        Me.btnCancelDeductee = New System.Windows.Forms.Button()
        Me.btnSaveDeductee = New System.Windows.Forms.Button()
        Me.cboResStatus = New System.Windows.Forms.ComboBox()
        Me.txtDeducteeBranch = New System.Windows.Forms.TextBox()
        Me.cboDeducteeStatus = New System.Windows.Forms.ComboBox()
        Me.txtDeducteePIN = New System.Windows.Forms.TextBox()
        Me.txtAddress3 = New System.Windows.Forms.TextBox()
        Me.txtAddress2 = New System.Windows.Forms.TextBox()
        Me.txtAddress1 = New System.Windows.Forms.TextBox()
        Me.txtDeducteePAN = New System.Windows.Forms.TextBox()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.cboQuarter = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.grpDeductorInfo = New System.Windows.Forms.GroupBox()
        Me.btnFillFromAssesseeIndex = New System.Windows.Forms.Button()
        Me.txtPRPAN = New System.Windows.Forms.TextBox()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.btnCancelDeductor = New System.Windows.Forms.Button()
        Me.btnOkDeductor = New System.Windows.Forms.Button()
        Me.txtPRAltPhone = New System.Windows.Forms.TextBox()
        Me.txtPRPhone = New System.Windows.Forms.TextBox()
        Me.txtPRAltEmail = New System.Windows.Forms.TextBox()
        Me.txtPRAltSTD = New System.Windows.Forms.TextBox()
        Me.cboPRChangeINAddress = New System.Windows.Forms.ComboBox()
        Me.cboPRState = New System.Windows.Forms.ComboBox()
        Me.txtPRArea = New System.Windows.Forms.TextBox()
        Me.txtPRPremise = New System.Windows.Forms.TextBox()
        Me.txtPRMobileNo = New System.Windows.Forms.TextBox()
        Me.txtPREmail = New System.Windows.Forms.TextBox()
        Me.txtPRSTD = New System.Windows.Forms.TextBox()
        Me.txtPRPIN = New System.Windows.Forms.TextBox()
        Me.txtPRTown = New System.Windows.Forms.TextBox()
        Me.txtPRRoad = New System.Windows.Forms.TextBox()
        Me.txtPRFlat = New System.Windows.Forms.TextBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.txtPRDesignation = New System.Windows.Forms.TextBox()
        Me.txtPRName = New System.Windows.Forms.TextBox()
        Me.txtConsolidateHash = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.txtPreviousReceiptNo = New System.Windows.Forms.TextBox()
        Me.txtOrgReceiptNo = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.lblConsolidateHash = New System.Windows.Forms.Label()
        Me.txtMinistryOther = New System.Windows.Forms.TextBox()
        Me.lblPreviousReceiptNo = New System.Windows.Forms.Label()
        Me.cboMinistryState = New System.Windows.Forms.ComboBox()
        Me.lblOriginalReceiptNo = New System.Windows.Forms.Label()
        Me.txtDDORegNo = New System.Windows.Forms.TextBox()
        Me.txtPAORegNo = New System.Windows.Forms.TextBox()
        Me.cboMinistry = New System.Windows.Forms.ComboBox()
        Me.txtAIN = New System.Windows.Forms.TextBox()
        Me.txtDDOCode = New System.Windows.Forms.TextBox()
        Me.txtPAOCode = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.txtAltEmail = New System.Windows.Forms.TextBox()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txtAltPhone = New System.Windows.Forms.TextBox()
        Me.txtAltSTD = New System.Windows.Forms.TextBox()
        Me.txtSTD = New System.Windows.Forms.TextBox()
        Me.txtPhone = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.cboAddressChange = New System.Windows.Forms.ComboBox()
        Me.txtPIN = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.cboState = New System.Windows.Forms.ComboBox()
        Me.txtCity = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtArea = New System.Windows.Forms.TextBox()
        Me.txtRoad = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtPremise = New System.Windows.Forms.TextBox()
        Me.txtFlatNo = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.cboLastDeductorType = New System.Windows.Forms.ComboBox()
        Me.cboDeductorType = New System.Windows.Forms.ComboBox()
        Me.lblLastDeductorType = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtBranch = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtDeductorName = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtTANRegNo = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtPAN = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.lblUnmatch = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.lblPartialMAtch = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblMatch = New System.Windows.Forms.Label()
        Me.grpSaveTransaction = New System.Windows.Forms.GroupBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtSave = New System.Windows.Forms.TextBox()
        Me.lblFY = New System.Windows.Forms.Label()
        Me.lblOldAssesseeNo = New System.Windows.Forms.Label()
        Me.txtChallanTotal = New System.Windows.Forms.TextBox()
        Me.lblAssesseeNo = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.sprChallan = New FarPoint.Win.Spread.FpSpread()
        Me.ContextMenuChallan = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EPaymentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EPaymentChromeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EPaymentWebbrowserToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EPaymentToIncomeTaxPortalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DownloadChallanFileUsingChromeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDownloadChallanFilefromDIT = New System.Windows.Forms.ToolStripMenuItem()
        Me.DownloadChallanFileExternallyWithIEToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PreviewChallanToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteChallanToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PreviewPrintTableToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportToExcelToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChallanReceivingBankMasterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RefreshReceivingBankDropdownListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewBINDetailsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.sprChallan_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.btnVerifyChallan = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnImportTextFile = New System.Windows.Forms.Button()
        Me.btnDownloadChallan = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.txtTDSTotal = New System.Windows.Forms.TextBox()
        Me.txtAmtPaidTotal = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btnF12 = New System.Windows.Forms.Button()
        Me.btnF11 = New System.Windows.Forms.Button()
        Me.btnF10 = New System.Windows.Forms.Button()
        Me.btnF9 = New System.Windows.Forms.Button()
        Me.btnF8 = New System.Windows.Forms.Button()
        Me.btnF7 = New System.Windows.Forms.Button()
        Me.btnF6 = New System.Windows.Forms.Button()
        Me.btnF5 = New System.Windows.Forms.Button()
        Me.btnF4 = New System.Windows.Forms.Button()
        Me.btnF3 = New System.Windows.Forms.Button()
        Me.btnF2 = New System.Windows.Forms.Button()
        Me.btnF1 = New System.Windows.Forms.Button()
        Me.cboReturnType = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.cboFVUError = New System.Windows.Forms.ComboBox()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.cboDeducteeCode = New System.Windows.Forms.ComboBox()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.chkValidatePAN = New System.Windows.Forms.CheckBox()
        Me.cboPANFlag = New System.Windows.Forms.ComboBox()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.cboSection = New System.Windows.Forms.ComboBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.cboChallanID = New System.Windows.Forms.ComboBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.sprTransDetails = New FarPoint.Win.Spread.FpSpread()
        Me.ContextMenuTDS = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.PrepareChallanForSelectedRecordToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrepareChallanForAllRecordToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteTransactionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteAllTransactionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VerifyPANForSelectedQuarterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClearChallanStatusForSelectedTransactionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PreviewPrintTableToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportToExcelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UpdatePANForSelectedTransactionFromDeducteeMasterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UpdatePANForToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UpdatePANVerificationFlagFromDeducteeMasterForWhichFlagIsNToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.sprTransDetails_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.sprEntry = New FarPoint.Win.Spread.FpSpread()
        Me.ContextMenuStripEntry = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AddNewDeducteeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.sprEntry_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboBranch = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblDeductorName = New System.Windows.Forms.Label()
        Me.lbllUpdationMode = New System.Windows.Forms.Label()
        Me.lblPreviousPeriodAck = New System.Windows.Forms.Label()
        Me.cboUpdationMode = New System.Windows.Forms.ComboBox()
        Me.txtPreviousAckNo = New System.Windows.Forms.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.timerChallan = New System.Windows.Forms.Timer(Me.components)
        Me.timFVUZip = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1.SuspendLayout()
        Me.pnlFVUError.SuspendLayout()
        CType(Me.sprErrorFile, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuFVUEr.SuspendLayout()
        CType(Me.sprErrorFile_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFVUError, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHelp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpCustomize.SuspendLayout()
        CType(Me.sprCustomize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprCustomize_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpHelp.SuspendLayout()
        CType(Me.picViewReturn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDSCUtility, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picUploadReturn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpAddDeductee.SuspendLayout()
        Me.grpDeductorInfo.SuspendLayout()
        Me.grpSaveTransaction.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.sprChallan, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuChallan.SuspendLayout()
        CType(Me.sprChallan_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.sprTransDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuTDS.SuspendLayout()
        CType(Me.sprTransDetails_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.sprEntry, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStripEntry.SuspendLayout()
        CType(Me.sprEntry_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.Controls.Add(Me.pnlFVUError)
        Me.Panel1.Controls.Add(Me.picFVUError)
        Me.Panel1.Controls.Add(Me.cbobrowser)
        Me.Panel1.Controls.Add(Me.picHelp)
        Me.Panel1.Controls.Add(Me.grpCustomize)
        Me.Panel1.Controls.Add(Me.grpHelp)
        Me.Panel1.Controls.Add(Me.chkDeducteeListWithHiddenDeductee)
        Me.Panel1.Controls.Add(Me.picViewReturn)
        Me.Panel1.Controls.Add(Me.picDSCUtility)
        Me.Panel1.Controls.Add(Me.picUploadReturn)
        Me.Panel1.Controls.Add(Me.btnReports)
        Me.Panel1.Controls.Add(Me.btnViewData)
        Me.Panel1.Controls.Add(Me.mskPeriodTo)
        Me.Panel1.Controls.Add(Me.mskPeriodFrom)
        Me.Panel1.Controls.Add(Me.Label88)
        Me.Panel1.Controls.Add(Me.Label87)
        Me.Panel1.Controls.Add(Me.picMaster)
        Me.Panel1.Controls.Add(Me.grpAddDeductee)
        Me.Panel1.Controls.Add(Me.cboQuarter)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.grpDeductorInfo)
        Me.Panel1.Controls.Add(Me.lblStatus)
        Me.Panel1.Controls.Add(Me.Label23)
        Me.Panel1.Controls.Add(Me.Label22)
        Me.Panel1.Controls.Add(Me.Label21)
        Me.Panel1.Controls.Add(Me.Label20)
        Me.Panel1.Controls.Add(Me.lblUnmatch)
        Me.Panel1.Controls.Add(Me.Label18)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.lblPartialMAtch)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.lblMatch)
        Me.Panel1.Controls.Add(Me.grpSaveTransaction)
        Me.Panel1.Controls.Add(Me.lblFY)
        Me.Panel1.Controls.Add(Me.lblOldAssesseeNo)
        Me.Panel1.Controls.Add(Me.txtChallanTotal)
        Me.Panel1.Controls.Add(Me.lblAssesseeNo)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.Panel4)
        Me.Panel1.Controls.Add(Me.btnVerifyChallan)
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Controls.Add(Me.btnImportTextFile)
        Me.Panel1.Controls.Add(Me.btnDownloadChallan)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Controls.Add(Me.txtTDSTotal)
        Me.Panel1.Controls.Add(Me.txtAmtPaidTotal)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.btnF12)
        Me.Panel1.Controls.Add(Me.btnF11)
        Me.Panel1.Controls.Add(Me.btnF10)
        Me.Panel1.Controls.Add(Me.btnF9)
        Me.Panel1.Controls.Add(Me.btnF8)
        Me.Panel1.Controls.Add(Me.btnF7)
        Me.Panel1.Controls.Add(Me.btnF6)
        Me.Panel1.Controls.Add(Me.btnF5)
        Me.Panel1.Controls.Add(Me.btnF4)
        Me.Panel1.Controls.Add(Me.btnF3)
        Me.Panel1.Controls.Add(Me.btnF2)
        Me.Panel1.Controls.Add(Me.btnF1)
        Me.Panel1.Controls.Add(Me.cboReturnType)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.cboBranch)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.lblDeductorName)
        Me.Panel1.Controls.Add(Me.lbllUpdationMode)
        Me.Panel1.Controls.Add(Me.lblPreviousPeriodAck)
        Me.Panel1.Controls.Add(Me.cboUpdationMode)
        Me.Panel1.Controls.Add(Me.txtPreviousAckNo)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1453, 513)
        Me.Panel1.TabIndex = 0
        '
        'pnlFVUError
        '
        Me.pnlFVUError.AutoScroll = True
        Me.pnlFVUError.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlFVUError.Controls.Add(Me.btnexit)
        Me.pnlFVUError.Controls.Add(Me.btnValidate)
        Me.pnlFVUError.Controls.Add(Me.Label90)
        Me.pnlFVUError.Controls.Add(Me.sprErrorFile)
        Me.pnlFVUError.Location = New System.Drawing.Point(1401, 504)
        Me.pnlFVUError.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.pnlFVUError.Name = "pnlFVUError"
        Me.pnlFVUError.Size = New System.Drawing.Size(143, 97)
        Me.pnlFVUError.TabIndex = 90
        Me.pnlFVUError.Visible = False
        '
        'btnexit
        '
        Me.btnexit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnexit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnexit.Location = New System.Drawing.Point(531, 745)
        Me.btnexit.Margin = New System.Windows.Forms.Padding(4)
        Me.btnexit.Name = "btnexit"
        Me.btnexit.Size = New System.Drawing.Size(124, 33)
        Me.btnexit.TabIndex = 2
        Me.btnexit.Text = "Close"
        Me.btnexit.UseVisualStyleBackColor = True
        '
        'btnValidate
        '
        Me.btnValidate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnValidate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnValidate.Location = New System.Drawing.Point(399, 745)
        Me.btnValidate.Margin = New System.Windows.Forms.Padding(4)
        Me.btnValidate.Name = "btnValidate"
        Me.btnValidate.Size = New System.Drawing.Size(124, 33)
        Me.btnValidate.TabIndex = 1
        Me.btnValidate.Text = "Validate"
        Me.btnValidate.UseVisualStyleBackColor = True
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label90.ForeColor = System.Drawing.Color.Purple
        Me.Label90.Location = New System.Drawing.Point(4, 1)
        Me.Label90.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(111, 17)
        Me.Label90.TabIndex = 2
        Me.Label90.Text = "FVU Error List"
        '
        'sprErrorFile
        '
        Me.sprErrorFile.About = "3.0.2004.2005"
        Me.sprErrorFile.AccessibleDescription = "sprErrorFile, Sheet1, Row 0, Column 0, "
        Me.sprErrorFile.BackColor = System.Drawing.Color.Transparent
        Me.sprErrorFile.ClipboardOptions = FarPoint.Win.Spread.ClipboardOptions.NoHeaders
        Me.sprErrorFile.ContextMenuStrip = Me.ContextMenuFVUEr
        Me.sprErrorFile.EditModeReplace = True
        Me.sprErrorFile.Location = New System.Drawing.Point(4, 17)
        Me.sprErrorFile.Margin = New System.Windows.Forms.Padding(4)
        Me.sprErrorFile.Name = "sprErrorFile"
        Me.sprErrorFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprErrorFile.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprErrorFile_Sheet1})
        Me.sprErrorFile.Size = New System.Drawing.Size(1103, 713)
        Me.sprErrorFile.TabIndex = 0
        TextTipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TextTipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TextTipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprErrorFile.TextTipAppearance = TextTipAppearance1
        Me.sprErrorFile.VisualStyles = FarPoint.Win.VisualStyles.Off
        '
        'ContextMenuFVUEr
        '
        Me.ContextMenuFVUEr.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuFVUEr.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Deleterow})
        Me.ContextMenuFVUEr.Name = "ContextMenuFVUEr"
        Me.ContextMenuFVUEr.Size = New System.Drawing.Size(152, 28)
        '
        'Deleterow
        '
        Me.Deleterow.Name = "Deleterow"
        Me.Deleterow.Size = New System.Drawing.Size(151, 24)
        Me.Deleterow.Text = "Delete row"
        '
        'sprErrorFile_Sheet1
        '
        Me.sprErrorFile_Sheet1.Reset()
        Me.sprErrorFile_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprErrorFile_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprErrorFile_Sheet1.ColumnCount = 7
        Me.sprErrorFile_Sheet1.RowCount = 5
        Me.sprErrorFile_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Line No"
        Me.sprErrorFile_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Record Type" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.sprErrorFile_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Statement Type"
        Me.sprErrorFile_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Field Name"
        Me.sprErrorFile_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Challan Details Record Number"
        Me.sprErrorFile_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Deductee/ Salary Detail No."
        Me.sprErrorFile_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "Error Code & Description"
        Me.sprErrorFile_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprErrorFile_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprErrorFile_Sheet1.ColumnHeader.Rows.Get(0).Height = 65.0!
        Me.sprErrorFile_Sheet1.Columns.Get(0).AllowAutoFilter = True
        TextCellType1.MaxLength = 500
        TextCellType1.Multiline = True
        TextCellType1.WordWrap = True
        Me.sprErrorFile_Sheet1.Columns.Get(0).CellType = TextCellType1
        Me.sprErrorFile_Sheet1.Columns.Get(0).Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprErrorFile_Sheet1.Columns.Get(0).Label = "Line No"
        Me.sprErrorFile_Sheet1.Columns.Get(0).Width = 104.0!
        Me.sprErrorFile_Sheet1.Columns.Get(1).AllowAutoFilter = True
        TextCellType2.MaxLength = 500
        TextCellType2.Multiline = True
        TextCellType2.WordWrap = True
        Me.sprErrorFile_Sheet1.Columns.Get(1).CellType = TextCellType2
        Me.sprErrorFile_Sheet1.Columns.Get(1).Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprErrorFile_Sheet1.Columns.Get(1).Label = "Record Type" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.sprErrorFile_Sheet1.Columns.Get(1).Width = 151.0!
        Me.sprErrorFile_Sheet1.Columns.Get(2).AllowAutoFilter = True
        TextCellType3.MaxLength = 500
        TextCellType3.Multiline = True
        TextCellType3.WordWrap = True
        Me.sprErrorFile_Sheet1.Columns.Get(2).CellType = TextCellType3
        Me.sprErrorFile_Sheet1.Columns.Get(2).Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprErrorFile_Sheet1.Columns.Get(2).Label = "Statement Type"
        Me.sprErrorFile_Sheet1.Columns.Get(2).Width = 151.0!
        Me.sprErrorFile_Sheet1.Columns.Get(3).AllowAutoFilter = True
        TextCellType4.MaxLength = 500
        TextCellType4.Multiline = True
        TextCellType4.WordWrap = True
        Me.sprErrorFile_Sheet1.Columns.Get(3).CellType = TextCellType4
        Me.sprErrorFile_Sheet1.Columns.Get(3).Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprErrorFile_Sheet1.Columns.Get(3).Label = "Field Name"
        Me.sprErrorFile_Sheet1.Columns.Get(3).Width = 151.0!
        Me.sprErrorFile_Sheet1.Columns.Get(4).AllowAutoFilter = True
        TextCellType5.MaxLength = 500
        TextCellType5.Multiline = True
        TextCellType5.WordWrap = True
        Me.sprErrorFile_Sheet1.Columns.Get(4).CellType = TextCellType5
        Me.sprErrorFile_Sheet1.Columns.Get(4).Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprErrorFile_Sheet1.Columns.Get(4).Label = "Challan Details Record Number"
        Me.sprErrorFile_Sheet1.Columns.Get(4).Width = 151.0!
        Me.sprErrorFile_Sheet1.Columns.Get(5).AllowAutoFilter = True
        TextCellType6.MaxLength = 500
        TextCellType6.Multiline = True
        TextCellType6.WordWrap = True
        Me.sprErrorFile_Sheet1.Columns.Get(5).CellType = TextCellType6
        Me.sprErrorFile_Sheet1.Columns.Get(5).Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprErrorFile_Sheet1.Columns.Get(5).Label = "Deductee/ Salary Detail No."
        Me.sprErrorFile_Sheet1.Columns.Get(5).Width = 151.0!
        TextCellType7.MaxLength = 500
        TextCellType7.Multiline = True
        TextCellType7.WordWrap = True
        Me.sprErrorFile_Sheet1.Columns.Get(6).CellType = TextCellType7
        Me.sprErrorFile_Sheet1.Columns.Get(6).Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprErrorFile_Sheet1.Columns.Get(6).Label = "Error Code & Description"
        Me.sprErrorFile_Sheet1.Columns.Get(6).Width = 437.0!
        Me.sprErrorFile_Sheet1.DataAutoCellTypes = False
        Me.sprErrorFile_Sheet1.DataAutoHeadings = False
        Me.sprErrorFile_Sheet1.DataAutoSizeColumns = False
        Me.sprErrorFile_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprErrorFile_Sheet1.LockBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprErrorFile_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprErrorFile_Sheet1.RowHeader.Columns.Get(0).Width = 32.0!
        Me.sprErrorFile_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprErrorFile_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprErrorFile_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprErrorFile_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprErrorFile_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'picFVUError
        '
        Me.picFVUError.Image = Global.ObtaNex.My.Resources.Resources.error_icon
        Me.picFVUError.Location = New System.Drawing.Point(1403, 5)
        Me.picFVUError.Name = "picFVUError"
        Me.picFVUError.Size = New System.Drawing.Size(34, 30)
        Me.picFVUError.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picFVUError.TabIndex = 91
        Me.picFVUError.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picFVUError, "Click here to Check FVU Error")
        '
        'cbobrowser
        '
        Me.cbobrowser.DropDownWidth = 120
        Me.cbobrowser.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbobrowser.FormattingEnabled = True
        Me.cbobrowser.Items.AddRange(New Object() {"IncomeTaxPortal", "NSDL"})
        Me.cbobrowser.Location = New System.Drawing.Point(311, 690)
        Me.cbobrowser.Name = "cbobrowser"
        Me.cbobrowser.Size = New System.Drawing.Size(85, 28)
        Me.cbobrowser.TabIndex = 87
        Me.ToolTip1.SetToolTip(Me.cbobrowser, "Select to Download file from")
        '
        'picHelp
        '
        Me.picHelp.BackgroundImage = CType(resources.GetObject("picHelp.BackgroundImage"), System.Drawing.Image)
        Me.picHelp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picHelp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picHelp.Image = Global.ObtaNex.My.Resources.Resources.Help1
        Me.picHelp.Location = New System.Drawing.Point(1363, 5)
        Me.picHelp.Margin = New System.Windows.Forms.Padding(4)
        Me.picHelp.Name = "picHelp"
        Me.picHelp.Size = New System.Drawing.Size(33, 30)
        Me.picHelp.TabIndex = 86
        Me.picHelp.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picHelp, "Function key descriptions.")
        '
        'grpCustomize
        '
        Me.grpCustomize.Controls.Add(Me.chkAll)
        Me.grpCustomize.Controls.Add(Me.Label89)
        Me.grpCustomize.Controls.Add(Me.btnCancel)
        Me.grpCustomize.Controls.Add(Me.btnOk)
        Me.grpCustomize.Controls.Add(Me.sprCustomize)
        Me.grpCustomize.Location = New System.Drawing.Point(1430, 141)
        Me.grpCustomize.Name = "grpCustomize"
        Me.grpCustomize.Size = New System.Drawing.Size(185, 112)
        Me.grpCustomize.TabIndex = 85
        Me.grpCustomize.Visible = False
        '
        'chkAll
        '
        Me.chkAll.AutoSize = True
        Me.chkAll.Location = New System.Drawing.Point(38, 39)
        Me.chkAll.Name = "chkAll"
        Me.chkAll.Size = New System.Drawing.Size(18, 17)
        Me.chkAll.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.chkAll, "Click to select all Sections")
        Me.chkAll.UseVisualStyleBackColor = True
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label89.ForeColor = System.Drawing.Color.Purple
        Me.Label89.Location = New System.Drawing.Point(46, 6)
        Me.Label89.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(183, 20)
        Me.Label89.TabIndex = 3
        Me.Label89.Text = "Customize Section List"
        '
        'btnCancel
        '
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(606, 658)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(124, 33)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOk
        '
        Me.btnOk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOk.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOk.Location = New System.Drawing.Point(509, 658)
        Me.btnOk.Margin = New System.Windows.Forms.Padding(4)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(77, 33)
        Me.btnOk.TabIndex = 1
        Me.btnOk.Text = "&Ok"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'sprCustomize
        '
        Me.sprCustomize.About = "3.0.2004.2005"
        Me.sprCustomize.AccessibleDescription = "sprCustomize, Sheet1, Row 0, Column 0, "
        Me.sprCustomize.BackColor = System.Drawing.Color.Transparent
        Me.sprCustomize.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprCustomize.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprCustomize.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprCustomize.Location = New System.Drawing.Point(28, 30)
        Me.sprCustomize.Margin = New System.Windows.Forms.Padding(4)
        Me.sprCustomize.Name = "sprCustomize"
        Me.sprCustomize.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprCustomize.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprCustomize_Sheet1})
        Me.sprCustomize.Size = New System.Drawing.Size(1403, 626)
        Me.sprCustomize.TabIndex = 0
        TextTipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TextTipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TextTipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprCustomize.TextTipAppearance = TextTipAppearance2
        Me.sprCustomize.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprCustomize.VisualStyles = FarPoint.Win.VisualStyles.Off
        '
        'sprCustomize_Sheet1
        '
        Me.sprCustomize_Sheet1.Reset()
        Me.sprCustomize_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprCustomize_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprCustomize_Sheet1.ColumnCount = 4
        Me.sprCustomize_Sheet1.RowCount = 36
        Me.sprCustomize_Sheet1.Cells.Get(0, 1).Value = "194E"
        Me.sprCustomize_Sheet1.Cells.Get(0, 2).Value = "Payment to a non-resident foreign citizen sportsman/entertainer or non-resident s" &
    "ports association"
        Me.sprCustomize_Sheet1.Cells.Get(0, 3).Value = "94E"
        Me.sprCustomize_Sheet1.Cells.Get(1, 0).Value = False
        Me.sprCustomize_Sheet1.Cells.Get(1, 1).Value = 195
        Me.sprCustomize_Sheet1.Cells.Get(1, 2).Value = "Income from Foreign exchange assets payable to an Indian citizen"
        Me.sprCustomize_Sheet1.Cells.Get(1, 3).Value = "195(1)"
        Me.sprCustomize_Sheet1.Cells.Get(2, 1).Value = 195
        Me.sprCustomize_Sheet1.Cells.Get(2, 2).Value = "Income by way of long-term capital gains referred to in Sec 115E or section 112(1)" &
    "(c)"
        Me.sprCustomize_Sheet1.Cells.Get(2, 3).Value = "195(2)"
        Me.sprCustomize_Sheet1.Cells.Get(3, 1).Value = 195
        Me.sprCustomize_Sheet1.Cells.Get(3, 2).Value = "Short-term capital-gains under section 111A"
        Me.sprCustomize_Sheet1.Cells.Get(3, 3).Value = "195(3)"
        Me.sprCustomize_Sheet1.Cells.Get(4, 1).Value = 195
        Me.sprCustomize_Sheet1.Cells.Get(4, 2).Value = "Long-term capital gains [not being covered by Sec10(33), 10(36) & 10(38)]"
        Me.sprCustomize_Sheet1.Cells.Get(4, 3).Value = "195(4)"
        Me.sprCustomize_Sheet1.Cells.Get(5, 1).Value = 195
        TextCellType8.MaxLength = 1000
        TextCellType8.Multiline = True
        TextCellType8.WordWrap = True
        Me.sprCustomize_Sheet1.Cells.Get(5, 2).CellType = TextCellType8
        Me.sprCustomize_Sheet1.Cells.Get(5, 2).Value = "Income by way of interst payable by Govt./Indian concern on money borrowed or debt inc" &
    "urred by Govt. or Indian concern in foreign currency"
        Me.sprCustomize_Sheet1.Cells.Get(5, 3).Value = "195(5)"
        Me.sprCustomize_Sheet1.Cells.Get(6, 1).Value = 195
        Me.sprCustomize_Sheet1.Cells.Get(6, 2).Value = "Royalty"
        Me.sprCustomize_Sheet1.Cells.Get(6, 3).Value = "195(6)"
        Me.sprCustomize_Sheet1.Cells.Get(7, 1).Value = 195
        Me.sprCustomize_Sheet1.Cells.Get(7, 2).Value = "Fees for technical services where the agreement is made on or after April 1, 1976"
        Me.sprCustomize_Sheet1.Cells.Get(7, 3).Value = "195(7)"
        Me.sprCustomize_Sheet1.Cells.Get(8, 1).Value = 195
        Me.sprCustomize_Sheet1.Cells.Get(8, 2).Value = "Any other income"
        Me.sprCustomize_Sheet1.Cells.Get(8, 3).Value = "195(8)"
        Me.sprCustomize_Sheet1.Cells.Get(9, 1).Value = "196B"
        Me.sprCustomize_Sheet1.Cells.Get(9, 2).Value = "Income from units (including LTCG on transfer of such units) to an offshore fund"
        Me.sprCustomize_Sheet1.Cells.Get(9, 3).Value = "96B"
        Me.sprCustomize_Sheet1.Cells.Get(10, 1).Value = "196C"
        Me.sprCustomize_Sheet1.Cells.Get(10, 2).Value = "Income from foreign currency bonds or GDR (including LTCG on transfer of such bonds" &
    ") (not being dividend)"
        Me.sprCustomize_Sheet1.Cells.Get(10, 3).Value = "96C"
        Me.sprCustomize_Sheet1.Cells.Get(11, 1).Value = "196D"
        Me.sprCustomize_Sheet1.Cells.Get(11, 2).Value = "Income of Foreign Institutional Investors from securities (not being dividend, STCG " &
    "or LTCG)"
        Me.sprCustomize_Sheet1.Cells.Get(11, 3).Value = "96D"
        Me.sprCustomize_Sheet1.Cells.Get(12, 1).Value = "194LB"
        Me.sprCustomize_Sheet1.Cells.Get(12, 2).Value = "Payment / Credit by way of interest by infrastructure debt fund"
        Me.sprCustomize_Sheet1.Cells.Get(12, 3).Value = "4LB"
        Me.sprCustomize_Sheet1.Cells.Get(13, 1).Value = "194LC"
        TextCellType9.MaxLength = 10000
        TextCellType9.Multiline = True
        TextCellType9.WordWrap = True
        Me.sprCustomize_Sheet1.Cells.Get(13, 2).CellType = TextCellType9
        Me.sprCustomize_Sheet1.Cells.Get(13, 2).Value = "Payment / Credit of interest by an Indian specified company on foreign currency appro" &
    "ved loan/ long-term infrastruture bonds from outside India"
        Me.sprCustomize_Sheet1.Cells.Get(13, 3).Value = "4LC"
        Me.sprCustomize_Sheet1.Cells.Get(14, 1).Value = "194LD"
        Me.sprCustomize_Sheet1.Cells.Get(14, 2).Value = "Interest on a rupee denominated bond of an Indian company or Government Security"
        Me.sprCustomize_Sheet1.Cells.Get(14, 3).Value = "4LD"
        Me.sprCustomize_Sheet1.Cells.Get(15, 1).Value = "194LBA"
        Me.sprCustomize_Sheet1.Cells.Get(15, 2).Value = "Payment of the nature referred to in section 10(23FC) by business trust to unit hol" &
    "ders"
        Me.sprCustomize_Sheet1.Cells.Get(15, 3).Value = "4BA"
        Me.sprCustomize_Sheet1.Cells.Get(16, 1).Value = "194LBA(a)"
        Me.sprCustomize_Sheet1.Cells.Get(16, 2).Value = "Certain income from units of a business trust(@5%)"
        Me.sprCustomize_Sheet1.Cells.Get(16, 3).Value = "BA1"
        Me.sprCustomize_Sheet1.Cells.Get(17, 1).Value = "194LBA(b)"
        Me.sprCustomize_Sheet1.Cells.Get(17, 2).Value = "Certain income in the form of dividend from units of a business trust(@10%)"
        Me.sprCustomize_Sheet1.Cells.Get(17, 3).Value = "BA2"
        Me.sprCustomize_Sheet1.Cells.Get(18, 1).Value = "194LBA(c)"
        Me.sprCustomize_Sheet1.Cells.Get(18, 2).Value = "Certain income from units of a business trust(@30%)"
        Me.sprCustomize_Sheet1.Cells.Get(18, 3).Value = "BA3"
        Me.sprCustomize_Sheet1.Cells.Get(19, 1).Value = "194LBB"
        Me.sprCustomize_Sheet1.Cells.Get(19, 2).Value = "Income in respect of units of investment fund"
        Me.sprCustomize_Sheet1.Cells.Get(19, 3).Value = "LBB"
        Me.sprCustomize_Sheet1.Cells.Get(20, 1).Value = "192A"
        Me.sprCustomize_Sheet1.Cells.Get(20, 2).Value = "Payment of AccumulatedBalance Due - to an Employee by EPF"
        Me.sprCustomize_Sheet1.Cells.Get(20, 3).Value = "2AA"
        Me.sprCustomize_Sheet1.Cells.Get(21, 1).Value = "194LBC"
        Me.sprCustomize_Sheet1.Cells.Get(21, 2).Value = "Income in respect of investment in securitization trust"
        Me.sprCustomize_Sheet1.Cells.Get(21, 3).Value = "LBC"
        Me.sprCustomize_Sheet1.Cells.Get(22, 1).Value = "194N"
        Me.sprCustomize_Sheet1.Cells.Get(22, 2).Value = "Payment of certain amounts in cash i.e. TDS on cash withdrawal in excess of Rs 1 cror" &
    "e"
        Me.sprCustomize_Sheet1.Cells.Get(22, 3).Value = "94N"
        Me.sprCustomize_Sheet1.Cells.Get(23, 1).Value = "194NF"
        Me.sprCustomize_Sheet1.Cells.Get(23, 2).Value = "Payment of certain amounts in cash to non-filers"
        Me.sprCustomize_Sheet1.Cells.Get(23, 3).Value = "4NF"
        Me.sprCustomize_Sheet1.Cells.Get(24, 1).Value = "194O"
        Me.sprCustomize_Sheet1.Cells.Get(24, 2).Value = "TDS on E-commerce transations"
        Me.sprCustomize_Sheet1.Cells.Get(24, 3).Value = "94O"
        Me.sprCustomize_Sheet1.Cells.Get(25, 1).Value = "194B"
        Me.sprCustomize_Sheet1.Cells.Get(25, 2).Value = "Winnings from lottery or crossword puzzle, etc"
        Me.sprCustomize_Sheet1.Cells.Get(25, 3).Value = "94B"
        Me.sprCustomize_Sheet1.Cells.Get(26, 1).Value = "194BP"
        Me.sprCustomize_Sheet1.Cells.Get(26, 2).Value = "Winnings from lottery or crossword puzzle, etc where consideration is made in kind or" &
    " cash is not sufficient to meet the tax liability and tax has been paid before s" &
    "uch winnings are released"
        Me.sprCustomize_Sheet1.Cells.Get(26, 3).Value = "4BP"
        Me.sprCustomize_Sheet1.Cells.Get(27, 1).Value = "194BA"
        Me.sprCustomize_Sheet1.Cells.Get(27, 2).Value = "Winnings from online games"
        Me.sprCustomize_Sheet1.Cells.Get(27, 3).Value = "9BA"
        Me.sprCustomize_Sheet1.Cells.Get(28, 1).Value = "194BAP"
        Me.sprCustomize_Sheet1.Cells.Get(28, 2).Value = "Net Winnings from online games where the net winnings are made in kind or cash is no" &
    "t sufficient to meet the tax liability and tax has been paid before such net win" &
    "nings are released"
        Me.sprCustomize_Sheet1.Cells.Get(28, 3).Value = "4AP"
        Me.sprCustomize_Sheet1.Cells.Get(29, 1).Value = "194BB"
        Me.sprCustomize_Sheet1.Cells.Get(29, 2).Value = "Winnings from horse race"
        Me.sprCustomize_Sheet1.Cells.Get(29, 3).Value = "4BB"
        Me.sprCustomize_Sheet1.Cells.Get(30, 1).Value = "194LC(2)(i)and(ia)"
        Me.sprCustomize_Sheet1.Cells.Get(30, 2).Value = "Income under clause (i) and (ia) of sub-section (2) of section 194LC"
        Me.sprCustomize_Sheet1.Cells.Get(30, 3).Value = "LC1"
        Me.sprCustomize_Sheet1.Cells.Get(31, 1).Value = "194LC(2)(ib)"
        Me.sprCustomize_Sheet1.Cells.Get(31, 2).Value = "Income under clause (ib) of sub-section (2) of section 194LC"
        Me.sprCustomize_Sheet1.Cells.Get(31, 3).Value = "LC2"
        Me.sprCustomize_Sheet1.Cells.Get(32, 1).Value = "194LC(2)(ic)"
        Me.sprCustomize_Sheet1.Cells.Get(32, 2).Value = "Income under clause (ic) of sub-section (2) of section 194LC"
        Me.sprCustomize_Sheet1.Cells.Get(32, 3).Value = "LC3"
        Me.sprCustomize_Sheet1.Cells.Get(33, 1).Value = "194NC"
        Me.sprCustomize_Sheet1.Cells.Get(33, 2).Value = "Payment of certain amounts in cash to co-operative societies not covered by first pr" &
    "oviso"
        Me.sprCustomize_Sheet1.Cells.Get(33, 3).Value = "4NC"
        Me.sprCustomize_Sheet1.Cells.Get(34, 1).Value = "194NFT"
        Me.sprCustomize_Sheet1.Cells.Get(34, 2).Value = "Payment of certain amount in cash to non-filers being co-operative societies"
        Me.sprCustomize_Sheet1.Cells.Get(34, 3).Value = "9FT"
        Me.sprCustomize_Sheet1.Cells.Get(35, 1).Value = "194T"
        Me.sprCustomize_Sheet1.Cells.Get(35, 2).Value = "Payment of salary, remuneration, commission, bonus or interest to a partner of the fi" &
    "rm"
        Me.sprCustomize_Sheet1.Cells.Get(35, 3).Value = "94T"
        Me.sprCustomize_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Select"
        Me.sprCustomize_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Section"
        Me.sprCustomize_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Description"
        Me.sprCustomize_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Section Code for Return"
        Me.sprCustomize_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprCustomize_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprCustomize_Sheet1.ColumnHeader.Rows.Get(0).Height = 38.0!
        CheckBoxCellType1.Picture.True = CType(resources.GetObject("resource.True"), System.Drawing.Image)
        Me.sprCustomize_Sheet1.Columns.Get(0).CellType = CheckBoxCellType1
        Me.sprCustomize_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCustomize_Sheet1.Columns.Get(0).Label = "Select"
        Me.sprCustomize_Sheet1.Columns.Get(0).Width = 63.0!
        Me.sprCustomize_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCustomize_Sheet1.Columns.Get(1).Label = "Section"
        Me.sprCustomize_Sheet1.Columns.Get(1).Locked = False
        Me.sprCustomize_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCustomize_Sheet1.Columns.Get(1).Width = 216.0!
        Me.sprCustomize_Sheet1.Columns.Get(2).Label = "Description"
        Me.sprCustomize_Sheet1.Columns.Get(2).Locked = False
        Me.sprCustomize_Sheet1.Columns.Get(2).Width = 634.0!
        Me.sprCustomize_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCustomize_Sheet1.Columns.Get(3).Label = "Section Code for Return"
        Me.sprCustomize_Sheet1.Columns.Get(3).Locked = False
        Me.sprCustomize_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCustomize_Sheet1.Columns.Get(3).Width = 115.0!
        Me.sprCustomize_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprCustomize_Sheet1.HorizontalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.Flat, System.Drawing.Color.Black)
        Me.sprCustomize_Sheet1.LockBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprCustomize_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprCustomize_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprCustomize_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprCustomize_Sheet1.Rows.Get(5).Height = 21.0!
        Me.sprCustomize_Sheet1.Rows.Get(13).Height = 24.0!
        Me.sprCustomize_Sheet1.Rows.Get(13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCustomize_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprCustomize_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprCustomize_Sheet1.VerticalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.Flat, System.Drawing.Color.Black)
        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
        Me.InitializeComponentPart5()
        Me.InitializeComponentPart6()
    End Sub

End Class
