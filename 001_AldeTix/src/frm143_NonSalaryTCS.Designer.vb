Partial Class frm143_NonSalaryTCS
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim CheckBoxCellType1 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim MaskCellType5 As FarPoint.Win.Spread.CellType.MaskCellType = New FarPoint.Win.Spread.CellType.MaskCellType
        Dim MaskCellType6 As FarPoint.Win.Spread.CellType.MaskCellType = New FarPoint.Win.Spread.CellType.MaskCellType
        Dim TipAppearance3 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType8 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType9 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType10 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType11 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType12 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType13 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm143_NonSalaryTCS))
        Dim TipAppearance4 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.grpAddToMaster = New System.Windows.Forms.GroupBox
        Me.btnCancelAddToMaster = New System.Windows.Forms.Button
        Me.btnAddToMaster = New System.Windows.Forms.Button
        Me.sprMissingDeductee = New FarPoint.Win.Spread.FpSpread
        Me.sprMissingDeductee_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.sprImport = New FarPoint.Win.Spread.FpSpread
        Me.sprImport_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.ChkMaxMin = New System.Windows.Forms.CheckBox
        Me.picFVUError = New System.Windows.Forms.PictureBox
        Me.pnlFVUError = New System.Windows.Forms.Panel
        Me.btnexit = New System.Windows.Forms.Button
        Me.btnValidate = New System.Windows.Forms.Button
        Me.Label90 = New System.Windows.Forms.Label
        Me.sprErrorFile = New FarPoint.Win.Spread.FpSpread
        Me.ContextMenuFVUEr = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Deleterow = New System.Windows.Forms.ToolStripMenuItem
        Me.sprErrorFile_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.picHelp = New System.Windows.Forms.PictureBox
        Me.cbobrowser = New System.Windows.Forms.ComboBox
        Me.grpCustomize = New System.Windows.Forms.GroupBox
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOk = New System.Windows.Forms.Button
        Me.sprCustomize = New FarPoint.Win.Spread.FpSpread
        Me.sprCustomize_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.chkDeducteeListWithHiddenDeductee = New System.Windows.Forms.CheckBox
        Me.picViewReturn = New System.Windows.Forms.PictureBox
        Me.picUploadReturn = New System.Windows.Forms.PictureBox
        Me.btnReports = New System.Windows.Forms.Button
        Me.btnViewData = New System.Windows.Forms.Button
        Me.mskPeriodTo = New System.Windows.Forms.MaskedTextBox
        Me.mskPeriodFrom = New System.Windows.Forms.MaskedTextBox
        Me.Label88 = New System.Windows.Forms.Label
        Me.Label87 = New System.Windows.Forms.Label
        Me.picMaster = New System.Windows.Forms.PictureBox
        Me.grpAddDeductee = New System.Windows.Forms.GroupBox
        Me.radNo = New System.Windows.Forms.RadioButton
        Me.radYes = New System.Windows.Forms.RadioButton
        Me.btnCancelDeductee = New System.Windows.Forms.Button
        Me.btnSaveDeductee = New System.Windows.Forms.Button
        Me.cboResStatus = New System.Windows.Forms.ComboBox
        Me.txtDeducteeBranch = New System.Windows.Forms.TextBox
        Me.cboDeducteeStatus = New System.Windows.Forms.ComboBox
        Me.txtDeducteePIN = New System.Windows.Forms.TextBox
        Me.txtAddress3 = New System.Windows.Forms.TextBox
        Me.txtAddress2 = New System.Windows.Forms.TextBox
        Me.txtAddress1 = New System.Windows.Forms.TextBox
        Me.txtDeducteePAN = New System.Windows.Forms.TextBox
        Me.txtName = New System.Windows.Forms.TextBox
        Me.Label85 = New System.Windows.Forms.Label
        Me.Label84 = New System.Windows.Forms.Label
        Me.Label83 = New System.Windows.Forms.Label
        Me.Label82 = New System.Windows.Forms.Label
        Me.Label81 = New System.Windows.Forms.Label
        Me.Label80 = New System.Windows.Forms.Label
        Me.Label79 = New System.Windows.Forms.Label
        Me.Label78 = New System.Windows.Forms.Label
        Me.Label77 = New System.Windows.Forms.Label
        Me.Label76 = New System.Windows.Forms.Label
        Me.cboQuarter = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.grpDeductorInfo = New System.Windows.Forms.GroupBox
        Me.txtPRCountry = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.btnFillFromAssesseeIndex = New System.Windows.Forms.Button
        Me.txtPRPAN = New System.Windows.Forms.TextBox
        Me.Label75 = New System.Windows.Forms.Label
        Me.btnCancelDeductor = New System.Windows.Forms.Button
        Me.btnOkDeductor = New System.Windows.Forms.Button
        Me.txtPRPhone = New System.Windows.Forms.TextBox
        Me.cboPRState = New System.Windows.Forms.ComboBox
        Me.txtPRArea = New System.Windows.Forms.TextBox
        Me.txtPRPremise = New System.Windows.Forms.TextBox
        Me.txtPREmail = New System.Windows.Forms.TextBox
        Me.txtPRSTD = New System.Windows.Forms.TextBox
        Me.txtPRPIN = New System.Windows.Forms.TextBox
        Me.txtPRTown = New System.Windows.Forms.TextBox
        Me.txtPRRoad = New System.Windows.Forms.TextBox
        Me.txtPRFlat = New System.Windows.Forms.TextBox
        Me.Label53 = New System.Windows.Forms.Label
        Me.Label52 = New System.Windows.Forms.Label
        Me.Label51 = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.Label57 = New System.Windows.Forms.Label
        Me.Label58 = New System.Windows.Forms.Label
        Me.Label59 = New System.Windows.Forms.Label
        Me.Label60 = New System.Windows.Forms.Label
        Me.Label61 = New System.Windows.Forms.Label
        Me.txtPRDesignation = New System.Windows.Forms.TextBox
        Me.txtPRName = New System.Windows.Forms.TextBox
        Me.txtConsolidateHash = New System.Windows.Forms.TextBox
        Me.Label46 = New System.Windows.Forms.Label
        Me.txtPreviousReceiptNo = New System.Windows.Forms.TextBox
        Me.Label47 = New System.Windows.Forms.Label
        Me.txtOrgReceiptNo = New System.Windows.Forms.TextBox
        Me.lblConsolidateHash = New System.Windows.Forms.Label
        Me.txtMinistryOther = New System.Windows.Forms.TextBox
        Me.lblPreviousReceiptNo = New System.Windows.Forms.Label
        Me.cboMinistryState = New System.Windows.Forms.ComboBox
        Me.lblOriginalReceiptNo = New System.Windows.Forms.Label
        Me.cboMinistry = New System.Windows.Forms.ComboBox
        Me.txtAIN = New System.Windows.Forms.TextBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.txtEmail = New System.Windows.Forms.TextBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.txtSTD = New System.Windows.Forms.TextBox
        Me.txtPhone = New System.Windows.Forms.TextBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.txtPIN = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.cboState = New System.Windows.Forms.ComboBox
        Me.txtCity = New System.Windows.Forms.TextBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.txtArea = New System.Windows.Forms.TextBox
        Me.txtRoad = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.txtPremise = New System.Windows.Forms.TextBox
        Me.txtFlatNo = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.cboLastDeductorType = New System.Windows.Forms.ComboBox
        Me.cboDeductorType = New System.Windows.Forms.ComboBox
        Me.lblLastDeductorType = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.txtBranch = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.txtDeductorName = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtPAN = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblStatus = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.lblUnmatch = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.lblPartialMAtch = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.lblMatch = New System.Windows.Forms.Label
        Me.grpSaveTransaction = New System.Windows.Forms.GroupBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtSave = New System.Windows.Forms.TextBox
        Me.lblFY = New System.Windows.Forms.Label
        Me.lblOldAssesseeNo = New System.Windows.Forms.Label
        Me.txtChallanTotal = New System.Windows.Forms.TextBox
        Me.lblAssesseeNo = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.sprChallan = New FarPoint.Win.Spread.FpSpread
        Me.ContextMenuChallan = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EPaymentToIncomeTaxPortalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDownloadChallanFilefromDIT = New System.Windows.Forms.ToolStripMenuItem
        Me.PreviewChallanToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DeleteChallanToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PreviewPrintTableToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ExportToExcelToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ChallanReceivingBankMasterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RefreshReceivingBankDropdownListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.VoewBINDetailsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LoadAllQuaterChallanToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.sprChallan_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.btnVerifyChallan = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnImportTextFile = New System.Windows.Forms.Button
        Me.btnDownloadChallan = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.txtTDSTotal = New System.Windows.Forms.TextBox
        Me.txtAmtPaidTotal = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.btnF12 = New System.Windows.Forms.Button
        Me.btnF11 = New System.Windows.Forms.Button
        Me.btnF10 = New System.Windows.Forms.Button
        Me.btnF9 = New System.Windows.Forms.Button
        Me.btnF8 = New System.Windows.Forms.Button
        Me.btnF7 = New System.Windows.Forms.Button
        Me.btnF6 = New System.Windows.Forms.Button
        Me.btnF5 = New System.Windows.Forms.Button
        Me.btnF4 = New System.Windows.Forms.Button
        Me.btnF3 = New System.Windows.Forms.Button
        Me.btnF2 = New System.Windows.Forms.Button
        Me.btnF1 = New System.Windows.Forms.Button
        Me.cboReturnType = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.cboFVUError = New System.Windows.Forms.ComboBox
        Me.Label91 = New System.Windows.Forms.Label
        Me.cboDeducteeCode = New System.Windows.Forms.ComboBox
        Me.Label86 = New System.Windows.Forms.Label
        Me.chkValidatePAN = New System.Windows.Forms.CheckBox
        Me.cboPANFlag = New System.Windows.Forms.ComboBox
        Me.Label74 = New System.Windows.Forms.Label
        Me.cboSection = New System.Windows.Forms.ComboBox
        Me.Label62 = New System.Windows.Forms.Label
        Me.cboChallanID = New System.Windows.Forms.ComboBox
        Me.Label49 = New System.Windows.Forms.Label
        Me.sprTransDetails = New FarPoint.Win.Spread.FpSpread
        Me.ContextMenuTDS = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.PrepareChallanForSelectedRecordToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PrepareChallanForAllRecordToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DeleteTransactionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DeleteAllTransactionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.VerifyPANForSelectedQuarterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ClearChallanStatusForSelectedTransactionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PreviewPrintTableToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExportToExcelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UpdatePANForSelectedTransactionFromDeducteeMasterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UpdatePANForToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UpdatePANVerificationFlagFromDeducteeMasterForWhichFlagIsNToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SetStatusWhetherTDSDepositeDefaultYesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ClearDateOfCollectionIfTCSNotCollectedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ImportForm143TCSTemplateTextTabDelimitedFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.sprTransDetails_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.sprEntry = New FarPoint.Win.Spread.FpSpread
        Me.ContextMenuStripEntry = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AddNewDeducteeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.sprEntry_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.Label4 = New System.Windows.Forms.Label
        Me.cboBranch = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblDeductorName = New System.Windows.Forms.Label
        Me.lbllUpdationMode = New System.Windows.Forms.Label
        Me.cboUpdationMode = New System.Windows.Forms.ComboBox
        Me.txtPreviousAckNo = New System.Windows.Forms.TextBox
        Me.lblPreviousPeriodAck = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.timerChallan = New System.Windows.Forms.Timer(Me.components)
        Me.timFVUZip = New System.Windows.Forms.Timer(Me.components)
        Me.DownloadSaveForm143TCSTemplateFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Panel1.SuspendLayout()
        Me.grpAddToMaster.SuspendLayout()
        CType(Me.sprMissingDeductee, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprMissingDeductee_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprImport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprImport_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFVUError, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlFVUError.SuspendLayout()
        CType(Me.sprErrorFile, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuFVUEr.SuspendLayout()
        CType(Me.sprErrorFile_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHelp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpCustomize.SuspendLayout()
        CType(Me.sprCustomize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprCustomize_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picViewReturn, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.Panel1.Controls.Add(Me.grpAddToMaster)
        Me.Panel1.Controls.Add(Me.ChkMaxMin)
        Me.Panel1.Controls.Add(Me.picFVUError)
        Me.Panel1.Controls.Add(Me.pnlFVUError)
        Me.Panel1.Controls.Add(Me.picHelp)
        Me.Panel1.Controls.Add(Me.cbobrowser)
        Me.Panel1.Controls.Add(Me.grpCustomize)
        Me.Panel1.Controls.Add(Me.chkDeducteeListWithHiddenDeductee)
        Me.Panel1.Controls.Add(Me.picViewReturn)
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
        Me.Panel1.Controls.Add(Me.cboUpdationMode)
        Me.Panel1.Controls.Add(Me.txtPreviousAckNo)
        Me.Panel1.Controls.Add(Me.lblPreviousPeriodAck)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1924, 966)
        Me.Panel1.TabIndex = 0
        '
        'grpAddToMaster
        '
        Me.grpAddToMaster.Controls.Add(Me.btnCancelAddToMaster)
        Me.grpAddToMaster.Controls.Add(Me.btnAddToMaster)
        Me.grpAddToMaster.Controls.Add(Me.sprMissingDeductee)
        Me.grpAddToMaster.Controls.Add(Me.sprImport)
        Me.grpAddToMaster.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpAddToMaster.ForeColor = System.Drawing.Color.Maroon
        Me.grpAddToMaster.Location = New System.Drawing.Point(28, 1089)
        Me.grpAddToMaster.Margin = New System.Windows.Forms.Padding(4)
        Me.grpAddToMaster.Name = "grpAddToMaster"
        Me.grpAddToMaster.Padding = New System.Windows.Forms.Padding(4)
        Me.grpAddToMaster.Size = New System.Drawing.Size(548, 212)
        Me.grpAddToMaster.TabIndex = 110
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
        Me.sprMissingDeductee.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprMissingDeductee_Sheet1})
        Me.sprMissingDeductee.Size = New System.Drawing.Size(992, 414)
        Me.sprMissingDeductee.TabIndex = 1
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprMissingDeductee.TextTipAppearance = TipAppearance1
        Me.sprMissingDeductee.VisualStyles = FarPoint.Win.VisualStyles.[On]
        '
        'sprMissingDeductee_Sheet1
        '
        Me.sprMissingDeductee_Sheet1.Reset()
        Me.sprMissingDeductee_Sheet1.SheetName = "Sheet1"
        Me.sprMissingDeductee_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprMissingDeductee_Sheet1.ColumnCount = 5
        Me.sprMissingDeductee_Sheet1.RowCount = 2
        Me.sprMissingDeductee_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Mark"
        Me.sprMissingDeductee_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Branch"
        Me.sprMissingDeductee_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Deductee Name"
        Me.sprMissingDeductee_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "PAN"
        Me.sprMissingDeductee_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Status"
        Me.sprMissingDeductee_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprMissingDeductee_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprMissingDeductee_Sheet1.Columns.Get(0).CellType = CheckBoxCellType1
        Me.sprMissingDeductee_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMissingDeductee_Sheet1.Columns.Get(0).Label = "Mark"
        Me.sprMissingDeductee_Sheet1.Columns.Get(1).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprMissingDeductee_Sheet1.Columns.Get(1).Label = "Branch"
        Me.sprMissingDeductee_Sheet1.Columns.Get(1).Locked = True
        Me.sprMissingDeductee_Sheet1.Columns.Get(1).Width = 115.0!
        Me.sprMissingDeductee_Sheet1.Columns.Get(2).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprMissingDeductee_Sheet1.Columns.Get(2).Label = "Deductee Name"
        Me.sprMissingDeductee_Sheet1.Columns.Get(2).Locked = True
        Me.sprMissingDeductee_Sheet1.Columns.Get(2).Width = 298.0!
        Me.sprMissingDeductee_Sheet1.Columns.Get(3).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprMissingDeductee_Sheet1.Columns.Get(3).Label = "PAN"
        Me.sprMissingDeductee_Sheet1.Columns.Get(3).Locked = True
        Me.sprMissingDeductee_Sheet1.Columns.Get(3).Width = 109.0!
        Me.sprMissingDeductee_Sheet1.Columns.Get(4).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprMissingDeductee_Sheet1.Columns.Get(4).Label = "Status"
        Me.sprMissingDeductee_Sheet1.Columns.Get(4).Locked = True
        Me.sprMissingDeductee_Sheet1.Columns.Get(4).Width = 107.0!
        Me.sprMissingDeductee_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprMissingDeductee_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprMissingDeductee_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprMissingDeductee_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprMissingDeductee_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprMissingDeductee_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprMissingDeductee_Sheet1.VisualStyles = FarPoint.Win.VisualStyles.[On]
        Me.sprMissingDeductee_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'sprImport
        '
        Me.sprImport.About = "3.0.2004.2005"
        Me.sprImport.AccessibleDescription = "sprImport, Sheet1, Row 0, Column 0, "
        Me.sprImport.BackColor = System.Drawing.Color.Transparent
        Me.sprImport.Location = New System.Drawing.Point(21, 41)
        Me.sprImport.Margin = New System.Windows.Forms.Padding(4)
        Me.sprImport.Name = "sprImport"
        Me.sprImport.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprImport.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprImport_Sheet1})
        Me.sprImport.Size = New System.Drawing.Size(27, 24)
        Me.sprImport.TabIndex = 0
        TipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprImport.TextTipAppearance = TipAppearance2
        Me.sprImport.Visible = False
        Me.sprImport.VisualStyles = FarPoint.Win.VisualStyles.[On]
        '
        'sprImport_Sheet1
        '
        Me.sprImport_Sheet1.Reset()
        Me.sprImport_Sheet1.SheetName = "Sheet1"
        Me.sprImport_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprImport_Sheet1.ColumnCount = 20
        Me.sprImport_Sheet1.RowCount = 2
        MaskCellType5.Mask = "##/##/####"
        Me.sprImport_Sheet1.Columns.Get(5).CellType = MaskCellType5
        MaskCellType6.Mask = "##/##/####"
        Me.sprImport_Sheet1.Columns.Get(6).CellType = MaskCellType6
        Me.sprImport_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprImport_Sheet1.VisualStyles = FarPoint.Win.VisualStyles.[On]
        Me.sprImport_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'ChkMaxMin
        '
        Me.ChkMaxMin.AutoSize = True
        Me.ChkMaxMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkMaxMin.ForeColor = System.Drawing.Color.Red
        Me.ChkMaxMin.Location = New System.Drawing.Point(1305, 67)
        Me.ChkMaxMin.Name = "ChkMaxMin"
        Me.ChkMaxMin.Size = New System.Drawing.Size(88, 21)
        Me.ChkMaxMin.TabIndex = 93
        Me.ChkMaxMin.Text = "Max/MIn"
        Me.ToolTip1.SetToolTip(Me.ChkMaxMin, "Tick to Maximize entry sheet")
        Me.ChkMaxMin.UseVisualStyleBackColor = True
        '
        'picFVUError
        '
        Me.picFVUError.Image = My.Resources.Resources.error_icon
        Me.picFVUError.Location = New System.Drawing.Point(1401, 7)
        Me.picFVUError.Name = "picFVUError"
        Me.picFVUError.Size = New System.Drawing.Size(30, 27)
        Me.picFVUError.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picFVUError.TabIndex = 0
        Me.picFVUError.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picFVUError, "Click here to Check FVU Error")
        '
        'pnlFVUError
        '
        Me.pnlFVUError.AutoScroll = True
        Me.pnlFVUError.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlFVUError.Controls.Add(Me.btnexit)
        Me.pnlFVUError.Controls.Add(Me.btnValidate)
        Me.pnlFVUError.Controls.Add(Me.Label90)
        Me.pnlFVUError.Controls.Add(Me.sprErrorFile)
        Me.pnlFVUError.Location = New System.Drawing.Point(1375, 215)
        Me.pnlFVUError.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.pnlFVUError.Name = "pnlFVUError"
        Me.pnlFVUError.Size = New System.Drawing.Size(143, 152)
        Me.pnlFVUError.TabIndex = 91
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
        Me.sprErrorFile.ClipboardOptions = FarPoint.Win.Spread.ClipboardOptions.None
        Me.sprErrorFile.ContextMenuStrip = Me.ContextMenuFVUEr
        Me.sprErrorFile.EditModeReplace = True
        Me.sprErrorFile.Location = New System.Drawing.Point(4, 17)
        Me.sprErrorFile.Margin = New System.Windows.Forms.Padding(4)
        Me.sprErrorFile.Name = "sprErrorFile"
        Me.sprErrorFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprErrorFile.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprErrorFile_Sheet1})
        Me.sprErrorFile.Size = New System.Drawing.Size(1103, 713)
        Me.sprErrorFile.TabIndex = 0
        TipAppearance3.BackColor = System.Drawing.SystemColors.Info
        TipAppearance3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance3.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprErrorFile.TextTipAppearance = TipAppearance3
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
        TextCellType7.MaxLength = 500
        TextCellType7.Multiline = True
        TextCellType7.WordWrap = True
        Me.sprErrorFile_Sheet1.Columns.Get(0).CellType = TextCellType7
        Me.sprErrorFile_Sheet1.Columns.Get(0).Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprErrorFile_Sheet1.Columns.Get(0).Label = "Line No"
        Me.sprErrorFile_Sheet1.Columns.Get(0).Width = 104.0!
        Me.sprErrorFile_Sheet1.Columns.Get(1).AllowAutoFilter = True
        TextCellType8.MaxLength = 500
        TextCellType8.Multiline = True
        TextCellType8.WordWrap = True
        Me.sprErrorFile_Sheet1.Columns.Get(1).CellType = TextCellType8
        Me.sprErrorFile_Sheet1.Columns.Get(1).Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprErrorFile_Sheet1.Columns.Get(1).Label = "Record Type" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.sprErrorFile_Sheet1.Columns.Get(1).Width = 151.0!
        Me.sprErrorFile_Sheet1.Columns.Get(2).AllowAutoFilter = True
        TextCellType9.MaxLength = 500
        TextCellType9.Multiline = True
        TextCellType9.WordWrap = True
        Me.sprErrorFile_Sheet1.Columns.Get(2).CellType = TextCellType9
        Me.sprErrorFile_Sheet1.Columns.Get(2).Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprErrorFile_Sheet1.Columns.Get(2).Label = "Statement Type"
        Me.sprErrorFile_Sheet1.Columns.Get(2).Width = 151.0!
        Me.sprErrorFile_Sheet1.Columns.Get(3).AllowAutoFilter = True
        TextCellType10.MaxLength = 500
        TextCellType10.Multiline = True
        TextCellType10.WordWrap = True
        Me.sprErrorFile_Sheet1.Columns.Get(3).CellType = TextCellType10
        Me.sprErrorFile_Sheet1.Columns.Get(3).Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprErrorFile_Sheet1.Columns.Get(3).Label = "Field Name"
        Me.sprErrorFile_Sheet1.Columns.Get(3).Width = 151.0!
        Me.sprErrorFile_Sheet1.Columns.Get(4).AllowAutoFilter = True
        TextCellType11.MaxLength = 500
        TextCellType11.Multiline = True
        TextCellType11.WordWrap = True
        Me.sprErrorFile_Sheet1.Columns.Get(4).CellType = TextCellType11
        Me.sprErrorFile_Sheet1.Columns.Get(4).Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprErrorFile_Sheet1.Columns.Get(4).Label = "Challan Details Record Number"
        Me.sprErrorFile_Sheet1.Columns.Get(4).Width = 151.0!
        Me.sprErrorFile_Sheet1.Columns.Get(5).AllowAutoFilter = True
        TextCellType12.MaxLength = 500
        TextCellType12.Multiline = True
        TextCellType12.WordWrap = True
        Me.sprErrorFile_Sheet1.Columns.Get(5).CellType = TextCellType12
        Me.sprErrorFile_Sheet1.Columns.Get(5).Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprErrorFile_Sheet1.Columns.Get(5).Label = "Deductee/ Salary Detail No."
        Me.sprErrorFile_Sheet1.Columns.Get(5).Width = 151.0!
        TextCellType13.MaxLength = 500
        TextCellType13.Multiline = True
        TextCellType13.WordWrap = True
        Me.sprErrorFile_Sheet1.Columns.Get(6).CellType = TextCellType13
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
        'picHelp
        '
        Me.picHelp.BackgroundImage = CType(resources.GetObject("picHelp.BackgroundImage"), System.Drawing.Image)
        Me.picHelp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picHelp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picHelp.Image = My.Resources.Resources.Help1
        Me.picHelp.Location = New System.Drawing.Point(1361, 5)
        Me.picHelp.Margin = New System.Windows.Forms.Padding(4)
        Me.picHelp.Name = "picHelp"
        Me.picHelp.Size = New System.Drawing.Size(33, 30)
        Me.picHelp.TabIndex = 88
        Me.picHelp.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picHelp, "Function key descriptions.")
        '
        'cbobrowser
        '
        Me.cbobrowser.DropDownWidth = 120
        Me.cbobrowser.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbobrowser.FormattingEnabled = True
        Me.cbobrowser.Items.AddRange(New Object() {"IncomeTaxPortal", "NSDL"})
        Me.cbobrowser.Location = New System.Drawing.Point(321, 726)
        Me.cbobrowser.Name = "cbobrowser"
        Me.cbobrowser.Size = New System.Drawing.Size(89, 28)
        Me.cbobrowser.TabIndex = 87
        Me.ToolTip1.SetToolTip(Me.cbobrowser, "Select to Download file from")
        '
        'grpCustomize
        '
        Me.grpCustomize.Controls.Add(Me.btnCancel)
        Me.grpCustomize.Controls.Add(Me.btnOk)
        Me.grpCustomize.Controls.Add(Me.sprCustomize)
        Me.grpCustomize.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpCustomize.Location = New System.Drawing.Point(1393, 120)
        Me.grpCustomize.Margin = New System.Windows.Forms.Padding(4)
        Me.grpCustomize.Name = "grpCustomize"
        Me.grpCustomize.Padding = New System.Windows.Forms.Padding(4)
        Me.grpCustomize.Size = New System.Drawing.Size(87, 53)
        Me.grpCustomize.TabIndex = 59
        Me.grpCustomize.TabStop = False
        Me.grpCustomize.Text = "Customize Section List"
        Me.grpCustomize.Visible = False
        '
        'btnCancel
        '
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(517, 590)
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
        Me.btnOk.Location = New System.Drawing.Point(420, 590)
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
        Me.sprCustomize.AccessibleDescription = "sprCustomize, Sheet1, Row 0, Column 0, False"
        Me.sprCustomize.BackColor = System.Drawing.Color.Transparent
        Me.sprCustomize.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprCustomize.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprCustomize.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprCustomize.Location = New System.Drawing.Point(8, 28)
        Me.sprCustomize.Margin = New System.Windows.Forms.Padding(4)
        Me.sprCustomize.Name = "sprCustomize"
        Me.sprCustomize.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprCustomize.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprCustomize_Sheet1})
        Me.sprCustomize.Size = New System.Drawing.Size(1211, 546)
        Me.sprCustomize.TabIndex = 0
        TipAppearance4.BackColor = System.Drawing.SystemColors.Info
        TipAppearance4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance4.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprCustomize.TextTipAppearance = TipAppearance4
        Me.sprCustomize.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprCustomize.VisualStyles = FarPoint.Win.VisualStyles.[On]
        '
        'sprCustomize_Sheet1
        '
        Me.sprCustomize_Sheet1.Reset()
        Me.sprCustomize_Sheet1.SheetName = "Sheet1"
        Me.sprCustomize_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprCustomize_Sheet1.ColumnCount = 4
        Me.sprCustomize_Sheet1.RowCount = 25
        Me.sprCustomize_Sheet1.Cells.Get(0, 0).Value = False
        Me.sprCustomize_Sheet1.Cells.Get(0, 1).Value = "394(1) [1]"
        Me.sprCustomize_Sheet1.Cells.Get(0, 2).Value = "Sale of alcoholic liquor for human consumption."
        Me.sprCustomize_Sheet1.Cells.Get(0, 3).Value = 1068
        Me.sprCustomize_Sheet1.Cells.Get(1, 1).Value = "394(1) [2]"
        Me.sprCustomize_Sheet1.Cells.Get(1, 2).Value = "Sale of tendu leaves"
        Me.sprCustomize_Sheet1.Cells.Get(1, 3).Value = 1069
        Me.sprCustomize_Sheet1.Cells.Get(2, 1).Value = "394(1) [3]"
        Me.sprCustomize_Sheet1.Cells.Get(2, 2).Value = "Sale of timber obtained under a forest lease"
        Me.sprCustomize_Sheet1.Cells.Get(2, 3).Value = 1070
        Me.sprCustomize_Sheet1.Cells.Get(3, 1).Value = "394(1) [3]"
        Me.sprCustomize_Sheet1.Cells.Get(3, 2).Value = "Sale of timber obtained by any mode other than a forest lease"
        Me.sprCustomize_Sheet1.Cells.Get(3, 3).Value = 1071
        Me.sprCustomize_Sheet1.Cells.Get(4, 1).Value = "394(1) [3]"
        Me.sprCustomize_Sheet1.Cells.Get(4, 2).Value = "Sale of any other forest produce (not being timber or tendu leaves) obtained under" & Global.Microsoft.VisualBasic.ChrW(10) & "a forest lease."
        Me.sprCustomize_Sheet1.Cells.Get(4, 3).Value = 1072
        Me.sprCustomize_Sheet1.Cells.Get(5, 1).Value = "394(1) [4]"
        Me.sprCustomize_Sheet1.Cells.Get(5, 2).Value = "Sale of scrap."
        Me.sprCustomize_Sheet1.Cells.Get(5, 3).Value = 1073
        Me.sprCustomize_Sheet1.Cells.Get(6, 1).Value = "394(1) [5]"
        Me.sprCustomize_Sheet1.Cells.Get(6, 2).Value = "Sale of minerals, being coal or lignite or iron ore."
        Me.sprCustomize_Sheet1.Cells.Get(6, 3).Value = 1074
        Me.sprCustomize_Sheet1.Cells.Get(7, 1).Value = "394(1) [6.D(a)]"
        Me.sprCustomize_Sheet1.Cells.Get(7, 2).Value = "Sale consideration exceeding threshold limit in case of sale of motor vehicle"
        Me.sprCustomize_Sheet1.Cells.Get(7, 3).Value = 1075
        Me.sprCustomize_Sheet1.Cells.Get(8, 1).Value = "394(1) [6.D(b)]"
        Me.sprCustomize_Sheet1.Cells.Get(8, 2).Value = "Sale consideration exceeding threshold limit in case of sale of wrist watch"
        Me.sprCustomize_Sheet1.Cells.Get(8, 3).Value = 1076
        Me.sprCustomize_Sheet1.Cells.Get(9, 1).Value = "394(1) [6.D(b)]"
        Me.sprCustomize_Sheet1.Cells.Get(9, 2).Value = "Sale consideration exceeding threshold limit in case of sale of art piece such as" & Global.Microsoft.VisualBasic.ChrW(10) & "antiques, painting, sculpture"
        Me.sprCustomize_Sheet1.Cells.Get(9, 3).Value = 1077
        Me.sprCustomize_Sheet1.Cells.Get(10, 1).Value = "394(1) [6.D(b)]"
        Me.sprCustomize_Sheet1.Cells.Get(10, 2).Value = "Sale consideration exceeding threshold limit in case of sale of collectibles such" & Global.Microsoft.VisualBasic.ChrW(10) & "as coin, stamp"
        Me.sprCustomize_Sheet1.Cells.Get(10, 3).Value = 1078
        Me.sprCustomize_Sheet1.Cells.Get(11, 1).Value = "394(1) [6.D(b)]"
        Me.sprCustomize_Sheet1.Cells.Get(11, 2).Value = "Sale consideration exceeding threshold limit in case of sale of yacht, rowing boat," & Global.Microsoft.VisualBasic.ChrW(10) & "canoe, helicopter"
        Me.sprCustomize_Sheet1.Cells.Get(11, 3).Value = 1079
        Me.sprCustomize_Sheet1.Cells.Get(12, 1).Value = "394(1) [6.D(b)]"
        Me.sprCustomize_Sheet1.Cells.Get(12, 2).Value = "Sale consideration exceeding threshold limit in case of sale of pair of sunglasses"
        Me.sprCustomize_Sheet1.Cells.Get(12, 3).Value = 1080
        Me.sprCustomize_Sheet1.Cells.Get(13, 1).Value = "394(1) [6.D(b)]"
        Me.sprCustomize_Sheet1.Cells.Get(13, 2).Value = "Sale consideration exceeding threshold limit in case of sale of bag such as" & Global.Microsoft.VisualBasic.ChrW(10) & "handbag, purse"
        Me.sprCustomize_Sheet1.Cells.Get(13, 3).Value = 1081
        Me.sprCustomize_Sheet1.Cells.Get(14, 1).Value = "394(1) [6.D(b)]"
        Me.sprCustomize_Sheet1.Cells.Get(14, 2).Value = "Sale consideration exceeding threshold limit in case of sale of pair of shoes"
        Me.sprCustomize_Sheet1.Cells.Get(14, 3).Value = 1082
        Me.sprCustomize_Sheet1.Cells.Get(15, 1).Value = "394(1) [6.D(b)]"
        Me.sprCustomize_Sheet1.Cells.Get(15, 2).Value = "Sale consideration exceeding threshold limit in case of sale of sportswear and" & Global.Microsoft.VisualBasic.ChrW(10) & "equipment such as golf kit, ski-wear"
        Me.sprCustomize_Sheet1.Cells.Get(15, 3).Value = 1083
        Me.sprCustomize_Sheet1.Cells.Get(16, 1).Value = "394(1) [6.D(b)]"
        Me.sprCustomize_Sheet1.Cells.Get(16, 2).Value = "Sale consideration exceeding threshold limit in case of sale of home theatre " & Global.Microsoft.VisualBasic.ChrW(10) & "system"
        Me.sprCustomize_Sheet1.Cells.Get(16, 3).Value = 1084
        Me.sprCustomize_Sheet1.Cells.Get(17, 1).Value = "394(1) [6.D(b)]"
        Me.sprCustomize_Sheet1.Cells.Get(17, 2).Value = "Sale consideration exceeding threshold limit in case of sale of horse for horse" & Global.Microsoft.VisualBasic.ChrW(10) & "racing in race clubs and horse for polo"
        Me.sprCustomize_Sheet1.Cells.Get(17, 3).Value = 1085
        Me.sprCustomize_Sheet1.Cells.Get(18, 1).Value = "394(1) [7.D(a)]"
        Me.sprCustomize_Sheet1.Cells.Get(18, 2).Value = "Remittance under the Liberalised Remittance Scheme of an amount or aggregate of the amounts exceeding threshold limit for purposes of education or medical" & Global.Microsoft.VisualBasic.ChrW(10) & "treatment"
        Me.sprCustomize_Sheet1.Cells.Get(18, 3).Value = 1086
        Me.sprCustomize_Sheet1.Cells.Get(19, 1).Value = "394(1) [7.D(b)]"
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()

    End Sub

End Class
