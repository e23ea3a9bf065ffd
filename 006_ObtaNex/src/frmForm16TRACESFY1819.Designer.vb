Partial Class frmForm16TRACESFY1819
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmForm16TRACESFY1819))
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
        Me.chkBulkExport = New System.Windows.Forms.CheckBox()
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
        Me.Label132 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.cboNewTaxRegime = New System.Windows.Forms.ComboBox()
        Me.Label131 = New System.Windows.Forms.Label()
        Me.Label115 = New System.Windows.Forms.Label()
        Me.txtOtherSection10Exempt = New System.Windows.Forms.TextBox()
        Me.Label114 = New System.Windows.Forms.Label()
        Me.Label110 = New System.Windows.Forms.Label()
        Me.txtHRA10of13A = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtLeaveEncashment10Of10AA = New System.Windows.Forms.TextBox()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.txtCommutedPension10of10A = New System.Windows.Forms.TextBox()
        Me.Label111 = New System.Windows.Forms.Label()
        Me.txtGratuity10of10 = New System.Windows.Forms.TextBox()
        Me.Label112 = New System.Windows.Forms.Label()
        Me.txtTravelConcession10Of5 = New System.Windows.Forms.TextBox()
        Me.Label113 = New System.Windows.Forms.Label()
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
        Me.txtCurrEmployerSalaryAfterUnderSec10Ded = New System.Windows.Forms.TextBox()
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
        Me.Label130 = New System.Windows.Forms.Label()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.Label129 = New System.Windows.Forms.Label()
        Me.Label127 = New System.Windows.Forms.Label()
        Me.Label128 = New System.Windows.Forms.Label()
        Me.txtOtherChapVIAQualifying = New System.Windows.Forms.TextBox()
        Me.txtOtherChapVIAGross = New System.Windows.Forms.TextBox()
        Me.Label126 = New System.Windows.Forms.Label()
        Me.txtOtherChapVIADeductible = New System.Windows.Forms.TextBox()
        Me.txt80TTADeductible = New System.Windows.Forms.TextBox()
        Me.txt80TTAQualifying = New System.Windows.Forms.TextBox()
        Me.txt80TTAGross = New System.Windows.Forms.TextBox()
        Me.Label124 = New System.Windows.Forms.Label()
        Me.txt80GDeductible = New System.Windows.Forms.TextBox()
        Me.txt80GQualifying = New System.Windows.Forms.TextBox()
        Me.txt80GGross = New System.Windows.Forms.TextBox()
        Me.Label123 = New System.Windows.Forms.Label()
        Me.Label120 = New System.Windows.Forms.Label()
        Me.txt80EDeductible = New System.Windows.Forms.TextBox()
        Me.txt80EGross = New System.Windows.Forms.TextBox()
        Me.Label119 = New System.Windows.Forms.Label()
        Me.txt80DDeductible = New System.Windows.Forms.TextBox()
        Me.txt80DGross = New System.Windows.Forms.TextBox()
        Me.Label118 = New System.Windows.Forms.Label()
        Me.txt80CCD2Deductible = New System.Windows.Forms.TextBox()
        Me.txt80CCD2Gross = New System.Windows.Forms.TextBox()
        Me.Label117 = New System.Windows.Forms.Label()
        Me.txt80CCD1BDeductible = New System.Windows.Forms.TextBox()
        Me.txt80CCD1BGross = New System.Windows.Forms.TextBox()
        Me.Label116 = New System.Windows.Forms.Label()
        Me.txt80CCEDeductible = New System.Windows.Forms.TextBox()
        Me.txt80CCD1Deductible = New System.Windows.Forms.TextBox()
        Me.txt80CCCDeductible = New System.Windows.Forms.TextBox()
        Me.txt80CDeductible = New System.Windows.Forms.TextBox()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.Label104 = New System.Windows.Forms.Label()
        Me.txt80CCEGross = New System.Windows.Forms.TextBox()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.txt80CCD1Gross = New System.Windows.Forms.TextBox()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.txt80CCCGross = New System.Windows.Forms.TextBox()
        Me.Label121 = New System.Windows.Forms.Label()
        Me.txt80CGross = New System.Windows.Forms.TextBox()
        Me.Label122 = New System.Windows.Forms.Label()
        Me.Label125 = New System.Windows.Forms.Label()
        Me.txtTotalOtherSourceIncome = New System.Windows.Forms.TextBox()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.txtTotalOtherIncome = New System.Windows.Forms.TextBox()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.txtGrossTotalIncome = New System.Windows.Forms.TextBox()
        Me.txtTotalHPIncome = New System.Windows.Forms.TextBox()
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
        Me.txtHealthEduCess = New System.Windows.Forms.TextBox()
        Me.txtSurcharge = New System.Windows.Forms.TextBox()
        Me.txtRebate87A = New System.Windows.Forms.TextBox()
        Me.txtTaxOnTotalIncome = New System.Windows.Forms.TextBox()
        Me.txtTotalTaxableIncome = New System.Windows.Forms.TextBox()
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
        Me.frBulkExport.Controls.Add(Me.chkBulkExport)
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
        'chkBulkExport
        Me.chkBulkExport.AutoSize = True
        Me.chkBulkExport.Location = New System.Drawing.Point(171, 186)
        Me.chkBulkExport.Name = "chkBulkExport"
        Me.chkBulkExport.Size = New System.Drawing.Size(18, 17)
        Me.chkBulkExport.TabIndex = 396
        Me.chkBulkExport.UseVisualStyleBackColor = True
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
    End Sub
End Class
