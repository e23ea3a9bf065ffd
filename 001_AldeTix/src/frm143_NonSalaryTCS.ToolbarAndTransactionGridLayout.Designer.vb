Partial Class frm143_NonSalaryTCS
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm143_NonSalaryTCS))
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType11 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType12 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType13 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim DateTimeCellType4 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim DateTimeCellType5 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim TextCellType14 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType8 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType9 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType15 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType10 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType11 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType12 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType13 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType14 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType15 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType16 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType17 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType18 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType19 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType20 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType21 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType22 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType23 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType24 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType16 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType17 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType18 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType19 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType20 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType25 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType26 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType27 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType28 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType29 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Me.sprChallan_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprChallan_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprChallan_Sheet1.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprChallan_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        Me.btnVerifyChallan.BackColor = System.Drawing.Color.Transparent
        Me.btnVerifyChallan.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnVerifyChallan.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnVerifyChallan.Image = CType(resources.GetObject("btnVerifyChallan.Image"), System.Drawing.Image)
        Me.btnVerifyChallan.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnVerifyChallan.Location = New System.Drawing.Point(417, 726)
        Me.btnVerifyChallan.Margin = New System.Windows.Forms.Padding(4)
        Me.btnVerifyChallan.Name = "btnVerifyChallan"
        Me.btnVerifyChallan.Size = New System.Drawing.Size(128, 31)
        Me.btnVerifyChallan.TabIndex = 39
        Me.btnVerifyChallan.Text = "Verify Challan"
        Me.btnVerifyChallan.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnVerifyChallan.UseVisualStyleBackColor = False
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Image = CType(resources.GetObject("btnClose.Image"), System.Drawing.Image)
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClose.Location = New System.Drawing.Point(1438, 6)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(83, 31)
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
        Me.btnImportTextFile.Location = New System.Drawing.Point(1112, 59)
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
        Me.btnDownloadChallan.Location = New System.Drawing.Point(153, 726)
        Me.btnDownloadChallan.Margin = New System.Windows.Forms.Padding(4)
        Me.btnDownloadChallan.Name = "btnDownloadChallan"
        Me.btnDownloadChallan.Size = New System.Drawing.Size(156, 31)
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
        Me.btnSave.Location = New System.Drawing.Point(16, 726)
        Me.btnSave.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(136, 31)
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
        Me.txtTDSTotal.Location = New System.Drawing.Point(698, 733)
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
        Me.txtAmtPaidTotal.Location = New System.Drawing.Point(588, 733)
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
        Me.Label10.Location = New System.Drawing.Point(694, 718)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(129, 17)
        Me.Label10.TabIndex = 32
        Me.Label10.Text = "Total Tax Collected"
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(558, 715)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(140, 18)
        Me.Label9.TabIndex = 31
        Me.Label9.Text = "Total Amt. Received"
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
        Me.ToolTip1.SetToolTip(Me.btnF11, "Open Form 27D (Certificate)")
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
        Me.ToolTip1.SetToolTip(Me.btnF9, "Generate e-TCS (FVU) file.")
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
        Me.ToolTip1.SetToolTip(Me.btnF5, "Save TCS Transaction Entry")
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
        Me.ToolTip1.SetToolTip(Me.btnF1, "Open Collector Information")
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
        Me.Panel3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.cboFVUError)
        Me.Panel3.Controls.Add(Me.Label91)
        Me.Panel3.Controls.Add(Me.cboDeducteeCode)
        Me.Panel3.Controls.Add(Me.Label86)
        Me.Panel3.Controls.Add(Me.chkValidatePAN)
        Me.Panel3.Controls.Add(Me.cboPANFlag)
        Me.Panel3.Controls.Add(Me.Label74)
        Me.Panel3.Controls.Add(Me.cboSection)
        Me.Panel3.Controls.Add(Me.Label62)
        Me.Panel3.Controls.Add(Me.cboChallanID)
        Me.Panel3.Controls.Add(Me.Label49)
        Me.Panel3.Controls.Add(Me.sprTransDetails)
        Me.Panel3.Location = New System.Drawing.Point(16, 389)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1347, 326)
        Me.Panel3.TabIndex = 8
        '
        'cboFVUError
        '
        Me.cboFVUError.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFVUError.DropDownWidth = 300
        Me.cboFVUError.FormattingEnabled = True
        Me.cboFVUError.Items.AddRange(New Object() {"Y", "N"})
        Me.cboFVUError.Location = New System.Drawing.Point(1078, 5)
        Me.cboFVUError.Margin = New System.Windows.Forms.Padding(4)
        Me.cboFVUError.Name = "cboFVUError"
        Me.cboFVUError.Size = New System.Drawing.Size(53, 24)
        Me.cboFVUError.TabIndex = 74
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.BackColor = System.Drawing.Color.LightPink
        Me.Label91.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label91.ForeColor = System.Drawing.Color.Black
        Me.Label91.Location = New System.Drawing.Point(955, 6)
        Me.Label91.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(117, 20)
        Me.Label91.TabIndex = 73
        Me.Label91.Text = "FVU ErrorFlag"
        '
        'cboDeducteeCode
        '
        Me.cboDeducteeCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDeducteeCode.DropDownWidth = 300
        Me.cboDeducteeCode.FormattingEnabled = True
        Me.cboDeducteeCode.Items.AddRange(New Object() {"All", "1-Company", "2-Individual", "3-Hindu Undivided Family", "4-Association of Persons (AOP) except in case of AOP consisting of only companies as its members", "5-Association of Persons (AOP) consisting of only companies as its members", "6-Co-operative Society", "7-Firm", "8-Body of individuals", "9-Artificial juridical person referred to in sub-clause (vii) of clause (31) of section 2 of the Income-tax Act 1961", "10-Others"})
        Me.cboDeducteeCode.Location = New System.Drawing.Point(872, 2)
        Me.cboDeducteeCode.Margin = New System.Windows.Forms.Padding(4)
        Me.cboDeducteeCode.Name = "cboDeducteeCode"
        Me.cboDeducteeCode.Size = New System.Drawing.Size(75, 24)
        Me.cboDeducteeCode.TabIndex = 68
        '
        'Label86
        '
        Me.Label86.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label86.ForeColor = System.Drawing.Color.Purple
        Me.Label86.Location = New System.Drawing.Point(769, 2)
        Me.Label86.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(103, 25)
        Me.Label86.TabIndex = 67
        Me.Label86.Text = "Party Code"
        '
        'chkValidatePAN
        '
        Me.chkValidatePAN.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkValidatePAN.Location = New System.Drawing.Point(1153, -5)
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
        Me.cboPANFlag.Location = New System.Drawing.Point(681, 1)
        Me.cboPANFlag.Margin = New System.Windows.Forms.Padding(4)
        Me.cboPANFlag.Name = "cboPANFlag"
        Me.cboPANFlag.Size = New System.Drawing.Size(79, 24)
        Me.cboPANFlag.TabIndex = 31
        '
        'Label74
        '
        Me.Label74.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.ForeColor = System.Drawing.Color.Purple
        Me.Label74.Location = New System.Drawing.Point(541, 2)
        Me.Label74.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(136, 25)
        Me.Label74.TabIndex = 30
        Me.Label74.Text = "Filter PAN Flag"
        '
        'cboSection
        '
        Me.cboSection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSection.DropDownWidth = 350
        Me.cboSection.FormattingEnabled = True
        Me.cboSection.Location = New System.Drawing.Point(424, 2)
        Me.cboSection.Margin = New System.Windows.Forms.Padding(4)
        Me.cboSection.Name = "cboSection"
        Me.cboSection.Size = New System.Drawing.Size(112, 24)
        Me.cboSection.TabIndex = 28
        '
        'Label62
        '
        Me.Label62.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.ForeColor = System.Drawing.Color.Purple
        Me.Label62.Location = New System.Drawing.Point(305, 4)
        Me.Label62.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(115, 25)
        Me.Label62.TabIndex = 27
        Me.Label62.Text = "Filter Section"
        '
        'cboChallanID
        '
        Me.cboChallanID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboChallanID.FormattingEnabled = True
        Me.cboChallanID.Location = New System.Drawing.Point(128, 4)
        Me.cboChallanID.Margin = New System.Windows.Forms.Padding(4)
        Me.cboChallanID.Name = "cboChallanID"
        Me.cboChallanID.Size = New System.Drawing.Size(168, 24)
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
        Me.sprTransDetails.Size = New System.Drawing.Size(1329, 288)
        Me.sprTransDetails.TabIndex = 0
        TipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprTransDetails.TextTipAppearance = TipAppearance2
        Me.sprTransDetails.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprTransDetails.VisualStyles = FarPoint.Win.VisualStyles.Off
        '
        'ContextMenuTDS
        '
        Me.ContextMenuTDS.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuTDS.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PrepareChallanForSelectedRecordToolStripMenuItem, Me.PrepareChallanForAllRecordToolStripMenuItem, Me.DeleteTransactionToolStripMenuItem, Me.DeleteAllTransactionToolStripMenuItem, Me.VerifyPANForSelectedQuarterToolStripMenuItem, Me.ClearChallanStatusForSelectedTransactionToolStripMenuItem, Me.PreviewPrintTableToolStripMenuItem, Me.ExportToExcelToolStripMenuItem, Me.UpdatePANForSelectedTransactionFromDeducteeMasterToolStripMenuItem, Me.UpdatePANForToolStripMenuItem, Me.UpdatePANVerificationFlagFromDeducteeMasterForWhichFlagIsNToolStripMenuItem, Me.SetStatusWhetherTDSDepositeDefaultYesToolStripMenuItem, Me.ClearDateOfCollectionIfTCSNotCollectedToolStripMenuItem, Me.ImportForm143TCSTemplateTextTabDelimitedFileToolStripMenuItem, Me.DownloadSaveForm143TCSTemplateFileToolStripMenuItem})
        Me.ContextMenuTDS.Name = "ContextMenuTDS"
        Me.ContextMenuTDS.Size = New System.Drawing.Size(629, 364)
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
        Me.VerifyPANForSelectedQuarterToolStripMenuItem.Visible = False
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
        'SetStatusWhetherTDSDepositeDefaultYesToolStripMenuItem
        '
        Me.SetStatusWhetherTDSDepositeDefaultYesToolStripMenuItem.Name = "SetStatusWhetherTDSDepositeDefaultYesToolStripMenuItem"
        Me.SetStatusWhetherTDSDepositeDefaultYesToolStripMenuItem.Size = New System.Drawing.Size(628, 24)
        Me.SetStatusWhetherTDSDepositeDefaultYesToolStripMenuItem.Text = "Set Status Whether TDS Deposite Default Yes"
        '
        'ClearDateOfCollectionIfTCSNotCollectedToolStripMenuItem
        '
        Me.ClearDateOfCollectionIfTCSNotCollectedToolStripMenuItem.Name = "ClearDateOfCollectionIfTCSNotCollectedToolStripMenuItem"
        Me.ClearDateOfCollectionIfTCSNotCollectedToolStripMenuItem.Size = New System.Drawing.Size(628, 24)
        Me.ClearDateOfCollectionIfTCSNotCollectedToolStripMenuItem.Text = "Clear Date of Collection if TCS not collected."
        '
        'ImportForm143TCSTemplateTextTabDelimitedFileToolStripMenuItem
        '
        Me.ImportForm143TCSTemplateTextTabDelimitedFileToolStripMenuItem.ForeColor = System.Drawing.Color.Blue
        Me.ImportForm143TCSTemplateTextTabDelimitedFileToolStripMenuItem.Name = "ImportForm143TCSTemplateTextTabDelimitedFileToolStripMenuItem"
        Me.ImportForm143TCSTemplateTextTabDelimitedFileToolStripMenuItem.Size = New System.Drawing.Size(628, 24)
        Me.ImportForm143TCSTemplateTextTabDelimitedFileToolStripMenuItem.Text = "Import Form 143 TCS Template Text tab delimited File"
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
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Party Name"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "PAN"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Date of Payment"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Date of Collection"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "Section"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "Rate"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "Manual Rate"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "Whether the total amount of tax deducted has been deposited (Yes/No)"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "Amount Received/Debited"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "TCS"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "Surcharge"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "Edu. Cess"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 14).Value = "Total TCS"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 15).Value = "Amount After TCS"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 16).Value = "Reason for Non/ Lower Deduction"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 17).Value = "Certificate No."
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 18).Value = "Challan Status"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 19).Value = "Taged Challan ID"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 20).Value = "Party Code"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 21).Value = "Nature of Payment"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 22).Value = "Status"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 23).Value = "Res Status"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 24).Value = "Last Deductee Ref. No"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 25).Value = "Last Deductee PAN"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 26).Value = "Last TDS"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 27).Value = "Last Surcharge"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 28).Value = "Last Edu. Cess"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 29).Value = "Last Total TDS"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 30).Value = "Last Total TDS Deposited"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 31).Value = "Deductee Rec. No."
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 32).Value = "PAN Flag."
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 33).Value = "PAN Counter"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 34).Value = "Sec. Code for Return"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 35).Value = "Surcharge Applicable"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 36).Value = "Branch"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 37).Value = "Whether Deductee is having Permanent Establishment in India"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 38).Value = "Whether collectee opting out of taxation regime u/s 115BAC (1A)? "
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 39).Value = "Error Flag"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 40).Value = resources.GetString("resource.Value2")
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 41).Value = "Challan no"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 42).Value = "Date of Payment"
        Me.sprTransDetails_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprTransDetails_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprTransDetails_Sheet1.ColumnHeader.Rows.Get(0).Height = 32.0!
        Me.sprTransDetails_Sheet1.Columns.Get(0).Label = "ID"
        Me.sprTransDetails_Sheet1.Columns.Get(0).Locked = True
        Me.sprTransDetails_Sheet1.Columns.Get(0).Visible = False
        Me.sprTransDetails_Sheet1.Columns.Get(1).AllowAutoFilter = True
        Me.sprTransDetails_Sheet1.Columns.Get(1).CellType = TextCellType11
        Me.sprTransDetails_Sheet1.Columns.Get(1).Label = "Updation Mode"
        Me.sprTransDetails_Sheet1.Columns.Get(1).Visible = False
        Me.sprTransDetails_Sheet1.Columns.Get(1).Width = 70.0!
        Me.sprTransDetails_Sheet1.Columns.Get(2).AllowAutoFilter = True
        Me.sprTransDetails_Sheet1.Columns.Get(2).AllowAutoSort = True
        TextCellType12.MaxLength = 150
        Me.sprTransDetails_Sheet1.Columns.Get(2).CellType = TextCellType12
        Me.sprTransDetails_Sheet1.Columns.Get(2).Label = "Party Name"
        Me.sprTransDetails_Sheet1.Columns.Get(2).Width = 203.0!
        Me.sprTransDetails_Sheet1.Columns.Get(3).AllowAutoFilter = True
        Me.sprTransDetails_Sheet1.Columns.Get(3).AllowAutoSort = True
        TextCellType13.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        TextCellType13.CharacterSet = FarPoint.Win.Spread.CellType.CharacterSet.AlphaNumeric
        TextCellType13.MaxLength = 10
        Me.sprTransDetails_Sheet1.Columns.Get(3).CellType = TextCellType13
        Me.sprTransDetails_Sheet1.Columns.Get(3).Label = "PAN"
        Me.sprTransDetails_Sheet1.Columns.Get(3).Width = 93.0!
        Me.sprTransDetails_Sheet1.Columns.Get(4).AllowAutoSort = True
        DateTimeCellType4.Calendar = CType(resources.GetObject("DateTimeCellType4.Calendar"), System.Globalization.Calendar)
        DateTimeCellType4.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType4.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType4.DateDefault = New Date(2015, 1, 10, 13, 50, 30, 0)
        DateTimeCellType4.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType4.TimeDefault = New Date(2015, 1, 10, 13, 50, 30, 0)
        DateTimeCellType4.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprTransDetails_Sheet1.Columns.Get(4).CellType = DateTimeCellType4
        Me.sprTransDetails_Sheet1.Columns.Get(4).Label = "Date of Payment"
        Me.sprTransDetails_Sheet1.Columns.Get(4).Width = 69.0!
        Me.sprTransDetails_Sheet1.Columns.Get(5).AllowAutoSort = True
        DateTimeCellType5.Calendar = CType(resources.GetObject("DateTimeCellType5.Calendar"), System.Globalization.Calendar)
        DateTimeCellType5.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType5.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType5.DateDefault = New Date(2015, 1, 10, 13, 50, 30, 0)
        DateTimeCellType5.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType5.TimeDefault = New Date(2015, 1, 10, 13, 50, 30, 0)
        DateTimeCellType5.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprTransDetails_Sheet1.Columns.Get(5).CellType = DateTimeCellType5
        Me.sprTransDetails_Sheet1.Columns.Get(5).Label = "Date of Collection"
        Me.sprTransDetails_Sheet1.Columns.Get(5).Width = 75.0!
        Me.sprTransDetails_Sheet1.Columns.Get(6).AllowAutoFilter = True
        Me.sprTransDetails_Sheet1.Columns.Get(6).AllowAutoSort = True
        Me.sprTransDetails_Sheet1.Columns.Get(6).CellType = TextCellType14
        Me.sprTransDetails_Sheet1.Columns.Get(6).Label = "Section"
        Me.sprTransDetails_Sheet1.Columns.Get(6).Width = 78.0!
        NumberCellType8.DecimalPlaces = 4
        NumberCellType8.MaximumValue = 100.0R
        NumberCellType8.MinimumValue = 0R
        Me.sprTransDetails_Sheet1.Columns.Get(7).CellType = NumberCellType8
        Me.sprTransDetails_Sheet1.Columns.Get(7).Label = "Rate"
        Me.sprTransDetails_Sheet1.Columns.Get(7).Width = 46.0!
        NumberCellType9.DecimalPlaces = 4
        NumberCellType9.MaximumValue = 100.0R
        NumberCellType9.MinimumValue = 0R
        Me.sprTransDetails_Sheet1.Columns.Get(8).CellType = NumberCellType9
        Me.sprTransDetails_Sheet1.Columns.Get(8).Label = "Manual Rate"
        Me.sprTransDetails_Sheet1.Columns.Get(8).Width = 50.0!
        Me.sprTransDetails_Sheet1.Columns.Get(9).AllowAutoFilter = True
        Me.sprTransDetails_Sheet1.Columns.Get(9).CellType = TextCellType15
        Me.sprTransDetails_Sheet1.Columns.Get(9).Label = "Whether the total amount of tax deducted has been deposited (Yes/No)"
        Me.sprTransDetails_Sheet1.Columns.Get(9).Width = 93.0!
        NumberCellType10.DecimalPlaces = 2
        NumberCellType10.MaximumValue = 9999999999999.99R
        NumberCellType10.MinimumValue = -9999999999999.99R
        Me.sprTransDetails_Sheet1.Columns.Get(10).CellType = NumberCellType10
        Me.sprTransDetails_Sheet1.Columns.Get(10).Label = "Amount Received/Debited"
        Me.sprTransDetails_Sheet1.Columns.Get(10).Width = 102.0!
        NumberCellType11.DecimalPlaces = 2
        NumberCellType11.MaximumValue = 999999999999.99R
        NumberCellType11.MinimumValue = 0R
        Me.sprTransDetails_Sheet1.Columns.Get(11).CellType = NumberCellType11
        Me.sprTransDetails_Sheet1.Columns.Get(11).Label = "TCS"
        Me.sprTransDetails_Sheet1.Columns.Get(11).Width = 69.0!
        NumberCellType12.DecimalPlaces = 2
        NumberCellType12.MaximumValue = 999999999999.99R
        NumberCellType12.MinimumValue = 0R
        Me.sprTransDetails_Sheet1.Columns.Get(12).CellType = NumberCellType12
        Me.sprTransDetails_Sheet1.Columns.Get(12).Label = "Surcharge"
        Me.sprTransDetails_Sheet1.Columns.Get(12).Width = 64.0!
        NumberCellType13.DecimalPlaces = 2
        NumberCellType13.MaximumValue = 999999999999.99R
        NumberCellType13.MinimumValue = 0R
        Me.sprTransDetails_Sheet1.Columns.Get(13).CellType = NumberCellType13
        Me.sprTransDetails_Sheet1.Columns.Get(13).Label = "Edu. Cess"
        Me.sprTransDetails_Sheet1.Columns.Get(13).Width = 47.0!
        NumberCellType14.DecimalPlaces = 2
        NumberCellType14.MaximumValue = 999999999999.99R
        NumberCellType14.MinimumValue = 0R
        Me.sprTransDetails_Sheet1.Columns.Get(14).CellType = NumberCellType14
        Me.sprTransDetails_Sheet1.Columns.Get(14).Label = "Total TCS"
        Me.sprTransDetails_Sheet1.Columns.Get(14).Width = 62.0!
        NumberCellType15.DecimalPlaces = 2
        NumberCellType15.MaximumValue = 999999999999.99R
        NumberCellType15.MinimumValue = 0R
        Me.sprTransDetails_Sheet1.Columns.Get(15).CellType = NumberCellType15
        Me.sprTransDetails_Sheet1.Columns.Get(15).Label = "Amount After TCS"
        Me.sprTransDetails_Sheet1.Columns.Get(16).AllowAutoFilter = True
        Me.sprTransDetails_Sheet1.Columns.Get(16).Label = "Reason for Non/ Lower Deduction"
        Me.sprTransDetails_Sheet1.Columns.Get(16).Width = 112.0!
        Me.sprTransDetails_Sheet1.Columns.Get(17).AllowAutoFilter = True
        TextCellType16.MaxLength = 20
        Me.sprTransDetails_Sheet1.Columns.Get(17).CellType = TextCellType16
        Me.sprTransDetails_Sheet1.Columns.Get(17).Label = "Certificate No."
        Me.sprTransDetails_Sheet1.Columns.Get(17).Width = 95.0!
        Me.sprTransDetails_Sheet1.Columns.Get(18).AllowAutoFilter = True
        Me.sprTransDetails_Sheet1.Columns.Get(18).AllowAutoSort = True
        TextCellType17.MaxLength = 500
        Me.sprTransDetails_Sheet1.Columns.Get(18).CellType = TextCellType17
        Me.sprTransDetails_Sheet1.Columns.Get(18).Label = "Challan Status"
        Me.sprTransDetails_Sheet1.Columns.Get(18).Width = 100.0!
        Me.sprTransDetails_Sheet1.Columns.Get(19).AllowAutoFilter = True
        TextCellType18.MaxLength = 500
        Me.sprTransDetails_Sheet1.Columns.Get(19).CellType = TextCellType18
        Me.sprTransDetails_Sheet1.Columns.Get(19).Label = "Taged Challan ID"
        Me.sprTransDetails_Sheet1.Columns.Get(19).Width = 112.0!
        Me.sprTransDetails_Sheet1.Columns.Get(20).AllowAutoFilter = True
        TextCellType19.MaxLength = 500
        Me.sprTransDetails_Sheet1.Columns.Get(20).CellType = TextCellType19
        Me.sprTransDetails_Sheet1.Columns.Get(20).Label = "Party Code"
        Me.sprTransDetails_Sheet1.Columns.Get(20).Width = 74.0!
        TextCellType20.MaxLength = 500
        Me.sprTransDetails_Sheet1.Columns.Get(21).CellType = TextCellType20
        Me.sprTransDetails_Sheet1.Columns.Get(21).Label = "Nature of Payment"
        Me.sprTransDetails_Sheet1.Columns.Get(21).Width = 69.0!
        TextCellType21.MaxLength = 500
        Me.sprTransDetails_Sheet1.Columns.Get(22).CellType = TextCellType21
        Me.sprTransDetails_Sheet1.Columns.Get(22).Label = "Status"
        Me.sprTransDetails_Sheet1.Columns.Get(22).Width = 74.0!
        TextCellType22.MaxLength = 500
        Me.sprTransDetails_Sheet1.Columns.Get(23).CellType = TextCellType22
        Me.sprTransDetails_Sheet1.Columns.Get(23).Label = "Res Status"
        Me.sprTransDetails_Sheet1.Columns.Get(23).Width = 69.0!
        TextCellType23.MaxLength = 10
        Me.sprTransDetails_Sheet1.Columns.Get(24).CellType = TextCellType23
        Me.sprTransDetails_Sheet1.Columns.Get(24).Label = "Last Deductee Ref. No"
        Me.sprTransDetails_Sheet1.Columns.Get(24).Locked = True
        Me.sprTransDetails_Sheet1.Columns.Get(24).Visible = False
        Me.sprTransDetails_Sheet1.Columns.Get(24).Width = 83.0!
        TextCellType24.MaxLength = 10
        Me.sprTransDetails_Sheet1.Columns.Get(25).CellType = TextCellType24
        Me.sprTransDetails_Sheet1.Columns.Get(25).Label = "Last Deductee PAN"
        Me.sprTransDetails_Sheet1.Columns.Get(25).Locked = True
        Me.sprTransDetails_Sheet1.Columns.Get(25).Visible = False
        Me.sprTransDetails_Sheet1.Columns.Get(25).Width = 88.0!
        NumberCellType16.DecimalPlaces = 2
        NumberCellType16.MaximumValue = 999999999999.99R
        NumberCellType16.MinimumValue = 0R
        Me.sprTransDetails_Sheet1.Columns.Get(26).CellType = NumberCellType16
        Me.sprTransDetails_Sheet1.Columns.Get(26).Label = "Last TDS"
        Me.sprTransDetails_Sheet1.Columns.Get(26).Locked = True
        Me.sprTransDetails_Sheet1.Columns.Get(26).Visible = False
        NumberCellType17.DecimalPlaces = 2
        NumberCellType17.MaximumValue = 999999999999.99R
        NumberCellType17.MinimumValue = 0R
        Me.sprTransDetails_Sheet1.Columns.Get(27).CellType = NumberCellType17
        Me.sprTransDetails_Sheet1.Columns.Get(27).Label = "Last Surcharge"
        Me.sprTransDetails_Sheet1.Columns.Get(27).Locked = True
        Me.sprTransDetails_Sheet1.Columns.Get(27).Visible = False
        NumberCellType18.DecimalPlaces = 2
        NumberCellType18.MaximumValue = 999999999999.99R
        NumberCellType18.MinimumValue = 0R
        Me.sprTransDetails_Sheet1.Columns.Get(28).CellType = NumberCellType18
        Me.sprTransDetails_Sheet1.Columns.Get(28).Label = "Last Edu. Cess"
        Me.sprTransDetails_Sheet1.Columns.Get(28).Locked = True
        Me.sprTransDetails_Sheet1.Columns.Get(28).Visible = False
        NumberCellType19.DecimalPlaces = 2
        NumberCellType19.MaximumValue = 999999999999.99R
        NumberCellType19.MinimumValue = 0R
        Me.sprTransDetails_Sheet1.Columns.Get(29).CellType = NumberCellType19
        Me.sprTransDetails_Sheet1.Columns.Get(29).Label = "Last Total TDS"
        Me.sprTransDetails_Sheet1.Columns.Get(29).Locked = True
        Me.sprTransDetails_Sheet1.Columns.Get(29).Visible = False
        NumberCellType20.DecimalPlaces = 2
        NumberCellType20.MaximumValue = 999999999999.99R
        NumberCellType20.MinimumValue = 0R
        Me.sprTransDetails_Sheet1.Columns.Get(30).CellType = NumberCellType20
        Me.sprTransDetails_Sheet1.Columns.Get(30).Label = "Last Total TDS Deposited"
        Me.sprTransDetails_Sheet1.Columns.Get(30).Locked = True
        Me.sprTransDetails_Sheet1.Columns.Get(30).Visible = False
        Me.sprTransDetails_Sheet1.Columns.Get(30).Width = 92.0!
        Me.sprTransDetails_Sheet1.Columns.Get(31).CellType = TextCellType25
        Me.sprTransDetails_Sheet1.Columns.Get(31).Label = "Deductee Rec. No."
        Me.sprTransDetails_Sheet1.Columns.Get(31).Locked = True
        Me.sprTransDetails_Sheet1.Columns.Get(31).Visible = False
        Me.sprTransDetails_Sheet1.Columns.Get(32).AllowAutoFilter = True
        Me.sprTransDetails_Sheet1.Columns.Get(32).CellType = TextCellType26
        Me.sprTransDetails_Sheet1.Columns.Get(32).Label = "PAN Flag."
        Me.sprTransDetails_Sheet1.Columns.Get(32).Locked = True
        Me.sprTransDetails_Sheet1.Columns.Get(32).Visible = False
        Me.sprTransDetails_Sheet1.Columns.Get(33).CellType = TextCellType27
        Me.sprTransDetails_Sheet1.Columns.Get(33).Label = "PAN Counter"
        Me.sprTransDetails_Sheet1.Columns.Get(33).Locked = True
        Me.sprTransDetails_Sheet1.Columns.Get(33).Visible = False
        Me.sprTransDetails_Sheet1.Columns.Get(33).Width = 69.0!
        Me.sprTransDetails_Sheet1.Columns.Get(34).CellType = TextCellType28
        Me.sprTransDetails_Sheet1.Columns.Get(34).Label = "Sec. Code for Return"
        Me.sprTransDetails_Sheet1.Columns.Get(34).Locked = True
        Me.sprTransDetails_Sheet1.Columns.Get(34).Visible = False
        Me.sprTransDetails_Sheet1.Columns.Get(35).CellType = TextCellType29
        Me.sprTransDetails_Sheet1.Columns.Get(35).Label = "Surcharge Applicable"
        Me.sprTransDetails_Sheet1.Columns.Get(35).Locked = True
        Me.sprTransDetails_Sheet1.Columns.Get(35).Visible = False
        Me.sprTransDetails_Sheet1.Columns.Get(36).Label = "Branch"
        Me.sprTransDetails_Sheet1.Columns.Get(36).Locked = True
        Me.sprTransDetails_Sheet1.Columns.Get(36).Visible = False
        Me.sprTransDetails_Sheet1.Columns.Get(37).Label = "Whether Deductee is having Permanent Establishment in India"
        Me.sprTransDetails_Sheet1.Columns.Get(37).Width = 128.0!
        Me.sprTransDetails_Sheet1.Columns.Get(38).Label = "Whether collectee opting out of taxation regime u/s 115BAC (1A)? "
        Me.sprTransDetails_Sheet1.Columns.Get(38).Width = 180.0!
        Me.sprTransDetails_Sheet1.Columns.Get(39).AllowAutoFilter = True
        Me.sprTransDetails_Sheet1.Columns.Get(39).Label = "Error Flag"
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
        '
        'Panel2
        '
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel2.Controls.Add(Me.sprEntry)
        Me.Panel2.Location = New System.Drawing.Point(4, 92)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1359, 294)
        Me.Panel2.TabIndex = 7
        '
        'sprEntry
        '
        Me.sprEntry.About = "3.0.2004.2005"
        Me.sprEntry.AccessibleDescription = "sprEntry, Sheet1, Row 0, Column 0, Payment Date"
        Me.sprEntry.BackColor = System.Drawing.Color.Transparent
        Me.sprEntry.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprEntry.ButtonDrawMode = FarPoint.Win.Spread.ButtonDrawModes.CurrentCell
        Me.sprEntry.ContextMenuStrip = Me.ContextMenuStripEntry
        Me.sprEntry.EditModeReplace = True
    End Sub

End Class
