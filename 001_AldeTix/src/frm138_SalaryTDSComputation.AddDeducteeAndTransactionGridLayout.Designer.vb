Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Partial Class frm138_SalaryTDSComputation
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm138_SalaryTDSComputation))
        Dim TipAppearance9 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim DateTimeCellType1 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim DateTimeCellType2 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType1 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType2 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType3 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType4 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType5 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType6 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType7 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType8 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType9 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType10 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType11 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType12 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType13 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType14 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType8 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType9 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType10 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType11 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType12 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType15 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType16 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TipAppearance17 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim DateTimeCellType3 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim ComboBoxCellType1 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType2 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim NumberCellType13 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim DateTimeCellType4 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim TextCellType17 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType14 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType18 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Me.cboSex.Margin = New System.Windows.Forms.Padding(4)
        Me.cboSex.Name = "cboSex"
        Me.cboSex.Size = New System.Drawing.Size(129, 26)
        Me.cboSex.TabIndex = 20
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.ForeColor = System.Drawing.Color.Black
        Me.Label75.Location = New System.Drawing.Point(15, 279)
        Me.Label75.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(37, 20)
        Me.Label75.TabIndex = 25
        Me.Label75.Text = "Sex"
        '
        'radNo
        '
        Me.radNo.AutoSize = True
        Me.radNo.BackColor = System.Drawing.Color.LightPink
        Me.radNo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.radNo.Location = New System.Drawing.Point(309, 369)
        Me.radNo.Margin = New System.Windows.Forms.Padding(4)
        Me.radNo.Name = "radNo"
        Me.radNo.Size = New System.Drawing.Size(50, 22)
        Me.radNo.TabIndex = 26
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
        Me.radYes.Location = New System.Drawing.Point(216, 368)
        Me.radYes.Margin = New System.Windows.Forms.Padding(4)
        Me.radYes.Name = "radYes"
        Me.radYes.Size = New System.Drawing.Size(56, 22)
        Me.radYes.TabIndex = 25
        Me.radYes.TabStop = True
        Me.radYes.Text = "Yes"
        Me.radYes.UseVisualStyleBackColor = False
        Me.radYes.Visible = False
        '
        'btnCancelDeductee
        '
        Me.btnCancelDeductee.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancelDeductee.ForeColor = System.Drawing.Color.Black
        Me.btnCancelDeductee.Location = New System.Drawing.Point(368, 399)
        Me.btnCancelDeductee.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCancelDeductee.Name = "btnCancelDeductee"
        Me.btnCancelDeductee.Size = New System.Drawing.Size(155, 33)
        Me.btnCancelDeductee.TabIndex = 28
        Me.btnCancelDeductee.Text = "&Cancel"
        Me.btnCancelDeductee.UseVisualStyleBackColor = True
        '
        'btnSaveDeductee
        '
        Me.btnSaveDeductee.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSaveDeductee.ForeColor = System.Drawing.Color.Black
        Me.btnSaveDeductee.Location = New System.Drawing.Point(212, 399)
        Me.btnSaveDeductee.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSaveDeductee.Name = "btnSaveDeductee"
        Me.btnSaveDeductee.Size = New System.Drawing.Size(155, 33)
        Me.btnSaveDeductee.TabIndex = 27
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
        Me.Label85.Location = New System.Drawing.Point(15, 368)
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
        Me.Label76.Size = New System.Drawing.Size(131, 20)
        Me.Label76.TabIndex = 0
        Me.Label76.Text = "Employee Name"
        '
        'lblStatus
        '
        Me.lblStatus.ForeColor = System.Drawing.Color.Maroon
        Me.lblStatus.Location = New System.Drawing.Point(1076, 41)
        Me.lblStatus.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(272, 20)
        Me.lblStatus.TabIndex = 94
        '
        'Panel3
        '
        Me.Panel3.BackgroundImage = CType(resources.GetObject("Panel3.BackgroundImage"), System.Drawing.Image)
        Me.Panel3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.cboFVUError)
        Me.Panel3.Controls.Add(Me.Label17)
        Me.Panel3.Controls.Add(Me.btnSalaryAnnexure)
        Me.Panel3.Controls.Add(Me.chkValidatePAN)
        Me.Panel3.Controls.Add(Me.cboPANFlag)
        Me.Panel3.Controls.Add(Me.Label74)
        Me.Panel3.Controls.Add(Me.cboChallanID)
        Me.Panel3.Controls.Add(Me.Label49)
        Me.Panel3.Controls.Add(Me.sprTransDetails)
        Me.Panel3.Location = New System.Drawing.Point(4, 340)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1347, 302)
        Me.Panel3.TabIndex = 92
        '
        'cboFVUError
        '
        Me.cboFVUError.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFVUError.DropDownWidth = 300
        Me.cboFVUError.FormattingEnabled = True
        Me.cboFVUError.Items.AddRange(New Object() {"Y", "N"})
        Me.cboFVUError.Location = New System.Drawing.Point(656, 3)
        Me.cboFVUError.Margin = New System.Windows.Forms.Padding(4)
        Me.cboFVUError.Name = "cboFVUError"
        Me.cboFVUError.Size = New System.Drawing.Size(53, 24)
        Me.cboFVUError.TabIndex = 76
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.LightPink
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(528, 5)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(117, 20)
        Me.Label17.TabIndex = 75
        Me.Label17.Text = "FVU ErrorFlag"
        '
        'btnSalaryAnnexure
        '
        Me.btnSalaryAnnexure.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSalaryAnnexure.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSalaryAnnexure.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSalaryAnnexure.ForeColor = System.Drawing.Color.Blue
        Me.btnSalaryAnnexure.Location = New System.Drawing.Point(727, 0)
        Me.btnSalaryAnnexure.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSalaryAnnexure.Name = "btnSalaryAnnexure"
        Me.btnSalaryAnnexure.Size = New System.Drawing.Size(184, 31)
        Me.btnSalaryAnnexure.TabIndex = 64
        Me.btnSalaryAnnexure.Text = "Salary Annexure New"
        Me.btnSalaryAnnexure.UseVisualStyleBackColor = True
        '
        'chkValidatePAN
        '
        Me.chkValidatePAN.AutoSize = True
        Me.chkValidatePAN.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkValidatePAN.Location = New System.Drawing.Point(1112, 4)
        Me.chkValidatePAN.Margin = New System.Windows.Forms.Padding(4)
        Me.chkValidatePAN.Name = "chkValidatePAN"
        Me.chkValidatePAN.Size = New System.Drawing.Size(288, 21)
        Me.chkValidatePAN.TabIndex = 63
        Me.chkValidatePAN.Text = "Always Do PAN Verification on Data Entry"
        Me.chkValidatePAN.UseVisualStyleBackColor = True
        '
        'cboPANFlag
        '
        Me.cboPANFlag.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPANFlag.FormattingEnabled = True
        Me.cboPANFlag.Items.AddRange(New Object() {"All", "Y", "N", "Blank"})
        Me.cboPANFlag.Location = New System.Drawing.Point(425, 2)
        Me.cboPANFlag.Margin = New System.Windows.Forms.Padding(4)
        Me.cboPANFlag.Name = "cboPANFlag"
        Me.cboPANFlag.Size = New System.Drawing.Size(87, 24)
        Me.cboPANFlag.TabIndex = 31
        '
        'Label74
        '
        Me.Label74.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.ForeColor = System.Drawing.Color.Purple
        Me.Label74.Location = New System.Drawing.Point(296, 4)
        Me.Label74.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(155, 25)
        Me.Label74.TabIndex = 30
        Me.Label74.Text = "Filter PAN Flag"
        '
        'cboChallanID
        '
        Me.cboChallanID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboChallanID.FormattingEnabled = True
        Me.cboChallanID.Location = New System.Drawing.Point(127, 4)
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
        Me.sprTransDetails.Location = New System.Drawing.Point(8, 32)
        Me.sprTransDetails.Margin = New System.Windows.Forms.Padding(4)
        Me.sprTransDetails.Name = "sprTransDetails"
        Me.sprTransDetails.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprTransDetails.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprTransDetails_Sheet1})
        Me.sprTransDetails.Size = New System.Drawing.Size(1329, 302)
        Me.sprTransDetails.TabIndex = 0
        TipAppearance9.BackColor = System.Drawing.SystemColors.Info
        TipAppearance9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance9.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprTransDetails.TextTipAppearance = TipAppearance9
        Me.sprTransDetails.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprTransDetails.VisualStyles = FarPoint.Win.VisualStyles.Off
        '
        'ContextMenuTDS
        '
        Me.ContextMenuTDS.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuTDS.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PrepareChallanForSelectedRecordToolStripMenuItem, Me.PrepareChallanForAllRecordToolStripMenuItem, Me.DeleteTransactionToolStripMenuItem, Me.DeleteAllTransactionToolStripMenuItem, Me.VerifyPANForSelectedQuarterToolStripMenuItem, Me.ClearChallanStatusForSelectedTransactionToolStripMenuItem, Me.PreviewPrintTableToolStripMenuItem, Me.ExportToExcelToolStripMenuItem, Me.UpdatePANAndStatusFromNameFromDeducteeMasterForSelectedTransactionToolStripMenuItem, Me.UpdatePANAndStatusFromNameFromDeducteeMasterForAllTransactionToolStripMenuItem, Me.UpdatePANVerificationFlagFromDeducteeMasterForWhichFlagIsNToolStripMenuItem, Me.SetStatusWhetherTDSHasBeenDepositedDefaultYesToolStripMenuItem, Me.ClearDateOfDeductionIfTDSIsNotDeductedToolStripMenuItem, Me.ImportForm138TDSTemplate, Me.DownloadSaveForm138TDSTemplateFileToolStripMenuItem})
        Me.ContextMenuTDS.Name = "ContextMenuTDS"
        Me.ContextMenuTDS.Size = New System.Drawing.Size(556, 364)
        '
        'PrepareChallanForSelectedRecordToolStripMenuItem
        '
        Me.PrepareChallanForSelectedRecordToolStripMenuItem.Name = "PrepareChallanForSelectedRecordToolStripMenuItem"
        Me.PrepareChallanForSelectedRecordToolStripMenuItem.Size = New System.Drawing.Size(555, 24)
        Me.PrepareChallanForSelectedRecordToolStripMenuItem.Text = "Prepare Challan For Selected Record"
        '
        'PrepareChallanForAllRecordToolStripMenuItem
        '
        Me.PrepareChallanForAllRecordToolStripMenuItem.Name = "PrepareChallanForAllRecordToolStripMenuItem"
        Me.PrepareChallanForAllRecordToolStripMenuItem.Size = New System.Drawing.Size(555, 24)
        Me.PrepareChallanForAllRecordToolStripMenuItem.Text = "Prepare Challan For All Record"
        '
        'DeleteTransactionToolStripMenuItem
        '
        Me.DeleteTransactionToolStripMenuItem.Name = "DeleteTransactionToolStripMenuItem"
        Me.DeleteTransactionToolStripMenuItem.Size = New System.Drawing.Size(555, 24)
        Me.DeleteTransactionToolStripMenuItem.Text = "Delete Selected Transaction"
        '
        'DeleteAllTransactionToolStripMenuItem
        '
        Me.DeleteAllTransactionToolStripMenuItem.Name = "DeleteAllTransactionToolStripMenuItem"
        Me.DeleteAllTransactionToolStripMenuItem.Size = New System.Drawing.Size(555, 24)
        Me.DeleteAllTransactionToolStripMenuItem.Text = "Delete All Transaction"
        '
        'VerifyPANForSelectedQuarterToolStripMenuItem
        '
        Me.VerifyPANForSelectedQuarterToolStripMenuItem.Name = "VerifyPANForSelectedQuarterToolStripMenuItem"
        Me.VerifyPANForSelectedQuarterToolStripMenuItem.Size = New System.Drawing.Size(555, 24)
        Me.VerifyPANForSelectedQuarterToolStripMenuItem.Text = "Verify PAN For Selected Quarter"
        Me.VerifyPANForSelectedQuarterToolStripMenuItem.Visible = False
        '
        'ClearChallanStatusForSelectedTransactionToolStripMenuItem
        '
        Me.ClearChallanStatusForSelectedTransactionToolStripMenuItem.Name = "ClearChallanStatusForSelectedTransactionToolStripMenuItem"
        Me.ClearChallanStatusForSelectedTransactionToolStripMenuItem.Size = New System.Drawing.Size(555, 24)
        Me.ClearChallanStatusForSelectedTransactionToolStripMenuItem.Text = "Clear Challan Status for Selected Transaction"
        '
        'PreviewPrintTableToolStripMenuItem
        '
        Me.PreviewPrintTableToolStripMenuItem.Name = "PreviewPrintTableToolStripMenuItem"
        Me.PreviewPrintTableToolStripMenuItem.Size = New System.Drawing.Size(555, 24)
        Me.PreviewPrintTableToolStripMenuItem.Text = "Preview / Print Table"
        '
        'ExportToExcelToolStripMenuItem
        '
        Me.ExportToExcelToolStripMenuItem.Name = "ExportToExcelToolStripMenuItem"
        Me.ExportToExcelToolStripMenuItem.Size = New System.Drawing.Size(555, 24)
        Me.ExportToExcelToolStripMenuItem.Text = "Export To Excel"
        '
        'UpdatePANAndStatusFromNameFromDeducteeMasterForSelectedTransactionToolStripMenuItem
        '
        Me.UpdatePANAndStatusFromNameFromDeducteeMasterForSelectedTransactionToolStripMenuItem.Name = "UpdatePANAndStatusFromNameFromDeducteeMasterForSelectedTransactionToolStripMenuItem"
        Me.UpdatePANAndStatusFromNameFromDeducteeMasterForSelectedTransactionToolStripMenuItem.Size = New System.Drawing.Size(555, 24)
        Me.UpdatePANAndStatusFromNameFromDeducteeMasterForSelectedTransactionToolStripMenuItem.Text = "Update PAN from Name from Deductee Master for Selected Transaction"
        '
        'UpdatePANAndStatusFromNameFromDeducteeMasterForAllTransactionToolStripMenuItem
        '
        Me.UpdatePANAndStatusFromNameFromDeducteeMasterForAllTransactionToolStripMenuItem.Name = "UpdatePANAndStatusFromNameFromDeducteeMasterForAllTransactionToolStripMenuItem"
        Me.UpdatePANAndStatusFromNameFromDeducteeMasterForAllTransactionToolStripMenuItem.Size = New System.Drawing.Size(555, 24)
        Me.UpdatePANAndStatusFromNameFromDeducteeMasterForAllTransactionToolStripMenuItem.Text = "Update PAN from Name from Deductee Master for All Transaction"
        '
        'UpdatePANVerificationFlagFromDeducteeMasterForWhichFlagIsNToolStripMenuItem
        '
        Me.UpdatePANVerificationFlagFromDeducteeMasterForWhichFlagIsNToolStripMenuItem.Name = "UpdatePANVerificationFlagFromDeducteeMasterForWhichFlagIsNToolStripMenuItem"
        Me.UpdatePANVerificationFlagFromDeducteeMasterForWhichFlagIsNToolStripMenuItem.Size = New System.Drawing.Size(555, 24)
        Me.UpdatePANVerificationFlagFromDeducteeMasterForWhichFlagIsNToolStripMenuItem.Text = "Update PAN Verification Flag from Deductee Master for which Flag is N"
        '
        'SetStatusWhetherTDSHasBeenDepositedDefaultYesToolStripMenuItem
        '
        Me.SetStatusWhetherTDSHasBeenDepositedDefaultYesToolStripMenuItem.Name = "SetStatusWhetherTDSHasBeenDepositedDefaultYesToolStripMenuItem"
        Me.SetStatusWhetherTDSHasBeenDepositedDefaultYesToolStripMenuItem.Size = New System.Drawing.Size(555, 24)
        Me.SetStatusWhetherTDSHasBeenDepositedDefaultYesToolStripMenuItem.Text = "Set Status Whether TDS has been Deposited Default Yes"
        '
        'ClearDateOfDeductionIfTDSIsNotDeductedToolStripMenuItem
        '
        Me.ClearDateOfDeductionIfTDSIsNotDeductedToolStripMenuItem.Name = "ClearDateOfDeductionIfTDSIsNotDeductedToolStripMenuItem"
        Me.ClearDateOfDeductionIfTDSIsNotDeductedToolStripMenuItem.Size = New System.Drawing.Size(555, 24)
        Me.ClearDateOfDeductionIfTDSIsNotDeductedToolStripMenuItem.Text = "Clear Date of Deduction if TDS is not deducted"
        '
        'ImportForm138TDSTemplate
        '
        Me.ImportForm138TDSTemplate.ForeColor = System.Drawing.Color.Blue
        Me.ImportForm138TDSTemplate.Name = "ImportForm138TDSTemplate"
        Me.ImportForm138TDSTemplate.Size = New System.Drawing.Size(555, 24)
        Me.ImportForm138TDSTemplate.Text = "Import Form 138 TDS Template Text tab delimited File"
        '
        'sprTransDetails_Sheet1
        '
        Me.sprTransDetails_Sheet1.Reset()
        Me.sprTransDetails_Sheet1.SheetName = "Sheet1"
        'Formulas and custom names must be loaded with R1C1 reference style
        Me.sprTransDetails_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprTransDetails_Sheet1.ColumnCount = 34
        Me.sprTransDetails_Sheet1.RowCount = 5
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "ID"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Updation Mode"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Employee Name"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Employee Ref. No."
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "PAN"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "PAN Flag"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "Date of Payment"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "Date of Deduction"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "Section"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "Amount Paid"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "Total Tax Deducted"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "Tax"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "Surcharge"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "Edu. Cess"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 14).Value = "Total TDS Deposited"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 15).Value = "Amount After TDS"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 16).Value = "Reason for Non/ Lower Deduction"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 17).Value = "Certificate No."
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 18).Value = "Taged Challan ID"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 19).Value = "Deductee Rec. No."
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 20).Value = "PAN Counter"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 21).Value = "Surcharge Applicable"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 22).Value = "Branch"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 23).Value = "Last Employee PAN"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 24).Value = "Last PAN Ref. No"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 25).Value = "Last Total TDS Deducted"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 26).Value = "Last Total TDS Deposited"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 27).Value = "Last TDS"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 28).Value = "Last Surcharge"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 29).Value = "Last Edu. Cess"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 30).Value = "Sex"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 31).Value = "DOB"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 32).Value = "Whether the total amount of tax deducted has been deposited (Yes/No)"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 33).Value = "Error Flag"
        Me.sprTransDetails_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprTransDetails_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprTransDetails_Sheet1.ColumnHeader.Rows.Get(0).Height = 32.0!
        Me.sprTransDetails_Sheet1.Columns.Get(0).Label = "ID"
        Me.sprTransDetails_Sheet1.Columns.Get(0).Locked = True
        Me.sprTransDetails_Sheet1.Columns.Get(1).AllowAutoFilter = True
        Me.sprTransDetails_Sheet1.Columns.Get(1).CellType = TextCellType1
        Me.sprTransDetails_Sheet1.Columns.Get(1).Label = "Updation Mode"
        Me.sprTransDetails_Sheet1.Columns.Get(1).Width = 70.0!
        Me.sprTransDetails_Sheet1.Columns.Get(2).AllowAutoFilter = True
        Me.sprTransDetails_Sheet1.Columns.Get(2).AllowAutoSort = True
        TextCellType2.MaxLength = 150
        Me.sprTransDetails_Sheet1.Columns.Get(2).CellType = TextCellType2
        Me.sprTransDetails_Sheet1.Columns.Get(2).Label = "Employee Name"
        Me.sprTransDetails_Sheet1.Columns.Get(2).Width = 203.0!
        Me.sprTransDetails_Sheet1.Columns.Get(3).AllowAutoFilter = True
        Me.sprTransDetails_Sheet1.Columns.Get(3).CellType = TextCellType3
        Me.sprTransDetails_Sheet1.Columns.Get(3).Label = "Employee Ref. No."
        Me.sprTransDetails_Sheet1.Columns.Get(3).Width = 73.0!
        Me.sprTransDetails_Sheet1.Columns.Get(4).AllowAutoFilter = True
        Me.sprTransDetails_Sheet1.Columns.Get(4).AllowAutoSort = True
        TextCellType4.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        TextCellType4.CharacterSet = FarPoint.Win.Spread.CellType.CharacterSet.AlphaNumeric
        TextCellType4.MaxLength = 10
        Me.sprTransDetails_Sheet1.Columns.Get(4).CellType = TextCellType4
        Me.sprTransDetails_Sheet1.Columns.Get(4).Label = "PAN"
        Me.sprTransDetails_Sheet1.Columns.Get(4).Width = 86.0!
        Me.sprTransDetails_Sheet1.Columns.Get(5).AllowAutoFilter = True
        Me.sprTransDetails_Sheet1.Columns.Get(5).AllowAutoSort = True
        TextCellType5.MaxLength = 2
        Me.sprTransDetails_Sheet1.Columns.Get(5).CellType = TextCellType5
        Me.sprTransDetails_Sheet1.Columns.Get(5).Label = "PAN Flag"
        Me.sprTransDetails_Sheet1.Columns.Get(5).Width = 69.0!
        Me.sprTransDetails_Sheet1.Columns.Get(6).AllowAutoSort = True
        DateTimeCellType1.Calendar = CType(resources.GetObject("DateTimeCellType1.Calendar"), System.Globalization.Calendar)
        DateTimeCellType1.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType1.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType1.DateDefault = New Date(2015, 1, 10, 13, 50, 30, 0)
        DateTimeCellType1.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType1.TimeDefault = New Date(2015, 1, 10, 13, 50, 30, 0)
        DateTimeCellType1.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprTransDetails_Sheet1.Columns.Get(6).CellType = DateTimeCellType1
        Me.sprTransDetails_Sheet1.Columns.Get(6).Label = "Date of Payment"
        Me.sprTransDetails_Sheet1.Columns.Get(6).Width = 69.0!
        Me.sprTransDetails_Sheet1.Columns.Get(7).AllowAutoSort = True
        DateTimeCellType2.Calendar = CType(resources.GetObject("DateTimeCellType2.Calendar"), System.Globalization.Calendar)
        DateTimeCellType2.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType2.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType2.DateDefault = New Date(2015, 1, 10, 13, 50, 30, 0)
        DateTimeCellType2.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType2.TimeDefault = New Date(2015, 1, 10, 13, 50, 30, 0)
        DateTimeCellType2.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprTransDetails_Sheet1.Columns.Get(7).CellType = DateTimeCellType2
        Me.sprTransDetails_Sheet1.Columns.Get(7).Label = "Date of Deduction"
        Me.sprTransDetails_Sheet1.Columns.Get(7).Width = 75.0!
        Me.sprTransDetails_Sheet1.Columns.Get(8).AllowAutoFilter = True
        Me.sprTransDetails_Sheet1.Columns.Get(8).CellType = TextCellType6
        Me.sprTransDetails_Sheet1.Columns.Get(8).Label = "Section"
        Me.sprTransDetails_Sheet1.Columns.Get(8).Width = 63.0!
        Me.sprTransDetails_Sheet1.Columns.Get(9).CellType = NumberCellType1
        Me.sprTransDetails_Sheet1.Columns.Get(9).Label = "Amount Paid"
        Me.sprTransDetails_Sheet1.Columns.Get(9).Width = 76.0!
        Me.sprTransDetails_Sheet1.Columns.Get(10).CellType = NumberCellType2
        Me.sprTransDetails_Sheet1.Columns.Get(10).Label = "Total Tax Deducted"
        NumberCellType3.DecimalPlaces = 2
        NumberCellType3.MaximumValue = 999999999999.99R
        NumberCellType3.MinimumValue = 0R
        Me.sprTransDetails_Sheet1.Columns.Get(11).CellType = NumberCellType3
        Me.sprTransDetails_Sheet1.Columns.Get(11).Label = "Tax"
        Me.sprTransDetails_Sheet1.Columns.Get(11).Width = 69.0!
        NumberCellType4.DecimalPlaces = 2
        NumberCellType4.MaximumValue = 999999999999.99R
        NumberCellType4.MinimumValue = 0R
        Me.sprTransDetails_Sheet1.Columns.Get(12).CellType = NumberCellType4
        Me.sprTransDetails_Sheet1.Columns.Get(12).Label = "Surcharge"
        Me.sprTransDetails_Sheet1.Columns.Get(12).Width = 64.0!
        NumberCellType5.DecimalPlaces = 2
        NumberCellType5.MaximumValue = 999999999999.99R
        NumberCellType5.MinimumValue = 0R
        Me.sprTransDetails_Sheet1.Columns.Get(13).CellType = NumberCellType5
        Me.sprTransDetails_Sheet1.Columns.Get(13).Label = "Edu. Cess"
        Me.sprTransDetails_Sheet1.Columns.Get(13).Width = 47.0!
        NumberCellType6.DecimalPlaces = 2
        NumberCellType6.MaximumValue = 999999999999.99R
        NumberCellType6.MinimumValue = 0R
        Me.sprTransDetails_Sheet1.Columns.Get(14).CellType = NumberCellType6
        Me.sprTransDetails_Sheet1.Columns.Get(14).Label = "Total TDS Deposited"
        Me.sprTransDetails_Sheet1.Columns.Get(14).Width = 62.0!
        NumberCellType7.DecimalPlaces = 2
        NumberCellType7.MaximumValue = 999999999999.99R
        NumberCellType7.MinimumValue = 0R
        Me.sprTransDetails_Sheet1.Columns.Get(15).CellType = NumberCellType7
        Me.sprTransDetails_Sheet1.Columns.Get(15).Label = "Amount After TDS"
        Me.sprTransDetails_Sheet1.Columns.Get(16).AllowAutoFilter = True
        TextCellType7.MaxLength = 2
        Me.sprTransDetails_Sheet1.Columns.Get(16).CellType = TextCellType7
        Me.sprTransDetails_Sheet1.Columns.Get(16).Label = "Reason for Non/ Lower Deduction"
        Me.sprTransDetails_Sheet1.Columns.Get(16).Width = 118.0!
        Me.sprTransDetails_Sheet1.Columns.Get(17).AllowAutoFilter = True
        TextCellType8.MaxLength = 20
        Me.sprTransDetails_Sheet1.Columns.Get(17).CellType = TextCellType8
        Me.sprTransDetails_Sheet1.Columns.Get(17).Label = "Certificate No."
        Me.sprTransDetails_Sheet1.Columns.Get(17).Width = 95.0!
        Me.sprTransDetails_Sheet1.Columns.Get(18).AllowAutoFilter = True
        Me.sprTransDetails_Sheet1.Columns.Get(18).AllowAutoSort = True
        TextCellType9.MaxLength = 500
        Me.sprTransDetails_Sheet1.Columns.Get(18).CellType = TextCellType9
        Me.sprTransDetails_Sheet1.Columns.Get(18).Label = "Taged Challan ID"
        Me.sprTransDetails_Sheet1.Columns.Get(18).Width = 90.0!
        Me.sprTransDetails_Sheet1.Columns.Get(19).CellType = TextCellType10
        Me.sprTransDetails_Sheet1.Columns.Get(19).Label = "Deductee Rec. No."
        Me.sprTransDetails_Sheet1.Columns.Get(19).Locked = True
        Me.sprTransDetails_Sheet1.Columns.Get(20).CellType = TextCellType11
        Me.sprTransDetails_Sheet1.Columns.Get(20).Label = "PAN Counter"
        Me.sprTransDetails_Sheet1.Columns.Get(20).Locked = True
        Me.sprTransDetails_Sheet1.Columns.Get(20).Width = 69.0!
        Me.sprTransDetails_Sheet1.Columns.Get(21).CellType = TextCellType12
        Me.sprTransDetails_Sheet1.Columns.Get(21).Label = "Surcharge Applicable"
        Me.sprTransDetails_Sheet1.Columns.Get(21).Locked = True
        Me.sprTransDetails_Sheet1.Columns.Get(22).Label = "Branch"
        Me.sprTransDetails_Sheet1.Columns.Get(22).Locked = True
        TextCellType13.MaxLength = 10
        Me.sprTransDetails_Sheet1.Columns.Get(23).CellType = TextCellType13
        Me.sprTransDetails_Sheet1.Columns.Get(23).Label = "Last Employee PAN"
        Me.sprTransDetails_Sheet1.Columns.Get(23).Locked = True
        Me.sprTransDetails_Sheet1.Columns.Get(23).Width = 88.0!
        TextCellType14.MaxLength = 10
        Me.sprTransDetails_Sheet1.Columns.Get(24).CellType = TextCellType14
        Me.sprTransDetails_Sheet1.Columns.Get(24).Label = "Last PAN Ref. No"
        Me.sprTransDetails_Sheet1.Columns.Get(24).Locked = True
        Me.sprTransDetails_Sheet1.Columns.Get(24).Width = 83.0!
        NumberCellType8.DecimalPlaces = 2
        NumberCellType8.MaximumValue = 999999999999.99R
        NumberCellType8.MinimumValue = 0R
        Me.sprTransDetails_Sheet1.Columns.Get(25).CellType = NumberCellType8
        Me.sprTransDetails_Sheet1.Columns.Get(25).Label = "Last Total TDS Deducted"
        Me.sprTransDetails_Sheet1.Columns.Get(25).Locked = True
        Me.sprTransDetails_Sheet1.Columns.Get(25).Width = 92.0!
        NumberCellType9.DecimalPlaces = 2
        NumberCellType9.MaximumValue = 999999999999.99R
        NumberCellType9.MinimumValue = 0R
        Me.sprTransDetails_Sheet1.Columns.Get(26).CellType = NumberCellType9
        Me.sprTransDetails_Sheet1.Columns.Get(26).Label = "Last Total TDS Deposited"
        Me.sprTransDetails_Sheet1.Columns.Get(26).Locked = True
        Me.sprTransDetails_Sheet1.Columns.Get(26).Width = 92.0!
        NumberCellType10.DecimalPlaces = 2
        NumberCellType10.MaximumValue = 999999999999.99R
        NumberCellType10.MinimumValue = 0R
        Me.sprTransDetails_Sheet1.Columns.Get(27).CellType = NumberCellType10
        Me.sprTransDetails_Sheet1.Columns.Get(27).Label = "Last TDS"
        Me.sprTransDetails_Sheet1.Columns.Get(27).Locked = True
        NumberCellType11.DecimalPlaces = 2
        NumberCellType11.MaximumValue = 999999999999.99R
        NumberCellType11.MinimumValue = 0R
        Me.sprTransDetails_Sheet1.Columns.Get(28).CellType = NumberCellType11
        Me.sprTransDetails_Sheet1.Columns.Get(28).Label = "Last Surcharge"
        Me.sprTransDetails_Sheet1.Columns.Get(28).Locked = True
        NumberCellType12.DecimalPlaces = 2
        NumberCellType12.MaximumValue = 999999999999.99R
        NumberCellType12.MinimumValue = 0R
        Me.sprTransDetails_Sheet1.Columns.Get(29).CellType = NumberCellType12
        Me.sprTransDetails_Sheet1.Columns.Get(29).Label = "Last Edu. Cess"
        Me.sprTransDetails_Sheet1.Columns.Get(29).Locked = True
        Me.sprTransDetails_Sheet1.Columns.Get(30).AllowAutoFilter = True
        Me.sprTransDetails_Sheet1.Columns.Get(30).CellType = TextCellType15
        Me.sprTransDetails_Sheet1.Columns.Get(30).Label = "Sex"
        Me.sprTransDetails_Sheet1.Columns.Get(30).Locked = True
        Me.sprTransDetails_Sheet1.Columns.Get(31).CellType = TextCellType16
        Me.sprTransDetails_Sheet1.Columns.Get(31).Label = "DOB"
        Me.sprTransDetails_Sheet1.Columns.Get(31).Locked = True
        Me.sprTransDetails_Sheet1.Columns.Get(32).AllowAutoFilter = True
        Me.sprTransDetails_Sheet1.Columns.Get(32).Label = "Whether the total amount of tax deducted has been deposited (Yes/No)"
        Me.sprTransDetails_Sheet1.Columns.Get(33).AllowAutoFilter = True
        Me.sprTransDetails_Sheet1.Columns.Get(33).Label = "Error Flag"
        Me.sprTransDetails_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprTransDetails_Sheet1.LockBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprTransDetails_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ExtendedSelect
        CType(Me.sprTransDetails_Sheet1.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = True
        Me.sprTransDetails_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprTransDetails_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprTransDetails_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprTransDetails_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.MultiRange
        Me.sprTransDetails_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.sprTransDetails_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprTransDetails_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprTransDetails_Sheet1.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprTransDetails_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        Me.sprTransDetails.SetViewportLeftColumn(0, 0, 2)
        '
        'Panel2
        '
        Me.Panel2.BackgroundImage = CType(resources.GetObject("Panel2.BackgroundImage"), System.Drawing.Image)
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel2.Controls.Add(Me.sprEntry)
        Me.Panel2.Location = New System.Drawing.Point(3, 101)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1359, 231)
        Me.Panel2.TabIndex = 91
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
        Me.sprEntry.EditModeReplace = True
        Me.sprEntry.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprEntry.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        Me.sprEntry.Location = New System.Drawing.Point(4, 4)
        Me.sprEntry.Margin = New System.Windows.Forms.Padding(4)
        Me.sprEntry.Name = "sprEntry"
        Me.sprEntry.RetainSelectionBlock = False
        Me.sprEntry.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprEntry.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprEntry_Sheet1})
        Me.sprEntry.Size = New System.Drawing.Size(1353, 223)
        Me.sprEntry.TabIndex = 0
        TipAppearance17.BackColor = System.Drawing.SystemColors.Info
        TipAppearance17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance17.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprEntry.TextTipAppearance = TipAppearance17
        Me.sprEntry.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        Me.sprEntry.VisualStyles = FarPoint.Win.VisualStyles.Off
        '
        'ContextMenuStripEntry
        '
        Me.ContextMenuStripEntry.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStripEntry.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddNewEmployeeToolStripMenuItem})
        Me.ContextMenuStripEntry.Name = "ContextMenuStripEntry"
        Me.ContextMenuStripEntry.Size = New System.Drawing.Size(211, 28)
        '
        'AddNewEmployeeToolStripMenuItem
        '
        Me.AddNewEmployeeToolStripMenuItem.Name = "AddNewEmployeeToolStripMenuItem"
        Me.AddNewEmployeeToolStripMenuItem.Size = New System.Drawing.Size(210, 24)
        Me.AddNewEmployeeToolStripMenuItem.Text = "Add New Employee"
        '
        'sprEntry_Sheet1
        '
        Me.sprEntry_Sheet1.Reset()
        Me.sprEntry_Sheet1.SheetName = "Sheet1"
        'Formulas and custom names must be loaded with R1C1 reference style
        Me.sprEntry_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprEntry_Sheet1.ColumnCount = 8
        Me.sprEntry_Sheet1.RowCount = 7
        Me.sprEntry_Sheet1.Cells.Get(0, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(0, 0).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(0, 0).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(0, 0).Value = "Payment Date"
        Me.sprEntry_Sheet1.Cells.Get(0, 1).BackColor = System.Drawing.Color.White
        DateTimeCellType3.Calendar = CType(resources.GetObject("DateTimeCellType3.Calendar"), System.Globalization.Calendar)
        DateTimeCellType3.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType3.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType3.DateDefault = New Date(2013, 11, 2, 14, 54, 14, 0)
        DateTimeCellType3.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType3.EditorValue = FarPoint.Win.Spread.CellType.DateTimeEditorValue.String
        DateTimeCellType3.TimeDefault = New Date(2013, 11, 2, 14, 54, 14, 0)
        DateTimeCellType3.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprEntry_Sheet1.Cells.Get(0, 1).CellType = DateTimeCellType3
        Me.sprEntry_Sheet1.Cells.Get(0, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(0, 1).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprEntry_Sheet1.Cells.Get(0, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprEntry_Sheet1.Cells.Get(0, 2).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(0, 2).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(0, 2).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(0, 2).Value = "   Surcharge Applicable"
        Me.sprEntry_Sheet1.Cells.Get(0, 3).BackColor = System.Drawing.Color.White
        ComboBoxCellType1.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType1.Items = New String() {"Yes", "No"}
        Me.sprEntry_Sheet1.Cells.Get(0, 3).CellType = ComboBoxCellType1
        Me.sprEntry_Sheet1.Cells.Get(0, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(0, 3).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(0, 3).Value = "No"
        Me.sprEntry_Sheet1.Cells.Get(0, 4).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(0, 4).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(0, 4).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(0, 4).Value = "   Reason for Non-Deduction"
        Me.sprEntry_Sheet1.Cells.Get(0, 5).BackColor = System.Drawing.Color.Transparent
        ComboBoxCellType2.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType2.Items = New String() {"A-In case of lower deduction on account of certificate under section 395(1)", "C-In case of deduction of tax at higher rate due to non-availability of PAN"}
        ComboBoxCellType2.ListWidth = 0
        Me.sprEntry_Sheet1.Cells.Get(0, 5).CellType = ComboBoxCellType2
        Me.sprEntry_Sheet1.Cells.Get(0, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(0, 5).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(0, 5).Locked = False
        Me.sprEntry_Sheet1.Cells.Get(0, 6).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(0, 6).Value = "Trans ID"
        NumberCellType13.DecimalPlaces = 0
        NumberCellType13.MaximumValue = 10000000000.0R
        NumberCellType13.MinimumValue = 0R
        Me.sprEntry_Sheet1.Cells.Get(0, 7).CellType = NumberCellType13
        Me.sprEntry_Sheet1.Cells.Get(0, 7).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(1, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(1, 0).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(1, 0).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(1, 0).Value = "Deduction Date"
        Me.sprEntry_Sheet1.Cells.Get(1, 1).BackColor = System.Drawing.Color.White
        DateTimeCellType4.Calendar = CType(resources.GetObject("DateTimeCellType4.Calendar"), System.Globalization.Calendar)
        DateTimeCellType4.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType4.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType4.DateDefault = New Date(2013, 11, 2, 14, 54, 14, 0)
        DateTimeCellType4.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType4.EditorValue = FarPoint.Win.Spread.CellType.DateTimeEditorValue.String
        DateTimeCellType4.TimeDefault = New Date(2013, 11, 2, 14, 54, 14, 0)
        DateTimeCellType4.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprEntry_Sheet1.Cells.Get(1, 1).CellType = DateTimeCellType4
        Me.sprEntry_Sheet1.Cells.Get(1, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(1, 1).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(1, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprEntry_Sheet1.Cells.Get(1, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprEntry_Sheet1.Cells.Get(1, 2).BackColor = System.Drawing.Color.Transparent
        TextCellType17.WordWrap = True
        Me.sprEntry_Sheet1.Cells.Get(1, 2).CellType = TextCellType17
        Me.sprEntry_Sheet1.Cells.Get(1, 2).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(1, 2).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(1, 2).Value = "   Total Tax Deducted"
        Me.sprEntry_Sheet1.Cells.Get(1, 3).BackColor = System.Drawing.Color.White
        NumberCellType14.DecimalPlaces = 2
        NumberCellType14.MaximumValue = 99999999999999.0R
        NumberCellType14.MinimumValue = 0R
        Me.sprEntry_Sheet1.Cells.Get(1, 3).CellType = NumberCellType14
        Me.sprEntry_Sheet1.Cells.Get(1, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(1, 3).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(1, 3).Value = 0.0R
        Me.sprEntry_Sheet1.Cells.Get(1, 4).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(1, 4).Value = "   Certificate No."
        TextCellType18.MaxLength = 20
        Me.sprEntry_Sheet1.Cells.Get(1, 5).CellType = TextCellType18
        Me.sprEntry_Sheet1.Cells.Get(1, 6).Locked = True
    End Sub

End Class
