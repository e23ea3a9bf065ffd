Partial Class frmForm13
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmForm13))
        Dim TipAppearance44 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType14 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType15 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType14 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType15 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType16 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType17 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TipAppearance45 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType16 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType18 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TipAppearance46 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType17 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType19 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType20 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType21 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType22 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType23 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TipAppearance47 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType18 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType24 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType25 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim PercentCellType4 As FarPoint.Win.Spread.CellType.PercentCellType = New FarPoint.Win.Spread.CellType.PercentCellType()
        Dim NumberCellType26 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim PercentCellType5 As FarPoint.Win.Spread.CellType.PercentCellType = New FarPoint.Win.Spread.CellType.PercentCellType()
        Dim TipAppearance48 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Me.sprSalari.AccessibleDescription = "sprSalari, Sheet1, Row 0, Column 0, "
        Me.sprSalari.BackColor = System.Drawing.Color.Transparent
        Me.sprSalari.EditModeReplace = True
        Me.sprSalari.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprSalari.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprSalari.Location = New System.Drawing.Point(12, 108)
        Me.sprSalari.Margin = New System.Windows.Forms.Padding(4)
        Me.sprSalari.Name = "sprSalari"
        Me.sprSalari.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprSalari.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprSalari_Sheet1})
        Me.sprSalari.Size = New System.Drawing.Size(1136, 150)
        Me.sprSalari.TabIndex = 488
        TipAppearance44.BackColor = System.Drawing.SystemColors.Info
        TipAppearance44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance44.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprSalari.TextTipAppearance = TipAppearance44
        '
        'sprSalari_Sheet1
        '
        Me.sprSalari_Sheet1.Reset()
        Me.sprSalari_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprSalari_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprSalari_Sheet1.ColumnCount = 6
        Me.sprSalari_Sheet1.RowCount = 1
        Me.sprSalari_Sheet1.Cells.Get(0, 0).Note = resources.GetString("resource.Note11")
        Me.sprSalari_Sheet1.ColumnHeader.Cells.Get(0, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprSalari_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Name and address of the employer "
        Me.sprSalari_Sheet1.ColumnHeader.Cells.Get(0, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprSalari_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Period of employment  "
        Me.sprSalari_Sheet1.ColumnHeader.Cells.Get(0, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprSalari_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Amount of salary received "
        Me.sprSalari_Sheet1.ColumnHeader.Cells.Get(0, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprSalari_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Income from house property"
        Me.sprSalari_Sheet1.ColumnHeader.Cells.Get(0, 4).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprSalari_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Income from sources other than salary and income from house property"
        Me.sprSalari_Sheet1.ColumnHeader.Cells.Get(0, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprSalari_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Estimated total income"
        Me.sprSalari_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprSalari_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprSalari_Sheet1.ColumnHeader.Rows.Get(0).Height = 55.0!
        TextCellType14.MaxLength = 0
        TextCellType14.Multiline = True
        TextCellType14.WordWrap = True
        Me.sprSalari_Sheet1.Columns.Get(0).CellType = TextCellType14
        Me.sprSalari_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprSalari_Sheet1.Columns.Get(0).Label = "Name and address of the employer "
        Me.sprSalari_Sheet1.Columns.Get(0).Width = 294.0!
        TextCellType15.MaxLength = 500
        TextCellType15.Multiline = True
        TextCellType15.WordWrap = True
        Me.sprSalari_Sheet1.Columns.Get(1).CellType = TextCellType15
        Me.sprSalari_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSalari_Sheet1.Columns.Get(1).Label = "Period of employment  "
        Me.sprSalari_Sheet1.Columns.Get(1).Width = 91.0!
        NumberCellType14.DecimalPlaces = 0
        NumberCellType14.MaximumValue = 99999999999999.0R
        NumberCellType14.MinimumValue = -99999999999999.0R
        Me.sprSalari_Sheet1.Columns.Get(2).CellType = NumberCellType14
        Me.sprSalari_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSalari_Sheet1.Columns.Get(2).Label = "Amount of salary received "
        Me.sprSalari_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprSalari_Sheet1.Columns.Get(2).Width = 98.0!
        NumberCellType15.DecimalPlaces = 0
        NumberCellType15.MaximumValue = 99999999999999.0R
        NumberCellType15.MinimumValue = -99999999999999.0R
        Me.sprSalari_Sheet1.Columns.Get(3).CellType = NumberCellType15
        Me.sprSalari_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSalari_Sheet1.Columns.Get(3).Label = "Income from house property"
        Me.sprSalari_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprSalari_Sheet1.Columns.Get(3).Width = 94.0!
        NumberCellType16.DecimalPlaces = 0
        NumberCellType16.MaximumValue = 99999999999999.0R
        NumberCellType16.MinimumValue = -99999999999999.0R
        Me.sprSalari_Sheet1.Columns.Get(4).CellType = NumberCellType16
        Me.sprSalari_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSalari_Sheet1.Columns.Get(4).Label = "Income from sources other than salary and income from house property"
        Me.sprSalari_Sheet1.Columns.Get(4).Width = 123.0!
        NumberCellType17.DecimalPlaces = 0
        NumberCellType17.MaximumValue = 99999999999999.0R
        NumberCellType17.MinimumValue = -99999999999999.0R
        Me.sprSalari_Sheet1.Columns.Get(5).CellType = NumberCellType17
        Me.sprSalari_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSalari_Sheet1.Columns.Get(5).Label = "Estimated total income"
        Me.sprSalari_Sheet1.Columns.Get(5).Width = 90.0!
        Me.sprSalari_Sheet1.DataAutoCellTypes = False
        Me.sprSalari_Sheet1.DataAutoHeadings = False
        Me.sprSalari_Sheet1.DataAutoSizeColumns = False
        Me.sprSalari_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.White
        Me.sprSalari_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprSalari_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprSalari_Sheet1.RowHeader.Cells.Get(0, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprSalari_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprSalari_Sheet1.RowHeader.Columns.Get(0).Width = 31.0!
        Me.sprSalari_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprSalari_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprSalari_Sheet1.Rows.Get(0).Height = 60.0!
        Me.sprSalari_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprSalari_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprSalari_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.sprAnnIA)
        Me.GroupBox4.Controls.Add(Me.btnPreviewAnnexureIA)
        Me.GroupBox4.Controls.Add(Me.Label81)
        Me.GroupBox4.Controls.Add(Me.Label82)
        Me.GroupBox4.Controls.Add(Me.Label83)
        Me.GroupBox4.Controls.Add(Me.Label84)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 334)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox4.Size = New System.Drawing.Size(1127, 299)
        Me.GroupBox4.TabIndex = 486
        Me.GroupBox4.TabStop = False
        '
        'sprAnnIA
        '
        Me.sprAnnIA.About = "3.0.2004.2005"
        Me.sprAnnIA.AccessibleDescription = "sprAnnIA, Sheet1, Row 0, Column 0, "
        Me.sprAnnIA.BackColor = System.Drawing.Color.Transparent
        Me.sprAnnIA.EditModeReplace = True
        Me.sprAnnIA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAnnIA.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprAnnIA.Location = New System.Drawing.Point(28, 110)
        Me.sprAnnIA.Margin = New System.Windows.Forms.Padding(4)
        Me.sprAnnIA.Name = "sprAnnIA"
        Me.sprAnnIA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprAnnIA.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprAnnIA_Sheet1})
        Me.sprAnnIA.Size = New System.Drawing.Size(1060, 182)
        Me.sprAnnIA.TabIndex = 2
        TipAppearance45.BackColor = System.Drawing.SystemColors.Info
        TipAppearance45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance45.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprAnnIA.TextTipAppearance = TipAppearance45
        '
        'sprAnnIA_Sheet1
        '
        Me.sprAnnIA_Sheet1.Reset()
        Me.sprAnnIA_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprAnnIA_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprAnnIA_Sheet1.ColumnCount = 2
        Me.sprAnnIA_Sheet1.RowCount = 5
        Me.sprAnnIA_Sheet1.ColumnHeader.Cells.Get(0, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprAnnIA_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Nature of Payment"
        Me.sprAnnIA_Sheet1.ColumnHeader.Cells.Get(0, 1).BackColor = System.Drawing.Color.Transparent
        Me.sprAnnIA_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Estimated amount of incomes/sum to be received"
        Me.sprAnnIA_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprAnnIA_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprAnnIA_Sheet1.ColumnHeader.Rows.Get(0).Height = 37.0!
        TextCellType16.MaxLength = 0
        TextCellType16.Multiline = True
        TextCellType16.WordWrap = True
        Me.sprAnnIA_Sheet1.Columns.Get(0).CellType = TextCellType16
        Me.sprAnnIA_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprAnnIA_Sheet1.Columns.Get(0).Label = "Nature of Payment"
        Me.sprAnnIA_Sheet1.Columns.Get(0).Width = 543.0!
        NumberCellType18.DecimalPlaces = 0
        NumberCellType18.MaximumValue = 99999999999999.0R
        NumberCellType18.MinimumValue = -99999999999999.0R
        Me.sprAnnIA_Sheet1.Columns.Get(1).CellType = NumberCellType18
        Me.sprAnnIA_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprAnnIA_Sheet1.Columns.Get(1).Label = "Estimated amount of incomes/sum to be received"
        Me.sprAnnIA_Sheet1.Columns.Get(1).Width = 193.0!
        Me.sprAnnIA_Sheet1.DataAutoCellTypes = False
        Me.sprAnnIA_Sheet1.DataAutoHeadings = False
        Me.sprAnnIA_Sheet1.DataAutoSizeColumns = False
        Me.sprAnnIA_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.White
        Me.sprAnnIA_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprAnnIA_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprAnnIA_Sheet1.RowHeader.Cells.Get(0, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprAnnIA_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprAnnIA_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprAnnIA_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprAnnIA_Sheet1.Rows.Get(0).Height = 21.0!
        Me.sprAnnIA_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprAnnIA_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprAnnIA_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'btnPreviewAnnexureIA
        '
        Me.btnPreviewAnnexureIA.BackColor = System.Drawing.Color.Transparent
        Me.btnPreviewAnnexureIA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPreviewAnnexureIA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPreviewAnnexureIA.Image = CType(resources.GetObject("btnPreviewAnnexureIA.Image"), System.Drawing.Image)
        Me.btnPreviewAnnexureIA.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPreviewAnnexureIA.Location = New System.Drawing.Point(7, 9)
        Me.btnPreviewAnnexureIA.Margin = New System.Windows.Forms.Padding(4)
        Me.btnPreviewAnnexureIA.Name = "btnPreviewAnnexureIA"
        Me.btnPreviewAnnexureIA.Size = New System.Drawing.Size(137, 31)
        Me.btnPreviewAnnexureIA.TabIndex = 395
        Me.btnPreviewAnnexureIA.Text = "Preview / Print"
        Me.btnPreviewAnnexureIA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPreviewAnnexureIA.UseVisualStyleBackColor = False
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label81.Location = New System.Drawing.Point(399, 38)
        Me.Label81.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(306, 19)
        Me.Label81.TabIndex = 391
        Me.Label81.Text = "[For the purpose of tax deduction at source]"
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label82.Location = New System.Drawing.Point(457, 85)
        Me.Label82.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(117, 23)
        Me.Label82.TabIndex = 394
        Me.Label82.Text = "SCHEDULE"
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label83.Location = New System.Drawing.Point(192, 59)
        Me.Label83.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(802, 19)
        Me.Label83.TabIndex = 393
        Me.Label83.Text = "Please furnish the particulars in the Schedule below in respect of the payments f" & _
    "or which the certificate is sought, —"
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label84.Location = New System.Drawing.Point(459, 18)
        Me.Label84.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(133, 19)
        Me.Label84.TabIndex = 392
        Me.Label84.Text = "ANNEXURE  I-A"
        '
        'txtAddress2
        '
        Me.txtAddress2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAddress2.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddress2.Location = New System.Drawing.Point(765, 2000)
        Me.txtAddress2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAddress2.Name = "txtAddress2"
        Me.txtAddress2.Size = New System.Drawing.Size(319, 26)
        Me.txtAddress2.TabIndex = 472
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.Location = New System.Drawing.Point(679, 1974)
        Me.Label56.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(73, 19)
        Me.Label56.TabIndex = 482
        Me.Label56.Text = "Address :"
        '
        'txtAddress1
        '
        Me.txtAddress1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAddress1.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddress1.Location = New System.Drawing.Point(765, 1970)
        Me.txtAddress1.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAddress1.Name = "txtAddress1"
        Me.txtAddress1.Size = New System.Drawing.Size(319, 26)
        Me.txtAddress1.TabIndex = 471
        '
        'txtDate
        '
        Me.txtDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDate.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDate.Location = New System.Drawing.Point(501, 1977)
        Me.txtDate.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDate.Mask = "##/##/####"
        Me.txtDate.Name = "txtDate"
        Me.txtDate.Size = New System.Drawing.Size(111, 26)
        Me.txtDate.TabIndex = 470
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label101.Location = New System.Drawing.Point(451, 1979)
        Me.Label101.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(41, 19)
        Me.Label101.TabIndex = 481
        Me.Label101.Text = "Date"
        '
        'txtplace
        '
        Me.txtplace.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtplace.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtplace.Location = New System.Drawing.Point(115, 1977)
        Me.txtplace.Margin = New System.Windows.Forms.Padding(4)
        Me.txtplace.Name = "txtplace"
        Me.txtplace.Size = New System.Drawing.Size(318, 26)
        Me.txtplace.TabIndex = 469
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label102.Location = New System.Drawing.Point(60, 1979)
        Me.Label102.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(52, 19)
        Me.Label102.TabIndex = 480
        Me.Label102.Text = "Place:"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.Location = New System.Drawing.Point(60, 1948)
        Me.Label55.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(442, 19)
        Me.Label55.TabIndex = 479
        Me.Label55.Text = "I further declare that what is stated in this application is correct."
        '
        'labVerification
        '
        Me.labVerification.AutoSize = True
        Me.labVerification.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labVerification.Location = New System.Drawing.Point(49, 1905)
        Me.labVerification.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labVerification.Name = "labVerification"
        Me.labVerification.Size = New System.Drawing.Size(985, 38)
        Me.labVerification.TabIndex = 478
        Me.labVerification.Text = resources.GetString("labVerification.Text")
        '
        'labTrustVeri3
        '
        Me.labTrustVeri3.AutoSize = True
        Me.labTrustVeri3.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labTrustVeri3.Location = New System.Drawing.Point(49, 1861)
        Me.labTrustVeri3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labTrustVeri3.Name = "labTrustVeri3"
        Me.labTrustVeri3.Size = New System.Drawing.Size(971, 38)
        Me.labTrustVeri3.TabIndex = 477
        Me.labTrustVeri3.Text = resources.GetString("labTrustVeri3.Text")
        '
        'txtVerificationTrust
        '
        Me.txtVerificationTrust.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVerificationTrust.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVerificationTrust.Location = New System.Drawing.Point(711, 1830)
        Me.txtVerificationTrust.Margin = New System.Windows.Forms.Padding(4)
        Me.txtVerificationTrust.Name = "txtVerificationTrust"
        Me.txtVerificationTrust.Size = New System.Drawing.Size(374, 26)
        Me.txtVerificationTrust.TabIndex = 468
        '
        'labTrustVeri2
        '
        Me.labTrustVeri2.AutoSize = True
        Me.labTrustVeri2.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labTrustVeri2.Location = New System.Drawing.Point(512, 1831)
        Me.labTrustVeri2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labTrustVeri2.Name = "labTrustVeri2"
        Me.labTrustVeri2.Size = New System.Drawing.Size(191, 19)
        Me.labTrustVeri2.TabIndex = 476
        Me.labTrustVeri2.Text = " the trustee / co-trustee of "
        '
        'txtVerificationTrustee
        '
        Me.txtVerificationTrustee.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVerificationTrustee.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVerificationTrustee.Location = New System.Drawing.Point(79, 1831)
        Me.txtVerificationTrustee.Margin = New System.Windows.Forms.Padding(4)
        Me.txtVerificationTrustee.Name = "txtVerificationTrustee"
        Me.txtVerificationTrustee.Size = New System.Drawing.Size(425, 26)
        Me.txtVerificationTrustee.TabIndex = 467
        '
        'labTrustVeri1
        '
        Me.labTrustVeri1.AutoSize = True
        Me.labTrustVeri1.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labTrustVeri1.Location = New System.Drawing.Point(60, 1831)
        Me.labTrustVeri1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labTrustVeri1.Name = "labTrustVeri1"
        Me.labTrustVeri1.Size = New System.Drawing.Size(18, 19)
        Me.labTrustVeri1.TabIndex = 475
        Me.labTrustVeri1.Text = "I,"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.Location = New System.Drawing.Point(47, 1766)
        Me.Label50.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(779, 57)
        Me.Label50.TabIndex = 474
        Me.Label50.Text = resources.GetString("Label50.Text")
        '
        'txtExemptIncomeDetails
        '
        Me.txtExemptIncomeDetails.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtExemptIncomeDetails.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtExemptIncomeDetails.Location = New System.Drawing.Point(797, 1717)
        Me.txtExemptIncomeDetails.Margin = New System.Windows.Forms.Padding(4)
        Me.txtExemptIncomeDetails.Multiline = True
        Me.txtExemptIncomeDetails.Name = "txtExemptIncomeDetails"
        Me.txtExemptIncomeDetails.Size = New System.Drawing.Size(287, 35)
        Me.txtExemptIncomeDetails.TabIndex = 466
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.Location = New System.Drawing.Point(47, 1717)
        Me.Label49.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(719, 38)
        Me.Label49.TabIndex = 473
        Me.Label49.Text = "(xv) Details of income claimed to be exempt and not included in the total income " & _
    "(please append a           " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "        note giving reason for claiming such exemption" & _
    ")"
        '
        'mskTCSDate
        '
        Me.mskTCSDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskTCSDate.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskTCSDate.Location = New System.Drawing.Point(596, 1684)
        Me.mskTCSDate.Margin = New System.Windows.Forms.Padding(4)
        Me.mskTCSDate.Mask = "##/##/####"
        Me.mskTCSDate.Name = "mskTCSDate"
        Me.mskTCSDate.Size = New System.Drawing.Size(121, 26)
        Me.mskTCSDate.TabIndex = 454
        '
        'mskTDSDate
        '
        Me.mskTDSDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskTDSDate.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskTDSDate.Location = New System.Drawing.Point(596, 1657)
        Me.mskTDSDate.Margin = New System.Windows.Forms.Padding(4)
        Me.mskTDSDate.Mask = "##/##/####"
        Me.mskTDSDate.Name = "mskTDSDate"
        Me.mskTDSDate.Size = New System.Drawing.Size(121, 26)
        Me.mskTDSDate.TabIndex = 453
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(241, 1685)
        Me.Label48.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(38, 19)
        Me.Label48.TabIndex = 465
        Me.Label48.Text = "TCS"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(240, 1658)
        Me.Label47.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(39, 19)
        Me.Label47.TabIndex = 464
        Me.Label47.Text = "TDS"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(240, 1631)
        Me.Label46.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(90, 19)
        Me.Label46.TabIndex = 463
        Me.Label46.Text = "Advance tax"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(545, 1601)
        Me.Label45.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(268, 19)
        Me.Label45.TabIndex = 462
        Me.Label45.Text = "Date of payment/deduction/collection"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(225, 1601)
        Me.Label44.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(152, 19)
        Me.Label44.TabIndex = 461
        Me.Label44.Text = "Nature of prepaid tax"
        '
        'mskAdvanceTaxDate
        '
        Me.mskAdvanceTaxDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskAdvanceTaxDate.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskAdvanceTaxDate.Location = New System.Drawing.Point(596, 1630)
        Me.mskAdvanceTaxDate.Margin = New System.Windows.Forms.Padding(4)
        Me.mskAdvanceTaxDate.Mask = "##/##/####"
        Me.mskAdvanceTaxDate.Name = "mskAdvanceTaxDate"
        Me.mskAdvanceTaxDate.Size = New System.Drawing.Size(121, 26)
        Me.mskAdvanceTaxDate.TabIndex = 452
        '
        'mskAYPayment
        '
        Me.mskAYPayment.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskAYPayment.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskAYPayment.Location = New System.Drawing.Point(795, 1435)
        Me.mskAYPayment.Margin = New System.Windows.Forms.Padding(4)
        Me.mskAYPayment.Mask = "####-####"
        Me.mskAYPayment.Name = "mskAYPayment"
        Me.mskAYPayment.Size = New System.Drawing.Size(290, 26)
        Me.mskAYPayment.TabIndex = 448
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(75, 1482)
        Me.Label43.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(282, 19)
        Me.Label43.TabIndex = 460
        Me.Label43.Text = "(give the computation and basis thereof)"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(47, 1575)
        Me.Label38.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(987, 19)
        Me.Label38.TabIndex = 459
        Me.Label38.Text = "(xiv) Details of payment of advance-tax and tax already deducted/collected for th" & _
    "e assessment year relevant to the current previous year till date."
        '
        'txtTaxToBePaid
        '
        Me.txtTaxToBePaid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTaxToBePaid.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTaxToBePaid.Location = New System.Drawing.Point(795, 1535)
        Me.txtTaxToBePaid.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTaxToBePaid.Name = "txtTaxToBePaid"
        Me.txtTaxToBePaid.Size = New System.Drawing.Size(290, 26)
        Me.txtTaxToBePaid.TabIndex = 451
        Me.txtTaxToBePaid.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(47, 1536)
        Me.Label39.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(610, 19)
        Me.Label39.TabIndex = 458
        Me.Label39.Text = "(xiii) How the liability mentioned in col. (ix) and col. (xii) is proposed to be " & _
    "discharged?"
        '
        'txtTotalTax
        '
        Me.txtTotalTax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalTax.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalTax.Location = New System.Drawing.Point(795, 1506)
        Me.txtTotalTax.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTotalTax.Name = "txtTotalTax"
        Me.txtTotalTax.Size = New System.Drawing.Size(290, 26)
        Me.txtTotalTax.TabIndex = 450
        Me.txtTotalTax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(47, 1509)
        Me.Label40.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(425, 19)
        Me.Label40.TabIndex = 457
        Me.Label40.Text = "(xii) Total tax including interest payable on the income at (xi)"
        '
        'txtTotalIncome
        '
        Me.txtTotalIncome.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalIncome.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalIncome.Location = New System.Drawing.Point(795, 1463)
        Me.txtTotalIncome.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTotalIncome.Name = "txtTotalIncome"
        Me.txtTotalIncome.Size = New System.Drawing.Size(290, 26)
        Me.txtTotalIncome.TabIndex = 449
        Me.txtTotalIncome.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(47, 1462)
        Me.Label41.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(720, 19)
        Me.Label41.TabIndex = 456
        Me.Label41.Text = "(xi)  Estimated total income of the pervious year relevant to the assessment year" & _
    " referred to in (x) above."
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(47, 1435)
        Me.Label42.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(348, 19)
        Me.Label42.TabIndex = 455
        Me.Label42.Text = "(x) Assessment year to which the payments relate."
        '
        'sprPointIX
        '
        Me.sprPointIX.About = "3.0.2004.2005"
        Me.sprPointIX.AccessibleDescription = "sprPointIX, Sheet1, Row 0, Column 0, "
        Me.sprPointIX.BackColor = System.Drawing.Color.Transparent
        Me.sprPointIX.EditModeReplace = True
        Me.sprPointIX.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPointIX.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprPointIX.Location = New System.Drawing.Point(17, 1242)
        Me.sprPointIX.Margin = New System.Windows.Forms.Padding(4)
        Me.sprPointIX.Name = "sprPointIX"
        Me.sprPointIX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprPointIX.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprPointIX_Sheet1})
        Me.sprPointIX.Size = New System.Drawing.Size(1147, 186)
        Me.sprPointIX.TabIndex = 441
        TipAppearance46.BackColor = System.Drawing.SystemColors.Info
        TipAppearance46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance46.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprPointIX.TextTipAppearance = TipAppearance46
        '
        'sprPointIX_Sheet1
        '
        Me.sprPointIX_Sheet1.Reset()
        Me.sprPointIX_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprPointIX_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprPointIX_Sheet1.ColumnCount = 6
        Me.sprPointIX_Sheet1.ColumnHeader.RowCount = 2
        Me.sprPointIX_Sheet1.RowCount = 3
        Me.sprPointIX_Sheet1.ColumnHeader.Cells.Get(0, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprPointIX_Sheet1.ColumnHeader.Cells.Get(0, 0).RowSpan = 2
        Me.sprPointIX_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Assessment Year/ period"
        Me.sprPointIX_Sheet1.ColumnHeader.Cells.Get(0, 1).BackColor = System.Drawing.Color.Transparent
        Me.sprPointIX_Sheet1.ColumnHeader.Cells.Get(0, 1).ColumnSpan = 4
        Me.sprPointIX_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Liability under the Income-tax Act, 1961"
        Me.sprPointIX_Sheet1.ColumnHeader.Cells.Get(0, 4).BackColor = System.Drawing.Color.Transparent
        Me.sprPointIX_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Credit claimed for tax deduction at source."
        Me.sprPointIX_Sheet1.ColumnHeader.Cells.Get(0, 5).BackColor = System.Drawing.Color.Transparent
        Me.sprPointIX_Sheet1.ColumnHeader.Cells.Get(0, 5).RowSpan = 2
        Me.sprPointIX_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Amount payable under the Wealth-tax Act, 1957"
        Me.sprPointIX_Sheet1.ColumnHeader.Cells.Get(1, 1).BackColor = System.Drawing.Color.Transparent
        Me.sprPointIX_Sheet1.ColumnHeader.Cells.Get(1, 1).Value = "Amount payable in respect of advance-tax"
        Me.sprPointIX_Sheet1.ColumnHeader.Cells.Get(1, 2).BackColor = System.Drawing.Color.Transparent
        Me.sprPointIX_Sheet1.ColumnHeader.Cells.Get(1, 2).Value = "Amount payable for self- assessment tax"
        Me.sprPointIX_Sheet1.ColumnHeader.Cells.Get(1, 3).BackColor = System.Drawing.Color.Transparent
        Me.sprPointIX_Sheet1.ColumnHeader.Cells.Get(1, 3).Value = "Amount for which notice of demand under section 156 has been served but not paid."
        Me.sprPointIX_Sheet1.ColumnHeader.Cells.Get(1, 4).BackColor = System.Drawing.Color.Transparent
        Me.sprPointIX_Sheet1.ColumnHeader.Cells.Get(1, 4).Value = "Amount payable as deductor or collector which had become due but not paid."
        Me.sprPointIX_Sheet1.ColumnHeader.Cells.Get(1, 5).Value = "In percentage to amount stated in(1)"
        Me.sprPointIX_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprPointIX_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprPointIX_Sheet1.ColumnHeader.Rows.Get(0).Height = 27.0!
        Me.sprPointIX_Sheet1.ColumnHeader.Rows.Get(1).Height = 57.0!
        TextCellType17.Multiline = True
        TextCellType17.WordWrap = True
        Me.sprPointIX_Sheet1.Columns.Get(0).CellType = TextCellType17
        Me.sprPointIX_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprPointIX_Sheet1.Columns.Get(0).Width = 90.0!
        NumberCellType19.DecimalPlaces = 0
        NumberCellType19.MaximumValue = 99999999999999.0R
        NumberCellType19.MinimumValue = -99999999999999.0R
        Me.sprPointIX_Sheet1.Columns.Get(1).CellType = NumberCellType19
        Me.sprPointIX_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprPointIX_Sheet1.Columns.Get(1).Label = "Amount payable in respect of advance-tax"
        Me.sprPointIX_Sheet1.Columns.Get(1).Width = 118.0!
        NumberCellType20.DecimalPlaces = 0
        NumberCellType20.MaximumValue = 99999999999999.0R
        NumberCellType20.MinimumValue = -99999999999999.0R
        Me.sprPointIX_Sheet1.Columns.Get(2).CellType = NumberCellType20
        Me.sprPointIX_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprPointIX_Sheet1.Columns.Get(2).Label = "Amount payable for self- assessment tax"
        Me.sprPointIX_Sheet1.Columns.Get(2).Width = 111.0!
        NumberCellType21.DecimalPlaces = 0
        NumberCellType21.MaximumValue = 99999999999999.0R
        NumberCellType21.MinimumValue = -99999999999999.0R
        Me.sprPointIX_Sheet1.Columns.Get(3).CellType = NumberCellType21
        Me.sprPointIX_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprPointIX_Sheet1.Columns.Get(3).Label = "Amount for which notice of demand under section 156 has been served but not paid."
        Me.sprPointIX_Sheet1.Columns.Get(3).Width = 200.0!
        NumberCellType22.DecimalPlaces = 0
        NumberCellType22.MaximumValue = 99999999999999.0R
        NumberCellType22.MinimumValue = -99999999999999.0R
        Me.sprPointIX_Sheet1.Columns.Get(4).CellType = NumberCellType22
        Me.sprPointIX_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprPointIX_Sheet1.Columns.Get(4).Label = "Amount payable as deductor or collector which had become due but not paid."
        Me.sprPointIX_Sheet1.Columns.Get(4).Width = 184.0!
        NumberCellType23.DecimalPlaces = 0
        NumberCellType23.MaximumValue = 99999999999999.0R
        NumberCellType23.MinimumValue = -99999999999999.0R
        Me.sprPointIX_Sheet1.Columns.Get(5).CellType = NumberCellType23
        Me.sprPointIX_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprPointIX_Sheet1.Columns.Get(5).Label = "In percentage to amount stated in(1)"
        Me.sprPointIX_Sheet1.Columns.Get(5).Width = 97.0!
        Me.sprPointIX_Sheet1.DataAutoCellTypes = False
        Me.sprPointIX_Sheet1.DataAutoHeadings = False
        Me.sprPointIX_Sheet1.DataAutoSizeColumns = False
        Me.sprPointIX_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.White
        Me.sprPointIX_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprPointIX_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprPointIX_Sheet1.RowHeader.Cells.Get(0, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprPointIX_Sheet1.RowHeader.Cells.Get(1, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprPointIX_Sheet1.RowHeader.Cells.Get(2, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprPointIX_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprPointIX_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprPointIX_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprPointIX_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprPointIX_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprPointIX_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(75, 1220)
        Me.Label37.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(596, 19)
        Me.Label37.TabIndex = 442
        Me.Label37.Text = "(ix) Details of existing liability under Income-tax Act, 1961 and Wealth-tax Act," & _
    " 1957:"
        '
        'sprPointVIII
        '
        Me.sprPointVIII.About = "3.0.2004.2005"
        Me.sprPointVIII.AccessibleDescription = "sprPointVIII, Sheet1, Row 0, Column 0, "
        Me.sprPointVIII.BackColor = System.Drawing.Color.Transparent
        Me.sprPointVIII.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPointVIII.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprPointVIII.Location = New System.Drawing.Point(16, 1024)
        Me.sprPointVIII.Margin = New System.Windows.Forms.Padding(4)
        Me.sprPointVIII.Name = "sprPointVIII"
        Me.sprPointVIII.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprPointVIII.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprPointVIII_Sheet1})
        Me.sprPointVIII.Size = New System.Drawing.Size(1119, 191)
        Me.sprPointVIII.TabIndex = 440
        TipAppearance47.BackColor = System.Drawing.SystemColors.Info
        TipAppearance47.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance47.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprPointVIII.TextTipAppearance = TipAppearance47
        '
        'sprPointVIII_Sheet1
        '
        Me.sprPointVIII_Sheet1.Reset()
        Me.sprPointVIII_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprPointVIII_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprPointVIII_Sheet1.ColumnCount = 6
        Me.sprPointVIII_Sheet1.ColumnHeader.RowCount = 2
        Me.sprPointVIII_Sheet1.RowCount = 3
        Me.sprPointVIII_Sheet1.ColumnHeader.Cells.Get(0, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprPointVIII_Sheet1.ColumnHeader.Cells.Get(0, 0).RowSpan = 2
        Me.sprPointVIII_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Previous Year"
        Me.sprPointVIII_Sheet1.ColumnHeader.Cells.Get(0, 1).BackColor = System.Drawing.Color.Transparent
        Me.sprPointVIII_Sheet1.ColumnHeader.Cells.Get(0, 1).RowSpan = 2
        Me.sprPointVIII_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Gross sales, turnover receipt of business or profession"
        Me.sprPointVIII_Sheet1.ColumnHeader.Cells.Get(0, 2).BackColor = System.Drawing.Color.Transparent
        Me.sprPointVIII_Sheet1.ColumnHeader.Cells.Get(0, 2).ColumnSpan = 2
        Me.sprPointVIII_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Gross Profit"
        Me.sprPointVIII_Sheet1.ColumnHeader.Cells.Get(0, 3).BackColor = System.Drawing.Color.Transparent
        Me.sprPointVIII_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Credit claimed for tax deduction at source."
        Me.sprPointVIII_Sheet1.ColumnHeader.Cells.Get(0, 4).BackColor = System.Drawing.Color.Transparent
        Me.sprPointVIII_Sheet1.ColumnHeader.Cells.Get(0, 4).ColumnSpan = 2
        Me.sprPointVIII_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Net Profit"
        Me.sprPointVIII_Sheet1.ColumnHeader.Cells.Get(0, 5).BackColor = System.Drawing.Color.Transparent
        Me.sprPointVIII_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Tax paid by way of self assessment tax"
        Me.sprPointVIII_Sheet1.ColumnHeader.Cells.Get(1, 2).BackColor = System.Drawing.Color.Transparent
        Me.sprPointVIII_Sheet1.ColumnHeader.Cells.Get(1, 2).Value = "In rupees"
        Me.sprPointVIII_Sheet1.ColumnHeader.Cells.Get(1, 3).BackColor = System.Drawing.Color.Transparent
        Me.sprPointVIII_Sheet1.ColumnHeader.Cells.Get(1, 3).Value = "In percentage to amount stated in"
        Me.sprPointVIII_Sheet1.ColumnHeader.Cells.Get(1, 4).BackColor = System.Drawing.Color.Transparent
        Me.sprPointVIII_Sheet1.ColumnHeader.Cells.Get(1, 4).Value = "In rupees"
        Me.sprPointVIII_Sheet1.ColumnHeader.Cells.Get(1, 5).BackColor = System.Drawing.Color.Transparent
        Me.sprPointVIII_Sheet1.ColumnHeader.Cells.Get(1, 5).Value = "In percentage to amount stated in(1)"
        Me.sprPointVIII_Sheet1.ColumnHeader.Rows.Get(0).Height = 54.0!
        Me.sprPointVIII_Sheet1.ColumnHeader.Rows.Get(1).Height = 32.0!
        TextCellType18.Multiline = True
        TextCellType18.WordWrap = True
        Me.sprPointVIII_Sheet1.Columns.Get(0).CellType = TextCellType18
        Me.sprPointVIII_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprPointVIII_Sheet1.Columns.Get(0).Width = 135.0!
        NumberCellType24.DecimalPlaces = 0
        NumberCellType24.MaximumValue = 99999999999999.0R
        NumberCellType24.MinimumValue = -99999999999999.0R
        Me.sprPointVIII_Sheet1.Columns.Get(1).CellType = NumberCellType24
        Me.sprPointVIII_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprPointVIII_Sheet1.Columns.Get(1).Width = 140.0!
        NumberCellType25.DecimalPlaces = 0
        NumberCellType25.MaximumValue = 99999999999999.0R
        NumberCellType25.MinimumValue = -99999999999999.0R
        Me.sprPointVIII_Sheet1.Columns.Get(2).CellType = NumberCellType25
        Me.sprPointVIII_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprPointVIII_Sheet1.Columns.Get(2).Label = "In rupees"
        Me.sprPointVIII_Sheet1.Columns.Get(2).Width = 132.0!
        PercentCellType4.DecimalPlaces = 2
        PercentCellType4.MaximumValue = 9999.99R
        PercentCellType4.MinimumValue = -9999.99R
        Me.sprPointVIII_Sheet1.Columns.Get(3).CellType = PercentCellType4
        Me.sprPointVIII_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPointVIII_Sheet1.Columns.Get(3).Label = "In percentage to amount stated in"
        Me.sprPointVIII_Sheet1.Columns.Get(3).Width = 119.0!
        NumberCellType26.DecimalPlaces = 0
        NumberCellType26.MaximumValue = 99999999999999.0R
        NumberCellType26.MinimumValue = -99999999999999.0R
        Me.sprPointVIII_Sheet1.Columns.Get(4).CellType = NumberCellType26
        Me.sprPointVIII_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprPointVIII_Sheet1.Columns.Get(4).Label = "In rupees"
        Me.sprPointVIII_Sheet1.Columns.Get(4).Width = 134.0!
        PercentCellType5.DecimalPlaces = 2
        PercentCellType5.MaximumValue = 9999.99R
        PercentCellType5.MinimumValue = -9999.99R
        Me.sprPointVIII_Sheet1.Columns.Get(5).CellType = PercentCellType5
        Me.sprPointVIII_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPointVIII_Sheet1.Columns.Get(5).Label = "In percentage to amount stated in(1)"
        Me.sprPointVIII_Sheet1.Columns.Get(5).Width = 122.0!
        Me.sprPointVIII_Sheet1.DataAutoCellTypes = False
        Me.sprPointVIII_Sheet1.DataAutoHeadings = False
        Me.sprPointVIII_Sheet1.DataAutoSizeColumns = False
        Me.sprPointVIII_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.White
        Me.sprPointVIII_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprPointVIII_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprPointVIII_Sheet1.RowHeader.Cells.Get(0, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprPointVIII_Sheet1.RowHeader.Cells.Get(1, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprPointVIII_Sheet1.RowHeader.Cells.Get(2, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprPointVIII_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprPointVIII_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprPointVIII_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprPointVIII_Sheet1.Rows.Get(0).Height = 22.0!
        Me.sprPointVIII_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprPointVIII_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprPointVIII_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(75, 964)
        Me.Label36.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(927, 57)
        Me.Label36.TabIndex = 439
        Me.Label36.Text = resources.GetString("Label36.Text")
        '
        'sprPointVII
        '
        Me.sprPointVII.About = "3.0.2004.2005"
        Me.sprPointVII.AccessibleDescription = "sprPointVII, Sheet1, Row 0, Column 0, "
        Me.sprPointVII.BackColor = System.Drawing.Color.Transparent
        Me.sprPointVII.EditModeReplace = True
        Me.sprPointVII.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPointVII.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprPointVII.Location = New System.Drawing.Point(16, 810)
        Me.sprPointVII.Margin = New System.Windows.Forms.Padding(4)
        Me.sprPointVII.Name = "sprPointVII"
        Me.sprPointVII.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprPointVII.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprPointVII_Sheet1})
        Me.sprPointVII.Size = New System.Drawing.Size(1111, 150)
        Me.sprPointVII.TabIndex = 435
        TipAppearance48.BackColor = System.Drawing.SystemColors.Info
        TipAppearance48.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance48.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprPointVII.TextTipAppearance = TipAppearance48
        '
        'sprPointVII_Sheet1
        '
        Me.sprPointVII_Sheet1.Reset()
        Me.sprPointVII_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprPointVII_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprPointVII_Sheet1.ColumnCount = 7
        Me.sprPointVII_Sheet1.RowCount = 3
        Me.sprPointVII_Sheet1.ColumnHeader.Cells.Get(0, 0).BackColor = System.Drawing.Color.Transparent
    End Sub
End Class
