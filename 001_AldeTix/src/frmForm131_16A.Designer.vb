Partial Class frmForm131_16A
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmForm131_16A))
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim NumberCellType1 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim ComboBoxCellType1 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim DateTimeCellType1 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim NumberCellType2 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim DateTimeCellType2 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TipAppearance3 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim NumberCellType3 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim DateTimeCellType3 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim TipAppearance4 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComboBoxCellType2 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim DateTimeCellType4 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim DateTimeCellType5 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim TextCellType8 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType9 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType10 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType4 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType5 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType6 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType7 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType8 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType9 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.grpExportCertificate = New System.Windows.Forms.GroupBox()
        Me.chkBulkExport = New System.Windows.Forms.CheckBox()
        Me.chkStartCertificate = New System.Windows.Forms.CheckBox()
        Me.chkUseBranchNameInExportFile = New System.Windows.Forms.CheckBox()
        Me.chkUseCertificateNoInExportFile = New System.Windows.Forms.CheckBox()
        Me.cmdExit = New System.Windows.Forms.Button()
        Me.btnBulkExport = New System.Windows.Forms.Button()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.txtPath = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboBranch = New System.Windows.Forms.ComboBox()
        Me.lblBranch = New System.Windows.Forms.Label()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.radCorporateNonResidance = New System.Windows.Forms.RadioButton()
        Me.radCorporate = New System.Windows.Forms.RadioButton()
        Me.radManual = New System.Windows.Forms.RadioButton()
        Me.rad27Q = New System.Windows.Forms.RadioButton()
        Me.rad26Q = New System.Windows.Forms.RadioButton()
        Me.cboCertificateStatus = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.chkDoNotPrintCertificateWhoseTDSISZero = New System.Windows.Forms.CheckBox()
        Me.chkPrintCertificateNo = New System.Windows.Forms.CheckBox()
        Me.chkSerialNo = New System.Windows.Forms.CheckBox()
        Me.txtCertificateNo = New System.Windows.Forms.TextBox()
        Me.txtAutoNumber = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblAssesseeNo = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtTop = New System.Windows.Forms.TextBox()
        Me.txtLeft = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.btnDeleteAll = New System.Windows.Forms.Button()
        Me.btnDeleteSelected = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnPreview = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnExportCertificate = New System.Windows.Forms.Button()
        Me.btnGenerateCertificate = New System.Windows.Forms.Button()
        Me.lblCertificateID = New System.Windows.Forms.Label()
        Me.chkSelectedRecord = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cboCertificateList = New System.Windows.Forms.ComboBox()
        Me.cboQuarter = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.tab16A = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.txtEmailId = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtPRN = New System.Windows.Forms.TextBox()
        Me.chkShowAmtPaidTotal = New System.Windows.Forms.CheckBox()
        Me.mskPeriodTo = New System.Windows.Forms.MaskedTextBox()
        Me.mskPeriodFrom = New System.Windows.Forms.MaskedTextBox()
        Me.txtTotalTaxDeposited = New System.Windows.Forms.TextBox()
        Me.txtTotalTaxDeducted = New System.Windows.Forms.TextBox()
        Me.txtReceiptNumber = New System.Windows.Forms.TextBox()
        Me.txtQuarter = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtAmtPaidTotal = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.sprPaymentSummary = New FarPoint.Win.Spread.FpSpread()
        Me.sprPaymentSummary_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtAY = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtDeducteePAN = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtDeducteeAddress = New System.Windows.Forms.TextBox()
        Me.txtDeducteeName = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtCITCity = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtCITAddress = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtTAN = New System.Windows.Forms.TextBox()
        Me.txtDeductorPAN = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtDeductorAddress = New System.Windows.Forms.TextBox()
        Me.txtDeductorName = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.txtTotalDepositedII = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.sprAnnexureII = New FarPoint.Win.Spread.FpSpread()
        Me.sprAnnexureII_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.txtTotalDepositedI = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.sprAnnexureI = New FarPoint.Win.Spread.FpSpread()
        Me.sprAnnexureI_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.txtUserNote = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.chkNotes = New System.Windows.Forms.CheckBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.mskDate = New System.Windows.Forms.MaskedTextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.txtPlace = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.txtCapacity = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txtSonOrDaughterOf = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.txtPersonResponsibleName = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.btnSaveCustomNoAndStatus = New System.Windows.Forms.Button()
        Me.btnExportRegister = New System.Windows.Forms.Button()
        Me.btnPreviewRegister = New System.Windows.Forms.Button()
        Me.sprRegister = New FarPoint.Win.Spread.FpSpread()
        Me.sprRegister_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Panel1.SuspendLayout()
        Me.grpExportCertificate.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.tab16A.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.sprPaymentSummary, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprPaymentSummary_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.sprAnnexureII, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprAnnexureII_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprAnnexureI, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprAnnexureI_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.sprRegister, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprRegister_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.grpExportCertificate)
        Me.Panel1.Controls.Add(Me.cboBranch)
        Me.Panel1.Controls.Add(Me.lblBranch)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Controls.Add(Me.radCorporateNonResidance)
        Me.Panel1.Controls.Add(Me.radCorporate)
        Me.Panel1.Controls.Add(Me.radManual)
        Me.Panel1.Controls.Add(Me.rad27Q)
        Me.Panel1.Controls.Add(Me.rad26Q)
        Me.Panel1.Controls.Add(Me.cboCertificateStatus)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.chkDoNotPrintCertificateWhoseTDSISZero)
        Me.Panel1.Controls.Add(Me.chkPrintCertificateNo)
        Me.Panel1.Controls.Add(Me.chkSerialNo)
        Me.Panel1.Controls.Add(Me.txtCertificateNo)
        Me.Panel1.Controls.Add(Me.txtAutoNumber)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.lblAssesseeNo)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.btnDeleteAll)
        Me.Panel1.Controls.Add(Me.btnDeleteSelected)
        Me.Panel1.Controls.Add(Me.btnPrint)
        Me.Panel1.Controls.Add(Me.btnPreview)
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Controls.Add(Me.btnExportCertificate)
        Me.Panel1.Controls.Add(Me.btnGenerateCertificate)
        Me.Panel1.Controls.Add(Me.lblCertificateID)
        Me.Panel1.Controls.Add(Me.chkSelectedRecord)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.cboCertificateList)
        Me.Panel1.Controls.Add(Me.cboQuarter)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label106)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1323, 193)
        Me.Panel1.TabIndex = 1
        '
        'grpExportCertificate
        '
        Me.grpExportCertificate.Controls.Add(Me.chkBulkExport)
        Me.grpExportCertificate.Controls.Add(Me.chkStartCertificate)
        Me.grpExportCertificate.Controls.Add(Me.chkUseBranchNameInExportFile)
        Me.grpExportCertificate.Controls.Add(Me.chkUseCertificateNoInExportFile)
        Me.grpExportCertificate.Controls.Add(Me.cmdExit)
        Me.grpExportCertificate.Controls.Add(Me.btnBulkExport)
        Me.grpExportCertificate.Controls.Add(Me.btnBrowse)
        Me.grpExportCertificate.Controls.Add(Me.txtPath)
        Me.grpExportCertificate.Controls.Add(Me.Label3)
        Me.grpExportCertificate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.grpExportCertificate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpExportCertificate.ForeColor = System.Drawing.Color.Black
        Me.grpExportCertificate.Location = New System.Drawing.Point(0, 5)
        Me.grpExportCertificate.Margin = New System.Windows.Forms.Padding(4)
        Me.grpExportCertificate.Name = "grpExportCertificate"
        Me.grpExportCertificate.Padding = New System.Windows.Forms.Padding(4)
        Me.grpExportCertificate.Size = New System.Drawing.Size(1319, 121)
        Me.grpExportCertificate.TabIndex = 113
        Me.grpExportCertificate.TabStop = False
        Me.grpExportCertificate.Text = "Export TDS Certificate to PDF File"
        Me.grpExportCertificate.Visible = False
        '
        'chkBulkExport
        '
        Me.chkBulkExport.AutoSize = True
        Me.chkBulkExport.Location = New System.Drawing.Point(85, 64)
        Me.chkBulkExport.Name = "chkBulkExport"
        Me.chkBulkExport.Size = New System.Drawing.Size(18, 17)
        Me.chkBulkExport.TabIndex = 433
        Me.chkBulkExport.UseVisualStyleBackColor = True
        '
        'chkStartCertificate
        '
        Me.chkStartCertificate.AutoSize = True
        Me.chkStartCertificate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkStartCertificate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkStartCertificate.ForeColor = System.Drawing.Color.Black
        Me.chkStartCertificate.Location = New System.Drawing.Point(587, 84)
        Me.chkStartCertificate.Margin = New System.Windows.Forms.Padding(4)
        Me.chkStartCertificate.Name = "chkStartCertificate"
        Me.chkStartCertificate.Size = New System.Drawing.Size(380, 24)
        Me.chkStartCertificate.TabIndex = 432
        Me.chkStartCertificate.Text = "Start Export from Selected Certificate onwards "
        Me.chkStartCertificate.UseVisualStyleBackColor = True
        '
        'chkUseBranchNameInExportFile
        '
        Me.chkUseBranchNameInExportFile.AutoSize = True
        Me.chkUseBranchNameInExportFile.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkUseBranchNameInExportFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkUseBranchNameInExportFile.ForeColor = System.Drawing.Color.Black
        Me.chkUseBranchNameInExportFile.Location = New System.Drawing.Point(587, 52)
        Me.chkUseBranchNameInExportFile.Margin = New System.Windows.Forms.Padding(4)
        Me.chkUseBranchNameInExportFile.Name = "chkUseBranchNameInExportFile"
        Me.chkUseBranchNameInExportFile.Size = New System.Drawing.Size(317, 24)
        Me.chkUseBranchNameInExportFile.TabIndex = 431
        Me.chkUseBranchNameInExportFile.Text = "Use Branch Name in Export File Name"
        Me.chkUseBranchNameInExportFile.UseVisualStyleBackColor = True
        '
        'chkUseCertificateNoInExportFile
        '
        Me.chkUseCertificateNoInExportFile.AutoSize = True
        Me.chkUseCertificateNoInExportFile.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkUseCertificateNoInExportFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkUseCertificateNoInExportFile.ForeColor = System.Drawing.Color.Black
        Me.chkUseCertificateNoInExportFile.Location = New System.Drawing.Point(587, 20)
        Me.chkUseCertificateNoInExportFile.Margin = New System.Windows.Forms.Padding(4)
        Me.chkUseCertificateNoInExportFile.Name = "chkUseCertificateNoInExportFile"
        Me.chkUseCertificateNoInExportFile.Size = New System.Drawing.Size(468, 24)
        Me.chkUseCertificateNoInExportFile.TabIndex = 430
        Me.chkUseCertificateNoInExportFile.Text = "Use Certificate No. in Export File Name instead of Auto No."
        Me.chkUseCertificateNoInExportFile.UseVisualStyleBackColor = True
        '
        'cmdExit
        '
        Me.cmdExit.BackColor = System.Drawing.Color.Transparent
        Me.cmdExit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExit.ForeColor = System.Drawing.Color.Black
        Me.cmdExit.Location = New System.Drawing.Point(491, 52)
        Me.cmdExit.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(79, 31)
        Me.cmdExit.TabIndex = 388
        Me.cmdExit.Text = "Close"
        Me.cmdExit.UseVisualStyleBackColor = False
        '
        'btnBulkExport
        '
        Me.btnBulkExport.BackColor = System.Drawing.Color.Transparent
        Me.btnBulkExport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBulkExport.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBulkExport.ForeColor = System.Drawing.Color.Black
        Me.btnBulkExport.Location = New System.Drawing.Point(115, 52)
        Me.btnBulkExport.Margin = New System.Windows.Forms.Padding(4)
        Me.btnBulkExport.Name = "btnBulkExport"
        Me.btnBulkExport.Size = New System.Drawing.Size(368, 31)
        Me.btnBulkExport.TabIndex = 387
        Me.btnBulkExport.Text = "Bulk Export with Digital Signature (USB Token)"
        Me.btnBulkExport.UseVisualStyleBackColor = False
        '
        'btnBrowse
        '
        Me.btnBrowse.BackColor = System.Drawing.Color.Transparent
        Me.btnBrowse.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrowse.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBrowse.ForeColor = System.Drawing.Color.Black
        Me.btnBrowse.Location = New System.Drawing.Point(491, 17)
        Me.btnBrowse.Margin = New System.Windows.Forms.Padding(4)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(79, 32)
        Me.btnBrowse.TabIndex = 114
        Me.btnBrowse.Text = "&Browse"
        Me.btnBrowse.UseVisualStyleBackColor = False
        '
        'txtPath
        '
        Me.txtPath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPath.Location = New System.Drawing.Point(115, 23)
        Me.txtPath.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPath.Name = "txtPath"
        Me.txtPath.Size = New System.Drawing.Size(369, 24)
        Me.txtPath.TabIndex = 386
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(13, 27)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 20)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Export Path"
        '
        'cboBranch
        '
        Me.cboBranch.FormattingEnabled = True
        Me.cboBranch.Location = New System.Drawing.Point(881, 100)
        Me.cboBranch.Margin = New System.Windows.Forms.Padding(4)
        Me.cboBranch.Name = "cboBranch"
        Me.cboBranch.Size = New System.Drawing.Size(144, 24)
        Me.cboBranch.TabIndex = 418
        '
        'lblBranch
        '
        Me.lblBranch.AutoSize = True
        Me.lblBranch.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBranch.Location = New System.Drawing.Point(708, 101)
        Me.lblBranch.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblBranch.Name = "lblBranch"
        Me.lblBranch.Size = New System.Drawing.Size(63, 20)
        Me.lblBranch.TabIndex = 417
        Me.lblBranch.Text = "Branch"
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Transparent
        Me.btnSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Image = CType(resources.GetObject("btnSave.Image"), System.Drawing.Image)
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(192, 127)
        Me.btnSave.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(84, 31)
        Me.btnSave.TabIndex = 416
        Me.btnSave.Text = "&Save "
        Me.btnSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'radCorporateNonResidance
        '
        Me.radCorporateNonResidance.AutoSize = True
        Me.radCorporateNonResidance.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.radCorporateNonResidance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radCorporateNonResidance.Location = New System.Drawing.Point(832, 165)
        Me.radCorporateNonResidance.Margin = New System.Windows.Forms.Padding(4)
        Me.radCorporateNonResidance.Name = "radCorporateNonResidance"
        Me.radCorporateNonResidance.Size = New System.Drawing.Size(273, 21)
        Me.radCorporateNonResidance.TabIndex = 415
        Me.radCorporateNonResidance.TabStop = True
        Me.radCorporateNonResidance.Text = "e-TDS Corporate(Non Residence)"
        Me.radCorporateNonResidance.UseVisualStyleBackColor = True
        '
        'radCorporate
        '
        Me.radCorporate.AutoSize = True
        Me.radCorporate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.radCorporate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radCorporate.Location = New System.Drawing.Point(532, 165)
        Me.radCorporate.Margin = New System.Windows.Forms.Padding(4)
        Me.radCorporate.Name = "radCorporate"
        Me.radCorporate.Size = New System.Drawing.Size(243, 21)
        Me.radCorporate.TabIndex = 414
        Me.radCorporate.TabStop = True
        Me.radCorporate.Text = "e-TDS Corporate(Non Salary)"
        Me.radCorporate.UseVisualStyleBackColor = True
        '
        'radManual
        '
        Me.radManual.AutoSize = True
        Me.radManual.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.radManual.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radManual.Location = New System.Drawing.Point(330, 165)
        Me.radManual.Margin = New System.Windows.Forms.Padding(4)
        Me.radManual.Name = "radManual"
        Me.radManual.Size = New System.Drawing.Size(164, 21)
        Me.radManual.TabIndex = 413
        Me.radManual.TabStop = True
        Me.radManual.Text = "Manually Prapared"
        Me.radManual.UseVisualStyleBackColor = True
        '
        'rad27Q
        '
        Me.rad27Q.AutoSize = True
        Me.rad27Q.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rad27Q.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rad27Q.Location = New System.Drawing.Point(160, 165)
        Me.rad27Q.Margin = New System.Windows.Forms.Padding(4)
        Me.rad27Q.Name = "rad27Q"
        Me.rad27Q.Size = New System.Drawing.Size(138, 21)
        Me.rad27Q.TabIndex = 412
        Me.rad27Q.TabStop = True
        Me.rad27Q.Text = "From 144(27Q)"
        Me.rad27Q.UseVisualStyleBackColor = True
        '
        'rad26Q
        '
        Me.rad26Q.AutoSize = True
        Me.rad26Q.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rad26Q.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rad26Q.Location = New System.Drawing.Point(8, 165)
        Me.rad26Q.Margin = New System.Windows.Forms.Padding(4)
        Me.rad26Q.Name = "rad26Q"
        Me.rad26Q.Size = New System.Drawing.Size(138, 21)
        Me.rad26Q.TabIndex = 411
        Me.rad26Q.TabStop = True
        Me.rad26Q.Text = "From 140(26Q)"
        Me.rad26Q.UseVisualStyleBackColor = True
        '
        'cboCertificateStatus
        '
        Me.cboCertificateStatus.FormattingEnabled = True
        Me.cboCertificateStatus.Items.AddRange(New Object() {"Issued", "Prepared"})
        Me.cboCertificateStatus.Location = New System.Drawing.Point(881, 66)
        Me.cboCertificateStatus.Margin = New System.Windows.Forms.Padding(4)
        Me.cboCertificateStatus.Name = "cboCertificateStatus"
        Me.cboCertificateStatus.Size = New System.Drawing.Size(144, 24)
        Me.cboCertificateStatus.TabIndex = 408
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(708, 70)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(149, 20)
        Me.Label6.TabIndex = 407
        Me.Label6.Text = "Certificate Status :"
        '
        'chkDoNotPrintCertificateWhoseTDSISZero
        '
        Me.chkDoNotPrintCertificateWhoseTDSISZero.AutoSize = True
        Me.chkDoNotPrintCertificateWhoseTDSISZero.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkDoNotPrintCertificateWhoseTDSISZero.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDoNotPrintCertificateWhoseTDSISZero.ForeColor = System.Drawing.Color.Black
        Me.chkDoNotPrintCertificateWhoseTDSISZero.Location = New System.Drawing.Point(8, 95)
        Me.chkDoNotPrintCertificateWhoseTDSISZero.Margin = New System.Windows.Forms.Padding(4)
        Me.chkDoNotPrintCertificateWhoseTDSISZero.Name = "chkDoNotPrintCertificateWhoseTDSISZero"
        Me.chkDoNotPrintCertificateWhoseTDSISZero.Size = New System.Drawing.Size(440, 24)
        Me.chkDoNotPrintCertificateWhoseTDSISZero.TabIndex = 406
        Me.chkDoNotPrintCertificateWhoseTDSISZero.Text = "Do Not Print / Preview whose TDS Deducted is Zero(0)"
        Me.chkDoNotPrintCertificateWhoseTDSISZero.UseVisualStyleBackColor = True
        '
        'chkPrintCertificateNo
        '
        Me.chkPrintCertificateNo.AutoSize = True
        Me.chkPrintCertificateNo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkPrintCertificateNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPrintCertificateNo.Location = New System.Drawing.Point(1036, 36)
        Me.chkPrintCertificateNo.Margin = New System.Windows.Forms.Padding(4)
        Me.chkPrintCertificateNo.Name = "chkPrintCertificateNo"
        Me.chkPrintCertificateNo.Size = New System.Drawing.Size(92, 24)
        Me.chkPrintCertificateNo.TabIndex = 405
        Me.chkPrintCertificateNo.Text = "Print No."
        Me.chkPrintCertificateNo.UseVisualStyleBackColor = True
        '
        'chkSerialNo
        '
        Me.chkSerialNo.AutoSize = True
        Me.chkSerialNo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkSerialNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSerialNo.Location = New System.Drawing.Point(1036, 10)
        Me.chkSerialNo.Margin = New System.Windows.Forms.Padding(4)
        Me.chkSerialNo.Name = "chkSerialNo"
        Me.chkSerialNo.Size = New System.Drawing.Size(92, 24)
        Me.chkSerialNo.TabIndex = 404
        Me.chkSerialNo.Text = "Print No."
        Me.chkSerialNo.UseVisualStyleBackColor = True
        '
        'txtCertificateNo
        '
        Me.txtCertificateNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCertificateNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCertificateNo.Location = New System.Drawing.Point(884, 36)
        Me.txtCertificateNo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCertificateNo.Name = "txtCertificateNo"
        Me.txtCertificateNo.Size = New System.Drawing.Size(142, 24)
        Me.txtCertificateNo.TabIndex = 403
        '
        'txtAutoNumber
        '
        Me.txtAutoNumber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAutoNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAutoNumber.Location = New System.Drawing.Point(884, 9)
        Me.txtAutoNumber.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAutoNumber.Name = "txtAutoNumber"
        Me.txtAutoNumber.Size = New System.Drawing.Size(142, 24)
        Me.txtAutoNumber.TabIndex = 402
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(708, 42)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(116, 20)
        Me.Label4.TabIndex = 401
        Me.Label4.Text = "Certificate No."
        '
        'lblAssesseeNo
        '
        Me.lblAssesseeNo.AutoSize = True
        Me.lblAssesseeNo.Location = New System.Drawing.Point(340, 12)
        Me.lblAssesseeNo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAssesseeNo.Name = "lblAssesseeNo"
        Me.lblAssesseeNo.Size = New System.Drawing.Size(35, 17)
        Me.lblAssesseeNo.TabIndex = 400
        Me.lblAssesseeNo.Text = "ANo"
        Me.lblAssesseeNo.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.txtTop)
        Me.GroupBox1.Controls.Add(Me.txtLeft)
        Me.GroupBox1.Controls.Add(Me.Label44)
        Me.GroupBox1.Controls.Add(Me.Label45)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(460, 31)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(232, 49)
        Me.GroupBox1.TabIndex = 399
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Margin (in mm)"
        '
        'txtTop
        '
        Me.txtTop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTop.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTop.Location = New System.Drawing.Point(167, 20)
        Me.txtTop.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTop.Name = "txtTop"
        Me.txtTop.Size = New System.Drawing.Size(51, 24)
        Me.txtTop.TabIndex = 23
        '
        'txtLeft
        '
        Me.txtLeft.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLeft.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLeft.Location = New System.Drawing.Point(63, 20)
        Me.txtLeft.Margin = New System.Windows.Forms.Padding(4)
        Me.txtLeft.Name = "txtLeft"
        Me.txtLeft.Size = New System.Drawing.Size(50, 24)
        Me.txtLeft.TabIndex = 22
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(121, 20)
        Me.Label44.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(34, 18)
        Me.Label44.TabIndex = 11
        Me.Label44.Text = "Top"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(11, 20)
        Me.Label45.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(32, 18)
        Me.Label45.TabIndex = 10
        Me.Label45.Text = "Left"
        '
        'btnDeleteAll
        '
        Me.btnDeleteAll.BackColor = System.Drawing.Color.Transparent
        Me.btnDeleteAll.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDeleteAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDeleteAll.Image = CType(resources.GetObject("btnDeleteAll.Image"), System.Drawing.Image)
        Me.btnDeleteAll.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDeleteAll.Location = New System.Drawing.Point(633, 127)
        Me.btnDeleteAll.Margin = New System.Windows.Forms.Padding(4)
        Me.btnDeleteAll.Name = "btnDeleteAll"
        Me.btnDeleteAll.Size = New System.Drawing.Size(107, 31)
        Me.btnDeleteAll.TabIndex = 398
        Me.btnDeleteAll.Text = "Delete &All"
        Me.btnDeleteAll.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDeleteAll.UseVisualStyleBackColor = False
        '
        'btnDeleteSelected
        '
        Me.btnDeleteSelected.BackColor = System.Drawing.Color.Transparent
        Me.btnDeleteSelected.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDeleteSelected.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDeleteSelected.Image = CType(resources.GetObject("btnDeleteSelected.Image"), System.Drawing.Image)
        Me.btnDeleteSelected.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDeleteSelected.Location = New System.Drawing.Point(477, 127)
        Me.btnDeleteSelected.Margin = New System.Windows.Forms.Padding(4)
        Me.btnDeleteSelected.Name = "btnDeleteSelected"
        Me.btnDeleteSelected.Size = New System.Drawing.Size(149, 31)
        Me.btnDeleteSelected.TabIndex = 397
        Me.btnDeleteSelected.Text = "&Delete Selected"
        Me.btnDeleteSelected.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDeleteSelected.UseVisualStyleBackColor = False
        '
        'btnPrint
        '
        Me.btnPrint.BackColor = System.Drawing.Color.Transparent
        Me.btnPrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrint.Image = CType(resources.GetObject("btnPrint.Image"), System.Drawing.Image)
        Me.btnPrint.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPrint.Location = New System.Drawing.Point(387, 127)
        Me.btnPrint.Margin = New System.Windows.Forms.Padding(4)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(84, 31)
        Me.btnPrint.TabIndex = 396
        Me.btnPrint.Text = "&Print   "
        Me.btnPrint.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPrint.UseVisualStyleBackColor = False
        '
        'btnPreview
        '
        Me.btnPreview.BackColor = System.Drawing.Color.Transparent
        Me.btnPreview.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPreview.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPreview.Image = CType(resources.GetObject("btnPreview.Image"), System.Drawing.Image)
        Me.btnPreview.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPreview.Location = New System.Drawing.Point(283, 127)
        Me.btnPreview.Margin = New System.Windows.Forms.Padding(4)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(97, 31)
        Me.btnPreview.TabIndex = 395
        Me.btnPreview.Text = "Pre&view"
        Me.btnPreview.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPreview.UseVisualStyleBackColor = False
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Image = CType(resources.GetObject("btnClose.Image"), System.Drawing.Image)
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClose.Location = New System.Drawing.Point(908, 127)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(81, 31)
        Me.btnClose.TabIndex = 394
        Me.btnClose.Text = "&Close"
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'btnExportCertificate
        '
        Me.btnExportCertificate.BackColor = System.Drawing.Color.Transparent
        Me.btnExportCertificate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnExportCertificate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExportCertificate.Image = CType(resources.GetObject("btnExportCertificate.Image"), System.Drawing.Image)
        Me.btnExportCertificate.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExportCertificate.Location = New System.Drawing.Point(745, 127)
        Me.btnExportCertificate.Margin = New System.Windows.Forms.Padding(4)
        Me.btnExportCertificate.Name = "btnExportCertificate"
        Me.btnExportCertificate.Size = New System.Drawing.Size(156, 31)
        Me.btnExportCertificate.TabIndex = 393
        Me.btnExportCertificate.Text = "Export Certificate"
        Me.btnExportCertificate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnExportCertificate.UseVisualStyleBackColor = False
        '
        'btnGenerateCertificate
        '
        Me.btnGenerateCertificate.BackColor = System.Drawing.Color.Transparent
        Me.btnGenerateCertificate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnGenerateCertificate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGenerateCertificate.Image = CType(resources.GetObject("btnGenerateCertificate.Image"), System.Drawing.Image)
        Me.btnGenerateCertificate.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnGenerateCertificate.Location = New System.Drawing.Point(8, 127)
        Me.btnGenerateCertificate.Margin = New System.Windows.Forms.Padding(4)
        Me.btnGenerateCertificate.Name = "btnGenerateCertificate"
        Me.btnGenerateCertificate.Size = New System.Drawing.Size(176, 31)
        Me.btnGenerateCertificate.TabIndex = 392
        Me.btnGenerateCertificate.Text = "Generate Certificate"
        Me.btnGenerateCertificate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnGenerateCertificate.UseVisualStyleBackColor = False
        '
        'lblCertificateID
        '
        Me.lblCertificateID.AutoSize = True
        Me.lblCertificateID.Location = New System.Drawing.Point(307, 12)
        Me.lblCertificateID.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCertificateID.Name = "lblCertificateID"
        Me.lblCertificateID.Size = New System.Drawing.Size(21, 17)
        Me.lblCertificateID.TabIndex = 391
        Me.lblCertificateID.Text = "ID"
        Me.lblCertificateID.Visible = False
        '
        'chkSelectedRecord
        '
        Me.chkSelectedRecord.AutoSize = True
        Me.chkSelectedRecord.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkSelectedRecord.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSelectedRecord.ForeColor = System.Drawing.Color.Black
        Me.chkSelectedRecord.Location = New System.Drawing.Point(8, 65)
        Me.chkSelectedRecord.Margin = New System.Windows.Forms.Padding(4)
        Me.chkSelectedRecord.Name = "chkSelectedRecord"
        Me.chkSelectedRecord.Size = New System.Drawing.Size(265, 24)
        Me.chkSelectedRecord.TabIndex = 11
        Me.chkSelectedRecord.Text = "Preview / Print Selected Record"
        Me.chkSelectedRecord.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(708, 11)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(156, 20)
        Me.Label5.TabIndex = 389
        Me.Label5.Text = "Auto Generated No."
        '
        'cboCertificateList
        '
        Me.cboCertificateList.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCertificateList.FormattingEnabled = True
        Me.cboCertificateList.Items.AddRange(New Object() {""})
        Me.cboCertificateList.Location = New System.Drawing.Point(152, 37)
        Me.cboCertificateList.Margin = New System.Windows.Forms.Padding(4)
        Me.cboCertificateList.Name = "cboCertificateList"
        Me.cboCertificateList.Size = New System.Drawing.Size(299, 27)
        Me.cboCertificateList.TabIndex = 108
        '
        'cboQuarter
        '
        Me.cboQuarter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboQuarter.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboQuarter.FormattingEnabled = True
        Me.cboQuarter.Items.AddRange(New Object() {"Q1", "Q2", "Q3", "Q4"})
        Me.cboQuarter.Location = New System.Drawing.Point(152, 7)
        Me.cboQuarter.Margin = New System.Windows.Forms.Padding(4)
        Me.cboQuarter.Name = "cboQuarter"
        Me.cboQuarter.Size = New System.Drawing.Size(115, 27)
        Me.cboQuarter.TabIndex = 107
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(4, 42)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(132, 20)
        Me.Label2.TabIndex = 106
        Me.Label2.Text = "Saved Form List"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(4, 10)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 20)
        Me.Label1.TabIndex = 105
        Me.Label1.Text = "Quarter"
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label106.Location = New System.Drawing.Point(513, 5)
        Me.Label106.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(137, 24)
        Me.Label106.TabIndex = 100
        Me.Label106.Text = "Form No. 131"
        '
        'tab16A
        '
        Me.tab16A.Controls.Add(Me.TabPage1)
        Me.tab16A.Controls.Add(Me.TabPage2)
        Me.tab16A.Controls.Add(Me.TabPage3)
        Me.tab16A.Controls.Add(Me.TabPage4)
        Me.tab16A.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tab16A.Location = New System.Drawing.Point(0, 193)
        Me.tab16A.Margin = New System.Windows.Forms.Padding(4)
        Me.tab16A.Name = "tab16A"
        Me.tab16A.SelectedIndex = 0
        Me.tab16A.Size = New System.Drawing.Size(1307, 708)
        Me.tab16A.TabIndex = 2
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Transparent
        Me.TabPage1.Controls.Add(Me.TextBox2)
        Me.TabPage1.Controls.Add(Me.Label47)
        Me.TabPage1.Controls.Add(Me.ComboBox1)
        Me.TabPage1.Controls.Add(Me.Label15)
        Me.TabPage1.Controls.Add(Me.Label46)
        Me.TabPage1.Controls.Add(Me.Label49)
        Me.TabPage1.Controls.Add(Me.TextBox1)
        Me.TabPage1.Controls.Add(Me.txtEmailId)
        Me.TabPage1.Controls.Add(Me.Button1)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.txtPRN)
        Me.TabPage1.Controls.Add(Me.chkShowAmtPaidTotal)
        Me.TabPage1.Controls.Add(Me.mskPeriodTo)
        Me.TabPage1.Controls.Add(Me.mskPeriodFrom)
        Me.TabPage1.Controls.Add(Me.txtTotalTaxDeposited)
        Me.TabPage1.Controls.Add(Me.txtTotalTaxDeducted)
        Me.TabPage1.Controls.Add(Me.txtReceiptNumber)
        Me.TabPage1.Controls.Add(Me.txtQuarter)
        Me.TabPage1.Controls.Add(Me.Label28)
        Me.TabPage1.Controls.Add(Me.Label27)
        Me.TabPage1.Controls.Add(Me.Label26)
        Me.TabPage1.Controls.Add(Me.Label25)
        Me.TabPage1.Controls.Add(Me.Label24)
        Me.TabPage1.Controls.Add(Me.txtAmtPaidTotal)
        Me.TabPage1.Controls.Add(Me.Label20)
        Me.TabPage1.Controls.Add(Me.sprPaymentSummary)
        Me.TabPage1.Controls.Add(Me.Label19)
        Me.TabPage1.Controls.Add(Me.txtAY)
        Me.TabPage1.Controls.Add(Me.Label17)
        Me.TabPage1.Controls.Add(Me.Label18)
        Me.TabPage1.Controls.Add(Me.txtDeducteePAN)
        Me.TabPage1.Controls.Add(Me.Label21)
        Me.TabPage1.Controls.Add(Me.Label22)
        Me.TabPage1.Controls.Add(Me.txtDeducteeAddress)
        Me.TabPage1.Controls.Add(Me.txtDeducteeName)
        Me.TabPage1.Controls.Add(Me.Label23)
        Me.TabPage1.Controls.Add(Me.txtCITCity)
        Me.TabPage1.Controls.Add(Me.Label16)
        Me.TabPage1.Controls.Add(Me.txtCITAddress)
        Me.TabPage1.Controls.Add(Me.Label14)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.txtTAN)
        Me.TabPage1.Controls.Add(Me.txtDeductorPAN)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.txtDeductorAddress)
        Me.TabPage1.Controls.Add(Me.txtDeductorName)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage1.Location = New System.Drawing.Point(4, 29)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage1.Size = New System.Drawing.Size(1299, 675)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Form 131_16A "
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox2.Location = New System.Drawing.Point(820, 631)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(174, 26)
        Me.TextBox2.TabIndex = 443
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.Black
        Me.Label47.Location = New System.Drawing.Point(834, 582)
        Me.Label47.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(160, 36)
        Me.Label47.TabIndex = 442
        Me.Label47.Text = "Rate at which tax is " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "deducted at source"
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(485, 236)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(69, 27)
        Me.ComboBox1.TabIndex = 441
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(378, 238)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(102, 20)
        Me.Label15.TabIndex = 440
        Me.Label15.Text = "Coutry Code"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.Black
        Me.Label46.Location = New System.Drawing.Point(9, 275)
        Me.Label46.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(131, 20)
        Me.Label46.TabIndex = 439
        Me.Label46.Text = "Contact Number"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.Color.Black
        Me.Label49.Location = New System.Drawing.Point(18, 240)
        Me.Label49.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(69, 20)
        Me.Label49.TabIndex = 438
        Me.Label49.Text = "Email Id"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(145, 273)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(127, 26)
        Me.TextBox1.TabIndex = 435
        '
        'txtEmailId
        '
        Me.txtEmailId.Location = New System.Drawing.Point(90, 238)
        Me.txtEmailId.Name = "txtEmailId"
        Me.txtEmailId.Size = New System.Drawing.Size(280, 26)
        Me.txtEmailId.TabIndex = 433
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(333, 625)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(139, 32)
        Me.Button1.TabIndex = 432
        Me.Button1.Text = "Get Receipt No."
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(108, 631)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(44, 20)
        Me.Label10.TabIndex = 431
        Me.Label10.Text = "PRN"
        '
        'txtPRN
        '
        Me.txtPRN.BackColor = System.Drawing.Color.White
        Me.txtPRN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRN.Location = New System.Drawing.Point(161, 631)
        Me.txtPRN.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRN.Name = "txtPRN"
        Me.txtPRN.Size = New System.Drawing.Size(163, 26)
        Me.txtPRN.TabIndex = 430
        '
        'chkShowAmtPaidTotal
        '
        Me.chkShowAmtPaidTotal.AutoSize = True
        Me.chkShowAmtPaidTotal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkShowAmtPaidTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkShowAmtPaidTotal.ForeColor = System.Drawing.Color.Black
        Me.chkShowAmtPaidTotal.Location = New System.Drawing.Point(219, 523)
        Me.chkShowAmtPaidTotal.Margin = New System.Windows.Forms.Padding(4)
        Me.chkShowAmtPaidTotal.Name = "chkShowAmtPaidTotal"
        Me.chkShowAmtPaidTotal.Size = New System.Drawing.Size(653, 24)
        Me.chkShowAmtPaidTotal.TabIndex = 429
        Me.chkShowAmtPaidTotal.Text = "Show Amount Paid Total in Preview and Print (Note: Not Present in Notified format " &
    ")"
        Me.chkShowAmtPaidTotal.UseVisualStyleBackColor = True
        '
        'mskPeriodTo
        '
        Me.mskPeriodTo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskPeriodTo.Location = New System.Drawing.Point(971, 180)
        Me.mskPeriodTo.Margin = New System.Windows.Forms.Padding(4)
        Me.mskPeriodTo.Mask = "##-##-####"
        Me.mskPeriodTo.Name = "mskPeriodTo"
        Me.mskPeriodTo.ReadOnly = True
        Me.mskPeriodTo.Size = New System.Drawing.Size(106, 26)
        Me.mskPeriodTo.TabIndex = 428
        '
        'mskPeriodFrom
        '
        Me.mskPeriodFrom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskPeriodFrom.Location = New System.Drawing.Point(856, 180)
        Me.mskPeriodFrom.Margin = New System.Windows.Forms.Padding(4)
        Me.mskPeriodFrom.Mask = "##-##-####"
        Me.mskPeriodFrom.Name = "mskPeriodFrom"
        Me.mskPeriodFrom.ReadOnly = True
        Me.mskPeriodFrom.Size = New System.Drawing.Size(106, 26)
        Me.mskPeriodFrom.TabIndex = 427
        '
        'txtTotalTaxDeposited
        '
        Me.txtTotalTaxDeposited.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTotalTaxDeposited.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalTaxDeposited.Location = New System.Drawing.Point(1098, 630)
        Me.txtTotalTaxDeposited.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTotalTaxDeposited.Name = "txtTotalTaxDeposited"
        Me.txtTotalTaxDeposited.Size = New System.Drawing.Size(167, 26)
        Me.txtTotalTaxDeposited.TabIndex = 18
        Me.txtTotalTaxDeposited.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotalTaxDeducted
        '
        Me.txtTotalTaxDeducted.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTotalTaxDeducted.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalTaxDeducted.Location = New System.Drawing.Point(606, 631)
        Me.txtTotalTaxDeducted.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTotalTaxDeducted.Name = "txtTotalTaxDeducted"
        Me.txtTotalTaxDeducted.Size = New System.Drawing.Size(161, 26)
        Me.txtTotalTaxDeducted.TabIndex = 17
        Me.txtTotalTaxDeducted.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtReceiptNumber
        '
        Me.txtReceiptNumber.BackColor = System.Drawing.Color.White
        Me.txtReceiptNumber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtReceiptNumber.Location = New System.Drawing.Point(485, 631)
        Me.txtReceiptNumber.Margin = New System.Windows.Forms.Padding(4)
        Me.txtReceiptNumber.Name = "txtReceiptNumber"
        Me.txtReceiptNumber.Size = New System.Drawing.Size(98, 26)
        Me.txtReceiptNumber.TabIndex = 16
        '
        'txtQuarter
        '
        Me.txtQuarter.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtQuarter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtQuarter.Location = New System.Drawing.Point(9, 631)
        Me.txtQuarter.Margin = New System.Windows.Forms.Padding(4)
        Me.txtQuarter.Name = "txtQuarter"
        Me.txtQuarter.ReadOnly = True
        Me.txtQuarter.Size = New System.Drawing.Size(93, 26)
        Me.txtQuarter.TabIndex = 15
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Black
        Me.Label28.Location = New System.Drawing.Point(1025, 582)
        Me.Label28.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(266, 36)
        Me.Label28.TabIndex = 426
        Me.Label28.Text = "Amount of tax deposited/ remitted " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "        in re" &
    "spect of Deductee"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.Black
        Me.Label27.Location = New System.Drawing.Point(594, 582)
        Me.Label27.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(208, 36)
        Me.Label27.TabIndex = 425
        Me.Label27.Text = "Amount of tax deducted in " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "     respect of Deductee"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(109, 582)
        Me.Label26.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(381, 36)
        Me.Label26.TabIndex = 424
        Me.Label26.Text = "Receipt Numbers of original quarterly statements " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "    of T" &
    "DS under sub-section(3) of Section 200"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(6, 600)
        Me.Label25.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(65, 18)
        Me.Label25.TabIndex = 423
        Me.Label25.Text = "Quarter"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Blue
        Me.Label24.Location = New System.Drawing.Point(410, 551)
        Me.Label24.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(450, 18)
        Me.Label24.TabIndex = 422
        Me.Label24.Text = "Summary of tax deducted at source in respect of Deductee"
        '
        'txtAmtPaidTotal
        '
        Me.txtAmtPaidTotal.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtAmtPaidTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAmtPaidTotal.Location = New System.Drawing.Point(69, 523)
        Me.txtAmtPaidTotal.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAmtPaidTotal.Name = "txtAmtPaidTotal"
        Me.txtAmtPaidTotal.Size = New System.Drawing.Size(142, 26)
        Me.txtAmtPaidTotal.TabIndex = 14
        Me.txtAmtPaidTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(10, 529)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(46, 18)
        Me.Label20.TabIndex = 420
        Me.Label20.Text = "Total"
        '
        'sprPaymentSummary
        '
        Me.sprPaymentSummary.About = "3.0.2004.2005"
        Me.sprPaymentSummary.AccessibleDescription = "sprPaymentSummary, Sheet1, Row 0, Column 0, "
        Me.sprPaymentSummary.BackColor = System.Drawing.Color.Transparent
        Me.sprPaymentSummary.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPaymentSummary.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprPaymentSummary.Location = New System.Drawing.Point(12, 359)
        Me.sprPaymentSummary.Margin = New System.Windows.Forms.Padding(4)
        Me.sprPaymentSummary.Name = "sprPaymentSummary"
        Me.sprPaymentSummary.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprPaymentSummary.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprPaymentSummary_Sheet1})
        Me.sprPaymentSummary.Size = New System.Drawing.Size(881, 166)
        Me.sprPaymentSummary.TabIndex = 13
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprPaymentSummary.TextTipAppearance = TipAppearance1
        Me.sprPaymentSummary.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprPaymentSummary.VisualStyles = FarPoint.Win.VisualStyles.Off
        '
        'sprPaymentSummary_Sheet1
        '
        Me.sprPaymentSummary_Sheet1.Reset()
        Me.sprPaymentSummary_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprPaymentSummary_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprPaymentSummary_Sheet1.ColumnCount = 4
        Me.sprPaymentSummary_Sheet1.RowCount = 5
        Me.sprPaymentSummary_Sheet1.ColumnHeader.Cells.Get(0, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPaymentSummary_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Amount Paid / Credited"
        Me.sprPaymentSummary_Sheet1.ColumnHeader.Cells.Get(0, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPaymentSummary_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Nature of Payment"
        Me.sprPaymentSummary_Sheet1.ColumnHeader.Cells.Get(0, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPaymentSummary_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Date of Payment / Credit (dd/MM/yyyy)"
        Me.sprPaymentSummary_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Section Code"
        Me.sprPaymentSummary_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprPaymentSummary_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprPaymentSummary_Sheet1.ColumnHeader.Rows.Get(0).Height = 31.0!
        Me.sprPaymentSummary_Sheet1.Columns.Get(0).BackColor = System.Drawing.Color.White
        NumberCellType1.DecimalPlaces = 2
        NumberCellType1.MaximumValue = 99999999999999.0R
        NumberCellType1.MinimumValue = 0R
        Me.sprPaymentSummary_Sheet1.Columns.Get(0).CellType = NumberCellType1
        Me.sprPaymentSummary_Sheet1.Columns.Get(0).Label = "Amount Paid / Credited"
        Me.sprPaymentSummary_Sheet1.Columns.Get(0).Width = 119.0!
        Me.sprPaymentSummary_Sheet1.Columns.Get(1).BackColor = System.Drawing.Color.White
        ComboBoxCellType1.ButtonAlign = FarPoint.Win.ButtonAlign.Left
        ComboBoxCellType1.Items = New String() {"1004-392(7) Any payment of accumulated balance due to an employee", "1005-393(1)[1(i)] Commission or brokerage insurance", "1006-393(1)[1(ii)] Commission or brokerage others", "1008-393(1)[2(ii).D(a)] Rent on machinery etc. specified person", "1009-393(1)[2(ii).D(b)] Rent other than machinery etc. specified person", "1011-393(1)[3(ii)] Payment on any consideration not being consideration in kind unde" &
    "r the agreement referred to in section 67(14)", "1012-393(1)[3(iii)] Payment of compensation on acquisition of certain immovable pro" &
    "perty", "1013-393(1)[4(i)] Income payable to a resident assessee in respect of units of a speci" &
    "fied mutual fund or specified company", "1014-393(1)[4(ii)] Interest from units of a business trust to a resident unit holder", "1015-393(1)[4(ii)] Dividend from units of a business trust to a resident unit hol" &
    "der", "1016-393(1)[4(ii)] Renting from units of a business trust(REIT) to a resident unit ho" &
    "lder", "1017-393(1)[4(iii)] Income in respect of units of an investment fund payable to its u" &
    "nitholder", "1018-393(1)[4(iv)] Income in respect of an investment in a securitisation trust to" &
    " an investor", "1019-393(1)[5(i)] Any income by way of interest on securities", "1020-393(1)[5(ii).D(a)] Interest other than securities senior citizen", "1021-393(1)[5(ii).D(b)] Interest other than securities other than senior citize" &
    "n", "1022-393(1)[5(iii)] Interest other than interest on securities", "1023-393(1)[6(i).D(a)] Contract payment individual or HUF contractor", "1024-393(1)[6(i).D(b)] Contract payment other than individual or HUF contractor", "1026-393(1)[6(iii).D(a)] Fees for technical services royalty call centre", "1027-393(1)[6(iii).D(b)] Fees for professional services or section 26(2)(h)", "1028-393(1)[6(iii).D(b)] Director remuneration fees commission", "1029-393(1)[7] Dividends including preference shares", "1030-393(1)[8(i)] Sum under life insurance policy", "1031-393(1)[8(ii)] Purchase of goods", "1033-393(1)[8(iv)] Benefit or perquisite arising from business or profession", "1034-393(1)[8(iv) Note 6] Benefit or perquisite in cash or kind", "1035-393(1)[8(v)] E commerce operator payments", "1037-393(1)[8(vi)] Transfer of virtual digital asset other than individual or HUF", "1038-393(1)[8(vi) Note 6] Transfer of virtual digital asset cash or kind", "1039-393(2)[1] Any income referred to in section 211", "1040-393(2)[2] Interest on foreign currency loan / long-term infrastructure bond / approv" &
    "ed long-term bond", "1041-393(2)[3] Interest on rupee denominated bond (before 1 July 2023)", "1042-393(2)[4.E(a)] Interest on long-term bond / rupee bond listed in IFSC (1 Apr 2020 to 3" &
    "0 Jun 2023)", "1043-393(2)[4.E(b)] Interest on long-term bond / rupee bond listed in IFSC (on or after " &
    "1 July 2023)", "1044-393(2)[5] Any income by way of interest", "1045-393(2)[6.E(a)] Distributed income u/s 223 (Schedule V Sl. 3.B(a))", "1046-393(2)[6.E(b)] Distributed income u/s 223 (Schedule V Sl. 3.B(b))", "1047-393(2)[7] Distributed income u/s 223 (Schedule V Sl. 4)", "1048-393(2)[8] Income in respect of units of investment fund (other than exempt portion)" &
    "", "1049-393(2)[9] Income from securitisation trust u/s 221", "1050-393(2)[10] Income from specified Mutual Fund units / specified company", "1051-393(2)[11] Income in respect of units u/s 208", "1052-393(2)[12] Long-term capital gains on transfer of units u/s 208", "1053-393(2)[13] Interest / dividend on bonds or GDR u/s 209", "1054-393(2)[14] LTCG on transfer of bonds or GDR u/s 209", "1055-393(2)[15] Income in respect of securities u/s 210(1)", "1056-393(2)[16] Income in respect of securities u/s 210(1)", "1057-393(2)[17] Other interest or sum (other than salaries)", "1058-393(3)[1] Winnings from lottery, crossword, card game, gambling, betting (other tha" &
    "n online game)", "1059-393(3)[1 Note 2] Winnings (in kind/insufficient cash with tax paid before rele" &
    "ase)", "1060-393(3)[2] Winnings from online game", "1061-393(3)[2 Note 2] Online game winnings (in kind/insufficient cash with tax paid before r" &
    "elease)", "1062-393(3)[3] Winnings from horse race", "1063-393(3)[4] Commission/remuneration/prize on lottery tickets", "1064-393(3)[5.D(a)] Cash payment by bank/post office/co-op society to co-op society", "1065-393(3)[5.D(b)] Cash payment by bank/post office/co-op society to other persons", "1066-393(3)[6] Amount referred to in section 80CCA(2)(a)", "1067-393(3)[7] Salary/commission/bonus/interest"}
        ComboBoxCellType1.ListWidth = 0
        ComboBoxCellType1.MaxDrop = 30
        ComboBoxCellType1.MaxLength = 10000
        Me.sprPaymentSummary_Sheet1.Columns.Get(1).CellType = ComboBoxCellType1
        Me.sprPaymentSummary_Sheet1.Columns.Get(1).Label = "Nature of Payment"
        Me.sprPaymentSummary_Sheet1.Columns.Get(1).Width = 374.0!
        Me.sprPaymentSummary_Sheet1.Columns.Get(2).BackColor = System.Drawing.Color.White
        DateTimeCellType1.Calendar = CType(resources.GetObject("DateTimeCellType1.Calendar"), System.Globalization.Calendar)
        DateTimeCellType1.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType1.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType1.DateDefault = New Date(2014, 11, 12, 11, 22, 27, 0)
        DateTimeCellType1.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType1.TimeDefault = New Date(2014, 11, 12, 11, 22, 27, 0)
        DateTimeCellType1.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprPaymentSummary_Sheet1.Columns.Get(2).CellType = DateTimeCellType1
        Me.sprPaymentSummary_Sheet1.Columns.Get(2).Label = "Date of Payment / Credit (dd/MM/yyyy)"
        Me.sprPaymentSummary_Sheet1.Columns.Get(2).Width = 114.0!
        Me.sprPaymentSummary_Sheet1.Columns.Get(3).Label = "Section Code"
        Me.sprPaymentSummary_Sheet1.Columns.Get(3).Locked = True
        Me.sprPaymentSummary_Sheet1.Columns.Get(3).Visible = False
        Me.sprPaymentSummary_Sheet1.DataAutoCellTypes = False
        Me.sprPaymentSummary_Sheet1.DataAutoHeadings = False
        Me.sprPaymentSummary_Sheet1.DataAutoSizeColumns = False
        Me.sprPaymentSummary_Sheet1.DefaultStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPaymentSummary_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprPaymentSummary_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprPaymentSummary_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprPaymentSummary_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprPaymentSummary_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprPaymentSummary_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprPaymentSummary_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprPaymentSummary_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Blue
        Me.Label19.Location = New System.Drawing.Point(525, 326)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(169, 18)
        Me.Label19.TabIndex = 418
        Me.Label19.Text = "Summary of Payment"
        '
        'txtAY
        '
        Me.txtAY.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAY.Location = New System.Drawing.Point(713, 180)
        Me.txtAY.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAY.Name = "txtAY"
        Me.txtAY.ReadOnly = True
        Me.txtAY.Size = New System.Drawing.Size(134, 26)
        Me.txtAY.TabIndex = 10
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(1008, 151)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(28, 20)
        Me.Label17.TabIndex = 413
        Me.Label17.Text = "To"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(631, 181)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(75, 20)
        Me.Label18.TabIndex = 412
        Me.Label18.Text = "Tax Year"
        '
        'txtDeducteePAN
        '
        Me.txtDeducteePAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDeducteePAN.Location = New System.Drawing.Point(637, 150)
        Me.txtDeducteePAN.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDeducteePAN.Name = "txtDeducteePAN"
        Me.txtDeducteePAN.Size = New System.Drawing.Size(210, 26)
        Me.txtDeducteePAN.TabIndex = 6
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(873, 151)
        Me.Label21.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(48, 20)
        Me.Label21.TabIndex = 406
        Me.Label21.Text = "From"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(635, 130)
        Me.Label22.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(167, 20)
        Me.Label22.TabIndex = 405
        Me.Label22.Text = "PAN of the Deductee"
        '
        'txtDeducteeAddress
        '
        Me.txtDeducteeAddress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDeducteeAddress.Location = New System.Drawing.Point(637, 60)
        Me.txtDeducteeAddress.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDeducteeAddress.Multiline = True
        Me.txtDeducteeAddress.Name = "txtDeducteeAddress"
        Me.txtDeducteeAddress.Size = New System.Drawing.Size(565, 68)
        Me.txtDeducteeAddress.TabIndex = 3
        '
        'txtDeducteeName
        '
        Me.txtDeducteeName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDeducteeName.Location = New System.Drawing.Point(637, 30)
        Me.txtDeducteeName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDeducteeName.Name = "txtDeducteeName"
        Me.txtDeducteeName.Size = New System.Drawing.Size(565, 26)
        Me.txtDeducteeName.TabIndex = 1
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(635, 7)
        Me.Label23.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(276, 20)
        Me.Label23.TabIndex = 402
        Me.Label23.Text = "Name and Address of the Deductee"
        '
        'txtCITCity
        '
        Me.txtCITCity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCITCity.Location = New System.Drawing.Point(363, 275)
        Me.txtCITCity.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCITCity.Name = "txtCITCity"
        Me.txtCITCity.Size = New System.Drawing.Size(194, 26)
        Me.txtCITCity.TabIndex = 8
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(304, 279)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(38, 20)
        Me.Label16.TabIndex = 398
        Me.Label16.Text = "City"
        '
        'txtCITAddress
        '
        Me.txtCITAddress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCITAddress.Location = New System.Drawing.Point(90, 166)
        Me.txtCITAddress.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCITAddress.Multiline = True
        Me.txtCITAddress.Name = "txtCITAddress"
        Me.txtCITAddress.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtCITAddress.Size = New System.Drawing.Size(487, 64)
        Me.txtCITAddress.TabIndex = 7
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(9, 186)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(71, 20)
        Me.Label14.TabIndex = 396
        Me.Label14.Text = "Address"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(9, 166)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(86, 20)
        Me.Label13.TabIndex = 395
        Me.Label13.Text = "CIT (TDS)"
        '
        'txtTAN
        '
        Me.txtTAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTAN.Location = New System.Drawing.Point(363, 136)
        Me.txtTAN.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTAN.Name = "txtTAN"
        Me.txtTAN.Size = New System.Drawing.Size(213, 26)
        Me.txtTAN.TabIndex = 5
        '
        'txtDeductorPAN
        '
        Me.txtDeductorPAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDeductorPAN.Location = New System.Drawing.Point(9, 136)
        Me.txtDeductorPAN.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDeductorPAN.Name = "txtDeductorPAN"
        Me.txtDeductorPAN.Size = New System.Drawing.Size(210, 26)
        Me.txtDeductorPAN.TabIndex = 4
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(359, 112)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(163, 20)
        Me.Label9.TabIndex = 392
        Me.Label9.Text = "TAN of the Deductor"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(9, 112)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(164, 20)
        Me.Label8.TabIndex = 391
        Me.Label8.Text = "PAN of the Deductor"
        '
        'txtDeductorAddress
        '
        Me.txtDeductorAddress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDeductorAddress.Location = New System.Drawing.Point(12, 60)
        Me.txtDeductorAddress.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDeductorAddress.Multiline = True
        Me.txtDeductorAddress.Name = "txtDeductorAddress"
        Me.txtDeductorAddress.Size = New System.Drawing.Size(571, 48)
        Me.txtDeductorAddress.TabIndex = 2
        '
        'txtDeductorName
        '
        Me.txtDeductorName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDeductorName.Location = New System.Drawing.Point(12, 30)
        Me.txtDeductorName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDeductorName.Name = "txtDeductorName"
        Me.txtDeductorName.Size = New System.Drawing.Size(565, 26)
        Me.txtDeductorName.TabIndex = 0
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(8, 7)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(273, 20)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "Name and Address of the Deductor"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.Transparent
        Me.TabPage2.Controls.Add(Me.txtTotalDepositedII)
        Me.TabPage2.Controls.Add(Me.Label34)
        Me.TabPage2.Controls.Add(Me.Label32)
        Me.TabPage2.Controls.Add(Me.Label33)
        Me.TabPage2.Controls.Add(Me.sprAnnexureII)
        Me.TabPage2.Controls.Add(Me.txtTotalDepositedI)
        Me.TabPage2.Controls.Add(Me.Label31)
        Me.TabPage2.Controls.Add(Me.sprAnnexureI)
        Me.TabPage2.Controls.Add(Me.Label30)
        Me.TabPage2.Controls.Add(Me.Label29)
        Me.TabPage2.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage2.Location = New System.Drawing.Point(4, 29)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage2.Size = New System.Drawing.Size(1299, 675)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Annexure I and II"
        '
        'txtTotalDepositedII
        '
        Me.txtTotalDepositedII.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTotalDepositedII.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalDepositedII.Location = New System.Drawing.Point(73, 603)
        Me.txtTotalDepositedII.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTotalDepositedII.Name = "txtTotalDepositedII"
        Me.txtTotalDepositedII.Size = New System.Drawing.Size(178, 26)
        Me.txtTotalDepositedII.TabIndex = 428
        Me.txtTotalDepositedII.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.Black
        Me.Label34.Location = New System.Drawing.Point(19, 606)
        Me.Label34.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(46, 18)
        Me.Label34.TabIndex = 427
        Me.Label34.Text = "Total"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Black
        Me.Label32.Location = New System.Drawing.Point(153, 373)
        Me.Label32.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(786, 17)
        Me.Label32.TabIndex = 426
        Me.Label32.Text = "(The deductor to provide payment wise details of tax deducted and deposited with " &
    "respect to the deductee)"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.Blue
        Me.Label33.Location = New System.Drawing.Point(19, 354)
        Me.Label33.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(910, 18)
        Me.Label33.TabIndex = 425
        Me.Label33.Text = "II. DETAILS OF TAX DEDUCTED AND DEPOSITED IN THE CENTRAL GOVERNMENT ACCOUNT THROU" &
    "GH CHALLAN"
        '
        'sprAnnexureII
        '
        Me.sprAnnexureII.About = "3.0.2004.2005"
        Me.sprAnnexureII.AccessibleDescription = "sprAnnexureII, Sheet1, Row 0, Column 0, "
        Me.sprAnnexureII.BackColor = System.Drawing.Color.Transparent
        Me.sprAnnexureII.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAnnexureII.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        Me.sprAnnexureII.Location = New System.Drawing.Point(23, 395)
        Me.sprAnnexureII.Margin = New System.Windows.Forms.Padding(4)
        Me.sprAnnexureII.Name = "sprAnnexureII"
        Me.sprAnnexureII.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprAnnexureII.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprAnnexureII_Sheet1})
        Me.sprAnnexureII.Size = New System.Drawing.Size(924, 200)
        Me.sprAnnexureII.TabIndex = 424
        TipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprAnnexureII.TextTipAppearance = TipAppearance2
        Me.sprAnnexureII.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprAnnexureII.VisualStyles = FarPoint.Win.VisualStyles.Off
        '
        'sprAnnexureII_Sheet1
        '
        Me.sprAnnexureII_Sheet1.Reset()
        Me.sprAnnexureII_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprAnnexureII_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprAnnexureII_Sheet1.ColumnCount = 5
        Me.sprAnnexureII_Sheet1.ColumnHeader.RowCount = 2
        Me.sprAnnexureII_Sheet1.RowCount = 5
        Me.sprAnnexureII_Sheet1.ColumnHeader.Cells.Get(0, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAnnexureII_Sheet1.ColumnHeader.Cells.Get(0, 0).RowSpan = 2
        Me.sprAnnexureII_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Tax Deposited in respect  of the deductee (Rs)"
        Me.sprAnnexureII_Sheet1.ColumnHeader.Cells.Get(0, 1).ColumnSpan = 4
        Me.sprAnnexureII_Sheet1.ColumnHeader.Cells.Get(0, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAnnexureII_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Challan identification number (CIN)"
        Me.sprAnnexureII_Sheet1.ColumnHeader.Cells.Get(1, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAnnexureII_Sheet1.ColumnHeader.Cells.Get(1, 0).Value = "Tax Deposited in respect  of the deductee (Rs)"
        Me.sprAnnexureII_Sheet1.ColumnHeader.Cells.Get(1, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAnnexureII_Sheet1.ColumnHeader.Cells.Get(1, 1).Value = "BSR Code of the Bank Branch"
        Me.sprAnnexureII_Sheet1.ColumnHeader.Cells.Get(1, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAnnexureII_Sheet1.ColumnHeader.Cells.Get(1, 2).Value = "Date on which tax deposited (dd/mm/yyyy)"
        Me.sprAnnexureII_Sheet1.ColumnHeader.Cells.Get(1, 3).Value = "Challan Serial Number"
        Me.sprAnnexureII_Sheet1.ColumnHeader.Cells.Get(1, 4).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAnnexureII_Sheet1.ColumnHeader.Cells.Get(1, 4).Value = "Status of matching with TIN 2.0"
        Me.sprAnnexureII_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprAnnexureII_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprAnnexureII_Sheet1.ColumnHeader.Rows.Get(1).Height = 38.0!
        NumberCellType2.DecimalPlaces = 0
        NumberCellType2.MaximumValue = 99999999999999.0R
        NumberCellType2.MinimumValue = 0R
        Me.sprAnnexureII_Sheet1.Columns.Get(0).CellType = NumberCellType2
        Me.sprAnnexureII_Sheet1.Columns.Get(0).Label = "Tax Deposited in respect  of the deductee (Rs)"
        Me.sprAnnexureII_Sheet1.Columns.Get(0).Width = 123.0!
        TextCellType1.MaxLength = 300
        TextCellType1.Multiline = True
        TextCellType1.WordWrap = True
        Me.sprAnnexureII_Sheet1.Columns.Get(1).CellType = TextCellType1
        Me.sprAnnexureII_Sheet1.Columns.Get(1).Label = "BSR Code of the Bank Branch"
        Me.sprAnnexureII_Sheet1.Columns.Get(1).Width = 182.0!
        DateTimeCellType2.Calendar = CType(resources.GetObject("DateTimeCellType2.Calendar"), System.Globalization.Calendar)
        DateTimeCellType2.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType2.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType2.DateDefault = New Date(2014, 8, 27, 15, 36, 32, 0)
        DateTimeCellType2.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType2.TimeDefault = New Date(2014, 8, 27, 15, 36, 32, 0)
        DateTimeCellType2.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprAnnexureII_Sheet1.Columns.Get(2).CellType = DateTimeCellType2
        Me.sprAnnexureII_Sheet1.Columns.Get(2).Label = "Date on which tax deposited (dd/mm/yyyy)"
        Me.sprAnnexureII_Sheet1.Columns.Get(2).Width = 187.0!
        Me.sprAnnexureII_Sheet1.Columns.Get(3).Label = "Challan Serial Number"
        Me.sprAnnexureII_Sheet1.Columns.Get(3).Width = 121.0!
        TextCellType2.MaxLength = 300
        TextCellType2.Multiline = True
        TextCellType2.WordWrap = True
        Me.sprAnnexureII_Sheet1.Columns.Get(4).CellType = TextCellType2
        Me.sprAnnexureII_Sheet1.Columns.Get(4).Label = "Status of matching with TIN 2.0"
        Me.sprAnnexureII_Sheet1.Columns.Get(4).Width = 224.0!
        Me.sprAnnexureII_Sheet1.DataAutoCellTypes = False
        Me.sprAnnexureII_Sheet1.DataAutoHeadings = False
        Me.sprAnnexureII_Sheet1.DataAutoSizeColumns = False
        Me.sprAnnexureII_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprAnnexureII_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprAnnexureII_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprAnnexureII_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprAnnexureII_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprAnnexureII_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprAnnexureII_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'txtTotalDepositedI
        '
        Me.txtTotalDepositedI.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTotalDepositedI.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalDepositedI.Location = New System.Drawing.Point(73, 283)
        Me.txtTotalDepositedI.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTotalDepositedI.Name = "txtTotalDepositedI"
        Me.txtTotalDepositedI.Size = New System.Drawing.Size(178, 26)
        Me.txtTotalDepositedI.TabIndex = 423
        Me.txtTotalDepositedI.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.Black
        Me.Label31.Location = New System.Drawing.Point(19, 286)
        Me.Label31.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(46, 18)
        Me.Label31.TabIndex = 422
        Me.Label31.Text = "Total"
        '
        'sprAnnexureI
        '
        Me.sprAnnexureI.About = "3.0.2004.2005"
        Me.sprAnnexureI.AccessibleDescription = "sprAnnexureI, Sheet1, Row 0, Column 0, "
        Me.sprAnnexureI.BackColor = System.Drawing.Color.Transparent
        Me.sprAnnexureI.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAnnexureI.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        Me.sprAnnexureI.Location = New System.Drawing.Point(23, 54)
        Me.sprAnnexureI.Margin = New System.Windows.Forms.Padding(4)
        Me.sprAnnexureI.Name = "sprAnnexureI"
        Me.sprAnnexureI.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprAnnexureI.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprAnnexureI_Sheet1})
        Me.sprAnnexureI.Size = New System.Drawing.Size(924, 206)
        Me.sprAnnexureI.TabIndex = 391
        TipAppearance3.BackColor = System.Drawing.SystemColors.Info
        TipAppearance3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance3.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprAnnexureI.TextTipAppearance = TipAppearance3
        Me.sprAnnexureI.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprAnnexureI.VisualStyles = FarPoint.Win.VisualStyles.Off
        '
        'sprAnnexureI_Sheet1
        '
        Me.sprAnnexureI_Sheet1.Reset()
        Me.sprAnnexureI_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprAnnexureI_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprAnnexureI_Sheet1.ColumnCount = 5
        Me.sprAnnexureI_Sheet1.ColumnHeader.RowCount = 2
        Me.sprAnnexureI_Sheet1.RowCount = 5
        Me.sprAnnexureI_Sheet1.ColumnHeader.Cells.Get(0, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprAnnexureI_Sheet1.ColumnHeader.Cells.Get(0, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAnnexureI_Sheet1.ColumnHeader.Cells.Get(0, 0).RowSpan = 2
        Me.sprAnnexureI_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Tax Deposited in respect  of the deductee (Rs)"
        Me.sprAnnexureI_Sheet1.ColumnHeader.Cells.Get(0, 1).BackColor = System.Drawing.Color.Transparent
        Me.sprAnnexureI_Sheet1.ColumnHeader.Cells.Get(0, 1).ColumnSpan = 4
        Me.sprAnnexureI_Sheet1.ColumnHeader.Cells.Get(0, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAnnexureI_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Book Identification Number (BIN)"
        Me.sprAnnexureI_Sheet1.ColumnHeader.Cells.Get(0, 2).BackColor = System.Drawing.Color.Transparent
        Me.sprAnnexureI_Sheet1.ColumnHeader.Cells.Get(0, 4).BackColor = System.Drawing.Color.Transparent
        Me.sprAnnexureI_Sheet1.ColumnHeader.Cells.Get(1, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAnnexureI_Sheet1.ColumnHeader.Cells.Get(1, 0).Value = "Tax Deposited in respect  of the employee (Rs)"
        Me.sprAnnexureI_Sheet1.ColumnHeader.Cells.Get(1, 1).BackColor = System.Drawing.Color.Transparent
        Me.sprAnnexureI_Sheet1.ColumnHeader.Cells.Get(1, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAnnexureI_Sheet1.ColumnHeader.Cells.Get(1, 1).Value = "Receipt numbers of Form No. 137"
        Me.sprAnnexureI_Sheet1.ColumnHeader.Cells.Get(1, 2).BackColor = System.Drawing.Color.Transparent
        Me.sprAnnexureI_Sheet1.ColumnHeader.Cells.Get(1, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAnnexureI_Sheet1.ColumnHeader.Cells.Get(1, 2).Value = "DDO serial number in Form No. 137"
        Me.sprAnnexureI_Sheet1.ColumnHeader.Cells.Get(1, 3).Value = "Date of Transfer voucher (dd/mm/yyyy)"
        Me.sprAnnexureI_Sheet1.ColumnHeader.Cells.Get(1, 4).BackColor = System.Drawing.Color.Transparent
        Me.sprAnnexureI_Sheet1.ColumnHeader.Cells.Get(1, 4).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAnnexureI_Sheet1.ColumnHeader.Cells.Get(1, 4).Value = "Status of Matching with Form No. 137"
        Me.sprAnnexureI_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprAnnexureI_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprAnnexureI_Sheet1.ColumnHeader.Rows.Get(1).Height = 38.0!
        NumberCellType3.DecimalPlaces = 0
        NumberCellType3.MaximumValue = 99999999999999.0R
        NumberCellType3.MinimumValue = 0R
        Me.sprAnnexureI_Sheet1.Columns.Get(0).CellType = NumberCellType3
        Me.sprAnnexureI_Sheet1.Columns.Get(0).Label = "Tax Deposited in respect  of the employee (Rs)"
        Me.sprAnnexureI_Sheet1.Columns.Get(0).Width = 123.0!
        TextCellType3.MaxLength = 300
        TextCellType3.Multiline = True
        TextCellType3.WordWrap = True
        Me.sprAnnexureI_Sheet1.Columns.Get(1).CellType = TextCellType3
        Me.sprAnnexureI_Sheet1.Columns.Get(1).Label = "Receipt numbers of Form No. 137"
        Me.sprAnnexureI_Sheet1.Columns.Get(1).Width = 166.0!
        TextCellType4.MaxLength = 300
        TextCellType4.Multiline = True
        TextCellType4.WordWrap = True
        Me.sprAnnexureI_Sheet1.Columns.Get(2).CellType = TextCellType4
        Me.sprAnnexureI_Sheet1.Columns.Get(2).Label = "DDO serial number in Form No. 137"
        Me.sprAnnexureI_Sheet1.Columns.Get(2).Width = 191.0!
        Me.sprAnnexureI_Sheet1.Columns.Get(3).Label = "Date of Transfer voucher (dd/mm/yyyy)"
        Me.sprAnnexureI_Sheet1.Columns.Get(3).Width = 179.0!
        DateTimeCellType3.Calendar = CType(resources.GetObject("DateTimeCellType3.Calendar"), System.Globalization.Calendar)
        DateTimeCellType3.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType3.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType3.DateDefault = New Date(2014, 8, 27, 15, 20, 6, 0)
        DateTimeCellType3.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType3.TimeDefault = New Date(2014, 8, 27, 15, 20, 6, 0)
        DateTimeCellType3.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprAnnexureI_Sheet1.Columns.Get(3).CellType = DateTimeCellType3
        Me.sprAnnexureI_Sheet1.Columns.Get(4).Label = "Status of Matching with Form No. 137"
        Me.sprAnnexureI_Sheet1.Columns.Get(4).Width = 190.0!
        Me.sprAnnexureI_Sheet1.DataAutoCellTypes = False
        Me.sprAnnexureI_Sheet1.DataAutoHeadings = False
        Me.sprAnnexureI_Sheet1.DataAutoSizeColumns = False
        Me.sprAnnexureI_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprAnnexureI_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprAnnexureI_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprAnnexureI_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprAnnexureI_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprAnnexureI_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprAnnexureI_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Black
        Me.Label30.Location = New System.Drawing.Point(153, 31)
        Me.Label30.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(786, 17)
        Me.Label30.TabIndex = 390
        Me.Label30.Text = "(The deductor to provide payment wise details of tax deducted and deposited with " &
    "respect to the deductee)"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Blue
        Me.Label29.Location = New System.Drawing.Point(19, 12)
        Me.Label29.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(996, 18)
        Me.Label29.TabIndex = 389
        Me.Label29.Text = "I. DETAILS OF TAX DEDUCTED AND DEPOSITED IN THE CENTRAL GOVERNMENT ACCOUNT THROUG" &
    "H BOOK ADJUSTMENT"
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.Transparent
        Me.TabPage3.Controls.Add(Me.txtUserNote)
        Me.TabPage3.Controls.Add(Me.Label42)
        Me.TabPage3.Controls.Add(Me.Label12)
        Me.TabPage3.Controls.Add(Me.Label11)
        Me.TabPage3.Controls.Add(Me.Label43)
        Me.TabPage3.Controls.Add(Me.Label41)
        Me.TabPage3.Controls.Add(Me.Label52)
        Me.TabPage3.Controls.Add(Me.chkNotes)
        Me.TabPage3.Controls.Add(Me.Label40)
        Me.TabPage3.Controls.Add(Me.mskDate)
        Me.TabPage3.Controls.Add(Me.Label39)
        Me.TabPage3.Controls.Add(Me.txtPlace)
        Me.TabPage3.Controls.Add(Me.Label38)
        Me.TabPage3.Controls.Add(Me.txtCapacity)
        Me.TabPage3.Controls.Add(Me.Label37)
        Me.TabPage3.Controls.Add(Me.txtSonOrDaughterOf)
        Me.TabPage3.Controls.Add(Me.Label36)
        Me.TabPage3.Controls.Add(Me.txtPersonResponsibleName)
        Me.TabPage3.Controls.Add(Me.Label35)
        Me.TabPage3.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage3.Location = New System.Drawing.Point(4, 29)
        Me.TabPage3.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(1299, 675)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Verification"
        '
        'txtUserNote
        '
        Me.txtUserNote.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtUserNote.Location = New System.Drawing.Point(451, 202)
        Me.txtUserNote.Margin = New System.Windows.Forms.Padding(4)
        Me.txtUserNote.Name = "txtUserNote"
        Me.txtUserNote.Size = New System.Drawing.Size(591, 26)
        Me.txtUserNote.TabIndex = 431
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.Black
        Me.Label42.Location = New System.Drawing.Point(21, 209)
        Me.Label42.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(130, 18)
        Me.Label42.TabIndex = 430
        Me.Label42.Text = "User Foot Note:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(21, 341)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(1111, 20)
        Me.Label12.TabIndex = 429
        Me.Label12.Text = "4.  The deductor shall furnish the address of the Commissioner of Income-tax (TDS" &
    ") having jurisdiction as regards TDS statements of the assessee"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(21, 321)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(855, 20)
        Me.Label11.TabIndex = 428
        Me.Label11.Text = "3.  In item I and II, in the column for TDS, give total amount for TDS, Surcharge" &
    " (if applicable) and education cess."
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(21, 361)
        Me.Label43.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(724, 20)
        Me.Label43.TabIndex = 427
        Me.Label43.Text = "5.  This Form shall be applicable only in respect of tax deducted on or after 1st " &
    "day of April 2010"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(21, 302)
        Me.Label41.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(435, 20)
        Me.Label41.TabIndex = 425
        Me.Label41.Text = "2.  Non-Government deductors to fill information in item II"
        '
        'Label52
        '
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.Location = New System.Drawing.Point(21, 262)
        Me.Label52.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(1201, 39)
        Me.Label52.TabIndex = 424
        Me.Label52.Text = "1.  Government deductor to fill information in item I if tax is paid without prod" &
    "uction of an income-tax challan and in item II if tax is paid accompanied by an i" &
    "ncome-tax challan."
        '
        'chkNotes
        '
        Me.chkNotes.AutoSize = True
        Me.chkNotes.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkNotes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkNotes.Location = New System.Drawing.Point(23, 169)
        Me.chkNotes.Margin = New System.Windows.Forms.Padding(4)
        Me.chkNotes.Name = "chkNotes"
        Me.chkNotes.Size = New System.Drawing.Size(287, 24)
        Me.chkNotes.TabIndex = 5
        Me.chkNotes.Text = "Print Notes in Form 16A in Printing"
        Me.chkNotes.UseVisualStyleBackColor = True
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.Black
        Me.Label40.Location = New System.Drawing.Point(7, 242)
        Me.Label40.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(53, 20)
        Me.Label40.TabIndex = 405
        Me.Label40.Text = "Notes"
        '
        'mskDate
        '
        Me.mskDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskDate.Location = New System.Drawing.Point(889, 124)
        Me.mskDate.Margin = New System.Windows.Forms.Padding(4)
        Me.mskDate.Mask = "##/##/####"
        Me.mskDate.Name = "mskDate"
        Me.mskDate.Size = New System.Drawing.Size(153, 26)
        Me.mskDate.TabIndex = 4
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Black
        Me.Label39.Location = New System.Drawing.Point(832, 128)
        Me.Label39.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(45, 20)
        Me.Label39.TabIndex = 397
        Me.Label39.Text = "Date"
        '
        'txtPlace
        '
        Me.txtPlace.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPlace.Location = New System.Drawing.Point(451, 124)
        Me.txtPlace.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPlace.Name = "txtPlace"
        Me.txtPlace.Size = New System.Drawing.Size(325, 26)
        Me.txtPlace.TabIndex = 3
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.Black
        Me.Label38.Location = New System.Drawing.Point(20, 128)
        Me.Label38.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(51, 20)
        Me.Label38.TabIndex = 395
        Me.Label38.Text = "Place"
        '
        'txtCapacity
        '
        Me.txtCapacity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCapacity.Location = New System.Drawing.Point(451, 90)
        Me.txtCapacity.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCapacity.Name = "txtCapacity"
        Me.txtCapacity.Size = New System.Drawing.Size(590, 26)
        Me.txtCapacity.TabIndex = 2
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.Black
        Me.Label37.Location = New System.Drawing.Point(19, 94)
        Me.Label37.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(311, 20)
        Me.Label37.TabIndex = 393
        Me.Label37.Text = "Working in the Capacity of (Designation)"
        '
        'txtSonOrDaughterOf
        '
        Me.txtSonOrDaughterOf.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSonOrDaughterOf.Location = New System.Drawing.Point(451, 55)
        Me.txtSonOrDaughterOf.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSonOrDaughterOf.Name = "txtSonOrDaughterOf"
        Me.txtSonOrDaughterOf.Size = New System.Drawing.Size(590, 26)
        Me.txtSonOrDaughterOf.TabIndex = 1
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.Black
        Me.Label36.Location = New System.Drawing.Point(19, 59)
        Me.Label36.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(125, 20)
        Me.Label36.TabIndex = 391
        Me.Label36.Text = "son/daughter of"
        '
        'txtPersonResponsibleName
        '
        Me.txtPersonResponsibleName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPersonResponsibleName.Location = New System.Drawing.Point(451, 20)
        Me.txtPersonResponsibleName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPersonResponsibleName.Name = "txtPersonResponsibleName"
        Me.txtPersonResponsibleName.Size = New System.Drawing.Size(591, 26)
        Me.txtPersonResponsibleName.TabIndex = 0
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.Black
        Me.Label35.Location = New System.Drawing.Point(19, 22)
        Me.Label35.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(384, 20)
        Me.Label35.TabIndex = 389
        Me.Label35.Text = "Name of Person Responsible for Deduction of Tax"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.btnSaveCustomNoAndStatus)
        Me.TabPage4.Controls.Add(Me.btnExportRegister)
        Me.TabPage4.Controls.Add(Me.btnPreviewRegister)
        Me.TabPage4.Controls.Add(Me.sprRegister)
        Me.TabPage4.Location = New System.Drawing.Point(4, 29)
        Me.TabPage4.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(1299, 675)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Certificate Register"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'btnSaveCustomNoAndStatus
        '
        Me.btnSaveCustomNoAndStatus.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSaveCustomNoAndStatus.Location = New System.Drawing.Point(8, 7)
        Me.btnSaveCustomNoAndStatus.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSaveCustomNoAndStatus.Name = "btnSaveCustomNoAndStatus"
        Me.btnSaveCustomNoAndStatus.Size = New System.Drawing.Size(255, 33)
        Me.btnSaveCustomNoAndStatus.TabIndex = 395
        Me.btnSaveCustomNoAndStatus.Text = "Save Custom No. && Status"
        Me.btnSaveCustomNoAndStatus.UseVisualStyleBackColor = True
        '
        'btnExportRegister
        '
        Me.btnExportRegister.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExportRegister.Location = New System.Drawing.Point(407, 7)
        Me.btnExportRegister.Margin = New System.Windows.Forms.Padding(4)
        Me.btnExportRegister.Name = "btnExportRegister"
        Me.btnExportRegister.Size = New System.Drawing.Size(141, 33)
        Me.btnExportRegister.TabIndex = 394
        Me.btnExportRegister.Text = "Export to Excel"
        Me.btnExportRegister.UseVisualStyleBackColor = True
        '
        'btnPreviewRegister
        '
        Me.btnPreviewRegister.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPreviewRegister.Location = New System.Drawing.Point(271, 7)
        Me.btnPreviewRegister.Margin = New System.Windows.Forms.Padding(4)
        Me.btnPreviewRegister.Name = "btnPreviewRegister"
        Me.btnPreviewRegister.Size = New System.Drawing.Size(128, 33)
        Me.btnPreviewRegister.TabIndex = 393
        Me.btnPreviewRegister.Text = "Preview/Print"
        Me.btnPreviewRegister.UseVisualStyleBackColor = True
        '
        'sprRegister
        '
        Me.sprRegister.About = "3.0.2004.2005"
        Me.sprRegister.AccessibleDescription = "sprRegister, Sheet1, Row 0, Column 0, "
        Me.sprRegister.BackColor = System.Drawing.Color.Transparent
        Me.sprRegister.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprRegister.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprRegister.Location = New System.Drawing.Point(8, 48)
        Me.sprRegister.Margin = New System.Windows.Forms.Padding(4)
        Me.sprRegister.Name = "sprRegister"
        Me.sprRegister.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprRegister.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprRegister_Sheet1})
        Me.sprRegister.Size = New System.Drawing.Size(1209, 454)
        Me.sprRegister.TabIndex = 392
        TipAppearance4.BackColor = System.Drawing.SystemColors.Info
        TipAppearance4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance4.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprRegister.TextTipAppearance = TipAppearance4
        Me.sprRegister.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprRegister.VisualStyles = FarPoint.Win.VisualStyles.Off
        '
        'sprRegister_Sheet1
        '
        Me.sprRegister_Sheet1.Reset()
        Me.sprRegister_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprRegister_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprRegister_Sheet1.ColumnCount = 17
        Me.sprRegister_Sheet1.RowCount = 5
        Me.sprRegister_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Sr. No"
        Me.sprRegister_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Auto Generated No."
        Me.sprRegister_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Branch"
        Me.sprRegister_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Auto Cert.No."
        Me.sprRegister_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Custom Cert. No."
        Me.sprRegister_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Certificate Status"
        Me.sprRegister_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "Period From"
        Me.sprRegister_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "Period To"
        Me.sprRegister_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "Deductee Name"
        Me.sprRegister_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "PAN"
        Me.sprRegister_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "Address"
        Me.sprRegister_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "Payment Sumary No. of Records"
        Me.sprRegister_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "Payment Summary Total Amount Paid"
        Me.sprRegister_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "Tax Deducted in Respect of Deductee"
        Me.sprRegister_Sheet1.ColumnHeader.Cells.Get(0, 14).Value = "Tax Deposited in Respect of Deductee"
        Me.sprRegister_Sheet1.ColumnHeader.Cells.Get(0, 15).Value = "Annexure-I No. of Record"
        Me.sprRegister_Sheet1.ColumnHeader.Cells.Get(0, 16).Value = "Annexure-II No. of Record"
        Me.sprRegister_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprRegister_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprRegister_Sheet1.ColumnHeader.Rows.Get(0).Height = 42.0!
        Me.sprRegister_Sheet1.Columns.Get(0).Label = "Sr. No"
        Me.sprRegister_Sheet1.Columns.Get(0).Locked = True
        Me.sprRegister_Sheet1.Columns.Get(0).Visible = False
        Me.sprRegister_Sheet1.Columns.Get(1).Label = "Auto Generated No."
        Me.sprRegister_Sheet1.Columns.Get(1).Locked = True
        Me.sprRegister_Sheet1.Columns.Get(1).Visible = False
        Me.sprRegister_Sheet1.Columns.Get(1).Width = 92.0!
        Me.sprRegister_Sheet1.Columns.Get(2).CellType = TextCellType5
        Me.sprRegister_Sheet1.Columns.Get(2).Label = "Branch"
        Me.sprRegister_Sheet1.Columns.Get(2).Locked = True
        Me.sprRegister_Sheet1.Columns.Get(2).Width = 98.0!
        Me.sprRegister_Sheet1.Columns.Get(3).CellType = TextCellType6
        Me.sprRegister_Sheet1.Columns.Get(3).Label = "Auto Cert.No."
        Me.sprRegister_Sheet1.Columns.Get(3).Locked = True
        Me.sprRegister_Sheet1.Columns.Get(3).Width = 88.0!
        Me.sprRegister_Sheet1.Columns.Get(4).CellType = TextCellType7
        Me.sprRegister_Sheet1.Columns.Get(4).Label = "Custom Cert. No."
        Me.sprRegister_Sheet1.Columns.Get(4).Width = 106.0!
        ComboBoxCellType2.ButtonAlign = FarPoint.Win.ButtonAlign.Left
        ComboBoxCellType2.Items = New String() {"Prepared", "Issued"}
        Me.sprRegister_Sheet1.Columns.Get(5).CellType = ComboBoxCellType2
        Me.sprRegister_Sheet1.Columns.Get(5).Label = "Certificate Status"
        Me.sprRegister_Sheet1.Columns.Get(5).Width = 83.0!
        DateTimeCellType4.Calendar = CType(resources.GetObject("DateTimeCellType4.Calendar"), System.Globalization.Calendar)
        DateTimeCellType4.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType4.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType4.DateDefault = New Date(2014, 11, 20, 12, 34, 27, 0)
        DateTimeCellType4.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType4.EditorValue = FarPoint.Win.Spread.CellType.DateTimeEditorValue.DateTime
        DateTimeCellType4.TimeDefault = New Date(2014, 11, 20, 12, 34, 27, 0)
        DateTimeCellType4.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprRegister_Sheet1.Columns.Get(6).CellType = DateTimeCellType4
        Me.sprRegister_Sheet1.Columns.Get(6).Label = "Period From"
        Me.sprRegister_Sheet1.Columns.Get(6).Locked = True
        DateTimeCellType5.Calendar = CType(resources.GetObject("DateTimeCellType5.Calendar"), System.Globalization.Calendar)
        DateTimeCellType5.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType5.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType5.DateDefault = New Date(2014, 11, 20, 12, 34, 27, 0)
        DateTimeCellType5.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType5.EditorValue = FarPoint.Win.Spread.CellType.DateTimeEditorValue.DateTime
        DateTimeCellType5.TimeDefault = New Date(2014, 11, 20, 12, 34, 27, 0)
        DateTimeCellType5.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprRegister_Sheet1.Columns.Get(7).CellType = DateTimeCellType5
        Me.sprRegister_Sheet1.Columns.Get(7).Label = "Period To"
        Me.sprRegister_Sheet1.Columns.Get(7).Locked = True
        Me.sprRegister_Sheet1.Columns.Get(8).AllowAutoFilter = True
        Me.sprRegister_Sheet1.Columns.Get(8).AllowAutoSort = True
        Me.sprRegister_Sheet1.Columns.Get(8).CellType = TextCellType8
        Me.sprRegister_Sheet1.Columns.Get(8).Label = "Deductee Name"
        Me.sprRegister_Sheet1.Columns.Get(8).Locked = True
        Me.sprRegister_Sheet1.Columns.Get(8).Width = 180.0!
        Me.sprRegister_Sheet1.Columns.Get(9).AllowAutoFilter = True
        Me.sprRegister_Sheet1.Columns.Get(9).AllowAutoSort = True
        TextCellType9.MaxLength = 50
        Me.sprRegister_Sheet1.Columns.Get(9).CellType = TextCellType9
        Me.sprRegister_Sheet1.Columns.Get(9).Label = "PAN"
        Me.sprRegister_Sheet1.Columns.Get(9).Locked = True
        Me.sprRegister_Sheet1.Columns.Get(9).Width = 86.0!
        TextCellType10.MaxLength = 10000
        Me.sprRegister_Sheet1.Columns.Get(10).CellType = TextCellType10
        Me.sprRegister_Sheet1.Columns.Get(10).Label = "Address"
        Me.sprRegister_Sheet1.Columns.Get(10).Locked = True
        Me.sprRegister_Sheet1.Columns.Get(10).Width = 153.0!
        NumberCellType4.DecimalPlaces = 0
        NumberCellType4.MaximumValue = 10000000000.0R
        NumberCellType4.MinimumValue = 0R
        Me.sprRegister_Sheet1.Columns.Get(11).CellType = NumberCellType4
        Me.sprRegister_Sheet1.Columns.Get(11).Label = "Payment Sumary No. of Records"
        Me.sprRegister_Sheet1.Columns.Get(11).Locked = True
        Me.sprRegister_Sheet1.Columns.Get(11).Width = 107.0!
        NumberCellType5.DecimalPlaces = 2
        NumberCellType5.MaximumValue = 999999999999.99R
        NumberCellType5.MinimumValue = 0R
        Me.sprRegister_Sheet1.Columns.Get(12).CellType = NumberCellType5
        Me.sprRegister_Sheet1.Columns.Get(12).Label = "Payment Summary Total Amount Paid"
        Me.sprRegister_Sheet1.Columns.Get(12).Locked = True
        Me.sprRegister_Sheet1.Columns.Get(12).Width = 120.0!
        NumberCellType6.DecimalPlaces = 2
        NumberCellType6.MaximumValue = 999999999999.99R
        NumberCellType6.MinimumValue = 0R
        Me.sprRegister_Sheet1.Columns.Get(13).CellType = NumberCellType6
        Me.sprRegister_Sheet1.Columns.Get(13).Label = "Tax Deducted in Respect of Deductee"
        Me.sprRegister_Sheet1.Columns.Get(13).Locked = True
        Me.sprRegister_Sheet1.Columns.Get(13).Width = 136.0!
        NumberCellType7.DecimalPlaces = 2
        NumberCellType7.MaximumValue = 999999999999.99R
        NumberCellType7.MinimumValue = 0R
        Me.sprRegister_Sheet1.Columns.Get(14).CellType = NumberCellType7
        Me.sprRegister_Sheet1.Columns.Get(14).Label = "Tax Deposited in Respect of Deductee"
        Me.sprRegister_Sheet1.Columns.Get(14).Locked = True
        Me.sprRegister_Sheet1.Columns.Get(14).Width = 134.0!
        NumberCellType8.DecimalPlaces = 0
        NumberCellType8.MaximumValue = 1.0E+12R
        NumberCellType8.MinimumValue = 0R
        Me.sprRegister_Sheet1.Columns.Get(15).CellType = NumberCellType8
        Me.sprRegister_Sheet1.Columns.Get(15).Label = "Annexure-I No. of Record"
        Me.sprRegister_Sheet1.Columns.Get(15).Locked = True
        Me.sprRegister_Sheet1.Columns.Get(15).Width = 106.0!
        NumberCellType9.DecimalPlaces = 0
        NumberCellType9.MaximumValue = 1.0E+12R
        NumberCellType9.MinimumValue = 0R
        Me.sprRegister_Sheet1.Columns.Get(16).CellType = NumberCellType9
        Me.sprRegister_Sheet1.Columns.Get(16).Label = "Annexure-II No. of Record"
        Me.sprRegister_Sheet1.Columns.Get(16).Locked = True
        Me.sprRegister_Sheet1.Columns.Get(16).Width = 93.0!
        Me.sprRegister_Sheet1.DataAutoCellTypes = False
        Me.sprRegister_Sheet1.DataAutoHeadings = False
        Me.sprRegister_Sheet1.DataAutoSizeColumns = False
        Me.sprRegister_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprRegister_Sheet1.LockBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprRegister_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprRegister_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprRegister_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprRegister_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprRegister_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprRegister_Sheet1.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprRegister_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        Me.sprRegister.SetViewportLeftColumn(0, 0, 2)
        '
        'frmForm131_16A
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1323, 912)
        Me.Controls.Add(Me.tab16A)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmForm131_16A"
        Me.Text = "TaxPro e-TDS - Form 131_16A  (Non-Salary Certificate)"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.grpExportCertificate.ResumeLayout(False)
        Me.grpExportCertificate.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.tab16A.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.sprPaymentSummary, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprPaymentSummary_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.sprAnnexureII, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprAnnexureII_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprAnnexureI, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprAnnexureI_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        CType(Me.sprRegister, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprRegister_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
