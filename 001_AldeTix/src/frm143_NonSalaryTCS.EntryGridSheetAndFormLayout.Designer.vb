Partial Class frm143_NonSalaryTCS
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm143_NonSalaryTCS))
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim DateTimeCellType6 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim NumberCellType5 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType6 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType7 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType10 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim DateTimeCellType7 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim TextCellType11 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType8 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType12 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType9 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim ComboBoxCellType5 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim TextCellType13 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType14 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType15 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComboBoxCellType6 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType7 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim NumberCellType10 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim ComboBoxCellType8 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim TextCellType16 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType17 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType18 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComboBoxCellType9 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim TextCellType19 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType11 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType20 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim MaskCellType1 As FarPoint.Win.Spread.CellType.MaskCellType = New FarPoint.Win.Spread.CellType.MaskCellType()
        Dim NumberCellType12 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType13 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType21 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType14 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim ComboBoxCellType10 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim TextCellType22 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComboBoxCellType11 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim TextCellType23 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType24 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Me.sprEntry.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprEntry.Location = New System.Drawing.Point(4, 0)
        Me.sprEntry.Margin = New System.Windows.Forms.Padding(4)
        Me.sprEntry.Name = "sprEntry"
        Me.sprEntry.RetainSelectionBlock = False
        Me.sprEntry.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprEntry.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprEntry_Sheet1})
        Me.sprEntry.Size = New System.Drawing.Size(1347, 291)
        Me.sprEntry.TabIndex = 0
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprEntry.TextTipAppearance = TipAppearance1
        Me.sprEntry.TextTipPolicy = FarPoint.Win.Spread.TextTipPolicy.Floating
        Me.sprEntry.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprEntry.VisualStyles = FarPoint.Win.VisualStyles.On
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
        DateTimeCellType6.Calendar = CType(resources.GetObject("DateTimeCellType6.Calendar"), System.Globalization.Calendar)
        DateTimeCellType6.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType6.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType6.DateDefault = New Date(2013, 11, 2, 14, 54, 14, 0)
        DateTimeCellType6.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType6.EditorValue = FarPoint.Win.Spread.CellType.DateTimeEditorValue.DateTime
        DateTimeCellType6.TimeDefault = New Date(2013, 11, 2, 14, 54, 14, 0)
        DateTimeCellType6.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprEntry_Sheet1.Cells.Get(0, 1).CellType = DateTimeCellType6
        Me.sprEntry_Sheet1.Cells.Get(0, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(0, 1).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprEntry_Sheet1.Cells.Get(0, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprEntry_Sheet1.Cells.Get(0, 2).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(0, 2).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(0, 2).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(0, 2).Value = "   Manual Rate"
        Me.sprEntry_Sheet1.Cells.Get(0, 3).BackColor = System.Drawing.Color.White
        NumberCellType5.DecimalPlaces = 4
        NumberCellType5.MaximumValue = 100.0R
        NumberCellType5.MinimumValue = 0.0R
        Me.sprEntry_Sheet1.Cells.Get(0, 3).CellType = NumberCellType5
        Me.sprEntry_Sheet1.Cells.Get(0, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(0, 3).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(0, 4).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(0, 4).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(0, 4).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(0, 4).Value = "Total TCS"
        Me.sprEntry_Sheet1.Cells.Get(0, 5).BackColor = System.Drawing.Color.Transparent
        NumberCellType6.DecimalPlaces = 2
        NumberCellType6.MaximumValue = 99999999999999.0R
        NumberCellType6.MinimumValue = 0.0R
        Me.sprEntry_Sheet1.Cells.Get(0, 5).CellType = NumberCellType6
        Me.sprEntry_Sheet1.Cells.Get(0, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(0, 5).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(0, 5).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(0, 5).Value = 0.0R
        Me.sprEntry_Sheet1.Cells.Get(0, 6).Value = "Trans ID"
        NumberCellType7.DecimalPlaces = 0
        NumberCellType7.MaximumValue = 10000000000.0R
        NumberCellType7.MinimumValue = 0.0R
        Me.sprEntry_Sheet1.Cells.Get(0, 7).CellType = NumberCellType7
        Me.sprEntry_Sheet1.Cells.Get(0, 8).Value = "Challan Status"
        Me.sprEntry_Sheet1.Cells.Get(0, 9).CellType = TextCellType10
        Me.sprEntry_Sheet1.Cells.Get(1, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(1, 0).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(1, 0).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(1, 0).Value = "Collection Date"
        Me.sprEntry_Sheet1.Cells.Get(1, 1).BackColor = System.Drawing.Color.White
        DateTimeCellType7.Calendar = CType(resources.GetObject("DateTimeCellType7.Calendar"), System.Globalization.Calendar)
        DateTimeCellType7.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType7.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType7.DateDefault = New Date(2013, 11, 2, 14, 54, 14, 0)
        DateTimeCellType7.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType7.EditorValue = FarPoint.Win.Spread.CellType.DateTimeEditorValue.DateTime
        DateTimeCellType7.TimeDefault = New Date(2013, 11, 2, 14, 54, 14, 0)
        DateTimeCellType7.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprEntry_Sheet1.Cells.Get(1, 1).CellType = DateTimeCellType7
        Me.sprEntry_Sheet1.Cells.Get(1, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(1, 1).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(1, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprEntry_Sheet1.Cells.Get(1, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprEntry_Sheet1.Cells.Get(1, 2).BackColor = System.Drawing.Color.Transparent
        TextCellType11.WordWrap = True
        Me.sprEntry_Sheet1.Cells.Get(1, 2).CellType = TextCellType11
        Me.sprEntry_Sheet1.Cells.Get(1, 2).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(1, 2).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(1, 2).Value = "   Lower / Non deduction Reason"
        Me.sprEntry_Sheet1.Cells.Get(1, 3).BackColor = System.Drawing.Color.White
        Me.sprEntry_Sheet1.Cells.Get(1, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(1, 3).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(1, 4).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(1, 4).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(1, 4).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(1, 4).Value = "Amount After TCS"
        Me.sprEntry_Sheet1.Cells.Get(1, 5).BackColor = System.Drawing.Color.Transparent
        NumberCellType8.DecimalPlaces = 2
        NumberCellType8.MaximumValue = 99999999999999.0R
        NumberCellType8.MinimumValue = 0.0R
        Me.sprEntry_Sheet1.Cells.Get(1, 5).CellType = NumberCellType8
        Me.sprEntry_Sheet1.Cells.Get(1, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(1, 5).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(1, 5).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(1, 5).Value = 0.0R
        Me.sprEntry_Sheet1.Cells.Get(1, 6).ForeColor = System.Drawing.Color.Black
        Me.sprEntry_Sheet1.Cells.Get(1, 6).Value = "Collectee Code"
        Me.sprEntry_Sheet1.Cells.Get(1, 7).CellType = TextCellType12
        Me.sprEntry_Sheet1.Cells.Get(1, 8).ColumnSpan = 2
        Me.sprEntry_Sheet1.Cells.Get(1, 8).Locked = True
        NumberCellType9.DecimalPlaces = 4
        NumberCellType9.MaximumValue = 999999999.99R
        NumberCellType9.MinimumValue = 0.0R
        Me.sprEntry_Sheet1.Cells.Get(1, 9).CellType = NumberCellType9
        Me.sprEntry_Sheet1.Cells.Get(1, 9).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(2, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(2, 0).ForeColor = System.Drawing.Color.Black
        Me.sprEntry_Sheet1.Cells.Get(2, 0).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(2, 0).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(2, 0).Value = "Name of Collectee"
        Me.sprEntry_Sheet1.Cells.Get(2, 1).BackColor = System.Drawing.Color.White
        ComboBoxCellType5.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        Me.sprEntry_Sheet1.Cells.Get(2, 1).CellType = ComboBoxCellType5
        Me.sprEntry_Sheet1.Cells.Get(2, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(2, 1).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(2, 2).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(2, 2).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(2, 2).Note = "Certificate No. u/s 395(3) for lower collection of tax"
        Me.sprEntry_Sheet1.Cells.Get(2, 2).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(2, 2).Value = "   Certificate No. u/s 395(3) for lower collection of tax"
        Me.sprEntry_Sheet1.Cells.Get(2, 3).BackColor = System.Drawing.Color.White
        Me.sprEntry_Sheet1.Cells.Get(2, 3).CellType = TextCellType13
        Me.sprEntry_Sheet1.Cells.Get(2, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(2, 3).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(2, 4).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(2, 4).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(2, 4).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(2, 4).Value = "Status"
        Me.sprEntry_Sheet1.Cells.Get(2, 5).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(2, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(2, 5).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(2, 5).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(2, 6).ForeColor = System.Drawing.Color.Black
        Me.sprEntry_Sheet1.Cells.Get(2, 6).Value = "Collectee Detail Record No"
        Me.sprEntry_Sheet1.Cells.Get(2, 7).CellType = TextCellType14
        TextCellType15.Multiline = True
        TextCellType15.WordWrap = True
        Me.sprEntry_Sheet1.Cells.Get(2, 8).CellType = TextCellType15
        Me.sprEntry_Sheet1.Cells.Get(2, 8).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(2, 8).Note = resources.GetString("resource.Note")
        Me.sprEntry_Sheet1.Cells.Get(2, 8).Value = resources.GetString("resource.Value3")
        Me.sprEntry_Sheet1.Cells.Get(2, 9).BackColor = System.Drawing.Color.White
        ComboBoxCellType6.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType6.Items = New String() {"Y", "N"}
        Me.sprEntry_Sheet1.Cells.Get(2, 9).CellType = ComboBoxCellType6
        Me.sprEntry_Sheet1.Cells.Get(3, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(3, 0).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(3, 0).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(3, 0).Value = "Nature of Payment"
        Me.sprEntry_Sheet1.Cells.Get(3, 1).BackColor = System.Drawing.Color.White
        ComboBoxCellType7.AutoSearch = FarPoint.Win.AutoSearch.MultiWordsStartWith
        ComboBoxCellType7.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType7.EditorValue = FarPoint.Win.Spread.CellType.EditorValue.Text
        ComboBoxCellType7.ListWidth = 0
        ComboBoxCellType7.MaxDrop = 25
        Me.sprEntry_Sheet1.Cells.Get(3, 1).CellType = ComboBoxCellType7
        Me.sprEntry_Sheet1.Cells.Get(3, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(3, 1).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(3, 2).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(3, 2).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(3, 2).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(3, 2).Value = "   TCS Amount"
        Me.sprEntry_Sheet1.Cells.Get(3, 3).BackColor = System.Drawing.Color.White
        NumberCellType10.DecimalPlaces = 2
        NumberCellType10.MaximumValue = 99999999999999.0R
        NumberCellType10.MinimumValue = 0.0R
        Me.sprEntry_Sheet1.Cells.Get(3, 3).CellType = NumberCellType10
        Me.sprEntry_Sheet1.Cells.Get(3, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(3, 3).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(3, 3).Value = 0.0R
        Me.sprEntry_Sheet1.Cells.Get(3, 4).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(3, 4).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(3, 4).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(3, 4).Value = "Residential Status"
        Me.sprEntry_Sheet1.Cells.Get(3, 5).BackColor = System.Drawing.Color.White
        ComboBoxCellType8.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType8.Items = New String() {"Resident", "Non-Resident", "R-NOR"}
        Me.sprEntry_Sheet1.Cells.Get(3, 5).CellType = ComboBoxCellType8
        Me.sprEntry_Sheet1.Cells.Get(3, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(3, 5).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(3, 5).Locked = False
        Me.sprEntry_Sheet1.Cells.Get(3, 6).Value = "PAN Flag"
        Me.sprEntry_Sheet1.Cells.Get(3, 7).CellType = TextCellType16
        Me.sprEntry_Sheet1.Cells.Get(3, 8).Value = "Challan number"
        Me.sprEntry_Sheet1.Cells.Get(3, 9).BackColor = System.Drawing.Color.White
        TextCellType17.MaxLength = 5
        Me.sprEntry_Sheet1.Cells.Get(3, 9).CellType = TextCellType17
        Me.sprEntry_Sheet1.Cells.Get(4, 0).BackColor = System.Drawing.Color.Transparent
        TextCellType18.WordWrap = True
        Me.sprEntry_Sheet1.Cells.Get(4, 0).CellType = TextCellType18
        Me.sprEntry_Sheet1.Cells.Get(4, 0).ForeColor = System.Drawing.Color.Black
        Me.sprEntry_Sheet1.Cells.Get(4, 0).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(4, 0).Note = "Whether the total amount of tax collected  has been deposited (Yes/No)"
        Me.sprEntry_Sheet1.Cells.Get(4, 0).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(4, 0).Value = "Whether the total amount of tax collected  has been deposited (Yes/No)"
        Me.sprEntry_Sheet1.Cells.Get(4, 1).BackColor = System.Drawing.Color.White
        ComboBoxCellType9.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType9.Items = New String() {"Y", "N"}
        Me.sprEntry_Sheet1.Cells.Get(4, 1).CellType = ComboBoxCellType9
        Me.sprEntry_Sheet1.Cells.Get(4, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(4, 1).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(4, 2).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(4, 2).CellType = TextCellType19
        Me.sprEntry_Sheet1.Cells.Get(4, 2).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(4, 2).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(4, 2).Value = "   Surcharge"
        Me.sprEntry_Sheet1.Cells.Get(4, 3).BackColor = System.Drawing.Color.White
        NumberCellType11.DecimalPlaces = 2
        NumberCellType11.MaximumValue = 99999999999999.0R
        NumberCellType11.MinimumValue = 0.0R
        Me.sprEntry_Sheet1.Cells.Get(4, 3).CellType = NumberCellType11
        Me.sprEntry_Sheet1.Cells.Get(4, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(4, 3).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(4, 3).Value = 0.0R
        Me.sprEntry_Sheet1.Cells.Get(4, 4).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(4, 4).ForeColor = System.Drawing.Color.Black
        Me.sprEntry_Sheet1.Cells.Get(4, 4).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(4, 4).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(4, 4).Value = "PAN of the Collectee"
        Me.sprEntry_Sheet1.Cells.Get(4, 5).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(4, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(4, 5).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(4, 5).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(4, 5).Note = resources.GetString("resource.Note1")
        Me.sprEntry_Sheet1.Cells.Get(4, 6).Value = "PAN Counter"
        Me.sprEntry_Sheet1.Cells.Get(4, 7).CellType = TextCellType20
        Me.sprEntry_Sheet1.Cells.Get(4, 8).Value = "Date of payment of TDS to Central Government"
        Me.sprEntry_Sheet1.Cells.Get(4, 9).BackColor = System.Drawing.Color.White
        MaskCellType1.CustomMaskCharacters = New String() {"", "", "", "", "", "", "", "", "", ""}
        MaskCellType1.Mask = "##/##/####"
        Me.sprEntry_Sheet1.Cells.Get(4, 9).CellType = MaskCellType1
        Me.sprEntry_Sheet1.Cells.Get(5, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(5, 0).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(5, 0).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(5, 0).Value = "Amt. Received/Debited"
        Me.sprEntry_Sheet1.Cells.Get(5, 1).BackColor = System.Drawing.Color.White
        NumberCellType12.DecimalPlaces = 2
        NumberCellType12.MaximumValue = 99999999999999.0R
        NumberCellType12.MinimumValue = 0.0R
        Me.sprEntry_Sheet1.Cells.Get(5, 1).CellType = NumberCellType12
        Me.sprEntry_Sheet1.Cells.Get(5, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(5, 1).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(5, 1).Value = 0.0R
        Me.sprEntry_Sheet1.Cells.Get(5, 2).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(5, 2).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(5, 2).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(5, 2).Value = "   Edu. Cess"
        Me.sprEntry_Sheet1.Cells.Get(5, 3).BackColor = System.Drawing.Color.White
        NumberCellType13.DecimalPlaces = 2
        NumberCellType13.MaximumValue = 99999999999999.0R
        NumberCellType13.MinimumValue = 0.0R
        Me.sprEntry_Sheet1.Cells.Get(5, 3).CellType = NumberCellType13
        Me.sprEntry_Sheet1.Cells.Get(5, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(5, 3).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(5, 3).Value = 0.0R
        Me.sprEntry_Sheet1.Cells.Get(5, 4).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(5, 4).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(5, 4).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(5, 4).Value = "Branch"
        Me.sprEntry_Sheet1.Cells.Get(5, 5).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(5, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(5, 5).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(5, 5).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(5, 6).Value = "Section Code"
        Me.sprEntry_Sheet1.Cells.Get(5, 7).CellType = TextCellType21
        Me.sprEntry_Sheet1.Cells.Get(6, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(6, 0).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(6, 0).Value = "TCS Rate (%)"
        Me.sprEntry_Sheet1.Cells.Get(6, 1).BackColor = System.Drawing.Color.Transparent
        NumberCellType14.DecimalPlaces = 4
        NumberCellType14.MaximumValue = 100.0R
        NumberCellType14.MinimumValue = 0.0R
        Me.sprEntry_Sheet1.Cells.Get(6, 1).CellType = NumberCellType14
        Me.sprEntry_Sheet1.Cells.Get(6, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(6, 1).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(6, 1).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(6, 1).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(6, 1).Value = 0.0R
        Me.sprEntry_Sheet1.Cells.Get(6, 2).ColumnSpan = 2
        Me.sprEntry_Sheet1.Cells.Get(6, 4).Value = "Permanent Est. in India"
        Me.sprEntry_Sheet1.Cells.Get(6, 5).BackColor = System.Drawing.Color.White
        ComboBoxCellType10.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType10.Items = New String() {"Y", "N"}
        Me.sprEntry_Sheet1.Cells.Get(6, 5).CellType = ComboBoxCellType10
        Me.sprEntry_Sheet1.Cells.Get(6, 5).Value = ""
        TextCellType22.Multiline = True
        TextCellType22.WordWrap = True
        Me.sprEntry_Sheet1.Cells.Get(6, 6).CellType = TextCellType22
        Me.sprEntry_Sheet1.Cells.Get(6, 6).Font = New System.Drawing.Font("Microsoft Sans Serif", 7.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprEntry_Sheet1.Cells.Get(6, 6).ForeColor = System.Drawing.Color.Black
        Me.sprEntry_Sheet1.Cells.Get(6, 6).Note = "Whether collectee opting out of taxation regime u/s" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "202(1)?"
        Me.sprEntry_Sheet1.Cells.Get(6, 6).Value = "Whether collectee opting out of taxation regime u/s" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "202(1)?"
        Me.sprEntry_Sheet1.Cells.Get(6, 7).BackColor = System.Drawing.Color.White
        ComboBoxCellType11.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType11.Items = New String() {"Y", "N"}
        Me.sprEntry_Sheet1.Cells.Get(6, 7).CellType = ComboBoxCellType11
        Me.sprEntry_Sheet1.Cells.Get(6, 7).Locked = False
        Me.sprEntry_Sheet1.ColumnHeader.Visible = False
        Me.sprEntry_Sheet1.Columns.Get(0).Locked = True
        Me.sprEntry_Sheet1.Columns.Get(0).Width = 195.0!
        Me.sprEntry_Sheet1.Columns.Get(1).Width = 176.0!
        Me.sprEntry_Sheet1.Columns.Get(2).Locked = True
        Me.sprEntry_Sheet1.Columns.Get(2).Width = 116.0!
        Me.sprEntry_Sheet1.Columns.Get(3).Width = 125.0!
        TextCellType23.Multiline = True
        TextCellType23.WordWrap = True
        Me.sprEntry_Sheet1.Columns.Get(4).CellType = TextCellType23
        Me.sprEntry_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprEntry_Sheet1.Columns.Get(4).Locked = True
        Me.sprEntry_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprEntry_Sheet1.Columns.Get(4).Width = 136.0!
        Me.sprEntry_Sheet1.Columns.Get(5).Width = 137.0!
        TextCellType24.Multiline = True
        TextCellType24.WordWrap = True
        Me.sprEntry_Sheet1.Columns.Get(6).CellType = TextCellType24
        Me.sprEntry_Sheet1.Columns.Get(6).Locked = True
        Me.sprEntry_Sheet1.Columns.Get(6).Width = 197.0!
        Me.sprEntry_Sheet1.Columns.Get(7).Locked = True
        Me.sprEntry_Sheet1.Columns.Get(7).Width = 82.0!
        Me.sprEntry_Sheet1.Columns.Get(8).Locked = True
        Me.sprEntry_Sheet1.Columns.Get(8).Width = 123.0!
        Me.sprEntry_Sheet1.Columns.Get(9).Width = 146.0!
        Me.sprEntry_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprEntry_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.HorizontalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.Flat, System.Drawing.Color.Transparent)
        CType(Me.sprEntry_Sheet1.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = True
        Me.sprEntry_Sheet1.RowHeader.Visible = False
        Me.sprEntry_Sheet1.Rows.Get(0).Height = 45.0!
        Me.sprEntry_Sheet1.Rows.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprEntry_Sheet1.Rows.Get(1).Height = 33.0!
        Me.sprEntry_Sheet1.Rows.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprEntry_Sheet1.Rows.Get(2).Height = 43.0!
        Me.sprEntry_Sheet1.Rows.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprEntry_Sheet1.Rows.Get(3).Height = 32.0!
        Me.sprEntry_Sheet1.Rows.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprEntry_Sheet1.Rows.Get(4).Height = 44.0!
        Me.sprEntry_Sheet1.Rows.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprEntry_Sheet1.Rows.Get(5).Height = 31.0!
        Me.sprEntry_Sheet1.Rows.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprEntry_Sheet1.Rows.Get(6).Height = 29.0!
        Me.sprEntry_Sheet1.VerticalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.Flat, System.Drawing.Color.Transparent)
        Me.sprEntry_Sheet1.VisualStyles = FarPoint.Win.VisualStyles.On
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
        Me.Label4.Text = "T.Y. "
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
        Me.lblDeductorName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeductorName.ForeColor = System.Drawing.Color.Purple
        Me.lblDeductorName.Location = New System.Drawing.Point(308, 6)
        Me.lblDeductorName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDeductorName.Name = "lblDeductorName"
        Me.lblDeductorName.Size = New System.Drawing.Size(435, 18)
        Me.lblDeductorName.TabIndex = 1
        Me.lblDeductorName.Text = "Sample Deductor Ltd"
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
        'txtPreviousAckNo
        '
        Me.txtPreviousAckNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPreviousAckNo.Location = New System.Drawing.Point(328, 66)
        Me.txtPreviousAckNo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPreviousAckNo.Name = "txtPreviousAckNo"
        Me.txtPreviousAckNo.Size = New System.Drawing.Size(177, 22)
        Me.txtPreviousAckNo.TabIndex = 24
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
        Me.ToolTip1.ToolTipTitle = "TCS Transaction"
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
        'DownloadSaveForm143TCSTemplateFileToolStripMenuItem
        '
        Me.DownloadSaveForm143TCSTemplateFileToolStripMenuItem.Name = "DownloadSaveForm143TCSTemplateFileToolStripMenuItem"
        Me.DownloadSaveForm143TCSTemplateFileToolStripMenuItem.Size = New System.Drawing.Size(628, 24)
        Me.DownloadSaveForm143TCSTemplateFileToolStripMenuItem.Text = "Download/Save Form 143 TCS Template File."
        '
        'frm143_NonSalaryTCS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1924, 966)
        Me.Controls.Add(Me.Panel1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frm143_NonSalaryTCS"
        Me.Text = "Form No.143 TCS Transaction"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.grpAddToMaster.ResumeLayout(False)
        CType(Me.sprMissingDeductee, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprMissingDeductee_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprImport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprImport_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFVUError, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFVUError.ResumeLayout(False)
        Me.pnlFVUError.PerformLayout()
        CType(Me.sprErrorFile, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuFVUEr.ResumeLayout(False)
        CType(Me.sprErrorFile_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHelp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpCustomize.ResumeLayout(False)
        CType(Me.sprCustomize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprCustomize_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picViewReturn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picUploadReturn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMaster, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpAddDeductee.ResumeLayout(False)
        Me.grpAddDeductee.PerformLayout()
        Me.grpDeductorInfo.ResumeLayout(False)
        Me.grpDeductorInfo.PerformLayout()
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
