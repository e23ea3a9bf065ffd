Partial Class frmNonSalaryTDS
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNonSalaryTDS))
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType1 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType2 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType3 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType4 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType5 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType8 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType9 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType6 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType7 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType8 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim DateTimeCellType8 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim NumberCellType9 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType10 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType11 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType10 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim DateTimeCellType9 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim TextCellType11 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComboBoxCellType1 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim NumberCellType12 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType12 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType13 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim ComboBoxCellType2 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim TextCellType13 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType14 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType14 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim ComboBoxCellType3 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim NumberCellType15 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType15 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType16 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType17 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim ComboBoxCellType4 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim NumberCellType18 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType16 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType19 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType20 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType21 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType22 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType23 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType24 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType17 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType25 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        TextCellType1.MaxLength = 500
        Me.sprTransDetails_Sheet1.Columns.Get(21).CellType = TextCellType1
        Me.sprTransDetails_Sheet1.Columns.Get(21).Label = "Status"
        Me.sprTransDetails_Sheet1.Columns.Get(21).Width = 74.0!
        TextCellType2.MaxLength = 500
        Me.sprTransDetails_Sheet1.Columns.Get(22).CellType = TextCellType2
        Me.sprTransDetails_Sheet1.Columns.Get(22).Label = "Res Status"
        Me.sprTransDetails_Sheet1.Columns.Get(22).Width = 69.0!
        TextCellType3.MaxLength = 10
        Me.sprTransDetails_Sheet1.Columns.Get(23).CellType = TextCellType3
        Me.sprTransDetails_Sheet1.Columns.Get(23).Label = "Last Deductee Ref. No"
        Me.sprTransDetails_Sheet1.Columns.Get(23).Locked = True
        Me.sprTransDetails_Sheet1.Columns.Get(23).Visible = False
        Me.sprTransDetails_Sheet1.Columns.Get(23).Width = 83.0!
        TextCellType4.MaxLength = 10
        Me.sprTransDetails_Sheet1.Columns.Get(24).CellType = TextCellType4
        Me.sprTransDetails_Sheet1.Columns.Get(24).Label = "Last Deductee PAN"
        Me.sprTransDetails_Sheet1.Columns.Get(24).Locked = True
        Me.sprTransDetails_Sheet1.Columns.Get(24).Visible = False
        Me.sprTransDetails_Sheet1.Columns.Get(24).Width = 88.0!
        NumberCellType1.DecimalPlaces = 2
        NumberCellType1.MaximumValue = 999999999999.99R
        NumberCellType1.MinimumValue = 0R
        Me.sprTransDetails_Sheet1.Columns.Get(25).CellType = NumberCellType1
        Me.sprTransDetails_Sheet1.Columns.Get(25).Label = "Last TDS"
        Me.sprTransDetails_Sheet1.Columns.Get(25).Locked = True
        Me.sprTransDetails_Sheet1.Columns.Get(25).Visible = False
        NumberCellType2.DecimalPlaces = 2
        NumberCellType2.MaximumValue = 999999999999.99R
        NumberCellType2.MinimumValue = 0R
        Me.sprTransDetails_Sheet1.Columns.Get(26).CellType = NumberCellType2
        Me.sprTransDetails_Sheet1.Columns.Get(26).Label = "Last Surcharge"
        Me.sprTransDetails_Sheet1.Columns.Get(26).Locked = True
        Me.sprTransDetails_Sheet1.Columns.Get(26).Visible = False
        NumberCellType3.DecimalPlaces = 2
        NumberCellType3.MaximumValue = 999999999999.99R
        NumberCellType3.MinimumValue = 0R
        Me.sprTransDetails_Sheet1.Columns.Get(27).CellType = NumberCellType3
        Me.sprTransDetails_Sheet1.Columns.Get(27).Label = "Last Edu. Cess"
        Me.sprTransDetails_Sheet1.Columns.Get(27).Locked = True
        Me.sprTransDetails_Sheet1.Columns.Get(27).Visible = False
        NumberCellType4.DecimalPlaces = 2
        NumberCellType4.MaximumValue = 999999999999.99R
        NumberCellType4.MinimumValue = 0R
        Me.sprTransDetails_Sheet1.Columns.Get(28).CellType = NumberCellType4
        Me.sprTransDetails_Sheet1.Columns.Get(28).Label = "Last Total TDS"
        Me.sprTransDetails_Sheet1.Columns.Get(28).Locked = True
        Me.sprTransDetails_Sheet1.Columns.Get(28).Visible = False
        NumberCellType5.DecimalPlaces = 2
        NumberCellType5.MaximumValue = 999999999999.99R
        NumberCellType5.MinimumValue = 0R
        Me.sprTransDetails_Sheet1.Columns.Get(29).CellType = NumberCellType5
        Me.sprTransDetails_Sheet1.Columns.Get(29).Label = "Last Total TDS Deposited"
        Me.sprTransDetails_Sheet1.Columns.Get(29).Locked = True
        Me.sprTransDetails_Sheet1.Columns.Get(29).Visible = False
        Me.sprTransDetails_Sheet1.Columns.Get(29).Width = 92.0!
        Me.sprTransDetails_Sheet1.Columns.Get(30).CellType = TextCellType5
        Me.sprTransDetails_Sheet1.Columns.Get(30).Label = "Deductee Rec. No."
        Me.sprTransDetails_Sheet1.Columns.Get(30).Locked = True
        Me.sprTransDetails_Sheet1.Columns.Get(30).Visible = False
        Me.sprTransDetails_Sheet1.Columns.Get(31).AllowAutoFilter = True
        Me.sprTransDetails_Sheet1.Columns.Get(31).CellType = TextCellType6
        Me.sprTransDetails_Sheet1.Columns.Get(31).Label = "PAN Flag."
        Me.sprTransDetails_Sheet1.Columns.Get(31).Locked = True
        Me.sprTransDetails_Sheet1.Columns.Get(32).CellType = TextCellType7
        Me.sprTransDetails_Sheet1.Columns.Get(32).Label = "PAN Counter"
        Me.sprTransDetails_Sheet1.Columns.Get(32).Locked = True
        Me.sprTransDetails_Sheet1.Columns.Get(32).Visible = False
        Me.sprTransDetails_Sheet1.Columns.Get(32).Width = 69.0!
        Me.sprTransDetails_Sheet1.Columns.Get(33).CellType = TextCellType8
        Me.sprTransDetails_Sheet1.Columns.Get(33).Label = "Sec. Code for Return"
        Me.sprTransDetails_Sheet1.Columns.Get(33).Locked = True
        Me.sprTransDetails_Sheet1.Columns.Get(33).Visible = False
        Me.sprTransDetails_Sheet1.Columns.Get(34).CellType = TextCellType9
        Me.sprTransDetails_Sheet1.Columns.Get(34).Label = "Surcharge Applicable"
        Me.sprTransDetails_Sheet1.Columns.Get(34).Locked = True
        Me.sprTransDetails_Sheet1.Columns.Get(34).Visible = False
        Me.sprTransDetails_Sheet1.Columns.Get(35).Label = "Branch"
        Me.sprTransDetails_Sheet1.Columns.Get(35).Locked = True
        Me.sprTransDetails_Sheet1.Columns.Get(35).Visible = False
        Me.sprTransDetails_Sheet1.Columns.Get(36).CellType = NumberCellType6
        Me.sprTransDetails_Sheet1.Columns.Get(36).Label = "Cash withdrawal in excess of Rs.1 crore sec.194N"
        Me.sprTransDetails_Sheet1.Columns.Get(36).Width = 233.0!
        NumberCellType7.DecimalPlaces = 2
        NumberCellType7.MaximumValue = 99999999999999.0R
        NumberCellType7.MinimumValue = 0R
        Me.sprTransDetails_Sheet1.Columns.Get(37).CellType = NumberCellType7
        Me.sprTransDetails_Sheet1.Columns.Get(37).Label = "Cash withdrawal in excess of Rs.20 lakhs but does not exceed Rs. 1 crore for cases" &
        " covered by sub-clause (a) of clause (ii) of first provision to section 194N"
        Me.sprTransDetails_Sheet1.Columns.Get(37).Width = 506.0!
        Me.sprTransDetails_Sheet1.Columns.Get(39).Label = "Amount of cash withdrawal in excess of Rs. 3 crore in case of co-operative societies " &
        "as covered by third proviso to section 194N (in cases not covered by the first provis" &
        "o to section 194N)"
        Me.sprTransDetails_Sheet1.Columns.Get(39).Width = 105.0!
        Me.sprTransDetails_Sheet1.Columns.Get(40).Label = resources.GetString("resource.Label")
        Me.sprTransDetails_Sheet1.Columns.Get(40).Width = 74.0!
        NumberCellType8.DecimalPlaces = 2
        NumberCellType8.MaximumValue = 99999999999999.0R
        NumberCellType8.MinimumValue = 0R
        Me.sprTransDetails_Sheet1.Columns.Get(41).CellType = NumberCellType8
        Me.sprTransDetails_Sheet1.Columns.Get(41).Label = resources.GetString("resource.Label1")
        Me.sprTransDetails_Sheet1.Columns.Get(41).Width = 443.0!
        Me.sprTransDetails_Sheet1.Columns.Get(42).AllowAutoFilter = True
        Me.sprTransDetails_Sheet1.Columns.Get(42).Label = "Error Flag"
        Me.sprTransDetails_Sheet1.DataAutoCellTypes = False
        Me.sprTransDetails_Sheet1.DataAutoHeadings = False
        Me.sprTransDetails_Sheet1.DataAutoSizeColumns = False
        Me.sprTransDetails_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprTransDetails_Sheet1.LockBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprTransDetails_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ExtendedSelect
        CType(Me.sprTransDetails_Sheet1.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = True
        Me.sprTransDetails_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprTransDetails_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprTransDetails_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprTransDetails_Sheet1.SelectionForeColor = System.Drawing.Color.Black
        Me.sprTransDetails_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.MultiRange
        Me.sprTransDetails_Sheet1.SelectionStyle = FarPoint.Win.Spread.SelectionStyles.Both
        Me.sprTransDetails_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.sprTransDetails_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprTransDetails_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprTransDetails_Sheet1.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprTransDetails_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        Me.Panel2.BackgroundImage = CType(resources.GetObject("Panel2.BackgroundImage"), System.Drawing.Image)
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel2.Controls.Add(Me.sprEntry)
        Me.Panel2.Location = New System.Drawing.Point(4, 92)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1359, 192)
        Me.Panel2.TabIndex = 7
        '
        'sprEntry
        '
        Me.sprEntry.About = "3.0.2004.2005"
        Me.sprEntry.AccessibleDescription = "sprEntry, Sheet1, Row 0, Column 0, Payment Date"
        Me.sprEntry.BackColor = System.Drawing.Color.Transparent
        Me.sprEntry.BackgroundImage = CType(resources.GetObject("sprEntry.BackgroundImage"), System.Drawing.Image)
        Me.sprEntry.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprEntry.ButtonDrawMode = FarPoint.Win.Spread.ButtonDrawModes.CurrentCell
        Me.sprEntry.ContextMenuStrip = Me.ContextMenuStripEntry
        Me.sprEntry.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprEntry.EditModeReplace = True
        Me.sprEntry.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprEntry.Location = New System.Drawing.Point(0, 0)
        Me.sprEntry.Margin = New System.Windows.Forms.Padding(4)
        Me.sprEntry.Name = "sprEntry"
        Me.sprEntry.RetainSelectionBlock = False
        Me.sprEntry.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprEntry.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprEntry_Sheet1})
        Me.sprEntry.Size = New System.Drawing.Size(1359, 192)
        Me.sprEntry.TabIndex = 0
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprEntry.TextTipAppearance = TipAppearance1
        Me.sprEntry.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        Me.sprEntry.VisualStyles = FarPoint.Win.VisualStyles.Off
        '
        'ContextMenuStripEntry
        '
        Me.ContextMenuStripEntry.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStripEntry.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddNewDeducteeToolStripMenuItem})
        Me.ContextMenuStripEntry.Name = "ContextMenuStripEntry"
        Me.ContextMenuStripEntry.Size = New System.Drawing.Size(209, 28)
        '
        'AddNewDeducteeToolStripMenuItem
        '
        Me.AddNewDeducteeToolStripMenuItem.Name = "AddNewDeducteeToolStripMenuItem"
        Me.AddNewDeducteeToolStripMenuItem.Size = New System.Drawing.Size(208, 24)
        Me.AddNewDeducteeToolStripMenuItem.Text = "Add New Deductee"
        '
        'sprEntry_Sheet1
        '
        Me.sprEntry_Sheet1.Reset()
        Me.sprEntry_Sheet1.SheetName = "Sheet1"
        Me.sprEntry_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprEntry_Sheet1.ColumnCount = 10
        Me.sprEntry_Sheet1.RowCount = 7
        Me.sprEntry_Sheet1.Cells.Get(0, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(0, 0).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(0, 0).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(0, 0).Value = "Payment Date"
        Me.sprEntry_Sheet1.Cells.Get(0, 1).BackColor = System.Drawing.Color.White
        DateTimeCellType8.Calendar = CType(resources.GetObject("DateTimeCellType8.Calendar"), System.Globalization.Calendar)
        DateTimeCellType8.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType8.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType8.DateDefault = New Date(2013, 11, 2, 14, 54, 14, 0)
        DateTimeCellType8.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType8.EditorValue = FarPoint.Win.Spread.CellType.DateTimeEditorValue.DateTime
        DateTimeCellType8.TimeDefault = New Date(2013, 11, 2, 14, 54, 14, 0)
        DateTimeCellType8.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprEntry_Sheet1.Cells.Get(0, 1).CellType = DateTimeCellType8
        Me.sprEntry_Sheet1.Cells.Get(0, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(0, 1).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprEntry_Sheet1.Cells.Get(0, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprEntry_Sheet1.Cells.Get(0, 2).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(0, 2).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(0, 2).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(0, 2).Value = "   Manual Rate"
        Me.sprEntry_Sheet1.Cells.Get(0, 3).BackColor = System.Drawing.Color.White
        NumberCellType9.DecimalPlaces = 4
        NumberCellType9.MaximumValue = 100.0R
        NumberCellType9.MinimumValue = 0R
        Me.sprEntry_Sheet1.Cells.Get(0, 3).CellType = NumberCellType9
        Me.sprEntry_Sheet1.Cells.Get(0, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(0, 3).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(0, 4).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(0, 4).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(0, 4).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(0, 4).Value = "   Total TDS"
        Me.sprEntry_Sheet1.Cells.Get(0, 5).BackColor = System.Drawing.Color.Transparent
        NumberCellType10.DecimalPlaces = 2
        NumberCellType10.MaximumValue = 99999999999999.0R
        NumberCellType10.MinimumValue = 0R
        Me.sprEntry_Sheet1.Cells.Get(0, 5).CellType = NumberCellType10
        Me.sprEntry_Sheet1.Cells.Get(0, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(0, 5).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(0, 5).Formula = "R[3]C[-2]+R[4]C[-2]+R[5]C[-2]"
        Me.sprEntry_Sheet1.Cells.Get(0, 5).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(0, 5).Value = 0.0R
        Me.sprEntry_Sheet1.Cells.Get(0, 6).Value = "Trans ID"
        NumberCellType11.DecimalPlaces = 0
        NumberCellType11.MaximumValue = 10000000000.0R
        NumberCellType11.MinimumValue = 0R
        Me.sprEntry_Sheet1.Cells.Get(0, 7).CellType = NumberCellType11
        Me.sprEntry_Sheet1.Cells.Get(0, 8).Value = "Challan Status"
        Me.sprEntry_Sheet1.Cells.Get(0, 9).CellType = TextCellType10
        Me.sprEntry_Sheet1.Cells.Get(1, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(1, 0).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(1, 0).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(1, 0).Value = "Deduction Date"
        Me.sprEntry_Sheet1.Cells.Get(1, 1).BackColor = System.Drawing.Color.White
        DateTimeCellType9.Calendar = CType(resources.GetObject("DateTimeCellType9.Calendar"), System.Globalization.Calendar)
        DateTimeCellType9.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType9.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType9.DateDefault = New Date(2013, 11, 2, 14, 54, 14, 0)
        DateTimeCellType9.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType9.EditorValue = FarPoint.Win.Spread.CellType.DateTimeEditorValue.DateTime
        DateTimeCellType9.TimeDefault = New Date(2013, 11, 2, 14, 54, 14, 0)
        DateTimeCellType9.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprEntry_Sheet1.Cells.Get(1, 1).CellType = DateTimeCellType9
        Me.sprEntry_Sheet1.Cells.Get(1, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(1, 1).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(1, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprEntry_Sheet1.Cells.Get(1, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprEntry_Sheet1.Cells.Get(1, 2).BackColor = System.Drawing.Color.Transparent
        TextCellType11.WordWrap = True
        Me.sprEntry_Sheet1.Cells.Get(1, 2).CellType = TextCellType11
        Me.sprEntry_Sheet1.Cells.Get(1, 2).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(1, 2).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(1, 2).Value = "   Lower / Non deduction Reason"
        Me.sprEntry_Sheet1.Cells.Get(1, 3).BackColor = System.Drawing.Color.White
        ComboBoxCellType1.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType1.Items = New String() {"A - In case of lower deduction/no deduction on account of certificate under section 197", "B - In case of no deduction on account of declaration under section 197A. Allowed only for sec" &
        "tion 194, 194A, 194EE and 193", "C - In case of deduction of tax at higher rate due to non-availability of PAN", "T - In case of Transporter transaction and valid PAN is provided", "Y - Transaction where tax not been deducted as amount paid/credited to the vendor/pa" &
        "rty has not exceeded the threshold limit. ", "S  - For software acquired under section 194J (Notification 21/2012).", "Z - In case of no deduction on account of payment under section 197A (1F).", "R - In case of deduction on Interest Income for Senior Citizens u/s 194A", "N - Reason for non-deduction/lower deduction/higher deduction/threshold sec 194N", "D - In case of no deduction / lower deduction is on account of payment made to a per" &
        "son or class of person on accont of notification issued under sub-section (5) of se" &
        "ction 194A", "O - No deduction is as per the provisions of sub-section (2A) of section 194LBA", "E - In case of no deduction is on account of payment being made to a person Circular n" &
        "o. 3/2002,11/2002,18/2017", "M - No deduction or lower deduction is on account of notification issued under second" &
        " proviso to section 194N", "P - No deduction on payment of dividend made to a business trust referred to in u/s " &
        "194 clause (d) of second proviso or in view of any notification issuedu/s 194 claus" &
        "e (e)", "Q - No deduction in view of payment made to an entity referred to in clause (x) of sub" &
        "-section (3) of section 194A", "U - If the deduction is on higher rate in view of section 206AB for non-filing of return" &
        " of income"}
        ComboBoxCellType1.ListWidth = 0
        ComboBoxCellType1.MaxDrop = 15
        Me.sprEntry_Sheet1.Cells.Get(1, 3).CellType = ComboBoxCellType1
        Me.sprEntry_Sheet1.Cells.Get(1, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(1, 3).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(1, 4).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(1, 4).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(1, 4).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(1, 4).Value = "   Amount After TDS"
        Me.sprEntry_Sheet1.Cells.Get(1, 5).BackColor = System.Drawing.Color.Transparent
        NumberCellType12.DecimalPlaces = 2
        NumberCellType12.MaximumValue = 99999999999999.0R
        NumberCellType12.MinimumValue = 0R
        Me.sprEntry_Sheet1.Cells.Get(1, 5).CellType = NumberCellType12
        Me.sprEntry_Sheet1.Cells.Get(1, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(1, 5).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(1, 5).Formula = "R[3]C[-4]-R[-1]C"
        Me.sprEntry_Sheet1.Cells.Get(1, 5).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(1, 5).Value = 0.0R
        Me.sprEntry_Sheet1.Cells.Get(1, 6).Value = "Deductee Code"
        Me.sprEntry_Sheet1.Cells.Get(1, 7).CellType = TextCellType12
        Me.sprEntry_Sheet1.Cells.Get(1, 8).Note = "Cash withdrawal in excess of Rs.1 crore sec.194N"
        Me.sprEntry_Sheet1.Cells.Get(1, 8).Value = "Cash withdrawal in excess of Rs.1 crore sec.194N"
        Me.sprEntry_Sheet1.Cells.Get(1, 9).CellType = NumberCellType13
        Me.sprEntry_Sheet1.Cells.Get(2, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(2, 0).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(2, 0).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(2, 0).Value = "Deductee Name"
        Me.sprEntry_Sheet1.Cells.Get(2, 1).BackColor = System.Drawing.Color.White
        ComboBoxCellType2.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        Me.sprEntry_Sheet1.Cells.Get(2, 1).CellType = ComboBoxCellType2
        Me.sprEntry_Sheet1.Cells.Get(2, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(2, 1).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(2, 2).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(2, 2).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(2, 2).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(2, 2).Value = "   Certificate No. u/s  197"
        Me.sprEntry_Sheet1.Cells.Get(2, 3).BackColor = System.Drawing.Color.White
        Me.sprEntry_Sheet1.Cells.Get(2, 3).CellType = TextCellType13
        Me.sprEntry_Sheet1.Cells.Get(2, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(2, 3).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(2, 4).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(2, 4).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(2, 4).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(2, 4).Value = "   Status"
        Me.sprEntry_Sheet1.Cells.Get(2, 5).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(2, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(2, 5).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(2, 5).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(2, 6).Value = "Deductee Rec No"
        Me.sprEntry_Sheet1.Cells.Get(2, 7).CellType = TextCellType14
        Me.sprEntry_Sheet1.Cells.Get(2, 8).Note = "Cash withdrawal in excess of Rs.20 lakhs but does not exceed Rs. 1 crore Sec. Code 194NF "
        Me.sprEntry_Sheet1.Cells.Get(2, 8).Value = "Cash withdrawal in excess of Rs.20 lakhs but does not exceed Rs. 1 crore Sec. Code 194NF "
        NumberCellType14.DecimalPlaces = 2
        NumberCellType14.MaximumValue = 99999999999999.0R
        NumberCellType14.MinimumValue = 0R
        Me.sprEntry_Sheet1.Cells.Get(2, 9).CellType = NumberCellType14
        Me.sprEntry_Sheet1.Cells.Get(3, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(3, 0).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(3, 0).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(3, 0).Value = "Nature of Payment"
        Me.sprEntry_Sheet1.Cells.Get(3, 1).BackColor = System.Drawing.Color.White
        ComboBoxCellType3.AutoSearch = FarPoint.Win.AutoSearch.MultipleCharacter
        ComboBoxCellType3.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType3.EditorValue = FarPoint.Win.Spread.CellType.EditorValue.ItemData
        ComboBoxCellType3.ListWidth = 600
        ComboBoxCellType3.MaxDrop = 25
        Me.sprEntry_Sheet1.Cells.Get(3, 1).CellType = ComboBoxCellType3
        Me.sprEntry_Sheet1.Cells.Get(3, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(3, 1).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(3, 2).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(3, 2).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(3, 2).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(3, 2).Value = "   TDS Amount"
        Me.sprEntry_Sheet1.Cells.Get(3, 3).BackColor = System.Drawing.Color.White
        NumberCellType15.DecimalPlaces = 2
        NumberCellType15.MaximumValue = 99999999999999.0R
        NumberCellType15.MinimumValue = 0R
        Me.sprEntry_Sheet1.Cells.Get(3, 3).CellType = NumberCellType15
        Me.sprEntry_Sheet1.Cells.Get(3, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(3, 3).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(3, 3).Value = 0.0R
        Me.sprEntry_Sheet1.Cells.Get(3, 4).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(3, 4).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(3, 4).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(3, 4).Value = "   Residential Status"
        Me.sprEntry_Sheet1.Cells.Get(3, 5).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(3, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(3, 5).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(3, 5).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(3, 6).Value = "PAN Flag"
        Me.sprEntry_Sheet1.Cells.Get(3, 7).CellType = TextCellType15
        Me.sprEntry_Sheet1.Cells.Get(3, 8).Note = "Cash withdrawal which is in access of Rs. 1 crore Sec. Code 194NF "
        Me.sprEntry_Sheet1.Cells.Get(3, 8).Value = "Cash withdrawal which is in access of Rs. 1 crore Sec. Code 194NF "
        NumberCellType16.DecimalPlaces = 2
        NumberCellType16.MaximumValue = 99999999999999.0R
        NumberCellType16.MinimumValue = 0R
        Me.sprEntry_Sheet1.Cells.Get(3, 9).CellType = NumberCellType16
        Me.sprEntry_Sheet1.Cells.Get(4, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(4, 0).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(4, 0).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(4, 0).Value = "Amount Paid/Credited"
        Me.sprEntry_Sheet1.Cells.Get(4, 1).BackColor = System.Drawing.Color.White
        NumberCellType17.DecimalPlaces = 2
        NumberCellType17.MaximumValue = 99999999999999.0R
        NumberCellType17.MinimumValue = 0R
        Me.sprEntry_Sheet1.Cells.Get(4, 1).CellType = NumberCellType17
        Me.sprEntry_Sheet1.Cells.Get(4, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(4, 1).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(4, 1).Value = 0.0R
        Me.sprEntry_Sheet1.Cells.Get(4, 2).BackColor = System.Drawing.Color.Transparent
        ComboBoxCellType4.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType4.Items = New String() {"   No Surcharge", "   Surcharge"}
        Me.sprEntry_Sheet1.Cells.Get(4, 2).CellType = ComboBoxCellType4
        Me.sprEntry_Sheet1.Cells.Get(4, 2).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(4, 2).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(4, 2).Value = "   No Surcharge"
        Me.sprEntry_Sheet1.Cells.Get(4, 3).BackColor = System.Drawing.Color.White
        NumberCellType18.DecimalPlaces = 2
        NumberCellType18.MaximumValue = 99999999999999.0R
        NumberCellType18.MinimumValue = 0R
        Me.sprEntry_Sheet1.Cells.Get(4, 3).CellType = NumberCellType18
        Me.sprEntry_Sheet1.Cells.Get(4, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(4, 3).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(4, 3).Value = 0.0R
        Me.sprEntry_Sheet1.Cells.Get(4, 4).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(4, 4).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(4, 4).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(4, 4).Value = "   PAN"
        Me.sprEntry_Sheet1.Cells.Get(4, 5).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(4, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(4, 5).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(4, 5).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(4, 5).Note = resources.GetString("resource.Note")
        Me.sprEntry_Sheet1.Cells.Get(4, 6).Value = "PAN Counter"
        Me.sprEntry_Sheet1.Cells.Get(4, 7).CellType = TextCellType16
        Me.sprEntry_Sheet1.Cells.Get(4, 8).ForeColor = System.Drawing.Color.Blue
        Me.sprEntry_Sheet1.Cells.Get(4, 8).Note = "Amount of cash withdrawal in excess of Rs. 3 crore in case of co-operative societies as cove" &
        "red by third proviso to section 194N (in cases not covered by the first proviso to" &
        " section 194N)"
        Me.sprEntry_Sheet1.Cells.Get(4, 8).Value = "Cash withdrawal in excess of Rs.3 crore sec.194N"
        Me.sprEntry_Sheet1.Cells.Get(4, 9).BackColor = System.Drawing.Color.White
        NumberCellType19.DecimalPlaces = 0
        NumberCellType19.FixedPoint = False
        NumberCellType19.MaximumValue = 1000000000000.0R
        NumberCellType19.MinimumValue = -999999999999.0R
        Me.sprEntry_Sheet1.Cells.Get(4, 9).CellType = NumberCellType19
        Me.sprEntry_Sheet1.Cells.Get(5, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(5, 0).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(5, 0).Value = "TDS Rate (%)"
        Me.sprEntry_Sheet1.Cells.Get(5, 1).BackColor = System.Drawing.Color.Transparent
        NumberCellType20.DecimalPlaces = 4
        NumberCellType20.MaximumValue = 100.0R
        NumberCellType20.MinimumValue = 0R
        Me.sprEntry_Sheet1.Cells.Get(5, 1).CellType = NumberCellType20
        Me.sprEntry_Sheet1.Cells.Get(5, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(5, 1).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(5, 1).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(5, 1).Value = 0.0R
        Me.sprEntry_Sheet1.Cells.Get(5, 2).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(5, 2).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(5, 2).Value = "   Health and Education Cess"
        Me.sprEntry_Sheet1.Cells.Get(5, 3).BackColor = System.Drawing.Color.White
        NumberCellType21.DecimalPlaces = 2
        NumberCellType21.MaximumValue = 99999999999999.0R
        NumberCellType21.MinimumValue = 0R
        Me.sprEntry_Sheet1.Cells.Get(5, 3).CellType = NumberCellType21
        Me.sprEntry_Sheet1.Cells.Get(5, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(5, 3).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(5, 3).Value = 0.0R
        Me.sprEntry_Sheet1.Cells.Get(5, 4).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(5, 4).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(5, 4).Value = "   Branch"
        Me.sprEntry_Sheet1.Cells.Get(5, 5).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(5, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(5, 5).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(5, 6).Value = "Section Code"
        Me.sprEntry_Sheet1.Cells.Get(5, 8).ForeColor = System.Drawing.Color.Blue
        Me.sprEntry_Sheet1.Cells.Get(5, 8).Note = resources.GetString("resource.Note1")
        Me.sprEntry_Sheet1.Cells.Get(5, 8).Value = "Cash withdrawal in excess of Rs.20 lakhs but does not exceed Rs. 3 crore Sec. Code 194NFT"
        Me.sprEntry_Sheet1.Cells.Get(5, 9).BackColor = System.Drawing.Color.White
        NumberCellType22.DecimalPlaces = 0
        NumberCellType22.FixedPoint = False
        NumberCellType22.MaximumValue = 1000000000000.0R
        NumberCellType22.MinimumValue = -999999999999.0R
        Me.sprEntry_Sheet1.Cells.Get(5, 9).CellType = NumberCellType22
        Me.sprEntry_Sheet1.Cells.Get(6, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(6, 0).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(6, 0).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(6, 1).BackColor = System.Drawing.Color.Transparent
        NumberCellType23.DecimalPlaces = 4
        NumberCellType23.MaximumValue = 100.0R
        NumberCellType23.MinimumValue = 0R
        Me.sprEntry_Sheet1.Cells.Get(6, 1).CellType = NumberCellType23
        Me.sprEntry_Sheet1.Cells.Get(6, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(6, 1).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(6, 1).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(6, 1).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(6, 2).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(6, 2).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(6, 2).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(6, 3).BackColor = System.Drawing.Color.Transparent
        NumberCellType24.DecimalPlaces = 2
        NumberCellType24.MaximumValue = 99999999999999.0R
        NumberCellType24.MinimumValue = 0R
        Me.sprEntry_Sheet1.Cells.Get(6, 3).CellType = NumberCellType24
        Me.sprEntry_Sheet1.Cells.Get(6, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(6, 3).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(6, 3).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(6, 4).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(6, 4).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(6, 4).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(6, 5).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(6, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(6, 5).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(6, 5).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(6, 7).CellType = TextCellType17
        Me.sprEntry_Sheet1.Cells.Get(6, 8).ForeColor = System.Drawing.Color.Blue
        Me.sprEntry_Sheet1.Cells.Get(6, 8).Note = resources.GetString("resource.Note2")
        Me.sprEntry_Sheet1.Cells.Get(6, 8).Value = "Cash withdrawal which is in access of Rs. 1 crore Sec. Code 194NFT"
        Me.sprEntry_Sheet1.Cells.Get(6, 9).BackColor = System.Drawing.Color.White
        NumberCellType25.DecimalPlaces = 0
        NumberCellType25.FixedPoint = False
        NumberCellType25.MaximumValue = 1000000000000.0R
        NumberCellType25.MinimumValue = -999999999999.0R
        Me.sprEntry_Sheet1.Cells.Get(6, 9).CellType = NumberCellType25
        Me.sprEntry_Sheet1.ColumnHeader.Visible = False
        Me.sprEntry_Sheet1.Columns.Get(0).Width = 147.0!
        Me.sprEntry_Sheet1.Columns.Get(1).Width = 250.0!
        Me.sprEntry_Sheet1.Columns.Get(2).Width = 204.0!
        Me.sprEntry_Sheet1.Columns.Get(3).Width = 125.0!
        Me.sprEntry_Sheet1.Columns.Get(4).Width = 145.0!
        Me.sprEntry_Sheet1.Columns.Get(5).Width = 137.0!
        Me.sprEntry_Sheet1.Columns.Get(6).Locked = True
        Me.sprEntry_Sheet1.Columns.Get(6).Width = 118.0!
        Me.sprEntry_Sheet1.Columns.Get(7).Locked = True
        Me.sprEntry_Sheet1.Columns.Get(8).Locked = True
        Me.sprEntry_Sheet1.Columns.Get(8).Width = 581.0!
        Me.sprEntry_Sheet1.Columns.Get(9).Width = 121.0!
        Me.sprEntry_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprEntry_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.HorizontalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.Flat, System.Drawing.Color.Transparent)
        CType(Me.sprEntry_Sheet1.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = True
        Me.sprEntry_Sheet1.RowHeader.Visible = False
        Me.sprEntry_Sheet1.Rows.Get(0).Height = 24.0!
        Me.sprEntry_Sheet1.Rows.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprEntry_Sheet1.Rows.Get(1).Height = 24.0!
        Me.sprEntry_Sheet1.Rows.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprEntry_Sheet1.Rows.Get(2).Height = 24.0!
        Me.sprEntry_Sheet1.Rows.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprEntry_Sheet1.Rows.Get(3).Height = 24.0!
        Me.sprEntry_Sheet1.Rows.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprEntry_Sheet1.Rows.Get(4).Height = 24.0!
        Me.sprEntry_Sheet1.Rows.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprEntry_Sheet1.Rows.Get(6).Height = 24.0!
        Me.sprEntry_Sheet1.Rows.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprEntry_Sheet1.VerticalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.Flat, System.Drawing.Color.Transparent)
        Me.sprEntry_Sheet1.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprEntry_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Purple
        Me.Label4.Location = New System.Drawing.Point(4, 6)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(43, 18)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "F.Y. "
        '
        'cboBranch
        '
        Me.cboBranch.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboBranch.FormattingEnabled = True
        Me.cboBranch.Location = New System.Drawing.Point(79, 37)
        Me.cboBranch.Margin = New System.Windows.Forms.Padding(4)
        Me.cboBranch.Name = "cboBranch"
        Me.cboBranch.Size = New System.Drawing.Size(123, 26)
        Me.cboBranch.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Purple
        Me.Label2.Location = New System.Drawing.Point(4, 37)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(63, 20)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Branch"
        '
        'lblDeductorName
        '
        Me.lblDeductorName.AutoSize = True
        Me.lblDeductorName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeductorName.ForeColor = System.Drawing.Color.Purple
        Me.lblDeductorName.Location = New System.Drawing.Point(308, 6)
        Me.lblDeductorName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDeductorName.Name = "lblDeductorName"
        Me.lblDeductorName.Size = New System.Drawing.Size(344, 17)
        Me.lblDeductorName.TabIndex = 1
        Me.lblDeductorName.Text = "Sample Deductor Co."
        '
        'lbllUpdationMode
        '
        Me.lbllUpdationMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbllUpdationMode.ForeColor = System.Drawing.Color.Purple
        Me.lbllUpdationMode.Location = New System.Drawing.Point(4, 69)
        Me.lbllUpdationMode.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbllUpdationMode.Name = "lbllUpdationMode"
        Me.lbllUpdationMode.Size = New System.Drawing.Size(324, 25)
        Me.lbllUpdationMode.TabIndex = 24
        Me.lbllUpdationMode.Text = "Updation Mode for Revised"
        Me.lbllUpdationMode.Visible = False
        '
        'cboUpdationMode
        '
        Me.cboUpdationMode.FormattingEnabled = True
        Me.cboUpdationMode.Location = New System.Drawing.Point(328, 66)
        Me.cboUpdationMode.Margin = New System.Windows.Forms.Padding(4)
        Me.cboUpdationMode.Name = "cboUpdationMode"
        Me.cboUpdationMode.Size = New System.Drawing.Size(176, 24)
        Me.cboUpdationMode.TabIndex = 44
        Me.cboUpdationMode.Visible = False
        '
        'lblPreviousPeriodAck
        '
        Me.lblPreviousPeriodAck.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPreviousPeriodAck.ForeColor = System.Drawing.Color.Purple
        Me.lblPreviousPeriodAck.Location = New System.Drawing.Point(4, 66)
        Me.lblPreviousPeriodAck.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPreviousPeriodAck.Name = "lblPreviousPeriodAck"
        Me.lblPreviousPeriodAck.Size = New System.Drawing.Size(336, 25)
        Me.lblPreviousPeriodAck.TabIndex = 23
        Me.lblPreviousPeriodAck.Text = "Previous Period Ack. No. (if Return Filed)"
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 300
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ToolTip1.InitialDelay = 300
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 200
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.ToolTip1.ToolTipTitle = "Non-Salary TDS Transaction"
        Me.ToolTip1.UseAnimation = False
        Me.ToolTip1.UseFading = False
        '
        'timerChallan
        '
        Me.timerChallan.Interval = 1000
        '
        'timFVUZip
        '
        Me.timFVUZip.Interval = 10000
        '
        'frmNonSalaryTDS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1573, 750)
        Me.Controls.Add(Me.Panel1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmNonSalaryTDS"
        Me.Text = "Non Salary TDS Transaction"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.picFVUError, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFVUError.ResumeLayout(False)
        Me.pnlFVUError.PerformLayout()
        CType(Me.sprErrorFile, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuFVUEr.ResumeLayout(False)
        CType(Me.sprErrorFile_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHelp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCustomize.ResumeLayout(False)
        Me.pnlCustomize.PerformLayout()
        CType(Me.sprCustomize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprCustomize_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picViewReturn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDSCUtility, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picUploadReturn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpAddToMaster.ResumeLayout(False)
        CType(Me.sprMissingDeductee, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprMissingDeductee_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprImport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprImport_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDeductorInfo.ResumeLayout(False)
        Me.grpDeductorInfo.PerformLayout()
        CType(Me.picMaster, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpAddDeductee.ResumeLayout(False)
        Me.grpAddDeductee.PerformLayout()
        Me.grpSaveTransaction.ResumeLayout(False)
        Me.grpSaveTransaction.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        CType(Me.sprChallan, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuChallan.ResumeLayout(False)
        CType(Me.sprChallan_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.sprTransDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuTDS.ResumeLayout(False)
        CType(Me.sprTransDetails_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        CType(Me.sprEntry, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStripEntry.ResumeLayout(False)
        CType(Me.sprEntry_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
