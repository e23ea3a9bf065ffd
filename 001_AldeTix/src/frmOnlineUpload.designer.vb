Partial Class frmOnlineUpload
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOnlineUpload))
        Me.lnkIntroduction = New System.Windows.Forms.LinkLabel()
        Me.lnkRegistration = New System.Windows.Forms.LinkLabel()
        Me.lnlAuthorisation = New System.Windows.Forms.LinkLabel()
        Me.lnkRenewalDSC = New System.Windows.Forms.LinkLabel()
        Me.lnlRegistrationStatus = New System.Windows.Forms.LinkLabel()
        Me.lnkAccountManagement = New System.Windows.Forms.LinkLabel()
        Me.lnkUploadCharges = New System.Windows.Forms.LinkLabel()
        Me.lnkUploadProcedure = New System.Windows.Forms.LinkLabel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtUserID = New System.Windows.Forms.TextBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnSubmit = New System.Windows.Forms.Button()
        Me.lnkRegisterOnline = New System.Windows.Forms.LinkLabel()
        Me.lnkAuthorisation = New System.Windows.Forms.LinkLabel()
        Me.LnkDSCUpdationRequestCumAuthorisation = New System.Windows.Forms.LinkLabel()
        Me.grpNSDL = New System.Windows.Forms.GroupBox()
        Me.radNSDL = New System.Windows.Forms.RadioButton()
        Me.radEfiling = New System.Windows.Forms.RadioButton()
        Me.grpEFiling = New System.Windows.Forms.GroupBox()
        Me.lblincomeDetails = New System.Windows.Forms.LinkLabel()
        Me.lblBasicdetails = New System.Windows.Forms.LinkLabel()
        Me.lblfilepath = New System.Windows.Forms.Label()
        Me.btnattachZip = New System.Windows.Forms.Button()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtOriginalRRRNo = New System.Windows.Forms.TextBox()
        Me.txtPreviousRRRNo = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.chkShowPassword = New System.Windows.Forms.CheckBox()
        Me.txtLoginPassword = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cboReturnType = New System.Windows.Forms.ComboBox()
        Me.cboQuarter = New System.Windows.Forms.ComboBox()
        Me.cboFormName = New System.Windows.Forms.ComboBox()
        Me.cboFY = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtFVUVersion = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtTAN = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnViewReturn = New System.Windows.Forms.Button()
        Me.lnkInstruction = New System.Windows.Forms.LinkLabel()
        Me.btnDSC = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btnViewReturnIE = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.chkChrome = New System.Windows.Forms.CheckBox()
        Me.btnDSCDIT = New System.Windows.Forms.Button()
        Me.lblChromeDriver = New System.Windows.Forms.LinkLabel()
        Me.grpNSDL.SuspendLayout()
        Me.grpEFiling.SuspendLayout()
        Me.SuspendLayout()
        '
        'lnkIntroduction
        '
        Me.lnkIntroduction.AutoSize = True
        Me.lnkIntroduction.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkIntroduction.Location = New System.Drawing.Point(8, 145)
        Me.lnkIntroduction.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnkIntroduction.Name = "lnkIntroduction"
        Me.lnkIntroduction.Size = New System.Drawing.Size(96, 20)
        Me.lnkIntroduction.TabIndex = 0
        Me.lnkIntroduction.TabStop = True
        Me.lnkIntroduction.Text = "Introduction"
        '
        'lnkRegistration
        '
        Me.lnkRegistration.AutoSize = True
        Me.lnkRegistration.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkRegistration.Location = New System.Drawing.Point(8, 183)
        Me.lnkRegistration.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnkRegistration.Name = "lnkRegistration"
        Me.lnkRegistration.Size = New System.Drawing.Size(99, 20)
        Me.lnkRegistration.TabIndex = 1
        Me.lnkRegistration.TabStop = True
        Me.lnkRegistration.Text = "Registration"
        '
        'lnlAuthorisation
        '
        Me.lnlAuthorisation.AutoSize = True
        Me.lnlAuthorisation.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnlAuthorisation.Location = New System.Drawing.Point(8, 220)
        Me.lnlAuthorisation.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnlAuthorisation.Name = "lnlAuthorisation"
        Me.lnlAuthorisation.Size = New System.Drawing.Size(221, 20)
        Me.lnlAuthorisation.TabIndex = 2
        Me.lnlAuthorisation.TabStop = True
        Me.lnlAuthorisation.Text = "Authorisation of Registration"
        '
        'lnkRenewalDSC
        '
        Me.lnkRenewalDSC.AutoSize = True
        Me.lnkRenewalDSC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkRenewalDSC.Location = New System.Drawing.Point(8, 254)
        Me.lnkRenewalDSC.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnkRenewalDSC.Name = "lnkRenewalDSC"
        Me.lnkRenewalDSC.Size = New System.Drawing.Size(428, 20)
        Me.lnkRenewalDSC.TabIndex = 3
        Me.lnkRenewalDSC.TabStop = True
        Me.lnkRenewalDSC.Text = "Renewal / Change of Digital Signature Certificate (DSC)"
        '
        'lnlRegistrationStatus
        '
        Me.lnlRegistrationStatus.AutoSize = True
        Me.lnlRegistrationStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnlRegistrationStatus.Location = New System.Drawing.Point(499, 148)
        Me.lnlRegistrationStatus.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnlRegistrationStatus.Name = "lnlRegistrationStatus"
        Me.lnlRegistrationStatus.Size = New System.Drawing.Size(199, 20)
        Me.lnlRegistrationStatus.TabIndex = 4
        Me.lnlRegistrationStatus.TabStop = True
        Me.lnlRegistrationStatus.Text = "Registration Status Track"
        '
        'lnkAccountManagement
        '
        Me.lnkAccountManagement.AutoSize = True
        Me.lnkAccountManagement.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkAccountManagement.Location = New System.Drawing.Point(525, 183)
        Me.lnkAccountManagement.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnkAccountManagement.Name = "lnkAccountManagement"
        Me.lnkAccountManagement.Size = New System.Drawing.Size(171, 20)
        Me.lnkAccountManagement.TabIndex = 5
        Me.lnkAccountManagement.TabStop = True
        Me.lnkAccountManagement.Text = "Account Management"
        '
        'lnkUploadCharges
        '
        Me.lnkUploadCharges.AutoSize = True
        Me.lnkUploadCharges.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkUploadCharges.Location = New System.Drawing.Point(489, 220)
        Me.lnkUploadCharges.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnkUploadCharges.Name = "lnkUploadCharges"
        Me.lnkUploadCharges.Size = New System.Drawing.Size(204, 20)
        Me.lnkUploadCharges.TabIndex = 6
        Me.lnkUploadCharges.TabStop = True
        Me.lnkUploadCharges.Text = "Metering & Upload Charges"
        '
        'lnkUploadProcedure
        '
        Me.lnkUploadProcedure.AutoSize = True
        Me.lnkUploadProcedure.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkUploadProcedure.Location = New System.Drawing.Point(551, 254)
        Me.lnkUploadProcedure.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnkUploadProcedure.Name = "lnkUploadProcedure"
        Me.lnkUploadProcedure.Size = New System.Drawing.Size(143, 20)
        Me.lnkUploadProcedure.TabIndex = 7
        Me.lnkUploadProcedure.TabStop = True
        Me.lnkUploadProcedure.Text = "Upload Procedure"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(96, 26)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 20)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "User ID"
        '
        'txtUserID
        '
        Me.txtUserID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtUserID.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUserID.Location = New System.Drawing.Point(172, 23)
        Me.txtUserID.Margin = New System.Windows.Forms.Padding(4)
        Me.txtUserID.Name = "txtUserID"
        Me.txtUserID.Size = New System.Drawing.Size(221, 24)
        Me.txtUserID.TabIndex = 9
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Image = CType(resources.GetObject("btnClose.Image"), System.Drawing.Image)
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClose.Location = New System.Drawing.Point(785, 448)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(81, 30)
        Me.btnClose.TabIndex = 22
        Me.btnClose.Text = "&Close"
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'btnSubmit
        '
        Me.btnSubmit.BackColor = System.Drawing.Color.Transparent
        Me.btnSubmit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSubmit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSubmit.Image = CType(resources.GetObject("btnSubmit.Image"), System.Drawing.Image)
        Me.btnSubmit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSubmit.Location = New System.Drawing.Point(291, 449)
        Me.btnSubmit.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSubmit.Name = "btnSubmit"
        Me.btnSubmit.Size = New System.Drawing.Size(147, 30)
        Me.btnSubmit.TabIndex = 23
        Me.btnSubmit.Text = "&Submit / Upload"
        Me.btnSubmit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSubmit.UseVisualStyleBackColor = False
        '
        'lnkRegisterOnline
        '
        Me.lnkRegisterOnline.AutoSize = True
        Me.lnkRegisterOnline.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkRegisterOnline.Location = New System.Drawing.Point(401, 23)
        Me.lnkRegisterOnline.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnkRegisterOnline.Name = "lnkRegisterOnline"
        Me.lnkRegisterOnline.Size = New System.Drawing.Size(216, 20)
        Me.lnkRegisterOnline.TabIndex = 24
        Me.lnkRegisterOnline.TabStop = True
        Me.lnkRegisterOnline.Text = "New User (Register Online)"
        '
        'lnkAuthorisation
        '
        Me.lnkAuthorisation.AutoSize = True
        Me.lnkAuthorisation.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkAuthorisation.Location = New System.Drawing.Point(401, 54)
        Me.lnkAuthorisation.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnkAuthorisation.Name = "lnkAuthorisation"
        Me.lnkAuthorisation.Size = New System.Drawing.Size(299, 20)
        Me.lnkAuthorisation.TabIndex = 25
        Me.lnkAuthorisation.TabStop = True
        Me.lnkAuthorisation.Text = "Authorisation of Registration document"
        '
        'LnkDSCUpdationRequestCumAuthorisation
        '
        Me.LnkDSCUpdationRequestCumAuthorisation.AutoSize = True
        Me.LnkDSCUpdationRequestCumAuthorisation.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LnkDSCUpdationRequestCumAuthorisation.Location = New System.Drawing.Point(401, 85)
        Me.LnkDSCUpdationRequestCumAuthorisation.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LnkDSCUpdationRequestCumAuthorisation.Name = "LnkDSCUpdationRequestCumAuthorisation"
        Me.LnkDSCUpdationRequestCumAuthorisation.Size = New System.Drawing.Size(326, 20)
        Me.LnkDSCUpdationRequestCumAuthorisation.TabIndex = 26
        Me.LnkDSCUpdationRequestCumAuthorisation.TabStop = True
        Me.LnkDSCUpdationRequestCumAuthorisation.Text = "DSC Updation Request Cum Authorisation"
        '
        'grpNSDL
        '
        Me.grpNSDL.Controls.Add(Me.txtUserID)
        Me.grpNSDL.Controls.Add(Me.LnkDSCUpdationRequestCumAuthorisation)
        Me.grpNSDL.Controls.Add(Me.lnkAuthorisation)
        Me.grpNSDL.Controls.Add(Me.lnkUploadProcedure)
        Me.grpNSDL.Controls.Add(Me.Label1)
        Me.grpNSDL.Controls.Add(Me.lnkUploadCharges)
        Me.grpNSDL.Controls.Add(Me.lnkRegisterOnline)
        Me.grpNSDL.Controls.Add(Me.lnkAccountManagement)
        Me.grpNSDL.Controls.Add(Me.lnkIntroduction)
        Me.grpNSDL.Controls.Add(Me.lnlRegistrationStatus)
        Me.grpNSDL.Controls.Add(Me.lnkRegistration)
        Me.grpNSDL.Controls.Add(Me.lnkRenewalDSC)
        Me.grpNSDL.Controls.Add(Me.lnlAuthorisation)
        Me.grpNSDL.Location = New System.Drawing.Point(563, 12)
        Me.grpNSDL.Margin = New System.Windows.Forms.Padding(4)
        Me.grpNSDL.Name = "grpNSDL"
        Me.grpNSDL.Padding = New System.Windows.Forms.Padding(4)
        Me.grpNSDL.Size = New System.Drawing.Size(44, 21)
        Me.grpNSDL.TabIndex = 27
        Me.grpNSDL.TabStop = False
        Me.grpNSDL.Visible = False
        '
        'radNSDL
        '
        Me.radNSDL.AutoSize = True
        Me.radNSDL.BackColor = System.Drawing.Color.Transparent
        Me.radNSDL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radNSDL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.radNSDL.Location = New System.Drawing.Point(315, 12)
        Me.radNSDL.Margin = New System.Windows.Forms.Padding(4)
        Me.radNSDL.Name = "radNSDL"
        Me.radNSDL.Size = New System.Drawing.Size(144, 21)
        Me.radNSDL.TabIndex = 28
        Me.radNSDL.TabStop = True
        Me.radNSDL.Text = "On NSDL Portal"
        Me.radNSDL.UseVisualStyleBackColor = False
        '
        'radEfiling
        '
        Me.radEfiling.AutoSize = True
        Me.radEfiling.BackColor = System.Drawing.Color.Transparent
        Me.radEfiling.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radEfiling.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.radEfiling.Location = New System.Drawing.Point(15, 12)
        Me.radEfiling.Margin = New System.Windows.Forms.Padding(4)
        Me.radEfiling.Name = "radEfiling"
        Me.radEfiling.Size = New System.Drawing.Size(187, 21)
        Me.radEfiling.TabIndex = 29
        Me.radEfiling.TabStop = True
        Me.radEfiling.Text = "On ITD e-Filing Portal"
        Me.radEfiling.UseVisualStyleBackColor = False
        '
        'grpEFiling
        '
        Me.grpEFiling.BackColor = System.Drawing.Color.Transparent
        Me.grpEFiling.Controls.Add(Me.lblincomeDetails)
        Me.grpEFiling.Controls.Add(Me.lblBasicdetails)
        Me.grpEFiling.Controls.Add(Me.lblfilepath)
        Me.grpEFiling.Controls.Add(Me.btnattachZip)
        Me.grpEFiling.Controls.Add(Me.Label18)
        Me.grpEFiling.Controls.Add(Me.txtOriginalRRRNo)
        Me.grpEFiling.Controls.Add(Me.txtPreviousRRRNo)
        Me.grpEFiling.Controls.Add(Me.Label16)
        Me.grpEFiling.Controls.Add(Me.Label15)
        Me.grpEFiling.Controls.Add(Me.chkShowPassword)
        Me.grpEFiling.Controls.Add(Me.txtLoginPassword)
        Me.grpEFiling.Controls.Add(Me.Label8)
        Me.grpEFiling.Controls.Add(Me.cboReturnType)
        Me.grpEFiling.Controls.Add(Me.cboQuarter)
        Me.grpEFiling.Controls.Add(Me.cboFormName)
        Me.grpEFiling.Controls.Add(Me.cboFY)
        Me.grpEFiling.Controls.Add(Me.Label7)
        Me.grpEFiling.Controls.Add(Me.Label6)
        Me.grpEFiling.Controls.Add(Me.Label5)
        Me.grpEFiling.Controls.Add(Me.Label4)
        Me.grpEFiling.Controls.Add(Me.txtFVUVersion)
        Me.grpEFiling.Controls.Add(Me.Label3)
        Me.grpEFiling.Controls.Add(Me.txtTAN)
        Me.grpEFiling.Controls.Add(Me.Label2)
        Me.grpEFiling.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.grpEFiling.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpEFiling.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.grpEFiling.Location = New System.Drawing.Point(12, 52)
        Me.grpEFiling.Margin = New System.Windows.Forms.Padding(4)
        Me.grpEFiling.Name = "grpEFiling"
        Me.grpEFiling.Padding = New System.Windows.Forms.Padding(4)
        Me.grpEFiling.Size = New System.Drawing.Size(854, 389)
        Me.grpEFiling.TabIndex = 30
        Me.grpEFiling.TabStop = False
        Me.grpEFiling.Text = "Upload Quarterly TDS/TCS Return (from FY 2010-11 Onwards)"
        '
        'lblincomeDetails
        '
        Me.lblincomeDetails.AutoSize = True
        Me.lblincomeDetails.BackColor = System.Drawing.SystemColors.Control
        Me.lblincomeDetails.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblincomeDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblincomeDetails.LinkColor = System.Drawing.Color.Maroon
        Me.lblincomeDetails.Location = New System.Drawing.Point(272, 323)
        Me.lblincomeDetails.Name = "lblincomeDetails"
        Me.lblincomeDetails.Size = New System.Drawing.Size(105, 17)
        Me.lblincomeDetails.TabIndex = 116
        Me.lblincomeDetails.TabStop = True
        Me.lblincomeDetails.Text = "Attach CSV File"
        Me.lblincomeDetails.Visible = False
        '
        'lblBasicdetails
        '
        Me.lblBasicdetails.AutoSize = True
        Me.lblBasicdetails.BackColor = System.Drawing.SystemColors.Control
        Me.lblBasicdetails.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblBasicdetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBasicdetails.LinkColor = System.Drawing.Color.Maroon
        Me.lblBasicdetails.Location = New System.Drawing.Point(272, 291)
        Me.lblBasicdetails.Name = "lblBasicdetails"
        Me.lblBasicdetails.Size = New System.Drawing.Size(105, 17)
        Me.lblBasicdetails.TabIndex = 115
        Me.lblBasicdetails.TabStop = True
        Me.lblBasicdetails.Text = "Attach CSV File" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.lblBasicdetails.Visible = False
        '
        'lblfilepath
        '
        Me.lblfilepath.AutoSize = True
        Me.lblfilepath.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblfilepath.ForeColor = System.Drawing.Color.Black
        Me.lblfilepath.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblfilepath.Location = New System.Drawing.Point(387, 356)
        Me.lblfilepath.Name = "lblfilepath"
        Me.lblfilepath.Size = New System.Drawing.Size(63, 17)
        Me.lblfilepath.TabIndex = 25
        Me.lblfilepath.Text = "File Path"
        Me.lblfilepath.Visible = False
        '
        'btnattachZip
        '
        Me.btnattachZip.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnattachZip.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnattachZip.Location = New System.Drawing.Point(272, 352)
        Me.btnattachZip.Name = "btnattachZip"
        Me.btnattachZip.Size = New System.Drawing.Size(106, 25)
        Me.btnattachZip.TabIndex = 23
        Me.btnattachZip.Text = "&Attach File"
        Me.btnattachZip.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnattachZip.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label18.Location = New System.Drawing.Point(55, 352)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(175, 20)
        Me.Label18.TabIndex = 22
        Me.Label18.Text = "Upload TDS (.zip) File"
        '
        'txtOriginalRRRNo
        '
        Me.txtOriginalRRRNo.Location = New System.Drawing.Point(271, 284)
        Me.txtOriginalRRRNo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtOriginalRRRNo.Name = "txtOriginalRRRNo"
        Me.txtOriginalRRRNo.Size = New System.Drawing.Size(297, 24)
        Me.txtOriginalRRRNo.TabIndex = 20
        '
        'txtPreviousRRRNo
        '
        Me.txtPreviousRRRNo.Location = New System.Drawing.Point(270, 316)
        Me.txtPreviousRRRNo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPreviousRRRNo.Name = "txtPreviousRRRNo"
        Me.txtPreviousRRRNo.Size = New System.Drawing.Size(297, 24)
        Me.txtPreviousRRRNo.TabIndex = 19
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(56, 324)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(145, 20)
        Me.Label16.TabIndex = 17
        Me.Label16.Text = "Previous RRR No."
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(55, 290)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(138, 20)
        Me.Label15.TabIndex = 15
        Me.Label15.Text = "Original RRR No."
        '
        'chkShowPassword
        '
        Me.chkShowPassword.AutoSize = True
        Me.chkShowPassword.ForeColor = System.Drawing.Color.Black
        Me.chkShowPassword.Location = New System.Drawing.Point(577, 42)
        Me.chkShowPassword.Margin = New System.Windows.Forms.Padding(4)
        Me.chkShowPassword.Name = "chkShowPassword"
        Me.chkShowPassword.Size = New System.Drawing.Size(152, 22)
        Me.chkShowPassword.TabIndex = 14
        Me.chkShowPassword.Text = "Show &Password"
        Me.chkShowPassword.UseVisualStyleBackColor = True
        '
        'txtLoginPassword
        '
        Me.txtLoginPassword.Location = New System.Drawing.Point(271, 42)
        Me.txtLoginPassword.Margin = New System.Windows.Forms.Padding(4)
        Me.txtLoginPassword.Name = "txtLoginPassword"
        Me.txtLoginPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtLoginPassword.Size = New System.Drawing.Size(297, 24)
        Me.txtLoginPassword.TabIndex = 13
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(52, 46)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(129, 20)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "Login Password"
        '
        'cboReturnType
        '
        Me.cboReturnType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReturnType.FormattingEnabled = True
        Me.cboReturnType.Items.AddRange(New Object() {"Regular", "Correction"})
        Me.cboReturnType.Location = New System.Drawing.Point(271, 250)
        Me.cboReturnType.Margin = New System.Windows.Forms.Padding(4)
        Me.cboReturnType.Name = "cboReturnType"
        Me.cboReturnType.Size = New System.Drawing.Size(296, 26)
        Me.cboReturnType.TabIndex = 11
        '
        'cboQuarter
        '
        Me.cboQuarter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboQuarter.FormattingEnabled = True
        Me.cboQuarter.Items.AddRange(New Object() {"Q1", "Q2", "Q3", "Q4"})
        Me.cboQuarter.Location = New System.Drawing.Point(271, 217)
        Me.cboQuarter.Margin = New System.Windows.Forms.Padding(4)
        Me.cboQuarter.Name = "cboQuarter"
        Me.cboQuarter.Size = New System.Drawing.Size(296, 26)
        Me.cboQuarter.TabIndex = 10
        '
        'cboFormName
        '
        Me.cboFormName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFormName.FormattingEnabled = True
        Me.cboFormName.Items.AddRange(New Object() {"138", "140", "143", "144", "121"})
        Me.cboFormName.Location = New System.Drawing.Point(271, 183)
        Me.cboFormName.Margin = New System.Windows.Forms.Padding(4)
        Me.cboFormName.Name = "cboFormName"
        Me.cboFormName.Size = New System.Drawing.Size(296, 26)
        Me.cboFormName.TabIndex = 9
        '
        'cboFY
        '
        Me.cboFY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFY.FormattingEnabled = True
        Me.cboFY.Location = New System.Drawing.Point(271, 150)
        Me.cboFY.Margin = New System.Windows.Forms.Padding(4)
        Me.cboFY.Name = "cboFY"
        Me.cboFY.Size = New System.Drawing.Size(296, 26)
        Me.cboFY.TabIndex = 8
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(56, 255)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(102, 20)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "Upload Type"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(56, 218)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(66, 20)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Quarter"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(56, 186)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(97, 20)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Form Name"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(56, 153)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(115, 20)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Financial Year"
        '
        'txtFVUVersion
        '
        Me.txtFVUVersion.Location = New System.Drawing.Point(271, 119)
        Me.txtFVUVersion.Margin = New System.Windows.Forms.Padding(4)
        Me.txtFVUVersion.Name = "txtFVUVersion"
        Me.txtFVUVersion.ReadOnly = True
        Me.txtFVUVersion.Size = New System.Drawing.Size(297, 24)
        Me.txtFVUVersion.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(56, 122)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(104, 20)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "FVU Version"
        '
        'txtTAN
        '
        Me.txtTAN.Location = New System.Drawing.Point(271, 89)
        Me.txtTAN.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTAN.Name = "txtTAN"
        Me.txtTAN.Size = New System.Drawing.Size(297, 24)
        Me.txtTAN.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(52, 91)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(42, 20)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "TAN"
        '
        'btnViewReturn
        '
        Me.btnViewReturn.BackColor = System.Drawing.Color.Transparent
        Me.btnViewReturn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnViewReturn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnViewReturn.Image = CType(resources.GetObject("btnViewReturn.Image"), System.Drawing.Image)
        Me.btnViewReturn.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnViewReturn.Location = New System.Drawing.Point(7, 449)
        Me.btnViewReturn.Margin = New System.Windows.Forms.Padding(4)
        Me.btnViewReturn.Name = "btnViewReturn"
        Me.btnViewReturn.Size = New System.Drawing.Size(155, 30)
        Me.btnViewReturn.TabIndex = 31
        Me.btnViewReturn.Text = "&View Filed Return"
        Me.btnViewReturn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnViewReturn.UseVisualStyleBackColor = False
        '
        'lnkInstruction
        '
        Me.lnkInstruction.AutoSize = True
        Me.lnkInstruction.BackColor = System.Drawing.Color.Transparent
        Me.lnkInstruction.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkInstruction.Location = New System.Drawing.Point(11, 642)
        Me.lnkInstruction.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnkInstruction.Name = "lnkInstruction"
        Me.lnkInstruction.Size = New System.Drawing.Size(383, 18)
        Me.lnkInstruction.TabIndex = 39
        Me.lnkInstruction.TabStop = True
        Me.lnkInstruction.Text = "Instructions to Online e-File TDS / TCS Statement"
        '
        'btnDSC
        '
        Me.btnDSC.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDSC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDSC.Image = CType(resources.GetObject("btnDSC.Image"), System.Drawing.Image)
        Me.btnDSC.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDSC.Location = New System.Drawing.Point(439, 449)
        Me.btnDSC.Margin = New System.Windows.Forms.Padding(4)
        Me.btnDSC.Name = "btnDSC"
        Me.btnDSC.Size = New System.Drawing.Size(180, 30)
        Me.btnDSC.TabIndex = 48
        Me.btnDSC.Text = "&TaxPro DSC Utility"
        Me.btnDSC.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(8, 667)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(823, 42)
        Me.Label9.TabIndex = 49
        Me.Label9.Text = resources.GetString("Label9.Text")
        '
        'btnViewReturnIE
        '
        Me.btnViewReturnIE.BackColor = System.Drawing.Color.Transparent
        Me.btnViewReturnIE.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnViewReturnIE.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnViewReturnIE.Image = CType(resources.GetObject("btnViewReturnIE.Image"), System.Drawing.Image)
        Me.btnViewReturnIE.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnViewReturnIE.Location = New System.Drawing.Point(163, 449)
        Me.btnViewReturnIE.Margin = New System.Windows.Forms.Padding(4)
        Me.btnViewReturnIE.Name = "btnViewReturnIE"
        Me.btnViewReturnIE.Size = New System.Drawing.Size(127, 30)
        Me.btnViewReturnIE.TabIndex = 50
        Me.btnViewReturnIE.Text = "Login with &IE"
        Me.btnViewReturnIE.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnViewReturnIE.UseVisualStyleBackColor = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Blue
        Me.Label10.Location = New System.Drawing.Point(9, 482)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(423, 18)
        Me.Label10.TabIndex = 51
        Me.Label10.Text = "How To Download TDS Return File Provisional Receipt"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Blue
        Me.Label11.Location = New System.Drawing.Point(16, 511)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(431, 20)
        Me.Label11.TabIndex = 52
        Me.Label11.Text = "1. Login with Internet Explorer using Login with IE Button"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Blue
        Me.Label12.Location = New System.Drawing.Point(16, 536)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(134, 20)
        Me.Label12.TabIndex = 53
        Me.Label12.Text = "2. Enter Captcha"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Blue
        Me.Label13.Location = New System.Drawing.Point(16, 563)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(414, 20)
        Me.Label13.TabIndex = 54
        Me.Label13.Text = "3. Go to TDS -> View Filed TDS and Select the Period" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Blue
        Me.Label14.Location = New System.Drawing.Point(16, 591)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(913, 44)
        Me.Label14.TabIndex = 55
        Me.Label14.Text = "4. Click on link on Token Number and from popup window and download provisional r" & _
    "eceipt.  Password will be TAN number in smallcase"
        '
        'chkChrome
        '
        Me.chkChrome.AutoSize = True
        Me.chkChrome.Location = New System.Drawing.Point(681, 14)
        Me.chkChrome.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkChrome.Name = "chkChrome"
        Me.chkChrome.Size = New System.Drawing.Size(119, 21)
        Me.chkChrome.TabIndex = 56
        Me.chkChrome.Text = "Using Chrome"
        Me.chkChrome.UseVisualStyleBackColor = True
        '
        'btnDSCDIT
        '
        Me.btnDSCDIT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDSCDIT.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDSCDIT.Image = CType(resources.GetObject("btnDSCDIT.Image"), System.Drawing.Image)
        Me.btnDSCDIT.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDSCDIT.Location = New System.Drawing.Point(620, 449)
        Me.btnDSCDIT.Margin = New System.Windows.Forms.Padding(4)
        Me.btnDSCDIT.Name = "btnDSCDIT"
        Me.btnDSCDIT.Size = New System.Drawing.Size(157, 30)
        Me.btnDSCDIT.TabIndex = 57
        Me.btnDSCDIT.Text = "&DIT DSC Utility"
        Me.btnDSCDIT.UseVisualStyleBackColor = True
        '
        'lblChromeDriver
        '
        Me.lblChromeDriver.AutoSize = True
        Me.lblChromeDriver.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblChromeDriver.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblChromeDriver.LinkColor = System.Drawing.Color.Red
        Me.lblChromeDriver.Location = New System.Drawing.Point(654, 493)
        Me.lblChromeDriver.Name = "lblChromeDriver"
        Me.lblChromeDriver.Size = New System.Drawing.Size(176, 18)
        Me.lblChromeDriver.TabIndex = 114
        Me.lblChromeDriver.TabStop = True
        Me.lblChromeDriver.Text = "Update Chrome Driver"
        '
        'frmOnlineUpload
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(889, 765)
        Me.Controls.Add(Me.lblChromeDriver)
        Me.Controls.Add(Me.btnDSCDIT)
        Me.Controls.Add(Me.chkChrome)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.btnViewReturnIE)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.btnDSC)
        Me.Controls.Add(Me.lnkInstruction)
        Me.Controls.Add(Me.btnViewReturn)
        Me.Controls.Add(Me.grpEFiling)
        Me.Controls.Add(Me.radEfiling)
        Me.Controls.Add(Me.radNSDL)
        Me.Controls.Add(Me.grpNSDL)
        Me.Controls.Add(Me.btnSubmit)
        Me.Controls.Add(Me.btnClose)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.Name = "frmOnlineUpload"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Online Filling for e-TDS/e-TCS"
        Me.grpNSDL.ResumeLayout(False)
        Me.grpNSDL.PerformLayout()
        Me.grpEFiling.ResumeLayout(False)
        Me.grpEFiling.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
