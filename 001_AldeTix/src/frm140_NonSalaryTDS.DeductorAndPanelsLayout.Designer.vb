Partial Class frm140_NonSalaryTDS
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm140_NonSalaryTDS))
        Dim TipAppearance5 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim CheckBoxCellType1 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim TipAppearance6 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TipAppearance8 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim CheckBoxCellType2 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(657, 353)
        Me.Label39.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(164, 20)
        Me.Label39.TabIndex = 66
        Me.Label39.Text = "Ministry Other Name"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(657, 325)
        Me.Label38.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(161, 20)
        Me.Label38.TabIndex = 62
        Me.Label38.Text = "Ministry State Name"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(11, 354)
        Me.Label42.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(68, 20)
        Me.Label42.TabIndex = 64
        Me.Label42.Text = "Ministry"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(12, 326)
        Me.Label43.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(223, 20)
        Me.Label43.TabIndex = 60
        Me.Label43.Text = "AIN Code of PAO/TO/CDDO"
        '
        'txtEmail
        '
        Me.txtEmail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmail.Location = New System.Drawing.Point(296, 288)
        Me.txtEmail.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEmail.MaxLength = 75
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(338, 24)
        Me.txtEmail.TabIndex = 49
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(17, 291)
        Me.Label37.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(51, 20)
        Me.Label37.TabIndex = 48
        Me.Label37.Text = "Email"
        '
        'txtSTD
        '
        Me.txtSTD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSTD.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSTD.Location = New System.Drawing.Point(296, 261)
        Me.txtSTD.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSTD.MaxLength = 5
        Me.txtSTD.Name = "txtSTD"
        Me.txtSTD.Size = New System.Drawing.Size(116, 24)
        Me.txtSTD.TabIndex = 43
        '
        'txtPhone
        '
        Me.txtPhone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPhone.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPhone.Location = New System.Drawing.Point(420, 261)
        Me.txtPhone.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPhone.MaxLength = 10
        Me.txtPhone.Name = "txtPhone"
        Me.txtPhone.Size = New System.Drawing.Size(214, 24)
        Me.txtPhone.TabIndex = 44
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(15, 264)
        Me.Label35.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(205, 20)
        Me.Label35.TabIndex = 42
        Me.Label35.Text = "Country Code-Contact No."
        '
        'txtPIN
        '
        Me.txtPIN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPIN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPIN.Location = New System.Drawing.Point(296, 234)
        Me.txtPIN.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPIN.MaxLength = 6
        Me.txtPIN.Name = "txtPIN"
        Me.txtPIN.Size = New System.Drawing.Size(338, 24)
        Me.txtPIN.TabIndex = 39
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(17, 237)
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
        Me.cboState.Location = New System.Drawing.Point(921, 207)
        Me.cboState.Margin = New System.Windows.Forms.Padding(4)
        Me.cboState.Name = "cboState"
        Me.cboState.Size = New System.Drawing.Size(339, 26)
        Me.cboState.TabIndex = 37
        '
        'txtCity
        '
        Me.txtCity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCity.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCity.Location = New System.Drawing.Point(296, 207)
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
        Me.Label30.Location = New System.Drawing.Point(655, 211)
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
        Me.Label31.Location = New System.Drawing.Point(16, 210)
        Me.Label31.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(64, 20)
        Me.Label31.TabIndex = 34
        Me.Label31.Text = "District"
        '
        'txtArea
        '
        Me.txtArea.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtArea.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtArea.Location = New System.Drawing.Point(921, 180)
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
        Me.txtRoad.Location = New System.Drawing.Point(296, 180)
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
        Me.Label28.Location = New System.Drawing.Point(655, 183)
        Me.Label28.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(101, 20)
        Me.Label28.TabIndex = 32
        Me.Label28.Text = "Area/locality"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(17, 183)
        Me.Label29.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(199, 20)
        Me.Label29.TabIndex = 30
        Me.Label29.Text = "Road/Street/Block/Sector"
        '
        'txtPremise
        '
        Me.txtPremise.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPremise.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPremise.Location = New System.Drawing.Point(921, 153)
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
        Me.txtFlatNo.Location = New System.Drawing.Point(296, 153)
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
        Me.Label26.Location = New System.Drawing.Point(655, 156)
        Me.Label26.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(93, 20)
        Me.Label26.TabIndex = 28
        Me.Label26.Text = "Post Office"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(19, 157)
        Me.Label27.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(187, 20)
        Me.Label27.TabIndex = 26
        Me.Label27.Text = "Flat/Door/Block number"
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
        Me.txtBranch.Location = New System.Drawing.Point(921, 237)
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
        Me.Label24.Location = New System.Drawing.Point(655, 240)
        Me.Label24.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(124, 20)
        Me.Label24.TabIndex = 20
        Me.Label24.Text = "Country/Region"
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
        'grpSaveTransaction
        '
        Me.grpSaveTransaction.BackgroundImage = CType(resources.GetObject("grpSaveTransaction.BackgroundImage"), System.Drawing.Image)
        Me.grpSaveTransaction.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.grpSaveTransaction.Controls.Add(Me.Label12)
        Me.grpSaveTransaction.Controls.Add(Me.Label13)
        Me.grpSaveTransaction.Controls.Add(Me.txtSave)
        Me.grpSaveTransaction.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpSaveTransaction.Location = New System.Drawing.Point(1459, 418)
        Me.grpSaveTransaction.Margin = New System.Windows.Forms.Padding(4)
        Me.grpSaveTransaction.Name = "grpSaveTransaction"
        Me.grpSaveTransaction.Padding = New System.Windows.Forms.Padding(4)
        Me.grpSaveTransaction.Size = New System.Drawing.Size(153, 125)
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
        'pnlCustomize
        '
        Me.pnlCustomize.AutoScroll = True
        Me.pnlCustomize.Controls.Add(Me.ChkSection)
        Me.pnlCustomize.Controls.Add(Me.btnCancel)
        Me.pnlCustomize.Controls.Add(Me.btnOk)
        Me.pnlCustomize.Controls.Add(Me.Label89)
        Me.pnlCustomize.Controls.Add(Me.sprCustomize)
        Me.pnlCustomize.Location = New System.Drawing.Point(1392, 50)
        Me.pnlCustomize.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.pnlCustomize.Name = "pnlCustomize"
        Me.pnlCustomize.Size = New System.Drawing.Size(231, 137)
        Me.pnlCustomize.TabIndex = 84
        Me.pnlCustomize.Visible = False
        '
        'ChkSection
        '
        Me.ChkSection.AutoSize = True
        Me.ChkSection.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkSection.ForeColor = System.Drawing.Color.Maroon
        Me.ChkSection.Location = New System.Drawing.Point(201, 753)
        Me.ChkSection.Name = "ChkSection"
        Me.ChkSection.Size = New System.Drawing.Size(172, 22)
        Me.ChkSection.TabIndex = 3
        Me.ChkSection.Text = "Select ALL Section"
        Me.ChkSection.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(531, 745)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(124, 33)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOk
        '
        Me.btnOk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOk.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOk.Location = New System.Drawing.Point(399, 745)
        Me.btnOk.Margin = New System.Windows.Forms.Padding(4)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(124, 33)
        Me.btnOk.TabIndex = 1
        Me.btnOk.Text = "&Ok"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label89.ForeColor = System.Drawing.Color.Purple
        Me.Label89.Location = New System.Drawing.Point(4, 1)
        Me.Label89.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(172, 17)
        Me.Label89.TabIndex = 2
        Me.Label89.Text = "Customize Section List"
        '
        'sprCustomize
        '
        Me.sprCustomize.About = "3.0.2004.2005"
        Me.sprCustomize.AccessibleDescription = "sprCustomize, Sheet1, Row 0, Column 0, "
        Me.sprCustomize.BackColor = System.Drawing.Color.White
        Me.sprCustomize.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprCustomize.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprCustomize.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprCustomize.Location = New System.Drawing.Point(4, 17)
        Me.sprCustomize.Margin = New System.Windows.Forms.Padding(4)
        Me.sprCustomize.Name = "sprCustomize"
        Me.sprCustomize.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprCustomize.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprCustomize_Sheet1})
        Me.sprCustomize.Size = New System.Drawing.Size(1103, 713)
        Me.sprCustomize.TabIndex = 0
        TipAppearance5.BackColor = System.Drawing.SystemColors.Info
        TipAppearance5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance5.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprCustomize.TextTipAppearance = TipAppearance5
        Me.sprCustomize.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprCustomize.VisualStyles = FarPoint.Win.VisualStyles.Off
        '
        'sprCustomize_Sheet1
        '
        Me.sprCustomize_Sheet1.Reset()
        Me.sprCustomize_Sheet1.SheetName = "Sheet1"
        Me.sprCustomize_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprCustomize_Sheet1.ColumnCount = 4
        Me.sprCustomize_Sheet1.RowCount = 0
        Me.sprCustomize_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Select"
        Me.sprCustomize_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Section"
        Me.sprCustomize_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Description"
        Me.sprCustomize_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Section Code for Return"
        Me.sprCustomize_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprCustomize_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprCustomize_Sheet1.ColumnHeader.Rows.Get(0).Height = 38.0!
        CheckBoxCellType1.Picture.True = CType(resources.GetObject("resource.True"), System.Drawing.Image)
        Me.sprCustomize_Sheet1.Columns.Get(0).CellType = CheckBoxCellType1
        Me.sprCustomize_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCustomize_Sheet1.Columns.Get(0).Label = "Select"
        Me.sprCustomize_Sheet1.Columns.Get(0).Width = 59.0!
        Me.sprCustomize_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCustomize_Sheet1.Columns.Get(1).Label = "Section"
        Me.sprCustomize_Sheet1.Columns.Get(1).Locked = True
        Me.sprCustomize_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCustomize_Sheet1.Columns.Get(1).Width = 83.0!
        Me.sprCustomize_Sheet1.Columns.Get(2).Label = "Description"
        Me.sprCustomize_Sheet1.Columns.Get(2).Locked = True
        Me.sprCustomize_Sheet1.Columns.Get(2).Width = 745.0!
        Me.sprCustomize_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCustomize_Sheet1.Columns.Get(3).Label = "Section Code for Return"
        Me.sprCustomize_Sheet1.Columns.Get(3).Locked = True
        Me.sprCustomize_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCustomize_Sheet1.Columns.Get(3).Width = 111.0!
        Me.sprCustomize_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprCustomize_Sheet1.HorizontalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.Flat, System.Drawing.Color.Black)
        Me.sprCustomize_Sheet1.LockBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprCustomize_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprCustomize_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprCustomize_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprCustomize_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprCustomize_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprCustomize_Sheet1.VerticalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.Flat, System.Drawing.Color.Black)
        Me.sprCustomize_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        Me.sprCustomize.SetActiveViewport(0, 1, 0)
        '
        'pnlFVUError
        '
        Me.pnlFVUError.AutoScroll = True
        Me.pnlFVUError.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlFVUError.Controls.Add(Me.btnexit)
        Me.pnlFVUError.Controls.Add(Me.btnValidate)
        Me.pnlFVUError.Controls.Add(Me.Label14)
        Me.pnlFVUError.Controls.Add(Me.sprErrorFile)
        Me.pnlFVUError.Location = New System.Drawing.Point(1418, 159)
        Me.pnlFVUError.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.pnlFVUError.Name = "pnlFVUError"
        Me.pnlFVUError.Size = New System.Drawing.Size(143, 211)
        Me.pnlFVUError.TabIndex = 87
        Me.pnlFVUError.Visible = False
        '
        'btnexit
        '
        Me.btnexit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnexit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnexit.Location = New System.Drawing.Point(531, 745)
        Me.btnexit.Margin = New System.Windows.Forms.Padding(4)
        Me.btnexit.Name = "btnexit"
        Me.btnexit.Size = New System.Drawing.Size(124, 33)
        Me.btnexit.TabIndex = 2
        Me.btnexit.Text = "Close"
        Me.btnexit.UseVisualStyleBackColor = True
        '
        'btnValidate
        '
        Me.btnValidate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnValidate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnValidate.Location = New System.Drawing.Point(399, 745)
        Me.btnValidate.Margin = New System.Windows.Forms.Padding(4)
        Me.btnValidate.Name = "btnValidate"
        Me.btnValidate.Size = New System.Drawing.Size(124, 33)
        Me.btnValidate.TabIndex = 1
        Me.btnValidate.Text = "Validate"
        Me.btnValidate.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Purple
        Me.Label14.Location = New System.Drawing.Point(4, 1)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(111, 17)
        Me.Label14.TabIndex = 2
        Me.Label14.Text = "FVU Error List"
        '
        'sprErrorFile
        '
        Me.sprErrorFile.About = "3.0.2004.2005"
        Me.sprErrorFile.AccessibleDescription = "sprErrorFile, Sheet1, Row 0, Column 0, "
        Me.sprErrorFile.BackColor = System.Drawing.Color.Transparent
        Me.sprErrorFile.ClipboardOptions = FarPoint.Win.Spread.ClipboardOptions.NoHeaders
        Me.sprErrorFile.ContextMenuStrip = Me.ContextMenuFVUEr
        Me.sprErrorFile.EditModeReplace = True
        Me.sprErrorFile.Location = New System.Drawing.Point(4, 17)
        Me.sprErrorFile.Margin = New System.Windows.Forms.Padding(4)
        Me.sprErrorFile.Name = "sprErrorFile"
        Me.sprErrorFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprErrorFile.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprErrorFile_Sheet1})
        Me.sprErrorFile.Size = New System.Drawing.Size(1103, 713)
        Me.sprErrorFile.TabIndex = 0
        TipAppearance6.BackColor = System.Drawing.SystemColors.Info
        TipAppearance6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance6.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprErrorFile.TextTipAppearance = TipAppearance6
        Me.sprErrorFile.VisualStyles = FarPoint.Win.VisualStyles.Off
        '
        'ContextMenuFVUEr
        '
        Me.ContextMenuFVUEr.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuFVUEr.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Deleterow})
        Me.ContextMenuFVUEr.Name = "ContextMenuFVUEr"
        Me.ContextMenuFVUEr.Size = New System.Drawing.Size(152, 28)
        '
        'Deleterow
        '
        Me.Deleterow.Name = "Deleterow"
        Me.Deleterow.Size = New System.Drawing.Size(151, 24)
        Me.Deleterow.Text = "Delete row"
        '
        'sprErrorFile_Sheet1
        '
        Me.sprErrorFile_Sheet1.Reset()
        Me.sprErrorFile_Sheet1.SheetName = "Sheet1"
        Me.sprErrorFile_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprErrorFile_Sheet1.ColumnCount = 7
        Me.sprErrorFile_Sheet1.RowCount = 5
        Me.sprErrorFile_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Line No"
        Me.sprErrorFile_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Record Type" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.sprErrorFile_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Statement Type"
        Me.sprErrorFile_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Field Name"
        Me.sprErrorFile_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Challan Details Record Number"
        Me.sprErrorFile_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Deductee/ Salary Detail No."
        Me.sprErrorFile_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "Error Code & Description"
        Me.sprErrorFile_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprErrorFile_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprErrorFile_Sheet1.ColumnHeader.Rows.Get(0).Height = 65.0!
        Me.sprErrorFile_Sheet1.Columns.Get(0).AllowAutoFilter = True
        TextCellType1.MaxLength = 500
        TextCellType1.Multiline = True
        TextCellType1.WordWrap = True
        Me.sprErrorFile_Sheet1.Columns.Get(0).CellType = TextCellType1
        Me.sprErrorFile_Sheet1.Columns.Get(0).Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprErrorFile_Sheet1.Columns.Get(0).Label = "Line No"
        Me.sprErrorFile_Sheet1.Columns.Get(0).Width = 104.0!
        Me.sprErrorFile_Sheet1.Columns.Get(1).AllowAutoFilter = True
        TextCellType2.MaxLength = 500
        TextCellType2.Multiline = True
        TextCellType2.WordWrap = True
        Me.sprErrorFile_Sheet1.Columns.Get(1).CellType = TextCellType2
        Me.sprErrorFile_Sheet1.Columns.Get(1).Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprErrorFile_Sheet1.Columns.Get(1).Label = "Record Type" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.sprErrorFile_Sheet1.Columns.Get(1).Width = 151.0!
        Me.sprErrorFile_Sheet1.Columns.Get(2).AllowAutoFilter = True
        TextCellType3.MaxLength = 500
        TextCellType3.Multiline = True
        TextCellType3.WordWrap = True
        Me.sprErrorFile_Sheet1.Columns.Get(2).CellType = TextCellType3
        Me.sprErrorFile_Sheet1.Columns.Get(2).Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprErrorFile_Sheet1.Columns.Get(2).Label = "Statement Type"
        Me.sprErrorFile_Sheet1.Columns.Get(2).Width = 151.0!
        Me.sprErrorFile_Sheet1.Columns.Get(3).AllowAutoFilter = True
        TextCellType4.MaxLength = 500
        TextCellType4.Multiline = True
        TextCellType4.WordWrap = True
        Me.sprErrorFile_Sheet1.Columns.Get(3).CellType = TextCellType4
        Me.sprErrorFile_Sheet1.Columns.Get(3).Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprErrorFile_Sheet1.Columns.Get(3).Label = "Field Name"
        Me.sprErrorFile_Sheet1.Columns.Get(3).Width = 151.0!
        Me.sprErrorFile_Sheet1.Columns.Get(4).AllowAutoFilter = True
        TextCellType5.MaxLength = 500
        TextCellType5.Multiline = True
        TextCellType5.WordWrap = True
        Me.sprErrorFile_Sheet1.Columns.Get(4).CellType = TextCellType5
        Me.sprErrorFile_Sheet1.Columns.Get(4).Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprErrorFile_Sheet1.Columns.Get(4).Label = "Challan Details Record Number"
        Me.sprErrorFile_Sheet1.Columns.Get(4).Width = 151.0!
        Me.sprErrorFile_Sheet1.Columns.Get(5).AllowAutoFilter = True
        TextCellType6.MaxLength = 500
        TextCellType6.Multiline = True
        TextCellType6.WordWrap = True
        Me.sprErrorFile_Sheet1.Columns.Get(5).CellType = TextCellType6
        Me.sprErrorFile_Sheet1.Columns.Get(5).Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprErrorFile_Sheet1.Columns.Get(5).Label = "Deductee/ Salary Detail No."
        Me.sprErrorFile_Sheet1.Columns.Get(5).Width = 151.0!
        TextCellType7.MaxLength = 500
        TextCellType7.Multiline = True
        TextCellType7.WordWrap = True
        Me.sprErrorFile_Sheet1.Columns.Get(6).CellType = TextCellType7
        Me.sprErrorFile_Sheet1.Columns.Get(6).Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprErrorFile_Sheet1.Columns.Get(6).Label = "Error Code & Description"
        Me.sprErrorFile_Sheet1.Columns.Get(6).Width = 437.0!
        Me.sprErrorFile_Sheet1.DataAutoCellTypes = False
        Me.sprErrorFile_Sheet1.DataAutoHeadings = False
        Me.sprErrorFile_Sheet1.DataAutoSizeColumns = False
        Me.sprErrorFile_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprErrorFile_Sheet1.LockBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprErrorFile_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprErrorFile_Sheet1.RowHeader.Columns.Get(0).Width = 32.0!
        Me.sprErrorFile_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprErrorFile_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprErrorFile_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprErrorFile_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprErrorFile_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'cbobrowser
        '
        Me.cbobrowser.DropDownWidth = 120
        Me.cbobrowser.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbobrowser.FormattingEnabled = True
        Me.cbobrowser.Items.AddRange(New Object() {"IncomeTaxPortal", "NSDL"})
        Me.cbobrowser.Location = New System.Drawing.Point(313, 641)
        Me.cbobrowser.Name = "cbobrowser"
        Me.cbobrowser.Size = New System.Drawing.Size(89, 28)
        Me.cbobrowser.TabIndex = 86
        Me.ToolTip1.SetToolTip(Me.cbobrowser, "Select to Download file from")
        '
        'btnVerifyChallan
        '
        Me.btnVerifyChallan.BackColor = System.Drawing.Color.Transparent
        Me.btnVerifyChallan.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnVerifyChallan.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnVerifyChallan.Image = CType(resources.GetObject("btnVerifyChallan.Image"), System.Drawing.Image)
        Me.btnVerifyChallan.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnVerifyChallan.Location = New System.Drawing.Point(407, 639)
        Me.btnVerifyChallan.Margin = New System.Windows.Forms.Padding(4)
        Me.btnVerifyChallan.Name = "btnVerifyChallan"
        Me.btnVerifyChallan.Size = New System.Drawing.Size(129, 31)
        Me.btnVerifyChallan.TabIndex = 39
        Me.btnVerifyChallan.Text = "Verify Challan"
        Me.btnVerifyChallan.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnVerifyChallan.UseVisualStyleBackColor = False
        '
        'picHelp
        '
        Me.picHelp.BackgroundImage = CType(resources.GetObject("picHelp.BackgroundImage"), System.Drawing.Image)
        Me.picHelp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picHelp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picHelp.Image = My.Resources.Resources.Help1
        Me.picHelp.Location = New System.Drawing.Point(1362, 5)
        Me.picHelp.Margin = New System.Windows.Forms.Padding(4)
        Me.picHelp.Name = "picHelp"
        Me.picHelp.Size = New System.Drawing.Size(33, 30)
        Me.picHelp.TabIndex = 85
        Me.picHelp.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picHelp, "Function key descriptions.")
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
        'chkDeducteeListWithHiddenDeductee
        '
        Me.chkDeducteeListWithHiddenDeductee.AutoSize = True
        Me.chkDeducteeListWithHiddenDeductee.Location = New System.Drawing.Point(511, 39)
        Me.chkDeducteeListWithHiddenDeductee.Margin = New System.Windows.Forms.Padding(4)
        Me.chkDeducteeListWithHiddenDeductee.Name = "chkDeducteeListWithHiddenDeductee"
        Me.chkDeducteeListWithHiddenDeductee.Size = New System.Drawing.Size(259, 21)
        Me.chkDeducteeListWithHiddenDeductee.TabIndex = 83
        Me.chkDeducteeListWithHiddenDeductee.Text = "Deductee List with Hidden Deductee"
        Me.chkDeducteeListWithHiddenDeductee.UseVisualStyleBackColor = True
        '
        'picViewReturn
        '
        Me.picViewReturn.BackgroundImage = CType(resources.GetObject("picViewReturn.BackgroundImage"), System.Drawing.Image)
        Me.picViewReturn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picViewReturn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picViewReturn.Location = New System.Drawing.Point(1093, 59)
        Me.picViewReturn.Margin = New System.Windows.Forms.Padding(4)
        Me.picViewReturn.Name = "picViewReturn"
        Me.picViewReturn.Size = New System.Drawing.Size(39, 30)
        Me.picViewReturn.TabIndex = 82
        Me.picViewReturn.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picViewReturn, "View TDS Return Filed Details at e-Filing Portal")
        '
        'picDSCUtility
        '
        Me.picDSCUtility.BackgroundImage = CType(resources.GetObject("picDSCUtility.BackgroundImage"), System.Drawing.Image)
        Me.picDSCUtility.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picDSCUtility.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picDSCUtility.Location = New System.Drawing.Point(1052, 59)
        Me.picDSCUtility.Margin = New System.Windows.Forms.Padding(4)
        Me.picDSCUtility.Name = "picDSCUtility"
        Me.picDSCUtility.Size = New System.Drawing.Size(39, 30)
        Me.picDSCUtility.TabIndex = 81
        Me.picDSCUtility.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picDSCUtility, "DSC Management Utility for creating Signature File")
        '
        'picUploadReturn
        '
        Me.picUploadReturn.BackgroundImage = CType(resources.GetObject("picUploadReturn.BackgroundImage"), System.Drawing.Image)
        Me.picUploadReturn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picUploadReturn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picUploadReturn.Location = New System.Drawing.Point(1011, 59)
        Me.picUploadReturn.Margin = New System.Windows.Forms.Padding(4)
        Me.picUploadReturn.Name = "picUploadReturn"
        Me.picUploadReturn.Size = New System.Drawing.Size(39, 30)
        Me.picUploadReturn.TabIndex = 80
        Me.picUploadReturn.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picUploadReturn, "Upload TDS Statement at e-Filing Portal")
        '
        'btnReports
        '
        Me.btnReports.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnReports.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnReports.Location = New System.Drawing.Point(889, 58)
        Me.btnReports.Margin = New System.Windows.Forms.Padding(4)
        Me.btnReports.Name = "btnReports"
        Me.btnReports.Size = New System.Drawing.Size(72, 32)
        Me.btnReports.TabIndex = 71
        Me.btnReports.Text = "&Reports"
        Me.ToolTip1.SetToolTip(Me.btnReports, "This will show All Transaction having Payment Date between the Data Mention in Fr" &
        "om and To")
        Me.btnReports.UseVisualStyleBackColor = True
        '
        'btnViewData
        '
        Me.btnViewData.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnViewData.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnViewData.Location = New System.Drawing.Point(799, 58)
        Me.btnViewData.Margin = New System.Windows.Forms.Padding(4)
        Me.btnViewData.Name = "btnViewData"
        Me.btnViewData.Size = New System.Drawing.Size(89, 32)
        Me.btnViewData.TabIndex = 70
        Me.btnViewData.Text = "&View Data"
        Me.ToolTip1.SetToolTip(Me.btnViewData, "This will show All Transaction having Payment Date between the Data Mention in Fr" &
        "om and To")
        Me.btnViewData.UseVisualStyleBackColor = True
        '
        'mskPeriodTo
        '
        Me.mskPeriodTo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskPeriodTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.mskPeriodTo.Location = New System.Drawing.Point(691, 64)
        Me.mskPeriodTo.Margin = New System.Windows.Forms.Padding(4)
        Me.mskPeriodTo.Mask = "##/##/####"
        Me.mskPeriodTo.Name = "mskPeriodTo"
        Me.mskPeriodTo.Size = New System.Drawing.Size(106, 24)
        Me.mskPeriodTo.TabIndex = 69
        '
        'mskPeriodFrom
        '
        Me.mskPeriodFrom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskPeriodFrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.mskPeriodFrom.Location = New System.Drawing.Point(555, 64)
        Me.mskPeriodFrom.Margin = New System.Windows.Forms.Padding(4)
        Me.mskPeriodFrom.Mask = "##/##/####"
        Me.mskPeriodFrom.Name = "mskPeriodFrom"
        Me.mskPeriodFrom.Size = New System.Drawing.Size(106, 24)
        Me.mskPeriodFrom.TabIndex = 68
        '
        'Label88
        '
        Me.Label88.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label88.ForeColor = System.Drawing.Color.Purple
        Me.Label88.Location = New System.Drawing.Point(660, 64)
        Me.Label88.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(33, 25)
        Me.Label88.TabIndex = 67
        Me.Label88.Text = "To"
        '
        'Label87
        '
        Me.Label87.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label87.ForeColor = System.Drawing.Color.Purple
        Me.Label87.Location = New System.Drawing.Point(505, 65)
        Me.Label87.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(52, 25)
        Me.Label87.TabIndex = 66
        Me.Label87.Text = "From"
        '
        'grpAddToMaster
        '
        Me.grpAddToMaster.Controls.Add(Me.btnCancelAddToMaster)
        Me.grpAddToMaster.Controls.Add(Me.btnAddToMaster)
        Me.grpAddToMaster.Controls.Add(Me.sprMissingDeductee)
        Me.grpAddToMaster.Controls.Add(Me.sprImport)
        Me.grpAddToMaster.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpAddToMaster.ForeColor = System.Drawing.Color.Maroon
        Me.grpAddToMaster.Location = New System.Drawing.Point(623, 15)
        Me.grpAddToMaster.Margin = New System.Windows.Forms.Padding(4)
        Me.grpAddToMaster.Name = "grpAddToMaster"
        Me.grpAddToMaster.Padding = New System.Windows.Forms.Padding(4)
        Me.grpAddToMaster.Size = New System.Drawing.Size(49, 42)
        Me.grpAddToMaster.TabIndex = 65
        Me.grpAddToMaster.TabStop = False
        Me.grpAddToMaster.Text = "Missing Deductee in Deductee in Deductee Master"
        Me.grpAddToMaster.Visible = False
        '
        'btnCancelAddToMaster
        '
        Me.btnCancelAddToMaster.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCancelAddToMaster.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancelAddToMaster.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelAddToMaster.ForeColor = System.Drawing.Color.Black
        Me.btnCancelAddToMaster.Location = New System.Drawing.Point(553, 465)
        Me.btnCancelAddToMaster.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCancelAddToMaster.Name = "btnCancelAddToMaster"
        Me.btnCancelAddToMaster.Size = New System.Drawing.Size(147, 34)
        Me.btnCancelAddToMaster.TabIndex = 3
        Me.btnCancelAddToMaster.Text = "&Cancel"
        Me.btnCancelAddToMaster.UseVisualStyleBackColor = True
        '
        'btnAddToMaster
        '
        Me.btnAddToMaster.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnAddToMaster.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddToMaster.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddToMaster.ForeColor = System.Drawing.Color.Black
        Me.btnAddToMaster.Location = New System.Drawing.Point(280, 465)
        Me.btnAddToMaster.Margin = New System.Windows.Forms.Padding(4)
        Me.btnAddToMaster.Name = "btnAddToMaster"
        Me.btnAddToMaster.Size = New System.Drawing.Size(265, 34)
        Me.btnAddToMaster.TabIndex = 2
        Me.btnAddToMaster.Text = "Add To Deductee Master"
        Me.btnAddToMaster.UseVisualStyleBackColor = True
        '
        'sprMissingDeductee
        '
        Me.sprMissingDeductee.About = "3.0.2004.2005"
        Me.sprMissingDeductee.AccessibleDescription = "FpSpread1, Sheet1, Row 0, Column 0, "
        Me.sprMissingDeductee.BackColor = System.Drawing.Color.Transparent
        Me.sprMissingDeductee.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprMissingDeductee.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        Me.sprMissingDeductee.Location = New System.Drawing.Point(8, 41)
        Me.sprMissingDeductee.Margin = New System.Windows.Forms.Padding(4)
        Me.sprMissingDeductee.Name = "sprMissingDeductee"
        Me.sprMissingDeductee.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprMissingDeductee.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprMissingDeductee_Sheet1})
        Me.sprMissingDeductee.Size = New System.Drawing.Size(992, 414)
        Me.sprMissingDeductee.TabIndex = 1
        TipAppearance8.BackColor = System.Drawing.SystemColors.Info
        TipAppearance8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance8.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprMissingDeductee.TextTipAppearance = TipAppearance8
        Me.sprMissingDeductee.VisualStyles = FarPoint.Win.VisualStyles.Off
        '
        'sprMissingDeductee_Sheet1
        '
        Me.sprMissingDeductee_Sheet1.Reset()
        Me.sprMissingDeductee_Sheet1.SheetName = "Sheet1"
        Me.sprMissingDeductee_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprMissingDeductee_Sheet1.ColumnCount = 5
        Me.sprMissingDeductee_Sheet1.RowCount = 2
        Me.sprMissingDeductee_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Mark"
        Me.sprMissingDeductee_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Branch"
        Me.sprMissingDeductee_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Deductee Name"
        Me.sprMissingDeductee_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "PAN"
        Me.sprMissingDeductee_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Status"
        Me.sprMissingDeductee_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprMissingDeductee_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprMissingDeductee_Sheet1.Columns.Get(0).CellType = CheckBoxCellType2
        Me.sprMissingDeductee_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMissingDeductee_Sheet1.Columns.Get(0).Label = "Mark"
        Me.sprMissingDeductee_Sheet1.Columns.Get(1).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprMissingDeductee_Sheet1.Columns.Get(1).Label = "Branch"
        Me.sprMissingDeductee_Sheet1.Columns.Get(1).Locked = True
        Me.sprMissingDeductee_Sheet1.Columns.Get(1).Width = 115.0!
        Me.sprMissingDeductee_Sheet1.Columns.Get(2).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprMissingDeductee_Sheet1.Columns.Get(2).Label = "Deductee Name"
    End Sub
End Class
