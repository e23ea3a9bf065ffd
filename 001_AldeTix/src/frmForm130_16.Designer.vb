Partial Class frmForm130_16
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmForm130_16))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.frBulkExport = New System.Windows.Forms.GroupBox()
        Me.chkBulkExport = New System.Windows.Forms.CheckBox()
        Me.chkStartCertificate = New System.Windows.Forms.CheckBox()
        Me.chkExportPartBOnly = New System.Windows.Forms.CheckBox()
        Me.txtPath = New System.Windows.Forms.TextBox()
        Me.cmdExit = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmdMergeUtility = New System.Windows.Forms.Button()
        Me.cmdBrowse = New System.Windows.Forms.Button()
        Me.cmdBulkExport = New System.Windows.Forms.Button()
        Me.chkAlwaysStartPartBinNewPage = New System.Windows.Forms.CheckBox()
        Me.chkShowNilTDSCertificate = New System.Windows.Forms.CheckBox()
        Me.btnGenerateCertificate = New System.Windows.Forms.Button()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.cboQ4 = New System.Windows.Forms.ComboBox()
        Me.lblQ4 = New System.Windows.Forms.Label()
        Me.cboQ3 = New System.Windows.Forms.ComboBox()
        Me.lblQ3 = New System.Windows.Forms.Label()
        Me.cboQ2 = New System.Windows.Forms.ComboBox()
        Me.lblQ2 = New System.Windows.Forms.Label()
        Me.cboQ1 = New System.Windows.Forms.ComboBox()
        Me.lblQ1 = New System.Windows.Forms.Label()
        Me.radComputation = New System.Windows.Forms.RadioButton()
        Me.rad24Q = New System.Windows.Forms.RadioButton()
        Me.radManual = New System.Windows.Forms.RadioButton()
        Me.cboCertificateList = New System.Windows.Forms.ComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtTop = New System.Windows.Forms.TextBox()
        Me.txtLeft = New System.Windows.Forms.TextBox()
        Me.Label108 = New System.Windows.Forms.Label()
        Me.Label109 = New System.Windows.Forms.Label()
        Me.lblAssesseeNo = New System.Windows.Forms.Label()
        Me.btnDeleteAll = New System.Windows.Forms.Button()
        Me.btnDeleteSelected = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnPreview = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnExportCertificate = New System.Windows.Forms.Button()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.lblID = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.chkSelectedRecord = New System.Windows.Forms.CheckBox()
        Me.txtCertificateNo = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.chkPreviewPartBOnly = New System.Windows.Forms.CheckBox()
        Me.tab16 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.btnAutoFillReceiptNo = New System.Windows.Forms.Button()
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
        Me.txtVolt = New System.Windows.Forms.TextBox()
        Me.txtComp = New System.Windows.Forms.TextBox()
        Me.Label130 = New System.Windows.Forms.Label()
        Me.Label131 = New System.Windows.Forms.Label()
        Me.txtOtherSplAllow10of14 = New System.Windows.Forms.TextBox()
        Me.Label129 = New System.Windows.Forms.Label()
        Me.Label132 = New System.Windows.Forms.Label()
        Me.cboNewTaxRegime = New System.Windows.Forms.ComboBox()
        Me.txtOtherSection10Exempt = New System.Windows.Forms.TextBox()
        Me.Label112 = New System.Windows.Forms.Label()
        Me.Label111 = New System.Windows.Forms.Label()
        Me.Label110 = New System.Windows.Forms.Label()
        Me.txtHRA10of13A = New System.Windows.Forms.TextBox()
        Me.Label107 = New System.Windows.Forms.Label()
        Me.txtLeaveEncashment10Of10AA = New System.Windows.Forms.TextBox()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.txtCommutedPension10of10A = New System.Windows.Forms.TextBox()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.txtGratuity10of10 = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtTravelConcession10Of5 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtStandardDeduction = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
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
        Me.txtCurrEmployerSalaryAfterUnderSec10Ded = New System.Windows.Forms.TextBox()
        Me.txtTaxablePreviousEmployer = New System.Windows.Forms.TextBox()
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
        Me.txtOtherChapVIAQualifying = New System.Windows.Forms.TextBox()
        Me.txtOtherChapVIAGross = New System.Windows.Forms.TextBox()
        Me.Label128 = New System.Windows.Forms.Label()
        Me.Label127 = New System.Windows.Forms.Label()
        Me.Label126 = New System.Windows.Forms.Label()
        Me.Label125 = New System.Windows.Forms.Label()
        Me.txt80TTADeductible = New System.Windows.Forms.TextBox()
        Me.txt80TTAQualifying = New System.Windows.Forms.TextBox()
        Me.txt80TTAGross = New System.Windows.Forms.TextBox()
        Me.Label124 = New System.Windows.Forms.Label()
        Me.txt80GDeductible = New System.Windows.Forms.TextBox()
        Me.txt80GQualifying = New System.Windows.Forms.TextBox()
        Me.txt80GGross = New System.Windows.Forms.TextBox()
        Me.Label123 = New System.Windows.Forms.Label()
        Me.Label122 = New System.Windows.Forms.Label()
        Me.Label121 = New System.Windows.Forms.Label()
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
        Me.Label115 = New System.Windows.Forms.Label()
        Me.Label104 = New System.Windows.Forms.Label()
        Me.txt80CCEGross = New System.Windows.Forms.TextBox()
        Me.Label103 = New System.Windows.Forms.Label()
        Me.txt80CCD1Gross = New System.Windows.Forms.TextBox()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.txt80CCCGross = New System.Windows.Forms.TextBox()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.txt80CGross = New System.Windows.Forms.TextBox()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.txtTotalOtherSourceIncome = New System.Windows.Forms.TextBox()
        Me.Label114 = New System.Windows.Forms.Label()
        Me.Label113 = New System.Windows.Forms.Label()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.txtTotalOtherIncome = New System.Windows.Forms.TextBox()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.txtGrossTotalIncome = New System.Windows.Forms.TextBox()
        Me.txtTotalHPIncome = New System.Windows.Forms.TextBox()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.txtOtherChapVIADeductible = New System.Windows.Forms.TextBox()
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
        Me.Label91 = New System.Windows.Forms.Label()
        Me.sprDeduction = New FarPoint.Win.Spread.FpSpread()
        Me.sprDeduction_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.btnSaveCustomNoAndStatus = New System.Windows.Forms.Button()
        Me.btnExportRegister = New System.Windows.Forms.Button()
        Me.btnPreviewRegister = New System.Windows.Forms.Button()
        Me.sprRegister = New FarPoint.Win.Spread.FpSpread()
        Me.sprRegister_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1.SuspendLayout()
        Me.frBulkExport.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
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
        Me.TabPage6.SuspendLayout()
        CType(Me.sprRegister, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprRegister_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(517, 36)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 18)
        Me.Label1.TabIndex = 102
        Me.Label1.Text = "Part - A"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.frBulkExport)
        Me.Panel1.Controls.Add(Me.chkAlwaysStartPartBinNewPage)
        Me.Panel1.Controls.Add(Me.chkShowNilTDSCertificate)
        Me.Panel1.Controls.Add(Me.btnGenerateCertificate)
        Me.Panel1.Controls.Add(Me.btnNew)
        Me.Panel1.Controls.Add(Me.cboQ4)
        Me.Panel1.Controls.Add(Me.lblQ4)
        Me.Panel1.Controls.Add(Me.cboQ3)
        Me.Panel1.Controls.Add(Me.lblQ3)
        Me.Panel1.Controls.Add(Me.cboQ2)
        Me.Panel1.Controls.Add(Me.lblQ2)
        Me.Panel1.Controls.Add(Me.cboQ1)
        Me.Panel1.Controls.Add(Me.lblQ1)
        Me.Panel1.Controls.Add(Me.radComputation)
        Me.Panel1.Controls.Add(Me.rad24Q)
        Me.Panel1.Controls.Add(Me.radManual)
        Me.Panel1.Controls.Add(Me.cboCertificateList)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.lblAssesseeNo)
        Me.Panel1.Controls.Add(Me.btnDeleteAll)
        Me.Panel1.Controls.Add(Me.btnDeleteSelected)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Controls.Add(Me.btnPreview)
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Controls.Add(Me.btnExportCertificate)
        Me.Panel1.Controls.Add(Me.Label106)
        Me.Panel1.Controls.Add(Me.lblID)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.chkSelectedRecord)
        Me.Panel1.Controls.Add(Me.txtCertificateNo)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.chkPreviewPartBOnly)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1408, 130)
        Me.Panel1.TabIndex = 115
        '
        'frBulkExport
        '
        Me.frBulkExport.Controls.Add(Me.chkBulkExport)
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
        Me.frBulkExport.Location = New System.Drawing.Point(115, 13)
        Me.frBulkExport.Margin = New System.Windows.Forms.Padding(4)
        Me.frBulkExport.Name = "frBulkExport"
        Me.frBulkExport.Padding = New System.Windows.Forms.Padding(4)
        Me.frBulkExport.Size = New System.Drawing.Size(305, 165)
        Me.frBulkExport.TabIndex = 121
        Me.frBulkExport.TabStop = False
        Me.frBulkExport.Text = "Export TDS Certificate to PDF File"
        Me.frBulkExport.Visible = False
        '
        'chkBulkExport
        '
        Me.chkBulkExport.AutoSize = True
        Me.chkBulkExport.Location = New System.Drawing.Point(84, 88)
        Me.chkBulkExport.Name = "chkBulkExport"
        Me.chkBulkExport.Size = New System.Drawing.Size(18, 17)
        Me.chkBulkExport.TabIndex = 389
        Me.chkBulkExport.UseVisualStyleBackColor = True
        '
        'chkStartCertificate
        '
        Me.chkStartCertificate.AutoSize = True
        Me.chkStartCertificate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkStartCertificate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkStartCertificate.ForeColor = System.Drawing.Color.Black
        Me.chkStartCertificate.Location = New System.Drawing.Point(313, 20)
        Me.chkStartCertificate.Margin = New System.Windows.Forms.Padding(4)
        Me.chkStartCertificate.Name = "chkStartCertificate"
        Me.chkStartCertificate.Size = New System.Drawing.Size(380, 24)
        Me.chkStartCertificate.TabIndex = 388
        Me.chkStartCertificate.Text = "Start Export from Selected Certificate onwards "
        Me.chkStartCertificate.UseVisualStyleBackColor = True
        '
        'chkExportPartBOnly
        '
        Me.chkExportPartBOnly.AutoSize = True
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
        '
        'txtPath
        '
        Me.txtPath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPath.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPath.Location = New System.Drawing.Point(116, 48)
        Me.txtPath.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPath.Name = "txtPath"
        Me.txtPath.Size = New System.Drawing.Size(533, 24)
        Me.txtPath.TabIndex = 386
        '
        'cmdExit
        '
        Me.cmdExit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdExit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExit.ForeColor = System.Drawing.Color.Black
        Me.cmdExit.Location = New System.Drawing.Point(651, 80)
        Me.cmdExit.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(81, 33)
        Me.cmdExit.TabIndex = 125
        Me.cmdExit.Text = "Close"
        Me.cmdExit.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(15, 52)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 20)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Export Path"
        '
        'cmdMergeUtility
        '
        Me.cmdMergeUtility.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdMergeUtility.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdMergeUtility.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMergeUtility.ForeColor = System.Drawing.Color.Black
        Me.cmdMergeUtility.Location = New System.Drawing.Point(492, 80)
        Me.cmdMergeUtility.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdMergeUtility.Name = "cmdMergeUtility"
        Me.cmdMergeUtility.Size = New System.Drawing.Size(157, 33)
        Me.cmdMergeUtility.TabIndex = 124
        Me.cmdMergeUtility.Text = "Open Merge Utility"
        Me.cmdMergeUtility.UseVisualStyleBackColor = True
        '
        'cmdBrowse
        '
        Me.cmdBrowse.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBrowse.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBrowse.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBrowse.ForeColor = System.Drawing.Color.Black
        Me.cmdBrowse.Location = New System.Drawing.Point(651, 44)
        Me.cmdBrowse.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdBrowse.Name = "cmdBrowse"
        Me.cmdBrowse.Size = New System.Drawing.Size(81, 32)
        Me.cmdBrowse.TabIndex = 122
        Me.cmdBrowse.Text = "&Browse"
        Me.cmdBrowse.UseVisualStyleBackColor = True
        '
        'cmdBulkExport
        '
        Me.cmdBulkExport.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBulkExport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBulkExport.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBulkExport.ForeColor = System.Drawing.Color.Black
        Me.cmdBulkExport.Location = New System.Drawing.Point(109, 80)
        Me.cmdBulkExport.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdBulkExport.Name = "cmdBulkExport"
        Me.cmdBulkExport.Size = New System.Drawing.Size(380, 33)
        Me.cmdBulkExport.TabIndex = 123
        Me.cmdBulkExport.Text = "Bulk Export with Digital Signature (USB Token)"
        Me.cmdBulkExport.UseVisualStyleBackColor = True
        '
        'chkAlwaysStartPartBinNewPage
        '
        Me.chkAlwaysStartPartBinNewPage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkAlwaysStartPartBinNewPage.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAlwaysStartPartBinNewPage.ForeColor = System.Drawing.Color.Black
        Me.chkAlwaysStartPartBinNewPage.Location = New System.Drawing.Point(644, 102)
        Me.chkAlwaysStartPartBinNewPage.Margin = New System.Windows.Forms.Padding(4)
        Me.chkAlwaysStartPartBinNewPage.Name = "chkAlwaysStartPartBinNewPage"
        Me.chkAlwaysStartPartBinNewPage.Size = New System.Drawing.Size(312, 28)
        Me.chkAlwaysStartPartBinNewPage.TabIndex = 465
        Me.chkAlwaysStartPartBinNewPage.Text = "Always Start Part-B in New Page"
        Me.chkAlwaysStartPartBinNewPage.UseVisualStyleBackColor = True
        '
        'chkShowNilTDSCertificate
        '
        Me.chkShowNilTDSCertificate.AutoSize = True
        Me.chkShowNilTDSCertificate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkShowNilTDSCertificate.Location = New System.Drawing.Point(8, 44)
        Me.chkShowNilTDSCertificate.Margin = New System.Windows.Forms.Padding(4)
        Me.chkShowNilTDSCertificate.Name = "chkShowNilTDSCertificate"
        Me.chkShowNilTDSCertificate.Size = New System.Drawing.Size(207, 21)
        Me.chkShowNilTDSCertificate.TabIndex = 464
        Me.chkShowNilTDSCertificate.Text = "Show Certificate with Nil TDS"
        Me.chkShowNilTDSCertificate.UseVisualStyleBackColor = True
        '
        'btnGenerateCertificate
        '
        Me.btnGenerateCertificate.BackColor = System.Drawing.Color.Transparent
        Me.btnGenerateCertificate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnGenerateCertificate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGenerateCertificate.Image = CType(resources.GetObject("btnGenerateCertificate.Image"), System.Drawing.Image)
        Me.btnGenerateCertificate.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnGenerateCertificate.Location = New System.Drawing.Point(734, 41)
        Me.btnGenerateCertificate.Margin = New System.Windows.Forms.Padding(4)
        Me.btnGenerateCertificate.Name = "btnGenerateCertificate"
        Me.btnGenerateCertificate.Size = New System.Drawing.Size(249, 31)
        Me.btnGenerateCertificate.TabIndex = 462
        Me.btnGenerateCertificate.Text = "Generate Certificate                 "
        Me.btnGenerateCertificate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnGenerateCertificate.UseVisualStyleBackColor = False
        '
        'btnNew
        '
        Me.btnNew.BackColor = System.Drawing.Color.Transparent
        Me.btnNew.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnNew.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNew.Image = CType(resources.GetObject("btnNew.Image"), System.Drawing.Image)
        Me.btnNew.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnNew.Location = New System.Drawing.Point(647, 41)
        Me.btnNew.Margin = New System.Windows.Forms.Padding(4)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(84, 31)
        Me.btnNew.TabIndex = 461
        Me.btnNew.Text = "&New "
        Me.btnNew.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnNew.UseVisualStyleBackColor = False
        '
        'cboQ4
        '
        Me.cboQ4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboQ4.FormattingEnabled = True
        Me.cboQ4.Items.AddRange(New Object() {"Original", "Revised"})
        Me.cboQ4.Location = New System.Drawing.Point(497, 100)
        Me.cboQ4.Margin = New System.Windows.Forms.Padding(4)
        Me.cboQ4.Name = "cboQ4"
        Me.cboQ4.Size = New System.Drawing.Size(85, 24)
        Me.cboQ4.TabIndex = 460
        '
        'lblQ4
        '
        Me.lblQ4.AutoSize = True
        Me.lblQ4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQ4.ForeColor = System.Drawing.Color.Black
        Me.lblQ4.Location = New System.Drawing.Point(452, 102)
        Me.lblQ4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblQ4.Name = "lblQ4"
        Me.lblQ4.Size = New System.Drawing.Size(31, 20)
        Me.lblQ4.TabIndex = 459
        Me.lblQ4.Text = "Q4"
        '
        'cboQ3
        '
        Me.cboQ3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboQ3.FormattingEnabled = True
        Me.cboQ3.Items.AddRange(New Object() {"Original", "Revised"})
        Me.cboQ3.Location = New System.Drawing.Point(351, 100)
        Me.cboQ3.Margin = New System.Windows.Forms.Padding(4)
        Me.cboQ3.Name = "cboQ3"
        Me.cboQ3.Size = New System.Drawing.Size(85, 24)
        Me.cboQ3.TabIndex = 458
        '
        'lblQ3
        '
        Me.lblQ3.AutoSize = True
        Me.lblQ3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQ3.ForeColor = System.Drawing.Color.Black
        Me.lblQ3.Location = New System.Drawing.Point(309, 102)
        Me.lblQ3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblQ3.Name = "lblQ3"
        Me.lblQ3.Size = New System.Drawing.Size(31, 20)
        Me.lblQ3.TabIndex = 457
        Me.lblQ3.Text = "Q3"
        '
        'cboQ2
        '
        Me.cboQ2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboQ2.FormattingEnabled = True
        Me.cboQ2.Items.AddRange(New Object() {"Original", "Revised"})
        Me.cboQ2.Location = New System.Drawing.Point(201, 101)
        Me.cboQ2.Margin = New System.Windows.Forms.Padding(4)
        Me.cboQ2.Name = "cboQ2"
        Me.cboQ2.Size = New System.Drawing.Size(85, 24)
        Me.cboQ2.TabIndex = 456
        '
        'lblQ2
        '
        Me.lblQ2.AutoSize = True
        Me.lblQ2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQ2.ForeColor = System.Drawing.Color.Black
        Me.lblQ2.Location = New System.Drawing.Point(160, 102)
        Me.lblQ2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblQ2.Name = "lblQ2"
        Me.lblQ2.Size = New System.Drawing.Size(31, 20)
        Me.lblQ2.TabIndex = 455
        Me.lblQ2.Text = "Q2"
        '
        'cboQ1
        '
        Me.cboQ1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboQ1.FormattingEnabled = True
        Me.cboQ1.Items.AddRange(New Object() {"Original", "Revised"})
        Me.cboQ1.Location = New System.Drawing.Point(48, 100)
        Me.cboQ1.Margin = New System.Windows.Forms.Padding(4)
        Me.cboQ1.Name = "cboQ1"
        Me.cboQ1.Size = New System.Drawing.Size(85, 24)
        Me.cboQ1.TabIndex = 454
        '
        'lblQ1
        '
        Me.lblQ1.AutoSize = True
        Me.lblQ1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQ1.ForeColor = System.Drawing.Color.Black
        Me.lblQ1.Location = New System.Drawing.Point(4, 102)
        Me.lblQ1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblQ1.Name = "lblQ1"
        Me.lblQ1.Size = New System.Drawing.Size(31, 20)
        Me.lblQ1.TabIndex = 453
        Me.lblQ1.Text = "Q1"
        '
        'radComputation
        '
        Me.radComputation.AutoSize = True
        Me.radComputation.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.radComputation.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radComputation.Location = New System.Drawing.Point(285, 70)
        Me.radComputation.Margin = New System.Windows.Forms.Padding(4)
        Me.radComputation.Name = "radComputation"
        Me.radComputation.Size = New System.Drawing.Size(278, 24)
        Me.radComputation.TabIndex = 430
        Me.radComputation.TabStop = True
        Me.radComputation.Text = "From Salary Computation Module"
        Me.radComputation.UseVisualStyleBackColor = True
        '
        'rad24Q
        '
        Me.rad24Q.AutoSize = True
        Me.rad24Q.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rad24Q.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rad24Q.Location = New System.Drawing.Point(135, 70)
        Me.rad24Q.Margin = New System.Windows.Forms.Padding(4)
        Me.rad24Q.Name = "rad24Q"
        Me.rad24Q.Size = New System.Drawing.Size(104, 24)
        Me.rad24Q.TabIndex = 429
        Me.rad24Q.TabStop = True
        Me.rad24Q.Text = "From 24Q"
        Me.rad24Q.UseVisualStyleBackColor = True
        '
        'radManual
        '
        Me.radManual.AutoSize = True
        Me.radManual.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.radManual.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radManual.Location = New System.Drawing.Point(8, 70)
        Me.radManual.Margin = New System.Windows.Forms.Padding(4)
        Me.radManual.Name = "radManual"
        Me.radManual.Size = New System.Drawing.Size(83, 24)
        Me.radManual.TabIndex = 428
        Me.radManual.TabStop = True
        Me.radManual.Text = "Manual"
        Me.radManual.UseVisualStyleBackColor = True
        '
        'cboCertificateList
        '
        Me.cboCertificateList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCertificateList.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCertificateList.FormattingEnabled = True
        Me.cboCertificateList.Items.AddRange(New Object() {""})
        Me.cboCertificateList.Location = New System.Drawing.Point(144, 7)
        Me.cboCertificateList.Margin = New System.Windows.Forms.Padding(4)
        Me.cboCertificateList.Name = "cboCertificateList"
        Me.cboCertificateList.Size = New System.Drawing.Size(299, 27)
        Me.cboCertificateList.TabIndex = 427
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.txtTop)
        Me.GroupBox1.Controls.Add(Me.txtLeft)
        Me.GroupBox1.Controls.Add(Me.Label108)
        Me.GroupBox1.Controls.Add(Me.Label109)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(1148, 74)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(176, 52)
        Me.GroupBox1.TabIndex = 426
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Margin (in mm)"
        '
        'txtTop
        '
        Me.txtTop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTop.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTop.Location = New System.Drawing.Point(133, 16)
        Me.txtTop.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTop.Name = "txtTop"
        Me.txtTop.Size = New System.Drawing.Size(31, 24)
        Me.txtTop.TabIndex = 23
        '
        'txtLeft
        '
        Me.txtLeft.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLeft.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLeft.Location = New System.Drawing.Point(59, 16)
        Me.txtLeft.Margin = New System.Windows.Forms.Padding(4)
        Me.txtLeft.Name = "txtLeft"
        Me.txtLeft.Size = New System.Drawing.Size(35, 24)
        Me.txtLeft.TabIndex = 22
        '
        'Label108
        '
        Me.Label108.AutoSize = True
        Me.Label108.Location = New System.Drawing.Point(95, 16)
        Me.Label108.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(34, 18)
        Me.Label108.TabIndex = 11
        Me.Label108.Text = "Top"
        '
        'Label109
        '
        Me.Label109.AutoSize = True
        Me.Label109.Location = New System.Drawing.Point(21, 16)
        Me.Label109.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(32, 18)
        Me.Label109.TabIndex = 10
        Me.Label109.Text = "Left"
        '
        'lblAssesseeNo
        '
        Me.lblAssesseeNo.AutoSize = True
        Me.lblAssesseeNo.Location = New System.Drawing.Point(452, 5)
        Me.lblAssesseeNo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAssesseeNo.Name = "lblAssesseeNo"
        Me.lblAssesseeNo.Size = New System.Drawing.Size(35, 17)
        Me.lblAssesseeNo.TabIndex = 422
        Me.lblAssesseeNo.Text = "ANo"
        Me.lblAssesseeNo.Visible = False
        '
        'btnDeleteAll
        '
        Me.btnDeleteAll.BackColor = System.Drawing.Color.Transparent
        Me.btnDeleteAll.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDeleteAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDeleteAll.Image = CType(resources.GetObject("btnDeleteAll.Image"), System.Drawing.Image)
        Me.btnDeleteAll.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDeleteAll.Location = New System.Drawing.Point(1132, 9)
        Me.btnDeleteAll.Margin = New System.Windows.Forms.Padding(4)
        Me.btnDeleteAll.Name = "btnDeleteAll"
        Me.btnDeleteAll.Size = New System.Drawing.Size(107, 31)
        Me.btnDeleteAll.TabIndex = 421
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
        Me.btnDeleteSelected.Location = New System.Drawing.Point(983, 9)
        Me.btnDeleteSelected.Margin = New System.Windows.Forms.Padding(4)
        Me.btnDeleteSelected.Name = "btnDeleteSelected"
        Me.btnDeleteSelected.Size = New System.Drawing.Size(147, 31)
        Me.btnDeleteSelected.TabIndex = 420
        Me.btnDeleteSelected.Text = "&Delete Selected"
        Me.btnDeleteSelected.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDeleteSelected.UseVisualStyleBackColor = False
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Transparent
        Me.btnSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Image = CType(resources.GetObject("btnSave.Image"), System.Drawing.Image)
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(647, 9)
        Me.btnSave.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(81, 31)
        Me.btnSave.TabIndex = 419
        Me.btnSave.Text = "&Save"
        Me.btnSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'btnPreview
        '
        Me.btnPreview.BackColor = System.Drawing.Color.Transparent
        Me.btnPreview.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPreview.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPreview.Image = CType(resources.GetObject("btnPreview.Image"), System.Drawing.Image)
        Me.btnPreview.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPreview.Location = New System.Drawing.Point(731, 9)
        Me.btnPreview.Margin = New System.Windows.Forms.Padding(4)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(95, 31)
        Me.btnPreview.TabIndex = 417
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
        Me.btnClose.Location = New System.Drawing.Point(1241, 9)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(83, 31)
        Me.btnClose.TabIndex = 408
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
        Me.btnExportCertificate.Location = New System.Drawing.Point(828, 9)
        Me.btnExportCertificate.Margin = New System.Windows.Forms.Padding(4)
        Me.btnExportCertificate.Name = "btnExportCertificate"
        Me.btnExportCertificate.Size = New System.Drawing.Size(152, 31)
        Me.btnExportCertificate.TabIndex = 407
        Me.btnExportCertificate.Text = "Export Certificate"
        Me.btnExportCertificate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnExportCertificate.UseVisualStyleBackColor = False
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label106.ForeColor = System.Drawing.Color.Blue
        Me.Label106.Location = New System.Drawing.Point(493, 11)
        Me.Label106.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(112, 18)
        Me.Label106.TabIndex = 405
        Me.Label106.Text = "Form No. 130"
        '
        'lblID
        '
        Me.lblID.AutoSize = True
        Me.lblID.Location = New System.Drawing.Point(452, 23)
        Me.lblID.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblID.Name = "lblID"
        Me.lblID.Size = New System.Drawing.Size(21, 17)
        Me.lblID.TabIndex = 401
        Me.lblID.Text = "ID"
        Me.lblID.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(4, 11)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(122, 20)
        Me.Label4.TabIndex = 399
        Me.Label4.Text = "Saved Form 16"
        '
        'chkSelectedRecord
        '
        Me.chkSelectedRecord.AutoSize = True
        Me.chkSelectedRecord.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkSelectedRecord.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSelectedRecord.ForeColor = System.Drawing.Color.Black
        Me.chkSelectedRecord.Location = New System.Drawing.Point(644, 75)
        Me.chkSelectedRecord.Margin = New System.Windows.Forms.Padding(4)
        Me.chkSelectedRecord.Name = "chkSelectedRecord"
        Me.chkSelectedRecord.Size = New System.Drawing.Size(265, 24)
        Me.chkSelectedRecord.TabIndex = 393
        Me.chkSelectedRecord.Text = "Preview / Print Selected Record"
        Me.chkSelectedRecord.UseVisualStyleBackColor = True
        '
        'txtCertificateNo
        '
        Me.txtCertificateNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCertificateNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCertificateNo.Location = New System.Drawing.Point(1103, 44)
        Me.txtCertificateNo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCertificateNo.Name = "txtCertificateNo"
        Me.txtCertificateNo.ReadOnly = True
        Me.txtCertificateNo.Size = New System.Drawing.Size(223, 24)
        Me.txtCertificateNo.TabIndex = 0
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(987, 44)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(116, 20)
        Me.Label6.TabIndex = 395
        Me.Label6.Text = "Certificate No."
        '
        'chkPreviewPartBOnly
        '
        Me.chkPreviewPartBOnly.AutoSize = True
        Me.chkPreviewPartBOnly.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkPreviewPartBOnly.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPreviewPartBOnly.ForeColor = System.Drawing.Color.Black
        Me.chkPreviewPartBOnly.Location = New System.Drawing.Point(967, 102)
        Me.chkPreviewPartBOnly.Margin = New System.Windows.Forms.Padding(4)
        Me.chkPreviewPartBOnly.Name = "chkPreviewPartBOnly"
        Me.chkPreviewPartBOnly.Size = New System.Drawing.Size(229, 24)
        Me.chkPreviewPartBOnly.TabIndex = 463
        Me.chkPreviewPartBOnly.Text = "Preview / Print Part-B Only"
        Me.chkPreviewPartBOnly.UseVisualStyleBackColor = True
        Me.chkPreviewPartBOnly.Visible = False
        '
        'tab16
        '
        Me.tab16.Controls.Add(Me.TabPage1)
        Me.tab16.Controls.Add(Me.TabPage2)
        Me.tab16.Controls.Add(Me.TabPage3)
        Me.tab16.Controls.Add(Me.TabPage4)
        Me.tab16.Controls.Add(Me.TabPage5)
        Me.tab16.Controls.Add(Me.TabPage6)
        Me.tab16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tab16.Location = New System.Drawing.Point(4, 0)
        Me.tab16.Margin = New System.Windows.Forms.Padding(4)
        Me.tab16.Name = "tab16"
        Me.tab16.Padding = New System.Drawing.Point(63, 3)
        Me.tab16.SelectedIndex = 0
        Me.tab16.Size = New System.Drawing.Size(1297, 816)
        Me.tab16.TabIndex = 116
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Transparent
        Me.TabPage1.Controls.Add(Me.btnAutoFillReceiptNo)
        Me.TabPage1.Controls.Add(Me.txtTotalOfTotalTaxDeposited)
        Me.TabPage1.Controls.Add(Me.txtAmtPaid5)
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
        Me.TabPage1.Controls.Add(Me.txtCITPin)
        Me.TabPage1.Controls.Add(Me.Label15)
        Me.TabPage1.Controls.Add(Me.Label16)
        Me.TabPage1.Controls.Add(Me.txtCITAddress)
        Me.TabPage1.Controls.Add(Me.Label14)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.txtTAN)
        Me.TabPage1.Controls.Add(Me.txtEmployerPAN)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.txtEmployerAddress)
        Me.TabPage1.Controls.Add(Me.txtEmployerName)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage1.Location = New System.Drawing.Point(4, 29)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage1.Size = New System.Drawing.Size(1289, 783)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "PART A"
        '
        'btnAutoFillReceiptNo
        '
        Me.btnAutoFillReceiptNo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnAutoFillReceiptNo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAutoFillReceiptNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAutoFillReceiptNo.ForeColor = System.Drawing.Color.Black
        Me.btnAutoFillReceiptNo.Location = New System.Drawing.Point(125, 491)
        Me.btnAutoFillReceiptNo.Margin = New System.Windows.Forms.Padding(4)
        Me.btnAutoFillReceiptNo.Name = "btnAutoFillReceiptNo"
        Me.btnAutoFillReceiptNo.Size = New System.Drawing.Size(351, 33)
        Me.btnAutoFillReceiptNo.TabIndex = 474
        Me.btnAutoFillReceiptNo.Text = "Auto Fill Receipt No. from Return Details"
        Me.btnAutoFillReceiptNo.UseVisualStyleBackColor = True
        Me.btnAutoFillReceiptNo.Visible = False
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
    End Sub

End Class
