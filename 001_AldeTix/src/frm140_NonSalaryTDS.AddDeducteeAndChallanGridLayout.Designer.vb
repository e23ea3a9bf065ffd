Partial Class frm140_NonSalaryTDS
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm140_NonSalaryTDS))
        Dim TipAppearance13 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim MaskCellType4 As FarPoint.Win.Spread.CellType.MaskCellType = New FarPoint.Win.Spread.CellType.MaskCellType()
        Dim MaskCellType5 As FarPoint.Win.Spread.CellType.MaskCellType = New FarPoint.Win.Spread.CellType.MaskCellType()
        Dim TipAppearance14 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim ComboBoxCellType5 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType6 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType7 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim DateTimeCellType1 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim ComboBoxCellType8 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim NumberCellType1 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType2 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim ComboBoxCellType9 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim NumberCellType3 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType4 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType5 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim DateTimeCellType2 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim DateTimeCellType3 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComboBoxCellType10 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Me.sprMissingDeductee_Sheet1.Columns.Get(2).Locked = True
        Me.sprMissingDeductee_Sheet1.Columns.Get(2).Width = 298.0!
        Me.sprMissingDeductee_Sheet1.Columns.Get(3).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprMissingDeductee_Sheet1.Columns.Get(3).Label = "PAN"
        Me.sprMissingDeductee_Sheet1.Columns.Get(3).Locked = True
        Me.sprMissingDeductee_Sheet1.Columns.Get(3).Width = 109.0!
        Me.sprMissingDeductee_Sheet1.Columns.Get(4).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprMissingDeductee_Sheet1.Columns.Get(4).Label = "Status"
        Me.sprMissingDeductee_Sheet1.Columns.Get(4).Locked = True
        Me.sprMissingDeductee_Sheet1.Columns.Get(4).Width = 107.0!
        Me.sprMissingDeductee_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        CType(Me.sprMissingDeductee_Sheet1.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = False
        Me.sprMissingDeductee_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprMissingDeductee_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprMissingDeductee_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprMissingDeductee_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprMissingDeductee_Sheet1.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprMissingDeductee_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'sprImport
        '
        Me.sprImport.About = "3.0.2004.2005"
        Me.sprImport.AccessibleDescription = "sprImport, Sheet1, Row 0, Column 0, "
        Me.sprImport.BackColor = System.Drawing.Color.Transparent
        Me.sprImport.Location = New System.Drawing.Point(21, 41)
        Me.sprImport.Margin = New System.Windows.Forms.Padding(4)
        Me.sprImport.Name = "sprImport"
        Me.sprImport.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprImport.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprImport_Sheet1})
        Me.sprImport.Size = New System.Drawing.Size(27, 24)
        Me.sprImport.TabIndex = 0
        TipAppearance13.BackColor = System.Drawing.SystemColors.Info
        TipAppearance13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance13.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprImport.TextTipAppearance = TipAppearance13
        Me.sprImport.Visible = False
        Me.sprImport.VisualStyles = FarPoint.Win.VisualStyles.Off
        '
        'sprImport_Sheet1
        '
        Me.sprImport_Sheet1.Reset()
        Me.sprImport_Sheet1.SheetName = "Sheet1"
        Me.sprImport_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprImport_Sheet1.ColumnCount = 20
        Me.sprImport_Sheet1.RowCount = 2
        MaskCellType4.Mask = "##/##/####"
        Me.sprImport_Sheet1.Columns.Get(5).CellType = MaskCellType4
        MaskCellType5.Mask = "##/##/####"
        Me.sprImport_Sheet1.Columns.Get(6).CellType = MaskCellType5
        CType(Me.sprImport_Sheet1.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = False
        Me.sprImport_Sheet1.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprImport_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'picMaster
        '
        Me.picMaster.BackgroundImage = My.Resources.Resources.Salary
        Me.picMaster.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picMaster.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picMaster.Location = New System.Drawing.Point(969, 59)
        Me.picMaster.Margin = New System.Windows.Forms.Padding(4)
        Me.picMaster.Name = "picMaster"
        Me.picMaster.Size = New System.Drawing.Size(39, 30)
        Me.picMaster.TabIndex = 64
        Me.picMaster.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picMaster, "Add New Deductee")
        '
        'grpAddDeductee
        '
        Me.grpAddDeductee.Controls.Add(Me.radNo)
        Me.grpAddDeductee.Controls.Add(Me.radYes)
        Me.grpAddDeductee.Controls.Add(Me.btnCancelDeductee)
        Me.grpAddDeductee.Controls.Add(Me.btnSaveDeductee)
        Me.grpAddDeductee.Controls.Add(Me.cboResStatus)
        Me.grpAddDeductee.Controls.Add(Me.txtDeducteeBranch)
        Me.grpAddDeductee.Controls.Add(Me.cboDeducteeStatus)
        Me.grpAddDeductee.Controls.Add(Me.txtDeducteePIN)
        Me.grpAddDeductee.Controls.Add(Me.txtAddress3)
        Me.grpAddDeductee.Controls.Add(Me.txtAddress2)
        Me.grpAddDeductee.Controls.Add(Me.txtAddress1)
        Me.grpAddDeductee.Controls.Add(Me.txtDeducteePAN)
        Me.grpAddDeductee.Controls.Add(Me.txtName)
        Me.grpAddDeductee.Controls.Add(Me.Label85)
        Me.grpAddDeductee.Controls.Add(Me.Label84)
        Me.grpAddDeductee.Controls.Add(Me.Label83)
        Me.grpAddDeductee.Controls.Add(Me.Label82)
        Me.grpAddDeductee.Controls.Add(Me.Label81)
        Me.grpAddDeductee.Controls.Add(Me.Label80)
        Me.grpAddDeductee.Controls.Add(Me.Label79)
        Me.grpAddDeductee.Controls.Add(Me.Label78)
        Me.grpAddDeductee.Controls.Add(Me.Label77)
        Me.grpAddDeductee.Controls.Add(Me.Label76)
        Me.grpAddDeductee.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpAddDeductee.ForeColor = System.Drawing.Color.Maroon
        Me.grpAddDeductee.Location = New System.Drawing.Point(1088, 28)
        Me.grpAddDeductee.Margin = New System.Windows.Forms.Padding(4)
        Me.grpAddDeductee.Name = "grpAddDeductee"
        Me.grpAddDeductee.Padding = New System.Windows.Forms.Padding(4)
        Me.grpAddDeductee.Size = New System.Drawing.Size(23, 23)
        Me.grpAddDeductee.TabIndex = 63
        Me.grpAddDeductee.TabStop = False
        Me.grpAddDeductee.Text = "Add Deductee To Master"
        Me.grpAddDeductee.Visible = False
        '
        'radNo
        '
        Me.radNo.AutoSize = True
        Me.radNo.BackColor = System.Drawing.Color.LightPink
        Me.radNo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.radNo.Location = New System.Drawing.Point(308, 281)
        Me.radNo.Margin = New System.Windows.Forms.Padding(4)
        Me.radNo.Name = "radNo"
        Me.radNo.Size = New System.Drawing.Size(50, 22)
        Me.radNo.TabIndex = 24
        Me.radNo.TabStop = True
        Me.radNo.Text = "No"
        Me.radNo.UseVisualStyleBackColor = False
        Me.radNo.Visible = False
        '
        'radYes
        '
        Me.radYes.AutoSize = True
        Me.radYes.BackColor = System.Drawing.Color.PaleGreen
        Me.radYes.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.radYes.Location = New System.Drawing.Point(215, 279)
        Me.radYes.Margin = New System.Windows.Forms.Padding(4)
        Me.radYes.Name = "radYes"
        Me.radYes.Size = New System.Drawing.Size(56, 22)
        Me.radYes.TabIndex = 23
        Me.radYes.TabStop = True
        Me.radYes.Text = "Yes"
        Me.radYes.UseVisualStyleBackColor = False
        Me.radYes.Visible = False
        '
        'btnCancelDeductee
        '
        Me.btnCancelDeductee.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancelDeductee.ForeColor = System.Drawing.Color.Black
        Me.btnCancelDeductee.Location = New System.Drawing.Point(371, 309)
        Me.btnCancelDeductee.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCancelDeductee.Name = "btnCancelDeductee"
        Me.btnCancelDeductee.Size = New System.Drawing.Size(155, 33)
        Me.btnCancelDeductee.TabIndex = 22
        Me.btnCancelDeductee.Text = "&Cancel"
        Me.btnCancelDeductee.UseVisualStyleBackColor = True
        '
        'btnSaveDeductee
        '
        Me.btnSaveDeductee.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSaveDeductee.ForeColor = System.Drawing.Color.Black
        Me.btnSaveDeductee.Location = New System.Drawing.Point(215, 309)
        Me.btnSaveDeductee.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSaveDeductee.Name = "btnSaveDeductee"
        Me.btnSaveDeductee.Size = New System.Drawing.Size(155, 33)
        Me.btnSaveDeductee.TabIndex = 21
        Me.btnSaveDeductee.Text = "&Save"
        Me.btnSaveDeductee.UseVisualStyleBackColor = True
        '
        'cboResStatus
        '
        Me.cboResStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboResStatus.FormattingEnabled = True
        Me.cboResStatus.Items.AddRange(New Object() {"Resident", "Non-Resident", "R-NOR"})
        Me.cboResStatus.Location = New System.Drawing.Point(213, 247)
        Me.cboResStatus.Margin = New System.Windows.Forms.Padding(4)
        Me.cboResStatus.Name = "cboResStatus"
        Me.cboResStatus.Size = New System.Drawing.Size(551, 26)
        Me.cboResStatus.TabIndex = 19
        '
        'txtDeducteeBranch
        '
        Me.txtDeducteeBranch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDeducteeBranch.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDeducteeBranch.Location = New System.Drawing.Point(213, 220)
        Me.txtDeducteeBranch.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDeducteeBranch.MaxLength = 6
        Me.txtDeducteeBranch.Name = "txtDeducteeBranch"
        Me.txtDeducteeBranch.Size = New System.Drawing.Size(549, 24)
        Me.txtDeducteeBranch.TabIndex = 18
        '
        'cboDeducteeStatus
        '
        Me.cboDeducteeStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDeducteeStatus.FormattingEnabled = True
        Me.cboDeducteeStatus.Items.AddRange(New Object() {"Individual", "HUF", "Firm", "Professional Firm", "Unregistered Firm", "AOP", "AOP (Trusts)", "BOI", "Artificial Juridical Person", "Co-operative Society", "Public Company", "Private Company", "Local Authority", "Limited Liability Firm"})
        Me.cboDeducteeStatus.Location = New System.Drawing.Point(213, 191)
        Me.cboDeducteeStatus.Margin = New System.Windows.Forms.Padding(4)
        Me.cboDeducteeStatus.Name = "cboDeducteeStatus"
        Me.cboDeducteeStatus.Size = New System.Drawing.Size(551, 26)
        Me.cboDeducteeStatus.TabIndex = 17
        '
        'txtDeducteePIN
        '
        Me.txtDeducteePIN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDeducteePIN.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDeducteePIN.Location = New System.Drawing.Point(213, 162)
        Me.txtDeducteePIN.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDeducteePIN.MaxLength = 6
        Me.txtDeducteePIN.Name = "txtDeducteePIN"
        Me.txtDeducteePIN.Size = New System.Drawing.Size(549, 24)
        Me.txtDeducteePIN.TabIndex = 16
        '
        'txtAddress3
        '
        Me.txtAddress3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAddress3.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAddress3.Location = New System.Drawing.Point(213, 135)
        Me.txtAddress3.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAddress3.MaxLength = 50
        Me.txtAddress3.Name = "txtAddress3"
        Me.txtAddress3.Size = New System.Drawing.Size(549, 24)
        Me.txtAddress3.TabIndex = 15
        '
        'txtAddress2
        '
        Me.txtAddress2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAddress2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAddress2.Location = New System.Drawing.Point(213, 108)
        Me.txtAddress2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAddress2.MaxLength = 50
        Me.txtAddress2.Name = "txtAddress2"
        Me.txtAddress2.Size = New System.Drawing.Size(549, 24)
        Me.txtAddress2.TabIndex = 14
        '
        'txtAddress1
        '
        Me.txtAddress1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAddress1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAddress1.Location = New System.Drawing.Point(213, 81)
        Me.txtAddress1.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAddress1.MaxLength = 50
        Me.txtAddress1.Name = "txtAddress1"
        Me.txtAddress1.Size = New System.Drawing.Size(549, 24)
        Me.txtAddress1.TabIndex = 13
        '
        'txtDeducteePAN
        '
        Me.txtDeducteePAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDeducteePAN.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDeducteePAN.Location = New System.Drawing.Point(213, 54)
        Me.txtDeducteePAN.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDeducteePAN.MaxLength = 10
        Me.txtDeducteePAN.Name = "txtDeducteePAN"
        Me.txtDeducteePAN.Size = New System.Drawing.Size(549, 24)
        Me.txtDeducteePAN.TabIndex = 12
        '
        'txtName
        '
        Me.txtName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtName.Location = New System.Drawing.Point(213, 27)
        Me.txtName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(549, 24)
        Me.txtName.TabIndex = 11
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label85.ForeColor = System.Drawing.Color.Black
        Me.Label85.Location = New System.Drawing.Point(13, 279)
        Me.Label85.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(185, 20)
        Me.Label85.TabIndex = 9
        Me.Label85.Text = "PAN Verification Status"
        Me.Label85.Visible = False
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label84.ForeColor = System.Drawing.Color.Black
        Me.Label84.Location = New System.Drawing.Point(13, 251)
        Me.Label84.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(145, 20)
        Me.Label84.TabIndex = 8
        Me.Label84.Text = "Residential Status"
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label83.ForeColor = System.Drawing.Color.Black
        Me.Label83.Location = New System.Drawing.Point(15, 223)
        Me.Label83.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(63, 20)
        Me.Label83.TabIndex = 7
        Me.Label83.Text = "Branch"
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label82.ForeColor = System.Drawing.Color.Black
        Me.Label82.Location = New System.Drawing.Point(15, 194)
        Me.Label82.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(57, 20)
        Me.Label82.TabIndex = 6
        Me.Label82.Text = "Status"
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label81.ForeColor = System.Drawing.Color.Black
        Me.Label81.Location = New System.Drawing.Point(13, 165)
        Me.Label81.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(36, 20)
        Me.Label81.TabIndex = 5
        Me.Label81.Text = "PIN"
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label80.ForeColor = System.Drawing.Color.Black
        Me.Label80.Location = New System.Drawing.Point(13, 138)
        Me.Label80.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(80, 20)
        Me.Label80.TabIndex = 4
        Me.Label80.Text = "Address3"
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label79.ForeColor = System.Drawing.Color.Black
        Me.Label79.Location = New System.Drawing.Point(13, 111)
        Me.Label79.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(80, 20)
        Me.Label79.TabIndex = 3
        Me.Label79.Text = "Address2"
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label78.ForeColor = System.Drawing.Color.Black
        Me.Label78.Location = New System.Drawing.Point(15, 84)
        Me.Label78.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(80, 20)
        Me.Label78.TabIndex = 2
        Me.Label78.Text = "Address1"
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label77.ForeColor = System.Drawing.Color.Black
        Me.Label77.Location = New System.Drawing.Point(15, 57)
        Me.Label77.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(43, 20)
        Me.Label77.TabIndex = 1
        Me.Label77.Text = "PAN"
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label76.ForeColor = System.Drawing.Color.Black
        Me.Label76.Location = New System.Drawing.Point(15, 30)
        Me.Label76.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(130, 20)
        Me.Label76.TabIndex = 0
        Me.Label76.Text = "Deductee Name"
        '
        'cboQuarter
        '
        Me.cboQuarter.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboQuarter.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboQuarter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboQuarter.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboQuarter.FormattingEnabled = True
        Me.cboQuarter.Items.AddRange(New Object() {"All", "Q1", "Q2", "Q3", "Q4"})
        Me.cboQuarter.Location = New System.Drawing.Point(225, 7)
        Me.cboQuarter.Margin = New System.Windows.Forms.Padding(4)
        Me.cboQuarter.Name = "cboQuarter"
        Me.cboQuarter.Size = New System.Drawing.Size(63, 26)
        Me.cboQuarter.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Purple
        Me.Label3.Location = New System.Drawing.Point(151, 6)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 18)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Quarter"
        '
        'lblStatus
        '
        Me.lblStatus.ForeColor = System.Drawing.Color.Maroon
        Me.lblStatus.Location = New System.Drawing.Point(1084, 36)
        Me.lblStatus.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(272, 20)
        Me.lblStatus.TabIndex = 60
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(1275, 657)
        Me.Label23.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(64, 17)
        Me.Label23.TabIndex = 58
        Me.Label23.Text = "Unmatch"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(1133, 657)
        Me.Label22.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(90, 17)
        Me.Label22.TabIndex = 57
        Me.Label22.Text = "Partial Match"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(1020, 657)
        Me.Label21.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(46, 17)
        Me.Label21.TabIndex = 56
        Me.Label21.Text = "Match"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(1275, 636)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(77, 17)
        Me.Label20.TabIndex = 55
        Me.Label20.Text = "No Challan"
        '
        'lblUnmatch
        '
        Me.lblUnmatch.BackColor = System.Drawing.Color.White
        Me.lblUnmatch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblUnmatch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUnmatch.ForeColor = System.Drawing.Color.Purple
        Me.lblUnmatch.Location = New System.Drawing.Point(1253, 657)
        Me.lblUnmatch.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblUnmatch.Name = "lblUnmatch"
        Me.lblUnmatch.Size = New System.Drawing.Size(17, 16)
        Me.lblUnmatch.TabIndex = 54
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.White
        Me.Label18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Purple
        Me.Label18.Location = New System.Drawing.Point(1253, 636)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(17, 16)
        Me.Label18.TabIndex = 53
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(1020, 636)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(167, 17)
        Me.Label16.TabIndex = 51
        Me.Label16.Text = "Challan Generated / Paid"
        '
        'lblPartialMAtch
        '
        Me.lblPartialMAtch.BackColor = System.Drawing.Color.LightPink
        Me.lblPartialMAtch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPartialMAtch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPartialMAtch.ForeColor = System.Drawing.Color.Purple
        Me.lblPartialMAtch.Location = New System.Drawing.Point(1113, 657)
        Me.lblPartialMAtch.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPartialMAtch.Name = "lblPartialMAtch"
        Me.lblPartialMAtch.Size = New System.Drawing.Size(17, 16)
        Me.lblPartialMAtch.TabIndex = 50
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(908, 657)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(92, 17)
        Me.Label8.TabIndex = 48
        Me.Label8.Text = "Challan Color"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(908, 636)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(86, 17)
        Me.Label7.TabIndex = 47
        Me.Label7.Text = "Trans. Color"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.PaleGreen
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Purple
        Me.Label6.Location = New System.Drawing.Point(1001, 636)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(17, 16)
        Me.Label6.TabIndex = 46
        '
        'lblMatch
        '
        Me.lblMatch.BackColor = System.Drawing.Color.PaleGreen
        Me.lblMatch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMatch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMatch.ForeColor = System.Drawing.Color.Purple
        Me.lblMatch.Location = New System.Drawing.Point(1001, 657)
        Me.lblMatch.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblMatch.Name = "lblMatch"
        Me.lblMatch.Size = New System.Drawing.Size(17, 16)
        Me.lblMatch.TabIndex = 45
        '
        'lblFY
        '
        Me.lblFY.AutoSize = True
        Me.lblFY.BackColor = System.Drawing.Color.Transparent
        Me.lblFY.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblFY.Location = New System.Drawing.Point(47, 6)
        Me.lblFY.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblFY.Name = "lblFY"
        Me.lblFY.Size = New System.Drawing.Size(86, 18)
        Me.lblFY.TabIndex = 2
        Me.lblFY.Text = "2014-2015"
        '
        'lblOldAssesseeNo
        '
        Me.lblOldAssesseeNo.AutoSize = True
        Me.lblOldAssesseeNo.Location = New System.Drawing.Point(509, 25)
        Me.lblOldAssesseeNo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblOldAssesseeNo.Name = "lblOldAssesseeNo"
        Me.lblOldAssesseeNo.Size = New System.Drawing.Size(57, 17)
        Me.lblOldAssesseeNo.TabIndex = 28
        Me.lblOldAssesseeNo.Text = "OldANo"
        Me.lblOldAssesseeNo.Visible = False
        '
        'txtChallanTotal
        '
        Me.txtChallanTotal.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtChallanTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtChallanTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtChallanTotal.Location = New System.Drawing.Point(788, 649)
        Me.txtChallanTotal.Margin = New System.Windows.Forms.Padding(4)
        Me.txtChallanTotal.Name = "txtChallanTotal"
        Me.txtChallanTotal.Size = New System.Drawing.Size(111, 23)
        Me.txtChallanTotal.TabIndex = 42
        Me.txtChallanTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblAssesseeNo
        '
        Me.lblAssesseeNo.AutoSize = True
        Me.lblAssesseeNo.Location = New System.Drawing.Point(440, 25)
        Me.lblAssesseeNo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAssesseeNo.Name = "lblAssesseeNo"
        Me.lblAssesseeNo.Size = New System.Drawing.Size(35, 17)
        Me.lblAssesseeNo.TabIndex = 27
        Me.lblAssesseeNo.Text = "ANo"
        Me.lblAssesseeNo.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(784, 634)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(119, 17)
        Me.Label11.TabIndex = 41
        Me.Label11.Text = "Challan Amt Total"
        '
        'Panel4
        '
        Me.Panel4.BackgroundImage = CType(resources.GetObject("Panel4.BackgroundImage"), System.Drawing.Image)
        Me.Panel4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.sprChallan)
        Me.Panel4.Location = New System.Drawing.Point(7, 677)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1381, 183)
        Me.Panel4.TabIndex = 40
        '
        'sprChallan
        '
        Me.sprChallan.About = "3.0.2004.2005"
        Me.sprChallan.AccessibleDescription = "sprChallan, Sheet1, Row 0, Column 0, "
        Me.sprChallan.BackColor = System.Drawing.Color.White
        Me.sprChallan.ContextMenuStrip = Me.ContextMenuChallan
        Me.sprChallan.EditModeReplace = True
        Me.sprChallan.Location = New System.Drawing.Point(11, 4)
        Me.sprChallan.Margin = New System.Windows.Forms.Padding(4)
        Me.sprChallan.Name = "sprChallan"
        Me.sprChallan.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprChallan.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprChallan_Sheet1})
        Me.sprChallan.Size = New System.Drawing.Size(1327, 176)
        Me.sprChallan.TabIndex = 0
        TipAppearance14.BackColor = System.Drawing.SystemColors.Info
        TipAppearance14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance14.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprChallan.TextTipAppearance = TipAppearance14
        Me.sprChallan.VisualStyles = FarPoint.Win.VisualStyles.Off
        '
        'ContextMenuChallan
        '
        Me.ContextMenuChallan.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuChallan.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EPaymentToIncomeTaxPortalToolStripMenuItem, Me.mnuDownloadChallanFilefromDIT, Me.PreviewChallanToolStripMenuItem, Me.DeleteChallanToolStripMenuItem, Me.PreviewPrintTableToolStripMenuItem1, Me.ExportToExcelToolStripMenuItem1, Me.ChallanReceivingBankMasterToolStripMenuItem, Me.RefreshReceivingBankDropdownListToolStripMenuItem, Me.ViewBINDetailsToolStripMenuItem, Me.LoadAllQuaterChallanToolStripMenuItem})
        Me.ContextMenuChallan.Name = "ContextMenuChallan"
        Me.ContextMenuChallan.Size = New System.Drawing.Size(342, 244)
        '
        'EPaymentToIncomeTaxPortalToolStripMenuItem
        '
        Me.EPaymentToIncomeTaxPortalToolStripMenuItem.Name = "EPaymentToIncomeTaxPortalToolStripMenuItem"
        Me.EPaymentToIncomeTaxPortalToolStripMenuItem.Size = New System.Drawing.Size(341, 24)
        Me.EPaymentToIncomeTaxPortalToolStripMenuItem.Text = "E-Payment to IncomeTax Portal"
        '
        'mnuDownloadChallanFilefromDIT
        '
        Me.mnuDownloadChallanFilefromDIT.Name = "mnuDownloadChallanFilefromDIT"
        Me.mnuDownloadChallanFilefromDIT.Size = New System.Drawing.Size(341, 24)
        Me.mnuDownloadChallanFilefromDIT.Text = "Download Challan File from Income Tax"
        '
        'PreviewChallanToolStripMenuItem
        '
        Me.PreviewChallanToolStripMenuItem.Name = "PreviewChallanToolStripMenuItem"
        Me.PreviewChallanToolStripMenuItem.Size = New System.Drawing.Size(341, 24)
        Me.PreviewChallanToolStripMenuItem.Text = "Preview / Print Challan"
        '
        'DeleteChallanToolStripMenuItem
        '
        Me.DeleteChallanToolStripMenuItem.Name = "DeleteChallanToolStripMenuItem"
        Me.DeleteChallanToolStripMenuItem.Size = New System.Drawing.Size(341, 24)
        Me.DeleteChallanToolStripMenuItem.Text = "Delete Challan"
        '
        'PreviewPrintTableToolStripMenuItem1
        '
        Me.PreviewPrintTableToolStripMenuItem1.Name = "PreviewPrintTableToolStripMenuItem1"
        Me.PreviewPrintTableToolStripMenuItem1.Size = New System.Drawing.Size(341, 24)
        Me.PreviewPrintTableToolStripMenuItem1.Text = "Preview / Print Table"
        '
        'ExportToExcelToolStripMenuItem1
        '
        Me.ExportToExcelToolStripMenuItem1.Name = "ExportToExcelToolStripMenuItem1"
        Me.ExportToExcelToolStripMenuItem1.Size = New System.Drawing.Size(341, 24)
        Me.ExportToExcelToolStripMenuItem1.Text = "Export To Excel"
        '
        'ChallanReceivingBankMasterToolStripMenuItem
        '
        Me.ChallanReceivingBankMasterToolStripMenuItem.Name = "ChallanReceivingBankMasterToolStripMenuItem"
        Me.ChallanReceivingBankMasterToolStripMenuItem.Size = New System.Drawing.Size(341, 24)
        Me.ChallanReceivingBankMasterToolStripMenuItem.Text = "Challan Receiving Bank Master"
        '
        'RefreshReceivingBankDropdownListToolStripMenuItem
        '
        Me.RefreshReceivingBankDropdownListToolStripMenuItem.Name = "RefreshReceivingBankDropdownListToolStripMenuItem"
        Me.RefreshReceivingBankDropdownListToolStripMenuItem.Size = New System.Drawing.Size(341, 24)
        Me.RefreshReceivingBankDropdownListToolStripMenuItem.Text = "Refresh Receiving Bank Dropdown List"
        '
        'ViewBINDetailsToolStripMenuItem
        '
        Me.ViewBINDetailsToolStripMenuItem.Name = "ViewBINDetailsToolStripMenuItem"
        Me.ViewBINDetailsToolStripMenuItem.Size = New System.Drawing.Size(341, 24)
        Me.ViewBINDetailsToolStripMenuItem.Text = "View BIN Details"
        '
        'LoadAllQuaterChallanToolStripMenuItem
        '
        Me.LoadAllQuaterChallanToolStripMenuItem.Name = "LoadAllQuaterChallanToolStripMenuItem"
        Me.LoadAllQuaterChallanToolStripMenuItem.Size = New System.Drawing.Size(341, 24)
        Me.LoadAllQuaterChallanToolStripMenuItem.Text = "Load All Quater Challan"
        '
        'sprChallan_Sheet1
        '
        Me.sprChallan_Sheet1.Reset()
        Me.sprChallan_Sheet1.SheetName = "Sheet1"
        Me.sprChallan_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprChallan_Sheet1.ColumnCount = 30
        Me.sprChallan_Sheet1.RowCount = 5
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Match Status"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Challan ID"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Updation Mode"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Section Code"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Total Tax Deducted"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Surcharge"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "Edu. Cess"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "Total Interest"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "Total Fees"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "Total penalty/Other"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "Total Tax Depisited"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "Mode of Deposit"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "BSR Code / Form no 137 Receipt No"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "Challan No/ DDO Serial No of form 137"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 14).Value = "Date of Deposite"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 15).Value = "Minor Head"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 16).Value = "Interest Corr. to Regular Statement"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 17).Value = "Other Corr. to Regular Statement"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 18).Value = "Major Head"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 19).Value = "Utilization in Current Period"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 20).Value = "Pending Balance"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 21).Value = "Last Total Tax Deposited"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 22).Value = "Last BSR Code / 24G Receipt No"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 23).Value = "Last Challan No/ DDO Serial No of 24G"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 24).Value = "Last Date of Deposite"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 25).Value = "Challan Date"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 26).Value = "Cheque No"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 27).Value = "Cheque Date"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 28).Value = "Drown on Bank"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 29).Value = "Receiving Bank Branch Name"
        Me.sprChallan_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprChallan_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprChallan_Sheet1.ColumnHeader.Rows.Get(0).Height = 32.0!
        Me.sprChallan_Sheet1.Columns.Get(0).Label = "Match Status"
        Me.sprChallan_Sheet1.Columns.Get(0).Locked = True
        Me.sprChallan_Sheet1.Columns.Get(0).Width = 84.0!
        Me.sprChallan_Sheet1.Columns.Get(1).Label = "Challan ID"
        Me.sprChallan_Sheet1.Columns.Get(1).Locked = True
        Me.sprChallan_Sheet1.Columns.Get(1).Width = 91.0!
        ComboBoxCellType5.ButtonAlign = FarPoint.Win.ButtonAlign.Left
        ComboBoxCellType5.Items = New String() {"Update", "Add"}
        Me.sprChallan_Sheet1.Columns.Get(2).CellType = ComboBoxCellType5
        Me.sprChallan_Sheet1.Columns.Get(2).Label = "Updation Mode"
        Me.sprChallan_Sheet1.Columns.Get(2).Visible = False
        Me.sprChallan_Sheet1.Columns.Get(2).Width = 56.0!
        ComboBoxCellType6.ButtonAlign = FarPoint.Win.ButtonAlign.Left
        ComboBoxCellType6.ListWidth = 0
        ComboBoxCellType6.MaxDrop = 25
        Me.sprChallan_Sheet1.Columns.Get(3).CellType = ComboBoxCellType6
        Me.sprChallan_Sheet1.Columns.Get(3).Label = "Section Code"
        Me.sprChallan_Sheet1.Columns.Get(3).Locked = False
        Me.sprChallan_Sheet1.Columns.Get(3).Width = 89.0!
        Me.sprChallan_Sheet1.Columns.Get(4).Label = "Total Tax Deducted"
        Me.sprChallan_Sheet1.Columns.Get(4).Width = 70.0!
        Me.sprChallan_Sheet1.Columns.Get(5).Label = "Surcharge"
        Me.sprChallan_Sheet1.Columns.Get(5).Width = 59.0!
        Me.sprChallan_Sheet1.Columns.Get(6).Label = "Edu. Cess"
        Me.sprChallan_Sheet1.Columns.Get(6).Width = 57.0!
        Me.sprChallan_Sheet1.Columns.Get(7).Label = "Total Interest"
        Me.sprChallan_Sheet1.Columns.Get(7).Width = 78.0!
        Me.sprChallan_Sheet1.Columns.Get(8).Label = "Total Fees"
        Me.sprChallan_Sheet1.Columns.Get(8).Width = 56.0!
        Me.sprChallan_Sheet1.Columns.Get(9).Label = "Total penalty/Other"
        Me.sprChallan_Sheet1.Columns.Get(9).Width = 51.0!
        Me.sprChallan_Sheet1.Columns.Get(10).Label = "Total Tax Depisited"
        Me.sprChallan_Sheet1.Columns.Get(10).Locked = True
        Me.sprChallan_Sheet1.Columns.Get(10).Width = 80.0!
        ComboBoxCellType7.ButtonAlign = FarPoint.Win.ButtonAlign.Left
        ComboBoxCellType7.Items = New String() {"Challan", "Book Adjustment"}
        ComboBoxCellType7.ListWidth = 0
        Me.sprChallan_Sheet1.Columns.Get(11).CellType = ComboBoxCellType7
        Me.sprChallan_Sheet1.Columns.Get(11).Label = "Mode of Deposit"
        Me.sprChallan_Sheet1.Columns.Get(11).Width = 96.0!
        Me.sprChallan_Sheet1.Columns.Get(12).CellType = TextCellType4
        Me.sprChallan_Sheet1.Columns.Get(12).Label = "BSR Code / Form no 137 Receipt No"
        Me.sprChallan_Sheet1.Columns.Get(12).Width = 111.0!
        Me.sprChallan_Sheet1.Columns.Get(13).CellType = TextCellType5
        Me.sprChallan_Sheet1.Columns.Get(13).Label = "Challan No/ DDO Serial No of form 137"
        Me.sprChallan_Sheet1.Columns.Get(13).Width = 93.0!
        DateTimeCellType1.Calendar = CType(resources.GetObject("DateTimeCellType1.Calendar"), System.Globalization.Calendar)
        DateTimeCellType1.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType1.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType1.DateDefault = New Date(2015, 1, 28, 19, 23, 30, 0)
        DateTimeCellType1.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType1.TimeDefault = New Date(2015, 1, 28, 19, 23, 30, 0)
        DateTimeCellType1.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprChallan_Sheet1.Columns.Get(14).CellType = DateTimeCellType1
        Me.sprChallan_Sheet1.Columns.Get(14).Label = "Date of Deposite"
        Me.sprChallan_Sheet1.Columns.Get(14).Width = 110.0!
        ComboBoxCellType8.ButtonAlign = FarPoint.Win.ButtonAlign.Left
        ComboBoxCellType8.Items = New String() {"200-TDS payable by taxpayer", "400-TDS regular assessment (Raised by I. T, Dept.)", "100-Advance Tax"}
        ComboBoxCellType8.ListWidth = 300
        Me.sprChallan_Sheet1.Columns.Get(15).CellType = ComboBoxCellType8
        Me.sprChallan_Sheet1.Columns.Get(15).Label = "Minor Head"
        Me.sprChallan_Sheet1.Columns.Get(15).Width = 124.0!
        NumberCellType1.DecimalPlaces = 0
        NumberCellType1.MaximumValue = 100000000000.0R
        NumberCellType1.MinimumValue = 0.0R
        Me.sprChallan_Sheet1.Columns.Get(16).CellType = NumberCellType1
        Me.sprChallan_Sheet1.Columns.Get(16).Label = "Interest Corr. to Regular Statement"
        Me.sprChallan_Sheet1.Columns.Get(16).Width = 97.0!
        NumberCellType2.DecimalPlaces = 0
        NumberCellType2.MaximumValue = 1000000000000.0R
        NumberCellType2.MinimumValue = 0.0R
        Me.sprChallan_Sheet1.Columns.Get(17).CellType = NumberCellType2
        Me.sprChallan_Sheet1.Columns.Get(17).Label = "Other Corr. to Regular Statement"
        Me.sprChallan_Sheet1.Columns.Get(17).Width = 102.0!
        ComboBoxCellType9.ButtonAlign = FarPoint.Win.ButtonAlign.Left
        ComboBoxCellType9.Items = New String() {"020-Company", "021-NonCompany"}
        ComboBoxCellType9.ListWidth = 100
        Me.sprChallan_Sheet1.Columns.Get(18).CellType = ComboBoxCellType9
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
        Me.sprChallan_Sheet1.Columns.Get(20).Visible = False
        Me.sprChallan_Sheet1.Columns.Get(20).Width = 78.0!
        NumberCellType5.DecimalPlaces = 0
        NumberCellType5.MaximumValue = 1000000000000.0R
        NumberCellType5.MinimumValue = 0.0R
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
        DateTimeCellType2.Calendar = CType(resources.GetObject("DateTimeCellType2.Calendar"), System.Globalization.Calendar)
        DateTimeCellType2.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType2.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType2.DateDefault = New Date(2015, 1, 27, 19, 9, 42, 0)
        DateTimeCellType2.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType2.TimeDefault = New Date(2015, 1, 27, 19, 9, 42, 0)
        DateTimeCellType2.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprChallan_Sheet1.Columns.Get(25).CellType = DateTimeCellType2
        Me.sprChallan_Sheet1.Columns.Get(25).Label = "Challan Date"
        Me.sprChallan_Sheet1.Columns.Get(26).CellType = TextCellType6
        Me.sprChallan_Sheet1.Columns.Get(26).Label = "Cheque No"
        DateTimeCellType3.Calendar = CType(resources.GetObject("DateTimeCellType3.Calendar"), System.Globalization.Calendar)
        DateTimeCellType3.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType3.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType3.DateDefault = New Date(2015, 1, 27, 19, 10, 8, 0)
        DateTimeCellType3.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType3.TimeDefault = New Date(2015, 1, 27, 19, 10, 8, 0)
        DateTimeCellType3.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprChallan_Sheet1.Columns.Get(27).CellType = DateTimeCellType3
        Me.sprChallan_Sheet1.Columns.Get(27).Label = "Cheque Date"
        Me.sprChallan_Sheet1.Columns.Get(28).CellType = TextCellType7
        Me.sprChallan_Sheet1.Columns.Get(28).Label = "Drown on Bank"
        ComboBoxCellType10.ButtonAlign = FarPoint.Win.ButtonAlign.Left
        ComboBoxCellType10.ListWidth = 300
        Me.sprChallan_Sheet1.Columns.Get(29).CellType = ComboBoxCellType10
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
    End Sub

End Class
