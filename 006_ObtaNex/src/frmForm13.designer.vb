Partial Class frmForm13
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmForm13))
        Dim TipAppearance17 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType29 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType15 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TipAppearance18 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType30 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType16 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TipAppearance19 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType31 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim DateTimeCellType2 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim TextCellType32 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim DateTimeCellType3 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim NumberCellType17 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TipAppearance20 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType33 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType18 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType34 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType19 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType20 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType21 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TipAppearance21 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType35 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType22 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType36 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType23 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType24 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType25 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TipAppearance22 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType37 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType26 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim DateTimeCellType4 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim TextCellType38 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim PercentCellType3 As FarPoint.Win.Spread.CellType.PercentCellType = New FarPoint.Win.Spread.CellType.PercentCellType()
        Dim NumberCellType27 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TipAppearance23 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType39 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType28 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        '
        'sprLotteryCommission_Sheet1
        '
        Me.sprLotteryCommission_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprLotteryCommission_Sheet1.Rows.Get(0).Height = 62.0!
        Me.sprLotteryCommission_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprLotteryCommission_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprLotteryCommission_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'sprInsurenceIII
        '
        Me.sprInsurenceIII.About = "3.0.2004.2005"
        Me.sprInsurenceIII.AccessibleDescription = "sprInsurenceIII, Sheet1, Row 0, Column 0, "
        Me.sprInsurenceIII.BackColor = System.Drawing.Color.Transparent
        Me.sprInsurenceIII.EditModeReplace = True
        Me.sprInsurenceIII.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprInsurenceIII.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprInsurenceIII.Location = New System.Drawing.Point(155, 66)
        Me.sprInsurenceIII.Margin = New System.Windows.Forms.Padding(4)
        Me.sprInsurenceIII.Name = "sprInsurenceIII"
        Me.sprInsurenceIII.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprInsurenceIII.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprInsurenceIII_Sheet1})
        Me.sprInsurenceIII.Size = New System.Drawing.Size(12, 34)
        Me.sprInsurenceIII.TabIndex = 487
        TipAppearance17.BackColor = System.Drawing.SystemColors.Info
        TipAppearance17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance17.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprInsurenceIII.TextTipAppearance = TipAppearance17
        Me.sprInsurenceIII.Visible = False
        '
        'sprInsurenceIII_Sheet1
        '
        Me.sprInsurenceIII_Sheet1.Reset()
        Me.sprInsurenceIII_Sheet1.SheetName = "Sheet1"
        Me.sprInsurenceIII_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprInsurenceIII_Sheet1.ColumnCount = 2
        Me.sprInsurenceIII_Sheet1.RowCount = 1
        Me.sprInsurenceIII_Sheet1.Cells.Get(0, 0).Note = resources.GetString("resource.Note4")
        Me.sprInsurenceIII_Sheet1.ColumnHeader.Cells.Get(0, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprInsurenceIII_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Name and address of person responsible for paying insurance commission "
        Me.sprInsurenceIII_Sheet1.ColumnHeader.Cells.Get(0, 1).BackColor = System.Drawing.Color.Transparent
        Me.sprInsurenceIII_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Estimated amount of insurance commission "
        Me.sprInsurenceIII_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprInsurenceIII_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprInsurenceIII_Sheet1.ColumnHeader.Rows.Get(0).Height = 37.0!
        TextCellType29.MaxLength = 0
        TextCellType29.Multiline = True
        TextCellType29.WordWrap = True
        Me.sprInsurenceIII_Sheet1.Columns.Get(0).CellType = TextCellType29
        Me.sprInsurenceIII_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprInsurenceIII_Sheet1.Columns.Get(0).Label = "Name and address of person responsible for paying insurance commission "
        Me.sprInsurenceIII_Sheet1.Columns.Get(0).Width = 502.0!
        NumberCellType15.DecimalPlaces = 0
        NumberCellType15.MaximumValue = 99999999999999.0R
        NumberCellType15.MinimumValue = -99999999999999.0R
        Me.sprInsurenceIII_Sheet1.Columns.Get(1).CellType = NumberCellType15
        Me.sprInsurenceIII_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprInsurenceIII_Sheet1.Columns.Get(1).Label = "Estimated amount of insurance commission "
        Me.sprInsurenceIII_Sheet1.Columns.Get(1).Width = 257.0!
        Me.sprInsurenceIII_Sheet1.DataAutoCellTypes = False
        Me.sprInsurenceIII_Sheet1.DataAutoHeadings = False
        Me.sprInsurenceIII_Sheet1.DataAutoSizeColumns = False
        Me.sprInsurenceIII_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.White
        Me.sprInsurenceIII_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprInsurenceIII_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprInsurenceIII_Sheet1.RowHeader.Cells.Get(0, 0).BackColor = System.Drawing.Color.Silver
        Me.sprInsurenceIII_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprInsurenceIII_Sheet1.RowHeader.Columns.Get(0).Width = 0.0!
        Me.sprInsurenceIII_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprInsurenceIII_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprInsurenceIII_Sheet1.Rows.Get(0).Height = 62.0!
        Me.sprInsurenceIII_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprInsurenceIII_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprInsurenceIII_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'sprNotInsuranceCommission
        '
        Me.sprNotInsuranceCommission.About = "3.0.2004.2005"
        Me.sprNotInsuranceCommission.AccessibleDescription = "sprNotInsuranceCommission, Sheet1, Row 0, Column 0, "
        Me.sprNotInsuranceCommission.BackColor = System.Drawing.Color.Transparent
        Me.sprNotInsuranceCommission.EditModeReplace = True
        Me.sprNotInsuranceCommission.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprNotInsuranceCommission.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprNotInsuranceCommission.Location = New System.Drawing.Point(12, 66)
        Me.sprNotInsuranceCommission.Margin = New System.Windows.Forms.Padding(4)
        Me.sprNotInsuranceCommission.Name = "sprNotInsuranceCommission"
        Me.sprNotInsuranceCommission.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprNotInsuranceCommission.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprNotInsuranceCommission_Sheet1})
        Me.sprNotInsuranceCommission.Size = New System.Drawing.Size(15, 34)
        Me.sprNotInsuranceCommission.TabIndex = 485
        TipAppearance18.BackColor = System.Drawing.SystemColors.Info
        TipAppearance18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance18.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprNotInsuranceCommission.TextTipAppearance = TipAppearance18
        Me.sprNotInsuranceCommission.Visible = False
        '
        'sprNotInsuranceCommission_Sheet1
        '
        Me.sprNotInsuranceCommission_Sheet1.Reset()
        Me.sprNotInsuranceCommission_Sheet1.SheetName = "Sheet1"
        Me.sprNotInsuranceCommission_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprNotInsuranceCommission_Sheet1.ColumnCount = 2
        Me.sprNotInsuranceCommission_Sheet1.RowCount = 1
        Me.sprNotInsuranceCommission_Sheet1.Cells.Get(0, 0).Note = resources.GetString("resource.Note5")
        Me.sprNotInsuranceCommission_Sheet1.ColumnHeader.Cells.Get(0, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprNotInsuranceCommission_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Name & address of person reponsible for paying commission(not being insurance co" &
    "mmission referred in section 194D)or brokerage "
        Me.sprNotInsuranceCommission_Sheet1.ColumnHeader.Cells.Get(0, 1).BackColor = System.Drawing.Color.Transparent
        Me.sprNotInsuranceCommission_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Estimated amount of commission(not being insurance commission referred to in s" &
    "ection 194D)or brokerage to be received "
        Me.sprNotInsuranceCommission_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprNotInsuranceCommission_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprNotInsuranceCommission_Sheet1.ColumnHeader.Rows.Get(0).Height = 44.0!
        TextCellType30.MaxLength = 500
        TextCellType30.Multiline = True
        TextCellType30.WordWrap = True
        Me.sprNotInsuranceCommission_Sheet1.Columns.Get(0).CellType = TextCellType30
        Me.sprNotInsuranceCommission_Sheet1.Columns.Get(0).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprNotInsuranceCommission_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprNotInsuranceCommission_Sheet1.Columns.Get(0).Label = "Name & address of person reponsible for paying commission(not being insurance co" &
    "mmission referred in section 194D)or brokerage "
        Me.sprNotInsuranceCommission_Sheet1.Columns.Get(0).Width = 427.0!
        NumberCellType16.DecimalPlaces = 0
        NumberCellType16.MaximumValue = 99999999999999.0R
        NumberCellType16.MinimumValue = -99999999999999.0R
        Me.sprNotInsuranceCommission_Sheet1.Columns.Get(1).CellType = NumberCellType16
        Me.sprNotInsuranceCommission_Sheet1.Columns.Get(1).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprNotInsuranceCommission_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprNotInsuranceCommission_Sheet1.Columns.Get(1).Label = "Estimated amount of commission(not being insurance commission referred to in s" &
    "ection 194D)or brokerage to be received "
        Me.sprNotInsuranceCommission_Sheet1.Columns.Get(1).Width = 402.0!
        Me.sprNotInsuranceCommission_Sheet1.DataAutoCellTypes = False
        Me.sprNotInsuranceCommission_Sheet1.DataAutoHeadings = False
        Me.sprNotInsuranceCommission_Sheet1.DataAutoSizeColumns = False
        Me.sprNotInsuranceCommission_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.White
        Me.sprNotInsuranceCommission_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprNotInsuranceCommission_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprNotInsuranceCommission_Sheet1.RowHeader.Cells.Get(0, 0).BackColor = System.Drawing.Color.Silver
        Me.sprNotInsuranceCommission_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprNotInsuranceCommission_Sheet1.RowHeader.Columns.Get(0).Width = 0.0!
        Me.sprNotInsuranceCommission_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprNotInsuranceCommission_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprNotInsuranceCommission_Sheet1.Rows.Get(0).Height = 62.0!
        Me.sprNotInsuranceCommission_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprNotInsuranceCommission_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprNotInsuranceCommission_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'btnPreviewAnnexureI
        '
        Me.btnPreviewAnnexureI.BackColor = System.Drawing.Color.Transparent
        Me.btnPreviewAnnexureI.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPreviewAnnexureI.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPreviewAnnexureI.Image = CType(resources.GetObject("btnPreviewAnnexureI.Image"), System.Drawing.Image)
        Me.btnPreviewAnnexureI.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPreviewAnnexureI.Location = New System.Drawing.Point(5, 18)
        Me.btnPreviewAnnexureI.Margin = New System.Windows.Forms.Padding(4)
        Me.btnPreviewAnnexureI.Name = "btnPreviewAnnexureI"
        Me.btnPreviewAnnexureI.Size = New System.Drawing.Size(144, 31)
        Me.btnPreviewAnnexureI.TabIndex = 473
        Me.btnPreviewAnnexureI.Text = "Preview / Print"
        Me.btnPreviewAnnexureI.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPreviewAnnexureI.UseVisualStyleBackColor = False
        '
        'txtAnnIAddII
        '
        Me.txtAnnIAddII.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAnnIAddII.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAnnIAddII.Location = New System.Drawing.Point(729, 290)
        Me.txtAnnIAddII.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAnnIAddII.Name = "txtAnnIAddII"
        Me.txtAnnIAddII.Size = New System.Drawing.Size(353, 26)
        Me.txtAnnIAddII.TabIndex = 3
        '
        'sprContract
        '
        Me.sprContract.About = "3.0.2004.2005"
        Me.sprContract.AccessibleDescription = "sprContract, Sheet1, Row 0, Column 0, "
        Me.sprContract.BackColor = System.Drawing.Color.Transparent
        Me.sprContract.EditModeReplace = True
        Me.sprContract.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprContract.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprContract.Location = New System.Drawing.Point(65, 66)
        Me.sprContract.Margin = New System.Windows.Forms.Padding(4)
        Me.sprContract.Name = "sprContract"
        Me.sprContract.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprContract.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprContract_Sheet1})
        Me.sprContract.Size = New System.Drawing.Size(11, 34)
        Me.sprContract.TabIndex = 486
        TipAppearance19.BackColor = System.Drawing.SystemColors.Info
        TipAppearance19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance19.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprContract.TextTipAppearance = TipAppearance19
        Me.sprContract.Visible = False
        '
        'sprContract_Sheet1
        '
        Me.sprContract_Sheet1.Reset()
        Me.sprContract_Sheet1.SheetName = "Sheet1"
        Me.sprContract_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprContract_Sheet1.ColumnCount = 5
        Me.sprContract_Sheet1.RowCount = 1
        Me.sprContract_Sheet1.Cells.Get(0, 0).Note = resources.GetString("resource.Note6")
        Me.sprContract_Sheet1.Cells.Get(0, 0).Value = " "
        Me.sprContract_Sheet1.ColumnHeader.Cells.Get(0, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprContract_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Full Name and address of the authority/person with whom the contract was made"
        Me.sprContract_Sheet1.ColumnHeader.Cells.Get(0, 1).BackColor = System.Drawing.Color.Transparent
        Me.sprContract_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Date of the contract"
        Me.sprContract_Sheet1.ColumnHeader.Cells.Get(0, 2).BackColor = System.Drawing.Color.Transparent
        Me.sprContract_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Nature of the contract "
        Me.sprContract_Sheet1.ColumnHeader.Cells.Get(0, 3).BackColor = System.Drawing.Color.Transparent
        Me.sprContract_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Date by whch work on contract would be completed"
        Me.sprContract_Sheet1.ColumnHeader.Cells.Get(0, 4).BackColor = System.Drawing.Color.Transparent
        Me.sprContract_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Sums expected to be credited/paid in pursuance of contract during current previ" &
    "ous year & each of the three succeeding years"
        Me.sprContract_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprContract_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprContract_Sheet1.ColumnHeader.Rows.Get(0).Height = 80.0!
        TextCellType31.MaxLength = 0
        TextCellType31.Multiline = True
        TextCellType31.WordWrap = True
        Me.sprContract_Sheet1.Columns.Get(0).CellType = TextCellType31
        Me.sprContract_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprContract_Sheet1.Columns.Get(0).Label = "Full Name and address of the authority/person with whom the contract was made"
        Me.sprContract_Sheet1.Columns.Get(0).Width = 269.0!
        DateTimeCellType2.Calendar = CType(resources.GetObject("DateTimeCellType2.Calendar"), System.Globalization.Calendar)
        DateTimeCellType2.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType2.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType2.DateDefault = New Date(2015, 3, 19, 12, 39, 58, 0)
        DateTimeCellType2.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType2.TimeDefault = New Date(2015, 3, 19, 12, 39, 58, 0)
        DateTimeCellType2.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprContract_Sheet1.Columns.Get(1).CellType = DateTimeCellType2
        Me.sprContract_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprContract_Sheet1.Columns.Get(1).Label = "Date of the contract"
        Me.sprContract_Sheet1.Columns.Get(1).Width = 82.0!
        TextCellType32.MaxLength = 500
        TextCellType32.Multiline = True
        TextCellType32.WordWrap = True
        Me.sprContract_Sheet1.Columns.Get(2).CellType = TextCellType32
        Me.sprContract_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprContract_Sheet1.Columns.Get(2).Label = "Nature of the contract "
        Me.sprContract_Sheet1.Columns.Get(2).Width = 151.0!
        DateTimeCellType3.Calendar = CType(resources.GetObject("DateTimeCellType3.Calendar"), System.Globalization.Calendar)
        DateTimeCellType3.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType3.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType3.DateDefault = New Date(2014, 10, 16, 12, 58, 22, 0)
        DateTimeCellType3.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType3.TimeDefault = New Date(2014, 10, 16, 12, 58, 22, 0)
        DateTimeCellType3.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprContract_Sheet1.Columns.Get(3).CellType = DateTimeCellType3
        Me.sprContract_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprContract_Sheet1.Columns.Get(3).Label = "Date by whch work on contract would be completed"
        Me.sprContract_Sheet1.Columns.Get(3).Width = 103.0!
        NumberCellType17.DecimalPlaces = 0
        NumberCellType17.MaximumValue = 99999999999999.0R
        NumberCellType17.MinimumValue = -99999999999999.0R
        Me.sprContract_Sheet1.Columns.Get(4).CellType = NumberCellType17
        Me.sprContract_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprContract_Sheet1.Columns.Get(4).Label = "Sums expected to be credited/paid in pursuance of contract during current previous " &
    "year & each of the three succeeding years"
        Me.sprContract_Sheet1.Columns.Get(4).Width = 195.0!
        Me.sprContract_Sheet1.DataAutoCellTypes = False
        Me.sprContract_Sheet1.DataAutoHeadings = False
        Me.sprContract_Sheet1.DataAutoSizeColumns = False
        Me.sprContract_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.White
        Me.sprContract_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprContract_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprContract_Sheet1.RowHeader.Cells.Get(0, 0).BackColor = System.Drawing.Color.Silver
        Me.sprContract_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprContract_Sheet1.RowHeader.Columns.Get(0).Width = 0.0!
        Me.sprContract_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprContract_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprContract_Sheet1.Rows.Get(0).Height = 67.0!
        Me.sprContract_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprContract_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprContract_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(643, 265)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(73, 19)
        Me.Label7.TabIndex = 472
        Me.Label7.Text = "Address :"
        '
        'sprUnits
        '
        Me.sprUnits.About = "3.0.2004.2005"
        Me.sprUnits.AccessibleDescription = "sprUnits, Sheet1, Row 0, Column 0,  "
        Me.sprUnits.BackColor = System.Drawing.Color.Transparent
        Me.sprUnits.EditModeReplace = True
        Me.sprUnits.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprUnits.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprUnits.Location = New System.Drawing.Point(28, 66)
        Me.sprUnits.Margin = New System.Windows.Forms.Padding(4)
        Me.sprUnits.Name = "sprUnits"
        Me.sprUnits.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprUnits.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprUnits_Sheet1})
        Me.sprUnits.Size = New System.Drawing.Size(13, 34)
        Me.sprUnits.TabIndex = 490
        TipAppearance20.BackColor = System.Drawing.SystemColors.Info
        TipAppearance20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance20.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprUnits.TextTipAppearance = TipAppearance20
        Me.sprUnits.Visible = False
        '
        'sprUnits_Sheet1
        '
        Me.sprUnits_Sheet1.Reset()
        Me.sprUnits_Sheet1.SheetName = "Sheet1"
        Me.sprUnits_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprUnits_Sheet1.ColumnCount = 6
        Me.sprUnits_Sheet1.RowCount = 1
        Me.sprUnits_Sheet1.Cells.Get(0, 0).Note = resources.GetString("resource.Note7")
        Me.sprUnits_Sheet1.Cells.Get(0, 0).Value = " "
        Me.sprUnits_Sheet1.ColumnHeader.Cells.Get(0, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprUnits_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Name and address of the mutual fund "
        Me.sprUnits_Sheet1.ColumnHeader.Cells.Get(0, 1).BackColor = System.Drawing.Color.Transparent
        Me.sprUnits_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Number of Units "
        Me.sprUnits_Sheet1.ColumnHeader.Cells.Get(0, 2).BackColor = System.Drawing.Color.Transparent
        Me.sprUnits_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Classes of units and face value of each unit "
        Me.sprUnits_Sheet1.ColumnHeader.Cells.Get(0, 3).BackColor = System.Drawing.Color.Transparent
        Me.sprUnits_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Total face value of units"
        Me.sprUnits_Sheet1.ColumnHeader.Cells.Get(0, 4).BackColor = System.Drawing.Color.Transparent
        Me.sprUnits_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Distinctive number of units "
        Me.sprUnits_Sheet1.ColumnHeader.Cells.Get(0, 5).BackColor = System.Drawing.Color.Transparent
        Me.sprUnits_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Estimated amount of income to be received "
        Me.sprUnits_Sheet1.ColumnHeader.Rows.Get(0).Height = 51.0!
        TextCellType33.MaxLength = 0
        TextCellType33.Multiline = True
        TextCellType33.WordWrap = True
        Me.sprUnits_Sheet1.Columns.Get(0).CellType = TextCellType33
        Me.sprUnits_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprUnits_Sheet1.Columns.Get(0).Label = "Name and address of the mutual fund "
        Me.sprUnits_Sheet1.Columns.Get(0).Width = 276.0!
        NumberCellType18.DecimalPlaces = 0
        NumberCellType18.MaximumValue = 99999999999999.0R
        NumberCellType18.MinimumValue = -99999999999999.0R
        Me.sprUnits_Sheet1.Columns.Get(1).CellType = NumberCellType18
        Me.sprUnits_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprUnits_Sheet1.Columns.Get(1).Label = "Number of Units "
        Me.sprUnits_Sheet1.Columns.Get(1).Width = 85.0!
        TextCellType34.MaxLength = 500
        TextCellType34.Multiline = True
        TextCellType34.WordWrap = True
        Me.sprUnits_Sheet1.Columns.Get(2).CellType = TextCellType34
        Me.sprUnits_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprUnits_Sheet1.Columns.Get(2).Label = "Classes of units and face value of each unit "
        Me.sprUnits_Sheet1.Columns.Get(2).Width = 150.0!
        NumberCellType19.DecimalPlaces = 0
        NumberCellType19.MaximumValue = 99999999999999.0R
        NumberCellType19.MinimumValue = -99999999999999.0R
        Me.sprUnits_Sheet1.Columns.Get(3).CellType = NumberCellType19
        Me.sprUnits_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprUnits_Sheet1.Columns.Get(3).Label = "Total face value of units"
        Me.sprUnits_Sheet1.Columns.Get(3).Width = 97.0!
        NumberCellType20.DecimalPlaces = 0
        NumberCellType20.MaximumValue = 99999999999999.0R
        NumberCellType20.MinimumValue = -99999999999999.0R
        Me.sprUnits_Sheet1.Columns.Get(4).CellType = NumberCellType20
        Me.sprUnits_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprUnits_Sheet1.Columns.Get(4).Label = "Distinctive number of units "
        Me.sprUnits_Sheet1.Columns.Get(4).Width = 104.0!
        NumberCellType21.DecimalPlaces = 0
        NumberCellType21.MaximumValue = 99999999999999.0R
        NumberCellType21.MinimumValue = -99999999999999.0R
        Me.sprUnits_Sheet1.Columns.Get(5).CellType = NumberCellType21
        Me.sprUnits_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprUnits_Sheet1.Columns.Get(5).Label = "Estimated amount of income to be received "
        Me.sprUnits_Sheet1.Columns.Get(5).Width = 134.0!
        Me.sprUnits_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.White
        Me.sprUnits_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprUnits_Sheet1.GrayAreaBackColor = System.Drawing.Color.Silver
        Me.sprUnits_Sheet1.RowHeader.Cells.Get(0, 0).BackColor = System.Drawing.Color.Silver
        Me.sprUnits_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprUnits_Sheet1.RowHeader.Columns.Get(0).Width = 0.0!
        Me.sprUnits_Sheet1.Rows.Get(0).Height = 67.0!
        Me.sprUnits_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Silver
        Me.sprUnits_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprUnits_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'sprDividends
        '
        Me.sprDividends.About = "3.0.2004.2005"
        Me.sprDividends.AccessibleDescription = "sprDividends, Sheet1, Row 0, Column 0, "
        Me.sprDividends.BackColor = System.Drawing.Color.Transparent
        Me.sprDividends.EditModeReplace = True
        Me.sprDividends.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprDividends.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprDividends.Location = New System.Drawing.Point(99, 66)
        Me.sprDividends.Margin = New System.Windows.Forms.Padding(4)
        Me.sprDividends.Name = "sprDividends"
        Me.sprDividends.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprDividends.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprDividends_Sheet1})
        Me.sprDividends.Size = New System.Drawing.Size(12, 34)
        Me.sprDividends.TabIndex = 487
        TipAppearance21.BackColor = System.Drawing.SystemColors.Info
        TipAppearance21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance21.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprDividends.TextTipAppearance = TipAppearance21
        Me.sprDividends.Visible = False
        '
        'sprDividends_Sheet1
        '
        Me.sprDividends_Sheet1.Reset()
        Me.sprDividends_Sheet1.SheetName = "Sheet1"
        Me.sprDividends_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprDividends_Sheet1.ColumnCount = 6
        Me.sprDividends_Sheet1.RowCount = 1
        Me.sprDividends_Sheet1.Cells.Get(0, 0).Note = resources.GetString("resource.Note8")
        Me.sprDividends_Sheet1.Cells.Get(0, 0).Value = " "
        Me.sprDividends_Sheet1.ColumnHeader.Cells.Get(0, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprDividends_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Name and address of the company "
        Me.sprDividends_Sheet1.ColumnHeader.Cells.Get(0, 1).BackColor = System.Drawing.Color.Transparent
        Me.sprDividends_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "No. of shares"
        Me.sprDividends_Sheet1.ColumnHeader.Cells.Get(0, 2).BackColor = System.Drawing.Color.Transparent
        Me.sprDividends_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Class of shares and face value of each share "
        Me.sprDividends_Sheet1.ColumnHeader.Cells.Get(0, 3).BackColor = System.Drawing.Color.Transparent
        Me.sprDividends_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Total face value of shares "
        Me.sprDividends_Sheet1.ColumnHeader.Cells.Get(0, 4).BackColor = System.Drawing.Color.Transparent
        Me.sprDividends_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Distinctive nos. of shares"
        Me.sprDividends_Sheet1.ColumnHeader.Cells.Get(0, 5).BackColor = System.Drawing.Color.Transparent
        Me.sprDividends_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Estimated amount of dividend to be received "
        Me.sprDividends_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprDividends_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprDividends_Sheet1.ColumnHeader.Rows.Get(0).Height = 51.0!
        TextCellType35.MaxLength = 0
        TextCellType35.Multiline = True
        TextCellType35.WordWrap = True
        Me.sprDividends_Sheet1.Columns.Get(0).CellType = TextCellType35
        Me.sprDividends_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprDividends_Sheet1.Columns.Get(0).Label = "Name and address of the company "
        Me.sprDividends_Sheet1.Columns.Get(0).Width = 313.0!
        NumberCellType22.DecimalPlaces = 0
        NumberCellType22.MaximumValue = 99999999999999.0R
        NumberCellType22.MinimumValue = -99999999999999.0R
        Me.sprDividends_Sheet1.Columns.Get(1).CellType = NumberCellType22
        Me.sprDividends_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprDividends_Sheet1.Columns.Get(1).Label = "No. of shares"
        Me.sprDividends_Sheet1.Columns.Get(1).Width = 85.0!
        TextCellType36.MaxLength = 500
        TextCellType36.Multiline = True
        TextCellType36.WordWrap = True
        Me.sprDividends_Sheet1.Columns.Get(2).CellType = TextCellType36
        Me.sprDividends_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprDividends_Sheet1.Columns.Get(2).Label = "Class of shares and face value of each share "
        Me.sprDividends_Sheet1.Columns.Get(2).Width = 150.0!
        NumberCellType23.DecimalPlaces = 0
        NumberCellType23.MaximumValue = 99999999999999.0R
        NumberCellType23.MinimumValue = -99999999999999.0R
        Me.sprDividends_Sheet1.Columns.Get(3).CellType = NumberCellType23
        Me.sprDividends_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprDividends_Sheet1.Columns.Get(3).Label = "Total face value of shares "
        Me.sprDividends_Sheet1.Columns.Get(3).Width = 88.0!
        NumberCellType24.DecimalPlaces = 0
        NumberCellType24.MaximumValue = 99999999999999.0R
        NumberCellType24.MinimumValue = -99999999999999.0R
        Me.sprDividends_Sheet1.Columns.Get(4).CellType = NumberCellType24
        Me.sprDividends_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprDividends_Sheet1.Columns.Get(4).Label = "Distinctive nos. of shares"
        Me.sprDividends_Sheet1.Columns.Get(4).Width = 78.0!
        NumberCellType25.DecimalPlaces = 0
        NumberCellType25.MaximumValue = 99999999999999.0R
        NumberCellType25.MinimumValue = -99999999999999.0R
        Me.sprDividends_Sheet1.Columns.Get(5).CellType = NumberCellType25
        Me.sprDividends_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprDividends_Sheet1.Columns.Get(5).Label = "Estimated amount of dividend to be received "
        Me.sprDividends_Sheet1.Columns.Get(5).Width = 126.0!
        Me.sprDividends_Sheet1.DataAutoCellTypes = False
        Me.sprDividends_Sheet1.DataAutoHeadings = False
        Me.sprDividends_Sheet1.DataAutoSizeColumns = False
        Me.sprDividends_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.White
        Me.sprDividends_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprDividends_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprDividends_Sheet1.RowHeader.Cells.Get(0, 0).BackColor = System.Drawing.Color.Silver
        Me.sprDividends_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprDividends_Sheet1.RowHeader.Columns.Get(0).Width = 0.0!
        Me.sprDividends_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprDividends_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprDividends_Sheet1.Rows.Get(0).Height = 60.0!
        Me.sprDividends_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprDividends_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprDividends_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'sprOtherInterest
        '
        Me.sprOtherInterest.About = "3.0.2004.2005"
        Me.sprOtherInterest.AccessibleDescription = "sprOtherInterest, Sheet1, Row 0, Column 0,  "
        Me.sprOtherInterest.BackColor = System.Drawing.Color.Transparent
        Me.sprOtherInterest.EditModeReplace = True
        Me.sprOtherInterest.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprOtherInterest.Location = New System.Drawing.Point(80, 66)
        Me.sprOtherInterest.Margin = New System.Windows.Forms.Padding(4)
        Me.sprOtherInterest.Name = "sprOtherInterest"
        Me.sprOtherInterest.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprOtherInterest.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprOtherInterest_Sheet1})
        Me.sprOtherInterest.Size = New System.Drawing.Size(13, 34)
        Me.sprOtherInterest.TabIndex = 491
        TipAppearance22.BackColor = System.Drawing.SystemColors.Info
        TipAppearance22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance22.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprOtherInterest.TextTipAppearance = TipAppearance22
        Me.sprOtherInterest.Visible = False
        '
        'sprOtherInterest_Sheet1
        '
        Me.sprOtherInterest_Sheet1.Reset()
        Me.sprOtherInterest_Sheet1.SheetName = "Sheet1"
        Me.sprOtherInterest_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprOtherInterest_Sheet1.ColumnCount = 6
        Me.sprOtherInterest_Sheet1.RowCount = 1
        Me.sprOtherInterest_Sheet1.Cells.Get(0, 0).Note = resources.GetString("resource.Note9")
        Me.sprOtherInterest_Sheet1.Cells.Get(0, 0).Value = " "
        Me.sprOtherInterest_Sheet1.ColumnHeader.Cells.Get(0, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprOtherInterest_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Name and address of the person to whom the sums are given"
        Me.sprOtherInterest_Sheet1.ColumnHeader.Cells.Get(0, 1).BackColor = System.Drawing.Color.Transparent
        Me.sprOtherInterest_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Amount of such sums "
        Me.sprOtherInterest_Sheet1.ColumnHeader.Cells.Get(0, 2).BackColor = System.Drawing.Color.Transparent
        Me.sprOtherInterest_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "The date on which such sums were given on interest "
        Me.sprOtherInterest_Sheet1.ColumnHeader.Cells.Get(0, 3).BackColor = System.Drawing.Color.Transparent
        Me.sprOtherInterest_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Period for which such sums were given on interest"
        Me.sprOtherInterest_Sheet1.ColumnHeader.Cells.Get(0, 4).BackColor = System.Drawing.Color.Transparent
        Me.sprOtherInterest_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Rate of interest "
        Me.sprOtherInterest_Sheet1.ColumnHeader.Cells.Get(0, 5).BackColor = System.Drawing.Color.Transparent
        Me.sprOtherInterest_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Estimated amount of interest to be received"
        Me.sprOtherInterest_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprOtherInterest_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprOtherInterest_Sheet1.ColumnHeader.Rows.Get(0).Height = 51.0!
        TextCellType37.MaxLength = 0
        TextCellType37.Multiline = True
        TextCellType37.WordWrap = True
        Me.sprOtherInterest_Sheet1.Columns.Get(0).CellType = TextCellType37
        Me.sprOtherInterest_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprOtherInterest_Sheet1.Columns.Get(0).Label = "Name and address of the person to whom the sums are given"
        Me.sprOtherInterest_Sheet1.Columns.Get(0).Width = 316.0!
        NumberCellType26.DecimalPlaces = 0
        NumberCellType26.MaximumValue = 99999999999999.0R
        NumberCellType26.MinimumValue = -99999999999999.0R
        Me.sprOtherInterest_Sheet1.Columns.Get(1).CellType = NumberCellType26
        Me.sprOtherInterest_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprOtherInterest_Sheet1.Columns.Get(1).Label = "Amount of such sums "
        Me.sprOtherInterest_Sheet1.Columns.Get(1).Width = 80.0!
        DateTimeCellType4.Calendar = CType(resources.GetObject("DateTimeCellType4.Calendar"), System.Globalization.Calendar)
        DateTimeCellType4.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType4.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType4.DateDefault = New Date(2015, 3, 19, 12, 52, 39, 0)
        DateTimeCellType4.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType4.TimeDefault = New Date(2015, 3, 19, 12, 52, 39, 0)
        DateTimeCellType4.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprOtherInterest_Sheet1.Columns.Get(2).CellType = DateTimeCellType4
        Me.sprOtherInterest_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprOtherInterest_Sheet1.Columns.Get(2).Label = "The date on which such sums were given on interest "
        Me.sprOtherInterest_Sheet1.Columns.Get(2).Width = 117.0!
        TextCellType38.MaxLength = 500
        TextCellType38.Multiline = True
        TextCellType38.WordWrap = True
        Me.sprOtherInterest_Sheet1.Columns.Get(3).CellType = TextCellType38
        Me.sprOtherInterest_Sheet1.Columns.Get(3).Label = "Period for which such sums were given on interest"
        Me.sprOtherInterest_Sheet1.Columns.Get(3).Width = 115.0!
        PercentCellType3.DecimalPlaces = 2
        PercentCellType3.MaximumValue = 999.99R
        PercentCellType3.MinimumValue = 0R
        Me.sprOtherInterest_Sheet1.Columns.Get(4).CellType = PercentCellType3
        Me.sprOtherInterest_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprOtherInterest_Sheet1.Columns.Get(4).Label = "Rate of interest "
        Me.sprOtherInterest_Sheet1.Columns.Get(4).Width = 65.0!
        NumberCellType27.DecimalPlaces = 0
        NumberCellType27.MaximumValue = 99999999999999.0R
        NumberCellType27.MinimumValue = -99999999999999.0R
        Me.sprOtherInterest_Sheet1.Columns.Get(5).CellType = NumberCellType27
        Me.sprOtherInterest_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprOtherInterest_Sheet1.Columns.Get(5).Label = "Estimated amount of interest to be received"
        Me.sprOtherInterest_Sheet1.Columns.Get(5).Width = 111.0!
        Me.sprOtherInterest_Sheet1.DataAutoCellTypes = False
        Me.sprOtherInterest_Sheet1.DataAutoHeadings = False
        Me.sprOtherInterest_Sheet1.DataAutoSizeColumns = False
        Me.sprOtherInterest_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.White
        Me.sprOtherInterest_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprOtherInterest_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprOtherInterest_Sheet1.RowHeader.Cells.Get(0, 0).BackColor = System.Drawing.Color.Silver
        Me.sprOtherInterest_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprOtherInterest_Sheet1.RowHeader.Columns.Get(0).Width = 0.0!
        Me.sprOtherInterest_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprOtherInterest_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprOtherInterest_Sheet1.Rows.Get(0).Height = 60.0!
        Me.sprOtherInterest_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprOtherInterest_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprOtherInterest_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'sprFees
        '
        Me.sprFees.About = "3.0.2004.2005"
        Me.sprFees.AccessibleDescription = "sprFees, Sheet1, Row 0, Column 0, "
        Me.sprFees.BackColor = System.Drawing.Color.Transparent
        Me.sprFees.EditModeReplace = True
        Me.sprFees.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprFees.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprFees.Location = New System.Drawing.Point(44, 66)
        Me.sprFees.Margin = New System.Windows.Forms.Padding(4)
        Me.sprFees.Name = "sprFees"
        Me.sprFees.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprFees.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprFees_Sheet1})
        Me.sprFees.Size = New System.Drawing.Size(12, 34)
        Me.sprFees.TabIndex = 488
        TipAppearance23.BackColor = System.Drawing.SystemColors.Info
        TipAppearance23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance23.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprFees.TextTipAppearance = TipAppearance23
        Me.sprFees.Visible = False
        '
        'sprFees_Sheet1
        '
        Me.sprFees_Sheet1.Reset()
        Me.sprFees_Sheet1.SheetName = "Sheet1"
        Me.sprFees_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprFees_Sheet1.ColumnCount = 2
        Me.sprFees_Sheet1.RowCount = 1
        Me.sprFees_Sheet1.Cells.Get(0, 0).Note = resources.GetString("resource.Note10")
        Me.sprFees_Sheet1.ColumnHeader.Cells.Get(0, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprFees_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Name and address of person(s) responsible for paying fees for professional/technic" &
    "al services"
        Me.sprFees_Sheet1.ColumnHeader.Cells.Get(0, 1).BackColor = System.Drawing.Color.Transparent
        Me.sprFees_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Estimated amount of fees for professional/technical services to be received (strike " &
    "out whichever is not applicable)"
        Me.sprFees_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprFees_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprFees_Sheet1.ColumnHeader.Rows.Get(0).Height = 44.0!
        TextCellType39.MaxLength = 0
        TextCellType39.Multiline = True
        TextCellType39.WordWrap = True
        Me.sprFees_Sheet1.Columns.Get(0).CellType = TextCellType39
        Me.sprFees_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprFees_Sheet1.Columns.Get(0).Label = "Name and address of person(s) responsible for paying fees for professional/technic" &
    "al services"
        Me.sprFees_Sheet1.Columns.Get(0).Width = 412.0!
        NumberCellType28.DecimalPlaces = 0
        NumberCellType28.MaximumValue = 99999999999999.0R
        NumberCellType28.MinimumValue = -99999999999999.0R
        Me.sprFees_Sheet1.Columns.Get(1).CellType = NumberCellType28
        Me.sprFees_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprFees_Sheet1.Columns.Get(1).Label = "Estimated amount of fees for professional/technical services to be received (strike " &
    "out whichever is not applicable)"
        Me.sprFees_Sheet1.Columns.Get(1).Width = 383.0!
        Me.sprFees_Sheet1.DataAutoCellTypes = False
        Me.sprFees_Sheet1.DataAutoHeadings = False
        Me.sprFees_Sheet1.DataAutoSizeColumns = False
        Me.sprFees_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.White
        Me.sprFees_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprFees_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprFees_Sheet1.RowHeader.Cells.Get(0, 0).BackColor = System.Drawing.Color.Silver
        Me.sprFees_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprFees_Sheet1.RowHeader.Columns.Get(0).Width = 0.0!
        Me.sprFees_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprFees_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprFees_Sheet1.Rows.Get(0).Height = 62.0!
        Me.sprFees_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprFees_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprFees_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'txtAnnIAddI
        '
        Me.txtAnnIAddI.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAnnIAddI.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAnnIAddI.Location = New System.Drawing.Point(729, 261)
        Me.txtAnnIAddI.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAnnIAddI.Name = "txtAnnIAddI"
        Me.txtAnnIAddI.Size = New System.Drawing.Size(353, 26)
        Me.txtAnnIAddI.TabIndex = 2
        '
        'mskAnn1Date
        '
        Me.mskAnn1Date.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskAnn1Date.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskAnn1Date.Location = New System.Drawing.Point(79, 297)
        Me.mskAnn1Date.Margin = New System.Windows.Forms.Padding(4)
        Me.mskAnn1Date.Mask = "##/##/####"
        Me.mskAnn1Date.Name = "mskAnn1Date"
        Me.mskAnn1Date.Size = New System.Drawing.Size(111, 26)
        Me.mskAnn1Date.TabIndex = 1
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.Location = New System.Drawing.Point(24, 299)
        Me.Label75.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(41, 19)
        Me.Label75.TabIndex = 469
        Me.Label75.Text = "Date"
        '
        'txtAnn1Place
        '
        Me.txtAnn1Place.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAnn1Place.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAnn1Place.Location = New System.Drawing.Point(79, 267)
        Me.txtAnn1Place.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAnn1Place.Name = "txtAnn1Place"
        Me.txtAnn1Place.Size = New System.Drawing.Size(318, 26)
        Me.txtAnn1Place.TabIndex = 0
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label76.Location = New System.Drawing.Point(24, 270)
        Me.Label76.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(52, 19)
        Me.Label76.TabIndex = 467
        Me.Label76.Text = "Place:"
        '
        'strAnnexIFooter
        '
        Me.strAnnexIFooter.AutoSize = True
        Me.strAnnexIFooter.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.strAnnexIFooter.Location = New System.Drawing.Point(451, 85)
        Me.strAnnexIFooter.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.strAnnexIFooter.Name = "strAnnexIFooter"
        Me.strAnnexIFooter.Size = New System.Drawing.Size(117, 23)
        Me.strAnnexIFooter.TabIndex = 394
        Me.strAnnexIFooter.Text = "SCHEDULE"
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label78.Location = New System.Drawing.Point(176, 58)
        Me.Label78.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(808, 19)
        Me.Label78.TabIndex = 393
        Me.Label78.Text = "Please furnish the particulars with the Schedules below in respect of the payment" &
    "s for which the certificate is sought. "
        '
        'strAnnexIHeader
        '
        Me.strAnnexIHeader.AutoSize = True
        Me.strAnnexIHeader.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.strAnnexIHeader.Location = New System.Drawing.Point(457, 18)
        Me.strAnnexIHeader.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.strAnnexIHeader.Name = "strAnnexIHeader"
        Me.strAnnexIHeader.Size = New System.Drawing.Size(116, 19)
        Me.strAnnexIHeader.TabIndex = 392
        Me.strAnnexIHeader.Text = "ANNEXURE  I"
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label80.Location = New System.Drawing.Point(383, 38)
        Me.Label80.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(306, 19)
        Me.Label80.TabIndex = 391
        Me.Label80.Text = "[For the purpose of tax deduction at source]"
        '
        'sprSalari
        '
        Me.sprSalari.About = "3.0.2004.2005"
    End Sub

End Class
