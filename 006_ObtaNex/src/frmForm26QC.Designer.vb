Partial Class frmForm26QC
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim NumberCellType1 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim DateTimeCellType1 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmForm26QC))
        Dim NumberCellType2 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType3 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim MaskCellType1 As FarPoint.Win.Spread.CellType.MaskCellType = New FarPoint.Win.Spread.CellType.MaskCellType()
        Me.cboMonth = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.optMajor2 = New System.Windows.Forms.RadioButton()
        Me.optMajor1 = New System.Windows.Forms.RadioButton()
        Me.tab26QC = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.cboLandlord = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtLandlordMobileNo = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtLandlordEmail = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtLandlordPIN = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.cboLandlordState = New System.Windows.Forms.ComboBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtLandlordCity = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtLandlordRoad = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtLandlordFlat = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtLandlordPremises = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtLandlordFullName = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.cboLandlordPANCategory = New System.Windows.Forms.ComboBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtLandlordPAN = New System.Windows.Forms.MaskedTextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.cboTenant = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtTenantMobileNo = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtTenantEmail = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtTenantPIN = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.cboTenantState = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtTenantCity = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.txtTenantRoad = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtTenantFlat = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.txtTenantPremises = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtTenantFullName = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cboTenantPANCategory = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtTenantPAN = New System.Windows.Forms.MaskedTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmdFill2 = New System.Windows.Forms.Button()
        Me.cmdFill1 = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.btnPreviewPrintTable = New System.Windows.Forms.Button()
        Me.txtAckNo = New System.Windows.Forms.TextBox()
        Me.txtAmtInWords = New System.Windows.Forms.TextBox()
        Me.txtTotalPayment = New System.Windows.Forms.TextBox()
        Me.txtFee = New System.Windows.Forms.TextBox()
        Me.txtInterest = New System.Windows.Forms.TextBox()
        Me.txtTDS = New System.Windows.Forms.TextBox()
        Me.txtTDSPer = New System.Windows.Forms.TextBox()
        Me.txtTotalAmtPaid = New System.Windows.Forms.TextBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.chketaxPayment = New System.Windows.Forms.CheckBox()
        Me.chkSimultaneousetax = New System.Windows.Forms.CheckBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.txtDepositDate = New System.Windows.Forms.MaskedTextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.sprPaymentDetails = New FarPoint.Win.Spread.FpSpread()
        Me.sprPaymentDetails_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.txtTotalConsideration = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.txtPropertyPIN = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.txtRentPaidinLastMonth = New System.Windows.Forms.TextBox()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.txtRentPayable = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtPeriodofTenancy = New System.Windows.Forms.TextBox()
        Me.txtPropertyCity = New System.Windows.Forms.TextBox()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.txtPropertyFlat = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.cboPayementType = New System.Windows.Forms.ComboBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.txtAgreementDate = New System.Windows.Forms.MaskedTextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.cboTypeofRentedCategory = New System.Windows.Forms.ComboBox()
        Me.cboPropertyState = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.txtPropertyRoad = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txtPropertyPremises = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.picChrome = New System.Windows.Forms.PictureBox()
        Me.lbl26QCOnlineCorrection = New System.Windows.Forms.LinkLabel()
        Me.btnDemandPayment = New System.Windows.Forms.Button()
        Me.btnEPaymentSubSequent = New System.Windows.Forms.Button()
        Me.btnEPayment = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnPreview = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.lblFY = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtTop = New System.Windows.Forms.TextBox()
        Me.txtLeft = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.tab26QC.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.sprPaymentDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprPaymentDetails_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.picChrome, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'cboMonth
        '
        Me.cboMonth.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMonth.FormattingEnabled = True
        Me.cboMonth.Items.AddRange(New Object() {"Apr", "May", "Jun", "Jul", "Aug", "Sep", "Oct", "Nov", "Dec", "Jan", "Feb", "Mar"})
        Me.cboMonth.Location = New System.Drawing.Point(139, 34)
        Me.cboMonth.Margin = New System.Windows.Forms.Padding(4)
        Me.cboMonth.Name = "cboMonth"
        Me.cboMonth.Size = New System.Drawing.Size(144, 27)
        Me.cboMonth.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(5, 38)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 20)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "Month"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(296, 31)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(440, 18)
        Me.Label3.TabIndex = 73
        Me.Label3.Text = "Challan –Cum – Statement of deduction of tax under section 194-IB"
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label106.Location = New System.Drawing.Point(445, 7)
        Me.Label106.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(163, 25)
        Me.Label106.TabIndex = 72
        Me.Label106.Text = "Form No. 26QC"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(328, 48)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(387, 18)
        Me.Label4.TabIndex = 74
        Me.Label4.Text = "[ See section 194-IB, rule 30(2B and 6B) and rule 31A(4B)]"
        '
        'optMajor2
        '
        Me.optMajor2.AutoSize = True
        Me.optMajor2.Checked = True
        Me.optMajor2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.optMajor2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optMajor2.ForeColor = System.Drawing.Color.Black
        Me.optMajor2.Location = New System.Drawing.Point(571, 71)
        Me.optMajor2.Margin = New System.Windows.Forms.Padding(4)
        Me.optMajor2.Name = "optMajor2"
        Me.optMajor2.Size = New System.Drawing.Size(370, 22)
        Me.optMajor2.TabIndex = 9
        Me.optMajor2.TabStop = True
        Me.optMajor2.Text = "(0021) Income - Tax (Other Than Companies)"
        Me.optMajor2.UseVisualStyleBackColor = True
        '
        'optMajor1
        '
        Me.optMajor1.AutoSize = True
        Me.optMajor1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.optMajor1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optMajor1.ForeColor = System.Drawing.Color.Black
        Me.optMajor1.Location = New System.Drawing.Point(16, 70)
        Me.optMajor1.Margin = New System.Windows.Forms.Padding(4)
        Me.optMajor1.Name = "optMajor1"
        Me.optMajor1.Size = New System.Drawing.Size(435, 22)
        Me.optMajor1.TabIndex = 8
        Me.optMajor1.Text = "(0020) Income - Tax On Companies (Corporation Tax)"
        Me.optMajor1.UseVisualStyleBackColor = True
        '
        'tab26QC
        '
        Me.tab26QC.Controls.Add(Me.TabPage1)
        Me.tab26QC.Controls.Add(Me.TabPage2)
        Me.tab26QC.Controls.Add(Me.TabPage3)
        Me.tab26QC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tab26QC.Location = New System.Drawing.Point(3, 4)
        Me.tab26QC.Margin = New System.Windows.Forms.Padding(4)
        Me.tab26QC.Name = "tab26QC"
        Me.tab26QC.SelectedIndex = 0
        Me.tab26QC.Size = New System.Drawing.Size(1340, 644)
        Me.tab26QC.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Transparent
        Me.TabPage1.Controls.Add(Me.cboLandlord)
        Me.TabPage1.Controls.Add(Me.Label21)
        Me.TabPage1.Controls.Add(Me.txtLandlordMobileNo)
        Me.TabPage1.Controls.Add(Me.Label22)
        Me.TabPage1.Controls.Add(Me.txtLandlordEmail)
        Me.TabPage1.Controls.Add(Me.Label23)
        Me.TabPage1.Controls.Add(Me.txtLandlordPIN)
        Me.TabPage1.Controls.Add(Me.Label24)
        Me.TabPage1.Controls.Add(Me.cboLandlordState)
        Me.TabPage1.Controls.Add(Me.Label25)
        Me.TabPage1.Controls.Add(Me.txtLandlordCity)
        Me.TabPage1.Controls.Add(Me.Label26)
        Me.TabPage1.Controls.Add(Me.txtLandlordRoad)
        Me.TabPage1.Controls.Add(Me.Label27)
        Me.TabPage1.Controls.Add(Me.txtLandlordFlat)
        Me.TabPage1.Controls.Add(Me.Label28)
        Me.TabPage1.Controls.Add(Me.txtLandlordPremises)
        Me.TabPage1.Controls.Add(Me.Label29)
        Me.TabPage1.Controls.Add(Me.txtLandlordFullName)
        Me.TabPage1.Controls.Add(Me.Label31)
        Me.TabPage1.Controls.Add(Me.Label32)
        Me.TabPage1.Controls.Add(Me.cboLandlordPANCategory)
        Me.TabPage1.Controls.Add(Me.Label33)
        Me.TabPage1.Controls.Add(Me.txtLandlordPAN)
        Me.TabPage1.Controls.Add(Me.Label34)
        Me.TabPage1.Controls.Add(Me.cboTenant)
        Me.TabPage1.Controls.Add(Me.Label20)
        Me.TabPage1.Controls.Add(Me.txtTenantMobileNo)
        Me.TabPage1.Controls.Add(Me.Label17)
        Me.TabPage1.Controls.Add(Me.txtTenantEmail)
        Me.TabPage1.Controls.Add(Me.Label18)
        Me.TabPage1.Controls.Add(Me.txtTenantPIN)
        Me.TabPage1.Controls.Add(Me.Label45)
        Me.TabPage1.Controls.Add(Me.cboTenantState)
        Me.TabPage1.Controls.Add(Me.Label16)
        Me.TabPage1.Controls.Add(Me.txtTenantCity)
        Me.TabPage1.Controls.Add(Me.Label44)
        Me.TabPage1.Controls.Add(Me.txtTenantRoad)
        Me.TabPage1.Controls.Add(Me.Label14)
        Me.TabPage1.Controls.Add(Me.txtTenantFlat)
        Me.TabPage1.Controls.Add(Me.Label43)
        Me.TabPage1.Controls.Add(Me.txtTenantPremises)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.txtTenantFullName)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.cboTenantPANCategory)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.txtTenantPAN)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.cmdFill2)
        Me.TabPage1.Controls.Add(Me.cmdFill1)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Location = New System.Drawing.Point(4, 29)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage1.Size = New System.Drawing.Size(1332, 611)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Transaction Party Details"
        '
        'cboLandlord
        '
        Me.cboLandlord.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLandlord.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.cboLandlord.FormattingEnabled = True
        Me.cboLandlord.Items.AddRange(New Object() {"Yes", "No"})
        Me.cboLandlord.Location = New System.Drawing.Point(961, 470)
        Me.cboLandlord.Margin = New System.Windows.Forms.Padding(4)
        Me.cboLandlord.Name = "cboLandlord"
        Me.cboLandlord.Size = New System.Drawing.Size(331, 26)
        Me.cboLandlord.TabIndex = 25
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(672, 464)
        Me.Label21.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(268, 40)
        Me.Label21.TabIndex = 429
        Me.Label21.Text = "Whether more than one " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Landlord / Lessor/ Payee (Yes/No)"
        '
        'txtLandlordMobileNo
        '
        Me.txtLandlordMobileNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLandlordMobileNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtLandlordMobileNo.Location = New System.Drawing.Point(961, 442)
        Me.txtLandlordMobileNo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtLandlordMobileNo.Name = "txtLandlordMobileNo"
        Me.txtLandlordMobileNo.Size = New System.Drawing.Size(330, 24)
        Me.txtLandlordMobileNo.TabIndex = 24
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(672, 444)
        Me.Label22.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(88, 20)
        Me.Label22.TabIndex = 426
        Me.Label22.Text = "Mobile No."
        '
        'txtLandlordEmail
        '
        Me.txtLandlordEmail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLandlordEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtLandlordEmail.Location = New System.Drawing.Point(961, 414)
        Me.txtLandlordEmail.Margin = New System.Windows.Forms.Padding(4)
        Me.txtLandlordEmail.Name = "txtLandlordEmail"
        Me.txtLandlordEmail.Size = New System.Drawing.Size(330, 24)
        Me.txtLandlordEmail.TabIndex = 23
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(675, 416)
        Me.Label23.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(73, 20)
        Me.Label23.TabIndex = 424
        Me.Label23.Text = "Email ID"
        '
        'txtLandlordPIN
        '
        Me.txtLandlordPIN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLandlordPIN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtLandlordPIN.Location = New System.Drawing.Point(961, 385)
        Me.txtLandlordPIN.Margin = New System.Windows.Forms.Padding(4)
        Me.txtLandlordPIN.Name = "txtLandlordPIN"
        Me.txtLandlordPIN.Size = New System.Drawing.Size(330, 24)
        Me.txtLandlordPIN.TabIndex = 22
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(672, 388)
        Me.Label24.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(77, 20)
        Me.Label24.TabIndex = 422
        Me.Label24.Text = "Pin Code"
        '
        'cboLandlordState
        '
        Me.cboLandlordState.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.cboLandlordState.FormattingEnabled = True
        Me.cboLandlordState.Items.AddRange(New Object() {"ANDAMAN AND NICOBAR ISLANDS", "ANDHRA PRADESH", "ARUNACHAL PRADESH", "ASSAM", "BIHAR", "CHANDIGARH", "DADRA AND NAGAR HAVELI", "DAMAN AND DIU", "DELHI", "GOA", "GUJARAT", "HARYANA", "HIMACHAL PRADESH", "JAMMU AND KASHMIR", "KARNATAKA", "KERALA", "LADAKH", "LAKHSWADEEP", "MADHYA PRADESH", "MAHARASHTRA", "MANIPUR", "MEGHALAYA", "MIZORAM", "NAGALAND", "ORISSA", "PONDICHERRY", "PUNJAB", "RAJASTHAN", "SIKKIM", "TAMILNADU", "TELANGANA", "TRIPURA", "UTTAR PRADESH", "WEST BENGAL", "CHHATISHGARH", "UTTARAKHAND", "JHARKHAND", "ODISHA"})
        Me.cboLandlordState.Location = New System.Drawing.Point(961, 354)
        Me.cboLandlordState.Margin = New System.Windows.Forms.Padding(4)
        Me.cboLandlordState.Name = "cboLandlordState"
        Me.cboLandlordState.Size = New System.Drawing.Size(331, 26)
        Me.cboLandlordState.TabIndex = 21
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(672, 358)
        Me.Label25.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(48, 20)
        Me.Label25.TabIndex = 421
        Me.Label25.Text = "State"
        '
        'txtLandlordCity
        '
        Me.txtLandlordCity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLandlordCity.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtLandlordCity.Location = New System.Drawing.Point(961, 326)
        Me.txtLandlordCity.Margin = New System.Windows.Forms.Padding(4)
        Me.txtLandlordCity.MaxLength = 25
        Me.txtLandlordCity.Name = "txtLandlordCity"
        Me.txtLandlordCity.Size = New System.Drawing.Size(331, 24)
        Me.txtLandlordCity.TabIndex = 20
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(672, 329)
        Me.Label26.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(98, 20)
        Me.Label26.TabIndex = 418
        Me.Label26.Text = "City/District"
        '
        'txtLandlordRoad
        '
        Me.txtLandlordRoad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLandlordRoad.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtLandlordRoad.Location = New System.Drawing.Point(961, 298)
        Me.txtLandlordRoad.Margin = New System.Windows.Forms.Padding(4)
        Me.txtLandlordRoad.MaxLength = 25
        Me.txtLandlordRoad.Name = "txtLandlordRoad"
        Me.txtLandlordRoad.Size = New System.Drawing.Size(331, 24)
        Me.txtLandlordRoad.TabIndex = 19
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(672, 300)
        Me.Label27.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(140, 20)
        Me.Label27.TabIndex = 416
        Me.Label27.Text = "Road/Street/Lane"
        '
        'txtLandlordFlat
        '
        Me.txtLandlordFlat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLandlordFlat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtLandlordFlat.Location = New System.Drawing.Point(961, 270)
        Me.txtLandlordFlat.Margin = New System.Windows.Forms.Padding(4)
        Me.txtLandlordFlat.MaxLength = 25
        Me.txtLandlordFlat.Name = "txtLandlordFlat"
        Me.txtLandlordFlat.Size = New System.Drawing.Size(331, 24)
        Me.txtLandlordFlat.TabIndex = 18
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(672, 272)
        Me.Label28.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(152, 20)
        Me.Label28.TabIndex = 414
        Me.Label28.Text = "Flat/Door/Block No"
        '
        'txtLandlordPremises
        '
        Me.txtLandlordPremises.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLandlordPremises.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtLandlordPremises.Location = New System.Drawing.Point(961, 241)
        Me.txtLandlordPremises.Margin = New System.Windows.Forms.Padding(4)
        Me.txtLandlordPremises.MaxLength = 25
        Me.txtLandlordPremises.Name = "txtLandlordPremises"
        Me.txtLandlordPremises.Size = New System.Drawing.Size(331, 24)
        Me.txtLandlordPremises.TabIndex = 17
        '
        'Label29
        '
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(672, 242)
        Me.Label29.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(312, 23)
        Me.Label29.TabIndex = 412
        Me.Label29.Text = "Name of premises/Building/ Village "
        '
        'txtLandlordFullName
        '
        Me.txtLandlordFullName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLandlordFullName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtLandlordFullName.Location = New System.Drawing.Point(961, 155)
        Me.txtLandlordFullName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtLandlordFullName.Name = "txtLandlordFullName"
        Me.txtLandlordFullName.Size = New System.Drawing.Size(331, 24)
        Me.txtLandlordFullName.TabIndex = 16
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(672, 155)
        Me.Label31.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(189, 40)
        Me.Label31.TabIndex = 409
        Me.Label31.Text = "Full Name of Landlord / " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Lessor/ Payee"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(943, 124)
        Me.Label32.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(338, 20)
        Me.Label32.TabIndex = 408
        Me.Label32.Text = "(will be updated automatically in e-Payment)"
        '
        'cboLandlordPANCategory
        '
        Me.cboLandlordPANCategory.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.cboLandlordPANCategory.FormattingEnabled = True
        Me.cboLandlordPANCategory.Location = New System.Drawing.Point(1177, 92)
        Me.cboLandlordPANCategory.Margin = New System.Windows.Forms.Padding(4)
        Me.cboLandlordPANCategory.Name = "cboLandlordPANCategory"
        Me.cboLandlordPANCategory.Size = New System.Drawing.Size(116, 26)
        Me.cboLandlordPANCategory.TabIndex = 15
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(672, 96)
        Me.Label33.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(126, 20)
        Me.Label33.TabIndex = 407
        Me.Label33.Text = "Category PAN *"
        '
        'txtLandlordPAN
        '
        Me.txtLandlordPAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLandlordPAN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtLandlordPAN.Location = New System.Drawing.Point(1177, 58)
        Me.txtLandlordPAN.Margin = New System.Windows.Forms.Padding(4)
        Me.txtLandlordPAN.Mask = ">?????####?"
        Me.txtLandlordPAN.Name = "txtLandlordPAN"
        Me.txtLandlordPAN.Size = New System.Drawing.Size(117, 24)
        Me.txtLandlordPAN.TabIndex = 14
        '
        'Label34
        '
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(672, 59)
        Me.Label34.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(525, 25)
        Me.Label34.TabIndex = 405
        Me.Label34.Text = "Permanent Account Number (PAN) of Landlord / Lessor/ Payee"
        '
        'cboTenant
        '
        Me.cboTenant.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTenant.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.cboTenant.FormattingEnabled = True
        Me.cboTenant.Items.AddRange(New Object() {"Yes", "No"})
        Me.cboTenant.Location = New System.Drawing.Point(307, 470)
        Me.cboTenant.Margin = New System.Windows.Forms.Padding(4)
        Me.cboTenant.Name = "cboTenant"
        Me.cboTenant.Size = New System.Drawing.Size(344, 26)
        Me.cboTenant.TabIndex = 12
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(4, 464)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(234, 40)
        Me.Label20.TabIndex = 403
        Me.Label20.Text = "Whether more than one " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Tenant/ lesse/ Payer (Yes/No)"
        '
        'txtTenantMobileNo
        '
        Me.txtTenantMobileNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTenantMobileNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtTenantMobileNo.Location = New System.Drawing.Point(307, 442)
        Me.txtTenantMobileNo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTenantMobileNo.Name = "txtTenantMobileNo"
        Me.txtTenantMobileNo.Size = New System.Drawing.Size(345, 24)
        Me.txtTenantMobileNo.TabIndex = 11
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(4, 444)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(88, 20)
        Me.Label17.TabIndex = 400
        Me.Label17.Text = "Mobile No."
        '
        'txtTenantEmail
        '
        Me.txtTenantEmail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTenantEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtTenantEmail.Location = New System.Drawing.Point(307, 414)
        Me.txtTenantEmail.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTenantEmail.Name = "txtTenantEmail"
        Me.txtTenantEmail.Size = New System.Drawing.Size(343, 24)
        Me.txtTenantEmail.TabIndex = 10
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(4, 416)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(73, 20)
        Me.Label18.TabIndex = 398
        Me.Label18.Text = "Email ID"
        '
        'txtTenantPIN
        '
        Me.txtTenantPIN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTenantPIN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtTenantPIN.Location = New System.Drawing.Point(307, 385)
        Me.txtTenantPIN.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTenantPIN.Name = "txtTenantPIN"
        Me.txtTenantPIN.Size = New System.Drawing.Size(343, 24)
        Me.txtTenantPIN.TabIndex = 9
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(4, 388)
        Me.Label45.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(77, 20)
        Me.Label45.TabIndex = 396
        Me.Label45.Text = "Pin Code"
        '
        'cboTenantState
        '
        Me.cboTenantState.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.cboTenantState.FormattingEnabled = True
        Me.cboTenantState.Items.AddRange(New Object() {"ANDAMAN AND NICOBAR ISLANDS", "ANDHRA PRADESH", "ARUNACHAL PRADESH", "ASSAM", "BIHAR", "CHANDIGARH", "DADRA AND NAGAR HAVELI", "DAMAN AND DIU", "DELHI", "GOA", "GUJARAT", "HARYANA", "HIMACHAL PRADESH", "JAMMU AND KASHMIR", "KARNATAKA", "KERALA", "LADAKH", "LAKHSWADEEP", "MADHYA PRADESH", "MAHARASHTRA", "MANIPUR", "MEGHALAYA", "MIZORAM", "NAGALAND", "ORISSA", "PONDICHERRY", "PUNJAB", "RAJASTHAN", "SIKKIM", "TAMILNADU", "TELANGANA", "TRIPURA", "UTTAR PRADESH", "WEST BENGAL", "CHHATISHGARH", "UTTARAKHAND", "JHARKHAND", "ODISHA"})
        Me.cboTenantState.Location = New System.Drawing.Point(307, 354)
        Me.cboTenantState.Margin = New System.Windows.Forms.Padding(4)
        Me.cboTenantState.Name = "cboTenantState"
        Me.cboTenantState.Size = New System.Drawing.Size(344, 26)
        Me.cboTenantState.TabIndex = 8
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(4, 358)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(48, 20)
        Me.Label16.TabIndex = 395
        Me.Label16.Text = "State"
        '
        'txtTenantCity
        '
        Me.txtTenantCity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTenantCity.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtTenantCity.Location = New System.Drawing.Point(307, 326)
        Me.txtTenantCity.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTenantCity.MaxLength = 25
        Me.txtTenantCity.Name = "txtTenantCity"
        Me.txtTenantCity.Size = New System.Drawing.Size(343, 24)
        Me.txtTenantCity.TabIndex = 7
        '
        'Label44
        '
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(4, 330)
        Me.Label44.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(119, 18)
        Me.Label44.TabIndex = 392
        Me.Label44.Text = "City/District"
        '
        'txtTenantRoad
        '
        Me.txtTenantRoad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTenantRoad.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtTenantRoad.Location = New System.Drawing.Point(307, 298)
        Me.txtTenantRoad.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTenantRoad.MaxLength = 25
        Me.txtTenantRoad.Name = "txtTenantRoad"
        Me.txtTenantRoad.Size = New System.Drawing.Size(343, 24)
        Me.txtTenantRoad.TabIndex = 6
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(4, 300)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(140, 20)
        Me.Label14.TabIndex = 390
        Me.Label14.Text = "Road/Street/Lane"
        '
        'txtTenantFlat
        '
        Me.txtTenantFlat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTenantFlat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtTenantFlat.Location = New System.Drawing.Point(307, 270)
        Me.txtTenantFlat.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTenantFlat.MaxLength = 25
        Me.txtTenantFlat.Name = "txtTenantFlat"
        Me.txtTenantFlat.Size = New System.Drawing.Size(343, 24)
        Me.txtTenantFlat.TabIndex = 5
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(4, 272)
        Me.Label43.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(152, 20)
        Me.Label43.TabIndex = 388
        Me.Label43.Text = "Flat/Door/Block No"
        '
        'txtTenantPremises
        '
        Me.txtTenantPremises.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTenantPremises.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtTenantPremises.Location = New System.Drawing.Point(307, 241)
        Me.txtTenantPremises.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTenantPremises.MaxLength = 25
        Me.txtTenantPremises.Name = "txtTenantPremises"
        Me.txtTenantPremises.Size = New System.Drawing.Size(343, 24)
        Me.txtTenantPremises.TabIndex = 4
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(4, 235)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(307, 37)
        Me.Label12.TabIndex = 386
        Me.Label12.Text = "Name of premises/Building/ Village "
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(303, 193)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(338, 20)
        Me.Label11.TabIndex = 385
        Me.Label11.Text = "(will be updated automatically in e-Payment)"
        '
        'txtTenantFullName
        '
        Me.txtTenantFullName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTenantFullName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtTenantFullName.Location = New System.Drawing.Point(307, 156)
        Me.txtTenantFullName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTenantFullName.Name = "txtTenantFullName"
        Me.txtTenantFullName.Size = New System.Drawing.Size(343, 24)
        Me.txtTenantFullName.TabIndex = 3
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(4, 155)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(213, 42)
        Me.Label10.TabIndex = 383
        Me.Label10.Text = "Full Name of Tenant/ lesse/ Payer"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(303, 124)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(338, 20)
        Me.Label9.TabIndex = 46
        Me.Label9.Text = "(will be updated automatically in e-Payment)"
        '
        'cboTenantPANCategory
        '
        Me.cboTenantPANCategory.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.cboTenantPANCategory.FormattingEnabled = True
        Me.cboTenantPANCategory.Location = New System.Drawing.Point(520, 92)
        Me.cboTenantPANCategory.Margin = New System.Windows.Forms.Padding(4)
        Me.cboTenantPANCategory.Name = "cboTenantPANCategory"
        Me.cboTenantPANCategory.Size = New System.Drawing.Size(131, 26)
        Me.cboTenantPANCategory.TabIndex = 2
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(4, 96)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(126, 20)
        Me.Label8.TabIndex = 381
        Me.Label8.Text = "Category PAN *"
        '
        'txtTenantPAN
        '
        Me.txtTenantPAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTenantPAN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTenantPAN.Location = New System.Drawing.Point(520, 58)
        Me.txtTenantPAN.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTenantPAN.Mask = ">?????####?"
        Me.txtTenantPAN.Name = "txtTenantPAN"
        Me.txtTenantPAN.Size = New System.Drawing.Size(131, 24)
        Me.txtTenantPAN.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(4, 59)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(509, 25)
        Me.Label7.TabIndex = 105
        Me.Label7.Text = "Permanent Account Number (PAN) of Tenant/ lesse/ Payer"
        '
        'cmdFill2
        '
        Me.cmdFill2.BackColor = System.Drawing.Color.Transparent
        Me.cmdFill2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdFill2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdFill2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdFill2.Location = New System.Drawing.Point(961, 26)
        Me.cmdFill2.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdFill2.Name = "cmdFill2"
        Me.cmdFill2.Size = New System.Drawing.Size(333, 30)
        Me.cmdFill2.TabIndex = 13
        Me.cmdFill2.Text = "Fill From Assessee Index"
        Me.cmdFill2.UseVisualStyleBackColor = False
        '
        'cmdFill1
        '
        Me.cmdFill1.BackColor = System.Drawing.Color.Transparent
        Me.cmdFill1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdFill1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdFill1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdFill1.Location = New System.Drawing.Point(307, 26)
        Me.cmdFill1.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdFill1.Name = "cmdFill1"
        Me.cmdFill1.Size = New System.Drawing.Size(345, 30)
        Me.cmdFill1.TabIndex = 0
        Me.cmdFill1.Text = "Fill From Assessee Index"
        Me.cmdFill1.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(1016, 4)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(250, 19)
        Me.Label6.TabIndex = 103
        Me.Label6.Text = "Landlord / Lessor/ Payee Details"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(331, 5)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(211, 19)
        Me.Label5.TabIndex = 102
        Me.Label5.Text = "Tenant/ lesse/ Payer Details"
        '
        'TabPage2
        '
        Me.TabPage2.AutoScroll = True
        Me.TabPage2.BackColor = System.Drawing.Color.Transparent
        Me.TabPage2.Controls.Add(Me.Label77)
        Me.TabPage2.Controls.Add(Me.btnPreviewPrintTable)
        Me.TabPage2.Controls.Add(Me.txtAckNo)
        Me.TabPage2.Controls.Add(Me.txtAmtInWords)
        Me.TabPage2.Controls.Add(Me.txtTotalPayment)
        Me.TabPage2.Controls.Add(Me.txtFee)
        Me.TabPage2.Controls.Add(Me.txtInterest)
        Me.TabPage2.Controls.Add(Me.txtTDS)
        Me.TabPage2.Controls.Add(Me.txtTDSPer)
        Me.TabPage2.Controls.Add(Me.txtTotalAmtPaid)
        Me.TabPage2.Controls.Add(Me.Label59)
        Me.TabPage2.Controls.Add(Me.Label58)
        Me.TabPage2.Controls.Add(Me.Label57)
        Me.TabPage2.Controls.Add(Me.Label56)
        Me.TabPage2.Controls.Add(Me.Label55)
        Me.TabPage2.Controls.Add(Me.Label54)
        Me.TabPage2.Controls.Add(Me.Label53)
        Me.TabPage2.Controls.Add(Me.Label52)
        Me.TabPage2.Controls.Add(Me.chketaxPayment)
        Me.TabPage2.Controls.Add(Me.chkSimultaneousetax)
        Me.TabPage2.Controls.Add(Me.Label51)
        Me.TabPage2.Controls.Add(Me.txtDepositDate)
        Me.TabPage2.Controls.Add(Me.Label50)
        Me.TabPage2.Controls.Add(Me.sprPaymentDetails)
        Me.TabPage2.Controls.Add(Me.txtTotalConsideration)
        Me.TabPage2.Controls.Add(Me.Label49)
        Me.TabPage2.Controls.Add(Me.txtPropertyPIN)
        Me.TabPage2.Controls.Add(Me.Label46)
        Me.TabPage2.Controls.Add(Me.txtRentPaidinLastMonth)
        Me.TabPage2.Controls.Add(Me.Label70)
        Me.TabPage2.Controls.Add(Me.txtRentPayable)
        Me.TabPage2.Controls.Add(Me.Label30)
        Me.TabPage2.Controls.Add(Me.txtPeriodofTenancy)
        Me.TabPage2.Controls.Add(Me.txtPropertyCity)
        Me.TabPage2.Controls.Add(Me.Label71)
        Me.TabPage2.Controls.Add(Me.Label47)
        Me.TabPage2.Controls.Add(Me.txtPropertyFlat)
        Me.TabPage2.Controls.Add(Me.Label48)
        Me.TabPage2.Controls.Add(Me.cboPayementType)
        Me.TabPage2.Controls.Add(Me.Label42)
        Me.TabPage2.Controls.Add(Me.txtAgreementDate)
        Me.TabPage2.Controls.Add(Me.Label41)
        Me.TabPage2.Controls.Add(Me.Label40)
        Me.TabPage2.Controls.Add(Me.Label39)
        Me.TabPage2.Controls.Add(Me.cboTypeofRentedCategory)
        Me.TabPage2.Controls.Add(Me.cboPropertyState)
        Me.TabPage2.Controls.Add(Me.Label19)
        Me.TabPage2.Controls.Add(Me.Label38)
        Me.TabPage2.Controls.Add(Me.txtPropertyRoad)
        Me.TabPage2.Controls.Add(Me.Label37)
        Me.TabPage2.Controls.Add(Me.txtPropertyPremises)
        Me.TabPage2.Controls.Add(Me.Label36)
        Me.TabPage2.Controls.Add(Me.Label35)
        Me.TabPage2.Location = New System.Drawing.Point(4, 29)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage2.Size = New System.Drawing.Size(1332, 611)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Details of Property Rented"
        '
        'Label77
        '
        Me.Label77.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label77.ForeColor = System.Drawing.Color.Red
        Me.Label77.Location = New System.Drawing.Point(201, 244)
        Me.Label77.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(528, 39)
        Me.Label77.TabIndex = 435
        Me.Label77.Text = "Note- Due to Covid 19 TDS rate has been reduced by 25% (means (3.75 %) for the pe" &
    "riod from 14th  May, 2020  to 31st March, 2021."
        '
        'btnPreviewPrintTable
        '
        Me.btnPreviewPrintTable.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPreviewPrintTable.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPreviewPrintTable.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPreviewPrintTable.Location = New System.Drawing.Point(12, 257)
        Me.btnPreviewPrintTable.Margin = New System.Windows.Forms.Padding(4)
        Me.btnPreviewPrintTable.Name = "btnPreviewPrintTable"
        Me.btnPreviewPrintTable.Size = New System.Drawing.Size(181, 31)
        Me.btnPreviewPrintTable.TabIndex = 428
        Me.btnPreviewPrintTable.Text = "Preview/Print Table"
        Me.btnPreviewPrintTable.UseVisualStyleBackColor = True
        '
        'txtAckNo
        '
        Me.txtAckNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAckNo.Location = New System.Drawing.Point(753, 566)
        Me.txtAckNo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAckNo.Name = "txtAckNo"
        Me.txtAckNo.Size = New System.Drawing.Size(241, 26)
        Me.txtAckNo.TabIndex = 25
        '
        'txtAmtInWords
        '
        Me.txtAmtInWords.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAmtInWords.Location = New System.Drawing.Point(533, 532)
        Me.txtAmtInWords.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAmtInWords.Name = "txtAmtInWords"
        Me.txtAmtInWords.Size = New System.Drawing.Size(726, 26)
        Me.txtAmtInWords.TabIndex = 24
        '
        'txtTotalPayment
        '
        Me.txtTotalPayment.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTotalPayment.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalPayment.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalPayment.Location = New System.Drawing.Point(325, 574)
        Me.txtTotalPayment.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTotalPayment.Name = "txtTotalPayment"
        Me.txtTotalPayment.Size = New System.Drawing.Size(193, 24)
        Me.txtTotalPayment.TabIndex = 23
        Me.txtTotalPayment.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtFee
        '
        Me.txtFee.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFee.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFee.Location = New System.Drawing.Point(325, 546)
        Me.txtFee.Margin = New System.Windows.Forms.Padding(4)
        Me.txtFee.Name = "txtFee"
        Me.txtFee.Size = New System.Drawing.Size(193, 24)
        Me.txtFee.TabIndex = 22
        Me.txtFee.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtInterest
        '
        Me.txtInterest.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtInterest.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInterest.Location = New System.Drawing.Point(325, 519)
        Me.txtInterest.Margin = New System.Windows.Forms.Padding(4)
        Me.txtInterest.Name = "txtInterest"
        Me.txtInterest.Size = New System.Drawing.Size(193, 24)
        Me.txtInterest.TabIndex = 21
        Me.txtInterest.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTDS
        '
        Me.txtTDS.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTDS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTDS.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTDS.Location = New System.Drawing.Point(325, 491)
        Me.txtTDS.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTDS.Name = "txtTDS"
        Me.txtTDS.Size = New System.Drawing.Size(193, 24)
        Me.txtTDS.TabIndex = 20
        Me.txtTDS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTDSPer
        '
        Me.txtTDSPer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTDSPer.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTDSPer.Location = New System.Drawing.Point(779, 463)
        Me.txtTDSPer.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTDSPer.Name = "txtTDSPer"
        Me.txtTDSPer.Size = New System.Drawing.Size(87, 24)
        Me.txtTDSPer.TabIndex = 19
        Me.txtTDSPer.Text = "5.00"
        Me.txtTDSPer.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotalAmtPaid
        '
        Me.txtTotalAmtPaid.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTotalAmtPaid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalAmtPaid.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalAmtPaid.Location = New System.Drawing.Point(325, 463)
        Me.txtTotalAmtPaid.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTotalAmtPaid.Name = "txtTotalAmtPaid"
        Me.txtTotalAmtPaid.Size = New System.Drawing.Size(193, 24)
        Me.txtTotalAmtPaid.TabIndex = 18
        Me.txtTotalAmtPaid.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.Location = New System.Drawing.Point(529, 565)
        Me.Label59.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(216, 38)
        Me.Label59.TabIndex = 427
        Me.Label59.Text = "Unique Acknowledgement no. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(generated by TIN)"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.Location = New System.Drawing.Point(529, 510)
        Me.Label58.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(227, 19)
        Me.Label58.TabIndex = 426
        Me.Label58.Text = "Total Payment in Words (in Rs.)"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.Location = New System.Drawing.Point(8, 576)
        Me.Label57.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(116, 20)
        Me.Label57.TabIndex = 425
        Me.Label57.Text = "Total Payment"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.Location = New System.Drawing.Point(8, 549)
        Me.Label56.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(37, 20)
        Me.Label56.TabIndex = 424
        Me.Label56.Text = "Fee"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.Location = New System.Drawing.Point(8, 522)
        Me.Label55.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(65, 20)
        Me.Label55.TabIndex = 423
        Me.Label55.Text = "Interest"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.Location = New System.Drawing.Point(8, 494)
        Me.Label54.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(183, 20)
        Me.Label54.TabIndex = 422
        Me.Label54.Text = "TDS Amount to be paid"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.Location = New System.Drawing.Point(535, 465)
        Me.Label53.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(226, 20)
        Me.Label53.TabIndex = 421
        Me.Label53.Text = "Please enter TDS rate (in %)"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.Location = New System.Drawing.Point(8, 465)
        Me.Label52.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(214, 20)
        Me.Label52.TabIndex = 420
        Me.Label52.Text = "Total Amount Paid/Credited"
        '
        'chketaxPayment
        '
        Me.chketaxPayment.AutoSize = True
        Me.chketaxPayment.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chketaxPayment.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chketaxPayment.Location = New System.Drawing.Point(753, 416)
        Me.chketaxPayment.Margin = New System.Windows.Forms.Padding(4)
        Me.chketaxPayment.Name = "chketaxPayment"
        Me.chketaxPayment.Size = New System.Drawing.Size(401, 44)
        Me.chketaxPayment.TabIndex = 17
        Me.chketaxPayment.Text = "e-tax payment on subsequent date ( e-payment of " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "taxes by visiting any of the Bank " &
    " Branches)"
        Me.chketaxPayment.UseVisualStyleBackColor = True
        '
        'chkSimultaneousetax
        '
        Me.chkSimultaneousetax.AutoSize = True
        Me.chkSimultaneousetax.Checked = True
        Me.chkSimultaneousetax.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSimultaneousetax.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkSimultaneousetax.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSimultaneousetax.Location = New System.Drawing.Point(475, 416)
        Me.chkSimultaneousetax.Margin = New System.Windows.Forms.Padding(4)
        Me.chkSimultaneousetax.Name = "chkSimultaneousetax"
        Me.chkSimultaneousetax.Size = New System.Drawing.Size(243, 44)
        Me.chkSimultaneousetax.TabIndex = 16
        Me.chkSimultaneousetax.Text = "e-tax payment immediately " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(through net banking facility )"
        Me.chkSimultaneousetax.UseVisualStyleBackColor = True
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.Location = New System.Drawing.Point(321, 428)
        Me.Label51.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(139, 20)
        Me.Label51.TabIndex = 417
        Me.Label51.Text = "Mode of Payment"
        '
        'txtDepositDate
        '
        Me.txtDepositDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDepositDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDepositDate.Location = New System.Drawing.Point(144, 422)
        Me.txtDepositDate.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDepositDate.Mask = "##/##/####"
        Me.txtDepositDate.Name = "txtDepositDate"
        Me.txtDepositDate.Size = New System.Drawing.Size(107, 24)
        Me.txtDepositDate.TabIndex = 15
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.Location = New System.Drawing.Point(8, 426)
        Me.Label50.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(127, 20)
        Me.Label50.TabIndex = 415
        Me.Label50.Text = "Date of Deposit"
        '
        'sprPaymentDetails
        '
        Me.sprPaymentDetails.About = "3.0.2004.2005"
        Me.sprPaymentDetails.AccessibleDescription = "sprPaymentDetails, Sheet1, Row 0, Column 0, "
        Me.sprPaymentDetails.BackColor = System.Drawing.Color.Transparent
        Me.sprPaymentDetails.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprPaymentDetails.EditModeReplace = True
        Me.sprPaymentDetails.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprPaymentDetails.Location = New System.Drawing.Point(8, 289)
        Me.sprPaymentDetails.Margin = New System.Windows.Forms.Padding(4)
        Me.sprPaymentDetails.Name = "sprPaymentDetails"
        Me.sprPaymentDetails.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprPaymentDetails.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprPaymentDetails_Sheet1})
        Me.sprPaymentDetails.Size = New System.Drawing.Size(1146, 121)
        Me.sprPaymentDetails.TabIndex = 14
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprPaymentDetails.TextTipAppearance = TipAppearance1
        Me.sprPaymentDetails.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprPaymentDetails.VisualStyles = FarPoint.Win.VisualStyles.Off
        '
        'sprPaymentDetails_Sheet1
        '
        Me.sprPaymentDetails_Sheet1.Reset()
        Me.sprPaymentDetails_Sheet1.SheetName = "Sheet1"
        Me.sprPaymentDetails_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprPaymentDetails_Sheet1.ColumnCount = 5
        Me.sprPaymentDetails_Sheet1.RowCount = 3
        Me.sprPaymentDetails_Sheet1.ColumnHeader.Cells.Get(0, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPaymentDetails_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Amount Paid/Credited (in Rs.)"
        Me.sprPaymentDetails_Sheet1.ColumnHeader.Cells.Get(0, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPaymentDetails_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Date of Payment / Credit"
        Me.sprPaymentDetails_Sheet1.ColumnHeader.Cells.Get(0, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPaymentDetails_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Rate at which deducted"
        Me.sprPaymentDetails_Sheet1.ColumnHeader.Cells.Get(0, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPaymentDetails_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Amount of Tax Deducted at source"
        Me.sprPaymentDetails_Sheet1.ColumnHeader.Cells.Get(0, 4).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPaymentDetails_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Date of Deduction"
        Me.sprPaymentDetails_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprPaymentDetails_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprPaymentDetails_Sheet1.ColumnHeader.Rows.Get(0).Height = 34.0!
        NumberCellType1.DecimalPlaces = 0
        NumberCellType1.MaximumValue = 99999999999999.0R
        NumberCellType1.MinimumValue = 0R
        Me.sprPaymentDetails_Sheet1.Columns.Get(0).CellType = NumberCellType1
        Me.sprPaymentDetails_Sheet1.Columns.Get(0).Label = "Amount Paid/Credited (in Rs.)"
        Me.sprPaymentDetails_Sheet1.Columns.Get(0).Width = 155.0!
        DateTimeCellType1.Calendar = CType(resources.GetObject("DateTimeCellType1.Calendar"), System.Globalization.Calendar)
        DateTimeCellType1.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType1.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType1.DateDefault = New Date(2014, 8, 26, 10, 45, 52, 0)
        DateTimeCellType1.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType1.TimeDefault = New Date(2014, 8, 26, 10, 45, 52, 0)
        DateTimeCellType1.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprPaymentDetails_Sheet1.Columns.Get(1).CellType = DateTimeCellType1
        Me.sprPaymentDetails_Sheet1.Columns.Get(1).Label = "Date of Payment / Credit"
        Me.sprPaymentDetails_Sheet1.Columns.Get(1).Width = 139.0!
        NumberCellType2.DecimalPlaces = 4
        NumberCellType2.MaximumValue = 99999999999999.0R
        NumberCellType2.MinimumValue = 0R
        Me.sprPaymentDetails_Sheet1.Columns.Get(2).CellType = NumberCellType2
        Me.sprPaymentDetails_Sheet1.Columns.Get(2).Label = "Rate at which deducted"
        Me.sprPaymentDetails_Sheet1.Columns.Get(2).Width = 138.0!
        NumberCellType3.DecimalPlaces = 0
        NumberCellType3.MaximumValue = 99999999999999.0R
        NumberCellType3.MinimumValue = 0R
        Me.sprPaymentDetails_Sheet1.Columns.Get(3).CellType = NumberCellType3
        Me.sprPaymentDetails_Sheet1.Columns.Get(3).Label = "Amount of Tax Deducted at source"
        Me.sprPaymentDetails_Sheet1.Columns.Get(3).Width = 183.0!
        MaskCellType1.CustomMaskCharacters = New String(9) {"", "", "", "", "", "", "", "", "", ""}
        MaskCellType1.Mask = "##/##/####"
        Me.sprPaymentDetails_Sheet1.Columns.Get(4).CellType = MaskCellType1
        Me.sprPaymentDetails_Sheet1.Columns.Get(4).Label = "Date of Deduction"
        Me.sprPaymentDetails_Sheet1.Columns.Get(4).Width = 108.0!
        Me.sprPaymentDetails_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        CType(Me.sprPaymentDetails_Sheet1.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = True
        Me.sprPaymentDetails_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprPaymentDetails_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprPaymentDetails_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprPaymentDetails_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprPaymentDetails_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'txtTotalConsideration
        '
        Me.txtTotalConsideration.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalConsideration.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalConsideration.Location = New System.Drawing.Point(959, 128)
        Me.txtTotalConsideration.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTotalConsideration.Name = "txtTotalConsideration"
        Me.txtTotalConsideration.Size = New System.Drawing.Size(293, 24)
        Me.txtTotalConsideration.TabIndex = 9
        Me.txtTotalConsideration.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.Location = New System.Drawing.Point(725, 121)
        Me.Label49.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(220, 40)
        Me.Label49.TabIndex = 410
        Me.Label49.Text = "Total Value of Consideration" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Property Value)"
        '
        'txtPropertyPIN
        '
        Me.txtPropertyPIN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPropertyPIN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPropertyPIN.Location = New System.Drawing.Point(959, 97)
        Me.txtPropertyPIN.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPropertyPIN.Name = "txtPropertyPIN"
        Me.txtPropertyPIN.Size = New System.Drawing.Size(293, 24)
        Me.txtPropertyPIN.TabIndex = 7
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(725, 100)
        Me.Label46.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(42, 20)
        Me.Label46.TabIndex = 408
        Me.Label46.Text = "PIN*"
        '
        'txtRentPaidinLastMonth
        '
        Me.txtRentPaidinLastMonth.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRentPaidinLastMonth.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRentPaidinLastMonth.Location = New System.Drawing.Point(959, 242)
        Me.txtRentPaidinLastMonth.Margin = New System.Windows.Forms.Padding(4)
        Me.txtRentPaidinLastMonth.MaxLength = 25
        Me.txtRentPaidinLastMonth.Name = "txtRentPaidinLastMonth"
        Me.txtRentPaidinLastMonth.Size = New System.Drawing.Size(293, 24)
        Me.txtRentPaidinLastMonth.TabIndex = 13
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.Location = New System.Drawing.Point(725, 245)
        Me.Label70.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(231, 40)
        Me.Label70.TabIndex = 406
        Me.Label70.Text = "Value of Rent Paid in " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Last Month (Amount in Rs.) * "
        '
        'txtRentPayable
        '
        Me.txtRentPayable.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRentPayable.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRentPayable.Location = New System.Drawing.Point(959, 210)
        Me.txtRentPayable.Margin = New System.Windows.Forms.Padding(4)
        Me.txtRentPayable.MaxLength = 25
        Me.txtRentPayable.Name = "txtRentPayable"
        Me.txtRentPayable.Size = New System.Drawing.Size(293, 24)
        Me.txtRentPayable.TabIndex = 12
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(725, 199)
        Me.Label30.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(221, 40)
        Me.Label30.TabIndex = 406
        Me.Label30.Text = "Total Value of Rent Payable " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Amount in Rs.) *"
        '
        'txtPeriodofTenancy
        '
        Me.txtPeriodofTenancy.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPeriodofTenancy.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPeriodofTenancy.Location = New System.Drawing.Point(321, 215)
        Me.txtPeriodofTenancy.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPeriodofTenancy.MaxLength = 2
        Me.txtPeriodofTenancy.Name = "txtPeriodofTenancy"
        Me.txtPeriodofTenancy.Size = New System.Drawing.Size(375, 24)
        Me.txtPeriodofTenancy.TabIndex = 11
        '
        'txtPropertyCity
        '
        Me.txtPropertyCity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPropertyCity.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPropertyCity.Location = New System.Drawing.Point(959, 69)
        Me.txtPropertyCity.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPropertyCity.MaxLength = 25
        Me.txtPropertyCity.Name = "txtPropertyCity"
        Me.txtPropertyCity.Size = New System.Drawing.Size(293, 24)
        Me.txtPropertyCity.TabIndex = 5
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.Location = New System.Drawing.Point(4, 219)
        Me.Label71.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(155, 20)
        Me.Label71.TabIndex = 406
        Me.Label71.Text = "Period of Tenancy *"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(725, 73)
        Me.Label47.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(104, 20)
        Me.Label47.TabIndex = 406
        Me.Label47.Text = "City/District*"
        '
        'txtPropertyFlat
        '
        Me.txtPropertyFlat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPropertyFlat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPropertyFlat.Location = New System.Drawing.Point(959, 42)
        Me.txtPropertyFlat.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPropertyFlat.MaxLength = 25
        Me.txtPropertyFlat.Name = "txtPropertyFlat"
        Me.txtPropertyFlat.Size = New System.Drawing.Size(293, 24)
        Me.txtPropertyFlat.TabIndex = 3
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(725, 46)
        Me.Label48.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(152, 20)
        Me.Label48.TabIndex = 404
        Me.Label48.Text = "Flat/Door/Block No"
        '
        'cboPayementType
        '
        Me.cboPayementType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPayementType.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPayementType.FormattingEnabled = True
        Me.cboPayementType.Items.AddRange(New Object() {"Lumpsum", "Installments"})
        Me.cboPayementType.Location = New System.Drawing.Point(321, 158)
        Me.cboPayementType.Margin = New System.Windows.Forms.Padding(4)
        Me.cboPayementType.Name = "cboPayementType"
        Me.cboPayementType.Size = New System.Drawing.Size(376, 26)
        Me.cboPayementType.TabIndex = 10
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(4, 161)
        Me.Label42.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(115, 20)
        Me.Label42.TabIndex = 403
        Me.Label42.Text = "Payment Type"
        '
        'txtAgreementDate
        '
        Me.txtAgreementDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAgreementDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAgreementDate.Location = New System.Drawing.Point(321, 128)
        Me.txtAgreementDate.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAgreementDate.Mask = "##/##/####"
        Me.txtAgreementDate.Name = "txtAgreementDate"
        Me.txtAgreementDate.Size = New System.Drawing.Size(377, 24)
        Me.txtAgreementDate.TabIndex = 8
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(4, 130)
        Me.Label41.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(215, 20)
        Me.Label41.TabIndex = 400
        Me.Label41.Text = "Date of Agreement/Booking"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(527, 464)
        Me.Label40.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(0, 19)
        Me.Label40.TabIndex = 399
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(41, 159)
        Me.Label39.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(0, 19)
        Me.Label39.TabIndex = 398
        '
        'cboTypeofRentedCategory
        '
        Me.cboTypeofRentedCategory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTypeofRentedCategory.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTypeofRentedCategory.FormattingEnabled = True
        Me.cboTypeofRentedCategory.Items.AddRange(New Object() {"Land", "Building (Shops, Apartment, Flats, Bungalows etc)", "Both"})
        Me.cboTypeofRentedCategory.Location = New System.Drawing.Point(959, 11)
        Me.cboTypeofRentedCategory.Margin = New System.Windows.Forms.Padding(4)
        Me.cboTypeofRentedCategory.Name = "cboTypeofRentedCategory"
        Me.cboTypeofRentedCategory.Size = New System.Drawing.Size(293, 26)
        Me.cboTypeofRentedCategory.TabIndex = 1
        '
        'cboPropertyState
        '
        Me.cboPropertyState.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPropertyState.FormattingEnabled = True
        Me.cboPropertyState.Items.AddRange(New Object() {"ANDAMAN AND NICOBAR ISLANDS", "ANDHRA PRADESH", "ARUNACHAL PRADESH", "ASSAM", "BIHAR", "CHANDIGARH", "DADRA AND NAGAR HAVELI", "DAMAN AND DIU", "DELHI", "GOA", "GUJARAT", "HARYANA", "HIMACHAL PRADESH", "JAMMU AND KASHMIR", "KARNATAKA", "KERALA", "LADAKH", "LAKHSWADEEP", "MADHYA PRADESH", "MAHARASHTRA", "MANIPUR", "MEGHALAYA", "MIZORAM", "NAGALAND", "ORISSA", "PONDICHERRY", "PUNJAB", "RAJASTHAN", "SIKKIM", "TAMILNADU", "TELANGANA", "TRIPURA", "UTTAR PRADESH", "WEST BENGAL", "CHHATISHGARH", "UTTARAKHAND", "JHARKHAND", "ODISHA", "OUTSIDE INDIA"})
        Me.cboPropertyState.Location = New System.Drawing.Point(321, 97)
        Me.cboPropertyState.Margin = New System.Windows.Forms.Padding(4)
        Me.cboPropertyState.Name = "cboPropertyState"
        Me.cboPropertyState.Size = New System.Drawing.Size(376, 26)
        Me.cboPropertyState.TabIndex = 6
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(725, 11)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(200, 20)
        Me.Label19.TabIndex = 397
        Me.Label19.Text = "Type of Rented Category*"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(4, 101)
        Me.Label38.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(54, 20)
        Me.Label38.TabIndex = 397
        Me.Label38.Text = "State*"
        '
        'txtPropertyRoad
        '
        Me.txtPropertyRoad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPropertyRoad.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPropertyRoad.Location = New System.Drawing.Point(321, 70)
        Me.txtPropertyRoad.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPropertyRoad.MaxLength = 25
        Me.txtPropertyRoad.Name = "txtPropertyRoad"
        Me.txtPropertyRoad.Size = New System.Drawing.Size(377, 24)
        Me.txtPropertyRoad.TabIndex = 4
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(4, 73)
        Me.Label37.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(140, 20)
        Me.Label37.TabIndex = 392
        Me.Label37.Text = "Road/Street/Lane"
        '
        'txtPropertyPremises
        '
        Me.txtPropertyPremises.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPropertyPremises.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPropertyPremises.Location = New System.Drawing.Point(321, 43)
        Me.txtPropertyPremises.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPropertyPremises.MaxLength = 25
        Me.txtPropertyPremises.Name = "txtPropertyPremises"
        Me.txtPropertyPremises.Size = New System.Drawing.Size(377, 24)
        Me.txtPropertyPremises.TabIndex = 2
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(4, 47)
        Me.Label36.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(276, 20)
        Me.Label36.TabIndex = 388
        Me.Label36.Text = "Name of premises/Building/ Village "
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(157, 11)
        Me.Label35.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(362, 24)
        Me.Label35.TabIndex = 383
        Me.Label35.Text = "Complete Address of Property Rented"
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.Transparent
        Me.TabPage3.Controls.Add(Me.Label76)
        Me.TabPage3.Controls.Add(Me.Label75)
        Me.TabPage3.Controls.Add(Me.Label74)
        Me.TabPage3.Controls.Add(Me.Label73)
        Me.TabPage3.Controls.Add(Me.Label67)
        Me.TabPage3.Controls.Add(Me.Label69)
        Me.TabPage3.Controls.Add(Me.Label72)
        Me.TabPage3.Controls.Add(Me.Label68)
        Me.TabPage3.Controls.Add(Me.Label66)
        Me.TabPage3.Controls.Add(Me.Label65)
        Me.TabPage3.Controls.Add(Me.Label64)
        Me.TabPage3.Controls.Add(Me.Label63)
        Me.TabPage3.Controls.Add(Me.Label62)
        Me.TabPage3.Controls.Add(Me.Label61)
        Me.TabPage3.Controls.Add(Me.Label60)
        Me.TabPage3.Location = New System.Drawing.Point(4, 29)
        Me.TabPage3.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(1332, 611)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "TDS on Property Instruction"
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Font = New System.Drawing.Font("Times New Roman", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label76.ForeColor = System.Drawing.Color.Blue
        Me.Label76.Location = New System.Drawing.Point(45, 661)
        Me.Label76.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(828, 21)
        Me.Label76.TabIndex = 393
        Me.Label76.Text = "•If Date of furnishing Form 26QC is beyond prescribed due date, the same may attr" &
    "act late filing fee u/s 234E."
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Font = New System.Drawing.Font("Times New Roman", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.ForeColor = System.Drawing.Color.Blue
        Me.Label75.Location = New System.Drawing.Point(45, 630)
        Me.Label75.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(870, 21)
        Me.Label75.TabIndex = 393
        Me.Label75.Text = "•If Date of deduction is less than Date of Payment/Credit, the same may result in " &
    "Demand Notice for late deduction."
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Font = New System.Drawing.Font("Times New Roman", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.ForeColor = System.Drawing.Color.Blue
        Me.Label74.Location = New System.Drawing.Point(45, 599)
        Me.Label74.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(892, 21)
        Me.Label74.TabIndex = 393
        Me.Label74.Text = "•If Date of deduction is greater than Date of Payment/Credit, the same may result" &
    " in Demand Notice for late deduction."
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Font = New System.Drawing.Font("Times New Roman", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label73.ForeColor = System.Drawing.Color.Blue
        Me.Label73.Location = New System.Drawing.Point(45, 569)
        Me.Label73.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(986, 21)
        Me.Label73.TabIndex = 393
        Me.Label73.Text = "•Amount Paid/Credited is the actual amount of the rent payable to the Landlord/Le" &
    "ssor/Payee for which he/she is filing Form 26QC"
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("Times New Roman", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.ForeColor = System.Drawing.Color.Blue
        Me.Label67.Location = New System.Drawing.Point(45, 537)
        Me.Label67.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(817, 21)
        Me.Label67.TabIndex = 393
        Me.Label67.Text = "•Total value of Rent Payable is equal to the no. of month for which rent is payab" &
    "le * value of rent per month."
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Font = New System.Drawing.Font("Times New Roman", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.ForeColor = System.Drawing.Color.Blue
        Me.Label69.Location = New System.Drawing.Point(45, 425)
        Me.Label69.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(790, 42)
        Me.Label69.TabIndex = 392
        Me.Label69.Text = resources.GetString("Label69.Text")
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Font = New System.Drawing.Font("Times New Roman", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label72.ForeColor = System.Drawing.Color.Blue
        Me.Label72.Location = New System.Drawing.Point(45, 506)
        Me.Label72.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(648, 21)
        Me.Label72.TabIndex = 392
        Me.Label72.Text = "•Period of Tenancy will be the period (i.e. months) for which tenant is paying th" &
    "e rent."
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Font = New System.Drawing.Font("Times New Roman", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68.ForeColor = System.Drawing.Color.Blue
        Me.Label68.Location = New System.Drawing.Point(45, 475)
        Me.Label68.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(716, 21)
        Me.Label68.TabIndex = 392
        Me.Label68.Text = "•Provision to enter Tax amount (i.e. Basic Tax, Interest and Fee) is given in the" &
    " Bank's website."
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("Times New Roman", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.ForeColor = System.Drawing.Color.Blue
        Me.Label66.Location = New System.Drawing.Point(45, 394)
        Me.Label66.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(713, 21)
        Me.Label66.TabIndex = 390
        Me.Label66.Text = "•e-Tax payment immediately will direct the taxpayer to the Net Banking /Debit Car" &
    "d login page."
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Font = New System.Drawing.Font("Times New Roman", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.ForeColor = System.Drawing.Color.Blue
        Me.Label65.Location = New System.Drawing.Point(45, 363)
        Me.Label65.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(401, 21)
        Me.Label65.TabIndex = 389
        Me.Label65.Text = "•Do not enter double quotes ("""") in any of the fields."
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Font = New System.Drawing.Font("Times New Roman", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.ForeColor = System.Drawing.Color.Blue
        Me.Label64.Location = New System.Drawing.Point(45, 332)
        Me.Label64.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(287, 21)
        Me.Label64.TabIndex = 388
        Me.Label64.Text = "•Fields marked with * are mandatory."
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Font = New System.Drawing.Font("Times New Roman", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.ForeColor = System.Drawing.Color.Blue
        Me.Label63.Location = New System.Drawing.Point(45, 302)
        Me.Label63.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(429, 21)
        Me.Label63.TabIndex = 387
        Me.Label63.Text = "•Enter valid 10 digit Permanent Account Number (PAN)."
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Font = New System.Drawing.Font("Times New Roman", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.ForeColor = System.Drawing.Color.Red
        Me.Label62.Location = New System.Drawing.Point(45, 270)
        Me.Label62.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(50, 21)
        Me.Label62.TabIndex = 386
        Me.Label62.Text = "Note:"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("Times New Roman", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.ForeColor = System.Drawing.Color.Blue
        Me.Label61.Location = New System.Drawing.Point(60, 210)
        Me.Label61.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(1152, 42)
        Me.Label61.TabIndex = 385
        Me.Label61.Text = "Detailed procedure, user friendly e-tutorial, list of Bank branches authorised to" &
    " accept TDS and Frequently Asked Questions (FAQs) are available on this " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "website  for referen" &
    "ce."
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Times New Roman", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.ForeColor = System.Drawing.Color.Blue
        Me.Label60.Location = New System.Drawing.Point(53, 9)
        Me.Label60.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(1060, 189)
        Me.Label60.TabIndex = 384
        Me.Label60.Text = resources.GetString("Label60.Text")
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.picChrome)
        Me.Panel1.Controls.Add(Me.lbl26QCOnlineCorrection)
        Me.Panel1.Controls.Add(Me.btnDemandPayment)
        Me.Panel1.Controls.Add(Me.btnEPaymentSubSequent)
        Me.Panel1.Controls.Add(Me.btnEPayment)
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Controls.Add(Me.btnPrint)
        Me.Panel1.Controls.Add(Me.btnPreview)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Controls.Add(Me.lblFY)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.optMajor2)
        Me.Panel1.Controls.Add(Me.optMajor1)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.cboMonth)
        Me.Panel1.Controls.Add(Me.Label106)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1328, 121)
        Me.Panel1.TabIndex = 75
        '
        'picChrome
        '
        Me.picChrome.BackgroundImage = CType(resources.GetObject("picChrome.BackgroundImage"), System.Drawing.Image)
        Me.picChrome.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picChrome.Location = New System.Drawing.Point(1027, 74)
        Me.picChrome.Name = "picChrome"
        Me.picChrome.Size = New System.Drawing.Size(34, 28)
        Me.picChrome.TabIndex = 86
        Me.picChrome.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picChrome, "Click here to e-Payment by Chrome.")
        '
        'lbl26QCOnlineCorrection
        '
        Me.lbl26QCOnlineCorrection.AutoSize = True
        Me.lbl26QCOnlineCorrection.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl26QCOnlineCorrection.Location = New System.Drawing.Point(16, 100)
        Me.lbl26QCOnlineCorrection.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl26QCOnlineCorrection.Name = "lbl26QCOnlineCorrection"
        Me.lbl26QCOnlineCorrection.Size = New System.Drawing.Size(363, 17)
        Me.lbl26QCOnlineCorrection.TabIndex = 85
        Me.lbl26QCOnlineCorrection.TabStop = True
        Me.lbl26QCOnlineCorrection.Text = "26QC Online Correction at TRACES - User Guide"
        '
        'btnDemandPayment
        '
        Me.btnDemandPayment.BackColor = System.Drawing.Color.Transparent
        Me.btnDemandPayment.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDemandPayment.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDemandPayment.Image = CType(resources.GetObject("btnDemandPayment.Image"), System.Drawing.Image)
        Me.btnDemandPayment.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDemandPayment.Location = New System.Drawing.Point(1149, 36)
        Me.btnDemandPayment.Margin = New System.Windows.Forms.Padding(4)
        Me.btnDemandPayment.Name = "btnDemandPayment"
        Me.btnDemandPayment.Size = New System.Drawing.Size(153, 31)
        Me.btnDemandPayment.TabIndex = 84
        Me.btnDemandPayment.Text = "&DemandPayment"
        Me.btnDemandPayment.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDemandPayment.UseVisualStyleBackColor = False
        '
        'btnEPaymentSubSequent
        '
        Me.btnEPaymentSubSequent.BackColor = System.Drawing.Color.Transparent
        Me.btnEPaymentSubSequent.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnEPaymentSubSequent.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEPaymentSubSequent.Image = CType(resources.GetObject("btnEPaymentSubSequent.Image"), System.Drawing.Image)
        Me.btnEPaymentSubSequent.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEPaymentSubSequent.Location = New System.Drawing.Point(897, 36)
        Me.btnEPaymentSubSequent.Margin = New System.Windows.Forms.Padding(4)
        Me.btnEPaymentSubSequent.Name = "btnEPaymentSubSequent"
        Me.btnEPaymentSubSequent.Size = New System.Drawing.Size(251, 31)
        Me.btnEPaymentSubSequent.TabIndex = 83
        Me.btnEPaymentSubSequent.Text = "e-Payment on S&ubsequent Date"
        Me.btnEPaymentSubSequent.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnEPaymentSubSequent.UseVisualStyleBackColor = False
        '
        'btnEPayment
        '
        Me.btnEPayment.BackColor = System.Drawing.Color.Transparent
        Me.btnEPayment.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnEPayment.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEPayment.Image = CType(resources.GetObject("btnEPayment.Image"), System.Drawing.Image)
        Me.btnEPayment.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEPayment.Location = New System.Drawing.Point(783, 36)
        Me.btnEPayment.Margin = New System.Windows.Forms.Padding(4)
        Me.btnEPayment.Name = "btnEPayment"
        Me.btnEPayment.Size = New System.Drawing.Size(111, 31)
        Me.btnEPayment.TabIndex = 82
        Me.btnEPayment.Text = "&e-Payment"
        Me.btnEPayment.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnEPayment.UseVisualStyleBackColor = False
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Image = CType(resources.GetObject("btnClose.Image"), System.Drawing.Image)
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClose.Location = New System.Drawing.Point(1148, 4)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(156, 31)
        Me.btnClose.TabIndex = 81
        Me.btnClose.Text = "&Close              "
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'btnPrint
        '
        Me.btnPrint.BackColor = System.Drawing.Color.Transparent
        Me.btnPrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrint.Image = CType(resources.GetObject("btnPrint.Image"), System.Drawing.Image)
        Me.btnPrint.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPrint.Location = New System.Drawing.Point(993, 4)
        Me.btnPrint.Margin = New System.Windows.Forms.Padding(4)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(151, 31)
        Me.btnPrint.TabIndex = 80
        Me.btnPrint.Text = "&Print                 "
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
        Me.btnPreview.Location = New System.Drawing.Point(897, 4)
        Me.btnPreview.Margin = New System.Windows.Forms.Padding(4)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(95, 31)
        Me.btnPreview.TabIndex = 79
        Me.btnPreview.Text = "Preview"
        Me.btnPreview.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPreview.UseVisualStyleBackColor = False
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Transparent
        Me.btnSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Image = CType(resources.GetObject("btnSave.Image"), System.Drawing.Image)
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(783, 4)
        Me.btnSave.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(111, 31)
        Me.btnSave.TabIndex = 78
        Me.btnSave.Text = "&Save        "
        Me.btnSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'lblFY
        '
        Me.lblFY.AutoSize = True
        Me.lblFY.BackColor = System.Drawing.Color.Transparent
        Me.lblFY.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFY.Location = New System.Drawing.Point(135, 12)
        Me.lblFY.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblFY.Name = "lblFY"
        Me.lblFY.Size = New System.Drawing.Size(96, 20)
        Me.lblFY.TabIndex = 77
        Me.lblFY.Text = "2014-2015"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(5, 12)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(115, 20)
        Me.Label1.TabIndex = 76
        Me.Label1.Text = "Financial Year"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.txtTop)
        Me.GroupBox1.Controls.Add(Me.txtLeft)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(1076, 66)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(240, 53)
        Me.GroupBox1.TabIndex = 75
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Margin (in mm)"
        '
        'txtTop
        '
        Me.txtTop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTop.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTop.Location = New System.Drawing.Point(164, 25)
        Me.txtTop.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTop.Name = "txtTop"
        Me.txtTop.Size = New System.Drawing.Size(54, 24)
        Me.txtTop.TabIndex = 23
        '
        'txtLeft
        '
        Me.txtLeft.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLeft.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLeft.Location = New System.Drawing.Point(55, 23)
        Me.txtLeft.Margin = New System.Windows.Forms.Padding(4)
        Me.txtLeft.Name = "txtLeft"
        Me.txtLeft.Size = New System.Drawing.Size(54, 24)
        Me.txtLeft.TabIndex = 22
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(117, 27)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(37, 20)
        Me.Label13.TabIndex = 11
        Me.Label13.Text = "Top"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(8, 27)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(38, 20)
        Me.Label15.TabIndex = 10
        Me.Label15.Text = "Left"
        '
        'Panel2
        '
        Me.Panel2.AutoScroll = True
        Me.Panel2.Controls.Add(Me.tab26QC)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 121)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1328, 613)
        Me.Panel2.TabIndex = 76
        '
        'frmForm26QC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1328, 734)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmForm26QC"
        Me.Text = "TaxPro e-TDS - Form No.26QC - Challan –Cum – Statement of deduction of tax under " &
    "section 194-IB"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.tab26QC.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.sprPaymentDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprPaymentDetails_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.picChrome, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
