Partial Class frmNonSalaryTCS
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Me.Label88.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label88.ForeColor = System.Drawing.Color.Purple
        Me.Label88.Location = New System.Drawing.Point(667, 59)
        Me.Label88.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(33, 25)
        Me.Label88.TabIndex = 72
        Me.Label88.Text = "To"
        '
        'Label87
        '
        Me.Label87.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label87.ForeColor = System.Drawing.Color.Purple
        Me.Label87.Location = New System.Drawing.Point(509, 60)
        Me.Label87.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(53, 25)
        Me.Label87.TabIndex = 71
        Me.Label87.Text = "From"
        '
        'picMaster
        '
        Me.picMaster.BackgroundImage = My.Resources.Resources.Salary
        Me.picMaster.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picMaster.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picMaster.Location = New System.Drawing.Point(997, 59)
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
        Me.grpAddDeductee.Location = New System.Drawing.Point(1385, 62)
        Me.grpAddDeductee.Margin = New System.Windows.Forms.Padding(4)
        Me.grpAddDeductee.Name = "grpAddDeductee"
        Me.grpAddDeductee.Padding = New System.Windows.Forms.Padding(4)
        Me.grpAddDeductee.Size = New System.Drawing.Size(37, 15)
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
        Me.cboDeducteeStatus.Items.AddRange(New Object() {"Individual", "HUF", "Firm", "Professional Firm", "Unregistered Firm", "AOP", "AOP (Trusts)", "BOI", "Artificial Juridical Person", "Co-operative Society", "Public Company", "Private Company", "Local Authority", "Limited Liability Firm", "Foreign Company"})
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
        'grpDeductorInfo
        '
        Me.grpDeductorInfo.Controls.Add(Me.btnFillFromAssesseeIndex)
        Me.grpDeductorInfo.Controls.Add(Me.txtPRPAN)
        Me.grpDeductorInfo.Controls.Add(Me.Label75)
        Me.grpDeductorInfo.Controls.Add(Me.btnCancelDeductor)
        Me.grpDeductorInfo.Controls.Add(Me.btnOkDeductor)
        Me.grpDeductorInfo.Controls.Add(Me.txtPRAltPhone)
        Me.grpDeductorInfo.Controls.Add(Me.txtPRPhone)
        Me.grpDeductorInfo.Controls.Add(Me.txtPRAltEmail)
        Me.grpDeductorInfo.Controls.Add(Me.txtPRAltSTD)
        Me.grpDeductorInfo.Controls.Add(Me.cboPRChangeINAddress)
        Me.grpDeductorInfo.Controls.Add(Me.cboPRState)
        Me.grpDeductorInfo.Controls.Add(Me.txtPRArea)
        Me.grpDeductorInfo.Controls.Add(Me.txtPRPremise)
        Me.grpDeductorInfo.Controls.Add(Me.txtPRMobileNo)
        Me.grpDeductorInfo.Controls.Add(Me.txtPREmail)
        Me.grpDeductorInfo.Controls.Add(Me.txtPRSTD)
        Me.grpDeductorInfo.Controls.Add(Me.txtPRPIN)
        Me.grpDeductorInfo.Controls.Add(Me.txtPRTown)
        Me.grpDeductorInfo.Controls.Add(Me.txtPRRoad)
        Me.grpDeductorInfo.Controls.Add(Me.txtPRFlat)
        Me.grpDeductorInfo.Controls.Add(Me.Label56)
        Me.grpDeductorInfo.Controls.Add(Me.Label55)
        Me.grpDeductorInfo.Controls.Add(Me.Label54)
        Me.grpDeductorInfo.Controls.Add(Me.Label53)
        Me.grpDeductorInfo.Controls.Add(Me.Label52)
        Me.grpDeductorInfo.Controls.Add(Me.Label51)
        Me.grpDeductorInfo.Controls.Add(Me.Label50)
        Me.grpDeductorInfo.Controls.Add(Me.Label48)
        Me.grpDeductorInfo.Controls.Add(Me.Label57)
        Me.grpDeductorInfo.Controls.Add(Me.Label58)
        Me.grpDeductorInfo.Controls.Add(Me.Label59)
        Me.grpDeductorInfo.Controls.Add(Me.Label60)
        Me.grpDeductorInfo.Controls.Add(Me.Label61)
        Me.grpDeductorInfo.Controls.Add(Me.txtPRDesignation)
        Me.grpDeductorInfo.Controls.Add(Me.txtPRName)
        Me.grpDeductorInfo.Controls.Add(Me.txtConsolidateHash)
        Me.grpDeductorInfo.Controls.Add(Me.Label46)
        Me.grpDeductorInfo.Controls.Add(Me.txtPreviousReceiptNo)
        Me.grpDeductorInfo.Controls.Add(Me.Label47)
        Me.grpDeductorInfo.Controls.Add(Me.txtOrgReceiptNo)
        Me.grpDeductorInfo.Controls.Add(Me.lblConsolidateHash)
        Me.grpDeductorInfo.Controls.Add(Me.txtMinistryOther)
        Me.grpDeductorInfo.Controls.Add(Me.lblPreviousReceiptNo)
        Me.grpDeductorInfo.Controls.Add(Me.cboMinistryState)
        Me.grpDeductorInfo.Controls.Add(Me.lblOriginalReceiptNo)
        Me.grpDeductorInfo.Controls.Add(Me.txtDDORegNo)
        Me.grpDeductorInfo.Controls.Add(Me.txtPAORegNo)
        Me.grpDeductorInfo.Controls.Add(Me.cboMinistry)
        Me.grpDeductorInfo.Controls.Add(Me.txtAIN)
        Me.grpDeductorInfo.Controls.Add(Me.txtDDOCode)
        Me.grpDeductorInfo.Controls.Add(Me.txtPAOCode)
        Me.grpDeductorInfo.Controls.Add(Me.Label39)
        Me.grpDeductorInfo.Controls.Add(Me.Label38)
        Me.grpDeductorInfo.Controls.Add(Me.Label40)
        Me.grpDeductorInfo.Controls.Add(Me.Label41)
        Me.grpDeductorInfo.Controls.Add(Me.Label42)
        Me.grpDeductorInfo.Controls.Add(Me.Label43)
        Me.grpDeductorInfo.Controls.Add(Me.Label44)
        Me.grpDeductorInfo.Controls.Add(Me.Label45)
        Me.grpDeductorInfo.Controls.Add(Me.txtAltEmail)
        Me.grpDeductorInfo.Controls.Add(Me.txtEmail)
        Me.grpDeductorInfo.Controls.Add(Me.Label36)
        Me.grpDeductorInfo.Controls.Add(Me.Label37)
        Me.grpDeductorInfo.Controls.Add(Me.txtAltPhone)
        Me.grpDeductorInfo.Controls.Add(Me.txtAltSTD)
        Me.grpDeductorInfo.Controls.Add(Me.txtSTD)
        Me.grpDeductorInfo.Controls.Add(Me.txtPhone)
        Me.grpDeductorInfo.Controls.Add(Me.Label34)
        Me.grpDeductorInfo.Controls.Add(Me.Label35)
        Me.grpDeductorInfo.Controls.Add(Me.cboAddressChange)
        Me.grpDeductorInfo.Controls.Add(Me.txtPIN)
        Me.grpDeductorInfo.Controls.Add(Me.Label32)
        Me.grpDeductorInfo.Controls.Add(Me.Label33)
        Me.grpDeductorInfo.Controls.Add(Me.cboState)
        Me.grpDeductorInfo.Controls.Add(Me.txtCity)
        Me.grpDeductorInfo.Controls.Add(Me.Label30)
        Me.grpDeductorInfo.Controls.Add(Me.Label31)
        Me.grpDeductorInfo.Controls.Add(Me.txtArea)
        Me.grpDeductorInfo.Controls.Add(Me.txtRoad)
        Me.grpDeductorInfo.Controls.Add(Me.Label28)
        Me.grpDeductorInfo.Controls.Add(Me.Label29)
        Me.grpDeductorInfo.Controls.Add(Me.txtPremise)
        Me.grpDeductorInfo.Controls.Add(Me.txtFlatNo)
        Me.grpDeductorInfo.Controls.Add(Me.Label26)
        Me.grpDeductorInfo.Controls.Add(Me.Label27)
        Me.grpDeductorInfo.Controls.Add(Me.cboLastDeductorType)
        Me.grpDeductorInfo.Controls.Add(Me.cboDeductorType)
        Me.grpDeductorInfo.Controls.Add(Me.lblLastDeductorType)
        Me.grpDeductorInfo.Controls.Add(Me.Label25)
        Me.grpDeductorInfo.Controls.Add(Me.txtBranch)
        Me.grpDeductorInfo.Controls.Add(Me.Label24)
        Me.grpDeductorInfo.Controls.Add(Me.txtDeductorName)
        Me.grpDeductorInfo.Controls.Add(Me.Label19)
        Me.grpDeductorInfo.Controls.Add(Me.txtTANRegNo)
        Me.grpDeductorInfo.Controls.Add(Me.Label15)
        Me.grpDeductorInfo.Controls.Add(Me.txtPAN)
        Me.grpDeductorInfo.Controls.Add(Me.Label1)
        Me.grpDeductorInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpDeductorInfo.ForeColor = System.Drawing.Color.Maroon
        Me.grpDeductorInfo.Location = New System.Drawing.Point(221, 36)
        Me.grpDeductorInfo.Margin = New System.Windows.Forms.Padding(4)
        Me.grpDeductorInfo.Name = "grpDeductorInfo"
        Me.grpDeductorInfo.Padding = New System.Windows.Forms.Padding(4)
        Me.grpDeductorInfo.Size = New System.Drawing.Size(41, 48)
        Me.grpDeductorInfo.TabIndex = 61
        Me.grpDeductorInfo.TabStop = False
        Me.grpDeductorInfo.Text = "Collector && Person Responsible for TCS Details"
        Me.grpDeductorInfo.Visible = False
        '
        'btnFillFromAssesseeIndex
        '
        Me.btnFillFromAssesseeIndex.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFillFromAssesseeIndex.Location = New System.Drawing.Point(73, 107)
        Me.btnFillFromAssesseeIndex.Margin = New System.Windows.Forms.Padding(4)
        Me.btnFillFromAssesseeIndex.Name = "btnFillFromAssesseeIndex"
        Me.btnFillFromAssesseeIndex.Size = New System.Drawing.Size(211, 30)
        Me.btnFillFromAssesseeIndex.TabIndex = 106
        Me.btnFillFromAssesseeIndex.Text = "Fill From Assessee Index"
        Me.btnFillFromAssesseeIndex.UseVisualStyleBackColor = True
        '
        'txtPRPAN
        '
        Me.txtPRPAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRPAN.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPRPAN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPRPAN.Location = New System.Drawing.Point(923, 596)
        Me.txtPRPAN.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRPAN.MaxLength = 20
        Me.txtPRPAN.Name = "txtPRPAN"
        Me.txtPRPAN.Size = New System.Drawing.Size(338, 24)
        Me.txtPRPAN.TabIndex = 105
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.BackColor = System.Drawing.Color.Transparent
        Me.Label75.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.Location = New System.Drawing.Point(657, 598)
        Me.Label75.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(226, 20)
        Me.Label75.TabIndex = 104
        Me.Label75.Text = "PAN of Peroson Responsible"
        '
        'btnCancelDeductor
        '
        Me.btnCancelDeductor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancelDeductor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelDeductor.ForeColor = System.Drawing.Color.Black
        Me.btnCancelDeductor.Location = New System.Drawing.Point(788, 650)
        Me.btnCancelDeductor.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCancelDeductor.Name = "btnCancelDeductor"
        Me.btnCancelDeductor.Size = New System.Drawing.Size(99, 32)
        Me.btnCancelDeductor.TabIndex = 103
        Me.btnCancelDeductor.Text = "&Cancel"
        Me.btnCancelDeductor.UseVisualStyleBackColor = True
        '
        'btnOkDeductor
        '
        Me.btnOkDeductor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOkDeductor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOkDeductor.ForeColor = System.Drawing.Color.Black
        Me.btnOkDeductor.Location = New System.Drawing.Point(661, 650)
        Me.btnOkDeductor.Margin = New System.Windows.Forms.Padding(4)
        Me.btnOkDeductor.Name = "btnOkDeductor"
        Me.btnOkDeductor.Size = New System.Drawing.Size(99, 32)
        Me.btnOkDeductor.TabIndex = 102
        Me.btnOkDeductor.Text = "&Ok"
        Me.btnOkDeductor.UseVisualStyleBackColor = True
        '
        'txtPRAltPhone
        '
        Me.txtPRAltPhone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRAltPhone.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPRAltPhone.Location = New System.Drawing.Point(1005, 539)
        Me.txtPRAltPhone.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRAltPhone.MaxLength = 10
        Me.txtPRAltPhone.Name = "txtPRAltPhone"
        Me.txtPRAltPhone.Size = New System.Drawing.Size(258, 24)
        Me.txtPRAltPhone.TabIndex = 93
        '
        'txtPRPhone
        '
        Me.txtPRPhone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRPhone.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPRPhone.Location = New System.Drawing.Point(379, 539)
        Me.txtPRPhone.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRPhone.MaxLength = 10
        Me.txtPRPhone.Name = "txtPRPhone"
        Me.txtPRPhone.Size = New System.Drawing.Size(255, 24)
        Me.txtPRPhone.TabIndex = 90
        '
        'txtPRAltEmail
        '
        Me.txtPRAltEmail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRAltEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPRAltEmail.Location = New System.Drawing.Point(923, 567)
        Me.txtPRAltEmail.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRAltEmail.MaxLength = 75
        Me.txtPRAltEmail.Name = "txtPRAltEmail"
        Me.txtPRAltEmail.Size = New System.Drawing.Size(341, 24)
        Me.txtPRAltEmail.TabIndex = 97
        '
        'txtPRAltSTD
        '
        Me.txtPRAltSTD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRAltSTD.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPRAltSTD.Location = New System.Drawing.Point(923, 539)
        Me.txtPRAltSTD.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRAltSTD.MaxLength = 5
        Me.txtPRAltSTD.Name = "txtPRAltSTD"
        Me.txtPRAltSTD.Size = New System.Drawing.Size(75, 24)
        Me.txtPRAltSTD.TabIndex = 92
        '
        'cboPRChangeINAddress
        '
        Me.cboPRChangeINAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPRChangeINAddress.FormattingEnabled = True
        Me.cboPRChangeINAddress.Items.AddRange(New Object() {"Yes", "No", " "})
        Me.cboPRChangeINAddress.Location = New System.Drawing.Point(923, 511)
        Me.cboPRChangeINAddress.Margin = New System.Windows.Forms.Padding(4)
        Me.cboPRChangeINAddress.Name = "cboPRChangeINAddress"
        Me.cboPRChangeINAddress.Size = New System.Drawing.Size(340, 26)
        Me.cboPRChangeINAddress.TabIndex = 87
        '
        'cboPRState
        '
        Me.cboPRState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPRState.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPRState.FormattingEnabled = True
        Me.cboPRState.Items.AddRange(New Object() {"ANDAMAN AND NICOBAR ISLANDS", "ANDHRA PRADESH", "ARUNACHAL PRADESH", "ASSAM", "BIHAR", "CHANDIGARH", "CHHATISHGARH", "DADRA AND NAGAR HAVELI", "DAMAN AND DIU", "DELHI", "GOA", "GUJARAT", "HARYANA", "HIMACHAL PRADESH", "JAMMU AND KASHMIR", "JHARKHAND", "KARNATAKA", "KERALA", "LADAKH", "LAKHSWADEEP", "MADHYA PRADESH", "MAHARASHTRA", "MANIPUR", "MEGHALAYA", "MIZORAM", "NAGALAND", "ORISSA", "OTHERS", "PONDICHERRY", "PUNJAB", "RAJASTHAN", "SIKKIM", "TAMILNADU", "TELANGANA", "TRIPURA", "UTTAR PRADESH", "UTTARAKHAND", "WEST BENGAL", "ODISHA"})
        Me.cboPRState.Location = New System.Drawing.Point(923, 482)
        Me.cboPRState.Margin = New System.Windows.Forms.Padding(4)
        Me.cboPRState.Name = "cboPRState"
        Me.cboPRState.Size = New System.Drawing.Size(340, 26)
        Me.cboPRState.TabIndex = 83
        '
        'txtPRArea
        '
        Me.txtPRArea.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRArea.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPRArea.Location = New System.Drawing.Point(923, 454)
        Me.txtPRArea.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRArea.MaxLength = 25
        Me.txtPRArea.Name = "txtPRArea"
        Me.txtPRArea.Size = New System.Drawing.Size(338, 24)
        Me.txtPRArea.TabIndex = 79
        '
        'txtPRPremise
        '
        Me.txtPRPremise.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRPremise.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPRPremise.Location = New System.Drawing.Point(923, 426)
        Me.txtPRPremise.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRPremise.MaxLength = 25
        Me.txtPRPremise.Name = "txtPRPremise"
        Me.txtPRPremise.Size = New System.Drawing.Size(338, 24)
        Me.txtPRPremise.TabIndex = 75
        '
        'txtPRMobileNo
        '
        Me.txtPRMobileNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRMobileNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPRMobileNo.Location = New System.Drawing.Point(296, 596)
        Me.txtPRMobileNo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRMobileNo.MaxLength = 10
        Me.txtPRMobileNo.Name = "txtPRMobileNo"
        Me.txtPRMobileNo.Size = New System.Drawing.Size(338, 24)
        Me.txtPRMobileNo.TabIndex = 99
        '
        'txtPREmail
        '
        Me.txtPREmail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPREmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPREmail.Location = New System.Drawing.Point(296, 567)
        Me.txtPREmail.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPREmail.MaxLength = 75
        Me.txtPREmail.Name = "txtPREmail"
        Me.txtPREmail.Size = New System.Drawing.Size(338, 24)
        Me.txtPREmail.TabIndex = 95
        '
        'txtPRSTD
        '
        Me.txtPRSTD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRSTD.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPRSTD.Location = New System.Drawing.Point(296, 539)
        Me.txtPRSTD.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRSTD.MaxLength = 5
        Me.txtPRSTD.Name = "txtPRSTD"
        Me.txtPRSTD.Size = New System.Drawing.Size(71, 24)
        Me.txtPRSTD.TabIndex = 89
        '
        'txtPRPIN
        '
        Me.txtPRPIN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRPIN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPRPIN.Location = New System.Drawing.Point(296, 511)
        Me.txtPRPIN.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRPIN.MaxLength = 6
        Me.txtPRPIN.Name = "txtPRPIN"
        Me.txtPRPIN.Size = New System.Drawing.Size(338, 24)
        Me.txtPRPIN.TabIndex = 85
        '
        'txtPRTown
        '
        Me.txtPRTown.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRTown.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPRTown.Location = New System.Drawing.Point(296, 482)
        Me.txtPRTown.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRTown.MaxLength = 25
        Me.txtPRTown.Name = "txtPRTown"
        Me.txtPRTown.Size = New System.Drawing.Size(338, 24)
        Me.txtPRTown.TabIndex = 81
        '
        'txtPRRoad
        '
        Me.txtPRRoad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRRoad.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPRRoad.Location = New System.Drawing.Point(296, 454)
        Me.txtPRRoad.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRRoad.MaxLength = 25
        Me.txtPRRoad.Name = "txtPRRoad"
        Me.txtPRRoad.Size = New System.Drawing.Size(338, 24)
        Me.txtPRRoad.TabIndex = 77
        '
        'txtPRFlat
        '
        Me.txtPRFlat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRFlat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPRFlat.Location = New System.Drawing.Point(296, 426)
        Me.txtPRFlat.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRFlat.MaxLength = 25
        Me.txtPRFlat.Name = "txtPRFlat"
        Me.txtPRFlat.Size = New System.Drawing.Size(338, 24)
        Me.txtPRFlat.TabIndex = 73
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.BackColor = System.Drawing.Color.Transparent
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.Location = New System.Drawing.Point(657, 514)
        Me.Label56.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(151, 20)
        Me.Label56.TabIndex = 86
        Me.Label56.Text = "Change in Address"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.BackColor = System.Drawing.Color.Transparent
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.Location = New System.Drawing.Point(99, 598)
        Me.Label55.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(88, 20)
        Me.Label55.TabIndex = 98
        Me.Label55.Text = "Mobile No."
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.BackColor = System.Drawing.Color.Transparent
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.Location = New System.Drawing.Point(657, 542)
        Me.Label54.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(188, 20)
        Me.Label54.TabIndex = 91
        Me.Label54.Text = "Alternate Telephone No."
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.BackColor = System.Drawing.Color.Transparent
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.Location = New System.Drawing.Point(99, 542)
        Me.Label53.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(116, 20)
        Me.Label53.TabIndex = 88
        Me.Label53.Text = "Telephone No."
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.BackColor = System.Drawing.Color.Transparent
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.Location = New System.Drawing.Point(657, 486)
        Me.Label52.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(48, 20)
        Me.Label52.TabIndex = 82
        Me.Label52.Text = "State"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.BackColor = System.Drawing.Color.Transparent
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.Location = New System.Drawing.Point(657, 457)
        Me.Label51.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(123, 20)
        Me.Label51.TabIndex = 78
        Me.Label51.Text = "Area / Location"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.BackColor = System.Drawing.Color.Transparent
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.Location = New System.Drawing.Point(657, 428)
        Me.Label50.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(228, 20)
        Me.Label50.TabIndex = 74
        Me.Label50.Text = "Name of Premises / Building "
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.BackColor = System.Drawing.Color.Transparent
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(657, 570)
        Me.Label48.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(123, 20)
        Me.Label48.TabIndex = 96
        Me.Label48.Text = "Alternate Email"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.BackColor = System.Drawing.Color.Transparent
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.Location = New System.Drawing.Point(99, 570)
        Me.Label57.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(51, 20)
        Me.Label57.TabIndex = 94
        Me.Label57.Text = "Email"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.BackColor = System.Drawing.Color.Transparent
        Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.Location = New System.Drawing.Point(99, 513)
        Me.Label58.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(33, 20)
        Me.Label58.TabIndex = 84
        Me.Label58.Text = "Pin"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.BackColor = System.Drawing.Color.Transparent
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.Location = New System.Drawing.Point(99, 485)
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
        Me.Label60.Location = New System.Drawing.Point(99, 457)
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
        Me.Label61.Location = New System.Drawing.Point(99, 428)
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
        Me.txtPRDesignation.Location = New System.Drawing.Point(923, 398)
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
        Me.txtPRName.Location = New System.Drawing.Point(296, 398)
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
        Me.txtConsolidateHash.Location = New System.Drawing.Point(923, 626)
        Me.txtConsolidateHash.Margin = New System.Windows.Forms.Padding(4)
        Me.txtConsolidateHash.Name = "txtConsolidateHash"
        Me.txtConsolidateHash.ReadOnly = True
        Me.txtConsolidateHash.Size = New System.Drawing.Size(338, 23)
        Me.txtConsolidateHash.TabIndex = 30
        Me.txtConsolidateHash.Visible = False
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(657, 400)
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
        Me.txtPreviousReceiptNo.Location = New System.Drawing.Point(296, 655)
        Me.txtPreviousReceiptNo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPreviousReceiptNo.Name = "txtPreviousReceiptNo"
        Me.txtPreviousReceiptNo.ReadOnly = True
        Me.txtPreviousReceiptNo.Size = New System.Drawing.Size(338, 23)
        Me.txtPreviousReceiptNo.TabIndex = 29
        Me.txtPreviousReceiptNo.Visible = False
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.BackColor = System.Drawing.Color.Transparent
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(4, 400)
        Me.Label47.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(253, 20)
        Me.Label47.TabIndex = 68
        Me.Label47.Text = "Name of Person Responsible"
        '
        'txtOrgReceiptNo
        '
        Me.txtOrgReceiptNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtOrgReceiptNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOrgReceiptNo.Location = New System.Drawing.Point(296, 626)
        Me.txtOrgReceiptNo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtOrgReceiptNo.Name = "txtOrgReceiptNo"
        Me.txtOrgReceiptNo.ReadOnly = True
        Me.txtOrgReceiptNo.Size = New System.Drawing.Size(338, 23)
        Me.txtOrgReceiptNo.TabIndex = 28
        Me.txtOrgReceiptNo.Visible = False
        '
        'lblConsolidateHash
        '
        Me.lblConsolidateHash.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConsolidateHash.ForeColor = System.Drawing.Color.Maroon
        Me.lblConsolidateHash.Location = New System.Drawing.Point(657, 628)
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
        Me.txtMinistryOther.Location = New System.Drawing.Point(923, 366)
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
        Me.lblPreviousReceiptNo.Location = New System.Drawing.Point(99, 655)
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
        Me.cboMinistryState.Location = New System.Drawing.Point(923, 337)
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
        'txtDDORegNo
        '
        Me.txtDDORegNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDDORegNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDDORegNo.Location = New System.Drawing.Point(923, 309)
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
        Me.txtPAORegNo.Location = New System.Drawing.Point(923, 281)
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
        Me.cboMinistry.Location = New System.Drawing.Point(296, 366)
        Me.cboMinistry.Margin = New System.Windows.Forms.Padding(4)
        Me.cboMinistry.Name = "cboMinistry"
        Me.cboMinistry.Size = New System.Drawing.Size(340, 26)
        Me.cboMinistry.TabIndex = 65
        '
        'txtAIN
        '
        Me.txtAIN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAIN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAIN.Location = New System.Drawing.Point(296, 337)
        Me.txtAIN.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAIN.Name = "txtAIN"
    End Sub
End Class
