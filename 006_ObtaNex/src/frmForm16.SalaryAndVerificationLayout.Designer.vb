Partial Class frmForm16
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmForm16))
        Dim TipAppearance52 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType61 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType71 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType3 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        'Label49
        '
        Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label49.Location = New System.Drawing.Point(4, 501)
        Label49.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label49.Name = "Label49"
        Label49.Size = New System.Drawing.Size(783, 18)
        Label49.TabIndex = 448
        Label49.Text = "6.  In items I and II, in column for tax deposited in respect of deductee, furnish" & _
        " total amount of TDS and education cess."
        '
        'Label48
        '
        Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label48.Location = New System.Drawing.Point(4, 439)
        Label48.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label48.Name = "Label48"
        Label48.Size = New System.Drawing.Size(1141, 62)
        Label48.TabIndex = 447
        Label48.Text = resources.GetString("Label48.Text")
        '
        'Label43
        '
        Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label43.Location = New System.Drawing.Point(4, 388)
        Label43.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label43.Name = "Label43"
        Label43.Size = New System.Drawing.Size(1124, 37)
        Label43.TabIndex = 446
        Label43.Text = resources.GetString("Label43.Text")
        '
        'Label42
        '
        Label42.AutoSize = True
        Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label42.Location = New System.Drawing.Point(4, 356)
        Label42.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label42.Name = "Label42"
        Label42.Size = New System.Drawing.Size(977, 18)
        Label42.TabIndex = 445
        Label42.Text = "3.  The deductor shall furnish the address of the Commissioner of Income-tax (TD" & _
        "S) having jurisdiction as regards TDS statements of the assessee."
        '
        'Label41
        '
        Label41.AutoSize = True
        Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label41.Location = New System.Drawing.Point(4, 324)
        Label41.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label41.Name = "Label41"
        Label41.Size = New System.Drawing.Size(386, 18)
        Label41.TabIndex = 444
        Label41.Text = "2.  Non-Government deductors to fill information in item II."
        '
        'Label52
        '
        Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label52.Location = New System.Drawing.Point(4, 273)
        Label52.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label52.Name = "Label52"
        Label52.Size = New System.Drawing.Size(1189, 37)
        Label52.TabIndex = 443
        Label52.Text = "1.  Government deductors to fill information in item I if tax is paid without pro" & _
        "duction of an income-tax challan and in item II if tax is paid accompanied by an" & _
        " income-tax challan."
        '
        'chkDoNotPrintAnnexureA
        '
        chkDoNotPrintAnnexureA.AutoSize = True
        chkDoNotPrintAnnexureA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        chkDoNotPrintAnnexureA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chkDoNotPrintAnnexureA.Location = New System.Drawing.Point(8, 176)
        chkDoNotPrintAnnexureA.Margin = New System.Windows.Forms.Padding(4)
        chkDoNotPrintAnnexureA.Name = "chkDoNotPrintAnnexureA"
        chkDoNotPrintAnnexureA.Size = New System.Drawing.Size(210, 22)
        chkDoNotPrintAnnexureA.TabIndex = 435
        chkDoNotPrintAnnexureA.Text = "Do Not Print Annexure-A"
        chkDoNotPrintAnnexureA.UseVisualStyleBackColor = True
        '
        'chkNotes
        '
        chkNotes.AutoSize = True
        chkNotes.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        chkNotes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chkNotes.Location = New System.Drawing.Point(8, 145)
        chkNotes.Margin = New System.Windows.Forms.Padding(4)
        chkNotes.Name = "chkNotes"
        chkNotes.Size = New System.Drawing.Size(277, 22)
        chkNotes.TabIndex = 433
        chkNotes.Text = "Print Notes in Form 16 in Printing"
        chkNotes.UseVisualStyleBackColor = True
        '
        'Label40
        '
        Label40.AutoSize = True
        Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label40.ForeColor = System.Drawing.Color.Black
        Label40.Location = New System.Drawing.Point(4, 244)
        Label40.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label40.Name = "Label40"
        Label40.Size = New System.Drawing.Size(53, 18)
        Label40.TabIndex = 442
        Label40.Text = "Notes"
        '
        'mskDate
        '
        mskDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        mskDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        mskDate.Location = New System.Drawing.Point(857, 106)
        mskDate.Margin = New System.Windows.Forms.Padding(4)
        mskDate.Mask = "##/##/####"
        mskDate.Name = "mskDate"
        mskDate.Size = New System.Drawing.Size(153, 23)
        mskDate.TabIndex = 4
        '
        'Label39
        '
        Label39.AutoSize = True
        Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label39.ForeColor = System.Drawing.Color.Black
        Label39.Location = New System.Drawing.Point(755, 108)
        Label39.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label39.Name = "Label39"
        Label39.Size = New System.Drawing.Size(45, 20)
        Label39.TabIndex = 441
        Label39.Text = "Date"
        '
        'txtPlace
        '
        txtPlace.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtPlace.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtPlace.Location = New System.Drawing.Point(421, 105)
        txtPlace.Margin = New System.Windows.Forms.Padding(4)
        txtPlace.Name = "txtPlace"
        txtPlace.Size = New System.Drawing.Size(325, 23)
        txtPlace.TabIndex = 3
        '
        'Label44
        '
        Label44.AutoSize = True
        Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label44.ForeColor = System.Drawing.Color.Black
        Label44.Location = New System.Drawing.Point(4, 107)
        Label44.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label44.Name = "Label44"
        Label44.Size = New System.Drawing.Size(51, 20)
        Label44.TabIndex = 440
        Label44.Text = "Place"
        '
        'txtCapacity
        '
        txtCapacity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtCapacity.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtCapacity.Location = New System.Drawing.Point(421, 74)
        txtCapacity.Margin = New System.Windows.Forms.Padding(4)
        txtCapacity.Name = "txtCapacity"
        txtCapacity.Size = New System.Drawing.Size(589, 23)
        txtCapacity.TabIndex = 2
        '
        'Label45
        '
        Label45.AutoSize = True
        Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label45.ForeColor = System.Drawing.Color.Black
        Label45.Location = New System.Drawing.Point(4, 76)
        Label45.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label45.Name = "Label45"
        Label45.Size = New System.Drawing.Size(311, 20)
        Label45.TabIndex = 439
        Label45.Text = "Working in the Capacity of (Designation)"
        '
        'txtSonOrDaughterOf
        '
        txtSonOrDaughterOf.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtSonOrDaughterOf.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtSonOrDaughterOf.Location = New System.Drawing.Point(421, 43)
        txtSonOrDaughterOf.Margin = New System.Windows.Forms.Padding(4)
        txtSonOrDaughterOf.Name = "txtSonOrDaughterOf"
        txtSonOrDaughterOf.Size = New System.Drawing.Size(589, 23)
        txtSonOrDaughterOf.TabIndex = 1
        '
        'Label46
        '
        Label46.AutoSize = True
        Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label46.ForeColor = System.Drawing.Color.Black
        Label46.Location = New System.Drawing.Point(4, 46)
        Label46.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label46.Name = "Label46"
        Label46.Size = New System.Drawing.Size(141, 20)
        Label46.TabIndex = 438
        Label46.Text = "Son / Daughter of"
        '
        'txtPersonResponsibleName
        '
        txtPersonResponsibleName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtPersonResponsibleName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtPersonResponsibleName.Location = New System.Drawing.Point(421, 11)
        txtPersonResponsibleName.Margin = New System.Windows.Forms.Padding(4)
        txtPersonResponsibleName.Name = "txtPersonResponsibleName"
        txtPersonResponsibleName.Size = New System.Drawing.Size(589, 23)
        txtPersonResponsibleName.TabIndex = 0
        '
        'Label47
        '
        Label47.AutoSize = True
        Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label47.ForeColor = System.Drawing.Color.Black
        Label47.Location = New System.Drawing.Point(4, 12)
        Label47.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label47.Name = "Label47"
        Label47.Size = New System.Drawing.Size(384, 20)
        Label47.TabIndex = 437
        Label47.Text = "Name of Person Responsible for Deduction of Tax"
        '
        'TabPage4
        '
        TabPage4.BackColor = System.Drawing.Color.Transparent
        TabPage4.Controls.Add(txtStandardDeduction)
        TabPage4.Controls.Add(Label2)
        TabPage4.Controls.Add(Label78)
        TabPage4.Controls.Add(txtGrossTotalIncome)
        TabPage4.Controls.Add(txtTotalOtherIncome)
        TabPage4.Controls.Add(Label77)
        TabPage4.Controls.Add(sprOtherIncome)
        TabPage4.Controls.Add(txtIncomeChargeableToSalary)
        TabPage4.Controls.Add(txtTotal16Deduction)
        TabPage4.Controls.Add(Label74)
        TabPage4.Controls.Add(Label75)
        TabPage4.Controls.Add(Label76)
        TabPage4.Controls.Add(txtProfTax)
        TabPage4.Controls.Add(txtEntertainmentAllowance)
        TabPage4.Controls.Add(Label71)
        TabPage4.Controls.Add(Label72)
        TabPage4.Controls.Add(Label73)
        TabPage4.Controls.Add(txtTotalSalAfterDeduction)
        TabPage4.Controls.Add(Label70)
        TabPage4.Controls.Add(txtTaxablePreviousEmployer)
        TabPage4.Controls.Add(Label69)
        TabPage4.Controls.Add(txtSalaryAfterDeduction10)
        TabPage4.Controls.Add(Label68)
        TabPage4.Controls.Add(txtDeduction10)
        TabPage4.Controls.Add(sprSection10)
        TabPage4.Controls.Add(Label67)
        TabPage4.Controls.Add(txtTotalGrossSalary)
        TabPage4.Controls.Add(txtSalaryC)
        TabPage4.Controls.Add(txtSalaryB)
        TabPage4.Controls.Add(Label66)
        TabPage4.Controls.Add(Label65)
        TabPage4.Controls.Add(Label64)
        TabPage4.Controls.Add(Label62)
        TabPage4.Controls.Add(Label63)
        TabPage4.Controls.Add(Label61)
        TabPage4.Controls.Add(txtSalaryA)
        TabPage4.Controls.Add(Label60)
        TabPage4.Controls.Add(Label59)
        TabPage4.Controls.Add(Label58)
        TabPage4.Controls.Add(Label57)
        TabPage4.Controls.Add(Label56)
        TabPage4.Controls.Add(Label55)
        TabPage4.Controls.Add(Label54)
        TabPage4.Controls.Add(Label53)
        TabPage4.Controls.Add(Label51)
        TabPage4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TabPage4.Location = New System.Drawing.Point(4, 29)
        TabPage4.Margin = New System.Windows.Forms.Padding(4)
        TabPage4.Name = "TabPage4"
        TabPage4.Size = New System.Drawing.Size(1289, 783)
        TabPage4.TabIndex = 3
        TabPage4.Text = "Part-B (I)"
        '
        'txtStandardDeduction
        '
        txtStandardDeduction.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtStandardDeduction.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtStandardDeduction.Location = New System.Drawing.Point(808, 512)
        txtStandardDeduction.Margin = New System.Windows.Forms.Padding(4)
        txtStandardDeduction.Name = "txtStandardDeduction"
        txtStandardDeduction.Size = New System.Drawing.Size(126, 24)
        txtStandardDeduction.TabIndex = 456
        txtStandardDeduction.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Label2.AutoSize = True
        Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label2.Location = New System.Drawing.Point(87, 510)
        Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label2.Name = "Label2"
        Label2.Size = New System.Drawing.Size(404, 18)
        Label2.TabIndex = 455
        Label2.Text = "(c)    Standard Deduction u/s 16(ia) [FY 2018-2019 Onwards]"
        '
        'Label78
        '
        Label78.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Label78.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label78.Location = New System.Drawing.Point(25, 757)
        Label78.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label78.Name = "Label78"
        Label78.Size = New System.Drawing.Size(1199, 1)
        Label78.TabIndex = 454
        Label78.Text = "Label78"
        '
        'txtGrossTotalIncome
        '
        txtGrossTotalIncome.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        txtGrossTotalIncome.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtGrossTotalIncome.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtGrossTotalIncome.Location = New System.Drawing.Point(1093, 716)
        txtGrossTotalIncome.Margin = New System.Windows.Forms.Padding(4)
        txtGrossTotalIncome.Name = "txtGrossTotalIncome"
        txtGrossTotalIncome.ReadOnly = True
        txtGrossTotalIncome.Size = New System.Drawing.Size(126, 24)
        txtGrossTotalIncome.TabIndex = 13
        txtGrossTotalIncome.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotalOtherIncome
        '
        txtTotalOtherIncome.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        txtTotalOtherIncome.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtTotalOtherIncome.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtTotalOtherIncome.Location = New System.Drawing.Point(952, 688)
        txtTotalOtherIncome.Margin = New System.Windows.Forms.Padding(4)
        txtTotalOtherIncome.Name = "txtTotalOtherIncome"
        txtTotalOtherIncome.ReadOnly = True
        txtTotalOtherIncome.Size = New System.Drawing.Size(126, 24)
        txtTotalOtherIncome.TabIndex = 12
        txtTotalOtherIncome.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label77
        '
        Label77.AutoSize = True
        Label77.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label77.Location = New System.Drawing.Point(44, 718)
        Label77.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label77.Name = "Label77"
        Label77.Size = New System.Drawing.Size(243, 18)
        Label77.TabIndex = 451
        Label77.Text = "8.         Gross Total Income ( 6 + 7 )"
        '
        'sprOtherIncome
        '
        sprOtherIncome.About = "3.0.2004.2005"
        sprOtherIncome.AccessibleDescription = "sprOtherIncome, Sheet1, Row 0, Column 0, "
        sprOtherIncome.BackColor = System.Drawing.Color.Transparent
        sprOtherIncome.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        sprOtherIncome.Location = New System.Drawing.Point(97, 613)
        sprOtherIncome.Margin = New System.Windows.Forms.Padding(4)
        sprOtherIncome.Name = "sprOtherIncome"
        sprOtherIncome.RightToLeft = System.Windows.Forms.RightToLeft.No
        sprOtherIncome.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprOtherIncome_Sheet1})
        sprOtherIncome.Size = New System.Drawing.Size(540, 100)
        sprOtherIncome.TabIndex = 450
        TipAppearance52.BackColor = System.Drawing.SystemColors.Info
        TipAppearance52.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance52.ForeColor = System.Drawing.SystemColors.InfoText
        sprOtherIncome.TextTipAppearance = TipAppearance52
        sprOtherIncome.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        sprOtherIncome.VisualStyles = FarPoint.Win.VisualStyles.Off
        '
        'sprOtherIncome_Sheet1
        '
        sprOtherIncome_Sheet1.Reset()
        sprOtherIncome_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        sprOtherIncome_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        sprOtherIncome_Sheet1.ColumnCount = 2
        sprOtherIncome_Sheet1.RowCount = 5
        sprOtherIncome_Sheet1.ColumnHeader.Cells.Get(0, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        sprOtherIncome_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Income"
        sprOtherIncome_Sheet1.ColumnHeader.Cells.Get(0, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        sprOtherIncome_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Rs."
        sprOtherIncome_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        sprOtherIncome_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        TextCellType61.MaxLength = 500
        TextCellType61.Multiline = True
        TextCellType61.WordWrap = True
        sprOtherIncome_Sheet1.Columns.Get(0).CellType = TextCellType61
        sprOtherIncome_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        sprOtherIncome_Sheet1.Columns.Get(0).Label = "Income"
        sprOtherIncome_Sheet1.Columns.Get(0).Width = 228.0!
        NumberCellType71.DecimalPlaces = 0
        NumberCellType71.MaximumValue = 99999999999999.0R
        NumberCellType71.MinimumValue = -99999999999999.0R
        sprOtherIncome_Sheet1.Columns.Get(1).CellType = NumberCellType71
        sprOtherIncome_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        sprOtherIncome_Sheet1.Columns.Get(1).Label = "Rs."
        sprOtherIncome_Sheet1.Columns.Get(1).Width = 121.0!
        sprOtherIncome_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        sprOtherIncome_Sheet1.RowHeader.Columns.Default.Resizable = True
        sprOtherIncome_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        sprOtherIncome_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        sprOtherIncome_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        sprOtherIncome_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        '  Formulas and custom names must be loaded with R1C1 reference style
        sprOtherIncome_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'txtIncomeChargeableToSalary
        '
        txtIncomeChargeableToSalary.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        txtIncomeChargeableToSalary.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtIncomeChargeableToSalary.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtIncomeChargeableToSalary.Location = New System.Drawing.Point(1093, 562)
        txtIncomeChargeableToSalary.Margin = New System.Windows.Forms.Padding(4)
        txtIncomeChargeableToSalary.Name = "txtIncomeChargeableToSalary"
        txtIncomeChargeableToSalary.ReadOnly = True
        txtIncomeChargeableToSalary.Size = New System.Drawing.Size(126, 24)
        txtIncomeChargeableToSalary.TabIndex = 11
        txtIncomeChargeableToSalary.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotal16Deduction
        '
        txtTotal16Deduction.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        txtTotal16Deduction.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtTotal16Deduction.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtTotal16Deduction.Location = New System.Drawing.Point(952, 535)
        txtTotal16Deduction.Margin = New System.Windows.Forms.Padding(4)
        txtTotal16Deduction.Name = "txtTotal16Deduction"
        txtTotal16Deduction.ReadOnly = True
        txtTotal16Deduction.Size = New System.Drawing.Size(126, 24)
        txtTotal16Deduction.TabIndex = 10
        txtTotal16Deduction.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label74
        '
        Label74.AutoSize = True
        Label74.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label74.Location = New System.Drawing.Point(44, 591)
        Label74.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label74.Name = "Label74"
        Label74.Size = New System.Drawing.Size(374, 18)
        Label74.TabIndex = 447
        Label74.Text = "7.         Add: Any other income reported by the employee"
        '
        'Label75
        '
        Label75.AutoSize = True
        Label75.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label75.Location = New System.Drawing.Point(44, 564)
        Label75.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label75.Name = "Label75"
        Label75.Size = New System.Drawing.Size(386, 18)
        Label75.TabIndex = 446
        Label75.Text = "6.         Income chargeable under the head 'salaries' (3 - 5)"
        '
        'Label76
        '
        Label76.AutoSize = True
        Label76.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label76.Location = New System.Drawing.Point(44, 537)
        Label76.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label76.Name = "Label76"
        Label76.Size = New System.Drawing.Size(219, 18)
        Label76.TabIndex = 445
        Label76.Text = "5.         Aggregate of 4(a) and (b)"
        '
        'txtProfTax
        '
        txtProfTax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtProfTax.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtProfTax.Location = New System.Drawing.Point(808, 485)
        txtProfTax.Margin = New System.Windows.Forms.Padding(4)
        txtProfTax.Name = "txtProfTax"
        txtProfTax.Size = New System.Drawing.Size(126, 24)
        txtProfTax.TabIndex = 9
        txtProfTax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtEntertainmentAllowance
        '
        txtEntertainmentAllowance.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtEntertainmentAllowance.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtEntertainmentAllowance.Location = New System.Drawing.Point(808, 458)
        txtEntertainmentAllowance.Margin = New System.Windows.Forms.Padding(4)
        txtEntertainmentAllowance.Name = "txtEntertainmentAllowance"
        txtEntertainmentAllowance.Size = New System.Drawing.Size(126, 24)
        txtEntertainmentAllowance.TabIndex = 8
        txtEntertainmentAllowance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label71
        '
        Label71.AutoSize = True
        Label71.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label71.Location = New System.Drawing.Point(87, 486)
        Label71.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label71.Name = "Label71"
        Label71.Size = New System.Drawing.Size(174, 18)
        Label71.TabIndex = 442
        Label71.Text = "(b)    Tax on Employment"
        '
        'Label72
        '
        Label72.AutoSize = True
        Label72.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label72.Location = New System.Drawing.Point(87, 464)
        Label72.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label72.Name = "Label72"
        Label72.Size = New System.Drawing.Size(203, 18)
        Label72.TabIndex = 441
        Label72.Text = "(a)    Entertainment allowance"
        '
        'Label73
        '
        Label73.AutoSize = True
        Label73.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label73.Location = New System.Drawing.Point(44, 443)
        Label73.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label73.Name = "Label73"
        Label73.Size = New System.Drawing.Size(135, 18)
        Label73.TabIndex = 440
        Label73.Text = "4.         Deductions:"
        '
        'txtTotalSalAfterDeduction
        '
        txtTotalSalAfterDeduction.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        txtTotalSalAfterDeduction.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtTotalSalAfterDeduction.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtTotalSalAfterDeduction.Location = New System.Drawing.Point(952, 418)
        txtTotalSalAfterDeduction.Margin = New System.Windows.Forms.Padding(4)
        txtTotalSalAfterDeduction.Name = "txtTotalSalAfterDeduction"
        txtTotalSalAfterDeduction.ReadOnly = True
        txtTotalSalAfterDeduction.Size = New System.Drawing.Size(126, 24)
        txtTotalSalAfterDeduction.TabIndex = 7
        txtTotalSalAfterDeduction.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label70
        '
        Label70.AutoSize = True
        Label70.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label70.Location = New System.Drawing.Point(87, 420)
        Label70.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label70.Name = "Label70"
        Label70.Size = New System.Drawing.Size(63, 18)
        Label70.TabIndex = 438
        Label70.Text = "(c) Total"
        '
        'txtTaxablePreviousEmployer
        '
        txtTaxablePreviousEmployer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtTaxablePreviousEmployer.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtTaxablePreviousEmployer.Location = New System.Drawing.Point(952, 390)
        txtTaxablePreviousEmployer.Margin = New System.Windows.Forms.Padding(4)
        txtTaxablePreviousEmployer.Name = "txtTaxablePreviousEmployer"
        txtTaxablePreviousEmployer.Size = New System.Drawing.Size(126, 24)
        txtTaxablePreviousEmployer.TabIndex = 6
        txtTaxablePreviousEmployer.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label69
        '
        Label69.AutoSize = True
        Label69.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label69.Location = New System.Drawing.Point(87, 391)
        Label69.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label69.Name = "Label69"
        Label69.Size = New System.Drawing.Size(463, 18)
        Label69.TabIndex = 436
        Label69.Text = "(b) Taxable Amount on which tax is deducted by previous employer(s)"
        '
        'txtSalaryAfterDeduction10
        '
        txtSalaryAfterDeduction10.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        txtSalaryAfterDeduction10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtSalaryAfterDeduction10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtSalaryAfterDeduction10.Location = New System.Drawing.Point(952, 362)
        txtSalaryAfterDeduction10.Margin = New System.Windows.Forms.Padding(4)
        txtSalaryAfterDeduction10.Name = "txtSalaryAfterDeduction10"
        txtSalaryAfterDeduction10.ReadOnly = True
        txtSalaryAfterDeduction10.Size = New System.Drawing.Size(126, 24)
        txtSalaryAfterDeduction10.TabIndex = 5
        txtSalaryAfterDeduction10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label68
        '
        Label68.AutoSize = True
        Label68.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label68.Location = New System.Drawing.Point(44, 363)
        Label68.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label68.Name = "Label68"
        Label68.Size = New System.Drawing.Size(170, 18)
        Label68.TabIndex = 434
        Label68.Text = "3.        (a) Balance (1 - 2)"
        '
        'txtDeduction10
        '
        txtDeduction10.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        txtDeduction10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtDeduction10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtDeduction10.Location = New System.Drawing.Point(952, 313)
        txtDeduction10.Margin = New System.Windows.Forms.Padding(4)
        txtDeduction10.Name = "txtDeduction10"
        txtDeduction10.ReadOnly = True
        txtDeduction10.Size = New System.Drawing.Size(126, 24)
        txtDeduction10.TabIndex = 4
        txtDeduction10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'sprSection10
        '
        sprSection10.About = "3.0.2004.2005"
        sprSection10.AccessibleDescription = "sprSection10, Sheet1, Row 0, Column 0, "
        sprSection10.BackColor = System.Drawing.Color.Transparent
        sprSection10.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        sprSection10.Location = New System.Drawing.Point(97, 247)
        sprSection10.Margin = New System.Windows.Forms.Padding(4)
        sprSection10.Name = "sprSection10"
        sprSection10.RightToLeft = System.Windows.Forms.RightToLeft.No
        sprSection10.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprSection10_Sheet1})
        sprSection10.Size = New System.Drawing.Size(533, 111)
        sprSection10.TabIndex = 432
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        sprSection10.TextTipAppearance = TipAppearance1
        sprSection10.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        sprSection10.VisualStyles = FarPoint.Win.VisualStyles.Off
        '
        'sprSection10_Sheet1
        '
        sprSection10_Sheet1.Reset()
        sprSection10_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        sprSection10_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        sprSection10_Sheet1.ColumnCount = 2
        sprSection10_Sheet1.RowCount = 5
        sprSection10_Sheet1.ColumnHeader.Cells.Get(0, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        sprSection10_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Allowance"
        sprSection10_Sheet1.ColumnHeader.Cells.Get(0, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        sprSection10_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Rs."
        sprSection10_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        sprSection10_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        sprSection10_Sheet1.ColumnHeader.Rows.Get(0).Height = 22.0!
        TextCellType2.MaxLength = 500
        TextCellType2.Multiline = True
        TextCellType2.WordWrap = True
        sprSection10_Sheet1.Columns.Get(0).CellType = TextCellType2
        sprSection10_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        sprSection10_Sheet1.Columns.Get(0).Label = "Allowance"
        sprSection10_Sheet1.Columns.Get(0).Width = 228.0!
        NumberCellType3.DecimalPlaces = 0
        NumberCellType3.MaximumValue = 99999999999999.0R
        NumberCellType3.MinimumValue = -99999999999999.0R
        sprSection10_Sheet1.Columns.Get(1).CellType = NumberCellType3
        sprSection10_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        sprSection10_Sheet1.Columns.Get(1).Label = "Rs."
        sprSection10_Sheet1.Columns.Get(1).Width = 114.0!
        sprSection10_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        sprSection10_Sheet1.RowHeader.Columns.Default.Resizable = True
        sprSection10_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        sprSection10_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        sprSection10_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        sprSection10_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        '  Formulas and custom names must be loaded with R1C1 reference style
        sprSection10_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Label67
        '
        Label67.AutoSize = True
        Label67.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label67.Location = New System.Drawing.Point(44, 225)
        Label67.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label67.Name = "Label67"
        Label67.Size = New System.Drawing.Size(347, 18)
        Label67.TabIndex = 429
        Label67.Text = "2.          Less: Allowance to the extent exempt u/s 10"
        '
        'txtTotalGrossSalary
        '
        txtTotalGrossSalary.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        txtTotalGrossSalary.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtTotalGrossSalary.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtTotalGrossSalary.Location = New System.Drawing.Point(952, 199)
        txtTotalGrossSalary.Margin = New System.Windows.Forms.Padding(4)
        txtTotalGrossSalary.Name = "txtTotalGrossSalary"
        txtTotalGrossSalary.ReadOnly = True
        txtTotalGrossSalary.Size = New System.Drawing.Size(126, 24)
        txtTotalGrossSalary.TabIndex = 3
        txtTotalGrossSalary.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSalaryC
        '
        txtSalaryC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtSalaryC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtSalaryC.Location = New System.Drawing.Point(808, 174)
        txtSalaryC.Margin = New System.Windows.Forms.Padding(4)
        txtSalaryC.Name = "txtSalaryC"
        txtSalaryC.Size = New System.Drawing.Size(126, 24)
        txtSalaryC.TabIndex = 2
        txtSalaryC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSalaryB
        '
        txtSalaryB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtSalaryB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtSalaryB.Location = New System.Drawing.Point(808, 142)
        txtSalaryB.Margin = New System.Windows.Forms.Padding(4)
        txtSalaryB.Name = "txtSalaryB"
        txtSalaryB.Size = New System.Drawing.Size(126, 24)
        txtSalaryB.TabIndex = 1
        txtSalaryB.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label66
        '
        Label66.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Label66.Location = New System.Drawing.Point(1087, 79)
        Label66.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label66.Name = "Label66"
        Label66.Size = New System.Drawing.Size(1, 676)
        Label66.TabIndex = 425
        Label66.Text = "Label66"
        '
        'Label65
        '
        Label65.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Label65.Location = New System.Drawing.Point(943, 79)
        Label65.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label65.Name = "Label65"
        Label65.Size = New System.Drawing.Size(1, 676)
        Label65.TabIndex = 424
        Label65.Text = "Label65"
        '
        'Label64
        '
        Label64.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Label64.Location = New System.Drawing.Point(799, 79)
        Label64.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label64.Name = "Label64"
        Label64.Size = New System.Drawing.Size(1, 676)
        Label64.TabIndex = 423
        Label64.Text = "Label64"
        '
        'Label62
        '
        Label62.AutoSize = True
        Label62.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label62.Location = New System.Drawing.Point(93, 201)
        Label62.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label62.Name = "Label62"
        Label62.Size = New System.Drawing.Size(75, 18)
        Label62.TabIndex = 422
        Label62.Text = "(d)    Total"
        '
        'Label63
        '
        Label63.AutoSize = True
        Label63.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label63.Location = New System.Drawing.Point(93, 175)
        Label63.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label63.Name = "Label63"
        Label63.Size = New System.Drawing.Size(608, 18)
        Label63.TabIndex = 421
        Label63.Text = "(c)    Profit in lieu of salary under section 17(3) (as per Form No. 12BA, wheneve" & _
        "r applicable)"
        '
        'Label61
        '
        Label61.AutoSize = True
        Label61.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label61.Location = New System.Drawing.Point(93, 143)
        Label61.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label61.Name = "Label61"
        Label61.Size = New System.Drawing.Size(531, 18)
        Label61.TabIndex = 420
        Label61.Text = "(b)    Value of prequisites u/s 17(2) (as per Form No. 12BA, wherever applicable)"
        '
        'txtSalaryA
        '
        txtSalaryA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtSalaryA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtSalaryA.Location = New System.Drawing.Point(808, 111)
        txtSalaryA.Margin = New System.Windows.Forms.Padding(4)
        txtSalaryA.Name = "txtSalaryA"
        txtSalaryA.Size = New System.Drawing.Size(126, 24)
        txtSalaryA.TabIndex = 0
        txtSalaryA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label60
        '
        Label60.AutoSize = True
        Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label60.Location = New System.Drawing.Point(93, 112)
        Label60.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label60.Name = "Label60"
        Label60.Size = New System.Drawing.Size(353, 18)
        Label60.TabIndex = 403
        Label60.Text = "(a)    Salary as per provisions contained in sec. 17(1)"
        '
        'Label59
        '
        Label59.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label59.Location = New System.Drawing.Point(27, 79)
        Label59.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label59.Name = "Label59"
        Label59.Size = New System.Drawing.Size(1199, 1)
        Label59.TabIndex = 402
        Label59.Text = "Label59"
        '
        'Label58
        '
        Label58.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label58.Location = New System.Drawing.Point(27, 50)
        Label58.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label58.Name = "Label58"
        Label58.Size = New System.Drawing.Size(1199, 1)
        Label58.TabIndex = 401
        Label58.Text = "Label58"
        '
        'Label57
        '
        Label57.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Label57.Location = New System.Drawing.Point(1225, 17)
        Label57.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label57.Name = "Label57"
        Label57.Size = New System.Drawing.Size(1, 738)
        Label57.TabIndex = 400
        Label57.Text = "Label57"
        '
        'Label56
        '
        Label56.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Label56.Location = New System.Drawing.Point(25, 16)
        Label56.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label56.Name = "Label56"
        Label56.Size = New System.Drawing.Size(1, 738)
        Label56.TabIndex = 399
        Label56.Text = "Label56"
        '
        'Label55
        '
        Label55.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label55.Location = New System.Drawing.Point(27, 16)
        Label55.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label55.Name = "Label55"
        Label55.Size = New System.Drawing.Size(1199, 1)
        Label55.TabIndex = 398
        Label55.Text = "Label55"
        '
        'Label54
        '
        Label54.AutoSize = True
        Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label54.Location = New System.Drawing.Point(44, 85)
        Label54.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label54.Name = "Label54"
        Label54.Size = New System.Drawing.Size(147, 18)
        Label54.TabIndex = 397
        Label54.Text = "1.          Gross Salary"
        '
        'Label53
        '
        Label53.AutoSize = True
        Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label53.Location = New System.Drawing.Point(44, 55)
        Label53.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label53.Name = "Label53"
        Label53.Size = New System.Drawing.Size(472, 18)
        Label53.TabIndex = 396
        Label53.Text = "Details of Salary paid and any other income and tax deducted."
        '
        'Label51
        '
        Label51.AutoSize = True
        Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label51.Location = New System.Drawing.Point(357, 25)
        Label51.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label51.Name = "Label51"
        Label51.Size = New System.Drawing.Size(598, 18)
        Label51.TabIndex = 395
        Label51.Text = "Part B (Annexure) (It will be fill up from Form 24Q Quarter 4 (Salary Annexure) "
        '
        'TabPage5
        '
        TabPage5.BackColor = System.Drawing.Color.Transparent
        TabPage5.Controls.Add(txtOtherChapVIA)
        TabPage5.Controls.Add(txtDeductible80CCE)
        TabPage5.Controls.Add(txtGross80CCE)
        TabPage5.Controls.Add(Label105)
        TabPage5.Controls.Add(Label103)
        TabPage5.Controls.Add(Label104)
        TabPage5.Controls.Add(Label102)
        TabPage5.Controls.Add(Label101)
        TabPage5.Controls.Add(txtTaxPayableOrRefund)
        TabPage5.Controls.Add(txtTotalTaxDeducted)
        TabPage5.Controls.Add(txtTDSPrevEmployer)
        TabPage5.Controls.Add(txtTaxDeductedCurrEmployer)
        TabPage5.Controls.Add(txtTaxAfterRelief)
        TabPage5.Controls.Add(txtRelief)
        TabPage5.Controls.Add(txtTaxPayble)
        TabPage5.Controls.Add(txtEC)
        TabPage5.Controls.Add(txtSurcharge)
        TabPage5.Controls.Add(txtTaxAfterRebate)
        TabPage5.Controls.Add(txtRebate87A)
        TabPage5.Controls.Add(txtTaxOn11)
        TabPage5.Controls.Add(txtTotIncome)
        TabPage5.Controls.Add(txtAgrDed)
        TabPage5.Controls.Add(Label97)
        TabPage5.Controls.Add(Label98)
        TabPage5.Controls.Add(Label99)
        TabPage5.Controls.Add(Label100)
        TabPage5.Controls.Add(Label92)
        TabPage5.Controls.Add(Label93)
        TabPage5.Controls.Add(Label94)
        TabPage5.Controls.Add(lblCess)
        TabPage5.Controls.Add(Label96)
        TabPage5.Controls.Add(Label87)
        TabPage5.Controls.Add(Label88)
        TabPage5.Controls.Add(Label89)
        TabPage5.Controls.Add(Label90)
        TabPage5.Controls.Add(Label91)
        TabPage5.Controls.Add(Label86)
        TabPage5.Controls.Add(Label85)
        TabPage5.Controls.Add(sprDeduction)
        TabPage5.Controls.Add(sprInvestment)
        TabPage5.Controls.Add(Label84)
        TabPage5.Controls.Add(Label80)
        TabPage5.Controls.Add(Label79)
        TabPage5.Controls.Add(Label81)
        TabPage5.Controls.Add(Label82)
        TabPage5.Controls.Add(Label83)
        TabPage5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TabPage5.Location = New System.Drawing.Point(4, 29)
        TabPage5.Margin = New System.Windows.Forms.Padding(4)
        TabPage5.Name = "TabPage5"
        TabPage5.Size = New System.Drawing.Size(1289, 783)
        TabPage5.TabIndex = 4
        TabPage5.Text = "Part-B (II)"
        '
        'txtOtherChapVIA
        '
        txtOtherChapVIA.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        txtOtherChapVIA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtOtherChapVIA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtOtherChapVIA.Location = New System.Drawing.Point(1080, 343)
        txtOtherChapVIA.Margin = New System.Windows.Forms.Padding(4)
        txtOtherChapVIA.Name = "txtOtherChapVIA"
        txtOtherChapVIA.ReadOnly = True
        txtOtherChapVIA.Size = New System.Drawing.Size(126, 24)
        txtOtherChapVIA.TabIndex = 2
        txtOtherChapVIA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDeductible80CCE
        '
        txtDeductible80CCE.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        txtDeductible80CCE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtDeductible80CCE.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtDeductible80CCE.Location = New System.Drawing.Point(1084, 150)
        txtDeductible80CCE.Margin = New System.Windows.Forms.Padding(4)
        txtDeductible80CCE.Name = "txtDeductible80CCE"
        txtDeductible80CCE.ReadOnly = True
        txtDeductible80CCE.Size = New System.Drawing.Size(126, 24)
        txtDeductible80CCE.TabIndex = 1
        txtDeductible80CCE.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtGross80CCE
        '
        txtGross80CCE.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        txtGross80CCE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtGross80CCE.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtGross80CCE.Location = New System.Drawing.Point(931, 150)
        txtGross80CCE.Margin = New System.Windows.Forms.Padding(4)
        txtGross80CCE.Name = "txtGross80CCE"
        txtGross80CCE.ReadOnly = True
        txtGross80CCE.Size = New System.Drawing.Size(126, 24)
        txtGross80CCE.TabIndex = 0
        txtGross80CCE.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label105
        '
        Label105.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Label105.Location = New System.Drawing.Point(1065, 14)
        Label105.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label105.Name = "Label105"
        Label105.Size = New System.Drawing.Size(1, 763)
        Label105.TabIndex = 498
        Label105.Text = "Label105"
        '
        'Label103
        '
        Label103.AutoSize = True
        Label103.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label103.Location = New System.Drawing.Point(1080, 114)
        Label103.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label103.Name = "Label103"
        Label103.Size = New System.Drawing.Size(132, 18)
        Label103.TabIndex = 497
        Label103.Text = "Deductible Amount"
        '
        'Label104
        '
        Label104.AutoSize = True
        Label104.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label104.Location = New System.Drawing.Point(936, 114)
        Label104.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label104.Name = "Label104"
        Label104.Size = New System.Drawing.Size(105, 18)
        Label104.TabIndex = 496
        Label104.Text = "Gross Amount"
        '
        'Label102
        '
        Label102.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Label102.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label102.Location = New System.Drawing.Point(23, 203)
        Label102.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label102.Name = "Label102"
        Label102.Size = New System.Drawing.Size(1199, 1)
        Label102.TabIndex = 495
        Label102.Text = "Label102"
        '
        'Label101
        '
        Label101.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Label101.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label101.Location = New System.Drawing.Point(23, 180)
        Label101.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label101.Name = "Label101"
        Label101.Size = New System.Drawing.Size(1199, 1)
        Label101.TabIndex = 494
        Label101.Text = "Label101"
        '
        'txtTaxPayableOrRefund
        '
        txtTaxPayableOrRefund.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        txtTaxPayableOrRefund.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtTaxPayableOrRefund.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtTaxPayableOrRefund.Location = New System.Drawing.Point(1080, 745)
        txtTaxPayableOrRefund.Margin = New System.Windows.Forms.Padding(4)
        txtTaxPayableOrRefund.Name = "txtTaxPayableOrRefund"
        txtTaxPayableOrRefund.ReadOnly = True
        txtTaxPayableOrRefund.Size = New System.Drawing.Size(126, 24)
        txtTaxPayableOrRefund.TabIndex = 16
        txtTaxPayableOrRefund.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotalTaxDeducted
        '
        txtTotalTaxDeducted.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        txtTotalTaxDeducted.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtTotalTaxDeducted.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtTotalTaxDeducted.Location = New System.Drawing.Point(1080, 711)

    End Sub

End Class
