Partial Public Class frmNonSalaryTDS
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNonSalaryTDS))
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim CheckBoxCellType1 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.picFVUError = New System.Windows.Forms.PictureBox()
        Me.pnlFVUError = New System.Windows.Forms.Panel()
        Me.btnexit = New System.Windows.Forms.Button()
        Me.btnValidate = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.sprErrorFile = New FarPoint.Win.Spread.FpSpread()
        Me.ContextMenuFVUEr = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Deleterow = New System.Windows.Forms.ToolStripMenuItem()
        Me.sprErrorFile_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.cbobrowser = New System.Windows.Forms.ComboBox()
        Me.btnVerifyChallan = New System.Windows.Forms.Button()
        Me.picHelp = New System.Windows.Forms.PictureBox()
        Me.pnlCustomize = New System.Windows.Forms.Panel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.sprCustomize = New FarPoint.Win.Spread.FpSpread()
        Me.sprCustomize_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.txtPreviousAckNo = New System.Windows.Forms.TextBox()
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
        Me.grpAddToMaster = New System.Windows.Forms.GroupBox()
        Me.btnCancelAddToMaster = New System.Windows.Forms.Button()
        Me.btnAddToMaster = New System.Windows.Forms.Button()
        Me.sprMissingDeductee = New FarPoint.Win.Spread.FpSpread()
        Me.sprMissingDeductee_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.sprImport = New FarPoint.Win.Spread.FpSpread()
        Me.sprImport_Sheet1 = New FarPoint.Win.Spread.SheetView()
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
        Me.txtPreviousReceiptNo = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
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
        Me.PreviewChallanToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteChallanToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PreviewPrintTableToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportToExcelToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DownloadChallanFileExternallyWithIEToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChallanReceivingBankMasterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RefreshReceivingBankDropdownListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewBINDetailsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.sprChallan_Sheet1 = New FarPoint.Win.Spread.SheetView()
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
        Me.btnImportExcel = New System.Windows.Forms.Button()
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
        Me.ImportExcelxlsFileFromCorporateTemplateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DownloadCorporateTemplateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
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
        Me.cboUpdationMode = New System.Windows.Forms.ComboBox()
        Me.lblPreviousPeriodAck = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.timerChallan = New System.Windows.Forms.Timer(Me.components)
        Me.timFVUZip = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1.SuspendLayout()
        CType(Me.picFVUError, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlFVUError.SuspendLayout()
        CType(Me.sprErrorFile, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuFVUEr.SuspendLayout()
        CType(Me.sprErrorFile_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHelp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCustomize.SuspendLayout()
        CType(Me.sprCustomize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprCustomize_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picViewReturn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDSCUtility, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picUploadReturn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpAddToMaster.SuspendLayout()
        CType(Me.sprMissingDeductee, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprMissingDeductee_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprImport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprImport_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpDeductorInfo.SuspendLayout()
        CType(Me.picMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpAddDeductee.SuspendLayout()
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
        Me.Panel1.Controls.Add(Me.picFVUError)
        Me.Panel1.Controls.Add(Me.pnlFVUError)
        Me.Panel1.Controls.Add(Me.cbobrowser)
        Me.Panel1.Controls.Add(Me.btnVerifyChallan)
        Me.Panel1.Controls.Add(Me.picHelp)
        Me.Panel1.Controls.Add(Me.pnlCustomize)
        Me.Panel1.Controls.Add(Me.txtPreviousAckNo)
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
        Me.Panel1.Controls.Add(Me.grpAddToMaster)
        Me.Panel1.Controls.Add(Me.grpDeductorInfo)
        Me.Panel1.Controls.Add(Me.picMaster)
        Me.Panel1.Controls.Add(Me.grpAddDeductee)
        Me.Panel1.Controls.Add(Me.cboQuarter)
        Me.Panel1.Controls.Add(Me.Label3)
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
        Me.Panel1.Controls.Add(Me.cboUpdationMode)
        Me.Panel1.Controls.Add(Me.lblPreviousPeriodAck)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1573, 750)
        Me.Panel1.TabIndex = 0
        '
        'picFVUError
        '
        Me.picFVUError.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picFVUError.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picFVUError.Image = My.Resources.Resources.error_icon
        Me.picFVUError.Location = New System.Drawing.Point(1403, 5)
        Me.picFVUError.Margin = New System.Windows.Forms.Padding(4)
        Me.picFVUError.Name = "picFVUError"
        Me.picFVUError.Size = New System.Drawing.Size(33, 30)
        Me.picFVUError.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picFVUError.TabIndex = 88
        Me.picFVUError.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picFVUError, "Open FVU Error File")
        '
        'pnlFVUError
        '
        Me.pnlFVUError.AutoScroll = True
        Me.pnlFVUError.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlFVUError.Controls.Add(Me.btnexit)
        Me.pnlFVUError.Controls.Add(Me.btnValidate)
        Me.pnlFVUError.Controls.Add(Me.Label14)
        Me.pnlFVUError.Controls.Add(Me.sprErrorFile)
        Me.pnlFVUError.Location = New System.Drawing.Point(1418, 159)
        Me.pnlFVUError.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.pnlFVUError.Name = "pnlFVUError"
        Me.pnlFVUError.Size = New System.Drawing.Size(143, 711)
        Me.pnlFVUError.TabIndex = 87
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
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Purple
        Me.Label14.Location = New System.Drawing.Point(4, 1)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(111, 17)
        Me.Label14.TabIndex = 2
        Me.Label14.Text = "FVU Error List"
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
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprErrorFile.TextTipAppearance = TipAppearance1
        Me.sprErrorFile.VisualStyles = FarPoint.Win.VisualStyles.[On]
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
        'cbobrowser
        '
        Me.cbobrowser.DropDownWidth = 120
        Me.cbobrowser.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbobrowser.FormattingEnabled = True
        Me.cbobrowser.Items.AddRange(New Object() {"IncomeTaxPortal", "NSDL"})
        Me.cbobrowser.Location = New System.Drawing.Point(313, 641)
        Me.cbobrowser.Name = "cbobrowser"
        Me.cbobrowser.Size = New System.Drawing.Size(89, 28)
        Me.cbobrowser.TabIndex = 86
        Me.ToolTip1.SetToolTip(Me.cbobrowser, "Select to Download file from")
        '
        'btnVerifyChallan
        '
        Me.btnVerifyChallan.BackColor = System.Drawing.Color.Transparent
        Me.btnVerifyChallan.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnVerifyChallan.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnVerifyChallan.Image = CType(resources.GetObject("btnVerifyChallan.Image"), System.Drawing.Image)
        Me.btnVerifyChallan.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnVerifyChallan.Location = New System.Drawing.Point(407, 639)
        Me.btnVerifyChallan.Margin = New System.Windows.Forms.Padding(4)
        Me.btnVerifyChallan.Name = "btnVerifyChallan"
        Me.btnVerifyChallan.Size = New System.Drawing.Size(129, 31)
        Me.btnVerifyChallan.TabIndex = 39
        Me.btnVerifyChallan.Text = "Verify Challan"
        Me.btnVerifyChallan.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnVerifyChallan.UseVisualStyleBackColor = False
        '
        'picHelp
        '
        Me.picHelp.BackgroundImage = CType(resources.GetObject("picHelp.BackgroundImage"), System.Drawing.Image)
        Me.picHelp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picHelp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picHelp.Image = My.Resources.Resources.Help1
        Me.picHelp.Location = New System.Drawing.Point(1362, 5)
        Me.picHelp.Margin = New System.Windows.Forms.Padding(4)
        Me.picHelp.Name = "picHelp"
        Me.picHelp.Size = New System.Drawing.Size(33, 30)
        Me.picHelp.TabIndex = 85
        Me.picHelp.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picHelp, "Function key descriptions.")
        '
        'pnlCustomize
        '
        Me.pnlCustomize.AutoScroll = True
        Me.pnlCustomize.Controls.Add(Me.btnCancel)
        Me.pnlCustomize.Controls.Add(Me.btnOk)
        Me.pnlCustomize.Controls.Add(Me.Label89)
        Me.pnlCustomize.Controls.Add(Me.sprCustomize)
        Me.pnlCustomize.Location = New System.Drawing.Point(1418, 39)
        Me.pnlCustomize.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.pnlCustomize.Name = "pnlCustomize"
        Me.pnlCustomize.Size = New System.Drawing.Size(101, 64)
        Me.pnlCustomize.TabIndex = 84
        Me.pnlCustomize.Visible = False
        '
        'btnCancel
        '
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(531, 745)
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
        Me.btnOk.Location = New System.Drawing.Point(399, 745)
        Me.btnOk.Margin = New System.Windows.Forms.Padding(4)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(124, 33)
        Me.btnOk.TabIndex = 1
        Me.btnOk.Text = "&Ok"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label89.ForeColor = System.Drawing.Color.Purple
        Me.Label89.Location = New System.Drawing.Point(4, 1)
        Me.Label89.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(172, 17)
        Me.Label89.TabIndex = 2
        Me.Label89.Text = "Customize Section List"
        '
        'sprCustomize
        '
        Me.sprCustomize.About = "3.0.2004.2005"
        Me.sprCustomize.AccessibleDescription = "sprCustomize, Sheet1, Row 0, Column 0, "
        Me.sprCustomize.BackColor = System.Drawing.Color.White
        Me.sprCustomize.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprCustomize.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprCustomize.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprCustomize.Location = New System.Drawing.Point(4, 17)
        Me.sprCustomize.Margin = New System.Windows.Forms.Padding(4)
        Me.sprCustomize.Name = "sprCustomize"
        Me.sprCustomize.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprCustomize.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprCustomize_Sheet1})
        Me.sprCustomize.Size = New System.Drawing.Size(1103, 713)
        Me.sprCustomize.TabIndex = 0
        TipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprCustomize.TextTipAppearance = TipAppearance2
        Me.sprCustomize.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprCustomize.VisualStyles = FarPoint.Win.VisualStyles.[On]
        '
        'sprCustomize_Sheet1
        '
        Me.sprCustomize_Sheet1.Reset()
        Me.sprCustomize_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprCustomize_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprCustomize_Sheet1.ColumnCount = 4
        Me.sprCustomize_Sheet1.RowCount = 0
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
        Me.sprCustomize_Sheet1.Columns.Get(0).Width = 59.0!
        Me.sprCustomize_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCustomize_Sheet1.Columns.Get(1).Label = "Section"
        Me.sprCustomize_Sheet1.Columns.Get(1).Locked = True
        Me.sprCustomize_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCustomize_Sheet1.Columns.Get(1).Width = 83.0!
        Me.sprCustomize_Sheet1.Columns.Get(2).Label = "Description"
        Me.sprCustomize_Sheet1.Columns.Get(2).Locked = True
        Me.sprCustomize_Sheet1.Columns.Get(2).Width = 745.0!
        Me.sprCustomize_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCustomize_Sheet1.Columns.Get(3).Label = "Section Code for Return"
        Me.sprCustomize_Sheet1.Columns.Get(3).Locked = True
        Me.sprCustomize_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCustomize_Sheet1.Columns.Get(3).Width = 111.0!
        Me.sprCustomize_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprCustomize_Sheet1.HorizontalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.Flat, System.Drawing.Color.Black)
        Me.sprCustomize_Sheet1.LockBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprCustomize_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprCustomize_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprCustomize_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprCustomize_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprCustomize_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprCustomize_Sheet1.VerticalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.Flat, System.Drawing.Color.Black)
        Me.sprCustomize_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        Me.sprCustomize.SetActiveViewport(0, 1, 0)
        '
        'txtPreviousAckNo
        '
        Me.txtPreviousAckNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPreviousAckNo.Location = New System.Drawing.Point(328, 66)
        Me.txtPreviousAckNo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPreviousAckNo.Name = "txtPreviousAckNo"
        Me.txtPreviousAckNo.Size = New System.Drawing.Size(177, 22)
        Me.txtPreviousAckNo.TabIndex = 24
        '
        'chkDeducteeListWithHiddenDeductee
        '
        Me.chkDeducteeListWithHiddenDeductee.AutoSize = True
        Me.chkDeducteeListWithHiddenDeductee.Location = New System.Drawing.Point(511, 39)
        Me.chkDeducteeListWithHiddenDeductee.Margin = New System.Windows.Forms.Padding(4)
        Me.chkDeducteeListWithHiddenDeductee.Name = "chkDeducteeListWithHiddenDeductee"
        Me.chkDeducteeListWithHiddenDeductee.Size = New System.Drawing.Size(259, 21)
        Me.chkDeducteeListWithHiddenDeductee.TabIndex = 83
        Me.chkDeducteeListWithHiddenDeductee.Text = "Deductee List with Hidden Deductee"
        Me.chkDeducteeListWithHiddenDeductee.UseVisualStyleBackColor = True
        '
        'picViewReturn
        '
        Me.picViewReturn.BackgroundImage = CType(resources.GetObject("picViewReturn.BackgroundImage"), System.Drawing.Image)
        Me.picViewReturn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picViewReturn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picViewReturn.Location = New System.Drawing.Point(1093, 59)
        Me.picViewReturn.Margin = New System.Windows.Forms.Padding(4)
        Me.picViewReturn.Name = "picViewReturn"
        Me.picViewReturn.Size = New System.Drawing.Size(39, 30)
        Me.picViewReturn.TabIndex = 82
        Me.picViewReturn.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picViewReturn, "View TDS Return Filed Details at e-Filing Portal")
        '
        'picDSCUtility
        '
        Me.picDSCUtility.BackgroundImage = CType(resources.GetObject("picDSCUtility.BackgroundImage"), System.Drawing.Image)
        Me.picDSCUtility.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picDSCUtility.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picDSCUtility.Location = New System.Drawing.Point(1052, 59)
        Me.picDSCUtility.Margin = New System.Windows.Forms.Padding(4)
        Me.picDSCUtility.Name = "picDSCUtility"
        Me.picDSCUtility.Size = New System.Drawing.Size(39, 30)
        Me.picDSCUtility.TabIndex = 81
        Me.picDSCUtility.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picDSCUtility, "DSC Management Utility for creating Signature File")
        '
        'picUploadReturn
        '
        Me.picUploadReturn.BackgroundImage = CType(resources.GetObject("picUploadReturn.BackgroundImage"), System.Drawing.Image)
        Me.picUploadReturn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picUploadReturn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picUploadReturn.Location = New System.Drawing.Point(1011, 59)
        Me.picUploadReturn.Margin = New System.Windows.Forms.Padding(4)
        Me.picUploadReturn.Name = "picUploadReturn"
        Me.picUploadReturn.Size = New System.Drawing.Size(39, 30)
        Me.picUploadReturn.TabIndex = 80
        Me.picUploadReturn.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picUploadReturn, "Upload TDS Statement at e-Filing Portal")
        '
        'btnReports
        '
        Me.btnReports.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnReports.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnReports.Location = New System.Drawing.Point(889, 58)
        Me.btnReports.Margin = New System.Windows.Forms.Padding(4)
        Me.btnReports.Name = "btnReports"
        Me.btnReports.Size = New System.Drawing.Size(72, 32)
        Me.btnReports.TabIndex = 71
        Me.btnReports.Text = "&Reports"
        Me.ToolTip1.SetToolTip(Me.btnReports, "This will show All Transaction having Payment Date between the Data Mention in Fr" &
        "om and To")
        Me.btnReports.UseVisualStyleBackColor = True
        '
        'btnViewData
        '
        Me.btnViewData.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnViewData.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnViewData.Location = New System.Drawing.Point(799, 58)
        Me.btnViewData.Margin = New System.Windows.Forms.Padding(4)
        Me.btnViewData.Name = "btnViewData"
        Me.btnViewData.Size = New System.Drawing.Size(89, 32)
        Me.btnViewData.TabIndex = 70
        Me.btnViewData.Text = "&View Data"
        Me.ToolTip1.SetToolTip(Me.btnViewData, "This will show All Transaction having Payment Date between the Data Mention in Fr" &
        "om and To")
        Me.btnViewData.UseVisualStyleBackColor = True
        '
        'mskPeriodTo
        '
        Me.mskPeriodTo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskPeriodTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.mskPeriodTo.Location = New System.Drawing.Point(691, 64)
        Me.mskPeriodTo.Margin = New System.Windows.Forms.Padding(4)
        Me.mskPeriodTo.Mask = "##/##/####"
        Me.mskPeriodTo.Name = "mskPeriodTo"
        Me.mskPeriodTo.Size = New System.Drawing.Size(106, 24)
        Me.mskPeriodTo.TabIndex = 69
        '
        'mskPeriodFrom
        '
        Me.mskPeriodFrom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskPeriodFrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.mskPeriodFrom.Location = New System.Drawing.Point(555, 64)
        Me.mskPeriodFrom.Margin = New System.Windows.Forms.Padding(4)
        Me.mskPeriodFrom.Mask = "##/##/####"
        Me.mskPeriodFrom.Name = "mskPeriodFrom"
        Me.mskPeriodFrom.Size = New System.Drawing.Size(106, 24)
        Me.mskPeriodFrom.TabIndex = 68
        '
        'Label88
        '
        Me.Label88.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label88.ForeColor = System.Drawing.Color.Purple
        Me.Label88.Location = New System.Drawing.Point(660, 64)
        Me.Label88.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(33, 25)
        Me.Label88.TabIndex = 67
        Me.Label88.Text = "To"
        '
        'Label87
        '
        Me.Label87.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label87.ForeColor = System.Drawing.Color.Purple
        Me.Label87.Location = New System.Drawing.Point(505, 65)
        Me.Label87.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(52, 25)
        Me.Label87.TabIndex = 66
        Me.Label87.Text = "From"
        '
        'grpAddToMaster
        '
        Me.grpAddToMaster.Controls.Add(Me.btnCancelAddToMaster)
        Me.grpAddToMaster.Controls.Add(Me.btnAddToMaster)
        Me.grpAddToMaster.Controls.Add(Me.sprMissingDeductee)
        Me.grpAddToMaster.Controls.Add(Me.sprImport)
        Me.grpAddToMaster.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpAddToMaster.ForeColor = System.Drawing.Color.Maroon
        Me.grpAddToMaster.Location = New System.Drawing.Point(623, 15)
        Me.grpAddToMaster.Margin = New System.Windows.Forms.Padding(4)
        Me.grpAddToMaster.Name = "grpAddToMaster"
        Me.grpAddToMaster.Padding = New System.Windows.Forms.Padding(4)
        Me.grpAddToMaster.Size = New System.Drawing.Size(49, 42)
        Me.grpAddToMaster.TabIndex = 65
        Me.grpAddToMaster.TabStop = False
        Me.grpAddToMaster.Text = "Missing Deductee in Deductee in Deductee Master"
        Me.grpAddToMaster.Visible = False
        '
        'btnCancelAddToMaster
        '
        Me.btnCancelAddToMaster.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCancelAddToMaster.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancelAddToMaster.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelAddToMaster.ForeColor = System.Drawing.Color.Black
        Me.btnCancelAddToMaster.Location = New System.Drawing.Point(553, 465)
        Me.btnCancelAddToMaster.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCancelAddToMaster.Name = "btnCancelAddToMaster"
        Me.btnCancelAddToMaster.Size = New System.Drawing.Size(147, 34)
        Me.btnCancelAddToMaster.TabIndex = 3
        Me.btnCancelAddToMaster.Text = "&Cancel"
        Me.btnCancelAddToMaster.UseVisualStyleBackColor = True
        '
        'btnAddToMaster
        '
        Me.btnAddToMaster.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnAddToMaster.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddToMaster.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddToMaster.ForeColor = System.Drawing.Color.Black
        Me.btnAddToMaster.Location = New System.Drawing.Point(280, 465)
        Me.btnAddToMaster.Margin = New System.Windows.Forms.Padding(4)
        Me.btnAddToMaster.Name = "btnAddToMaster"
        Me.btnAddToMaster.Size = New System.Drawing.Size(265, 34)
        Me.btnAddToMaster.TabIndex = 2
        Me.btnAddToMaster.Text = "Add To Deductee Master"
        Me.btnAddToMaster.UseVisualStyleBackColor = True
        '
        'sprMissingDeductee
        '
        Me.sprMissingDeductee.About = "3.0.2004.2005"
        Me.sprMissingDeductee.AccessibleDescription = "FpSpread1, Sheet1, Row 0, Column 0, "
        Me.sprMissingDeductee.BackColor = System.Drawing.Color.Transparent
        Me.sprMissingDeductee.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprMissingDeductee.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprMissingDeductee.Location = New System.Drawing.Point(8, 41)
        Me.sprMissingDeductee.Margin = New System.Windows.Forms.Padding(4)
        Me.sprMissingDeductee.Name = "sprMissingDeductee"
        Me.sprMissingDeductee.RightToLeft = System.Windows.Forms.RightToLeft.No
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
    End Sub

End Class
