Partial Class frmForm15HOld
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType1 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim DateTimeCellType1 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmForm15HOld))
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType2 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType3 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType4 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim DateTimeCellType2 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim NumberCellType5 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim DateTimeCellType3 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim NumberCellType6 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TipAppearance3 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim NumberCellType7 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType8 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType9 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim DateTimeCellType4 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim NumberCellType10 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TipAppearance4 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType11 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType12 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType13 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType14 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TipAppearance5 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim DateTimeCellType5 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim NumberCellType15 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType16 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Me.optAssessee = New System.Windows.Forms.RadioButton()
        Me.optDeductee = New System.Windows.Forms.RadioButton()
        Me.cbo15HSaved = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.chkCorporate = New System.Windows.Forms.CheckBox()
        Me.chkPrintSchedule = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.tab15H = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtNameOfAssessee = New System.Windows.Forms.TextBox()
        Me.Check5 = New System.Windows.Forms.CheckBox()
        Me.Check4 = New System.Windows.Forms.CheckBox()
        Me.Check3 = New System.Windows.Forms.CheckBox()
        Me.Check2 = New System.Windows.Forms.CheckBox()
        Me.Check1 = New System.Windows.Forms.CheckBox()
        Me.txt15HAge = New System.Windows.Forms.TextBox()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.txt15HDOB = New System.Windows.Forms.MaskedTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtEstimatedIncome = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtEstimatedTotalIncomeFromSources = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtJurisdictional = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txt15HPAONo = New System.Windows.Forms.TextBox()
        Me.txt15HPRangeCode = New System.Windows.Forms.TextBox()
        Me.txt15HPAOType = New System.Windows.Forms.TextBox()
        Me.txt15HPAreaCode = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txt15HAONo = New System.Windows.Forms.TextBox()
        Me.txt15HRangeCode = New System.Windows.Forms.TextBox()
        Me.txt15HAOType = New System.Windows.Forms.TextBox()
        Me.txt15HAreaCode = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.cmb15HState = New System.Windows.Forms.ComboBox()
        Me.txt15HLastAssessement = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txt15HSTD = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txt15HMobile = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txt15HTown = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txt15HTelephone = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtNameOfPremises = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txt15HRoad = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txt15HNameOfBusiness = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txt15HEmail = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txt15HWard = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txt15HPIN = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txt15HPresentWard = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txt15Hflat = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txt15HArea = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txt15HPAN = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cbo15HNameOfAssessee = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.frScheduleIII = New System.Windows.Forms.GroupBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.spr15HSums = New FarPoint.Win.Spread.FpSpread()
        Me.spr15HSums_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.txt15HSumsAmtTotal = New System.Windows.Forms.TextBox()
        Me.cmd15HShedule3 = New System.Windows.Forms.Button()
        Me.frScheduleII = New System.Windows.Forms.GroupBox()
        Me.txt15HSecuritiesAmtTotal = New System.Windows.Forms.TextBox()
        Me.cmd15HPrintSchedule2 = New System.Windows.Forms.Button()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.spr15HSecurities = New FarPoint.Win.Spread.FpSpread()
        Me.spr15HSecurities_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.frScheduleI = New System.Windows.Forms.GroupBox()
        Me.txt15HFaceValueTotal = New System.Windows.Forms.TextBox()
        Me.cmd15HPrintSchedule1 = New System.Windows.Forms.Button()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.spr15HShares = New FarPoint.Win.Spread.FpSpread()
        Me.spr15HShares_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.frScheduleIV = New System.Windows.Forms.GroupBox()
        Me.txt15HUnitsIncomeTotal = New System.Windows.Forms.TextBox()
        Me.cmd15HShedule4 = New System.Windows.Forms.Button()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.spr15HUnits = New FarPoint.Win.Spread.FpSpread()
        Me.spr15HUnits_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txt15HDate11 = New System.Windows.Forms.MaskedTextBox()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.txt15HPlace = New System.Windows.Forms.TextBox()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.txt15HAssessementYear = New System.Windows.Forms.TextBox()
        Me.txt15HPreviousYear = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.txt15HName = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.frScheduleV = New System.Windows.Forms.GroupBox()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.spr15HAccount = New FarPoint.Win.Spread.FpSpread()
        Me.spr15HAccount_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.txt15HAccountsAmtTotal = New System.Windows.Forms.TextBox()
        Me.cmd15HShedule5 = New System.Windows.Forms.Button()
        Me.cboSchedule = New System.Windows.Forms.ComboBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txt15HNSCDateOfDeclaration = New System.Windows.Forms.MaskedTextBox()
        Me.txtDateOfIncome = New System.Windows.Forms.MaskedTextBox()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.txt15hDate2 = New System.Windows.Forms.MaskedTextBox()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.txt15HPlace2 = New System.Windows.Forms.TextBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.txt15HCommissioner = New System.Windows.Forms.TextBox()
        Me.txt15HAccountNo2 = New System.Windows.Forms.TextBox()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.txtPeriod2 = New System.Windows.Forms.TextBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.txtDateOfDeclaration2 = New System.Windows.Forms.MaskedTextBox()
        Me.txt15HMobile2 = New System.Windows.Forms.TextBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.txt15HSTD2 = New System.Windows.Forms.TextBox()
        Me.txt15HTelephone2 = New System.Windows.Forms.TextBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.txt15hTAN = New System.Windows.Forms.TextBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.txt15HPANOfPerson = New System.Windows.Forms.TextBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.txtAmountOfIncome2 = New System.Windows.Forms.TextBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.cmb15HStatus2 = New System.Windows.Forms.ComboBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.txt15HEmail2 = New System.Windows.Forms.TextBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.txt15HAddress = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.txt15HNameOfPerson = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.lblID = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnDeleteForm = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtTop = New System.Windows.Forms.TextBox()
        Me.txtLeft = New System.Windows.Forms.TextBox()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnPreview = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblAY = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.lblFY = New System.Windows.Forms.Label()
        Me.lblAssesseeNo = New System.Windows.Forms.Label()
        Me.tab15H.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.frScheduleIII.SuspendLayout()
        CType(Me.spr15HSums, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spr15HSums_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frScheduleII.SuspendLayout()
        CType(Me.spr15HSecurities, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spr15HSecurities_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frScheduleI.SuspendLayout()
        CType(Me.spr15HShares, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spr15HShares_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frScheduleIV.SuspendLayout()
        CType(Me.spr15HUnits, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spr15HUnits_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.frScheduleV.SuspendLayout()
        CType(Me.spr15HAccount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spr15HAccount_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'optAssessee
        '
        Me.optAssessee.AutoSize = True
        Me.optAssessee.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.optAssessee.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optAssessee.Location = New System.Drawing.Point(383, 67)
        Me.optAssessee.Name = "optAssessee"
        Me.optAssessee.Size = New System.Drawing.Size(124, 20)
        Me.optAssessee.TabIndex = 10
        Me.optAssessee.TabStop = True
        Me.optAssessee.Text = " Assessee Index"
        Me.optAssessee.UseVisualStyleBackColor = True
        '
        'optDeductee
        '
        Me.optDeductee.AutoSize = True
        Me.optDeductee.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.optDeductee.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optDeductee.Location = New System.Drawing.Point(250, 67)
        Me.optDeductee.Name = "optDeductee"
        Me.optDeductee.Size = New System.Drawing.Size(129, 20)
        Me.optDeductee.TabIndex = 9
        Me.optDeductee.TabStop = True
        Me.optDeductee.Text = "Deductee Details"
        Me.optDeductee.UseVisualStyleBackColor = True
        '
        'cbo15HSaved
        '
        Me.cbo15HSaved.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbo15HSaved.FormattingEnabled = True
        Me.cbo15HSaved.Location = New System.Drawing.Point(124, 41)
        Me.cbo15HSaved.Name = "cbo15HSaved"
        Me.cbo15HSaved.Size = New System.Drawing.Size(317, 23)
        Me.cbo15HSaved.TabIndex = 8
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(5, 42)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(105, 16)
        Me.Label4.TabIndex = 78
        Me.Label4.Text = "Saved Form List"
        '
        'chkCorporate
        '
        Me.chkCorporate.AutoSize = True
        Me.chkCorporate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkCorporate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCorporate.ForeColor = System.Drawing.Color.Black
        Me.chkCorporate.Location = New System.Drawing.Point(561, 22)
        Me.chkCorporate.Name = "chkCorporate"
        Me.chkCorporate.Size = New System.Drawing.Size(344, 19)
        Me.chkCorporate.TabIndex = 77
        Me.chkCorporate.Text = "Use Selected Assessee in Main Index as Deductor"
        Me.chkCorporate.UseVisualStyleBackColor = True
        '
        'chkPrintSchedule
        '
        Me.chkPrintSchedule.AutoSize = True
        Me.chkPrintSchedule.Checked = True
        Me.chkPrintSchedule.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPrintSchedule.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkPrintSchedule.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPrintSchedule.Location = New System.Drawing.Point(561, 2)
        Me.chkPrintSchedule.Name = "chkPrintSchedule"
        Me.chkPrintSchedule.Size = New System.Drawing.Size(349, 19)
        Me.chkPrintSchedule.TabIndex = 7
        Me.chkPrintSchedule.Text = "Print only Those Schedule in which Data is Present"
        Me.chkPrintSchedule.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(326, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(219, 15)
        Me.Label3.TabIndex = 71
        Me.Label3.Text = "[See section 197(1C) and rule 29C(1A)]"
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.BackColor = System.Drawing.Color.Transparent
        Me.Label106.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label106.Location = New System.Drawing.Point(375, 1)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(115, 18)
        Me.Label106.TabIndex = 70
        Me.Label106.Text = "Form No. 15H"
        '
        'tab15H
        '
        Me.tab15H.Controls.Add(Me.TabPage1)
        Me.tab15H.Controls.Add(Me.TabPage2)
        Me.tab15H.Controls.Add(Me.TabPage3)
        Me.tab15H.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tab15H.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tab15H.Location = New System.Drawing.Point(0, 121)
        Me.tab15H.Name = "tab15H"
        Me.tab15H.SelectedIndex = 0
        Me.tab15H.Size = New System.Drawing.Size(992, 620)
        Me.tab15H.TabIndex = 87
        '
        'TabPage1
        '
        Me.TabPage1.AllowDrop = True
        Me.TabPage1.AutoScroll = True
        Me.TabPage1.BackColor = System.Drawing.Color.Transparent
        Me.TabPage1.Controls.Add(Me.Label34)
        Me.TabPage1.Controls.Add(Me.txtNameOfAssessee)
        Me.TabPage1.Controls.Add(Me.Check5)
        Me.TabPage1.Controls.Add(Me.Check4)
        Me.TabPage1.Controls.Add(Me.Check3)
        Me.TabPage1.Controls.Add(Me.Check2)
        Me.TabPage1.Controls.Add(Me.Check1)
        Me.TabPage1.Controls.Add(Me.txt15HAge)
        Me.TabPage1.Controls.Add(Me.Label71)
        Me.TabPage1.Controls.Add(Me.txt15HDOB)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.txtEstimatedIncome)
        Me.TabPage1.Controls.Add(Me.Label31)
        Me.TabPage1.Controls.Add(Me.txtEstimatedTotalIncomeFromSources)
        Me.TabPage1.Controls.Add(Me.Label30)
        Me.TabPage1.Controls.Add(Me.txtJurisdictional)
        Me.TabPage1.Controls.Add(Me.Label29)
        Me.TabPage1.Controls.Add(Me.txt15HPAONo)
        Me.TabPage1.Controls.Add(Me.txt15HPRangeCode)
        Me.TabPage1.Controls.Add(Me.txt15HPAOType)
        Me.TabPage1.Controls.Add(Me.txt15HPAreaCode)
        Me.TabPage1.Controls.Add(Me.Label28)
        Me.TabPage1.Controls.Add(Me.txt15HAONo)
        Me.TabPage1.Controls.Add(Me.txt15HRangeCode)
        Me.TabPage1.Controls.Add(Me.txt15HAOType)
        Me.TabPage1.Controls.Add(Me.txt15HAreaCode)
        Me.TabPage1.Controls.Add(Me.Label24)
        Me.TabPage1.Controls.Add(Me.Label25)
        Me.TabPage1.Controls.Add(Me.Label26)
        Me.TabPage1.Controls.Add(Me.Label27)
        Me.TabPage1.Controls.Add(Me.Label23)
        Me.TabPage1.Controls.Add(Me.cmb15HState)
        Me.TabPage1.Controls.Add(Me.txt15HLastAssessement)
        Me.TabPage1.Controls.Add(Me.Label15)
        Me.TabPage1.Controls.Add(Me.txt15HSTD)
        Me.TabPage1.Controls.Add(Me.Label17)
        Me.TabPage1.Controls.Add(Me.txt15HMobile)
        Me.TabPage1.Controls.Add(Me.Label18)
        Me.TabPage1.Controls.Add(Me.txt15HTown)
        Me.TabPage1.Controls.Add(Me.Label19)
        Me.TabPage1.Controls.Add(Me.txt15HTelephone)
        Me.TabPage1.Controls.Add(Me.Label20)
        Me.TabPage1.Controls.Add(Me.txtNameOfPremises)
        Me.TabPage1.Controls.Add(Me.Label21)
        Me.TabPage1.Controls.Add(Me.txt15HRoad)
        Me.TabPage1.Controls.Add(Me.Label22)
        Me.TabPage1.Controls.Add(Me.txt15HNameOfBusiness)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.txt15HEmail)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.txt15HWard)
        Me.TabPage1.Controls.Add(Me.Label14)
        Me.TabPage1.Controls.Add(Me.txt15HPIN)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.txt15HPresentWard)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.txt15Hflat)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.txt15HArea)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.txt15HPAN)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.cbo15HNameOfAssessee)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(984, 591)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Part-I (Deductee Details)"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(9, 35)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(123, 16)
        Me.Label34.TabIndex = 382
        Me.Label34.Text = "Name of Assessee"
        '
        'txtNameOfAssessee
        '
        Me.txtNameOfAssessee.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNameOfAssessee.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNameOfAssessee.Location = New System.Drawing.Point(138, 36)
        Me.txtNameOfAssessee.Name = "txtNameOfAssessee"
        Me.txtNameOfAssessee.Size = New System.Drawing.Size(329, 21)
        Me.txtNameOfAssessee.TabIndex = 381
        '
        'Check5
        '
        Me.Check5.AutoSize = True
        Me.Check5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Check5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check5.Location = New System.Drawing.Point(14, 490)
        Me.Check5.Name = "Check5"
        Me.Check5.Size = New System.Drawing.Size(697, 20)
        Me.Check5.TabIndex = 33
        Me.Check5.Text = "The amount of withdrawal referred to in section 80CCA(2)(a)  from National Saving " & _
            "Scheme referred to in Shedule V"
        Me.Check5.UseVisualStyleBackColor = True
        '
        'Check4
        '
        Me.Check4.AutoSize = True
        Me.Check4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Check4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check4.Location = New System.Drawing.Point(14, 465)
        Me.Check4.Name = "Check4"
        Me.Check4.Size = New System.Drawing.Size(272, 20)
        Me.Check4.TabIndex = 32
        Me.Check4.Text = "Income from units referred to in Shedule IV"
        Me.Check4.UseVisualStyleBackColor = True
        '
        'Check3
        '
        Me.Check3.AutoSize = True
        Me.Check3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Check3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check3.Location = New System.Drawing.Point(14, 440)
        Me.Check3.Name = "Check3"
        Me.Check3.Size = New System.Drawing.Size(262, 20)
        Me.Check3.TabIndex = 31
        Me.Check3.Text = "Interest on sums referred to in Shedule III"
        Me.Check3.UseVisualStyleBackColor = True
        '
        'Check2
        '
        Me.Check2.AutoSize = True
        Me.Check2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Check2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check2.Location = New System.Drawing.Point(14, 415)
        Me.Check2.Name = "Check2"
        Me.Check2.Size = New System.Drawing.Size(284, 20)
        Me.Check2.TabIndex = 30
        Me.Check2.Text = "Interest on securities referred to in Shedule II"
        Me.Check2.UseVisualStyleBackColor = True
        '
        'Check1
        '
        Me.Check1.AutoSize = True
        Me.Check1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Check1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check1.Location = New System.Drawing.Point(14, 389)
        Me.Check1.Name = "Check1"
        Me.Check1.Size = New System.Drawing.Size(282, 20)
        Me.Check1.TabIndex = 29
        Me.Check1.Text = "Divident from shares referred to in Shedule I"
        Me.Check1.UseVisualStyleBackColor = True
        '
        'txt15HAge
        '
        Me.txt15HAge.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt15HAge.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt15HAge.Location = New System.Drawing.Point(870, 33)
        Me.txt15HAge.Name = "txt15HAge"
        Me.txt15HAge.Size = New System.Drawing.Size(74, 21)
        Me.txt15HAge.TabIndex = 3
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.Location = New System.Drawing.Point(832, 35)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(33, 16)
        Me.Label71.TabIndex = 380
        Me.Label71.Text = "Age"
        '
        'txt15HDOB
        '
        Me.txt15HDOB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt15HDOB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt15HDOB.Location = New System.Drawing.Point(653, 33)
        Me.txt15HDOB.Mask = "##/##/####"
        Me.txt15HDOB.Name = "txt15HDOB"
        Me.txt15HDOB.Size = New System.Drawing.Size(100, 21)
        Me.txt15HDOB.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(479, 35)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(37, 16)
        Me.Label1.TabIndex = 128
        Me.Label1.Text = "DOB"
        '
        'txtEstimatedIncome
        '
        Me.txtEstimatedIncome.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEstimatedIncome.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEstimatedIncome.Location = New System.Drawing.Point(653, 511)
        Me.txtEstimatedIncome.Name = "txtEstimatedIncome"
        Me.txtEstimatedIncome.Size = New System.Drawing.Size(292, 21)
        Me.txtEstimatedIncome.TabIndex = 34
        Me.txtEstimatedIncome.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(9, 513)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(585, 16)
        Me.Label31.TabIndex = 121
        Me.Label31.Text = "Estimated total income of previous year  in which Income mentioned in Column 22 is" & _
            " to be included"
        '
        'txtEstimatedTotalIncomeFromSources
        '
        Me.txtEstimatedTotalIncomeFromSources.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEstimatedTotalIncomeFromSources.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEstimatedTotalIncomeFromSources.Location = New System.Drawing.Point(653, 363)
        Me.txtEstimatedTotalIncomeFromSources.Name = "txtEstimatedTotalIncomeFromSources"
        Me.txtEstimatedTotalIncomeFromSources.Size = New System.Drawing.Size(292, 21)
        Me.txtEstimatedTotalIncomeFromSources.TabIndex = 28
        Me.txtEstimatedTotalIncomeFromSources.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(11, 365)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(520, 16)
        Me.Label30.TabIndex = 114
        Me.Label30.Text = "Estimated total Income from the sources mentioned below(Please tick the relavant " & _
            "box)"
        '
        'txtJurisdictional
        '
        Me.txtJurisdictional.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtJurisdictional.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtJurisdictional.Location = New System.Drawing.Point(653, 268)
        Me.txtJurisdictional.Name = "txtJurisdictional"
        Me.txtJurisdictional.Size = New System.Drawing.Size(291, 21)
        Me.txtJurisdictional.TabIndex = 19
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(9, 262)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(475, 32)
        Me.Label29.TabIndex = 112
        Me.Label29.Text = "Jurisdictional Cheif Commissioner of Income tax or Commissioner of Income-tax" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " (if not assessed to the Income tax e" & _
            "arlier)"
        '
        'txt15HPAONo
        '
        Me.txt15HPAONo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt15HPAONo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt15HPAONo.Location = New System.Drawing.Point(890, 336)
        Me.txt15HPAONo.Name = "txt15HPAONo"
        Me.txt15HPAONo.Size = New System.Drawing.Size(54, 21)
        Me.txt15HPAONo.TabIndex = 27
        '
        'txt15HPRangeCode
        '
        Me.txt15HPRangeCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt15HPRangeCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt15HPRangeCode.Location = New System.Drawing.Point(811, 336)
        Me.txt15HPRangeCode.Name = "txt15HPRangeCode"
        Me.txt15HPRangeCode.Size = New System.Drawing.Size(53, 21)
        Me.txt15HPRangeCode.TabIndex = 26
        '
        'txt15HPAOType
        '
        Me.txt15HPAOType.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt15HPAOType.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt15HPAOType.Location = New System.Drawing.Point(733, 336)
        Me.txt15HPAOType.Name = "txt15HPAOType"
        Me.txt15HPAOType.Size = New System.Drawing.Size(53, 21)
        Me.txt15HPAOType.TabIndex = 25
        '
        'txt15HPAreaCode
        '
        Me.txt15HPAreaCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt15HPAreaCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt15HPAreaCode.Location = New System.Drawing.Point(653, 336)
        Me.txt15HPAreaCode.Name = "txt15HPAreaCode"
        Me.txt15HPAreaCode.Size = New System.Drawing.Size(54, 21)
        Me.txt15HPAreaCode.TabIndex = 24
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(281, 338)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(244, 16)
        Me.Label28.TabIndex = 107
        Me.Label28.Text = "Present AO Code(if not same as above)"
        '
        'txt15HAONo
        '
        Me.txt15HAONo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt15HAONo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt15HAONo.Location = New System.Drawing.Point(890, 310)
        Me.txt15HAONo.Name = "txt15HAONo"
        Me.txt15HAONo.Size = New System.Drawing.Size(54, 21)
        Me.txt15HAONo.TabIndex = 23
        '
        'txt15HRangeCode
        '
        Me.txt15HRangeCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt15HRangeCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt15HRangeCode.Location = New System.Drawing.Point(811, 310)
        Me.txt15HRangeCode.Name = "txt15HRangeCode"
        Me.txt15HRangeCode.Size = New System.Drawing.Size(54, 21)
        Me.txt15HRangeCode.TabIndex = 22
        '
        'txt15HAOType
        '
        Me.txt15HAOType.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt15HAOType.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt15HAOType.Location = New System.Drawing.Point(732, 310)
        Me.txt15HAOType.Name = "txt15HAOType"
        Me.txt15HAOType.Size = New System.Drawing.Size(54, 21)
        Me.txt15HAOType.TabIndex = 21
        '
        'txt15HAreaCode
        '
        Me.txt15HAreaCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt15HAreaCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt15HAreaCode.Location = New System.Drawing.Point(653, 310)
        Me.txt15HAreaCode.Name = "txt15HAreaCode"
        Me.txt15HAreaCode.Size = New System.Drawing.Size(54, 21)
        Me.txt15HAreaCode.TabIndex = 20
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(893, 292)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(51, 16)
        Me.Label24.TabIndex = 102
        Me.Label24.Text = "AO No."
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(802, 292)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(85, 16)
        Me.Label25.TabIndex = 101
        Me.Label25.Text = "Range Code"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(729, 292)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(62, 16)
        Me.Label26.TabIndex = 100
        Me.Label26.Text = "AO Type"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(650, 292)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(73, 16)
        Me.Label27.TabIndex = 99
        Me.Label27.Text = "Area Code"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(281, 310)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(258, 16)
        Me.Label23.TabIndex = 98
        Me.Label23.Text = "AO Code(under whom assessed last time)"
        '
        'cmb15HState
        '
        Me.cmb15HState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb15HState.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb15HState.FormattingEnabled = True
        Me.cmb15HState.Items.AddRange(New Object() {"ANDAMAN AND NICOBAR ISLANDS", "ANDHRA PRADESH", "ARUNACHAL PRADESH", "ASSAM", "BIHAR", "CHANDIGARH", "DADRA AND NAGAR HAVELI", "DAMAN AND DIU", "DELHI", "GOA", "GUJARAT", "HARYANA", "HIMACHAL PRADESH", "JAMMU AND KASHMIR", "KARNATAKA", "KERALA", "LADAKH", "LAKHSWADEEP", "MADHYA PRADESH", "MAHARASHTRA", "MANIPUR", "MEGHALAYA", "MIZORAM", "NAGALAND", "ORISSA", "PONDICHERRY", "PUNJAB", "RAJASTHAN", "SIKKIM", "TAMILNADU", "TELANGANA", "TRIPURA", "UTTAR PRADESH", "WEST BENGAL", "CHHATISHGARH", "UTTARAKHAND", "JHARKHAND", "ODISHA"})
        Me.cmb15HState.Location = New System.Drawing.Point(653, 143)
        Me.cmb15HState.Name = "cmb15HState"
        Me.cmb15HState.Size = New System.Drawing.Size(291, 23)
        Me.cmb15HState.TabIndex = 11
        '
        'txt15HLastAssessement
        '
        Me.txt15HLastAssessement.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt15HLastAssessement.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt15HLastAssessement.Location = New System.Drawing.Point(653, 199)
        Me.txt15HLastAssessement.Name = "txt15HLastAssessement"
        Me.txt15HLastAssessement.Size = New System.Drawing.Size(291, 21)
        Me.txt15HLastAssessement.TabIndex = 16
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(479, 201)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(150, 16)
        Me.Label15.TabIndex = 94
        Me.Label15.Text = "Last Assessement Year" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'txt15HSTD
        '
        Me.txt15HSTD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt15HSTD.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt15HSTD.Location = New System.Drawing.Point(138, 171)
        Me.txt15HSTD.Name = "txt15HSTD"
        Me.txt15HSTD.Size = New System.Drawing.Size(86, 21)
        Me.txt15HSTD.TabIndex = 12
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(9, 201)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(73, 16)
        Me.Label17.TabIndex = 91
        Me.Label17.Text = "Mobile No."
        '
        'txt15HMobile
        '
        Me.txt15HMobile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt15HMobile.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt15HMobile.Location = New System.Drawing.Point(138, 199)
        Me.txt15HMobile.Name = "txt15HMobile"
        Me.txt15HMobile.Size = New System.Drawing.Size(329, 21)
        Me.txt15HMobile.TabIndex = 15
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(9, 173)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(98, 16)
        Me.Label18.TabIndex = 89
        Me.Label18.Text = "Telephone No."
        '
        'txt15HTown
        '
        Me.txt15HTown.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt15HTown.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt15HTown.Location = New System.Drawing.Point(653, 115)
        Me.txt15HTown.Name = "txt15HTown"
        Me.txt15HTown.Size = New System.Drawing.Size(291, 21)
        Me.txt15HTown.TabIndex = 8
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(479, 117)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(111, 16)
        Me.Label19.TabIndex = 87
        Me.Label19.Text = "Town/City/District"
        '
        'txt15HTelephone
        '
        Me.txt15HTelephone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt15HTelephone.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt15HTelephone.Location = New System.Drawing.Point(228, 171)
        Me.txt15HTelephone.Name = "txt15HTelephone"
        Me.txt15HTelephone.Size = New System.Drawing.Size(239, 21)
        Me.txt15HTelephone.TabIndex = 13
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(479, 146)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(39, 16)
        Me.Label20.TabIndex = 85
        Me.Label20.Text = "State"
        '
        'txtNameOfPremises
        '
        Me.txtNameOfPremises.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNameOfPremises.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNameOfPremises.Location = New System.Drawing.Point(653, 60)
        Me.txtNameOfPremises.Name = "txtNameOfPremises"
        Me.txtNameOfPremises.Size = New System.Drawing.Size(291, 21)
        Me.txtNameOfPremises.TabIndex = 4
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(479, 89)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(113, 16)
        Me.Label21.TabIndex = 83
        Me.Label21.Text = "Road/street/Lane"
        '
        'txt15HRoad
        '
        Me.txt15HRoad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt15HRoad.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt15HRoad.Location = New System.Drawing.Point(653, 87)
        Me.txt15HRoad.Name = "txt15HRoad"
        Me.txt15HRoad.Size = New System.Drawing.Size(291, 21)
        Me.txt15HRoad.TabIndex = 6
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(479, 62)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(119, 16)
        Me.Label22.TabIndex = 81
        Me.Label22.Text = "Name of Premises"
        '
        'txt15HNameOfBusiness
        '
        Me.txt15HNameOfBusiness.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt15HNameOfBusiness.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt15HNameOfBusiness.Location = New System.Drawing.Point(653, 229)
        Me.txt15HNameOfBusiness.Name = "txt15HNameOfBusiness"
        Me.txt15HNameOfBusiness.Size = New System.Drawing.Size(291, 21)
        Me.txt15HNameOfBusiness.TabIndex = 18
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(9, 231)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(128, 16)
        Me.Label11.TabIndex = 78
        Me.Label11.Text = "Present Ward/Circle"
        '
        'txt15HEmail
        '
        Me.txt15HEmail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt15HEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt15HEmail.Location = New System.Drawing.Point(653, 171)
        Me.txt15HEmail.Name = "txt15HEmail"
        Me.txt15HEmail.Size = New System.Drawing.Size(291, 21)
        Me.txt15HEmail.TabIndex = 14
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(9, 90)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(79, 16)
        Me.Label13.TabIndex = 74
        Me.Label13.Text = "Ward/Circle"
        '
        'txt15HWard
        '
        Me.txt15HWard.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt15HWard.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt15HWard.Location = New System.Drawing.Point(138, 87)
        Me.txt15HWard.Name = "txt15HWard"
        Me.txt15HWard.Size = New System.Drawing.Size(329, 21)
        Me.txt15HWard.TabIndex = 7
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(479, 231)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(117, 16)
        Me.Label14.TabIndex = 72
        Me.Label14.Text = "Name of Business"
        '
        'txt15HPIN
        '
        Me.txt15HPIN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt15HPIN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt15HPIN.Location = New System.Drawing.Point(138, 143)
        Me.txt15HPIN.Name = "txt15HPIN"
        Me.txt15HPIN.Size = New System.Drawing.Size(329, 21)
        Me.txt15HPIN.TabIndex = 10
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(9, 145)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(30, 16)
        Me.Label10.TabIndex = 70
        Me.Label10.Text = "PIN"
        '
        'txt15HPresentWard
        '
        Me.txt15HPresentWard.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt15HPresentWard.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt15HPresentWard.Location = New System.Drawing.Point(138, 229)
        Me.txt15HPresentWard.Name = "txt15HPresentWard"
        Me.txt15HPresentWard.Size = New System.Drawing.Size(329, 21)
        Me.txt15HPresentWard.TabIndex = 17
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(479, 173)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(42, 16)
        Me.Label9.TabIndex = 68
        Me.Label9.Text = "Email"
        '
        'txt15Hflat
        '
        Me.txt15Hflat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt15Hflat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt15Hflat.Location = New System.Drawing.Point(138, 60)
        Me.txt15Hflat.Name = "txt15Hflat"
        Me.txt15Hflat.Size = New System.Drawing.Size(329, 21)
        Me.txt15Hflat.TabIndex = 5
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(9, 117)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(87, 16)
        Me.Label8.TabIndex = 66
        Me.Label8.Text = "Area/Locality"
        '
        'txt15HArea
        '
        Me.txt15HArea.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt15HArea.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt15HArea.Location = New System.Drawing.Point(138, 115)
        Me.txt15HArea.Name = "txt15HArea"
        Me.txt15HArea.Size = New System.Drawing.Size(329, 21)
        Me.txt15HArea.TabIndex = 9
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(9, 62)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(126, 16)
        Me.Label7.TabIndex = 64
        Me.Label7.Text = "Flat/Door/Block No."
        '
        'txt15HPAN
        '
        Me.txt15HPAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt15HPAN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt15HPAN.Location = New System.Drawing.Point(653, 7)
        Me.txt15HPAN.Name = "txt15HPAN"
        Me.txt15HPAN.Size = New System.Drawing.Size(291, 21)
        Me.txt15HPAN.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(479, 9)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(115, 16)
        Me.Label6.TabIndex = 62
        Me.Label6.Text = "PAN of Aseessee"
        '
        'cbo15HNameOfAssessee
        '
        Me.cbo15HNameOfAssessee.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo15HNameOfAssessee.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbo15HNameOfAssessee.FormattingEnabled = True
        Me.cbo15HNameOfAssessee.Location = New System.Drawing.Point(170, 7)
        Me.cbo15HNameOfAssessee.Name = "cbo15HNameOfAssessee"
        Me.cbo15HNameOfAssessee.Size = New System.Drawing.Size(297, 23)
        Me.cbo15HNameOfAssessee.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(9, 10)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(155, 16)
        Me.Label5.TabIndex = 61
        Me.Label5.Text = "Assessee/Deductee List"
        '
        'TabPage2
        '
        Me.TabPage2.AutoScroll = True
        Me.TabPage2.BackColor = System.Drawing.Color.Transparent
        Me.TabPage2.Controls.Add(Me.frScheduleIII)
        Me.TabPage2.Controls.Add(Me.frScheduleII)
        Me.TabPage2.Controls.Add(Me.frScheduleI)
        Me.TabPage2.Controls.Add(Me.frScheduleIV)
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        Me.TabPage2.Controls.Add(Me.frScheduleV)
        Me.TabPage2.Controls.Add(Me.cboSchedule)
        Me.TabPage2.Controls.Add(Me.Label38)
        Me.TabPage2.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(984, 591)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Schedules"
        '
        'frScheduleIII
        '
        Me.frScheduleIII.Controls.Add(Me.Label16)
        Me.frScheduleIII.Controls.Add(Me.spr15HSums)
        Me.frScheduleIII.Controls.Add(Me.txt15HSumsAmtTotal)
        Me.frScheduleIII.Controls.Add(Me.cmd15HShedule3)
        Me.frScheduleIII.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frScheduleIII.Location = New System.Drawing.Point(97, 33)
        Me.frScheduleIII.Name = "frScheduleIII"
        Me.frScheduleIII.Size = New System.Drawing.Size(18, 223)
        Me.frScheduleIII.TabIndex = 381
        Me.frScheduleIII.TabStop = False
        Me.frScheduleIII.Text = "Schedule-III"
        Me.frScheduleIII.Visible = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(185, 11)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(279, 15)
        Me.Label16.TabIndex = 11
        Me.Label16.Text = "(Details of sums given by the declarant on interest)"
        '
        'spr15HSums
        '
        Me.spr15HSums.About = "3.0.2004.2005"
        Me.spr15HSums.AccessibleDescription = "spr15HSums, Sheet1, Row 0, Column 0, "
        Me.spr15HSums.BackColor = System.Drawing.Color.Transparent
        Me.spr15HSums.EditModeReplace = True
        Me.spr15HSums.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.spr15HSums.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.spr15HSums.Location = New System.Drawing.Point(12, 29)
        Me.spr15HSums.Name = "spr15HSums"
        Me.spr15HSums.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.spr15HSums.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.spr15HSums_Sheet1})
        Me.spr15HSums.Size = New System.Drawing.Size(803, 150)
        Me.spr15HSums.TabIndex = 12
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.spr15HSums.TextTipAppearance = TipAppearance1
        Me.spr15HSums.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        '
        'spr15HSums_Sheet1
        '
        Me.spr15HSums_Sheet1.Reset()
        Me.spr15HSums_Sheet1.SheetName = "Sheet1"
        Me.spr15HSums_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.spr15HSums_Sheet1.ColumnCount = 6
        Me.spr15HSums_Sheet1.RowCount = 5
        Me.spr15HSums_Sheet1.ColumnHeader.Cells.Get(0, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.spr15HSums_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Name and Address of Person to whom sums are given on interest"
        Me.spr15HSums_Sheet1.ColumnHeader.Cells.Get(0, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.spr15HSums_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Amount Of sums given on interest"
        Me.spr15HSums_Sheet1.ColumnHeader.Cells.Get(0, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.spr15HSums_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Dates on which sums where given on interest (dd/mm/yyyy)"
        Me.spr15HSums_Sheet1.ColumnHeader.Cells.Get(0, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.spr15HSums_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Period for which sums where given on interest "
        Me.spr15HSums_Sheet1.ColumnHeader.Cells.Get(0, 4).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.spr15HSums_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Rate of interest"
        Me.spr15HSums_Sheet1.ColumnHeader.Cells.Get(0, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.spr15HSums_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "ID"
        Me.spr15HSums_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.spr15HSums_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.spr15HSums_Sheet1.ColumnHeader.Rows.Get(0).Height = 45.0!
        TextCellType1.MaxLength = 300
        TextCellType1.Multiline = True
        TextCellType1.WordWrap = True
        Me.spr15HSums_Sheet1.Columns.Get(0).CellType = TextCellType1
        Me.spr15HSums_Sheet1.Columns.Get(0).Label = "Name and Address of Person to whom sums are given on interest"
        Me.spr15HSums_Sheet1.Columns.Get(0).Width = 201.0!
        NumberCellType1.DecimalPlaces = 2
        NumberCellType1.MaximumValue = 99999999999999.0R
        NumberCellType1.MinimumValue = -9999999999999.0R
        Me.spr15HSums_Sheet1.Columns.Get(1).CellType = NumberCellType1
        Me.spr15HSums_Sheet1.Columns.Get(1).Label = "Amount Of sums given on interest"
        Me.spr15HSums_Sheet1.Columns.Get(1).Width = 100.0!
        DateTimeCellType1.Calendar = CType(resources.GetObject("DateTimeCellType1.Calendar"), System.Globalization.Calendar)
        DateTimeCellType1.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType1.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType1.DateDefault = New Date(2014, 8, 23, 13, 47, 13, 0)
        DateTimeCellType1.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType1.TimeDefault = New Date(2014, 8, 23, 13, 47, 13, 0)
        DateTimeCellType1.UserDefinedFormat = "dd/MM/yyyy"
        Me.spr15HSums_Sheet1.Columns.Get(2).CellType = DateTimeCellType1
        Me.spr15HSums_Sheet1.Columns.Get(2).Label = "Dates on which sums where given on interest (dd/mm/yyyy)"
        Me.spr15HSums_Sheet1.Columns.Get(2).Width = 162.0!
        TextCellType2.MaxLength = 300
        TextCellType2.Multiline = True
        TextCellType2.WordWrap = True
        Me.spr15HSums_Sheet1.Columns.Get(3).CellType = TextCellType2
        Me.spr15HSums_Sheet1.Columns.Get(3).Label = "Period for which sums where given on interest "
        Me.spr15HSums_Sheet1.Columns.Get(3).Width = 136.0!
        NumberCellType2.DecimalPlaces = 2
        NumberCellType2.MaximumValue = 99999999999999.0R
        NumberCellType2.MinimumValue = 0R
        Me.spr15HSums_Sheet1.Columns.Get(4).CellType = NumberCellType2
        Me.spr15HSums_Sheet1.Columns.Get(4).Label = "Rate of interest"
        Me.spr15HSums_Sheet1.Columns.Get(4).Width = 92.0!
        Me.spr15HSums_Sheet1.Columns.Get(5).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        NumberCellType3.DecimalPlaces = 0
        NumberCellType3.MaximumValue = 99999999999999.0R
        NumberCellType3.MinimumValue = 0R
        Me.spr15HSums_Sheet1.Columns.Get(5).CellType = NumberCellType3
        Me.spr15HSums_Sheet1.Columns.Get(5).Label = "ID"
        Me.spr15HSums_Sheet1.Columns.Get(5).Locked = True
        Me.spr15HSums_Sheet1.Columns.Get(5).Visible = False
        Me.spr15HSums_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.spr15HSums_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.spr15HSums_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.spr15HSums_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.spr15HSums_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.spr15HSums_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.spr15HSums_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'txt15HSumsAmtTotal
        '
        Me.txt15HSumsAmtTotal.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txt15HSumsAmtTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt15HSumsAmtTotal.Location = New System.Drawing.Point(246, 185)
        Me.txt15HSumsAmtTotal.Name = "txt15HSumsAmtTotal"
        Me.txt15HSumsAmtTotal.Size = New System.Drawing.Size(111, 21)
        Me.txt15HSumsAmtTotal.TabIndex = 62
        Me.txt15HSumsAmtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmd15HShedule3
        '
        Me.cmd15HShedule3.BackColor = System.Drawing.Color.Transparent
        Me.cmd15HShedule3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd15HShedule3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmd15HShedule3.Location = New System.Drawing.Point(12, 187)
        Me.cmd15HShedule3.Name = "cmd15HShedule3"
        Me.cmd15HShedule3.Size = New System.Drawing.Size(158, 25)
        Me.cmd15HShedule3.TabIndex = 61
        Me.cmd15HShedule3.Text = "Preview /Print Shedule-III"
        Me.cmd15HShedule3.UseVisualStyleBackColor = False
        '
        'frScheduleII
        '
        Me.frScheduleII.Controls.Add(Me.txt15HSecuritiesAmtTotal)
        Me.frScheduleII.Controls.Add(Me.cmd15HPrintSchedule2)
        Me.frScheduleII.Controls.Add(Me.Label79)
        Me.frScheduleII.Controls.Add(Me.spr15HSecurities)
        Me.frScheduleII.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frScheduleII.Location = New System.Drawing.Point(49, 34)
        Me.frScheduleII.Name = "frScheduleII"
        Me.frScheduleII.Size = New System.Drawing.Size(22, 223)
        Me.frScheduleII.TabIndex = 70
        Me.frScheduleII.TabStop = False
        Me.frScheduleII.Text = "Schedule-II"
        Me.frScheduleII.Visible = False
        '
        'txt15HSecuritiesAmtTotal
        '
        Me.txt15HSecuritiesAmtTotal.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txt15HSecuritiesAmtTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt15HSecuritiesAmtTotal.Location = New System.Drawing.Point(474, 190)
        Me.txt15HSecuritiesAmtTotal.Name = "txt15HSecuritiesAmtTotal"
        Me.txt15HSecuritiesAmtTotal.Size = New System.Drawing.Size(99, 21)
        Me.txt15HSecuritiesAmtTotal.TabIndex = 62
        Me.txt15HSecuritiesAmtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmd15HPrintSchedule2
        '
        Me.cmd15HPrintSchedule2.BackColor = System.Drawing.Color.Transparent
        Me.cmd15HPrintSchedule2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd15HPrintSchedule2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmd15HPrintSchedule2.Location = New System.Drawing.Point(17, 190)
        Me.cmd15HPrintSchedule2.Name = "cmd15HPrintSchedule2"
        Me.cmd15HPrintSchedule2.Size = New System.Drawing.Size(158, 25)
        Me.cmd15HPrintSchedule2.TabIndex = 61
        Me.cmd15HPrintSchedule2.Text = "Preview / Print Shedule-II"
        Me.cmd15HPrintSchedule2.UseVisualStyleBackColor = False
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label79.Location = New System.Drawing.Point(185, 17)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(439, 15)
        Me.Label79.TabIndex = 11
        Me.Label79.Text = "(Details of Securities held in the name of declarant and benificially owned by hi" & _
            "m)"
        '
        'spr15HSecurities
        '
        Me.spr15HSecurities.About = "3.0.2004.2005"
        Me.spr15HSecurities.AccessibleDescription = "spr15HSecurities, Sheet1, Row 0, Column 0, "
        Me.spr15HSecurities.BackColor = System.Drawing.Color.Transparent
        Me.spr15HSecurities.EditModeReplace = True
        Me.spr15HSecurities.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.spr15HSecurities.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.spr15HSecurities.Location = New System.Drawing.Point(16, 35)
        Me.spr15HSecurities.Name = "spr15HSecurities"
        Me.spr15HSecurities.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.spr15HSecurities.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.spr15HSecurities_Sheet1})
        Me.spr15HSecurities.Size = New System.Drawing.Size(800, 150)
        Me.spr15HSecurities.TabIndex = 12
        TipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.spr15HSecurities.TextTipAppearance = TipAppearance2
        Me.spr15HSecurities.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        '
        'spr15HSecurities_Sheet1
        '
        Me.spr15HSecurities_Sheet1.Reset()
        Me.spr15HSecurities_Sheet1.SheetName = "Sheet1"
        Me.spr15HSecurities_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.spr15HSecurities_Sheet1.ColumnCount = 6
        Me.spr15HSecurities_Sheet1.RowCount = 5
        Me.spr15HSecurities_Sheet1.ColumnHeader.Cells.Get(0, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.spr15HSecurities_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Description of Securities"
        Me.spr15HSecurities_Sheet1.ColumnHeader.Cells.Get(0, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.spr15HSecurities_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Number Of Securities"
        Me.spr15HSecurities_Sheet1.ColumnHeader.Cells.Get(0, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.spr15HSecurities_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Date(s) of Securities(dd/mm/yyyy)"
        Me.spr15HSecurities_Sheet1.ColumnHeader.Cells.Get(0, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.spr15HSecurities_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Amount of Securities"
        Me.spr15HSecurities_Sheet1.ColumnHeader.Cells.Get(0, 4).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.spr15HSecurities_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Dates on which the securities where Acquired by the Declarant"
        Me.spr15HSecurities_Sheet1.ColumnHeader.Cells.Get(0, 5).BackColor = System.Drawing.SystemColors.Control
        Me.spr15HSecurities_Sheet1.ColumnHeader.Cells.Get(0, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.spr15HSecurities_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "ID"
        Me.spr15HSecurities_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.spr15HSecurities_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.spr15HSecurities_Sheet1.ColumnHeader.Rows.Get(0).Height = 45.0!
        TextCellType3.MaxLength = 500
        TextCellType3.Multiline = True
        TextCellType3.WordWrap = True
        Me.spr15HSecurities_Sheet1.Columns.Get(0).CellType = TextCellType3
        Me.spr15HSecurities_Sheet1.Columns.Get(0).Label = "Description of Securities"
        Me.spr15HSecurities_Sheet1.Columns.Get(0).Width = 221.0!
        NumberCellType4.DecimalPlaces = 2
        NumberCellType4.MaximumValue = 99999999999999.0R
        NumberCellType4.MinimumValue = -99999999999999.0R
        Me.spr15HSecurities_Sheet1.Columns.Get(1).CellType = NumberCellType4
        Me.spr15HSecurities_Sheet1.Columns.Get(1).Label = "Number Of Securities"
        Me.spr15HSecurities_Sheet1.Columns.Get(1).Width = 88.0!
        DateTimeCellType2.Calendar = CType(resources.GetObject("DateTimeCellType2.Calendar"), System.Globalization.Calendar)
        DateTimeCellType2.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType2.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType2.DateDefault = New Date(2014, 10, 13, 15, 40, 11, 0)
        DateTimeCellType2.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType2.TimeDefault = New Date(2014, 10, 13, 15, 40, 11, 0)
        DateTimeCellType2.UserDefinedFormat = "dd/MM/yyyy"
        Me.spr15HSecurities_Sheet1.Columns.Get(2).CellType = DateTimeCellType2
        Me.spr15HSecurities_Sheet1.Columns.Get(2).Label = "Date(s) of Securities(dd/mm/yyyy)"
        Me.spr15HSecurities_Sheet1.Columns.Get(2).Width = 119.0!
        NumberCellType5.DecimalPlaces = 2
        NumberCellType5.MaximumValue = 99999999999999.0R
        NumberCellType5.MinimumValue = -99999999999999.0R
        Me.spr15HSecurities_Sheet1.Columns.Get(3).CellType = NumberCellType5
        Me.spr15HSecurities_Sheet1.Columns.Get(3).Label = "Amount of Securities"
        Me.spr15HSecurities_Sheet1.Columns.Get(3).Width = 86.0!
        DateTimeCellType3.Calendar = CType(resources.GetObject("DateTimeCellType3.Calendar"), System.Globalization.Calendar)
        DateTimeCellType3.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType3.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType3.DateDefault = New Date(2014, 10, 13, 15, 40, 11, 0)
        DateTimeCellType3.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType3.TimeDefault = New Date(2014, 10, 13, 15, 40, 11, 0)
        DateTimeCellType3.UserDefinedFormat = "dd/MM/yyyy"
        Me.spr15HSecurities_Sheet1.Columns.Get(4).CellType = DateTimeCellType3
        Me.spr15HSecurities_Sheet1.Columns.Get(4).Label = "Dates on which the securities where Acquired by the Declarant"
        Me.spr15HSecurities_Sheet1.Columns.Get(4).Width = 165.0!
        Me.spr15HSecurities_Sheet1.Columns.Get(5).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        NumberCellType6.DecimalPlaces = 0
        NumberCellType6.MaximumValue = 99999999999999.0R
        NumberCellType6.MinimumValue = 0R
        Me.spr15HSecurities_Sheet1.Columns.Get(5).CellType = NumberCellType6
        Me.spr15HSecurities_Sheet1.Columns.Get(5).Label = "ID"
        Me.spr15HSecurities_Sheet1.Columns.Get(5).Locked = True
        Me.spr15HSecurities_Sheet1.Columns.Get(5).Visible = False
        Me.spr15HSecurities_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.spr15HSecurities_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.spr15HSecurities_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.spr15HSecurities_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.spr15HSecurities_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.spr15HSecurities_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.spr15HSecurities_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'frScheduleI
        '
        Me.frScheduleI.Controls.Add(Me.txt15HFaceValueTotal)
        Me.frScheduleI.Controls.Add(Me.cmd15HPrintSchedule1)
        Me.frScheduleI.Controls.Add(Me.Label39)
        Me.frScheduleI.Controls.Add(Me.spr15HShares)
        Me.frScheduleI.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frScheduleI.Location = New System.Drawing.Point(13, 36)
        Me.frScheduleI.Name = "frScheduleI"
        Me.frScheduleI.Size = New System.Drawing.Size(30, 223)
        Me.frScheduleI.TabIndex = 70
        Me.frScheduleI.TabStop = False
        Me.frScheduleI.Text = "Schedule-I"
        Me.frScheduleI.Visible = False
        '
        'txt15HFaceValueTotal
        '
        Me.txt15HFaceValueTotal.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txt15HFaceValueTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt15HFaceValueTotal.Location = New System.Drawing.Point(301, 194)
        Me.txt15HFaceValueTotal.Name = "txt15HFaceValueTotal"
        Me.txt15HFaceValueTotal.Size = New System.Drawing.Size(108, 21)
        Me.txt15HFaceValueTotal.TabIndex = 62
        Me.txt15HFaceValueTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmd15HPrintSchedule1
        '
        Me.cmd15HPrintSchedule1.BackColor = System.Drawing.Color.Transparent
        Me.cmd15HPrintSchedule1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd15HPrintSchedule1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmd15HPrintSchedule1.Location = New System.Drawing.Point(11, 193)
        Me.cmd15HPrintSchedule1.Name = "cmd15HPrintSchedule1"
        Me.cmd15HPrintSchedule1.Size = New System.Drawing.Size(158, 25)
        Me.cmd15HPrintSchedule1.TabIndex = 61
        Me.cmd15HPrintSchedule1.Text = "Preview / Print Shedule-I"
        Me.cmd15HPrintSchedule1.UseVisualStyleBackColor = False
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(185, 14)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(456, 15)
        Me.Label39.TabIndex = 11
        Me.Label39.Text = "(Details shares which stands in the name of declarant and benificially owned by h" & _
            "im)"
        '
        'spr15HShares
        '
        Me.spr15HShares.About = "3.0.2004.2005"
        Me.spr15HShares.AccessibleDescription = "spr15HShares, Sheet1, Row 0, Column 0, "
        Me.spr15HShares.BackColor = System.Drawing.Color.Transparent
        Me.spr15HShares.EditModeReplace = True
        Me.spr15HShares.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.spr15HShares.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.spr15HShares.Location = New System.Drawing.Point(11, 37)
        Me.spr15HShares.Name = "spr15HShares"
        Me.spr15HShares.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.spr15HShares.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.spr15HShares_Sheet1})
        Me.spr15HShares.Size = New System.Drawing.Size(729, 150)
        Me.spr15HShares.TabIndex = 12
        TipAppearance3.BackColor = System.Drawing.SystemColors.Info
        TipAppearance3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance3.ForeColor = System.Drawing.SystemColors.InfoText
        Me.spr15HShares.TextTipAppearance = TipAppearance3
        Me.spr15HShares.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        '
        'spr15HShares_Sheet1
        '
        Me.spr15HShares_Sheet1.Reset()
        Me.spr15HShares_Sheet1.SheetName = "Sheet1"
        Me.spr15HShares_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.spr15HShares_Sheet1.ColumnCount = 6
        Me.spr15HShares_Sheet1.RowCount = 5
        Me.spr15HShares_Sheet1.Cells.Get(0, 5).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.spr15HShares_Sheet1.Cells.Get(0, 5).Locked = True
        Me.spr15HShares_Sheet1.Cells.Get(1, 5).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.spr15HShares_Sheet1.Cells.Get(1, 5).Locked = True
        Me.spr15HShares_Sheet1.Cells.Get(2, 5).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.spr15HShares_Sheet1.Cells.Get(2, 5).Locked = True
        Me.spr15HShares_Sheet1.Cells.Get(3, 5).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.spr15HShares_Sheet1.Cells.Get(3, 5).Locked = True
        Me.spr15HShares_Sheet1.Cells.Get(4, 5).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.spr15HShares_Sheet1.Cells.Get(4, 5).Locked = True
        Me.spr15HShares_Sheet1.ColumnHeader.Cells.Get(0, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.spr15HShares_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "No. of Shares"
        Me.spr15HShares_Sheet1.ColumnHeader.Cells.Get(0, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.spr15HShares_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Class of Shares and face value of each Shares"
        Me.spr15HShares_Sheet1.ColumnHeader.Cells.Get(0, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.spr15HShares_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Total value of Shares"
        Me.spr15HShares_Sheet1.ColumnHeader.Cells.Get(0, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.spr15HShares_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Distictive number of shares"
        Me.spr15HShares_Sheet1.ColumnHeader.Cells.Get(0, 4).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.spr15HShares_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Dates on which the securities where acquired by  the declarant(dd/mm/yyyy)"
        Me.spr15HShares_Sheet1.ColumnHeader.Cells.Get(0, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.spr15HShares_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "ID"
        Me.spr15HShares_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.spr15HShares_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.spr15HShares_Sheet1.ColumnHeader.Rows.Get(0).Height = 45.0!
        NumberCellType7.DecimalPlaces = 0
        NumberCellType7.MaximumValue = 99999999999999.0R
        NumberCellType7.MinimumValue = -99999999999999.0R
        Me.spr15HShares_Sheet1.Columns.Get(0).CellType = NumberCellType7
        Me.spr15HShares_Sheet1.Columns.Get(0).Label = "No. of Shares"
        Me.spr15HShares_Sheet1.Columns.Get(0).Width = 122.0!
        TextCellType4.MaxLength = 500
        TextCellType4.Multiline = True
        TextCellType4.WordWrap = True
        Me.spr15HShares_Sheet1.Columns.Get(1).CellType = TextCellType4
        Me.spr15HShares_Sheet1.Columns.Get(1).Label = "Class of Shares and face value of each Shares"
        Me.spr15HShares_Sheet1.Columns.Get(1).Width = 126.0!
        NumberCellType8.DecimalPlaces = 2
        NumberCellType8.MaximumValue = 99999999999999.0R
        NumberCellType8.MinimumValue = -99999999999999.0R
        Me.spr15HShares_Sheet1.Columns.Get(2).CellType = NumberCellType8
        Me.spr15HShares_Sheet1.Columns.Get(2).Label = "Total value of Shares"
        Me.spr15HShares_Sheet1.Columns.Get(2).Width = 116.0!
        NumberCellType9.DecimalPlaces = 2
        NumberCellType9.MaximumValue = 99999999999999.0R
        NumberCellType9.MinimumValue = -99999999999999.0R
        Me.spr15HShares_Sheet1.Columns.Get(3).CellType = NumberCellType9
        Me.spr15HShares_Sheet1.Columns.Get(3).Label = "Distictive number of shares"
        Me.spr15HShares_Sheet1.Columns.Get(3).Width = 107.0!
        DateTimeCellType4.Calendar = CType(resources.GetObject("DateTimeCellType4.Calendar"), System.Globalization.Calendar)
        DateTimeCellType4.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType4.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType4.DateDefault = New Date(2014, 12, 24, 11, 56, 35, 0)
        DateTimeCellType4.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType4.TimeDefault = New Date(2014, 12, 24, 11, 56, 35, 0)
        DateTimeCellType4.UserDefinedFormat = "dd/MM/yyyy"
        Me.spr15HShares_Sheet1.Columns.Get(4).CellType = DateTimeCellType4
        Me.spr15HShares_Sheet1.Columns.Get(4).Label = "Dates on which the securities where acquired by  the declarant(dd/mm/yyyy)"
        Me.spr15HShares_Sheet1.Columns.Get(4).Width = 197.0!
        Me.spr15HShares_Sheet1.Columns.Get(5).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        NumberCellType10.DecimalPlaces = 0
        NumberCellType10.MaximumValue = 99999999999999.0R
        NumberCellType10.MinimumValue = 0R
        Me.spr15HShares_Sheet1.Columns.Get(5).CellType = NumberCellType10
        Me.spr15HShares_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.spr15HShares_Sheet1.Columns.Get(5).Label = "ID"
        Me.spr15HShares_Sheet1.Columns.Get(5).Visible = False
        Me.spr15HShares_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.spr15HShares_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.spr15HShares_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.spr15HShares_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.spr15HShares_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.spr15HShares_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.spr15HShares_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'frScheduleIV
        '
        Me.frScheduleIV.Controls.Add(Me.txt15HUnitsIncomeTotal)
        Me.frScheduleIV.Controls.Add(Me.cmd15HShedule4)
        Me.frScheduleIV.Controls.Add(Me.Label78)
        Me.frScheduleIV.Controls.Add(Me.spr15HUnits)
        Me.frScheduleIV.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frScheduleIV.Location = New System.Drawing.Point(156, 34)
        Me.frScheduleIV.Name = "frScheduleIV"
        Me.frScheduleIV.Size = New System.Drawing.Size(26, 223)
        Me.frScheduleIV.TabIndex = 383
        Me.frScheduleIV.TabStop = False
        Me.frScheduleIV.Text = "Schedule-IV"
        Me.frScheduleIV.Visible = False
        '
        'txt15HUnitsIncomeTotal
        '
        Me.txt15HUnitsIncomeTotal.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txt15HUnitsIncomeTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt15HUnitsIncomeTotal.Location = New System.Drawing.Point(577, 192)
        Me.txt15HUnitsIncomeTotal.Name = "txt15HUnitsIncomeTotal"
        Me.txt15HUnitsIncomeTotal.Size = New System.Drawing.Size(123, 21)
        Me.txt15HUnitsIncomeTotal.TabIndex = 62
        Me.txt15HUnitsIncomeTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmd15HShedule4
        '
        Me.cmd15HShedule4.BackColor = System.Drawing.Color.Transparent
        Me.cmd15HShedule4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd15HShedule4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmd15HShedule4.Location = New System.Drawing.Point(16, 191)
        Me.cmd15HShedule4.Name = "cmd15HShedule4"
        Me.cmd15HShedule4.Size = New System.Drawing.Size(158, 25)
        Me.cmd15HShedule4.TabIndex = 61
        Me.cmd15HShedule4.Text = "Preview / Print Shedule-IV" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.cmd15HShedule4.UseVisualStyleBackColor = False
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label78.Location = New System.Drawing.Point(185, 17)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(457, 15)
        Me.Label78.TabIndex = 11
        Me.Label78.Text = "(Details of mutual funds held in the name of declarant and benificially owned by " & _
            "him)"
        '
        'spr15HUnits
        '
        Me.spr15HUnits.About = "3.0.2004.2005"
        Me.spr15HUnits.AccessibleDescription = "spr15HUnits, Sheet1, Row 0, Column 0, "
        Me.spr15HUnits.BackColor = System.Drawing.Color.Transparent
        Me.spr15HUnits.EditModeReplace = True
        Me.spr15HUnits.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.spr15HUnits.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.spr15HUnits.Location = New System.Drawing.Point(16, 36)
        Me.spr15HUnits.Name = "spr15HUnits"
        Me.spr15HUnits.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.spr15HUnits.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.spr15HUnits_Sheet1})
        Me.spr15HUnits.Size = New System.Drawing.Size(729, 150)
        Me.spr15HUnits.TabIndex = 12
        TipAppearance4.BackColor = System.Drawing.SystemColors.Info
        TipAppearance4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance4.ForeColor = System.Drawing.SystemColors.InfoText
        Me.spr15HUnits.TextTipAppearance = TipAppearance4
        Me.spr15HUnits.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        '
        'spr15HUnits_Sheet1
        '
        Me.spr15HUnits_Sheet1.Reset()
        Me.spr15HUnits_Sheet1.SheetName = "Sheet1"
        Me.spr15HUnits_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.spr15HUnits_Sheet1.ColumnCount = 6
        Me.spr15HUnits_Sheet1.RowCount = 5
        Me.spr15HUnits_Sheet1.ColumnHeader.Cells.Get(0, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.spr15HUnits_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Name and Address of Mutual Fund"
        Me.spr15HUnits_Sheet1.ColumnHeader.Cells.Get(0, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.spr15HUnits_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Number Of Units"
        Me.spr15HUnits_Sheet1.ColumnHeader.Cells.Get(0, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.spr15HUnits_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Class of unit and face value of each unit"
        Me.spr15HUnits_Sheet1.ColumnHeader.Cells.Get(0, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.spr15HUnits_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Distinctive number of Units"
        Me.spr15HUnits_Sheet1.ColumnHeader.Cells.Get(0, 4).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.spr15HUnits_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Income In Respect of units"
        Me.spr15HUnits_Sheet1.ColumnHeader.Cells.Get(0, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.spr15HUnits_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "ID"
        Me.spr15HUnits_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.spr15HUnits_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.spr15HUnits_Sheet1.ColumnHeader.Rows.Get(0).Height = 45.0!
        TextCellType5.MaxLength = 500
        TextCellType5.Multiline = True
        TextCellType5.WordWrap = True
        Me.spr15HUnits_Sheet1.Columns.Get(0).CellType = TextCellType5
        Me.spr15HUnits_Sheet1.Columns.Get(0).Label = "Name and Address of Mutual Fund"
        Me.spr15HUnits_Sheet1.Columns.Get(0).Width = 233.0!
        NumberCellType11.DecimalPlaces = 2
        NumberCellType11.MaximumValue = 99999999999999.0R
        NumberCellType11.MinimumValue = -99999999999999.0R
        Me.spr15HUnits_Sheet1.Columns.Get(1).CellType = NumberCellType11
        Me.spr15HUnits_Sheet1.Columns.Get(1).Label = "Number Of Units"
        Me.spr15HUnits_Sheet1.Columns.Get(1).Width = 89.0!
        TextCellType6.MaxLength = 500
        TextCellType6.Multiline = True
        TextCellType6.WordWrap = True
        Me.spr15HUnits_Sheet1.Columns.Get(2).CellType = TextCellType6
        Me.spr15HUnits_Sheet1.Columns.Get(2).Label = "Class of unit and face value of each unit"
        Me.spr15HUnits_Sheet1.Columns.Get(2).Width = 113.0!
        NumberCellType12.DecimalPlaces = 2
        NumberCellType12.MaximumValue = 99999999999999.0R
        NumberCellType12.MinimumValue = -99999999999999.0R
        Me.spr15HUnits_Sheet1.Columns.Get(3).CellType = NumberCellType12
        Me.spr15HUnits_Sheet1.Columns.Get(3).Label = "Distinctive number of Units"
        Me.spr15HUnits_Sheet1.Columns.Get(3).Width = 93.0!
        NumberCellType13.DecimalPlaces = 2
        NumberCellType13.MaximumValue = 99999999999999.0R
        NumberCellType13.MinimumValue = -99999999999999.0R
        Me.spr15HUnits_Sheet1.Columns.Get(4).CellType = NumberCellType13
        Me.spr15HUnits_Sheet1.Columns.Get(4).Label = "Income In Respect of units"
        Me.spr15HUnits_Sheet1.Columns.Get(4).Width = 140.0!
        Me.spr15HUnits_Sheet1.Columns.Get(5).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        NumberCellType14.DecimalPlaces = 0
        NumberCellType14.FixedPoint = False
        NumberCellType14.MaximumValue = 99999999999999.0R
        NumberCellType14.MinimumValue = 0R
        Me.spr15HUnits_Sheet1.Columns.Get(5).CellType = NumberCellType14
        Me.spr15HUnits_Sheet1.Columns.Get(5).Label = "ID"
        Me.spr15HUnits_Sheet1.Columns.Get(5).Locked = True
        Me.spr15HUnits_Sheet1.Columns.Get(5).Visible = False
        Me.spr15HUnits_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.spr15HUnits_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.spr15HUnits_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.spr15HUnits_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.spr15HUnits_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.spr15HUnits_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.spr15HUnits_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txt15HDate11)
        Me.GroupBox2.Controls.Add(Me.Label101)
        Me.GroupBox2.Controls.Add(Me.txt15HPlace)
        Me.GroupBox2.Controls.Add(Me.Label102)
        Me.GroupBox2.Controls.Add(Me.Label45)
        Me.GroupBox2.Controls.Add(Me.txt15HAssessementYear)
        Me.GroupBox2.Controls.Add(Me.txt15HPreviousYear)
        Me.GroupBox2.Controls.Add(Me.Label44)
        Me.GroupBox2.Controls.Add(Me.Label43)
        Me.GroupBox2.Controls.Add(Me.Label42)
        Me.GroupBox2.Controls.Add(Me.Label41)
        Me.GroupBox2.Controls.Add(Me.txt15HName)
        Me.GroupBox2.Controls.Add(Me.Label40)
        Me.GroupBox2.Location = New System.Drawing.Point(13, 274)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(826, 275)
        Me.GroupBox2.TabIndex = 69
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Declaration/Verification"
        '
        'txt15HDate11
        '
        Me.txt15HDate11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt15HDate11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt15HDate11.Location = New System.Drawing.Point(78, 225)
        Me.txt15HDate11.Mask = "##/##/####"
        Me.txt15HDate11.Name = "txt15HDate11"
        Me.txt15HDate11.Size = New System.Drawing.Size(266, 21)
        Me.txt15HDate11.TabIndex = 5
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label101.Location = New System.Drawing.Point(26, 229)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(37, 16)
        Me.Label101.TabIndex = 377
        Me.Label101.Text = "Date"
        '
        'txt15HPlace
        '
        Me.txt15HPlace.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt15HPlace.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt15HPlace.Location = New System.Drawing.Point(78, 196)
        Me.txt15HPlace.Name = "txt15HPlace"
        Me.txt15HPlace.Size = New System.Drawing.Size(266, 21)
        Me.txt15HPlace.TabIndex = 4
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label102.Location = New System.Drawing.Point(26, 199)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(46, 16)
        Me.Label102.TabIndex = 375
        Me.Label102.Text = "Place:"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(157, 144)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(187, 15)
        Me.Label45.TabIndex = 72
        Me.Label45.Text = "relevant to the Assessement Year"
        '
        'txt15HAssessementYear
        '
        Me.txt15HAssessementYear.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt15HAssessementYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt15HAssessementYear.Location = New System.Drawing.Point(347, 140)
        Me.txt15HAssessementYear.Name = "txt15HAssessementYear"
        Me.txt15HAssessementYear.Size = New System.Drawing.Size(122, 21)
        Me.txt15HAssessementYear.TabIndex = 3
        '
        'txt15HPreviousYear
        '
        Me.txt15HPreviousYear.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt15HPreviousYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt15HPreviousYear.Location = New System.Drawing.Point(33, 140)
        Me.txt15HPreviousYear.Name = "txt15HPreviousYear"
        Me.txt15HPreviousYear.Size = New System.Drawing.Size(122, 21)
        Me.txt15HPreviousYear.TabIndex = 2
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(30, 95)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(749, 15)
        Me.Label44.TabIndex = 70
        Me.Label44.Text = "the total Income of any other person u/s  60 to 64 of Income-tax Act,1961.I furth" & _
            "er declare that tax on my estimated total income  including "
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(30, 72)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(763, 15)
        Me.Label43.TabIndex = 69
        Me.Label43.Text = "knowledge  and belief what is stated above is correct,complete and truly stated  " & _
            " And the incomes referred to in this form are not includible in "
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(30, 117)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(771, 15)
        Me.Label42.TabIndex = 68
        Me.Label42.Text = "income/incomes referred to in Column 21 computed in accordance with the provision" & _
            " of Income-tax Act 1961 for the provision year ending on " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(28, 47)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(760, 15)
        Me.Label41.TabIndex = 67
        Me.Label41.Text = "do hereby declare that i am the resident in India  within the meaning of section 6" & _
            " of Income-tax Act,1961.I also declare that to the best of my "
        '
        'txt15HName
        '
        Me.txt15HName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt15HName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt15HName.Location = New System.Drawing.Point(68, 20)
        Me.txt15HName.Name = "txt15HName"
        Me.txt15HName.Size = New System.Drawing.Size(705, 21)
        Me.txt15HName.TabIndex = 1
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(22, 22)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(36, 15)
        Me.Label40.TabIndex = 66
        Me.Label40.Text = "*I/We"
        '
        'frScheduleV
        '
        Me.frScheduleV.Controls.Add(Me.Label80)
        Me.frScheduleV.Controls.Add(Me.spr15HAccount)
        Me.frScheduleV.Controls.Add(Me.txt15HAccountsAmtTotal)
        Me.frScheduleV.Controls.Add(Me.cmd15HShedule5)
        Me.frScheduleV.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frScheduleV.Location = New System.Drawing.Point(200, 34)
        Me.frScheduleV.Name = "frScheduleV"
        Me.frScheduleV.Size = New System.Drawing.Size(543, 223)
        Me.frScheduleV.TabIndex = 382
        Me.frScheduleV.TabStop = False
        Me.frScheduleV.Text = "Schedule-V"
        Me.frScheduleV.Visible = False
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label80.Location = New System.Drawing.Point(185, 11)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(317, 15)
        Me.Label80.TabIndex = 11
        Me.Label80.Text = "(Details of withdrawal made from National Saving Scheme)"
        '
        'spr15HAccount
        '
        Me.spr15HAccount.About = "3.0.2004.2005"
        Me.spr15HAccount.AccessibleDescription = "spr15HAccount, Sheet1, Row 0, Column 0, "
        Me.spr15HAccount.BackColor = System.Drawing.Color.Transparent
        Me.spr15HAccount.EditModeReplace = True
        Me.spr15HAccount.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.spr15HAccount.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.spr15HAccount.Location = New System.Drawing.Point(16, 29)
        Me.spr15HAccount.Name = "spr15HAccount"
        Me.spr15HAccount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.spr15HAccount.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.spr15HAccount_Sheet1})
        Me.spr15HAccount.Size = New System.Drawing.Size(802, 150)
        Me.spr15HAccount.TabIndex = 12
        TipAppearance5.BackColor = System.Drawing.SystemColors.Info
        TipAppearance5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance5.ForeColor = System.Drawing.SystemColors.InfoText
        Me.spr15HAccount.TextTipAppearance = TipAppearance5
        Me.spr15HAccount.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        '
        'spr15HAccount_Sheet1
        '
        Me.spr15HAccount_Sheet1.Reset()
        Me.spr15HAccount_Sheet1.SheetName = "Sheet1"
        Me.spr15HAccount_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.spr15HAccount_Sheet1.ColumnCount = 4
        Me.spr15HAccount_Sheet1.RowCount = 5
        Me.spr15HAccount_Sheet1.ColumnHeader.Cells.Get(0, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.spr15HAccount_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Particulars of Post Office  where Account under the National Saving Scheme  is mai" & _
            "ntained and the account number"
        Me.spr15HAccount_Sheet1.ColumnHeader.Cells.Get(0, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.spr15HAccount_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Date on which the account was Opened(dd/mm/yyyy)"
        Me.spr15HAccount_Sheet1.ColumnHeader.Cells.Get(0, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.spr15HAccount_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "The Amount of withdrawal from account"
        Me.spr15HAccount_Sheet1.ColumnHeader.Cells.Get(0, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.spr15HAccount_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "ID"
        Me.spr15HAccount_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.spr15HAccount_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.spr15HAccount_Sheet1.ColumnHeader.Rows.Get(0).Height = 45.0!
        TextCellType7.MaxLength = 300
        TextCellType7.Multiline = True
        TextCellType7.WordWrap = True
        Me.spr15HAccount_Sheet1.Columns.Get(0).CellType = TextCellType7
        Me.spr15HAccount_Sheet1.Columns.Get(0).Label = "Particulars of Post Office  where Account under the National Saving Scheme  is mai" & _
            "ntained and the account number"
        Me.spr15HAccount_Sheet1.Columns.Get(0).Width = 426.0!
        DateTimeCellType5.Calendar = CType(resources.GetObject("DateTimeCellType5.Calendar"), System.Globalization.Calendar)
        DateTimeCellType5.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType5.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType5.DateDefault = New Date(2014, 10, 13, 15, 57, 11, 0)
        DateTimeCellType5.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType5.TimeDefault = New Date(2014, 10, 13, 15, 57, 11, 0)
        DateTimeCellType5.UserDefinedFormat = "dd/MM/yyyy"
        Me.spr15HAccount_Sheet1.Columns.Get(1).CellType = DateTimeCellType5
        Me.spr15HAccount_Sheet1.Columns.Get(1).Label = "Date on which the account was Opened(dd/mm/yyyy)"
        Me.spr15HAccount_Sheet1.Columns.Get(1).Width = 139.0!
        NumberCellType15.DecimalPlaces = 2
        NumberCellType15.MaximumValue = 99999999999999.0R
        NumberCellType15.MinimumValue = -99999999999999.0R
        Me.spr15HAccount_Sheet1.Columns.Get(2).CellType = NumberCellType15
        Me.spr15HAccount_Sheet1.Columns.Get(2).Label = "The Amount of withdrawal from account"
        Me.spr15HAccount_Sheet1.Columns.Get(2).Width = 125.0!
        Me.spr15HAccount_Sheet1.Columns.Get(3).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        NumberCellType16.DecimalPlaces = 0
        NumberCellType16.MaximumValue = 99999999999999.0R
        NumberCellType16.MinimumValue = 0R
        Me.spr15HAccount_Sheet1.Columns.Get(3).CellType = NumberCellType16
        Me.spr15HAccount_Sheet1.Columns.Get(3).Label = "ID"
        Me.spr15HAccount_Sheet1.Columns.Get(3).Locked = True
        Me.spr15HAccount_Sheet1.Columns.Get(3).Visible = False
        Me.spr15HAccount_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.spr15HAccount_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.spr15HAccount_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.spr15HAccount_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.spr15HAccount_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.spr15HAccount_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.spr15HAccount_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'txt15HAccountsAmtTotal
        '
        Me.txt15HAccountsAmtTotal.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txt15HAccountsAmtTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt15HAccountsAmtTotal.Location = New System.Drawing.Point(616, 185)
        Me.txt15HAccountsAmtTotal.Name = "txt15HAccountsAmtTotal"
        Me.txt15HAccountsAmtTotal.Size = New System.Drawing.Size(127, 21)
        Me.txt15HAccountsAmtTotal.TabIndex = 62
        Me.txt15HAccountsAmtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmd15HShedule5
        '
        Me.cmd15HShedule5.BackColor = System.Drawing.Color.Transparent
        Me.cmd15HShedule5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd15HShedule5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmd15HShedule5.Location = New System.Drawing.Point(16, 187)
        Me.cmd15HShedule5.Name = "cmd15HShedule5"
        Me.cmd15HShedule5.Size = New System.Drawing.Size(158, 25)
        Me.cmd15HShedule5.TabIndex = 61
        Me.cmd15HShedule5.Text = "Preview / Print Shedule-V"
        Me.cmd15HShedule5.UseVisualStyleBackColor = False
        '
        'cboSchedule
        '
        Me.cboSchedule.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSchedule.FormattingEnabled = True
        Me.cboSchedule.Items.AddRange(New Object() {"Schedule-I", "Schedule-II", "Schedule-III", "Schedule-IV", "Schdule-V"})
        Me.cboSchedule.Location = New System.Drawing.Point(378, 6)
        Me.cboSchedule.Name = "cboSchedule"
        Me.cboSchedule.Size = New System.Drawing.Size(104, 23)
        Me.cboSchedule.TabIndex = 0
        Me.cboSchedule.Text = "cboSchedule"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(268, 8)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(99, 16)
        Me.Label38.TabIndex = 66
        Me.Label38.Text = "Select Shedule"
        '
        'TabPage3
        '
        Me.TabPage3.AutoScroll = True
        Me.TabPage3.BackColor = System.Drawing.Color.Transparent
        Me.TabPage3.Controls.Add(Me.Label12)
        Me.TabPage3.Controls.Add(Me.txt15HNSCDateOfDeclaration)
        Me.TabPage3.Controls.Add(Me.txtDateOfIncome)
        Me.TabPage3.Controls.Add(Me.Label75)
        Me.TabPage3.Controls.Add(Me.Label74)
        Me.TabPage3.Controls.Add(Me.Label73)
        Me.TabPage3.Controls.Add(Me.Label70)
        Me.TabPage3.Controls.Add(Me.Label69)
        Me.TabPage3.Controls.Add(Me.Label68)
        Me.TabPage3.Controls.Add(Me.txt15hDate2)
        Me.TabPage3.Controls.Add(Me.Label66)
        Me.TabPage3.Controls.Add(Me.txt15HPlace2)
        Me.TabPage3.Controls.Add(Me.Label67)
        Me.TabPage3.Controls.Add(Me.txt15HCommissioner)
        Me.TabPage3.Controls.Add(Me.txt15HAccountNo2)
        Me.TabPage3.Controls.Add(Me.Label65)
        Me.TabPage3.Controls.Add(Me.Label64)
        Me.TabPage3.Controls.Add(Me.Label63)
        Me.TabPage3.Controls.Add(Me.Label62)
        Me.TabPage3.Controls.Add(Me.txtPeriod2)
        Me.TabPage3.Controls.Add(Me.Label61)
        Me.TabPage3.Controls.Add(Me.txtDateOfDeclaration2)
        Me.TabPage3.Controls.Add(Me.txt15HMobile2)
        Me.TabPage3.Controls.Add(Me.Label60)
        Me.TabPage3.Controls.Add(Me.Label59)
        Me.TabPage3.Controls.Add(Me.txt15HSTD2)
        Me.TabPage3.Controls.Add(Me.txt15HTelephone2)
        Me.TabPage3.Controls.Add(Me.Label58)
        Me.TabPage3.Controls.Add(Me.txt15hTAN)
        Me.TabPage3.Controls.Add(Me.Label57)
        Me.TabPage3.Controls.Add(Me.txt15HPANOfPerson)
        Me.TabPage3.Controls.Add(Me.Label56)
        Me.TabPage3.Controls.Add(Me.txtAmountOfIncome2)
        Me.TabPage3.Controls.Add(Me.Label55)
        Me.TabPage3.Controls.Add(Me.cmb15HStatus2)
        Me.TabPage3.Controls.Add(Me.Label54)
        Me.TabPage3.Controls.Add(Me.txt15HEmail2)
        Me.TabPage3.Controls.Add(Me.Label53)
        Me.TabPage3.Controls.Add(Me.txt15HAddress)
        Me.TabPage3.Controls.Add(Me.Label52)
        Me.TabPage3.Controls.Add(Me.txt15HNameOfPerson)
        Me.TabPage3.Controls.Add(Me.Label51)
        Me.TabPage3.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TabPage3.Location = New System.Drawing.Point(4, 25)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(984, 591)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Part-II (Deductor)"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(79, 465)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(715, 15)
        Me.Label12.TabIndex = 404
        Me.Label12.Text = "ii)  In any other case,with regorous imprisonment shall not be less than 3 months" & _
            " but which may extentds to two years and with fine."
        '
        'txt15HNSCDateOfDeclaration
        '
        Me.txt15HNSCDateOfDeclaration.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt15HNSCDateOfDeclaration.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt15HNSCDateOfDeclaration.Location = New System.Drawing.Point(704, 209)
        Me.txt15HNSCDateOfDeclaration.Mask = "##/##/####"
        Me.txt15HNSCDateOfDeclaration.Name = "txt15HNSCDateOfDeclaration"
        Me.txt15HNSCDateOfDeclaration.Size = New System.Drawing.Size(263, 21)
        Me.txt15HNSCDateOfDeclaration.TabIndex = 13
        '
        'txtDateOfIncome
        '
        Me.txtDateOfIncome.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDateOfIncome.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDateOfIncome.Location = New System.Drawing.Point(704, 182)
        Me.txtDateOfIncome.Mask = "##/##/####"
        Me.txtDateOfIncome.Name = "txtDateOfIncome"
        Me.txtDateOfIncome.Size = New System.Drawing.Size(263, 21)
        Me.txtDateOfIncome.TabIndex = 12
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.Location = New System.Drawing.Point(65, 487)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(767, 60)
        Me.Label75.TabIndex = 400
        Me.Label75.Text = resources.GetString("Label75.Text")
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.Location = New System.Drawing.Point(79, 432)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(744, 30)
        Me.Label74.TabIndex = 399
        Me.Label74.Text = "i)  In case where tax sought evaded exceeds twenty five lakh rupees with regorous" & _
            " imprisonment  which shall not be less than 6 months  " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "    and which may extends to seven y" & _
            "ears and with fine."
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label73.Location = New System.Drawing.Point(65, 385)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(768, 45)
        Me.Label73.TabIndex = 398
        Me.Label73.Text = resources.GetString("Label73.Text")
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.Location = New System.Drawing.Point(65, 363)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(209, 15)
        Me.Label70.TabIndex = 396
        Me.Label70.Text = "2.  Delete whichever is not applicable"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.Location = New System.Drawing.Point(65, 341)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(263, 15)
        Me.Label69.TabIndex = 395
        Me.Label69.Text = "1.  Declaration should be furnished in duplicate"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68.Location = New System.Drawing.Point(12, 341)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(42, 15)
        Me.Label68.TabIndex = 394
        Me.Label68.Text = "Notes:"
        '
        'txt15hDate2
        '
        Me.txt15hDate2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt15hDate2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt15hDate2.Location = New System.Drawing.Point(398, 303)
        Me.txt15hDate2.Mask = "##/##/####"
        Me.txt15hDate2.Name = "txt15hDate2"
        Me.txt15hDate2.Size = New System.Drawing.Size(90, 21)
        Me.txt15hDate2.TabIndex = 17
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.Location = New System.Drawing.Point(360, 305)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(37, 16)
        Me.Label66.TabIndex = 392
        Me.Label66.Text = "Date"
        '
        'txt15HPlace2
        '
        Me.txt15HPlace2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt15HPlace2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt15HPlace2.Location = New System.Drawing.Point(137, 303)
        Me.txt15HPlace2.Name = "txt15HPlace2"
        Me.txt15HPlace2.Size = New System.Drawing.Size(187, 21)
        Me.txt15HPlace2.TabIndex = 16
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.Location = New System.Drawing.Point(9, 303)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(46, 16)
        Me.Label67.TabIndex = 390
        Me.Label67.Text = "Place:"
        '
        'txt15HCommissioner
        '
        Me.txt15HCommissioner.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt15HCommissioner.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt15HCommissioner.Location = New System.Drawing.Point(705, 263)
        Me.txt15HCommissioner.Name = "txt15HCommissioner"
        Me.txt15HCommissioner.Size = New System.Drawing.Size(262, 21)
        Me.txt15HCommissioner.TabIndex = 15
        '
        'txt15HAccountNo2
        '
        Me.txt15HAccountNo2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt15HAccountNo2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt15HAccountNo2.Location = New System.Drawing.Point(705, 236)
        Me.txt15HAccountNo2.Name = "txt15HAccountNo2"
        Me.txt15HAccountNo2.Size = New System.Drawing.Size(262, 21)
        Me.txt15HAccountNo2.TabIndex = 14
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.Location = New System.Drawing.Point(9, 265)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(391, 16)
        Me.Label65.TabIndex = 385
        Me.Label65.Text = "Forwaded to Cheif Commissioner or Commissioner of Income-tax"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.Location = New System.Drawing.Point(9, 238)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(499, 16)
        Me.Label64.TabIndex = 384
        Me.Label64.Text = "Account number of National Saving Scheme  from which withdrawal has been made"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.Location = New System.Drawing.Point(9, 211)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(691, 16)
        Me.Label63.TabIndex = 383
        Me.Label63.Text = "Date of Declaration,distribution or payement of divident withdrawal  under the Na" & _
            "tional Saving Scheme(dd/mm/yyyy)"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.Location = New System.Drawing.Point(9, 184)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(315, 16)
        Me.Label62.TabIndex = 382
        Me.Label62.Text = "Date on which the Income has been credited or paid"
        '
        'txtPeriod2
        '
        Me.txtPeriod2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPeriod2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPeriod2.Location = New System.Drawing.Point(704, 155)
        Me.txtPeriod2.Name = "txtPeriod2"
        Me.txtPeriod2.Size = New System.Drawing.Size(263, 21)
        Me.txtPeriod2.TabIndex = 11
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.Location = New System.Drawing.Point(9, 157)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(549, 16)
        Me.Label61.TabIndex = 380
        Me.Label61.Text = "Period in respect of which divident has been declared or the Income has been paid" & _
            " credited"
        '
        'txtDateOfDeclaration2
        '
        Me.txtDateOfDeclaration2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDateOfDeclaration2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDateOfDeclaration2.Location = New System.Drawing.Point(140, 128)
        Me.txtDateOfDeclaration2.Mask = "##/##/####"
        Me.txtDateOfDeclaration2.Name = "txtDateOfDeclaration2"
        Me.txtDateOfDeclaration2.Size = New System.Drawing.Size(348, 21)
        Me.txtDateOfDeclaration2.TabIndex = 9
        '
        'txt15HMobile2
        '
        Me.txt15HMobile2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt15HMobile2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt15HMobile2.Location = New System.Drawing.Point(704, 72)
        Me.txt15HMobile2.Name = "txt15HMobile2"
        Me.txt15HMobile2.Size = New System.Drawing.Size(263, 21)
        Me.txt15HMobile2.TabIndex = 5
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.Location = New System.Drawing.Point(507, 74)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(73, 16)
        Me.Label60.TabIndex = 83
        Me.Label60.Text = "Mobile No."
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.Location = New System.Drawing.Point(9, 130)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(123, 16)
        Me.Label59.TabIndex = 82
        Me.Label59.Text = "Date of Declaration"
        '
        'txt15HSTD2
        '
        Me.txt15HSTD2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt15HSTD2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt15HSTD2.Location = New System.Drawing.Point(140, 101)
        Me.txt15HSTD2.Name = "txt15HSTD2"
        Me.txt15HSTD2.Size = New System.Drawing.Size(78, 21)
        Me.txt15HSTD2.TabIndex = 6
        '
        'txt15HTelephone2
        '
        Me.txt15HTelephone2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt15HTelephone2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt15HTelephone2.Location = New System.Drawing.Point(223, 101)
        Me.txt15HTelephone2.Name = "txt15HTelephone2"
        Me.txt15HTelephone2.Size = New System.Drawing.Size(265, 21)
        Me.txt15HTelephone2.TabIndex = 7
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.Location = New System.Drawing.Point(9, 103)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(95, 16)
        Me.Label58.TabIndex = 79
        Me.Label58.Text = "Telephone No"
        '
        'txt15hTAN
        '
        Me.txt15hTAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt15hTAN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt15hTAN.Location = New System.Drawing.Point(704, 45)
        Me.txt15hTAN.Name = "txt15hTAN"
        Me.txt15hTAN.Size = New System.Drawing.Size(263, 21)
        Me.txt15hTAN.TabIndex = 3
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.Location = New System.Drawing.Point(507, 47)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(98, 16)
        Me.Label57.TabIndex = 77
        Me.Label57.Text = "TAN Of Person"
        '
        'txt15HPANOfPerson
        '
        Me.txt15HPANOfPerson.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt15HPANOfPerson.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt15HPANOfPerson.Location = New System.Drawing.Point(704, 18)
        Me.txt15HPANOfPerson.Name = "txt15HPANOfPerson"
        Me.txt15HPANOfPerson.Size = New System.Drawing.Size(263, 21)
        Me.txt15HPANOfPerson.TabIndex = 1
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.Location = New System.Drawing.Point(507, 20)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(99, 16)
        Me.Label56.TabIndex = 75
        Me.Label56.Text = "PAN of  Person"
        '
        'txtAmountOfIncome2
        '
        Me.txtAmountOfIncome2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAmountOfIncome2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAmountOfIncome2.Location = New System.Drawing.Point(704, 128)
        Me.txtAmountOfIncome2.Name = "txtAmountOfIncome2"
        Me.txtAmountOfIncome2.Size = New System.Drawing.Size(263, 21)
        Me.txtAmountOfIncome2.TabIndex = 10
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.Location = New System.Drawing.Point(507, 130)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(144, 16)
        Me.Label55.TabIndex = 73
        Me.Label55.Text = "Amount of Income paid"
        '
        'cmb15HStatus2
        '
        Me.cmb15HStatus2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb15HStatus2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb15HStatus2.FormattingEnabled = True
        Me.cmb15HStatus2.Items.AddRange(New Object() {"Firm", "Professional Firm", "Unregistered Firm", "AOP", "AOP (Trusts)", "BOI", "Artificial Juridical Person", "Co-operative Society", "Public Company", "Private Company", "Local Authority", "Limited Liability Firm"})
        Me.cmb15HStatus2.Location = New System.Drawing.Point(704, 99)
        Me.cmb15HStatus2.Name = "cmb15HStatus2"
        Me.cmb15HStatus2.Size = New System.Drawing.Size(263, 23)
        Me.cmb15HStatus2.TabIndex = 8
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.Location = New System.Drawing.Point(507, 102)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(45, 16)
        Me.Label54.TabIndex = 72
        Me.Label54.Text = "Status"
        '
        'txt15HEmail2
        '
        Me.txt15HEmail2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt15HEmail2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt15HEmail2.Location = New System.Drawing.Point(140, 75)
        Me.txt15HEmail2.Name = "txt15HEmail2"
        Me.txt15HEmail2.Size = New System.Drawing.Size(348, 21)
        Me.txt15HEmail2.TabIndex = 4
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.Location = New System.Drawing.Point(9, 77)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(42, 16)
        Me.Label53.TabIndex = 70
        Me.Label53.Text = "Email"
        '
        'txt15HAddress
        '
        Me.txt15HAddress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt15HAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt15HAddress.Location = New System.Drawing.Point(140, 45)
        Me.txt15HAddress.Multiline = True
        Me.txt15HAddress.Name = "txt15HAddress"
        Me.txt15HAddress.Size = New System.Drawing.Size(348, 24)
        Me.txt15HAddress.TabIndex = 2
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.Location = New System.Drawing.Point(9, 49)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(59, 16)
        Me.Label52.TabIndex = 68
        Me.Label52.Text = "Address"
        '
        'txt15HNameOfPerson
        '
        Me.txt15HNameOfPerson.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt15HNameOfPerson.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt15HNameOfPerson.Location = New System.Drawing.Point(140, 18)
        Me.txt15HNameOfPerson.Name = "txt15HNameOfPerson"
        Me.txt15HNameOfPerson.Size = New System.Drawing.Size(348, 21)
        Me.txt15HNameOfPerson.TabIndex = 0
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.Location = New System.Drawing.Point(9, 20)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(108, 16)
        Me.Label51.TabIndex = 66
        Me.Label51.Text = "Name of  Person"
        '
        'lblID
        '
        Me.lblID.AutoSize = True
        Me.lblID.Location = New System.Drawing.Point(229, 5)
        Me.lblID.Name = "lblID"
        Me.lblID.Size = New System.Drawing.Size(18, 13)
        Me.lblID.TabIndex = 88
        Me.lblID.Text = "ID"
        Me.lblID.Visible = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Controls.Add(Me.btnDeleteForm)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.btnPrint)
        Me.Panel1.Controls.Add(Me.btnPreview)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Controls.Add(Me.btnNew)
        Me.Panel1.Controls.Add(Me.chkCorporate)
        Me.Panel1.Controls.Add(Me.Label32)
        Me.Panel1.Controls.Add(Me.chkPrintSchedule)
        Me.Panel1.Controls.Add(Me.lblID)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.lblAY)
        Me.Panel1.Controls.Add(Me.Label33)
        Me.Panel1.Controls.Add(Me.lblFY)
        Me.Panel1.Controls.Add(Me.lblAssesseeNo)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.cbo15HSaved)
        Me.Panel1.Controls.Add(Me.optAssessee)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.optDeductee)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(992, 121)
        Me.Panel1.TabIndex = 377
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Image = CType(resources.GetObject("btnClose.Image"), System.Drawing.Image)
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClose.Location = New System.Drawing.Point(394, 88)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(64, 25)
        Me.btnClose.TabIndex = 132
        Me.btnClose.Text = "&Close"
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'btnDeleteForm
        '
        Me.btnDeleteForm.BackColor = System.Drawing.Color.Transparent
        Me.btnDeleteForm.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDeleteForm.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDeleteForm.Image = CType(resources.GetObject("btnDeleteForm.Image"), System.Drawing.Image)
        Me.btnDeleteForm.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDeleteForm.Location = New System.Drawing.Point(294, 88)
        Me.btnDeleteForm.Name = "btnDeleteForm"
        Me.btnDeleteForm.Size = New System.Drawing.Size(95, 25)
        Me.btnDeleteForm.TabIndex = 131
        Me.btnDeleteForm.Text = "&Delete Form"
        Me.btnDeleteForm.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDeleteForm.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.txtTop)
        Me.GroupBox1.Controls.Add(Me.txtLeft)
        Me.GroupBox1.Controls.Add(Me.Label81)
        Me.GroupBox1.Controls.Add(Me.Label88)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(561, 41)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(172, 49)
        Me.GroupBox1.TabIndex = 130
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Margin"
        '
        'txtTop
        '
        Me.txtTop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTop.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTop.Location = New System.Drawing.Point(118, 17)
        Me.txtTop.Name = "txtTop"
        Me.txtTop.Size = New System.Drawing.Size(39, 21)
        Me.txtTop.TabIndex = 1
        '
        'txtLeft
        '
        Me.txtLeft.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLeft.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLeft.Location = New System.Drawing.Point(40, 17)
        Me.txtLeft.Name = "txtLeft"
        Me.txtLeft.Size = New System.Drawing.Size(38, 21)
        Me.txtLeft.TabIndex = 0
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Location = New System.Drawing.Point(84, 19)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(28, 15)
        Me.Label81.TabIndex = 2
        Me.Label81.Text = "Top"
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Location = New System.Drawing.Point(7, 19)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(27, 15)
        Me.Label88.TabIndex = 0
        Me.Label88.Text = "Left"
        '
        'btnPrint
        '
        Me.btnPrint.BackColor = System.Drawing.Color.Transparent
        Me.btnPrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrint.Image = CType(resources.GetObject("btnPrint.Image"), System.Drawing.Image)
        Me.btnPrint.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPrint.Location = New System.Drawing.Point(220, 88)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(69, 25)
        Me.btnPrint.TabIndex = 129
        Me.btnPrint.Text = "&Print    "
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
        Me.btnPreview.Location = New System.Drawing.Point(144, 88)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(71, 25)
        Me.btnPreview.TabIndex = 128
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
        Me.btnSave.Location = New System.Drawing.Point(76, 88)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(63, 25)
        Me.btnSave.TabIndex = 127
        Me.btnSave.Text = "&Save "
        Me.btnSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'btnNew
        '
        Me.btnNew.BackColor = System.Drawing.Color.Transparent
        Me.btnNew.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnNew.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNew.Image = CType(resources.GetObject("btnNew.Image"), System.Drawing.Image)
        Me.btnNew.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnNew.Location = New System.Drawing.Point(8, 88)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(63, 25)
        Me.btnNew.TabIndex = 126
        Me.btnNew.Text = "&New "
        Me.btnNew.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnNew.UseVisualStyleBackColor = False
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(6, 67)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(238, 16)
        Me.Label32.TabIndex = 125
        Me.Label32.Text = "Get Deductee PAN / Name List from >>"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 2)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(94, 16)
        Me.Label2.TabIndex = 120
        Me.Label2.Text = "Financial Year"
        '
        'lblAY
        '
        Me.lblAY.AutoSize = True
        Me.lblAY.BackColor = System.Drawing.Color.Transparent
        Me.lblAY.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAY.Location = New System.Drawing.Point(121, 22)
        Me.lblAY.Name = "lblAY"
        Me.lblAY.Size = New System.Drawing.Size(77, 16)
        Me.lblAY.TabIndex = 124
        Me.lblAY.Text = "2014-2015"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(5, 22)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(114, 16)
        Me.Label33.TabIndex = 123
        Me.Label33.Text = "Assessment Year"
        '
        'lblFY
        '
        Me.lblFY.AutoSize = True
        Me.lblFY.BackColor = System.Drawing.Color.Transparent
        Me.lblFY.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFY.Location = New System.Drawing.Point(121, 2)
        Me.lblFY.Name = "lblFY"
        Me.lblFY.Size = New System.Drawing.Size(77, 16)
        Me.lblFY.TabIndex = 122
        Me.lblFY.Text = "2014-2015"
        '
        'lblAssesseeNo
        '
        Me.lblAssesseeNo.AutoSize = True
        Me.lblAssesseeNo.Location = New System.Drawing.Point(229, 25)
        Me.lblAssesseeNo.Name = "lblAssesseeNo"
        Me.lblAssesseeNo.Size = New System.Drawing.Size(28, 13)
        Me.lblAssesseeNo.TabIndex = 121
        Me.lblAssesseeNo.Text = "ANo"
        Me.lblAssesseeNo.Visible = False
        '
        'frmForm15HOld
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(992, 741)
        Me.Controls.Add(Me.tab15H)
        Me.Controls.Add(Me.Label106)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmForm15HOld"
        Me.Text = "Form No.15H"
        Me.tab15H.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.frScheduleIII.ResumeLayout(False)
        Me.frScheduleIII.PerformLayout()
        CType(Me.spr15HSums, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spr15HSums_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frScheduleII.ResumeLayout(False)
        Me.frScheduleII.PerformLayout()
        CType(Me.spr15HSecurities, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spr15HSecurities_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frScheduleI.ResumeLayout(False)
        Me.frScheduleI.PerformLayout()
        CType(Me.spr15HShares, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spr15HShares_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frScheduleIV.ResumeLayout(False)
        Me.frScheduleIV.PerformLayout()
        CType(Me.spr15HUnits, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spr15HUnits_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.frScheduleV.ResumeLayout(False)
        Me.frScheduleV.PerformLayout()
        CType(Me.spr15HAccount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spr15HAccount_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
