<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUpdateProfileFreeUser
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUpdateProfileFreeUser))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtRegisteredEmail = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblResponse = New System.Windows.Forms.Label()
        Me.txtMobileNo = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cboState = New System.Windows.Forms.ComboBox()
        Me.txtOTP = New System.Windows.Forms.TextBox()
        Me.btnSubmitt = New System.Windows.Forms.Button()
        Me.lblOTP = New System.Windows.Forms.Label()
        Me.txtWebsite = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.btnUpdateProfile = New System.Windows.Forms.Button()
        Me.cboProfession = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtPIN = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtCity = New System.Windows.Forms.TextBox()
        Me.txtAddress3 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtAddress2 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtAddress1 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtGSTIN = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtSTD = New System.Windows.Forms.TextBox()
        Me.txtPhone = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtPrefix1 = New System.Windows.Forms.TextBox()
        Me.txtCP1 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtCompanyName = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnGetProfileInfo = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.txtRegisteredEmail)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.lblResponse)
        Me.Panel1.Controls.Add(Me.txtMobileNo)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(821, 43)
        Me.Panel1.TabIndex = 0
        '
        'txtRegisteredEmail
        '
        Me.txtRegisteredEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRegisteredEmail.Location = New System.Drawing.Point(445, 9)
        Me.txtRegisteredEmail.Name = "txtRegisteredEmail"
        Me.txtRegisteredEmail.ReadOnly = True
        Me.txtRegisteredEmail.Size = New System.Drawing.Size(322, 21)
        Me.txtRegisteredEmail.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(306, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(140, 15)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Registered Email ID:"
        '
        'lblResponse
        '
        Me.lblResponse.AutoSize = True
        Me.lblResponse.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResponse.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblResponse.Location = New System.Drawing.Point(457, 9)
        Me.lblResponse.Name = "lblResponse"
        Me.lblResponse.Size = New System.Drawing.Size(0, 15)
        Me.lblResponse.TabIndex = 0
        '
        'txtMobileNo
        '
        Me.txtMobileNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMobileNo.Location = New System.Drawing.Point(163, 9)
        Me.txtMobileNo.Name = "txtMobileNo"
        Me.txtMobileNo.ReadOnly = True
        Me.txtMobileNo.Size = New System.Drawing.Size(118, 21)
        Me.txtMobileNo.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(151, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Registered Mobile No:"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Blue
        Me.Label17.Location = New System.Drawing.Point(58, 76)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(662, 15)
        Me.Label17.TabIndex = 35
        Me.Label17.Text = "This is one time activity to Update your Information in GalreRen Record (Internet C" &
    "onnection is Required)"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cboState)
        Me.GroupBox1.Controls.Add(Me.txtOTP)
        Me.GroupBox1.Controls.Add(Me.btnSubmitt)
        Me.GroupBox1.Controls.Add(Me.lblOTP)
        Me.GroupBox1.Controls.Add(Me.txtWebsite)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.btnUpdateProfile)
        Me.GroupBox1.Controls.Add(Me.cboProfession)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.txtPIN)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.txtCity)
        Me.GroupBox1.Controls.Add(Me.txtAddress3)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.txtAddress2)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.txtAddress1)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.txtGSTIN)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.txtSTD)
        Me.GroupBox1.Controls.Add(Me.txtPhone)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.txtPrefix1)
        Me.GroupBox1.Controls.Add(Me.txtCP1)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtCompanyName)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Maroon
        Me.GroupBox1.Location = New System.Drawing.Point(6, 93)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(810, 315)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "GalreRen Profile Information"
        '
        'cboState
        '
        Me.cboState.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cboState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboState.DropDownWidth = 300
        Me.cboState.FormattingEnabled = True
        Me.cboState.Items.AddRange(New Object() {"ANDAMAN AND NICOBAR ISLANDS", "ANDHRA PRADESH", "ARUNACHAL PRADESH", "ASSAM", "BIHAR", "CHANDIGARH", "DADRA AND NAGAR HAVELI", "DAMAN AND DIU", "DELHI", "GOA", "GUJARAT", "HARYANA", "HIMACHAL PRADESH", "JAMMU AND KASHMIR", "KARNATAKA", "KERALA", "LAKHSWADEEP", "MADHYA PRADESH", "MAHARASHTRA", "MANIPUR", "MEGHALAYA", "MIZORAM", "NAGALAND", "ORISSA", "PONDICHERRY", "PUNJAB", "RAJASTHAN", "SIKKIM", "TAMILNADU", "TELANGANA", "TRIPURA", "UTTAR PRADESH", "WEST BENGAL", "CHHATISHGARH", "UTTARAKHAND", "JHARKHAND", "ODISHA"})
        Me.cboState.Location = New System.Drawing.Point(126, 158)
        Me.cboState.Name = "cboState"
        Me.cboState.Size = New System.Drawing.Size(313, 23)
        Me.cboState.TabIndex = 21
        '
        'txtOTP
        '
        Me.txtOTP.Location = New System.Drawing.Point(360, 253)
        Me.txtOTP.Name = "txtOTP"
        Me.txtOTP.Size = New System.Drawing.Size(122, 21)
        Me.txtOTP.TabIndex = 30
        Me.txtOTP.Visible = False
        '
        'btnSubmitt
        '
        Me.btnSubmitt.BackColor = System.Drawing.Color.Transparent
        Me.btnSubmitt.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSubmitt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSubmitt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSubmitt.ForeColor = System.Drawing.Color.Black
        Me.btnSubmitt.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSubmitt.Location = New System.Drawing.Point(360, 279)
        Me.btnSubmitt.Name = "btnSubmitt"
        Me.btnSubmitt.Size = New System.Drawing.Size(123, 25)
        Me.btnSubmitt.TabIndex = 31
        Me.btnSubmitt.Text = "&Submit"
        Me.btnSubmitt.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSubmitt.UseVisualStyleBackColor = False
        Me.btnSubmitt.Visible = False
        '
        'lblOTP
        '
        Me.lblOTP.AutoSize = True
        Me.lblOTP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOTP.Location = New System.Drawing.Point(175, 256)
        Me.lblOTP.Name = "lblOTP"
        Me.lblOTP.Size = New System.Drawing.Size(169, 15)
        Me.lblOTP.TabIndex = 29
        Me.lblOTP.Text = "Enter OTP for Verification"
        Me.lblOTP.Visible = False
        '
        'txtWebsite
        '
        Me.txtWebsite.Location = New System.Drawing.Point(544, 184)
        Me.txtWebsite.Name = "txtWebsite"
        Me.txtWebsite.Size = New System.Drawing.Size(252, 21)
        Me.txtWebsite.TabIndex = 27
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(456, 184)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(94, 15)
        Me.Label18.TabIndex = 26
        Me.Label18.Text = "Website(if have)"
        '
        'btnUpdateProfile
        '
        Me.btnUpdateProfile.BackColor = System.Drawing.Color.Transparent
        Me.btnUpdateProfile.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnUpdateProfile.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnUpdateProfile.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUpdateProfile.ForeColor = System.Drawing.Color.Black
        Me.btnUpdateProfile.Image = CType(resources.GetObject("btnUpdateProfile.Image"), System.Drawing.Image)
        Me.btnUpdateProfile.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnUpdateProfile.Location = New System.Drawing.Point(360, 223)
        Me.btnUpdateProfile.Name = "btnUpdateProfile"
        Me.btnUpdateProfile.Size = New System.Drawing.Size(123, 25)
        Me.btnUpdateProfile.TabIndex = 28
        Me.btnUpdateProfile.Text = "&Update Profile"
        Me.btnUpdateProfile.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnUpdateProfile.UseVisualStyleBackColor = False
        Me.btnUpdateProfile.Visible = False
        '
        'cboProfession
        '
        Me.cboProfession.FormattingEnabled = True
        Me.cboProfession.Items.AddRange(New Object() {"Income Tax Practitioner", "Chartered Accountant", "Computer Dealer", "Software Professional", "Accountant", "Business", "Student", "Others"})
        Me.cboProfession.Location = New System.Drawing.Point(126, 184)
        Me.cboProfession.Name = "cboProfession"
        Me.cboProfession.Size = New System.Drawing.Size(313, 23)
        Me.cboProfession.TabIndex = 25
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(15, 188)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(65, 15)
        Me.Label16.TabIndex = 24
        Me.Label16.Text = "Profession"
        '
        'txtPIN
        '
        Me.txtPIN.Location = New System.Drawing.Point(544, 158)
        Me.txtPIN.MaxLength = 6
        Me.txtPIN.Name = "txtPIN"
        Me.txtPIN.Size = New System.Drawing.Size(252, 21)
        Me.txtPIN.TabIndex = 23
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(456, 161)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(27, 15)
        Me.Label15.TabIndex = 22
        Me.Label15.Text = "PIN"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(15, 161)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(35, 15)
        Me.Label14.TabIndex = 20
        Me.Label14.Text = "State"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(456, 135)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(26, 15)
        Me.Label13.TabIndex = 18
        Me.Label13.Text = "City"
        '
        'txtCity
        '
        Me.txtCity.Location = New System.Drawing.Point(544, 132)
        Me.txtCity.Name = "txtCity"
        Me.txtCity.Size = New System.Drawing.Size(252, 21)
        Me.txtCity.TabIndex = 19
        '
        'txtAddress3
        '
        Me.txtAddress3.Location = New System.Drawing.Point(126, 132)
        Me.txtAddress3.MaxLength = 50
        Me.txtAddress3.Name = "txtAddress3"
        Me.txtAddress3.Size = New System.Drawing.Size(314, 21)
        Me.txtAddress3.TabIndex = 17
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(15, 135)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(58, 15)
        Me.Label12.TabIndex = 16
        Me.Label12.Text = "Address3"
        '
        'txtAddress2
        '
        Me.txtAddress2.Location = New System.Drawing.Point(544, 106)
        Me.txtAddress2.MaxLength = 50
        Me.txtAddress2.Name = "txtAddress2"
        Me.txtAddress2.Size = New System.Drawing.Size(252, 21)
        Me.txtAddress2.TabIndex = 15
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(456, 109)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(58, 15)
        Me.Label11.TabIndex = 14
        Me.Label11.Text = "Address2"
        '
        'txtAddress1
        '
        Me.txtAddress1.Location = New System.Drawing.Point(126, 106)
        Me.txtAddress1.MaxLength = 50
        Me.txtAddress1.Name = "txtAddress1"
        Me.txtAddress1.Size = New System.Drawing.Size(314, 21)
        Me.txtAddress1.TabIndex = 13
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(15, 109)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(58, 15)
        Me.Label10.TabIndex = 12
        Me.Label10.Text = "Address1"
        '
        'txtGSTIN
        '
        Me.txtGSTIN.Location = New System.Drawing.Point(544, 80)
        Me.txtGSTIN.MaxLength = 15
        Me.txtGSTIN.Name = "txtGSTIN"
        Me.txtGSTIN.Size = New System.Drawing.Size(252, 21)
        Me.txtGSTIN.TabIndex = 11
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(456, 83)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(48, 15)
        Me.Label9.TabIndex = 10
        Me.Label9.Text = "GSTIN"
        '
        'txtSTD
        '
        Me.txtSTD.Location = New System.Drawing.Point(126, 80)
        Me.txtSTD.MaxLength = 5
        Me.txtSTD.Name = "txtSTD"
        Me.txtSTD.Size = New System.Drawing.Size(58, 21)
        Me.txtSTD.TabIndex = 8
        '
        'txtPhone
        '
        Me.txtPhone.Location = New System.Drawing.Point(188, 80)
        Me.txtPhone.MaxLength = 25
        Me.txtPhone.Name = "txtPhone"
        Me.txtPhone.Size = New System.Drawing.Size(252, 21)
        Me.txtPhone.TabIndex = 9
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(15, 83)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(65, 15)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "Phone No."
        '
        'txtPrefix1
        '
        Me.txtPrefix1.Location = New System.Drawing.Point(126, 56)
        Me.txtPrefix1.MaxLength = 10
        Me.txtPrefix1.Name = "txtPrefix1"
        Me.txtPrefix1.Size = New System.Drawing.Size(58, 21)
        Me.txtPrefix1.TabIndex = 3
        '
        'txtCP1
        '
        Me.txtCP1.Location = New System.Drawing.Point(188, 56)
        Me.txtCP1.MaxLength = 75
        Me.txtCP1.Name = "txtCP1"
        Me.txtCP1.Size = New System.Drawing.Size(608, 21)
        Me.txtCP1.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(15, 59)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 15)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Contact Person :"
        '
        'txtCompanyName
        '
        Me.txtCompanyName.Location = New System.Drawing.Point(126, 30)
        Me.txtCompanyName.MaxLength = 75
        Me.txtCompanyName.Name = "txtCompanyName"
        Me.txtCompanyName.Size = New System.Drawing.Size(670, 21)
        Me.txtCompanyName.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(15, 33)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(81, 15)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Office Name :"
        '
        'btnGetProfileInfo
        '
        Me.btnGetProfileInfo.BackColor = System.Drawing.Color.Transparent
        Me.btnGetProfileInfo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnGetProfileInfo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGetProfileInfo.Image = CType(resources.GetObject("btnGetProfileInfo.Image"), System.Drawing.Image)
        Me.btnGetProfileInfo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnGetProfileInfo.Location = New System.Drawing.Point(366, 48)
        Me.btnGetProfileInfo.Name = "btnGetProfileInfo"
        Me.btnGetProfileInfo.Size = New System.Drawing.Size(122, 25)
        Me.btnGetProfileInfo.TabIndex = 1
        Me.btnGetProfileInfo.Text = "Get Profile Info    "
        Me.btnGetProfileInfo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnGetProfileInfo.UseVisualStyleBackColor = False
        '
        'frmUpdateProfileFreeUser
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(821, 416)
        Me.Controls.Add(Me.btnGetProfileInfo)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmUpdateProfileFreeUser"
        Me.Text = "Update My Profile Info"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Panel1 As Panel
    Friend WithEvents lblResponse As Label
    Friend WithEvents txtMobileNo As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents txtWebsite As TextBox
    Friend WithEvents Label18 As Label
    Friend WithEvents btnUpdateProfile As Button
    Friend WithEvents cboProfession As ComboBox
    Friend WithEvents Label16 As Label
    Friend WithEvents txtPIN As TextBox
    Friend WithEvents Label15 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents txtCity As TextBox
    Friend WithEvents txtAddress3 As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents txtAddress2 As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents txtAddress1 As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents txtGSTIN As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents txtSTD As TextBox
    Friend WithEvents txtPhone As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents txtPrefix1 As TextBox
    Friend WithEvents txtCP1 As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents txtCompanyName As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents txtRegisteredEmail As TextBox
    Friend WithEvents txtOTP As TextBox
    Friend WithEvents btnSubmitt As Button
    Friend WithEvents lblOTP As Label
    Friend WithEvents btnGetProfileInfo As Button
    Friend WithEvents cboState As ComboBox
End Class
