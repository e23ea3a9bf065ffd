Partial Class frmForm15H
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmForm15H))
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
        Me.sprIncome = New FarPoint.Win.Spread.FpSpread()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.PrintPreviewSheetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.sprIncome_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtAgrAmtOfIncome15H = New System.Windows.Forms.TextBox()
        Me.txtTotalNoOf15H = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtEstimatedTotalPIIncome = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtLatestAYAssessed = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.cboAssessedTax = New System.Windows.Forms.ComboBox()
        Me.txt15HMobile = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtPY = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtNameOfAssessee = New System.Windows.Forms.TextBox()
        Me.txt15HDOB = New System.Windows.Forms.MaskedTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtEstimatedDeclarationIncome = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.cmb15HState = New System.Windows.Forms.ComboBox()
        Me.txt15HSTD = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txt15HTown = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txt15HTelephone = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtNameOfPremises = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txt15HRoad = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txt15HEmail = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txt15HPIN = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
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
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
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
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.txtUIN = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtDateOfIncomecredited = New System.Windows.Forms.MaskedTextBox()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.txt15hDate2 = New System.Windows.Forms.MaskedTextBox()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.txt15HPlace2 = New System.Windows.Forms.TextBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.txtDateOfDeclarationReceived = New System.Windows.Forms.MaskedTextBox()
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
        Me.txtAmountOfIncomePaid = New System.Windows.Forms.TextBox()
        Me.Label55 = New System.Windows.Forms.Label()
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
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.tab15H.SuspendLayout
        Me.TabPage1.SuspendLayout
        CType(Me.sprIncome,System.ComponentModel.ISupportInitialize).BeginInit
        Me.ContextMenuStrip1.SuspendLayout
        CType(Me.sprIncome_Sheet1,System.ComponentModel.ISupportInitialize).BeginInit
        Me.TabPage2.SuspendLayout
        Me.GroupBox2.SuspendLayout
        Me.TabPage3.SuspendLayout
        Me.Panel1.SuspendLayout
        Me.GroupBox1.SuspendLayout
        Me.SuspendLayout
        '
        'optAssessee
        '
        Me.optAssessee.AutoSize = true
        Me.optAssessee.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.optAssessee.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.optAssessee.Location = New System.Drawing.Point(383, 67)
        Me.optAssessee.Name = "optAssessee"
        Me.optAssessee.Size = New System.Drawing.Size(124, 20)
        Me.optAssessee.TabIndex = 10
        Me.optAssessee.TabStop = true
        Me.optAssessee.Text = " Assessee Index"
        Me.optAssessee.UseVisualStyleBackColor = true
        '
        'optDeductee
        '
        Me.optDeductee.AutoSize = true
        Me.optDeductee.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.optDeductee.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.optDeductee.Location = New System.Drawing.Point(250, 67)
        Me.optDeductee.Name = "optDeductee"
        Me.optDeductee.Size = New System.Drawing.Size(129, 20)
        Me.optDeductee.TabIndex = 9
        Me.optDeductee.TabStop = true
        Me.optDeductee.Text = "Deductee Details"
        Me.optDeductee.UseVisualStyleBackColor = true
        '
        'cbo15HSaved
        '
        Me.cbo15HSaved.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cbo15HSaved.FormattingEnabled = true
        Me.cbo15HSaved.Location = New System.Drawing.Point(124, 41)
        Me.cbo15HSaved.Name = "cbo15HSaved"
        Me.cbo15HSaved.Size = New System.Drawing.Size(317, 23)
        Me.cbo15HSaved.TabIndex = 8
        '
        'Label4
        '
        Me.Label4.AutoSize = true
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label4.Location = New System.Drawing.Point(5, 42)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(105, 16)
        Me.Label4.TabIndex = 78
        Me.Label4.Text = "Saved Form List"
        '
        'chkCorporate
        '
        Me.chkCorporate.AutoSize = true
        Me.chkCorporate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkCorporate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.chkCorporate.ForeColor = System.Drawing.Color.Black
        Me.chkCorporate.Location = New System.Drawing.Point(561, 22)
        Me.chkCorporate.Name = "chkCorporate"
        Me.chkCorporate.Size = New System.Drawing.Size(344, 19)
        Me.chkCorporate.TabIndex = 77
        Me.chkCorporate.Text = "Use Selected Assessee in Main Index as Deductor"
        Me.chkCorporate.UseVisualStyleBackColor = true
        '
        'chkPrintSchedule
        '
        Me.chkPrintSchedule.AutoSize = true
        Me.chkPrintSchedule.Checked = true
        Me.chkPrintSchedule.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPrintSchedule.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkPrintSchedule.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.chkPrintSchedule.Location = New System.Drawing.Point(561, 2)
        Me.chkPrintSchedule.Name = "chkPrintSchedule"
        Me.chkPrintSchedule.Size = New System.Drawing.Size(349, 19)
        Me.chkPrintSchedule.TabIndex = 7
        Me.chkPrintSchedule.Text = "Print only Those Schedule in which Data is Present"
        Me.chkPrintSchedule.UseVisualStyleBackColor = true
        '
        'Label3
        '
        Me.Label3.AutoSize = true
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label3.Location = New System.Drawing.Point(326, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(204, 15)
        Me.Label3.TabIndex = 71
        Me.Label3.Text = "[See section 197A(1C) and rule 29C]"
        '
        'Label106
        '
        Me.Label106.AutoSize = true
        Me.Label106.BackColor = System.Drawing.Color.Transparent
        Me.Label106.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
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
        Me.tab15H.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.tab15H.Location = New System.Drawing.Point(0, 121)
        Me.tab15H.Name = "tab15H"
        Me.tab15H.SelectedIndex = 0
        Me.tab15H.Size = New System.Drawing.Size(992, 612)
        Me.tab15H.TabIndex = 87
        '
        'TabPage1
        '
        Me.TabPage1.AllowDrop = true
        Me.TabPage1.AutoScroll = true
        Me.TabPage1.BackColor = System.Drawing.Color.Transparent
        Me.TabPage1.Controls.Add(Me.sprIncome)
        Me.TabPage1.Controls.Add(Me.Label26)
        Me.TabPage1.Controls.Add(Me.txtAgrAmtOfIncome15H)
        Me.TabPage1.Controls.Add(Me.txtTotalNoOf15H)
        Me.TabPage1.Controls.Add(Me.Label14)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.txtEstimatedTotalPIIncome)
        Me.TabPage1.Controls.Add(Me.Label15)
        Me.TabPage1.Controls.Add(Me.Label18)
        Me.TabPage1.Controls.Add(Me.txtLatestAYAssessed)
        Me.TabPage1.Controls.Add(Me.Label25)
        Me.TabPage1.Controls.Add(Me.cboAssessedTax)
        Me.TabPage1.Controls.Add(Me.txt15HMobile)
        Me.TabPage1.Controls.Add(Me.Label24)
        Me.TabPage1.Controls.Add(Me.txtPY)
        Me.TabPage1.Controls.Add(Me.Label23)
        Me.TabPage1.Controls.Add(Me.Label34)
        Me.TabPage1.Controls.Add(Me.txtNameOfAssessee)
        Me.TabPage1.Controls.Add(Me.txt15HDOB)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.txtEstimatedDeclarationIncome)
        Me.TabPage1.Controls.Add(Me.Label30)
        Me.TabPage1.Controls.Add(Me.cmb15HState)
        Me.TabPage1.Controls.Add(Me.txt15HSTD)
        Me.TabPage1.Controls.Add(Me.Label17)
        Me.TabPage1.Controls.Add(Me.txt15HTown)
        Me.TabPage1.Controls.Add(Me.Label19)
        Me.TabPage1.Controls.Add(Me.txt15HTelephone)
        Me.TabPage1.Controls.Add(Me.Label20)
        Me.TabPage1.Controls.Add(Me.txtNameOfPremises)
        Me.TabPage1.Controls.Add(Me.Label21)
        Me.TabPage1.Controls.Add(Me.txt15HRoad)
        Me.TabPage1.Controls.Add(Me.Label22)
        Me.TabPage1.Controls.Add(Me.txt15HEmail)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.txt15HPIN)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.txt15Hflat)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.txt15HArea)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.txt15HPAN)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.cbo15HNameOfAssessee)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.TabPage1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(984, 583)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Part-I (Deductee Details)"
        '
        'sprIncome
        '
        Me.sprIncome.About = "3.0.2004.2005"
        Me.sprIncome.AccessibleDescription = "sprIncome, Sheet1, Row 0, Column 0, "
        Me.sprIncome.BackColor = System.Drawing.Color.Transparent
        Me.sprIncome.ContextMenuStrip = Me.ContextMenuStrip1
        Me.sprIncome.Location = New System.Drawing.Point(17, 336)
        Me.sprIncome.Name = "sprIncome"
        Me.sprIncome.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprIncome.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprIncome_Sheet1})
        Me.sprIncome.Size = New System.Drawing.Size(774, 179)
        Me.sprIncome.TabIndex = 22
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprIncome.TextTipAppearance = TipAppearance1
        Me.sprIncome.VisualStyles = FarPoint.Win.VisualStyles.Off
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PrintPreviewSheetToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(184, 26)
        '
        'PrintPreviewSheetToolStripMenuItem
        '
        Me.PrintPreviewSheetToolStripMenuItem.Name = "PrintPreviewSheetToolStripMenuItem"
        Me.PrintPreviewSheetToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.PrintPreviewSheetToolStripMenuItem.Text = "Print / Preview Sheet"
        '
        'sprIncome_Sheet1
        '
        Me.sprIncome_Sheet1.Reset
        Me.sprIncome_Sheet1.SheetName = "Sheet1"
        '''Formulas and custom names must be loaded with R1C1 reference style
        Me.sprIncome_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprIncome_Sheet1.ColumnCount = 5
        Me.sprIncome_Sheet1.RowCount = 8
        Me.sprIncome_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "ID"
        Me.sprIncome_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Identification number of relevant investment /account, etc. (refer note7)"
        Me.sprIncome_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Nature of income"
        Me.sprIncome_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Section under which tax is deductible"
        Me.sprIncome_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Amount of income"
        Me.sprIncome_Sheet1.ColumnHeader.Rows.Get(0).Height = 52!
        Me.sprIncome_Sheet1.Columns.Get(0).Label = "ID"
        Me.sprIncome_Sheet1.Columns.Get(0).Visible = false
        Me.sprIncome_Sheet1.Columns.Get(1).CellType = TextCellType1
        Me.sprIncome_Sheet1.Columns.Get(1).Label = "Identification number of relevant investment /account, etc. (refer note7)"
        Me.sprIncome_Sheet1.Columns.Get(1).Width = 154!
        TextCellType2.MaxLength = 0
        Me.sprIncome_Sheet1.Columns.Get(2).CellType = TextCellType2
        Me.sprIncome_Sheet1.Columns.Get(2).Label = "Nature of income"
        Me.sprIncome_Sheet1.Columns.Get(2).Width = 305!
        Me.sprIncome_Sheet1.Columns.Get(3).CellType = TextCellType3
        Me.sprIncome_Sheet1.Columns.Get(3).Label = "Section under which tax is deductible"
        Me.sprIncome_Sheet1.Columns.Get(3).Width = 148!
        Me.sprIncome_Sheet1.Columns.Get(4).Label = "Amount of income"
        Me.sprIncome_Sheet1.Columns.Get(4).Width = 104!
        Me.sprIncome_Sheet1.RowHeader.Columns.Default.Resizable = true
        Me.sprIncome_Sheet1.Rows.Default.Height = 22!
        Me.sprIncome_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Label26
        '
        Me.Label26.AutoSize = true
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label26.Location = New System.Drawing.Point(14, 317)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(317, 16)
        Me.Label26.TabIndex = 396
        Me.Label26.Text = "18. Details of income for which the declaration is filed"
        '
        'txtAgrAmtOfIncome15H
        '
        Me.txtAgrAmtOfIncome15H.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAgrAmtOfIncome15H.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtAgrAmtOfIncome15H.Location = New System.Drawing.Point(832, 291)
        Me.txtAgrAmtOfIncome15H.Name = "txtAgrAmtOfIncome15H"
        Me.txtAgrAmtOfIncome15H.Size = New System.Drawing.Size(103, 21)
        Me.txtAgrAmtOfIncome15H.TabIndex = 21
        Me.txtAgrAmtOfIncome15H.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotalNoOf15H
        '
        Me.txtTotalNoOf15H.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalNoOf15H.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtTotalNoOf15H.Location = New System.Drawing.Point(364, 293)
        Me.txtTotalNoOf15H.Name = "txtTotalNoOf15H"
        Me.txtTotalNoOf15H.Size = New System.Drawing.Size(103, 21)
        Me.txtTotalNoOf15H.TabIndex = 20
        Me.txtTotalNoOf15H.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.AutoSize = true
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label14.Location = New System.Drawing.Point(482, 293)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(344, 16)
        Me.Label14.TabIndex = 393
        Me.Label14.Text = "Aggregate amount of income for which Form No.15H filed"
        '
        'Label11
        '
        Me.Label11.AutoSize = true
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label11.Location = New System.Drawing.Point(14, 270)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(548, 16)
        Me.Label11.TabIndex = 392
        Me.Label11.Text = "17. Details of Form No.15H other than this form filed for the previous year, if a"& _ 
    "ny (refer Note 6)"
        '
        'txtEstimatedTotalPIIncome
        '
        Me.txtEstimatedTotalPIIncome.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEstimatedTotalPIIncome.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtEstimatedTotalPIIncome.Location = New System.Drawing.Point(834, 231)
        Me.txtEstimatedTotalPIIncome.Name = "txtEstimatedTotalPIIncome"
        Me.txtEstimatedTotalPIIncome.Size = New System.Drawing.Size(103, 21)
        Me.txtEstimatedTotalPIIncome.TabIndex = 19
        Me.txtEstimatedTotalPIIncome.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtEstimatedTotalPIIncome, "Please mention the amount of estimated total income of the previous year for whic"& _ 
        "h the declaration is filed"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"including the amount of income for which this declar"& _ 
        "ation is made.")
        '
        'Label15
        '
        Me.Label15.AutoSize = true
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label15.Location = New System.Drawing.Point(479, 231)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(324, 32)
        Me.Label15.TabIndex = 390
        Me.Label15.Text = "16. Estimated total income of the P.Y. in which income "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"mentioned in column 15 to be includ"& _ 
        "ed"
        '
        'Label18
        '
        Me.Label18.AutoSize = true
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label18.Location = New System.Drawing.Point(12, 236)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(333, 16)
        Me.Label18.TabIndex = 389
        Me.Label18.Text = "15. Estimated income for which this declaration is made"
        '
        'txtLatestAYAssessed
        '
        Me.txtLatestAYAssessed.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLatestAYAssessed.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtLatestAYAssessed.Location = New System.Drawing.Point(364, 206)
        Me.txtLatestAYAssessed.MaxLength = 10
        Me.txtLatestAYAssessed.Name = "txtLatestAYAssessed"
        Me.txtLatestAYAssessed.Size = New System.Drawing.Size(103, 21)
        Me.txtLatestAYAssessed.TabIndex = 17
        '
        'Label25
        '
        Me.Label25.AutoSize = true
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label25.Location = New System.Drawing.Point(28, 206)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(319, 16)
        Me.Label25.TabIndex = 387
        Me.Label25.Text = "(b) If yes, latest assessment year for which assessed"
        '
        'cboAssessedTax
        '
        Me.cboAssessedTax.FormattingEnabled = true
        Me.cboAssessedTax.Items.AddRange(New Object() {"Yes", "No"})
        Me.cboAssessedTax.Location = New System.Drawing.Point(364, 180)
        Me.cboAssessedTax.Name = "cboAssessedTax"
        Me.cboAssessedTax.Size = New System.Drawing.Size(103, 23)
        Me.cboAssessedTax.TabIndex = 16
        Me.ToolTip1.SetToolTip(Me.cboAssessedTax, "Please mention ""Yes"" if assessed to tax under the provisions of Income-tax Act, 1"& _ 
        "961 for any of the assessment"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"year out of six assessment years preceding the year in "& _ 
        "which the declaration is filed.")
        '
        'txt15HMobile
        '
        Me.txt15HMobile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt15HMobile.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txt15HMobile.Location = New System.Drawing.Point(852, 159)
        Me.txt15HMobile.Name = "txt15HMobile"
        Me.txt15HMobile.Size = New System.Drawing.Size(85, 21)
        Me.txt15HMobile.TabIndex = 15
        '
        'Label24
        '
        Me.Label24.AutoSize = true
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label24.Location = New System.Drawing.Point(479, 161)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(118, 16)
        Me.Label24.TabIndex = 385
        Me.Label24.Text = "13. Telephone No."
        '
        'txtPY
        '
        Me.txtPY.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPY.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtPY.Location = New System.Drawing.Point(837, 60)
        Me.txtPY.Name = "txtPY"
        Me.txtPY.Size = New System.Drawing.Size(100, 21)
        Me.txtPY.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.txtPY, "The financial year to which the income pertains.")
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label23.Location = New System.Drawing.Point(479, 61)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(365, 19)
        Me.Label23.TabIndex = 383
        Me.Label23.Text = "4. Previous year(P.Y.) (for which declaration is being made)"
        '
        'Label34
        '
        Me.Label34.AutoSize = true
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label34.Location = New System.Drawing.Point(9, 38)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(205, 16)
        Me.Label34.TabIndex = 382
        Me.Label34.Text = "1. Name of Assessee (Declarant)"
        '
        'txtNameOfAssessee
        '
        Me.txtNameOfAssessee.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNameOfAssessee.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtNameOfAssessee.Location = New System.Drawing.Point(216, 36)
        Me.txtNameOfAssessee.Name = "txtNameOfAssessee"
        Me.txtNameOfAssessee.Size = New System.Drawing.Size(251, 21)
        Me.txtNameOfAssessee.TabIndex = 1
        '
        'txt15HDOB
        '
        Me.txt15HDOB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt15HDOB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txt15HDOB.Location = New System.Drawing.Point(837, 36)
        Me.txt15HDOB.Mask = "##/##/####"
        Me.txt15HDOB.Name = "txt15HDOB"
        Me.txt15HDOB.Size = New System.Drawing.Size(100, 21)
        Me.txt15HDOB.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.txt15HDOB, "Declaration can be furnished by a resident individual who is of the age of 60 yea"& _ 
        "rs or more at any time during the"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"previous year.")
        '
        'Label1
        '
        Me.Label1.AutoSize = true
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label1.Location = New System.Drawing.Point(479, 38)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(93, 16)
        Me.Label1.TabIndex = 128
        Me.Label1.Text = "3. Date of Birth"
        '
        'txtEstimatedDeclarationIncome
        '
        Me.txtEstimatedDeclarationIncome.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEstimatedDeclarationIncome.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtEstimatedDeclarationIncome.Location = New System.Drawing.Point(364, 231)
        Me.txtEstimatedDeclarationIncome.Name = "txtEstimatedDeclarationIncome"
        Me.txtEstimatedDeclarationIncome.Size = New System.Drawing.Size(103, 21)
        Me.txtEstimatedDeclarationIncome.TabIndex = 18
        Me.txtEstimatedDeclarationIncome.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label30
        '
        Me.Label30.AutoSize = true
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label30.Location = New System.Drawing.Point(111, 293)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(187, 16)
        Me.Label30.TabIndex = 114
        Me.Label30.Text = "Total No. of Form No.15H filed"
        '
        'cmb15HState
        '
        Me.cmb15HState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb15HState.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmb15HState.FormattingEnabled = true
        Me.cmb15HState.Items.AddRange(New Object() {"ANDAMAN AND NICOBAR ISLANDS", "ANDHRA PRADESH", "ARUNACHAL PRADESH", "ASSAM", "BIHAR", "CHANDIGARH", "DADRA AND NAGAR HAVELI", "DAMAN AND DIU", "DELHI", "GOA", "GUJARAT", "HARYANA", "HIMACHAL PRADESH", "JAMMU AND KASHMIR", "KARNATAKA", "KERALA", "LADAKH", "LAKHSWADEEP", "MADHYA PRADESH", "MAHARASHTRA", "MANIPUR", "MEGHALAYA", "MIZORAM", "NAGALAND", "ORISSA", "PONDICHERRY", "PUNJAB", "RAJASTHAN", "SIKKIM", "TAMILNADU", "TELANGANA", "TRIPURA", "UTTAR PRADESH", "WEST BENGAL", "CHHATISHGARH", "UTTARAKHAND", "JHARKHAND", "ODISHA"})
        Me.cmb15HState.Location = New System.Drawing.Point(646, 132)
        Me.cmb15HState.Name = "cmb15HState"
        Me.cmb15HState.Size = New System.Drawing.Size(128, 23)
        Me.cmb15HState.TabIndex = 10
        '
        'txt15HSTD
        '
        Me.txt15HSTD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt15HSTD.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txt15HSTD.Location = New System.Drawing.Point(646, 159)
        Me.txt15HSTD.Name = "txt15HSTD"
        Me.txt15HSTD.Size = New System.Drawing.Size(42, 21)
        Me.txt15HSTD.TabIndex = 13
        '
        'Label17
        '
        Me.Label17.AutoSize = true
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label17.Location = New System.Drawing.Point(780, 161)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(73, 16)
        Me.Label17.TabIndex = 91
        Me.Label17.Text = "Mobile No."
        '
        'txt15HTown
        '
        Me.txt15HTown.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt15HTown.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txt15HTown.Location = New System.Drawing.Point(154, 132)
        Me.txt15HTown.Name = "txt15HTown"
        Me.txt15HTown.Size = New System.Drawing.Size(313, 21)
        Me.txt15HTown.TabIndex = 9
        '
        'Label19
        '
        Me.Label19.AutoSize = true
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label19.Location = New System.Drawing.Point(11, 134)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(124, 16)
        Me.Label19.TabIndex = 87
        Me.Label19.Text = "9. Town/City/District"
        '
        'txt15HTelephone
        '
        Me.txt15HTelephone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt15HTelephone.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txt15HTelephone.Location = New System.Drawing.Point(694, 159)
        Me.txt15HTelephone.Name = "txt15HTelephone"
        Me.txt15HTelephone.Size = New System.Drawing.Size(80, 21)
        Me.txt15HTelephone.TabIndex = 14
        '
        'Label20
        '
        Me.Label20.AutoSize = true
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label20.Location = New System.Drawing.Point(479, 137)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(59, 16)
        Me.Label20.TabIndex = 85
        Me.Label20.Text = "10. State"
        '
        'txtNameOfPremises
        '
        Me.txtNameOfPremises.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNameOfPremises.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtNameOfPremises.Location = New System.Drawing.Point(646, 84)
        Me.txtNameOfPremises.Name = "txtNameOfPremises"
        Me.txtNameOfPremises.Size = New System.Drawing.Size(291, 21)
        Me.txtNameOfPremises.TabIndex = 6
        '
        'Label21
        '
        Me.Label21.AutoSize = true
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label21.Location = New System.Drawing.Point(8, 110)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(128, 16)
        Me.Label21.TabIndex = 83
        Me.Label21.Text = "7. Road/Street/Lane"
        '
        'txt15HRoad
        '
        Me.txt15HRoad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt15HRoad.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txt15HRoad.Location = New System.Drawing.Point(154, 108)
        Me.txt15HRoad.Name = "txt15HRoad"
        Me.txt15HRoad.Size = New System.Drawing.Size(313, 21)
        Me.txt15HRoad.TabIndex = 7
        '
        'Label22
        '
        Me.Label22.AutoSize = true
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label22.Location = New System.Drawing.Point(479, 86)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(132, 16)
        Me.Label22.TabIndex = 81
        Me.Label22.Text = "6. Name of Premises"
        '
        'txt15HEmail
        '
        Me.txt15HEmail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt15HEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txt15HEmail.Location = New System.Drawing.Point(154, 156)
        Me.txt15HEmail.Name = "txt15HEmail"
        Me.txt15HEmail.Size = New System.Drawing.Size(313, 21)
        Me.txt15HEmail.TabIndex = 12
        '
        'Label13
        '
        Me.Label13.AutoSize = true
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label13.Location = New System.Drawing.Point(11, 180)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(194, 16)
        Me.Label13.TabIndex = 74
        Me.Label13.Text = "14 (a) Whether assessed to tax:"
        '
        'txt15HPIN
        '
        Me.txt15HPIN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt15HPIN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txt15HPIN.Location = New System.Drawing.Point(852, 132)
        Me.txt15HPIN.Name = "txt15HPIN"
        Me.txt15HPIN.Size = New System.Drawing.Size(85, 21)
        Me.txt15HPIN.TabIndex = 11
        '
        'Label10
        '
        Me.Label10.AutoSize = true
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label10.Location = New System.Drawing.Point(780, 134)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(50, 16)
        Me.Label10.TabIndex = 70
        Me.Label10.Text = "11. PIN"
        '
        'Label9
        '
        Me.Label9.AutoSize = true
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label9.Location = New System.Drawing.Point(11, 158)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(62, 16)
        Me.Label9.TabIndex = 68
        Me.Label9.Text = "12. Email"
        '
        'txt15Hflat
        '
        Me.txt15Hflat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt15Hflat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txt15Hflat.Location = New System.Drawing.Point(154, 84)
        Me.txt15Hflat.Name = "txt15Hflat"
        Me.txt15Hflat.Size = New System.Drawing.Size(313, 21)
        Me.txt15Hflat.TabIndex = 5
        '
        'Label8
        '
        Me.Label8.AutoSize = true
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label8.Location = New System.Drawing.Point(479, 110)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(100, 16)
        Me.Label8.TabIndex = 66
        Me.Label8.Text = "8. Area/Locality"
        '
        'txt15HArea
        '
        Me.txt15HArea.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt15HArea.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txt15HArea.Location = New System.Drawing.Point(646, 108)
        Me.txt15HArea.Name = "txt15HArea"
        Me.txt15HArea.Size = New System.Drawing.Size(291, 21)
        Me.txt15HArea.TabIndex = 8
        '
        'Label7
        '
        Me.Label7.AutoSize = true
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label7.Location = New System.Drawing.Point(9, 86)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(139, 16)
        Me.Label7.TabIndex = 64
        Me.Label7.Text = "5. Flat/Door/Block No."
        '
        'txt15HPAN
        '
        Me.txt15HPAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt15HPAN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txt15HPAN.Location = New System.Drawing.Point(216, 60)
        Me.txt15HPAN.Name = "txt15HPAN"
        Me.txt15HPAN.Size = New System.Drawing.Size(251, 21)
        Me.txt15HPAN.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.txt15HPAN, "As per provisions of section 206AA(2), the declaration under section 197A(1C) sh"& _ 
        "all be invalid if the declarant"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"fails to furnish his valid Permanent Account Number ("& _ 
        "PAN).")
        '
        'Label6
        '
        Me.Label6.AutoSize = true
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label6.Location = New System.Drawing.Point(9, 62)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(148, 16)
        Me.Label6.TabIndex = 62
        Me.Label6.Text = "2. PAN of the Assessee"
        '
        'cbo15HNameOfAssessee
        '
        Me.cbo15HNameOfAssessee.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo15HNameOfAssessee.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cbo15HNameOfAssessee.FormattingEnabled = true
        Me.cbo15HNameOfAssessee.Location = New System.Drawing.Point(170, 7)
        Me.cbo15HNameOfAssessee.Name = "cbo15HNameOfAssessee"
        Me.cbo15HNameOfAssessee.Size = New System.Drawing.Size(297, 23)
        Me.cbo15HNameOfAssessee.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.AutoSize = true
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label5.Location = New System.Drawing.Point(9, 10)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(155, 16)
        Me.Label5.TabIndex = 61
        Me.Label5.Text = "Assessee/Deductee List"
        '
        'TabPage2
        '
        Me.TabPage2.AutoScroll = true
        Me.TabPage2.BackColor = System.Drawing.Color.Transparent
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        Me.TabPage2.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.TabPage2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(984, 583)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Declaration / Verification"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label27)
        Me.GroupBox2.Controls.Add(Me.Label16)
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
        Me.GroupBox2.Location = New System.Drawing.Point(13, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(949, 543)
        Me.GroupBox2.TabIndex = 69
        Me.GroupBox2.TabStop = false
        Me.GroupBox2.Text = "Declaration/Verification"
        '
        'Label27
        '
        Me.Label27.AutoSize = true
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label27.Location = New System.Drawing.Point(647, 139)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(61, 15)
        Me.Label27.TabIndex = 379
        Me.Label27.Text = "will be nil."
        '
        'Label16
        '
        Me.Label16.AutoSize = true
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label16.Location = New System.Drawing.Point(30, 137)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(174, 15)
        Me.Label16.TabIndex = 378
        Me.Label16.Text = "for the previous year ending on"
        '
        'txt15HDate11
        '
        Me.txt15HDate11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt15HDate11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txt15HDate11.Location = New System.Drawing.Point(78, 225)
        Me.txt15HDate11.Mask = "##/##/####"
        Me.txt15HDate11.Name = "txt15HDate11"
        Me.txt15HDate11.Size = New System.Drawing.Size(266, 21)
        Me.txt15HDate11.TabIndex = 4
        '
        'Label101
        '
        Me.Label101.AutoSize = true
        Me.Label101.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label101.Location = New System.Drawing.Point(26, 229)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(37, 16)
        Me.Label101.TabIndex = 377
        Me.Label101.Text = "Date"
        '
        'txt15HPlace
        '
        Me.txt15HPlace.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt15HPlace.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txt15HPlace.Location = New System.Drawing.Point(78, 196)
        Me.txt15HPlace.Name = "txt15HPlace"
        Me.txt15HPlace.Size = New System.Drawing.Size(266, 21)
        Me.txt15HPlace.TabIndex = 3
        '
        'Label102
        '
        Me.Label102.AutoSize = true
        Me.Label102.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label102.Location = New System.Drawing.Point(26, 199)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(46, 16)
        Me.Label102.TabIndex = 375
        Me.Label102.Text = "Place:"
        '
        'Label45
        '
        Me.Label45.AutoSize = true
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label45.Location = New System.Drawing.Point(329, 139)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(187, 15)
        Me.Label45.TabIndex = 72
        Me.Label45.Text = "relevant to the Assessement Year"
        '
        'txt15HAssessementYear
        '
        Me.txt15HAssessementYear.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt15HAssessementYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txt15HAssessementYear.Location = New System.Drawing.Point(519, 135)
        Me.txt15HAssessementYear.Name = "txt15HAssessementYear"
        Me.txt15HAssessementYear.Size = New System.Drawing.Size(122, 21)
        Me.txt15HAssessementYear.TabIndex = 2
        '
        'txt15HPreviousYear
        '
        Me.txt15HPreviousYear.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt15HPreviousYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txt15HPreviousYear.Location = New System.Drawing.Point(205, 135)
        Me.txt15HPreviousYear.Name = "txt15HPreviousYear"
        Me.txt15HPreviousYear.Size = New System.Drawing.Size(122, 21)
        Me.txt15HPreviousYear.TabIndex = 1
        '
        'Label44
        '
        Me.Label44.AutoSize = true
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label44.Location = New System.Drawing.Point(30, 95)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(846, 15)
        Me.Label44.TabIndex = 70
        Me.Label44.Text = "any other person under sections 60 to 64 of the Income-tax Act, 1961. I further d"& _ 
    "eclare that the tax on my estimated total income including *income/incomes"
        '
        'Label43
        '
        Me.Label43.AutoSize = true
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label43.Location = New System.Drawing.Point(30, 72)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(832, 15)
        Me.Label43.TabIndex = 69
        Me.Label43.Text = " And belief what is stated above is correct, complete and is truly stated and that "& _ 
    "the incomes referred to in this form are not includible in the total income of"
        '
        'Label42
        '
        Me.Label42.AutoSize = true
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label42.Location = New System.Drawing.Point(30, 117)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(909, 15)
        Me.Label42.TabIndex = 68
        Me.Label42.Text = "referred to in column 15 *and aggregate amount of *income/incomes referred to in "& _ 
    "column 17 computed in accordance with the provisions of the Income-tax Act, 1961,"
        '
        'Label41
        '
        Me.Label41.AutoSize = true
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label41.Location = New System.Drawing.Point(28, 47)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(863, 15)
        Me.Label41.TabIndex = 67
        Me.Label41.Text = "do hereby declare that I am resident in India within the meaning of section 6 of t"& _ 
    "he Income-tax Act, 1961. I also hereby declare that to the best of my knowledge"
        '
        'txt15HName
        '
        Me.txt15HName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt15HName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txt15HName.Location = New System.Drawing.Point(68, 20)
        Me.txt15HName.Name = "txt15HName"
        Me.txt15HName.Size = New System.Drawing.Size(705, 21)
        Me.txt15HName.TabIndex = 0
        '
        'Label40
        '
        Me.Label40.AutoSize = true
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label40.Location = New System.Drawing.Point(22, 22)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(36, 15)
        Me.Label40.TabIndex = 66
        Me.Label40.Text = "*I/We"
        '
        'TabPage3
        '
        Me.TabPage3.AutoScroll = true
        Me.TabPage3.BackColor = System.Drawing.Color.Transparent
        Me.TabPage3.Controls.Add(Me.txtUIN)
        Me.TabPage3.Controls.Add(Me.Label29)
        Me.TabPage3.Controls.Add(Me.Label28)
        Me.TabPage3.Controls.Add(Me.txtDateOfIncomecredited)
        Me.TabPage3.Controls.Add(Me.Label73)
        Me.TabPage3.Controls.Add(Me.Label69)
        Me.TabPage3.Controls.Add(Me.Label68)
        Me.TabPage3.Controls.Add(Me.txt15hDate2)
        Me.TabPage3.Controls.Add(Me.Label66)
        Me.TabPage3.Controls.Add(Me.txt15HPlace2)
        Me.TabPage3.Controls.Add(Me.Label67)
        Me.TabPage3.Controls.Add(Me.Label62)
        Me.TabPage3.Controls.Add(Me.txtDateOfDeclarationReceived)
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
        Me.TabPage3.Controls.Add(Me.txtAmountOfIncomePaid)
        Me.TabPage3.Controls.Add(Me.Label55)
        Me.TabPage3.Controls.Add(Me.txt15HEmail2)
        Me.TabPage3.Controls.Add(Me.Label53)
        Me.TabPage3.Controls.Add(Me.txt15HAddress)
        Me.TabPage3.Controls.Add(Me.Label52)
        Me.TabPage3.Controls.Add(Me.txt15HNameOfPerson)
        Me.TabPage3.Controls.Add(Me.Label51)
        Me.TabPage3.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.TabPage3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TabPage3.Location = New System.Drawing.Point(4, 25)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(984, 583)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Part-II (Deductor)"
        '
        'txtUIN
        '
        Me.txtUIN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtUIN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtUIN.Location = New System.Drawing.Point(743, 20)
        Me.txtUIN.Name = "txtUIN"
        Me.txtUIN.Size = New System.Drawing.Size(224, 21)
        Me.txtUIN.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txtUIN, resources.GetString("txtUIN.ToolTip"))
        '
        'Label29
        '
        Me.Label29.AutoSize = true
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label29.Location = New System.Drawing.Point(572, 22)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(165, 16)
        Me.Label29.TabIndex = 406
        Me.Label29.Text = "2. Unique Identification No."
        '
        'Label28
        '
        Me.Label28.AutoSize = true
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Blue
        Me.Label28.Location = New System.Drawing.Point(196, 1)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(558, 16)
        Me.Label28.TabIndex = 405
        Me.Label28.Text = "[To be filled by the person responsible for paying the income referred to in colu"& _ 
    "mn 15 of Part I]"
        '
        'txtDateOfIncomecredited
        '
        Me.txtDateOfIncomecredited.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDateOfIncomecredited.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtDateOfIncomecredited.Location = New System.Drawing.Point(472, 163)
        Me.txtDateOfIncomecredited.Mask = "##/##/####"
        Me.txtDateOfIncomecredited.Name = "txtDateOfIncomecredited"
        Me.txtDateOfIncomecredited.Size = New System.Drawing.Size(94, 21)
        Me.txtDateOfIncomecredited.TabIndex = 11
        '
        'Label73
        '
        Me.Label73.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label73.Location = New System.Drawing.Point(5, 237)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(957, 384)
        Me.Label73.TabIndex = 398
        Me.Label73.Text = resources.GetString("Label73.Text")
        '
        'Label69
        '
        Me.Label69.AutoSize = true
        Me.Label69.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label69.Location = New System.Drawing.Point(57, 217)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(201, 15)
        Me.Label69.TabIndex = 395
        Me.Label69.Text = "*Delete whichever is not applicable."
        '
        'Label68
        '
        Me.Label68.AutoSize = true
        Me.Label68.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label68.Location = New System.Drawing.Point(9, 217)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(42, 15)
        Me.Label68.TabIndex = 394
        Me.Label68.Text = "Notes:"
        '
        'txt15hDate2
        '
        Me.txt15hDate2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt15hDate2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txt15hDate2.Location = New System.Drawing.Point(472, 188)
        Me.txt15hDate2.Mask = "##/##/####"
        Me.txt15hDate2.Name = "txt15hDate2"
        Me.txt15hDate2.Size = New System.Drawing.Size(94, 21)
        Me.txt15hDate2.TabIndex = 13
        '
        'Label66
        '
        Me.Label66.AutoSize = true
        Me.Label66.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label66.Location = New System.Drawing.Point(417, 190)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(37, 16)
        Me.Label66.TabIndex = 392
        Me.Label66.Text = "Date"
        '
        'txt15HPlace2
        '
        Me.txt15HPlace2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt15HPlace2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txt15HPlace2.Location = New System.Drawing.Point(283, 188)
        Me.txt15HPlace2.Name = "txt15HPlace2"
        Me.txt15HPlace2.Size = New System.Drawing.Size(114, 21)
        Me.txt15HPlace2.TabIndex = 12
        '
        'Label67
        '
        Me.Label67.AutoSize = true
        Me.Label67.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label67.Location = New System.Drawing.Point(231, 190)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(46, 16)
        Me.Label67.TabIndex = 390
        Me.Label67.Text = "Place:"
        '
        'Label62
        '
        Me.Label62.AutoSize = true
        Me.Label62.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label62.Location = New System.Drawing.Point(9, 165)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(321, 16)
        Me.Label62.TabIndex = 382
        Me.Label62.Text = "10. Date on which the income has been paid/credited"
        '
        'txtDateOfDeclarationReceived
        '
        Me.txtDateOfDeclarationReceived.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDateOfDeclarationReceived.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtDateOfDeclarationReceived.Location = New System.Drawing.Point(472, 140)
        Me.txtDateOfDeclarationReceived.Mask = "##/##/####"
        Me.txtDateOfDeclarationReceived.Name = "txtDateOfDeclarationReceived"
        Me.txtDateOfDeclarationReceived.Size = New System.Drawing.Size(94, 21)
        Me.txtDateOfDeclarationReceived.TabIndex = 10
        '
        'txt15HMobile2
        '
        Me.txt15HMobile2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt15HMobile2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txt15HMobile2.Location = New System.Drawing.Point(879, 90)
        Me.txt15HMobile2.Name = "txt15HMobile2"
        Me.txt15HMobile2.Size = New System.Drawing.Size(88, 21)
        Me.txt15HMobile2.TabIndex = 8
        '
        'Label60
        '
        Me.Label60.AutoSize = true
        Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label60.Location = New System.Drawing.Point(811, 91)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(73, 16)
        Me.Label60.TabIndex = 83
        Me.Label60.Text = "Mobile No."
        '
        'Label59
        '
        Me.Label59.AutoSize = true
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label59.Location = New System.Drawing.Point(9, 142)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(245, 16)
        Me.Label59.TabIndex = 82
        Me.Label59.Text = "9. Date on which Declaration is received"
        '
        'txt15HSTD2
        '
        Me.txt15HSTD2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt15HSTD2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txt15HSTD2.Location = New System.Drawing.Point(704, 90)
        Me.txt15HSTD2.Name = "txt15HSTD2"
        Me.txt15HSTD2.Size = New System.Drawing.Size(34, 21)
        Me.txt15HSTD2.TabIndex = 6
        '
        'txt15HTelephone2
        '
        Me.txt15HTelephone2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt15HTelephone2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txt15HTelephone2.Location = New System.Drawing.Point(740, 90)
        Me.txt15HTelephone2.Name = "txt15HTelephone2"
        Me.txt15HTelephone2.Size = New System.Drawing.Size(67, 21)
        Me.txt15HTelephone2.TabIndex = 7
        '
        'Label58
        '
        Me.Label58.AutoSize = true
        Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label58.Location = New System.Drawing.Point(572, 93)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(111, 16)
        Me.Label58.TabIndex = 79
        Me.Label58.Text = "7. Telephone No."
        '
        'txt15hTAN
        '
        Me.txt15hTAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt15hTAN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txt15hTAN.Location = New System.Drawing.Point(283, 69)
        Me.txt15hTAN.Name = "txt15hTAN"
        Me.txt15hTAN.Size = New System.Drawing.Size(283, 21)
        Me.txt15hTAN.TabIndex = 4
        '
        'Label57
        '
        Me.Label57.AutoSize = true
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label57.Location = New System.Drawing.Point(9, 71)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(265, 16)
        Me.Label57.TabIndex = 77
        Me.Label57.Text = "5. TAN of the person responsible for paying"
        '
        'txt15HPANOfPerson
        '
        Me.txt15HPANOfPerson.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt15HPANOfPerson.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txt15HPANOfPerson.Location = New System.Drawing.Point(283, 45)
        Me.txt15HPANOfPerson.Name = "txt15HPANOfPerson"
        Me.txt15HPANOfPerson.Size = New System.Drawing.Size(283, 21)
        Me.txt15HPANOfPerson.TabIndex = 2
        '
        'Label56
        '
        Me.Label56.AutoSize = true
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label56.Location = New System.Drawing.Point(9, 45)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(265, 16)
        Me.Label56.TabIndex = 75
        Me.Label56.Text = "3. PAN of the person responsible for paying"
        '
        'txtAmountOfIncomePaid
        '
        Me.txtAmountOfIncomePaid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAmountOfIncomePaid.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtAmountOfIncomePaid.Location = New System.Drawing.Point(283, 117)
        Me.txtAmountOfIncomePaid.Name = "txtAmountOfIncomePaid"
        Me.txtAmountOfIncomePaid.Size = New System.Drawing.Size(283, 21)
        Me.txtAmountOfIncomePaid.TabIndex = 9
        Me.txtAmountOfIncomePaid.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtAmountOfIncomePaid, resources.GetString("txtAmountOfIncomePaid.ToolTip"))
        '
        'Label55
        '
        Me.Label55.AutoSize = true
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label55.Location = New System.Drawing.Point(9, 119)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(157, 16)
        Me.Label55.TabIndex = 73
        Me.Label55.Text = "8. Amount of income paid"
        '
        'txt15HEmail2
        '
        Me.txt15HEmail2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt15HEmail2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txt15HEmail2.Location = New System.Drawing.Point(283, 93)
        Me.txt15HEmail2.Name = "txt15HEmail2"
        Me.txt15HEmail2.Size = New System.Drawing.Size(283, 21)
        Me.txt15HEmail2.TabIndex = 5
        '
        'Label53
        '
        Me.Label53.AutoSize = true
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label53.Location = New System.Drawing.Point(9, 95)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(55, 16)
        Me.Label53.TabIndex = 70
        Me.Label53.Text = "6. Email"
        '
        'txt15HAddress
        '
        Me.txt15HAddress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt15HAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txt15HAddress.Location = New System.Drawing.Point(704, 45)
        Me.txt15HAddress.Multiline = true
        Me.txt15HAddress.Name = "txt15HAddress"
        Me.txt15HAddress.Size = New System.Drawing.Size(263, 42)
        Me.txt15HAddress.TabIndex = 3
        '
        'Label52
        '
        Me.Label52.AutoSize = true
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label52.Location = New System.Drawing.Point(572, 47)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(133, 16)
        Me.Label52.TabIndex = 68
        Me.Label52.Text = "4. Complete Address"
        '
        'txt15HNameOfPerson
        '
        Me.txt15HNameOfPerson.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt15HNameOfPerson.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txt15HNameOfPerson.Location = New System.Drawing.Point(283, 22)
        Me.txt15HNameOfPerson.Name = "txt15HNameOfPerson"
        Me.txt15HNameOfPerson.Size = New System.Drawing.Size(283, 21)
        Me.txt15HNameOfPerson.TabIndex = 0
        '
        'Label51
        '
        Me.Label51.AutoSize = true
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label51.Location = New System.Drawing.Point(9, 20)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(274, 16)
        Me.Label51.TabIndex = 66
        Me.Label51.Text = "1. Name of the person responsible for paying"
        '
        'lblID
        '
        Me.lblID.AutoSize = true
        Me.lblID.Location = New System.Drawing.Point(229, 5)
        Me.lblID.Name = "lblID"
        Me.lblID.Size = New System.Drawing.Size(18, 13)
        Me.lblID.TabIndex = 88
        Me.lblID.Text = "ID"
        Me.lblID.Visible = false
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
        Me.btnClose.Image = CType(resources.GetObject("btnClose.Image"),System.Drawing.Image)
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClose.Location = New System.Drawing.Point(394, 88)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(64, 25)
        Me.btnClose.TabIndex = 132
        Me.btnClose.Text = "&Close"
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnClose.UseVisualStyleBackColor = false
        '
        'btnDeleteForm
        '
        Me.btnDeleteForm.BackColor = System.Drawing.Color.Transparent
        Me.btnDeleteForm.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDeleteForm.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDeleteForm.Image = CType(resources.GetObject("btnDeleteForm.Image"),System.Drawing.Image)
        Me.btnDeleteForm.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDeleteForm.Location = New System.Drawing.Point(294, 88)
        Me.btnDeleteForm.Name = "btnDeleteForm"
        Me.btnDeleteForm.Size = New System.Drawing.Size(95, 25)
        Me.btnDeleteForm.TabIndex = 131
        Me.btnDeleteForm.Text = "&Delete Form"
        Me.btnDeleteForm.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDeleteForm.UseVisualStyleBackColor = false
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.txtTop)
        Me.GroupBox1.Controls.Add(Me.txtLeft)
        Me.GroupBox1.Controls.Add(Me.Label81)
        Me.GroupBox1.Controls.Add(Me.Label88)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(561, 41)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(172, 49)
        Me.GroupBox1.TabIndex = 130
        Me.GroupBox1.TabStop = false
        Me.GroupBox1.Text = "Margin"
        '
        'txtTop
        '
        Me.txtTop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTop.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtTop.Location = New System.Drawing.Point(118, 17)
        Me.txtTop.Name = "txtTop"
        Me.txtTop.Size = New System.Drawing.Size(39, 21)
        Me.txtTop.TabIndex = 1
        '
        'txtLeft
        '
        Me.txtLeft.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLeft.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtLeft.Location = New System.Drawing.Point(40, 17)
        Me.txtLeft.Name = "txtLeft"
        Me.txtLeft.Size = New System.Drawing.Size(38, 21)
        Me.txtLeft.TabIndex = 0
        '
        'Label81
        '
        Me.Label81.AutoSize = true
        Me.Label81.Location = New System.Drawing.Point(84, 19)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(28, 15)
        Me.Label81.TabIndex = 2
        Me.Label81.Text = "Top"
        '
        'Label88
        '
        Me.Label88.AutoSize = true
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
        Me.btnPrint.Image = CType(resources.GetObject("btnPrint.Image"),System.Drawing.Image)
        Me.btnPrint.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPrint.Location = New System.Drawing.Point(220, 88)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(69, 25)
        Me.btnPrint.TabIndex = 129
        Me.btnPrint.Text = "&Print    "
        Me.btnPrint.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPrint.UseVisualStyleBackColor = false
        '
        'btnPreview
        '
        Me.btnPreview.BackColor = System.Drawing.Color.Transparent
        Me.btnPreview.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPreview.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPreview.Image = CType(resources.GetObject("btnPreview.Image"),System.Drawing.Image)
        Me.btnPreview.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPreview.Location = New System.Drawing.Point(144, 88)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(71, 25)
        Me.btnPreview.TabIndex = 128
        Me.btnPreview.Text = "Preview"
        Me.btnPreview.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPreview.UseVisualStyleBackColor = false
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Transparent
        Me.btnSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Image = CType(resources.GetObject("btnSave.Image"),System.Drawing.Image)
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(76, 88)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(63, 25)
        Me.btnSave.TabIndex = 127
        Me.btnSave.Text = "&Save "
        Me.btnSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSave.UseVisualStyleBackColor = false
        '
        'btnNew
        '
        Me.btnNew.BackColor = System.Drawing.Color.Transparent
        Me.btnNew.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnNew.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNew.Image = CType(resources.GetObject("btnNew.Image"),System.Drawing.Image)
        Me.btnNew.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnNew.Location = New System.Drawing.Point(8, 88)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(63, 25)
        Me.btnNew.TabIndex = 126
        Me.btnNew.Text = "&New "
        Me.btnNew.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnNew.UseVisualStyleBackColor = false
        '
        'Label32
        '
        Me.Label32.AutoSize = true
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label32.Location = New System.Drawing.Point(6, 67)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(238, 16)
        Me.Label32.TabIndex = 125
        Me.Label32.Text = "Get Deductee PAN / Name List from >>"
        '
        'Label2
        '
        Me.Label2.AutoSize = true
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 2)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(94, 16)
        Me.Label2.TabIndex = 120
        Me.Label2.Text = "Financial Year"
        '
        'lblAY
        '
        Me.lblAY.AutoSize = true
        Me.lblAY.BackColor = System.Drawing.Color.Transparent
        Me.lblAY.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblAY.Location = New System.Drawing.Point(121, 22)
        Me.lblAY.Name = "lblAY"
        Me.lblAY.Size = New System.Drawing.Size(77, 16)
        Me.lblAY.TabIndex = 124
        Me.lblAY.Text = "2014-2015"
        '
        'Label33
        '
        Me.Label33.AutoSize = true
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label33.Location = New System.Drawing.Point(5, 22)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(114, 16)
        Me.Label33.TabIndex = 123
        Me.Label33.Text = "Assessment Year"
        '
        'lblFY
        '
        Me.lblFY.AutoSize = true
        Me.lblFY.BackColor = System.Drawing.Color.Transparent
        Me.lblFY.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblFY.Location = New System.Drawing.Point(121, 2)
        Me.lblFY.Name = "lblFY"
        Me.lblFY.Size = New System.Drawing.Size(77, 16)
        Me.lblFY.TabIndex = 122
        Me.lblFY.Text = "2014-2015"
        '
        'lblAssesseeNo
        '
        Me.lblAssesseeNo.AutoSize = true
        Me.lblAssesseeNo.Location = New System.Drawing.Point(229, 25)
        Me.lblAssesseeNo.Name = "lblAssesseeNo"
        Me.lblAssesseeNo.Size = New System.Drawing.Size(28, 13)
        Me.lblAssesseeNo.TabIndex = 121
        Me.lblAssesseeNo.Text = "ANo"
        Me.lblAssesseeNo.Visible = false
        '
        'frmForm15H
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = true
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(992, 733)
        Me.Controls.Add(Me.tab15H)
        Me.Controls.Add(Me.Label106)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.Name = "frmForm15H"
        Me.Text = "Form No.15H"
        Me.tab15H.ResumeLayout(false)
        Me.TabPage1.ResumeLayout(false)
        Me.TabPage1.PerformLayout
        CType(Me.sprIncome,System.ComponentModel.ISupportInitialize).EndInit
        Me.ContextMenuStrip1.ResumeLayout(false)
        CType(Me.sprIncome_Sheet1,System.ComponentModel.ISupportInitialize).EndInit
        Me.TabPage2.ResumeLayout(false)
        Me.GroupBox2.ResumeLayout(false)
        Me.GroupBox2.PerformLayout
        Me.TabPage3.ResumeLayout(false)
        Me.TabPage3.PerformLayout
        Me.Panel1.ResumeLayout(false)
        Me.Panel1.PerformLayout
        Me.GroupBox1.ResumeLayout(false)
        Me.GroupBox1.PerformLayout
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub

End Class
