Partial Class frmNonSalaryTDS
    Inherits System.Windows.Forms.Form


    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNonSalaryTDS))
        Dim ComboBoxCellType1 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType2 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType3 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim DateTimeCellType3 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim ComboBoxCellType4 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim NumberCellType1 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType2 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim ComboBoxCellType5 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim NumberCellType3 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType4 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType5 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim DateTimeCellType4 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim DateTimeCellType5 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComboBoxCellType6 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim DateTimeCellType6 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim DateTimeCellType7 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim TextCellType8 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType6 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType7 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType8 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType9 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType10 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType11 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType12 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType9 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType10 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType11 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType12 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType13 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        ComboBoxCellType1.ButtonAlign = FarPoint.Win.ButtonAlign.Left
        ComboBoxCellType1.Items = New String() {"Update", "Add"}
        Me.sprChallan_Sheet1.Columns.Get(2).CellType = ComboBoxCellType1
        Me.sprChallan_Sheet1.Columns.Get(2).Label = "Updation Mode"
        Me.sprChallan_Sheet1.Columns.Get(2).Visible = False
        Me.sprChallan_Sheet1.Columns.Get(2).Width = 56.0!
        ComboBoxCellType2.ButtonAlign = FarPoint.Win.ButtonAlign.Left
        ComboBoxCellType2.MaxDrop = 25
        Me.sprChallan_Sheet1.Columns.Get(3).CellType = ComboBoxCellType2
        Me.sprChallan_Sheet1.Columns.Get(3).Label = "Section Code"
        Me.sprChallan_Sheet1.Columns.Get(3).Locked = False
        Me.sprChallan_Sheet1.Columns.Get(3).Width = 57.0!
        Me.sprChallan_Sheet1.Columns.Get(4).Label = "TDS"
        Me.sprChallan_Sheet1.Columns.Get(4).Width = 70.0!
        Me.sprChallan_Sheet1.Columns.Get(5).Label = "Surcharge"
        Me.sprChallan_Sheet1.Columns.Get(5).Width = 59.0!
        Me.sprChallan_Sheet1.Columns.Get(6).Label = "Edu. Cess"
        Me.sprChallan_Sheet1.Columns.Get(6).Width = 57.0!
        Me.sprChallan_Sheet1.Columns.Get(7).Label = "Interest"
        Me.sprChallan_Sheet1.Columns.Get(7).Width = 55.0!
        Me.sprChallan_Sheet1.Columns.Get(8).Label = "Fees 234E"
        Me.sprChallan_Sheet1.Columns.Get(8).Width = 56.0!
        Me.sprChallan_Sheet1.Columns.Get(9).Label = "Other"
        Me.sprChallan_Sheet1.Columns.Get(9).Width = 51.0!
        Me.sprChallan_Sheet1.Columns.Get(10).Label = "Total Tax Depisited"
        Me.sprChallan_Sheet1.Columns.Get(10).Locked = True
        Me.sprChallan_Sheet1.Columns.Get(10).Width = 80.0!
        ComboBoxCellType3.ButtonAlign = FarPoint.Win.ButtonAlign.Left
        ComboBoxCellType3.Items = New String() {"Challan", "Book Adjustment"}
        ComboBoxCellType3.ListWidth = 100
        Me.sprChallan_Sheet1.Columns.Get(11).CellType = ComboBoxCellType3
        Me.sprChallan_Sheet1.Columns.Get(11).Label = "Mode of Deposit"
        Me.sprChallan_Sheet1.Columns.Get(11).Width = 57.0!
        Me.sprChallan_Sheet1.Columns.Get(12).CellType = TextCellType1
        Me.sprChallan_Sheet1.Columns.Get(12).Label = "BSR Code / 24G Receipt No"
        Me.sprChallan_Sheet1.Columns.Get(12).Width = 87.0!
        Me.sprChallan_Sheet1.Columns.Get(13).CellType = TextCellType2
        Me.sprChallan_Sheet1.Columns.Get(13).Label = "Challan No/ DDO Serial No of 24G"
        Me.sprChallan_Sheet1.Columns.Get(13).Width = 93.0!
        DateTimeCellType3.Calendar = CType(resources.GetObject("DateTimeCellType3.Calendar"), System.Globalization.Calendar)
        DateTimeCellType3.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType3.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType3.DateDefault = New Date(2015, 1, 28, 19, 23, 30, 0)
        DateTimeCellType3.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType3.TimeDefault = New Date(2015, 1, 28, 19, 23, 30, 0)
        DateTimeCellType3.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprChallan_Sheet1.Columns.Get(14).CellType = DateTimeCellType3
        Me.sprChallan_Sheet1.Columns.Get(14).Label = "Date of Deposite"
        Me.sprChallan_Sheet1.Columns.Get(14).Width = 71.0!
        ComboBoxCellType4.ButtonAlign = FarPoint.Win.ButtonAlign.Left
        ComboBoxCellType4.Items = New String() {"200 - TDS payable by taxpayer", "400 - TDS regular assessment (Raised by I. T, Dept.)", "100 - Advance Tax ( 194BP,194RP,194SP ,194BAPor 4AP)"}
        ComboBoxCellType4.ListWidth = 300
        Me.sprChallan_Sheet1.Columns.Get(15).CellType = ComboBoxCellType4
        Me.sprChallan_Sheet1.Columns.Get(15).Label = "Minor Head"
        Me.sprChallan_Sheet1.Columns.Get(15).Width = 52.0!
        NumberCellType1.DecimalPlaces = 0
        NumberCellType1.MaximumValue = 100000000000.0R
        NumberCellType1.MinimumValue = 0R
        Me.sprChallan_Sheet1.Columns.Get(16).CellType = NumberCellType1
        Me.sprChallan_Sheet1.Columns.Get(16).Label = "Interest Corr. to Regular Statement"
        Me.sprChallan_Sheet1.Columns.Get(16).Width = 97.0!
        NumberCellType2.DecimalPlaces = 0
        NumberCellType2.MaximumValue = 1000000000000.0R
        NumberCellType2.MinimumValue = 0R
        Me.sprChallan_Sheet1.Columns.Get(17).CellType = NumberCellType2
        Me.sprChallan_Sheet1.Columns.Get(17).Label = "Other Corr. to Regular Statement"
        Me.sprChallan_Sheet1.Columns.Get(17).Width = 102.0!
        ComboBoxCellType5.ButtonAlign = FarPoint.Win.ButtonAlign.Left
        ComboBoxCellType5.Items = New String() {"020-Company", "021-NonCompany"}
        ComboBoxCellType5.ListWidth = 100
        Me.sprChallan_Sheet1.Columns.Get(18).CellType = ComboBoxCellType5
        Me.sprChallan_Sheet1.Columns.Get(18).Label = "Major Head"
        Me.sprChallan_Sheet1.Columns.Get(18).Locked = False
        NumberCellType3.DecimalPlaces = 2
        NumberCellType3.MaximumValue = 999999999999.99R
        NumberCellType3.MinimumValue = -9999999999.99R
        Me.sprChallan_Sheet1.Columns.Get(19).CellType = NumberCellType3
        Me.sprChallan_Sheet1.Columns.Get(19).Label = "Utilization in Current Period"
        Me.sprChallan_Sheet1.Columns.Get(19).Locked = True
        Me.sprChallan_Sheet1.Columns.Get(19).Visible = False
        Me.sprChallan_Sheet1.Columns.Get(19).Width = 89.0!
        NumberCellType4.DecimalPlaces = 2
        NumberCellType4.MaximumValue = 999999999999.99R
        NumberCellType4.MinimumValue = -9999999999.99R
        Me.sprChallan_Sheet1.Columns.Get(20).CellType = NumberCellType4
        Me.sprChallan_Sheet1.Columns.Get(20).Label = "Pending Balance"
        Me.sprChallan_Sheet1.Columns.Get(20).Locked = True
        Me.sprChallan_Sheet1.Columns.Get(20).Width = 78.0!
        NumberCellType5.DecimalPlaces = 0
        NumberCellType5.MaximumValue = 1000000000000.0R
        NumberCellType5.MinimumValue = 0R
        Me.sprChallan_Sheet1.Columns.Get(21).CellType = NumberCellType5
        Me.sprChallan_Sheet1.Columns.Get(21).Label = "Last Total Tax Deposited"
        Me.sprChallan_Sheet1.Columns.Get(21).Locked = True
        Me.sprChallan_Sheet1.Columns.Get(21).Visible = False
        Me.sprChallan_Sheet1.Columns.Get(21).Width = 90.0!
        Me.sprChallan_Sheet1.Columns.Get(22).Label = "Last BSR Code / 24G Receipt No"
        Me.sprChallan_Sheet1.Columns.Get(22).Locked = True
        Me.sprChallan_Sheet1.Columns.Get(22).Visible = False
        Me.sprChallan_Sheet1.Columns.Get(22).Width = 102.0!
        Me.sprChallan_Sheet1.Columns.Get(23).Label = "Last Challan No/ DDO Serial No of 24G"
        Me.sprChallan_Sheet1.Columns.Get(23).Locked = True
        Me.sprChallan_Sheet1.Columns.Get(23).Visible = False
        Me.sprChallan_Sheet1.Columns.Get(23).Width = 120.0!
        Me.sprChallan_Sheet1.Columns.Get(24).Label = "Last Date of Deposite"
        Me.sprChallan_Sheet1.Columns.Get(24).Locked = True
        Me.sprChallan_Sheet1.Columns.Get(24).Visible = False
        Me.sprChallan_Sheet1.Columns.Get(24).Width = 71.0!
        DateTimeCellType4.Calendar = CType(resources.GetObject("DateTimeCellType4.Calendar"), System.Globalization.Calendar)
        DateTimeCellType4.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType4.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType4.DateDefault = New Date(2015, 1, 27, 19, 9, 42, 0)
        DateTimeCellType4.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType4.TimeDefault = New Date(2015, 1, 27, 19, 9, 42, 0)
        DateTimeCellType4.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprChallan_Sheet1.Columns.Get(25).CellType = DateTimeCellType4
        Me.sprChallan_Sheet1.Columns.Get(25).Label = "Challan Date"
        Me.sprChallan_Sheet1.Columns.Get(26).CellType = TextCellType3
        Me.sprChallan_Sheet1.Columns.Get(26).Label = "Cheque No"
        DateTimeCellType5.Calendar = CType(resources.GetObject("DateTimeCellType5.Calendar"), System.Globalization.Calendar)
        DateTimeCellType5.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType5.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType5.DateDefault = New Date(2015, 1, 27, 19, 10, 8, 0)
        DateTimeCellType5.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType5.TimeDefault = New Date(2015, 1, 27, 19, 10, 8, 0)
        DateTimeCellType5.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprChallan_Sheet1.Columns.Get(27).CellType = DateTimeCellType5
        Me.sprChallan_Sheet1.Columns.Get(27).Label = "Cheque Date"
        Me.sprChallan_Sheet1.Columns.Get(28).CellType = TextCellType4
        Me.sprChallan_Sheet1.Columns.Get(28).Label = "Drown on Bank"
        ComboBoxCellType6.ButtonAlign = FarPoint.Win.ButtonAlign.Left
        ComboBoxCellType6.ListWidth = 300
        Me.sprChallan_Sheet1.Columns.Get(29).CellType = ComboBoxCellType6
        Me.sprChallan_Sheet1.Columns.Get(29).Label = "Receiving Bank Branch Name"
        Me.sprChallan_Sheet1.Columns.Get(29).Width = 90.0!
        Me.sprChallan_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprChallan_Sheet1.LockBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        CType(Me.sprChallan_Sheet1.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = True
        Me.sprChallan_Sheet1.RowHeader.Columns.Get(0).Width = 27.0!
        Me.sprChallan_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprChallan_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprChallan_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprChallan_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprChallan_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Image = CType(resources.GetObject("btnClose.Image"), System.Drawing.Image)
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClose.Location = New System.Drawing.Point(1449, 3)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(88, 31)
        Me.btnClose.TabIndex = 38
        Me.btnClose.Text = "&Close "
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'btnImportTextFile
        '
        Me.btnImportTextFile.BackColor = System.Drawing.Color.Transparent
        Me.btnImportTextFile.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnImportTextFile.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnImportTextFile.Image = CType(resources.GetObject("btnImportTextFile.Image"), System.Drawing.Image)
        Me.btnImportTextFile.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnImportTextFile.Location = New System.Drawing.Point(1135, 59)
        Me.btnImportTextFile.Margin = New System.Windows.Forms.Padding(4)
        Me.btnImportTextFile.Name = "btnImportTextFile"
        Me.btnImportTextFile.Size = New System.Drawing.Size(187, 30)
        Me.btnImportTextFile.TabIndex = 37
        Me.btnImportTextFile.Text = "Import Text/Cons. File"
        Me.btnImportTextFile.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnImportTextFile.UseVisualStyleBackColor = False
        '
        'btnDownloadChallan
        '
        Me.btnDownloadChallan.BackColor = System.Drawing.Color.Transparent
        Me.btnDownloadChallan.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDownloadChallan.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDownloadChallan.Image = CType(resources.GetObject("btnDownloadChallan.Image"), System.Drawing.Image)
        Me.btnDownloadChallan.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDownloadChallan.Location = New System.Drawing.Point(152, 642)
        Me.btnDownloadChallan.Margin = New System.Windows.Forms.Padding(4)
        Me.btnDownloadChallan.Name = "btnDownloadChallan"
        Me.btnDownloadChallan.Size = New System.Drawing.Size(157, 31)
        Me.btnDownloadChallan.TabIndex = 36
        Me.btnDownloadChallan.Text = "Download Challan"
        Me.btnDownloadChallan.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btnDownloadChallan, "Select IncomeTax / NSDL from list")
        Me.btnDownloadChallan.UseVisualStyleBackColor = False
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Transparent
        Me.btnSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Image = CType(resources.GetObject("btnSave.Image"), System.Drawing.Image)
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(8, 642)
        Me.btnSave.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(141, 31)
        Me.btnSave.TabIndex = 35
        Me.btnSave.Text = "&Save Challans"
        Me.btnSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'txtTDSTotal
        '
        Me.txtTDSTotal.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtTDSTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTDSTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTDSTotal.Location = New System.Drawing.Point(653, 649)
        Me.txtTDSTotal.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTDSTotal.Name = "txtTDSTotal"
        Me.txtTDSTotal.Size = New System.Drawing.Size(111, 23)
        Me.txtTDSTotal.TabIndex = 34
        Me.txtTDSTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtAmtPaidTotal
        '
        Me.txtAmtPaidTotal.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtAmtPaidTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAmtPaidTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAmtPaidTotal.Location = New System.Drawing.Point(543, 649)
        Me.txtAmtPaidTotal.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAmtPaidTotal.Name = "txtAmtPaidTotal"
        Me.txtAmtPaidTotal.Size = New System.Drawing.Size(106, 23)
        Me.txtAmtPaidTotal.TabIndex = 33
        Me.txtAmtPaidTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(649, 634)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(132, 17)
        Me.Label10.TabIndex = 32
        Me.Label10.Text = "Total Tax Deducted"
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(539, 634)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(107, 18)
        Me.Label9.TabIndex = 31
        Me.Label9.Text = "Total Amt. Paid"
        '
        'btnF12
        '
        Me.btnF12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnF12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnF12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnF12.Location = New System.Drawing.Point(1305, 5)
        Me.btnF12.Margin = New System.Windows.Forms.Padding(4)
        Me.btnF12.Name = "btnF12"
        Me.btnF12.Size = New System.Drawing.Size(51, 30)
        Me.btnF12.TabIndex = 22
        Me.btnF12.Text = "F12"
        Me.ToolTip1.SetToolTip(Me.btnF12, "Customize Section List")
        Me.btnF12.UseVisualStyleBackColor = True
        '
        'btnF11
        '
        Me.btnF11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnF11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnF11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnF11.Location = New System.Drawing.Point(1252, 5)
        Me.btnF11.Margin = New System.Windows.Forms.Padding(4)
        Me.btnF11.Name = "btnF11"
        Me.btnF11.Size = New System.Drawing.Size(51, 30)
        Me.btnF11.TabIndex = 21
        Me.btnF11.Text = "F11"
        Me.ToolTip1.SetToolTip(Me.btnF11, "Open Form 16A")
        Me.btnF11.UseVisualStyleBackColor = True
        '
        'btnF10
        '
        Me.btnF10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnF10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnF10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnF10.Location = New System.Drawing.Point(1199, 5)
        Me.btnF10.Margin = New System.Windows.Forms.Padding(4)
        Me.btnF10.Name = "btnF10"
        Me.btnF10.Size = New System.Drawing.Size(51, 30)
        Me.btnF10.TabIndex = 20
        Me.btnF10.Text = "F10"
        Me.ToolTip1.SetToolTip(Me.btnF10, "Open Form 27A")
        Me.btnF10.UseVisualStyleBackColor = True
        '
        'btnF9
        '
        Me.btnF9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnF9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnF9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnF9.Location = New System.Drawing.Point(1149, 5)
        Me.btnF9.Margin = New System.Windows.Forms.Padding(4)
        Me.btnF9.Name = "btnF9"
        Me.btnF9.Size = New System.Drawing.Size(47, 30)
        Me.btnF9.TabIndex = 19
        Me.btnF9.Text = "F9"
        Me.ToolTip1.SetToolTip(Me.btnF9, "Generate e-TDS (FVU) file.")
        Me.btnF9.UseVisualStyleBackColor = True
        '
        'btnF8
        '
        Me.btnF8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnF8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnF8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnF8.Location = New System.Drawing.Point(1100, 5)
        Me.btnF8.Margin = New System.Windows.Forms.Padding(4)
        Me.btnF8.Name = "btnF8"
        Me.btnF8.Size = New System.Drawing.Size(47, 30)
        Me.btnF8.TabIndex = 18
        Me.btnF8.Text = "F8"
        Me.ToolTip1.SetToolTip(Me.btnF8, "Download Challan File")
        Me.btnF8.UseVisualStyleBackColor = True
        '
        'btnF7
        '
        Me.btnF7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnF7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnF7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnF7.Location = New System.Drawing.Point(1051, 5)
        Me.btnF7.Margin = New System.Windows.Forms.Padding(4)
        Me.btnF7.Name = "btnF7"
        Me.btnF7.Size = New System.Drawing.Size(47, 30)
        Me.btnF7.TabIndex = 17
        Me.btnF7.Text = "F7"
        Me.ToolTip1.SetToolTip(Me.btnF7, "Clear Transaction for New Entry")
        Me.btnF7.UseVisualStyleBackColor = True
        '
        'btnF6
        '
        Me.btnF6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnF6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnF6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnF6.Location = New System.Drawing.Point(1001, 5)
        Me.btnF6.Margin = New System.Windows.Forms.Padding(4)
        Me.btnF6.Name = "btnF6"
        Me.btnF6.Size = New System.Drawing.Size(47, 30)
        Me.btnF6.TabIndex = 16
        Me.btnF6.Text = "F6"
        Me.ToolTip1.SetToolTip(Me.btnF6, "Refresh Transaction - Reload All Transaction")
        Me.btnF6.UseVisualStyleBackColor = True
        '
        'btnF5
        '
        Me.btnF5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnF5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnF5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnF5.Location = New System.Drawing.Point(952, 5)
        Me.btnF5.Margin = New System.Windows.Forms.Padding(4)
        Me.btnF5.Name = "btnF5"
        Me.btnF5.Size = New System.Drawing.Size(47, 30)
        Me.btnF5.TabIndex = 15
        Me.btnF5.Text = "F5"
        Me.ToolTip1.SetToolTip(Me.btnF5, "Save TDS Transaction Entry")
        Me.btnF5.UseVisualStyleBackColor = True
        '
        'btnF4
        '
        Me.btnF4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnF4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnF4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnF4.Location = New System.Drawing.Point(903, 5)
        Me.btnF4.Margin = New System.Windows.Forms.Padding(4)
        Me.btnF4.Name = "btnF4"
        Me.btnF4.Size = New System.Drawing.Size(47, 30)
        Me.btnF4.TabIndex = 14
        Me.btnF4.Text = "F4"
        Me.ToolTip1.SetToolTip(Me.btnF4, "Save Challan Details")
        Me.btnF4.UseVisualStyleBackColor = True
        '
        'btnF3
        '
        Me.btnF3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnF3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnF3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnF3.Location = New System.Drawing.Point(853, 5)
        Me.btnF3.Margin = New System.Windows.Forms.Padding(4)
        Me.btnF3.Name = "btnF3"
        Me.btnF3.Size = New System.Drawing.Size(47, 30)
        Me.btnF3.TabIndex = 13
        Me.btnF3.Text = "F3"
        Me.ToolTip1.SetToolTip(Me.btnF3, "Change Quarter")
        Me.btnF3.UseVisualStyleBackColor = True
        '
        'btnF2
        '
        Me.btnF2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnF2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnF2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnF2.Location = New System.Drawing.Point(804, 5)
        Me.btnF2.Margin = New System.Windows.Forms.Padding(4)
        Me.btnF2.Name = "btnF2"
        Me.btnF2.Size = New System.Drawing.Size(47, 30)
        Me.btnF2.TabIndex = 12
        Me.btnF2.Text = "F2"
        Me.ToolTip1.SetToolTip(Me.btnF2, "Change Transaction Date")
        Me.btnF2.UseVisualStyleBackColor = True
        '
        'btnF1
        '
        Me.btnF1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnF1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnF1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnF1.Location = New System.Drawing.Point(755, 5)
        Me.btnF1.Margin = New System.Windows.Forms.Padding(4)
        Me.btnF1.Name = "btnF1"
        Me.btnF1.Size = New System.Drawing.Size(47, 30)
        Me.btnF1.TabIndex = 11
        Me.btnF1.Text = "F1"
        Me.ToolTip1.SetToolTip(Me.btnF1, "Open Deductor Information")
        Me.btnF1.UseVisualStyleBackColor = True
        '
        'cboReturnType
        '
        Me.cboReturnType.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboReturnType.FormattingEnabled = True
        Me.cboReturnType.Items.AddRange(New Object() {"Original", "Revised"})
        Me.cboReturnType.Location = New System.Drawing.Point(328, 37)
        Me.cboReturnType.Margin = New System.Windows.Forms.Padding(4)
        Me.cboReturnType.Name = "cboReturnType"
        Me.cboReturnType.Size = New System.Drawing.Size(176, 26)
        Me.cboReturnType.TabIndex = 10
        Me.cboReturnType.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Purple
        Me.Label5.Location = New System.Drawing.Point(211, 38)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 20)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Return Type"
        Me.Label5.Visible = False
        '
        'Panel3
        '
        Me.Panel3.BackgroundImage = CType(resources.GetObject("Panel3.BackgroundImage"), System.Drawing.Image)
        Me.Panel3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.cboFVUError)
        Me.Panel3.Controls.Add(Me.Label91)
        Me.Panel3.Controls.Add(Me.cboDeducteeCode)
        Me.Panel3.Controls.Add(Me.Label86)
        Me.Panel3.Controls.Add(Me.btnImportExcel)
        Me.Panel3.Controls.Add(Me.chkValidatePAN)
        Me.Panel3.Controls.Add(Me.cboPANFlag)
        Me.Panel3.Controls.Add(Me.Label74)
        Me.Panel3.Controls.Add(Me.cboSection)
        Me.Panel3.Controls.Add(Me.Label62)
        Me.Panel3.Controls.Add(Me.cboChallanID)
        Me.Panel3.Controls.Add(Me.Label49)
        Me.Panel3.Controls.Add(Me.sprTransDetails)
        Me.Panel3.Location = New System.Drawing.Point(8, 292)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1407, 340)
        Me.Panel3.TabIndex = 8
        '
        'cboFVUError
        '
        Me.cboFVUError.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFVUError.DropDownWidth = 300
        Me.cboFVUError.FormattingEnabled = True
        Me.cboFVUError.Items.AddRange(New Object() {"Y", "N"})
        Me.cboFVUError.Location = New System.Drawing.Point(1045, 4)
        Me.cboFVUError.Margin = New System.Windows.Forms.Padding(4)
        Me.cboFVUError.Name = "cboFVUError"
        Me.cboFVUError.Size = New System.Drawing.Size(53, 24)
        Me.cboFVUError.TabIndex = 72
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.BackColor = System.Drawing.Color.LightPink
        Me.Label91.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label91.ForeColor = System.Drawing.Color.Black
        Me.Label91.Location = New System.Drawing.Point(922, 4)
        Me.Label91.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(117, 20)
        Me.Label91.TabIndex = 71
        Me.Label91.Text = "FVU ErrorFlag"
        '
        'cboDeducteeCode
        '
        Me.cboDeducteeCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDeducteeCode.DropDownWidth = 300
        Me.cboDeducteeCode.FormattingEnabled = True
        Me.cboDeducteeCode.Items.AddRange(New Object() {"All", "1 -Company", "2-Non-Company"})
        Me.cboDeducteeCode.Location = New System.Drawing.Point(856, 1)
        Me.cboDeducteeCode.Margin = New System.Windows.Forms.Padding(4)
        Me.cboDeducteeCode.Name = "cboDeducteeCode"
        Me.cboDeducteeCode.Size = New System.Drawing.Size(53, 24)
        Me.cboDeducteeCode.TabIndex = 66
        '
        'Label86
        '
        Me.Label86.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label86.ForeColor = System.Drawing.Color.Purple
        Me.Label86.Location = New System.Drawing.Point(717, 1)
        Me.Label86.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(140, 25)
        Me.Label86.TabIndex = 65
        Me.Label86.Text = "Deductee Code"
        '
        'btnImportExcel
        '
        Me.btnImportExcel.BackColor = System.Drawing.Color.Transparent
        Me.btnImportExcel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnImportExcel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnImportExcel.Image = CType(resources.GetObject("btnImportExcel.Image"), System.Drawing.Image)
        Me.btnImportExcel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnImportExcel.Location = New System.Drawing.Point(1111, 0)
        Me.btnImportExcel.Margin = New System.Windows.Forms.Padding(4)
        Me.btnImportExcel.Name = "btnImportExcel"
        Me.btnImportExcel.Size = New System.Drawing.Size(127, 30)
        Me.btnImportExcel.TabIndex = 64
        Me.btnImportExcel.Text = "Import Excel"
        Me.btnImportExcel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btnImportExcel, "Import Excel (File Prepared from provided Excel template)")
        Me.btnImportExcel.UseVisualStyleBackColor = False
        '
        'chkValidatePAN
        '
        Me.chkValidatePAN.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkValidatePAN.Location = New System.Drawing.Point(1262, -5)
        Me.chkValidatePAN.Margin = New System.Windows.Forms.Padding(4)
        Me.chkValidatePAN.Name = "chkValidatePAN"
        Me.chkValidatePAN.Size = New System.Drawing.Size(205, 39)
        Me.chkValidatePAN.TabIndex = 63
        Me.chkValidatePAN.Text = "Always Do PAN Verification on Data Entry"
        Me.chkValidatePAN.UseVisualStyleBackColor = True
        '
        'cboPANFlag
        '
        Me.cboPANFlag.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPANFlag.FormattingEnabled = True
        Me.cboPANFlag.Items.AddRange(New Object() {"All", "Y", "N", "Blank"})
        Me.cboPANFlag.Location = New System.Drawing.Point(637, 1)
        Me.cboPANFlag.Margin = New System.Windows.Forms.Padding(4)
        Me.cboPANFlag.Name = "cboPANFlag"
        Me.cboPANFlag.Size = New System.Drawing.Size(76, 24)
        Me.cboPANFlag.TabIndex = 31
        '
        'Label74
        '
        Me.Label74.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.ForeColor = System.Drawing.Color.Purple
        Me.Label74.Location = New System.Drawing.Point(507, 2)
        Me.Label74.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(133, 25)
        Me.Label74.TabIndex = 30
        Me.Label74.Text = "Filter PAN Flag"
        '
        'cboSection
        '
        Me.cboSection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSection.FormattingEnabled = True
        Me.cboSection.Location = New System.Drawing.Point(388, 2)
        Me.cboSection.Margin = New System.Windows.Forms.Padding(4)
        Me.cboSection.Name = "cboSection"
        Me.cboSection.Size = New System.Drawing.Size(112, 24)
        Me.cboSection.TabIndex = 28
        '
        'Label62
        '
        Me.Label62.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.ForeColor = System.Drawing.Color.Purple
        Me.Label62.Location = New System.Drawing.Point(273, 4)
        Me.Label62.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(123, 25)
        Me.Label62.TabIndex = 27
        Me.Label62.Text = "Filter Section"
        '
        'cboChallanID
        '
        Me.cboChallanID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboChallanID.FormattingEnabled = True
        Me.cboChallanID.Location = New System.Drawing.Point(129, 4)
        Me.cboChallanID.Margin = New System.Windows.Forms.Padding(4)
        Me.cboChallanID.Name = "cboChallanID"
        Me.cboChallanID.Size = New System.Drawing.Size(140, 24)
        Me.cboChallanID.TabIndex = 26
        '
        'Label49
        '
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.Color.Purple
        Me.Label49.Location = New System.Drawing.Point(7, 4)
        Me.Label49.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(159, 25)
        Me.Label49.TabIndex = 25
        Me.Label49.Text = "Filter Challans"
        '
        'sprTransDetails
        '
        Me.sprTransDetails.About = "3.0.2004.2005"
        Me.sprTransDetails.AccessibleDescription = "sprTransDetails, Sheet1, Row 0, Column 0, "
        Me.sprTransDetails.BackColor = System.Drawing.Color.White
        Me.sprTransDetails.ContextMenuStrip = Me.ContextMenuTDS
        Me.sprTransDetails.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprTransDetails.Location = New System.Drawing.Point(8, 34)
        Me.sprTransDetails.Margin = New System.Windows.Forms.Padding(4)
        Me.sprTransDetails.Name = "sprTransDetails"
        Me.sprTransDetails.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprTransDetails.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprTransDetails_Sheet1})
        Me.sprTransDetails.Size = New System.Drawing.Size(1329, 302)
        Me.sprTransDetails.TabIndex = 0
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprTransDetails.TextTipAppearance = TipAppearance1
        Me.sprTransDetails.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprTransDetails.VisualStyles = FarPoint.Win.VisualStyles.On
        '
        'ContextMenuTDS
        '
        Me.ContextMenuTDS.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuTDS.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PrepareChallanForSelectedRecordToolStripMenuItem, Me.PrepareChallanForAllRecordToolStripMenuItem, Me.DeleteTransactionToolStripMenuItem, Me.DeleteAllTransactionToolStripMenuItem, Me.VerifyPANForSelectedQuarterToolStripMenuItem, Me.ClearChallanStatusForSelectedTransactionToolStripMenuItem, Me.PreviewPrintTableToolStripMenuItem, Me.ExportToExcelToolStripMenuItem, Me.ImportExcelxlsFileFromCorporateTemplateToolStripMenuItem, Me.DownloadCorporateTemplateToolStripMenuItem, Me.UpdatePANForSelectedTransactionFromDeducteeMasterToolStripMenuItem, Me.UpdatePANForToolStripMenuItem, Me.UpdatePANVerificationFlagFromDeducteeMasterForWhichFlagIsNToolStripMenuItem})
        Me.ContextMenuTDS.Name = "ContextMenuTDS"
        Me.ContextMenuTDS.Size = New System.Drawing.Size(629, 316)
        '
        'PrepareChallanForSelectedRecordToolStripMenuItem
        '
        Me.PrepareChallanForSelectedRecordToolStripMenuItem.Name = "PrepareChallanForSelectedRecordToolStripMenuItem"
        Me.PrepareChallanForSelectedRecordToolStripMenuItem.Size = New System.Drawing.Size(628, 24)
        Me.PrepareChallanForSelectedRecordToolStripMenuItem.Text = "Prepare Challan For Selected Record"
        '
        'PrepareChallanForAllRecordToolStripMenuItem
        '
        Me.PrepareChallanForAllRecordToolStripMenuItem.Name = "PrepareChallanForAllRecordToolStripMenuItem"
        Me.PrepareChallanForAllRecordToolStripMenuItem.Size = New System.Drawing.Size(628, 24)
        Me.PrepareChallanForAllRecordToolStripMenuItem.Text = "Prepare Challan For All Record"
        '
        'DeleteTransactionToolStripMenuItem
        '
        Me.DeleteTransactionToolStripMenuItem.Name = "DeleteTransactionToolStripMenuItem"
        Me.DeleteTransactionToolStripMenuItem.Size = New System.Drawing.Size(628, 24)
        Me.DeleteTransactionToolStripMenuItem.Text = "Delete Selected Transaction"
        '
        'DeleteAllTransactionToolStripMenuItem
        '
        Me.DeleteAllTransactionToolStripMenuItem.Name = "DeleteAllTransactionToolStripMenuItem"
        Me.DeleteAllTransactionToolStripMenuItem.Size = New System.Drawing.Size(628, 24)
        Me.DeleteAllTransactionToolStripMenuItem.Text = "Delete All Transaction"
        '
        'VerifyPANForSelectedQuarterToolStripMenuItem
        '
        Me.VerifyPANForSelectedQuarterToolStripMenuItem.Name = "VerifyPANForSelectedQuarterToolStripMenuItem"
        Me.VerifyPANForSelectedQuarterToolStripMenuItem.Size = New System.Drawing.Size(628, 24)
        Me.VerifyPANForSelectedQuarterToolStripMenuItem.Text = "Verify PAN For Selected Quarter"
        '
        'ClearChallanStatusForSelectedTransactionToolStripMenuItem
        '
        Me.ClearChallanStatusForSelectedTransactionToolStripMenuItem.Name = "ClearChallanStatusForSelectedTransactionToolStripMenuItem"
        Me.ClearChallanStatusForSelectedTransactionToolStripMenuItem.Size = New System.Drawing.Size(628, 24)
        Me.ClearChallanStatusForSelectedTransactionToolStripMenuItem.Text = "Clear Challan Status for Selected Transaction"
        '
        'PreviewPrintTableToolStripMenuItem
        '
        Me.PreviewPrintTableToolStripMenuItem.Name = "PreviewPrintTableToolStripMenuItem"
        Me.PreviewPrintTableToolStripMenuItem.Size = New System.Drawing.Size(628, 24)
        Me.PreviewPrintTableToolStripMenuItem.Text = "Preview / Print Table"
        '
        'ExportToExcelToolStripMenuItem
        '
        Me.ExportToExcelToolStripMenuItem.Name = "ExportToExcelToolStripMenuItem"
        Me.ExportToExcelToolStripMenuItem.Size = New System.Drawing.Size(628, 24)
        Me.ExportToExcelToolStripMenuItem.Text = "Export To Excel"
        '
        'ImportExcelxlsFileFromCorporateTemplateToolStripMenuItem
        '
        Me.ImportExcelxlsFileFromCorporateTemplateToolStripMenuItem.Name = "ImportExcelxlsFileFromCorporateTemplateToolStripMenuItem"
        Me.ImportExcelxlsFileFromCorporateTemplateToolStripMenuItem.Size = New System.Drawing.Size(628, 24)
        Me.ImportExcelxlsFileFromCorporateTemplateToolStripMenuItem.Text = "Import Excel (xls) file from Corporate Template"
        '
        'DownloadCorporateTemplateToolStripMenuItem
        '
        Me.DownloadCorporateTemplateToolStripMenuItem.Name = "DownloadCorporateTemplateToolStripMenuItem"
        Me.DownloadCorporateTemplateToolStripMenuItem.Size = New System.Drawing.Size(628, 24)
        Me.DownloadCorporateTemplateToolStripMenuItem.Text = "Download Corporate Template"
        '
        'UpdatePANForSelectedTransactionFromDeducteeMasterToolStripMenuItem
        '
        Me.UpdatePANForSelectedTransactionFromDeducteeMasterToolStripMenuItem.Name = "UpdatePANForSelectedTransactionFromDeducteeMasterToolStripMenuItem"
        Me.UpdatePANForSelectedTransactionFromDeducteeMasterToolStripMenuItem.Size = New System.Drawing.Size(628, 24)
        Me.UpdatePANForSelectedTransactionFromDeducteeMasterToolStripMenuItem.Text = "Update PAN and Status from Name from Deductee Master for Selected Transaction"
        '
        'UpdatePANForToolStripMenuItem
        '
        Me.UpdatePANForToolStripMenuItem.Name = "UpdatePANForToolStripMenuItem"
        Me.UpdatePANForToolStripMenuItem.Size = New System.Drawing.Size(628, 24)
        Me.UpdatePANForToolStripMenuItem.Text = "Update PAN and Status from Name from Deductee Master for All Transaction"
        '
        'UpdatePANVerificationFlagFromDeducteeMasterForWhichFlagIsNToolStripMenuItem
        '
        Me.UpdatePANVerificationFlagFromDeducteeMasterForWhichFlagIsNToolStripMenuItem.Name = "UpdatePANVerificationFlagFromDeducteeMasterForWhichFlagIsNToolStripMenuItem"
        Me.UpdatePANVerificationFlagFromDeducteeMasterForWhichFlagIsNToolStripMenuItem.Size = New System.Drawing.Size(628, 24)
        Me.UpdatePANVerificationFlagFromDeducteeMasterForWhichFlagIsNToolStripMenuItem.Text = "Update PAN Verification Flag from Deductee Master for which Flag is N"
        '
        'sprTransDetails_Sheet1
        '
        Me.sprTransDetails_Sheet1.Reset()
        Me.sprTransDetails_Sheet1.SheetName = "Sheet1"
        Me.sprTransDetails_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprTransDetails_Sheet1.ColumnCount = 43
        Me.sprTransDetails_Sheet1.RowCount = 5
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "ID"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Updation Mode"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Deductee Name"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "PAN"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Date of Payment"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Date of Deduction"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "Section"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "Rate"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "Manual Rate"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "Amount Paid"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "TDS"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "Surcharge"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "Edu. Cess"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "Total TDS"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 14).Value = "Amount After TDS"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 15).Value = "Reason for Non/ Lower Deduction"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 16).Value = "Certificate No."
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 17).Value = "Challan Status"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 18).Value = "Taged Challan ID"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 19).Value = "Deductee Code"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 20).Value = "Nature of Payment"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 21).Value = "Status"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 22).Value = "Res Status"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 23).Value = "Last Deductee Ref. No"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 24).Value = "Last Deductee PAN"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 25).Value = "Last TDS"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 26).Value = "Last Surcharge"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 27).Value = "Last Edu. Cess"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 28).Value = "Last Total TDS"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 29).Value = "Last Total TDS Deposited"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 30).Value = "Deductee Rec. No."
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 31).Value = "PAN Flag."
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 32).Value = "PAN Counter"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 33).Value = "Sec. Code for Return"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 34).Value = "Surcharge Applicable"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 35).Value = "Branch"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 36).Value = "Cash withdrawal in excess of Rs.1 crore sec.194N"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 37).Value = "Cash withdrawal in excess of Rs.20 lakhs but does not exceed Rs. 1 crore for c" & 
    "ases covered by sub-clause (a) of clause (ii) of first provision to section 194N"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 38).Value = "Cash withdrawal which is in access of Rs. 1 crore for cases covered by sub-cl" & 
    "ause (b) of clause (ii) of first provision to section 194N"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 39).Value = "Amount of cash withdrawal in excess of Rs. 3 crore in case of co-operative soc" & 
    "ieties as covered by third proviso to section 194N (in cases not covered by the " & 
    "first proviso to section 194N)"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 40).Value = resources.GetString("resource.Value")
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 41).Value = resources.GetString("resource.Value1")
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 42).Value = "Error Flag"
        Me.sprTransDetails_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprTransDetails_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprTransDetails_Sheet1.ColumnHeader.Rows.Get(0).Height = 32.0!
        Me.sprTransDetails_Sheet1.Columns.Get(0).Label = "ID"
        Me.sprTransDetails_Sheet1.Columns.Get(0).Locked = True
        Me.sprTransDetails_Sheet1.Columns.Get(0).Visible = False
        Me.sprTransDetails_Sheet1.Columns.Get(1).AllowAutoFilter = True
        Me.sprTransDetails_Sheet1.Columns.Get(1).CellType = TextCellType5
        Me.sprTransDetails_Sheet1.Columns.Get(1).Label = "Updation Mode"
        Me.sprTransDetails_Sheet1.Columns.Get(1).Visible = False
        Me.sprTransDetails_Sheet1.Columns.Get(1).Width = 70.0!
        Me.sprTransDetails_Sheet1.Columns.Get(2).AllowAutoFilter = True
        Me.sprTransDetails_Sheet1.Columns.Get(2).AllowAutoSort = True
        TextCellType6.MaxLength = 150
        Me.sprTransDetails_Sheet1.Columns.Get(2).CellType = TextCellType6
        Me.sprTransDetails_Sheet1.Columns.Get(2).Label = "Deductee Name"
        Me.sprTransDetails_Sheet1.Columns.Get(2).Width = 203.0!
        Me.sprTransDetails_Sheet1.Columns.Get(3).AllowAutoFilter = True
        Me.sprTransDetails_Sheet1.Columns.Get(3).AllowAutoSort = True
        TextCellType7.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        TextCellType7.CharacterSet = FarPoint.Win.Spread.CellType.CharacterSet.AlphaNumeric
        TextCellType7.MaxLength = 10
        Me.sprTransDetails_Sheet1.Columns.Get(3).CellType = TextCellType7
        Me.sprTransDetails_Sheet1.Columns.Get(3).Label = "PAN"
        Me.sprTransDetails_Sheet1.Columns.Get(3).Width = 93.0!
        Me.sprTransDetails_Sheet1.Columns.Get(4).AllowAutoSort = True
        DateTimeCellType6.Calendar = CType(resources.GetObject("DateTimeCellType6.Calendar"), System.Globalization.Calendar)
        DateTimeCellType6.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType6.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType6.DateDefault = New Date(2015, 1, 10, 13, 50, 30, 0)
        DateTimeCellType6.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType6.TimeDefault = New Date(2015, 1, 10, 13, 50, 30, 0)
        DateTimeCellType6.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprTransDetails_Sheet1.Columns.Get(4).CellType = DateTimeCellType6
        Me.sprTransDetails_Sheet1.Columns.Get(4).Label = "Date of Payment"
        Me.sprTransDetails_Sheet1.Columns.Get(4).Width = 69.0!
        Me.sprTransDetails_Sheet1.Columns.Get(5).AllowAutoSort = True
        DateTimeCellType7.Calendar = CType(resources.GetObject("DateTimeCellType7.Calendar"), System.Globalization.Calendar)
        DateTimeCellType7.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType7.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType7.DateDefault = New Date(2015, 1, 10, 13, 50, 30, 0)
        DateTimeCellType7.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType7.TimeDefault = New Date(2015, 1, 10, 13, 50, 30, 0)
        DateTimeCellType7.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprTransDetails_Sheet1.Columns.Get(5).CellType = DateTimeCellType7
        Me.sprTransDetails_Sheet1.Columns.Get(5).Label = "Date of Deduction"
        Me.sprTransDetails_Sheet1.Columns.Get(5).Width = 75.0!
        Me.sprTransDetails_Sheet1.Columns.Get(6).AllowAutoFilter = True
        Me.sprTransDetails_Sheet1.Columns.Get(6).AllowAutoSort = True
        Me.sprTransDetails_Sheet1.Columns.Get(6).CellType = TextCellType8
        Me.sprTransDetails_Sheet1.Columns.Get(6).Label = "Section"
        Me.sprTransDetails_Sheet1.Columns.Get(6).Width = 78.0!
        NumberCellType6.DecimalPlaces = 4
        NumberCellType6.MaximumValue = 100.0R
        NumberCellType6.MinimumValue = 0R
        Me.sprTransDetails_Sheet1.Columns.Get(7).CellType = NumberCellType6
        Me.sprTransDetails_Sheet1.Columns.Get(7).Label = "Rate"
        Me.sprTransDetails_Sheet1.Columns.Get(7).Width = 46.0!
        NumberCellType7.DecimalPlaces = 4
        NumberCellType7.MaximumValue = 100.0R
        NumberCellType7.MinimumValue = 0R
        Me.sprTransDetails_Sheet1.Columns.Get(8).CellType = NumberCellType7
        Me.sprTransDetails_Sheet1.Columns.Get(8).Label = "Manual Rate"
        Me.sprTransDetails_Sheet1.Columns.Get(8).Width = 50.0!
        Me.sprTransDetails_Sheet1.Columns.Get(9).Label = "Amount Paid"
        Me.sprTransDetails_Sheet1.Columns.Get(9).Width = 76.0!
        NumberCellType8.DecimalPlaces = 2
        NumberCellType8.MaximumValue = 999999999999.99R
        NumberCellType8.MinimumValue = 0R
        Me.sprTransDetails_Sheet1.Columns.Get(10).CellType = NumberCellType8
        Me.sprTransDetails_Sheet1.Columns.Get(10).Label = "TDS"
        Me.sprTransDetails_Sheet1.Columns.Get(10).Width = 69.0!
        NumberCellType9.DecimalPlaces = 2
        NumberCellType9.MaximumValue = 999999999999.99R
        NumberCellType9.MinimumValue = 0R
        Me.sprTransDetails_Sheet1.Columns.Get(11).CellType = NumberCellType9
        Me.sprTransDetails_Sheet1.Columns.Get(11).Label = "Surcharge"
        Me.sprTransDetails_Sheet1.Columns.Get(11).Width = 64.0!
        NumberCellType10.DecimalPlaces = 2
        NumberCellType10.MaximumValue = 999999999999.99R
        NumberCellType10.MinimumValue = 0R
        Me.sprTransDetails_Sheet1.Columns.Get(12).CellType = NumberCellType10
        Me.sprTransDetails_Sheet1.Columns.Get(12).Label = "Edu. Cess"
        Me.sprTransDetails_Sheet1.Columns.Get(12).Width = 47.0!
        NumberCellType11.DecimalPlaces = 2
        NumberCellType11.MaximumValue = 999999999999.99R
        NumberCellType11.MinimumValue = 0R
        Me.sprTransDetails_Sheet1.Columns.Get(13).CellType = NumberCellType11
        Me.sprTransDetails_Sheet1.Columns.Get(13).Label = "Total TDS"
        Me.sprTransDetails_Sheet1.Columns.Get(13).Width = 62.0!
        NumberCellType12.DecimalPlaces = 2
        NumberCellType12.MaximumValue = 999999999999.99R
        NumberCellType12.MinimumValue = 0R
        Me.sprTransDetails_Sheet1.Columns.Get(14).CellType = NumberCellType12
        Me.sprTransDetails_Sheet1.Columns.Get(14).Label = "Amount After TDS"
        Me.sprTransDetails_Sheet1.Columns.Get(15).AllowAutoFilter = True
        Me.sprTransDetails_Sheet1.Columns.Get(15).Label = "Reason for Non/ Lower Deduction"
        Me.sprTransDetails_Sheet1.Columns.Get(15).Width = 112.0!
        Me.sprTransDetails_Sheet1.Columns.Get(16).AllowAutoFilter = True
        TextCellType9.MaxLength = 20
        Me.sprTransDetails_Sheet1.Columns.Get(16).CellType = TextCellType9
        Me.sprTransDetails_Sheet1.Columns.Get(16).Label = "Certificate No."
        Me.sprTransDetails_Sheet1.Columns.Get(16).Width = 95.0!
        Me.sprTransDetails_Sheet1.Columns.Get(17).AllowAutoFilter = True
        Me.sprTransDetails_Sheet1.Columns.Get(17).AllowAutoSort = True
        TextCellType10.MaxLength = 500
        Me.sprTransDetails_Sheet1.Columns.Get(17).CellType = TextCellType10
        Me.sprTransDetails_Sheet1.Columns.Get(17).Label = "Challan Status"
        Me.sprTransDetails_Sheet1.Columns.Get(17).Width = 100.0!
        Me.sprTransDetails_Sheet1.Columns.Get(18).AllowAutoFilter = True
        TextCellType11.MaxLength = 500
        Me.sprTransDetails_Sheet1.Columns.Get(18).CellType = TextCellType11
        Me.sprTransDetails_Sheet1.Columns.Get(18).Label = "Taged Challan ID"
        Me.sprTransDetails_Sheet1.Columns.Get(18).Width = 112.0!
        Me.sprTransDetails_Sheet1.Columns.Get(19).AllowAutoFilter = True
        TextCellType12.MaxLength = 500
        Me.sprTransDetails_Sheet1.Columns.Get(19).CellType = TextCellType12
        Me.sprTransDetails_Sheet1.Columns.Get(19).Label = "Deductee Code"
        Me.sprTransDetails_Sheet1.Columns.Get(19).Width = 74.0!
        TextCellType13.MaxLength = 500
        Me.sprTransDetails_Sheet1.Columns.Get(20).CellType = TextCellType13
        Me.sprTransDetails_Sheet1.Columns.Get(20).Label = "Nature of Payment"
        Me.sprTransDetails_Sheet1.Columns.Get(20).Width = 69.0!
    End Sub

End Class
