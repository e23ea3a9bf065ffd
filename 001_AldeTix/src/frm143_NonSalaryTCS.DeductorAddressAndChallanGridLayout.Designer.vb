Partial Class frm143_NonSalaryTCS
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm143_NonSalaryTCS))
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim ComboBoxCellType1 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType2 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType3 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim DateTimeCellType4 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim ComboBoxCellType4 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim NumberCellType10 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType11 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim ComboBoxCellType5 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim NumberCellType12 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType13 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType14 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim DateTimeCellType5 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim DateTimeCellType6 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComboBoxCellType6 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Me.cboMinistryState.Items.AddRange(New Object() {"ANDAMAN AND NICOBAR ISLANDS", "ANDHRA PRADESH", "ARUNACHAL PRADESH", "ASSAM", "BIHAR", "CHANDIGARH", "CHHATISHGARH", "DADRA AND NAGAR HAVELI", "DAMAN AND DIU", "DELHI", "GOA", "GUJARAT", "HARYANA", "HIMACHAL PRADESH", "JAMMU AND KASHMIR", "JHARKHAND", "KARNATAKA", "KERALA", "LADAKH", "LAKHSWADEEP", "MADHYA PRADESH", "MAHARASHTRA", "MANIPUR", "MEGHALAYA", "MIZORAM", "NAGALAND", "ORISSA", "OTHERS", "PONDICHERRY", "PUNJAB", "RAJASTHAN", "SIKKIM", "TAMILNADU", "TELANGANA", "TRIPURA", "UTTAR PRADESH", "UTTARAKHAND", "WEST BENGAL"})
        Me.cboMinistryState.Location = New System.Drawing.Point(923, 314)
        Me.cboMinistryState.Margin = New System.Windows.Forms.Padding(4)
        Me.cboMinistryState.Name = "cboMinistryState"
        Me.cboMinistryState.Size = New System.Drawing.Size(340, 26)
        Me.cboMinistryState.TabIndex = 63
        '
        'lblOriginalReceiptNo
        '
        Me.lblOriginalReceiptNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOriginalReceiptNo.ForeColor = System.Drawing.Color.Maroon
        Me.lblOriginalReceiptNo.Location = New System.Drawing.Point(99, 628)
        Me.lblOriginalReceiptNo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblOriginalReceiptNo.Name = "lblOriginalReceiptNo"
        Me.lblOriginalReceiptNo.Size = New System.Drawing.Size(171, 25)
        Me.lblOriginalReceiptNo.TabIndex = 25
        Me.lblOriginalReceiptNo.Text = "Original Receipt No."
        Me.lblOriginalReceiptNo.Visible = False
        '
        'cboMinistry
        '
        Me.cboMinistry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMinistry.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMinistry.FormattingEnabled = True
        Me.cboMinistry.Items.AddRange(New Object() {"Agriculture", "Atomic Energy", "Fertilizers", "Chemicals and Petrochemicals", "Civil Aviation and Tourism", "Coal", "Consumer Affairs, Food and Public Distribution", "Commerce and Textiles", "Environment and Forests and Ministry of Earth Science", "External Affairs and Overseas Indian Affairs", "Finance", "Central Board of Direct Taxes", "Central Board of Excise and Customs", "Contoller of Aid Accounts and Audit", "Central Pension Accounting Office", "Food Processing Industries", "Health and Family Welfare", "Home Affairs and Development of North Eastern Region", "Human Resource Development", "Industry", "Information and Broadcasting", "Telecommunication and Information Technology", "Labour", "Law and Justice and Company Affairs", "Personnel, Public Grievances and Pensions", "Petroleum and Natural Gas", "Plannning, Statistics and Programme Implementation", "Power", "New and Renewable Energy", "Rural Development and Panchayati Raj", "Science And Technology", "Space", "Steel", "Mines", "Social Justice and Empowerment", "Tribal Affairs", "D/o Commerce (Supply Division)", "Shipping and Road Transport and Highways", "Urban Development, Urban Employment and Poverty Alleviation", "Water Resources", "President's Secretariat", "Lok Sabha Secretariat", "Rajya Sabha secretariat", "Election Commission", "Ministry of Defence (Controller General of Defence Accounts)", "Ministry of Railways", "Department of Posts", "Department of Telecommunications", "Andaman and Nicobar Islands Administration   ", "Chandigarh Administration", "Dadra and Nagar Haveli", "Goa, Daman and Diu", "Lakshadweep", "Pondicherry Administration", "Pay and Accounts Officers (Audit)", "Ministry of Non-conventional energy sources ", "Government Of NCT of Delhi ", "Others"})
        Me.cboMinistry.Location = New System.Drawing.Point(296, 343)
        Me.cboMinistry.Margin = New System.Windows.Forms.Padding(4)
        Me.cboMinistry.Name = "cboMinistry"
        Me.cboMinistry.Size = New System.Drawing.Size(340, 26)
        Me.cboMinistry.TabIndex = 65
        '
        'txtAIN
        '
        Me.txtAIN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAIN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAIN.Location = New System.Drawing.Point(296, 314)
        Me.txtAIN.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAIN.Name = "txtAIN"
        Me.txtAIN.Size = New System.Drawing.Size(338, 24)
        Me.txtAIN.TabIndex = 61
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(657, 345)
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
        Me.Label38.Location = New System.Drawing.Point(657, 318)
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
        Me.Label42.Location = New System.Drawing.Point(3, 346)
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
        Me.Label43.Location = New System.Drawing.Point(3, 317)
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
        Me.txtEmail.Location = New System.Drawing.Point(923, 268)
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
        Me.Label37.Location = New System.Drawing.Point(659, 269)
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
        Me.txtSTD.Location = New System.Drawing.Point(296, 266)
        Me.txtSTD.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSTD.MaxLength = 5
        Me.txtSTD.Name = "txtSTD"
        Me.txtSTD.Size = New System.Drawing.Size(91, 24)
        Me.txtSTD.TabIndex = 43
        '
        'txtPhone
        '
        Me.txtPhone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPhone.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPhone.Location = New System.Drawing.Point(396, 266)
        Me.txtPhone.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPhone.MaxLength = 10
        Me.txtPhone.Name = "txtPhone"
        Me.txtPhone.Size = New System.Drawing.Size(238, 24)
        Me.txtPhone.TabIndex = 44
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(3, 268)
        Me.Label35.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(199, 20)
        Me.Label35.TabIndex = 42
        Me.Label35.Text = "Country code-contact No."
        '
        'txtPIN
        '
        Me.txtPIN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPIN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPIN.Location = New System.Drawing.Point(296, 238)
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
        Me.Label33.Location = New System.Drawing.Point(4, 240)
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
        Me.cboState.Location = New System.Drawing.Point(923, 208)
        Me.cboState.Margin = New System.Windows.Forms.Padding(4)
        Me.cboState.Name = "cboState"
        Me.cboState.Size = New System.Drawing.Size(339, 26)
        Me.cboState.TabIndex = 37
        '
        'txtCity
        '
        Me.txtCity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCity.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCity.Location = New System.Drawing.Point(296, 209)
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
        Me.Label30.Location = New System.Drawing.Point(657, 212)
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
        Me.Label31.Location = New System.Drawing.Point(6, 212)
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
        Me.txtArea.Location = New System.Drawing.Point(923, 180)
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
        Me.txtRoad.Location = New System.Drawing.Point(296, 181)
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
        Me.Label28.Location = New System.Drawing.Point(657, 183)
        Me.Label28.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(117, 20)
        Me.Label28.TabIndex = 32
        Me.Label28.Text = "Area / Locality"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(6, 185)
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
        Me.txtPremise.Location = New System.Drawing.Point(923, 152)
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
        Me.txtFlatNo.Location = New System.Drawing.Point(296, 149)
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
        Me.Label26.Location = New System.Drawing.Point(657, 154)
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
        Me.Label27.Location = New System.Drawing.Point(5, 152)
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
        Me.cboLastDeductorType.Location = New System.Drawing.Point(923, 80)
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
        Me.cboDeductorType.Location = New System.Drawing.Point(296, 80)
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
        Me.lblLastDeductorType.Location = New System.Drawing.Point(657, 84)
        Me.lblLastDeductorType.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblLastDeductorType.Name = "lblLastDeductorType"
        Me.lblLastDeductorType.Size = New System.Drawing.Size(155, 20)
        Me.lblLastDeductorType.TabIndex = 24
        Me.lblLastDeductorType.Text = "Last Collector Type"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(1, 84)
        Me.Label25.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(117, 20)
        Me.Label25.TabIndex = 22
        Me.Label25.Text = "Collector Type"
        '
        'txtBranch
        '
        Me.txtBranch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBranch.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBranch.Location = New System.Drawing.Point(923, 239)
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
        Me.Label24.Location = New System.Drawing.Point(657, 241)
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
        Me.txtDeductorName.Location = New System.Drawing.Point(172, 52)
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
        Me.Label19.Location = New System.Drawing.Point(1, 54)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(144, 20)
        Me.Label19.TabIndex = 18
        Me.Label19.Text = "Name of Collector"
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
        Me.Label23.Location = New System.Drawing.Point(1320, 741)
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
        Me.Label22.Location = New System.Drawing.Point(1178, 741)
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
        Me.Label21.Location = New System.Drawing.Point(1065, 741)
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
        Me.Label20.Location = New System.Drawing.Point(1320, 720)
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
        Me.lblUnmatch.Location = New System.Drawing.Point(1298, 741)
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
        Me.Label18.Location = New System.Drawing.Point(1298, 720)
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
        Me.Label16.Location = New System.Drawing.Point(1065, 720)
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
        Me.lblPartialMAtch.Location = New System.Drawing.Point(1155, 741)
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
        Me.Label8.Location = New System.Drawing.Point(953, 741)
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
        Me.Label7.Location = New System.Drawing.Point(953, 720)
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
        Me.Label6.Location = New System.Drawing.Point(1009, 720)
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
        Me.lblMatch.Location = New System.Drawing.Point(1009, 741)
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
        Me.grpSaveTransaction.Location = New System.Drawing.Point(868, 38)
        Me.grpSaveTransaction.Margin = New System.Windows.Forms.Padding(4)
        Me.grpSaveTransaction.Name = "grpSaveTransaction"
        Me.grpSaveTransaction.Padding = New System.Windows.Forms.Padding(4)
        Me.grpSaveTransaction.Size = New System.Drawing.Size(59, 27)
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
        Me.lblOldAssesseeNo.Location = New System.Drawing.Point(688, 6)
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
        Me.txtChallanTotal.Location = New System.Drawing.Point(833, 733)
        Me.txtChallanTotal.Margin = New System.Windows.Forms.Padding(4)
        Me.txtChallanTotal.Name = "txtChallanTotal"
        Me.txtChallanTotal.Size = New System.Drawing.Size(111, 23)
        Me.txtChallanTotal.TabIndex = 42
        Me.txtChallanTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblAssesseeNo
        '
        Me.lblAssesseeNo.AutoSize = True
        Me.lblAssesseeNo.Location = New System.Drawing.Point(676, 5)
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
        Me.Label11.Location = New System.Drawing.Point(829, 718)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(119, 17)
        Me.Label11.TabIndex = 41
        Me.Label11.Text = "Challan Amt Total"
        '
        'Panel4
        '
        Me.Panel4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.sprChallan)
        Me.Panel4.Location = New System.Drawing.Point(15, 761)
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
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprChallan.TextTipAppearance = TipAppearance1
        Me.sprChallan.VisualStyles = FarPoint.Win.VisualStyles.Off
        '
        'ContextMenuChallan
        '
        Me.ContextMenuChallan.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuChallan.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EPaymentToIncomeTaxPortalToolStripMenuItem, Me.mnuDownloadChallanFilefromDIT, Me.PreviewChallanToolStripMenuItem, Me.DeleteChallanToolStripMenuItem, Me.PreviewPrintTableToolStripMenuItem1, Me.ExportToExcelToolStripMenuItem1, Me.ChallanReceivingBankMasterToolStripMenuItem, Me.RefreshReceivingBankDropdownListToolStripMenuItem, Me.VoewBINDetailsToolStripMenuItem, Me.LoadAllQuaterChallanToolStripMenuItem})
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
        'VoewBINDetailsToolStripMenuItem
        '
        Me.VoewBINDetailsToolStripMenuItem.Name = "VoewBINDetailsToolStripMenuItem"
        Me.VoewBINDetailsToolStripMenuItem.Size = New System.Drawing.Size(341, 24)
        Me.VoewBINDetailsToolStripMenuItem.Text = "View BIN Details"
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
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprChallan_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprChallan_Sheet1.ColumnCount = 30
        Me.sprChallan_Sheet1.RowCount = 5
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Match Status"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Challan ID"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Updation Mode"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Section Code"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "TCS"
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
        Me.sprChallan_Sheet1.Columns.Get(0).Width = 53.0!
        Me.sprChallan_Sheet1.Columns.Get(1).Label = "Challan ID"
        Me.sprChallan_Sheet1.Columns.Get(1).Locked = True
        Me.sprChallan_Sheet1.Columns.Get(1).Width = 56.0!
        ComboBoxCellType1.ButtonAlign = FarPoint.Win.ButtonAlign.Left
        ComboBoxCellType1.Items = New String() {"Update", "Add"}
        Me.sprChallan_Sheet1.Columns.Get(2).CellType = ComboBoxCellType1
        Me.sprChallan_Sheet1.Columns.Get(2).Label = "Updation Mode"
        Me.sprChallan_Sheet1.Columns.Get(2).Visible = False
        Me.sprChallan_Sheet1.Columns.Get(2).Width = 56.0!
        ComboBoxCellType2.ButtonAlign = FarPoint.Win.ButtonAlign.Left
        ComboBoxCellType2.Items = New String() {"1068", "1069", "1070", "1071", "1072", "1073", "1074", "1075", "1076", "1077", "1078", "1079", "1080", "1081", "1082", "1083", "1084", "1085", "1086", "1087", "1088", "1089", "1090", "1091", "1092"}
        ComboBoxCellType2.MaxDrop = 25
        Me.sprChallan_Sheet1.Columns.Get(3).CellType = ComboBoxCellType2
        Me.sprChallan_Sheet1.Columns.Get(3).Label = "Section Code"
        Me.sprChallan_Sheet1.Columns.Get(3).Locked = False
        Me.sprChallan_Sheet1.Columns.Get(3).Width = 77.0!
        Me.sprChallan_Sheet1.Columns.Get(4).Label = "TCS"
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
        DateTimeCellType4.Calendar = CType(resources.GetObject("DateTimeCellType1.Calendar"), System.Globalization.Calendar)
        DateTimeCellType4.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType4.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType4.DateDefault = New Date(2015, 1, 28, 19, 23, 30, 0)
        DateTimeCellType4.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType4.TimeDefault = New Date(2015, 1, 28, 19, 23, 30, 0)
        DateTimeCellType4.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprChallan_Sheet1.Columns.Get(14).CellType = DateTimeCellType4
        Me.sprChallan_Sheet1.Columns.Get(14).Label = "Date of Deposite"
        Me.sprChallan_Sheet1.Columns.Get(14).Width = 71.0!
        ComboBoxCellType4.ButtonAlign = FarPoint.Win.ButtonAlign.Left
        ComboBoxCellType4.Items = New String() {"100 - Advance Tax", "200 - TDS payable by taxpayer", "400 - TDS regular assessment (Raised by I. T, Dept.)"}
        ComboBoxCellType4.ListWidth = 300
        Me.sprChallan_Sheet1.Columns.Get(15).CellType = ComboBoxCellType4
        Me.sprChallan_Sheet1.Columns.Get(15).Label = "Minor Head"
        Me.sprChallan_Sheet1.Columns.Get(15).Width = 52.0!
        NumberCellType10.DecimalPlaces = 0
        NumberCellType10.MaximumValue = 100000000000.0R
        NumberCellType10.MinimumValue = 0.0R
        Me.sprChallan_Sheet1.Columns.Get(16).CellType = NumberCellType10
        Me.sprChallan_Sheet1.Columns.Get(16).Label = "Interest Corr. to Regular Statement"
        Me.sprChallan_Sheet1.Columns.Get(16).Width = 97.0!
        NumberCellType11.DecimalPlaces = 0
        NumberCellType11.MaximumValue = 1000000000000.0R
        NumberCellType11.MinimumValue = 0.0R
        Me.sprChallan_Sheet1.Columns.Get(17).CellType = NumberCellType11
        Me.sprChallan_Sheet1.Columns.Get(17).Label = "Other Corr. to Regular Statement"
        Me.sprChallan_Sheet1.Columns.Get(17).Width = 102.0!
        ComboBoxCellType5.ButtonAlign = FarPoint.Win.ButtonAlign.Left
        ComboBoxCellType5.Items = New String() {"020-Company", "021-NonCompany"}
        ComboBoxCellType5.ListWidth = 100
        Me.sprChallan_Sheet1.Columns.Get(18).CellType = ComboBoxCellType5
        Me.sprChallan_Sheet1.Columns.Get(18).Label = "Major Head"
        Me.sprChallan_Sheet1.Columns.Get(18).Locked = False
        NumberCellType12.DecimalPlaces = 2
        NumberCellType12.MaximumValue = 999999999999.99R
        NumberCellType12.MinimumValue = -9999999999.99R
        Me.sprChallan_Sheet1.Columns.Get(19).CellType = NumberCellType12
        Me.sprChallan_Sheet1.Columns.Get(19).Label = "Utilization in Current Period"
        Me.sprChallan_Sheet1.Columns.Get(19).Locked = True
        Me.sprChallan_Sheet1.Columns.Get(19).Visible = False
        Me.sprChallan_Sheet1.Columns.Get(19).Width = 89.0!
        NumberCellType13.DecimalPlaces = 2
        NumberCellType13.MaximumValue = 999999999999.99R
        NumberCellType13.MinimumValue = -9999999999.99R
        Me.sprChallan_Sheet1.Columns.Get(20).CellType = NumberCellType13
        Me.sprChallan_Sheet1.Columns.Get(20).Label = "Pending Balance"
        Me.sprChallan_Sheet1.Columns.Get(20).Locked = True
        Me.sprChallan_Sheet1.Columns.Get(20).Visible = False
        Me.sprChallan_Sheet1.Columns.Get(20).Width = 78.0!
        NumberCellType14.DecimalPlaces = 0
        NumberCellType14.MaximumValue = 1000000000000.0R
        NumberCellType14.MinimumValue = 0.0R
        Me.sprChallan_Sheet1.Columns.Get(21).CellType = NumberCellType14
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
        DateTimeCellType5.Calendar = CType(resources.GetObject("DateTimeCellType2.Calendar"), System.Globalization.Calendar)
        DateTimeCellType5.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType5.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType5.DateDefault = New Date(2015, 1, 27, 19, 9, 42, 0)
        DateTimeCellType5.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType5.TimeDefault = New Date(2015, 1, 27, 19, 9, 42, 0)
        DateTimeCellType5.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprChallan_Sheet1.Columns.Get(25).CellType = DateTimeCellType5
        Me.sprChallan_Sheet1.Columns.Get(25).Label = "Challan Date"
        Me.sprChallan_Sheet1.Columns.Get(26).CellType = TextCellType3
        Me.sprChallan_Sheet1.Columns.Get(26).Label = "Cheque No"
        DateTimeCellType6.Calendar = CType(resources.GetObject("DateTimeCellType3.Calendar"), System.Globalization.Calendar)
        DateTimeCellType6.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType6.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType6.DateDefault = New Date(2015, 1, 27, 19, 10, 8, 0)
        DateTimeCellType6.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType6.TimeDefault = New Date(2015, 1, 27, 19, 10, 8, 0)
        DateTimeCellType6.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprChallan_Sheet1.Columns.Get(27).CellType = DateTimeCellType6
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
        Me.sprChallan_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprChallan_Sheet1.RowHeader.Columns.Get(0).Width = 38.0!
        Me.sprChallan_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprChallan_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
    End Sub
End Class
