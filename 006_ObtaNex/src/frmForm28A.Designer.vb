Partial Class frmForm28A
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmForm28A))
        Dim TipAppearance7 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComboBoxCellType2 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim NumberCellType6 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TipAppearance8 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType8 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType9 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType7 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.cboAssessmentYear = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtTab = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.mskFiledOn = New System.Windows.Forms.MaskedTextBox()
        Me.txtReason = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtRespectAY = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtServiceDate = New System.Windows.Forms.MaskedTextBox()
        Me.txtNoticeDate = New System.Windows.Forms.MaskedTextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtNoticeAY = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtCase = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.txtAODetails = New System.Windows.Forms.TextBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.txt4bTotal = New System.Windows.Forms.TextBox()
        Me.txt4aTotal = New System.Windows.Forms.TextBox()
        Me.txtDedChapVIA = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtCarriedFwdLoss = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtAggregateTotal = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtTotalOtherIncome = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtOtherIncome = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtInterest = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtDividend = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtTotalABC = New System.Windows.Forms.TextBox()
        Me.txtIncomeAPO = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.sprFirmShare = New FarPoint.Win.Spread.FpSpread()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeleteSelectedRowToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PreviewPrintSheetToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.sprFirmShare_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.sprProfitGains = New FarPoint.Win.Spread.FpSpread()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeleteSelectedRowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PreviewPrintSheetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.sprProfitGains_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtIncomePG = New System.Windows.Forms.TextBox()
        Me.txtIncomeHP = New System.Windows.Forms.TextBox()
        Me.txtIncomeCG = New System.Windows.Forms.TextBox()
        Me.txtIncomeSalary = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtRelevantAY = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.txtDate = New System.Windows.Forms.MaskedTextBox()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.txtPlace = New System.Windows.Forms.TextBox()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.txtTaxPaid = New System.Windows.Forms.TextBox()
        Me.txtIncomeReliefAmt = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.txtNetIncometax = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.txtTaxUS192 = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.txtExcess = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.txtTotalAmt = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.txtOtherItems = New System.Windows.Forms.TextBox()
        Me.txtInterestOnSecurity = New System.Windows.Forms.TextBox()
        Me.txtShareFrAOP = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.txtBalancePayable = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txtNetPayableAmt = New System.Windows.Forms.TextBox()
        Me.txtShareFrFirm = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.txtGrossIncome = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.txtAgricultureIncome = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.txtAdvanceTax = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnPreview = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtTop = New System.Windows.Forms.TextBox()
        Me.txtLeft = New System.Windows.Forms.TextBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.lblAssesseeNo = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.txtTab.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.sprFirmShare, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip2.SuspendLayout()
        CType(Me.sprFirmShare_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprProfitGains, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.sprProfitGains_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(477, 26)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 18)
        Me.Label3.TabIndex = 113
        Me.Label3.Text = "[See rule 40B]"
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label106.Location = New System.Drawing.Point(447, 1)
        Me.Label106.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(145, 25)
        Me.Label106.TabIndex = 112
        Me.Label106.Text = "Form No. 28A"
        '
        'cboAssessmentYear
        '
        Me.cboAssessmentYear.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboAssessmentYear.FormattingEnabled = True
        Me.cboAssessmentYear.Location = New System.Drawing.Point(172, 1)
        Me.cboAssessmentYear.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboAssessmentYear.Name = "cboAssessmentYear"
        Me.cboAssessmentYear.Size = New System.Drawing.Size(168, 27)
        Me.cboAssessmentYear.TabIndex = 1
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(1, 2)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(141, 20)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Assessment &Year"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(28, 50)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(801, 36)
        Me.Label1.TabIndex = 123
        Me.Label1.Text = "Intimation to the Assessing Officer under section 210(5) regarding the notice of " & _
    "demand under section 156 of the Income-tax Act, 1961 for payment of advance tax" & _
    " under section 210(3)/210(4) of the Act"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtTab
        '
        Me.txtTab.Controls.Add(Me.TabPage1)
        Me.txtTab.Controls.Add(Me.TabPage2)
        Me.txtTab.Controls.Add(Me.TabPage3)
        Me.txtTab.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTab.Location = New System.Drawing.Point(7, 4)
        Me.txtTab.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtTab.Name = "txtTab"
        Me.txtTab.Padding = New System.Drawing.Point(100, 3)
        Me.txtTab.SelectedIndex = 0
        Me.txtTab.Size = New System.Drawing.Size(1188, 773)
        Me.txtTab.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.AutoScroll = True
        Me.TabPage1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage1.Controls.Add(Me.mskFiledOn)
        Me.TabPage1.Controls.Add(Me.txtReason)
        Me.TabPage1.Controls.Add(Me.Label16)
        Me.TabPage1.Controls.Add(Me.Label15)
        Me.TabPage1.Controls.Add(Me.Label14)
        Me.TabPage1.Controls.Add(Me.txtRespectAY)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.txtServiceDate)
        Me.TabPage1.Controls.Add(Me.txtNoticeDate)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.txtNoticeAY)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.txtCase)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.Label53)
        Me.TabPage1.Controls.Add(Me.txtAODetails)
        Me.TabPage1.Controls.Add(Me.Label54)
        Me.TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage1.Location = New System.Drawing.Point(4, 29)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPage1.Size = New System.Drawing.Size(1180, 740)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "General Info"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'mskFiledOn
        '
        Me.mskFiledOn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskFiledOn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskFiledOn.Location = New System.Drawing.Point(789, 350)
        Me.mskFiledOn.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.mskFiledOn.Mask = "##/##/####"
        Me.mskFiledOn.Name = "mskFiledOn"
        Me.mskFiledOn.Size = New System.Drawing.Size(121, 24)
        Me.mskFiledOn.TabIndex = 6
        '
        'txtReason
        '
        Me.txtReason.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtReason.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReason.Location = New System.Drawing.Point(29, 450)
        Me.txtReason.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtReason.Multiline = True
        Me.txtReason.Name = "txtReason"
        Me.txtReason.Size = New System.Drawing.Size(1063, 179)
        Me.txtReason.TabIndex = 7
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(37, 420)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(363, 20)
        Me.Label16.TabIndex = 642
        Me.Label16.Text = "(iv) Any other reasons (specifying the reasons)."
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(37, 385)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(653, 20)
        Me.Label15.TabIndex = 641
        Me.Label15.Text = "(iii) There has been loss / no income under the head 'Capital gains' in the cu" & _
    "rrent year."
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(47, 352)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(991, 20)
        Me.Label14.TabIndex = 639
        Me.Label14.Text = " meaning of section 154 of the Income-tax Act, 1961 for which the application has been filed on                                 ,/ is being filed."
        '
        'txtRespectAY
        '
        Me.txtRespectAY.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRespectAY.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRespectAY.Location = New System.Drawing.Point(505, 319)
        Me.txtRespectAY.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtRespectAY.Name = "txtRespectAY"
        Me.txtRespectAY.Size = New System.Drawing.Size(122, 24)
        Me.txtRespectAY.TabIndex = 5
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(37, 319)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(1031, 20)
        Me.Label13.TabIndex = 637
        Me.Label13.Text = "(ii) In respect of the income assessed for assessment year                                  , there was a mistake apparent from record within the   "
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(37, 283)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(552, 20)
        Me.Label12.TabIndex = 636
        Me.Label12.Text = "(i) There is an arithmetical error in the computation shown in Form No.28"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(25, 235)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(1049, 40)
        Me.Label11.TabIndex = 635
        Me.Label11.Text = "2. I do hereby intimate that the estimate of income and the advance tax payable m" & _
    "ade by you and contained in the enclosure to Form No.28, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "     is high becau" & _
    "se of the following reasons:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(624, 202)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(200, 20)
        Me.Label10.TabIndex = 11
        Me.Label10.Text = "(date of service of notice)"
        '
        'txtServiceDate
        '
        Me.txtServiceDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtServiceDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtServiceDate.Location = New System.Drawing.Point(479, 201)
        Me.txtServiceDate.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtServiceDate.Mask = "##/##/####"
        Me.txtServiceDate.Name = "txtServiceDate"
        Me.txtServiceDate.Size = New System.Drawing.Size(134, 24)
        Me.txtServiceDate.TabIndex = 4
        '
        'txtNoticeDate
        '
        Me.txtNoticeDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNoticeDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNoticeDate.Location = New System.Drawing.Point(115, 199)
        Me.txtNoticeDate.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtNoticeDate.Mask = "##/##/####"
        Me.txtNoticeDate.Name = "txtNoticeDate"
        Me.txtNoticeDate.Size = New System.Drawing.Size(122, 24)
        Me.txtNoticeDate.TabIndex = 3
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(25, 178)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(1046, 40)
        Me.Label9.TabIndex = 567
        Me.Label9.Text = resources.GetString("Label9.Text")
        '
        'txtNoticeAY
        '
        Me.txtNoticeAY.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNoticeAY.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNoticeAY.Location = New System.Drawing.Point(871, 142)
        Me.txtNoticeAY.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtNoticeAY.Name = "txtNoticeAY"
        Me.txtNoticeAY.Size = New System.Drawing.Size(145, 24)
        Me.txtNoticeAY.TabIndex = 2
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(685, 143)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(171, 20)
        Me.Label7.TabIndex = 565
        Me.Label7.Text = "For Assessment Year"
        '
        'txtCase
        '
        Me.txtCase.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCase.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCase.Location = New System.Drawing.Point(29, 143)
        Me.txtCase.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCase.Name = "txtCase"
        Me.txtCase.Size = New System.Drawing.Size(643, 24)
        Me.txtCase.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(25, 117)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(1067, 20)
        Me.Label2.TabIndex = 563
        Me.Label2.Text = "Re : Notice of demand under section 156 of the I.T. Act,1961 for payment of inco" & _
    "me-tax under section 210(3)/210(4) of the Act in the case of   "
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(25, 90)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(34, 20)
        Me.Label4.TabIndex = 562
        Me.Label4.Text = "Sir,"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.Location = New System.Drawing.Point(25, 36)
        Me.Label53.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(180, 20)
        Me.Label53.TabIndex = 561
        Me.Label53.Text = "The Assessing Officer,"
        '
        'txtAODetails
        '
        Me.txtAODetails.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAODetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAODetails.Location = New System.Drawing.Point(29, 58)
        Me.txtAODetails.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtAODetails.Name = "txtAODetails"
        Me.txtAODetails.Size = New System.Drawing.Size(414, 24)
        Me.txtAODetails.TabIndex = 0
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.Location = New System.Drawing.Point(25, 11)
        Me.Label54.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(32, 20)
        Me.Label54.TabIndex = 559
        Me.Label54.Text = "To,"
        '
        'TabPage2
        '
        Me.TabPage2.AllowDrop = True
        Me.TabPage2.AutoScroll = True
        Me.TabPage2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage2.Controls.Add(Me.txt4bTotal)
        Me.TabPage2.Controls.Add(Me.txt4aTotal)
        Me.TabPage2.Controls.Add(Me.txtDedChapVIA)
        Me.TabPage2.Controls.Add(Me.Label33)
        Me.TabPage2.Controls.Add(Me.txtCarriedFwdLoss)
        Me.TabPage2.Controls.Add(Me.Label34)
        Me.TabPage2.Controls.Add(Me.txtAggregateTotal)
        Me.TabPage2.Controls.Add(Me.Label32)
        Me.TabPage2.Controls.Add(Me.txtTotalOtherIncome)
        Me.TabPage2.Controls.Add(Me.Label31)
        Me.TabPage2.Controls.Add(Me.txtOtherIncome)
        Me.TabPage2.Controls.Add(Me.Label30)
        Me.TabPage2.Controls.Add(Me.txtInterest)
        Me.TabPage2.Controls.Add(Me.Label29)
        Me.TabPage2.Controls.Add(Me.txtDividend)
        Me.TabPage2.Controls.Add(Me.Label27)
        Me.TabPage2.Controls.Add(Me.Label28)
        Me.TabPage2.Controls.Add(Me.txtTotalABC)
        Me.TabPage2.Controls.Add(Me.txtIncomeAPO)
        Me.TabPage2.Controls.Add(Me.Label26)
        Me.TabPage2.Controls.Add(Me.Label25)
        Me.TabPage2.Controls.Add(Me.sprFirmShare)
        Me.TabPage2.Controls.Add(Me.Label24)
        Me.TabPage2.Controls.Add(Me.sprProfitGains)
        Me.TabPage2.Controls.Add(Me.Label23)
        Me.TabPage2.Controls.Add(Me.txtIncomePG)
        Me.TabPage2.Controls.Add(Me.txtIncomeHP)
        Me.TabPage2.Controls.Add(Me.txtIncomeCG)
        Me.TabPage2.Controls.Add(Me.txtIncomeSalary)
        Me.TabPage2.Controls.Add(Me.Label22)
        Me.TabPage2.Controls.Add(Me.Label21)
        Me.TabPage2.Controls.Add(Me.Label20)
        Me.TabPage2.Controls.Add(Me.Label19)
        Me.TabPage2.Controls.Add(Me.Label18)
        Me.TabPage2.Controls.Add(Me.txtRelevantAY)
        Me.TabPage2.Controls.Add(Me.Label17)
        Me.TabPage2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage2.Location = New System.Drawing.Point(4, 29)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPage2.Size = New System.Drawing.Size(1180, 740)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Estimate of Income"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'txt4bTotal
        '
        Me.txt4bTotal.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txt4bTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt4bTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt4bTotal.Location = New System.Drawing.Point(919, 469)
        Me.txt4bTotal.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txt4bTotal.Name = "txt4bTotal"
        Me.txt4bTotal.ReadOnly = True
        Me.txt4bTotal.Size = New System.Drawing.Size(193, 24)
        Me.txt4bTotal.TabIndex = 8
        Me.txt4bTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt4aTotal
        '
        Me.txt4aTotal.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txt4aTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt4aTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt4aTotal.Location = New System.Drawing.Point(919, 324)
        Me.txt4aTotal.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txt4aTotal.Name = "txt4aTotal"
        Me.txt4aTotal.ReadOnly = True
        Me.txt4aTotal.Size = New System.Drawing.Size(193, 24)
        Me.txt4aTotal.TabIndex = 6
        Me.txt4aTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDedChapVIA
        '
        Me.txtDedChapVIA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDedChapVIA.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDedChapVIA.Location = New System.Drawing.Point(673, 706)
        Me.txtDedChapVIA.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtDedChapVIA.Name = "txtDedChapVIA"
        Me.txtDedChapVIA.Size = New System.Drawing.Size(193, 26)
        Me.txtDedChapVIA.TabIndex = 17
        Me.txtDedChapVIA.Text = "  "
        Me.txtDedChapVIA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(88, 710)
        Me.Label33.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(352, 20)
        Me.Label33.TabIndex = 670
        Me.Label33.Text = "(ii) deductions admissible under Chapter VI-A."
        '
        'txtCarriedFwdLoss
        '
        Me.txtCarriedFwdLoss.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCarriedFwdLoss.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCarriedFwdLoss.Location = New System.Drawing.Point(673, 679)
        Me.txtCarriedFwdLoss.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCarriedFwdLoss.Name = "txtCarriedFwdLoss"
        Me.txtCarriedFwdLoss.Size = New System.Drawing.Size(193, 24)
        Me.txtCarriedFwdLoss.TabIndex = 16
        Me.txtCarriedFwdLoss.Text = "  "
        Me.txtCarriedFwdLoss.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(44, 682)
        Me.Label34.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(423, 20)
        Me.Label34.TabIndex = 668
        Me.Label34.Text = "Less : (i) carried forward losses, etc., eligible for set off"
        '
        'txtAggregateTotal
        '
        Me.txtAggregateTotal.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtAggregateTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAggregateTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAggregateTotal.Location = New System.Drawing.Point(673, 652)
        Me.txtAggregateTotal.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtAggregateTotal.Name = "txtAggregateTotal"
        Me.txtAggregateTotal.ReadOnly = True
        Me.txtAggregateTotal.Size = New System.Drawing.Size(193, 24)
        Me.txtAggregateTotal.TabIndex = 15
        Me.txtAggregateTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(44, 655)
        Me.Label32.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(254, 20)
        Me.Label32.TabIndex = 666
        Me.Label32.Text = "Aggregate of sub-items (1) to (5)"
        '
        'txtTotalOtherIncome
        '
        Me.txtTotalOtherIncome.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTotalOtherIncome.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalOtherIncome.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalOtherIncome.Location = New System.Drawing.Point(673, 625)
        Me.txtTotalOtherIncome.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtTotalOtherIncome.Name = "txtTotalOtherIncome"
        Me.txtTotalOtherIncome.ReadOnly = True
        Me.txtTotalOtherIncome.Size = New System.Drawing.Size(193, 24)
        Me.txtTotalOtherIncome.TabIndex = 14
        Me.txtTotalOtherIncome.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(69, 628)
        Me.Label31.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(56, 20)
        Me.Label31.TabIndex = 664
        Me.Label31.Text = "Total :"
        '
        'txtOtherIncome
        '
        Me.txtOtherIncome.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOtherIncome.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOtherIncome.Location = New System.Drawing.Point(673, 598)
        Me.txtOtherIncome.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtOtherIncome.Name = "txtOtherIncome"
        Me.txtOtherIncome.Size = New System.Drawing.Size(193, 24)
        Me.txtOtherIncome.TabIndex = 13
        Me.txtOtherIncome.Text = "  "
        Me.txtOtherIncome.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(64, 601)
        Me.Label30.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(516, 20)
        Me.Label30.TabIndex = 662
        Me.Label30.Text = "(iii) Other incomes [including income referred to in section 2(24)(ix)]"
        '
        'txtInterest
        '
        Me.txtInterest.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtInterest.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInterest.Location = New System.Drawing.Point(673, 571)
        Me.txtInterest.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtInterest.Name = "txtInterest"
        Me.txtInterest.Size = New System.Drawing.Size(193, 24)
        Me.txtInterest.TabIndex = 12
        Me.txtInterest.Text = "  "
        Me.txtInterest.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(64, 574)
        Me.Label29.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(95, 20)
        Me.Label29.TabIndex = 660
        Me.Label29.Text = "(ii) Interest "
        '
        'txtDividend
        '
        Me.txtDividend.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDividend.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDividend.Location = New System.Drawing.Point(673, 544)
        Me.txtDividend.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtDividend.Name = "txtDividend"
        Me.txtDividend.Size = New System.Drawing.Size(193, 24)
        Me.txtDividend.TabIndex = 11
        Me.txtDividend.Text = "  "
        Me.txtDividend.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(64, 546)
        Me.Label27.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(104, 20)
        Me.Label27.TabIndex = 658
        Me.Label27.Text = "(i) Dividends"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(44, 524)
        Me.Label28.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(246, 20)
        Me.Label28.TabIndex = 657
        Me.Label28.Text = "(5) Income from other sources :"
        '
        'txtTotalABC
        '
        Me.txtTotalABC.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTotalABC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalABC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalABC.Location = New System.Drawing.Point(673, 501)
        Me.txtTotalABC.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtTotalABC.Name = "txtTotalABC"
        Me.txtTotalABC.ReadOnly = True
        Me.txtTotalABC.Size = New System.Drawing.Size(193, 24)
        Me.txtTotalABC.TabIndex = 10
        Me.txtTotalABC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtIncomeAPO
        '
        Me.txtIncomeAPO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIncomeAPO.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIncomeAPO.Location = New System.Drawing.Point(673, 474)
        Me.txtIncomeAPO.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtIncomeAPO.Name = "txtIncomeAPO"
        Me.txtIncomeAPO.Size = New System.Drawing.Size(193, 24)
        Me.txtIncomeAPO.TabIndex = 9
        Me.txtIncomeAPO.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(69, 503)
        Me.Label26.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(164, 20)
        Me.Label26.TabIndex = 654
        Me.Label26.Text = "Total : (a) + (b) + (c)"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(44, 476)
        Me.Label25.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(491, 20)
        Me.Label25.TabIndex = 653
        Me.Label25.Text = "(c) Income from an association of persons or body of individuals."
        '
        'sprFirmShare
        '
        Me.sprFirmShare.About = "3.0.2004.2005"
        Me.sprFirmShare.AccessibleDescription = "sprFirmShare, Sheet1, Row 0, Column 0, "
        Me.sprFirmShare.BackColor = System.Drawing.SystemColors.Control
        Me.sprFirmShare.ContextMenuStrip = Me.ContextMenuStrip2
        Me.sprFirmShare.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprFirmShare.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprFirmShare.Location = New System.Drawing.Point(1, 350)
        Me.sprFirmShare.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.sprFirmShare.Name = "sprFirmShare"
        Me.sprFirmShare.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprFirmShare.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprFirmShare_Sheet1})
        Me.sprFirmShare.Size = New System.Drawing.Size(1124, 117)
        Me.sprFirmShare.TabIndex = 7
        TipAppearance7.BackColor = System.Drawing.SystemColors.Info
        TipAppearance7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance7.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprFirmShare.TextTipAppearance = TipAppearance7
        Me.sprFirmShare.VisualStyles = FarPoint.Win.VisualStyles.On
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeleteSelectedRowToolStripMenuItem1, Me.PreviewPrintSheetToolStripMenuItem1})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(217, 52)
        '
        'DeleteSelectedRowToolStripMenuItem1
        '
        Me.DeleteSelectedRowToolStripMenuItem1.Name = "DeleteSelectedRowToolStripMenuItem1"
        Me.DeleteSelectedRowToolStripMenuItem1.Size = New System.Drawing.Size(216, 24)
        Me.DeleteSelectedRowToolStripMenuItem1.Text = "Delete Selected Row"
        '
        'PreviewPrintSheetToolStripMenuItem1
        '
        Me.PreviewPrintSheetToolStripMenuItem1.Name = "PreviewPrintSheetToolStripMenuItem1"
        Me.PreviewPrintSheetToolStripMenuItem1.Size = New System.Drawing.Size(216, 24)
        Me.PreviewPrintSheetToolStripMenuItem1.Text = "Preview/PrintSheet"
        '
        'sprFirmShare_Sheet1
        '
        Me.sprFirmShare_Sheet1.Reset()
        Me.sprFirmShare_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprFirmShare_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprFirmShare_Sheet1.ColumnCount = 4
        Me.sprFirmShare_Sheet1.RowCount = 5
        Me.sprFirmShare_Sheet1.ColumnHeader.Cells.Get(0, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprFirmShare_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Name"
        Me.sprFirmShare_Sheet1.ColumnHeader.Cells.Get(0, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprFirmShare_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Address"
        Me.sprFirmShare_Sheet1.ColumnHeader.Cells.Get(0, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprFirmShare_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Whether firm has been registered in the last completed assessment"
        Me.sprFirmShare_Sheet1.ColumnHeader.Cells.Get(0, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprFirmShare_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Amount"
        Me.sprFirmShare_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprFirmShare_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprFirmShare_Sheet1.ColumnHeader.Rows.Get(0).Height = 32.0!
        TextCellType6.MaxLength = 500
        TextCellType6.Multiline = True
        TextCellType6.WordWrap = True
        Me.sprFirmShare_Sheet1.Columns.Get(0).CellType = TextCellType6
        Me.sprFirmShare_Sheet1.Columns.Get(0).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.sprFirmShare_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprFirmShare_Sheet1.Columns.Get(0).Label = "Name"
        Me.sprFirmShare_Sheet1.Columns.Get(0).Locked = False
        Me.sprFirmShare_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprFirmShare_Sheet1.Columns.Get(0).Width = 229.0!
        TextCellType7.MaxLength = 500
        TextCellType7.Multiline = True
        TextCellType7.WordWrap = True
        Me.sprFirmShare_Sheet1.Columns.Get(1).CellType = TextCellType7
        Me.sprFirmShare_Sheet1.Columns.Get(1).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprFirmShare_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprFirmShare_Sheet1.Columns.Get(1).Label = "Address"
        Me.sprFirmShare_Sheet1.Columns.Get(1).Width = 270.0!
        ComboBoxCellType2.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType2.Items = New String() {"Yes", "No"}
        Me.sprFirmShare_Sheet1.Columns.Get(2).CellType = ComboBoxCellType2
        Me.sprFirmShare_Sheet1.Columns.Get(2).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.sprFirmShare_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprFirmShare_Sheet1.Columns.Get(2).Label = "Whether firm has been registered in the last completed assessment"
        Me.sprFirmShare_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprFirmShare_Sheet1.Columns.Get(2).Width = 171.0!
        NumberCellType6.DecimalPlaces = 0
        NumberCellType6.MaximumValue = 99999999999999.0R
        NumberCellType6.MinimumValue = -99999999999999.0R
        Me.sprFirmShare_Sheet1.Columns.Get(3).CellType = NumberCellType6
        Me.sprFirmShare_Sheet1.Columns.Get(3).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprFirmShare_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprFirmShare_Sheet1.Columns.Get(3).Label = "Amount"
        Me.sprFirmShare_Sheet1.Columns.Get(3).Locked = False
        Me.sprFirmShare_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprFirmShare_Sheet1.Columns.Get(3).Width = 91.0!
        Me.sprFirmShare_Sheet1.DataAutoCellTypes = False
        Me.sprFirmShare_Sheet1.DataAutoHeadings = False
        Me.sprFirmShare_Sheet1.DataAutoSizeColumns = False
        Me.sprFirmShare_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.White
        Me.sprFirmShare_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprFirmShare_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprFirmShare_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprFirmShare_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprFirmShare_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprFirmShare_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprFirmShare_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprFirmShare_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(44, 327)
        Me.Label24.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(175, 19)
        Me.Label24.TabIndex = 651
        Me.Label24.Text = "(b) Share from firm (s) :"
        '
        'sprProfitGains
        '
        Me.sprProfitGains.About = "3.0.2004.2005"
        Me.sprProfitGains.AccessibleDescription = "sprProfitGains, Sheet1, Row 0, Column 0, "
        Me.sprProfitGains.BackColor = System.Drawing.SystemColors.Control
        Me.sprProfitGains.ContextMenuStrip = Me.ContextMenuStrip1
        Me.sprProfitGains.EditModeReplace = True
        Me.sprProfitGains.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprProfitGains.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprProfitGains.Location = New System.Drawing.Point(1, 215)
        Me.sprProfitGains.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.sprProfitGains.Name = "sprProfitGains"
        Me.sprProfitGains.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprProfitGains.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprProfitGains_Sheet1})
        Me.sprProfitGains.Size = New System.Drawing.Size(1124, 107)
        Me.sprProfitGains.TabIndex = 5
        TipAppearance8.BackColor = System.Drawing.SystemColors.Info
        TipAppearance8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance8.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprProfitGains.TextTipAppearance = TipAppearance8
        Me.sprProfitGains.VisualStyles = FarPoint.Win.VisualStyles.On
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeleteSelectedRowToolStripMenuItem, Me.PreviewPrintSheetToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(217, 52)
        '
        'DeleteSelectedRowToolStripMenuItem
        '
        Me.DeleteSelectedRowToolStripMenuItem.Name = "DeleteSelectedRowToolStripMenuItem"
        Me.DeleteSelectedRowToolStripMenuItem.Size = New System.Drawing.Size(216, 24)
        Me.DeleteSelectedRowToolStripMenuItem.Text = "Delete Selected Row"
        '
        'PreviewPrintSheetToolStripMenuItem
        '
        Me.PreviewPrintSheetToolStripMenuItem.Name = "PreviewPrintSheetToolStripMenuItem"
        Me.PreviewPrintSheetToolStripMenuItem.Size = New System.Drawing.Size(216, 24)
        Me.PreviewPrintSheetToolStripMenuItem.Text = "Preview/PrintSheet"
        '
        'sprProfitGains_Sheet1
        '
        Me.sprProfitGains_Sheet1.Reset()
        Me.sprProfitGains_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprProfitGains_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprProfitGains_Sheet1.ColumnCount = 3
        Me.sprProfitGains_Sheet1.RowCount = 5
        Me.sprProfitGains_Sheet1.ColumnHeader.Cells.Get(0, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprProfitGains_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Name"
        Me.sprProfitGains_Sheet1.ColumnHeader.Cells.Get(0, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprProfitGains_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Address"
        Me.sprProfitGains_Sheet1.ColumnHeader.Cells.Get(0, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprProfitGains_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Amount"
        Me.sprProfitGains_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprProfitGains_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        TextCellType8.MaxLength = 500
        TextCellType8.Multiline = True
        TextCellType8.WordWrap = True
        Me.sprProfitGains_Sheet1.Columns.Get(0).CellType = TextCellType8
        Me.sprProfitGains_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprProfitGains_Sheet1.Columns.Get(0).Label = "Name"
        Me.sprProfitGains_Sheet1.Columns.Get(0).Locked = False
        Me.sprProfitGains_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprProfitGains_Sheet1.Columns.Get(0).Width = 290.0!
        TextCellType9.MaxLength = 500
        TextCellType9.Multiline = True
        TextCellType9.WordWrap = True
        Me.sprProfitGains_Sheet1.Columns.Get(1).CellType = TextCellType9
        Me.sprProfitGains_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprProfitGains_Sheet1.Columns.Get(1).Label = "Address"
        Me.sprProfitGains_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprProfitGains_Sheet1.Columns.Get(1).Width = 368.0!
        NumberCellType7.DecimalPlaces = 0
        NumberCellType7.MaximumValue = 99999999999999.0R
        NumberCellType7.MinimumValue = -99999999999999.0R
        Me.sprProfitGains_Sheet1.Columns.Get(2).CellType = NumberCellType7
        Me.sprProfitGains_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprProfitGains_Sheet1.Columns.Get(2).Label = "Amount"
        Me.sprProfitGains_Sheet1.Columns.Get(2).Locked = False
        Me.sprProfitGains_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprProfitGains_Sheet1.Columns.Get(2).Width = 125.0!
        Me.sprProfitGains_Sheet1.DataAutoCellTypes = False
        Me.sprProfitGains_Sheet1.DataAutoHeadings = False
        Me.sprProfitGains_Sheet1.DataAutoSizeColumns = False
        Me.sprProfitGains_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.White
        Me.sprProfitGains_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprProfitGains_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprProfitGains_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprProfitGains_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprProfitGains_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprProfitGains_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprProfitGains_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprProfitGains_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(44, 193)
        Me.Label23.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(553, 20)
        Me.Label23.TabIndex = 649
        Me.Label23.Text = "(a) Profits and gains from bussiness and profession carried on by me/us."
        '
        'txtIncomePG
        '
        Me.txtIncomePG.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtIncomePG.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIncomePG.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIncomePG.Location = New System.Drawing.Point(673, 161)
        Me.txtIncomePG.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtIncomePG.Name = "txtIncomePG"
        Me.txtIncomePG.ReadOnly = True
        Me.txtIncomePG.Size = New System.Drawing.Size(193, 24)
        Me.txtIncomePG.TabIndex = 4
        Me.txtIncomePG.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtIncomeHP
        '
        Me.txtIncomeHP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIncomeHP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIncomeHP.Location = New System.Drawing.Point(673, 133)
        Me.txtIncomeHP.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtIncomeHP.Name = "txtIncomeHP"
        Me.txtIncomeHP.Size = New System.Drawing.Size(193, 24)
        Me.txtIncomeHP.TabIndex = 3
        Me.txtIncomeHP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtIncomeCG
        '
        Me.txtIncomeCG.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIncomeCG.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIncomeCG.Location = New System.Drawing.Point(673, 105)
        Me.txtIncomeCG.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtIncomeCG.Name = "txtIncomeCG"
        Me.txtIncomeCG.Size = New System.Drawing.Size(193, 24)
        Me.txtIncomeCG.TabIndex = 2
        Me.txtIncomeCG.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtIncomeSalary
        '
        Me.txtIncomeSalary.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIncomeSalary.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIncomeSalary.Location = New System.Drawing.Point(673, 76)
        Me.txtIncomeSalary.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtIncomeSalary.Name = "txtIncomeSalary"
        Me.txtIncomeSalary.Size = New System.Drawing.Size(193, 24)
        Me.txtIncomeSalary.TabIndex = 1
        Me.txtIncomeSalary.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(44, 164)
        Me.Label22.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(374, 20)
        Me.Label22.TabIndex = 644
        Me.Label22.Text = "(4) Profits and gains of bussiness or profession :"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(44, 135)
        Me.Label21.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(254, 20)
        Me.Label21.TabIndex = 643
        Me.Label21.Text = "(3) Income from house property :"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(44, 107)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(237, 20)
        Me.Label20.TabIndex = 642
        Me.Label20.Text = "(2) Income from capital gains :"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(44, 79)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(210, 20)
        Me.Label19.TabIndex = 641
        Me.Label19.Text = "(1) Income from 'salaries' :"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(36, 53)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(333, 20)
        Me.Label18.TabIndex = 640
        Me.Label18.Text = "Estimated 'income subject to advance tax' :"
        '
        'txtRelevantAY
        '
        Me.txtRelevantAY.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRelevantAY.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRelevantAY.Location = New System.Drawing.Point(673, 15)
        Me.txtRelevantAY.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtRelevantAY.Name = "txtRelevantAY"
        Me.txtRelevantAY.Size = New System.Drawing.Size(193, 24)
        Me.txtRelevantAY.TabIndex = 0
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(36, 15)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(1107, 40)
        Me.Label17.TabIndex = 638
        Me.Label17.Text = resources.GetString("Label17.Text")
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.txtDate)
        Me.TabPage3.Controls.Add(Me.Label101)
        Me.TabPage3.Controls.Add(Me.txtPlace)
        Me.TabPage3.Controls.Add(Me.Label102)
        Me.TabPage3.Controls.Add(Me.Label51)
        Me.TabPage3.Controls.Add(Me.txtTaxPaid)
        Me.TabPage3.Controls.Add(Me.txtIncomeReliefAmt)
        Me.TabPage3.Controls.Add(Me.Label35)
        Me.TabPage3.Controls.Add(Me.Label38)
        Me.TabPage3.Controls.Add(Me.txtNetIncometax)
        Me.TabPage3.Controls.Add(Me.Label45)
        Me.TabPage3.Controls.Add(Me.txtTaxUS192)
        Me.TabPage3.Controls.Add(Me.Label46)
        Me.TabPage3.Controls.Add(Me.txtExcess)
        Me.TabPage3.Controls.Add(Me.Label47)
        Me.TabPage3.Controls.Add(Me.Label48)
        Me.TabPage3.Controls.Add(Me.txtTotalAmt)
        Me.TabPage3.Controls.Add(Me.Label49)
        Me.TabPage3.Controls.Add(Me.Label50)
        Me.TabPage3.Controls.Add(Me.txtOtherItems)
        Me.TabPage3.Controls.Add(Me.txtInterestOnSecurity)
        Me.TabPage3.Controls.Add(Me.txtShareFrAOP)
        Me.TabPage3.Controls.Add(Me.Label36)
        Me.TabPage3.Controls.Add(Me.txtBalancePayable)
        Me.TabPage3.Controls.Add(Me.Label37)
        Me.TabPage3.Controls.Add(Me.txtNetPayableAmt)
        Me.TabPage3.Controls.Add(Me.txtShareFrFirm)
        Me.TabPage3.Controls.Add(Me.Label39)
        Me.TabPage3.Controls.Add(Me.txtGrossIncome)
        Me.TabPage3.Controls.Add(Me.Label40)
        Me.TabPage3.Controls.Add(Me.txtAgricultureIncome)
        Me.TabPage3.Controls.Add(Me.Label41)
        Me.TabPage3.Controls.Add(Me.Label42)
        Me.TabPage3.Controls.Add(Me.txtAdvanceTax)
        Me.TabPage3.Controls.Add(Me.Label43)
        Me.TabPage3.Controls.Add(Me.Label44)
        Me.TabPage3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage3.Location = New System.Drawing.Point(4, 29)
        Me.TabPage3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(1180, 740)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Tax Payable"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'txtDate
        '
        Me.txtDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDate.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDate.Location = New System.Drawing.Point(495, 535)
        Me.txtDate.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtDate.Mask = "##/##/####"
        Me.txtDate.Name = "txtDate"
        Me.txtDate.Size = New System.Drawing.Size(134, 25)
        Me.txtDate.TabIndex = 16
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label101.Location = New System.Drawing.Point(425, 538)
        Me.Label101.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(50, 20)
        Me.Label101.TabIndex = 710
        Me.Label101.Text = "Date:"
        '
        'txtPlace
        '
        Me.txtPlace.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPlace.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlace.Location = New System.Drawing.Point(85, 535)
        Me.txtPlace.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtPlace.Name = "txtPlace"
        Me.txtPlace.Size = New System.Drawing.Size(325, 25)
        Me.txtPlace.TabIndex = 15
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label102.Location = New System.Drawing.Point(16, 538)
        Me.Label102.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(56, 20)
        Me.Label102.TabIndex = 708
        Me.Label102.Text = "Place:"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.Location = New System.Drawing.Point(9, 496)
        Me.Label51.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(164, 20)
        Me.Label51.TabIndex = 707
        Me.Label51.Text = "11. Balance payable "
        '
        'txtTaxPaid
        '
        Me.txtTaxPaid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTaxPaid.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTaxPaid.Location = New System.Drawing.Point(772, 464)
        Me.txtTaxPaid.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtTaxPaid.Name = "txtTaxPaid"
        Me.txtTaxPaid.Size = New System.Drawing.Size(193, 24)
        Me.txtTaxPaid.TabIndex = 13
        Me.txtTaxPaid.Text = "  "
        Me.txtTaxPaid.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtIncomeReliefAmt
        '
        Me.txtIncomeReliefAmt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIncomeReliefAmt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIncomeReliefAmt.Location = New System.Drawing.Point(772, 390)
        Me.txtIncomeReliefAmt.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtIncomeReliefAmt.Name = "txtIncomeReliefAmt"
        Me.txtIncomeReliefAmt.Size = New System.Drawing.Size(193, 24)
        Me.txtIncomeReliefAmt.TabIndex = 11
        Me.txtIncomeReliefAmt.Text = "  "
        Me.txtIncomeReliefAmt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(49, 466)
        Me.Label35.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(439, 20)
        Me.Label35.TabIndex = 703
        Me.Label35.Text = "(i) tax already paid in the financial year under section 210."
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(9, 444)
        Me.Label38.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(83, 20)
        Me.Label38.TabIndex = 702
        Me.Label38.Text = "10. Less :"
        '
        'txtNetIncometax
        '
        Me.txtNetIncometax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNetIncometax.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNetIncometax.Location = New System.Drawing.Point(772, 363)
        Me.txtNetIncometax.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtNetIncometax.Name = "txtNetIncometax"
        Me.txtNetIncometax.Size = New System.Drawing.Size(193, 24)
        Me.txtNetIncometax.TabIndex = 10
        Me.txtNetIncometax.Text = "  "
        Me.txtNetIncometax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(9, 420)
        Me.Label45.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(179, 20)
        Me.Label45.TabIndex = 700
        Me.Label45.Text = "9. Net amount payable."
        '
        'txtTaxUS192
        '
        Me.txtTaxUS192.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTaxUS192.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTaxUS192.Location = New System.Drawing.Point(772, 306)
        Me.txtTaxUS192.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtTaxUS192.Name = "txtTaxUS192"
        Me.txtTaxUS192.Size = New System.Drawing.Size(193, 24)
        Me.txtTaxUS192.TabIndex = 9
        Me.txtTaxUS192.Text = "  "
        Me.txtTaxUS192.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(9, 393)
        Me.Label46.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(552, 20)
        Me.Label46.TabIndex = 698
        Me.Label46.Text = "8. Less : Amount on account of estimated double income-tax relief, if any"
        '
        'txtExcess
        '
        Me.txtExcess.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtExcess.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtExcess.Location = New System.Drawing.Point(772, 274)
        Me.txtExcess.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtExcess.Name = "txtExcess"
        Me.txtExcess.Size = New System.Drawing.Size(193, 24)
        Me.txtExcess.TabIndex = 8
        Me.txtExcess.Text = "  "
        Me.txtExcess.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(9, 366)
        Me.Label47.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(219, 20)
        Me.Label47.TabIndex = 696
        Me.Label47.Text = "7. Net amount of income-tax"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(9, 302)
        Me.Label48.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(640, 60)
        Me.Label48.TabIndex = 695
        Me.Label48.Text = resources.GetString("Label48.Text")
        '
        'txtTotalAmt
        '
        Me.txtTotalAmt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalAmt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalAmt.Location = New System.Drawing.Point(772, 247)
        Me.txtTotalAmt.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtTotalAmt.Name = "txtTotalAmt"
        Me.txtTotalAmt.Size = New System.Drawing.Size(193, 24)
        Me.txtTotalAmt.TabIndex = 7
        Me.txtTotalAmt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.Location = New System.Drawing.Point(9, 277)
        Me.Label49.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(175, 20)
        Me.Label49.TabIndex = 693
        Me.Label49.Text = "5. Excess of 3 over 4 ."
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.Location = New System.Drawing.Point(29, 250)
        Me.Label50.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(630, 20)
        Me.Label50.TabIndex = 692
        Me.Label50.Text = "Total amount on which tax is not payable and the propertionate tax on such amount" & _
    "."
        '
        'txtOtherItems
        '
        Me.txtOtherItems.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOtherItems.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOtherItems.Location = New System.Drawing.Point(772, 220)
        Me.txtOtherItems.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtOtherItems.Name = "txtOtherItems"
        Me.txtOtherItems.Size = New System.Drawing.Size(193, 24)
        Me.txtOtherItems.TabIndex = 6
        Me.txtOtherItems.Text = "  "
        Me.txtOtherItems.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtInterestOnSecurity
        '
        Me.txtInterestOnSecurity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtInterestOnSecurity.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInterestOnSecurity.Location = New System.Drawing.Point(772, 193)
        Me.txtInterestOnSecurity.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtInterestOnSecurity.Name = "txtInterestOnSecurity"
        Me.txtInterestOnSecurity.Size = New System.Drawing.Size(193, 24)
        Me.txtInterestOnSecurity.TabIndex = 5
        Me.txtInterestOnSecurity.Text = "  "
        Me.txtInterestOnSecurity.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtShareFrAOP
        '
        Me.txtShareFrAOP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtShareFrAOP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtShareFrAOP.Location = New System.Drawing.Point(772, 160)
        Me.txtShareFrAOP.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtShareFrAOP.Name = "txtShareFrAOP"
        Me.txtShareFrAOP.Size = New System.Drawing.Size(193, 24)
        Me.txtShareFrAOP.TabIndex = 4
        Me.txtShareFrAOP.Text = "  "
        Me.txtShareFrAOP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(41, 223)
        Me.Label36.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(126, 20)
        Me.Label36.TabIndex = 687
        Me.Label36.Text = "(iv) Other items"
        '
        'txtBalancePayable
        '
        Me.txtBalancePayable.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtBalancePayable.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBalancePayable.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBalancePayable.Location = New System.Drawing.Point(772, 494)
        Me.txtBalancePayable.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtBalancePayable.Name = "txtBalancePayable"
        Me.txtBalancePayable.ReadOnly = True
        Me.txtBalancePayable.Size = New System.Drawing.Size(193, 24)
        Me.txtBalancePayable.TabIndex = 14
        Me.txtBalancePayable.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(41, 196)
        Me.Label37.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(320, 20)
        Me.Label37.TabIndex = 685
        Me.Label37.Text = "(iii) Interest on income-tax free securities."
        '
        'txtNetPayableAmt
        '
        Me.txtNetPayableAmt.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtNetPayableAmt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNetPayableAmt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNetPayableAmt.Location = New System.Drawing.Point(772, 417)
        Me.txtNetPayableAmt.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtNetPayableAmt.Name = "txtNetPayableAmt"
        Me.txtNetPayableAmt.Size = New System.Drawing.Size(193, 24)
        Me.txtNetPayableAmt.TabIndex = 12
        Me.txtNetPayableAmt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtShareFrFirm
        '
        Me.txtShareFrFirm.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtShareFrFirm.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtShareFrFirm.Location = New System.Drawing.Point(772, 128)
        Me.txtShareFrFirm.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtShareFrFirm.Name = "txtShareFrFirm"
        Me.txtShareFrFirm.Size = New System.Drawing.Size(193, 24)
        Me.txtShareFrFirm.TabIndex = 3
        Me.txtShareFrFirm.Text = "  "
        Me.txtShareFrFirm.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(41, 153)
        Me.Label39.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(626, 40)
        Me.Label39.TabIndex = 681
        Me.Label39.Text = "(ii) Share from an association of persons or body of individuals on which tax will" & _
    " be" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "      paid by the association or body"
        '
        'txtGrossIncome
        '
        Me.txtGrossIncome.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGrossIncome.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGrossIncome.Location = New System.Drawing.Point(772, 64)
        Me.txtGrossIncome.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtGrossIncome.Name = "txtGrossIncome"
        Me.txtGrossIncome.Size = New System.Drawing.Size(193, 24)
        Me.txtGrossIncome.TabIndex = 2
        Me.txtGrossIncome.Text = "  "
        Me.txtGrossIncome.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(41, 130)
        Me.Label40.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(648, 20)
        Me.Label40.TabIndex = 679
        Me.Label40.Text = "(i) Share of income from an unregistered firm on which the tax will be paid by th" & _
    "e firm."
        '
        'txtAgricultureIncome
        '
        Me.txtAgricultureIncome.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAgricultureIncome.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAgricultureIncome.Location = New System.Drawing.Point(772, 37)
        Me.txtAgricultureIncome.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtAgricultureIncome.Name = "txtAgricultureIncome"
        Me.txtAgricultureIncome.Size = New System.Drawing.Size(193, 24)
        Me.txtAgricultureIncome.TabIndex = 1
        Me.txtAgricultureIncome.Text = "  "
        Me.txtAgricultureIncome.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(9, 89)
        Me.Label41.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(528, 40)
        Me.Label41.TabIndex = 677
        Me.Label41.Text = "4. Sum included in income subject to advance tax in respect of which " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "    no tax " & _
    "is payable on which a rebate of tax is admissible --"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(9, 66)
        Me.Label42.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(506, 20)
        Me.Label42.TabIndex = 676
        Me.Label42.Text = "3. Gross income-tax chargeable on income subject to advance tax "
        '
        'txtAdvanceTax
        '
        Me.txtAdvanceTax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAdvanceTax.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAdvanceTax.Location = New System.Drawing.Point(772, 10)
        Me.txtAdvanceTax.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtAdvanceTax.Name = "txtAdvanceTax"
        Me.txtAdvanceTax.Size = New System.Drawing.Size(193, 24)
        Me.txtAdvanceTax.TabIndex = 0
        Me.txtAdvanceTax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(9, 39)
        Me.Label43.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(277, 20)
        Me.Label43.TabIndex = 673
        Me.Label43.Text = "2. Estimated net agricultural income"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(9, 12)
        Me.Label44.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(253, 20)
        Me.Label44.TabIndex = 672
        Me.Label44.Text = "1. Income subject to advance tax"
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Image = CType(resources.GetObject("btnClose.Image"), System.Drawing.Image)
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClose.Location = New System.Drawing.Point(957, 4)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(84, 31)
        Me.btnClose.TabIndex = 5
        Me.btnClose.Text = "&Close"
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
        Me.btnPrint.Location = New System.Drawing.Point(872, 4)
        Me.btnPrint.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(84, 31)
        Me.btnPrint.TabIndex = 4
        Me.btnPrint.Text = "&Print"
        Me.btnPrint.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPrint.UseVisualStyleBackColor = False
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Transparent
        Me.btnSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Image = CType(resources.GetObject("btnSave.Image"), System.Drawing.Image)
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(691, 4)
        Me.btnSave.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(84, 31)
        Me.btnSave.TabIndex = 2
        Me.btnSave.Text = "&Save "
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
        Me.btnPreview.Location = New System.Drawing.Point(776, 4)
        Me.btnPreview.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(95, 31)
        Me.btnPreview.TabIndex = 3
        Me.btnPreview.Text = "&Preview"
        Me.btnPreview.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPreview.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.lblAssesseeNo)
        Me.Panel1.Controls.Add(Me.btnPrint)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Controls.Add(Me.btnPreview)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.cboAssessmentYear)
        Me.Panel1.Controls.Add(Me.Label106)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1323, 100)
        Me.Panel1.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.txtTop)
        Me.GroupBox2.Controls.Add(Me.txtLeft)
        Me.GroupBox2.Controls.Add(Me.Label58)
        Me.GroupBox2.Controls.Add(Me.Label59)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(831, 38)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox2.Size = New System.Drawing.Size(211, 50)
        Me.GroupBox2.TabIndex = 6
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Margin (in mm)"
        '
        'txtTop
        '
        Me.txtTop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTop.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTop.Location = New System.Drawing.Point(151, 22)
        Me.txtTop.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtTop.Name = "txtTop"
        Me.txtTop.Size = New System.Drawing.Size(42, 24)
        Me.txtTop.TabIndex = 3
        '
        'txtLeft
        '
        Me.txtLeft.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLeft.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLeft.Location = New System.Drawing.Point(53, 22)
        Me.txtLeft.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtLeft.Name = "txtLeft"
        Me.txtLeft.Size = New System.Drawing.Size(38, 24)
        Me.txtLeft.TabIndex = 1
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(109, 25)
        Me.Label58.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(33, 17)
        Me.Label58.TabIndex = 2
        Me.Label58.Text = "Top"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(16, 26)
        Me.Label59.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(32, 17)
        Me.Label59.TabIndex = 0
        Me.Label59.Text = "Left"
        '
        'lblAssesseeNo
        '
        Me.lblAssesseeNo.AutoSize = True
        Me.lblAssesseeNo.Location = New System.Drawing.Point(4, 31)
        Me.lblAssesseeNo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAssesseeNo.Name = "lblAssesseeNo"
        Me.lblAssesseeNo.Size = New System.Drawing.Size(35, 17)
        Me.lblAssesseeNo.TabIndex = 0
        Me.lblAssesseeNo.Text = "ANo"
        Me.lblAssesseeNo.Visible = False
        '
        'Panel2
        '
        Me.Panel2.AutoScroll = True
        Me.Panel2.Controls.Add(Me.txtTab)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 100)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1323, 728)
        Me.Panel2.TabIndex = 1
        '
        'frmForm28A
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1323, 828)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "frmForm28A"
        Me.Text = "Form No.28A"
        Me.txtTab.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.sprFirmShare, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip2.ResumeLayout(False)
        CType(Me.sprFirmShare_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprProfitGains, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.sprProfitGains_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
