' Layout of the older Form 16 (TRACES) form, taken from its FY 2018-19 twin: this form declares its
' controls but came without the code that makes and places them.
Partial Class frmForm16TRACES
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmForm16TRACES))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.chkPreviewPartBOnly = New System.Windows.Forms.CheckBox()
        Me.cboCertificateList = New System.Windows.Forms.ComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtTop = New System.Windows.Forms.TextBox()
        Me.txtLeft = New System.Windows.Forms.TextBox()
        Me.Label108 = New System.Windows.Forms.Label()
        Me.Label109 = New System.Windows.Forms.Label()
        Me.Label107 = New System.Windows.Forms.Label()
        Me.btnFillPartBAll = New System.Windows.Forms.Button()
        Me.btnFillPartBSelected = New System.Windows.Forms.Button()
        Me.lblAssesseeNo = New System.Windows.Forms.Label()
        Me.btnDeleteAll = New System.Windows.Forms.Button()
        Me.btnDeleteSelected = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnPreview = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnExportCertificate = New System.Windows.Forms.Button()
        Me.btnImportFile = New System.Windows.Forms.Button()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.lblID = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboReturnType = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkFillFromComputation = New System.Windows.Forms.CheckBox()
        Me.chkSelectedRecord = New System.Windows.Forms.CheckBox()
        Me.txtCertificateNo = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.mskLastUpdated = New System.Windows.Forms.MaskedTextBox()
        Me.grpExportAndMerge = New System.Windows.Forms.GroupBox()
        Me.txtStatus = New System.Windows.Forms.TextBox()
        Me.frBulkExport = New System.Windows.Forms.GroupBox()
        Me.chkInclude12BA = New System.Windows.Forms.CheckBox()
        Me.btnBrowse12BA = New System.Windows.Forms.Button()
        Me.txt12BAPath = New System.Windows.Forms.TextBox()
        Me.lbl12BA2 = New System.Windows.Forms.Label()
        Me.lbl12BA = New System.Windows.Forms.Label()
        Me.chkDigitallySignCertificate = New System.Windows.Forms.CheckBox()
        Me.chkStartCertificate = New System.Windows.Forms.CheckBox()
        Me.chkExportPartBOnly = New System.Windows.Forms.CheckBox()
        Me.txtPath = New System.Windows.Forms.TextBox()
        Me.cmdExit = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmdMergeUtility = New System.Windows.Forms.Button()
        Me.cmdBrowse = New System.Windows.Forms.Button()
        Me.cmdBulkExport = New System.Windows.Forms.Button()
        Me.tab16 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.txtTotalOfTotalTaxDeposited = New System.Windows.Forms.TextBox()
        Me.txtAmtPaid5 = New System.Windows.Forms.TextBox()
        Me.txtTotalOfTotalTaxDeducted = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtTotalTaxDeposited4 = New System.Windows.Forms.TextBox()
        Me.txtAmtPaid4 = New System.Windows.Forms.TextBox()
        Me.txtTotalTaxDeducted4 = New System.Windows.Forms.TextBox()
        Me.txtReceiptNumber4 = New System.Windows.Forms.TextBox()
        Me.txtTotalTaxDeposited3 = New System.Windows.Forms.TextBox()
        Me.txtAmtPaid3 = New System.Windows.Forms.TextBox()
        Me.txtTotalTaxDeducted3 = New System.Windows.Forms.TextBox()
        Me.txtReceiptNumber3 = New System.Windows.Forms.TextBox()
        Me.txtTotalTaxDeposited2 = New System.Windows.Forms.TextBox()
        Me.txtAmtPaid2 = New System.Windows.Forms.TextBox()
        Me.txtTotalTaxDeducted2 = New System.Windows.Forms.TextBox()
        Me.txtReceiptNumber2 = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtTotalTaxDeposited1 = New System.Windows.Forms.TextBox()
        Me.txtAmtPaid1 = New System.Windows.Forms.TextBox()
        Me.txtTotalTaxDeducted1 = New System.Windows.Forms.TextBox()
        Me.txtReceiptNumber1 = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtEmpRefNo = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.mskPeriodTo = New System.Windows.Forms.MaskedTextBox()
        Me.mskPeriodFrom = New System.Windows.Forms.MaskedTextBox()
        Me.txtAY = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtEmployeePAN = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtEmployeeAddress = New System.Windows.Forms.TextBox()
        Me.txtEmployeeName = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtCITCity = New System.Windows.Forms.TextBox()
        Me.txtCITPin = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtCITAddress = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtTAN = New System.Windows.Forms.TextBox()
        Me.txtEmployerPAN = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtEmployerAddress = New System.Windows.Forms.TextBox()
        Me.txtEmployerName = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.txtTotalDepositedII = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.sprAnnexureII = New FarPoint.Win.Spread.FpSpread()
        Me.sprAnnexureII_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.txtTotalDepositedI = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.sprAnnexureI = New FarPoint.Win.Spread.FpSpread()
        Me.sprAnnexureI_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.txtUserNote = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.chkDoNotUseLegends = New System.Windows.Forms.CheckBox()
        Me.chkDoNotPrintAnnexureA = New System.Windows.Forms.CheckBox()
        Me.chkNotes = New System.Windows.Forms.CheckBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.mskDate = New System.Windows.Forms.MaskedTextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.txtPlace = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.txtCapacity = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.txtSonOrDaughterOf = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.txtPersonResponsibleName = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.txtStandardDeduction = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.txtIncomeChargeableToSalary = New System.Windows.Forms.TextBox()
        Me.txtTotal16Deduction = New System.Windows.Forms.TextBox()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.txtProfTax = New System.Windows.Forms.TextBox()
        Me.txtEntertainmentAllowance = New System.Windows.Forms.TextBox()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.txtTaxablePreviousEmployer = New System.Windows.Forms.TextBox()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.txtDeduction10 = New System.Windows.Forms.TextBox()
        Me.sprSection10 = New FarPoint.Win.Spread.FpSpread()
        Me.sprSection10_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.txtTotalGrossSalary = New System.Windows.Forms.TextBox()
        Me.txtSalaryC = New System.Windows.Forms.TextBox()
        Me.txtSalaryB = New System.Windows.Forms.TextBox()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.txtSalaryA = New System.Windows.Forms.TextBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.Label104 = New System.Windows.Forms.Label()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.txtTotalOtherIncome = New System.Windows.Forms.TextBox()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.txtGrossTotalIncome = New System.Windows.Forms.TextBox()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.Label103 = New System.Windows.Forms.Label()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Label105 = New System.Windows.Forms.Label()
        Me.txtTaxPayableOrRefund = New System.Windows.Forms.TextBox()
        Me.txtTotalTaxDeducted = New System.Windows.Forms.TextBox()
        Me.txtTDSPrevEmployer = New System.Windows.Forms.TextBox()
        Me.txtTaxDeductedCurrEmployer = New System.Windows.Forms.TextBox()
        Me.txtTaxAfterRelief = New System.Windows.Forms.TextBox()
        Me.txtRelief = New System.Windows.Forms.TextBox()
        Me.txtTaxPayble = New System.Windows.Forms.TextBox()
        Me.txtSurcharge = New System.Windows.Forms.TextBox()
        Me.txtRebate87A = New System.Windows.Forms.TextBox()
        Me.txtAgrDed = New System.Windows.Forms.TextBox()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.lblCess = New System.Windows.Forms.Label()
        Me.Label96 = New System.Windows.Forms.Label()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.sprDeduction = New FarPoint.Win.Spread.FpSpread()
        Me.sprDeduction_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.grpExportAndMerge.SuspendLayout()
        Me.frBulkExport.SuspendLayout()
        Me.tab16.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.sprAnnexureII, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprAnnexureII_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprAnnexureI, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprAnnexureI_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.sprSection10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprSection10_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        CType(Me.sprDeduction, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprDeduction_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        'Label1
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(512, 64)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 18)
        Me.Label1.TabIndex = 102
        Me.Label1.Text = "Part - A"
        'Panel1
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.chkPreviewPartBOnly)
        Me.Panel1.Controls.Add(Me.cboCertificateList)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.Label107)
        Me.Panel1.Controls.Add(Me.btnFillPartBAll)
        Me.Panel1.Controls.Add(Me.btnFillPartBSelected)
        Me.Panel1.Controls.Add(Me.lblAssesseeNo)
        Me.Panel1.Controls.Add(Me.btnDeleteAll)
        Me.Panel1.Controls.Add(Me.btnDeleteSelected)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Controls.Add(Me.btnPreview)
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Controls.Add(Me.btnExportCertificate)
        Me.Panel1.Controls.Add(Me.btnImportFile)
        Me.Panel1.Controls.Add(Me.Label106)
        Me.Panel1.Controls.Add(Me.lblID)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.cboReturnType)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.chkFillFromComputation)
        Me.Panel1.Controls.Add(Me.chkSelectedRecord)
        Me.Panel1.Controls.Add(Me.txtCertificateNo)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.mskLastUpdated)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1408, 147)
        Me.Panel1.TabIndex = 115
        'chkPreviewPartBOnly
        Me.chkPreviewPartBOnly.AutoSize = True
        Me.chkPreviewPartBOnly.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkPreviewPartBOnly.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPreviewPartBOnly.ForeColor = System.Drawing.Color.Black
        Me.chkPreviewPartBOnly.Location = New System.Drawing.Point(296, 81)
        Me.chkPreviewPartBOnly.Margin = New System.Windows.Forms.Padding(4)
        Me.chkPreviewPartBOnly.Name = "chkPreviewPartBOnly"
        Me.chkPreviewPartBOnly.Size = New System.Drawing.Size(179, 24)
        Me.chkPreviewPartBOnly.TabIndex = 428
        Me.chkPreviewPartBOnly.Text = "Preview Part-B Only"
        Me.chkPreviewPartBOnly.UseVisualStyleBackColor = True
        'cboCertificateList
        Me.cboCertificateList.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCertificateList.FormattingEnabled = True
        Me.cboCertificateList.Items.AddRange(New Object() {""})
        Me.cboCertificateList.Location = New System.Drawing.Point(144, 44)
        Me.cboCertificateList.Margin = New System.Windows.Forms.Padding(4)
        Me.cboCertificateList.Name = "cboCertificateList"
        Me.cboCertificateList.Size = New System.Drawing.Size(299, 27)
        Me.cboCertificateList.TabIndex = 427
        'GroupBox1
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.txtTop)
        Me.GroupBox1.Controls.Add(Me.txtLeft)
        Me.GroupBox1.Controls.Add(Me.Label108)
        Me.GroupBox1.Controls.Add(Me.Label109)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(485, 84)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(163, 52)
        Me.GroupBox1.TabIndex = 426
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Margin (in mm)"
        'txtTop
        Me.txtTop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTop.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTop.Location = New System.Drawing.Point(123, 20)
        Me.txtTop.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTop.Name = "txtTop"
        Me.txtTop.Size = New System.Drawing.Size(31, 24)
        Me.txtTop.TabIndex = 23
        'txtLeft
        Me.txtLeft.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLeft.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLeft.Location = New System.Drawing.Point(48, 20)
        Me.txtLeft.Margin = New System.Windows.Forms.Padding(4)
        Me.txtLeft.Name = "txtLeft"
        Me.txtLeft.Size = New System.Drawing.Size(35, 24)
        Me.txtLeft.TabIndex = 22
        'Label108
        Me.Label108.AutoSize = True
        Me.Label108.Location = New System.Drawing.Point(84, 20)
        Me.Label108.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(34, 18)
        Me.Label108.TabIndex = 11
        Me.Label108.Text = "Top"
        'Label109
        Me.Label109.AutoSize = True
        Me.Label109.Location = New System.Drawing.Point(11, 20)
        Me.Label109.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(32, 18)
        Me.Label109.TabIndex = 10
        Me.Label109.Text = "Left"
        'Label107
        Me.Label107.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label107.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label107.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label107.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label107.ForeColor = System.Drawing.Color.Red
        Me.Label107.Location = New System.Drawing.Point(0, 0)
        Me.Label107.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(1408, 39)
        Me.Label107.TabIndex = 425
        Me.Label107.Text = resources.GetString("Label107.Text")
        'btnFillPartBAll
        Me.btnFillPartBAll.BackColor = System.Drawing.Color.Transparent
        Me.btnFillPartBAll.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFillPartBAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFillPartBAll.Image = CType(resources.GetObject("btnFillPartBAll.Image"), System.Drawing.Image)
        Me.btnFillPartBAll.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnFillPartBAll.Location = New System.Drawing.Point(1041, 80)
        Me.btnFillPartBAll.Margin = New System.Windows.Forms.Padding(4)
        Me.btnFillPartBAll.Name = "btnFillPartBAll"
        Me.btnFillPartBAll.Size = New System.Drawing.Size(129, 31)
        Me.btnFillPartBAll.TabIndex = 424
        Me.btnFillPartBAll.Text = "Fill Part-B All"
        Me.btnFillPartBAll.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnFillPartBAll.UseVisualStyleBackColor = False
        'btnFillPartBSelected
        Me.btnFillPartBSelected.BackColor = System.Drawing.Color.Transparent
        Me.btnFillPartBSelected.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFillPartBSelected.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFillPartBSelected.Image = CType(resources.GetObject("btnFillPartBSelected.Image"), System.Drawing.Image)
        Me.btnFillPartBSelected.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnFillPartBSelected.Location = New System.Drawing.Point(868, 80)
        Me.btnFillPartBSelected.Margin = New System.Windows.Forms.Padding(4)
        Me.btnFillPartBSelected.Name = "btnFillPartBSelected"
        Me.btnFillPartBSelected.Size = New System.Drawing.Size(169, 31)
        Me.btnFillPartBSelected.TabIndex = 423
        Me.btnFillPartBSelected.Text = "Fill Part-B Selected"
        Me.btnFillPartBSelected.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnFillPartBSelected.UseVisualStyleBackColor = False
        'lblAssesseeNo
        Me.lblAssesseeNo.AutoSize = True
        Me.lblAssesseeNo.Location = New System.Drawing.Point(452, 42)
        Me.lblAssesseeNo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAssesseeNo.Name = "lblAssesseeNo"
        Me.lblAssesseeNo.Size = New System.Drawing.Size(35, 17)
        Me.lblAssesseeNo.TabIndex = 422
        Me.lblAssesseeNo.Text = "ANo"
        Me.lblAssesseeNo.Visible = False
        'btnDeleteAll
        Me.btnDeleteAll.BackColor = System.Drawing.Color.Transparent
        Me.btnDeleteAll.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDeleteAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDeleteAll.Image = CType(resources.GetObject("btnDeleteAll.Image"), System.Drawing.Image)
        Me.btnDeleteAll.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDeleteAll.Location = New System.Drawing.Point(1041, 46)
        Me.btnDeleteAll.Margin = New System.Windows.Forms.Padding(4)
        Me.btnDeleteAll.Name = "btnDeleteAll"
        Me.btnDeleteAll.Size = New System.Drawing.Size(129, 31)
        Me.btnDeleteAll.TabIndex = 421
        Me.btnDeleteAll.Text = "Delete &All    "
        Me.btnDeleteAll.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDeleteAll.UseVisualStyleBackColor = False
        'btnDeleteSelected
        Me.btnDeleteSelected.BackColor = System.Drawing.Color.Transparent
        Me.btnDeleteSelected.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDeleteSelected.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDeleteSelected.Image = CType(resources.GetObject("btnDeleteSelected.Image"), System.Drawing.Image)
        Me.btnDeleteSelected.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDeleteSelected.Location = New System.Drawing.Point(868, 46)
        Me.btnDeleteSelected.Margin = New System.Windows.Forms.Padding(4)
        Me.btnDeleteSelected.Name = "btnDeleteSelected"
        Me.btnDeleteSelected.Size = New System.Drawing.Size(169, 31)
        Me.btnDeleteSelected.TabIndex = 420
        Me.btnDeleteSelected.Text = "&Delete Selected    "
        Me.btnDeleteSelected.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDeleteSelected.UseVisualStyleBackColor = False
        'btnSave
        Me.btnSave.BackColor = System.Drawing.Color.Transparent
        Me.btnSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Image = CType(resources.GetObject("btnSave.Image"), System.Drawing.Image)
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(660, 46)
        Me.btnSave.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(101, 31)
        Me.btnSave.TabIndex = 419
        Me.btnSave.Text = "&Save    "
        Me.btnSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSave.UseVisualStyleBackColor = False
        'btnPreview
        Me.btnPreview.BackColor = System.Drawing.Color.Transparent
        Me.btnPreview.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPreview.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPreview.Image = CType(resources.GetObject("btnPreview.Image"), System.Drawing.Image)
        Me.btnPreview.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPreview.Location = New System.Drawing.Point(765, 46)
        Me.btnPreview.Margin = New System.Windows.Forms.Padding(4)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(99, 31)
        Me.btnPreview.TabIndex = 417
        Me.btnPreview.Text = "Pre&view"
        Me.btnPreview.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPreview.UseVisualStyleBackColor = False
        'btnClose
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Image = CType(resources.GetObject("btnClose.Image"), System.Drawing.Image)
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClose.Location = New System.Drawing.Point(1175, 46)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(199, 31)
        Me.btnClose.TabIndex = 408
        Me.btnClose.Text = "&Close                  "
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnClose.UseVisualStyleBackColor = False
        'btnExportCertificate
        Me.btnExportCertificate.BackColor = System.Drawing.Color.Transparent
        Me.btnExportCertificate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnExportCertificate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExportCertificate.Image = CType(resources.GetObject("btnExportCertificate.Image"), System.Drawing.Image)
        Me.btnExportCertificate.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExportCertificate.Location = New System.Drawing.Point(1175, 80)
        Me.btnExportCertificate.Margin = New System.Windows.Forms.Padding(4)
        Me.btnExportCertificate.Name = "btnExportCertificate"
        Me.btnExportCertificate.Size = New System.Drawing.Size(199, 31)
        Me.btnExportCertificate.TabIndex = 407
        Me.btnExportCertificate.Text = "Export && Sign Certificate"
        Me.btnExportCertificate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnExportCertificate.UseVisualStyleBackColor = False
        'btnImportFile
        Me.btnImportFile.BackColor = System.Drawing.Color.Transparent
        Me.btnImportFile.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnImportFile.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnImportFile.Image = CType(resources.GetObject("btnImportFile.Image"), System.Drawing.Image)
        Me.btnImportFile.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnImportFile.Location = New System.Drawing.Point(660, 80)
        Me.btnImportFile.Margin = New System.Windows.Forms.Padding(4)
        Me.btnImportFile.Name = "btnImportFile"
        Me.btnImportFile.Size = New System.Drawing.Size(204, 31)
        Me.btnImportFile.TabIndex = 406
        Me.btnImportFile.Text = "Import TRACES 16 File  "
        Me.btnImportFile.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnImportFile.UseVisualStyleBackColor = False
        'Label106
        Me.Label106.AutoSize = True
        Me.Label106.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label106.Location = New System.Drawing.Point(480, 42)
        Me.Label106.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(126, 24)
        Me.Label106.TabIndex = 405
        Me.Label106.Text = "Form No. 16"
        'lblID
        Me.lblID.AutoSize = True
        Me.lblID.Location = New System.Drawing.Point(452, 59)
        Me.lblID.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblID.Name = "lblID"
        Me.lblID.Size = New System.Drawing.Size(21, 17)
        Me.lblID.TabIndex = 401
        Me.lblID.Text = "ID"
        Me.lblID.Visible = False
        'Label4
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(4, 48)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(122, 20)
        Me.Label4.TabIndex = 399
        Me.Label4.Text = "Saved Form 16"
        'cboReturnType
        Me.cboReturnType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReturnType.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboReturnType.FormattingEnabled = True
        Me.cboReturnType.Items.AddRange(New Object() {"Original", "Revised"})
        Me.cboReturnType.Location = New System.Drawing.Point(928, 112)
        Me.cboReturnType.Margin = New System.Windows.Forms.Padding(4)
        Me.cboReturnType.Name = "cboReturnType"
        Me.cboReturnType.Size = New System.Drawing.Size(109, 26)
        Me.cboReturnType.TabIndex = 2
        Me.cboReturnType.Visible = False
        'Label2
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(656, 116)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(264, 20)
        Me.Label2.TabIndex = 397
        Me.Label2.Text = "Fill Part-B  From (24Q - Quarter4)"
        Me.Label2.Visible = False
        'chkFillFromComputation
        Me.chkFillFromComputation.AutoSize = True
        Me.chkFillFromComputation.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkFillFromComputation.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFillFromComputation.ForeColor = System.Drawing.Color.Black
        Me.chkFillFromComputation.Location = New System.Drawing.Point(1049, 114)
        Me.chkFillFromComputation.Margin = New System.Windows.Forms.Padding(4)
        Me.chkFillFromComputation.Name = "chkFillFromComputation"
        Me.chkFillFromComputation.Size = New System.Drawing.Size(241, 24)
        Me.chkFillFromComputation.TabIndex = 396
        Me.chkFillFromComputation.Text = "Fill Part-B from Computation"
        Me.chkFillFromComputation.UseVisualStyleBackColor = True
        'chkSelectedRecord
        Me.chkSelectedRecord.AutoSize = True
        Me.chkSelectedRecord.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkSelectedRecord.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSelectedRecord.ForeColor = System.Drawing.Color.Black
        Me.chkSelectedRecord.Location = New System.Drawing.Point(5, 80)
        Me.chkSelectedRecord.Margin = New System.Windows.Forms.Padding(4)
        Me.chkSelectedRecord.Name = "chkSelectedRecord"
        Me.chkSelectedRecord.Size = New System.Drawing.Size(265, 24)
        Me.chkSelectedRecord.TabIndex = 393
        Me.chkSelectedRecord.Text = "Preview / Print Selected Record"
        Me.chkSelectedRecord.UseVisualStyleBackColor = True
        'txtCertificateNo
        Me.txtCertificateNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCertificateNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCertificateNo.Location = New System.Drawing.Point(124, 110)
        Me.txtCertificateNo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCertificateNo.Name = "txtCertificateNo"
        Me.txtCertificateNo.Size = New System.Drawing.Size(91, 24)
        Me.txtCertificateNo.TabIndex = 0
        'Label5
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(223, 110)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(136, 20)
        Me.Label5.TabIndex = 394
        Me.Label5.Text = "Last Updated On"
        'Label6
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(8, 110)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(116, 20)
        Me.Label6.TabIndex = 395
        Me.Label6.Text = "Certificate No."
        'mskLastUpdated
        Me.mskLastUpdated.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskLastUpdated.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskLastUpdated.Location = New System.Drawing.Point(375, 110)
        Me.mskLastUpdated.Margin = New System.Windows.Forms.Padding(4)
        Me.mskLastUpdated.Mask = "##/##/####"
        Me.mskLastUpdated.Name = "mskLastUpdated"
        Me.mskLastUpdated.Size = New System.Drawing.Size(107, 24)
        Me.mskLastUpdated.TabIndex = 1
        'grpExportAndMerge
        Me.grpExportAndMerge.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.grpExportAndMerge.Controls.Add(Me.txtStatus)
        Me.grpExportAndMerge.Controls.Add(Me.frBulkExport)
        Me.grpExportAndMerge.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.grpExportAndMerge.Location = New System.Drawing.Point(592, 8)
        Me.grpExportAndMerge.Margin = New System.Windows.Forms.Padding(4)
        Me.grpExportAndMerge.Name = "grpExportAndMerge"
        Me.grpExportAndMerge.Padding = New System.Windows.Forms.Padding(4)
        Me.grpExportAndMerge.Size = New System.Drawing.Size(245, 255)
        Me.grpExportAndMerge.TabIndex = 118
        Me.grpExportAndMerge.TabStop = False
        Me.grpExportAndMerge.Visible = False
        'txtStatus
        Me.txtStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStatus.Location = New System.Drawing.Point(13, 242)
        Me.txtStatus.Margin = New System.Windows.Forms.Padding(4)
        Me.txtStatus.Multiline = True
        Me.txtStatus.Name = "txtStatus"
        Me.txtStatus.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtStatus.Size = New System.Drawing.Size(914, 407)
        Me.txtStatus.TabIndex = 122
        'frBulkExport
        Me.frBulkExport.Controls.Add(Me.chkInclude12BA)
        Me.frBulkExport.Controls.Add(Me.btnBrowse12BA)
        Me.frBulkExport.Controls.Add(Me.txt12BAPath)
        Me.frBulkExport.Controls.Add(Me.lbl12BA2)
        Me.frBulkExport.Controls.Add(Me.lbl12BA)
        Me.frBulkExport.Controls.Add(Me.chkDigitallySignCertificate)
        Me.frBulkExport.Controls.Add(Me.chkStartCertificate)
        Me.frBulkExport.Controls.Add(Me.chkExportPartBOnly)
        Me.frBulkExport.Controls.Add(Me.txtPath)
        Me.frBulkExport.Controls.Add(Me.cmdExit)
        Me.frBulkExport.Controls.Add(Me.Label3)
        Me.frBulkExport.Controls.Add(Me.cmdMergeUtility)
        Me.frBulkExport.Controls.Add(Me.cmdBrowse)
        Me.frBulkExport.Controls.Add(Me.cmdBulkExport)
        Me.frBulkExport.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frBulkExport.ForeColor = System.Drawing.Color.Maroon
        Me.frBulkExport.Location = New System.Drawing.Point(8, 23)
        Me.frBulkExport.Margin = New System.Windows.Forms.Padding(4)
        Me.frBulkExport.Name = "frBulkExport"
        Me.frBulkExport.Padding = New System.Windows.Forms.Padding(4)
        Me.frBulkExport.Size = New System.Drawing.Size(920, 212)
        Me.frBulkExport.TabIndex = 121
        Me.frBulkExport.TabStop = False
        Me.frBulkExport.Text = "Export -> Merge -> Digitally Sign TDS Certificate to PDF File"
        'chkInclude12BA
        Me.chkInclude12BA.AutoSize = True
        Me.chkInclude12BA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkInclude12BA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkInclude12BA.ForeColor = System.Drawing.Color.Black
        Me.chkInclude12BA.Location = New System.Drawing.Point(488, 49)
        Me.chkInclude12BA.Margin = New System.Windows.Forms.Padding(4)
        Me.chkInclude12BA.Name = "chkInclude12BA"
        Me.chkInclude12BA.Size = New System.Drawing.Size(247, 24)
        Me.chkInclude12BA.TabIndex = 395
        Me.chkInclude12BA.Text = "Include Form 12BA for Merge"
        Me.chkInclude12BA.UseVisualStyleBackColor = True
        'btnBrowse12BA
        Me.btnBrowse12BA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnBrowse12BA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrowse12BA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBrowse12BA.ForeColor = System.Drawing.Color.Black
        Me.btnBrowse12BA.Location = New System.Drawing.Point(827, 119)
        Me.btnBrowse12BA.Margin = New System.Windows.Forms.Padding(4)
        Me.btnBrowse12BA.Name = "btnBrowse12BA"
        Me.btnBrowse12BA.Size = New System.Drawing.Size(81, 32)
        Me.btnBrowse12BA.TabIndex = 394
        Me.btnBrowse12BA.Text = "&Browse"
        Me.btnBrowse12BA.UseVisualStyleBackColor = True
        Me.btnBrowse12BA.Visible = False
        'txt12BAPath
        Me.txt12BAPath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt12BAPath.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt12BAPath.Location = New System.Drawing.Point(420, 119)
        Me.txt12BAPath.Margin = New System.Windows.Forms.Padding(4)
        Me.txt12BAPath.Name = "txt12BAPath"
        Me.txt12BAPath.Size = New System.Drawing.Size(398, 24)
        Me.txt12BAPath.TabIndex = 393
        Me.txt12BAPath.Visible = False
        'lbl12BA2
        Me.lbl12BA2.AutoSize = True
        Me.lbl12BA2.BackColor = System.Drawing.Color.Transparent
        Me.lbl12BA2.Location = New System.Drawing.Point(7, 140)
        Me.lbl12BA2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl12BA2.Name = "lbl12BA2"
        Me.lbl12BA2.Size = New System.Drawing.Size(305, 18)
        Me.lbl12BA2.TabIndex = 392
        Me.lbl12BA2.Text = "(Generated PDF File From TaxPro S/w)"
        Me.lbl12BA2.Visible = False
        'lbl12BA
        Me.lbl12BA.BackColor = System.Drawing.Color.Transparent
        Me.lbl12BA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl12BA.ForeColor = System.Drawing.Color.Black
        Me.lbl12BA.Location = New System.Drawing.Point(8, 116)
        Me.lbl12BA.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl12BA.Name = "lbl12BA"
        Me.lbl12BA.Size = New System.Drawing.Size(384, 25)
        Me.lbl12BA.TabIndex = 391
        Me.lbl12BA.Text = "Form 12BA File Path for Merge (Optional)"
        Me.lbl12BA.Visible = False
        'chkDigitallySignCertificate
        Me.chkDigitallySignCertificate.AutoSize = True
        Me.chkDigitallySignCertificate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkDigitallySignCertificate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDigitallySignCertificate.ForeColor = System.Drawing.Color.Blue
        Me.chkDigitallySignCertificate.Location = New System.Drawing.Point(116, 49)
        Me.chkDigitallySignCertificate.Margin = New System.Windows.Forms.Padding(4)
        Me.chkDigitallySignCertificate.Name = "chkDigitallySignCertificate"
        Me.chkDigitallySignCertificate.Size = New System.Drawing.Size(294, 22)
        Me.chkDigitallySignCertificate.TabIndex = 390
        Me.chkDigitallySignCertificate.Text = "Digitally Sign Form 16 (USB Token)"
        Me.chkDigitallySignCertificate.UseVisualStyleBackColor = True
        'chkStartCertificate
        Me.chkStartCertificate.AutoSize = True
        Me.chkStartCertificate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkStartCertificate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkStartCertificate.ForeColor = System.Drawing.Color.Black
        Me.chkStartCertificate.Location = New System.Drawing.Point(488, 17)
        Me.chkStartCertificate.Margin = New System.Windows.Forms.Padding(4)
        Me.chkStartCertificate.Name = "chkStartCertificate"
        Me.chkStartCertificate.Size = New System.Drawing.Size(380, 24)
        Me.chkStartCertificate.TabIndex = 389
        Me.chkStartCertificate.Text = "Start Export from Selected Certificate onwards "
        Me.chkStartCertificate.UseVisualStyleBackColor = True
        'chkExportPartBOnly
        Me.chkExportPartBOnly.AutoSize = True
        Me.chkExportPartBOnly.Checked = True
        Me.chkExportPartBOnly.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkExportPartBOnly.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkExportPartBOnly.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkExportPartBOnly.ForeColor = System.Drawing.Color.Black
        Me.chkExportPartBOnly.Location = New System.Drawing.Point(116, 20)
        Me.chkExportPartBOnly.Margin = New System.Windows.Forms.Padding(4)
        Me.chkExportPartBOnly.Name = "chkExportPartBOnly"
        Me.chkExportPartBOnly.Size = New System.Drawing.Size(168, 24)
        Me.chkExportPartBOnly.TabIndex = 387
        Me.chkExportPartBOnly.Text = "Export Part-B Only"
        Me.chkExportPartBOnly.UseVisualStyleBackColor = True
        'txtPath
        Me.txtPath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPath.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPath.Location = New System.Drawing.Point(420, 85)
        Me.txtPath.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPath.Name = "txtPath"
        Me.txtPath.Size = New System.Drawing.Size(398, 24)
        Me.txtPath.TabIndex = 386
        'cmdExit
        Me.cmdExit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdExit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExit.ForeColor = System.Drawing.Color.Black
        Me.cmdExit.Location = New System.Drawing.Point(705, 170)
        Me.cmdExit.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(81, 33)
        Me.cmdExit.TabIndex = 125
        Me.cmdExit.Text = "Close"
        Me.cmdExit.UseVisualStyleBackColor = True
        'Label3
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(4, 87)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(382, 20)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "TRACES Part-A Path (without signature pdf)"
        'cmdMergeUtility
        Me.cmdMergeUtility.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdMergeUtility.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdMergeUtility.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMergeUtility.ForeColor = System.Drawing.Color.Black
        Me.cmdMergeUtility.Location = New System.Drawing.Point(795, 172)
        Me.cmdMergeUtility.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdMergeUtility.Name = "cmdMergeUtility"
        Me.cmdMergeUtility.Size = New System.Drawing.Size(113, 33)
        Me.cmdMergeUtility.TabIndex = 124
        Me.cmdMergeUtility.Text = "Merge TRACES Part-A && S/w Generated Part-B"
        Me.cmdMergeUtility.UseVisualStyleBackColor = True
        Me.cmdMergeUtility.Visible = False
        'cmdBrowse
        Me.cmdBrowse.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBrowse.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBrowse.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBrowse.ForeColor = System.Drawing.Color.Black
        Me.cmdBrowse.Location = New System.Drawing.Point(827, 84)
        Me.cmdBrowse.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdBrowse.Name = "cmdBrowse"
        Me.cmdBrowse.Size = New System.Drawing.Size(81, 32)
        Me.cmdBrowse.TabIndex = 122
        Me.cmdBrowse.Text = "&Browse"
        Me.cmdBrowse.UseVisualStyleBackColor = True
        'cmdBulkExport
        Me.cmdBulkExport.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBulkExport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBulkExport.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBulkExport.ForeColor = System.Drawing.Color.Black
        Me.cmdBulkExport.Location = New System.Drawing.Point(200, 170)
        Me.cmdBulkExport.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdBulkExport.Name = "cmdBulkExport"
        Me.cmdBulkExport.Size = New System.Drawing.Size(497, 33)
        Me.cmdBulkExport.TabIndex = 123
        Me.cmdBulkExport.Text = "Bulk Export -> Merge - > Digitally Sign Certificate"
        Me.cmdBulkExport.UseVisualStyleBackColor = True
        'tab16
        Me.tab16.Controls.Add(Me.TabPage1)
        Me.tab16.Controls.Add(Me.TabPage2)
        Me.tab16.Controls.Add(Me.TabPage3)
        Me.tab16.Controls.Add(Me.TabPage4)
        Me.tab16.Controls.Add(Me.TabPage5)
        Me.tab16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tab16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tab16.Location = New System.Drawing.Point(0, 0)
        Me.tab16.Margin = New System.Windows.Forms.Padding(4)
        Me.tab16.Name = "tab16"
        Me.tab16.Padding = New System.Drawing.Point(63, 3)
        Me.tab16.SelectedIndex = 0
        Me.tab16.Size = New System.Drawing.Size(1408, 755)
        Me.tab16.TabIndex = 116
        'TabPage1
        Me.TabPage1.BackColor = System.Drawing.Color.Transparent
        Me.TabPage1.Controls.Add(Me.txtTotalOfTotalTaxDeposited)
        Me.TabPage1.Controls.Add(Me.txtAmtPaid5)
        Me.TabPage1.Controls.Add(Me.grpExportAndMerge)
        Me.TabPage1.Controls.Add(Me.txtTotalOfTotalTaxDeducted)
        Me.TabPage1.Controls.Add(Me.Label32)
        Me.TabPage1.Controls.Add(Me.txtTotalTaxDeposited4)
        Me.TabPage1.Controls.Add(Me.txtAmtPaid4)
        Me.TabPage1.Controls.Add(Me.txtTotalTaxDeducted4)
        Me.TabPage1.Controls.Add(Me.txtReceiptNumber4)
        Me.TabPage1.Controls.Add(Me.txtTotalTaxDeposited3)
        Me.TabPage1.Controls.Add(Me.txtAmtPaid3)
        Me.TabPage1.Controls.Add(Me.txtTotalTaxDeducted3)
        Me.TabPage1.Controls.Add(Me.txtReceiptNumber3)
        Me.TabPage1.Controls.Add(Me.txtTotalTaxDeposited2)
        Me.TabPage1.Controls.Add(Me.txtAmtPaid2)
        Me.TabPage1.Controls.Add(Me.txtTotalTaxDeducted2)
        Me.TabPage1.Controls.Add(Me.txtReceiptNumber2)
        Me.TabPage1.Controls.Add(Me.Label31)
        Me.TabPage1.Controls.Add(Me.Label30)
        Me.TabPage1.Controls.Add(Me.Label24)
        Me.TabPage1.Controls.Add(Me.Label20)
        Me.TabPage1.Controls.Add(Me.Label19)
        Me.TabPage1.Controls.Add(Me.txtTotalTaxDeposited1)
        Me.TabPage1.Controls.Add(Me.txtAmtPaid1)
        Me.TabPage1.Controls.Add(Me.txtTotalTaxDeducted1)
        Me.TabPage1.Controls.Add(Me.txtReceiptNumber1)
        Me.TabPage1.Controls.Add(Me.Label28)
        Me.TabPage1.Controls.Add(Me.Label27)
        Me.TabPage1.Controls.Add(Me.Label26)
        Me.TabPage1.Controls.Add(Me.Label25)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.txtEmpRefNo)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.mskPeriodTo)
        Me.TabPage1.Controls.Add(Me.mskPeriodFrom)
        Me.TabPage1.Controls.Add(Me.txtAY)
        Me.TabPage1.Controls.Add(Me.Label17)
        Me.TabPage1.Controls.Add(Me.Label18)
        Me.TabPage1.Controls.Add(Me.txtEmployeePAN)
        Me.TabPage1.Controls.Add(Me.Label21)
        Me.TabPage1.Controls.Add(Me.Label22)
        Me.TabPage1.Controls.Add(Me.txtEmployeeAddress)
        Me.TabPage1.Controls.Add(Me.txtEmployeeName)
        Me.TabPage1.Controls.Add(Me.Label23)
        Me.TabPage1.Controls.Add(Me.txtCITCity)
        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
        Me.InitializeComponentPart5()
        InitializeOlderFormControls()
    End Sub
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmForm16TRACES))
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim NumberCellType1 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim DateTimeCellType1 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim NumberCellType2 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim DateTimeCellType2 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        TabPage1.Controls.Add(txtCITPin)
        TabPage1.Controls.Add(Label15)
        TabPage1.Controls.Add(Label16)
        TabPage1.Controls.Add(txtCITAddress)
        TabPage1.Controls.Add(Label14)
        TabPage1.Controls.Add(Label13)
        TabPage1.Controls.Add(txtTAN)
        TabPage1.Controls.Add(txtEmployerPAN)
        TabPage1.Controls.Add(Label9)
        TabPage1.Controls.Add(Label8)
        TabPage1.Controls.Add(txtEmployerAddress)
        TabPage1.Controls.Add(txtEmployerName)
        TabPage1.Controls.Add(Label7)
        TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TabPage1.Location = New System.Drawing.Point(4, 29)
        TabPage1.Margin = New System.Windows.Forms.Padding(4)
        TabPage1.Name = "TabPage1"
        TabPage1.Padding = New System.Windows.Forms.Padding(4)
        TabPage1.Size = New System.Drawing.Size(1400, 722)
        TabPage1.TabIndex = 0
        TabPage1.Text = "General Info"
        '
        'txtTotalOfTotalTaxDeposited
        '
        Me.txtTotalOfTotalTaxDeposited.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTotalOfTotalTaxDeposited.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalOfTotalTaxDeposited.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalOfTotalTaxDeposited.Location = New System.Drawing.Point(1025, 476)
        Me.txtTotalOfTotalTaxDeposited.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTotalOfTotalTaxDeposited.Name = "txtTotalOfTotalTaxDeposited"
        Me.txtTotalOfTotalTaxDeposited.ReadOnly = True
        Me.txtTotalOfTotalTaxDeposited.Size = New System.Drawing.Size(159, 24)
        Me.txtTotalOfTotalTaxDeposited.TabIndex = 473
        Me.txtTotalOfTotalTaxDeposited.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtAmtPaid5
        '
        Me.txtAmtPaid5.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtAmtPaid5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAmtPaid5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAmtPaid5.Location = New System.Drawing.Point(592, 476)
        Me.txtAmtPaid5.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAmtPaid5.Name = "txtAmtPaid5"
        Me.txtAmtPaid5.ReadOnly = True
        Me.txtAmtPaid5.Size = New System.Drawing.Size(159, 24)
        Me.txtAmtPaid5.TabIndex = 472
        Me.txtAmtPaid5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotalOfTotalTaxDeducted
        '
        Me.txtTotalOfTotalTaxDeducted.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTotalOfTotalTaxDeducted.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalOfTotalTaxDeducted.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalOfTotalTaxDeducted.Location = New System.Drawing.Point(813, 476)
        Me.txtTotalOfTotalTaxDeducted.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTotalOfTotalTaxDeducted.Name = "txtTotalOfTotalTaxDeducted"
        Me.txtTotalOfTotalTaxDeducted.ReadOnly = True
        Me.txtTotalOfTotalTaxDeducted.Size = New System.Drawing.Size(159, 24)
        Me.txtTotalOfTotalTaxDeducted.TabIndex = 471
        Me.txtTotalOfTotalTaxDeducted.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Black
        Me.Label32.Location = New System.Drawing.Point(507, 478)
        Me.Label32.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(60, 18)
        Me.Label32.TabIndex = 470
        Me.Label32.Text = "TOTAL"
        '
        'txtTotalTaxDeposited4
        '
        Me.txtTotalTaxDeposited4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalTaxDeposited4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalTaxDeposited4.Location = New System.Drawing.Point(1025, 444)
        Me.txtTotalTaxDeposited4.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTotalTaxDeposited4.Name = "txtTotalTaxDeposited4"
        Me.txtTotalTaxDeposited4.Size = New System.Drawing.Size(159, 24)
        Me.txtTotalTaxDeposited4.TabIndex = 29
        Me.txtTotalTaxDeposited4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtAmtPaid4
        '
        Me.txtAmtPaid4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAmtPaid4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAmtPaid4.Location = New System.Drawing.Point(592, 444)
        Me.txtAmtPaid4.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAmtPaid4.Name = "txtAmtPaid4"
        Me.txtAmtPaid4.Size = New System.Drawing.Size(159, 24)
        Me.txtAmtPaid4.TabIndex = 21
        Me.txtAmtPaid4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotalTaxDeducted4
        '
        Me.txtTotalTaxDeducted4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalTaxDeducted4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalTaxDeducted4.Location = New System.Drawing.Point(813, 444)
        Me.txtTotalTaxDeducted4.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTotalTaxDeducted4.Name = "txtTotalTaxDeducted4"
        Me.txtTotalTaxDeducted4.Size = New System.Drawing.Size(159, 24)
        Me.txtTotalTaxDeducted4.TabIndex = 25
        Me.txtTotalTaxDeducted4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtReceiptNumber4
        '
        Me.txtReceiptNumber4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtReceiptNumber4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReceiptNumber4.Location = New System.Drawing.Point(199, 444)
        Me.txtReceiptNumber4.Margin = New System.Windows.Forms.Padding(4)
        Me.txtReceiptNumber4.Name = "txtReceiptNumber4"
        Me.txtReceiptNumber4.Size = New System.Drawing.Size(183, 24)
        Me.txtReceiptNumber4.TabIndex = 17
        '
        'txtTotalTaxDeposited3
        '
        Me.txtTotalTaxDeposited3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalTaxDeposited3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalTaxDeposited3.Location = New System.Drawing.Point(1025, 417)
        Me.txtTotalTaxDeposited3.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTotalTaxDeposited3.Name = "txtTotalTaxDeposited3"
        Me.txtTotalTaxDeposited3.Size = New System.Drawing.Size(159, 24)
        Me.txtTotalTaxDeposited3.TabIndex = 28
        Me.txtTotalTaxDeposited3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtAmtPaid3
        '
        Me.txtAmtPaid3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAmtPaid3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAmtPaid3.Location = New System.Drawing.Point(592, 417)
        Me.txtAmtPaid3.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAmtPaid3.Name = "txtAmtPaid3"
        Me.txtAmtPaid3.Size = New System.Drawing.Size(159, 24)
        Me.txtAmtPaid3.TabIndex = 20
        Me.txtAmtPaid3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotalTaxDeducted3
        '
        Me.txtTotalTaxDeducted3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalTaxDeducted3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalTaxDeducted3.Location = New System.Drawing.Point(813, 417)
        Me.txtTotalTaxDeducted3.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTotalTaxDeducted3.Name = "txtTotalTaxDeducted3"
        Me.txtTotalTaxDeducted3.Size = New System.Drawing.Size(159, 24)
        Me.txtTotalTaxDeducted3.TabIndex = 24
        Me.txtTotalTaxDeducted3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtReceiptNumber3
        '
        Me.txtReceiptNumber3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtReceiptNumber3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReceiptNumber3.Location = New System.Drawing.Point(199, 417)
        Me.txtReceiptNumber3.Margin = New System.Windows.Forms.Padding(4)
        Me.txtReceiptNumber3.Name = "txtReceiptNumber3"
        Me.txtReceiptNumber3.Size = New System.Drawing.Size(183, 24)
        Me.txtReceiptNumber3.TabIndex = 16
        '
        'txtTotalTaxDeposited2
        '
        Me.txtTotalTaxDeposited2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalTaxDeposited2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalTaxDeposited2.Location = New System.Drawing.Point(1025, 390)
        Me.txtTotalTaxDeposited2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTotalTaxDeposited2.Name = "txtTotalTaxDeposited2"
        Me.txtTotalTaxDeposited2.Size = New System.Drawing.Size(159, 24)
        Me.txtTotalTaxDeposited2.TabIndex = 27
        Me.txtTotalTaxDeposited2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtAmtPaid2
        '
        Me.txtAmtPaid2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAmtPaid2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAmtPaid2.Location = New System.Drawing.Point(592, 390)
        Me.txtAmtPaid2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAmtPaid2.Name = "txtAmtPaid2"
        Me.txtAmtPaid2.Size = New System.Drawing.Size(159, 24)
        Me.txtAmtPaid2.TabIndex = 19
        Me.txtAmtPaid2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotalTaxDeducted2
        '
        Me.txtTotalTaxDeducted2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalTaxDeducted2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalTaxDeducted2.Location = New System.Drawing.Point(813, 390)
        Me.txtTotalTaxDeducted2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTotalTaxDeducted2.Name = "txtTotalTaxDeducted2"
        Me.txtTotalTaxDeducted2.Size = New System.Drawing.Size(159, 24)
        Me.txtTotalTaxDeducted2.TabIndex = 23
        Me.txtTotalTaxDeducted2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtReceiptNumber2
        '
        Me.txtReceiptNumber2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtReceiptNumber2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReceiptNumber2.Location = New System.Drawing.Point(199, 390)
        Me.txtReceiptNumber2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtReceiptNumber2.Name = "txtReceiptNumber2"
        Me.txtReceiptNumber2.Size = New System.Drawing.Size(183, 24)
        Me.txtReceiptNumber2.TabIndex = 15
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.Black
        Me.Label31.Location = New System.Drawing.Point(9, 420)
        Me.Label31.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(31, 20)
        Me.Label31.TabIndex = 456
        Me.Label31.Text = "Q3"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Black
        Me.Label30.Location = New System.Drawing.Point(9, 393)
        Me.Label30.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(31, 20)
        Me.Label30.TabIndex = 455
        Me.Label30.Text = "Q2"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Location = New System.Drawing.Point(9, 447)
        Me.Label24.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(31, 20)
        Me.Label24.TabIndex = 453
        Me.Label24.Text = "Q4"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(9, 366)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(31, 20)
        Me.Label20.TabIndex = 452
        Me.Label20.Text = "Q1"
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(996, 310)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(217, 44)
        Me.Label19.TabIndex = 451
        Me.Label19.Text = "Amount of Tax Deposited" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " /remitted"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtTotalTaxDeposited1
        '
        Me.txtTotalTaxDeposited1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalTaxDeposited1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalTaxDeposited1.Location = New System.Drawing.Point(1025, 363)
        Me.txtTotalTaxDeposited1.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTotalTaxDeposited1.Name = "txtTotalTaxDeposited1"
        Me.txtTotalTaxDeposited1.Size = New System.Drawing.Size(159, 24)
        Me.txtTotalTaxDeposited1.TabIndex = 26
        Me.txtTotalTaxDeposited1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtAmtPaid1
        '
        Me.txtAmtPaid1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAmtPaid1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAmtPaid1.Location = New System.Drawing.Point(592, 363)
        Me.txtAmtPaid1.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAmtPaid1.Name = "txtAmtPaid1"
        Me.txtAmtPaid1.Size = New System.Drawing.Size(159, 24)
        Me.txtAmtPaid1.TabIndex = 18
        Me.txtAmtPaid1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotalTaxDeducted1
        '
        Me.txtTotalTaxDeducted1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalTaxDeducted1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalTaxDeducted1.Location = New System.Drawing.Point(813, 363)
        Me.txtTotalTaxDeducted1.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTotalTaxDeducted1.Name = "txtTotalTaxDeducted1"
        Me.txtTotalTaxDeducted1.Size = New System.Drawing.Size(159, 24)
        Me.txtTotalTaxDeducted1.TabIndex = 22
        Me.txtTotalTaxDeducted1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtReceiptNumber1
        '
        Me.txtReceiptNumber1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtReceiptNumber1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReceiptNumber1.Location = New System.Drawing.Point(199, 363)
        Me.txtReceiptNumber1.Margin = New System.Windows.Forms.Padding(4)
        Me.txtReceiptNumber1.Name = "txtReceiptNumber1"
        Me.txtReceiptNumber1.Size = New System.Drawing.Size(183, 24)
        Me.txtReceiptNumber1.TabIndex = 14
        '
        'Label28
        '
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Black
        Me.Label28.Location = New System.Drawing.Point(820, 310)
        Me.Label28.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(153, 43)
        Me.Label28.TabIndex = 450
        Me.Label28.Text = "Amount of Tax Deducted"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label27
        '
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.Black
        Me.Label27.Location = New System.Drawing.Point(588, 310)
        Me.Label27.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(172, 41)
        Me.Label27.TabIndex = 449
        Me.Label27.Text = "Amount Paid / Credited"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label26
        '
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(89, 310)
        Me.Label26.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(443, 39)
        Me.Label26.TabIndex = 448
        Me.Label26.Text = "Receipt Numbers of Original Quarterly Statements " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "    of TDS under sub-section(3) of Sect" & _
    "ion 200"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(8, 310)
        Me.Label25.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(66, 20)
        Me.Label25.TabIndex = 447
        Me.Label25.Text = "Quarter"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Blue
        Me.Label12.Location = New System.Drawing.Point(195, 287)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(753, 18)
        Me.Label12.TabIndex = 442
        Me.Label12.Text = "Summary of Amount Paid/Credited and Tax Deducted at Source thereon in respect of t" & _
    "he Employee"
        '
        'txtEmpRefNo
        '
        Me.txtEmpRefNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmpRefNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmpRefNo.Location = New System.Drawing.Point(940, 156)
        Me.txtEmpRefNo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEmpRefNo.Name = "txtEmpRefNo"
        Me.txtEmpRefNo.Size = New System.Drawing.Size(245, 24)
        Me.txtEmpRefNo.TabIndex = 10
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(820, 132)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(373, 23)
        Me.Label10.TabIndex = 439
        Me.Label10.Text = "Employee Ref. No. provided by the Employer"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'mskPeriodTo
        '
        Me.mskPeriodTo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskPeriodTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskPeriodTo.Location = New System.Drawing.Point(1076, 208)
        Me.mskPeriodTo.Margin = New System.Windows.Forms.Padding(4)
        Me.mskPeriodTo.Mask = "##/##/####"
        Me.mskPeriodTo.Name = "mskPeriodTo"
        Me.mskPeriodTo.ReadOnly = True
        Me.mskPeriodTo.Size = New System.Drawing.Size(109, 24)
        Me.mskPeriodTo.TabIndex = 13
        '
        'mskPeriodFrom
        '
        Me.mskPeriodFrom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskPeriodFrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskPeriodFrom.Location = New System.Drawing.Point(940, 208)
        Me.mskPeriodFrom.Margin = New System.Windows.Forms.Padding(4)
        Me.mskPeriodFrom.Mask = "##/##/####"
        Me.mskPeriodFrom.Name = "mskPeriodFrom"
        Me.mskPeriodFrom.ReadOnly = True
        Me.mskPeriodFrom.Size = New System.Drawing.Size(109, 24)
        Me.mskPeriodFrom.TabIndex = 12
        '
        'txtAY
        '
        Me.txtAY.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAY.Location = New System.Drawing.Point(619, 208)
        Me.txtAY.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAY.Name = "txtAY"
        Me.txtAY.ReadOnly = True
        Me.txtAY.Size = New System.Drawing.Size(210, 23)
        Me.txtAY.TabIndex = 11
        Me.txtAY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(1103, 186)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(28, 20)
        Me.Label17.TabIndex = 438
        Me.Label17.Text = "To"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(676, 185)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(38, 20)
        Me.Label18.TabIndex = 437
        Me.Label18.Text = "A.Y."
        '
        'txtEmployeePAN
        '
        Me.txtEmployeePAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmployeePAN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmployeePAN.Location = New System.Drawing.Point(619, 156)
        Me.txtEmployeePAN.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEmployeePAN.Name = "txtEmployeePAN"
        Me.txtEmployeePAN.Size = New System.Drawing.Size(210, 24)
        Me.txtEmployeePAN.TabIndex = 9
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(977, 186)
        Me.Label21.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(48, 20)
        Me.Label21.TabIndex = 436
        Me.Label21.Text = "From"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(615, 132)
        Me.Label22.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(168, 20)
        Me.Label22.TabIndex = 435
        Me.Label22.Text = "PAN of the Employee"
        '
        'txtEmployeeAddress
        '
        Me.txtEmployeeAddress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmployeeAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmployeeAddress.Location = New System.Drawing.Point(620, 59)
        Me.txtEmployeeAddress.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEmployeeAddress.Multiline = True
        Me.txtEmployeeAddress.Name = "txtEmployeeAddress"
        Me.txtEmployeeAddress.Size = New System.Drawing.Size(565, 68)
        Me.txtEmployeeAddress.TabIndex = 8
        '
        'txtEmployeeName
        '
        Me.txtEmployeeName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmployeeName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmployeeName.Location = New System.Drawing.Point(620, 27)
        Me.txtEmployeeName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEmployeeName.Name = "txtEmployeeName"
        Me.txtEmployeeName.Size = New System.Drawing.Size(565, 24)
        Me.txtEmployeeName.TabIndex = 7
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(616, 4)
        Me.Label23.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(277, 20)
        Me.Label23.TabIndex = 434
        Me.Label23.Text = "Name and Address of the Employee"
        '
        'txtCITCity
        '
        Me.txtCITCity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCITCity.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCITCity.Location = New System.Drawing.Point(107, 258)
        Me.txtCITCity.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCITCity.Name = "txtCITCity"
        Me.txtCITCity.Size = New System.Drawing.Size(283, 24)
        Me.txtCITCity.TabIndex = 5
        '
        'txtCITPin
        '
        Me.txtCITPin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCITPin.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCITPin.Location = New System.Drawing.Point(443, 258)
        Me.txtCITPin.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCITPin.Name = "txtCITPin"
        Me.txtCITPin.Size = New System.Drawing.Size(137, 24)
        Me.txtCITPin.TabIndex = 6
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(399, 261)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(33, 20)
        Me.Label15.TabIndex = 433
        Me.Label15.Text = "Pin"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(9, 261)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(38, 20)
        Me.Label16.TabIndex = 432
        Me.Label16.Text = "City"
        '
        'txtCITAddress
        '
        Me.txtCITAddress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCITAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCITAddress.Location = New System.Drawing.Point(107, 185)
        Me.txtCITAddress.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCITAddress.Multiline = True
        Me.txtCITAddress.Name = "txtCITAddress"
        Me.txtCITAddress.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtCITAddress.Size = New System.Drawing.Size(471, 72)
        Me.txtCITAddress.TabIndex = 4
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(9, 220)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(71, 20)
        Me.Label14.TabIndex = 431
        Me.Label14.Text = "Address"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(8, 185)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(86, 20)
        Me.Label13.TabIndex = 430
        Me.Label13.Text = "CIT (TDS)"
        '
        'txtTAN
        '
        Me.txtTAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTAN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTAN.Location = New System.Drawing.Point(365, 156)
        Me.txtTAN.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTAN.Name = "txtTAN"
        Me.txtTAN.Size = New System.Drawing.Size(213, 24)
        Me.txtTAN.TabIndex = 3
        '
        'txtEmployerPAN
        '
        Me.txtEmployerPAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmployerPAN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmployerPAN.Location = New System.Drawing.Point(13, 156)
        Me.txtEmployerPAN.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEmployerPAN.Name = "txtEmployerPAN"
        Me.txtEmployerPAN.Size = New System.Drawing.Size(210, 24)
        Me.txtEmployerPAN.TabIndex = 2
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(361, 132)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(164, 20)
        Me.Label9.TabIndex = 429
        Me.Label9.Text = "TAN of the Employer"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(8, 132)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(165, 20)
        Me.Label8.TabIndex = 428
        Me.Label8.Text = "PAN of the Employer"
        '
        'txtEmployerAddress
        '
        Me.txtEmployerAddress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmployerAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmployerAddress.Location = New System.Drawing.Point(13, 59)
        Me.txtEmployerAddress.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEmployerAddress.Multiline = True
        Me.txtEmployerAddress.Name = "txtEmployerAddress"
        Me.txtEmployerAddress.Size = New System.Drawing.Size(565, 68)
        Me.txtEmployerAddress.TabIndex = 1
        '
        'txtEmployerName
        '
        Me.txtEmployerName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmployerName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmployerName.Location = New System.Drawing.Point(15, 27)
        Me.txtEmployerName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEmployerName.Name = "txtEmployerName"
        Me.txtEmployerName.Size = New System.Drawing.Size(565, 24)
        Me.txtEmployerName.TabIndex = 0
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(11, 4)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(274, 20)
        Me.Label7.TabIndex = 427
        Me.Label7.Text = "Name and Address of the Employer"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.Transparent
        Me.TabPage2.Controls.Add(Me.txtTotalDepositedII)
        Me.TabPage2.Controls.Add(Me.Label34)
        Me.TabPage2.Controls.Add(Me.Label33)
        Me.TabPage2.Controls.Add(Me.Label35)
        Me.TabPage2.Controls.Add(Me.sprAnnexureII)
        Me.TabPage2.Controls.Add(Me.txtTotalDepositedI)
        Me.TabPage2.Controls.Add(Me.Label36)
        Me.TabPage2.Controls.Add(Me.sprAnnexureI)
        Me.TabPage2.Controls.Add(Me.Label37)
        Me.TabPage2.Controls.Add(Me.Label38)
        Me.TabPage2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage2.Location = New System.Drawing.Point(4, 29)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage2.Size = New System.Drawing.Size(1400, 722)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Annexure I && II"
        '
        'txtTotalDepositedII
        '
        Me.txtTotalDepositedII.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTotalDepositedII.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalDepositedII.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalDepositedII.Location = New System.Drawing.Point(65, 543)
        Me.txtTotalDepositedII.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTotalDepositedII.Name = "txtTotalDepositedII"
        Me.txtTotalDepositedII.ReadOnly = True
        Me.txtTotalDepositedII.Size = New System.Drawing.Size(165, 24)
        Me.txtTotalDepositedII.TabIndex = 438
        Me.txtTotalDepositedII.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.Black
        Me.Label34.Location = New System.Drawing.Point(13, 543)
        Me.Label34.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(46, 18)
        Me.Label34.TabIndex = 437
        Me.Label34.Text = "Total"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.Black
        Me.Label33.Location = New System.Drawing.Point(148, 308)
        Me.Label33.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(702, 18)
        Me.Label33.TabIndex = 436
        Me.Label33.Text = "(The deductor to provide payment wise details of tax deducted and deposited with r" & _
    "espect to the deductee)"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.Black
        Me.Label35.Location = New System.Drawing.Point(8, 288)
        Me.Label35.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(933, 20)
        Me.Label35.TabIndex = 435
        Me.Label35.Text = "II. DETAILS OF TAX DEDUCTED AND DEPOSITED IN THE CENTRAL GOVERNMENT ACCOUNT THROUG" & _
    "H CHALLAN"
        '
        'sprAnnexureII
        '
        Me.sprAnnexureII.About = "3.0.2004.2005"
        Me.sprAnnexureII.AccessibleDescription = "sprAnnexureII, Sheet1, Row 0, Column 0, "
        Me.sprAnnexureII.BackColor = System.Drawing.Color.Transparent
        Me.sprAnnexureII.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprAnnexureII.Location = New System.Drawing.Point(17, 330)
        Me.sprAnnexureII.Margin = New System.Windows.Forms.Padding(4)
        Me.sprAnnexureII.Name = "sprAnnexureII"
        Me.sprAnnexureII.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprAnnexureII.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprAnnexureII_Sheet1})
        Me.sprAnnexureII.Size = New System.Drawing.Size(1024, 205)
        Me.sprAnnexureII.TabIndex = 434
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprAnnexureII.TextTipAppearance = TipAppearance1
        Me.sprAnnexureII.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprAnnexureII.VisualStyles = FarPoint.Win.VisualStyles.On
        '
        'sprAnnexureII_Sheet1
        '
        Me.sprAnnexureII_Sheet1.Reset()
        Me.sprAnnexureII_Sheet1.SheetName = "Sheet1"
        Me.sprAnnexureII_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        '
        'sprAnnexureII_Sheet1.ColumnCount
        '
        Me.sprAnnexureII_Sheet1.ColumnCount = 5
        '
        'sprAnnexureII_Sheet1.ColumnHeader
        '
        Me.sprAnnexureII_Sheet1.ColumnHeader.RowCount = 2
        '
        'sprAnnexureII_Sheet1.RowCount
        '
        Me.sprAnnexureII_Sheet1.RowCount = 5
        '
        'sprAnnexureII_Sheet1.ColumnHeader.Cells
        '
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
        Me.sprAnnexureII_Sheet1.ColumnHeader.Cells.Get(1, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAnnexureII_Sheet1.ColumnHeader.Cells.Get(1, 3).Value = "Challan Serial Number"
        Me.sprAnnexureII_Sheet1.ColumnHeader.Cells.Get(1, 4).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAnnexureII_Sheet1.ColumnHeader.Cells.Get(1, 4).Value = "Status of matching with OLTAS"
        '
        'sprAnnexureII_Sheet1.ColumnHeader.DefaultStyle
        '
        Me.sprAnnexureII_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprAnnexureII_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        '
        'sprAnnexureII_Sheet1.ColumnHeader.Rows
        '
        Me.sprAnnexureII_Sheet1.ColumnHeader.Rows.Get(1).Height = 38.0!
        NumberCellType1.DecimalPlaces = 2
        NumberCellType1.MaximumValue = 99999999999999.0R
        NumberCellType1.MinimumValue = 0R
        '
        'sprAnnexureII_Sheet1.Columns
        '
        Me.sprAnnexureII_Sheet1.Columns.Get(0).CellType = NumberCellType1
        Me.sprAnnexureII_Sheet1.Columns.Get(0).Label = "Tax Deposited in respect  of the deductee (Rs)"
        Me.sprAnnexureII_Sheet1.Columns.Get(0).Width = 123.0!
        TextCellType1.MaxLength = 300
        TextCellType1.Multiline = True
        TextCellType1.WordWrap = True
        '
        'sprAnnexureII_Sheet1.Columns
        '
        Me.sprAnnexureII_Sheet1.Columns.Get(1).CellType = TextCellType1
        Me.sprAnnexureII_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprAnnexureII_Sheet1.Columns.Get(1).Label = "BSR Code of the Bank Branch"
        Me.sprAnnexureII_Sheet1.Columns.Get(1).Width = 154.0!
        DateTimeCellType1.Calendar = CType(resources.GetObject("DateTimeCellType1.Calendar"), System.Globalization.Calendar)
        DateTimeCellType1.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType1.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType1.DateDefault = New Date(2014, 8, 27, 15, 36, 32, 0)
        DateTimeCellType1.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType1.TimeDefault = New Date(2014, 8, 27, 15, 36, 32, 0)
        DateTimeCellType1.UserDefinedFormat = "dd/MM/yyyy"
        '
        'sprAnnexureII_Sheet1.Columns
        '
        Me.sprAnnexureII_Sheet1.Columns.Get(2).CellType = DateTimeCellType1
        Me.sprAnnexureII_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprAnnexureII_Sheet1.Columns.Get(2).Label = "Date on which tax deposited (dd/mm/yyyy)"
        Me.sprAnnexureII_Sheet1.Columns.Get(2).Width = 146.0!
        TextCellType2.MaxLength = 300
        TextCellType2.Multiline = True
        TextCellType2.WordWrap = True
        '
        'sprAnnexureII_Sheet1.Columns
        '
        Me.sprAnnexureII_Sheet1.Columns.Get(3).CellType = TextCellType2
        Me.sprAnnexureII_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprAnnexureII_Sheet1.Columns.Get(3).Label = "Challan Serial Number"
        Me.sprAnnexureII_Sheet1.Columns.Get(3).Width = 118.0!
        TextCellType3.MaxLength = 300
        TextCellType3.Multiline = True
        TextCellType3.WordWrap = True
        '
        'sprAnnexureII_Sheet1.Columns
        '
        Me.sprAnnexureII_Sheet1.Columns.Get(4).CellType = TextCellType3
        Me.sprAnnexureII_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprAnnexureII_Sheet1.Columns.Get(4).Label = "Status of matching with OLTAS"
        Me.sprAnnexureII_Sheet1.Columns.Get(4).Width = 170.0!
        '
        'sprAnnexureII_Sheet1
        '
        Me.sprAnnexureII_Sheet1.DataAutoCellTypes = False
        Me.sprAnnexureII_Sheet1.DataAutoHeadings = False
        Me.sprAnnexureII_Sheet1.DataAutoSizeColumns = False
        Me.sprAnnexureII_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        '
        'sprAnnexureII_Sheet1.RowHeader.Columns
        '
        Me.sprAnnexureII_Sheet1.RowHeader.Columns.Default.Resizable = True
        '
        'sprAnnexureII_Sheet1.RowHeader.DefaultStyle
        '
        Me.sprAnnexureII_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprAnnexureII_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        '
        'sprAnnexureII_Sheet1.SheetCornerStyle
        '
        Me.sprAnnexureII_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprAnnexureII_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprAnnexureII_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'txtTotalDepositedI
        '
        Me.txtTotalDepositedI.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTotalDepositedI.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalDepositedI.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalDepositedI.Location = New System.Drawing.Point(67, 258)
        Me.txtTotalDepositedI.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTotalDepositedI.Name = "txtTotalDepositedI"
        Me.txtTotalDepositedI.ReadOnly = True
        Me.txtTotalDepositedI.Size = New System.Drawing.Size(163, 24)
        Me.txtTotalDepositedI.TabIndex = 433
        Me.txtTotalDepositedI.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.Black
        Me.Label36.Location = New System.Drawing.Point(13, 260)
        Me.Label36.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(46, 18)
        Me.Label36.TabIndex = 432
        Me.Label36.Text = "Total"
        '
        'sprAnnexureI
        '
        Me.sprAnnexureI.About = "3.0.2004.2005"
        Me.sprAnnexureI.AccessibleDescription = "sprAnnexureI, Sheet1, Row 0, Column 0, "
        Me.sprAnnexureI.BackColor = System.Drawing.Color.Transparent
        Me.sprAnnexureI.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAnnexureI.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprAnnexureI.Location = New System.Drawing.Point(17, 46)
        Me.sprAnnexureI.Margin = New System.Windows.Forms.Padding(4)
        Me.sprAnnexureI.Name = "sprAnnexureI"
        Me.sprAnnexureI.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprAnnexureI.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprAnnexureI_Sheet1})
        Me.sprAnnexureI.Size = New System.Drawing.Size(1024, 205)
        Me.sprAnnexureI.TabIndex = 431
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
        Me.sprAnnexureI_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        '
        'sprAnnexureI_Sheet1.ColumnCount
        '
        Me.sprAnnexureI_Sheet1.ColumnCount = 5
        '
        'sprAnnexureI_Sheet1.ColumnHeader
        '
        Me.sprAnnexureI_Sheet1.ColumnHeader.RowCount = 2
        '
        'sprAnnexureI_Sheet1.RowCount
        '
        Me.sprAnnexureI_Sheet1.RowCount = 5
        '
        'sprAnnexureI_Sheet1.ColumnHeader.Cells
        '
        Me.sprAnnexureI_Sheet1.ColumnHeader.Cells.Get(0, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAnnexureI_Sheet1.ColumnHeader.Cells.Get(0, 0).RowSpan = 2
        Me.sprAnnexureI_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Tax Deposited in respect  of the employee (Rs)"
        Me.sprAnnexureI_Sheet1.ColumnHeader.Cells.Get(0, 1).ColumnSpan = 4
        Me.sprAnnexureI_Sheet1.ColumnHeader.Cells.Get(0, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAnnexureI_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Book Identification Number (BIN)"
        Me.sprAnnexureI_Sheet1.ColumnHeader.Cells.Get(1, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAnnexureI_Sheet1.ColumnHeader.Cells.Get(1, 0).Value = "Tax Deposited in respect  of the employee (Rs)"
        Me.sprAnnexureI_Sheet1.ColumnHeader.Cells.Get(1, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAnnexureI_Sheet1.ColumnHeader.Cells.Get(1, 1).Value = "Receipt numbers of Form No. 24G"
        Me.sprAnnexureI_Sheet1.ColumnHeader.Cells.Get(1, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAnnexureI_Sheet1.ColumnHeader.Cells.Get(1, 2).Value = "DDO Sequence Number in Form No. 24G"
        Me.sprAnnexureI_Sheet1.ColumnHeader.Cells.Get(1, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAnnexureI_Sheet1.ColumnHeader.Cells.Get(1, 3).Value = "Date of transfer voucher (dd/mm/yyyy)"
        Me.sprAnnexureI_Sheet1.ColumnHeader.Cells.Get(1, 4).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAnnexureI_Sheet1.ColumnHeader.Cells.Get(1, 4).Value = "Status of matching with Form No.24G"
        '
        'sprAnnexureI_Sheet1.ColumnHeader.DefaultStyle
        '
        Me.sprAnnexureI_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprAnnexureI_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        '
        'sprAnnexureI_Sheet1.ColumnHeader.Rows
        '
        Me.sprAnnexureI_Sheet1.ColumnHeader.Rows.Get(1).Height = 38.0!
        NumberCellType2.DecimalPlaces = 2
        NumberCellType2.MaximumValue = 99999999999999.0R
        NumberCellType2.MinimumValue = 0R
        '
        'sprAnnexureI_Sheet1.Columns
        '
        Me.sprAnnexureI_Sheet1.Columns.Get(0).CellType = NumberCellType2
        Me.sprAnnexureI_Sheet1.Columns.Get(0).Label = "Tax Deposited in respect  of the employee (Rs)"
        Me.sprAnnexureI_Sheet1.Columns.Get(0).Width = 123.0!
        TextCellType4.MaxLength = 300
        TextCellType4.Multiline = True
        TextCellType4.WordWrap = True
        '
        'sprAnnexureI_Sheet1.Columns
        '
        Me.sprAnnexureI_Sheet1.Columns.Get(1).CellType = TextCellType4
        Me.sprAnnexureI_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprAnnexureI_Sheet1.Columns.Get(1).Label = "Receipt numbers of Form No. 24G"
        Me.sprAnnexureI_Sheet1.Columns.Get(1).Width = 166.0!
        TextCellType5.MaxLength = 300
        TextCellType5.Multiline = True
        TextCellType5.WordWrap = True
        '
        'sprAnnexureI_Sheet1.Columns
        '
        Me.sprAnnexureI_Sheet1.Columns.Get(2).CellType = TextCellType5
        Me.sprAnnexureI_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprAnnexureI_Sheet1.Columns.Get(2).Label = "DDO Sequence Number in Form No. 24G"
        Me.sprAnnexureI_Sheet1.Columns.Get(2).Width = 134.0!
        DateTimeCellType2.Calendar = CType(resources.GetObject("DateTimeCellType2.Calendar"), System.Globalization.Calendar)
        DateTimeCellType2.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType2.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType2.DateDefault = New Date(2014, 12, 12, 18, 4, 7, 0)
        DateTimeCellType2.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType2.EditorValue = FarPoint.Win.Spread.CellType.DateTimeEditorValue.DateTime
        DateTimeCellType2.TimeDefault = New Date(2014, 12, 12, 18, 4, 7, 0)
        DateTimeCellType2.UserDefinedFormat = "dd/MM/yyyy"
        '
        'sprAnnexureI_Sheet1.Columns
        '
        Me.sprAnnexureI_Sheet1.Columns.Get(3).CellType = DateTimeCellType2
        Me.sprAnnexureI_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprAnnexureI_Sheet1.Columns.Get(3).Label = "Date of transfer voucher (dd/mm/yyyy)"
        Me.sprAnnexureI_Sheet1.Columns.Get(3).Width = 132.0!
        TextCellType6.MaxLength = 300
        TextCellType6.Multiline = True
        TextCellType6.WordWrap = True
        '
        'sprAnnexureI_Sheet1.Columns
        '
        Me.sprAnnexureI_Sheet1.Columns.Get(4).CellType = TextCellType6
        Me.sprAnnexureI_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprAnnexureI_Sheet1.Columns.Get(4).Label = "Status of matching with Form No.24G"
        Me.sprAnnexureI_Sheet1.Columns.Get(4).Width = 158.0!
        '
        'sprAnnexureI_Sheet1
        '
        Me.sprAnnexureI_Sheet1.DataAutoCellTypes = False
        Me.sprAnnexureI_Sheet1.DataAutoHeadings = False
        Me.sprAnnexureI_Sheet1.DataAutoSizeColumns = False
        Me.sprAnnexureI_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        '
        'sprAnnexureI_Sheet1.RowHeader.Columns
        '
        Me.sprAnnexureI_Sheet1.RowHeader.Columns.Default.Resizable = True
        '
        'sprAnnexureI_Sheet1.RowHeader.DefaultStyle
        '
        Me.sprAnnexureI_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprAnnexureI_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        '
        'sprAnnexureI_Sheet1.SheetCornerStyle
        '
        Me.sprAnnexureI_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprAnnexureI_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprAnnexureI_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.Black
        Me.Label37.Location = New System.Drawing.Point(148, 23)
        Me.Label37.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(702, 18)
        Me.Label37.TabIndex = 430
        Me.Label37.Text = "(The deductor to provide payment wise details of tax deducted and deposited with r" & _
    "espect to the deductee)"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.Black
        Me.Label38.Location = New System.Drawing.Point(8, 4)
        Me.Label38.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    End Sub
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmForm16TRACES))
        Dim TipAppearance17 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType31 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType32 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType23 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(1017, 20)
        Me.Label38.TabIndex = 429
        Me.Label38.Text = "I. DETAILS OF TAX DEDUCTED AND DEPOSITED IN THE CENTRAL GOVERNMENT ACCOUNT THROUG" &
    "H BOOK ADJUSTMENT"
        Me.TabPage3.BackColor = System.Drawing.Color.Transparent
        Me.TabPage3.Controls.Add(Me.txtUserNote)
        Me.TabPage3.Controls.Add(Me.Label50)
        Me.TabPage3.Controls.Add(Me.Label49)
        Me.TabPage3.Controls.Add(Me.Label48)
        Me.TabPage3.Controls.Add(Me.Label43)
        Me.TabPage3.Controls.Add(Me.Label42)
        Me.TabPage3.Controls.Add(Me.Label41)
        Me.TabPage3.Controls.Add(Me.Label52)
        Me.TabPage3.Controls.Add(Me.chkDoNotUseLegends)
        Me.TabPage3.Controls.Add(Me.chkDoNotPrintAnnexureA)
        Me.TabPage3.Controls.Add(Me.chkNotes)
        Me.TabPage3.Controls.Add(Me.Label40)
        Me.TabPage3.Controls.Add(Me.mskDate)
        Me.TabPage3.Controls.Add(Me.Label39)
        Me.TabPage3.Controls.Add(Me.txtPlace)
        Me.TabPage3.Controls.Add(Me.Label44)
        Me.TabPage3.Controls.Add(Me.txtCapacity)
        Me.TabPage3.Controls.Add(Me.Label45)
        Me.TabPage3.Controls.Add(Me.txtSonOrDaughterOf)
        Me.TabPage3.Controls.Add(Me.Label46)
        Me.TabPage3.Controls.Add(Me.txtPersonResponsibleName)
        Me.TabPage3.Controls.Add(Me.Label47)
        Me.TabPage3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage3.Location = New System.Drawing.Point(4, 29)
        Me.TabPage3.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(1400, 722)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Verification"
        '
        'txtUserNote
        '
        Me.txtUserNote.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtUserNote.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUserNote.Location = New System.Drawing.Point(155, 532)
        Me.txtUserNote.Margin = New System.Windows.Forms.Padding(4)
        Me.txtUserNote.Name = "txtUserNote"
        Me.txtUserNote.Size = New System.Drawing.Size(897, 23)
        Me.txtUserNote.TabIndex = 5
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.Color.Black
        Me.Label50.Location = New System.Drawing.Point(4, 533)
        Me.Label50.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(130, 18)
        Me.Label50.TabIndex = 450
        Me.Label50.Text = "User Foot Note:"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.Location = New System.Drawing.Point(4, 501)
        Me.Label49.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(783, 18)
        Me.Label49.TabIndex = 448
        Me.Label49.Text = "6.  In items I and II, in column for tax deposited in respect of deductee, furnis" &
    "h total amount of TDS and education cess."
        '
        'Label48
        '
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(4, 439)
        Me.Label48.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(1141, 62)
        Me.Label48.TabIndex = 447
        Me.Label48.Text = resources.GetString("Label48.Text")
        '
        'Label43
        '
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(4, 388)
        Me.Label43.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(1124, 37)
        Me.Label43.TabIndex = 446
        Me.Label43.Text = resources.GetString("Label43.Text")
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(4, 356)
        Me.Label42.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(977, 18)
        Me.Label42.TabIndex = 445
        Me.Label42.Text = "3.  The deductor shall furnish the address of the Commissioner of Income-tax (TDS" &
    ") having jurisdiction as regards TDS statements of the assessee."
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(4, 324)
        Me.Label41.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(386, 18)
        Me.Label41.TabIndex = 444
        Me.Label41.Text = "2.  Non-Government deductors to fill information in item II."
        '
        'Label52
        '
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.Location = New System.Drawing.Point(4, 273)
        Me.Label52.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(1189, 37)
        Me.Label52.TabIndex = 443
        Me.Label52.Text = "1.  Government deductors to fill information in item I if tax is paid without prod" &
    "uction of an income-tax challan and in item II if tax is paid accompanied by an " &
    "income-tax challan."
        '
        'chkDoNotUseLegends
        '
        Me.chkDoNotUseLegends.AutoSize = True
        Me.chkDoNotUseLegends.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkDoNotUseLegends.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDoNotUseLegends.Location = New System.Drawing.Point(8, 174)
        Me.chkDoNotUseLegends.Margin = New System.Windows.Forms.Padding(4)
        Me.chkDoNotUseLegends.Name = "chkDoNotUseLegends"
        Me.chkDoNotUseLegends.Size = New System.Drawing.Size(253, 22)
        Me.chkDoNotUseLegends.TabIndex = 434
        Me.chkDoNotUseLegends.Text = "Do not Print Form 16 Legends"
        Me.chkDoNotUseLegends.UseVisualStyleBackColor = True
        '
        'chkDoNotPrintAnnexureA
        '
        Me.chkDoNotPrintAnnexureA.AutoSize = True
        Me.chkDoNotPrintAnnexureA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkDoNotPrintAnnexureA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDoNotPrintAnnexureA.Location = New System.Drawing.Point(8, 202)
        Me.chkDoNotPrintAnnexureA.Margin = New System.Windows.Forms.Padding(4)
        Me.chkDoNotPrintAnnexureA.Name = "chkDoNotPrintAnnexureA"
        Me.chkDoNotPrintAnnexureA.Size = New System.Drawing.Size(210, 22)
        Me.chkDoNotPrintAnnexureA.TabIndex = 435
        Me.chkDoNotPrintAnnexureA.Text = "Do Not Print Annexure-A"
        Me.chkDoNotPrintAnnexureA.UseVisualStyleBackColor = True
        '
        'chkNotes
        '
        Me.chkNotes.AutoSize = True
        Me.chkNotes.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkNotes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkNotes.Location = New System.Drawing.Point(8, 145)
        Me.chkNotes.Margin = New System.Windows.Forms.Padding(4)
        Me.chkNotes.Name = "chkNotes"
        Me.chkNotes.Size = New System.Drawing.Size(277, 22)
        Me.chkNotes.TabIndex = 433
        Me.chkNotes.Text = "Print Notes in Form 16 in Printing"
        Me.chkNotes.UseVisualStyleBackColor = True
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.Black
        Me.Label40.Location = New System.Drawing.Point(4, 244)
        Me.Label40.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(53, 18)
        Me.Label40.TabIndex = 442
        Me.Label40.Text = "Notes"
        '
        'mskDate
        '
        Me.mskDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDate.Location = New System.Drawing.Point(857, 106)
        Me.mskDate.Margin = New System.Windows.Forms.Padding(4)
        Me.mskDate.Mask = "##/##/####"
        Me.mskDate.Name = "mskDate"
        Me.mskDate.Size = New System.Drawing.Size(153, 23)
        Me.mskDate.TabIndex = 4
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Black
        Me.Label39.Location = New System.Drawing.Point(755, 108)
        Me.Label39.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(45, 20)
        Me.Label39.TabIndex = 441
        Me.Label39.Text = "Date"
        '
        'txtPlace
        '
        Me.txtPlace.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPlace.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlace.Location = New System.Drawing.Point(421, 105)
        Me.txtPlace.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPlace.Name = "txtPlace"
        Me.txtPlace.Size = New System.Drawing.Size(325, 23)
        Me.txtPlace.TabIndex = 3
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.Black
        Me.Label44.Location = New System.Drawing.Point(4, 107)
        Me.Label44.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(51, 20)
        Me.Label44.TabIndex = 440
        Me.Label44.Text = "Place"
        '
        'txtCapacity
        '
        Me.txtCapacity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCapacity.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCapacity.Location = New System.Drawing.Point(421, 74)
        Me.txtCapacity.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCapacity.Name = "txtCapacity"
        Me.txtCapacity.Size = New System.Drawing.Size(589, 23)
        Me.txtCapacity.TabIndex = 2
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.Black
        Me.Label45.Location = New System.Drawing.Point(4, 76)
        Me.Label45.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(311, 20)
        Me.Label45.TabIndex = 439
        Me.Label45.Text = "Working in the Capacity of (Designation)"
        '
        'txtSonOrDaughterOf
        '
        Me.txtSonOrDaughterOf.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSonOrDaughterOf.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSonOrDaughterOf.Location = New System.Drawing.Point(421, 43)
        Me.txtSonOrDaughterOf.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSonOrDaughterOf.Name = "txtSonOrDaughterOf"
        Me.txtSonOrDaughterOf.Size = New System.Drawing.Size(589, 23)
        Me.txtSonOrDaughterOf.TabIndex = 1
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.Black
        Me.Label46.Location = New System.Drawing.Point(4, 46)
        Me.Label46.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(141, 20)
        Me.Label46.TabIndex = 438
        Me.Label46.Text = "Son / Daughter of"
        '
        'txtPersonResponsibleName
        '
        Me.txtPersonResponsibleName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPersonResponsibleName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPersonResponsibleName.Location = New System.Drawing.Point(421, 11)
        Me.txtPersonResponsibleName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPersonResponsibleName.Name = "txtPersonResponsibleName"
        Me.txtPersonResponsibleName.Size = New System.Drawing.Size(589, 23)
        Me.txtPersonResponsibleName.TabIndex = 0
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.Black
        Me.Label47.Location = New System.Drawing.Point(4, 12)
        Me.Label47.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(384, 20)
        Me.Label47.TabIndex = 437
        Me.Label47.Text = "Name of Person Responsible for Deduction of Tax"
        '
        'TabPage4
        '
        Me.TabPage4.AutoScroll = True
        Me.TabPage4.BackColor = System.Drawing.Color.Transparent
        Me.TabPage4.Controls.Add(Me.txtStandardDeduction)
        Me.TabPage4.Controls.Add(Me.Label11)
        Me.TabPage4.Controls.Add(Me.Label78)
        Me.TabPage4.Controls.Add(Me.txtIncomeChargeableToSalary)
        Me.TabPage4.Controls.Add(Me.txtTotal16Deduction)
        Me.TabPage4.Controls.Add(Me.Label75)
        Me.TabPage4.Controls.Add(Me.Label76)
        Me.TabPage4.Controls.Add(Me.txtProfTax)
        Me.TabPage4.Controls.Add(Me.txtEntertainmentAllowance)
        Me.TabPage4.Controls.Add(Me.Label71)
        Me.TabPage4.Controls.Add(Me.Label72)
        Me.TabPage4.Controls.Add(Me.Label73)
        Me.TabPage4.Controls.Add(Me.txtTaxablePreviousEmployer)
        Me.TabPage4.Controls.Add(Me.Label69)
        Me.TabPage4.Controls.Add(Me.Label68)
        Me.TabPage4.Controls.Add(Me.txtDeduction10)
        Me.TabPage4.Controls.Add(Me.sprSection10)
        Me.TabPage4.Controls.Add(Me.Label67)
        Me.TabPage4.Controls.Add(Me.txtTotalGrossSalary)
        Me.TabPage4.Controls.Add(Me.txtSalaryC)
        Me.TabPage4.Controls.Add(Me.txtSalaryB)
        Me.TabPage4.Controls.Add(Me.Label66)
        Me.TabPage4.Controls.Add(Me.Label65)
        Me.TabPage4.Controls.Add(Me.Label64)
        Me.TabPage4.Controls.Add(Me.Label62)
        Me.TabPage4.Controls.Add(Me.Label63)
        Me.TabPage4.Controls.Add(Me.Label61)
        Me.TabPage4.Controls.Add(Me.txtSalaryA)
        Me.TabPage4.Controls.Add(Me.Label60)
        Me.TabPage4.Controls.Add(Me.Label59)
        Me.TabPage4.Controls.Add(Me.Label58)
        Me.TabPage4.Controls.Add(Me.Label57)
        Me.TabPage4.Controls.Add(Me.Label56)
        Me.TabPage4.Controls.Add(Me.Label55)
        Me.TabPage4.Controls.Add(Me.Label54)
        Me.TabPage4.Controls.Add(Me.Label53)
        Me.TabPage4.Controls.Add(Me.Label51)
        Me.TabPage4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage4.Location = New System.Drawing.Point(4, 29)
        Me.TabPage4.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(1400, 722)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Part-B (I)"
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        'txtStandardDeduction
        '
        Me.txtStandardDeduction.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtStandardDeduction.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStandardDeduction.Location = New System.Drawing.Point(955, 565)
        Me.txtStandardDeduction.Margin = New System.Windows.Forms.Padding(4)
        Me.txtStandardDeduction.Name = "txtStandardDeduction"
        Me.txtStandardDeduction.Size = New System.Drawing.Size(126, 23)
        Me.txtStandardDeduction.TabIndex = 14
        Me.txtStandardDeduction.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(87, 574)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(303, 18)
        Me.Label11.TabIndex = 456
        Me.Label11.Text = "(a)    Standard deduction under section 16(ia)"
        '
        'Label78
        '
        Me.Label78.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label78.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label78.Location = New System.Drawing.Point(25, 709)
        Me.Label78.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(1199, 1)
        Me.Label78.TabIndex = 454
        Me.Label78.Text = "Label78"
        '
        'txtIncomeChargeableToSalary
        '
        Me.txtIncomeChargeableToSalary.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtIncomeChargeableToSalary.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIncomeChargeableToSalary.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIncomeChargeableToSalary.Location = New System.Drawing.Point(1093, 669)
        Me.txtIncomeChargeableToSalary.Margin = New System.Windows.Forms.Padding(4)
        Me.txtIncomeChargeableToSalary.Name = "txtIncomeChargeableToSalary"
        Me.txtIncomeChargeableToSalary.ReadOnly = True
        Me.txtIncomeChargeableToSalary.Size = New System.Drawing.Size(126, 23)
        Me.txtIncomeChargeableToSalary.TabIndex = 18
        Me.txtIncomeChargeableToSalary.TabStop = False
        Me.txtIncomeChargeableToSalary.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotal16Deduction
        '
        Me.txtTotal16Deduction.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTotal16Deduction.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotal16Deduction.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal16Deduction.Location = New System.Drawing.Point(1093, 643)
        Me.txtTotal16Deduction.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTotal16Deduction.Name = "txtTotal16Deduction"
        Me.txtTotal16Deduction.ReadOnly = True
        Me.txtTotal16Deduction.Size = New System.Drawing.Size(126, 23)
        Me.txtTotal16Deduction.TabIndex = 17
        Me.txtTotal16Deduction.TabStop = False
        Me.txtTotal16Deduction.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.Location = New System.Drawing.Point(44, 677)
        Me.Label75.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(422, 18)
        Me.Label75.TabIndex = 446
        Me.Label75.Text = "6.         Income chargeable under the head ""Salaries"" [(3+1(e)-5]"
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label76.Location = New System.Drawing.Point(44, 652)
        Me.Label76.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(457, 18)
        Me.Label76.TabIndex = 445
        Me.Label76.Text = "5.         Total amount of deductions under section 16 [4(a)+4(b)+4(c)]"
        '
        'txtProfTax
        '
        Me.txtProfTax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtProfTax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProfTax.Location = New System.Drawing.Point(955, 617)
        Me.txtProfTax.Margin = New System.Windows.Forms.Padding(4)
        Me.txtProfTax.Name = "txtProfTax"
        Me.txtProfTax.Size = New System.Drawing.Size(126, 23)
        Me.txtProfTax.TabIndex = 16
        Me.txtProfTax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtEntertainmentAllowance
        '
        Me.txtEntertainmentAllowance.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEntertainmentAllowance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEntertainmentAllowance.Location = New System.Drawing.Point(955, 591)
        Me.txtEntertainmentAllowance.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEntertainmentAllowance.Name = "txtEntertainmentAllowance"
        Me.txtEntertainmentAllowance.Size = New System.Drawing.Size(126, 23)
        Me.txtEntertainmentAllowance.TabIndex = 15
        Me.txtEntertainmentAllowance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.Location = New System.Drawing.Point(87, 626)
        Me.Label71.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(304, 18)
        Me.Label71.TabIndex = 442
        Me.Label71.Text = "(c)    Tax on employment under section 16(iii)"
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label72.Location = New System.Drawing.Point(87, 600)
        Me.Label72.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(332, 18)
        Me.Label72.TabIndex = 441
        Me.Label72.Text = "(b)    Entertainment allowance under section 16(ii)"
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label73.Location = New System.Drawing.Point(44, 552)
        Me.Label73.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(280, 18)
        Me.Label73.TabIndex = 440
        Me.Label73.Text = "4.        Less: Deductions under section 16"
        '
        'txtTaxablePreviousEmployer
        '
        Me.txtTaxablePreviousEmployer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTaxablePreviousEmployer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTaxablePreviousEmployer.Location = New System.Drawing.Point(1093, 190)
        Me.txtTaxablePreviousEmployer.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTaxablePreviousEmployer.Name = "txtTaxablePreviousEmployer"
        Me.txtTaxablePreviousEmployer.Size = New System.Drawing.Size(126, 23)
        Me.txtTaxablePreviousEmployer.TabIndex = 4
        Me.txtTaxablePreviousEmployer.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.Location = New System.Drawing.Point(93, 199)
        Me.Label69.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(464, 18)
        Me.Label69.TabIndex = 436
        Me.Label69.Text = "(e)    Reported total amount of salary received from other employer(s)"
        '
        '
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68.Location = New System.Drawing.Point(44, 530)
        Me.Label68.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(477, 18)
        Me.Label68.TabIndex = 434
        Me.Label68.Text = "3.        Total amount of salary received from current employer [1(d)-2(h)]"
        '
        'txtDeduction10
        '
        Me.txtDeduction10.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtDeduction10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDeduction10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDeduction10.Location = New System.Drawing.Point(1093, 495)
        Me.txtDeduction10.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDeduction10.Name = "txtDeduction10"
        Me.txtDeduction10.ReadOnly = True
        Me.txtDeduction10.Size = New System.Drawing.Size(126, 23)
        Me.txtDeduction10.TabIndex = 12
        Me.txtDeduction10.TabStop = False
        Me.txtDeduction10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'sprSection10
        '
        Me.sprSection10.About = "3.0.2004.2005"
        Me.sprSection10.AccessibleDescription = "sprSection10, Sheet1, Row 0, Column 0, "
        Me.sprSection10.BackColor = System.Drawing.Color.Transparent
        Me.sprSection10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprSection10.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprSection10.Location = New System.Drawing.Point(100, 389)
        Me.sprSection10.Margin = New System.Windows.Forms.Padding(4)
        Me.sprSection10.Name = "sprSection10"
        Me.sprSection10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprSection10.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprSection10_Sheet1})
        Me.sprSection10.Size = New System.Drawing.Size(659, 88)
        Me.sprSection10.TabIndex = 10
        TipAppearance17.BackColor = System.Drawing.SystemColors.Info
        TipAppearance17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance17.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprSection10.TextTipAppearance = TipAppearance17
        Me.sprSection10.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprSection10.VisualStyles = FarPoint.Win.VisualStyles.Off
        '
        'sprSection10_Sheet1
        '
        Me.sprSection10_Sheet1.Reset()
        Me.sprSection10_Sheet1.SheetName = "Sheet1"
        Me.sprSection10_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprSection10_Sheet1.ColumnCount = 3
        Me.sprSection10_Sheet1.RowCount = 5
        Me.sprSection10_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Section / Clause"
        Me.sprSection10_Sheet1.ColumnHeader.Cells.Get(0, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprSection10_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Allowance"
        Me.sprSection10_Sheet1.ColumnHeader.Cells.Get(0, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprSection10_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Rs."
        Me.sprSection10_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprSection10_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprSection10_Sheet1.ColumnHeader.Rows.Get(0).Height = 22.0!
        Me.sprSection10_Sheet1.Columns.Get(0).CellType = TextCellType31
        Me.sprSection10_Sheet1.Columns.Get(0).Label = "Section / Clause"
        Me.sprSection10_Sheet1.Columns.Get(0).Width = 88.0!
        TextCellType32.MaxLength = 500
        TextCellType32.Multiline = True
        TextCellType32.WordWrap = True
        Me.sprSection10_Sheet1.Columns.Get(1).CellType = TextCellType32
        Me.sprSection10_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprSection10_Sheet1.Columns.Get(1).Label = "Allowance"
        Me.sprSection10_Sheet1.Columns.Get(1).Width = 247.0!
        NumberCellType23.DecimalPlaces = 0
        NumberCellType23.MaximumValue = 99999999999999.0R
        NumberCellType23.MinimumValue = -99999999999999.0R
        Me.sprSection10_Sheet1.Columns.Get(2).CellType = NumberCellType23
        Me.sprSection10_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSection10_Sheet1.Columns.Get(2).Label = "Rs."
        Me.sprSection10_Sheet1.Columns.Get(2).Width = 101.0!
        Me.sprSection10_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprSection10_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprSection10_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprSection10_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprSection10_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprSection10_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprSection10_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.Location = New System.Drawing.Point(44, 221)
        Me.Label67.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(347, 18)
        Me.Label67.TabIndex = 429
        Me.Label67.Text = "2.          Less: Allowance to the extent exempt u/s 10"
        '
        'txtTotalGrossSalary
        '
        Me.txtTotalGrossSalary.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTotalGrossSalary.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalGrossSalary.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalGrossSalary.Location = New System.Drawing.Point(1093, 164)
        Me.txtTotalGrossSalary.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTotalGrossSalary.Name = "txtTotalGrossSalary"
        Me.txtTotalGrossSalary.ReadOnly = True
        Me.txtTotalGrossSalary.Size = New System.Drawing.Size(126, 23)
        Me.txtTotalGrossSalary.TabIndex = 3
        Me.txtTotalGrossSalary.TabStop = False
        Me.txtTotalGrossSalary.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSalaryC
        '
        Me.txtSalaryC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSalaryC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSalaryC.Location = New System.Drawing.Point(952, 140)
        Me.txtSalaryC.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSalaryC.Name = "txtSalaryC"
        Me.txtSalaryC.Size = New System.Drawing.Size(126, 23)
        Me.txtSalaryC.TabIndex = 2
        Me.txtSalaryC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSalaryB
        '
        Me.txtSalaryB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSalaryB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSalaryB.Location = New System.Drawing.Point(952, 114)
        Me.txtSalaryB.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSalaryB.Name = "txtSalaryB"
        Me.txtSalaryB.Size = New System.Drawing.Size(126, 23)
        Me.txtSalaryB.TabIndex = 1
        Me.txtSalaryB.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label66
        '
        Me.Label66.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label66.Location = New System.Drawing.Point(1087, 33)
        Me.Label66.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(1, 676)
        Me.Label66.TabIndex = 425
        Me.Label66.Text = "Label66"
        '
        'Label65
        '
        Me.Label65.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label65.Location = New System.Drawing.Point(943, 34)
        Me.Label65.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(1, 676)
        Me.Label65.TabIndex = 424
        Me.Label65.Text = "Label65"
        '
        'Label64
        '
        Me.Label64.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label64.Location = New System.Drawing.Point(799, 34)
        Me.Label64.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(1, 676)
        Me.Label64.TabIndex = 423
        Me.Label64.Text = "Label64"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label62.Location = New System.Drawing.Point(95, 174)
        Me.Label62.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(74, 17)
        Me.Label62.TabIndex = 422
        Me.Label62.Text = "(d)    Total"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.Location = New System.Drawing.Point(93, 148)
        Me.Label63.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(612, 18)
        Me.Label63.TabIndex = 421
        Me.Label63.Text = "(c)    Profits in lieu of salary under section 17(3) (as per Form No.12BA, wher" &
    "ever applicable)"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.Location = New System.Drawing.Point(93, 122)
        Me.Label61.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(596, 18)
        Me.Label61.TabIndex = 420
        Me.Label61.Text = "(b)    Value of perquisites under section 17(2) (as per Form No. 12BA,wherever a" &
    "pplicable)"
        '
        'txtSalaryA
        '
        Me.txtSalaryA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSalaryA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSalaryA.Location = New System.Drawing.Point(952, 88)
        Me.txtSalaryA.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSalaryA.Name = "txtSalaryA"
        Me.txtSalaryA.Size = New System.Drawing.Size(126, 23)
        Me.txtSalaryA.TabIndex = 0
        Me.txtSalaryA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.Location = New System.Drawing.Point(93, 97)
        Me.Label60.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(373, 18)
        Me.Label60.TabIndex = 403
        Me.Label60.Text = "(a)    Salary as per provisions contained in section 17(1)"
        '
        'Label59
        '
        Me.Label59.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.Location = New System.Drawing.Point(27, 52)
        Me.Label59.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(1199, 1)
        Me.Label59.TabIndex = 402
        Me.Label59.Text = "Label59"
        '
        'Label58
        '
        Me.Label58.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.Location = New System.Drawing.Point(27, 31)
        Me.Label58.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(1199, 1)
        Me.Label58.TabIndex = 401
        Me.Label58.Text = "Label58"
        '
        'Label57
        '
        Me.Label57.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label57.Location = New System.Drawing.Point(1225, 6)
        Me.Label57.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(1, 704)
        Me.Label57.TabIndex = 400
        Me.Label57.Text = "Label57"
        '
        'Label56
        '
        Me.Label56.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label56.Location = New System.Drawing.Point(25, 6)
        Me.Label56.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(1, 704)
        Me.Label56.TabIndex = 399
        Me.Label56.Text = "Label56"
        '
        'Label55
        '
        Me.Label55.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.Location = New System.Drawing.Point(27, 6)
        Me.Label55.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(1199, 1)
        Me.Label55.TabIndex = 398
        Me.Label55.Text = "Label55"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.Location = New System.Drawing.Point(44, 76)
        Me.Label54.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(147, 18)
        Me.Label54.TabIndex = 397
        Me.Label54.Text = "1.          Gross Salary"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.Location = New System.Drawing.Point(44, 32)
        Me.Label53.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(472, 18)
        Me.Label53.TabIndex = 396
        Me.Label53.Text = "Details of Salary paid and any other income and tax deducted."
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.Location = New System.Drawing.Point(601, 9)
        Me.Label51.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(141, 18)
        Me.Label51.TabIndex = 395
        Me.Label51.Text = "Part B (Annexure)"
        '
        'TabPage5
        '
        Me.TabPage5.AutoScroll = True
        Me.TabPage5.BackColor = System.Drawing.Color.Transparent
        Me.TabPage5.Controls.Add(Me.Label87)
        Me.TabPage5.Controls.Add(Me.Label91)
    End Sub
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Me.TabPage5.Controls.Add(Me.Label86)
        Me.TabPage5.Controls.Add(Me.Label104)
        Me.TabPage5.Controls.Add(Me.Label101)
        Me.TabPage5.Controls.Add(Me.Label102)
        Me.TabPage5.Controls.Add(Me.Label77)
        Me.TabPage5.Controls.Add(Me.Label80)
        Me.TabPage5.Controls.Add(Me.txtTotalOtherIncome)
        Me.TabPage5.Controls.Add(Me.Label84)
        Me.TabPage5.Controls.Add(Me.txtGrossTotalIncome)
        Me.TabPage5.Controls.Add(Me.Label85)
        Me.TabPage5.Controls.Add(Me.Label103)
        Me.TabPage5.Controls.Add(Me.Label74)
        Me.TabPage5.Controls.Add(Me.Label70)
        Me.TabPage5.Controls.Add(Me.Label105)
        Me.TabPage5.Controls.Add(Me.txtTaxPayableOrRefund)
        Me.TabPage5.Controls.Add(Me.txtTotalTaxDeducted)
        Me.TabPage5.Controls.Add(Me.txtTDSPrevEmployer)
        Me.TabPage5.Controls.Add(Me.txtTaxDeductedCurrEmployer)
        Me.TabPage5.Controls.Add(Me.txtTaxAfterRelief)
        Me.TabPage5.Controls.Add(Me.txtRelief)
        Me.TabPage5.Controls.Add(Me.txtTaxPayble)
        Me.TabPage5.Controls.Add(Me.txtSurcharge)
        Me.TabPage5.Controls.Add(Me.txtRebate87A)
        Me.TabPage5.Controls.Add(Me.txtAgrDed)
        Me.TabPage5.Controls.Add(Me.Label97)
        Me.TabPage5.Controls.Add(Me.Label98)
        Me.TabPage5.Controls.Add(Me.Label99)
        Me.TabPage5.Controls.Add(Me.Label100)
        Me.TabPage5.Controls.Add(Me.Label92)
        Me.TabPage5.Controls.Add(Me.Label93)
        Me.TabPage5.Controls.Add(Me.Label94)
        Me.TabPage5.Controls.Add(Me.lblCess)
        Me.TabPage5.Controls.Add(Me.Label96)
        Me.TabPage5.Controls.Add(Me.Label88)
        Me.TabPage5.Controls.Add(Me.Label89)
        Me.TabPage5.Controls.Add(Me.Label90)
        Me.TabPage5.Controls.Add(Me.sprDeduction)
        Me.TabPage5.Controls.Add(Me.Label79)
        Me.TabPage5.Controls.Add(Me.Label81)
        Me.TabPage5.Controls.Add(Me.Label82)
        Me.TabPage5.Controls.Add(Me.Label83)
        Me.TabPage5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage5.Location = New System.Drawing.Point(4, 29)
        Me.TabPage5.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(1400, 722)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Part-B (II)"
        '
        '
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label87.ForeColor = System.Drawing.Color.Red
        Me.Label87.Location = New System.Drawing.Point(37, 807)
        Me.Label87.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(685, 18)
        Me.Label87.TabIndex = 593
        Me.Label87.Text = "Note : Below Points not present in Notified Form 16 for F.Y. 2018-19 onwards [Giv" & _
    "en only for reference]"
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label91.Location = New System.Drawing.Point(33, 578)
        Me.Label91.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(935, 18)
        Me.Label91.TabIndex = 592
        Me.Label91.Text = "11.         Aggregate of deductible amount under Chapter VI-A [10(a) + 10(b) + 10" & _
    "(c) + 10(d) + 10(e) + 10(f) + 10(g) + 10(h) + 10(i) + 10(j) + 10(l)]"
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label86.Location = New System.Drawing.Point(1089, 121)
        Me.Label86.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(132, 18)
        Me.Label86.TabIndex = 5
        Me.Label86.Text = "Deductible Amount"
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        Me.Label104.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label104.Location = New System.Drawing.Point(944, 121)
        Me.Label104.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(105, 18)
        Me.Label104.TabIndex = 4
        Me.Label104.Text = "Gross Amount"
        '
        '
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label101.Location = New System.Drawing.Point(83, 222)
        Me.Label101.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(358, 18)
        Me.Label101.TabIndex = 556
        Me.Label101.Text = "(d)    Total deduction u/s  80C, 80CCC and 80CCD(1)"
        '
        '
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label102.Location = New System.Drawing.Point(83, 196)
        Me.Label102.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(582, 18)
        Me.Label102.TabIndex = 554
        Me.Label102.Text = "(c)    Deduction in respect of contribution by taxpayer to pension scheme u/s 8" & _
    "0CCD (1)"
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label77.Location = New System.Drawing.Point(33, 100)
        Me.Label77.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(222, 18)
        Me.Label77.TabIndex = 517
        Me.Label77.Text = "9.         Gross total income (6+8)"
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label80.Location = New System.Drawing.Point(33, 74)
        Me.Label80.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(494, 18)
        Me.Label80.TabIndex = 516
        Me.Label80.Text = "8.         Total amount of other income reported by the employee [7(a)+7(b)]"
        '
        'txtTotalOtherIncome
        '
        Me.txtTotalOtherIncome.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalOtherIncome.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalOtherIncome.Location = New System.Drawing.Point(944, 47)
        Me.txtTotalOtherIncome.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTotalOtherIncome.Name = "txtTotalOtherIncome"
        Me.txtTotalOtherIncome.Size = New System.Drawing.Size(126, 23)
        Me.txtTotalOtherIncome.TabIndex = 1
        Me.txtTotalOtherIncome.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label84.Location = New System.Drawing.Point(84, 50)
        Me.Label84.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(391, 18)
        Me.Label84.TabIndex = 514
        Me.Label84.Text = "(b)  Income under the head Other Sources offered for TDS"
        '
        'txtGrossTotalIncome
        '
        Me.txtGrossTotalIncome.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtGrossTotalIncome.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGrossTotalIncome.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGrossTotalIncome.Location = New System.Drawing.Point(1101, 96)
        Me.txtGrossTotalIncome.Margin = New System.Windows.Forms.Padding(4)
        Me.txtGrossTotalIncome.Name = "txtGrossTotalIncome"
        Me.txtGrossTotalIncome.ReadOnly = True
        Me.txtGrossTotalIncome.Size = New System.Drawing.Size(126, 23)
        Me.txtGrossTotalIncome.TabIndex = 3
        Me.txtGrossTotalIncome.TabStop = False
        Me.txtGrossTotalIncome.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label85.Location = New System.Drawing.Point(84, 25)
        Me.Label85.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(607, 18)
        Me.Label85.TabIndex = 513
        Me.Label85.Text = "(a)  Income (or admissible loss) from house property reported by employee offer" & _
    "ed for TDS"
        '
        'Label103
        '
        Me.Label103.AutoSize = True
        Me.Label103.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label103.Location = New System.Drawing.Point(33, 4)
        Me.Label103.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(572, 18)
        Me.Label103.TabIndex = 512
        Me.Label103.Text = "7.         Add: Any other income reported by the employee under as per section" & _
    " 192 (2B)"
        '
        'Label74
        '
        Me.Label74.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label74.Location = New System.Drawing.Point(791, 0)
        Me.Label74.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(1, 574)
        Me.Label74.TabIndex = 500
        Me.Label74.Text = "Label74"
        '
        'Label70
        '
        Me.Label70.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label70.Location = New System.Drawing.Point(929, 0)
        Me.Label70.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(1, 574)
        Me.Label70.TabIndex = 499
        Me.Label70.Text = "Label70"
        '
        'Label105
        '
        Me.Label105.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label105.Location = New System.Drawing.Point(1075, 4)
        Me.Label105.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(1, 926)
        Me.Label105.TabIndex = 498
        Me.Label105.Text = "Label105"
        '
        'txtTaxPayableOrRefund
        '
        Me.txtTaxPayableOrRefund.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTaxPayableOrRefund.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTaxPayableOrRefund.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTaxPayableOrRefund.Location = New System.Drawing.Point(1099, 902)
        Me.txtTaxPayableOrRefund.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTaxPayableOrRefund.Name = "txtTaxPayableOrRefund"
        Me.txtTaxPayableOrRefund.ReadOnly = True
        Me.txtTaxPayableOrRefund.Size = New System.Drawing.Size(126, 23)
        Me.txtTaxPayableOrRefund.TabIndex = 45
        Me.txtTaxPayableOrRefund.TabStop = False
        Me.txtTaxPayableOrRefund.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotalTaxDeducted
        '
        Me.txtTotalTaxDeducted.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTotalTaxDeducted.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalTaxDeducted.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalTaxDeducted.Location = New System.Drawing.Point(1099, 876)
        Me.txtTotalTaxDeducted.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTotalTaxDeducted.Name = "txtTotalTaxDeducted"
        Me.txtTotalTaxDeducted.ReadOnly = True
        Me.txtTotalTaxDeducted.Size = New System.Drawing.Size(126, 23)
        Me.txtTotalTaxDeducted.TabIndex = 44
        Me.txtTotalTaxDeducted.TabStop = False
        Me.txtTotalTaxDeducted.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTDSPrevEmployer
        '
        Me.txtTDSPrevEmployer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTDSPrevEmployer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTDSPrevEmployer.Location = New System.Drawing.Point(1099, 850)
        Me.txtTDSPrevEmployer.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTDSPrevEmployer.Name = "txtTDSPrevEmployer"
        Me.txtTDSPrevEmployer.Size = New System.Drawing.Size(126, 23)
        Me.txtTDSPrevEmployer.TabIndex = 43
        Me.txtTDSPrevEmployer.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTaxDeductedCurrEmployer
        '
        Me.txtTaxDeductedCurrEmployer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTaxDeductedCurrEmployer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTaxDeductedCurrEmployer.Location = New System.Drawing.Point(1099, 825)
        Me.txtTaxDeductedCurrEmployer.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTaxDeductedCurrEmployer.Name = "txtTaxDeductedCurrEmployer"
        Me.txtTaxDeductedCurrEmployer.Size = New System.Drawing.Size(126, 23)
        Me.txtTaxDeductedCurrEmployer.TabIndex = 42
        Me.txtTaxDeductedCurrEmployer.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTaxAfterRelief
        '
        Me.txtTaxAfterRelief.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTaxAfterRelief.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTaxAfterRelief.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTaxAfterRelief.Location = New System.Drawing.Point(1099, 782)
        Me.txtTaxAfterRelief.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTaxAfterRelief.Name = "txtTaxAfterRelief"
        Me.txtTaxAfterRelief.ReadOnly = True
        Me.txtTaxAfterRelief.Size = New System.Drawing.Size(126, 23)
        Me.txtTaxAfterRelief.TabIndex = 41
        Me.txtTaxAfterRelief.TabStop = False
        Me.txtTaxAfterRelief.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRelief
        '
        Me.txtRelief.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRelief.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRelief.Location = New System.Drawing.Point(1099, 756)
        Me.txtRelief.Margin = New System.Windows.Forms.Padding(4)
        Me.txtRelief.Name = "txtRelief"
        Me.txtRelief.Size = New System.Drawing.Size(126, 23)
        Me.txtRelief.TabIndex = 40
        Me.txtRelief.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTaxPayble
        '
        Me.txtTaxPayble.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTaxPayble.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTaxPayble.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTaxPayble.Location = New System.Drawing.Point(1099, 730)
        Me.txtTaxPayble.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTaxPayble.Name = "txtTaxPayble"
        Me.txtTaxPayble.ReadOnly = True
        Me.txtTaxPayble.Size = New System.Drawing.Size(126, 23)
        Me.txtTaxPayble.TabIndex = 39
        Me.txtTaxPayble.TabStop = False
        Me.txtTaxPayble.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '
        '
        'txtSurcharge
        '
        Me.txtSurcharge.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSurcharge.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSurcharge.Location = New System.Drawing.Point(1099, 678)
        Me.txtSurcharge.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSurcharge.Name = "txtSurcharge"
        Me.txtSurcharge.Size = New System.Drawing.Size(126, 23)
        Me.txtSurcharge.TabIndex = 37
        Me.txtSurcharge.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRebate87A
        '
        Me.txtRebate87A.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRebate87A.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRebate87A.Location = New System.Drawing.Point(1099, 652)
        Me.txtRebate87A.Margin = New System.Windows.Forms.Padding(4)
        Me.txtRebate87A.Name = "txtRebate87A"
        Me.txtRebate87A.Size = New System.Drawing.Size(126, 23)
        Me.txtRebate87A.TabIndex = 36
        Me.txtRebate87A.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '
        '
        '
        '
        'txtAgrDed
        '
        Me.txtAgrDed.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtAgrDed.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAgrDed.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAgrDed.Location = New System.Drawing.Point(1099, 575)
        Me.txtAgrDed.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAgrDed.Name = "txtAgrDed"
        Me.txtAgrDed.ReadOnly = True
        Me.txtAgrDed.Size = New System.Drawing.Size(126, 23)
        Me.txtAgrDed.TabIndex = 33
        Me.txtAgrDed.TabStop = False
        Me.txtAgrDed.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label97.Location = New System.Drawing.Point(36, 906)
        Me.Label97.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(336, 18)
        Me.Label97.TabIndex = 479
        Me.Label97.Text = "21.        Balance Tax payable / Refund  (19 - 20(iii))"
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label98.Location = New System.Drawing.Point(89, 880)
        Me.Label98.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(163, 18)
        Me.Label98.TabIndex = 478
        Me.Label98.Text = "(iii)  Total Tax Deducted"
        '
        'Label99
        '
        Me.Label99.AutoSize = True
        Me.Label99.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label99.Location = New System.Drawing.Point(89, 854)
        Me.Label99.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(289, 18)
        Me.Label99.TabIndex = 477
        Me.Label99.Text = "(ii)  Tax Deducted by Previous Employer(s)"
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label100.Location = New System.Drawing.Point(36, 828)
        Me.Label100.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(463, 18)
        Me.Label100.TabIndex = 476
        Me.Label100.Text = "20.        (i)  Tax Deducted by Current Employer as per Annexure-A && B"
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label92.Location = New System.Drawing.Point(35, 785)
        Me.Label92.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(215, 18)
        Me.Label92.TabIndex = 475
        Me.Label92.Text = "19.         Net tax payable (17-18)"
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label93.Location = New System.Drawing.Point(33, 759)
        Me.Label93.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(354, 18)
        Me.Label93.TabIndex = 474
        Me.Label93.Text = "18.         Less: Relief under section 89 (attach details)"
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label94.Location = New System.Drawing.Point(33, 734)
        Me.Label94.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(239, 18)
        Me.Label94.TabIndex = 473
        Me.Label94.Text = "17.        Tax payable (13+15+16-14)"
    End Sub
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmForm16TRACES))
        Dim TipAppearance7 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim ComboBoxCellType3 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType4 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim NumberCellType5 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType6 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType7 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Me.lblCess.AutoSize = True
        Me.lblCess.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCess.Location = New System.Drawing.Point(33, 708)
        Me.lblCess.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCess.Name = "lblCess"
        Me.lblCess.Size = New System.Drawing.Size(238, 18)
        Me.lblCess.TabIndex = 472
        Me.lblCess.Text = "16.         Health and education cess"
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label96.Location = New System.Drawing.Point(33, 682)
        Me.Label96.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(269, 18)
        Me.Label96.TabIndex = 471
        Me.Label96.Text = "15.         Surcharge, wherever applicable"
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label88.Location = New System.Drawing.Point(33, 656)
        Me.Label88.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(317, 18)
        Me.Label88.TabIndex = 469
        Me.Label88.Text = "14.         Rebate under section 87A, if applicable"
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label89.Location = New System.Drawing.Point(33, 630)
        Me.Label89.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(194, 18)
        Me.Label89.TabIndex = 468
        Me.Label89.Text = "13.         Tax on total income"
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label90.Location = New System.Drawing.Point(33, 604)
        Me.Label90.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(243, 18)
        Me.Label90.TabIndex = 467
        Me.Label90.Text = "12.         Total taxable income (9-11)"
        '
        'sprDeduction
        '
        Me.sprDeduction.About = "3.0.2004.2005"
        Me.sprDeduction.AccessibleDescription = "sprDeduction, Sheet1, Row 0, Column 0, "
        Me.sprDeduction.BackColor = System.Drawing.Color.Transparent
        Me.sprDeduction.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprDeduction.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprDeduction.Location = New System.Drawing.Point(41, 444)
        Me.sprDeduction.Margin = New System.Windows.Forms.Padding(4)
        Me.sprDeduction.Name = "sprDeduction"
        Me.sprDeduction.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprDeduction.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprDeduction_Sheet1})
        Me.sprDeduction.Size = New System.Drawing.Size(1219, 101)
        Me.sprDeduction.TabIndex = 29
        TipAppearance7.BackColor = System.Drawing.SystemColors.Info
        TipAppearance7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance7.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprDeduction.TextTipAppearance = TipAppearance7
        Me.sprDeduction.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprDeduction.VisualStyles = FarPoint.Win.VisualStyles.On
        '
        'sprDeduction_Sheet1
        '
        Me.sprDeduction_Sheet1.Reset()
        Me.sprDeduction_Sheet1.SheetName = "Sheet1"
        Me.sprDeduction_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprDeduction_Sheet1.ColumnCount = 5
        Me.sprDeduction_Sheet1.RowCount = 5
        Me.sprDeduction_Sheet1.Cells.Get(0, 0).Value = ""
        Me.sprDeduction_Sheet1.ColumnHeader.Cells.Get(0, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprDeduction_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Deduction For"
        Me.sprDeduction_Sheet1.ColumnHeader.Cells.Get(0, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprDeduction_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Sections"
        Me.sprDeduction_Sheet1.ColumnHeader.Cells.Get(0, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprDeduction_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Gross Amount"
        Me.sprDeduction_Sheet1.ColumnHeader.Cells.Get(0, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprDeduction_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Qualifying Amount"
        Me.sprDeduction_Sheet1.ColumnHeader.Cells.Get(0, 4).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprDeduction_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Deductible Amount"
        Me.sprDeduction_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprDeduction_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprDeduction_Sheet1.ColumnHeader.Rows.Get(0).Height = 19.0!
        ComboBoxCellType3.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType3.Editable = True
        ComboBoxCellType3.Items = New String() {"Maintenance & Treatment of Handicapped Dependent", "Medical Treatment of Specified Disease", "Donations for Scientific Research or Rural Development", "Rent Paid for Residential Accomodtion", "Permanent Physical Disability", "Exemption of interest from banks, post office (senior citizens)", "Other Deduction under Chapter VIA", "Deductions on Home Loan Interest for First Time Home Owners", "Additional contribution to NPS u/s 80CCD(1B)", "Exemption of interest from banks, post office (senior citizens)"}
        ComboBoxCellType3.ListWidth = 0
        ComboBoxCellType3.MaxDrop = 20
        Me.sprDeduction_Sheet1.Columns.Get(0).CellType = ComboBoxCellType3
        Me.sprDeduction_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprDeduction_Sheet1.Columns.Get(0).Label = "Deduction For"
        Me.sprDeduction_Sheet1.Columns.Get(0).Width = 439.0!
        ComboBoxCellType4.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType4.Editable = True
        ComboBoxCellType4.Items = New String() {"80DD", "80DDB", "80GGA", "80GG", "80U", "80TTB", "OTHERS"}
        ComboBoxCellType4.ListWidth = 0
        ComboBoxCellType4.MaxDrop = 20
        Me.sprDeduction_Sheet1.Columns.Get(1).CellType = ComboBoxCellType4
        Me.sprDeduction_Sheet1.Columns.Get(1).Label = "Sections"
        Me.sprDeduction_Sheet1.Columns.Get(1).Width = 87.0!
        NumberCellType5.DecimalPlaces = 0
        NumberCellType5.MaximumValue = 99999999999999.0R
        NumberCellType5.MinimumValue = -9999999999999.0R
        Me.sprDeduction_Sheet1.Columns.Get(2).CellType = NumberCellType5
        Me.sprDeduction_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprDeduction_Sheet1.Columns.Get(2).Label = "Gross Amount"
        Me.sprDeduction_Sheet1.Columns.Get(2).Width = 104.0!
        NumberCellType6.DecimalPlaces = 0
        NumberCellType6.MaximumValue = 99999999999999.0R
        NumberCellType6.MinimumValue = -9999999999999.0R
        Me.sprDeduction_Sheet1.Columns.Get(3).CellType = NumberCellType6
        Me.sprDeduction_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprDeduction_Sheet1.Columns.Get(3).Label = "Qualifying Amount"
        Me.sprDeduction_Sheet1.Columns.Get(3).Width = 109.0!
        NumberCellType7.DecimalPlaces = 0
        NumberCellType7.MaximumValue = 99999999999999.0R
        NumberCellType7.MinimumValue = -9999999999999.0R
        Me.sprDeduction_Sheet1.Columns.Get(4).CellType = NumberCellType7
        Me.sprDeduction_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprDeduction_Sheet1.Columns.Get(4).Label = "Deductible Amount"
        Me.sprDeduction_Sheet1.Columns.Get(4).Width = 117.0!
        Me.sprDeduction_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprDeduction_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprDeduction_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprDeduction_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprDeduction_Sheet1.SheetCornerStyle.BackColor = System.Drawing.SystemColors.Control
        Me.sprDeduction_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprDeduction_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Label79
        '
        Me.Label79.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label79.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label79.Location = New System.Drawing.Point(23, 576)
        Me.Label79.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(1209, 1)
        Me.Label79.TabIndex = 459
        Me.Label79.Text = "Label79"
        '
        'Label81
        '
        Me.Label81.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label81.Location = New System.Drawing.Point(1233, 2)
        Me.Label81.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(1, 926)
        Me.Label81.TabIndex = 457
        Me.Label81.Text = "Label81"
        '
        'Label82
        '
        Me.Label82.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label82.Location = New System.Drawing.Point(23, 2)
        Me.Label82.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(1, 928)
        Me.Label82.TabIndex = 456
        Me.Label82.Text = "Label82"
        '
        'Label83
        '
        Me.Label83.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label83.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label83.Location = New System.Drawing.Point(24, 2)
        Me.Label83.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(1210, 1)
        Me.Label83.TabIndex = 455
        Me.Label83.Text = "Label83"
        '
        'Panel2
        '
        Me.Panel2.AutoScroll = True
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.tab16)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 147)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1408, 755)
        Me.Panel2.TabIndex = 117
        '
        'frmForm16TRACES
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1408, 902)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmForm16TRACES"
        Me.Text = "GalreRen e-TDS - TRACES Form 16"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.grpExportAndMerge.ResumeLayout(False)
        Me.grpExportAndMerge.PerformLayout()
        Me.frBulkExport.ResumeLayout(False)
        Me.frBulkExport.PerformLayout()
        Me.tab16.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.sprAnnexureII, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprAnnexureII_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprAnnexureI, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprAnnexureI_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.sprSection10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprSection10_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        CType(Me.sprDeduction, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprDeduction_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    ''' <summary>The controls of this older form that the FY 2018-19 layout lacks: the other-income grid below Part-B (I)
    ''' and the 80C/80CCC/80CCD investment grid under 10(d) of Part-B (II), with the columns their save and load read,
    ''' placed by the scaled controls around them; the text boxes plain, in one row.</summary>
    Private Sub InitializeOlderFormControls()
        Me.sprInvestment = New FarPoint.Win.Spread.FpSpread()
        Me.sprInvestment.Name = "sprInvestment"
        Me.sprInvestment_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.sprInvestment.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprInvestment_Sheet1})
        Me.sprInvestment.Bounds = New System.Drawing.Rectangle(Me.sprSection10.Left, Me.Label101.Bottom + 6, Me.sprSection10.Width, Me.sprDeduction.Top - Me.Label101.Bottom - 12)
        Me.sprInvestment_Sheet1.ColumnCount = 3
        Me.sprInvestment_Sheet1.Columns.Get(0).Label = "Investments"
        Me.sprInvestment_Sheet1.Columns.Get(0).Width = 325.0!
        Me.sprInvestment_Sheet1.Columns.Get(1).Label = "Sections"
        Me.sprInvestment_Sheet1.Columns.Get(2).Label = "Amount"
        Me.TabPage5.Controls.Add(Me.sprInvestment)
        Me.sprOtherIncome = New FarPoint.Win.Spread.FpSpread()
        Me.sprOtherIncome.Name = "sprOtherIncome"
        Me.sprOtherIncome_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.sprOtherIncome.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprOtherIncome_Sheet1})
        Me.sprOtherIncome.Bounds = New System.Drawing.Rectangle(Me.sprSection10.Left, Me.Label78.Bottom + 8, Me.sprSection10.Width, 120)
        Me.sprOtherIncome_Sheet1.ColumnCount = 2
        Me.sprOtherIncome_Sheet1.Columns.Get(0).Label = "Income"
        Me.sprOtherIncome_Sheet1.Columns.Get(0).Width = 325.0!
        Me.sprOtherIncome_Sheet1.Columns.Get(1).Label = "Rs."
        Me.TabPage4.Controls.Add(Me.sprOtherIncome)
        Me.txtDeductible80CCE = New System.Windows.Forms.TextBox()
        Me.txtDeductible80CCE.Name = "txtDeductible80CCE"
        Me.txtDeductible80CCE.Location = New System.Drawing.Point(96, 4)
        Me.txtDeductible80CCE.Size = New System.Drawing.Size(40, 20)
        Me.Controls.Add(Me.txtDeductible80CCE)
        Me.txtEC = New System.Windows.Forms.TextBox()
        Me.txtEC.Name = "txtEC"
        Me.txtEC.Location = New System.Drawing.Point(140, 4)
        Me.txtEC.Size = New System.Drawing.Size(40, 20)
        Me.Controls.Add(Me.txtEC)
        Me.txtGross80CCE = New System.Windows.Forms.TextBox()
        Me.txtGross80CCE.Name = "txtGross80CCE"
        Me.txtGross80CCE.Location = New System.Drawing.Point(184, 4)
        Me.txtGross80CCE.Size = New System.Drawing.Size(40, 20)
        Me.Controls.Add(Me.txtGross80CCE)
        Me.txtOtherChapVIA = New System.Windows.Forms.TextBox()
        Me.txtOtherChapVIA.Name = "txtOtherChapVIA"
        Me.txtOtherChapVIA.Location = New System.Drawing.Point(228, 4)
        Me.txtOtherChapVIA.Size = New System.Drawing.Size(40, 20)
        Me.Controls.Add(Me.txtOtherChapVIA)
        Me.txtSalaryAfterDeduction10 = New System.Windows.Forms.TextBox()
        Me.txtSalaryAfterDeduction10.Name = "txtSalaryAfterDeduction10"
        Me.txtSalaryAfterDeduction10.Location = New System.Drawing.Point(272, 4)
        Me.txtSalaryAfterDeduction10.Size = New System.Drawing.Size(40, 20)
        Me.Controls.Add(Me.txtSalaryAfterDeduction10)
        Me.txtTaxAfterRebate = New System.Windows.Forms.TextBox()
        Me.txtTaxAfterRebate.Name = "txtTaxAfterRebate"
        Me.txtTaxAfterRebate.Location = New System.Drawing.Point(316, 4)
        Me.txtTaxAfterRebate.Size = New System.Drawing.Size(40, 20)
        Me.Controls.Add(Me.txtTaxAfterRebate)
        Me.txtTaxOn11 = New System.Windows.Forms.TextBox()
        Me.txtTaxOn11.Name = "txtTaxOn11"
        Me.txtTaxOn11.Location = New System.Drawing.Point(360, 4)
        Me.txtTaxOn11.Size = New System.Drawing.Size(40, 20)
        Me.Controls.Add(Me.txtTaxOn11)
        Me.txtTotIncome = New System.Windows.Forms.TextBox()
        Me.txtTotIncome.Name = "txtTotIncome"
        Me.txtTotIncome.Location = New System.Drawing.Point(404, 4)
        Me.txtTotIncome.Size = New System.Drawing.Size(40, 20)
        Me.Controls.Add(Me.txtTotIncome)
        Me.txtTotalSalAfterDeduction = New System.Windows.Forms.TextBox()
        Me.txtTotalSalAfterDeduction.Name = "txtTotalSalAfterDeduction"
        Me.txtTotalSalAfterDeduction.Location = New System.Drawing.Point(448, 4)
        Me.txtTotalSalAfterDeduction.Size = New System.Drawing.Size(40, 20)
        Me.Controls.Add(Me.txtTotalSalAfterDeduction)
    End Sub
End Class
