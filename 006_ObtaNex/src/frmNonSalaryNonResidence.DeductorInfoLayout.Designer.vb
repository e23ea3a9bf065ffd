Partial Public Class frmNonSalaryNonResidence
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNonSalaryNonResidence))
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Me.Label59.Location = New System.Drawing.Point(99, 468)
        Me.Label59.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(163, 20)
        Me.Label59.TabIndex = 80
        Me.Label59.Text = "Town / City / District"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.BackColor = System.Drawing.Color.Transparent
        Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.Location = New System.Drawing.Point(99, 441)
        Me.Label60.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(170, 20)
        Me.Label60.TabIndex = 76
        Me.Label60.Text = "Road / Street / Lane  "
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.BackColor = System.Drawing.Color.Transparent
        Me.Label61.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.Location = New System.Drawing.Point(99, 414)
        Me.Label61.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(67, 20)
        Me.Label61.TabIndex = 72
        Me.Label61.Text = "Flat No."
        '
        'txtPRDesignation
        '
        Me.txtPRDesignation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRDesignation.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPRDesignation.Location = New System.Drawing.Point(923, 384)
        Me.txtPRDesignation.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRDesignation.MaxLength = 20
        Me.txtPRDesignation.Name = "txtPRDesignation"
        Me.txtPRDesignation.Size = New System.Drawing.Size(338, 24)
        Me.txtPRDesignation.TabIndex = 71
        '
        'txtPRName
        '
        Me.txtPRName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPRName.Location = New System.Drawing.Point(296, 384)
        Me.txtPRName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRName.MaxLength = 75
        Me.txtPRName.Name = "txtPRName"
        Me.txtPRName.Size = New System.Drawing.Size(338, 24)
        Me.txtPRName.TabIndex = 69
        '
        'txtConsolidateHash
        '
        Me.txtConsolidateHash.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtConsolidateHash.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtConsolidateHash.Location = New System.Drawing.Point(923, 607)
        Me.txtConsolidateHash.Margin = New System.Windows.Forms.Padding(4)
        Me.txtConsolidateHash.Name = "txtConsolidateHash"
        Me.txtConsolidateHash.ReadOnly = True
        Me.txtConsolidateHash.Size = New System.Drawing.Size(339, 23)
        Me.txtConsolidateHash.TabIndex = 30
        Me.txtConsolidateHash.Visible = False
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(657, 386)
        Me.Label46.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(98, 20)
        Me.Label46.TabIndex = 70
        Me.Label46.Text = "Designation"
        '
        'txtPreviousReceiptNo
        '
        Me.txtPreviousReceiptNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPreviousReceiptNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPreviousReceiptNo.Location = New System.Drawing.Point(296, 640)
        Me.txtPreviousReceiptNo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPreviousReceiptNo.Name = "txtPreviousReceiptNo"
        Me.txtPreviousReceiptNo.ReadOnly = True
        Me.txtPreviousReceiptNo.Size = New System.Drawing.Size(338, 23)
        Me.txtPreviousReceiptNo.TabIndex = 29
        Me.txtPreviousReceiptNo.Visible = False
        '
        'txtOrgReceiptNo
        '
        Me.txtOrgReceiptNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtOrgReceiptNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOrgReceiptNo.Location = New System.Drawing.Point(296, 610)
        Me.txtOrgReceiptNo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtOrgReceiptNo.Name = "txtOrgReceiptNo"
        Me.txtOrgReceiptNo.ReadOnly = True
        Me.txtOrgReceiptNo.Size = New System.Drawing.Size(338, 23)
        Me.txtOrgReceiptNo.TabIndex = 28
        Me.txtOrgReceiptNo.Visible = False
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.BackColor = System.Drawing.Color.Transparent
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(4, 386)
        Me.Label47.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(253, 20)
        Me.Label47.TabIndex = 68
        Me.Label47.Text = "Name of Person Responsible"
        '
        'lblConsolidateHash
        '
        Me.lblConsolidateHash.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConsolidateHash.ForeColor = System.Drawing.Color.Maroon
        Me.lblConsolidateHash.Location = New System.Drawing.Point(657, 607)
        Me.lblConsolidateHash.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblConsolidateHash.Name = "lblConsolidateHash"
        Me.lblConsolidateHash.Size = New System.Drawing.Size(201, 25)
        Me.lblConsolidateHash.TabIndex = 27
        Me.lblConsolidateHash.Text = "Consolidate Hash Code"
        Me.lblConsolidateHash.Visible = False
        '
        'txtMinistryOther
        '
        Me.txtMinistryOther.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMinistryOther.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMinistryOther.Location = New System.Drawing.Point(923, 353)
        Me.txtMinistryOther.Margin = New System.Windows.Forms.Padding(4)
        Me.txtMinistryOther.MaxLength = 150
        Me.txtMinistryOther.Name = "txtMinistryOther"
        Me.txtMinistryOther.Size = New System.Drawing.Size(338, 24)
        Me.txtMinistryOther.TabIndex = 67
        '
        'lblPreviousReceiptNo
        '
        Me.lblPreviousReceiptNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPreviousReceiptNo.ForeColor = System.Drawing.Color.Maroon
        Me.lblPreviousReceiptNo.Location = New System.Drawing.Point(99, 640)
        Me.lblPreviousReceiptNo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPreviousReceiptNo.Name = "lblPreviousReceiptNo"
        Me.lblPreviousReceiptNo.Size = New System.Drawing.Size(181, 25)
        Me.lblPreviousReceiptNo.TabIndex = 26
        Me.lblPreviousReceiptNo.Text = "Previous Receipt No."
        Me.lblPreviousReceiptNo.Visible = False
        '
        'cboMinistryState
        '
        Me.cboMinistryState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMinistryState.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMinistryState.FormattingEnabled = True
        Me.cboMinistryState.Items.AddRange(New Object() {"ANDAMAN AND NICOBAR ISLANDS", "ANDHRA PRADESH", "ARUNACHAL PRADESH", "ASSAM", "BIHAR", "CHANDIGARH", "CHHATISHGARH", "DADRA AND NAGAR HAVELI", "DAMAN AND DIU", "DELHI", "GOA", "GUJARAT", "HARYANA", "HIMACHAL PRADESH", "JAMMU AND KASHMIR", "JHARKHAND", "KARNATAKA", "KERALA", "LADAKH", "LAKHSWADEEP", "MADHYA PRADESH", "MAHARASHTRA", "MANIPUR", "MEGHALAYA", "MIZORAM", "NAGALAND", "ORISSA", "OTHERS", "PONDICHERRY", "PUNJAB", "RAJASTHAN", "SIKKIM", "TAMILNADU", "TELANGANA", "TRIPURA", "UTTAR PRADESH", "UTTARAKHAND", "WEST BENGAL"})
        Me.cboMinistryState.Location = New System.Drawing.Point(923, 326)
        Me.cboMinistryState.Margin = New System.Windows.Forms.Padding(4)
        Me.cboMinistryState.Name = "cboMinistryState"
        Me.cboMinistryState.Size = New System.Drawing.Size(340, 26)
        Me.cboMinistryState.TabIndex = 63
        '
        'lblOriginalReceiptNo
        '
        Me.lblOriginalReceiptNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOriginalReceiptNo.ForeColor = System.Drawing.Color.Maroon
        Me.lblOriginalReceiptNo.Location = New System.Drawing.Point(99, 610)
        Me.lblOriginalReceiptNo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblOriginalReceiptNo.Name = "lblOriginalReceiptNo"
        Me.lblOriginalReceiptNo.Size = New System.Drawing.Size(171, 25)
        Me.lblOriginalReceiptNo.TabIndex = 25
        Me.lblOriginalReceiptNo.Text = "Original Receipt No."
        Me.lblOriginalReceiptNo.Visible = False
        '
        'txtDDORegNo
        '
        Me.txtDDORegNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDDORegNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDDORegNo.Location = New System.Drawing.Point(923, 299)
        Me.txtDDORegNo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDDORegNo.MaxLength = 10
        Me.txtDDORegNo.Name = "txtDDORegNo"
        Me.txtDDORegNo.Size = New System.Drawing.Size(338, 24)
        Me.txtDDORegNo.TabIndex = 59
        '
        'txtPAORegNo
        '
        Me.txtPAORegNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPAORegNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPAORegNo.Location = New System.Drawing.Point(923, 272)
        Me.txtPAORegNo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPAORegNo.MaxLength = 7
        Me.txtPAORegNo.Name = "txtPAORegNo"
        Me.txtPAORegNo.Size = New System.Drawing.Size(338, 24)
        Me.txtPAORegNo.TabIndex = 55
        '
        'cboMinistry
        '
        Me.cboMinistry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMinistry.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMinistry.FormattingEnabled = True
        Me.cboMinistry.Items.AddRange(New Object() {"Agriculture", "Atomic Energy", "Fertilizers", "Chemicals and Petrochemicals", "Civil Aviation and Tourism", "Coal", "Consumer Affairs, Food and Public Distribution", "Commerce and Textiles", "Environment and Forests and Ministry of Earth Science", "External Affairs and Overseas Indian Affairs", "Finance", "Central Board of Direct Taxes", "Central Board of Excise and Customs", "Contoller of Aid Accounts and Audit", "Central Pension Accounting Office", "Food Processing Industries", "Health and Family Welfare", "Home Affairs and Development of North Eastern Region", "Human Resource Development", "Industry", "Information and Broadcasting", "Telecommunication and Information Technology", "Labour", "Law and Justice and Company Affairs", "Personnel, Public Grievances and Pensions", "Petroleum and Natural Gas", "Plannning, Statistics and Programme Implementation", "Power", "New and Renewable Energy", "Rural Development and Panchayati Raj", "Science And Technology", "Space", "Steel", "Mines", "Social Justice and Empowerment", "Tribal Affairs", "D/o Commerce (Supply Division)", "Shipping and Road Transport and Highways", "Urban Development, Urban Employment and Poverty Alleviation", "Water Resources", "President's Secretariat", "Lok Sabha Secretariat", "Rajya Sabha secretariat", "Election Commission", "Ministry of Defence (Controller General of Defence Accounts)", "Ministry of Railways", "Department of Posts", "Department of Telecommunications", "Andaman and Nicobar Islands Administration   ", "Chandigarh Administration", "Dadra and Nagar Haveli", "Goa, Daman and Diu", "Lakshadweep", "Pondicherry Administration", "Pay and Accounts Officers (Audit)", "Ministry of Non-conventional energy sources ", "Government Of NCT of Delhi ", "Others"})
        Me.cboMinistry.Location = New System.Drawing.Point(296, 353)
        Me.cboMinistry.Margin = New System.Windows.Forms.Padding(4)
        Me.cboMinistry.Name = "cboMinistry"
        Me.cboMinistry.Size = New System.Drawing.Size(340, 26)
        Me.cboMinistry.TabIndex = 65
        '
        'txtAIN
        '
        Me.txtAIN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAIN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAIN.Location = New System.Drawing.Point(296, 326)
        Me.txtAIN.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAIN.Name = "txtAIN"
        Me.txtAIN.Size = New System.Drawing.Size(338, 24)
        Me.txtAIN.TabIndex = 61
        '
        'txtDDOCode
        '
        Me.txtDDOCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDDOCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDDOCode.Location = New System.Drawing.Point(296, 299)
        Me.txtDDOCode.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDDOCode.MaxLength = 20
        Me.txtDDOCode.Name = "txtDDOCode"
        Me.txtDDOCode.Size = New System.Drawing.Size(338, 24)
        Me.txtDDOCode.TabIndex = 57
        '
        'txtPAOCode
        '
        Me.txtPAOCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPAOCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPAOCode.Location = New System.Drawing.Point(296, 272)
        Me.txtPAOCode.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPAOCode.MaxLength = 20
        Me.txtPAOCode.Name = "txtPAOCode"
        Me.txtPAOCode.Size = New System.Drawing.Size(338, 24)
        Me.txtPAOCode.TabIndex = 53
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(657, 356)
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
        Me.Label38.Location = New System.Drawing.Point(657, 330)
        Me.Label38.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(161, 20)
        Me.Label38.TabIndex = 62
        Me.Label38.Text = "Ministry State Name"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(657, 302)
        Me.Label40.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(160, 20)
        Me.Label40.TabIndex = 58
        Me.Label40.Text = "DDO Rgistration No"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(657, 274)
        Me.Label41.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(169, 20)
        Me.Label41.TabIndex = 54
        Me.Label41.Text = "PAO Registration No."
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(3, 357)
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
        Me.Label43.Location = New System.Drawing.Point(3, 329)
        Me.Label43.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(223, 20)
        Me.Label43.TabIndex = 60
        Me.Label43.Text = "AIN Code of PAO/TO/CDDO"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(3, 302)
        Me.Label44.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(92, 20)
        Me.Label44.TabIndex = 56
        Me.Label44.Text = "DDO Code"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.BackColor = System.Drawing.Color.Transparent
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(3, 274)
        Me.Label45.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(88, 20)
        Me.Label45.TabIndex = 52
        Me.Label45.Text = "PAO Code"
        '
        'txtAltEmail
        '
        Me.txtAltEmail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAltEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAltEmail.Location = New System.Drawing.Point(923, 245)
        Me.txtAltEmail.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAltEmail.MaxLength = 75
        Me.txtAltEmail.Name = "txtAltEmail"
        Me.txtAltEmail.Size = New System.Drawing.Size(338, 24)
        Me.txtAltEmail.TabIndex = 51
        '
        'txtEmail
        '
        Me.txtEmail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmail.Location = New System.Drawing.Point(296, 245)
        Me.txtEmail.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEmail.MaxLength = 75
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(338, 24)
        Me.txtEmail.TabIndex = 49
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(657, 247)
        Me.Label36.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(123, 20)
        Me.Label36.TabIndex = 50
        Me.Label36.Text = "Alternate Email"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(5, 247)
        Me.Label37.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(51, 20)
        Me.Label37.TabIndex = 48
        Me.Label37.Text = "Email"
        '
        'txtAltPhone
        '
        Me.txtAltPhone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAltPhone.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAltPhone.Location = New System.Drawing.Point(1023, 218)
        Me.txtAltPhone.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAltPhone.MaxLength = 10
        Me.txtAltPhone.Name = "txtAltPhone"
        Me.txtAltPhone.Size = New System.Drawing.Size(238, 24)
        Me.txtAltPhone.TabIndex = 47
        '
        'txtAltSTD
        '
        Me.txtAltSTD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAltSTD.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAltSTD.Location = New System.Drawing.Point(923, 218)
        Me.txtAltSTD.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAltSTD.MaxLength = 5
        Me.txtAltSTD.Name = "txtAltSTD"
        Me.txtAltSTD.Size = New System.Drawing.Size(91, 24)
        Me.txtAltSTD.TabIndex = 46
        '
        'txtSTD
        '
        Me.txtSTD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSTD.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSTD.Location = New System.Drawing.Point(296, 218)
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
        Me.txtPhone.Location = New System.Drawing.Point(396, 218)
        Me.txtPhone.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPhone.MaxLength = 10
        Me.txtPhone.Name = "txtPhone"
        Me.txtPhone.Size = New System.Drawing.Size(238, 24)
        Me.txtPhone.TabIndex = 44
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(657, 220)
        Me.Label34.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(183, 20)
        Me.Label34.TabIndex = 45
        Me.Label34.Text = "Alternate telephone No."
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(3, 220)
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
        Me.cboAddressChange.Location = New System.Drawing.Point(923, 191)
        Me.cboAddressChange.Margin = New System.Windows.Forms.Padding(4)
        Me.cboAddressChange.Name = "cboAddressChange"
        Me.cboAddressChange.Size = New System.Drawing.Size(339, 26)
        Me.cboAddressChange.TabIndex = 41
        '
        'txtPIN
        '
        Me.txtPIN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPIN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPIN.Location = New System.Drawing.Point(296, 191)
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
        Me.Label32.Location = New System.Drawing.Point(657, 194)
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
        Me.Label33.Location = New System.Drawing.Point(4, 193)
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
        Me.cboState.Location = New System.Drawing.Point(923, 164)
        Me.cboState.Margin = New System.Windows.Forms.Padding(4)
        Me.cboState.Name = "cboState"
        Me.cboState.Size = New System.Drawing.Size(339, 26)
        Me.cboState.TabIndex = 37
        '
        'txtCity
        '
        Me.txtCity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCity.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCity.Location = New System.Drawing.Point(296, 164)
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
        Me.Label30.Location = New System.Drawing.Point(657, 167)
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
        Me.Label31.Location = New System.Drawing.Point(3, 166)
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
        Me.txtArea.Location = New System.Drawing.Point(923, 137)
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
        Me.txtRoad.Location = New System.Drawing.Point(296, 137)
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
        Me.Label28.Location = New System.Drawing.Point(657, 139)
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
        Me.Label29.Location = New System.Drawing.Point(3, 139)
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
        Me.txtPremise.Location = New System.Drawing.Point(923, 110)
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
        Me.txtFlatNo.Location = New System.Drawing.Point(296, 110)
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
        Me.Label26.Location = New System.Drawing.Point(657, 112)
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
        Me.Label27.Location = New System.Drawing.Point(3, 112)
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
        Me.cboLastDeductorType.Location = New System.Drawing.Point(923, 79)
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
        Me.cboDeductorType.Location = New System.Drawing.Point(296, 79)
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
        Me.lblLastDeductorType.Location = New System.Drawing.Point(657, 82)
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
        Me.Label25.Location = New System.Drawing.Point(1, 82)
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
        Me.Label15.Location = New System.Drawing.Point(653, 26)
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
        Me.Label23.Location = New System.Drawing.Point(1275, 705)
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
        Me.Label22.Location = New System.Drawing.Point(1133, 705)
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
        Me.Label21.Location = New System.Drawing.Point(1020, 705)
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
        Me.Label20.Location = New System.Drawing.Point(1275, 684)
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
        Me.lblUnmatch.Location = New System.Drawing.Point(1253, 705)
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
        Me.Label18.Location = New System.Drawing.Point(1253, 684)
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
        Me.Label16.Location = New System.Drawing.Point(1020, 684)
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
        Me.lblPartialMAtch.Location = New System.Drawing.Point(1113, 705)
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
        Me.Label8.Location = New System.Drawing.Point(908, 705)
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
        Me.Label7.Location = New System.Drawing.Point(908, 684)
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
        Me.Label6.Location = New System.Drawing.Point(1001, 684)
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
        Me.lblMatch.Location = New System.Drawing.Point(1001, 705)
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
        Me.lblOldAssesseeNo.Location = New System.Drawing.Point(1496, 115)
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
        Me.txtChallanTotal.Location = New System.Drawing.Point(788, 697)
        Me.txtChallanTotal.Margin = New System.Windows.Forms.Padding(4)
        Me.txtChallanTotal.Name = "txtChallanTotal"
        Me.txtChallanTotal.Size = New System.Drawing.Size(111, 23)
        Me.txtChallanTotal.TabIndex = 42
        Me.txtChallanTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblAssesseeNo
        '
        Me.lblAssesseeNo.AutoSize = True
        Me.lblAssesseeNo.Location = New System.Drawing.Point(1383, 41)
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
        Me.Label11.Location = New System.Drawing.Point(784, 682)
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
        Me.Panel4.Location = New System.Drawing.Point(8, 730)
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
        Me.ContextMenuChallan.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EPaymentToolStripMenuItem, Me.EPaymentChromeToolStripMenuItem, Me.EPaymentWebbrowserToolStripMenuItem, Me.EPaymentToIncomeTaxPortalToolStripMenuItem, Me.DownloadChallanFileUsingChromeToolStripMenuItem, Me.mnuDownloadChallanFilefromDIT, Me.DownloadChallanFileExternallyWithIEToolStripMenuItem, Me.PreviewChallanToolStripMenuItem, Me.DeleteChallanToolStripMenuItem, Me.PreviewPrintTableToolStripMenuItem1, Me.ExportToExcelToolStripMenuItem1, Me.ChallanReceivingBankMasterToolStripMenuItem, Me.RefreshReceivingBankDropdownListToolStripMenuItem, Me.ViewBINDetailsToolStripMenuItem})
        Me.ContextMenuChallan.Name = "ContextMenuChallan"
        Me.ContextMenuChallan.Size = New System.Drawing.Size(355, 340)
        '
        'EPaymentToolStripMenuItem
        '
        Me.EPaymentToolStripMenuItem.Name = "EPaymentToolStripMenuItem"
        Me.EPaymentToolStripMenuItem.Size = New System.Drawing.Size(354, 24)
        Me.EPaymentToolStripMenuItem.Text = "E-Payment - IE (NSDL)"
        Me.EPaymentToolStripMenuItem.Visible = False
        '
        'EPaymentChromeToolStripMenuItem
        '
        Me.EPaymentChromeToolStripMenuItem.Name = "EPaymentChromeToolStripMenuItem"
        Me.EPaymentChromeToolStripMenuItem.Size = New System.Drawing.Size(354, 24)

    End Sub

End Class
