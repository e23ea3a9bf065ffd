Partial Class frmForm27D
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmForm27D))
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim NumberCellType1 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim ComboBoxCellType1 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim DateTimeCellType1 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim TipAppearance5 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim NumberCellType2 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim DateTimeCellType2 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim NumberCellType3 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim DateTimeCellType3 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim TipAppearance4 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType8 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType9 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType10 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComboBoxCellType2 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim DateTimeCellType4 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim DateTimeCellType5 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim TextCellType11 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType12 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType13 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType4 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType5 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType6 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType7 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType8 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType9 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.grpExportCertificate = New System.Windows.Forms.GroupBox()
        Me.cmdExit = New System.Windows.Forms.Button()
        Me.btnBulkExport = New System.Windows.Forms.Button()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.txtPath = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboBranch = New System.Windows.Forms.ComboBox()
        Me.lblBranch = New System.Windows.Forms.Label()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.radCorporate = New System.Windows.Forms.RadioButton()
        Me.radManual = New System.Windows.Forms.RadioButton()
        Me.rad27EQ = New System.Windows.Forms.RadioButton()
        Me.cboCertificateStatus = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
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
        Me.tab27D = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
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
        Me.txtCITPin = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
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
        Me.tab27D.SuspendLayout()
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
        Me.Panel1.Controls.Add(Me.radCorporate)
        Me.Panel1.Controls.Add(Me.radManual)
        Me.Panel1.Controls.Add(Me.rad27EQ)
        Me.Panel1.Controls.Add(Me.cboCertificateStatus)
        Me.Panel1.Controls.Add(Me.Label6)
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
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(992, 157)
        Me.Panel1.TabIndex = 2
        '
        'grpExportCertificate
        '
        Me.grpExportCertificate.Controls.Add(Me.cmdExit)
        Me.grpExportCertificate.Controls.Add(Me.btnBulkExport)
        Me.grpExportCertificate.Controls.Add(Me.btnBrowse)
        Me.grpExportCertificate.Controls.Add(Me.txtPath)
        Me.grpExportCertificate.Controls.Add(Me.Label3)
        Me.grpExportCertificate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.grpExportCertificate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpExportCertificate.ForeColor = System.Drawing.Color.Black
        Me.grpExportCertificate.Location = New System.Drawing.Point(3, 4)
        Me.grpExportCertificate.Name = "grpExportCertificate"
        Me.grpExportCertificate.Size = New System.Drawing.Size(461, 98)
        Me.grpExportCertificate.TabIndex = 113
        Me.grpExportCertificate.TabStop = False
        Me.grpExportCertificate.Text = "Export TDS Certificate to PDF File"
        Me.grpExportCertificate.Visible = False
        '
        'cmdExit
        '
        Me.cmdExit.BackColor = System.Drawing.Color.Transparent
        Me.cmdExit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdExit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExit.ForeColor = System.Drawing.Color.Black
        Me.cmdExit.Location = New System.Drawing.Point(380, 44)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(59, 25)
        Me.cmdExit.TabIndex = 388
        Me.cmdExit.Text = "Close"
        Me.cmdExit.UseVisualStyleBackColor = False
        '
        'btnBulkExport
        '
        Me.btnBulkExport.BackColor = System.Drawing.Color.Transparent
        Me.btnBulkExport.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnBulkExport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBulkExport.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBulkExport.ForeColor = System.Drawing.Color.Black
        Me.btnBulkExport.Location = New System.Drawing.Point(86, 44)
        Me.btnBulkExport.Name = "btnBulkExport"
        Me.btnBulkExport.Size = New System.Drawing.Size(288, 25)
        Me.btnBulkExport.TabIndex = 387
        Me.btnBulkExport.Text = "Bulk Export with Digital Signature (USB Token)"
        Me.btnBulkExport.UseVisualStyleBackColor = False
        '
        'btnBrowse
        '
        Me.btnBrowse.BackColor = System.Drawing.Color.Transparent
        Me.btnBrowse.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnBrowse.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrowse.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBrowse.ForeColor = System.Drawing.Color.Black
        Me.btnBrowse.Location = New System.Drawing.Point(380, 16)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(59, 26)
        Me.btnBrowse.TabIndex = 114
        Me.btnBrowse.Text = "&Browse"
        Me.btnBrowse.UseVisualStyleBackColor = False
        '
        'txtPath
        '
        Me.txtPath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPath.Location = New System.Drawing.Point(86, 19)
        Me.txtPath.Name = "txtPath"
        Me.txtPath.Size = New System.Drawing.Size(288, 21)
        Me.txtPath.TabIndex = 386
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(10, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(76, 16)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Export Path"
        '
        'cboBranch
        '
        Me.cboBranch.FormattingEnabled = True
        Me.cboBranch.Location = New System.Drawing.Point(661, 81)
        Me.cboBranch.Name = "cboBranch"
        Me.cboBranch.Size = New System.Drawing.Size(109, 21)
        Me.cboBranch.TabIndex = 418
        '
        'lblBranch
        '
        Me.lblBranch.AutoSize = True
        Me.lblBranch.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBranch.Location = New System.Drawing.Point(531, 82)
        Me.lblBranch.Name = "lblBranch"
        Me.lblBranch.Size = New System.Drawing.Size(50, 16)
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
        Me.btnSave.Location = New System.Drawing.Point(144, 103)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(63, 25)
        Me.btnSave.TabIndex = 416
        Me.btnSave.Text = "&Save "
        Me.btnSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'radCorporate
        '
        Me.radCorporate.AutoSize = True
        Me.radCorporate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.radCorporate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radCorporate.Location = New System.Drawing.Point(433, 134)
        Me.radCorporate.Name = "radCorporate"
        Me.radCorporate.Size = New System.Drawing.Size(225, 17)
        Me.radCorporate.TabIndex = 414
        Me.radCorporate.TabStop = True
        Me.radCorporate.Text = "e-TDS Corporate(TCS Computation)"
        Me.radCorporate.UseVisualStyleBackColor = True
        '
        'radManual
        '
        Me.radManual.AutoSize = True
        Me.radManual.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.radManual.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radManual.Location = New System.Drawing.Point(234, 134)
        Me.radManual.Name = "radManual"
        Me.radManual.Size = New System.Drawing.Size(129, 17)
        Me.radManual.TabIndex = 413
        Me.radManual.TabStop = True
        Me.radManual.Text = "Manually Prapared"
        Me.radManual.UseVisualStyleBackColor = True
        '
        'rad27EQ
        '
        Me.rad27EQ.AutoSize = True
        Me.rad27EQ.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rad27EQ.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rad27EQ.Location = New System.Drawing.Point(6, 134)
        Me.rad27EQ.Name = "rad27EQ"
        Me.rad27EQ.Size = New System.Drawing.Size(86, 17)
        Me.rad27EQ.TabIndex = 411
        Me.rad27EQ.TabStop = True
        Me.rad27EQ.Text = "From 27EQ"
        Me.rad27EQ.UseVisualStyleBackColor = True
        '
        'cboCertificateStatus
        '
        Me.cboCertificateStatus.FormattingEnabled = True
        Me.cboCertificateStatus.Items.AddRange(New Object() {"Issued", "Prepared"})
        Me.cboCertificateStatus.Location = New System.Drawing.Point(661, 54)
        Me.cboCertificateStatus.Name = "cboCertificateStatus"
        Me.cboCertificateStatus.Size = New System.Drawing.Size(109, 21)
        Me.cboCertificateStatus.TabIndex = 408
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(531, 57)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(113, 16)
        Me.Label6.TabIndex = 407
        Me.Label6.Text = "Certificate Status :"
        '
        'chkPrintCertificateNo
        '
        Me.chkPrintCertificateNo.AutoSize = True
        Me.chkPrintCertificateNo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkPrintCertificateNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPrintCertificateNo.Location = New System.Drawing.Point(777, 29)
        Me.chkPrintCertificateNo.Name = "chkPrintCertificateNo"
        Me.chkPrintCertificateNo.Size = New System.Drawing.Size(74, 20)
        Me.chkPrintCertificateNo.TabIndex = 405
        Me.chkPrintCertificateNo.Text = "Print No."
        Me.chkPrintCertificateNo.UseVisualStyleBackColor = True
        '
        'chkSerialNo
        '
        Me.chkSerialNo.AutoSize = True
        Me.chkSerialNo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkSerialNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSerialNo.Location = New System.Drawing.Point(777, 8)
        Me.chkSerialNo.Name = "chkSerialNo"
        Me.chkSerialNo.Size = New System.Drawing.Size(74, 20)
        Me.chkSerialNo.TabIndex = 404
        Me.chkSerialNo.Text = "Print No."
        Me.chkSerialNo.UseVisualStyleBackColor = True
        '
        'txtCertificateNo
        '
        Me.txtCertificateNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCertificateNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCertificateNo.Location = New System.Drawing.Point(663, 29)
        Me.txtCertificateNo.Name = "txtCertificateNo"
        Me.txtCertificateNo.Size = New System.Drawing.Size(107, 21)
        Me.txtCertificateNo.TabIndex = 403
        '
        'txtAutoNumber
        '
        Me.txtAutoNumber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAutoNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAutoNumber.Location = New System.Drawing.Point(663, 7)
        Me.txtAutoNumber.Name = "txtAutoNumber"
        Me.txtAutoNumber.Size = New System.Drawing.Size(107, 21)
        Me.txtAutoNumber.TabIndex = 402
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(531, 34)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(91, 16)
        Me.Label4.TabIndex = 401
        Me.Label4.Text = "Certificate No."
        '
        'lblAssesseeNo
        '
        Me.lblAssesseeNo.AutoSize = True
        Me.lblAssesseeNo.Location = New System.Drawing.Point(255, 10)
        Me.lblAssesseeNo.Name = "lblAssesseeNo"
        Me.lblAssesseeNo.Size = New System.Drawing.Size(28, 13)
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
        Me.GroupBox1.Location = New System.Drawing.Point(345, 25)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(174, 40)
        Me.GroupBox1.TabIndex = 399
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Margin (in mm)"
        '
        'txtTop
        '
        Me.txtTop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTop.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTop.Location = New System.Drawing.Point(125, 16)
        Me.txtTop.Name = "txtTop"
        Me.txtTop.Size = New System.Drawing.Size(39, 21)
        Me.txtTop.TabIndex = 23
        '
        'txtLeft
        '
        Me.txtLeft.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLeft.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLeft.Location = New System.Drawing.Point(47, 16)
        Me.txtLeft.Name = "txtLeft"
        Me.txtLeft.Size = New System.Drawing.Size(38, 21)
        Me.txtLeft.TabIndex = 22
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(91, 16)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(28, 15)
        Me.Label44.TabIndex = 11
        Me.Label44.Text = "Top"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(8, 16)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(27, 15)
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
        Me.btnDeleteAll.Location = New System.Drawing.Point(475, 103)
        Me.btnDeleteAll.Name = "btnDeleteAll"
        Me.btnDeleteAll.Size = New System.Drawing.Size(79, 25)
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
        Me.btnDeleteSelected.Location = New System.Drawing.Point(358, 103)
        Me.btnDeleteSelected.Name = "btnDeleteSelected"
        Me.btnDeleteSelected.Size = New System.Drawing.Size(112, 25)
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
        Me.btnPrint.Location = New System.Drawing.Point(290, 103)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(63, 25)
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
        Me.btnPreview.Location = New System.Drawing.Point(212, 103)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(73, 25)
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
        Me.btnClose.Location = New System.Drawing.Point(681, 103)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(61, 25)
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
        Me.btnExportCertificate.Location = New System.Drawing.Point(559, 103)
        Me.btnExportCertificate.Name = "btnExportCertificate"
        Me.btnExportCertificate.Size = New System.Drawing.Size(117, 25)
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
        Me.btnGenerateCertificate.Location = New System.Drawing.Point(6, 103)
        Me.btnGenerateCertificate.Name = "btnGenerateCertificate"
        Me.btnGenerateCertificate.Size = New System.Drawing.Size(132, 25)
        Me.btnGenerateCertificate.TabIndex = 392
        Me.btnGenerateCertificate.Text = "Generate Certificate"
        Me.btnGenerateCertificate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnGenerateCertificate.UseVisualStyleBackColor = False
        '
        'lblCertificateID
        '
        Me.lblCertificateID.AutoSize = True
        Me.lblCertificateID.Location = New System.Drawing.Point(230, 10)
        Me.lblCertificateID.Name = "lblCertificateID"
        Me.lblCertificateID.Size = New System.Drawing.Size(18, 13)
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
        Me.chkSelectedRecord.Location = New System.Drawing.Point(6, 76)
        Me.chkSelectedRecord.Name = "chkSelectedRecord"
        Me.chkSelectedRecord.Size = New System.Drawing.Size(213, 20)
        Me.chkSelectedRecord.TabIndex = 11
        Me.chkSelectedRecord.Text = "Preview / Print Selected Record"
        Me.chkSelectedRecord.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(531, 9)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(126, 16)
        Me.Label5.TabIndex = 389
        Me.Label5.Text = "Auto Generated No."
        '
        'cboCertificateList
        '
        Me.cboCertificateList.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCertificateList.FormattingEnabled = True
        Me.cboCertificateList.Items.AddRange(New Object() {""})
        Me.cboCertificateList.Location = New System.Drawing.Point(114, 30)
        Me.cboCertificateList.Name = "cboCertificateList"
        Me.cboCertificateList.Size = New System.Drawing.Size(225, 23)
        Me.cboCertificateList.TabIndex = 108
        '
        'cboQuarter
        '
        Me.cboQuarter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboQuarter.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboQuarter.FormattingEnabled = True
        Me.cboQuarter.Items.AddRange(New Object() {"Q1", "Q2", "Q3", "Q4"})
        Me.cboQuarter.Location = New System.Drawing.Point(114, 6)
        Me.cboQuarter.Name = "cboQuarter"
        Me.cboQuarter.Size = New System.Drawing.Size(87, 23)
        Me.cboQuarter.TabIndex = 107
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(3, 34)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(105, 16)
        Me.Label2.TabIndex = 106
        Me.Label2.Text = "Saved Form List"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 16)
        Me.Label1.TabIndex = 105
        Me.Label1.Text = "Quarter"
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label106.Location = New System.Drawing.Point(385, 4)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(115, 18)
        Me.Label106.TabIndex = 100
        Me.Label106.Text = "Form No. 27D"
        '
        'tab27D
        '
        Me.tab27D.Controls.Add(Me.TabPage1)
        Me.tab27D.Controls.Add(Me.TabPage2)
        Me.tab27D.Controls.Add(Me.TabPage3)
        Me.tab27D.Controls.Add(Me.TabPage4)
        Me.tab27D.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tab27D.Location = New System.Drawing.Point(0, 157)
        Me.tab27D.Name = "tab27D"
        Me.tab27D.SelectedIndex = 0
        Me.tab27D.Size = New System.Drawing.Size(980, 575)
        Me.tab27D.TabIndex = 3
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Transparent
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
        Me.TabPage1.Controls.Add(Me.txtCITPin)
        Me.TabPage1.Controls.Add(Me.Label15)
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
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(972, 546)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Form 27D"
        '
        'Button1
        '
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(254, 455)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(104, 26)
        Me.Button1.TabIndex = 432
        Me.Button1.Text = "Get Receipt No."
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(82, 458)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(37, 16)
        Me.Label10.TabIndex = 431
        Me.Label10.Text = "PRN"
        '
        'txtPRN
        '
        Me.txtPRN.BackColor = System.Drawing.Color.White
        Me.txtPRN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRN.Location = New System.Drawing.Point(125, 455)
        Me.txtPRN.Name = "txtPRN"
        Me.txtPRN.Size = New System.Drawing.Size(123, 22)
        Me.txtPRN.TabIndex = 430
        '
        'chkShowAmtPaidTotal
        '
        Me.chkShowAmtPaidTotal.AutoSize = True
        Me.chkShowAmtPaidTotal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkShowAmtPaidTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkShowAmtPaidTotal.ForeColor = System.Drawing.Color.Black
        Me.chkShowAmtPaidTotal.Location = New System.Drawing.Point(164, 382)
        Me.chkShowAmtPaidTotal.Name = "chkShowAmtPaidTotal"
        Me.chkShowAmtPaidTotal.Size = New System.Drawing.Size(510, 20)
        Me.chkShowAmtPaidTotal.TabIndex = 429
        Me.chkShowAmtPaidTotal.Text = "Show Amount Paid Total in Preview and Print (Note: Not Present in Notified format" & _
    " )"
        Me.chkShowAmtPaidTotal.UseVisualStyleBackColor = True
        '
        'mskPeriodTo
        '
        Me.mskPeriodTo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskPeriodTo.Location = New System.Drawing.Point(728, 146)
        Me.mskPeriodTo.Mask = "##-##-####"
        Me.mskPeriodTo.Name = "mskPeriodTo"
        Me.mskPeriodTo.ReadOnly = True
        Me.mskPeriodTo.Size = New System.Drawing.Size(80, 22)
        Me.mskPeriodTo.TabIndex = 428
        '
        'mskPeriodFrom
        '
        Me.mskPeriodFrom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskPeriodFrom.Location = New System.Drawing.Point(642, 146)
        Me.mskPeriodFrom.Mask = "##-##-####"
        Me.mskPeriodFrom.Name = "mskPeriodFrom"
        Me.mskPeriodFrom.ReadOnly = True
        Me.mskPeriodFrom.Size = New System.Drawing.Size(80, 22)
        Me.mskPeriodFrom.TabIndex = 427
        '
        'txtTotalTaxDeposited
        '
        Me.txtTotalTaxDeposited.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTotalTaxDeposited.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalTaxDeposited.Location = New System.Drawing.Point(689, 455)
        Me.txtTotalTaxDeposited.Name = "txtTotalTaxDeposited"
        Me.txtTotalTaxDeposited.Size = New System.Drawing.Size(126, 22)
        Me.txtTotalTaxDeposited.TabIndex = 18
        Me.txtTotalTaxDeposited.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotalTaxDeducted
        '
        Me.txtTotalTaxDeducted.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTotalTaxDeducted.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalTaxDeducted.Location = New System.Drawing.Point(482, 455)
        Me.txtTotalTaxDeducted.Name = "txtTotalTaxDeducted"
        Me.txtTotalTaxDeducted.Size = New System.Drawing.Size(121, 22)
        Me.txtTotalTaxDeducted.TabIndex = 17
        Me.txtTotalTaxDeducted.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtReceiptNumber
        '
        Me.txtReceiptNumber.BackColor = System.Drawing.Color.White
        Me.txtReceiptNumber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtReceiptNumber.Location = New System.Drawing.Point(364, 455)
        Me.txtReceiptNumber.Name = "txtReceiptNumber"
        Me.txtReceiptNumber.Size = New System.Drawing.Size(74, 22)
        Me.txtReceiptNumber.TabIndex = 16
        '
        'txtQuarter
        '
        Me.txtQuarter.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtQuarter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtQuarter.Location = New System.Drawing.Point(9, 455)
        Me.txtQuarter.Name = "txtQuarter"
        Me.txtQuarter.ReadOnly = True
        Me.txtQuarter.Size = New System.Drawing.Size(70, 22)
        Me.txtQuarter.TabIndex = 15
        '
        'Label28
        '
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Black
        Me.Label28.Location = New System.Drawing.Point(639, 421)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(226, 30)
        Me.Label28.TabIndex = 426
        Me.Label28.Text = "Amount of tax deposited/remitted in respect of the collectee"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label27
        '
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.Black
        Me.Label27.Location = New System.Drawing.Point(463, 421)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(177, 30)
        Me.Label27.TabIndex = 425
        Me.Label27.Text = "Amount of tax collected  in respect of the collectee"
        '
        'Label26
        '
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(82, 421)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(325, 30)
        Me.Label26.TabIndex = 424
        Me.Label26.Text = "Receipt Numbers of original quarterly statements of TCS under sub-section(3) of Se" & _
    "ction 206C"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(6, 425)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(55, 15)
        Me.Label25.TabIndex = 423
        Me.Label25.Text = "Quarter"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Blue
        Me.Label24.Location = New System.Drawing.Point(306, 404)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(386, 15)
        Me.Label24.TabIndex = 422
        Me.Label24.Text = "Summary of Tax Collected at Source in respect of Collectee"
        '
        'txtAmtPaidTotal
        '
        Me.txtAmtPaidTotal.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtAmtPaidTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAmtPaidTotal.Location = New System.Drawing.Point(51, 382)
        Me.txtAmtPaidTotal.Name = "txtAmtPaidTotal"
        Me.txtAmtPaidTotal.Size = New System.Drawing.Size(107, 22)
        Me.txtAmtPaidTotal.TabIndex = 14
        Me.txtAmtPaidTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(6, 383)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(39, 15)
        Me.Label20.TabIndex = 420
        Me.Label20.Text = "Total"
        '
        'sprPaymentSummary
        '
        Me.sprPaymentSummary.About = "3.0.2004.2005"
        Me.sprPaymentSummary.AccessibleDescription = "sprPaymentSummary, Sheet1, Row 0, Column 0, "
        Me.sprPaymentSummary.BackColor = System.Drawing.Color.Transparent
        Me.sprPaymentSummary.EditModeReplace = True
        Me.sprPaymentSummary.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPaymentSummary.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprPaymentSummary.Location = New System.Drawing.Point(6, 243)
        Me.sprPaymentSummary.Name = "sprPaymentSummary"
        Me.sprPaymentSummary.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprPaymentSummary.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprPaymentSummary_Sheet1})
        Me.sprPaymentSummary.Size = New System.Drawing.Size(662, 136)
        Me.sprPaymentSummary.TabIndex = 13
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprPaymentSummary.TextTipAppearance = TipAppearance1
        Me.sprPaymentSummary.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprPaymentSummary.VisualStyles = FarPoint.Win.VisualStyles.On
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
        Me.sprPaymentSummary_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Amount Received / Debited"
        Me.sprPaymentSummary_Sheet1.ColumnHeader.Cells.Get(0, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPaymentSummary_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Nature of Receipt"
        Me.sprPaymentSummary_Sheet1.ColumnHeader.Cells.Get(0, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPaymentSummary_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Date of Receipt / Debit (dd/MM/yyyy)"
        Me.sprPaymentSummary_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Section Code"
        Me.sprPaymentSummary_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprPaymentSummary_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprPaymentSummary_Sheet1.ColumnHeader.Rows.Get(0).Height = 31.0!
        Me.sprPaymentSummary_Sheet1.Columns.Get(0).BackColor = System.Drawing.Color.White
        NumberCellType1.DecimalPlaces = 2
        NumberCellType1.MaximumValue = 99999999999999.0R
        NumberCellType1.MinimumValue = 0.0R
        Me.sprPaymentSummary_Sheet1.Columns.Get(0).CellType = NumberCellType1
        Me.sprPaymentSummary_Sheet1.Columns.Get(0).Label = "Amount Received / Debited"
        Me.sprPaymentSummary_Sheet1.Columns.Get(0).Width = 119.0!
        Me.sprPaymentSummary_Sheet1.Columns.Get(1).BackColor = System.Drawing.Color.White
        ComboBoxCellType1.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType1.Items = New String() {"A - Alcoholic liquor for human consumption and tendu leaves", "B - Timber obtained under a forest lease", "C - Timber obtained by any mode other than under a forest lease", "D - Any other forest produce not being timber or tendu leaves", "E - Scrap", "F - Parking lot", "G - Toll plaza", "H - Mining and quarrying", "I - Tendu Leaves", "J - Minerals", "K - Bullion and Jewellery"}
        ComboBoxCellType1.ListWidth = 700
        ComboBoxCellType1.MaxDrop = 30
        ComboBoxCellType1.MaxLength = 10000
        Me.sprPaymentSummary_Sheet1.Columns.Get(1).CellType = ComboBoxCellType1
        Me.sprPaymentSummary_Sheet1.Columns.Get(1).Label = "Nature of Receipt"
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
        Me.sprPaymentSummary_Sheet1.Columns.Get(2).Label = "Date of Receipt / Debit (dd/MM/yyyy)"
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
        Me.Label19.Location = New System.Drawing.Point(392, 225)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(142, 15)
        Me.Label19.TabIndex = 418
        Me.Label19.Text = "Summary of Payment"
        '
        'txtAY
        '
        Me.txtAY.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAY.Location = New System.Drawing.Point(535, 146)
        Me.txtAY.Name = "txtAY"
        Me.txtAY.ReadOnly = True
        Me.txtAY.Size = New System.Drawing.Size(101, 22)
        Me.txtAY.TabIndex = 10
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(756, 123)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(25, 16)
        Me.Label17.TabIndex = 413
        Me.Label17.Text = "To"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(476, 147)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(32, 16)
        Me.Label18.TabIndex = 412
        Me.Label18.Text = "A.Y."
        '
        'txtDeducteePAN
        '
        Me.txtDeducteePAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDeducteePAN.Location = New System.Drawing.Point(478, 122)
        Me.txtDeducteePAN.Name = "txtDeducteePAN"
        Me.txtDeducteePAN.Size = New System.Drawing.Size(158, 22)
        Me.txtDeducteePAN.TabIndex = 6
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(655, 123)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(39, 16)
        Me.Label21.TabIndex = 406
        Me.Label21.Text = "From"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(476, 106)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(131, 16)
        Me.Label22.TabIndex = 405
        Me.Label22.Text = "PAN of the Collectee"
        '
        'txtDeducteeAddress
        '
        Me.txtDeducteeAddress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDeducteeAddress.Location = New System.Drawing.Point(478, 49)
        Me.txtDeducteeAddress.Multiline = True
        Me.txtDeducteeAddress.Name = "txtDeducteeAddress"
        Me.txtDeducteeAddress.Size = New System.Drawing.Size(424, 56)
        Me.txtDeducteeAddress.TabIndex = 3
        '
        'txtDeducteeName
        '
        Me.txtDeducteeName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDeducteeName.Location = New System.Drawing.Point(478, 24)
        Me.txtDeducteeName.Name = "txtDeducteeName"
        Me.txtDeducteeName.Size = New System.Drawing.Size(424, 22)
        Me.txtDeducteeName.TabIndex = 1
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(476, 6)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(199, 16)
        Me.Label23.TabIndex = 402
        Me.Label23.Text = "Name and Address of Collectee"
        '
        'txtCITCity
        '
        Me.txtCITCity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCITCity.Location = New System.Drawing.Point(65, 200)
        Me.txtCITCity.Name = "txtCITCity"
        Me.txtCITCity.Size = New System.Drawing.Size(213, 22)
        Me.txtCITCity.TabIndex = 8
        '
        'txtCITPin
        '
        Me.txtCITPin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCITPin.Location = New System.Drawing.Point(314, 200)
        Me.txtCITPin.Name = "txtCITPin"
        Me.txtCITPin.Size = New System.Drawing.Size(117, 22)
        Me.txtCITPin.TabIndex = 9
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(284, 202)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(27, 16)
        Me.Label15.TabIndex = 399
        Me.Label15.Text = "Pin"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(8, 202)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(30, 16)
        Me.Label16.TabIndex = 398
        Me.Label16.Text = "City"
        '
        'txtCITAddress
        '
        Me.txtCITAddress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCITAddress.Location = New System.Drawing.Point(65, 146)
        Me.txtCITAddress.Multiline = True
        Me.txtCITAddress.Name = "txtCITAddress"
        Me.txtCITAddress.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtCITAddress.Size = New System.Drawing.Size(366, 52)
        Me.txtCITAddress.TabIndex = 7
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(6, 164)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(59, 16)
        Me.Label14.TabIndex = 396
        Me.Label14.Text = "Address"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(6, 147)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(68, 16)
        Me.Label13.TabIndex = 395
        Me.Label13.Text = "CIT (TDS)"
        '
        'txtTAN
        '
        Me.txtTAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTAN.Location = New System.Drawing.Point(272, 122)
        Me.txtTAN.Name = "txtTAN"
        Me.txtTAN.Size = New System.Drawing.Size(160, 22)
        Me.txtTAN.TabIndex = 5
        '
        'txtDeductorPAN
        '
        Me.txtDeductorPAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDeductorPAN.Location = New System.Drawing.Point(9, 122)
        Me.txtDeductorPAN.Name = "txtDeductorPAN"
        Me.txtDeductorPAN.Size = New System.Drawing.Size(158, 22)
        Me.txtDeductorPAN.TabIndex = 4
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(269, 106)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(127, 16)
        Me.Label9.TabIndex = 392
        Me.Label9.Text = "TAN of the Collector"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(6, 106)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(127, 16)
        Me.Label8.TabIndex = 391
        Me.Label8.Text = "PAN of the Collector"
        '
        'txtDeductorAddress
        '
        Me.txtDeductorAddress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDeductorAddress.Location = New System.Drawing.Point(9, 49)
        Me.txtDeductorAddress.Multiline = True
        Me.txtDeductorAddress.Name = "txtDeductorAddress"
        Me.txtDeductorAddress.Size = New System.Drawing.Size(424, 56)
        Me.txtDeductorAddress.TabIndex = 2
        '
        'txtDeductorName
        '
        Me.txtDeductorName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDeductorName.Location = New System.Drawing.Point(9, 24)
        Me.txtDeductorName.Name = "txtDeductorName"
        Me.txtDeductorName.Size = New System.Drawing.Size(424, 22)
        Me.txtDeductorName.TabIndex = 0
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(6, 6)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(195, 16)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "Name and Address of Collector"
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
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(972, 546)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Annexure I and II"
        '
        'txtTotalDepositedII
        '
        Me.txtTotalDepositedII.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTotalDepositedII.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalDepositedII.Location = New System.Drawing.Point(55, 490)
        Me.txtTotalDepositedII.Name = "txtTotalDepositedII"
        Me.txtTotalDepositedII.Size = New System.Drawing.Size(134, 22)
        Me.txtTotalDepositedII.TabIndex = 428
        Me.txtTotalDepositedII.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.Black
        Me.Label34.Location = New System.Drawing.Point(14, 492)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(39, 15)
        Me.Label34.TabIndex = 427
        Me.Label34.Text = "Total"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Black
        Me.Label32.Location = New System.Drawing.Point(115, 303)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(615, 13)
        Me.Label32.TabIndex = 426
        Me.Label32.Text = "(The Collector to provide payment wise details of tax collected and deposited with" & _
    " respect to the collectee)"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.Blue
        Me.Label33.Location = New System.Drawing.Point(14, 288)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(757, 15)
        Me.Label33.TabIndex = 425
        Me.Label33.Text = "II. DETAILS OF TAX COLLECTED AND DEPOSITED IN THE CENTRAL GOVERNMENT ACCCOUNT THR" & _
    "OUGH CHALLAN"
        '
        'sprAnnexureII
        '
        Me.sprAnnexureII.About = "3.0.2004.2005"
        Me.sprAnnexureII.AccessibleDescription = "sprAnnexureII, Sheet1, Row 0, Column 0, "
        Me.sprAnnexureII.BackColor = System.Drawing.Color.Transparent
        Me.sprAnnexureII.EditModeReplace = True
        Me.sprAnnexureII.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAnnexureII.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprAnnexureII.Location = New System.Drawing.Point(17, 321)
        Me.sprAnnexureII.Name = "sprAnnexureII"
        Me.sprAnnexureII.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprAnnexureII.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprAnnexureII_Sheet1})
        Me.sprAnnexureII.Size = New System.Drawing.Size(694, 163)
        Me.sprAnnexureII.TabIndex = 424
        TipAppearance5.BackColor = System.Drawing.SystemColors.Info
        TipAppearance5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance5.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprAnnexureII.TextTipAppearance = TipAppearance5
        Me.sprAnnexureII.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprAnnexureII.VisualStyles = FarPoint.Win.VisualStyles.On
        '
        'sprAnnexureII_Sheet1
        '
        Me.sprAnnexureII_Sheet1.Reset()
        Me.sprAnnexureII_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprAnnexureII_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprAnnexureII_Sheet1.ColumnCount = 4
        Me.sprAnnexureII_Sheet1.ColumnHeader.RowCount = 2
        Me.sprAnnexureII_Sheet1.RowCount = 5
        Me.sprAnnexureII_Sheet1.ColumnHeader.Cells.Get(0, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAnnexureII_Sheet1.ColumnHeader.Cells.Get(0, 0).RowSpan = 2
        Me.sprAnnexureII_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Tax Deposited in respect  of the collectee (Rs)"
        Me.sprAnnexureII_Sheet1.ColumnHeader.Cells.Get(0, 1).ColumnSpan = 3
        Me.sprAnnexureII_Sheet1.ColumnHeader.Cells.Get(0, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAnnexureII_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Challan identification number (CIN)"
        Me.sprAnnexureII_Sheet1.ColumnHeader.Cells.Get(1, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAnnexureII_Sheet1.ColumnHeader.Cells.Get(1, 0).Value = "Tax Deposited in respect  of the deductee (Rs)"
        Me.sprAnnexureII_Sheet1.ColumnHeader.Cells.Get(1, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAnnexureII_Sheet1.ColumnHeader.Cells.Get(1, 1).Value = "BSR Code of the Bank Branch"
        Me.sprAnnexureII_Sheet1.ColumnHeader.Cells.Get(1, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAnnexureII_Sheet1.ColumnHeader.Cells.Get(1, 2).Value = "Date on which tax deposited (dd/mm/yyyy)"
        Me.sprAnnexureII_Sheet1.ColumnHeader.Cells.Get(1, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAnnexureII_Sheet1.ColumnHeader.Cells.Get(1, 3).Value = "Challan Serial Number"
        Me.sprAnnexureII_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprAnnexureII_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprAnnexureII_Sheet1.ColumnHeader.Rows.Get(1).Height = 38.0!
        NumberCellType2.DecimalPlaces = 0
        NumberCellType2.MaximumValue = 99999999999999.0R
        NumberCellType2.MinimumValue = 0.0R
        Me.sprAnnexureII_Sheet1.Columns.Get(0).CellType = NumberCellType2
        Me.sprAnnexureII_Sheet1.Columns.Get(0).Label = "Tax Deposited in respect  of the deductee (Rs)"
        Me.sprAnnexureII_Sheet1.Columns.Get(0).Width = 118.0!
        TextCellType3.MaxLength = 300
        TextCellType3.Multiline = True
        TextCellType3.WordWrap = True
        Me.sprAnnexureII_Sheet1.Columns.Get(1).CellType = TextCellType3
        Me.sprAnnexureII_Sheet1.Columns.Get(1).Label = "BSR Code of the Bank Branch"
        Me.sprAnnexureII_Sheet1.Columns.Get(1).Width = 154.0!
        DateTimeCellType2.Calendar = CType(resources.GetObject("DateTimeCellType2.Calendar"), System.Globalization.Calendar)
        DateTimeCellType2.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType2.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType2.DateDefault = New Date(2014, 8, 27, 15, 36, 32, 0)
        DateTimeCellType2.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType2.TimeDefault = New Date(2014, 8, 27, 15, 36, 32, 0)
        DateTimeCellType2.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprAnnexureII_Sheet1.Columns.Get(2).CellType = DateTimeCellType2
        Me.sprAnnexureII_Sheet1.Columns.Get(2).Label = "Date on which tax deposited (dd/mm/yyyy)"
        Me.sprAnnexureII_Sheet1.Columns.Get(2).Width = 146.0!
        TextCellType4.MaxLength = 300
        TextCellType4.Multiline = True
        TextCellType4.WordWrap = True
        Me.sprAnnexureII_Sheet1.Columns.Get(3).CellType = TextCellType4
        Me.sprAnnexureII_Sheet1.Columns.Get(3).Label = "Challan Serial Number"
        Me.sprAnnexureII_Sheet1.Columns.Get(3).Width = 118.0!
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
        Me.txtTotalDepositedI.Location = New System.Drawing.Point(55, 230)
        Me.txtTotalDepositedI.Name = "txtTotalDepositedI"
        Me.txtTotalDepositedI.Size = New System.Drawing.Size(134, 22)
        Me.txtTotalDepositedI.TabIndex = 423
        Me.txtTotalDepositedI.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.Black
        Me.Label31.Location = New System.Drawing.Point(14, 232)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(39, 15)
        Me.Label31.TabIndex = 422
        Me.Label31.Text = "Total"
        '
        'sprAnnexureI
        '
        Me.sprAnnexureI.About = "3.0.2004.2005"
        Me.sprAnnexureI.AccessibleDescription = "sprAnnexureI, Sheet1, Row 0, Column 0, "
        Me.sprAnnexureI.BackColor = System.Drawing.Color.Transparent
        Me.sprAnnexureI.EditModeReplace = True
        Me.sprAnnexureI.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAnnexureI.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprAnnexureI.Location = New System.Drawing.Point(17, 44)
        Me.sprAnnexureI.Name = "sprAnnexureI"
        Me.sprAnnexureI.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprAnnexureI.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprAnnexureI_Sheet1})
        Me.sprAnnexureI.Size = New System.Drawing.Size(694, 168)
        Me.sprAnnexureI.TabIndex = 391
        TipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprAnnexureI.TextTipAppearance = TipAppearance2
        Me.sprAnnexureI.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprAnnexureI.VisualStyles = FarPoint.Win.VisualStyles.On
        '
        'sprAnnexureI_Sheet1
        '
        Me.sprAnnexureI_Sheet1.Reset()
        Me.sprAnnexureI_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprAnnexureI_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprAnnexureI_Sheet1.ColumnCount = 4
        Me.sprAnnexureI_Sheet1.ColumnHeader.RowCount = 2
        Me.sprAnnexureI_Sheet1.RowCount = 5
        Me.sprAnnexureI_Sheet1.ColumnHeader.Cells.Get(0, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprAnnexureI_Sheet1.ColumnHeader.Cells.Get(0, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAnnexureI_Sheet1.ColumnHeader.Cells.Get(0, 0).RowSpan = 2
        Me.sprAnnexureI_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Tax Deposited in respect  of the collectee (Rs)"
        Me.sprAnnexureI_Sheet1.ColumnHeader.Cells.Get(0, 1).BackColor = System.Drawing.Color.Transparent
        Me.sprAnnexureI_Sheet1.ColumnHeader.Cells.Get(0, 1).ColumnSpan = 3
        Me.sprAnnexureI_Sheet1.ColumnHeader.Cells.Get(0, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAnnexureI_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Book Identification Number (BIN)"
        Me.sprAnnexureI_Sheet1.ColumnHeader.Cells.Get(0, 2).BackColor = System.Drawing.Color.Transparent
        Me.sprAnnexureI_Sheet1.ColumnHeader.Cells.Get(0, 3).BackColor = System.Drawing.Color.Transparent
        Me.sprAnnexureI_Sheet1.ColumnHeader.Cells.Get(1, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAnnexureI_Sheet1.ColumnHeader.Cells.Get(1, 0).Value = "Tax Deposited in Respect  of the collectee (Rs)"
        Me.sprAnnexureI_Sheet1.ColumnHeader.Cells.Get(1, 1).BackColor = System.Drawing.Color.Transparent
        Me.sprAnnexureI_Sheet1.ColumnHeader.Cells.Get(1, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAnnexureI_Sheet1.ColumnHeader.Cells.Get(1, 1).Value = "BAMS Number given by PAO/CDDO)/TO"
        Me.sprAnnexureI_Sheet1.ColumnHeader.Cells.Get(1, 2).BackColor = System.Drawing.Color.Transparent
        Me.sprAnnexureI_Sheet1.ColumnHeader.Cells.Get(1, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAnnexureI_Sheet1.ColumnHeader.Cells.Get(1, 2).Value = "DDO Sequence Number in the Book Adjustment Mini Statement"
        Me.sprAnnexureI_Sheet1.ColumnHeader.Cells.Get(1, 3).BackColor = System.Drawing.Color.Transparent
        Me.sprAnnexureI_Sheet1.ColumnHeader.Cells.Get(1, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAnnexureI_Sheet1.ColumnHeader.Cells.Get(1, 3).Value = "Date on which tax deposited (dd/mm/yyyy)"
        Me.sprAnnexureI_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprAnnexureI_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprAnnexureI_Sheet1.ColumnHeader.Rows.Get(1).Height = 38.0!
        NumberCellType3.DecimalPlaces = 0
        NumberCellType3.MaximumValue = 99999999999999.0R
        NumberCellType3.MinimumValue = 0.0R
        Me.sprAnnexureI_Sheet1.Columns.Get(0).CellType = NumberCellType3
        Me.sprAnnexureI_Sheet1.Columns.Get(0).Label = "Tax Deposited in Respect  of the collectee (Rs)"
        Me.sprAnnexureI_Sheet1.Columns.Get(0).Width = 121.0!
        TextCellType5.MaxLength = 300
        TextCellType5.Multiline = True
        TextCellType5.WordWrap = True
        Me.sprAnnexureI_Sheet1.Columns.Get(1).CellType = TextCellType5
        Me.sprAnnexureI_Sheet1.Columns.Get(1).Label = "BAMS Number given by PAO/CDDO)/TO"
        Me.sprAnnexureI_Sheet1.Columns.Get(1).Width = 166.0!
        TextCellType6.MaxLength = 300
        TextCellType6.Multiline = True
        TextCellType6.WordWrap = True
        Me.sprAnnexureI_Sheet1.Columns.Get(2).CellType = TextCellType6
        Me.sprAnnexureI_Sheet1.Columns.Get(2).Label = "DDO Sequence Number in the Book Adjustment Mini Statement"
        Me.sprAnnexureI_Sheet1.Columns.Get(2).Width = 191.0!
        DateTimeCellType3.Calendar = CType(resources.GetObject("DateTimeCellType3.Calendar"), System.Globalization.Calendar)
        DateTimeCellType3.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType3.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType3.DateDefault = New Date(2014, 8, 27, 15, 20, 6, 0)
        DateTimeCellType3.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType3.TimeDefault = New Date(2014, 8, 27, 15, 20, 6, 0)
        DateTimeCellType3.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprAnnexureI_Sheet1.Columns.Get(3).CellType = DateTimeCellType3
        Me.sprAnnexureI_Sheet1.Columns.Get(3).Label = "Date on which tax deposited (dd/mm/yyyy)"
        Me.sprAnnexureI_Sheet1.Columns.Get(3).Width = 132.0!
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
        Me.Label30.Location = New System.Drawing.Point(115, 25)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(615, 13)
        Me.Label30.TabIndex = 390
        Me.Label30.Text = "(The Collector to provide payment wise details of tax collected and deposited with" & _
    " respect to the collectee)"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Blue
        Me.Label29.Location = New System.Drawing.Point(14, 10)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(779, 15)
        Me.Label29.TabIndex = 389
        Me.Label29.Text = "I. DETAILS OF TAX COLLECTED AND DEPOSITED IN THE CENTRAL GOVERNMENT ACCCOUNT THR" & _
    "OUGH BOOK ENTRY"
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
        Me.TabPage3.Location = New System.Drawing.Point(4, 25)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(972, 546)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Verification"
        '
        'txtUserNote
        '
        Me.txtUserNote.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtUserNote.Location = New System.Drawing.Point(338, 164)
        Me.txtUserNote.Name = "txtUserNote"
        Me.txtUserNote.Size = New System.Drawing.Size(444, 22)
        Me.txtUserNote.TabIndex = 431
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.Black
        Me.Label42.Location = New System.Drawing.Point(16, 170)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(107, 15)
        Me.Label42.TabIndex = 430
        Me.Label42.Text = "User Foot Note:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(16, 277)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(866, 16)
        Me.Label12.TabIndex = 429
        Me.Label12.Text = "4.  The collector shall furnish the address of the Commissioner of Income-tax (TD" & _
    "S) having jurisdiction as regards TCS statements of the assessee"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(16, 261)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(664, 16)
        Me.Label11.TabIndex = 428
        Me.Label11.Text = "3.  In item I and II, in the column for TCS, give total amount for TCS, Surcharge " & _
    "(if applicable) and education cess."
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(16, 293)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(565, 16)
        Me.Label43.TabIndex = 427
        Me.Label43.Text = "5.  This Form shall be applicable only in respect of tax collected on or after 1s" & _
    "t day of April 2010"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(16, 245)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(334, 16)
        Me.Label41.TabIndex = 425
        Me.Label41.Text = "2.  Non-Government collectors to fill information in item II"
        '
        'Label52
        '
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.Location = New System.Drawing.Point(16, 213)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(901, 32)
        Me.Label52.TabIndex = 424
        Me.Label52.Text = "1.  Government collector to fill information in item I if tax is paid without pro" & _
    "duction of an income-tax challan and in item II if tax is            paid accompan" & _
    "ied by an income-tax challan."
        '
        'chkNotes
        '
        Me.chkNotes.AutoSize = True
        Me.chkNotes.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkNotes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkNotes.Location = New System.Drawing.Point(17, 137)
        Me.chkNotes.Name = "chkNotes"
        Me.chkNotes.Size = New System.Drawing.Size(223, 20)
        Me.chkNotes.TabIndex = 5
        Me.chkNotes.Text = "Print Notes in Form 27D in Printing"
        Me.chkNotes.UseVisualStyleBackColor = True
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.Black
        Me.Label40.Location = New System.Drawing.Point(5, 197)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(44, 16)
        Me.Label40.TabIndex = 405
        Me.Label40.Text = "Notes"
        '
        'mskDate
        '
        Me.mskDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskDate.Location = New System.Drawing.Point(667, 101)
        Me.mskDate.Mask = "##/##/####"
        Me.mskDate.Name = "mskDate"
        Me.mskDate.Size = New System.Drawing.Size(115, 22)
        Me.mskDate.TabIndex = 4
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Black
        Me.Label39.Location = New System.Drawing.Point(624, 104)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(37, 16)
        Me.Label39.TabIndex = 397
        Me.Label39.Text = "Date"
        '
        'txtPlace
        '
        Me.txtPlace.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPlace.Location = New System.Drawing.Point(338, 101)
        Me.txtPlace.Name = "txtPlace"
        Me.txtPlace.Size = New System.Drawing.Size(244, 22)
        Me.txtPlace.TabIndex = 3
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.Black
        Me.Label38.Location = New System.Drawing.Point(15, 104)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(43, 16)
        Me.Label38.TabIndex = 395
        Me.Label38.Text = "Place"
        '
        'txtCapacity
        '
        Me.txtCapacity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCapacity.Location = New System.Drawing.Point(338, 73)
        Me.txtCapacity.Name = "txtCapacity"
        Me.txtCapacity.Size = New System.Drawing.Size(443, 22)
        Me.txtCapacity.TabIndex = 2
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.Black
        Me.Label37.Location = New System.Drawing.Point(14, 76)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(245, 16)
        Me.Label37.TabIndex = 393
        Me.Label37.Text = "Working in the Capacity of (Designation)"
        '
        'txtSonOrDaughterOf
        '
        Me.txtSonOrDaughterOf.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSonOrDaughterOf.Location = New System.Drawing.Point(338, 45)
        Me.txtSonOrDaughterOf.Name = "txtSonOrDaughterOf"
        Me.txtSonOrDaughterOf.Size = New System.Drawing.Size(443, 22)
        Me.txtSonOrDaughterOf.TabIndex = 1
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.Black
        Me.Label36.Location = New System.Drawing.Point(14, 48)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(101, 16)
        Me.Label36.TabIndex = 391
        Me.Label36.Text = "son/daughter of"
        '
        'txtPersonResponsibleName
        '
        Me.txtPersonResponsibleName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPersonResponsibleName.Location = New System.Drawing.Point(338, 16)
        Me.txtPersonResponsibleName.Name = "txtPersonResponsibleName"
        Me.txtPersonResponsibleName.Size = New System.Drawing.Size(444, 22)
        Me.txtPersonResponsibleName.TabIndex = 0
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.Black
        Me.Label35.Location = New System.Drawing.Point(14, 18)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(307, 16)
        Me.Label35.TabIndex = 389
        Me.Label35.Text = "Name of Person Responsible for Deduction of Tax"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.btnSaveCustomNoAndStatus)
        Me.TabPage4.Controls.Add(Me.btnExportRegister)
        Me.TabPage4.Controls.Add(Me.btnPreviewRegister)
        Me.TabPage4.Controls.Add(Me.sprRegister)
        Me.TabPage4.Location = New System.Drawing.Point(4, 25)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(972, 546)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Certificate Register"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'btnSaveCustomNoAndStatus
        '
        Me.btnSaveCustomNoAndStatus.BackColor = System.Drawing.Color.Transparent
        Me.btnSaveCustomNoAndStatus.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSaveCustomNoAndStatus.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSaveCustomNoAndStatus.Location = New System.Drawing.Point(6, 6)
        Me.btnSaveCustomNoAndStatus.Name = "btnSaveCustomNoAndStatus"
        Me.btnSaveCustomNoAndStatus.Size = New System.Drawing.Size(191, 27)
        Me.btnSaveCustomNoAndStatus.TabIndex = 395
        Me.btnSaveCustomNoAndStatus.Text = "Save Custom No. && Status"
        Me.btnSaveCustomNoAndStatus.UseVisualStyleBackColor = False
        '
        'btnExportRegister
        '
        Me.btnExportRegister.BackColor = System.Drawing.Color.Transparent
        Me.btnExportRegister.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnExportRegister.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExportRegister.Location = New System.Drawing.Point(305, 6)
        Me.btnExportRegister.Name = "btnExportRegister"
        Me.btnExportRegister.Size = New System.Drawing.Size(106, 27)
        Me.btnExportRegister.TabIndex = 394
        Me.btnExportRegister.Text = "Export to Excel"
        Me.btnExportRegister.UseVisualStyleBackColor = False
        '
        'btnPreviewRegister
        '
        Me.btnPreviewRegister.BackColor = System.Drawing.Color.Transparent
        Me.btnPreviewRegister.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPreviewRegister.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPreviewRegister.Location = New System.Drawing.Point(203, 6)
        Me.btnPreviewRegister.Name = "btnPreviewRegister"
        Me.btnPreviewRegister.Size = New System.Drawing.Size(96, 27)
        Me.btnPreviewRegister.TabIndex = 393
        Me.btnPreviewRegister.Text = "Preview/Print"
        Me.btnPreviewRegister.UseVisualStyleBackColor = False
        '
        'sprRegister
        '
        Me.sprRegister.About = "3.0.2004.2005"
        Me.sprRegister.AccessibleDescription = "sprRegister, Sheet1, Row 0, Column 0, "
        Me.sprRegister.BackColor = System.Drawing.Color.Transparent
        Me.sprRegister.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprRegister.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprRegister.Location = New System.Drawing.Point(6, 39)
        Me.sprRegister.Name = "sprRegister"
        Me.sprRegister.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprRegister.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprRegister_Sheet1})
        Me.sprRegister.Size = New System.Drawing.Size(908, 370)
        Me.sprRegister.TabIndex = 392
        TipAppearance4.BackColor = System.Drawing.SystemColors.Info
        TipAppearance4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance4.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprRegister.TextTipAppearance = TipAppearance4
        Me.sprRegister.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprRegister.VisualStyles = FarPoint.Win.VisualStyles.On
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
        Me.sprRegister_Sheet1.Columns.Get(2).CellType = TextCellType8
        Me.sprRegister_Sheet1.Columns.Get(2).Label = "Branch"
        Me.sprRegister_Sheet1.Columns.Get(2).Locked = True
        Me.sprRegister_Sheet1.Columns.Get(2).Width = 98.0!
        Me.sprRegister_Sheet1.Columns.Get(3).CellType = TextCellType9
        Me.sprRegister_Sheet1.Columns.Get(3).Label = "Auto Cert.No."
        Me.sprRegister_Sheet1.Columns.Get(3).Locked = True
        Me.sprRegister_Sheet1.Columns.Get(3).Width = 88.0!
        Me.sprRegister_Sheet1.Columns.Get(4).CellType = TextCellType10
        Me.sprRegister_Sheet1.Columns.Get(4).Label = "Custom Cert. No."
        Me.sprRegister_Sheet1.Columns.Get(4).Width = 106.0!
        ComboBoxCellType2.ButtonAlign = FarPoint.Win.ButtonAlign.Right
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
        Me.sprRegister_Sheet1.Columns.Get(8).CellType = TextCellType11
        Me.sprRegister_Sheet1.Columns.Get(8).Label = "Deductee Name"
        Me.sprRegister_Sheet1.Columns.Get(8).Locked = True
        Me.sprRegister_Sheet1.Columns.Get(8).Width = 180.0!
        TextCellType12.MaxLength = 50
        Me.sprRegister_Sheet1.Columns.Get(9).CellType = TextCellType12
        Me.sprRegister_Sheet1.Columns.Get(9).Label = "PAN"
        Me.sprRegister_Sheet1.Columns.Get(9).Locked = True
        Me.sprRegister_Sheet1.Columns.Get(9).Width = 86.0!
        TextCellType13.MaxLength = 10000
        Me.sprRegister_Sheet1.Columns.Get(10).CellType = TextCellType13
        Me.sprRegister_Sheet1.Columns.Get(10).Label = "Address"
        Me.sprRegister_Sheet1.Columns.Get(10).Locked = True
        Me.sprRegister_Sheet1.Columns.Get(10).Width = 153.0!
        NumberCellType4.DecimalPlaces = 0
        NumberCellType4.MaximumValue = 10000000000.0R
        NumberCellType4.MinimumValue = 0.0R
        Me.sprRegister_Sheet1.Columns.Get(11).CellType = NumberCellType4
        Me.sprRegister_Sheet1.Columns.Get(11).Label = "Payment Sumary No. of Records"
        Me.sprRegister_Sheet1.Columns.Get(11).Locked = True
        Me.sprRegister_Sheet1.Columns.Get(11).Width = 107.0!
        NumberCellType5.DecimalPlaces = 2
        NumberCellType5.MaximumValue = 999999999999.99R
        NumberCellType5.MinimumValue = 0.0R
        Me.sprRegister_Sheet1.Columns.Get(12).CellType = NumberCellType5
        Me.sprRegister_Sheet1.Columns.Get(12).Label = "Payment Summary Total Amount Paid"
        Me.sprRegister_Sheet1.Columns.Get(12).Locked = True
        Me.sprRegister_Sheet1.Columns.Get(12).Width = 120.0!
        NumberCellType6.DecimalPlaces = 2
        NumberCellType6.MaximumValue = 999999999999.99R
        NumberCellType6.MinimumValue = 0.0R
        Me.sprRegister_Sheet1.Columns.Get(13).CellType = NumberCellType6
        Me.sprRegister_Sheet1.Columns.Get(13).Label = "Tax Deducted in Respect of Deductee"
        Me.sprRegister_Sheet1.Columns.Get(13).Locked = True
        Me.sprRegister_Sheet1.Columns.Get(13).Width = 136.0!
        NumberCellType7.DecimalPlaces = 2
        NumberCellType7.MaximumValue = 999999999999.99R
        NumberCellType7.MinimumValue = 0.0R
        Me.sprRegister_Sheet1.Columns.Get(14).CellType = NumberCellType7
        Me.sprRegister_Sheet1.Columns.Get(14).Label = "Tax Deposited in Respect of Deductee"
        Me.sprRegister_Sheet1.Columns.Get(14).Locked = True
        Me.sprRegister_Sheet1.Columns.Get(14).Width = 134.0!
        NumberCellType8.DecimalPlaces = 0
        NumberCellType8.MaximumValue = 1000000000000.0R
        NumberCellType8.MinimumValue = 0.0R
        Me.sprRegister_Sheet1.Columns.Get(15).CellType = NumberCellType8
        Me.sprRegister_Sheet1.Columns.Get(15).Label = "Annexure-I No. of Record"
        Me.sprRegister_Sheet1.Columns.Get(15).Locked = True
        Me.sprRegister_Sheet1.Columns.Get(15).Width = 106.0!
        NumberCellType9.DecimalPlaces = 0
        NumberCellType9.MaximumValue = 1000000000000.0R
        NumberCellType9.MinimumValue = 0.0R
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
        Me.sprRegister_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        Me.sprRegister.SetViewportLeftColumn(0, 0, 2)
        '
        'frmForm27D
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(992, 741)
        Me.Controls.Add(Me.tab27D)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmForm27D"
        Me.Text = "TaxPro e-TDS Form 27D - Certificate u/s 206C of the Income-tax Act, 1961 for Ta" & _
    "x collected at source"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.grpExportCertificate.ResumeLayout(False)
        Me.grpExportCertificate.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.tab27D.ResumeLayout(False)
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
