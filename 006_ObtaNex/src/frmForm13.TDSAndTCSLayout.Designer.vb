Partial Class frmForm13
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmForm13))
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType2 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType3 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType4 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType5 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType6 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType7 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TipAppearance5 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType9 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType16 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType17 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType18 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType19 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TipAppearance10 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType10 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType11 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim DateTimeCellType5 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim TextCellType12 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TipAppearance11 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType13 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Me.sprPointVII_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Assement Year "
        Me.sprPointVII_Sheet1.ColumnHeader.Cells.Get(0, 1).BackColor = System.Drawing.Color.Transparent
        Me.sprPointVII_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Total payment of tax including interest"
        Me.sprPointVII_Sheet1.ColumnHeader.Cells.Get(0, 2).BackColor = System.Drawing.Color.Transparent
        Me.sprPointVII_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Tax paid by way of Advance tax"
        Me.sprPointVII_Sheet1.ColumnHeader.Cells.Get(0, 3).BackColor = System.Drawing.Color.Transparent
        Me.sprPointVII_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Credit claimed for tax deduction at source."
        Me.sprPointVII_Sheet1.ColumnHeader.Cells.Get(0, 4).BackColor = System.Drawing.Color.Transparent
        Me.sprPointVII_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Credit claimed for tax collection at source."
        Me.sprPointVII_Sheet1.ColumnHeader.Cells.Get(0, 5).BackColor = System.Drawing.Color.Transparent
        Me.sprPointVII_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Tax paid by way of self assessment tax"
        Me.sprPointVII_Sheet1.ColumnHeader.Cells.Get(0, 6).BackColor = System.Drawing.Color.Transparent
        Me.sprPointVII_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "Tax paid in response to notice of demand under section 156"
        Me.sprPointVII_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprPointVII_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprPointVII_Sheet1.ColumnHeader.Rows.Get(0).Height = 50.0!
        TextCellType2.Multiline = True
        TextCellType2.WordWrap = True
        Me.sprPointVII_Sheet1.Columns.Get(0).CellType = TextCellType2
        Me.sprPointVII_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprPointVII_Sheet1.Columns.Get(0).Label = "Assement Year "
        Me.sprPointVII_Sheet1.Columns.Get(0).Width = 90.0!
        NumberCellType2.DecimalPlaces = 0
        NumberCellType2.MaximumValue = 99999999999999.0R
        NumberCellType2.MinimumValue = -99999999999999.0R
        Me.sprPointVII_Sheet1.Columns.Get(1).CellType = NumberCellType2
        Me.sprPointVII_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprPointVII_Sheet1.Columns.Get(1).Label = "Total payment of tax including interest"
        Me.sprPointVII_Sheet1.Columns.Get(1).Width = 117.0!
        NumberCellType3.DecimalPlaces = 0
        NumberCellType3.MaximumValue = 99999999999999.0R
        NumberCellType3.MinimumValue = -99999999999999.0R
        Me.sprPointVII_Sheet1.Columns.Get(2).CellType = NumberCellType3
        Me.sprPointVII_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprPointVII_Sheet1.Columns.Get(2).Label = "Tax paid by way of Advance tax"
        Me.sprPointVII_Sheet1.Columns.Get(2).Width = 88.0!
        NumberCellType4.DecimalPlaces = 0
        NumberCellType4.MaximumValue = 99999999999999.0R
        NumberCellType4.MinimumValue = -99999999999999.0R
        Me.sprPointVII_Sheet1.Columns.Get(3).CellType = NumberCellType4
        Me.sprPointVII_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprPointVII_Sheet1.Columns.Get(3).Label = "Credit claimed for tax deduction at source."
        Me.sprPointVII_Sheet1.Columns.Get(3).Width = 109.0!
        NumberCellType5.DecimalPlaces = 0
        NumberCellType5.MaximumValue = 99999999999999.0R
        NumberCellType5.MinimumValue = -99999999999999.0R
        Me.sprPointVII_Sheet1.Columns.Get(4).CellType = NumberCellType5
        Me.sprPointVII_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprPointVII_Sheet1.Columns.Get(4).Label = "Credit claimed for tax collection at source."
        Me.sprPointVII_Sheet1.Columns.Get(4).Width = 109.0!
        NumberCellType6.DecimalPlaces = 0
        NumberCellType6.MaximumValue = 99999999999999.0R
        NumberCellType6.MinimumValue = -99999999999999.0R
        Me.sprPointVII_Sheet1.Columns.Get(5).CellType = NumberCellType6
        Me.sprPointVII_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprPointVII_Sheet1.Columns.Get(5).Label = "Tax paid by way of self assessment tax"
        Me.sprPointVII_Sheet1.Columns.Get(5).Width = 105.0!
        NumberCellType7.DecimalPlaces = 0
        NumberCellType7.MaximumValue = 99999999999999.0R
        NumberCellType7.MinimumValue = -99999999999999.0R
        Me.sprPointVII_Sheet1.Columns.Get(6).CellType = NumberCellType7
        Me.sprPointVII_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprPointVII_Sheet1.Columns.Get(6).Label = "Tax paid in response to notice of demand under section 156"
        Me.sprPointVII_Sheet1.Columns.Get(6).Width = 152.0!
        Me.sprPointVII_Sheet1.DataAutoCellTypes = False
        Me.sprPointVII_Sheet1.DataAutoHeadings = False
        Me.sprPointVII_Sheet1.DataAutoSizeColumns = False
        Me.sprPointVII_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.White
        Me.sprPointVII_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprPointVII_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprPointVII_Sheet1.RowHeader.Cells.Get(0, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprPointVII_Sheet1.RowHeader.Cells.Get(1, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprPointVII_Sheet1.RowHeader.Cells.Get(2, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprPointVII_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprPointVII_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprPointVII_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprPointVII_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprPointVII_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprPointVII_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(75, 788)
        Me.Label35.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(442, 19)
        Me.Label35.TabIndex = 437
        Me.Label35.Text = "(vii)  Details of tax payment for the last three assessment years:"
        '
        'sprPointVI
        '
        Me.sprPointVI.About = "3.0.2004.2005"
        Me.sprPointVI.AccessibleDescription = "sprPointVI, Sheet1, Row 0, Column 0, "
        Me.sprPointVI.BackColor = System.Drawing.Color.Transparent
        Me.sprPointVI.EditModeReplace = True
        Me.sprPointVI.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPointVI.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprPointVI.Location = New System.Drawing.Point(16, 661)
        Me.sprPointVI.Margin = New System.Windows.Forms.Padding(4)
        Me.sprPointVI.Name = "sprPointVI"
        Me.sprPointVI.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprPointVI.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprPointVI_Sheet1})
        Me.sprPointVI.Size = New System.Drawing.Size(1117, 127)
        Me.sprPointVI.TabIndex = 434
        TipAppearance5.BackColor = System.Drawing.SystemColors.Info
        TipAppearance5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance5.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprPointVI.TextTipAppearance = TipAppearance5
        '
        'sprPointVI_Sheet1
        '
        Me.sprPointVI_Sheet1.Reset()
        Me.sprPointVI_Sheet1.SheetName = "Sheet1"
        Me.sprPointVI_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprPointVI_Sheet1.ColumnCount = 5
        Me.sprPointVI_Sheet1.RowCount = 3
        Me.sprPointVI_Sheet1.ColumnHeader.Cells.Get(0, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprPointVI_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Assement Year "
        Me.sprPointVI_Sheet1.ColumnHeader.Cells.Get(0, 1).BackColor = System.Drawing.Color.Transparent
        Me.sprPointVI_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Total Income as per Return of Income"
        Me.sprPointVI_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Total Income as per latest assessment"
        Me.sprPointVI_Sheet1.ColumnHeader.Cells.Get(0, 3).BackColor = System.Drawing.Color.Transparent
        Me.sprPointVI_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Total tax including interest payable on returned income"
        Me.sprPointVI_Sheet1.ColumnHeader.Cells.Get(0, 4).BackColor = System.Drawing.Color.Transparent
        Me.sprPointVI_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Total tax including interest payable on assessed income"
        Me.sprPointVI_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprPointVI_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprPointVI_Sheet1.ColumnHeader.Rows.Get(0).Height = 34.0!
        TextCellType9.Multiline = True
        TextCellType9.WordWrap = True
        Me.sprPointVI_Sheet1.Columns.Get(0).CellType = TextCellType9
        Me.sprPointVI_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprPointVI_Sheet1.Columns.Get(0).Label = "Assement Year "
        Me.sprPointVI_Sheet1.Columns.Get(0).Width = 109.0!
        NumberCellType16.DecimalPlaces = 0
        NumberCellType16.MaximumValue = 99999999999999.0R
        NumberCellType16.MinimumValue = -99999999999999.0R
        Me.sprPointVI_Sheet1.Columns.Get(1).CellType = NumberCellType16
        Me.sprPointVI_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprPointVI_Sheet1.Columns.Get(1).Label = "Total Income as per Return of Income"
        Me.sprPointVI_Sheet1.Columns.Get(1).Width = 159.0!
        NumberCellType17.DecimalPlaces = 0
        NumberCellType17.MaximumValue = 99999999999999.0R
        NumberCellType17.MinimumValue = -99999999999999.0R
        Me.sprPointVI_Sheet1.Columns.Get(2).CellType = NumberCellType17
        Me.sprPointVI_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprPointVI_Sheet1.Columns.Get(2).Label = "Total Income as per latest assessment"
        Me.sprPointVI_Sheet1.Columns.Get(2).Width = 131.0!
        NumberCellType18.DecimalPlaces = 0
        NumberCellType18.MaximumValue = 99999999999999.0R
        NumberCellType18.MinimumValue = -99999999999999.0R
        Me.sprPointVI_Sheet1.Columns.Get(3).CellType = NumberCellType18
        Me.sprPointVI_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprPointVI_Sheet1.Columns.Get(3).Label = "Total tax including interest payable on returned income"
        Me.sprPointVI_Sheet1.Columns.Get(3).Width = 190.0!
        NumberCellType19.DecimalPlaces = 0
        NumberCellType19.MaximumValue = 99999999999999.0R
        NumberCellType19.MinimumValue = -99999999999999.0R
        Me.sprPointVI_Sheet1.Columns.Get(4).CellType = NumberCellType19
        Me.sprPointVI_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprPointVI_Sheet1.Columns.Get(4).Label = "Total tax including interest payable on assessed income"
        Me.sprPointVI_Sheet1.Columns.Get(4).Width = 193.0!
        Me.sprPointVI_Sheet1.DataAutoCellTypes = False
        Me.sprPointVI_Sheet1.DataAutoHeadings = False
        Me.sprPointVI_Sheet1.DataAutoSizeColumns = False
        Me.sprPointVI_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.White
        Me.sprPointVI_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprPointVI_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprPointVI_Sheet1.RowHeader.Cells.Get(0, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprPointVI_Sheet1.RowHeader.Cells.Get(1, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprPointVI_Sheet1.RowHeader.Cells.Get(2, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprPointVI_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprPointVI_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprPointVI_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprPointVI_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprPointVI_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprPointVI_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(75, 614)
        Me.Label34.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(921, 38)
        Me.Label34.TabIndex = 436
        Me.Label34.Text = resources.GetString("Label34.Text")
        '
        'sprPointV
        '
        Me.sprPointV.About = "3.0.2004.2005"
        Me.sprPointV.AccessibleDescription = "sprPointV, Sheet1, Row 0, Column 0, Section 139"
        Me.sprPointV.AllowDragFill = True
        Me.sprPointV.BackColor = System.Drawing.Color.Transparent
        Me.sprPointV.EditModeReplace = True
        Me.sprPointV.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPointV.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprPointV.Location = New System.Drawing.Point(16, 489)
        Me.sprPointV.Margin = New System.Windows.Forms.Padding(4)
        Me.sprPointV.Name = "sprPointV"
        Me.sprPointV.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprPointV.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprPointV_Sheet1})
        Me.sprPointV.Size = New System.Drawing.Size(1093, 122)
        Me.sprPointV.TabIndex = 433
        TipAppearance10.BackColor = System.Drawing.SystemColors.Info
        TipAppearance10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance10.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprPointV.TextTipAppearance = TipAppearance10
        '
        'sprPointV_Sheet1
        '
        Me.sprPointV_Sheet1.Reset()
        Me.sprPointV_Sheet1.SheetName = "Sheet1"
        Me.sprPointV_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprPointV_Sheet1.ColumnCount = 4
        Me.sprPointV_Sheet1.RowCount = 3
        Me.sprPointV_Sheet1.Cells.Get(0, 0).Value = "Section 139"
        Me.sprPointV_Sheet1.Cells.Get(1, 0).Value = "Section 200"
        Me.sprPointV_Sheet1.Cells.Get(2, 0).Value = "Section 206C"
        Me.sprPointV_Sheet1.ColumnHeader.Cells.Get(0, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprPointV_Sheet1.ColumnHeader.Cells.Get(0, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPointV_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Section under which Statement / Return has become due"
        Me.sprPointV_Sheet1.ColumnHeader.Cells.Get(0, 1).BackColor = System.Drawing.Color.Transparent
        Me.sprPointV_Sheet1.ColumnHeader.Cells.Get(0, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPointV_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Assessment Year / Quarter"
        Me.sprPointV_Sheet1.ColumnHeader.Cells.Get(0, 2).BackColor = System.Drawing.Color.Transparent
        Me.sprPointV_Sheet1.ColumnHeader.Cells.Get(0, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPointV_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Due Date of filing"
        Me.sprPointV_Sheet1.ColumnHeader.Cells.Get(0, 3).BackColor = System.Drawing.Color.Transparent
        Me.sprPointV_Sheet1.ColumnHeader.Cells.Get(0, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPointV_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Reason for not filing"
        Me.sprPointV_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprPointV_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprPointV_Sheet1.ColumnHeader.Rows.Get(0).Height = 34.0!
        Me.sprPointV_Sheet1.Columns.Get(0).BackColor = System.Drawing.Color.WhiteSmoke
        TextCellType10.Multiline = True
        TextCellType10.WordWrap = True
        Me.sprPointV_Sheet1.Columns.Get(0).CellType = TextCellType10
        Me.sprPointV_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprPointV_Sheet1.Columns.Get(0).Label = "Section under which Statement / Return has become due"
        Me.sprPointV_Sheet1.Columns.Get(0).Locked = True
        Me.sprPointV_Sheet1.Columns.Get(0).Width = 185.0!
        TextCellType11.Multiline = True
        TextCellType11.WordWrap = True
        Me.sprPointV_Sheet1.Columns.Get(1).CellType = TextCellType11
        Me.sprPointV_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprPointV_Sheet1.Columns.Get(1).Label = "Assessment Year / Quarter"
        Me.sprPointV_Sheet1.Columns.Get(1).Width = 130.0!
        DateTimeCellType5.Calendar = CType(resources.GetObject("DateTimeCellType5.Calendar"), System.Globalization.Calendar)
        DateTimeCellType5.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType5.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType5.DateDefault = New Date(2014, 10, 15, 17, 43, 50, 0)
        DateTimeCellType5.DateTimeFormat = CType(5, FarPoint.Win.Spread.CellType.DateTimeFormat)
        DateTimeCellType5.TimeDefault = New Date(2014, 10, 15, 17, 43, 50, 0)
        DateTimeCellType5.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprPointV_Sheet1.Columns.Get(2).CellType = DateTimeCellType5
        Me.sprPointV_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprPointV_Sheet1.Columns.Get(2).Label = "Due Date of filing"
        Me.sprPointV_Sheet1.Columns.Get(2).Width = 114.0!
        TextCellType12.MaxLength = 500
        TextCellType12.Multiline = True
        TextCellType12.WordWrap = True
        Me.sprPointV_Sheet1.Columns.Get(3).CellType = TextCellType12
        Me.sprPointV_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprPointV_Sheet1.Columns.Get(3).Label = "Reason for not filing"
        Me.sprPointV_Sheet1.Columns.Get(3).Width = 334.0!
        Me.sprPointV_Sheet1.DataAutoCellTypes = False
        Me.sprPointV_Sheet1.DataAutoHeadings = False
        Me.sprPointV_Sheet1.DataAutoSizeColumns = False
        Me.sprPointV_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.White
        Me.sprPointV_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprPointV_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprPointV_Sheet1.RowHeader.Cells.Get(0, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprPointV_Sheet1.RowHeader.Cells.Get(1, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprPointV_Sheet1.RowHeader.Cells.Get(2, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprPointV_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprPointV_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprPointV_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprPointV_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprPointV_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprPointV_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(75, 464)
        Me.Label33.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(560, 19)
        Me.Label33.TabIndex = 432
        Me.Label33.Text = "(v) Details of returns/statements which have become due but have not been filed :"
        '
        'txtTAN
        '
        Me.txtTAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTAN.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTAN.Location = New System.Drawing.Point(773, 438)
        Me.txtTAN.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTAN.Name = "txtTAN"
        Me.txtTAN.Size = New System.Drawing.Size(337, 26)
        Me.txtTAN.TabIndex = 425
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(75, 438)
        Me.Label32.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(375, 19)
        Me.Label32.TabIndex = 431
        Me.Label32.Text = "(iv) Tax Deduction and Collection Account No. (TAN)"
        '
        'txtPAN
        '
        Me.txtPAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPAN.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPAN.Location = New System.Drawing.Point(773, 410)
        Me.txtPAN.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPAN.Name = "txtPAN"
        Me.txtPAN.Size = New System.Drawing.Size(337, 26)
        Me.txtPAN.TabIndex = 424
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(75, 411)
        Me.Label31.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(232, 19)
        Me.Label31.TabIndex = 430
        Me.Label31.Text = "(iii) Permanent Account Number"
        '
        'txtResidentialStatus
        '
        Me.txtResidentialStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtResidentialStatus.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResidentialStatus.Location = New System.Drawing.Point(773, 382)
        Me.txtResidentialStatus.Margin = New System.Windows.Forms.Padding(4)
        Me.txtResidentialStatus.Name = "txtResidentialStatus"
        Me.txtResidentialStatus.Size = New System.Drawing.Size(337, 26)
        Me.txtResidentialStatus.TabIndex = 423
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(75, 383)
        Me.Label30.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(640, 19)
        Me.Label30.TabIndex = 429
        Me.Label30.Text = "(ii)  Residential status (whether resident / resident but not ordinarily resident" &
    " / non-resident) "
        '
        'txtStatus
        '
        Me.txtStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtStatus.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStatus.Location = New System.Drawing.Point(773, 353)
        Me.txtStatus.Margin = New System.Windows.Forms.Padding(4)
        Me.txtStatus.Name = "txtStatus"
        Me.txtStatus.Size = New System.Drawing.Size(337, 26)
        Me.txtStatus.TabIndex = 422
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(75, 356)
        Me.Label29.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(406, 19)
        Me.Label29.TabIndex = 428
        Me.Label29.Text = "(i)  Status  (state whether individual, HUF, firm, BOI, etc.)."
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(77, 329)
        Me.Label28.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(451, 19)
        Me.Label28.TabIndex = 427
        Me.Label28.Text = "The particulars of my income/other relevant details are as under :"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(23, 327)
        Me.Label22.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(22, 19)
        Me.Label22.TabIndex = 426
        Me.Label22.Text = "2."
        '
        'grpTCS
        '
        Me.grpTCS.Controls.Add(Me.txtGoodsRate)
        Me.grpTCS.Controls.Add(Me.Label16)
        Me.grpTCS.Controls.Add(Me.optLessee)
        Me.grpTCS.Controls.Add(Me.cboNatureOfContract)
        Me.grpTCS.Controls.Add(Me.Label15)
        Me.grpTCS.Controls.Add(Me.Label14)
        Me.grpTCS.Controls.Add(Me.cboGoods)
        Me.grpTCS.Controls.Add(Me.optBuyer)
        Me.grpTCS.Controls.Add(Me.Label13)
        Me.grpTCS.Controls.Add(Me.Label12)
        Me.grpTCS.Controls.Add(Me.Label11)
        Me.grpTCS.Controls.Add(Me.txtSellerAddress)
        Me.grpTCS.Controls.Add(Me.Label10)
        Me.grpTCS.Controls.Add(Me.txtSellerName)
        Me.grpTCS.Controls.Add(Me.Label9)
        Me.grpTCS.Controls.Add(Me.Label17)
        Me.grpTCS.Location = New System.Drawing.Point(663, 117)
        Me.grpTCS.Margin = New System.Windows.Forms.Padding(4)
        Me.grpTCS.Name = "grpTCS"
        Me.grpTCS.Size = New System.Drawing.Size(505, 203)
        Me.grpTCS.TabIndex = 410
        Me.grpTCS.Visible = False
        '
        'txtGoodsRate
        '
        Me.txtGoodsRate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGoodsRate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGoodsRate.Location = New System.Drawing.Point(465, 133)
        Me.txtGoodsRate.Margin = New System.Windows.Forms.Padding(4)
        Me.txtGoodsRate.Name = "txtGoodsRate"
        Me.txtGoodsRate.Size = New System.Drawing.Size(158, 23)
        Me.txtGoodsRate.TabIndex = 406
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(13, 116)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(957, 38)
        Me.Label16.TabIndex = 405
        Me.Label16.Text = resources.GetString("Label16.Text")
        '
        'optLessee
        '
        Me.optLessee.AutoSize = True
        Me.optLessee.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.optLessee.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optLessee.Location = New System.Drawing.Point(471, 84)
        Me.optLessee.Margin = New System.Windows.Forms.Padding(4)
        Me.optLessee.Name = "optLessee"
        Me.optLessee.Size = New System.Drawing.Size(176, 23)
        Me.optLessee.TabIndex = 404
        Me.optLessee.Text = "lessee or licensee of"
        Me.optLessee.UseVisualStyleBackColor = True
        '
        'cboNatureOfContract
        '
        Me.cboNatureOfContract.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNatureOfContract.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboNatureOfContract.FormattingEnabled = True
        Me.cboNatureOfContract.Items.AddRange(New Object() {"Parking lot", "Toll plaza", "Mining and quarrying"})
        Me.cboNatureOfContract.Location = New System.Drawing.Point(653, 82)
        Me.cboNatureOfContract.Margin = New System.Windows.Forms.Padding(4)
        Me.cboNatureOfContract.Name = "cboNatureOfContract"
        Me.cboNatureOfContract.Size = New System.Drawing.Size(371, 27)
        Me.cboNatureOfContract.TabIndex = 403
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(13, 85)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(449, 19)
        Me.Label15.TabIndex = 402
        Me.Label15.Text = "referred to in Table in sub-section section (1) of section 206C) /"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(811, 53)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(204, 19)
        Me.Label14.TabIndex = 401
        Me.Label14.Text = "(specify the nature of goods "
        '
        'cboGoods
        '
        Me.cboGoods.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGoods.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboGoods.FormattingEnabled = True
        Me.cboGoods.Items.AddRange(New Object() {"Alcoholic Liquor for human consumption", "Tendu leaves" & Global.Microsoft.VisualBasic.ChrW(9), "Timber obtained under a forest lease", "timber obtained by any mode other than under a forest lease", "Any other forest produce not being timber or tendu leaves", "Scrap"})
        Me.cboGoods.Location = New System.Drawing.Point(184, 49)
        Me.cboGoods.Margin = New System.Windows.Forms.Padding(4)
        Me.cboGoods.Name = "cboGoods"
        Me.cboGoods.Size = New System.Drawing.Size(624, 27)
        Me.cboGoods.TabIndex = 110
        '
        'optBuyer
        '
        Me.optBuyer.AutoSize = True
        Me.optBuyer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.optBuyer.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optBuyer.Location = New System.Drawing.Point(89, 50)
        Me.optBuyer.Margin = New System.Windows.Forms.Padding(4)
        Me.optBuyer.Name = "optBuyer"
        Me.optBuyer.Size = New System.Drawing.Size(96, 23)
        Me.optBuyer.TabIndex = 400
        Me.optBuyer.Text = "Buyer Of"
        Me.optBuyer.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(13, 52)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(73, 19)
        Me.Label13.TabIndex = 399
        Me.Label13.Text = "me as the"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(13, 32)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(961, 19)
        Me.Label12.TabIndex = 398
        Me.Label12.Text = "that a certificate may be issued to the seller, being the person responsible for " &
    "collecting the tax from me in respect of the amount payable by"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(880, 6)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(137, 19)
        Me.Label11.TabIndex = 397
        Me.Label11.Text = "do, hereby, request"
        '
        'txtSellerAddress
        '
        Me.txtSellerAddress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSellerAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSellerAddress.Location = New System.Drawing.Point(487, 4)
        Me.txtSellerAddress.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSellerAddress.Name = "txtSellerAddress"
        Me.txtSellerAddress.Size = New System.Drawing.Size(389, 23)
        Me.txtSellerAddress.TabIndex = 396
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(448, 6)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(32, 19)
        Me.Label10.TabIndex = 395
        Me.Label10.Text = "; of"
        '
        'txtSellerName
        '
        Me.txtSellerName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSellerName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSellerName.Location = New System.Drawing.Point(32, 4)
        Me.txtSellerName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSellerName.Name = "txtSellerName"
        Me.txtSellerName.Size = New System.Drawing.Size(411, 23)
        Me.txtSellerName.TabIndex = 394
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(13, 6)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(18, 19)
        Me.Label9.TabIndex = 392
        Me.Label9.Text = "I,"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(13, 161)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(961, 38)
        Me.Label17.TabIndex = 407
        Me.Label17.Text = "per cent at the time of debit of such amount to my account or receipt thereof fro" &
    "m me, as the case may be. The particulars of my income and" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " other details are" &
    " as per para 2."
        Me.Label17.Visible = False
        '
        'grpTDS
        '
        Me.grpTDS.Controls.Add(Me.Label21)
        Me.grpTDS.Controls.Add(Me.Label27)
        Me.grpTDS.Controls.Add(Me.Label18)
        Me.grpTDS.Controls.Add(Me.txtRate)
        Me.grpTDS.Controls.Add(Me.Label19)
        Me.grpTDS.Controls.Add(Me.optNoITDeduction)
        Me.grpTDS.Controls.Add(Me.cboIncomeSource)
        Me.grpTDS.Controls.Add(Me.Label20)
        Me.grpTDS.Controls.Add(Me.Label23)
        Me.grpTDS.Controls.Add(Me.Label24)
        Me.grpTDS.Controls.Add(Me.txtAddress)
        Me.grpTDS.Controls.Add(Me.Label25)
        Me.grpTDS.Controls.Add(Me.txtName)
        Me.grpTDS.Controls.Add(Me.Label26)
        Me.grpTDS.Controls.Add(Me.optITDeduction)
        Me.grpTDS.Location = New System.Drawing.Point(16, 117)
        Me.grpTDS.Margin = New System.Windows.Forms.Padding(4)
        Me.grpTDS.Name = "grpTDS"
        Me.grpTDS.Size = New System.Drawing.Size(1095, 169)
        Me.grpTDS.TabIndex = 409
        '
        'Label21
        '
        Me.Label21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(63, 113)
        Me.Label21.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(399, 1)
        Me.Label21.TabIndex = 4
        Me.Label21.Text = "Label21"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(9, 6)
        Me.Label27.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(22, 19)
        Me.Label27.TabIndex = 408
        Me.Label27.Text = "1."
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(481, 106)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(463, 19)
        Me.Label18.TabIndex = 4
        Me.Label18.Text = "at the time of payment to me of such income / sum. The particulars"
        '
        'txtRate
        '
        Me.txtRate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRate.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRate.Location = New System.Drawing.Point(337, 118)
        Me.txtRate.Margin = New System.Windows.Forms.Padding(4)
        Me.txtRate.Name = "txtRate"
        Me.txtRate.Size = New System.Drawing.Size(57, 26)
        Me.txtRate.TabIndex = 3
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(61, 146)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(273, 19)
        Me.Label19.TabIndex = 405
        Me.Label19.Text = " of my income are as per para 2; and/or"
        '
        'optNoITDeduction
        '
        Me.optNoITDeduction.AutoSize = True
        Me.optNoITDeduction.Checked = True
        Me.optNoITDeduction.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.optNoITDeduction.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optNoITDeduction.Location = New System.Drawing.Point(65, 87)
        Me.optNoITDeduction.Margin = New System.Windows.Forms.Padding(4)
        Me.optNoITDeduction.Name = "optNoITDeduction"
        Me.optNoITDeduction.Size = New System.Drawing.Size(199, 23)
        Me.optNoITDeduction.TabIndex = 3
        Me.optNoITDeduction.TabStop = True
        Me.optNoITDeduction.Text = "not to deduct income-tax"
        Me.optNoITDeduction.UseVisualStyleBackColor = True
        '
        'cboIncomeSource
        '
        Me.cboIncomeSource.BackColor = System.Drawing.SystemColors.Window
        Me.cboIncomeSource.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboIncomeSource.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboIncomeSource.FormattingEnabled = True
        Me.cboIncomeSource.Items.AddRange(New Object() {"Salary", "Interest on Securities", "Interest other than Interest on Securities", "Insurance Commission", "Commission (not being insurance commission) or Brokerage", "Commission on the sale of lottery tickets", "Fees for professional or technical services", "Any sum by way of payment to contractors and sub-contractors", "Dividends", "Rent", "Income in respect of Units", "Payment of compensation on acquisition of immovable pr" &
                "operty"})
        Me.cboIncomeSource.Location = New System.Drawing.Point(65, 54)
        Me.cboIncomeSource.Margin = New System.Windows.Forms.Padding(4)
        Me.cboIncomeSource.Name = "cboIncomeSource"
        Me.cboIncomeSource.Size = New System.Drawing.Size(808, 27)
        Me.cboIncomeSource.TabIndex = 2
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(883, 58)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(115, 19)
        Me.Label20.TabIndex = 402
        Me.Label20.Text = "authorising him"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(61, 32)
        Me.Label23.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(675, 19)
        Me.Label23.TabIndex = 398
        Me.Label23.Text = "that a certificate may be issued to person responsible for paying to me the incom" &
    "es/sum by way of"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(880, 6)
        Me.Label24.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(137, 19)
        Me.Label24.TabIndex = 397
        Me.Label24.Text = "do, hereby, request"
        '
        'txtAddress
        '
        Me.txtAddress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAddress.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddress.Location = New System.Drawing.Point(487, 4)
        Me.txtAddress.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.Size = New System.Drawing.Size(389, 26)
        Me.txtAddress.TabIndex = 1
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(448, 6)
        Me.Label25.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(32, 19)
        Me.Label25.TabIndex = 395
        Me.Label25.Text = "; of"
        '
        'txtName
        '
        Me.txtName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtName.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName.Location = New System.Drawing.Point(80, 4)
        Me.txtName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(366, 26)
        Me.txtName.TabIndex = 0
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(61, 6)
        Me.Label26.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(18, 19)
        Me.Label26.TabIndex = 392
        Me.Label26.Text = "I,"
        '
        'optITDeduction
        '
        Me.optITDeduction.AutoSize = True
        Me.optITDeduction.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.optITDeduction.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optITDeduction.Location = New System.Drawing.Point(65, 118)
        Me.optITDeduction.Margin = New System.Windows.Forms.Padding(4)
        Me.optITDeduction.Name = "optITDeduction"
        Me.optITDeduction.Size = New System.Drawing.Size(382, 23)
        Me.optITDeduction.TabIndex = 409
        Me.optITDeduction.Text = "to deduct income-tax at the rate of                 percent"
        Me.optITDeduction.UseVisualStyleBackColor = True
        '
        'txtITOffice
        '
        Me.txtITOffice.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtITOffice.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtITOffice.Location = New System.Drawing.Point(16, 87)
        Me.txtITOffice.Margin = New System.Windows.Forms.Padding(4)
        Me.txtITOffice.Name = "txtITOffice"
        Me.txtITOffice.Size = New System.Drawing.Size(626, 23)
        Me.txtITOffice.TabIndex = 394
        '
        'txtAssessingOfficer
        '
        Me.txtAssessingOfficer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAssessingOfficer.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAssessingOfficer.Location = New System.Drawing.Point(16, 59)
        Me.txtAssessingOfficer.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAssessingOfficer.Name = "txtAssessingOfficer"
        Me.txtAssessingOfficer.Size = New System.Drawing.Size(626, 26)
        Me.txtAssessingOfficer.TabIndex = 393
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(12, 33)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(163, 19)
        Me.Label4.TabIndex = 396
        Me.Label4.Text = "The Assessing Officer,"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 10)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(30, 19)
        Me.Label2.TabIndex = 395
        Me.Label2.Text = "To,"
        '
        'grpAnnexureII
        '
        Me.grpAnnexureII.Controls.Add(Me.sprTCSScheduleI)
        Me.grpAnnexureII.Controls.Add(Me.sprTCSScheduleII)
        Me.grpAnnexureII.Controls.Add(Me.btnPreviewAnnexureII)
        Me.grpAnnexureII.Controls.Add(Me.Label66)
        Me.grpAnnexureII.Controls.Add(Me.txtAnnexIIDesignation)
        Me.grpAnnexureII.Controls.Add(Me.Label64)
        Me.grpAnnexureII.Controls.Add(Me.txtAnnexIIFullName)
        Me.grpAnnexureII.Controls.Add(Me.txtAnnexIIDate)
        Me.grpAnnexureII.Controls.Add(Me.Label65)
        Me.grpAnnexureII.Controls.Add(Me.Label71)
        Me.grpAnnexureII.Controls.Add(Me.Label72)
        Me.grpAnnexureII.Controls.Add(Me.strAnnexIIHeader)
        Me.grpAnnexureII.Controls.Add(Me.Label74)
        Me.grpAnnexureII.Location = New System.Drawing.Point(9, 2145)
        Me.grpAnnexureII.Margin = New System.Windows.Forms.Padding(4)
        Me.grpAnnexureII.Name = "grpAnnexureII"
        Me.grpAnnexureII.Padding = New System.Windows.Forms.Padding(4)
        Me.grpAnnexureII.Size = New System.Drawing.Size(1156, 421)
        Me.grpAnnexureII.TabIndex = 485
        Me.grpAnnexureII.TabStop = False
        Me.grpAnnexureII.Visible = False
        '
        'sprTCSScheduleI
        '
        Me.sprTCSScheduleI.About = "3.0.2004.2005"
        Me.sprTCSScheduleI.AccessibleDescription = "sprTCSScheduleI, Sheet1, Row 0, Column 0, "
        Me.sprTCSScheduleI.BackColor = System.Drawing.Color.Transparent
        Me.sprTCSScheduleI.EditModeReplace = True
        Me.sprTCSScheduleI.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprTCSScheduleI.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprTCSScheduleI.Location = New System.Drawing.Point(7, 108)
        Me.sprTCSScheduleI.Margin = New System.Windows.Forms.Padding(4)
        Me.sprTCSScheduleI.Name = "sprTCSScheduleI"
        Me.sprTCSScheduleI.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprTCSScheduleI.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprTCSScheduleI_Sheet1})
        Me.sprTCSScheduleI.Size = New System.Drawing.Size(1081, 192)
        Me.sprTCSScheduleI.TabIndex = 0
        TipAppearance11.BackColor = System.Drawing.SystemColors.Info
        TipAppearance11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance11.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprTCSScheduleI.TextTipAppearance = TipAppearance11
        '
        'sprTCSScheduleI_Sheet1
        '
        Me.sprTCSScheduleI_Sheet1.Reset()
        Me.sprTCSScheduleI_Sheet1.SheetName = "Sheet1"
        Me.sprTCSScheduleI_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprTCSScheduleI_Sheet1.ColumnCount = 4
        Me.sprTCSScheduleI_Sheet1.RowCount = 1
        Me.sprTCSScheduleI_Sheet1.Cells.Get(0, 0).Note = resources.GetString("resource.Note12")
        Me.sprTCSScheduleI_Sheet1.Cells.Get(0, 0).Value = " "
        Me.sprTCSScheduleI_Sheet1.ColumnHeader.Cells.Get(0, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprTCSScheduleI_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Full name and address of the seller "
        Me.sprTCSScheduleI_Sheet1.ColumnHeader.Cells.Get(0, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprTCSScheduleI_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Date of sale with reference number of such sale "
        Me.sprTCSScheduleI_Sheet1.ColumnHeader.Cells.Get(0, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprTCSScheduleI_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Nature and description of the goods sold and details of sale  "
        Me.sprTCSScheduleI_Sheet1.ColumnHeader.Cells.Get(0, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprTCSScheduleI_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Amount expected to be debited/paid in pursuance of sale during current FY and ea" &
    "ch of three immediately succeeding years "
        Me.sprTCSScheduleI_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprTCSScheduleI_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprTCSScheduleI_Sheet1.ColumnHeader.Rows.Get(0).Height = 82.0!
        TextCellType13.MaxLength = 0
        TextCellType13.Multiline = True
        TextCellType13.WordWrap = True
        Me.sprTCSScheduleI_Sheet1.Columns.Get(0).CellType = TextCellType13
        Me.sprTCSScheduleI_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprTCSScheduleI_Sheet1.Columns.Get(0).Label = "Full name and address of the seller "
    End Sub
End Class
