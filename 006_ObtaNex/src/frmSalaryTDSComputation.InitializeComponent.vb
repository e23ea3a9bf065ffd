' Layout of the salary (24Q) return, taken from 001's Form 138 of the same return: 006's form
' declares its controls but came without the code that makes and places them.
Partial Class frmSalaryTDSComputation
    Inherits System.Windows.Forms.Form

    ''' <summary>The field separator of the return text file.</summary>
    Private Const Separator As String = "^"

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        components = New ComponentModel.Container()
        Dim TextTipAppearance10 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim CheckBoxCellType2 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim TextTipAppearance11 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim MaskCellType1 As FarPoint.Win.Spread.CellType.MaskCellType = New FarPoint.Win.Spread.CellType.MaskCellType()
        Dim MaskCellType2 As FarPoint.Win.Spread.CellType.MaskCellType = New FarPoint.Win.Spread.CellType.MaskCellType()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.picFVUError = New System.Windows.Forms.PictureBox()
        Me.grpDeductorInfo = New System.Windows.Forms.GroupBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.btnFillFromAssesseeIndex = New System.Windows.Forms.Button()
        Me.txtPRPAN = New System.Windows.Forms.TextBox()
        Me.Label62 = New System.Windows.Forms.Label()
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
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.txtMinistryOther = New System.Windows.Forms.TextBox()
        Me.cboMinistryState = New System.Windows.Forms.ComboBox()
        Me.cboMinistry = New System.Windows.Forms.ComboBox()
        Me.txtAIN = New System.Windows.Forms.TextBox()
        Me.txtConsolidateHash = New System.Windows.Forms.TextBox()
        Me.txtPreviousReceiptNo = New System.Windows.Forms.TextBox()
        Me.txtOrgReceiptNo = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.lblConsolidateHash = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.lblPreviousReceiptNo = New System.Windows.Forms.Label()
        Me.lblOriginalReceiptNo = New System.Windows.Forms.Label()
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
        Me.txtTANRegNo = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtPAN = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlFVUError = New System.Windows.Forms.Panel()
        Me.btnexit = New System.Windows.Forms.Button()
        Me.btnValidate = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.sprErrorFile = New FarPoint.Win.Spread.FpSpread()
        Me.ContextMenuFVUEr = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Deleterow = New System.Windows.Forms.ToolStripMenuItem()
        Me.sprErrorFile_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.cbobrowser = New System.Windows.Forms.ComboBox()
        Me.picHelp = New System.Windows.Forms.PictureBox()
        Me.chkDeducteeListWithHiddenDeductee = New System.Windows.Forms.CheckBox()
        Me.picViewReturn = New System.Windows.Forms.PictureBox()
        Me.picDSCUtility = New System.Windows.Forms.PictureBox()
        Me.picUploadReturn = New System.Windows.Forms.PictureBox()
        Me.btnReports = New System.Windows.Forms.Button()
        Me.btnViewData = New System.Windows.Forms.Button()
        Me.mskPeriodTo = New System.Windows.Forms.MaskedTextBox()
        Me.mskPeriodFrom = New System.Windows.Forms.MaskedTextBox()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.picMaster = New System.Windows.Forms.PictureBox()
        Me.grpAddDeductee = New System.Windows.Forms.GroupBox()
        Me.mskLeavingDate = New System.Windows.Forms.MaskedTextBox()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.mskDOJ = New System.Windows.Forms.MaskedTextBox()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.txtDesignation = New System.Windows.Forms.TextBox()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.mskDOB = New System.Windows.Forms.MaskedTextBox()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.cboSex = New System.Windows.Forms.ComboBox()
        Me.Label75 = New System.Windows.Forms.Label()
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
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.cboFVUError = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.btnSalaryAnnexure = New System.Windows.Forms.Button()
        Me.chkValidatePAN = New System.Windows.Forms.CheckBox()
        Me.cboPANFlag = New System.Windows.Forms.ComboBox()
        Me.Label74 = New System.Windows.Forms.Label()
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
        Me.UpdatePANAndStatusFromNameFromDeducteeMasterForSelectedTransactionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UpdatePANAndStatusFromNameFromDeducteeMasterForAllTransactionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UpdatePANVerificationFlagFromDeducteeMasterForWhichFlagIsNToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.sprTransDetails_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.sprEntry = New FarPoint.Win.Spread.FpSpread()
        Me.ContextMenuStripEntry = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AddNewEmployeeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.sprEntry_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.lblUnmatch = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.lblPartialMAtch = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblMatch = New System.Windows.Forms.Label()
        Me.txtChallanTotal = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtTDSTotal = New System.Windows.Forms.TextBox()
        Me.txtAmtPaidTotal = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btnVerifyChallan = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnDownloadChallan = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.sprChallan = New FarPoint.Win.Spread.FpSpread()
        Me.ContextMenuChallan = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EPaymentToIncomeTaxPortalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDownloadChallanFilefromDIT = New System.Windows.Forms.ToolStripMenuItem()
        Me.PreviewChallanToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteChallanToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PreviewPrintTableToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportToExcelToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReceivingBankMasterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RefreshReceivingBankDropdownToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewBINDetailsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.sprChallan_Sheet1 = New FarPoint.Win.Spread.SheetView()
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
        Me.btnImportTextFile = New System.Windows.Forms.Button()
        Me.grpSaveTransaction = New System.Windows.Forms.GroupBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtSave = New System.Windows.Forms.TextBox()
        Me.lblOldAssesseeNo = New System.Windows.Forms.Label()
        Me.lblAssesseeNo = New System.Windows.Forms.Label()
        Me.txtPreviousAckNo = New System.Windows.Forms.TextBox()
        Me.lblPreviousPeriodAck = New System.Windows.Forms.Label()
        Me.cboReturnType = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cboBranch = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboQuarter = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblFY = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblDeductorName = New System.Windows.Forms.Label()
        Me.cboUpdationMode = New System.Windows.Forms.ComboBox()
        Me.lbllUpdationMode = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.timerChallan = New System.Windows.Forms.Timer(Me.components)
        Me.timFVUZip = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1.SuspendLayout()
        CType(Me.picFVUError, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpDeductorInfo.SuspendLayout()
        Me.pnlFVUError.SuspendLayout()
        CType(Me.sprErrorFile, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuFVUEr.SuspendLayout()
        CType(Me.sprErrorFile_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHelp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picViewReturn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDSCUtility, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picUploadReturn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpAddDeductee.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.sprTransDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuTDS.SuspendLayout()
        CType(Me.sprTransDetails_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.sprEntry, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStripEntry.SuspendLayout()
        CType(Me.sprEntry_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        CType(Me.sprChallan, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuChallan.SuspendLayout()
        CType(Me.sprChallan_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpSaveTransaction.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.picFVUError)
        Me.Panel1.Controls.Add(Me.grpDeductorInfo)
        Me.Panel1.Controls.Add(Me.pnlFVUError)
        Me.Panel1.Controls.Add(Me.cbobrowser)
        Me.Panel1.Controls.Add(Me.picHelp)
        Me.Panel1.Controls.Add(Me.chkDeducteeListWithHiddenDeductee)
        Me.Panel1.Controls.Add(Me.picViewReturn)
        Me.Panel1.Controls.Add(Me.picDSCUtility)
        Me.Panel1.Controls.Add(Me.picUploadReturn)
        Me.Panel1.Controls.Add(Me.btnReports)
        Me.Panel1.Controls.Add(Me.btnViewData)
        Me.Panel1.Controls.Add(Me.mskPeriodTo)
        Me.Panel1.Controls.Add(Me.mskPeriodFrom)
        Me.Panel1.Controls.Add(Me.Label90)
        Me.Panel1.Controls.Add(Me.Label91)
        Me.Panel1.Controls.Add(Me.picMaster)
        Me.Panel1.Controls.Add(Me.grpAddDeductee)
        Me.Panel1.Controls.Add(Me.lblStatus)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.Label23)
        Me.Panel1.Controls.Add(Me.Label20)
        Me.Panel1.Controls.Add(Me.lblUnmatch)
        Me.Panel1.Controls.Add(Me.Label18)
        Me.Panel1.Controls.Add(Me.Label22)
        Me.Panel1.Controls.Add(Me.Label21)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.lblPartialMAtch)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.lblMatch)
        Me.Panel1.Controls.Add(Me.txtChallanTotal)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.txtTDSTotal)
        Me.Panel1.Controls.Add(Me.txtAmtPaidTotal)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.btnVerifyChallan)
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Controls.Add(Me.btnDownloadChallan)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Controls.Add(Me.Panel4)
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
        Me.Panel1.Controls.Add(Me.btnImportTextFile)
        Me.Panel1.Controls.Add(Me.grpSaveTransaction)
        Me.Panel1.Controls.Add(Me.lblOldAssesseeNo)
        Me.Panel1.Controls.Add(Me.lblAssesseeNo)
        Me.Panel1.Controls.Add(Me.txtPreviousAckNo)
        Me.Panel1.Controls.Add(Me.lblPreviousPeriodAck)
        Me.Panel1.Controls.Add(Me.cboReturnType)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.cboBranch)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.cboQuarter)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.lblFY)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.lblDeductorName)
        Me.Panel1.Controls.Add(Me.cboUpdationMode)
        Me.Panel1.Controls.Add(Me.lbllUpdationMode)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1888, 1055)
        Me.Panel1.TabIndex = 0
        '
        '
        '
        '
        '
        '
        '
        '
        TextTipAppearance10.BackColor = System.Drawing.SystemColors.Info
        TextTipAppearance10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TextTipAppearance10.ForeColor = System.Drawing.SystemColors.InfoText
        '
        '
        '
        '
        TextTipAppearance11.BackColor = System.Drawing.SystemColors.Info
        TextTipAppearance11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TextTipAppearance11.ForeColor = System.Drawing.SystemColors.InfoText
        '
        '
        MaskCellType1.Mask = "##/##/####"
        MaskCellType2.Mask = "##/##/####"
        '
        'picFVUError
        '
        Me.picFVUError.Image = My.Resources.Resources.error_icon
        Me.picFVUError.Location = New System.Drawing.Point(1385, 5)
        Me.picFVUError.Name = "picFVUError"
        Me.picFVUError.Size = New System.Drawing.Size(35, 30)
        Me.picFVUError.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picFVUError.TabIndex = 0
        Me.picFVUError.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picFVUError, "Click here to Check FVU Error")
        '
        'grpDeductorInfo
        '
        Me.grpDeductorInfo.Controls.Add(Me.Label32)
        Me.grpDeductorInfo.Controls.Add(Me.btnFillFromAssesseeIndex)
        Me.grpDeductorInfo.Controls.Add(Me.txtPRPAN)
        Me.grpDeductorInfo.Controls.Add(Me.Label62)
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
        Me.grpDeductorInfo.Controls.Add(Me.Label46)
        Me.grpDeductorInfo.Controls.Add(Me.Label47)
        Me.grpDeductorInfo.Controls.Add(Me.txtMinistryOther)
        Me.grpDeductorInfo.Controls.Add(Me.cboMinistryState)
        Me.grpDeductorInfo.Controls.Add(Me.cboMinistry)
        Me.grpDeductorInfo.Controls.Add(Me.txtAIN)
        Me.grpDeductorInfo.Controls.Add(Me.txtConsolidateHash)
        Me.grpDeductorInfo.Controls.Add(Me.txtPreviousReceiptNo)
        Me.grpDeductorInfo.Controls.Add(Me.txtOrgReceiptNo)
        Me.grpDeductorInfo.Controls.Add(Me.Label39)
        Me.grpDeductorInfo.Controls.Add(Me.lblConsolidateHash)
        Me.grpDeductorInfo.Controls.Add(Me.Label38)
        Me.grpDeductorInfo.Controls.Add(Me.lblPreviousReceiptNo)
        Me.grpDeductorInfo.Controls.Add(Me.lblOriginalReceiptNo)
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
        Me.grpDeductorInfo.Controls.Add(Me.txtTANRegNo)
        Me.grpDeductorInfo.Controls.Add(Me.Label15)
        Me.grpDeductorInfo.Controls.Add(Me.txtPAN)
        Me.grpDeductorInfo.Controls.Add(Me.Label1)
        Me.grpDeductorInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpDeductorInfo.ForeColor = System.Drawing.Color.Maroon
        Me.grpDeductorInfo.Location = New System.Drawing.Point(1399, 346)
        Me.grpDeductorInfo.Margin = New System.Windows.Forms.Padding(4)
        Me.grpDeductorInfo.Name = "grpDeductorInfo"
        Me.grpDeductorInfo.Padding = New System.Windows.Forms.Padding(4)
        Me.grpDeductorInfo.Size = New System.Drawing.Size(999, 783)
        Me.grpDeductorInfo.TabIndex = 93
        Me.grpDeductorInfo.TabStop = False
        Me.grpDeductorInfo.Text = "Employer && Person Responsible for TDS Details"
        Me.grpDeductorInfo.Visible = False
        '
        '
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(657, 546)
        Me.Label32.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(124, 20)
        Me.Label32.TabIndex = 107
        Me.Label32.Text = "Country/Region"
        '
        'btnFillFromAssesseeIndex
        '
        Me.btnFillFromAssesseeIndex.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFillFromAssesseeIndex.Location = New System.Drawing.Point(73, 106)
        Me.btnFillFromAssesseeIndex.Margin = New System.Windows.Forms.Padding(4)
        Me.btnFillFromAssesseeIndex.Name = "btnFillFromAssesseeIndex"
        Me.btnFillFromAssesseeIndex.Size = New System.Drawing.Size(220, 30)
        Me.btnFillFromAssesseeIndex.TabIndex = 106
        Me.btnFillFromAssesseeIndex.Text = "Fill From Assessee Index"
        Me.btnFillFromAssesseeIndex.UseVisualStyleBackColor = True
        '
        'txtPRPAN
        '
        Me.txtPRPAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRPAN.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPRPAN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPRPAN.Location = New System.Drawing.Point(923, 511)
        Me.txtPRPAN.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRPAN.MaxLength = 75
        Me.txtPRPAN.Name = "txtPRPAN"
        Me.txtPRPAN.Size = New System.Drawing.Size(341, 24)
        Me.txtPRPAN.TabIndex = 105
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.BackColor = System.Drawing.Color.Transparent
        Me.Label62.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.Location = New System.Drawing.Point(657, 513)
        Me.Label62.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(217, 20)
        Me.Label62.TabIndex = 104
        Me.Label62.Text = "PAN of Person Responsible"
        '
        'btnCancelDeductor
        '
        Me.btnCancelDeductor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancelDeductor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelDeductor.ForeColor = System.Drawing.Color.Black
        Me.btnCancelDeductor.Location = New System.Drawing.Point(775, 646)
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
        Me.btnOkDeductor.Location = New System.Drawing.Point(657, 646)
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
        Me.txtPRPhone.Location = New System.Drawing.Point(427, 522)
        Me.txtPRPhone.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRPhone.MaxLength = 10
        Me.txtPRPhone.Name = "txtPRPhone"
        Me.txtPRPhone.Size = New System.Drawing.Size(207, 24)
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
        Me.txtPRArea.Location = New System.Drawing.Point(923, 441)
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
        Me.txtPRPremise.Location = New System.Drawing.Point(923, 414)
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
        Me.txtPREmail.Location = New System.Drawing.Point(296, 549)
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
        Me.txtPRSTD.Location = New System.Drawing.Point(296, 522)
        Me.txtPRSTD.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRSTD.MaxLength = 5
        Me.txtPRSTD.Name = "txtPRSTD"
        Me.txtPRSTD.Size = New System.Drawing.Size(123, 24)
        Me.txtPRSTD.TabIndex = 89
        '
        'txtPRPIN
        '
        Me.txtPRPIN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRPIN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPRPIN.Location = New System.Drawing.Point(296, 495)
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
        Me.txtPRRoad.Location = New System.Drawing.Point(296, 441)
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
        Me.txtPRFlat.Location = New System.Drawing.Point(296, 414)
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
        Me.Label53.Location = New System.Drawing.Point(41, 524)
        Me.Label53.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(236, 20)
        Me.Label53.TabIndex = 88
        Me.Label53.Text = "Contact Country Code and No."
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
        Me.Label51.Location = New System.Drawing.Point(657, 443)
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
        Me.Label50.Location = New System.Drawing.Point(657, 416)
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
        Me.Label57.Location = New System.Drawing.Point(99, 551)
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
        Me.Label58.Location = New System.Drawing.Point(99, 497)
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
        Me.Label59.Location = New System.Drawing.Point(98, 470)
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
        Me.Label60.Location = New System.Drawing.Point(75, 443)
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
        Me.Label61.Location = New System.Drawing.Point(75, 416)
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
        Me.txtPRDesignation.Location = New System.Drawing.Point(923, 386)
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
        Me.txtPRName.Location = New System.Drawing.Point(296, 386)
        Me.txtPRName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRName.MaxLength = 75
        Me.txtPRName.Name = "txtPRName"
        Me.txtPRName.Size = New System.Drawing.Size(338, 24)
        Me.txtPRName.TabIndex = 69
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(657, 389)
        Me.Label46.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label46.Name = "Label46"
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        InitializeOwnControls()
    End Sub
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSalaryTDSComputation))
        Me.Label46.Size = New System.Drawing.Size(98, 20)
        Me.Label46.TabIndex = 70
        Me.Label46.Text = "Designation"
        Me.Label47.AutoSize = True
        Me.Label47.BackColor = System.Drawing.Color.Transparent
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(4, 389)
        Me.Label47.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(253, 20)
        Me.Label47.TabIndex = 68
        Me.Label47.Text = "Name of Person Responsible"
        Me.txtMinistryOther.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMinistryOther.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMinistryOther.Location = New System.Drawing.Point(923, 302)
        Me.txtMinistryOther.Margin = New System.Windows.Forms.Padding(4)
        Me.txtMinistryOther.MaxLength = 150
        Me.txtMinistryOther.Name = "txtMinistryOther"
        Me.txtMinistryOther.Size = New System.Drawing.Size(338, 24)
        Me.txtMinistryOther.TabIndex = 67
        Me.cboMinistryState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMinistryState.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMinistryState.FormattingEnabled = True
        Me.cboMinistryState.Items.AddRange(New Object() {"ANDAMAN AND NICOBAR ISLANDS", "ANDHRA PRADESH", "ARUNACHAL PRADESH", "ASSAM", "BIHAR", "CHANDIGARH", "CHHATISHGARH", "DADRA AND NAGAR HAVELI", "DAMAN AND DIU", "DELHI", "GOA", "GUJARAT", "HARYANA", "HIMACHAL PRADESH", "JAMMU AND KASHMIR", "JHARKHAND", "KARNATAKA", "KERALA", "LADAKH", "LAKHSWADEEP", "MADHYA PRADESH", "MAHARASHTRA", "MANIPUR", "MEGHALAYA", "MIZORAM", "NAGALAND", "ORISSA", "OTHERS", "PONDICHERRY", "PUNJAB", "RAJASTHAN", "SIKKIM", "TAMILNADU", "TELANGANA", "TRIPURA", "UTTAR PRADESH", "UTTARAKHAND", "WEST BENGAL"})
        Me.cboMinistryState.Location = New System.Drawing.Point(923, 274)
        Me.cboMinistryState.Margin = New System.Windows.Forms.Padding(4)
        Me.cboMinistryState.Name = "cboMinistryState"
        Me.cboMinistryState.Size = New System.Drawing.Size(340, 26)
        Me.cboMinistryState.TabIndex = 63
        Me.cboMinistry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMinistry.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMinistry.FormattingEnabled = True
        Me.cboMinistry.Items.AddRange(New Object() {"Agriculture", "Atomic Energy", "Fertilizers", "Chemicals and Petrochemicals", "Civil Aviation and Tourism", "Coal", "Consumer Affairs, Food and Public Distribution", "Commerce and Textiles", "Environment and Forests and Ministry of Earth Science", "External Affairs and Overseas Indian Affairs", "Finance", "Central Board of Direct Taxes", "Central Board of Excise and Customs", "Contoller of Aid Accounts and Audit", "Central Pension Accounting Office", "Food Processing Industries", "Health and Family Welfare", "Home Affairs and Development of North Eastern Region", "Human Resource Development", "Industry", "Information and Broadcasting", "Telecommunication and Information Technology", "Labour", "Law and Justice and Company Affairs", "Personnel, Public Grievances and Pensions", "Petroleum and Natural Gas", "Plannning, Statistics and Programme Implementation", "Power", "New and Renewable Energy", "Rural Development and Panchayati Raj", "Science And Technology", "Space", "Steel", "Mines", "Social Justice and Empowerment", "Tribal Affairs", "D/o Commerce (Supply Division)", "Shipping and Road Transport and Highways", "Urban Development, Urban Employment and Poverty Alleviation", "Water Resources", "President's Secretariat", "Lok Sabha Secretariat", "Rajya Sabha secretariat", "Election Commission", "Ministry of Defence (Controller General of Defence Accounts)", "Ministry of Railways", "Department of Posts", "Department of Telecommunications", "Andaman and Nicobar Islands Administration   ", "Chandigarh Administration", "Dadra and Nagar Haveli", "Goa, Daman and Diu", "Lakshadweep", "Pondicherry Administration", "Pay and Accounts Officers (Audit)", "Ministry of Non-conventional energy sources ", "Government Of NCT of Delhi ", "Others"})
        Me.cboMinistry.Location = New System.Drawing.Point(296, 302)
        Me.cboMinistry.Margin = New System.Windows.Forms.Padding(4)
        Me.cboMinistry.Name = "cboMinistry"
        Me.cboMinistry.Size = New System.Drawing.Size(340, 26)
        Me.cboMinistry.TabIndex = 65
        Me.txtAIN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAIN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAIN.Location = New System.Drawing.Point(296, 274)
        Me.txtAIN.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAIN.Name = "txtAIN"
        Me.txtAIN.Size = New System.Drawing.Size(338, 24)
        Me.txtAIN.TabIndex = 61
        Me.txtConsolidateHash.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtConsolidateHash.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtConsolidateHash.Location = New System.Drawing.Point(923, 614)
        Me.txtConsolidateHash.Margin = New System.Windows.Forms.Padding(4)
        Me.txtConsolidateHash.Name = "txtConsolidateHash"
        Me.txtConsolidateHash.ReadOnly = True
        Me.txtConsolidateHash.Size = New System.Drawing.Size(341, 23)
        Me.txtConsolidateHash.TabIndex = 53
        Me.txtConsolidateHash.Visible = False
        Me.txtPreviousReceiptNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPreviousReceiptNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPreviousReceiptNo.Location = New System.Drawing.Point(295, 646)
        Me.txtPreviousReceiptNo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPreviousReceiptNo.Name = "txtPreviousReceiptNo"
        Me.txtPreviousReceiptNo.ReadOnly = True
        Me.txtPreviousReceiptNo.Size = New System.Drawing.Size(338, 23)
        Me.txtPreviousReceiptNo.TabIndex = 52
        Me.txtPreviousReceiptNo.Visible = False
        Me.txtOrgReceiptNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtOrgReceiptNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOrgReceiptNo.Location = New System.Drawing.Point(295, 614)
        Me.txtOrgReceiptNo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtOrgReceiptNo.Name = "txtOrgReceiptNo"
        Me.txtOrgReceiptNo.ReadOnly = True
        Me.txtOrgReceiptNo.Size = New System.Drawing.Size(339, 23)
        Me.txtOrgReceiptNo.TabIndex = 51
        Me.txtOrgReceiptNo.Visible = False
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(657, 305)
        Me.Label39.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(164, 20)
        Me.Label39.TabIndex = 66
        Me.Label39.Text = "Ministry Other Name"
        Me.lblConsolidateHash.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConsolidateHash.ForeColor = System.Drawing.Color.Maroon
        Me.lblConsolidateHash.Location = New System.Drawing.Point(657, 614)
        Me.lblConsolidateHash.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblConsolidateHash.Name = "lblConsolidateHash"
        Me.lblConsolidateHash.Size = New System.Drawing.Size(201, 25)
        Me.lblConsolidateHash.TabIndex = 50
        Me.lblConsolidateHash.Text = "Consolidate Hash Code"
        Me.lblConsolidateHash.Visible = False
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(657, 278)
        Me.Label38.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(161, 20)
        Me.Label38.TabIndex = 62
        Me.Label38.Text = "Ministry State Name"
        Me.lblPreviousReceiptNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPreviousReceiptNo.ForeColor = System.Drawing.Color.Maroon
        Me.lblPreviousReceiptNo.Location = New System.Drawing.Point(99, 647)
        Me.lblPreviousReceiptNo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPreviousReceiptNo.Name = "lblPreviousReceiptNo"
        Me.lblPreviousReceiptNo.Size = New System.Drawing.Size(181, 25)
        Me.lblPreviousReceiptNo.TabIndex = 49
        Me.lblPreviousReceiptNo.Text = "Previous Receipt No."
        Me.lblPreviousReceiptNo.Visible = False
        Me.lblOriginalReceiptNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOriginalReceiptNo.ForeColor = System.Drawing.Color.Maroon
        Me.lblOriginalReceiptNo.Location = New System.Drawing.Point(99, 614)
        Me.lblOriginalReceiptNo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblOriginalReceiptNo.Name = "lblOriginalReceiptNo"
        Me.lblOriginalReceiptNo.Size = New System.Drawing.Size(171, 25)
        Me.lblOriginalReceiptNo.TabIndex = 48
        Me.lblOriginalReceiptNo.Text = "Original Receipt No."
        Me.lblOriginalReceiptNo.Visible = False
        Me.Label42.AutoSize = True
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(3, 306)
        Me.Label42.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(68, 20)
        Me.Label42.TabIndex = 64
        Me.Label42.Text = "Ministry"
        Me.Label43.AutoSize = True
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(3, 276)
        Me.Label43.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(223, 20)
        Me.Label43.TabIndex = 60
        Me.Label43.Text = "AIN Code of PAO/TO/CDDO"
        Me.txtEmail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmail.Location = New System.Drawing.Point(296, 244)
        Me.txtEmail.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEmail.MaxLength = 75
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(338, 24)
        Me.txtEmail.TabIndex = 49
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(5, 246)
        Me.Label37.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(51, 20)
        Me.Label37.TabIndex = 48
        Me.Label37.Text = "Email"
        Me.txtSTD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSTD.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSTD.Location = New System.Drawing.Point(296, 217)
        Me.txtSTD.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSTD.MaxLength = 5
        Me.txtSTD.Name = "txtSTD"
        Me.txtSTD.Size = New System.Drawing.Size(91, 24)
        Me.txtSTD.TabIndex = 43
        Me.txtPhone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPhone.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPhone.Location = New System.Drawing.Point(396, 217)
        Me.txtPhone.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPhone.MaxLength = 10
        Me.txtPhone.Name = "txtPhone"
        Me.txtPhone.Size = New System.Drawing.Size(238, 24)
        Me.txtPhone.TabIndex = 44
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(3, 219)
        Me.Label35.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(236, 20)
        Me.Label35.TabIndex = 42
        Me.Label35.Text = "Contact Country Code and No."
        Me.txtPIN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPIN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPIN.Location = New System.Drawing.Point(296, 190)
        Me.txtPIN.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPIN.MaxLength = 6
        Me.txtPIN.Name = "txtPIN"
        Me.txtPIN.Size = New System.Drawing.Size(338, 24)
        Me.txtPIN.TabIndex = 39
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(4, 192)
        Me.Label33.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(36, 20)
        Me.Label33.TabIndex = 38
        Me.Label33.Text = "PIN"
        Me.cboState.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboState.FormattingEnabled = True
        Me.cboState.Items.AddRange(New Object() {"ANDAMAN AND NICOBAR ISLANDS", "ANDHRA PRADESH", "ARUNACHAL PRADESH", "ASSAM", "BIHAR", "CHANDIGARH", "CHHATISHGARH", "DADRA AND NAGAR HAVELI", "DAMAN AND DIU", "DELHI", "GOA", "GUJARAT", "HARYANA", "HIMACHAL PRADESH", "JAMMU AND KASHMIR", "JHARKHAND", "KARNATAKA", "KERALA", "LADAKH", "LADAKH", "LAKHSWADEEP", "MADHYA PRADESH", "MAHARASHTRA", "MANIPUR", "MEGHALAYA", "MIZORAM", "NAGALAND", "ORISSA", "OTHERS", "PONDICHERRY", "PUNJAB", "RAJASTHAN", "SIKKIM", "TAMILNADU", "TELANGANA", "TRIPURA", "UTTAR PRADESH", "UTTARAKHAND", "WEST BENGAL", "ODISHA"})
        Me.cboState.Location = New System.Drawing.Point(923, 162)
        Me.cboState.Margin = New System.Windows.Forms.Padding(4)
        Me.cboState.Name = "cboState"
        Me.cboState.Size = New System.Drawing.Size(339, 26)
        Me.cboState.TabIndex = 37
        Me.txtCity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCity.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCity.Location = New System.Drawing.Point(296, 162)
        Me.txtCity.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCity.MaxLength = 25
        Me.txtCity.Name = "txtCity"
        Me.txtCity.Size = New System.Drawing.Size(338, 24)
        Me.txtCity.TabIndex = 35
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(657, 166)
        Me.Label30.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(48, 20)
        Me.Label30.TabIndex = 36
        Me.Label30.Text = "State"
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(3, 165)
        Me.Label31.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(64, 20)
        Me.Label31.TabIndex = 34
        Me.Label31.Text = "District"
        Me.txtArea.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtArea.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtArea.Location = New System.Drawing.Point(923, 135)
        Me.txtArea.Margin = New System.Windows.Forms.Padding(4)
        Me.txtArea.MaxLength = 25
        Me.txtArea.Name = "txtArea"
        Me.txtArea.Size = New System.Drawing.Size(338, 24)
        Me.txtArea.TabIndex = 33
        Me.txtRoad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRoad.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRoad.Location = New System.Drawing.Point(296, 135)
        Me.txtRoad.Margin = New System.Windows.Forms.Padding(4)
        Me.txtRoad.MaxLength = 25
        Me.txtRoad.Name = "txtRoad"
        Me.txtRoad.Size = New System.Drawing.Size(338, 24)
        Me.txtRoad.TabIndex = 31
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(657, 138)
        Me.Label28.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(101, 20)
        Me.Label28.TabIndex = 32
        Me.Label28.Text = "Area/locality"
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(3, 138)
        Me.Label29.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(199, 20)
        Me.Label29.TabIndex = 30
        Me.Label29.Text = "Road/Street/Block/Sector"
        Me.txtPremise.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPremise.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPremise.Location = New System.Drawing.Point(923, 108)
        Me.txtPremise.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPremise.MaxLength = 25
        Me.txtPremise.Name = "txtPremise"
        Me.txtPremise.Size = New System.Drawing.Size(338, 24)
        Me.txtPremise.TabIndex = 29
        Me.txtFlatNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFlatNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFlatNo.Location = New System.Drawing.Point(296, 108)
        Me.txtFlatNo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtFlatNo.MaxLength = 25
        Me.txtFlatNo.Name = "txtFlatNo"
        Me.txtFlatNo.Size = New System.Drawing.Size(338, 24)
        Me.txtFlatNo.TabIndex = 27
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(657, 111)
        Me.Label26.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(98, 20)
        Me.Label26.TabIndex = 28
        Me.Label26.Text = "Post Office "
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(3, 111)
        Me.Label27.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(67, 20)
        Me.Label27.TabIndex = 26
        Me.Label27.Text = "Flat No."
        Me.cboLastDeductorType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLastDeductorType.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboLastDeductorType.FormattingEnabled = True
        Me.cboLastDeductorType.Items.AddRange(New Object() {"Central Government", "State Government", "Statutory body (Central Govt.)", "Statutory body (State Govt.)", "Autonomous body (Central Govt.)", "Autonomous body (State Govt.)", "Local Authority (Central Govt.)", "Local Authority (State Govt.)", "Company", "Branch / Division of Company", "Association of Person (AOP)", "Association of Person (Trust)", "Artificial Juridical Person", "Body of Individuals", "Individual/HUF", "Firm"})
        Me.cboLastDeductorType.Location = New System.Drawing.Point(923, 78)
        Me.cboLastDeductorType.Margin = New System.Windows.Forms.Padding(4)
        Me.cboLastDeductorType.Name = "cboLastDeductorType"
        Me.cboLastDeductorType.Size = New System.Drawing.Size(341, 26)
        Me.cboLastDeductorType.TabIndex = 25
        Me.cboDeductorType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDeductorType.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDeductorType.FormattingEnabled = True
        Me.cboDeductorType.Items.AddRange(New Object() {"Central Government", "State Government", "Statutory body (Central Govt.)", "Statutory body (State Govt.)", "Autonomous body (Central Govt.)", "Autonomous body (State Govt.)", "Local Authority (Central Govt.)", "Local Authority (State Govt.)", "Company", "Branch / Division of Company", "Association of Person (AOP)", "Association of Person (Trust)", "Artificial Juridical Person", "Body of Individuals", "Individual/HUF", "Firm"})
        Me.cboDeductorType.Location = New System.Drawing.Point(296, 78)
        Me.cboDeductorType.Margin = New System.Windows.Forms.Padding(4)
        Me.cboDeductorType.Name = "cboDeductorType"
        Me.cboDeductorType.Size = New System.Drawing.Size(343, 26)
        Me.cboDeductorType.TabIndex = 23
        Me.lblLastDeductorType.AutoSize = True
        Me.lblLastDeductorType.BackColor = System.Drawing.Color.Transparent
        Me.lblLastDeductorType.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLastDeductorType.Location = New System.Drawing.Point(657, 81)
        Me.lblLastDeductorType.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblLastDeductorType.Name = "lblLastDeductorType"
        Me.lblLastDeductorType.Size = New System.Drawing.Size(242, 20)
        Me.lblLastDeductorType.TabIndex = 24
        Me.lblLastDeductorType.Text = "Last Employer / Deductor Type"
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(1, 81)
        Me.Label25.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(204, 20)
        Me.Label25.TabIndex = 22
        Me.Label25.Text = "Employer / Deductor Type"
        Me.txtBranch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBranch.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBranch.Location = New System.Drawing.Point(923, 192)
        Me.txtBranch.Margin = New System.Windows.Forms.Padding(4)
        Me.txtBranch.MaxLength = 75
        Me.txtBranch.Name = "txtBranch"
        Me.txtBranch.Size = New System.Drawing.Size(338, 24)
        Me.txtBranch.TabIndex = 21
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(657, 195)
        Me.Label24.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(124, 20)
        Me.Label24.TabIndex = 20
        Me.Label24.Text = "Country/Region"
        Me.txtDeductorName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDeductorName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDeductorName.Location = New System.Drawing.Point(172, 50)
        Me.txtDeductorName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDeductorName.MaxLength = 75
        Me.txtDeductorName.Name = "txtDeductorName"
        Me.txtDeductorName.Size = New System.Drawing.Size(463, 24)
        Me.txtDeductorName.TabIndex = 19
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(1, 53)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(151, 20)
        Me.Label19.TabIndex = 18
        Me.Label19.Text = "Name of Deductor "
        Me.txtTANRegNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTANRegNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTANRegNo.Location = New System.Drawing.Point(923, 23)
        Me.txtTANRegNo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTANRegNo.MaxLength = 12
        Me.txtTANRegNo.Name = "txtTANRegNo"
        Me.txtTANRegNo.Size = New System.Drawing.Size(338, 24)
        Me.txtTANRegNo.TabIndex = 17
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(653, 27)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(201, 20)
        Me.Label15.TabIndex = 16
        Me.Label15.Text = "TAN Registration Number"
        Me.txtPAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPAN.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPAN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPAN.Location = New System.Drawing.Point(296, 23)
        Me.txtPAN.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPAN.MaxLength = 10
        Me.txtPAN.Name = "txtPAN"
        Me.txtPAN.Size = New System.Drawing.Size(339, 24)
        Me.txtPAN.TabIndex = 5
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(1, 24)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(136, 20)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "PAN of Deductor"
        Me.pnlFVUError.AutoScroll = True
        Me.pnlFVUError.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlFVUError.Controls.Add(Me.btnexit)
        Me.pnlFVUError.Controls.Add(Me.btnValidate)
        Me.pnlFVUError.Controls.Add(Me.Label14)
        Me.pnlFVUError.Controls.Add(Me.sprErrorFile)
        Me.pnlFVUError.Location = New System.Drawing.Point(1380, 169)
        Me.pnlFVUError.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.pnlFVUError.Name = "pnlFVUError"
        Me.pnlFVUError.Size = New System.Drawing.Size(143, 152)
        Me.pnlFVUError.TabIndex = 108
        Me.pnlFVUError.Visible = False
        Me.btnexit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnexit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnexit.Location = New System.Drawing.Point(531, 745)
        Me.btnexit.Margin = New System.Windows.Forms.Padding(4)
        Me.btnexit.Name = "btnexit"
        Me.btnexit.Size = New System.Drawing.Size(124, 33)
        Me.btnexit.TabIndex = 2
        Me.btnexit.Text = "Close"
        Me.btnexit.UseVisualStyleBackColor = True
        Me.btnValidate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnValidate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnValidate.Location = New System.Drawing.Point(399, 745)
        Me.btnValidate.Margin = New System.Windows.Forms.Padding(4)
        Me.btnValidate.Name = "btnValidate"
        Me.btnValidate.Size = New System.Drawing.Size(124, 33)
        Me.btnValidate.TabIndex = 1
        Me.btnValidate.Text = "Validate"
        Me.btnValidate.UseVisualStyleBackColor = True
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Purple
        Me.Label14.Location = New System.Drawing.Point(4, 1)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(111, 17)
        Me.Label14.TabIndex = 2
        Me.Label14.Text = "FVU Error List"
        Me.sprErrorFile.About = "3.0.2004.2005"
        Me.sprErrorFile.AccessibleDescription = "sprErrorFile, Sheet1, Row 0, Column 0, "
        Me.sprErrorFile.BackColor = System.Drawing.Color.Transparent
        Me.sprErrorFile.ClipboardOptions = CType(0, FarPoint.Win.Spread.ClipboardOptions)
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
        Me.sprErrorFile.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.ContextMenuFVUEr.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuFVUEr.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Deleterow})
        Me.ContextMenuFVUEr.Name = "ContextMenuFVUEr"
        Me.ContextMenuFVUEr.Size = New System.Drawing.Size(152, 28)
        Me.Deleterow.Name = "Deleterow"
        Me.Deleterow.Size = New System.Drawing.Size(151, 24)
        Me.Deleterow.Text = "Delete row"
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
        Me.cbobrowser.DropDownWidth = 120
        Me.cbobrowser.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbobrowser.FormattingEnabled = True
        Me.cbobrowser.Items.AddRange(New Object() {"IncomeTaxPortal", "NSDL"})
        Me.cbobrowser.Location = New System.Drawing.Point(288, 656)
        Me.cbobrowser.Name = "cbobrowser"
        Me.cbobrowser.Size = New System.Drawing.Size(101, 28)
        Me.cbobrowser.TabIndex = 107
        Me.ToolTip1.SetToolTip(Me.cbobrowser, "Select to Download file from")
        Me.picHelp.BackgroundImage = CType(resources.GetObject("picHelp.BackgroundImage"), System.Drawing.Image)
        Me.picHelp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picHelp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picHelp.Image = My.Resources.Resources.Help1
        Me.picHelp.Location = New System.Drawing.Point(1346, 5)
        Me.picHelp.Margin = New System.Windows.Forms.Padding(4)
        Me.picHelp.Name = "picHelp"
        Me.picHelp.Size = New System.Drawing.Size(33, 30)
        Me.picHelp.TabIndex = 106
        Me.picHelp.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picHelp, "Function key descriptions.")
        Me.chkDeducteeListWithHiddenDeductee.AutoSize = True
        Me.chkDeducteeListWithHiddenDeductee.Location = New System.Drawing.Point(515, 43)
        Me.chkDeducteeListWithHiddenDeductee.Margin = New System.Windows.Forms.Padding(4)
        Me.chkDeducteeListWithHiddenDeductee.Name = "chkDeducteeListWithHiddenDeductee"
        Me.chkDeducteeListWithHiddenDeductee.Size = New System.Drawing.Size(261, 21)
        Me.chkDeducteeListWithHiddenDeductee.TabIndex = 86
        Me.chkDeducteeListWithHiddenDeductee.Text = "Employee List with Hidden Employee"
        Me.chkDeducteeListWithHiddenDeductee.UseVisualStyleBackColor = True
        Me.picViewReturn.BackgroundImage = CType(resources.GetObject("picViewReturn.BackgroundImage"), System.Drawing.Image)
        Me.picViewReturn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picViewReturn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picViewReturn.Location = New System.Drawing.Point(1092, 70)
        Me.picViewReturn.Margin = New System.Windows.Forms.Padding(4)
        Me.picViewReturn.Name = "picViewReturn"
        Me.picViewReturn.Size = New System.Drawing.Size(39, 30)
        Me.picViewReturn.TabIndex = 105
        Me.picViewReturn.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picViewReturn, "View TDS Return Filed Details at e-Filing Portal")
        Me.picDSCUtility.BackgroundImage = CType(resources.GetObject("picDSCUtility.BackgroundImage"), System.Drawing.Image)
        Me.picDSCUtility.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picDSCUtility.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picDSCUtility.Location = New System.Drawing.Point(1051, 70)
        Me.picDSCUtility.Margin = New System.Windows.Forms.Padding(4)
        Me.picDSCUtility.Name = "picDSCUtility"
        Me.picDSCUtility.Size = New System.Drawing.Size(39, 30)
        Me.picDSCUtility.TabIndex = 104
        Me.picDSCUtility.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picDSCUtility, "DSC Management Utility for creating Signature File")
        Me.picUploadReturn.BackgroundImage = CType(resources.GetObject("picUploadReturn.BackgroundImage"), System.Drawing.Image)
        Me.picUploadReturn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picUploadReturn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picUploadReturn.Location = New System.Drawing.Point(1009, 70)
        Me.picUploadReturn.Margin = New System.Windows.Forms.Padding(4)
        Me.picUploadReturn.Name = "picUploadReturn"
        Me.picUploadReturn.Size = New System.Drawing.Size(39, 30)
        Me.picUploadReturn.TabIndex = 103
        Me.picUploadReturn.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picUploadReturn, "Upload TDS Statement at e-Filing Portal")
        Me.btnReports.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnReports.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnReports.Location = New System.Drawing.Point(895, 70)
        Me.btnReports.Margin = New System.Windows.Forms.Padding(4)
        Me.btnReports.Name = "btnReports"
        Me.btnReports.Size = New System.Drawing.Size(72, 28)
        Me.btnReports.TabIndex = 102
        Me.btnReports.Text = "&Reports"
        Me.ToolTip1.SetToolTip(Me.btnReports, "This will show All Transaction having Payment Date between the Data Mention in F" &
        "rom and To")
        Me.btnReports.UseVisualStyleBackColor = True
        Me.btnViewData.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnViewData.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnViewData.Location = New System.Drawing.Point(804, 70)
        Me.btnViewData.Margin = New System.Windows.Forms.Padding(4)
        Me.btnViewData.Name = "btnViewData"
        Me.btnViewData.Size = New System.Drawing.Size(89, 28)
        Me.btnViewData.TabIndex = 101
        Me.btnViewData.Text = "&View Data"
        Me.ToolTip1.SetToolTip(Me.btnViewData, "This will show All Transaction having Payment Date between the Data Mention in F" &
        "rom and To")
        Me.btnViewData.UseVisualStyleBackColor = True
        Me.mskPeriodTo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskPeriodTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.mskPeriodTo.Location = New System.Drawing.Point(696, 71)
        Me.mskPeriodTo.Margin = New System.Windows.Forms.Padding(4)
        Me.mskPeriodTo.Mask = "##/##/####"
        Me.mskPeriodTo.Name = "mskPeriodTo"
        Me.mskPeriodTo.Size = New System.Drawing.Size(106, 24)
        Me.mskPeriodTo.TabIndex = 100
        Me.mskPeriodFrom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskPeriodFrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.mskPeriodFrom.Location = New System.Drawing.Point(555, 71)
        Me.mskPeriodFrom.Margin = New System.Windows.Forms.Padding(4)
        Me.mskPeriodFrom.Mask = "##/##/####"
        Me.mskPeriodFrom.Name = "mskPeriodFrom"
        Me.mskPeriodFrom.Size = New System.Drawing.Size(106, 24)
        Me.mskPeriodFrom.TabIndex = 99
        Me.Label90.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label90.ForeColor = System.Drawing.Color.Purple
        Me.Label90.Location = New System.Drawing.Point(663, 71)
        Me.Label90.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(33, 25)
        Me.Label90.TabIndex = 98
        Me.Label90.Text = "To"
        Me.Label91.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label91.ForeColor = System.Drawing.Color.Purple
        Me.Label91.Location = New System.Drawing.Point(507, 73)
        Me.Label91.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(53, 25)
        Me.Label91.TabIndex = 97
        Me.Label91.Text = "From"
        Me.picMaster.BackgroundImage = My.Resources.Resources.Salary
        Me.picMaster.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picMaster.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picMaster.Location = New System.Drawing.Point(968, 70)
        Me.picMaster.Margin = New System.Windows.Forms.Padding(4)
        Me.picMaster.Name = "picMaster"
        Me.picMaster.Size = New System.Drawing.Size(39, 30)
        Me.picMaster.TabIndex = 96
        Me.picMaster.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picMaster, "Add New Employee")
        Me.grpAddDeductee.Controls.Add(Me.mskLeavingDate)
        Me.grpAddDeductee.Controls.Add(Me.Label89)
        Me.grpAddDeductee.Controls.Add(Me.mskDOJ)
        Me.grpAddDeductee.Controls.Add(Me.Label88)
        Me.grpAddDeductee.Controls.Add(Me.txtDesignation)
        Me.grpAddDeductee.Controls.Add(Me.Label87)
        Me.grpAddDeductee.Controls.Add(Me.mskDOB)
        Me.grpAddDeductee.Controls.Add(Me.Label86)
        Me.grpAddDeductee.Controls.Add(Me.cboSex)
        Me.grpAddDeductee.Controls.Add(Me.Label75)
        Me.grpAddDeductee.Controls.Add(Me.radNo)
        Me.grpAddDeductee.Controls.Add(Me.radYes)
        Me.grpAddDeductee.Controls.Add(Me.btnCancelDeductee)
        Me.grpAddDeductee.Controls.Add(Me.btnSaveDeductee)
        Me.grpAddDeductee.Controls.Add(Me.cboResStatus)
        Me.grpAddDeductee.Controls.Add(Me.txtDeducteeBranch)
        Me.grpAddDeductee.Controls.Add(Me.cboDeducteeStatus)
        Me.grpAddDeductee.Controls.Add(Me.txtDeducteePIN)
        Me.grpAddDeductee.Controls.Add(Me.txtAddress3)
        Me.grpAddDeductee.Controls.Add(Me.txtAddress2)
        Me.grpAddDeductee.Controls.Add(Me.txtAddress1)
        Me.grpAddDeductee.Controls.Add(Me.txtDeducteePAN)
        Me.grpAddDeductee.Controls.Add(Me.txtName)
        Me.grpAddDeductee.Controls.Add(Me.Label85)
        Me.grpAddDeductee.Controls.Add(Me.Label84)
        Me.grpAddDeductee.Controls.Add(Me.Label83)
        Me.grpAddDeductee.Controls.Add(Me.Label82)
        Me.grpAddDeductee.Controls.Add(Me.Label81)
        Me.grpAddDeductee.Controls.Add(Me.Label80)
        Me.grpAddDeductee.Controls.Add(Me.Label79)
        Me.grpAddDeductee.Controls.Add(Me.Label78)
        Me.grpAddDeductee.Controls.Add(Me.Label77)
        Me.grpAddDeductee.Controls.Add(Me.Label76)
        Me.grpAddDeductee.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpAddDeductee.ForeColor = System.Drawing.Color.Maroon
        Me.grpAddDeductee.Location = New System.Drawing.Point(1145, 37)
        Me.grpAddDeductee.Margin = New System.Windows.Forms.Padding(4)
        Me.grpAddDeductee.Name = "grpAddDeductee"
        Me.grpAddDeductee.Padding = New System.Windows.Forms.Padding(4)
        Me.grpAddDeductee.Size = New System.Drawing.Size(13, 12)
        Me.grpAddDeductee.TabIndex = 95
        Me.grpAddDeductee.TabStop = False
        Me.grpAddDeductee.Text = "Add Employee To Master"
        Me.grpAddDeductee.Visible = False
        Me.mskLeavingDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskLeavingDate.Location = New System.Drawing.Point(499, 331)
        Me.mskLeavingDate.Margin = New System.Windows.Forms.Padding(4)
        Me.mskLeavingDate.Mask = "##/##/####"
        Me.mskLeavingDate.Name = "mskLeavingDate"
        Me.mskLeavingDate.Size = New System.Drawing.Size(265, 24)
        Me.mskLeavingDate.TabIndex = 24
        Me.Label89.AutoSize = True
        Me.Label89.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label89.ForeColor = System.Drawing.Color.Black
        Me.Label89.Location = New System.Drawing.Point(360, 334)
        Me.Label89.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(108, 20)
        Me.Label89.TabIndex = 33
        Me.Label89.Text = "Leaving Date"
        Me.mskDOJ.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskDOJ.Location = New System.Drawing.Point(213, 331)
        Me.mskDOJ.Margin = New System.Windows.Forms.Padding(4)
        Me.mskDOJ.Mask = "##/##/####"
        Me.mskDOJ.Name = "mskDOJ"
        Me.mskDOJ.Size = New System.Drawing.Size(130, 24)
        Me.mskDOJ.TabIndex = 23
        Me.Label88.AutoSize = True
        Me.Label88.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label88.ForeColor = System.Drawing.Color.Black
        Me.Label88.Location = New System.Drawing.Point(15, 334)
        Me.Label88.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(103, 20)
        Me.Label88.TabIndex = 31
        Me.Label88.Text = "Joining Date"
        Me.txtDesignation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDesignation.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDesignation.Location = New System.Drawing.Point(213, 304)
        Me.txtDesignation.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDesignation.MaxLength = 6
        Me.txtDesignation.Name = "txtDesignation"
        Me.txtDesignation.Size = New System.Drawing.Size(550, 24)
        Me.txtDesignation.TabIndex = 22
        Me.Label87.AutoSize = True
        Me.Label87.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label87.ForeColor = System.Drawing.Color.Black
        Me.Label87.Location = New System.Drawing.Point(15, 306)
        Me.Label87.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(98, 20)
        Me.Label87.TabIndex = 29
        Me.Label87.Text = "Designation"
        Me.mskDOB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskDOB.Location = New System.Drawing.Point(499, 277)
        Me.mskDOB.Margin = New System.Windows.Forms.Padding(4)
        Me.mskDOB.Mask = "##/##/####"
        Me.mskDOB.Name = "mskDOB"
        Me.mskDOB.Size = New System.Drawing.Size(265, 24)
        Me.mskDOB.TabIndex = 21
        Me.Label86.AutoSize = True
        Me.Label86.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label86.ForeColor = System.Drawing.Color.Black
        Me.Label86.Location = New System.Drawing.Point(360, 279)
        Me.Label86.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(47, 20)
        Me.Label86.TabIndex = 27
        Me.Label86.Text = "DOB"
        Me.cboSex.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSex.FormattingEnabled = True
        Me.cboSex.Items.AddRange(New Object() {"Male", "Female"})
        Me.cboSex.Location = New System.Drawing.Point(213, 274)
    End Sub
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSalaryTDSComputation))
        Dim TipAppearance9 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim DateTimeCellType1 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim DateTimeCellType2 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType1 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType2 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType3 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType4 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType5 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType6 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType7 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType8 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType9 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType10 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType11 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType12 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType13 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType14 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType8 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType9 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType10 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType11 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType12 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType15 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType16 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TipAppearance17 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim DateTimeCellType3 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim ComboBoxCellType1 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType2 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim NumberCellType13 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim DateTimeCellType4 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim TextCellType17 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType14 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType18 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Me.cboSex.Margin = New System.Windows.Forms.Padding(4)
        Me.cboSex.Name = "cboSex"
        Me.cboSex.Size = New System.Drawing.Size(129, 26)
        Me.cboSex.TabIndex = 20
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.ForeColor = System.Drawing.Color.Black
        Me.Label75.Location = New System.Drawing.Point(15, 279)
        Me.Label75.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(37, 20)
        Me.Label75.TabIndex = 25
        Me.Label75.Text = "Sex"
        '
        'radNo
        '
        Me.radNo.AutoSize = True
        Me.radNo.BackColor = System.Drawing.Color.LightPink
        Me.radNo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.radNo.Location = New System.Drawing.Point(309, 369)
        Me.radNo.Margin = New System.Windows.Forms.Padding(4)
        Me.radNo.Name = "radNo"
        Me.radNo.Size = New System.Drawing.Size(50, 22)
        Me.radNo.TabIndex = 26
        Me.radNo.TabStop = True
        Me.radNo.Text = "No"
        Me.radNo.UseVisualStyleBackColor = False
        Me.radNo.Visible = False
        '
        'radYes
        '
        Me.radYes.AutoSize = True
        Me.radYes.BackColor = System.Drawing.Color.PaleGreen
        Me.radYes.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.radYes.Location = New System.Drawing.Point(216, 368)
        Me.radYes.Margin = New System.Windows.Forms.Padding(4)
        Me.radYes.Name = "radYes"
        Me.radYes.Size = New System.Drawing.Size(56, 22)
        Me.radYes.TabIndex = 25
        Me.radYes.TabStop = True
        Me.radYes.Text = "Yes"
        Me.radYes.UseVisualStyleBackColor = False
        Me.radYes.Visible = False
        '
        'btnCancelDeductee
        '
        Me.btnCancelDeductee.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancelDeductee.ForeColor = System.Drawing.Color.Black
        Me.btnCancelDeductee.Location = New System.Drawing.Point(368, 399)
        Me.btnCancelDeductee.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCancelDeductee.Name = "btnCancelDeductee"
        Me.btnCancelDeductee.Size = New System.Drawing.Size(155, 33)
        Me.btnCancelDeductee.TabIndex = 28
        Me.btnCancelDeductee.Text = "&Cancel"
        Me.btnCancelDeductee.UseVisualStyleBackColor = True
        '
        'btnSaveDeductee
        '
        Me.btnSaveDeductee.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSaveDeductee.ForeColor = System.Drawing.Color.Black
        Me.btnSaveDeductee.Location = New System.Drawing.Point(212, 399)
        Me.btnSaveDeductee.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSaveDeductee.Name = "btnSaveDeductee"
        Me.btnSaveDeductee.Size = New System.Drawing.Size(155, 33)
        Me.btnSaveDeductee.TabIndex = 27
        Me.btnSaveDeductee.Text = "&Save"
        Me.btnSaveDeductee.UseVisualStyleBackColor = True
        '
        'cboResStatus
        '
        Me.cboResStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboResStatus.FormattingEnabled = True
        Me.cboResStatus.Items.AddRange(New Object() {"Resident", "Non-Resident", "R-NOR"})
        Me.cboResStatus.Location = New System.Drawing.Point(213, 247)
        Me.cboResStatus.Margin = New System.Windows.Forms.Padding(4)
        Me.cboResStatus.Name = "cboResStatus"
        Me.cboResStatus.Size = New System.Drawing.Size(551, 26)
        Me.cboResStatus.TabIndex = 19
        '
        'txtDeducteeBranch
        '
        Me.txtDeducteeBranch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDeducteeBranch.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDeducteeBranch.Location = New System.Drawing.Point(213, 220)
        Me.txtDeducteeBranch.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDeducteeBranch.MaxLength = 6
        Me.txtDeducteeBranch.Name = "txtDeducteeBranch"
        Me.txtDeducteeBranch.Size = New System.Drawing.Size(549, 24)
        Me.txtDeducteeBranch.TabIndex = 18
        '
        'cboDeducteeStatus
        '
        Me.cboDeducteeStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDeducteeStatus.FormattingEnabled = True
        Me.cboDeducteeStatus.Items.AddRange(New Object() {"Individual", "HUF", "Firm", "Professional Firm", "Unregistered Firm", "AOP", "AOP (Trusts)", "BOI", "Artificial Juridical Person", "Co-operative Society", "Public Company", "Private Company", "Local Authority", "Limited Liability Firm"})
        Me.cboDeducteeStatus.Location = New System.Drawing.Point(213, 191)
        Me.cboDeducteeStatus.Margin = New System.Windows.Forms.Padding(4)
        Me.cboDeducteeStatus.Name = "cboDeducteeStatus"
        Me.cboDeducteeStatus.Size = New System.Drawing.Size(551, 26)
        Me.cboDeducteeStatus.TabIndex = 17
        '
        'txtDeducteePIN
        '
        Me.txtDeducteePIN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDeducteePIN.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDeducteePIN.Location = New System.Drawing.Point(213, 162)
        Me.txtDeducteePIN.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDeducteePIN.MaxLength = 6
        Me.txtDeducteePIN.Name = "txtDeducteePIN"
        Me.txtDeducteePIN.Size = New System.Drawing.Size(549, 24)
        Me.txtDeducteePIN.TabIndex = 16
        '
        'txtAddress3
        '
        Me.txtAddress3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAddress3.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAddress3.Location = New System.Drawing.Point(213, 135)
        Me.txtAddress3.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAddress3.MaxLength = 50
        Me.txtAddress3.Name = "txtAddress3"
        Me.txtAddress3.Size = New System.Drawing.Size(549, 24)
        Me.txtAddress3.TabIndex = 15
        '
        'txtAddress2
        '
        Me.txtAddress2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAddress2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAddress2.Location = New System.Drawing.Point(213, 108)
        Me.txtAddress2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAddress2.MaxLength = 50
        Me.txtAddress2.Name = "txtAddress2"
        Me.txtAddress2.Size = New System.Drawing.Size(549, 24)
        Me.txtAddress2.TabIndex = 14
        '
        'txtAddress1
        '
        Me.txtAddress1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAddress1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAddress1.Location = New System.Drawing.Point(213, 81)
        Me.txtAddress1.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAddress1.MaxLength = 50
        Me.txtAddress1.Name = "txtAddress1"
        Me.txtAddress1.Size = New System.Drawing.Size(549, 24)
        Me.txtAddress1.TabIndex = 13
        '
        'txtDeducteePAN
        '
        Me.txtDeducteePAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDeducteePAN.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDeducteePAN.Location = New System.Drawing.Point(213, 54)
        Me.txtDeducteePAN.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDeducteePAN.MaxLength = 10
        Me.txtDeducteePAN.Name = "txtDeducteePAN"
        Me.txtDeducteePAN.Size = New System.Drawing.Size(549, 24)
        Me.txtDeducteePAN.TabIndex = 12
        '
        'txtName
        '
        Me.txtName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtName.Location = New System.Drawing.Point(213, 27)
        Me.txtName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(549, 24)
        Me.txtName.TabIndex = 11
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label85.ForeColor = System.Drawing.Color.Black
        Me.Label85.Location = New System.Drawing.Point(15, 368)
        Me.Label85.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(185, 20)
        Me.Label85.TabIndex = 9
        Me.Label85.Text = "PAN Verification Status"
        Me.Label85.Visible = False
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label84.ForeColor = System.Drawing.Color.Black
        Me.Label84.Location = New System.Drawing.Point(13, 251)
        Me.Label84.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(145, 20)
        Me.Label84.TabIndex = 8
        Me.Label84.Text = "Residential Status"
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label83.ForeColor = System.Drawing.Color.Black
        Me.Label83.Location = New System.Drawing.Point(15, 223)
        Me.Label83.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(63, 20)
        Me.Label83.TabIndex = 7
        Me.Label83.Text = "Branch"
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label82.ForeColor = System.Drawing.Color.Black
        Me.Label82.Location = New System.Drawing.Point(15, 194)
        Me.Label82.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(57, 20)
        Me.Label82.TabIndex = 6
        Me.Label82.Text = "Status"
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label81.ForeColor = System.Drawing.Color.Black
        Me.Label81.Location = New System.Drawing.Point(13, 165)
        Me.Label81.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(36, 20)
        Me.Label81.TabIndex = 5
        Me.Label81.Text = "PIN"
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label80.ForeColor = System.Drawing.Color.Black
        Me.Label80.Location = New System.Drawing.Point(13, 138)
        Me.Label80.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(80, 20)
        Me.Label80.TabIndex = 4
        Me.Label80.Text = "Address3"
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label79.ForeColor = System.Drawing.Color.Black
        Me.Label79.Location = New System.Drawing.Point(13, 111)
        Me.Label79.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(80, 20)
        Me.Label79.TabIndex = 3
        Me.Label79.Text = "Address2"
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label78.ForeColor = System.Drawing.Color.Black
        Me.Label78.Location = New System.Drawing.Point(15, 84)
        Me.Label78.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(80, 20)
        Me.Label78.TabIndex = 2
        Me.Label78.Text = "Address1"
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label77.ForeColor = System.Drawing.Color.Black
        Me.Label77.Location = New System.Drawing.Point(15, 57)
        Me.Label77.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(43, 20)
        Me.Label77.TabIndex = 1
        Me.Label77.Text = "PAN"
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label76.ForeColor = System.Drawing.Color.Black
        Me.Label76.Location = New System.Drawing.Point(15, 30)
        Me.Label76.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(131, 20)
        Me.Label76.TabIndex = 0
        Me.Label76.Text = "Employee Name"
        '
        'lblStatus
        '
        Me.lblStatus.ForeColor = System.Drawing.Color.Maroon
        Me.lblStatus.Location = New System.Drawing.Point(1076, 41)
        Me.lblStatus.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(272, 20)
        Me.lblStatus.TabIndex = 94
        '
        'Panel3
        '
        Me.Panel3.BackgroundImage = CType(resources.GetObject("Panel3.BackgroundImage"), System.Drawing.Image)
        Me.Panel3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.cboFVUError)
        Me.Panel3.Controls.Add(Me.Label17)
        Me.Panel3.Controls.Add(Me.btnSalaryAnnexure)
        Me.Panel3.Controls.Add(Me.chkValidatePAN)
        Me.Panel3.Controls.Add(Me.cboPANFlag)
        Me.Panel3.Controls.Add(Me.Label74)
        Me.Panel3.Controls.Add(Me.cboChallanID)
        Me.Panel3.Controls.Add(Me.Label49)
        Me.Panel3.Controls.Add(Me.sprTransDetails)
        Me.Panel3.Location = New System.Drawing.Point(4, 340)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1347, 302)
        Me.Panel3.TabIndex = 92
        '
        'cboFVUError
        '
        Me.cboFVUError.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFVUError.DropDownWidth = 300
        Me.cboFVUError.FormattingEnabled = True
        Me.cboFVUError.Items.AddRange(New Object() {"Y", "N"})
        Me.cboFVUError.Location = New System.Drawing.Point(656, 3)
        Me.cboFVUError.Margin = New System.Windows.Forms.Padding(4)
        Me.cboFVUError.Name = "cboFVUError"
        Me.cboFVUError.Size = New System.Drawing.Size(53, 24)
        Me.cboFVUError.TabIndex = 76
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.LightPink
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(528, 5)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(117, 20)
        Me.Label17.TabIndex = 75
        Me.Label17.Text = "FVU ErrorFlag"
        '
        'btnSalaryAnnexure
        '
        Me.btnSalaryAnnexure.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSalaryAnnexure.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSalaryAnnexure.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSalaryAnnexure.ForeColor = System.Drawing.Color.Blue
        Me.btnSalaryAnnexure.Location = New System.Drawing.Point(727, 0)
        Me.btnSalaryAnnexure.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSalaryAnnexure.Name = "btnSalaryAnnexure"
        Me.btnSalaryAnnexure.Size = New System.Drawing.Size(184, 31)
        Me.btnSalaryAnnexure.TabIndex = 64
        Me.btnSalaryAnnexure.Text = "Salary Annexure New"
        Me.btnSalaryAnnexure.UseVisualStyleBackColor = True
        '
        'chkValidatePAN
        '
        Me.chkValidatePAN.AutoSize = True
        Me.chkValidatePAN.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkValidatePAN.Location = New System.Drawing.Point(1112, 4)
        Me.chkValidatePAN.Margin = New System.Windows.Forms.Padding(4)
        Me.chkValidatePAN.Name = "chkValidatePAN"
        Me.chkValidatePAN.Size = New System.Drawing.Size(288, 21)
        Me.chkValidatePAN.TabIndex = 63
        Me.chkValidatePAN.Text = "Always Do PAN Verification on Data Entry"
        Me.chkValidatePAN.UseVisualStyleBackColor = True
        '
        'cboPANFlag
        '
        Me.cboPANFlag.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPANFlag.FormattingEnabled = True
        Me.cboPANFlag.Items.AddRange(New Object() {"All", "Y", "N", "Blank"})
        Me.cboPANFlag.Location = New System.Drawing.Point(425, 2)
        Me.cboPANFlag.Margin = New System.Windows.Forms.Padding(4)
        Me.cboPANFlag.Name = "cboPANFlag"
        Me.cboPANFlag.Size = New System.Drawing.Size(87, 24)
        Me.cboPANFlag.TabIndex = 31
        '
        'Label74
        '
        Me.Label74.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.ForeColor = System.Drawing.Color.Purple
        Me.Label74.Location = New System.Drawing.Point(296, 4)
        Me.Label74.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(155, 25)
        Me.Label74.TabIndex = 30
        Me.Label74.Text = "Filter PAN Flag"
        '
        'cboChallanID
        '
        Me.cboChallanID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboChallanID.FormattingEnabled = True
        Me.cboChallanID.Location = New System.Drawing.Point(127, 4)
        Me.cboChallanID.Margin = New System.Windows.Forms.Padding(4)
        Me.cboChallanID.Name = "cboChallanID"
        Me.cboChallanID.Size = New System.Drawing.Size(168, 24)
        Me.cboChallanID.TabIndex = 26
        '
        'Label49
        '
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.Color.Purple
        Me.Label49.Location = New System.Drawing.Point(7, 4)
        Me.Label49.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(159, 25)
        Me.Label49.TabIndex = 25
        Me.Label49.Text = "Filter Challans"
        '
        'sprTransDetails
        '
        Me.sprTransDetails.About = "3.0.2004.2005"
        Me.sprTransDetails.AccessibleDescription = "sprTransDetails, Sheet1, Row 0, Column 0, "
        Me.sprTransDetails.BackColor = System.Drawing.Color.White
        Me.sprTransDetails.ContextMenuStrip = Me.ContextMenuTDS
        Me.sprTransDetails.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprTransDetails.Location = New System.Drawing.Point(8, 32)
        Me.sprTransDetails.Margin = New System.Windows.Forms.Padding(4)
        Me.sprTransDetails.Name = "sprTransDetails"
        Me.sprTransDetails.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprTransDetails.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprTransDetails_Sheet1})
        Me.sprTransDetails.Size = New System.Drawing.Size(1329, 302)
        Me.sprTransDetails.TabIndex = 0
        TipAppearance9.BackColor = System.Drawing.SystemColors.Info
        TipAppearance9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance9.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprTransDetails.TextTipAppearance = TipAppearance9
        Me.sprTransDetails.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprTransDetails.VisualStyles = FarPoint.Win.VisualStyles.Off
        '
        'ContextMenuTDS
        '
        Me.ContextMenuTDS.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuTDS.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PrepareChallanForSelectedRecordToolStripMenuItem, Me.PrepareChallanForAllRecordToolStripMenuItem, Me.DeleteTransactionToolStripMenuItem, Me.DeleteAllTransactionToolStripMenuItem, Me.VerifyPANForSelectedQuarterToolStripMenuItem, Me.ClearChallanStatusForSelectedTransactionToolStripMenuItem, Me.PreviewPrintTableToolStripMenuItem, Me.ExportToExcelToolStripMenuItem, Me.UpdatePANAndStatusFromNameFromDeducteeMasterForSelectedTransactionToolStripMenuItem, Me.UpdatePANAndStatusFromNameFromDeducteeMasterForAllTransactionToolStripMenuItem, Me.UpdatePANVerificationFlagFromDeducteeMasterForWhichFlagIsNToolStripMenuItem})
        Me.ContextMenuTDS.Name = "ContextMenuTDS"
        Me.ContextMenuTDS.Size = New System.Drawing.Size(556, 364)
        '
        'PrepareChallanForSelectedRecordToolStripMenuItem
        '
        Me.PrepareChallanForSelectedRecordToolStripMenuItem.Name = "PrepareChallanForSelectedRecordToolStripMenuItem"
        Me.PrepareChallanForSelectedRecordToolStripMenuItem.Size = New System.Drawing.Size(555, 24)
        Me.PrepareChallanForSelectedRecordToolStripMenuItem.Text = "Prepare Challan For Selected Record"
        '
        'PrepareChallanForAllRecordToolStripMenuItem
        '
        Me.PrepareChallanForAllRecordToolStripMenuItem.Name = "PrepareChallanForAllRecordToolStripMenuItem"
        Me.PrepareChallanForAllRecordToolStripMenuItem.Size = New System.Drawing.Size(555, 24)
        Me.PrepareChallanForAllRecordToolStripMenuItem.Text = "Prepare Challan For All Record"
        '
        'DeleteTransactionToolStripMenuItem
        '
        Me.DeleteTransactionToolStripMenuItem.Name = "DeleteTransactionToolStripMenuItem"
        Me.DeleteTransactionToolStripMenuItem.Size = New System.Drawing.Size(555, 24)
        Me.DeleteTransactionToolStripMenuItem.Text = "Delete Selected Transaction"
        '
        'DeleteAllTransactionToolStripMenuItem
        '
        Me.DeleteAllTransactionToolStripMenuItem.Name = "DeleteAllTransactionToolStripMenuItem"
        Me.DeleteAllTransactionToolStripMenuItem.Size = New System.Drawing.Size(555, 24)
        Me.DeleteAllTransactionToolStripMenuItem.Text = "Delete All Transaction"
        '
        'VerifyPANForSelectedQuarterToolStripMenuItem
        '
        Me.VerifyPANForSelectedQuarterToolStripMenuItem.Name = "VerifyPANForSelectedQuarterToolStripMenuItem"
        Me.VerifyPANForSelectedQuarterToolStripMenuItem.Size = New System.Drawing.Size(555, 24)
        Me.VerifyPANForSelectedQuarterToolStripMenuItem.Text = "Verify PAN For Selected Quarter"
        Me.VerifyPANForSelectedQuarterToolStripMenuItem.Visible = False
        '
        'ClearChallanStatusForSelectedTransactionToolStripMenuItem
        '
        Me.ClearChallanStatusForSelectedTransactionToolStripMenuItem.Name = "ClearChallanStatusForSelectedTransactionToolStripMenuItem"
        Me.ClearChallanStatusForSelectedTransactionToolStripMenuItem.Size = New System.Drawing.Size(555, 24)
        Me.ClearChallanStatusForSelectedTransactionToolStripMenuItem.Text = "Clear Challan Status for Selected Transaction"
        '
        'PreviewPrintTableToolStripMenuItem
        '
        Me.PreviewPrintTableToolStripMenuItem.Name = "PreviewPrintTableToolStripMenuItem"
        Me.PreviewPrintTableToolStripMenuItem.Size = New System.Drawing.Size(555, 24)
        Me.PreviewPrintTableToolStripMenuItem.Text = "Preview / Print Table"
        '
        'ExportToExcelToolStripMenuItem
        '
        Me.ExportToExcelToolStripMenuItem.Name = "ExportToExcelToolStripMenuItem"
        Me.ExportToExcelToolStripMenuItem.Size = New System.Drawing.Size(555, 24)
        Me.ExportToExcelToolStripMenuItem.Text = "Export To Excel"
        '
        'UpdatePANAndStatusFromNameFromDeducteeMasterForSelectedTransactionToolStripMenuItem
        '
        Me.UpdatePANAndStatusFromNameFromDeducteeMasterForSelectedTransactionToolStripMenuItem.Name = "UpdatePANAndStatusFromNameFromDeducteeMasterForSelectedTransactionToolStripMenuItem"
        Me.UpdatePANAndStatusFromNameFromDeducteeMasterForSelectedTransactionToolStripMenuItem.Size = New System.Drawing.Size(555, 24)
        Me.UpdatePANAndStatusFromNameFromDeducteeMasterForSelectedTransactionToolStripMenuItem.Text = "Update PAN from Name from Deductee Master for Selected Transaction"
        '
        'UpdatePANAndStatusFromNameFromDeducteeMasterForAllTransactionToolStripMenuItem
        '
        Me.UpdatePANAndStatusFromNameFromDeducteeMasterForAllTransactionToolStripMenuItem.Name = "UpdatePANAndStatusFromNameFromDeducteeMasterForAllTransactionToolStripMenuItem"
        Me.UpdatePANAndStatusFromNameFromDeducteeMasterForAllTransactionToolStripMenuItem.Size = New System.Drawing.Size(555, 24)
        Me.UpdatePANAndStatusFromNameFromDeducteeMasterForAllTransactionToolStripMenuItem.Text = "Update PAN from Name from Deductee Master for All Transaction"
        '
        'UpdatePANVerificationFlagFromDeducteeMasterForWhichFlagIsNToolStripMenuItem
        '
        Me.UpdatePANVerificationFlagFromDeducteeMasterForWhichFlagIsNToolStripMenuItem.Name = "UpdatePANVerificationFlagFromDeducteeMasterForWhichFlagIsNToolStripMenuItem"
        Me.UpdatePANVerificationFlagFromDeducteeMasterForWhichFlagIsNToolStripMenuItem.Size = New System.Drawing.Size(555, 24)
        Me.UpdatePANVerificationFlagFromDeducteeMasterForWhichFlagIsNToolStripMenuItem.Text = "Update PAN Verification Flag from Deductee Master for which Flag is N"
        '
        '
        '
        '
        '
        '
        '
        'sprTransDetails_Sheet1
        '
        Me.sprTransDetails_Sheet1.Reset()
        Me.sprTransDetails_Sheet1.SheetName = "Sheet1"
        'Formulas and custom names must be loaded with R1C1 reference style
        Me.sprTransDetails_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprTransDetails_Sheet1.ColumnCount = 34
        Me.sprTransDetails_Sheet1.RowCount = 5
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "ID"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Updation Mode"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Employee Name"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Employee Ref. No."
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "PAN"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "PAN Flag"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "Date of Payment"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "Date of Deduction"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "Section"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "Amount Paid"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "Total Tax Deducted"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "Tax"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "Surcharge"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "Edu. Cess"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 14).Value = "Total TDS Deposited"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 15).Value = "Amount After TDS"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 16).Value = "Reason for Non/ Lower Deduction"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 17).Value = "Certificate No."
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 18).Value = "Taged Challan ID"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 19).Value = "Deductee Rec. No."
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 20).Value = "PAN Counter"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 21).Value = "Surcharge Applicable"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 22).Value = "Branch"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 23).Value = "Last Employee PAN"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 24).Value = "Last PAN Ref. No"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 25).Value = "Last Total TDS Deducted"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 26).Value = "Last Total TDS Deposited"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 27).Value = "Last TDS"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 28).Value = "Last Surcharge"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 29).Value = "Last Edu. Cess"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 30).Value = "Sex"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 31).Value = "DOB"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 32).Value = "Whether the total amount of tax deducted has been deposited (Yes/No)"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 33).Value = "Error Flag"
        Me.sprTransDetails_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprTransDetails_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprTransDetails_Sheet1.ColumnHeader.Rows.Get(0).Height = 32.0!
        Me.sprTransDetails_Sheet1.Columns.Get(0).Label = "ID"
        Me.sprTransDetails_Sheet1.Columns.Get(0).Locked = True
        Me.sprTransDetails_Sheet1.Columns.Get(1).AllowAutoFilter = True
        Me.sprTransDetails_Sheet1.Columns.Get(1).CellType = TextCellType1
        Me.sprTransDetails_Sheet1.Columns.Get(1).Label = "Updation Mode"
        Me.sprTransDetails_Sheet1.Columns.Get(1).Width = 70.0!
        Me.sprTransDetails_Sheet1.Columns.Get(2).AllowAutoFilter = True
        Me.sprTransDetails_Sheet1.Columns.Get(2).AllowAutoSort = True
        TextCellType2.MaxLength = 150
        Me.sprTransDetails_Sheet1.Columns.Get(2).CellType = TextCellType2
        Me.sprTransDetails_Sheet1.Columns.Get(2).Label = "Employee Name"
        Me.sprTransDetails_Sheet1.Columns.Get(2).Width = 203.0!
        Me.sprTransDetails_Sheet1.Columns.Get(3).AllowAutoFilter = True
        Me.sprTransDetails_Sheet1.Columns.Get(3).CellType = TextCellType3
        Me.sprTransDetails_Sheet1.Columns.Get(3).Label = "Employee Ref. No."
        Me.sprTransDetails_Sheet1.Columns.Get(3).Width = 73.0!
        Me.sprTransDetails_Sheet1.Columns.Get(4).AllowAutoFilter = True
        Me.sprTransDetails_Sheet1.Columns.Get(4).AllowAutoSort = True
        TextCellType4.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        TextCellType4.CharacterSet = FarPoint.Win.Spread.CellType.CharacterSet.AlphaNumeric
        TextCellType4.MaxLength = 10
        Me.sprTransDetails_Sheet1.Columns.Get(4).CellType = TextCellType4
        Me.sprTransDetails_Sheet1.Columns.Get(4).Label = "PAN"
        Me.sprTransDetails_Sheet1.Columns.Get(4).Width = 86.0!
        Me.sprTransDetails_Sheet1.Columns.Get(5).AllowAutoFilter = True
        Me.sprTransDetails_Sheet1.Columns.Get(5).AllowAutoSort = True
        TextCellType5.MaxLength = 2
        Me.sprTransDetails_Sheet1.Columns.Get(5).CellType = TextCellType5
        Me.sprTransDetails_Sheet1.Columns.Get(5).Label = "PAN Flag"
        Me.sprTransDetails_Sheet1.Columns.Get(5).Width = 69.0!
        Me.sprTransDetails_Sheet1.Columns.Get(6).AllowAutoSort = True
        DateTimeCellType1.Calendar = CType(resources.GetObject("DateTimeCellType1.Calendar"), System.Globalization.Calendar)
        DateTimeCellType1.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType1.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType1.DateDefault = New Date(2015, 1, 10, 13, 50, 30, 0)
        DateTimeCellType1.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType1.TimeDefault = New Date(2015, 1, 10, 13, 50, 30, 0)
        DateTimeCellType1.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprTransDetails_Sheet1.Columns.Get(6).CellType = DateTimeCellType1
        Me.sprTransDetails_Sheet1.Columns.Get(6).Label = "Date of Payment"
        Me.sprTransDetails_Sheet1.Columns.Get(6).Width = 69.0!
        Me.sprTransDetails_Sheet1.Columns.Get(7).AllowAutoSort = True
        DateTimeCellType2.Calendar = CType(resources.GetObject("DateTimeCellType2.Calendar"), System.Globalization.Calendar)
        DateTimeCellType2.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType2.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType2.DateDefault = New Date(2015, 1, 10, 13, 50, 30, 0)
        DateTimeCellType2.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType2.TimeDefault = New Date(2015, 1, 10, 13, 50, 30, 0)
        DateTimeCellType2.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprTransDetails_Sheet1.Columns.Get(7).CellType = DateTimeCellType2
        Me.sprTransDetails_Sheet1.Columns.Get(7).Label = "Date of Deduction"
        Me.sprTransDetails_Sheet1.Columns.Get(7).Width = 75.0!
        Me.sprTransDetails_Sheet1.Columns.Get(8).AllowAutoFilter = True
        Me.sprTransDetails_Sheet1.Columns.Get(8).CellType = TextCellType6
        Me.sprTransDetails_Sheet1.Columns.Get(8).Label = "Section"
        Me.sprTransDetails_Sheet1.Columns.Get(8).Width = 63.0!
        Me.sprTransDetails_Sheet1.Columns.Get(9).CellType = NumberCellType1
        Me.sprTransDetails_Sheet1.Columns.Get(9).Label = "Amount Paid"
        Me.sprTransDetails_Sheet1.Columns.Get(9).Width = 76.0!
        Me.sprTransDetails_Sheet1.Columns.Get(10).CellType = NumberCellType2
        Me.sprTransDetails_Sheet1.Columns.Get(10).Label = "Total Tax Deducted"
        NumberCellType3.DecimalPlaces = 2
        NumberCellType3.MaximumValue = 999999999999.99R
        NumberCellType3.MinimumValue = 0R
        Me.sprTransDetails_Sheet1.Columns.Get(11).CellType = NumberCellType3
        Me.sprTransDetails_Sheet1.Columns.Get(11).Label = "Tax"
        Me.sprTransDetails_Sheet1.Columns.Get(11).Width = 69.0!
        NumberCellType4.DecimalPlaces = 2
        NumberCellType4.MaximumValue = 999999999999.99R
        NumberCellType4.MinimumValue = 0R
        Me.sprTransDetails_Sheet1.Columns.Get(12).CellType = NumberCellType4
        Me.sprTransDetails_Sheet1.Columns.Get(12).Label = "Surcharge"
        Me.sprTransDetails_Sheet1.Columns.Get(12).Width = 64.0!
        NumberCellType5.DecimalPlaces = 2
        NumberCellType5.MaximumValue = 999999999999.99R
        NumberCellType5.MinimumValue = 0R
        Me.sprTransDetails_Sheet1.Columns.Get(13).CellType = NumberCellType5
        Me.sprTransDetails_Sheet1.Columns.Get(13).Label = "Edu. Cess"
        Me.sprTransDetails_Sheet1.Columns.Get(13).Width = 47.0!
        NumberCellType6.DecimalPlaces = 2
        NumberCellType6.MaximumValue = 999999999999.99R
        NumberCellType6.MinimumValue = 0R
        Me.sprTransDetails_Sheet1.Columns.Get(14).CellType = NumberCellType6
        Me.sprTransDetails_Sheet1.Columns.Get(14).Label = "Total TDS Deposited"
        Me.sprTransDetails_Sheet1.Columns.Get(14).Width = 62.0!
        NumberCellType7.DecimalPlaces = 2
        NumberCellType7.MaximumValue = 999999999999.99R
        NumberCellType7.MinimumValue = 0R
        Me.sprTransDetails_Sheet1.Columns.Get(15).CellType = NumberCellType7
        Me.sprTransDetails_Sheet1.Columns.Get(15).Label = "Amount After TDS"
        Me.sprTransDetails_Sheet1.Columns.Get(16).AllowAutoFilter = True
        TextCellType7.MaxLength = 2
        Me.sprTransDetails_Sheet1.Columns.Get(16).CellType = TextCellType7
        Me.sprTransDetails_Sheet1.Columns.Get(16).Label = "Reason for Non/ Lower Deduction"
        Me.sprTransDetails_Sheet1.Columns.Get(16).Width = 118.0!
        Me.sprTransDetails_Sheet1.Columns.Get(17).AllowAutoFilter = True
        TextCellType8.MaxLength = 20
        Me.sprTransDetails_Sheet1.Columns.Get(17).CellType = TextCellType8
        Me.sprTransDetails_Sheet1.Columns.Get(17).Label = "Certificate No."
        Me.sprTransDetails_Sheet1.Columns.Get(17).Width = 95.0!
        Me.sprTransDetails_Sheet1.Columns.Get(18).AllowAutoFilter = True
        Me.sprTransDetails_Sheet1.Columns.Get(18).AllowAutoSort = True
        TextCellType9.MaxLength = 500
        Me.sprTransDetails_Sheet1.Columns.Get(18).CellType = TextCellType9
        Me.sprTransDetails_Sheet1.Columns.Get(18).Label = "Taged Challan ID"
        Me.sprTransDetails_Sheet1.Columns.Get(18).Width = 90.0!
        Me.sprTransDetails_Sheet1.Columns.Get(19).CellType = TextCellType10
        Me.sprTransDetails_Sheet1.Columns.Get(19).Label = "Deductee Rec. No."
        Me.sprTransDetails_Sheet1.Columns.Get(19).Locked = True
        Me.sprTransDetails_Sheet1.Columns.Get(20).CellType = TextCellType11
        Me.sprTransDetails_Sheet1.Columns.Get(20).Label = "PAN Counter"
        Me.sprTransDetails_Sheet1.Columns.Get(20).Locked = True
        Me.sprTransDetails_Sheet1.Columns.Get(20).Width = 69.0!
        Me.sprTransDetails_Sheet1.Columns.Get(21).CellType = TextCellType12
        Me.sprTransDetails_Sheet1.Columns.Get(21).Label = "Surcharge Applicable"
        Me.sprTransDetails_Sheet1.Columns.Get(21).Locked = True
        Me.sprTransDetails_Sheet1.Columns.Get(22).Label = "Branch"
        Me.sprTransDetails_Sheet1.Columns.Get(22).Locked = True
        TextCellType13.MaxLength = 10
        Me.sprTransDetails_Sheet1.Columns.Get(23).CellType = TextCellType13
        Me.sprTransDetails_Sheet1.Columns.Get(23).Label = "Last Employee PAN"
        Me.sprTransDetails_Sheet1.Columns.Get(23).Locked = True
        Me.sprTransDetails_Sheet1.Columns.Get(23).Width = 88.0!
        TextCellType14.MaxLength = 10
        Me.sprTransDetails_Sheet1.Columns.Get(24).CellType = TextCellType14
        Me.sprTransDetails_Sheet1.Columns.Get(24).Label = "Last PAN Ref. No"
        Me.sprTransDetails_Sheet1.Columns.Get(24).Locked = True
        Me.sprTransDetails_Sheet1.Columns.Get(24).Width = 83.0!
        NumberCellType8.DecimalPlaces = 2
        NumberCellType8.MaximumValue = 999999999999.99R
        NumberCellType8.MinimumValue = 0R
        Me.sprTransDetails_Sheet1.Columns.Get(25).CellType = NumberCellType8
        Me.sprTransDetails_Sheet1.Columns.Get(25).Label = "Last Total TDS Deducted"
        Me.sprTransDetails_Sheet1.Columns.Get(25).Locked = True
        Me.sprTransDetails_Sheet1.Columns.Get(25).Width = 92.0!
        NumberCellType9.DecimalPlaces = 2
        NumberCellType9.MaximumValue = 999999999999.99R
        NumberCellType9.MinimumValue = 0R
        Me.sprTransDetails_Sheet1.Columns.Get(26).CellType = NumberCellType9
        Me.sprTransDetails_Sheet1.Columns.Get(26).Label = "Last Total TDS Deposited"
        Me.sprTransDetails_Sheet1.Columns.Get(26).Locked = True
        Me.sprTransDetails_Sheet1.Columns.Get(26).Width = 92.0!
        NumberCellType10.DecimalPlaces = 2
        NumberCellType10.MaximumValue = 999999999999.99R
        NumberCellType10.MinimumValue = 0R
        Me.sprTransDetails_Sheet1.Columns.Get(27).CellType = NumberCellType10
        Me.sprTransDetails_Sheet1.Columns.Get(27).Label = "Last TDS"
        Me.sprTransDetails_Sheet1.Columns.Get(27).Locked = True
        NumberCellType11.DecimalPlaces = 2
        NumberCellType11.MaximumValue = 999999999999.99R
        NumberCellType11.MinimumValue = 0R
        Me.sprTransDetails_Sheet1.Columns.Get(28).CellType = NumberCellType11
        Me.sprTransDetails_Sheet1.Columns.Get(28).Label = "Last Surcharge"
        Me.sprTransDetails_Sheet1.Columns.Get(28).Locked = True
        NumberCellType12.DecimalPlaces = 2
        NumberCellType12.MaximumValue = 999999999999.99R
        NumberCellType12.MinimumValue = 0R
        Me.sprTransDetails_Sheet1.Columns.Get(29).CellType = NumberCellType12
        Me.sprTransDetails_Sheet1.Columns.Get(29).Label = "Last Edu. Cess"
        Me.sprTransDetails_Sheet1.Columns.Get(29).Locked = True
        Me.sprTransDetails_Sheet1.Columns.Get(30).AllowAutoFilter = True
        Me.sprTransDetails_Sheet1.Columns.Get(30).CellType = TextCellType15
        Me.sprTransDetails_Sheet1.Columns.Get(30).Label = "Sex"
        Me.sprTransDetails_Sheet1.Columns.Get(30).Locked = True
        Me.sprTransDetails_Sheet1.Columns.Get(31).CellType = TextCellType16
        Me.sprTransDetails_Sheet1.Columns.Get(31).Label = "DOB"
        Me.sprTransDetails_Sheet1.Columns.Get(31).Locked = True
        Me.sprTransDetails_Sheet1.Columns.Get(32).AllowAutoFilter = True
        Me.sprTransDetails_Sheet1.Columns.Get(32).Label = "Whether the total amount of tax deducted has been deposited (Yes/No)"
        Me.sprTransDetails_Sheet1.Columns.Get(33).AllowAutoFilter = True
        Me.sprTransDetails_Sheet1.Columns.Get(33).Label = "Error Flag"
        Me.sprTransDetails_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprTransDetails_Sheet1.LockBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprTransDetails_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ExtendedSelect
        CType(Me.sprTransDetails_Sheet1.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = True
        Me.sprTransDetails_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprTransDetails_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprTransDetails_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprTransDetails_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.MultiRange
        Me.sprTransDetails_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.sprTransDetails_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprTransDetails_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprTransDetails_Sheet1.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprTransDetails_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        Me.sprTransDetails.SetViewportLeftColumn(0, 0, 2)
        '
        'Panel2
        '
        Me.Panel2.BackgroundImage = CType(resources.GetObject("Panel2.BackgroundImage"), System.Drawing.Image)
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel2.Controls.Add(Me.sprEntry)
        Me.Panel2.Location = New System.Drawing.Point(3, 101)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1359, 231)
        Me.Panel2.TabIndex = 91
        '
        'sprEntry
        '
        Me.sprEntry.About = "3.0.2004.2005"
        Me.sprEntry.AccessibleDescription = "sprEntry, Sheet1, Row 0, Column 0, Payment Date"
        Me.sprEntry.BackColor = System.Drawing.Color.Transparent
        Me.sprEntry.BackgroundImage = CType(resources.GetObject("sprEntry.BackgroundImage"), System.Drawing.Image)
        Me.sprEntry.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprEntry.ButtonDrawMode = FarPoint.Win.Spread.ButtonDrawModes.CurrentCell
        Me.sprEntry.ContextMenuStrip = Me.ContextMenuStripEntry
        Me.sprEntry.EditModeReplace = True
        Me.sprEntry.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprEntry.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        Me.sprEntry.Location = New System.Drawing.Point(4, 4)
        Me.sprEntry.Margin = New System.Windows.Forms.Padding(4)
        Me.sprEntry.Name = "sprEntry"
        Me.sprEntry.RetainSelectionBlock = False
        Me.sprEntry.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprEntry.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprEntry_Sheet1})
        Me.sprEntry.Size = New System.Drawing.Size(1353, 223)
        Me.sprEntry.TabIndex = 0
        TipAppearance17.BackColor = System.Drawing.SystemColors.Info
        TipAppearance17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance17.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprEntry.TextTipAppearance = TipAppearance17
        Me.sprEntry.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        Me.sprEntry.VisualStyles = FarPoint.Win.VisualStyles.Off
        '
        'ContextMenuStripEntry
        '
        Me.ContextMenuStripEntry.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStripEntry.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddNewEmployeeToolStripMenuItem})
        Me.ContextMenuStripEntry.Name = "ContextMenuStripEntry"
        Me.ContextMenuStripEntry.Size = New System.Drawing.Size(211, 28)
        '
        'AddNewEmployeeToolStripMenuItem
        '
        Me.AddNewEmployeeToolStripMenuItem.Name = "AddNewEmployeeToolStripMenuItem"
        Me.AddNewEmployeeToolStripMenuItem.Size = New System.Drawing.Size(210, 24)
        Me.AddNewEmployeeToolStripMenuItem.Text = "Add New Employee"
        '
        'sprEntry_Sheet1
        '
        Me.sprEntry_Sheet1.Reset()
        Me.sprEntry_Sheet1.SheetName = "Sheet1"
        'Formulas and custom names must be loaded with R1C1 reference style
        Me.sprEntry_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprEntry_Sheet1.ColumnCount = 8
        Me.sprEntry_Sheet1.RowCount = 7
        Me.sprEntry_Sheet1.Cells.Get(0, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(0, 0).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(0, 0).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(0, 0).Value = "Payment Date"
        Me.sprEntry_Sheet1.Cells.Get(0, 1).BackColor = System.Drawing.Color.White
        DateTimeCellType3.Calendar = CType(resources.GetObject("DateTimeCellType3.Calendar"), System.Globalization.Calendar)
        DateTimeCellType3.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType3.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType3.DateDefault = New Date(2013, 11, 2, 14, 54, 14, 0)
        DateTimeCellType3.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType3.EditorValue = FarPoint.Win.Spread.CellType.DateTimeEditorValue.String
        DateTimeCellType3.TimeDefault = New Date(2013, 11, 2, 14, 54, 14, 0)
        DateTimeCellType3.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprEntry_Sheet1.Cells.Get(0, 1).CellType = DateTimeCellType3
        Me.sprEntry_Sheet1.Cells.Get(0, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(0, 1).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprEntry_Sheet1.Cells.Get(0, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprEntry_Sheet1.Cells.Get(0, 2).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(0, 2).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(0, 2).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(0, 2).Value = "   Surcharge Applicable"
        Me.sprEntry_Sheet1.Cells.Get(0, 3).BackColor = System.Drawing.Color.White
        ComboBoxCellType1.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType1.Items = New String() {"Yes", "No"}
        Me.sprEntry_Sheet1.Cells.Get(0, 3).CellType = ComboBoxCellType1
        Me.sprEntry_Sheet1.Cells.Get(0, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(0, 3).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(0, 3).Value = "No"
        Me.sprEntry_Sheet1.Cells.Get(0, 4).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(0, 4).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(0, 4).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(0, 4).Value = "   Reason for Non-Deduction"
        Me.sprEntry_Sheet1.Cells.Get(0, 5).BackColor = System.Drawing.Color.Transparent
        ComboBoxCellType2.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType2.Items = New String() {"A-In case of lower deduction on account of certificate under section 395(1)", "C-In case of deduction of tax at higher rate due to non-availability of PAN"}
        ComboBoxCellType2.ListWidth = 0
        Me.sprEntry_Sheet1.Cells.Get(0, 5).CellType = ComboBoxCellType2
        Me.sprEntry_Sheet1.Cells.Get(0, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(0, 5).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(0, 5).Locked = False
        Me.sprEntry_Sheet1.Cells.Get(0, 6).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(0, 6).Value = "Trans ID"
        NumberCellType13.DecimalPlaces = 0
        NumberCellType13.MaximumValue = 10000000000.0R
        NumberCellType13.MinimumValue = 0R
        Me.sprEntry_Sheet1.Cells.Get(0, 7).CellType = NumberCellType13
        Me.sprEntry_Sheet1.Cells.Get(0, 7).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(1, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(1, 0).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(1, 0).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(1, 0).Value = "Deduction Date"
        Me.sprEntry_Sheet1.Cells.Get(1, 1).BackColor = System.Drawing.Color.White
        DateTimeCellType4.Calendar = CType(resources.GetObject("DateTimeCellType4.Calendar"), System.Globalization.Calendar)
        DateTimeCellType4.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType4.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType4.DateDefault = New Date(2013, 11, 2, 14, 54, 14, 0)
        DateTimeCellType4.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType4.EditorValue = FarPoint.Win.Spread.CellType.DateTimeEditorValue.String
        DateTimeCellType4.TimeDefault = New Date(2013, 11, 2, 14, 54, 14, 0)
        DateTimeCellType4.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprEntry_Sheet1.Cells.Get(1, 1).CellType = DateTimeCellType4
        Me.sprEntry_Sheet1.Cells.Get(1, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(1, 1).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(1, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprEntry_Sheet1.Cells.Get(1, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprEntry_Sheet1.Cells.Get(1, 2).BackColor = System.Drawing.Color.Transparent
        TextCellType17.WordWrap = True
        Me.sprEntry_Sheet1.Cells.Get(1, 2).CellType = TextCellType17
        Me.sprEntry_Sheet1.Cells.Get(1, 2).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(1, 2).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(1, 2).Value = "   Total Tax Deducted"
        Me.sprEntry_Sheet1.Cells.Get(1, 3).BackColor = System.Drawing.Color.White
        NumberCellType14.DecimalPlaces = 2
        NumberCellType14.MaximumValue = 99999999999999.0R
        NumberCellType14.MinimumValue = 0R
        Me.sprEntry_Sheet1.Cells.Get(1, 3).CellType = NumberCellType14
        Me.sprEntry_Sheet1.Cells.Get(1, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(1, 3).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(1, 3).Value = 0.0R
        Me.sprEntry_Sheet1.Cells.Get(1, 4).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(1, 4).Value = "   Certificate No."
        TextCellType18.MaxLength = 20
        Me.sprEntry_Sheet1.Cells.Get(1, 5).CellType = TextCellType18
        Me.sprEntry_Sheet1.Cells.Get(1, 6).Locked = True
    End Sub
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSalaryTDSComputation))
        Dim Challan_CurrencyCellType1 As New FarPoint.Win.Spread.CellType.TextCellType
        Dim Challan_ComboBoxCellType1 As New FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim Challan_NumberCellType1 As New FarPoint.Win.Spread.CellType.NumberCellType
        Dim Challan_CurrencyCellType2 As New FarPoint.Win.Spread.CellType.TextCellType
        Dim Challan_CurrencyCellType3 As New FarPoint.Win.Spread.CellType.TextCellType
        Dim Challan_CurrencyCellType4 As New FarPoint.Win.Spread.CellType.TextCellType
        Dim Challan_NumberCellType2 As New FarPoint.Win.Spread.CellType.NumberCellType
        Dim Challan_CurrencyCellType5 As New FarPoint.Win.Spread.CellType.TextCellType
        Dim Challan_CurrencyCellType6 As New FarPoint.Win.Spread.CellType.TextCellType
        Dim Challan_ComboBoxCellType2 As New FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim Challan_NumberCellType3 As New FarPoint.Win.Spread.CellType.NumberCellType
        Dim Challan_CurrencyCellType7 As New FarPoint.Win.Spread.CellType.TextCellType
        Dim Challan_CurrencyCellType8 As New FarPoint.Win.Spread.CellType.TextCellType
        Dim Challan_NumberCellType4 As New FarPoint.Win.Spread.CellType.NumberCellType
        Dim Challan_NumberCellType5 As New FarPoint.Win.Spread.CellType.NumberCellType
        Dim Challan_NumberCellType6 As New FarPoint.Win.Spread.CellType.NumberCellType
        Dim Challan_CurrencyCellType9 As New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType1 As New FarPoint.Win.LineBorder(System.Drawing.SystemColors.WindowFrame)
        Dim Challan_TextCellType10 As New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType2 As New FarPoint.Win.LineBorder(System.Drawing.SystemColors.WindowFrame)
        Dim Challan_ComboBoxCellType3 As New FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim Challan_TipAppearance1 As New FarPoint.Win.Spread.TipAppearance
        Dim Challan_ComboBoxCellType4 As New FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim Challan_ComboBoxCellType5 As New FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim Challan_ComboBoxCellType6 As New FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim Challan_TextCellType11 As New FarPoint.Win.Spread.CellType.TextCellType
        Dim Challan_TextCellType12 As New FarPoint.Win.Spread.CellType.TextCellType
        Dim Challan_DateTimeCellType5 As New FarPoint.Win.Spread.CellType.DateTimeCellType
        Dim Challan_ComboBoxCellType7 As New FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim Challan_NumberCellType7 As New FarPoint.Win.Spread.CellType.NumberCellType
        Dim Challan_NumberCellType8 As New FarPoint.Win.Spread.CellType.NumberCellType
        Dim Challan_ComboBoxCellType8 As New FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim Challan_NumberCellType9 As New FarPoint.Win.Spread.CellType.NumberCellType
        Dim Challan_NumberCellType10 As New FarPoint.Win.Spread.CellType.NumberCellType
        Dim Challan_NumberCellType11 As New FarPoint.Win.Spread.CellType.NumberCellType
        Dim Challan_DateTimeCellType6 As New FarPoint.Win.Spread.CellType.DateTimeCellType
        Dim Challan_TextCellType13 As New FarPoint.Win.Spread.CellType.TextCellType
        Dim Challan_DateTimeCellType7 As New FarPoint.Win.Spread.CellType.DateTimeCellType
        Dim Challan_TextCellType14 As New FarPoint.Win.Spread.CellType.TextCellType
        Dim Challan_ComboBoxCellType9 As New FarPoint.Win.Spread.CellType.ComboBoxCellType

        sprEntry_Sheet1.Cells.Get(1, 6).Value = "Deductee Rec No"
        sprEntry_Sheet1.Cells.Get(1, 7).CellType = Challan_CurrencyCellType1
        sprEntry_Sheet1.Cells.Get(1, 7).Locked = True
        sprEntry_Sheet1.Cells.Get(2, 0).BackColor = System.Drawing.Color.Transparent
        sprEntry_Sheet1.Cells.Get(2, 0).Locked = True
        sprEntry_Sheet1.Cells.Get(2, 0).TabStop = False
        sprEntry_Sheet1.Cells.Get(2, 0).Value = "Employee Name"
        sprEntry_Sheet1.Cells.Get(2, 1).BackColor = System.Drawing.Color.White
        Challan_ComboBoxCellType1.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        sprEntry_Sheet1.Cells.Get(2, 1).CellType = Challan_ComboBoxCellType1
        sprEntry_Sheet1.Cells.Get(2, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        sprEntry_Sheet1.Cells.Get(2, 1).ForeColor = System.Drawing.Color.Purple
        sprEntry_Sheet1.Cells.Get(2, 2).BackColor = System.Drawing.Color.Transparent
        sprEntry_Sheet1.Cells.Get(2, 2).Locked = True
        sprEntry_Sheet1.Cells.Get(2, 2).TabStop = False
        sprEntry_Sheet1.Cells.Get(2, 2).Value = "   Tax"
        sprEntry_Sheet1.Cells.Get(2, 3).BackColor = System.Drawing.Color.White
        Challan_NumberCellType1.DecimalPlaces = 2
        Challan_NumberCellType1.MaximumValue = 99999999999999.0R
        Challan_NumberCellType1.MinimumValue = 0.0R
        sprEntry_Sheet1.Cells.Get(2, 3).CellType = Challan_NumberCellType1
        sprEntry_Sheet1.Cells.Get(2, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        sprEntry_Sheet1.Cells.Get(2, 3).ForeColor = System.Drawing.Color.Purple
        sprEntry_Sheet1.Cells.Get(2, 3).Value = 0.0R
        sprEntry_Sheet1.Cells.Get(2, 4).BackColor = System.Drawing.Color.Transparent
        sprEntry_Sheet1.Cells.Get(2, 4).Locked = True
        sprEntry_Sheet1.Cells.Get(2, 4).TabStop = False
        sprEntry_Sheet1.Cells.Get(2, 4).Value = "   PAN"
        sprEntry_Sheet1.Cells.Get(2, 5).BackColor = System.Drawing.Color.Transparent
        Challan_CurrencyCellType2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Challan_CurrencyCellType2.MaxLength = 10
        sprEntry_Sheet1.Cells.Get(2, 5).CellType = Challan_CurrencyCellType2
        sprEntry_Sheet1.Cells.Get(2, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        sprEntry_Sheet1.Cells.Get(2, 5).ForeColor = System.Drawing.Color.Purple
        sprEntry_Sheet1.Cells.Get(2, 5).Note = resources.GetString("resource.Note")
        sprEntry_Sheet1.Cells.Get(2, 6).BackColor = System.Drawing.Color.Transparent
        sprEntry_Sheet1.Cells.Get(2, 6).Locked = True
        sprEntry_Sheet1.Cells.Get(2, 6).TabStop = False
        sprEntry_Sheet1.Cells.Get(2, 6).Value = "Tagged Challan ID"
        sprEntry_Sheet1.Cells.Get(2, 7).CellType = Challan_CurrencyCellType3
        sprEntry_Sheet1.Cells.Get(2, 7).Locked = True
        sprEntry_Sheet1.Cells.Get(3, 0).BackColor = System.Drawing.Color.Transparent
        sprEntry_Sheet1.Cells.Get(3, 0).Locked = True
        sprEntry_Sheet1.Cells.Get(3, 0).TabStop = False
        sprEntry_Sheet1.Cells.Get(3, 0).Value = "Employee Ref. No."
        sprEntry_Sheet1.Cells.Get(3, 1).BackColor = System.Drawing.Color.White
        sprEntry_Sheet1.Cells.Get(3, 1).CellType = Challan_CurrencyCellType4
        sprEntry_Sheet1.Cells.Get(3, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        sprEntry_Sheet1.Cells.Get(3, 1).ForeColor = System.Drawing.Color.Purple
        sprEntry_Sheet1.Cells.Get(3, 2).BackColor = System.Drawing.Color.Transparent
        sprEntry_Sheet1.Cells.Get(3, 2).Locked = True
        sprEntry_Sheet1.Cells.Get(3, 2).TabStop = False
        sprEntry_Sheet1.Cells.Get(3, 2).Value = "   Surcharge"
        sprEntry_Sheet1.Cells.Get(3, 3).BackColor = System.Drawing.Color.White
        Challan_NumberCellType2.DecimalPlaces = 2
        Challan_NumberCellType2.MaximumValue = 99999999999999.0R
        Challan_NumberCellType2.MinimumValue = 0.0R
        sprEntry_Sheet1.Cells.Get(3, 3).CellType = Challan_NumberCellType2
        sprEntry_Sheet1.Cells.Get(3, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        sprEntry_Sheet1.Cells.Get(3, 3).ForeColor = System.Drawing.Color.Purple
        sprEntry_Sheet1.Cells.Get(3, 3).Value = 0.0R
        sprEntry_Sheet1.Cells.Get(3, 4).BackColor = System.Drawing.Color.Transparent
        sprEntry_Sheet1.Cells.Get(3, 4).Locked = True
        sprEntry_Sheet1.Cells.Get(3, 4).TabStop = False
        sprEntry_Sheet1.Cells.Get(3, 4).Value = "   PAN Flag"
        sprEntry_Sheet1.Cells.Get(3, 5).BackColor = System.Drawing.Color.Transparent
        sprEntry_Sheet1.Cells.Get(3, 5).CellType = Challan_CurrencyCellType5
        sprEntry_Sheet1.Cells.Get(3, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        sprEntry_Sheet1.Cells.Get(3, 5).ForeColor = System.Drawing.Color.Purple
        sprEntry_Sheet1.Cells.Get(3, 5).Locked = True
        sprEntry_Sheet1.Cells.Get(3, 6).BackColor = System.Drawing.Color.Transparent
        sprEntry_Sheet1.Cells.Get(3, 6).Locked = True
        sprEntry_Sheet1.Cells.Get(3, 6).TabStop = False
        sprEntry_Sheet1.Cells.Get(3, 6).Value = "Sex"
        sprEntry_Sheet1.Cells.Get(3, 7).CellType = Challan_CurrencyCellType6
        sprEntry_Sheet1.Cells.Get(4, 0).BackColor = System.Drawing.Color.Transparent
        sprEntry_Sheet1.Cells.Get(4, 0).Locked = True
        sprEntry_Sheet1.Cells.Get(4, 0).TabStop = False
        sprEntry_Sheet1.Cells.Get(4, 0).Value = "Section"
        sprEntry_Sheet1.Cells.Get(4, 1).BackColor = System.Drawing.Color.White
        Challan_ComboBoxCellType2.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        Challan_ComboBoxCellType2.EditorValue = FarPoint.Win.Spread.CellType.EditorValue.ItemData
        Challan_ComboBoxCellType2.ItemData = New String() {"1001", "1002", "1003", "1032"}
        Challan_ComboBoxCellType2.Items = New String() {"1001-Payment to Government employees other than Union Government employees", "1002-Payment to employees other than Government employees", "1003-Payment to Indian Government employees", "1032-Payment to Specified Senior Citizen"}
        sprEntry_Sheet1.Cells.Get(4, 1).CellType = Challan_ComboBoxCellType2
        sprEntry_Sheet1.Cells.Get(4, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        sprEntry_Sheet1.Cells.Get(4, 1).ForeColor = System.Drawing.Color.Purple
        sprEntry_Sheet1.Cells.Get(4, 1).Value = "92B"
        sprEntry_Sheet1.Cells.Get(4, 2).BackColor = System.Drawing.Color.Transparent
        sprEntry_Sheet1.Cells.Get(4, 2).Locked = True
        sprEntry_Sheet1.Cells.Get(4, 2).TabStop = False
        sprEntry_Sheet1.Cells.Get(4, 2).Value = "   Education Cess"
        sprEntry_Sheet1.Cells.Get(4, 3).BackColor = System.Drawing.Color.White
        Challan_NumberCellType3.DecimalPlaces = 2
        Challan_NumberCellType3.MaximumValue = 99999999999999.0R
        Challan_NumberCellType3.MinimumValue = 0.0R
        sprEntry_Sheet1.Cells.Get(4, 3).CellType = Challan_NumberCellType3
        sprEntry_Sheet1.Cells.Get(4, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        sprEntry_Sheet1.Cells.Get(4, 3).ForeColor = System.Drawing.Color.Purple
        sprEntry_Sheet1.Cells.Get(4, 3).Value = 0.0R
        sprEntry_Sheet1.Cells.Get(4, 4).BackColor = System.Drawing.Color.Transparent
        sprEntry_Sheet1.Cells.Get(4, 4).Locked = True
        sprEntry_Sheet1.Cells.Get(4, 4).TabStop = False
        sprEntry_Sheet1.Cells.Get(4, 4).Value = "   Branch"
        sprEntry_Sheet1.Cells.Get(4, 5).BackColor = System.Drawing.Color.Transparent
        sprEntry_Sheet1.Cells.Get(4, 5).CellType = Challan_CurrencyCellType7
        sprEntry_Sheet1.Cells.Get(4, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        sprEntry_Sheet1.Cells.Get(4, 5).ForeColor = System.Drawing.Color.Purple
        sprEntry_Sheet1.Cells.Get(4, 5).Locked = True
        sprEntry_Sheet1.Cells.Get(4, 6).Locked = True
        sprEntry_Sheet1.Cells.Get(4, 6).Value = "DOB"
        sprEntry_Sheet1.Cells.Get(4, 7).CellType = Challan_CurrencyCellType8
        sprEntry_Sheet1.Cells.Get(5, 0).BackColor = System.Drawing.Color.Transparent
        sprEntry_Sheet1.Cells.Get(5, 0).Locked = True
        sprEntry_Sheet1.Cells.Get(5, 0).TabStop = False
        sprEntry_Sheet1.Cells.Get(5, 0).Value = "Amount Paid / Credited"
        sprEntry_Sheet1.Cells.Get(5, 1).BackColor = System.Drawing.Color.White
        Challan_NumberCellType4.DecimalPlaces = 2
        Challan_NumberCellType4.MaximumValue = 99999999999999.0R
        Challan_NumberCellType4.MinimumValue = 0.0R
        sprEntry_Sheet1.Cells.Get(5, 1).CellType = Challan_NumberCellType4
        sprEntry_Sheet1.Cells.Get(5, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        sprEntry_Sheet1.Cells.Get(5, 1).ForeColor = System.Drawing.Color.Purple
        sprEntry_Sheet1.Cells.Get(5, 1).Value = 0.0R
        sprEntry_Sheet1.Cells.Get(5, 2).BackColor = System.Drawing.Color.Transparent
        sprEntry_Sheet1.Cells.Get(5, 2).Locked = True
        sprEntry_Sheet1.Cells.Get(5, 2).TabStop = False
        sprEntry_Sheet1.Cells.Get(5, 2).Value = "   Total TDS"
        sprEntry_Sheet1.Cells.Get(5, 3).BackColor = System.Drawing.Color.Transparent
        Challan_NumberCellType5.DecimalPlaces = 2
        Challan_NumberCellType5.MaximumValue = 99999999999999.0R
        Challan_NumberCellType5.MinimumValue = 0.0R
        sprEntry_Sheet1.Cells.Get(5, 3).CellType = Challan_NumberCellType5
        sprEntry_Sheet1.Cells.Get(5, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        sprEntry_Sheet1.Cells.Get(5, 3).ForeColor = System.Drawing.Color.Purple
        sprEntry_Sheet1.Cells.Get(5, 3).Formula = "R[-3]C+R[-2]C+R[-1]C"
        sprEntry_Sheet1.Cells.Get(5, 3).Locked = True
        sprEntry_Sheet1.Cells.Get(5, 3).Value = 0.0R
        sprEntry_Sheet1.Cells.Get(5, 4).BackColor = System.Drawing.Color.Transparent
        sprEntry_Sheet1.Cells.Get(5, 4).Locked = True
        sprEntry_Sheet1.Cells.Get(5, 4).TabStop = False
        sprEntry_Sheet1.Cells.Get(5, 4).Value = "   Amount After TDS"
        sprEntry_Sheet1.Cells.Get(5, 5).BackColor = System.Drawing.Color.Transparent
        Challan_NumberCellType6.DecimalPlaces = 2
        Challan_NumberCellType6.MaximumValue = 99999999999999.0R
        Challan_NumberCellType6.MinimumValue = 0.0R
        sprEntry_Sheet1.Cells.Get(5, 5).CellType = Challan_NumberCellType6
        sprEntry_Sheet1.Cells.Get(5, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        sprEntry_Sheet1.Cells.Get(5, 5).ForeColor = System.Drawing.Color.Purple
        sprEntry_Sheet1.Cells.Get(5, 5).Formula = "RC[-4]-RC[-2]"
        sprEntry_Sheet1.Cells.Get(5, 5).Locked = True
        sprEntry_Sheet1.Cells.Get(5, 5).Value = 0.0R
        sprEntry_Sheet1.Cells.Get(5, 6).Locked = True
        sprEntry_Sheet1.Cells.Get(5, 6).Value = "PAN Counter"
        sprEntry_Sheet1.Cells.Get(5, 7).CellType = Challan_CurrencyCellType9
        sprEntry_Sheet1.Cells.Get(5, 7).Locked = True
        sprEntry_Sheet1.Cells.Get(6, 0).Border = TextCellType1
        Challan_TextCellType10.WordWrap = True
        sprEntry_Sheet1.Cells.Get(6, 0).CellType = Challan_TextCellType10
        sprEntry_Sheet1.Cells.Get(6, 0).ColumnSpan = 3
        sprEntry_Sheet1.Cells.Get(6, 0).Locked = True
        sprEntry_Sheet1.Cells.Get(6, 0).Value = "Whether the total amount of tax deducted has been deposited (Yes/No)"
        sprEntry_Sheet1.Cells.Get(6, 3).Border = TextCellType2
        Challan_ComboBoxCellType3.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        Challan_ComboBoxCellType3.Items = New String() {"Y", "N"}
        sprEntry_Sheet1.Cells.Get(6, 3).CellType = Challan_ComboBoxCellType3
        sprEntry_Sheet1.Cells.Get(6, 3).Value = ""
        sprEntry_Sheet1.ColumnHeader.Visible = False
        sprEntry_Sheet1.Columns.Get(0).Locked = True
        sprEntry_Sheet1.Columns.Get(0).Width = 147.0!
        sprEntry_Sheet1.Columns.Get(1).Width = 250.0!
        sprEntry_Sheet1.Columns.Get(2).Locked = True
        sprEntry_Sheet1.Columns.Get(2).Width = 204.0!
        sprEntry_Sheet1.Columns.Get(3).Width = 120.0!
        sprEntry_Sheet1.Columns.Get(4).Width = 173.0!
        sprEntry_Sheet1.Columns.Get(5).Width = 105.0!
        sprEntry_Sheet1.Columns.Get(6).Locked = False
        sprEntry_Sheet1.Columns.Get(6).Visible = False
        sprEntry_Sheet1.Columns.Get(6).Width = 118.0!
        sprEntry_Sheet1.Columns.Get(7).Locked = True
        sprEntry_Sheet1.Columns.Get(7).Visible = False
        sprEntry_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        sprEntry_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        sprEntry_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        sprEntry_Sheet1.HorizontalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.Flat, System.Drawing.Color.Transparent)
        CType(sprEntry_Sheet1.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = True
        sprEntry_Sheet1.RowHeader.Visible = False
        sprEntry_Sheet1.Rows.Get(0).Height = 24.0!
        sprEntry_Sheet1.Rows.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        sprEntry_Sheet1.Rows.Get(1).Height = 24.0!
        sprEntry_Sheet1.Rows.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        sprEntry_Sheet1.Rows.Get(2).Height = 24.0!
        sprEntry_Sheet1.Rows.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        sprEntry_Sheet1.Rows.Get(3).Height = 24.0!
        sprEntry_Sheet1.Rows.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        sprEntry_Sheet1.Rows.Get(4).Height = 24.0!
        sprEntry_Sheet1.Rows.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        sprEntry_Sheet1.Rows.Get(5).Height = 24.0!
        sprEntry_Sheet1.Rows.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        sprEntry_Sheet1.Rows.Get(6).Height = 26.0!
        sprEntry_Sheet1.VerticalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.Flat, System.Drawing.Color.Transparent)
        sprEntry_Sheet1.VisualStyles = FarPoint.Win.VisualStyles.Off
        sprEntry_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(1260, 670)
        Me.Label23.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(64, 17)
        Me.Label23.TabIndex = 90
        Me.Label23.Text = "Unmatch"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(1260, 649)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(77, 17)
        Me.Label20.TabIndex = 89
        Me.Label20.Text = "No Challan"
        '
        'lblUnmatch
        '
        Me.lblUnmatch.BackColor = System.Drawing.Color.White
        Me.lblUnmatch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblUnmatch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUnmatch.ForeColor = System.Drawing.Color.Purple
        Me.lblUnmatch.Location = New System.Drawing.Point(1239, 670)
        Me.lblUnmatch.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblUnmatch.Name = "lblUnmatch"
        Me.lblUnmatch.Size = New System.Drawing.Size(17, 16)
        Me.lblUnmatch.TabIndex = 88
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.White
        Me.Label18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Purple
        Me.Label18.Location = New System.Drawing.Point(1239, 649)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(17, 16)
        Me.Label18.TabIndex = 87
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(1127, 670)
        Me.Label22.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(90, 17)
        Me.Label22.TabIndex = 86
        Me.Label22.Text = "Partial Match"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(1013, 670)
        Me.Label21.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(46, 17)
        Me.Label21.TabIndex = 85
        Me.Label21.Text = "Match"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(1013, 649)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(167, 17)
        Me.Label16.TabIndex = 84
        Me.Label16.Text = "Challan Generated / Paid"
        '
        'lblPartialMAtch
        '
        Me.lblPartialMAtch.BackColor = System.Drawing.Color.LightPink
        Me.lblPartialMAtch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPartialMAtch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPartialMAtch.ForeColor = System.Drawing.Color.Purple
        Me.lblPartialMAtch.Location = New System.Drawing.Point(1107, 670)
        Me.lblPartialMAtch.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPartialMAtch.Name = "lblPartialMAtch"
        Me.lblPartialMAtch.Size = New System.Drawing.Size(17, 16)
        Me.lblPartialMAtch.TabIndex = 83
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(901, 670)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(92, 17)
        Me.Label8.TabIndex = 82
        Me.Label8.Text = "Challan Color"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(901, 649)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(86, 17)
        Me.Label7.TabIndex = 81
        Me.Label7.Text = "Trans. Color"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.PaleGreen
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Purple
        Me.Label6.Location = New System.Drawing.Point(995, 649)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(17, 16)
        Me.Label6.TabIndex = 80
        '
        'lblMatch
        '
        Me.lblMatch.BackColor = System.Drawing.Color.PaleGreen
        Me.lblMatch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMatch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMatch.ForeColor = System.Drawing.Color.Purple
        Me.lblMatch.Location = New System.Drawing.Point(995, 670)
        Me.lblMatch.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblMatch.Name = "lblMatch"
        Me.lblMatch.Size = New System.Drawing.Size(17, 16)
        Me.lblMatch.TabIndex = 79
        '
        'txtChallanTotal
        '
        Me.txtChallanTotal.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtChallanTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtChallanTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtChallanTotal.Location = New System.Drawing.Point(781, 661)
        Me.txtChallanTotal.Margin = New System.Windows.Forms.Padding(4)
        Me.txtChallanTotal.Name = "txtChallanTotal"
        Me.txtChallanTotal.Size = New System.Drawing.Size(111, 23)
        Me.txtChallanTotal.TabIndex = 78
        Me.txtChallanTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(777, 646)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(119, 17)
        Me.Label11.TabIndex = 77
        Me.Label11.Text = "Challan Amt Total"
        '
        'txtTDSTotal
        '
        Me.txtTDSTotal.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtTDSTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTDSTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTDSTotal.Location = New System.Drawing.Point(647, 661)
        Me.txtTDSTotal.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTDSTotal.Name = "txtTDSTotal"
        Me.txtTDSTotal.Size = New System.Drawing.Size(111, 23)
        Me.txtTDSTotal.TabIndex = 76
        Me.txtTDSTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtAmtPaidTotal
        '
        Me.txtAmtPaidTotal.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtAmtPaidTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAmtPaidTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAmtPaidTotal.Location = New System.Drawing.Point(536, 661)
        Me.txtAmtPaidTotal.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAmtPaidTotal.Name = "txtAmtPaidTotal"
        Me.txtAmtPaidTotal.Size = New System.Drawing.Size(106, 23)
        Me.txtAmtPaidTotal.TabIndex = 75
        Me.txtAmtPaidTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(643, 646)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(132, 17)
        Me.Label10.TabIndex = 74
        Me.Label10.Text = "Total Tax Deducted"
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(532, 646)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(107, 18)
        Me.Label9.TabIndex = 73
        Me.Label9.Text = "Total Amt. Paid"
        '
        'btnVerifyChallan
        '
        Me.btnVerifyChallan.BackColor = System.Drawing.Color.Transparent
        Me.btnVerifyChallan.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnVerifyChallan.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnVerifyChallan.Image = CType(resources.GetObject("btnVerifyChallan.Image"), System.Drawing.Image)
        Me.btnVerifyChallan.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnVerifyChallan.Location = New System.Drawing.Point(395, 656)
        Me.btnVerifyChallan.Margin = New System.Windows.Forms.Padding(4)
        Me.btnVerifyChallan.Name = "btnVerifyChallan"
        Me.btnVerifyChallan.Size = New System.Drawing.Size(129, 31)
        Me.btnVerifyChallan.TabIndex = 72
        Me.btnVerifyChallan.Text = "Verify Challan"
        Me.btnVerifyChallan.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnVerifyChallan.UseVisualStyleBackColor = False
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Image = CType(resources.GetObject("btnClose.Image"), System.Drawing.Image)
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClose.Location = New System.Drawing.Point(1429, 7)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(88, 31)
        Me.btnClose.TabIndex = 71
        Me.btnClose.Text = "&Close "
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'btnDownloadChallan
        '
        Me.btnDownloadChallan.BackColor = System.Drawing.Color.Transparent
        Me.btnDownloadChallan.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDownloadChallan.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDownloadChallan.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDownloadChallan.Location = New System.Drawing.Point(145, 656)
        Me.btnDownloadChallan.Margin = New System.Windows.Forms.Padding(4)
        Me.btnDownloadChallan.Name = "btnDownloadChallan"
        Me.btnDownloadChallan.Size = New System.Drawing.Size(140, 31)
        Me.btnDownloadChallan.TabIndex = 70
        Me.btnDownloadChallan.Text = "Download Challan"
        Me.btnDownloadChallan.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btnDownloadChallan, "Select IncomeTax / NSDL from list")
        Me.btnDownloadChallan.UseVisualStyleBackColor = False
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Transparent
        Me.btnSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Image = CType(resources.GetObject("btnSave.Image"), System.Drawing.Image)
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(3, 656)
        Me.btnSave.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(139, 31)
        Me.btnSave.TabIndex = 69
        Me.btnSave.Text = "&Save Challans"
        Me.btnSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'Panel4
        '
        Me.Panel4.BackgroundImage = CType(resources.GetObject("Panel4.BackgroundImage"), System.Drawing.Image)
        Me.Panel4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.sprChallan)
        Me.Panel4.Location = New System.Drawing.Point(3, 694)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1349, 336)
        Me.Panel4.TabIndex = 68
        '
        'sprChallan
        '
        Me.sprChallan.About = "3.0.2004.2005"
        Me.sprChallan.AccessibleDescription = "sprChallan, Sheet1, Row 0, Column 0, "
        Me.sprChallan.BackColor = System.Drawing.Color.White
        Me.sprChallan.ContextMenuStrip = Me.ContextMenuChallan
        Me.sprChallan.EditModeReplace = True
        Me.sprChallan.Location = New System.Drawing.Point(11, 4)
        Me.sprChallan.Margin = New System.Windows.Forms.Padding(4)
        Me.sprChallan.Name = "sprChallan"
        Me.sprChallan.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprChallan.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprChallan_Sheet1})
        Me.sprChallan.Size = New System.Drawing.Size(1327, 296)
        Me.sprChallan.TabIndex = 0
        Challan_TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        Challan_TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Challan_TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprChallan.TextTipAppearance = Challan_TipAppearance1
        Me.sprChallan.VisualStyles = FarPoint.Win.VisualStyles.Off
        '
        'ContextMenuChallan
        '
        Me.ContextMenuChallan.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuChallan.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EPaymentToIncomeTaxPortalToolStripMenuItem, Me.mnuDownloadChallanFilefromDIT, Me.PreviewChallanToolStripMenuItem, Me.DeleteChallanToolStripMenuItem, Me.PreviewPrintTableToolStripMenuItem1, Me.ExportToExcelToolStripMenuItem1, Me.ReceivingBankMasterToolStripMenuItem, Me.RefreshReceivingBankDropdownToolStripMenuItem, Me.ViewBINDetailsToolStripMenuItem})
        Me.ContextMenuChallan.Name = "ContextMenuChallan"
        Me.ContextMenuChallan.Size = New System.Drawing.Size(342, 244)
        '
        'EPaymentToIncomeTaxPortalToolStripMenuItem
        '
        Me.EPaymentToIncomeTaxPortalToolStripMenuItem.Name = "EPaymentToIncomeTaxPortalToolStripMenuItem"
        Me.EPaymentToIncomeTaxPortalToolStripMenuItem.Size = New System.Drawing.Size(341, 24)
        Me.EPaymentToIncomeTaxPortalToolStripMenuItem.Text = "E-Payment to IncomeTax Portal"
        '
        'mnuDownloadChallanFilefromDIT
        '
        Me.mnuDownloadChallanFilefromDIT.Name = "mnuDownloadChallanFilefromDIT"
        Me.mnuDownloadChallanFilefromDIT.Size = New System.Drawing.Size(341, 24)
        Me.mnuDownloadChallanFilefromDIT.Text = "Download Challan File from Income Tax"
        '
        'PreviewChallanToolStripMenuItem
        '
        Me.PreviewChallanToolStripMenuItem.Name = "PreviewChallanToolStripMenuItem"
        Me.PreviewChallanToolStripMenuItem.Size = New System.Drawing.Size(341, 24)
        Me.PreviewChallanToolStripMenuItem.Text = "Preview / Print Challan"
        '
        'DeleteChallanToolStripMenuItem
        '
        Me.DeleteChallanToolStripMenuItem.Name = "DeleteChallanToolStripMenuItem"
        Me.DeleteChallanToolStripMenuItem.Size = New System.Drawing.Size(341, 24)
        Me.DeleteChallanToolStripMenuItem.Text = "Delete Challan"
        '
        'PreviewPrintTableToolStripMenuItem1
        '
        Me.PreviewPrintTableToolStripMenuItem1.Name = "PreviewPrintTableToolStripMenuItem1"
        Me.PreviewPrintTableToolStripMenuItem1.Size = New System.Drawing.Size(341, 24)
        Me.PreviewPrintTableToolStripMenuItem1.Text = "Preview / Print Table"
        '
        'ExportToExcelToolStripMenuItem1
        '
        Me.ExportToExcelToolStripMenuItem1.Name = "ExportToExcelToolStripMenuItem1"
        Me.ExportToExcelToolStripMenuItem1.Size = New System.Drawing.Size(341, 24)
        Me.ExportToExcelToolStripMenuItem1.Text = "Export To Excel"
        '
        'ReceivingBankMasterToolStripMenuItem
        '
        Me.ReceivingBankMasterToolStripMenuItem.Name = "ReceivingBankMasterToolStripMenuItem"
        Me.ReceivingBankMasterToolStripMenuItem.Size = New System.Drawing.Size(341, 24)
        Me.ReceivingBankMasterToolStripMenuItem.Text = "Receiving Bank Master"
        '
        'RefreshReceivingBankDropdownToolStripMenuItem
        '
        Me.RefreshReceivingBankDropdownToolStripMenuItem.Name = "RefreshReceivingBankDropdownToolStripMenuItem"
        Me.RefreshReceivingBankDropdownToolStripMenuItem.Size = New System.Drawing.Size(341, 24)
        Me.RefreshReceivingBankDropdownToolStripMenuItem.Text = "Refresh Receiving Bank Dropdown"
        '
        'ViewBINDetailsToolStripMenuItem
        '
        Me.ViewBINDetailsToolStripMenuItem.Name = "ViewBINDetailsToolStripMenuItem"
        Me.ViewBINDetailsToolStripMenuItem.Size = New System.Drawing.Size(341, 24)
        Me.ViewBINDetailsToolStripMenuItem.Text = "View BIN Details"
        '
        '
        '
        'sprChallan_Sheet1
        '
        Me.sprChallan_Sheet1.Reset()
        Me.sprChallan_Sheet1.SheetName = "Sheet1"
        Me.sprChallan_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprChallan_Sheet1.ColumnCount = 30
        Me.sprChallan_Sheet1.RowCount = 5
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Match Status"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Challan ID"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Updation Mode"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Section Code"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Total tax Deducted "
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Surcharge"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "Health & Edu. Cess"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "Total Interest"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "Total Fees"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "Total Penalty"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "Total of Deposit Amount as per Challan/Total Amount adjusted through Book Adjustm" & _
    "ent (Total of values in B+C+D+E)"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "Mode of payment of tax (by way of challan/by way of book adjustment)"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "BSR Code / 137 Receipt No"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "Challan No/ DDO Serial No of 137"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 14).Value = "Date of Deposite"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 15).Value = "Minor Head"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 16).ForeColor = System.Drawing.Color.Maroon
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 16).Value = "Interest Corr. to Regular Statement"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 17).ForeColor = System.Drawing.Color.Maroon
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 17).Value = "Other Corr. to Regular Statement"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 18).Value = "Major Head"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 19).Value = "Utilization in Current Period"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 20).Value = "Pending Balance"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 21).Value = "Last Total Tax Deposited"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 22).Value = "Last BSR Code / 24G Receipt No"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 23).Value = "Last Challan No/ DDO Serial No of 24G"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 24).Value = "Last Date of Deposite"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 25).Value = "Challan Date"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 26).Value = "Cheque No"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 27).Value = "Cheque Date"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 28).Value = "Drown on Bank"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 29).Value = "Receiving Bank Branch Name"
        Me.sprChallan_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprChallan_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprChallan_Sheet1.ColumnHeader.Rows.Get(0).Height = 82.0!
        Me.sprChallan_Sheet1.Columns.Get(0).Label = "Match Status"
        Me.sprChallan_Sheet1.Columns.Get(0).Locked = True
        Me.sprChallan_Sheet1.Columns.Get(0).Width = 39.0!
        Me.sprChallan_Sheet1.Columns.Get(1).Label = "Challan ID"
        Me.sprChallan_Sheet1.Columns.Get(1).Locked = True
        Me.sprChallan_Sheet1.Columns.Get(1).Width = 45.0!
        Challan_ComboBoxCellType4.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        Challan_ComboBoxCellType4.Items = New String() {"Update", "Add"}
        Me.sprChallan_Sheet1.Columns.Get(2).CellType = Challan_ComboBoxCellType4
        Me.sprChallan_Sheet1.Columns.Get(2).Label = "Updation Mode"
        Me.sprChallan_Sheet1.Columns.Get(2).Width = 56.0!
        Challan_ComboBoxCellType5.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        Challan_ComboBoxCellType5.Editable = True
        Challan_ComboBoxCellType5.Items = New String() {"1001", "1002", "1003", "1032"}
        Challan_ComboBoxCellType5.ListWidth = 0
        Challan_ComboBoxCellType5.MaxDrop = 25
        Me.sprChallan_Sheet1.Columns.Get(3).CellType = Challan_ComboBoxCellType5
        Me.sprChallan_Sheet1.Columns.Get(3).Label = "Section Code"
        Me.sprChallan_Sheet1.Columns.Get(3).Locked = False
        Me.sprChallan_Sheet1.Columns.Get(3).Width = 80.0!
        Me.sprChallan_Sheet1.Columns.Get(4).Label = "Total tax Deducted "
        Me.sprChallan_Sheet1.Columns.Get(4).Width = 70.0!
        Me.sprChallan_Sheet1.Columns.Get(5).Label = "Surcharge"
        Me.sprChallan_Sheet1.Columns.Get(5).Width = 59.0!
        Me.sprChallan_Sheet1.Columns.Get(6).Label = "Health & Edu. Cess"
        Me.sprChallan_Sheet1.Columns.Get(6).Width = 57.0!
        Me.sprChallan_Sheet1.Columns.Get(7).Label = "Total Interest"
        Me.sprChallan_Sheet1.Columns.Get(7).Width = 55.0!
        Me.sprChallan_Sheet1.Columns.Get(8).Label = "Total Fees"
        Me.sprChallan_Sheet1.Columns.Get(8).Width = 56.0!
        Me.sprChallan_Sheet1.Columns.Get(9).Label = "Total Penalty"
        Me.sprChallan_Sheet1.Columns.Get(9).Width = 51.0!
        Me.sprChallan_Sheet1.Columns.Get(10).Label = "Total of Deposit Amount as per Challan/Total Amount adjusted through Book Adjustm" & _
    "ent (Total of values in B+C+D+E)"
        Me.sprChallan_Sheet1.Columns.Get(10).Locked = True
        Me.sprChallan_Sheet1.Columns.Get(10).Width = 122.0!
        Challan_ComboBoxCellType6.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        Challan_ComboBoxCellType6.ItemData = New String() {"C", "B"}
        Challan_ComboBoxCellType6.Items = New String() {"Challan", "Book Adjustment"}
        Challan_ComboBoxCellType6.ListWidth = 100
        Me.sprChallan_Sheet1.Columns.Get(11).CellType = Challan_ComboBoxCellType6
        Me.sprChallan_Sheet1.Columns.Get(11).Label = "Mode of payment of tax (by way of challan/by way of book adjustment)"
        Me.sprChallan_Sheet1.Columns.Get(11).Width = 123.0!
        Me.sprChallan_Sheet1.Columns.Get(12).CellType = Challan_TextCellType11
        Me.sprChallan_Sheet1.Columns.Get(12).Label = "BSR Code / 137 Receipt No"
        Me.sprChallan_Sheet1.Columns.Get(12).Width = 87.0!
        Me.sprChallan_Sheet1.Columns.Get(13).CellType = Challan_TextCellType12
        Me.sprChallan_Sheet1.Columns.Get(13).Label = "Challan No/ DDO Serial No of 137"
        Me.sprChallan_Sheet1.Columns.Get(13).Width = 93.0!
        Challan_DateTimeCellType5.Calendar = CType(resources.GetObject("DateTimeCellType5.Calendar"), System.Globalization.Calendar)
        Challan_DateTimeCellType5.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Challan_DateTimeCellType5.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        Challan_DateTimeCellType5.DateDefault = New Date(2015, 1, 28, 19, 23, 30, 0)
        Challan_DateTimeCellType5.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        Challan_DateTimeCellType5.TimeDefault = New Date(2015, 1, 28, 19, 23, 30, 0)
        Challan_DateTimeCellType5.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprChallan_Sheet1.Columns.Get(14).CellType = Challan_DateTimeCellType5
        Me.sprChallan_Sheet1.Columns.Get(14).Label = "Date of Deposite"
        Me.sprChallan_Sheet1.Columns.Get(14).Width = 71.0!
        Challan_ComboBoxCellType7.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        Challan_ComboBoxCellType7.Editable = True
        Challan_ComboBoxCellType7.ItemData = New String() {"100", "200", "400"}
        Challan_ComboBoxCellType7.Items = New String() {"100-Advance Tax", "200- TDS payable by taxpayer", "400-TDS regular assessment (Raised by I. T, Dept.)"}
        Challan_ComboBoxCellType7.ListWidth = 300
        Me.sprChallan_Sheet1.Columns.Get(15).CellType = Challan_ComboBoxCellType7
        Me.sprChallan_Sheet1.Columns.Get(15).Label = "Minor Head"
        Me.sprChallan_Sheet1.Columns.Get(15).Width = 97.0!
        Challan_NumberCellType7.DecimalPlaces = 0
        Challan_NumberCellType7.MaximumValue = 100000000000.0R
        Challan_NumberCellType7.MinimumValue = 0.0R
        Me.sprChallan_Sheet1.Columns.Get(16).CellType = Challan_NumberCellType7
        Me.sprChallan_Sheet1.Columns.Get(16).Label = "Interest Corr. to Regular Statement"
        Me.sprChallan_Sheet1.Columns.Get(16).Width = 97.0!
        Challan_NumberCellType8.DecimalPlaces = 0
        Challan_NumberCellType8.MaximumValue = 1000000000000.0R
        Challan_NumberCellType8.MinimumValue = 0.0R
        Me.sprChallan_Sheet1.Columns.Get(17).CellType = Challan_NumberCellType8
        Me.sprChallan_Sheet1.Columns.Get(17).Label = "Other Corr. to Regular Statement"
        Me.sprChallan_Sheet1.Columns.Get(17).Width = 102.0!
        Challan_ComboBoxCellType8.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        Challan_ComboBoxCellType8.Items = New String() {"020-Company", "021-NonCompany"}
        Challan_ComboBoxCellType8.ListWidth = 100
        Me.sprChallan_Sheet1.Columns.Get(18).CellType = Challan_ComboBoxCellType8
        Me.sprChallan_Sheet1.Columns.Get(18).Label = "Major Head"
        Me.sprChallan_Sheet1.Columns.Get(18).Locked = False
        Challan_NumberCellType9.DecimalPlaces = 2
        Challan_NumberCellType9.MaximumValue = 999999999999.99R
        Challan_NumberCellType9.MinimumValue = -9999999999.99R
        Me.sprChallan_Sheet1.Columns.Get(19).CellType = Challan_NumberCellType9
        Me.sprChallan_Sheet1.Columns.Get(19).Label = "Utilization in Current Period"
        Me.sprChallan_Sheet1.Columns.Get(19).Locked = True
        Me.sprChallan_Sheet1.Columns.Get(19).Width = 89.0!
        Challan_NumberCellType10.DecimalPlaces = 2
        Challan_NumberCellType10.MaximumValue = 999999999999.99R
        Challan_NumberCellType10.MinimumValue = -9999999999.99R
        Me.sprChallan_Sheet1.Columns.Get(20).CellType = Challan_NumberCellType10
        Me.sprChallan_Sheet1.Columns.Get(20).Label = "Pending Balance"
        Me.sprChallan_Sheet1.Columns.Get(20).Locked = True
        Me.sprChallan_Sheet1.Columns.Get(20).Width = 78.0!
        Challan_NumberCellType11.DecimalPlaces = 0
        Challan_NumberCellType11.MaximumValue = 1000000000000.0R
        Challan_NumberCellType11.MinimumValue = 0.0R
        Me.sprChallan_Sheet1.Columns.Get(21).CellType = Challan_NumberCellType11
        Me.sprChallan_Sheet1.Columns.Get(21).Label = "Last Total Tax Deposited"
        Me.sprChallan_Sheet1.Columns.Get(21).Locked = True
        Me.sprChallan_Sheet1.Columns.Get(21).Width = 90.0!
        Me.sprChallan_Sheet1.Columns.Get(22).Label = "Last BSR Code / 24G Receipt No"
        Me.sprChallan_Sheet1.Columns.Get(22).Locked = True
        Me.sprChallan_Sheet1.Columns.Get(22).Width = 102.0!
        Me.sprChallan_Sheet1.Columns.Get(23).Label = "Last Challan No/ DDO Serial No of 24G"
        Me.sprChallan_Sheet1.Columns.Get(23).Locked = True
        Me.sprChallan_Sheet1.Columns.Get(23).Width = 120.0!
        Me.sprChallan_Sheet1.Columns.Get(24).Label = "Last Date of Deposite"
        Me.sprChallan_Sheet1.Columns.Get(24).Locked = True
        Me.sprChallan_Sheet1.Columns.Get(24).Width = 71.0!
        Challan_DateTimeCellType6.Calendar = CType(resources.GetObject("DateTimeCellType6.Calendar"), System.Globalization.Calendar)
        Challan_DateTimeCellType6.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Challan_DateTimeCellType6.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        Challan_DateTimeCellType6.DateDefault = New Date(2015, 1, 27, 19, 9, 42, 0)
        Challan_DateTimeCellType6.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        Challan_DateTimeCellType6.TimeDefault = New Date(2015, 1, 27, 19, 9, 42, 0)
        Challan_DateTimeCellType6.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprChallan_Sheet1.Columns.Get(25).CellType = Challan_DateTimeCellType6
        Me.sprChallan_Sheet1.Columns.Get(25).Label = "Challan Date"
        Me.sprChallan_Sheet1.Columns.Get(26).CellType = Challan_TextCellType13
        Me.sprChallan_Sheet1.Columns.Get(26).Label = "Cheque No"
        Challan_DateTimeCellType7.Calendar = CType(resources.GetObject("DateTimeCellType7.Calendar"), System.Globalization.Calendar)
        Challan_DateTimeCellType7.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Challan_DateTimeCellType7.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        Challan_DateTimeCellType7.DateDefault = New Date(2015, 1, 27, 19, 10, 8, 0)
        Challan_DateTimeCellType7.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        Challan_DateTimeCellType7.TimeDefault = New Date(2015, 1, 27, 19, 10, 8, 0)
        Challan_DateTimeCellType7.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprChallan_Sheet1.Columns.Get(27).CellType = Challan_DateTimeCellType7
        Me.sprChallan_Sheet1.Columns.Get(27).Label = "Cheque Date"
        Me.sprChallan_Sheet1.Columns.Get(28).CellType = Challan_TextCellType14
        Me.sprChallan_Sheet1.Columns.Get(28).Label = "Drown on Bank"
        Challan_ComboBoxCellType9.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        Challan_ComboBoxCellType9.ListWidth = 300
        Me.sprChallan_Sheet1.Columns.Get(29).CellType = Challan_ComboBoxCellType9
        Me.sprChallan_Sheet1.Columns.Get(29).Label = "Receiving Bank Branch Name"
        Me.sprChallan_Sheet1.Columns.Get(29).Width = 90.0!
        Me.sprChallan_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprChallan_Sheet1.LockBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        CType(Me.sprChallan_Sheet1.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = True
        Me.sprChallan_Sheet1.RowHeader.Columns.Get(0).Width = 27.0!
        Me.sprChallan_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprChallan_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprChallan_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprChallan_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprChallan_Sheet1.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprChallan_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'btnF12
        '
        Me.btnF12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnF12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnF12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnF12.Location = New System.Drawing.Point(1287, 5)
        Me.btnF12.Margin = New System.Windows.Forms.Padding(4)
        Me.btnF12.Name = "btnF12"
        Me.btnF12.Size = New System.Drawing.Size(51, 30)
        Me.btnF12.TabIndex = 67
        Me.btnF12.Text = "F12"
        Me.ToolTip1.SetToolTip(Me.btnF12, "Annual Salary Details")
        Me.btnF12.UseVisualStyleBackColor = True
        '
        'btnF11
        '
        Me.btnF11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnF11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnF11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnF11.Location = New System.Drawing.Point(1235, 5)
        Me.btnF11.Margin = New System.Windows.Forms.Padding(4)
        Me.btnF11.Name = "btnF11"
        Me.btnF11.Size = New System.Drawing.Size(51, 30)
        Me.btnF11.TabIndex = 66
        Me.btnF11.Text = "F11"
        Me.btnF11.UseVisualStyleBackColor = True
        '
        'btnF10
        '
        Me.btnF10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnF10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnF10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnF10.Location = New System.Drawing.Point(1183, 5)
        Me.btnF10.Margin = New System.Windows.Forms.Padding(4)
        Me.btnF10.Name = "btnF10"
        Me.btnF10.Size = New System.Drawing.Size(51, 30)
        Me.btnF10.TabIndex = 65
        Me.btnF10.Text = "F10"
        Me.ToolTip1.SetToolTip(Me.btnF10, "Open Form 27A")
        Me.btnF10.UseVisualStyleBackColor = True
        '
        'btnF9
        '
        Me.btnF9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnF9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnF9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnF9.Location = New System.Drawing.Point(1139, 5)
        Me.btnF9.Margin = New System.Windows.Forms.Padding(4)
        Me.btnF9.Name = "btnF9"
        Me.btnF9.Size = New System.Drawing.Size(43, 30)
        Me.btnF9.TabIndex = 64
        Me.btnF9.Text = "F9"
        Me.ToolTip1.SetToolTip(Me.btnF9, "Generate FVU (e-TDS File)")
        Me.btnF9.UseVisualStyleBackColor = True
        '
        'btnF8
        '
        Me.btnF8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnF8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnF8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnF8.Location = New System.Drawing.Point(1095, 5)
        Me.btnF8.Margin = New System.Windows.Forms.Padding(4)
        Me.btnF8.Name = "btnF8"
        Me.btnF8.Size = New System.Drawing.Size(43, 30)
        Me.btnF8.TabIndex = 63
        Me.btnF8.Text = "F8"
        Me.ToolTip1.SetToolTip(Me.btnF8, "Download Challan File")
        Me.btnF8.UseVisualStyleBackColor = True
        '
        'btnF7
        '
        Me.btnF7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnF7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnF7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnF7.Location = New System.Drawing.Point(1051, 5)
        Me.btnF7.Margin = New System.Windows.Forms.Padding(4)
        Me.btnF7.Name = "btnF7"
        Me.btnF7.Size = New System.Drawing.Size(43, 30)
        Me.btnF7.TabIndex = 62
        Me.btnF7.Text = "F7"
        Me.ToolTip1.SetToolTip(Me.btnF7, "New Transaction")
        Me.btnF7.UseVisualStyleBackColor = True
        '
        'btnF6
        '
        Me.btnF6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnF6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnF6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnF6.Location = New System.Drawing.Point(1007, 5)
    End Sub
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSalaryTDSComputation))
        Me.btnF6.Margin = New System.Windows.Forms.Padding(4)
        Me.btnF6.Name = "btnF6"
        Me.btnF6.Size = New System.Drawing.Size(43, 30)
        Me.btnF6.TabIndex = 61
        Me.btnF6.Text = "F6"
        Me.ToolTip1.SetToolTip(Me.btnF6, "Load All Transaction")
        Me.btnF6.UseVisualStyleBackColor = True
        '
        'btnF5
        '
        Me.btnF5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnF5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnF5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnF5.Location = New System.Drawing.Point(963, 5)
        Me.btnF5.Margin = New System.Windows.Forms.Padding(4)
        Me.btnF5.Name = "btnF5"
        Me.btnF5.Size = New System.Drawing.Size(43, 30)
        Me.btnF5.TabIndex = 60
        Me.btnF5.Text = "F5"
        Me.ToolTip1.SetToolTip(Me.btnF5, "Save Transaction")
        Me.btnF5.UseVisualStyleBackColor = True
        '
        'btnF4
        '
        Me.btnF4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnF4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnF4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnF4.Location = New System.Drawing.Point(919, 5)
        Me.btnF4.Margin = New System.Windows.Forms.Padding(4)
        Me.btnF4.Name = "btnF4"
        Me.btnF4.Size = New System.Drawing.Size(43, 30)
        Me.btnF4.TabIndex = 59
        Me.btnF4.Text = "F4"
        Me.ToolTip1.SetToolTip(Me.btnF4, "Save Challan Details")
        Me.btnF4.UseVisualStyleBackColor = True
        '
        'btnF3
        '
        Me.btnF3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnF3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnF3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnF3.Location = New System.Drawing.Point(875, 5)
        Me.btnF3.Margin = New System.Windows.Forms.Padding(4)
        Me.btnF3.Name = "btnF3"
        Me.btnF3.Size = New System.Drawing.Size(43, 30)
        Me.btnF3.TabIndex = 58
        Me.btnF3.Text = "F3"
        Me.ToolTip1.SetToolTip(Me.btnF3, "Change Quarter")
        Me.btnF3.UseVisualStyleBackColor = True
        '
        'btnF2
        '
        Me.btnF2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnF2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnF2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnF2.Location = New System.Drawing.Point(831, 5)
        Me.btnF2.Margin = New System.Windows.Forms.Padding(4)
        Me.btnF2.Name = "btnF2"
        Me.btnF2.Size = New System.Drawing.Size(43, 30)
        Me.btnF2.TabIndex = 57
        Me.btnF2.Text = "F2"
        Me.ToolTip1.SetToolTip(Me.btnF2, "Change Transaction Date")
        Me.btnF2.UseVisualStyleBackColor = True
        '
        'btnF1
        '
        Me.btnF1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnF1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnF1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnF1.Location = New System.Drawing.Point(787, 5)
        Me.btnF1.Margin = New System.Windows.Forms.Padding(4)
        Me.btnF1.Name = "btnF1"
        Me.btnF1.Size = New System.Drawing.Size(43, 30)
        Me.btnF1.TabIndex = 56
        Me.btnF1.Text = "F1"
        Me.ToolTip1.SetToolTip(Me.btnF1, "Open Employer Information")
        Me.btnF1.UseVisualStyleBackColor = True
        '
        'btnImportTextFile
        '
        Me.btnImportTextFile.BackColor = System.Drawing.Color.Transparent
        Me.btnImportTextFile.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnImportTextFile.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnImportTextFile.Image = CType(resources.GetObject("btnImportTextFile.Image"), System.Drawing.Image)
        Me.btnImportTextFile.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnImportTextFile.Location = New System.Drawing.Point(1133, 70)
        Me.btnImportTextFile.Margin = New System.Windows.Forms.Padding(4)
        Me.btnImportTextFile.Name = "btnImportTextFile"
        Me.btnImportTextFile.Size = New System.Drawing.Size(187, 30)
        Me.btnImportTextFile.TabIndex = 55
        Me.btnImportTextFile.Text = "Import Text/Cons. File"
        Me.btnImportTextFile.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnImportTextFile.UseVisualStyleBackColor = False
        '
        'grpSaveTransaction
        '
        Me.grpSaveTransaction.BackgroundImage = CType(resources.GetObject("grpSaveTransaction.BackgroundImage"), System.Drawing.Image)
        Me.grpSaveTransaction.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.grpSaveTransaction.Controls.Add(Me.Label12)
        Me.grpSaveTransaction.Controls.Add(Me.Label13)
        Me.grpSaveTransaction.Controls.Add(Me.txtSave)
        Me.grpSaveTransaction.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpSaveTransaction.Location = New System.Drawing.Point(383, 6)
        Me.grpSaveTransaction.Margin = New System.Windows.Forms.Padding(4)
        Me.grpSaveTransaction.Name = "grpSaveTransaction"
        Me.grpSaveTransaction.Padding = New System.Windows.Forms.Padding(4)
        Me.grpSaveTransaction.Size = New System.Drawing.Size(81, 28)
        Me.grpSaveTransaction.TabIndex = 54
        Me.grpSaveTransaction.TabStop = False
        Me.grpSaveTransaction.Text = "Save Transaction"
        Me.grpSaveTransaction.Visible = False
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(55, 41)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(237, 69)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Do you want to Save the Transaction ? (Y/N)"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(44, 64)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(265, 34)
        Me.Label13.TabIndex = 2
        Me.Label13.Visible = False
        '
        'txtSave
        '
        Me.txtSave.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSave.Location = New System.Drawing.Point(137, 73)
        Me.txtSave.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSave.MaxLength = 1
        Me.txtSave.Name = "txtSave"
        Me.txtSave.Size = New System.Drawing.Size(41, 24)
        Me.txtSave.TabIndex = 1
        '
        'lblOldAssesseeNo
        '
        Me.lblOldAssesseeNo.AutoSize = True
        Me.lblOldAssesseeNo.Location = New System.Drawing.Point(379, 11)
        Me.lblOldAssesseeNo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblOldAssesseeNo.Name = "lblOldAssesseeNo"
        Me.lblOldAssesseeNo.Size = New System.Drawing.Size(57, 17)
        Me.lblOldAssesseeNo.TabIndex = 47
        Me.lblOldAssesseeNo.Text = "OldANo"
        Me.lblOldAssesseeNo.Visible = False
        '
        'lblAssesseeNo
        '
        Me.lblAssesseeNo.AutoSize = True
        Me.lblAssesseeNo.Location = New System.Drawing.Point(309, 11)
        Me.lblAssesseeNo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAssesseeNo.Name = "lblAssesseeNo"
        Me.lblAssesseeNo.Size = New System.Drawing.Size(35, 17)
        Me.lblAssesseeNo.TabIndex = 46
        Me.lblAssesseeNo.Text = "ANo"
        Me.lblAssesseeNo.Visible = False
        '
        'txtPreviousAckNo
        '
        Me.txtPreviousAckNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPreviousAckNo.Location = New System.Drawing.Point(329, 73)
        Me.txtPreviousAckNo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPreviousAckNo.Name = "txtPreviousAckNo"
        Me.txtPreviousAckNo.Size = New System.Drawing.Size(175, 22)
        Me.txtPreviousAckNo.TabIndex = 26
        '
        'lblPreviousPeriodAck
        '
        Me.lblPreviousPeriodAck.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPreviousPeriodAck.ForeColor = System.Drawing.Color.Purple
        Me.lblPreviousPeriodAck.Location = New System.Drawing.Point(4, 73)
        Me.lblPreviousPeriodAck.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPreviousPeriodAck.Name = "lblPreviousPeriodAck"
        Me.lblPreviousPeriodAck.Size = New System.Drawing.Size(336, 25)
        Me.lblPreviousPeriodAck.TabIndex = 25
        Me.lblPreviousPeriodAck.Text = "Previous Period Ack. No. (if Return Filed)"
        '
        'cboReturnType
        '
        Me.cboReturnType.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboReturnType.FormattingEnabled = True
        Me.cboReturnType.Items.AddRange(New Object() {"Original", "Revised"})
        Me.cboReturnType.Location = New System.Drawing.Point(329, 41)
        Me.cboReturnType.Margin = New System.Windows.Forms.Padding(4)
        Me.cboReturnType.Name = "cboReturnType"
        Me.cboReturnType.Size = New System.Drawing.Size(176, 26)
        Me.cboReturnType.TabIndex = 14
        Me.cboReturnType.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Purple
        Me.Label5.Location = New System.Drawing.Point(212, 42)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 20)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Return Type"
        Me.Label5.Visible = False
        '
        'cboBranch
        '
        Me.cboBranch.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboBranch.FormattingEnabled = True
        Me.cboBranch.Location = New System.Drawing.Point(77, 41)
        Me.cboBranch.Margin = New System.Windows.Forms.Padding(4)
        Me.cboBranch.Name = "cboBranch"
        Me.cboBranch.Size = New System.Drawing.Size(123, 26)
        Me.cboBranch.TabIndex = 12
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Purple
        Me.Label2.Location = New System.Drawing.Point(3, 41)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(63, 20)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Branch"
        '
        'cboQuarter
        '
        Me.cboQuarter.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboQuarter.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboQuarter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboQuarter.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboQuarter.FormattingEnabled = True
        Me.cboQuarter.Items.AddRange(New Object() {"All", "Q1", "Q2", "Q3", "Q4"})
        Me.cboQuarter.Location = New System.Drawing.Point(237, 4)
        Me.cboQuarter.Margin = New System.Windows.Forms.Padding(4)
        Me.cboQuarter.Name = "cboQuarter"
        Me.cboQuarter.Size = New System.Drawing.Size(63, 26)
        Me.cboQuarter.TabIndex = 10
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Purple
        Me.Label3.Location = New System.Drawing.Point(156, 6)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 18)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Quarter"
        '
        'lblFY
        '
        Me.lblFY.AutoSize = True
        Me.lblFY.BackColor = System.Drawing.Color.Transparent
        Me.lblFY.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblFY.Location = New System.Drawing.Point(47, 6)
        Me.lblFY.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblFY.Name = "lblFY"
        Me.lblFY.Size = New System.Drawing.Size(86, 18)
        Me.lblFY.TabIndex = 7
        Me.lblFY.Text = "2014-2015"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Purple
        Me.Label4.Location = New System.Drawing.Point(4, 6)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(43, 18)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "T.Y. "
        '
        'lblDeductorName
        '
        Me.lblDeductorName.AutoSize = True
        Me.lblDeductorName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeductorName.ForeColor = System.Drawing.Color.Purple
        Me.lblDeductorName.Location = New System.Drawing.Point(309, 6)
        Me.lblDeductorName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDeductorName.Name = "lblDeductorName"
        Me.lblDeductorName.Size = New System.Drawing.Size(358, 18)
        Me.lblDeductorName.TabIndex = 2
        Me.lblDeductorName.Text = "Example Enterprises Ltd"
        '
        'cboUpdationMode
        '
        Me.cboUpdationMode.FormattingEnabled = True
        Me.cboUpdationMode.Location = New System.Drawing.Point(329, 73)
        Me.cboUpdationMode.Margin = New System.Windows.Forms.Padding(4)
        Me.cboUpdationMode.Name = "cboUpdationMode"
        Me.cboUpdationMode.Size = New System.Drawing.Size(176, 24)
        Me.cboUpdationMode.TabIndex = 45
        Me.cboUpdationMode.Visible = False
        '
        'lbllUpdationMode
        '
        Me.lbllUpdationMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbllUpdationMode.ForeColor = System.Drawing.Color.Purple
        Me.lbllUpdationMode.Location = New System.Drawing.Point(4, 74)
        Me.lbllUpdationMode.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbllUpdationMode.Name = "lbllUpdationMode"
        Me.lbllUpdationMode.Size = New System.Drawing.Size(324, 25)
        Me.lbllUpdationMode.TabIndex = 27
        Me.lbllUpdationMode.Text = "Updation Mode for Revised"
        Me.lbllUpdationMode.Visible = False
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 300
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ToolTip1.InitialDelay = 300
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 200
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.ToolTip1.ToolTipTitle = "Non-Salary TDS Transaction"
        Me.ToolTip1.UseAnimation = False
        Me.ToolTip1.UseFading = False
        '
        'timerChallan
        '
        Me.timerChallan.Interval = 1000
        '
        'timFVUZip
        '
        Me.timFVUZip.Interval = 10000
        '
        '
        '
        'frmSalaryTDSComputation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1888, 1055)
        Me.Controls.Add(Me.Panel1)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmSalaryTDSComputation"
        Me.Text = "Salary TDS Computation(Form No.138)"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.picFVUError, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDeductorInfo.ResumeLayout(False)
        Me.grpDeductorInfo.PerformLayout()
        Me.pnlFVUError.ResumeLayout(False)
        Me.pnlFVUError.PerformLayout()
        CType(Me.sprErrorFile, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuFVUEr.ResumeLayout(False)
        CType(Me.sprErrorFile_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHelp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picViewReturn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDSCUtility, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picUploadReturn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMaster, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpAddDeductee.ResumeLayout(False)
        Me.grpAddDeductee.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.sprTransDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuTDS.ResumeLayout(False)
        CType(Me.sprTransDetails_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        CType(Me.sprEntry, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStripEntry.ResumeLayout(False)
        CType(Me.sprEntry_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        CType(Me.sprChallan, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuChallan.ResumeLayout(False)
        CType(Me.sprChallan_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpSaveTransaction.ResumeLayout(False)
        Me.grpSaveTransaction.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    ''' <summary>
    ''' The controls this form's code uses that 001's layout of the same return lacks: plain, in one
    ''' row under the deductor details.
    ''' </summary>
    Private Sub InitializeOwnControls()
        Me.DownloadChallanFileExternallyWithIEToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DownloadChallanFileExternallyWithIEToolStripMenuItem.Name = "DownloadChallanFileExternallyWithIEToolStripMenuItem"
        Me.DownloadChallanFileExternallyWithIEToolStripMenuItem.Text = "Download Challan File Externally with IE"
        Me.ContextMenuChallan.Items.Add(Me.DownloadChallanFileExternallyWithIEToolStripMenuItem)
        Me.EPaymentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EPaymentToolStripMenuItem.Name = "EPaymentToolStripMenuItem"
        Me.EPaymentToolStripMenuItem.Text = "E-Payment"
        Me.ContextMenuChallan.Items.Add(Me.EPaymentToolStripMenuItem)
        Me.EPaymentWebbrowserToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EPaymentWebbrowserToolStripMenuItem.Name = "EPaymentWebbrowserToolStripMenuItem"
        Me.EPaymentWebbrowserToolStripMenuItem.Text = "E-Payment (Web Browser)"
        Me.ContextMenuChallan.Items.Add(Me.EPaymentWebbrowserToolStripMenuItem)
        Me.EPaymentChromeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EPaymentChromeToolStripMenuItem.Name = "EPaymentChromeToolStripMenuItem"
        Me.EPaymentChromeToolStripMenuItem.Text = "E-Payment (Chrome)"
        Me.ContextMenuChallan.Items.Add(Me.EPaymentChromeToolStripMenuItem)
        Me.DownloadChallanFIleUsingChromeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DownloadChallanFIleUsingChromeToolStripMenuItem.Name = "DownloadChallanFIleUsingChromeToolStripMenuItem"
        Me.DownloadChallanFIleUsingChromeToolStripMenuItem.Text = "Download Challan File using Chrome"
        Me.ContextMenuChallan.Items.Add(Me.DownloadChallanFIleUsingChromeToolStripMenuItem)
        Me.btnSalaryAnnexureOld = New System.Windows.Forms.Button()
        Me.btnSalaryAnnexureOld.Name = "btnSalaryAnnexureOld"
        Me.btnSalaryAnnexureOld.Location = New System.Drawing.Point(8, 8)
        Me.btnSalaryAnnexureOld.Size = New System.Drawing.Size(40, 20)
        Me.grpSaveTransaction.Controls.Add(Me.btnSalaryAnnexureOld)
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label32.Name = "Label32"
        Me.Label32.Location = New System.Drawing.Point(52, 8)
        Me.Label32.Size = New System.Drawing.Size(40, 20)
        Me.grpSaveTransaction.Controls.Add(Me.Label32)
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label34.Name = "Label34"
        Me.Label34.Location = New System.Drawing.Point(96, 8)
        Me.Label34.Size = New System.Drawing.Size(40, 20)
        Me.grpSaveTransaction.Controls.Add(Me.Label34)
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label36.Name = "Label36"
        Me.Label36.Location = New System.Drawing.Point(140, 8)
        Me.Label36.Size = New System.Drawing.Size(40, 20)
        Me.grpSaveTransaction.Controls.Add(Me.Label36)
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label40.Name = "Label40"
        Me.Label40.Location = New System.Drawing.Point(184, 8)
        Me.Label40.Size = New System.Drawing.Size(40, 20)
        Me.grpSaveTransaction.Controls.Add(Me.Label40)
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label41.Name = "Label41"
        Me.Label41.Location = New System.Drawing.Point(228, 8)
        Me.Label41.Size = New System.Drawing.Size(40, 20)
        Me.grpSaveTransaction.Controls.Add(Me.Label41)
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label44.Name = "Label44"
        Me.Label44.Location = New System.Drawing.Point(272, 8)
        Me.Label44.Size = New System.Drawing.Size(40, 20)
        Me.grpSaveTransaction.Controls.Add(Me.Label44)
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label45.Name = "Label45"
        Me.Label45.Location = New System.Drawing.Point(316, 8)
        Me.Label45.Size = New System.Drawing.Size(40, 20)
        Me.grpSaveTransaction.Controls.Add(Me.Label45)
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label48.Name = "Label48"
        Me.Label48.Location = New System.Drawing.Point(360, 8)
        Me.Label48.Size = New System.Drawing.Size(40, 20)
        Me.grpSaveTransaction.Controls.Add(Me.Label48)
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label54.Name = "Label54"
        Me.Label54.Location = New System.Drawing.Point(404, 8)
        Me.Label54.Size = New System.Drawing.Size(40, 20)
        Me.grpSaveTransaction.Controls.Add(Me.Label54)
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label55.Name = "Label55"
        Me.Label55.Location = New System.Drawing.Point(448, 8)
        Me.Label55.Size = New System.Drawing.Size(40, 20)
        Me.grpSaveTransaction.Controls.Add(Me.Label55)
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label56.Name = "Label56"
        Me.Label56.Location = New System.Drawing.Point(492, 8)
        Me.Label56.Size = New System.Drawing.Size(40, 20)
        Me.grpSaveTransaction.Controls.Add(Me.Label56)
        Me.cboAddressChange = New System.Windows.Forms.ComboBox()
        Me.cboAddressChange.Name = "cboAddressChange"
        Me.cboAddressChange.Location = New System.Drawing.Point(536, 8)
        Me.cboAddressChange.Size = New System.Drawing.Size(40, 20)
        Me.grpSaveTransaction.Controls.Add(Me.cboAddressChange)
        Me.cboPRChangeINAddress = New System.Windows.Forms.ComboBox()
        Me.cboPRChangeINAddress.Name = "cboPRChangeINAddress"
        Me.cboPRChangeINAddress.Location = New System.Drawing.Point(580, 8)
        Me.cboPRChangeINAddress.Size = New System.Drawing.Size(40, 20)
        Me.grpSaveTransaction.Controls.Add(Me.cboPRChangeINAddress)
        Me.txtAltEmail = New System.Windows.Forms.TextBox()
        Me.txtAltEmail.Name = "txtAltEmail"
        Me.txtAltEmail.Location = New System.Drawing.Point(624, 8)
        Me.txtAltEmail.Size = New System.Drawing.Size(40, 20)
        Me.grpSaveTransaction.Controls.Add(Me.txtAltEmail)
        Me.txtAltPhone = New System.Windows.Forms.TextBox()
        Me.txtAltPhone.Name = "txtAltPhone"
        Me.txtAltPhone.Location = New System.Drawing.Point(668, 8)
        Me.txtAltPhone.Size = New System.Drawing.Size(40, 20)
        Me.grpSaveTransaction.Controls.Add(Me.txtAltPhone)
        Me.txtAltSTD = New System.Windows.Forms.TextBox()
        Me.txtAltSTD.Name = "txtAltSTD"
        Me.txtAltSTD.Location = New System.Drawing.Point(712, 8)
        Me.txtAltSTD.Size = New System.Drawing.Size(40, 20)
        Me.grpSaveTransaction.Controls.Add(Me.txtAltSTD)
        Me.txtDDOCode = New System.Windows.Forms.TextBox()
        Me.txtDDOCode.Name = "txtDDOCode"
        Me.txtDDOCode.Location = New System.Drawing.Point(756, 8)
        Me.txtDDOCode.Size = New System.Drawing.Size(40, 20)
        Me.grpSaveTransaction.Controls.Add(Me.txtDDOCode)
        Me.txtDDORegNo = New System.Windows.Forms.TextBox()
        Me.txtDDORegNo.Name = "txtDDORegNo"
        Me.txtDDORegNo.Location = New System.Drawing.Point(800, 8)
        Me.txtDDORegNo.Size = New System.Drawing.Size(40, 20)
        Me.grpSaveTransaction.Controls.Add(Me.txtDDORegNo)
        Me.txtPAOCode = New System.Windows.Forms.TextBox()
        Me.txtPAOCode.Name = "txtPAOCode"
        Me.txtPAOCode.Location = New System.Drawing.Point(844, 8)
        Me.txtPAOCode.Size = New System.Drawing.Size(40, 20)
        Me.grpSaveTransaction.Controls.Add(Me.txtPAOCode)
        Me.txtPAORegNo = New System.Windows.Forms.TextBox()
        Me.txtPAORegNo.Name = "txtPAORegNo"
        Me.txtPAORegNo.Location = New System.Drawing.Point(888, 8)
        Me.txtPAORegNo.Size = New System.Drawing.Size(40, 20)
        Me.grpSaveTransaction.Controls.Add(Me.txtPAORegNo)
        Me.txtPRAltEmail = New System.Windows.Forms.TextBox()
        Me.txtPRAltEmail.Name = "txtPRAltEmail"
        Me.txtPRAltEmail.Location = New System.Drawing.Point(932, 8)
        Me.txtPRAltEmail.Size = New System.Drawing.Size(40, 20)
        Me.grpSaveTransaction.Controls.Add(Me.txtPRAltEmail)
        Me.txtPRAltPhone = New System.Windows.Forms.TextBox()
        Me.txtPRAltPhone.Name = "txtPRAltPhone"
        Me.txtPRAltPhone.Location = New System.Drawing.Point(976, 8)
        Me.txtPRAltPhone.Size = New System.Drawing.Size(40, 20)
        Me.grpSaveTransaction.Controls.Add(Me.txtPRAltPhone)
        Me.txtPRAltSTD = New System.Windows.Forms.TextBox()
        Me.txtPRAltSTD.Name = "txtPRAltSTD"
        Me.txtPRAltSTD.Location = New System.Drawing.Point(1020, 8)
        Me.txtPRAltSTD.Size = New System.Drawing.Size(40, 20)
        Me.grpSaveTransaction.Controls.Add(Me.txtPRAltSTD)
        Me.txtPRMobileNo = New System.Windows.Forms.TextBox()
        Me.txtPRMobileNo.Name = "txtPRMobileNo"
        Me.txtPRMobileNo.Location = New System.Drawing.Point(1064, 8)
        Me.txtPRMobileNo.Size = New System.Drawing.Size(40, 20)
        Me.grpSaveTransaction.Controls.Add(Me.txtPRMobileNo)
    End Sub
End Class
