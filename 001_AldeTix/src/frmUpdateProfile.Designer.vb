<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUpdateProfile
    Inherits System.Windows.Forms.Form

    'System.Window.Forms.Form overrides dispose to clean up the component list.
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
    'Required by the System.Window.Forms Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the System.Window.Forms Form Designer
    'It can be modified using the System.Window.Forms Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUpdateProfile))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnGetProfileInfo = New System.Windows.Forms.Button()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtTPCRN = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtNoOfTaxPayer = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.chkInstalledTaxProGST = New System.Windows.Forms.CheckBox()
        Me.chkInterestedInCloudDB = New System.Windows.Forms.CheckBox()
        Me.chkInterestedInGSTWebApp = New System.Windows.Forms.CheckBox()
        Me.chkInterestedInGSTDesktopApp = New System.Windows.Forms.CheckBox()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.mskMobileNo2 = New System.Windows.Forms.MaskedTextBox()
        Me.mskMobileNo1 = New System.Windows.Forms.MaskedTextBox()
        Me.btnUpdateProfile = New System.Windows.Forms.Button()
        Me.cboProfession = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtPIN = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtState = New System.Windows.Forms.TextBox()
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
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtPrefix2 = New System.Windows.Forms.TextBox()
        Me.txtCP2 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtPrefix1 = New System.Windows.Forms.TextBox()
        Me.txtCP1 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtCompanyName = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.lblResponse = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblResponse)
        Me.Panel1.Controls.Add(Me.btnGetProfileInfo)
        Me.Panel1.Controls.Add(Me.txtPassword)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.txtTPCRN)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(832, 63)
        Me.Panel1.TabIndex = 0
        '
        'btnGetProfileInfo
        '
        Me.btnGetProfileInfo.BackColor = System.Drawing.Color.Transparent
        Me.btnGetProfileInfo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnGetProfileInfo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGetProfileInfo.Image = CType(resources.GetObject("btnGetProfileInfo.Image"), System.Drawing.Image)
        Me.btnGetProfileInfo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnGetProfileInfo.Location = New System.Drawing.Point(457, 5)
        Me.btnGetProfileInfo.Name = "btnGetProfileInfo"
        Me.btnGetProfileInfo.Size = New System.Drawing.Size(108, 25)
        Me.btnGetProfileInfo.TabIndex = 4
        Me.btnGetProfileInfo.Text = "Get Profile Info"
        Me.btnGetProfileInfo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnGetProfileInfo.UseVisualStyleBackColor = False
        '
        'txtPassword
        '
        Me.txtPassword.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPassword.Location = New System.Drawing.Point(333, 33)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(118, 21)
        Me.txtPassword.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(3, 36)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 15)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Password"
        '
        'txtTPCRN
        '
        Me.txtTPCRN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTPCRN.Location = New System.Drawing.Point(333, 7)
        Me.txtTPCRN.Name = "txtTPCRN"
        Me.txtTPCRN.Size = New System.Drawing.Size(118, 21)
        Me.txtTPCRN.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(325, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "TaxPro Customer Relationship Number (TPCRN) :"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label17)
        Me.Panel2.Controls.Add(Me.GroupBox1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 63)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(832, 443)
        Me.Panel2.TabIndex = 1
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.txtNoOfTaxPayer)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.chkInstalledTaxProGST)
        Me.GroupBox1.Controls.Add(Me.chkInterestedInCloudDB)
        Me.GroupBox1.Controls.Add(Me.chkInterestedInGSTWebApp)
        Me.GroupBox1.Controls.Add(Me.chkInterestedInGSTDesktopApp)
        Me.GroupBox1.Controls.Add(Me.txtEmail)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.mskMobileNo2)
        Me.GroupBox1.Controls.Add(Me.mskMobileNo1)
        Me.GroupBox1.Controls.Add(Me.btnUpdateProfile)
        Me.GroupBox1.Controls.Add(Me.cboProfession)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.txtPIN)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.txtState)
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
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtPrefix2)
        Me.GroupBox1.Controls.Add(Me.txtCP2)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtPrefix1)
        Me.GroupBox1.Controls.Add(Me.txtCP1)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtCompanyName)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Maroon
        Me.GroupBox1.Location = New System.Drawing.Point(11, 31)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(813, 384)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "TaxPro Customer Profile Information"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label20.Location = New System.Drawing.Point(446, 256)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(92, 15)
        Me.Label20.TabIndex = 46
        Me.Label20.Text = "( Mandatory )"
        '
        'txtNoOfTaxPayer
        '
        Me.txtNoOfTaxPayer.Location = New System.Drawing.Point(394, 253)
        Me.txtNoOfTaxPayer.Name = "txtNoOfTaxPayer"
        Me.txtNoOfTaxPayer.Size = New System.Drawing.Size(46, 21)
        Me.txtNoOfTaxPayer.TabIndex = 34
        Me.txtNoOfTaxPayer.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Blue
        Me.Label19.Location = New System.Drawing.Point(15, 256)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(373, 15)
        Me.Label19.TabIndex = 33
        Me.Label19.Text = "For How many No. TaxPayer you will be filing GST Return"
        '
        'chkInstalledTaxProGST
        '
        Me.chkInstalledTaxProGST.AutoSize = True
        Me.chkInstalledTaxProGST.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkInstalledTaxProGST.ForeColor = System.Drawing.Color.Blue
        Me.chkInstalledTaxProGST.Location = New System.Drawing.Point(459, 316)
        Me.chkInstalledTaxProGST.Name = "chkInstalledTaxProGST"
        Me.chkInstalledTaxProGST.Size = New System.Drawing.Size(334, 19)
        Me.chkInstalledTaxProGST.TabIndex = 38
        Me.chkInstalledTaxProGST.Text = "I have Installed TaxPro GST Desktop Application"
        Me.chkInstalledTaxProGST.UseVisualStyleBackColor = True
        '
        'chkInterestedInCloudDB
        '
        Me.chkInterestedInCloudDB.AutoSize = True
        Me.chkInterestedInCloudDB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkInterestedInCloudDB.ForeColor = System.Drawing.Color.Blue
        Me.chkInterestedInCloudDB.Location = New System.Drawing.Point(21, 316)
        Me.chkInterestedInCloudDB.Name = "chkInterestedInCloudDB"
        Me.chkInterestedInCloudDB.Size = New System.Drawing.Size(212, 19)
        Me.chkInterestedInCloudDB.TabIndex = 37
        Me.chkInterestedInCloudDB.Text = "Interested in Cloud Database"
        Me.chkInterestedInCloudDB.UseVisualStyleBackColor = True
        '
        'chkInterestedInGSTWebApp
        '
        Me.chkInterestedInGSTWebApp.AutoSize = True
        Me.chkInterestedInGSTWebApp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkInterestedInGSTWebApp.ForeColor = System.Drawing.Color.Blue
        Me.chkInterestedInGSTWebApp.Location = New System.Drawing.Point(459, 291)
        Me.chkInterestedInGSTWebApp.Name = "chkInterestedInGSTWebApp"
        Me.chkInterestedInGSTWebApp.Size = New System.Drawing.Size(293, 19)
        Me.chkInterestedInGSTWebApp.TabIndex = 36
        Me.chkInterestedInGSTWebApp.Text = "Interested in TaxPro GST Web Application"
        Me.chkInterestedInGSTWebApp.UseVisualStyleBackColor = True
        '
        'chkInterestedInGSTDesktopApp
        '
        Me.chkInterestedInGSTDesktopApp.AutoSize = True
        Me.chkInterestedInGSTDesktopApp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkInterestedInGSTDesktopApp.ForeColor = System.Drawing.Color.Blue
        Me.chkInterestedInGSTDesktopApp.Location = New System.Drawing.Point(21, 291)
        Me.chkInterestedInGSTDesktopApp.Name = "chkInterestedInGSTDesktopApp"
        Me.chkInterestedInGSTDesktopApp.Size = New System.Drawing.Size(317, 19)
        Me.chkInterestedInGSTDesktopApp.TabIndex = 35
        Me.chkInterestedInGSTDesktopApp.Text = "Interested in TaxPro GST Desktop Application"
        Me.chkInterestedInGSTDesktopApp.UseVisualStyleBackColor = True
        '
        'txtEmail
        '
        Me.txtEmail.Location = New System.Drawing.Point(544, 212)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(252, 21)
        Me.txtEmail.TabIndex = 32
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(456, 212)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(101, 30)
        Me.Label18.TabIndex = 31
        Me.Label18.Text = "Email ID" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " (Use ; seperator)"
        '
        'mskMobileNo2
        '
        Me.mskMobileNo2.Location = New System.Drawing.Point(544, 82)
        Me.mskMobileNo2.Mask = "##########"
        Me.mskMobileNo2.Name = "mskMobileNo2"
        Me.mskMobileNo2.Size = New System.Drawing.Size(251, 21)
        Me.mskMobileNo2.TabIndex = 11
        '
        'mskMobileNo1
        '
        Me.mskMobileNo1.Location = New System.Drawing.Point(544, 56)
        Me.mskMobileNo1.Mask = "##########"
        Me.mskMobileNo1.Name = "mskMobileNo1"
        Me.mskMobileNo1.Size = New System.Drawing.Size(251, 21)
        Me.mskMobileNo1.TabIndex = 6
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
        Me.btnUpdateProfile.Location = New System.Drawing.Point(336, 351)
        Me.btnUpdateProfile.Name = "btnUpdateProfile"
        Me.btnUpdateProfile.Size = New System.Drawing.Size(123, 25)
        Me.btnUpdateProfile.TabIndex = 39
        Me.btnUpdateProfile.Text = "&Update Profile"
        Me.btnUpdateProfile.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnUpdateProfile.UseVisualStyleBackColor = False
        Me.btnUpdateProfile.Visible = False
        '
        'cboProfession
        '
        Me.cboProfession.FormattingEnabled = True
        Me.cboProfession.Items.AddRange(New Object() {"Income Tax Practitioner", "Chartered Accountant", "Computer Dealer", "Software Professional", "Accountant", "Business", "Student", "Others"})
        Me.cboProfession.Location = New System.Drawing.Point(126, 212)
        Me.cboProfession.Name = "cboProfession"
        Me.cboProfession.Size = New System.Drawing.Size(313, 23)
        Me.cboProfession.TabIndex = 30
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(15, 216)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(65, 15)
        Me.Label16.TabIndex = 29
        Me.Label16.Text = "Profession"
        '
        'txtPIN
        '
        Me.txtPIN.Location = New System.Drawing.Point(544, 186)
        Me.txtPIN.MaxLength = 6
        Me.txtPIN.Name = "txtPIN"
        Me.txtPIN.Size = New System.Drawing.Size(252, 21)
        Me.txtPIN.TabIndex = 28
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(456, 189)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(27, 15)
        Me.Label15.TabIndex = 27
        Me.Label15.Text = "PIN"
        '
        'txtState
        '
        Me.txtState.Location = New System.Drawing.Point(126, 186)
        Me.txtState.Name = "txtState"
        Me.txtState.ReadOnly = True
        Me.txtState.Size = New System.Drawing.Size(314, 21)
        Me.txtState.TabIndex = 26
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(15, 189)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(35, 15)
        Me.Label14.TabIndex = 25
        Me.Label14.Text = "State"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(456, 163)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(26, 15)
        Me.Label13.TabIndex = 23
        Me.Label13.Text = "City"
        '
        'txtCity
        '
        Me.txtCity.Location = New System.Drawing.Point(544, 160)
        Me.txtCity.Name = "txtCity"
        Me.txtCity.Size = New System.Drawing.Size(252, 21)
        Me.txtCity.TabIndex = 24
        '
        'txtAddress3
        '
        Me.txtAddress3.Location = New System.Drawing.Point(126, 160)
        Me.txtAddress3.MaxLength = 50
        Me.txtAddress3.Name = "txtAddress3"
        Me.txtAddress3.Size = New System.Drawing.Size(314, 21)
        Me.txtAddress3.TabIndex = 22
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(15, 163)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(58, 15)
        Me.Label12.TabIndex = 21
        Me.Label12.Text = "Address3"
        '
        'txtAddress2
        '
        Me.txtAddress2.Location = New System.Drawing.Point(544, 134)
        Me.txtAddress2.MaxLength = 50
        Me.txtAddress2.Name = "txtAddress2"
        Me.txtAddress2.Size = New System.Drawing.Size(252, 21)
        Me.txtAddress2.TabIndex = 20
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(456, 137)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(58, 15)
        Me.Label11.TabIndex = 19
        Me.Label11.Text = "Address2"
        '
        'txtAddress1
        '
        Me.txtAddress1.Location = New System.Drawing.Point(126, 134)
        Me.txtAddress1.MaxLength = 50
        Me.txtAddress1.Name = "txtAddress1"
        Me.txtAddress1.Size = New System.Drawing.Size(314, 21)
        Me.txtAddress1.TabIndex = 18
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(15, 137)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(58, 15)
        Me.Label10.TabIndex = 17
        Me.Label10.Text = "Address1"
        '
        'txtGSTIN
        '
        Me.txtGSTIN.Location = New System.Drawing.Point(544, 108)
        Me.txtGSTIN.MaxLength = 15
        Me.txtGSTIN.Name = "txtGSTIN"
        Me.txtGSTIN.Size = New System.Drawing.Size(252, 21)
        Me.txtGSTIN.TabIndex = 16
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(456, 111)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(48, 15)
        Me.Label9.TabIndex = 15
        Me.Label9.Text = "GSTIN"
        '
        'txtSTD
        '
        Me.txtSTD.Location = New System.Drawing.Point(126, 108)
        Me.txtSTD.MaxLength = 5
        Me.txtSTD.Name = "txtSTD"
        Me.txtSTD.Size = New System.Drawing.Size(58, 21)
        Me.txtSTD.TabIndex = 13
        '
        'txtPhone
        '
        Me.txtPhone.Location = New System.Drawing.Point(188, 108)
        Me.txtPhone.MaxLength = 25
        Me.txtPhone.Name = "txtPhone"
        Me.txtPhone.Size = New System.Drawing.Size(252, 21)
        Me.txtPhone.TabIndex = 14
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(15, 111)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(65, 15)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "Phone No."
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(456, 85)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(67, 15)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Mobile No."
        '
        'txtPrefix2
        '
        Me.txtPrefix2.Location = New System.Drawing.Point(126, 82)
        Me.txtPrefix2.MaxLength = 10
        Me.txtPrefix2.Name = "txtPrefix2"
        Me.txtPrefix2.Size = New System.Drawing.Size(58, 21)
        Me.txtPrefix2.TabIndex = 8
        '
        'txtCP2
        '
        Me.txtCP2.Location = New System.Drawing.Point(188, 82)
        Me.txtCP2.MaxLength = 75
        Me.txtCP2.Name = "txtCP2"
        Me.txtCP2.Size = New System.Drawing.Size(252, 21)
        Me.txtCP2.TabIndex = 9
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(15, 85)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(103, 15)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "Contact Person2 :"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(456, 59)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(67, 15)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Mobile No."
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
        Me.txtCP1.Size = New System.Drawing.Size(252, 21)
        Me.txtCP1.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(15, 59)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(103, 15)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Contact Person1 :"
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
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Blue
        Me.Label17.Location = New System.Drawing.Point(77, 7)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(662, 15)
        Me.Label17.TabIndex = 34
        Me.Label17.Text = "This is one time activity to Update your Information in TaxPro Record (Internet Co" & _
    "nnection is Required)"
        '
        'lblResponse
        '
        Me.lblResponse.AutoSize = True
        Me.lblResponse.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResponse.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblResponse.Location = New System.Drawing.Point(454, 36)
        Me.lblResponse.Name = "lblResponse"
        Me.lblResponse.Size = New System.Drawing.Size(0, 15)
        Me.lblResponse.TabIndex = 47
        '
        'frmUpdateProfile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(832, 506)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmUpdateProfile"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Update TaxPro Profile"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtTPCRN As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnGetProfileInfo As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cboProfession As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtPIN As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtState As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtCity As System.Windows.Forms.TextBox
    Friend WithEvents txtAddress3 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtAddress2 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtAddress1 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtGSTIN As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtSTD As System.Windows.Forms.TextBox
    Friend WithEvents txtPhone As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtPrefix2 As System.Windows.Forms.TextBox
    Friend WithEvents txtCP2 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtPrefix1 As System.Windows.Forms.TextBox
    Friend WithEvents txtCP1 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtCompanyName As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnUpdateProfile As System.Windows.Forms.Button
    Friend WithEvents mskMobileNo2 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mskMobileNo1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtNoOfTaxPayer As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents chkInstalledTaxProGST As System.Windows.Forms.CheckBox
    Friend WithEvents chkInterestedInCloudDB As System.Windows.Forms.CheckBox
    Friend WithEvents chkInterestedInGSTWebApp As System.Windows.Forms.CheckBox
    Friend WithEvents chkInterestedInGSTDesktopApp As System.Windows.Forms.CheckBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents lblResponse As System.Windows.Forms.Label
End Class
