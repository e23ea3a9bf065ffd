<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRegistrationNew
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
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRegistrationNew))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtRegisteredSiteKey = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtTPCRN = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtRegisteredUserID = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtLicenseComputer = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chkIsLicenseBlocked = New System.Windows.Forms.CheckBox()
        Me.chkMultiuser = New System.Windows.Forms.CheckBox()
        Me.txtLicenseLocation = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtLicenseStatus = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtLicenseFY = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtLicenseProductName = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.chkShowPwd = New System.Windows.Forms.CheckBox()
        Me.txtServerPCName = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtLocation = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtSiteKey = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.btnActivateLicense = New System.Windows.Forms.Button()
        Me.btnSurrenderLicense = New System.Windows.Forms.Button()
        Me.btnResetPassword = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnImportLicense = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblDel = New System.Windows.Forms.Label()
        Me.lblMax = New System.Windows.Forms.Label()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.sprLicenseProduct = New FarPoint.Win.Spread.FpSpread()
        Me.sprLicenseProduct_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.sprLicenseProduct, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprLicenseProduct_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox1.Controls.Add(Me.txtRegisteredSiteKey)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtTPCRN)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtRegisteredUserID)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.RoyalBlue
        Me.GroupBox1.Location = New System.Drawing.Point(29, 20)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(984, 120)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Registration Details"
        '
        'txtRegisteredSiteKey
        '
        Me.txtRegisteredSiteKey.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRegisteredSiteKey.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRegisteredSiteKey.Location = New System.Drawing.Point(272, 83)
        Me.txtRegisteredSiteKey.Name = "txtRegisteredSiteKey"
        Me.txtRegisteredSiteKey.ReadOnly = True
        Me.txtRegisteredSiteKey.Size = New System.Drawing.Size(606, 27)
        Me.txtRegisteredSiteKey.TabIndex = 5
        Me.txtRegisteredSiteKey.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(10, 86)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(157, 20)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Registered Site Key"
        '
        'txtTPCRN
        '
        Me.txtTPCRN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTPCRN.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTPCRN.Location = New System.Drawing.Point(272, 54)
        Me.txtTPCRN.Name = "txtTPCRN"
        Me.txtTPCRN.ReadOnly = True
        Me.txtTPCRN.Size = New System.Drawing.Size(606, 27)
        Me.txtTPCRN.TabIndex = 3
        Me.txtTPCRN.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(10, 57)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(177, 20)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Old Client ID [TPCRN]"
        '
        'txtRegisteredUserID
        '
        Me.txtRegisteredUserID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRegisteredUserID.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRegisteredUserID.Location = New System.Drawing.Point(272, 25)
        Me.txtRegisteredUserID.Name = "txtRegisteredUserID"
        Me.txtRegisteredUserID.ReadOnly = True
        Me.txtRegisteredUserID.Size = New System.Drawing.Size(606, 27)
        Me.txtRegisteredUserID.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(10, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(241, 18)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Registered Email ID [User ID] *"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(10, 51)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(257, 20)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "License SiteKey Computer Name"
        '
        'txtLicenseComputer
        '
        Me.txtLicenseComputer.BackColor = System.Drawing.SystemColors.Control
        Me.txtLicenseComputer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLicenseComputer.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLicenseComputer.Location = New System.Drawing.Point(272, 48)
        Me.txtLicenseComputer.Name = "txtLicenseComputer"
        Me.txtLicenseComputer.Size = New System.Drawing.Size(606, 27)
        Me.txtLicenseComputer.TabIndex = 1
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkIsLicenseBlocked)
        Me.GroupBox2.Controls.Add(Me.chkMultiuser)
        Me.GroupBox2.Controls.Add(Me.txtLicenseLocation)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.txtLicenseStatus)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.txtLicenseFY)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.txtLicenseProductName)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.RoyalBlue
        Me.GroupBox2.Location = New System.Drawing.Point(949, 372)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(64, 68)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "License Details"
        Me.GroupBox2.Visible = False
        '
        'chkIsLicenseBlocked
        '
        Me.chkIsLicenseBlocked.AutoSize = True
        Me.chkIsLicenseBlocked.Enabled = False
        Me.chkIsLicenseBlocked.Location = New System.Drawing.Point(669, 54)
        Me.chkIsLicenseBlocked.Name = "chkIsLicenseBlocked"
        Me.chkIsLicenseBlocked.Size = New System.Drawing.Size(207, 24)
        Me.chkIsLicenseBlocked.TabIndex = 14
        Me.chkIsLicenseBlocked.Text = "Is License Blocked ?"
        Me.chkIsLicenseBlocked.UseVisualStyleBackColor = True
        '
        'chkMultiuser
        '
        Me.chkMultiuser.AutoSize = True
        Me.chkMultiuser.Enabled = False
        Me.chkMultiuser.Location = New System.Drawing.Point(467, 54)
        Me.chkMultiuser.Name = "chkMultiuser"
        Me.chkMultiuser.Size = New System.Drawing.Size(163, 24)
        Me.chkMultiuser.TabIndex = 13
        Me.chkMultiuser.Text = "Multiuser [LAN]"
        Me.chkMultiuser.UseVisualStyleBackColor = True
        '
        'txtLicenseLocation
        '
        Me.txtLicenseLocation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLicenseLocation.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLicenseLocation.Location = New System.Drawing.Point(272, 81)
        Me.txtLicenseLocation.Name = "txtLicenseLocation"
        Me.txtLicenseLocation.ReadOnly = True
        Me.txtLicenseLocation.Size = New System.Drawing.Size(606, 27)
        Me.txtLicenseLocation.TabIndex = 5
        Me.txtLicenseLocation.TabStop = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(9, 84)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(137, 20)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "License Location"
        '
        'txtLicenseStatus
        '
        Me.txtLicenseStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLicenseStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLicenseStatus.Location = New System.Drawing.Point(272, 110)
        Me.txtLicenseStatus.Name = "txtLicenseStatus"
        Me.txtLicenseStatus.ReadOnly = True
        Me.txtLicenseStatus.Size = New System.Drawing.Size(606, 27)
        Me.txtLicenseStatus.TabIndex = 7
        Me.txtLicenseStatus.TabStop = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(10, 113)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(121, 20)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "License Status"
        '
        'txtLicenseFY
        '
        Me.txtLicenseFY.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLicenseFY.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLicenseFY.Location = New System.Drawing.Point(272, 52)
        Me.txtLicenseFY.Name = "txtLicenseFY"
        Me.txtLicenseFY.ReadOnly = True
        Me.txtLicenseFY.Size = New System.Drawing.Size(189, 27)
        Me.txtLicenseFY.TabIndex = 3
        Me.txtLicenseFY.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(10, 55)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(101, 20)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "License F.Y."
        '
        'txtLicenseProductName
        '
        Me.txtLicenseProductName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLicenseProductName.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLicenseProductName.Location = New System.Drawing.Point(272, 23)
        Me.txtLicenseProductName.Name = "txtLicenseProductName"
        Me.txtLicenseProductName.ReadOnly = True
        Me.txtLicenseProductName.Size = New System.Drawing.Size(606, 27)
        Me.txtLicenseProductName.TabIndex = 1
        Me.txtLicenseProductName.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(10, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(116, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Product Name"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.chkShowPwd)
        Me.GroupBox3.Controls.Add(Me.txtServerPCName)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.txtPassword)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.txtLocation)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.txtSiteKey)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.txtLicenseComputer)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.Color.RoyalBlue
        Me.GroupBox3.Location = New System.Drawing.Point(29, 165)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(984, 177)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Activation / Surrender"
        '
        'chkShowPwd
        '
        Me.chkShowPwd.AutoSize = True
        Me.chkShowPwd.Location = New System.Drawing.Point(885, 140)
        Me.chkShowPwd.Name = "chkShowPwd"
        Me.chkShowPwd.Size = New System.Drawing.Size(18, 17)
        Me.chkShowPwd.TabIndex = 12
        Me.chkShowPwd.UseVisualStyleBackColor = True
        '
        'txtServerPCName
        '
        Me.txtServerPCName.BackColor = System.Drawing.SystemColors.Control
        Me.txtServerPCName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtServerPCName.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtServerPCName.Location = New System.Drawing.Point(272, 19)
        Me.txtServerPCName.Name = "txtServerPCName"
        Me.txtServerPCName.Size = New System.Drawing.Size(606, 27)
        Me.txtServerPCName.TabIndex = 11
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(11, 22)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(135, 20)
        Me.Label13.TabIndex = 10
        Me.Label13.Text = "Server PC Name"
        '
        'txtPassword
        '
        Me.txtPassword.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPassword.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPassword.Location = New System.Drawing.Point(272, 135)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(606, 27)
        Me.txtPassword.TabIndex = 9
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(11, 138)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(95, 18)
        Me.Label11.TabIndex = 8
        Me.Label11.Text = "Password *"
        '
        'txtLocation
        '
        Me.txtLocation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLocation.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLocation.Location = New System.Drawing.Point(272, 106)
        Me.txtLocation.Name = "txtLocation"
        Me.txtLocation.Size = New System.Drawing.Size(606, 27)
        Me.txtLocation.TabIndex = 7
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(10, 109)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(148, 18)
        Me.Label10.TabIndex = 6
        Me.Label10.Text = "License Location *"
        '
        'txtSiteKey
        '
        Me.txtSiteKey.BackColor = System.Drawing.SystemColors.Control
        Me.txtSiteKey.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSiteKey.Enabled = False
        Me.txtSiteKey.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSiteKey.Location = New System.Drawing.Point(272, 77)
        Me.txtSiteKey.Name = "txtSiteKey"
        Me.txtSiteKey.Size = New System.Drawing.Size(606, 27)
        Me.txtSiteKey.TabIndex = 5
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(10, 80)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(82, 18)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "Site Key *"
        '
        'btnActivateLicense
        '
        Me.btnActivateLicense.BackColor = System.Drawing.Color.Transparent
        Me.btnActivateLicense.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnActivateLicense.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnActivateLicense.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnActivateLicense.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnActivateLicense.Location = New System.Drawing.Point(31, 357)
        Me.btnActivateLicense.Name = "btnActivateLicense"
        Me.btnActivateLicense.Size = New System.Drawing.Size(241, 39)
        Me.btnActivateLicense.TabIndex = 4
        Me.btnActivateLicense.Text = "Activate / Update License"
        Me.btnActivateLicense.UseVisualStyleBackColor = False
        '
        'btnSurrenderLicense
        '
        Me.btnSurrenderLicense.BackColor = System.Drawing.Color.Transparent
        Me.btnSurrenderLicense.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSurrenderLicense.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSurrenderLicense.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSurrenderLicense.Location = New System.Drawing.Point(273, 357)
        Me.btnSurrenderLicense.Name = "btnSurrenderLicense"
        Me.btnSurrenderLicense.Size = New System.Drawing.Size(183, 39)
        Me.btnSurrenderLicense.TabIndex = 5
        Me.btnSurrenderLicense.Text = "Surrender License"
        Me.btnSurrenderLicense.UseVisualStyleBackColor = False
        '
        'btnResetPassword
        '
        Me.btnResetPassword.BackColor = System.Drawing.Color.Transparent
        Me.btnResetPassword.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnResetPassword.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnResetPassword.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnResetPassword.Location = New System.Drawing.Point(457, 357)
        Me.btnResetPassword.Name = "btnResetPassword"
        Me.btnResetPassword.Size = New System.Drawing.Size(188, 39)
        Me.btnResetPassword.TabIndex = 6
        Me.btnResetPassword.Text = "Reset Password"
        Me.btnResetPassword.UseVisualStyleBackColor = False
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnClose.Location = New System.Drawing.Point(818, 357)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(99, 39)
        Me.btnClose.TabIndex = 0
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'btnImportLicense
        '
        Me.btnImportLicense.BackColor = System.Drawing.Color.Transparent
        Me.btnImportLicense.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnImportLicense.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImportLicense.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnImportLicense.Location = New System.Drawing.Point(646, 357)
        Me.btnImportLicense.Name = "btnImportLicense"
        Me.btnImportLicense.Size = New System.Drawing.Size(171, 39)
        Me.btnImportLicense.TabIndex = 7
        Me.btnImportLicense.Text = "Import License"
        Me.btnImportLicense.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblDel)
        Me.Panel1.Controls.Add(Me.lblMax)
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Controls.Add(Me.btnDelete)
        Me.Panel1.Controls.Add(Me.sprLicenseProduct)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.btnImportLicense)
        Me.Panel1.Controls.Add(Me.GroupBox3)
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Controls.Add(Me.btnResetPassword)
        Me.Panel1.Controls.Add(Me.btnActivateLicense)
        Me.Panel1.Controls.Add(Me.btnSurrenderLicense)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1037, 779)
        Me.Panel1.TabIndex = 8
        '
        'lblDel
        '
        Me.lblDel.AutoSize = True
        Me.lblDel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblDel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDel.ForeColor = System.Drawing.Color.Black
        Me.lblDel.Location = New System.Drawing.Point(990, 642)
        Me.lblDel.Name = "lblDel"
        Me.lblDel.Size = New System.Drawing.Size(24, 20)
        Me.lblDel.TabIndex = 12
        Me.lblDel.Text = "..."
        '
        'lblMax
        '
        Me.lblMax.AutoSize = True
        Me.lblMax.Location = New System.Drawing.Point(39, 447)
        Me.lblMax.Name = "lblMax"
        Me.lblMax.Size = New System.Drawing.Size(0, 17)
        Me.lblMax.TabIndex = 11
        Me.lblMax.Visible = False
        '
        'btnDelete
        '
        Me.btnDelete.BackColor = System.Drawing.Color.Transparent
        Me.btnDelete.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnDelete.Location = New System.Drawing.Point(150, 405)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(203, 35)
        Me.btnDelete.TabIndex = 10
        Me.btnDelete.Text = "&Delete License Data"
        Me.btnDelete.UseVisualStyleBackColor = False
        Me.btnDelete.Visible = False
        '
        'sprLicenseProduct
        '
        Me.sprLicenseProduct.About = "3.0.2004.2005"
        Me.sprLicenseProduct.AccessibleDescription = "sprLicenseProduct, Sheet1, Row 0, Column 0, "
        Me.sprLicenseProduct.BackColor = System.Drawing.Color.Transparent
        Me.sprLicenseProduct.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprLicenseProduct.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprLicenseProduct.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprLicenseProduct.Location = New System.Drawing.Point(33, 473)
        Me.sprLicenseProduct.Margin = New System.Windows.Forms.Padding(4)
        Me.sprLicenseProduct.Name = "sprLicenseProduct"
        Me.sprLicenseProduct.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprLicenseProduct.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprLicenseProduct_Sheet1})
        Me.sprLicenseProduct.Size = New System.Drawing.Size(980, 165)
        Me.sprLicenseProduct.TabIndex = 8
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprLicenseProduct.TextTipAppearance = TipAppearance1
        Me.sprLicenseProduct.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprLicenseProduct.Visible = False
        Me.sprLicenseProduct.VisualStyles = FarPoint.Win.VisualStyles.Off
        '
        'sprLicenseProduct_Sheet1
        '
        Me.sprLicenseProduct_Sheet1.Reset()
        Me.sprLicenseProduct_Sheet1.SheetName = "Sheet1"
        Me.sprLicenseProduct_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprLicenseProduct_Sheet1.ColumnCount = 5
        Me.sprLicenseProduct_Sheet1.RowCount = 10
        Me.sprLicenseProduct_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "User ID / TPCRN"
        Me.sprLicenseProduct_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Location"
        Me.sprLicenseProduct_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Product Name"
        Me.sprLicenseProduct_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Computer Name"
        Me.sprLicenseProduct_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "ID"
        Me.sprLicenseProduct_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprLicenseProduct_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprLicenseProduct_Sheet1.ColumnHeader.Rows.Get(0).Height = 24.0!
        Me.sprLicenseProduct_Sheet1.Columns.Get(0).BackColor = System.Drawing.Color.Transparent
        Me.sprLicenseProduct_Sheet1.Columns.Get(0).Label = "User ID / TPCRN"
        Me.sprLicenseProduct_Sheet1.Columns.Get(0).Locked = False
        Me.sprLicenseProduct_Sheet1.Columns.Get(0).Width = 235.0!
        Me.sprLicenseProduct_Sheet1.Columns.Get(1).BackColor = System.Drawing.Color.Transparent
        Me.sprLicenseProduct_Sheet1.Columns.Get(1).Label = "Location"
        Me.sprLicenseProduct_Sheet1.Columns.Get(1).Locked = True
        Me.sprLicenseProduct_Sheet1.Columns.Get(1).Width = 123.0!
        Me.sprLicenseProduct_Sheet1.Columns.Get(2).BackColor = System.Drawing.Color.Transparent
        Me.sprLicenseProduct_Sheet1.Columns.Get(2).Label = "Product Name"
        Me.sprLicenseProduct_Sheet1.Columns.Get(2).Locked = True
        Me.sprLicenseProduct_Sheet1.Columns.Get(2).Width = 252.0!
        Me.sprLicenseProduct_Sheet1.Columns.Get(3).Label = "Computer Name"
        Me.sprLicenseProduct_Sheet1.Columns.Get(3).Width = 174.0!
        Me.sprLicenseProduct_Sheet1.Columns.Get(4).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprLicenseProduct_Sheet1.Columns.Get(4).Label = "ID"
        Me.sprLicenseProduct_Sheet1.Columns.Get(4).Locked = True
        Me.sprLicenseProduct_Sheet1.Columns.Get(4).Width = 153.0!
        Me.sprLicenseProduct_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprLicenseProduct_Sheet1.GroupBarBackColor = System.Drawing.Color.Transparent
        Me.sprLicenseProduct_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprLicenseProduct_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprLicenseProduct_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprLicenseProduct_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprLicenseProduct_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprLicenseProduct_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(399, 433)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(187, 18)
        Me.Label12.TabIndex = 9
        Me.Label12.Text = "License Product Details"
        Me.Label12.Visible = False
        '
        'frmRegistrationNew
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1037, 779)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmRegistrationNew"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TaxPro e-TDS 2022 - Authorization"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.sprLicenseProduct, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprLicenseProduct_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtRegisteredSiteKey As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtTPCRN As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtLicenseComputer As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtRegisteredUserID As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtLicenseLocation As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtLicenseStatus As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtLicenseFY As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtLicenseProductName As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtLocation As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtSiteKey As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents btnActivateLicense As System.Windows.Forms.Button
    Friend WithEvents btnSurrenderLicense As System.Windows.Forms.Button
    Friend WithEvents btnResetPassword As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnImportLicense As System.Windows.Forms.Button
    Friend WithEvents txtServerPCName As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents chkIsLicenseBlocked As System.Windows.Forms.CheckBox
    Friend WithEvents chkMultiuser As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents sprLicenseProduct As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprLicenseProduct_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents chkShowPwd As CheckBox
    Friend WithEvents lblMax As Label
    Friend WithEvents lblDel As Label
End Class
