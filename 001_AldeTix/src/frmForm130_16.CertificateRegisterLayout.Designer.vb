Partial Class frmForm130_16
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmForm130_16))
        Dim TipAppearance19 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim ComboBoxCellType30 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType31 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim NumberCellType64 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType65 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType66 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TipAppearance7 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType28 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType29 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComboBoxCellType32 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim TextCellType30 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType31 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType32 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType33 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType67 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType68 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType69 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType70 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType71 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType72 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        TipAppearance19.BackColor = System.Drawing.SystemColors.Info
        TipAppearance19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance19.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprDeduction.TextTipAppearance = TipAppearance19
        Me.sprDeduction.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprDeduction.VisualStyles = FarPoint.Win.VisualStyles.On
        Me.sprDeduction_Sheet1.Reset()
        Me.sprDeduction_Sheet1.SheetName = "Sheet1"
        Me.sprDeduction_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprDeduction_Sheet1.ColumnCount = 5
        Me.sprDeduction_Sheet1.RowCount = 5
        Me.sprDeduction_Sheet1.Cells.Get(0, 0).Value = ""
        Me.sprDeduction_Sheet1.Cells.Get(0, 1).Value = ""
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
        Me.sprDeduction_Sheet1.ColumnHeader.Rows.Get(0).Height = 23.0!
        ComboBoxCellType30.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType30.Editable = True
        ComboBoxCellType30.Items = New String() {"Maintenance & Treatment of Handicapped Dependent", "Medical Treatment of Specified Disease", "Donations for Scientific Research or Rural Development", "Rent Paid for Residential Accomodtion", "Permanent Physical Disability", "Exemption of interest from banks, post office (senior citizens)", "Other Deduction under Chapter VIA", "Deduction in respect of contribution by the employee to Agnipath Scheme", "Deduction in respect of contribution by the Central Government to Agnipath Scheme"}
        ComboBoxCellType30.ListWidth = 0
        ComboBoxCellType30.MaxDrop = 20
        Me.sprDeduction_Sheet1.Columns.Get(0).CellType = ComboBoxCellType30
        Me.sprDeduction_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprDeduction_Sheet1.Columns.Get(0).Label = "Deduction For"
        Me.sprDeduction_Sheet1.Columns.Get(0).Width = 444.0!
        ComboBoxCellType31.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType31.Editable = True
        ComboBoxCellType31.Items = New String() {"80DD", "80DDB", "80GGA", "80GG", "80U", "80TTB", "OTHERS", "80CCH", "80CCH(1)"}
        ComboBoxCellType31.ListWidth = 0
        ComboBoxCellType31.MaxDrop = 10
        Me.sprDeduction_Sheet1.Columns.Get(1).CellType = ComboBoxCellType31
        Me.sprDeduction_Sheet1.Columns.Get(1).Label = "Sections"
        Me.sprDeduction_Sheet1.Columns.Get(1).Width = 86.0!
        NumberCellType64.DecimalPlaces = 0
        NumberCellType64.MaximumValue = 99999999999999.0R
        NumberCellType64.MinimumValue = -9999999999999.0R
        Me.sprDeduction_Sheet1.Columns.Get(2).CellType = NumberCellType64
        Me.sprDeduction_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprDeduction_Sheet1.Columns.Get(2).Label = "Gross Amount"
        Me.sprDeduction_Sheet1.Columns.Get(2).Width = 108.0!
        NumberCellType65.DecimalPlaces = 0
        NumberCellType65.MaximumValue = 99999999999999.0R
        NumberCellType65.MinimumValue = -9999999999999.0R
        Me.sprDeduction_Sheet1.Columns.Get(3).CellType = NumberCellType65
        Me.sprDeduction_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprDeduction_Sheet1.Columns.Get(3).Label = "Qualifying Amount"
        Me.sprDeduction_Sheet1.Columns.Get(3).Width = 111.0!
        NumberCellType66.DecimalPlaces = 0
        NumberCellType66.MaximumValue = 99999999999999.0R
        NumberCellType66.MinimumValue = -9999999999999.0R
        Me.sprDeduction_Sheet1.Columns.Get(4).CellType = NumberCellType66
        Me.sprDeduction_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprDeduction_Sheet1.Columns.Get(4).Label = "Deductible Amount"
        Me.sprDeduction_Sheet1.Columns.Get(4).Width = 115.0!
        Me.sprDeduction_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprDeduction_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprDeduction_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprDeduction_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprDeduction_Sheet1.SheetCornerStyle.BackColor = System.Drawing.SystemColors.Control
        Me.sprDeduction_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprDeduction_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        Me.Label79.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label79.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label79.Location = New System.Drawing.Point(23, 586)
        Me.Label79.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(1235, 1)
        Me.Label79.TabIndex = 459
        Me.Label79.Text = "Label79"
        Me.Label81.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label81.Location = New System.Drawing.Point(1280, 14)
        Me.Label81.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(1, 763)
        Me.Label81.TabIndex = 457
        Me.Label81.Text = "Label81"
        Me.Label82.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label82.Location = New System.Drawing.Point(23, 2)
        Me.Label82.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(1, 942)
        Me.Label82.TabIndex = 456
        Me.Label82.Text = "Label82"
        Me.Label83.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label83.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label83.Location = New System.Drawing.Point(24, 2)
        Me.Label83.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(1257, 1)
        Me.Label83.TabIndex = 455
        Me.Label83.Text = "Label83"
        Me.TabPage6.Controls.Add(Me.btnSaveCustomNoAndStatus)
        Me.TabPage6.Controls.Add(Me.btnExportRegister)
        Me.TabPage6.Controls.Add(Me.btnPreviewRegister)
        Me.TabPage6.Controls.Add(Me.sprRegister)
        Me.TabPage6.Location = New System.Drawing.Point(4, 29)
        Me.TabPage6.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(1289, 783)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "Certificate Register"
        Me.btnSaveCustomNoAndStatus.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSaveCustomNoAndStatus.Location = New System.Drawing.Point(9, 17)
        Me.btnSaveCustomNoAndStatus.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSaveCustomNoAndStatus.Name = "btnSaveCustomNoAndStatus"
        Me.btnSaveCustomNoAndStatus.Size = New System.Drawing.Size(255, 33)
        Me.btnSaveCustomNoAndStatus.TabIndex = 399
        Me.btnSaveCustomNoAndStatus.Text = "Save Custom No. && Status"
        Me.btnSaveCustomNoAndStatus.UseVisualStyleBackColor = True
        Me.btnExportRegister.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExportRegister.Location = New System.Drawing.Point(408, 17)
        Me.btnExportRegister.Margin = New System.Windows.Forms.Padding(4)
        Me.btnExportRegister.Name = "btnExportRegister"
        Me.btnExportRegister.Size = New System.Drawing.Size(141, 33)
        Me.btnExportRegister.TabIndex = 398
        Me.btnExportRegister.Text = "Export to Excel"
        Me.btnExportRegister.UseVisualStyleBackColor = True
        Me.btnPreviewRegister.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPreviewRegister.Location = New System.Drawing.Point(272, 17)
        Me.btnPreviewRegister.Margin = New System.Windows.Forms.Padding(4)
        Me.btnPreviewRegister.Name = "btnPreviewRegister"
        Me.btnPreviewRegister.Size = New System.Drawing.Size(128, 33)
        Me.btnPreviewRegister.TabIndex = 397
        Me.btnPreviewRegister.Text = "Preview/Print"
        Me.btnPreviewRegister.UseVisualStyleBackColor = True
        Me.sprRegister.About = "3.0.2004.2005"
        Me.sprRegister.AccessibleDescription = "sprRegister, Sheet1, Row 0, Column 0, "
        Me.sprRegister.BackColor = System.Drawing.Color.Transparent
        Me.sprRegister.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprRegister.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprRegister.Location = New System.Drawing.Point(9, 58)
        Me.sprRegister.Margin = New System.Windows.Forms.Padding(4)
        Me.sprRegister.Name = "sprRegister"
        Me.sprRegister.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprRegister.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprRegister_Sheet1})
        Me.sprRegister.Size = New System.Drawing.Size(1209, 454)
        Me.sprRegister.TabIndex = 396
        TipAppearance7.BackColor = System.Drawing.SystemColors.Info
        TipAppearance7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance7.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprRegister.TextTipAppearance = TipAppearance7
        Me.sprRegister.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprRegister.VisualStyles = FarPoint.Win.VisualStyles.On
        Me.sprRegister_Sheet1.Reset()
        Me.sprRegister_Sheet1.SheetName = "Sheet1"
        Me.sprRegister_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprRegister_Sheet1.ColumnCount = 13
        Me.sprRegister_Sheet1.RowCount = 5
        Me.sprRegister_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Auto Cert.No."
        Me.sprRegister_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Custom Cert. No."
        Me.sprRegister_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Certificate Status"
        Me.sprRegister_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Period From"
        Me.sprRegister_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Period To"
        Me.sprRegister_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Employee Name"
        Me.sprRegister_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "PAN"
        Me.sprRegister_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "Total Income"
        Me.sprRegister_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "Tax Payable"
        Me.sprRegister_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "Tax Deducted in Respect of Employee"
        Me.sprRegister_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "Tax Deposited in Respect of Employee"
        Me.sprRegister_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "Annexure-I No. of Record"
        Me.sprRegister_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "Annexure-II No. of Record"
        Me.sprRegister_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprRegister_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprRegister_Sheet1.ColumnHeader.Rows.Get(0).Height = 42.0!
        Me.sprRegister_Sheet1.Columns.Get(0).CellType = TextCellType28
        Me.sprRegister_Sheet1.Columns.Get(0).Label = "Auto Cert.No."
        Me.sprRegister_Sheet1.Columns.Get(0).Locked = True
        Me.sprRegister_Sheet1.Columns.Get(0).Width = 146.0!
        Me.sprRegister_Sheet1.Columns.Get(1).AllowAutoFilter = True
        Me.sprRegister_Sheet1.Columns.Get(1).AllowAutoSort = True
        Me.sprRegister_Sheet1.Columns.Get(1).CellType = TextCellType29
        Me.sprRegister_Sheet1.Columns.Get(1).Label = "Custom Cert. No."
        Me.sprRegister_Sheet1.Columns.Get(1).Width = 106.0!
        Me.sprRegister_Sheet1.Columns.Get(2).AllowAutoFilter = True
        Me.sprRegister_Sheet1.Columns.Get(2).AllowAutoSort = True
        ComboBoxCellType32.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType32.Items = New String() {"Prepared", "Issued"}
        Me.sprRegister_Sheet1.Columns.Get(2).CellType = ComboBoxCellType32
        Me.sprRegister_Sheet1.Columns.Get(2).Label = "Certificate Status"
        Me.sprRegister_Sheet1.Columns.Get(2).Width = 109.0!
        Me.sprRegister_Sheet1.Columns.Get(3).CellType = TextCellType30
        Me.sprRegister_Sheet1.Columns.Get(3).Label = "Period From"
        Me.sprRegister_Sheet1.Columns.Get(3).Locked = True
        Me.sprRegister_Sheet1.Columns.Get(3).Width = 79.0!
        Me.sprRegister_Sheet1.Columns.Get(4).CellType = TextCellType31
        Me.sprRegister_Sheet1.Columns.Get(4).Label = "Period To"
        Me.sprRegister_Sheet1.Columns.Get(4).Locked = True
        Me.sprRegister_Sheet1.Columns.Get(4).Width = 83.0!
        Me.sprRegister_Sheet1.Columns.Get(5).AllowAutoFilter = True
        Me.sprRegister_Sheet1.Columns.Get(5).AllowAutoSort = True
        Me.sprRegister_Sheet1.Columns.Get(5).CellType = TextCellType32
        Me.sprRegister_Sheet1.Columns.Get(5).Label = "Employee Name"
        Me.sprRegister_Sheet1.Columns.Get(5).Locked = True
        Me.sprRegister_Sheet1.Columns.Get(5).Width = 180.0!
        Me.sprRegister_Sheet1.Columns.Get(6).AllowAutoFilter = True
        Me.sprRegister_Sheet1.Columns.Get(6).AllowAutoSort = True
        TextCellType33.MaxLength = 50
        Me.sprRegister_Sheet1.Columns.Get(6).CellType = TextCellType33
        Me.sprRegister_Sheet1.Columns.Get(6).Label = "PAN"
        Me.sprRegister_Sheet1.Columns.Get(6).Locked = True
        Me.sprRegister_Sheet1.Columns.Get(6).Width = 86.0!
        NumberCellType67.DecimalPlaces = 0
        NumberCellType67.MaximumValue = 10000000000.0R
        NumberCellType67.MinimumValue = 0.0R
        Me.sprRegister_Sheet1.Columns.Get(7).CellType = NumberCellType67
        Me.sprRegister_Sheet1.Columns.Get(7).Label = "Total Income"
        Me.sprRegister_Sheet1.Columns.Get(7).Locked = True
        Me.sprRegister_Sheet1.Columns.Get(7).Width = 107.0!
        NumberCellType68.DecimalPlaces = 2
        NumberCellType68.MaximumValue = 999999999999.99R
        NumberCellType68.MinimumValue = 0.0R
        Me.sprRegister_Sheet1.Columns.Get(8).CellType = NumberCellType68
        Me.sprRegister_Sheet1.Columns.Get(8).Label = "Tax Payable"
        Me.sprRegister_Sheet1.Columns.Get(8).Locked = True
        Me.sprRegister_Sheet1.Columns.Get(8).Width = 120.0!
        NumberCellType69.DecimalPlaces = 2
        NumberCellType69.MaximumValue = 999999999999.99R
        NumberCellType69.MinimumValue = 0.0R
        Me.sprRegister_Sheet1.Columns.Get(9).CellType = NumberCellType69
        Me.sprRegister_Sheet1.Columns.Get(9).Label = "Tax Deducted in Respect of Employee"
        Me.sprRegister_Sheet1.Columns.Get(9).Locked = True
        Me.sprRegister_Sheet1.Columns.Get(9).Width = 136.0!
        NumberCellType70.DecimalPlaces = 2
        NumberCellType70.MaximumValue = 999999999999.99R
        NumberCellType70.MinimumValue = 0.0R
        Me.sprRegister_Sheet1.Columns.Get(10).CellType = NumberCellType70
        Me.sprRegister_Sheet1.Columns.Get(10).Label = "Tax Deposited in Respect of Employee"
        Me.sprRegister_Sheet1.Columns.Get(10).Locked = True
        Me.sprRegister_Sheet1.Columns.Get(10).Width = 134.0!
        NumberCellType71.DecimalPlaces = 0
        NumberCellType71.MaximumValue = 1000000000000.0R
        NumberCellType71.MinimumValue = 0.0R
        Me.sprRegister_Sheet1.Columns.Get(11).CellType = NumberCellType71
        Me.sprRegister_Sheet1.Columns.Get(11).Label = "Annexure-I No. of Record"
        Me.sprRegister_Sheet1.Columns.Get(11).Locked = True
        Me.sprRegister_Sheet1.Columns.Get(11).Width = 106.0!
        NumberCellType72.DecimalPlaces = 0
        NumberCellType72.MaximumValue = 1000000000000.0R
        NumberCellType72.MinimumValue = 0.0R
        Me.sprRegister_Sheet1.Columns.Get(12).CellType = NumberCellType72
        Me.sprRegister_Sheet1.Columns.Get(12).Label = "Annexure-II No. of Record"
        Me.sprRegister_Sheet1.Columns.Get(12).Locked = True
        Me.sprRegister_Sheet1.Columns.Get(12).Width = 93.0!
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
        Me.sprRegister_Sheet1.VisualStyles = FarPoint.Win.VisualStyles.On
        Me.sprRegister_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        Me.Panel2.AutoScroll = True
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.tab16)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 130)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1408, 772)
        Me.Panel2.TabIndex = 117
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1408, 902)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmForm130_16"
        Me.Text = "TaxPro e-TDS - Software Form 130/16 Salary TDS Certificate"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.frBulkExport.ResumeLayout(False)
        Me.frBulkExport.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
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
        Me.TabPage6.ResumeLayout(False)
        CType(Me.sprRegister, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprRegister_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
