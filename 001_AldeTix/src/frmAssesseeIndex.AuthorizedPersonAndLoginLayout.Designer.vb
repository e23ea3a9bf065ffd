Partial Class frmAssesseeIndex
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAssesseeIndex))
        Me.btnUpdateFreeUserProfile.Text = "Update My Profile"
        Me.btnUpdateFreeUserProfile.UseVisualStyleBackColor = False
        Me.btnUpdateFreeUserProfile.Visible = False
        Me.lblNewVersion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNewVersion.ForeColor = System.Drawing.Color.Red
        Me.lblNewVersion.LinkColor = System.Drawing.Color.Red
        Me.lblNewVersion.Location = New System.Drawing.Point(467, 45)
        Me.lblNewVersion.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblNewVersion.Name = "lblNewVersion"
        Me.lblNewVersion.Size = New System.Drawing.Size(131, 39)
        Me.lblNewVersion.TabIndex = 69
        Me.lblNewVersion.TabStop = True
        Me.lblNewVersion.Text = "New Version Available"
        Me.lblNewVersion.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblNewVersion.Visible = False
        Me.picAddDeductorFromTextConsolidateFile.BackgroundImage = CType(resources.GetObject("picAddDeductorFromTextConsolidateFile.BackgroundImage"), System.Drawing.Image)
        Me.picAddDeductorFromTextConsolidateFile.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picAddDeductorFromTextConsolidateFile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picAddDeductorFromTextConsolidateFile.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picAddDeductorFromTextConsolidateFile.Location = New System.Drawing.Point(793, 44)
        Me.picAddDeductorFromTextConsolidateFile.Margin = New System.Windows.Forms.Padding(4)
        Me.picAddDeductorFromTextConsolidateFile.Name = "picAddDeductorFromTextConsolidateFile"
        Me.picAddDeductorFromTextConsolidateFile.Size = New System.Drawing.Size(46, 29)
        Me.picAddDeductorFromTextConsolidateFile.TabIndex = 67
        Me.picAddDeductorFromTextConsolidateFile.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picAddDeductorFromTextConsolidateFile, "Add Deductor from TDS Text / Consolidate File")
        Me.Panel2.Controls.Add(Me.lnkNewVersionChanges)
        Me.Panel2.Controls.Add(Me.lnkFVUChanges)
        Me.Panel2.Location = New System.Drawing.Point(6, 43)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(444, 34)
        Me.Panel2.TabIndex = 64
        Me.lnkNewVersionChanges.AutoSize = True
        Me.lnkNewVersionChanges.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkNewVersionChanges.Location = New System.Drawing.Point(143, 7)
        Me.lnkNewVersionChanges.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnkNewVersionChanges.Name = "lnkNewVersionChanges"
        Me.lnkNewVersionChanges.Size = New System.Drawing.Size(211, 18)
        Me.lnkNewVersionChanges.TabIndex = 30
        Me.lnkNewVersionChanges.TabStop = True
        Me.lnkNewVersionChanges.Text = "New Enhancement in Software"
        Me.ToolTip1.SetToolTip(Me.lnkNewVersionChanges, "Click here to view changes made in TaxPro e-TDS Version.")
        Me.lnkFVUChanges.AutoSize = True
        Me.lnkFVUChanges.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkFVUChanges.Location = New System.Drawing.Point(19, 7)
        Me.lnkFVUChanges.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnkFVUChanges.Name = "lnkFVUChanges"
        Me.lnkFVUChanges.Size = New System.Drawing.Size(100, 18)
        Me.lnkFVUChanges.TabIndex = 29
        Me.lnkFVUChanges.TabStop = True
        Me.lnkFVUChanges.Text = "FVU Changes"
        Me.ToolTip1.SetToolTip(Me.lnkFVUChanges, "Click Here to View What Changes Made in NSDL FVU in different Version.")
        Me.lblOldAssesseeNo.AutoSize = True
        Me.lblOldAssesseeNo.Location = New System.Drawing.Point(532, 51)
        Me.lblOldAssesseeNo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblOldAssesseeNo.Name = "lblOldAssesseeNo"
        Me.lblOldAssesseeNo.Size = New System.Drawing.Size(57, 17)
        Me.lblOldAssesseeNo.TabIndex = 63
        Me.lblOldAssesseeNo.Text = "OldANo"
        Me.lblOldAssesseeNo.Visible = False
        Me.btnImage.BackColor = System.Drawing.Color.Transparent
        Me.btnImage.BackgroundImage = My.Resources.Resources.BG21
        Me.btnImage.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnImage.Image = My.Resources.Resources.BackGround121
        Me.btnImage.Location = New System.Drawing.Point(450, 101)
        Me.btnImage.Margin = New System.Windows.Forms.Padding(4)
        Me.btnImage.Name = "btnImage"
        Me.btnImage.Size = New System.Drawing.Size(55, 31)
        Me.btnImage.TabIndex = 0
        Me.btnImage.Text = "Button1"
        Me.btnImage.UseVisualStyleBackColor = False
        Me.btnImage.Visible = False
        Me.grpLogin.BackColor = System.Drawing.Color.Transparent
        Me.grpLogin.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.grpLogin.Controls.Add(Me.Label44)
        Me.grpLogin.Controls.Add(Me.txtDeductorEfilingOtherFormPassword)
        Me.grpLogin.Controls.Add(Me.txtTaxPayerPassword)
        Me.grpLogin.Controls.Add(Me.txtTaxPayerID)
        Me.grpLogin.Controls.Add(Me.Label9)
        Me.grpLogin.Controls.Add(Me.Label8)
        Me.grpLogin.Controls.Add(Me.txtTDSPassword)
        Me.grpLogin.Controls.Add(Me.Label200)
        Me.grpLogin.Controls.Add(Me.txtTDSLoginID)
        Me.grpLogin.Controls.Add(Me.Label199)
        Me.grpLogin.Controls.Add(Me.txtTRACESPassword)
        Me.grpLogin.Controls.Add(Me.Label198)
        Me.grpLogin.Controls.Add(Me.txtTRACESID)
        Me.grpLogin.Controls.Add(Me.Label197)
        Me.grpLogin.Controls.Add(Me.txtNSDLPassword)
        Me.grpLogin.Controls.Add(Me.Label196)
        Me.grpLogin.Controls.Add(Me.txtNSDLID)
        Me.grpLogin.Controls.Add(Me.Label195)
        Me.grpLogin.Controls.Add(Me.txtITEfilingPassword)
        Me.grpLogin.Controls.Add(Me.Label194)
        Me.grpLogin.Controls.Add(Me.txtTANRegNo)
        Me.grpLogin.Controls.Add(Me.Label193)
        Me.grpLogin.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.grpLogin.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpLogin.Location = New System.Drawing.Point(908, 200)
        Me.grpLogin.Margin = New System.Windows.Forms.Padding(4)
        Me.grpLogin.Name = "grpLogin"
        Me.grpLogin.Padding = New System.Windows.Forms.Padding(4)
        Me.grpLogin.Size = New System.Drawing.Size(17, 24)
        Me.grpLogin.TabIndex = 61
        Me.grpLogin.TabStop = False
        Me.grpLogin.Visible = False
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(389, 80)
        Me.Label44.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(220, 20)
        Me.Label44.TabIndex = 98
        Me.Label44.Text = "TDS/TCS e-Filing Password"
        Me.txtDeductorEfilingOtherFormPassword.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtDeductorEfilingOtherFormPassword.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDeductorEfilingOtherFormPassword.Location = New System.Drawing.Point(635, 79)
        Me.txtDeductorEfilingOtherFormPassword.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDeductorEfilingOtherFormPassword.Name = "txtDeductorEfilingOtherFormPassword"
        Me.txtDeductorEfilingOtherFormPassword.Size = New System.Drawing.Size(248, 26)
        Me.txtDeductorEfilingOtherFormPassword.TabIndex = 97
        Me.ToolTip1.SetToolTip(Me.txtDeductorEfilingOtherFormPassword, resources.GetString("txtDeductorEfilingOtherFormPassword.ToolTip"))
        Me.txtTaxPayerPassword.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTaxPayerPassword.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTaxPayerPassword.Location = New System.Drawing.Point(635, 150)
        Me.txtTaxPayerPassword.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTaxPayerPassword.Name = "txtTaxPayerPassword"
        Me.txtTaxPayerPassword.Size = New System.Drawing.Size(248, 26)
        Me.txtTaxPayerPassword.TabIndex = 95
        Me.ToolTip1.SetToolTip(Me.txtTaxPayerPassword, "TRACES TaxPayer Password")
        Me.txtTaxPayerID.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTaxPayerID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTaxPayerID.Location = New System.Drawing.Point(143, 150)
        Me.txtTaxPayerID.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTaxPayerID.Name = "txtTaxPayerID"
        Me.txtTaxPayerID.Size = New System.Drawing.Size(246, 26)
        Me.txtTaxPayerID.TabIndex = 93
        Me.ToolTip1.SetToolTip(Me.txtTaxPayerID, "TRACES TaxPayer User ID")
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(451, 155)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(158, 20)
        Me.Label9.TabIndex = 94
        Me.Label9.Text = "TaxPayer Password"
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(21, 155)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(101, 20)
        Me.Label8.TabIndex = 92
        Me.Label8.Text = "TaxPayer ID"
        Me.txtTDSPassword.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTDSPassword.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTDSPassword.Location = New System.Drawing.Point(336, 239)
        Me.txtTDSPassword.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTDSPassword.Name = "txtTDSPassword"
        Me.txtTDSPassword.Size = New System.Drawing.Size(40, 26)
        Me.txtTDSPassword.TabIndex = 91
        Me.ToolTip1.SetToolTip(Me.txtTDSPassword, "TDS e-Filing Password for Uploading on NSDL website. NSDL has discontinued online" &
        " upload w.e.f. from 1st May 2016" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.txtTDSPassword.Visible = False
        Me.Label200.AutoSize = True
        Me.Label200.Location = New System.Drawing.Point(309, 210)
        Me.Label200.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label200.Name = "Label200"
        Me.Label200.Size = New System.Drawing.Size(138, 20)
        Me.Label200.TabIndex = 90
        Me.Label200.Text = "TDS e-Filing pwd"
        Me.Label200.Visible = False
        Me.txtTDSLoginID.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTDSLoginID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTDSLoginID.Location = New System.Drawing.Point(215, 236)
        Me.txtTDSLoginID.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTDSLoginID.Name = "txtTDSLoginID"
        Me.txtTDSLoginID.Size = New System.Drawing.Size(31, 26)
        Me.txtTDSLoginID.TabIndex = 89
        Me.ToolTip1.SetToolTip(Me.txtTDSLoginID, "TDS e-Filing User ID for Uploading on NSDL website. NSDL has discontinued online " &
        "upload w.e.f. from 1st May 2016")
        Me.txtTDSLoginID.Visible = False
        Me.Label199.AutoSize = True
        Me.Label199.Location = New System.Drawing.Point(169, 210)
        Me.Label199.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label199.Name = "Label199"
        Me.Label199.Size = New System.Drawing.Size(125, 20)
        Me.Label199.TabIndex = 88
        Me.Label199.Text = "TDS e-Filing ID"
        Me.Label199.Visible = False
        Me.txtTRACESPassword.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTRACESPassword.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTRACESPassword.Location = New System.Drawing.Point(635, 47)
        Me.txtTRACESPassword.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTRACESPassword.Name = "txtTRACESPassword"
        Me.txtTRACESPassword.Size = New System.Drawing.Size(246, 26)
        Me.txtTRACESPassword.TabIndex = 87
        Me.ToolTip1.SetToolTip(Me.txtTRACESPassword, "TRACES Deductor Login Password")
        Me.Label198.AutoSize = True
        Me.Label198.Location = New System.Drawing.Point(454, 54)
        Me.Label198.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label198.Name = "Label198"
        Me.Label198.Size = New System.Drawing.Size(155, 20)
        Me.Label198.TabIndex = 86
        Me.Label198.Text = "TRACES Password"
        Me.txtTRACESID.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTRACESID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTRACESID.Location = New System.Drawing.Point(143, 47)
        Me.txtTRACESID.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTRACESID.Name = "txtTRACESID"
        Me.txtTRACESID.Size = New System.Drawing.Size(246, 26)
        Me.txtTRACESID.TabIndex = 85
        Me.ToolTip1.SetToolTip(Me.txtTRACESID, "TRACES Deductor Login ID")
        Me.Label197.AutoSize = True
        Me.Label197.Location = New System.Drawing.Point(21, 52)
        Me.Label197.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label197.Name = "Label197"
        Me.Label197.Size = New System.Drawing.Size(98, 20)
        Me.Label197.TabIndex = 84
        Me.Label197.Text = "TRACES ID"
        Me.txtNSDLPassword.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtNSDLPassword.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNSDLPassword.Location = New System.Drawing.Point(635, 19)
        Me.txtNSDLPassword.Margin = New System.Windows.Forms.Padding(4)
        Me.txtNSDLPassword.Name = "txtNSDLPassword"
        Me.txtNSDLPassword.Size = New System.Drawing.Size(246, 26)
        Me.txtNSDLPassword.TabIndex = 83
        Me.ToolTip1.SetToolTip(Me.txtNSDLPassword, "NSDL Password")
        Me.Label196.AutoSize = True
        Me.Label196.Location = New System.Drawing.Point(475, 22)
        Me.Label196.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label196.Name = "Label196"
        Me.Label196.Size = New System.Drawing.Size(134, 20)
        Me.Label196.TabIndex = 82
        Me.Label196.Text = "NSDL Password"
        Me.txtNSDLID.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtNSDLID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNSDLID.Location = New System.Drawing.Point(143, 19)
        Me.txtNSDLID.Margin = New System.Windows.Forms.Padding(4)
        Me.txtNSDLID.Name = "txtNSDLID"
        Me.txtNSDLID.Size = New System.Drawing.Size(246, 26)
        Me.txtNSDLID.TabIndex = 81
        Me.ToolTip1.SetToolTip(Me.txtNSDLID, "Login ID for NSDL")
        Me.Label195.AutoSize = True
        Me.Label195.Location = New System.Drawing.Point(21, 23)
        Me.Label195.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label195.Name = "Label195"
        Me.Label195.Size = New System.Drawing.Size(77, 20)
        Me.Label195.TabIndex = 80
        Me.Label195.Text = "NSDL ID"
        Me.txtITEfilingPassword.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtITEfilingPassword.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtITEfilingPassword.Location = New System.Drawing.Point(635, 112)
        Me.txtITEfilingPassword.Margin = New System.Windows.Forms.Padding(4)
        Me.txtITEfilingPassword.Name = "txtITEfilingPassword"
        Me.txtITEfilingPassword.Size = New System.Drawing.Size(246, 26)
        Me.txtITEfilingPassword.TabIndex = 79
        Me.ToolTip1.SetToolTip(Me.txtITEfilingPassword, "Income Tax e-Filing Password")
        Me.Label194.AutoSize = True
        Me.Label194.Location = New System.Drawing.Point(447, 115)
        Me.Label194.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label194.Name = "Label194"
        Me.Label194.Size = New System.Drawing.Size(162, 20)
        Me.Label194.TabIndex = 78
        Me.Label194.Text = "IT e-Filing Password"
        Me.txtTANRegNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTANRegNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTANRegNo.Location = New System.Drawing.Point(84, 227)
        Me.txtTANRegNo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTANRegNo.Name = "txtTANRegNo"
        Me.txtTANRegNo.Size = New System.Drawing.Size(37, 26)
        Me.txtTANRegNo.TabIndex = 77
        Me.ToolTip1.SetToolTip(Me.txtTANRegNo, resources.GetString("txtTANRegNo.ToolTip"))
        Me.txtTANRegNo.Visible = False
        Me.Label193.AutoSize = True
        Me.Label193.Location = New System.Drawing.Point(45, 231)
        Me.Label193.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label193.Name = "Label193"
        Me.Label193.Size = New System.Drawing.Size(111, 20)
        Me.Label193.TabIndex = 76
        Me.Label193.Text = "TAN Reg. No."
        Me.Label193.Visible = False
        Me.grpAuthorizePerson.BackColor = System.Drawing.Color.Transparent
        Me.grpAuthorizePerson.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.grpAuthorizePerson.Controls.Add(Me.btnCopyFromDeductor)
        Me.grpAuthorizePerson.Controls.Add(Me.mskPRDOB)
        Me.grpAuthorizePerson.Controls.Add(Me.txtPREmail2)
        Me.grpAuthorizePerson.Controls.Add(Me.Label181)
        Me.grpAuthorizePerson.Controls.Add(Me.txtPREmail1)
        Me.grpAuthorizePerson.Controls.Add(Me.Label180)
        Me.grpAuthorizePerson.Controls.Add(Me.txtPRAltPhone)
        Me.grpAuthorizePerson.Controls.Add(Me.txtPRAltStd)
        Me.grpAuthorizePerson.Controls.Add(Me.Label179)
        Me.grpAuthorizePerson.Controls.Add(Me.txtPRPhone)
        Me.grpAuthorizePerson.Controls.Add(Me.txtPRStd)
        Me.grpAuthorizePerson.Controls.Add(Me.Label178)
        Me.grpAuthorizePerson.Controls.Add(Me.txtPRMobileNo)
        Me.grpAuthorizePerson.Controls.Add(Me.Label177)
        Me.grpAuthorizePerson.Controls.Add(Me.cboPRState)
        Me.grpAuthorizePerson.Controls.Add(Me.Label176)
        Me.grpAuthorizePerson.Controls.Add(Me.txtPRPIN)
        Me.grpAuthorizePerson.Controls.Add(Me.Label175)
        Me.grpAuthorizePerson.Controls.Add(Me.txtPRCity)
        Me.grpAuthorizePerson.Controls.Add(Me.Label173)
        Me.grpAuthorizePerson.Controls.Add(Me.txtPRArea)
        Me.grpAuthorizePerson.Controls.Add(Me.Label172)
        Me.grpAuthorizePerson.Controls.Add(Me.txtPRRoad)
        Me.grpAuthorizePerson.Controls.Add(Me.Label171)
        Me.grpAuthorizePerson.Controls.Add(Me.txtPRPremises)
        Me.grpAuthorizePerson.Controls.Add(Me.Label170)
        Me.grpAuthorizePerson.Controls.Add(Me.txtPRFlat)
        Me.grpAuthorizePerson.Controls.Add(Me.Label169)
        Me.grpAuthorizePerson.Controls.Add(Me.txtPRDesignation)
        Me.grpAuthorizePerson.Controls.Add(Me.Label168)
        Me.grpAuthorizePerson.Controls.Add(Me.Label167)
        Me.grpAuthorizePerson.Controls.Add(Me.txtPRPAN)
        Me.grpAuthorizePerson.Controls.Add(Me.Label166)
        Me.grpAuthorizePerson.Controls.Add(Me.txtPRFatherName)
        Me.grpAuthorizePerson.Controls.Add(Me.Label165)
        Me.grpAuthorizePerson.Controls.Add(Me.txtPRNAme)
        Me.grpAuthorizePerson.Controls.Add(Me.Label164)
        Me.grpAuthorizePerson.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.grpAuthorizePerson.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpAuthorizePerson.Location = New System.Drawing.Point(952, 561)
        Me.grpAuthorizePerson.Margin = New System.Windows.Forms.Padding(4)
        Me.grpAuthorizePerson.Name = "grpAuthorizePerson"
        Me.grpAuthorizePerson.Padding = New System.Windows.Forms.Padding(4)
        Me.grpAuthorizePerson.Size = New System.Drawing.Size(64, 30)
        Me.grpAuthorizePerson.TabIndex = 57
        Me.grpAuthorizePerson.TabStop = False
        Me.grpAuthorizePerson.Visible = False
        Me.btnCopyFromDeductor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCopyFromDeductor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCopyFromDeductor.Location = New System.Drawing.Point(681, 162)
        Me.btnCopyFromDeductor.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCopyFromDeductor.Name = "btnCopyFromDeductor"
        Me.btnCopyFromDeductor.Size = New System.Drawing.Size(197, 28)
        Me.btnCopyFromDeductor.TabIndex = 59
        Me.btnCopyFromDeductor.Text = "Copy from Deductor"
        Me.btnCopyFromDeductor.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCopyFromDeductor.UseVisualStyleBackColor = True
        Me.mskPRDOB.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.mskPRDOB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskPRDOB.Location = New System.Drawing.Point(681, 14)
        Me.mskPRDOB.Margin = New System.Windows.Forms.Padding(4)
        Me.mskPRDOB.Mask = "##/##/####"
        Me.mskPRDOB.Name = "mskPRDOB"
        Me.mskPRDOB.Size = New System.Drawing.Size(198, 26)
        Me.mskPRDOB.TabIndex = 28
        Me.ToolTip1.SetToolTip(Me.mskPRDOB, "Date of Birth of the Authorize Person")
        Me.txtPREmail2.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPREmail2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPREmail2.Location = New System.Drawing.Point(408, 159)
        Me.txtPREmail2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPREmail2.Name = "txtPREmail2"
        Me.txtPREmail2.Size = New System.Drawing.Size(195, 26)
        Me.txtPREmail2.TabIndex = 58
        Me.ToolTip1.SetToolTip(Me.txtPREmail2, "Alternate Email ID of the Authorize Person")
        Me.Label181.AutoSize = True
        Me.Label181.Location = New System.Drawing.Point(295, 161)
        Me.Label181.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label181.Name = "Label181"
        Me.Label181.Size = New System.Drawing.Size(60, 20)
        Me.Label181.TabIndex = 57
        Me.Label181.Text = "Email2"
        Me.txtPREmail1.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPREmail1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPREmail1.Location = New System.Drawing.Point(79, 160)
        Me.txtPREmail1.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPREmail1.Name = "txtPREmail1"
        Me.txtPREmail1.Size = New System.Drawing.Size(211, 26)
        Me.txtPREmail1.TabIndex = 56
        Me.ToolTip1.SetToolTip(Me.txtPREmail1, "Email ID of the Authorize Person")
        Me.Label180.AutoSize = True
        Me.Label180.Location = New System.Drawing.Point(12, 164)
        Me.Label180.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label180.Name = "Label180"
        Me.Label180.Size = New System.Drawing.Size(60, 20)
        Me.Label180.TabIndex = 55
        Me.Label180.Text = "Email1"
        Me.txtPRAltPhone.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPRAltPhone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRAltPhone.Location = New System.Drawing.Point(740, 133)
        Me.txtPRAltPhone.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRAltPhone.Name = "txtPRAltPhone"
        Me.txtPRAltPhone.Size = New System.Drawing.Size(138, 26)
        Me.txtPRAltPhone.TabIndex = 54
        Me.ToolTip1.SetToolTip(Me.txtPRAltPhone, "Alternate Phone Number of the Authorize Person")
        Me.txtPRAltStd.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPRAltStd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRAltStd.Location = New System.Drawing.Point(681, 133)
        Me.txtPRAltStd.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRAltStd.Name = "txtPRAltStd"
        Me.txtPRAltStd.Size = New System.Drawing.Size(54, 26)
        Me.txtPRAltStd.TabIndex = 53
        Me.ToolTip1.SetToolTip(Me.txtPRAltStd, "STD Code")
        Me.Label179.AutoSize = True
        Me.Label179.Location = New System.Drawing.Point(612, 134)
        Me.Label179.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label179.Name = "Label179"
        Me.Label179.Size = New System.Drawing.Size(65, 20)
        Me.Label179.TabIndex = 52
        Me.Label179.Text = "Phone2"
        Me.txtPRPhone.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPRPhone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRPhone.Location = New System.Drawing.Point(469, 130)
        Me.txtPRPhone.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRPhone.Name = "txtPRPhone"
        Me.txtPRPhone.Size = New System.Drawing.Size(134, 26)
        Me.txtPRPhone.TabIndex = 51
        Me.ToolTip1.SetToolTip(Me.txtPRPhone, "Phone Number of the Authorize Person")
        Me.txtPRStd.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPRStd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRStd.Location = New System.Drawing.Point(408, 130)
        Me.txtPRStd.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRStd.Name = "txtPRStd"
        Me.txtPRStd.Size = New System.Drawing.Size(54, 26)
        Me.txtPRStd.TabIndex = 50
        Me.ToolTip1.SetToolTip(Me.txtPRStd, "STD Code")
        Me.Label178.AutoSize = True
        Me.Label178.Location = New System.Drawing.Point(295, 134)
        Me.Label178.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label178.Name = "Label178"
        Me.Label178.Size = New System.Drawing.Size(65, 20)
        Me.Label178.TabIndex = 49
        Me.Label178.Text = "Phone1"
        Me.txtPRMobileNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPRMobileNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRMobileNo.Location = New System.Drawing.Point(681, 43)
        Me.txtPRMobileNo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRMobileNo.Name = "txtPRMobileNo"
        Me.txtPRMobileNo.Size = New System.Drawing.Size(198, 26)
        Me.txtPRMobileNo.TabIndex = 34
        Me.ToolTip1.SetToolTip(Me.txtPRMobileNo, "Mobile Number of the Authorize Person")
        Me.Label177.AutoSize = True
        Me.Label177.Location = New System.Drawing.Point(612, 47)
        Me.Label177.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label177.Name = "Label177"
        Me.Label177.Size = New System.Drawing.Size(58, 20)
        Me.Label177.TabIndex = 33
        Me.Label177.Text = "Mobile"
        Me.cboPRState.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cboPRState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPRState.FormattingEnabled = True
        Me.cboPRState.Items.AddRange(New Object() {"ANDAMAN AND NICOBAR ISLANDS", "ANDHRA PRADESH", "ARUNACHAL PRADESH", "ASSAM", "BIHAR", "CHANDIGARH", "DADRA AND NAGAR HAVELI", "DAMAN AND DIU", "DELHI", "GOA", "GUJARAT", "HARYANA", "HIMACHAL PRADESH", "JAMMU AND KASHMIR", "KARNATAKA", "KERALA", "LADAKH", "LAKHSWADEEP", "MADHYA PRADESH", "MAHARASHTRA", "MANIPUR", "MEGHALAYA", "MIZORAM", "NAGALAND", "ORISSA", "PONDICHERRY", "PUNJAB", "RAJASTHAN", "SIKKIM", "TAMILNADU", "TELANGANA", "TRIPURA", "UTTAR PRADESH", "WEST BENGAL", "CHHATISHGARH", "UTTARAKHAND", "JHARKHAND", "ODISHA"})
        Me.cboPRState.Location = New System.Drawing.Point(680, 102)
        Me.cboPRState.Margin = New System.Windows.Forms.Padding(4)
        Me.cboPRState.Name = "cboPRState"
        Me.cboPRState.Size = New System.Drawing.Size(201, 28)
        Me.cboPRState.TabIndex = 46
        Me.ToolTip1.SetToolTip(Me.cboPRState, "State of the Authorize Person")
        Me.Label176.AutoSize = True
        Me.Label176.Location = New System.Drawing.Point(612, 105)
        Me.Label176.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label176.Name = "Label176"
        Me.Label176.Size = New System.Drawing.Size(48, 20)
        Me.Label176.TabIndex = 45
        Me.Label176.Text = "State"
        Me.txtPRPIN.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPRPIN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRPIN.Location = New System.Drawing.Point(79, 132)
        Me.txtPRPIN.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRPIN.Name = "txtPRPIN"
        Me.txtPRPIN.Size = New System.Drawing.Size(211, 26)
        Me.txtPRPIN.TabIndex = 48
        Me.ToolTip1.SetToolTip(Me.txtPRPIN, "Pincode of the Authorize Person")
        Me.Label175.AutoSize = True
        Me.Label175.Location = New System.Drawing.Point(11, 135)
        Me.Label175.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label175.Name = "Label175"
        Me.Label175.Size = New System.Drawing.Size(33, 20)
        Me.Label175.TabIndex = 47
        Me.Label175.Text = "Pin"
        Me.txtPRCity.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPRCity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRCity.Location = New System.Drawing.Point(408, 102)
        Me.txtPRCity.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRCity.Name = "txtPRCity"
        Me.txtPRCity.Size = New System.Drawing.Size(195, 26)
        Me.txtPRCity.TabIndex = 44
        Me.ToolTip1.SetToolTip(Me.txtPRCity, "City of the Authorize Person")
        Me.Label173.AutoSize = True
        Me.Label173.Location = New System.Drawing.Point(293, 106)
        Me.Label173.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label173.Name = "Label173"
        Me.Label173.Size = New System.Drawing.Size(38, 20)
        Me.Label173.TabIndex = 43
        Me.Label173.Text = "City"
        Me.txtPRArea.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPRArea.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRArea.Location = New System.Drawing.Point(79, 102)
        Me.txtPRArea.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRArea.Name = "txtPRArea"
        Me.txtPRArea.Size = New System.Drawing.Size(211, 26)
        Me.txtPRArea.TabIndex = 42
        Me.ToolTip1.SetToolTip(Me.txtPRArea, "Area / Locality of the Authorize Person")
        Me.Label172.AutoSize = True
        Me.Label172.Location = New System.Drawing.Point(11, 106)
        Me.Label172.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label172.Name = "Label172"
        Me.Label172.Size = New System.Drawing.Size(44, 20)
        Me.Label172.TabIndex = 41
        Me.Label172.Text = "Area"
        Me.txtPRRoad.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPRRoad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRRoad.Location = New System.Drawing.Point(681, 73)
        Me.txtPRRoad.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRRoad.Name = "txtPRRoad"
        Me.txtPRRoad.Size = New System.Drawing.Size(198, 26)
        Me.txtPRRoad.TabIndex = 40
        Me.ToolTip1.SetToolTip(Me.txtPRRoad, "Road / Street of the Authorize Person")
        Me.Label171.AutoSize = True
        Me.Label171.Location = New System.Drawing.Point(612, 76)
        Me.Label171.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label171.Name = "Label171"
        Me.Label171.Size = New System.Drawing.Size(48, 20)
        Me.Label171.TabIndex = 39
        Me.Label171.Text = "Road"
        Me.txtPRPremises.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPRPremises.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRPremises.Location = New System.Drawing.Point(408, 73)
        Me.txtPRPremises.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRPremises.Name = "txtPRPremises"
        Me.txtPRPremises.Size = New System.Drawing.Size(195, 26)
        Me.txtPRPremises.TabIndex = 38
        Me.ToolTip1.SetToolTip(Me.txtPRPremises, "Premises of the Authorize Person")
        Me.Label170.AutoSize = True
        Me.Label170.Location = New System.Drawing.Point(293, 76)
        Me.Label170.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label170.Name = "Label170"
        Me.Label170.Size = New System.Drawing.Size(80, 20)
        Me.Label170.TabIndex = 37
        Me.Label170.Text = "Premises"
        Me.txtPRFlat.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPRFlat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRFlat.Location = New System.Drawing.Point(79, 73)
        Me.txtPRFlat.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRFlat.Name = "txtPRFlat"
        Me.txtPRFlat.Size = New System.Drawing.Size(211, 26)
        Me.txtPRFlat.TabIndex = 36
        Me.ToolTip1.SetToolTip(Me.txtPRFlat, "Flat No. of the Authorize Person")
        Me.Label169.AutoSize = True
        Me.Label169.Location = New System.Drawing.Point(11, 76)
        Me.Label169.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label169.Name = "Label169"
        Me.Label169.Size = New System.Drawing.Size(67, 20)
        Me.Label169.TabIndex = 35
        Me.Label169.Text = "Flat No."
        Me.txtPRDesignation.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPRDesignation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRDesignation.Location = New System.Drawing.Point(408, 43)
        Me.txtPRDesignation.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRDesignation.Name = "txtPRDesignation"
        Me.txtPRDesignation.Size = New System.Drawing.Size(195, 26)
        Me.txtPRDesignation.TabIndex = 32
        Me.ToolTip1.SetToolTip(Me.txtPRDesignation, "Designation of the Authorize Person")
        Me.Label168.AutoSize = True
        Me.Label168.Location = New System.Drawing.Point(293, 47)
        Me.Label168.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label168.Name = "Label168"
        Me.Label168.Size = New System.Drawing.Size(98, 20)
        Me.Label168.TabIndex = 31
        Me.Label168.Text = "Designation"
        Me.Label167.AutoSize = True
        Me.Label167.Location = New System.Drawing.Point(612, 17)
        Me.Label167.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label167.Name = "Label167"
        Me.Label167.Size = New System.Drawing.Size(47, 20)
        Me.Label167.TabIndex = 27
        Me.Label167.Text = "DOB"
        Me.txtPRPAN.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPRPAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRPAN.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPRPAN.Location = New System.Drawing.Point(79, 43)
        Me.txtPRPAN.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRPAN.Name = "txtPRPAN"
        Me.txtPRPAN.Size = New System.Drawing.Size(211, 26)
        Me.txtPRPAN.TabIndex = 30
        Me.ToolTip1.SetToolTip(Me.txtPRPAN, "Permenant Account Number of the Authorize Person")
        Me.Label166.AutoSize = True
        Me.Label166.Location = New System.Drawing.Point(11, 47)
        Me.Label166.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label166.Name = "Label166"
        Me.Label166.Size = New System.Drawing.Size(43, 20)
        Me.Label166.TabIndex = 29
        Me.Label166.Text = "PAN"
        Me.txtPRFatherName.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPRFatherName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRFatherName.Location = New System.Drawing.Point(408, 14)
        Me.txtPRFatherName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRFatherName.Name = "txtPRFatherName"
        Me.txtPRFatherName.Size = New System.Drawing.Size(195, 26)
        Me.txtPRFatherName.TabIndex = 26
        Me.ToolTip1.SetToolTip(Me.txtPRFatherName, "Father Name of the Authorize Person")
        Me.Label165.AutoSize = True
        Me.Label165.Location = New System.Drawing.Point(293, 17)
        Me.Label165.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label165.Name = "Label165"
        Me.Label165.Size = New System.Drawing.Size(106, 20)
        Me.Label165.TabIndex = 25
        Me.Label165.Text = "Father Name"
        Me.txtPRNAme.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPRNAme.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRNAme.Location = New System.Drawing.Point(79, 14)
        Me.txtPRNAme.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRNAme.Name = "txtPRNAme"
        Me.txtPRNAme.Size = New System.Drawing.Size(210, 26)
        Me.txtPRNAme.TabIndex = 24
        Me.ToolTip1.SetToolTip(Me.txtPRNAme, "Name of the Person Responsible for deduction / collection of Tax / Authorize Pers" &
        "on Name")
        Me.Label164.AutoSize = True
        Me.Label164.Location = New System.Drawing.Point(11, 17)
        Me.Label164.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label164.Name = "Label164"
        Me.Label164.Size = New System.Drawing.Size(53, 20)
        Me.Label164.TabIndex = 23
        Me.Label164.Text = "Name"
        Me.picGTalk.BackgroundImage = CType(resources.GetObject("picGTalk.BackgroundImage"), System.Drawing.Image)
        Me.picGTalk.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picGTalk.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picGTalk.Location = New System.Drawing.Point(94, 665)
        Me.picGTalk.Margin = New System.Windows.Forms.Padding(4)
        Me.picGTalk.Name = "picGTalk"
        Me.picGTalk.Size = New System.Drawing.Size(31, 25)
        Me.picGTalk.TabIndex = 28
        Me.picGTalk.TabStop = False
        Me.piCTwiter.BackgroundImage = CType(resources.GetObject("piCTwiter.BackgroundImage"), System.Drawing.Image)
        Me.piCTwiter.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.piCTwiter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.piCTwiter.Location = New System.Drawing.Point(54, 665)
        Me.piCTwiter.Margin = New System.Windows.Forms.Padding(4)
        Me.piCTwiter.Name = "piCTwiter"
        Me.piCTwiter.Size = New System.Drawing.Size(31, 25)
        Me.piCTwiter.TabIndex = 27
        Me.piCTwiter.TabStop = False
        Me.picFaceBook.BackgroundImage = CType(resources.GetObject("picFaceBook.BackgroundImage"), System.Drawing.Image)
        Me.picFaceBook.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picFaceBook.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picFaceBook.Location = New System.Drawing.Point(14, 665)
        Me.picFaceBook.Margin = New System.Windows.Forms.Padding(4)
        Me.picFaceBook.Name = "picFaceBook"
        Me.picFaceBook.Size = New System.Drawing.Size(31, 25)
        Me.picFaceBook.TabIndex = 26
        Me.picFaceBook.TabStop = False
        Me.Label122.AutoSize = True
        Me.Label122.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label122.Location = New System.Drawing.Point(340, 35)
        Me.Label122.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(31, 20)
        Me.Label122.TabIndex = 56
        Me.Label122.Text = "Q4"
        Me.Label123.AutoSize = True
        Me.Label123.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label123.Location = New System.Drawing.Point(312, 35)
        Me.Label123.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(31, 20)
        Me.Label123.TabIndex = 55
        Me.Label123.Text = "Q3"
        Me.Label124.AutoSize = True
        Me.Label124.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label124.Location = New System.Drawing.Point(284, 35)
        Me.Label124.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label124.Name = "Label124"
        Me.Label124.Size = New System.Drawing.Size(31, 20)
        Me.Label124.TabIndex = 54
        Me.Label124.Text = "Q2"
        Me.Label125.AutoSize = True
        Me.Label125.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label125.Location = New System.Drawing.Point(257, 35)
        Me.Label125.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label125.Name = "Label125"
        Me.Label125.Size = New System.Drawing.Size(31, 20)
        Me.Label125.TabIndex = 53
        Me.Label125.Text = "Q1"
        Me.optAuthorize.BackColor = System.Drawing.Color.Transparent
        Me.optAuthorize.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.optAuthorize.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optAuthorize.Location = New System.Drawing.Point(236, 10)
        Me.optAuthorize.Margin = New System.Windows.Forms.Padding(4)
        Me.optAuthorize.Name = "optAuthorize"
        Me.optAuthorize.Size = New System.Drawing.Size(189, 25)
        Me.optAuthorize.TabIndex = 53
        Me.optAuthorize.Text = "Authorize Person"
        Me.ToolTip1.SetToolTip(Me.optAuthorize, "Details of Person Responsible for Tax Deduction / Collection.")
        Me.optAuthorize.UseVisualStyleBackColor = False
        Me.optTDSReturn.BackColor = System.Drawing.Color.Transparent
        Me.optTDSReturn.Checked = True
        Me.optTDSReturn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.optTDSReturn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optTDSReturn.Location = New System.Drawing.Point(4, 10)
        Me.optTDSReturn.Margin = New System.Windows.Forms.Padding(4)
        Me.optTDSReturn.Name = "optTDSReturn"
        Me.optTDSReturn.Size = New System.Drawing.Size(156, 25)
        Me.optTDSReturn.TabIndex = 51
        Me.optTDSReturn.TabStop = True
        Me.optTDSReturn.Text = "Return Status "
        Me.ToolTip1.SetToolTip(Me.optTDSReturn, "TDS Return Status for the Selected Assessee")
        Me.optTDSReturn.UseVisualStyleBackColor = False
        Me.lblNotAssign.BackColor = System.Drawing.Color.White
        Me.lblNotAssign.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNotAssign.Location = New System.Drawing.Point(749, 156)
        Me.lblNotAssign.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblNotAssign.Name = "lblNotAssign"
        Me.lblNotAssign.Size = New System.Drawing.Size(18, 13)
        Me.lblNotAssign.TabIndex = 51
        Me.Label161.AutoSize = True
        Me.Label161.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label161.Location = New System.Drawing.Point(472, 153)
        Me.Label161.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label161.Name = "Label161"
        Me.Label161.Size = New System.Drawing.Size(165, 20)
        Me.Label161.TabIndex = 50
        Me.Label161.Text = "Revised Return Filed"
        Me.lblRevised.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblRevised.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRevised.Location = New System.Drawing.Point(446, 156)
        Me.lblRevised.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblRevised.Name = "lblRevised"
        Me.lblRevised.Size = New System.Drawing.Size(18, 13)
        Me.lblRevised.TabIndex = 49
        Me.Label159.AutoSize = True
        Me.Label159.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label159.Location = New System.Drawing.Point(264, 151)
        Me.Label159.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label159.Name = "Label159"
        Me.Label159.Size = New System.Drawing.Size(158, 20)
        Me.Label159.TabIndex = 48
        Me.Label159.Text = "OriginalReturn Filed"
        Me.lblRetFiled.BackColor = System.Drawing.Color.SpringGreen
        Me.lblRetFiled.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRetFiled.Location = New System.Drawing.Point(244, 154)
        Me.lblRetFiled.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblRetFiled.Name = "lblRetFiled"
        Me.lblRetFiled.Size = New System.Drawing.Size(18, 13)
        Me.lblRetFiled.TabIndex = 47
        Me.optCIT.BackColor = System.Drawing.Color.Transparent
        Me.optCIT.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.optCIT.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optCIT.Location = New System.Drawing.Point(716, 10)
        Me.optCIT.Margin = New System.Windows.Forms.Padding(4)
        Me.optCIT.Name = "optCIT"
        Me.optCIT.Size = New System.Drawing.Size(65, 25)
        Me.optCIT.TabIndex = 56
        Me.optCIT.Text = "CIT"
        Me.ToolTip1.SetToolTip(Me.optCIT, "CIT Detais for the TDS Certificate")
        Me.optCIT.UseVisualStyleBackColor = False
        Me.optLogin.BackColor = System.Drawing.Color.Transparent
        Me.optLogin.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.optLogin.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optLogin.Location = New System.Drawing.Point(559, 10)
        Me.optLogin.Margin = New System.Windows.Forms.Padding(4)
        Me.optLogin.Name = "optLogin"
        Me.optLogin.Size = New System.Drawing.Size(157, 25)
        Me.optLogin.TabIndex = 55
        Me.optLogin.Text = "Login Details"
        Me.ToolTip1.SetToolTip(Me.optLogin, "Various Login Details for the Assessee like IT, NSDL, TRACES, TDS.")
        Me.optLogin.UseVisualStyleBackColor = False
        Me.lbl27EQ4R.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lbl27EQ4R.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl27EQ4R.Font = New System.Drawing.Font("Wingdings", 6.75!, System.Drawing.FontStyle.Bold)
        Me.lbl27EQ4R.Location = New System.Drawing.Point(347, 102)
        Me.lbl27EQ4R.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl27EQ4R.Name = "lbl27EQ4R"
        Me.lbl27EQ4R.Size = New System.Drawing.Size(15, 14)
        Me.lbl27EQ4R.TabIndex = 46
        Me.lbl27EQ3R.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lbl27EQ3R.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl27EQ3R.Font = New System.Drawing.Font("Wingdings", 6.75!, System.Drawing.FontStyle.Bold)
        Me.lbl27EQ3R.Location = New System.Drawing.Point(319, 102)
        Me.lbl27EQ3R.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl27EQ3R.Name = "lbl27EQ3R"
        Me.lbl27EQ3R.Size = New System.Drawing.Size(15, 14)
        Me.lbl27EQ3R.TabIndex = 45
        Me.lbl27EQ2R.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lbl27EQ2R.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl27EQ2R.Font = New System.Drawing.Font("Wingdings", 6.75!, System.Drawing.FontStyle.Bold)
        Me.lbl27EQ2R.Location = New System.Drawing.Point(292, 102)
        Me.lbl27EQ2R.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl27EQ2R.Name = "lbl27EQ2R"
        Me.lbl27EQ2R.Size = New System.Drawing.Size(15, 14)
        Me.lbl27EQ2R.TabIndex = 44
        Me.lbl27EQ1R.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lbl27EQ1R.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl27EQ1R.Font = New System.Drawing.Font("Wingdings", 6.75!, System.Drawing.FontStyle.Bold)
        Me.lbl27EQ1R.Location = New System.Drawing.Point(266, 102)
        Me.lbl27EQ1R.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl27EQ1R.Name = "lbl27EQ1R"
        Me.lbl27EQ1R.Size = New System.Drawing.Size(15, 14)
        Me.lbl27EQ1R.TabIndex = 43
        Me.lbl27Q4R.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lbl27Q4R.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl27Q4R.Font = New System.Drawing.Font("Wingdings", 6.75!, System.Drawing.FontStyle.Bold)
        Me.lbl27Q4R.Location = New System.Drawing.Point(347, 124)
        Me.lbl27Q4R.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl27Q4R.Name = "lbl27Q4R"
        Me.lbl27Q4R.Size = New System.Drawing.Size(15, 14)
        Me.lbl27Q4R.TabIndex = 42
        Me.lbl27Q3R.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lbl27Q3R.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl27Q3R.Font = New System.Drawing.Font("Wingdings", 6.75!, System.Drawing.FontStyle.Bold)
        Me.lbl27Q3R.Location = New System.Drawing.Point(319, 124)
        Me.lbl27Q3R.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl27Q3R.Name = "lbl27Q3R"
        Me.lbl27Q3R.Size = New System.Drawing.Size(15, 14)
        Me.lbl27Q3R.TabIndex = 41
        Me.lbl27Q2R.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lbl27Q2R.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl27Q2R.Font = New System.Drawing.Font("Wingdings", 6.75!, System.Drawing.FontStyle.Bold)
        Me.lbl27Q2R.Location = New System.Drawing.Point(292, 124)
        Me.lbl27Q2R.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl27Q2R.Name = "lbl27Q2R"
        Me.lbl27Q2R.Size = New System.Drawing.Size(15, 14)
        Me.lbl27Q2R.TabIndex = 40
        Me.lbl27Q1R.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lbl27Q1R.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl27Q1R.Font = New System.Drawing.Font("Wingdings", 6.75!, System.Drawing.FontStyle.Bold)
        Me.lbl27Q1R.Location = New System.Drawing.Point(266, 124)
        Me.lbl27Q1R.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl27Q1R.Name = "lbl27Q1R"
        Me.lbl27Q1R.Size = New System.Drawing.Size(15, 14)
        Me.lbl27Q1R.TabIndex = 39
        Me.optGovt.BackColor = System.Drawing.Color.Transparent
        Me.optGovt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.optGovt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optGovt.Location = New System.Drawing.Point(429, 10)
        Me.optGovt.Margin = New System.Windows.Forms.Padding(4)
        Me.optGovt.Name = "optGovt"
        Me.optGovt.Size = New System.Drawing.Size(117, 25)
        Me.optGovt.TabIndex = 54
        Me.optGovt.Text = "Govt. Info."
        Me.ToolTip1.SetToolTip(Me.optGovt, "Information for Government Organization like PAO / DDO Code, PAO / DDO Registrati" &
        "on Number, Ministry...etc.")
        Me.optGovt.UseVisualStyleBackColor = False
        Me.lbl26Q4R.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lbl26Q4R.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl26Q4R.Font = New System.Drawing.Font("Wingdings", 6.75!, System.Drawing.FontStyle.Bold)
        Me.lbl26Q4R.Location = New System.Drawing.Point(347, 81)
        Me.lbl26Q4R.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl26Q4R.Name = "lbl26Q4R"
        Me.lbl26Q4R.Size = New System.Drawing.Size(15, 14)
        Me.lbl26Q4R.TabIndex = 38
        Me.Label79.AutoSize = True
        Me.Label79.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label79.Location = New System.Drawing.Point(11, 22)
        Me.Label79.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(38, 18)
        Me.Label79.TabIndex = 0
        Me.Label79.Text = "PAN"
        Me.optBank.BackColor = System.Drawing.Color.Transparent
        Me.optBank.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.optBank.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optBank.Location = New System.Drawing.Point(157, 10)
        Me.optBank.Margin = New System.Windows.Forms.Padding(4)
        Me.optBank.Name = "optBank"
        Me.optBank.Size = New System.Drawing.Size(96, 25)
        Me.optBank.TabIndex = 52
        Me.optBank.Text = "Bank"
        Me.ToolTip1.SetToolTip(Me.optBank, "Bank Details for the Selected Assessee")
        Me.optBank.UseVisualStyleBackColor = False
        Me.lbl26Q3R.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lbl26Q3R.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl26Q3R.Font = New System.Drawing.Font("Wingdings", 6.75!, System.Drawing.FontStyle.Bold)
        Me.lbl26Q3R.Location = New System.Drawing.Point(319, 81)
        Me.lbl26Q3R.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl26Q3R.Name = "lbl26Q3R"
        Me.lbl26Q3R.Size = New System.Drawing.Size(15, 14)
        Me.lbl26Q3R.TabIndex = 37
        Me.lbl26Q2R.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lbl26Q2R.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl26Q2R.Font = New System.Drawing.Font("Wingdings", 6.75!, System.Drawing.FontStyle.Bold)
        Me.lbl26Q2R.Location = New System.Drawing.Point(292, 81)
        Me.lbl26Q2R.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl26Q2R.Name = "lbl26Q2R"
        Me.lbl26Q2R.Size = New System.Drawing.Size(15, 14)
        Me.lbl26Q2R.TabIndex = 36
        Me.lbl26Q1R.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lbl26Q1R.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl26Q1R.Font = New System.Drawing.Font("Wingdings", 6.75!, System.Drawing.FontStyle.Bold)
        Me.lbl26Q1R.Location = New System.Drawing.Point(266, 81)
        Me.lbl26Q1R.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl26Q1R.Name = "lbl26Q1R"
        Me.lbl26Q1R.Size = New System.Drawing.Size(15, 14)
        Me.lbl26Q1R.TabIndex = 35
        Me.lbl24Q4R.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lbl24Q4R.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl24Q4R.Font = New System.Drawing.Font("Wingdings", 6.75!, System.Drawing.FontStyle.Bold)
        Me.lbl24Q4R.Location = New System.Drawing.Point(347, 60)
        Me.lbl24Q4R.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl24Q4R.Name = "lbl24Q4R"
        Me.lbl24Q4R.Size = New System.Drawing.Size(15, 14)
        Me.lbl24Q4R.TabIndex = 34
        Me.lbl24Q3R.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lbl24Q3R.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl24Q3R.Font = New System.Drawing.Font("Wingdings", 6.75!, System.Drawing.FontStyle.Bold)
        Me.lbl24Q3R.Location = New System.Drawing.Point(319, 60)
        Me.lbl24Q3R.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl24Q3R.Name = "lbl24Q3R"
        Me.lbl24Q3R.Size = New System.Drawing.Size(15, 14)
        Me.lbl24Q3R.TabIndex = 33
        Me.lbl24Q2R.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lbl24Q2R.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl24Q2R.Font = New System.Drawing.Font("Wingdings", 6.75!, System.Drawing.FontStyle.Bold)
        Me.lbl24Q2R.Location = New System.Drawing.Point(292, 60)
        Me.lbl24Q2R.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl24Q2R.Name = "lbl24Q2R"
        Me.lbl24Q2R.Size = New System.Drawing.Size(15, 14)
        Me.lbl24Q2R.TabIndex = 32
        Me.lbl24Q1R.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lbl24Q1R.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl24Q1R.Font = New System.Drawing.Font("Wingdings", 6.75!, System.Drawing.FontStyle.Bold)
        Me.lbl24Q1R.Location = New System.Drawing.Point(266, 60)
    End Sub

End Class
