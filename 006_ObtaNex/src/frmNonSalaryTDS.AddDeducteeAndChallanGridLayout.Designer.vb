Partial Class frmNonSalaryTDS
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNonSalaryTDS))
        Dim TipAppearance As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(3, 218)
        Me.Label35.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(116, 20)
        Me.Label35.TabIndex = 42
        Me.Label35.Text = "Telephone No."
        '
        'cboAddressChange
        '
        Me.cboAddressChange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAddressChange.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboAddressChange.FormattingEnabled = True
        Me.cboAddressChange.Items.AddRange(New Object() {"Yes", "No", " "})
        Me.cboAddressChange.Location = New System.Drawing.Point(923, 188)
        Me.cboAddressChange.Margin = New System.Windows.Forms.Padding(4)
        Me.cboAddressChange.Name = "cboAddressChange"
        Me.cboAddressChange.Size = New System.Drawing.Size(339, 26)
        Me.cboAddressChange.TabIndex = 41
        '
        'txtPIN
        '
        Me.txtPIN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPIN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPIN.Location = New System.Drawing.Point(296, 188)
        Me.txtPIN.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPIN.MaxLength = 6
        Me.txtPIN.Name = "txtPIN"
        Me.txtPIN.Size = New System.Drawing.Size(338, 24)
        Me.txtPIN.TabIndex = 39
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(657, 192)
        Me.Label32.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(244, 20)
        Me.Label32.TabIndex = 40
        Me.Label32.Text = "Change in Address of Deductor"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(4, 191)
        Me.Label33.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(36, 20)
        Me.Label33.TabIndex = 38
        Me.Label33.Text = "PIN"
        '
        'cboState
        '
        Me.cboState.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboState.FormattingEnabled = True
        Me.cboState.Items.AddRange(New Object() {"ANDAMAN AND NICOBAR ISLANDS", "ANDHRA PRADESH", "ARUNACHAL PRADESH", "ASSAM", "BIHAR", "CHANDIGARH", "CHHATISHGARH", "DADRA AND NAGAR HAVELI", "DAMAN AND DIU", "DELHI", "GOA", "GUJARAT", "HARYANA", "HIMACHAL PRADESH", "JAMMU AND KASHMIR", "JHARKHAND", "KARNATAKA", "KERALA", "LADAKH", "LAKHSWADEEP", "MADHYA PRADESH", "MAHARASHTRA", "MANIPUR", "MEGHALAYA", "MIZORAM", "NAGALAND", "ORISSA", "OTHERS", "PONDICHERRY", "PUNJAB", "RAJASTHAN", "SIKKIM", "TAMILNADU", "TELANGANA", "TRIPURA", "UTTAR PRADESH", "UTTARAKHAND", "WEST BENGAL", "ODISHA"})
        Me.cboState.Location = New System.Drawing.Point(923, 161)
        Me.cboState.Margin = New System.Windows.Forms.Padding(4)
        Me.cboState.Name = "cboState"
        Me.cboState.Size = New System.Drawing.Size(339, 26)
        Me.cboState.TabIndex = 37
        '
        'txtCity
        '
        Me.txtCity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCity.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCity.Location = New System.Drawing.Point(296, 161)
        Me.txtCity.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCity.MaxLength = 25
        Me.txtCity.Name = "txtCity"
        Me.txtCity.Size = New System.Drawing.Size(338, 24)
        Me.txtCity.TabIndex = 35
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(657, 165)
        Me.Label30.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(48, 20)
        Me.Label30.TabIndex = 36
        Me.Label30.Text = "State"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(3, 164)
        Me.Label31.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(163, 20)
        Me.Label31.TabIndex = 34
        Me.Label31.Text = "Town / City / District"
        '
        'txtArea
        '
        Me.txtArea.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtArea.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtArea.Location = New System.Drawing.Point(923, 134)
        Me.txtArea.Margin = New System.Windows.Forms.Padding(4)
        Me.txtArea.MaxLength = 25
        Me.txtArea.Name = "txtArea"
        Me.txtArea.Size = New System.Drawing.Size(338, 24)
        Me.txtArea.TabIndex = 33
        '
        'txtRoad
        '
        Me.txtRoad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRoad.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRoad.Location = New System.Drawing.Point(296, 134)
        Me.txtRoad.Margin = New System.Windows.Forms.Padding(4)
        Me.txtRoad.MaxLength = 25
        Me.txtRoad.Name = "txtRoad"
        Me.txtRoad.Size = New System.Drawing.Size(338, 24)
        Me.txtRoad.TabIndex = 31
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(657, 137)
        Me.Label28.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(123, 20)
        Me.Label28.TabIndex = 32
        Me.Label28.Text = "Area / Location"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(3, 137)
        Me.Label29.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(170, 20)
        Me.Label29.TabIndex = 30
        Me.Label29.Text = "Road / Street / Lane  "
        '
        'txtPremise
        '
        Me.txtPremise.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPremise.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPremise.Location = New System.Drawing.Point(923, 107)
        Me.txtPremise.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPremise.MaxLength = 25
        Me.txtPremise.Name = "txtPremise"
        Me.txtPremise.Size = New System.Drawing.Size(338, 24)
        Me.txtPremise.TabIndex = 29
        '
        'txtFlatNo
        '
        Me.txtFlatNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFlatNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFlatNo.Location = New System.Drawing.Point(296, 107)
        Me.txtFlatNo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtFlatNo.MaxLength = 25
        Me.txtFlatNo.Name = "txtFlatNo"
        Me.txtFlatNo.Size = New System.Drawing.Size(338, 24)
        Me.txtFlatNo.TabIndex = 27
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(657, 110)
        Me.Label26.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(228, 20)
        Me.Label26.TabIndex = 28
        Me.Label26.Text = "Name of Premises / Building "
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(3, 110)
        Me.Label27.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(67, 20)
        Me.Label27.TabIndex = 26
        Me.Label27.Text = "Flat No."
        '
        'cboLastDeductorType
        '
        Me.cboLastDeductorType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLastDeductorType.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboLastDeductorType.FormattingEnabled = True
        Me.cboLastDeductorType.Items.AddRange(New Object() {"Central Government", "State Government", "Statutory body (Central Govt.)", "Statutory body (State Govt.)", "Autonomous body (Central Govt.)", "Autonomous body (State Govt.)", "Local Authority (Central Govt.)", "Local Authority (State Govt.)", "Company", "Branch / Division of Company", "Association of Person (AOP)", "Association of Person (Trust)", "Artificial Juridical Person", "Body of Individuals", "Individual/HUF", "Firm"})
        Me.cboLastDeductorType.Location = New System.Drawing.Point(923, 78)
        Me.cboLastDeductorType.Margin = New System.Windows.Forms.Padding(4)
        Me.cboLastDeductorType.Name = "cboLastDeductorType"
        Me.cboLastDeductorType.Size = New System.Drawing.Size(341, 26)
        Me.cboLastDeductorType.TabIndex = 25
        '
        'cboDeductorType
        '
        Me.cboDeductorType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDeductorType.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDeductorType.FormattingEnabled = True
        Me.cboDeductorType.Items.AddRange(New Object() {"Central Government", "State Government", "Statutory body (Central Govt.)", "Statutory body (State Govt.)", "Autonomous body (Central Govt.)", "Autonomous body (State Govt.)", "Local Authority (Central Govt.)", "Local Authority (State Govt.)", "Company", "Branch / Division of Company", "Association of Person (AOP)", "Association of Person (Trust)", "Artificial Juridical Person", "Body of Individuals", "Individual/HUF", "Firm"})
        Me.cboDeductorType.Location = New System.Drawing.Point(296, 78)
        Me.cboDeductorType.Margin = New System.Windows.Forms.Padding(4)
        Me.cboDeductorType.Name = "cboDeductorType"
        Me.cboDeductorType.Size = New System.Drawing.Size(343, 26)
        Me.cboDeductorType.TabIndex = 23
        '
        'lblLastDeductorType
        '
        Me.lblLastDeductorType.AutoSize = True
        Me.lblLastDeductorType.BackColor = System.Drawing.Color.Transparent
        Me.lblLastDeductorType.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLastDeductorType.Location = New System.Drawing.Point(657, 81)
        Me.lblLastDeductorType.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblLastDeductorType.Name = "lblLastDeductorType"
        Me.lblLastDeductorType.Size = New System.Drawing.Size(157, 20)
        Me.lblLastDeductorType.TabIndex = 24
        Me.lblLastDeductorType.Text = "Last Deductor Type"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(1, 81)
        Me.Label25.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(119, 20)
        Me.Label25.TabIndex = 22
        Me.Label25.Text = "Deductor Type"
        '
        'txtBranch
        '
        Me.txtBranch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBranch.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBranch.Location = New System.Drawing.Point(923, 50)
        Me.txtBranch.Margin = New System.Windows.Forms.Padding(4)
        Me.txtBranch.MaxLength = 75
        Me.txtBranch.Name = "txtBranch"
        Me.txtBranch.Size = New System.Drawing.Size(338, 24)
        Me.txtBranch.TabIndex = 21
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(657, 53)
        Me.Label24.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(191, 20)
        Me.Label24.TabIndex = 20
        Me.Label24.Text = "Branch / division (if any)"
        '
        'txtDeductorName
        '
        Me.txtDeductorName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDeductorName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDeductorName.Location = New System.Drawing.Point(172, 50)
        Me.txtDeductorName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDeductorName.MaxLength = 75
        Me.txtDeductorName.Name = "txtDeductorName"
        Me.txtDeductorName.Size = New System.Drawing.Size(463, 24)
        Me.txtDeductorName.TabIndex = 19
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(1, 53)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(146, 20)
        Me.Label19.TabIndex = 18
        Me.Label19.Text = "Name of Deductor"
        '
        'txtTANRegNo
        '
        Me.txtTANRegNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTANRegNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTANRegNo.Location = New System.Drawing.Point(923, 23)
        Me.txtTANRegNo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTANRegNo.MaxLength = 12
        Me.txtTANRegNo.Name = "txtTANRegNo"
        Me.txtTANRegNo.Size = New System.Drawing.Size(338, 24)
        Me.txtTANRegNo.TabIndex = 17
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(653, 27)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(201, 20)
        Me.Label15.TabIndex = 16
        Me.Label15.Text = "TAN Registration Number"
        '
        'txtPAN
        '
        Me.txtPAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPAN.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPAN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPAN.Location = New System.Drawing.Point(296, 23)
        Me.txtPAN.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPAN.MaxLength = 10
        Me.txtPAN.Name = "txtPAN"
        Me.txtPAN.Size = New System.Drawing.Size(339, 24)
        Me.txtPAN.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(1, 26)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(220, 20)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Permanent Account Number"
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
        'grpSaveTransaction
        '
        Me.grpSaveTransaction.BackgroundImage = CType(resources.GetObject("grpSaveTransaction.BackgroundImage"), System.Drawing.Image)
        Me.grpSaveTransaction.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.grpSaveTransaction.Controls.Add(Me.Label12)
        Me.grpSaveTransaction.Controls.Add(Me.Label13)
        Me.grpSaveTransaction.Controls.Add(Me.txtSave)
        Me.grpSaveTransaction.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpSaveTransaction.Location = New System.Drawing.Point(543, 25)
        Me.grpSaveTransaction.Margin = New System.Windows.Forms.Padding(4)
        Me.grpSaveTransaction.Name = "grpSaveTransaction"
        Me.grpSaveTransaction.Padding = New System.Windows.Forms.Padding(4)
        Me.grpSaveTransaction.Size = New System.Drawing.Size(72, 33)
        Me.grpSaveTransaction.TabIndex = 43
        Me.grpSaveTransaction.TabStop = False
        Me.grpSaveTransaction.Text = "Save Transaction"
        Me.grpSaveTransaction.Visible = False
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(55, 41)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(237, 69)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Do you want to Save the Transaction ? (Y/N)"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(44, 64)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(265, 34)
        Me.Label13.TabIndex = 2
        Me.Label13.Visible = False
        '
        'txtSave
        '
        Me.txtSave.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSave.Location = New System.Drawing.Point(137, 73)
        Me.txtSave.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSave.MaxLength = 1
        Me.txtSave.Name = "txtSave"
        Me.txtSave.Size = New System.Drawing.Size(41, 24)
        Me.txtSave.TabIndex = 1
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
        Me.Panel4.Size = New System.Drawing.Size(1349, 183)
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
        TipAppearance.BackColor = System.Drawing.SystemColors.Info
        TipAppearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprChallan.TextTipAppearance = TipAppearance
        Me.sprChallan.VisualStyles = CType(2, FarPoint.Win.VisualStyles)
        '
        'ContextMenuChallan
        '
        Me.ContextMenuChallan.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuChallan.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EPaymentToolStripMenuItem, Me.EPaymentChromeToolStripMenuItem, Me.EPaymentWebbrowserToolStripMenuItem, Me.EPaymentToIncomeTaxPortalToolStripMenuItem, Me.DownloadChallanFileUsingChromeToolStripMenuItem, Me.mnuDownloadChallanFilefromDIT, Me.PreviewChallanToolStripMenuItem, Me.DeleteChallanToolStripMenuItem, Me.PreviewPrintTableToolStripMenuItem1, Me.ExportToExcelToolStripMenuItem1, Me.DownloadChallanFileExternallyWithIEToolStripMenuItem, Me.ChallanReceivingBankMasterToolStripMenuItem, Me.RefreshReceivingBankDropdownListToolStripMenuItem, Me.ViewBINDetailsToolStripMenuItem})
        Me.ContextMenuChallan.Name = "ContextMenuChallan"
        Me.ContextMenuChallan.Size = New System.Drawing.Size(374, 340)
        '
        'EPaymentToolStripMenuItem
        '
        Me.EPaymentToolStripMenuItem.Name = "EPaymentToolStripMenuItem"
        Me.EPaymentToolStripMenuItem.Size = New System.Drawing.Size(373, 24)
        Me.EPaymentToolStripMenuItem.Text = "E-Payment - IE (NSDL)"
        Me.EPaymentToolStripMenuItem.Visible = False
        '
        'EPaymentChromeToolStripMenuItem
        '
        Me.EPaymentChromeToolStripMenuItem.Name = "EPaymentChromeToolStripMenuItem"
        Me.EPaymentChromeToolStripMenuItem.Size = New System.Drawing.Size(373, 24)
        Me.EPaymentChromeToolStripMenuItem.Text = "E-Payment Chrome  (NSDL)"
        Me.EPaymentChromeToolStripMenuItem.Visible = False
        '
        'EPaymentWebbrowserToolStripMenuItem
        '
        Me.EPaymentWebbrowserToolStripMenuItem.Name = "EPaymentWebbrowserToolStripMenuItem"
        Me.EPaymentWebbrowserToolStripMenuItem.Size = New System.Drawing.Size(373, 24)
        Me.EPaymentWebbrowserToolStripMenuItem.Text = "E-Payment Webbrowser  (NSDL)"
        Me.EPaymentWebbrowserToolStripMenuItem.Visible = False
        '
        'EPaymentToIncomeTaxPortalToolStripMenuItem
        '
        Me.EPaymentToIncomeTaxPortalToolStripMenuItem.Name = "EPaymentToIncomeTaxPortalToolStripMenuItem"
        Me.EPaymentToIncomeTaxPortalToolStripMenuItem.Size = New System.Drawing.Size(373, 24)
        Me.EPaymentToIncomeTaxPortalToolStripMenuItem.Text = "E-Payment to IncomeTax Portal"
        '
        'DownloadChallanFileUsingChromeToolStripMenuItem
        '
        Me.DownloadChallanFileUsingChromeToolStripMenuItem.Name = "DownloadChallanFileUsingChromeToolStripMenuItem"
        Me.DownloadChallanFileUsingChromeToolStripMenuItem.Size = New System.Drawing.Size(373, 24)
        Me.DownloadChallanFileUsingChromeToolStripMenuItem.Text = "Download Challan File using Chrome (NSDL)"
        '
        'mnuDownloadChallanFilefromDIT
        '
        Me.mnuDownloadChallanFilefromDIT.Name = "mnuDownloadChallanFilefromDIT"
        Me.mnuDownloadChallanFilefromDIT.Size = New System.Drawing.Size(373, 24)
        Me.mnuDownloadChallanFilefromDIT.Text = "Download Challan File from Income Tax"
        '
        'PreviewChallanToolStripMenuItem
        '
        Me.PreviewChallanToolStripMenuItem.Name = "PreviewChallanToolStripMenuItem"
        Me.PreviewChallanToolStripMenuItem.Size = New System.Drawing.Size(373, 24)
        Me.PreviewChallanToolStripMenuItem.Text = "Preview / Print Challan"
        '
        'DeleteChallanToolStripMenuItem
        '
        Me.DeleteChallanToolStripMenuItem.Name = "DeleteChallanToolStripMenuItem"
        Me.DeleteChallanToolStripMenuItem.Size = New System.Drawing.Size(373, 24)
        Me.DeleteChallanToolStripMenuItem.Text = "Delete Challan"
        '
        'PreviewPrintTableToolStripMenuItem1
        '
        Me.PreviewPrintTableToolStripMenuItem1.Name = "PreviewPrintTableToolStripMenuItem1"
        Me.PreviewPrintTableToolStripMenuItem1.Size = New System.Drawing.Size(373, 24)
        Me.PreviewPrintTableToolStripMenuItem1.Text = "Preview / Print Table"
        '
        'ExportToExcelToolStripMenuItem1
        '
        Me.ExportToExcelToolStripMenuItem1.Name = "ExportToExcelToolStripMenuItem1"
        Me.ExportToExcelToolStripMenuItem1.Size = New System.Drawing.Size(373, 24)
        Me.ExportToExcelToolStripMenuItem1.Text = "Export To Excel"
        '
        'DownloadChallanFileExternallyWithIEToolStripMenuItem
        '
        Me.DownloadChallanFileExternallyWithIEToolStripMenuItem.Name = "DownloadChallanFileExternallyWithIEToolStripMenuItem"
        Me.DownloadChallanFileExternallyWithIEToolStripMenuItem.Size = New System.Drawing.Size(373, 24)
        Me.DownloadChallanFileExternallyWithIEToolStripMenuItem.Text = "Download Challan File Externally with IE"
        '
        'ChallanReceivingBankMasterToolStripMenuItem
        '
        Me.ChallanReceivingBankMasterToolStripMenuItem.Name = "ChallanReceivingBankMasterToolStripMenuItem"
        Me.ChallanReceivingBankMasterToolStripMenuItem.Size = New System.Drawing.Size(373, 24)
        Me.ChallanReceivingBankMasterToolStripMenuItem.Text = "Challan Receiving Bank Master"
        '
        'RefreshReceivingBankDropdownListToolStripMenuItem
        '
        Me.RefreshReceivingBankDropdownListToolStripMenuItem.Name = "RefreshReceivingBankDropdownListToolStripMenuItem"
        Me.RefreshReceivingBankDropdownListToolStripMenuItem.Size = New System.Drawing.Size(373, 24)
        Me.RefreshReceivingBankDropdownListToolStripMenuItem.Text = "Refresh Receiving Bank Dropdown List"
        '
        'ViewBINDetailsToolStripMenuItem
        '
        Me.ViewBINDetailsToolStripMenuItem.Name = "ViewBINDetailsToolStripMenuItem"
        Me.ViewBINDetailsToolStripMenuItem.Size = New System.Drawing.Size(373, 24)
        Me.ViewBINDetailsToolStripMenuItem.Text = "View BIN Details"
        '
        'sprChallan_Sheet1
        '
        Me.sprChallan_Sheet1.Reset()
        Me.sprChallan_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprChallan_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprChallan_Sheet1.ColumnCount = 30
        Me.sprChallan_Sheet1.RowCount = 5
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Match Status"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Challan ID"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Updation Mode"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Section Code"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "TDS"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Surcharge"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "Edu. Cess"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "Interest"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "Fees 234E"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "Other"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "Total Tax Depisited"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "Mode of Deposit"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "BSR Code / 24G Receipt No"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "Challan No/ DDO Serial No of 24G"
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
        Me.sprChallan_Sheet1.Columns.Get(0).Width = 39.0!
        Me.sprChallan_Sheet1.Columns.Get(1).Label = "Challan ID"
        Me.sprChallan_Sheet1.Columns.Get(1).Locked = True
        Me.sprChallan_Sheet1.Columns.Get(1).Width = 45.0!
    End Sub

End Class
