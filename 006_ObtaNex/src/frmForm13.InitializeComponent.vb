' Part 1 of the layout did not come with the form: it creates the controls, sets the panels and group
' boxes that hold them (the header Panel1 with the year, TDS/TCS choice, margins and buttons; the
' scrolling Panel2 with the form's body; Annexure I's group), the header's own controls and the
' columns of four Annexure I grids (interest on securities, immovable property, rent, lottery
' commission: what their save, load and preview read), then runs parts 2-5
' (InitializeComponentPart2 ... Part5), which place and set the rest.
Partial Class frmForm13

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType1 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim DateTimeCellType1 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblAssesseeNo = New System.Windows.Forms.Label()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnPreview = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.cboAssessmentYear = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.radTDS = New System.Windows.Forms.RadioButton()
        Me.radTCS = New System.Windows.Forms.RadioButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.txtITOffice = New System.Windows.Forms.TextBox()
        Me.txtAssessingOfficer = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.grpTDS = New System.Windows.Forms.Panel()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtRate = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.optNoITDeduction = New System.Windows.Forms.RadioButton()
        Me.cboIncomeSource = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtAddress = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.optITDeduction = New System.Windows.Forms.RadioButton()
        Me.grpTCS = New System.Windows.Forms.Panel()
        Me.txtGoodsRate = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.optLessee = New System.Windows.Forms.RadioButton()
        Me.cboNatureOfContract = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cboGoods = New System.Windows.Forms.ComboBox()
        Me.optBuyer = New System.Windows.Forms.RadioButton()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtSellerAddress = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtSellerName = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtTAN = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtPAN = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtResidentialStatus = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtStatus = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.sprPointVII = New FarPoint.Win.Spread.FpSpread()
        Me.sprPointVII_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.sprPointVI = New FarPoint.Win.Spread.FpSpread()
        Me.sprPointVI_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.sprPointV = New FarPoint.Win.Spread.FpSpread()
        Me.sprPointV_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.sprPointVIII = New FarPoint.Win.Spread.FpSpread()
        Me.sprPointVIII_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.sprPointIX = New FarPoint.Win.Spread.FpSpread()
        Me.sprPointIX_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.mskTCSDate = New System.Windows.Forms.MaskedTextBox()
        Me.mskTDSDate = New System.Windows.Forms.MaskedTextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.mskAdvanceTaxDate = New System.Windows.Forms.MaskedTextBox()
        Me.mskAYPayment = New System.Windows.Forms.MaskedTextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.txtTaxToBePaid = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.txtTotalTax = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.txtTotalIncome = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.txtAddress2 = New System.Windows.Forms.TextBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.txtAddress1 = New System.Windows.Forms.TextBox()
        Me.txtDate = New System.Windows.Forms.MaskedTextBox()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.txtplace = New System.Windows.Forms.TextBox()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.labVerification = New System.Windows.Forms.Label()
        Me.labTrustVeri3 = New System.Windows.Forms.Label()
        Me.txtVerificationTrust = New System.Windows.Forms.TextBox()
        Me.labTrustVeri2 = New System.Windows.Forms.Label()
        Me.txtVerificationTrustee = New System.Windows.Forms.TextBox()
        Me.labTrustVeri1 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.txtExemptIncomeDetails = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.grpAnnexureII = New System.Windows.Forms.GroupBox()
        Me.btnPreviewAnnexureII = New System.Windows.Forms.Button()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.txtAnnexIIDesignation = New System.Windows.Forms.TextBox()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.txtAnnexIIFullName = New System.Windows.Forms.TextBox()
        Me.txtAnnexIIDate = New System.Windows.Forms.MaskedTextBox()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.sprTCSI = New FarPoint.Win.Spread.FpSpread()
        Me.sprTCSScheduleI_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.strAnnexIIHeader = New System.Windows.Forms.Label()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.sprTCSScheduleII = New FarPoint.Win.Spread.FpSpread()
        Me.sprTCSScheduleII_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.grpCollection = New System.Windows.Forms.GroupBox()
        Me.grpAnnI = New System.Windows.Forms.GroupBox()
        Me.sprNotInsuranceCommission = New FarPoint.Win.Spread.FpSpread()
        Me.sprNotInsuranceCommission_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.sprImmovableProperty = New FarPoint.Win.Spread.FpSpread()
        Me.sprImmovableProperty_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.sprII = New FarPoint.Win.Spread.FpSpread()
        Me.sprOtherInterest_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.sprFees = New FarPoint.Win.Spread.FpSpread()
        Me.sprFees_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.sprUnits = New FarPoint.Win.Spread.FpSpread()
        Me.sprUnits_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.sprLotteryCommission = New FarPoint.Win.Spread.FpSpread()
        Me.sprLotteryCommission_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.sprRent = New FarPoint.Win.Spread.FpSpread()
        Me.sprSalari = New FarPoint.Win.Spread.FpSpread()
        Me.sprContract = New FarPoint.Win.Spread.FpSpread()
        Me.sprOtherInterest = New FarPoint.Win.Spread.FpSpread()
        Me.sprDividends = New FarPoint.Win.Spread.FpSpread()
        Me.sprIntOnSecurities = New FarPoint.Win.Spread.FpSpread()
        Me.sprRent_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.sprContract_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.sprInsurenceIII = New FarPoint.Win.Spread.FpSpread()
        Me.sprInsurenceIII_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.sprSalari_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.btnPreviewAnnexureI = New System.Windows.Forms.Button()
        Me.sprDividends_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.txtAnnIAddII = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtAnnIAddI = New System.Windows.Forms.TextBox()
        Me.mskAnn1Date = New System.Windows.Forms.MaskedTextBox()
        Me.sprIntOnSecurities_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.txtAnn1Place = New System.Windows.Forms.TextBox()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.strAnnexIFooter = New System.Windows.Forms.Label()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.strAnnexIHeader = New System.Windows.Forms.Label()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.sprAnnIA = New FarPoint.Win.Spread.FpSpread()
        Me.sprAnnIA_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.btnPreviewAnnexureIA = New System.Windows.Forms.Button()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.sprSalary = New FarPoint.Win.Spread.FpSpread()
        Me.sprIII = New FarPoint.Win.Spread.FpSpread()
        Me.sprInterestOnSecurities = New FarPoint.Win.Spread.FpSpread()
        Me.sprTCSScheduleI = New FarPoint.Win.Spread.FpSpread()
        Me.sprScheduleII = New FarPoint.Win.Spread.FpSpread()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtTop = New System.Windows.Forms.TextBox()
        Me.txtLeft = New System.Windows.Forms.TextBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.grpCollection.SuspendLayout()
        Me.grpAnnI.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.lblAssesseeNo)
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Controls.Add(Me.radTCS)
        Me.Panel1.Controls.Add(Me.radTDS)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label106)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.cboAssessmentYear)
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Controls.Add(Me.btnPrint)
        Me.Panel1.Controls.Add(Me.btnPreview)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1224, 104)
        Me.Panel1.TabIndex = 0
        '
        'lblAssesseeNo
        '
        Me.lblAssesseeNo.AutoSize = True
        Me.lblAssesseeNo.BackColor = System.Drawing.Color.Transparent
        Me.lblAssesseeNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAssesseeNo.Location = New System.Drawing.Point(1000, 44)
        Me.lblAssesseeNo.Name = "lblAssesseeNo"
        Me.lblAssesseeNo.Size = New System.Drawing.Size(36, 17)
        Me.lblAssesseeNo.TabIndex = 12
        Me.lblAssesseeNo.Text = "ANo"
        Me.lblAssesseeNo.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.txtTop)
        Me.GroupBox2.Controls.Add(Me.txtLeft)
        Me.GroupBox2.Controls.Add(Me.Label58)
        Me.GroupBox2.Controls.Add(Me.Label59)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(262, 2)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(200, 50)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Margin  (in mm)"
        '
        'txtTop
        '
        Me.txtTop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTop.Location = New System.Drawing.Point(148, 20)
        Me.txtTop.Name = "txtTop"
        Me.txtTop.Size = New System.Drawing.Size(44, 24)
        Me.txtTop.TabIndex = 1
        '
        'txtLeft
        '
        Me.txtLeft.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLeft.Location = New System.Drawing.Point(48, 20)
        Me.txtLeft.Name = "txtLeft"
        Me.txtLeft.Size = New System.Drawing.Size(44, 24)
        Me.txtLeft.TabIndex = 0
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.BackColor = System.Drawing.Color.Transparent
        Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.Location = New System.Drawing.Point(104, 23)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(32, 18)
        Me.Label58.TabIndex = 2
        Me.Label58.Text = "Top"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.BackColor = System.Drawing.Color.Transparent
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.Location = New System.Drawing.Point(8, 23)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(33, 18)
        Me.Label59.TabIndex = 3
        Me.Label59.Text = "Left"
        '
        'radTCS
        '
        Me.radTCS.AutoSize = True
        Me.radTCS.BackColor = System.Drawing.Color.Transparent
        Me.radTCS.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radTCS.Location = New System.Drawing.Point(12, 70)
        Me.radTCS.Name = "radTCS"
        Me.radTCS.Size = New System.Drawing.Size(240, 24)
        Me.radTCS.TabIndex = 2
        Me.radTCS.Text = "TCS - Section 206C(9)"
        Me.radTCS.UseVisualStyleBackColor = False
        '
        'radTDS
        '
        Me.radTDS.AutoSize = True
        Me.radTDS.BackColor = System.Drawing.Color.Transparent
        Me.radTDS.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radTDS.Location = New System.Drawing.Point(12, 44)
        Me.radTDS.Name = "radTDS"
        Me.radTDS.Size = New System.Drawing.Size(240, 24)
        Me.radTDS.TabIndex = 1
        Me.radTDS.Text = "TDS - Section 197"
        Me.radTDS.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(262, 56)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(720, 42)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Application by a person for a certificate under section 197 and/or 206C(9) of the Income-tax Act, 1961, for no " & _
    "deduction/collection of tax or deduction/collection of tax at a lower rate"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.BackColor = System.Drawing.Color.Transparent
        Me.Label106.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label106.Location = New System.Drawing.Point(560, 32)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(124, 19)
        Me.Label106.TabIndex = 8
        Me.Label106.Text = "[See rule 28AA(1)]"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(556, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(132, 23)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "FORM NO. 13"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(8, 12)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(116, 20)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "Assessment Year"
        '
        'cboAssessmentYear
        '
        Me.cboAssessmentYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboAssessmentYear.FormattingEnabled = True
        Me.cboAssessmentYear.Location = New System.Drawing.Point(142, 8)
        Me.cboAssessmentYear.Name = "cboAssessmentYear"
        Me.cboAssessmentYear.Size = New System.Drawing.Size(112, 24)
        Me.cboAssessmentYear.TabIndex = 0
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Location = New System.Drawing.Point(1124, 6)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(80, 30)
        Me.btnClose.TabIndex = 7
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'btnPrint
        '
        Me.btnPrint.BackColor = System.Drawing.Color.Transparent
        Me.btnPrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrint.Location = New System.Drawing.Point(1042, 6)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(80, 30)
        Me.btnPrint.TabIndex = 6
        Me.btnPrint.Text = "&Print"
        Me.btnPrint.UseVisualStyleBackColor = False
        '
        'btnPreview
        '
        Me.btnPreview.BackColor = System.Drawing.Color.Transparent
        Me.btnPreview.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPreview.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPreview.Location = New System.Drawing.Point(960, 6)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(80, 30)
        Me.btnPreview.TabIndex = 5
        Me.btnPreview.Text = "Pre&view"
        Me.btnPreview.UseVisualStyleBackColor = False
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Transparent
        Me.btnSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Location = New System.Drawing.Point(878, 6)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(80, 30)
        Me.btnSave.TabIndex = 4
        Me.btnSave.Text = "&Save"
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.AutoScroll = True
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.grpCollection)
        Me.Panel2.Controls.Add(Me.grpAnnexureII)
        Me.Panel2.Controls.Add(Me.Label49)
        Me.Panel2.Controls.Add(Me.txtExemptIncomeDetails)
        Me.Panel2.Controls.Add(Me.Label50)
        Me.Panel2.Controls.Add(Me.labTrustVeri1)
        Me.Panel2.Controls.Add(Me.txtVerificationTrustee)
        Me.Panel2.Controls.Add(Me.labTrustVeri2)
        Me.Panel2.Controls.Add(Me.txtVerificationTrust)
        Me.Panel2.Controls.Add(Me.labTrustVeri3)
        Me.Panel2.Controls.Add(Me.labVerification)
        Me.Panel2.Controls.Add(Me.Label55)
        Me.Panel2.Controls.Add(Me.Label102)
        Me.Panel2.Controls.Add(Me.txtplace)
        Me.Panel2.Controls.Add(Me.Label101)
        Me.Panel2.Controls.Add(Me.txtDate)
        Me.Panel2.Controls.Add(Me.txtAddress1)
        Me.Panel2.Controls.Add(Me.Label56)
        Me.Panel2.Controls.Add(Me.txtAddress2)
        Me.Panel2.Controls.Add(Me.Label42)
        Me.Panel2.Controls.Add(Me.Label41)
        Me.Panel2.Controls.Add(Me.txtTotalIncome)
        Me.Panel2.Controls.Add(Me.Label40)
        Me.Panel2.Controls.Add(Me.txtTotalTax)
        Me.Panel2.Controls.Add(Me.Label39)
        Me.Panel2.Controls.Add(Me.txtTaxToBePaid)
        Me.Panel2.Controls.Add(Me.Label38)
        Me.Panel2.Controls.Add(Me.Label43)
        Me.Panel2.Controls.Add(Me.mskAYPayment)
        Me.Panel2.Controls.Add(Me.mskAdvanceTaxDate)
        Me.Panel2.Controls.Add(Me.Label44)
        Me.Panel2.Controls.Add(Me.Label45)
        Me.Panel2.Controls.Add(Me.Label46)
        Me.Panel2.Controls.Add(Me.Label47)
        Me.Panel2.Controls.Add(Me.Label48)
        Me.Panel2.Controls.Add(Me.mskTDSDate)
        Me.Panel2.Controls.Add(Me.mskTCSDate)
        Me.Panel2.Controls.Add(Me.Label37)
        Me.Panel2.Controls.Add(Me.sprPointIX)
        Me.Panel2.Controls.Add(Me.sprPointVIII)
        Me.Panel2.Controls.Add(Me.Label36)
        Me.Panel2.Controls.Add(Me.sprPointV)
        Me.Panel2.Controls.Add(Me.Label34)
        Me.Panel2.Controls.Add(Me.sprPointVI)
        Me.Panel2.Controls.Add(Me.Label35)
        Me.Panel2.Controls.Add(Me.sprPointVII)
        Me.Panel2.Controls.Add(Me.Label22)
        Me.Panel2.Controls.Add(Me.Label28)
        Me.Panel2.Controls.Add(Me.Label29)
        Me.Panel2.Controls.Add(Me.txtStatus)
        Me.Panel2.Controls.Add(Me.Label30)
        Me.Panel2.Controls.Add(Me.txtResidentialStatus)
        Me.Panel2.Controls.Add(Me.Label31)
        Me.Panel2.Controls.Add(Me.txtPAN)
        Me.Panel2.Controls.Add(Me.Label32)
        Me.Panel2.Controls.Add(Me.txtTAN)
        Me.Panel2.Controls.Add(Me.Label33)
        Me.Panel2.Controls.Add(Me.grpTCS)
        Me.Panel2.Controls.Add(Me.grpTDS)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.txtAssessingOfficer)
        Me.Panel2.Controls.Add(Me.txtITOffice)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 104)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1224, 808)
        Me.Panel2.TabIndex = 1
        '
        'grpCollection
        '
        Me.grpCollection.BackColor = System.Drawing.Color.Transparent
        Me.grpCollection.Controls.Add(Me.grpAnnI)
        Me.grpCollection.Controls.Add(Me.GroupBox4)
        Me.grpCollection.Location = New System.Drawing.Point(9, 2145)
        Me.grpCollection.Name = "grpCollection"
        Me.grpCollection.Size = New System.Drawing.Size(1172, 668)
        Me.grpCollection.TabIndex = 487
        Me.grpCollection.TabStop = False
        '
        'grpAnnI
        '
        Me.grpAnnI.BackColor = System.Drawing.Color.Transparent
        Me.grpAnnI.Controls.Add(Me.sprIntOnSecurities)
        Me.grpAnnI.Controls.Add(Me.sprImmovableProperty)
        Me.grpAnnI.Controls.Add(Me.sprRent)
        Me.grpAnnI.Controls.Add(Me.sprLotteryCommission)
        Me.grpAnnI.Controls.Add(Me.sprInsurenceIII)
        Me.grpAnnI.Controls.Add(Me.sprNotInsuranceCommission)
        Me.grpAnnI.Controls.Add(Me.sprContract)
        Me.grpAnnI.Controls.Add(Me.sprUnits)
        Me.grpAnnI.Controls.Add(Me.sprDividends)
        Me.grpAnnI.Controls.Add(Me.sprOtherInterest)
        Me.grpAnnI.Controls.Add(Me.sprFees)
        Me.grpAnnI.Controls.Add(Me.sprSalari)
        Me.grpAnnI.Controls.Add(Me.btnPreviewAnnexureI)
        Me.grpAnnI.Controls.Add(Me.txtAnnIAddII)
        Me.grpAnnI.Controls.Add(Me.Label7)
        Me.grpAnnI.Controls.Add(Me.txtAnnIAddI)
        Me.grpAnnI.Controls.Add(Me.mskAnn1Date)
        Me.grpAnnI.Controls.Add(Me.Label75)
        Me.grpAnnI.Controls.Add(Me.txtAnn1Place)
        Me.grpAnnI.Controls.Add(Me.Label76)
        Me.grpAnnI.Controls.Add(Me.strAnnexIFooter)
        Me.grpAnnI.Controls.Add(Me.Label78)
        Me.grpAnnI.Controls.Add(Me.strAnnexIHeader)
        Me.grpAnnI.Controls.Add(Me.Label80)
        Me.grpAnnI.Location = New System.Drawing.Point(8, 4)
        Me.grpAnnI.Name = "grpAnnI"
        Me.grpAnnI.Size = New System.Drawing.Size(1156, 326)
        Me.grpAnnI.TabIndex = 0
        Me.grpAnnI.TabStop = False
        '
        'sprIntOnSecurities
        '
        Me.sprIntOnSecurities.Location = New System.Drawing.Point(112, 66)
        Me.sprIntOnSecurities.Name = "sprIntOnSecurities"
        Me.sprIntOnSecurities.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprIntOnSecurities_Sheet1})
        Me.sprIntOnSecurities.Size = New System.Drawing.Size(12, 34)
        Me.sprIntOnSecurities.TabIndex = 489
        Me.sprIntOnSecurities.Visible = False
        '
        'sprImmovableProperty
        '
        Me.sprImmovableProperty.Location = New System.Drawing.Point(127, 66)
        Me.sprImmovableProperty.Name = "sprImmovableProperty"
        Me.sprImmovableProperty.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprImmovableProperty_Sheet1})
        Me.sprImmovableProperty.Size = New System.Drawing.Size(12, 34)
        Me.sprImmovableProperty.TabIndex = 490
        Me.sprImmovableProperty.Visible = False
        '
        'sprRent
        '
        Me.sprRent.Location = New System.Drawing.Point(142, 66)
        Me.sprRent.Name = "sprRent"
        Me.sprRent.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprRent_Sheet1})
        Me.sprRent.Size = New System.Drawing.Size(12, 34)
        Me.sprRent.TabIndex = 491
        Me.sprRent.Visible = False
        '
        'sprLotteryCommission
        '
        Me.sprLotteryCommission.Location = New System.Drawing.Point(170, 66)
        Me.sprLotteryCommission.Name = "sprLotteryCommission"
        Me.sprLotteryCommission.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprLotteryCommission_Sheet1})
        Me.sprLotteryCommission.Size = New System.Drawing.Size(12, 34)
        Me.sprLotteryCommission.TabIndex = 492
        Me.sprLotteryCommission.Visible = False
        TextCellType1.Multiline = True
        TextCellType1.WordWrap = True
        NumberCellType1.DecimalPlaces = 0
        NumberCellType1.MaximumValue = 99999999999999.0R
        NumberCellType1.MinimumValue = -99999999999999.0R
        DateTimeCellType1.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType1.UserDefinedFormat = "dd/MM/yyyy"
        '
        'sprIntOnSecurities_Sheet1
        '
        Me.sprIntOnSecurities_Sheet1.Reset()
        Me.sprIntOnSecurities_Sheet1.SheetName = "Sheet1"
        Me.sprIntOnSecurities_Sheet1.ColumnCount = 5
        Me.sprIntOnSecurities_Sheet1.RowCount = 1
        Me.sprIntOnSecurities_Sheet1.ColumnHeader.Rows.Get(0).Height = 44.0!
        Me.sprIntOnSecurities_Sheet1.Columns.Get(0).CellType = TextCellType1
        Me.sprIntOnSecurities_Sheet1.Columns.Get(0).Label = "Description of securities"
        Me.sprIntOnSecurities_Sheet1.Columns.Get(0).Width = 290.0!
        Me.sprIntOnSecurities_Sheet1.Columns.Get(1).CellType = TextCellType1
        Me.sprIntOnSecurities_Sheet1.Columns.Get(1).Label = "Number of securities"
        Me.sprIntOnSecurities_Sheet1.Columns.Get(1).Width = 110.0!
        Me.sprIntOnSecurities_Sheet1.Columns.Get(2).CellType = DateTimeCellType1
        Me.sprIntOnSecurities_Sheet1.Columns.Get(2).Label = "Date of securities"
        Me.sprIntOnSecurities_Sheet1.Columns.Get(2).Width = 110.0!
        Me.sprIntOnSecurities_Sheet1.Columns.Get(3).CellType = NumberCellType1
        Me.sprIntOnSecurities_Sheet1.Columns.Get(3).Label = "Amount of securities"
        Me.sprIntOnSecurities_Sheet1.Columns.Get(3).Width = 150.0!
        Me.sprIntOnSecurities_Sheet1.Columns.Get(4).CellType = NumberCellType1
        Me.sprIntOnSecurities_Sheet1.Columns.Get(4).Label = "Estimated amount of interest to be received"
        Me.sprIntOnSecurities_Sheet1.Columns.Get(4).Width = 170.0!
        Me.sprIntOnSecurities_Sheet1.RowHeader.Columns.Get(0).Width = 0.0!
        Me.sprIntOnSecurities_Sheet1.Rows.Get(0).Height = 62.0!
        '
        'sprImmovableProperty_Sheet1
        '
        Me.sprImmovableProperty_Sheet1.Reset()
        Me.sprImmovableProperty_Sheet1.SheetName = "Sheet1"
        Me.sprImmovableProperty_Sheet1.ColumnCount = 2
        Me.sprImmovableProperty_Sheet1.RowCount = 1
        Me.sprImmovableProperty_Sheet1.ColumnHeader.Rows.Get(0).Height = 44.0!
        Me.sprImmovableProperty_Sheet1.Columns.Get(0).CellType = TextCellType1
        Me.sprImmovableProperty_Sheet1.Columns.Get(0).Label = "Name and address of the person responsible for paying compensation on acquisition of immovable property"
        Me.sprImmovableProperty_Sheet1.Columns.Get(0).Width = 502.0!
        Me.sprImmovableProperty_Sheet1.Columns.Get(1).CellType = NumberCellType1
        Me.sprImmovableProperty_Sheet1.Columns.Get(1).Label = "Estimated amount of compensation to be received"
        Me.sprImmovableProperty_Sheet1.Columns.Get(1).Width = 257.0!
        Me.sprImmovableProperty_Sheet1.RowHeader.Columns.Get(0).Width = 0.0!
        Me.sprImmovableProperty_Sheet1.Rows.Get(0).Height = 62.0!
        '
        'sprRent_Sheet1
        '
        Me.sprRent_Sheet1.Reset()
        Me.sprRent_Sheet1.SheetName = "Sheet1"
        Me.sprRent_Sheet1.ColumnCount = 2
        Me.sprRent_Sheet1.RowCount = 1
        Me.sprRent_Sheet1.ColumnHeader.Rows.Get(0).Height = 44.0!
        Me.sprRent_Sheet1.Columns.Get(0).CellType = TextCellType1
        Me.sprRent_Sheet1.Columns.Get(0).Label = "Name and address of the person responsible for paying rent"
        Me.sprRent_Sheet1.Columns.Get(0).Width = 502.0!
        Me.sprRent_Sheet1.Columns.Get(1).CellType = NumberCellType1
        Me.sprRent_Sheet1.Columns.Get(1).Label = "Estimated amount of rent to be received"
        Me.sprRent_Sheet1.Columns.Get(1).Width = 257.0!
        Me.sprRent_Sheet1.RowHeader.Columns.Get(0).Width = 0.0!
        Me.sprRent_Sheet1.Rows.Get(0).Height = 62.0!
        '
        'sprLotteryCommission_Sheet1
        '
        Me.sprLotteryCommission_Sheet1.Reset()
        Me.sprLotteryCommission_Sheet1.SheetName = "Sheet1"
        Me.sprLotteryCommission_Sheet1.ColumnCount = 2
        Me.sprLotteryCommission_Sheet1.RowCount = 1
        Me.sprLotteryCommission_Sheet1.ColumnHeader.Rows.Get(0).Height = 44.0!
        Me.sprLotteryCommission_Sheet1.Columns.Get(0).CellType = TextCellType1
        Me.sprLotteryCommission_Sheet1.Columns.Get(0).Label = "Name and address of the person responsible for paying commission on the sale of lottery tickets"
        Me.sprLotteryCommission_Sheet1.Columns.Get(0).Width = 502.0!
        Me.sprLotteryCommission_Sheet1.Columns.Get(1).CellType = NumberCellType1
        Me.sprLotteryCommission_Sheet1.Columns.Get(1).Label = "Estimated amount of commission on the sale of lottery tickets to be received"
        Me.sprLotteryCommission_Sheet1.Columns.Get(1).Width = 257.0!
        Me.sprLotteryCommission_Sheet1.RowHeader.Columns.Get(0).Width = 0.0!
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
    End Sub

End Class
