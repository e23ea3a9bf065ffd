Partial Class frm140_NonSalaryTDS
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.picFVUError = New System.Windows.Forms.PictureBox()
        Me.grpDeductorInfo = New System.Windows.Forms.GroupBox()
        Me.txtPRCountry = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.btnFillFromAssesseeIndex = New System.Windows.Forms.Button()
        Me.txtPRPAN = New System.Windows.Forms.TextBox()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.btnCancelDeductor = New System.Windows.Forms.Button()
        Me.btnOkDeductor = New System.Windows.Forms.Button()
        Me.txtPRPhone = New System.Windows.Forms.TextBox()
        Me.cboPRState = New System.Windows.Forms.ComboBox()
        Me.txtPRArea = New System.Windows.Forms.TextBox()
        Me.txtPRPremise = New System.Windows.Forms.TextBox()
        Me.txtPREmail = New System.Windows.Forms.TextBox()
        Me.txtPRSTD = New System.Windows.Forms.TextBox()
        Me.txtPRPIN = New System.Windows.Forms.TextBox()
        Me.txtPRTown = New System.Windows.Forms.TextBox()
        Me.txtPRRoad = New System.Windows.Forms.TextBox()
        Me.txtPRFlat = New System.Windows.Forms.TextBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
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
        Me.cboMinistry = New System.Windows.Forms.ComboBox()
        Me.txtAIN = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txtSTD = New System.Windows.Forms.TextBox()
        Me.txtPhone = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txtPIN = New System.Windows.Forms.TextBox()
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
        Me.txtPAN = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.grpSaveTransaction = New System.Windows.Forms.GroupBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtSave = New System.Windows.Forms.TextBox()
        Me.pnlCustomize = New System.Windows.Forms.Panel()
        Me.ChkSection = New System.Windows.Forms.CheckBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.sprCustomize = New FarPoint.Win.Spread.FpSpread()
        Me.sprCustomize_Sheet1 = New FarPoint.Win.Spread.SheetView()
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
        Me.lblFY = New System.Windows.Forms.Label()
        Me.lblOldAssesseeNo = New System.Windows.Forms.Label()
        Me.txtChallanTotal = New System.Windows.Forms.TextBox()
        Me.lblAssesseeNo = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.sprChallan = New FarPoint.Win.Spread.FpSpread()
        Me.ContextMenuChallan = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EPaymentToIncomeTaxPortalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDownloadChallanFilefromDIT = New System.Windows.Forms.ToolStripMenuItem()
        Me.PreviewChallanToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteChallanToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PreviewPrintTableToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportToExcelToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChallanReceivingBankMasterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RefreshReceivingBankDropdownListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewBINDetailsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoadAllQuaterChallanToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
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
        Me.ImportTDSTemplateTextTabDelimitedFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SetStatusWhetherTaxDepositeDefaultYesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClearDateOfDeductionIfTDSIsNotDeductedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportForm140TDSTemplateTextTabDelimitedFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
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
        Me.DownloadSaveForm140TDSTemplateFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1.SuspendLayout()
        CType(Me.picFVUError, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpDeductorInfo.SuspendLayout()
        Me.grpSaveTransaction.SuspendLayout()
        Me.pnlCustomize.SuspendLayout()
        CType(Me.sprCustomize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprCustomize_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlFVUError.SuspendLayout()
        CType(Me.sprErrorFile, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuFVUEr.SuspendLayout()
        CType(Me.sprErrorFile_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHelp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picViewReturn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDSCUtility, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picUploadReturn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpAddToMaster.SuspendLayout()
        CType(Me.sprMissingDeductee, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprMissingDeductee_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprImport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprImport_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpAddDeductee.SuspendLayout()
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
        Me.Panel1.Controls.Add(Me.grpDeductorInfo)
        Me.Panel1.Controls.Add(Me.grpSaveTransaction)
        Me.Panel1.Controls.Add(Me.pnlCustomize)
        Me.Panel1.Controls.Add(Me.pnlFVUError)
        Me.Panel1.Controls.Add(Me.cbobrowser)
        Me.Panel1.Controls.Add(Me.btnVerifyChallan)
        Me.Panel1.Controls.Add(Me.picHelp)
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
        Me.Panel1.Size = New System.Drawing.Size(1924, 839)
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
        'grpDeductorInfo
        '
        Me.grpDeductorInfo.Controls.Add(Me.txtPRCountry)
        Me.grpDeductorInfo.Controls.Add(Me.Label15)
        Me.grpDeductorInfo.Controls.Add(Me.btnFillFromAssesseeIndex)
        Me.grpDeductorInfo.Controls.Add(Me.txtPRPAN)
        Me.grpDeductorInfo.Controls.Add(Me.Label75)
        Me.grpDeductorInfo.Controls.Add(Me.btnCancelDeductor)
        Me.grpDeductorInfo.Controls.Add(Me.btnOkDeductor)
        Me.grpDeductorInfo.Controls.Add(Me.txtPRPhone)
        Me.grpDeductorInfo.Controls.Add(Me.cboPRState)
        Me.grpDeductorInfo.Controls.Add(Me.txtPRArea)
        Me.grpDeductorInfo.Controls.Add(Me.txtPRPremise)
        Me.grpDeductorInfo.Controls.Add(Me.txtPREmail)
        Me.grpDeductorInfo.Controls.Add(Me.txtPRSTD)
        Me.grpDeductorInfo.Controls.Add(Me.txtPRPIN)
        Me.grpDeductorInfo.Controls.Add(Me.txtPRTown)
        Me.grpDeductorInfo.Controls.Add(Me.txtPRRoad)
        Me.grpDeductorInfo.Controls.Add(Me.txtPRFlat)
        Me.grpDeductorInfo.Controls.Add(Me.Label53)
        Me.grpDeductorInfo.Controls.Add(Me.Label52)
        Me.grpDeductorInfo.Controls.Add(Me.Label51)
        Me.grpDeductorInfo.Controls.Add(Me.Label50)
        Me.grpDeductorInfo.Controls.Add(Me.Label57)
        Me.grpDeductorInfo.Controls.Add(Me.Label58)
        Me.grpDeductorInfo.Controls.Add(Me.Label59)
        Me.grpDeductorInfo.Controls.Add(Me.Label60)
        Me.grpDeductorInfo.Controls.Add(Me.Label61)
        Me.grpDeductorInfo.Controls.Add(Me.txtPRDesignation)
        Me.grpDeductorInfo.Controls.Add(Me.txtPRName)
        Me.grpDeductorInfo.Controls.Add(Me.txtConsolidateHash)
        Me.grpDeductorInfo.Controls.Add(Me.txtPreviousReceiptNo)
        Me.grpDeductorInfo.Controls.Add(Me.Label46)
        Me.grpDeductorInfo.Controls.Add(Me.txtOrgReceiptNo)
        Me.grpDeductorInfo.Controls.Add(Me.Label47)
        Me.grpDeductorInfo.Controls.Add(Me.lblConsolidateHash)
        Me.grpDeductorInfo.Controls.Add(Me.txtMinistryOther)
        Me.grpDeductorInfo.Controls.Add(Me.lblPreviousReceiptNo)
        Me.grpDeductorInfo.Controls.Add(Me.cboMinistryState)
        Me.grpDeductorInfo.Controls.Add(Me.lblOriginalReceiptNo)
        Me.grpDeductorInfo.Controls.Add(Me.cboMinistry)
        Me.grpDeductorInfo.Controls.Add(Me.txtAIN)
        Me.grpDeductorInfo.Controls.Add(Me.Label39)
        Me.grpDeductorInfo.Controls.Add(Me.Label38)
        Me.grpDeductorInfo.Controls.Add(Me.Label42)
        Me.grpDeductorInfo.Controls.Add(Me.Label43)
        Me.grpDeductorInfo.Controls.Add(Me.txtEmail)
        Me.grpDeductorInfo.Controls.Add(Me.Label37)
        Me.grpDeductorInfo.Controls.Add(Me.txtSTD)
        Me.grpDeductorInfo.Controls.Add(Me.txtPhone)
        Me.grpDeductorInfo.Controls.Add(Me.Label35)
        Me.grpDeductorInfo.Controls.Add(Me.txtPIN)
        Me.grpDeductorInfo.Controls.Add(Me.Label33)
        Me.grpDeductorInfo.Controls.Add(Me.cboState)
        Me.grpDeductorInfo.Controls.Add(Me.txtCity)
        Me.grpDeductorInfo.Controls.Add(Me.Label30)
        Me.grpDeductorInfo.Controls.Add(Me.Label31)
        Me.grpDeductorInfo.Controls.Add(Me.txtArea)
        Me.grpDeductorInfo.Controls.Add(Me.txtRoad)
        Me.grpDeductorInfo.Controls.Add(Me.Label28)
        Me.grpDeductorInfo.Controls.Add(Me.Label29)
        Me.grpDeductorInfo.Controls.Add(Me.txtPremise)
        Me.grpDeductorInfo.Controls.Add(Me.txtFlatNo)
        Me.grpDeductorInfo.Controls.Add(Me.Label26)
        Me.grpDeductorInfo.Controls.Add(Me.Label27)
        Me.grpDeductorInfo.Controls.Add(Me.cboLastDeductorType)
        Me.grpDeductorInfo.Controls.Add(Me.cboDeductorType)
        Me.grpDeductorInfo.Controls.Add(Me.lblLastDeductorType)
        Me.grpDeductorInfo.Controls.Add(Me.Label25)
        Me.grpDeductorInfo.Controls.Add(Me.txtBranch)
        Me.grpDeductorInfo.Controls.Add(Me.Label24)
        Me.grpDeductorInfo.Controls.Add(Me.txtDeductorName)
        Me.grpDeductorInfo.Controls.Add(Me.Label19)
        Me.grpDeductorInfo.Controls.Add(Me.txtPAN)
        Me.grpDeductorInfo.Controls.Add(Me.Label1)
        Me.grpDeductorInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpDeductorInfo.ForeColor = System.Drawing.Color.Maroon
        Me.grpDeductorInfo.Location = New System.Drawing.Point(1423, 551)
        Me.grpDeductorInfo.Margin = New System.Windows.Forms.Padding(4)
        Me.grpDeductorInfo.Name = "grpDeductorInfo"
        Me.grpDeductorInfo.Padding = New System.Windows.Forms.Padding(4)
        Me.grpDeductorInfo.Size = New System.Drawing.Size(1497, 856)
        Me.grpDeductorInfo.TabIndex = 61
        Me.grpDeductorInfo.TabStop = False
        Me.grpDeductorInfo.Text = "Deductor && Person Responsible for TDS Details"
        Me.grpDeductorInfo.Visible = False
        '
        'txtPRCountry
        '
        Me.txtPRCountry.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRCountry.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPRCountry.Location = New System.Drawing.Point(921, 502)
        Me.txtPRCountry.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRCountry.MaxLength = 75
        Me.txtPRCountry.Name = "txtPRCountry"
        Me.txtPRCountry.Size = New System.Drawing.Size(338, 24)
        Me.txtPRCountry.TabIndex = 108
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(657, 506)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(124, 20)
        Me.Label15.TabIndex = 107
        Me.Label15.Text = "Country/Region"
        '
        'btnFillFromAssesseeIndex
        '
        Me.btnFillFromAssesseeIndex.Location = New System.Drawing.Point(81, 107)
        Me.btnFillFromAssesseeIndex.Margin = New System.Windows.Forms.Padding(4)
        Me.btnFillFromAssesseeIndex.Name = "btnFillFromAssesseeIndex"
        Me.btnFillFromAssesseeIndex.Size = New System.Drawing.Size(209, 30)
        Me.btnFillFromAssesseeIndex.TabIndex = 106
        Me.btnFillFromAssesseeIndex.Text = "Fill from Assessee Index"
        Me.btnFillFromAssesseeIndex.UseVisualStyleBackColor = True
        '
        'txtPRPAN
        '
        Me.txtPRPAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRPAN.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPRPAN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPRPAN.Location = New System.Drawing.Point(923, 581)
        Me.txtPRPAN.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRPAN.MaxLength = 20
        Me.txtPRPAN.Name = "txtPRPAN"
        Me.txtPRPAN.Size = New System.Drawing.Size(338, 24)
        Me.txtPRPAN.TabIndex = 105
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.BackColor = System.Drawing.Color.Transparent
        Me.Label75.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.Location = New System.Drawing.Point(657, 583)
        Me.Label75.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(226, 20)
        Me.Label75.TabIndex = 104
        Me.Label75.Text = "PAN of Peroson Responsible"
        '
        'btnCancelDeductor
        '
        Me.btnCancelDeductor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancelDeductor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelDeductor.ForeColor = System.Drawing.Color.Black
        Me.btnCancelDeductor.Location = New System.Drawing.Point(784, 649)
        Me.btnCancelDeductor.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCancelDeductor.Name = "btnCancelDeductor"
        Me.btnCancelDeductor.Size = New System.Drawing.Size(99, 32)
        Me.btnCancelDeductor.TabIndex = 103
        Me.btnCancelDeductor.Text = "&Cancel"
        Me.btnCancelDeductor.UseVisualStyleBackColor = True
        '
        'btnOkDeductor
        '
        Me.btnOkDeductor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOkDeductor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOkDeductor.ForeColor = System.Drawing.Color.Black
        Me.btnOkDeductor.Location = New System.Drawing.Point(657, 649)
        Me.btnOkDeductor.Margin = New System.Windows.Forms.Padding(4)
        Me.btnOkDeductor.Name = "btnOkDeductor"
        Me.btnOkDeductor.Size = New System.Drawing.Size(99, 32)
        Me.btnOkDeductor.TabIndex = 102
        Me.btnOkDeductor.Text = "&Ok"
        Me.btnOkDeductor.UseVisualStyleBackColor = True
        '
        'txtPRPhone
        '
        Me.txtPRPhone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRPhone.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPRPhone.Location = New System.Drawing.Point(379, 524)
        Me.txtPRPhone.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRPhone.MaxLength = 10
        Me.txtPRPhone.Name = "txtPRPhone"
        Me.txtPRPhone.Size = New System.Drawing.Size(255, 24)
        Me.txtPRPhone.TabIndex = 90
        '
        'cboPRState
        '
        Me.cboPRState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPRState.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPRState.FormattingEnabled = True
        Me.cboPRState.Items.AddRange(New Object() {"ANDAMAN AND NICOBAR ISLANDS", "ANDHRA PRADESH", "ARUNACHAL PRADESH", "ASSAM", "BIHAR", "CHANDIGARH", "CHHATISHGARH", "DADRA AND NAGAR HAVELI", "DAMAN AND DIU", "DELHI", "GOA", "GUJARAT", "HARYANA", "HIMACHAL PRADESH", "JAMMU AND KASHMIR", "JHARKHAND", "KARNATAKA", "KERALA", "LADAKH", "LAKHSWADEEP", "MADHYA PRADESH", "MAHARASHTRA", "MANIPUR", "MEGHALAYA", "MIZORAM", "NAGALAND", "ORISSA", "OTHERS", "PONDICHERRY", "PUNJAB", "RAJASTHAN", "SIKKIM", "TAMILNADU", "TELANGANA", "TRIPURA", "UTTAR PRADESH", "UTTARAKHAND", "WEST BENGAL", "ODISHA"})
        Me.cboPRState.Location = New System.Drawing.Point(923, 468)
        Me.cboPRState.Margin = New System.Windows.Forms.Padding(4)
        Me.cboPRState.Name = "cboPRState"
        Me.cboPRState.Size = New System.Drawing.Size(340, 26)
        Me.cboPRState.TabIndex = 83
        '
        'txtPRArea
        '
        Me.txtPRArea.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRArea.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPRArea.Location = New System.Drawing.Point(923, 439)
        Me.txtPRArea.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRArea.MaxLength = 25
        Me.txtPRArea.Name = "txtPRArea"
        Me.txtPRArea.Size = New System.Drawing.Size(338, 24)
        Me.txtPRArea.TabIndex = 79
        '
        'txtPRPremise
        '
        Me.txtPRPremise.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRPremise.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPRPremise.Location = New System.Drawing.Point(923, 411)
        Me.txtPRPremise.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRPremise.MaxLength = 25
        Me.txtPRPremise.Name = "txtPRPremise"
        Me.txtPRPremise.Size = New System.Drawing.Size(338, 24)
        Me.txtPRPremise.TabIndex = 75
        '
        'txtPREmail
        '
        Me.txtPREmail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPREmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPREmail.Location = New System.Drawing.Point(296, 553)
        Me.txtPREmail.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPREmail.MaxLength = 75
        Me.txtPREmail.Name = "txtPREmail"
        Me.txtPREmail.Size = New System.Drawing.Size(338, 24)
        Me.txtPREmail.TabIndex = 95
        '
        'txtPRSTD
        '
        Me.txtPRSTD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRSTD.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPRSTD.Location = New System.Drawing.Point(296, 524)
        Me.txtPRSTD.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRSTD.MaxLength = 5
        Me.txtPRSTD.Name = "txtPRSTD"
        Me.txtPRSTD.Size = New System.Drawing.Size(71, 24)
        Me.txtPRSTD.TabIndex = 89
        '
        'txtPRPIN
        '
        Me.txtPRPIN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRPIN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPRPIN.Location = New System.Drawing.Point(296, 496)
        Me.txtPRPIN.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRPIN.MaxLength = 6
        Me.txtPRPIN.Name = "txtPRPIN"
        Me.txtPRPIN.Size = New System.Drawing.Size(338, 24)
        Me.txtPRPIN.TabIndex = 85
        '
        'txtPRTown
        '
        Me.txtPRTown.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRTown.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPRTown.Location = New System.Drawing.Point(296, 468)
        Me.txtPRTown.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRTown.MaxLength = 25
        Me.txtPRTown.Name = "txtPRTown"
        Me.txtPRTown.Size = New System.Drawing.Size(338, 24)
        Me.txtPRTown.TabIndex = 81
        '
        'txtPRRoad
        '
        Me.txtPRRoad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRRoad.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPRRoad.Location = New System.Drawing.Point(296, 439)
        Me.txtPRRoad.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRRoad.MaxLength = 25
        Me.txtPRRoad.Name = "txtPRRoad"
        Me.txtPRRoad.Size = New System.Drawing.Size(338, 24)
        Me.txtPRRoad.TabIndex = 77
        '
        'txtPRFlat
        '
        Me.txtPRFlat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRFlat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPRFlat.Location = New System.Drawing.Point(296, 411)
        Me.txtPRFlat.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRFlat.MaxLength = 25
        Me.txtPRFlat.Name = "txtPRFlat"
        Me.txtPRFlat.Size = New System.Drawing.Size(338, 24)
        Me.txtPRFlat.TabIndex = 73
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.BackColor = System.Drawing.Color.Transparent
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.Location = New System.Drawing.Point(60, 527)
        Me.Label53.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(205, 20)
        Me.Label53.TabIndex = 88
        Me.Label53.Text = "Country Code-Contact No."
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.BackColor = System.Drawing.Color.Transparent
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.Location = New System.Drawing.Point(657, 471)
        Me.Label52.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(48, 20)
        Me.Label52.TabIndex = 82
        Me.Label52.Text = "State"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.BackColor = System.Drawing.Color.Transparent
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.Location = New System.Drawing.Point(657, 442)
        Me.Label51.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(101, 20)
        Me.Label51.TabIndex = 78
        Me.Label51.Text = "Area/locality"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.BackColor = System.Drawing.Color.Transparent
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.Location = New System.Drawing.Point(657, 414)
        Me.Label50.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(93, 20)
        Me.Label50.TabIndex = 74
        Me.Label50.Text = "Post Office"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.BackColor = System.Drawing.Color.Transparent
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.Location = New System.Drawing.Point(99, 555)
        Me.Label57.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(51, 20)
        Me.Label57.TabIndex = 94
        Me.Label57.Text = "Email"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.BackColor = System.Drawing.Color.Transparent
        Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.Location = New System.Drawing.Point(62, 501)
        Me.Label58.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(33, 20)
        Me.Label58.TabIndex = 84
        Me.Label58.Text = "Pin"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.BackColor = System.Drawing.Color.Transparent
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.Location = New System.Drawing.Point(62, 470)
        Me.Label59.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(64, 20)
        Me.Label59.TabIndex = 80
        Me.Label59.Text = "District"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.BackColor = System.Drawing.Color.Transparent
        Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.Location = New System.Drawing.Point(62, 443)
        Me.Label60.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(199, 20)
        Me.Label60.TabIndex = 76
        Me.Label60.Text = "Road/Street/Block/Sector"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.BackColor = System.Drawing.Color.Transparent
        Me.Label61.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.Location = New System.Drawing.Point(62, 414)
        Me.Label61.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(187, 20)
        Me.Label61.TabIndex = 72
        Me.Label61.Text = "Flat/Door/Block number"
        '
        'txtPRDesignation
        '
        Me.txtPRDesignation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRDesignation.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPRDesignation.Location = New System.Drawing.Point(923, 383)
        Me.txtPRDesignation.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRDesignation.MaxLength = 20
        Me.txtPRDesignation.Name = "txtPRDesignation"
        Me.txtPRDesignation.Size = New System.Drawing.Size(338, 24)
        Me.txtPRDesignation.TabIndex = 71
        '
        'txtPRName
        '
        Me.txtPRName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPRName.Location = New System.Drawing.Point(296, 383)
        Me.txtPRName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRName.MaxLength = 75
        Me.txtPRName.Name = "txtPRName"
        Me.txtPRName.Size = New System.Drawing.Size(338, 24)
        Me.txtPRName.TabIndex = 69
        '
        'txtConsolidateHash
        '
        Me.txtConsolidateHash.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtConsolidateHash.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtConsolidateHash.Location = New System.Drawing.Point(921, 624)
        Me.txtConsolidateHash.Margin = New System.Windows.Forms.Padding(4)
        Me.txtConsolidateHash.Name = "txtConsolidateHash"
        Me.txtConsolidateHash.ReadOnly = True
        Me.txtConsolidateHash.Size = New System.Drawing.Size(339, 23)
        Me.txtConsolidateHash.TabIndex = 30
        Me.txtConsolidateHash.Visible = False
        '
        'txtPreviousReceiptNo
        '
        Me.txtPreviousReceiptNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPreviousReceiptNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPreviousReceiptNo.Location = New System.Drawing.Point(296, 656)
        Me.txtPreviousReceiptNo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPreviousReceiptNo.Name = "txtPreviousReceiptNo"
        Me.txtPreviousReceiptNo.ReadOnly = True
        Me.txtPreviousReceiptNo.Size = New System.Drawing.Size(338, 23)
        Me.txtPreviousReceiptNo.TabIndex = 29
        Me.txtPreviousReceiptNo.Visible = False
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(657, 385)
        Me.Label46.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(98, 20)
        Me.Label46.TabIndex = 70
        Me.Label46.Text = "Designation"
        '
        'txtOrgReceiptNo
        '
        Me.txtOrgReceiptNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtOrgReceiptNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOrgReceiptNo.Location = New System.Drawing.Point(296, 624)
        Me.txtOrgReceiptNo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtOrgReceiptNo.Name = "txtOrgReceiptNo"
        Me.txtOrgReceiptNo.ReadOnly = True
        Me.txtOrgReceiptNo.Size = New System.Drawing.Size(338, 23)
        Me.txtOrgReceiptNo.TabIndex = 28
        Me.txtOrgReceiptNo.Visible = False
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.BackColor = System.Drawing.Color.Transparent
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(4, 385)
        Me.Label47.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(253, 20)
        Me.Label47.TabIndex = 68
        Me.Label47.Text = "Name of Person Responsible"
        '
        'lblConsolidateHash
        '
        Me.lblConsolidateHash.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConsolidateHash.ForeColor = System.Drawing.Color.Maroon
        Me.lblConsolidateHash.Location = New System.Drawing.Point(657, 624)
        Me.lblConsolidateHash.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblConsolidateHash.Name = "lblConsolidateHash"
        Me.lblConsolidateHash.Size = New System.Drawing.Size(201, 25)
        Me.lblConsolidateHash.TabIndex = 27
        Me.lblConsolidateHash.Text = "Consolidate Hash Code"
        Me.lblConsolidateHash.Visible = False
        '
        'txtMinistryOther
        '
        Me.txtMinistryOther.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMinistryOther.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMinistryOther.Location = New System.Drawing.Point(923, 351)
        Me.txtMinistryOther.Margin = New System.Windows.Forms.Padding(4)
        Me.txtMinistryOther.MaxLength = 150
        Me.txtMinistryOther.Name = "txtMinistryOther"
        Me.txtMinistryOther.Size = New System.Drawing.Size(338, 24)
        Me.txtMinistryOther.TabIndex = 67
        '
        'lblPreviousReceiptNo
        '
        Me.lblPreviousReceiptNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPreviousReceiptNo.ForeColor = System.Drawing.Color.Maroon
        Me.lblPreviousReceiptNo.Location = New System.Drawing.Point(100, 656)
        Me.lblPreviousReceiptNo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPreviousReceiptNo.Name = "lblPreviousReceiptNo"
        Me.lblPreviousReceiptNo.Size = New System.Drawing.Size(181, 25)
        Me.lblPreviousReceiptNo.TabIndex = 26
        Me.lblPreviousReceiptNo.Text = "Previous Receipt No."
        Me.lblPreviousReceiptNo.Visible = False
        '
        'cboMinistryState
        '
        Me.cboMinistryState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMinistryState.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMinistryState.FormattingEnabled = True
        Me.cboMinistryState.Items.AddRange(New Object() {"ANDAMAN AND NICOBAR ISLANDS", "ANDHRA PRADESH", "ARUNACHAL PRADESH", "ASSAM", "BIHAR", "CHANDIGARH", "CHHATISHGARH", "DADRA AND NAGAR HAVELI", "DAMAN AND DIU", "DELHI", "GOA", "GUJARAT", "HARYANA", "HIMACHAL PRADESH", "JAMMU AND KASHMIR", "JHARKHAND", "KARNATAKA", "KERALA", "LADAKH", "LAKHSWADEEP", "MADHYA PRADESH", "MAHARASHTRA", "MANIPUR", "MEGHALAYA", "MIZORAM", "NAGALAND", "ORISSA", "OTHERS", "PONDICHERRY", "PUNJAB", "RAJASTHAN", "SIKKIM", "TAMILNADU", "TELANGANA", "TRIPURA", "UTTAR PRADESH", "UTTARAKHAND", "WEST BENGAL"})
        Me.cboMinistryState.Location = New System.Drawing.Point(923, 320)
        Me.cboMinistryState.Margin = New System.Windows.Forms.Padding(4)
        Me.cboMinistryState.Name = "cboMinistryState"
        Me.cboMinistryState.Size = New System.Drawing.Size(340, 26)
        Me.cboMinistryState.TabIndex = 63
        '
        'lblOriginalReceiptNo
        '
        Me.lblOriginalReceiptNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOriginalReceiptNo.ForeColor = System.Drawing.Color.Maroon
        Me.lblOriginalReceiptNo.Location = New System.Drawing.Point(99, 624)
        Me.lblOriginalReceiptNo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblOriginalReceiptNo.Name = "lblOriginalReceiptNo"
        Me.lblOriginalReceiptNo.Size = New System.Drawing.Size(171, 25)
        Me.lblOriginalReceiptNo.TabIndex = 25
        Me.lblOriginalReceiptNo.Text = "Original Receipt No."
        Me.lblOriginalReceiptNo.Visible = False
        '
        'cboMinistry
        '
        Me.cboMinistry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMinistry.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMinistry.FormattingEnabled = True
        Me.cboMinistry.Items.AddRange(New Object() {"Agriculture", "Atomic Energy", "Fertilizers", "Chemicals and Petrochemicals", "Civil Aviation and Tourism", "Coal", "Consumer Affairs, Food and Public Distribution", "Commerce and Textiles", "Environment and Forests and Ministry of Earth Science", "External Affairs and Overseas Indian Affairs", "Finance", "Central Board of Direct Taxes", "Central Board of Excise and Customs", "Contoller of Aid Accounts and Audit", "Central Pension Accounting Office", "Food Processing Industries", "Health and Family Welfare", "Home Affairs and Development of North Eastern Region", "Human Resource Development", "Industry", "Information and Broadcasting", "Telecommunication and Information Technology", "Labour", "Law and Justice and Company Affairs", "Personnel, Public Grievances and Pensions", "Petroleum and Natural Gas", "Plannning, Statistics and Programme Implementation", "Power", "New and Renewable Energy", "Rural Development and Panchayati Raj", "Science And Technology", "Space", "Steel", "Mines", "Social Justice and Empowerment", "Tribal Affairs", "D/o Commerce (Supply Division)", "Shipping and Road Transport and Highways", "Urban Development, Urban Employment and Poverty Alleviation", "Water Resources", "President's Secretariat", "Lok Sabha Secretariat", "Rajya Sabha secretariat", "Election Commission", "Ministry of Defence (Controller General of Defence Accounts)", "Ministry of Railways", "Department of Posts", "Department of Telecommunications", "Andaman and Nicobar Islands Administration   ", "Chandigarh Administration", "Dadra and Nagar Haveli", "Goa, Daman and Diu", "Lakshadweep", "Pondicherry Administration", "Pay and Accounts Officers (Audit)", "Ministry of Non-conventional energy sources ", "Government Of NCT of Delhi ", "Others"})
        Me.cboMinistry.Location = New System.Drawing.Point(296, 351)
        Me.cboMinistry.Margin = New System.Windows.Forms.Padding(4)
        Me.cboMinistry.Name = "cboMinistry"
        Me.cboMinistry.Size = New System.Drawing.Size(340, 26)
        Me.cboMinistry.TabIndex = 65
        '
        'txtAIN
        '
        Me.txtAIN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAIN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAIN.Location = New System.Drawing.Point(296, 324)
        Me.txtAIN.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAIN.Name = "txtAIN"
        Me.txtAIN.Size = New System.Drawing.Size(338, 24)
        Me.txtAIN.TabIndex = 61
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()

    End sub
End class
