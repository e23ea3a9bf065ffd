Partial Class frmAssesseeIndex
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAssesseeIndex))
        Me.Label105.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(66, 20)
        Me.Label105.TabIndex = 52
        Me.Label105.Text = "Fax No."
        '
        'cboWard
        '
        Me.cboWard.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cboWard.FormattingEnabled = True
        Me.cboWard.Location = New System.Drawing.Point(280, 330)
        Me.cboWard.Margin = New System.Windows.Forms.Padding(4)
        Me.cboWard.Name = "cboWard"
        Me.cboWard.Size = New System.Drawing.Size(105, 28)
        Me.cboWard.TabIndex = 62
        Me.ToolTip1.SetToolTip(Me.cboWard, "Ward / TDS Circle")
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        Me.Label104.Location = New System.Drawing.Point(228, 335)
        Me.Label104.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(49, 20)
        Me.Label104.TabIndex = 61
        Me.Label104.Text = "Ward"
        '
        'cboGender
        '
        Me.cboGender.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cboGender.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGender.FormattingEnabled = True
        Me.cboGender.Items.AddRange(New Object() {"Male", "Female"})
        Me.cboGender.Location = New System.Drawing.Point(140, 330)
        Me.cboGender.Margin = New System.Windows.Forms.Padding(4)
        Me.cboGender.Name = "cboGender"
        Me.cboGender.Size = New System.Drawing.Size(85, 28)
        Me.cboGender.TabIndex = 60
        Me.ToolTip1.SetToolTip(Me.cboGender, "Gender : Male / Female")
        '
        'Label103
        '
        Me.Label103.AutoSize = True
        Me.Label103.Location = New System.Drawing.Point(11, 337)
        Me.Label103.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(64, 20)
        Me.Label103.TabIndex = 59
        Me.Label103.Text = "Gender"
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.Location = New System.Drawing.Point(469, 73)
        Me.Label102.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(145, 20)
        Me.Label102.TabIndex = 56
        Me.Label102.Text = "Alternate Email ID"
        '
        'txtEmail2
        '
        Me.txtEmail2.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtEmail2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmail2.Location = New System.Drawing.Point(631, 69)
        Me.txtEmail2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEmail2.Name = "txtEmail2"
        Me.txtEmail2.Size = New System.Drawing.Size(246, 26)
        Me.txtEmail2.TabIndex = 57
        Me.ToolTip1.SetToolTip(Me.txtEmail2, "Alternate Email ID")
        '
        'txtEmail1
        '
        Me.txtEmail1.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtEmail1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmail1.Location = New System.Drawing.Point(140, 69)
        Me.txtEmail1.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEmail1.Name = "txtEmail1"
        Me.txtEmail1.Size = New System.Drawing.Size(246, 26)
        Me.txtEmail1.TabIndex = 55
        Me.ToolTip1.SetToolTip(Me.txtEmail1, "Email ID")
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.Location = New System.Drawing.Point(12, 73)
        Me.Label101.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(73, 20)
        Me.Label101.TabIndex = 54
        Me.Label101.Text = "Email ID"
        '
        'txtMobile2
        '
        Me.txtMobile2.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtMobile2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMobile2.Location = New System.Drawing.Point(267, 41)
        Me.txtMobile2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtMobile2.Name = "txtMobile2"
        Me.txtMobile2.Size = New System.Drawing.Size(119, 26)
        Me.txtMobile2.TabIndex = 51
        Me.ToolTip1.SetToolTip(Me.txtMobile2, "Mobile No. 2")
        '
        'txtMobile1
        '
        Me.txtMobile1.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtMobile1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMobile1.Location = New System.Drawing.Point(140, 41)
        Me.txtMobile1.Margin = New System.Windows.Forms.Padding(4)
        Me.txtMobile1.Name = "txtMobile1"
        Me.txtMobile1.Size = New System.Drawing.Size(122, 26)
        Me.txtMobile1.TabIndex = 50
        Me.ToolTip1.SetToolTip(Me.txtMobile1, "Mobile No. 1")
        '
        'Label99
        '
        Me.Label99.AutoSize = True
        Me.Label99.Location = New System.Drawing.Point(12, 44)
        Me.Label99.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(88, 20)
        Me.Label99.TabIndex = 49
        Me.Label99.Text = "Mobile No."
        '
        'txtPhone2
        '
        Me.txtPhone2.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPhone2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPhone2.Location = New System.Drawing.Point(704, 12)
        Me.txtPhone2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPhone2.Name = "txtPhone2"
        Me.txtPhone2.Size = New System.Drawing.Size(173, 26)
        Me.txtPhone2.TabIndex = 48
        Me.ToolTip1.SetToolTip(Me.txtPhone2, "Alternate Phone Number")
        '
        'txtSTD2
        '
        Me.txtSTD2.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSTD2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSTD2.Location = New System.Drawing.Point(631, 12)
        Me.txtSTD2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSTD2.Name = "txtSTD2"
        Me.txtSTD2.Size = New System.Drawing.Size(65, 26)
        Me.txtSTD2.TabIndex = 47
        Me.ToolTip1.SetToolTip(Me.txtSTD2, "STD Code")
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.Location = New System.Drawing.Point(469, 16)
        Me.Label98.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(128, 20)
        Me.Label98.TabIndex = 46
        Me.Label98.Text = "Alternate Phone"
        '
        'txtPhone1
        '
        Me.txtPhone1.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPhone1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPhone1.Location = New System.Drawing.Point(200, 12)
        Me.txtPhone1.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPhone1.Name = "txtPhone1"
        Me.txtPhone1.Size = New System.Drawing.Size(186, 26)
        Me.txtPhone1.TabIndex = 45
        Me.ToolTip1.SetToolTip(Me.txtPhone1, "Phone Number")
        '
        'txtSTD1
        '
        Me.txtSTD1.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSTD1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSTD1.Location = New System.Drawing.Point(140, 12)
        Me.txtSTD1.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSTD1.Name = "txtSTD1"
        Me.txtSTD1.Size = New System.Drawing.Size(54, 26)
        Me.txtSTD1.TabIndex = 44
        Me.ToolTip1.SetToolTip(Me.txtSTD1, "STD Code")
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.Location = New System.Drawing.Point(12, 16)
        Me.Label97.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(56, 20)
        Me.Label97.TabIndex = 43
        Me.Label97.Text = "Phone"
        '
        'cboState
        '
        Me.cboState.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cboState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboState.DropDownWidth = 300
        Me.cboState.FormattingEnabled = True
        Me.cboState.Items.AddRange(New Object() {"ANDAMAN AND NICOBAR ISLANDS", "ANDHRA PRADESH", "ARUNACHAL PRADESH", "ASSAM", "BIHAR", "CHANDIGARH", "DADRA AND NAGAR HAVELI", "DAMAN AND DIU", "DELHI", "GOA", "GUJARAT", "HARYANA", "HIMACHAL PRADESH", "JAMMU AND KASHMIR", "KARNATAKA", "KERALA", "LADAKH", "LAKHSWADEEP", "MADHYA PRADESH", "MAHARASHTRA", "MANIPUR", "MEGHALAYA", "MIZORAM", "NAGALAND", "ORISSA", "PONDICHERRY", "PUNJAB", "RAJASTHAN", "SIKKIM", "TAMILNADU", "TELANGANA", "TRIPURA", "UTTAR PRADESH", "WEST BENGAL", "CHHATISHGARH", "UTTARAKHAND", "JHARKHAND", "ODISHA"})
        Me.cboState.Location = New System.Drawing.Point(631, 91)
        Me.cboState.Margin = New System.Windows.Forms.Padding(4)
        Me.cboState.Name = "cboState"
        Me.cboState.Size = New System.Drawing.Size(257, 28)
        Me.cboState.TabIndex = 41
        Me.ToolTip1.SetToolTip(Me.cboState, "State")
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.Location = New System.Drawing.Point(471, 96)
        Me.Label96.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(48, 20)
        Me.Label96.TabIndex = 40
        Me.Label96.Text = "State"
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.Location = New System.Drawing.Point(11, 95)
        Me.Label95.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(33, 20)
        Me.Label95.TabIndex = 38
        Me.Label95.Text = "Pin"
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.Location = New System.Drawing.Point(471, 67)
        Me.Label94.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(64, 20)
        Me.Label94.TabIndex = 36
        Me.Label94.Text = "District"
        '
        'txtDistrict
        '
        Me.txtDistrict.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtDistrict.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDistrict.Location = New System.Drawing.Point(631, 63)
        Me.txtDistrict.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDistrict.Name = "txtDistrict"
        Me.txtDistrict.Size = New System.Drawing.Size(257, 26)
        Me.txtDistrict.TabIndex = 37
        Me.ToolTip1.SetToolTip(Me.txtDistrict, "District")
        '
        'txtCity
        '
        Me.txtCity.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtCity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCity.Location = New System.Drawing.Point(140, 63)
        Me.txtCity.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCity.Name = "txtCity"
        Me.txtCity.Size = New System.Drawing.Size(246, 26)
        Me.txtCity.TabIndex = 35
        Me.ToolTip1.SetToolTip(Me.txtCity, "Town / City")
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.Location = New System.Drawing.Point(11, 67)
        Me.Label93.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(38, 20)
        Me.Label93.TabIndex = 34
        Me.Label93.Text = "City"
        '
        'txtArea
        '
        Me.txtArea.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtArea.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtArea.Location = New System.Drawing.Point(631, 35)
        Me.txtArea.Margin = New System.Windows.Forms.Padding(4)
        Me.txtArea.Name = "txtArea"
        Me.txtArea.Size = New System.Drawing.Size(257, 26)
        Me.txtArea.TabIndex = 33
        Me.ToolTip1.SetToolTip(Me.txtArea, "Area / Locality")
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.Location = New System.Drawing.Point(471, 38)
        Me.Label92.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(123, 20)
        Me.Label92.TabIndex = 32
        Me.Label92.Text = "Area / Location"
        '
        'txtRoad
        '
        Me.txtRoad.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtRoad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRoad.Location = New System.Drawing.Point(140, 35)
        Me.txtRoad.Margin = New System.Windows.Forms.Padding(4)
        Me.txtRoad.Name = "txtRoad"
        Me.txtRoad.Size = New System.Drawing.Size(246, 26)
        Me.txtRoad.TabIndex = 31
        Me.ToolTip1.SetToolTip(Me.txtRoad, "Road/ Street No.")
        '
        'txtPremises
        '
        Me.txtPremises.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPremises.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPremises.Location = New System.Drawing.Point(631, 6)
        Me.txtPremises.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPremises.Name = "txtPremises"
        Me.txtPremises.Size = New System.Drawing.Size(258, 26)
        Me.txtPremises.TabIndex = 29
        Me.ToolTip1.SetToolTip(Me.txtPremises, "Name of Premises")
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Location = New System.Drawing.Point(471, 10)
        Me.Label90.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(148, 20)
        Me.Label90.TabIndex = 28
        Me.Label90.Text = "Name of Premises"
        '
        'txtFlat
        '
        Me.txtFlat.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtFlat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFlat.Location = New System.Drawing.Point(140, 5)
        Me.txtFlat.Margin = New System.Windows.Forms.Padding(4)
        Me.txtFlat.Name = "txtFlat"
        Me.txtFlat.Size = New System.Drawing.Size(246, 26)
        Me.txtFlat.TabIndex = 27
        Me.ToolTip1.SetToolTip(Me.txtFlat, "Flat No.")
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Location = New System.Drawing.Point(9, 10)
        Me.Label89.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(67, 20)
        Me.Label89.TabIndex = 26
        Me.Label89.Text = "Flat No."
        '
        'cboCategoryMain
        '
        Me.cboCategoryMain.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cboCategoryMain.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCategoryMain.FormattingEnabled = True
        Me.cboCategoryMain.Items.AddRange(New Object() {"TDS", "TCS", "TDS-TCS", "AIR", "Other"})
        Me.cboCategoryMain.Location = New System.Drawing.Point(631, 167)
        Me.cboCategoryMain.Margin = New System.Windows.Forms.Padding(4)
        Me.cboCategoryMain.Name = "cboCategoryMain"
        Me.cboCategoryMain.Size = New System.Drawing.Size(257, 28)
        Me.cboCategoryMain.TabIndex = 27
        Me.ToolTip1.SetToolTip(Me.cboCategoryMain, "Category of Assessee")
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Location = New System.Drawing.Point(473, 169)
        Me.Label88.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(76, 20)
        Me.Label88.TabIndex = 26
        Me.Label88.Text = "Category"
        '
        'txtBranchName
        '
        Me.txtBranchName.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtBranchName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBranchName.Location = New System.Drawing.Point(140, 165)
        Me.txtBranchName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtBranchName.MaxLength = 125
        Me.txtBranchName.Name = "txtBranchName"
        Me.txtBranchName.Size = New System.Drawing.Size(246, 26)
        Me.txtBranchName.TabIndex = 25
        Me.ToolTip1.SetToolTip(Me.txtBranchName, "Branch Name")
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Location = New System.Drawing.Point(11, 168)
        Me.Label87.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(112, 20)
        Me.Label87.TabIndex = 24
        Me.Label87.Text = "Branch Name"
        '
        'txtOfficeName
        '
        Me.txtOfficeName.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtOfficeName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOfficeName.Location = New System.Drawing.Point(140, 136)
        Me.txtOfficeName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtOfficeName.MaxLength = 125
        Me.txtOfficeName.Name = "txtOfficeName"
        Me.txtOfficeName.Size = New System.Drawing.Size(489, 26)
        Me.txtOfficeName.TabIndex = 21
        Me.ToolTip1.SetToolTip(Me.txtOfficeName, "Office Name")
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Location = New System.Drawing.Point(11, 83)
        Me.Label83.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(53, 20)
        Me.Label83.TabIndex = 16
        Me.Label83.Text = "Name"
        '
        'grpReturnStatus
        '
        Me.grpReturnStatus.BackColor = System.Drawing.Color.Transparent
        Me.grpReturnStatus.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.grpReturnStatus.Controls.Add(Me.Label47)
        Me.grpReturnStatus.Controls.Add(Me.lnkForm16MergeUtility)
        Me.grpReturnStatus.Controls.Add(Me.Label45)
        Me.grpReturnStatus.Controls.Add(Me.lblNA)
        Me.grpReturnStatus.Controls.Add(Me.lnkRegisterTAN)
        Me.grpReturnStatus.Controls.Add(Me.lnkOnlineFiling)
        Me.grpReturnStatus.Controls.Add(Me.LinkLabel2)
        Me.grpReturnStatus.Controls.Add(Me.Label7)
        Me.grpReturnStatus.Controls.Add(Me.Label6)
        Me.grpReturnStatus.Controls.Add(Me.Label253)
        Me.grpReturnStatus.Controls.Add(Me.lbl24GRMar)
        Me.grpReturnStatus.Controls.Add(Me.lbl24GRFeb)
        Me.grpReturnStatus.Controls.Add(Me.lbl27EQ4)
        Me.grpReturnStatus.Controls.Add(Me.Label117)
        Me.grpReturnStatus.Controls.Add(Me.lbl24GRJan)
        Me.grpReturnStatus.Controls.Add(Me.lbl24GRDec)
        Me.grpReturnStatus.Controls.Add(Me.lbl27EQ1)
        Me.grpReturnStatus.Controls.Add(Me.lbl24GRNov)
        Me.grpReturnStatus.Controls.Add(Me.lbl24GROct)
        Me.grpReturnStatus.Controls.Add(Me.lbl27EQ2)
        Me.grpReturnStatus.Controls.Add(Me.lbl24GMar)
        Me.grpReturnStatus.Controls.Add(Me.lbl24GFeb)
        Me.grpReturnStatus.Controls.Add(Me.lbl27EQ3)
        Me.grpReturnStatus.Controls.Add(Me.lbl24GJan)
        Me.grpReturnStatus.Controls.Add(Me.lbl24GDec)
        Me.grpReturnStatus.Controls.Add(Me.lbl24GNov)
        Me.grpReturnStatus.Controls.Add(Me.lbl24GOct)
        Me.grpReturnStatus.Controls.Add(Me.lbl24GRSep)
        Me.grpReturnStatus.Controls.Add(Me.lbl24GRAug)
        Me.grpReturnStatus.Controls.Add(Me.lbl24GRJul)
        Me.grpReturnStatus.Controls.Add(Me.lbl24GRJun)
        Me.grpReturnStatus.Controls.Add(Me.lbl24GRMay)
        Me.grpReturnStatus.Controls.Add(Me.lbl24GRApr)
        Me.grpReturnStatus.Controls.Add(Me.lbl24GSep)
        Me.grpReturnStatus.Controls.Add(Me.lbl24GAug)
        Me.grpReturnStatus.Controls.Add(Me.lbl24GJul)
        Me.grpReturnStatus.Controls.Add(Me.lbl24GJun)
        Me.grpReturnStatus.Controls.Add(Me.lbl24GMay)
        Me.grpReturnStatus.Controls.Add(Me.lbl24GApr)
        Me.grpReturnStatus.Controls.Add(Me.Label218)
        Me.grpReturnStatus.Controls.Add(Me.Label219)
        Me.grpReturnStatus.Controls.Add(Me.Label220)
        Me.grpReturnStatus.Controls.Add(Me.Label217)
        Me.grpReturnStatus.Controls.Add(Me.Label221)
        Me.grpReturnStatus.Controls.Add(Me.Label222)
        Me.grpReturnStatus.Controls.Add(Me.Label210)
        Me.grpReturnStatus.Controls.Add(Me.Label209)
        Me.grpReturnStatus.Controls.Add(Me.Label208)
        Me.grpReturnStatus.Controls.Add(Me.Label207)
        Me.grpReturnStatus.Controls.Add(Me.Label206)
        Me.grpReturnStatus.Controls.Add(Me.Label77)
        Me.grpReturnStatus.Controls.Add(Me.Label163)
        Me.grpReturnStatus.Controls.Add(Me.Label122)
        Me.grpReturnStatus.Controls.Add(Me.Label123)
        Me.grpReturnStatus.Controls.Add(Me.Label124)
        Me.grpReturnStatus.Controls.Add(Me.Label125)
        Me.grpReturnStatus.Controls.Add(Me.lblNotAssign)
        Me.grpReturnStatus.Controls.Add(Me.Label161)
        Me.grpReturnStatus.Controls.Add(Me.lblRevised)
        Me.grpReturnStatus.Controls.Add(Me.Label159)
        Me.grpReturnStatus.Controls.Add(Me.lblRetFiled)
        Me.grpReturnStatus.Controls.Add(Me.lbl27EQ4R)
        Me.grpReturnStatus.Controls.Add(Me.lbl27EQ3R)
        Me.grpReturnStatus.Controls.Add(Me.lbl27EQ2R)
        Me.grpReturnStatus.Controls.Add(Me.lbl27EQ1R)
        Me.grpReturnStatus.Controls.Add(Me.lbl27Q4R)
        Me.grpReturnStatus.Controls.Add(Me.lbl27Q3R)
        Me.grpReturnStatus.Controls.Add(Me.lbl27Q2R)
        Me.grpReturnStatus.Controls.Add(Me.lbl27Q1R)
        Me.grpReturnStatus.Controls.Add(Me.lbl26Q4R)
        Me.grpReturnStatus.Controls.Add(Me.lbl26Q3R)
        Me.grpReturnStatus.Controls.Add(Me.lbl26Q2R)
        Me.grpReturnStatus.Controls.Add(Me.lbl26Q1R)
        Me.grpReturnStatus.Controls.Add(Me.lbl24Q4R)
        Me.grpReturnStatus.Controls.Add(Me.lbl24Q3R)
        Me.grpReturnStatus.Controls.Add(Me.lbl24Q2R)
        Me.grpReturnStatus.Controls.Add(Me.lbl24Q1R)
        Me.grpReturnStatus.Controls.Add(Me.lbl27Q4)
        Me.grpReturnStatus.Controls.Add(Me.lbl27Q3)
        Me.grpReturnStatus.Controls.Add(Me.lbl27Q2)
        Me.grpReturnStatus.Controls.Add(Me.lbl27Q1)
        Me.grpReturnStatus.Controls.Add(Me.lbl26Q4)
        Me.grpReturnStatus.Controls.Add(Me.lbl26Q3)
        Me.grpReturnStatus.Controls.Add(Me.lbl26Q2)
        Me.grpReturnStatus.Controls.Add(Me.lbl26Q1)
        Me.grpReturnStatus.Controls.Add(Me.lbl24Q4)
        Me.grpReturnStatus.Controls.Add(Me.lbl24Q3)
        Me.grpReturnStatus.Controls.Add(Me.lbl24Q2)
        Me.grpReturnStatus.Controls.Add(Me.lbl24Q1)
        Me.grpReturnStatus.Controls.Add(Me.Label121)
        Me.grpReturnStatus.Controls.Add(Me.Label120)
        Me.grpReturnStatus.Controls.Add(Me.Label119)
        Me.grpReturnStatus.Controls.Add(Me.Label118)
        Me.grpReturnStatus.Controls.Add(Me.Label116)
        Me.grpReturnStatus.Controls.Add(Me.Label115)
        Me.grpReturnStatus.Controls.Add(Me.Label114)
        Me.grpReturnStatus.Controls.Add(Me.Label113)
        Me.grpReturnStatus.Controls.Add(Me.Label112)
        Me.grpReturnStatus.Controls.Add(Me.Label111)
        Me.grpReturnStatus.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.grpReturnStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpReturnStatus.Location = New System.Drawing.Point(1, 470)
        Me.grpReturnStatus.Margin = New System.Windows.Forms.Padding(4)
        Me.grpReturnStatus.Name = "grpReturnStatus"
        Me.grpReturnStatus.Padding = New System.Windows.Forms.Padding(4)
        Me.grpReturnStatus.Size = New System.Drawing.Size(907, 179)
        Me.grpReturnStatus.TabIndex = 50
        Me.grpReturnStatus.TabStop = False
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(19, 35)
        Me.Label47.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(48, 20)
        Me.Label47.TabIndex = 116
        Me.Label47.Text = "Form"
        '
        'lnkForm16MergeUtility
        '
        Me.lnkForm16MergeUtility.AutoSize = True
        Me.lnkForm16MergeUtility.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkForm16MergeUtility.Location = New System.Drawing.Point(680, 100)
        Me.lnkForm16MergeUtility.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnkForm16MergeUtility.Name = "lnkForm16MergeUtility"
        Me.lnkForm16MergeUtility.Size = New System.Drawing.Size(170, 18)
        Me.lnkForm16MergeUtility.TabIndex = 115
        Me.lnkForm16MergeUtility.TabStop = True
        Me.lnkForm16MergeUtility.Text = "Form 16 Merge Utility"
        Me.ToolTip1.SetToolTip(Me.lnkForm16MergeUtility, "Online filling for e-TDS/e-TCS Return (from e-Filing Portal)")
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(686, 154)
        Me.Label45.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(32, 20)
        Me.Label45.TabIndex = 114
        Me.Label45.Text = "NA"
        '
        'lblNA
        '
        Me.lblNA.BackColor = System.Drawing.Color.Yellow
        Me.lblNA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNA.Location = New System.Drawing.Point(663, 156)
        Me.lblNA.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblNA.Name = "lblNA"
        Me.lblNA.Size = New System.Drawing.Size(18, 13)
        Me.lblNA.TabIndex = 113
        '
        'lnkRegisterTAN
        '
        Me.lnkRegisterTAN.AutoSize = True
        Me.lnkRegisterTAN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkRegisterTAN.Location = New System.Drawing.Point(391, 124)
        Me.lnkRegisterTAN.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnkRegisterTAN.Name = "lnkRegisterTAN"
        Me.lnkRegisterTAN.Size = New System.Drawing.Size(458, 18)
        Me.lnkRegisterTAN.TabIndex = 112
        Me.lnkRegisterTAN.TabStop = True
        Me.lnkRegisterTAN.Text = "Register TAN for Online Upload TDS/TCS Return, Form 121"
        Me.ToolTip1.SetToolTip(Me.lnkRegisterTAN, "Register TAN for Online Upload TDS / TCS Return , Form 121 from Income Tax e-Fili" &
        "ng portal")
        '
        'lnkOnlineFiling
        '
        Me.lnkOnlineFiling.AutoSize = True
        Me.lnkOnlineFiling.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkOnlineFiling.Location = New System.Drawing.Point(389, 100)
        Me.lnkOnlineFiling.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnkOnlineFiling.Name = "lnkOnlineFiling"
        Me.lnkOnlineFiling.Size = New System.Drawing.Size(231, 18)
        Me.lnkOnlineFiling.TabIndex = 111
        Me.lnkOnlineFiling.TabStop = True
        Me.lnkOnlineFiling.Text = "Online filling TDS/TCS Return"
        Me.ToolTip1.SetToolTip(Me.lnkOnlineFiling, "Online filling for e-TDS/e-TCS Return (from e-Filing Portal)")
        '
        'LinkLabel2
        '
        Me.LinkLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel2.Image = CType(resources.GetObject("LinkLabel2.Image"), System.Drawing.Image)
        Me.LinkLabel2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LinkLabel2.Location = New System.Drawing.Point(16, 149)
        Me.LinkLabel2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(217, 21)
        Me.LinkLabel2.TabIndex = 1
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "Return File Details"
        Me.LinkLabel2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(395, 77)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(68, 18)
        Me.Label7.TabIndex = 110
        Me.Label7.Text = "Revised"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(395, 55)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(66, 18)
        Me.Label6.TabIndex = 109
        Me.Label6.Text = "Original"
        '
        'Label253
        '
        Me.Label253.AutoSize = True
        Me.Label253.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label253.Location = New System.Drawing.Point(775, 153)
        Me.Label253.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label253.Name = "Label253"
        Me.Label253.Size = New System.Drawing.Size(109, 20)
        Me.Label253.TabIndex = 107
        Me.Label253.Text = "Not Assigned"
        '
        'lbl24GRMar
        '
        Me.lbl24GRMar.BackColor = System.Drawing.Color.SpringGreen
        Me.lbl24GRMar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl24GRMar.Font = New System.Drawing.Font("Wingdings", 6.75!, System.Drawing.FontStyle.Bold)
        Me.lbl24GRMar.Location = New System.Drawing.Point(858, 81)
        Me.lbl24GRMar.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl24GRMar.Name = "lbl24GRMar"
        Me.lbl24GRMar.Size = New System.Drawing.Size(15, 14)
        Me.lbl24GRMar.TabIndex = 106
        '
        'lbl24GRFeb
        '
        Me.lbl24GRFeb.BackColor = System.Drawing.Color.SpringGreen
        Me.lbl24GRFeb.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl24GRFeb.Font = New System.Drawing.Font("Wingdings", 6.75!, System.Drawing.FontStyle.Bold)
        Me.lbl24GRFeb.Location = New System.Drawing.Point(824, 81)
        Me.lbl24GRFeb.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl24GRFeb.Name = "lbl24GRFeb"
        Me.lbl24GRFeb.Size = New System.Drawing.Size(15, 14)
        Me.lbl24GRFeb.TabIndex = 105
        '
        'lbl24GRJan
        '
        Me.lbl24GRJan.BackColor = System.Drawing.Color.SpringGreen
        Me.lbl24GRJan.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl24GRJan.Font = New System.Drawing.Font("Wingdings", 6.75!, System.Drawing.FontStyle.Bold)
        Me.lbl24GRJan.Location = New System.Drawing.Point(789, 81)
        Me.lbl24GRJan.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl24GRJan.Name = "lbl24GRJan"
        Me.lbl24GRJan.Size = New System.Drawing.Size(15, 14)
        Me.lbl24GRJan.TabIndex = 104
        '
        'lbl24GRDec
        '
        Me.lbl24GRDec.BackColor = System.Drawing.Color.SpringGreen
        Me.lbl24GRDec.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl24GRDec.Font = New System.Drawing.Font("Wingdings", 6.75!, System.Drawing.FontStyle.Bold)
        Me.lbl24GRDec.Location = New System.Drawing.Point(752, 81)
        Me.lbl24GRDec.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl24GRDec.Name = "lbl24GRDec"
        Me.lbl24GRDec.Size = New System.Drawing.Size(15, 14)
        Me.lbl24GRDec.TabIndex = 103
        '
        'lbl24GRNov
        '
        Me.lbl24GRNov.BackColor = System.Drawing.Color.SpringGreen
        Me.lbl24GRNov.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl24GRNov.Font = New System.Drawing.Font("Wingdings", 6.75!, System.Drawing.FontStyle.Bold)
        Me.lbl24GRNov.Location = New System.Drawing.Point(717, 81)
        Me.lbl24GRNov.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl24GRNov.Name = "lbl24GRNov"
        Me.lbl24GRNov.Size = New System.Drawing.Size(15, 14)
        Me.lbl24GRNov.TabIndex = 102
        '
        'lbl24GROct
        '
        Me.lbl24GROct.BackColor = System.Drawing.Color.SpringGreen
        Me.lbl24GROct.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl24GROct.Font = New System.Drawing.Font("Wingdings", 6.75!, System.Drawing.FontStyle.Bold)
        Me.lbl24GROct.Location = New System.Drawing.Point(687, 82)
        Me.lbl24GROct.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl24GROct.Name = "lbl24GROct"
        Me.lbl24GROct.Size = New System.Drawing.Size(15, 14)
        Me.lbl24GROct.TabIndex = 101
        '
        'lbl24GMar
        '
        Me.lbl24GMar.BackColor = System.Drawing.Color.SpringGreen
        Me.lbl24GMar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl24GMar.Font = New System.Drawing.Font("Wingdings", 6.75!, System.Drawing.FontStyle.Bold)
        Me.lbl24GMar.Location = New System.Drawing.Point(858, 60)
        Me.lbl24GMar.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl24GMar.Name = "lbl24GMar"
        Me.lbl24GMar.Size = New System.Drawing.Size(15, 14)
        Me.lbl24GMar.TabIndex = 100
        '
        'lbl24GFeb
        '
        Me.lbl24GFeb.BackColor = System.Drawing.Color.SpringGreen
        Me.lbl24GFeb.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl24GFeb.Font = New System.Drawing.Font("Wingdings", 6.75!, System.Drawing.FontStyle.Bold)
        Me.lbl24GFeb.Location = New System.Drawing.Point(824, 60)
        Me.lbl24GFeb.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl24GFeb.Name = "lbl24GFeb"
        Me.lbl24GFeb.Size = New System.Drawing.Size(15, 14)
        Me.lbl24GFeb.TabIndex = 99
        '
        'lbl24GJan
        '
        Me.lbl24GJan.BackColor = System.Drawing.Color.SpringGreen
        Me.lbl24GJan.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl24GJan.Font = New System.Drawing.Font("Wingdings", 6.75!, System.Drawing.FontStyle.Bold)
        Me.lbl24GJan.Location = New System.Drawing.Point(789, 60)
        Me.lbl24GJan.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl24GJan.Name = "lbl24GJan"
        Me.lbl24GJan.Size = New System.Drawing.Size(15, 14)
        Me.lbl24GJan.TabIndex = 98
        '
        'lbl24GDec
        '
        Me.lbl24GDec.BackColor = System.Drawing.Color.SpringGreen
        Me.lbl24GDec.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl24GDec.Font = New System.Drawing.Font("Wingdings", 6.75!, System.Drawing.FontStyle.Bold)
        Me.lbl24GDec.Location = New System.Drawing.Point(752, 60)
        Me.lbl24GDec.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl24GDec.Name = "lbl24GDec"
        Me.lbl24GDec.Size = New System.Drawing.Size(15, 14)
        Me.lbl24GDec.TabIndex = 97
        '
        'lbl24GNov
        '
        Me.lbl24GNov.BackColor = System.Drawing.Color.SpringGreen
        Me.lbl24GNov.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl24GNov.Font = New System.Drawing.Font("Wingdings", 6.75!, System.Drawing.FontStyle.Bold)
        Me.lbl24GNov.Location = New System.Drawing.Point(717, 60)
        Me.lbl24GNov.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl24GNov.Name = "lbl24GNov"
        Me.lbl24GNov.Size = New System.Drawing.Size(15, 14)
        Me.lbl24GNov.TabIndex = 96
        '
        'lbl24GOct
        '
        Me.lbl24GOct.BackColor = System.Drawing.Color.SpringGreen
        Me.lbl24GOct.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl24GOct.Font = New System.Drawing.Font("Wingdings", 6.75!, System.Drawing.FontStyle.Bold)
        Me.lbl24GOct.Location = New System.Drawing.Point(687, 61)
        Me.lbl24GOct.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl24GOct.Name = "lbl24GOct"
        Me.lbl24GOct.Size = New System.Drawing.Size(15, 14)
        Me.lbl24GOct.TabIndex = 95
        '
        'lbl24GRSep
        '
        Me.lbl24GRSep.BackColor = System.Drawing.Color.SpringGreen
        Me.lbl24GRSep.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl24GRSep.Font = New System.Drawing.Font("Wingdings", 6.75!, System.Drawing.FontStyle.Bold)
        Me.lbl24GRSep.Location = New System.Drawing.Point(649, 82)
        Me.lbl24GRSep.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl24GRSep.Name = "lbl24GRSep"
        Me.lbl24GRSep.Size = New System.Drawing.Size(15, 14)
        Me.lbl24GRSep.TabIndex = 94
        '
        'lbl24GRAug
        '
        Me.lbl24GRAug.BackColor = System.Drawing.Color.SpringGreen
        Me.lbl24GRAug.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl24GRAug.Font = New System.Drawing.Font("Wingdings", 6.75!, System.Drawing.FontStyle.Bold)
        Me.lbl24GRAug.Location = New System.Drawing.Point(615, 81)
        Me.lbl24GRAug.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl24GRAug.Name = "lbl24GRAug"
        Me.lbl24GRAug.Size = New System.Drawing.Size(15, 14)
        Me.lbl24GRAug.TabIndex = 93
        '
        'lbl24GRJul
        '
        Me.lbl24GRJul.BackColor = System.Drawing.Color.SpringGreen
        Me.lbl24GRJul.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl24GRJul.Font = New System.Drawing.Font("Wingdings", 6.75!, System.Drawing.FontStyle.Bold)
        Me.lbl24GRJul.Location = New System.Drawing.Point(585, 81)
        Me.lbl24GRJul.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl24GRJul.Name = "lbl24GRJul"
        Me.lbl24GRJul.Size = New System.Drawing.Size(15, 14)
        Me.lbl24GRJul.TabIndex = 92
        '
        'lbl24GRJun
        '
        Me.lbl24GRJun.BackColor = System.Drawing.Color.SpringGreen
        Me.lbl24GRJun.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl24GRJun.Font = New System.Drawing.Font("Wingdings", 6.75!, System.Drawing.FontStyle.Bold)
        Me.lbl24GRJun.Location = New System.Drawing.Point(556, 81)
        Me.lbl24GRJun.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl24GRJun.Name = "lbl24GRJun"
        Me.lbl24GRJun.Size = New System.Drawing.Size(15, 14)
        Me.lbl24GRJun.TabIndex = 91
        '
        'lbl24GRMay
        '
        Me.lbl24GRMay.BackColor = System.Drawing.Color.SpringGreen
        Me.lbl24GRMay.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl24GRMay.Font = New System.Drawing.Font("Wingdings", 6.75!, System.Drawing.FontStyle.Bold)
        Me.lbl24GRMay.Location = New System.Drawing.Point(517, 81)
        Me.lbl24GRMay.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl24GRMay.Name = "lbl24GRMay"
        Me.lbl24GRMay.Size = New System.Drawing.Size(15, 14)
        Me.lbl24GRMay.TabIndex = 90
        '
        'lbl24GRApr
        '
        Me.lbl24GRApr.BackColor = System.Drawing.Color.SpringGreen
        Me.lbl24GRApr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl24GRApr.Font = New System.Drawing.Font("Wingdings", 6.75!, System.Drawing.FontStyle.Bold)
        Me.lbl24GRApr.Location = New System.Drawing.Point(484, 81)
        Me.lbl24GRApr.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl24GRApr.Name = "lbl24GRApr"
        Me.lbl24GRApr.Size = New System.Drawing.Size(15, 14)
        Me.lbl24GRApr.TabIndex = 89
        '
        'lbl24GSep
        '
        Me.lbl24GSep.BackColor = System.Drawing.Color.SpringGreen
        Me.lbl24GSep.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl24GSep.Font = New System.Drawing.Font("Wingdings", 6.75!, System.Drawing.FontStyle.Bold)
        Me.lbl24GSep.Location = New System.Drawing.Point(649, 61)
        Me.lbl24GSep.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl24GSep.Name = "lbl24GSep"
        Me.lbl24GSep.Size = New System.Drawing.Size(15, 14)
        Me.lbl24GSep.TabIndex = 88
        '
        'lbl24GAug
        '
        Me.lbl24GAug.BackColor = System.Drawing.Color.SpringGreen
        Me.lbl24GAug.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl24GAug.Font = New System.Drawing.Font("Wingdings", 6.75!, System.Drawing.FontStyle.Bold)
        Me.lbl24GAug.Location = New System.Drawing.Point(615, 60)
        Me.lbl24GAug.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl24GAug.Name = "lbl24GAug"
        Me.lbl24GAug.Size = New System.Drawing.Size(15, 14)
        Me.lbl24GAug.TabIndex = 87
        '
        'lbl24GJul
        '
        Me.lbl24GJul.BackColor = System.Drawing.Color.SpringGreen
        Me.lbl24GJul.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl24GJul.Font = New System.Drawing.Font("Wingdings", 6.75!, System.Drawing.FontStyle.Bold)
        Me.lbl24GJul.Location = New System.Drawing.Point(585, 60)
        Me.lbl24GJul.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl24GJul.Name = "lbl24GJul"
        Me.lbl24GJul.Size = New System.Drawing.Size(15, 14)
        Me.lbl24GJul.TabIndex = 86
        '
        'lbl24GJun
        '
        Me.lbl24GJun.BackColor = System.Drawing.Color.SpringGreen
        Me.lbl24GJun.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl24GJun.Font = New System.Drawing.Font("Wingdings", 6.75!, System.Drawing.FontStyle.Bold)
        Me.lbl24GJun.Location = New System.Drawing.Point(556, 60)
        Me.lbl24GJun.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl24GJun.Name = "lbl24GJun"
        Me.lbl24GJun.Size = New System.Drawing.Size(15, 14)
        Me.lbl24GJun.TabIndex = 85
        '
        'lbl24GMay
        '
        Me.lbl24GMay.BackColor = System.Drawing.Color.SpringGreen
        Me.lbl24GMay.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl24GMay.Font = New System.Drawing.Font("Wingdings", 6.75!, System.Drawing.FontStyle.Bold)
        Me.lbl24GMay.Location = New System.Drawing.Point(517, 60)
        Me.lbl24GMay.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl24GMay.Name = "lbl24GMay"
        Me.lbl24GMay.Size = New System.Drawing.Size(15, 14)
        Me.lbl24GMay.TabIndex = 84
        '
        'lbl24GApr
        '
        Me.lbl24GApr.BackColor = System.Drawing.Color.SpringGreen
        Me.lbl24GApr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl24GApr.Font = New System.Drawing.Font("Wingdings", 6.75!, System.Drawing.FontStyle.Bold)
        Me.lbl24GApr.Location = New System.Drawing.Point(484, 60)
        Me.lbl24GApr.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl24GApr.Name = "lbl24GApr"
        Me.lbl24GApr.Size = New System.Drawing.Size(15, 14)
        Me.lbl24GApr.TabIndex = 83
        '
        'Label218
        '
        Me.Label218.AutoSize = True
        Me.Label218.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label218.Location = New System.Drawing.Point(820, 35)
        Me.Label218.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label218.Name = "Label218"
        Me.Label218.Size = New System.Drawing.Size(33, 18)
        Me.Label218.TabIndex = 75
        Me.Label218.Text = "Feb"
        '
        'Label219
        '
        Me.Label219.AutoSize = True
        Me.Label219.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label219.Location = New System.Drawing.Point(785, 35)
        Me.Label219.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label219.Name = "Label219"
        Me.Label219.Size = New System.Drawing.Size(32, 18)
        Me.Label219.TabIndex = 74
        Me.Label219.Text = "Jan"
        '
        'Label220
        '
        Me.Label220.AutoSize = True
        Me.Label220.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label220.Location = New System.Drawing.Point(748, 35)
        Me.Label220.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label220.Name = "Label220"
        Me.Label220.Size = New System.Drawing.Size(35, 18)
        Me.Label220.TabIndex = 73
        Me.Label220.Text = "Dec"
        '
        'Label217
        '
        Me.Label217.AutoSize = True
        Me.Label217.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label217.Location = New System.Drawing.Point(854, 36)
        Me.Label217.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label217.Name = "Label217"
        Me.Label217.Size = New System.Drawing.Size(34, 18)
        Me.Label217.TabIndex = 76
        Me.Label217.Text = "Mar"
        '
        'Label221
        '
        Me.Label221.AutoSize = True
        Me.Label221.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label221.Location = New System.Drawing.Point(713, 35)
        Me.Label221.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label221.Name = "Label221"
        Me.Label221.Size = New System.Drawing.Size(35, 18)
        Me.Label221.TabIndex = 72
        Me.Label221.Text = "Nov"
        '
        'Label222
        '
        Me.Label222.AutoSize = True
        Me.Label222.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label222.Location = New System.Drawing.Point(680, 36)
        Me.Label222.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label222.Name = "Label222"
        Me.Label222.Size = New System.Drawing.Size(32, 18)
        Me.Label222.TabIndex = 71
        Me.Label222.Text = "Oct"
        '
        'Label210
        '
        Me.Label210.AutoSize = True
        Me.Label210.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label210.Location = New System.Drawing.Point(645, 36)
        Me.Label210.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label210.Name = "Label210"
        Me.Label210.Size = New System.Drawing.Size(34, 18)
        Me.Label210.TabIndex = 64
        Me.Label210.Text = "Sep"
        '
        'Label209
        '
        Me.Label209.AutoSize = True
        Me.Label209.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label209.Location = New System.Drawing.Point(611, 35)
        Me.Label209.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label209.Name = "Label209"
        Me.Label209.Size = New System.Drawing.Size(33, 18)
        Me.Label209.TabIndex = 63
        Me.Label209.Text = "Aug"
        '
        'Label208
        '
        Me.Label208.AutoSize = True
        Me.Label208.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label208.Location = New System.Drawing.Point(581, 35)
        Me.Label208.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label208.Name = "Label208"
        Me.Label208.Size = New System.Drawing.Size(27, 18)
        Me.Label208.TabIndex = 62
        Me.Label208.Text = "Jul"
        '
        'Label207
        '
        Me.Label207.AutoSize = True
        Me.Label207.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label207.Location = New System.Drawing.Point(552, 35)
        Me.Label207.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label207.Name = "Label207"
        Me.Label207.Size = New System.Drawing.Size(32, 18)
        Me.Label207.TabIndex = 61
        Me.Label207.Text = "Jun"
        '
        'Label206
        '
        Me.Label206.AutoSize = True
        Me.Label206.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label206.Location = New System.Drawing.Point(515, 35)
        Me.Label206.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label206.Name = "Label206"
        Me.Label206.Size = New System.Drawing.Size(36, 18)
        Me.Label206.TabIndex = 60
        Me.Label206.Text = "May"
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label77.Location = New System.Drawing.Point(480, 35)
        Me.Label77.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(30, 18)
        Me.Label77.TabIndex = 59
        Me.Label77.Text = "Apr"
        '
        'Label163
        '
        Me.Label163.AutoSize = True
        Me.Label163.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label163.Location = New System.Drawing.Point(612, 11)
        Me.Label163.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label163.Name = "Label163"
        Me.Label163.Size = New System.Drawing.Size(128, 18)
        Me.Label163.TabIndex = 57
        Me.Label163.Text = "Form 137 (24G)"
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Location = New System.Drawing.Point(9, 38)
        Me.Label91.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(98, 20)
        Me.Label91.TabIndex = 30
        Me.Label91.Text = "Road/Street"
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Location = New System.Drawing.Point(11, 140)
        Me.Label86.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(103, 20)
        Me.Label86.TabIndex = 20
        Me.Label86.Text = "Office Name"
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.BackColor = System.Drawing.Color.Transparent
        Me.Label85.Location = New System.Drawing.Point(437, 21)
        Me.Label85.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(82, 20)
        Me.Label85.TabIndex = 2
        Me.Label85.Text = "DOB/DOI"
        '
        'txtFatherName
        '
        Me.txtFatherName.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtFatherName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFatherName.Location = New System.Drawing.Point(140, 108)
        Me.txtFatherName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtFatherName.Name = "txtFatherName"
        Me.txtFatherName.Size = New System.Drawing.Size(245, 26)
        Me.txtFatherName.TabIndex = 17
        Me.ToolTip1.SetToolTip(Me.txtFatherName, "Father Name")
        '
        'txtLName
        '
        Me.txtLName.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtLName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLName.Location = New System.Drawing.Point(631, 80)
        Me.txtLName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtLName.MaxLength = 125
        Me.txtLName.Name = "txtLName"
        Me.txtLName.Size = New System.Drawing.Size(258, 26)
        Me.txtLName.TabIndex = 15
        Me.ToolTip1.SetToolTip(Me.txtLName, "Last Name")
        '
        'txtMName
        '
        Me.txtMName.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtMName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMName.Location = New System.Drawing.Point(389, 80)
        Me.txtMName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtMName.MaxLength = 50
        Me.txtMName.Name = "txtMName"
        Me.txtMName.Size = New System.Drawing.Size(238, 26)
        Me.txtMName.TabIndex = 14
        Me.ToolTip1.SetToolTip(Me.txtMName, "Middle Name")
        '
        'txtFName
        '
        Me.txtFName.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtFName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFName.Location = New System.Drawing.Point(199, 80)
        Me.txtFName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtFName.MaxLength = 50
        Me.txtFName.Name = "txtFName"
        Me.txtFName.Size = New System.Drawing.Size(186, 26)
        Me.txtFName.TabIndex = 13
        Me.ToolTip1.SetToolTip(Me.txtFName, "First Name")
        '
        'lblFatherName
        '
        Me.lblFatherName.AutoSize = True
        Me.lblFatherName.Location = New System.Drawing.Point(11, 112)
        Me.lblFatherName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblFatherName.Name = "lblFatherName"
        Me.lblFatherName.Size = New System.Drawing.Size(106, 20)
        Me.lblFatherName.TabIndex = 16
        Me.lblFatherName.Text = "Father Name"
        '
        'txtPrefix
        '
        Me.txtPrefix.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPrefix.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPrefix.Location = New System.Drawing.Point(140, 80)
        Me.txtPrefix.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPrefix.Name = "txtPrefix"
        Me.txtPrefix.Size = New System.Drawing.Size(54, 26)
        Me.txtPrefix.TabIndex = 12
        Me.ToolTip1.SetToolTip(Me.txtPrefix, "Name Prefix like Mr, Mrs, Smt., Dr. ...etc")
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Location = New System.Drawing.Point(643, 52)
        Me.Label82.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(96, 20)
        Me.Label82.TabIndex = 10
        Me.Label82.Text = "Res. Status"
        '
        'txtTAN
        '
        Me.txtTAN.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTAN.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtTAN.Location = New System.Drawing.Point(139, 47)
        Me.txtTAN.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTAN.MaxLength = 10
        Me.txtTAN.Name = "txtTAN"
        Me.txtTAN.Size = New System.Drawing.Size(116, 26)
        Me.txtTAN.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.txtTAN, "Tax Deduction Account Number")
        '
        'grpToolbar
        '
        Me.grpToolbar.BackColor = System.Drawing.Color.Transparent
        Me.grpToolbar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.grpToolbar.Controls.Add(Me.lnkNewTAXYear)
        Me.grpToolbar.Controls.Add(Me.PicRestoreBk)
        Me.grpToolbar.Controls.Add(Me.lnRenewalRequest)
        Me.grpToolbar.Controls.Add(Me.cboFY)
        Me.grpToolbar.Controls.Add(Me.Label1)
        Me.grpToolbar.Controls.Add(Me.picMaster)
        Me.grpToolbar.Controls.Add(Me.picMasterMouseOver)
        Me.grpToolbar.Controls.Add(Me.picDelete)
        Me.grpToolbar.Controls.Add(Me.picWinCalc)
        Me.grpToolbar.Controls.Add(Me.picDeleteMouseOver)
        Me.grpToolbar.Controls.Add(Me.picWinCalcMouseOver)
        Me.grpToolbar.Controls.Add(Me.picTPCalc)
        Me.grpToolbar.Controls.Add(Me.picTPCalcMouseOver)
        Me.grpToolbar.Controls.Add(Me.picHelp)
        Me.grpToolbar.Controls.Add(Me.picHelpMouseOver)
        Me.grpToolbar.Controls.Add(Me.picLiveUpdate)
        Me.grpToolbar.Controls.Add(Me.picLiveUpdateMouseOver)
        Me.grpToolbar.Controls.Add(Me.picAutoBAckup)
        Me.grpToolbar.Controls.Add(Me.picAutoBackupMouseover)
        Me.grpToolbar.Controls.Add(Me.picAbout)
        Me.grpToolbar.Controls.Add(Me.picAboutMouseOver)
        Me.grpToolbar.Controls.Add(Me.picSetting)
        Me.grpToolbar.Controls.Add(Me.pnlSettingMouseOver)
        Me.grpToolbar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.grpToolbar.Location = New System.Drawing.Point(7, 572)
        Me.grpToolbar.Margin = New System.Windows.Forms.Padding(4)
        Me.grpToolbar.Name = "grpToolbar"
        Me.grpToolbar.Padding = New System.Windows.Forms.Padding(4)
        Me.grpToolbar.Size = New System.Drawing.Size(443, 118)
        Me.grpToolbar.TabIndex = 43
        Me.grpToolbar.TabStop = False
        '
        'lnkNewTAXYear
        '
        Me.lnkNewTAXYear.AutoSize = True
        Me.lnkNewTAXYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lnkNewTAXYear.LinkColor = System.Drawing.Color.Red
        Me.lnkNewTAXYear.Location = New System.Drawing.Point(75, 90)
        Me.lnkNewTAXYear.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnkNewTAXYear.Name = "lnkNewTAXYear"
        Me.lnkNewTAXYear.Size = New System.Drawing.Size(291, 18)
        Me.lnkNewTAXYear.TabIndex = 95
        Me.lnkNewTAXYear.TabStop = True
        Me.lnkNewTAXYear.Text = "Open Financial Year (Before 2025-26)"
        Me.ToolTip1.SetToolTip(Me.lnkNewTAXYear, "Know Your Renewal Details")
        '
        'PicRestoreBk
        '
        Me.PicRestoreBk.BackgroundImage = My.Resources.Resources.About
        Me.PicRestoreBk.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PicRestoreBk.Image = My.Resources.Resources.button_plus_violet1
        Me.PicRestoreBk.Location = New System.Drawing.Point(384, 15)
    End Sub

End Class
