<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAboutBox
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAboutBox))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.LogoPictureBox = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.butActivateProduct = New System.Windows.Forms.Button()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.lblProductName = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblProductVersion = New System.Windows.Forms.Label()
        Me.lblLicenseType = New System.Windows.Forms.Label()
        Me.lblTPCRN = New System.Windows.Forms.Label()
        Me.lblSiteKey = New System.Windows.Forms.Label()
        Me.lblProgramPath = New System.Windows.Forms.Label()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.picFaceBook = New System.Windows.Forms.PictureBox()
        Me.piCTwiter = New System.Windows.Forms.PictureBox()
        Me.picGTalk = New System.Windows.Forms.PictureBox()
        Me.lnkCompanyProfile = New System.Windows.Forms.LinkLabel()
        Me.lnkWebsite = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.grpDBInfo = New System.Windows.Forms.GroupBox()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.lblDBPath2 = New System.Windows.Forms.Label()
        Me.lblDBPath1 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblDatabaseName2 = New System.Windows.Forms.Label()
        Me.lblDatabaseName1 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblUpdateFile = New System.Windows.Forms.LinkLabel()
        Me.lblUpdateSetup = New System.Windows.Forms.LinkLabel()
        Me.Panel1.SuspendLayout()
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFaceBook, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.piCTwiter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picGTalk, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpDBInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.LogoPictureBox)
        Me.Panel1.Location = New System.Drawing.Point(8, 2)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(281, 481)
        Me.Panel1.TabIndex = 0
        '
        'LogoPictureBox
        '
        Me.LogoPictureBox.Image = CType(resources.GetObject("LogoPictureBox.Image"), System.Drawing.Image)
        Me.LogoPictureBox.Location = New System.Drawing.Point(0, 0)
        Me.LogoPictureBox.Margin = New System.Windows.Forms.Padding(4)
        Me.LogoPictureBox.Name = "LogoPictureBox"
        Me.LogoPictureBox.Size = New System.Drawing.Size(281, 383)
        Me.LogoPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.LogoPictureBox.TabIndex = 1
        Me.LogoPictureBox.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(305, 10)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(121, 20)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Product Name:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(305, 37)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(129, 20)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Product Version"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(305, 64)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(109, 20)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "License Type"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(305, 148)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(112, 20)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Program Path"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(305, 91)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(130, 20)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "User Id/ TPCRN"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(305, 118)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(71, 20)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Site Key"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(305, 177)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(113, 20)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Database Info"
        Me.Label7.Visible = False
        '
        'butActivateProduct
        '
        Me.butActivateProduct.BackgroundImage = CType(resources.GetObject("butActivateProduct.BackgroundImage"), System.Drawing.Image)
        Me.butActivateProduct.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.butActivateProduct.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butActivateProduct.Location = New System.Drawing.Point(297, 455)
        Me.butActivateProduct.Margin = New System.Windows.Forms.Padding(4)
        Me.butActivateProduct.Name = "butActivateProduct"
        Me.butActivateProduct.Size = New System.Drawing.Size(140, 28)
        Me.butActivateProduct.TabIndex = 1
        Me.butActivateProduct.Text = "Activate Product"
        Me.butActivateProduct.UseVisualStyleBackColor = True
        '
        'btnOk
        '
        Me.btnOk.BackgroundImage = CType(resources.GetObject("btnOk.BackgroundImage"), System.Drawing.Image)
        Me.btnOk.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOk.Location = New System.Drawing.Point(472, 455)
        Me.btnOk.Margin = New System.Windows.Forms.Padding(4)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(112, 28)
        Me.btnOk.TabIndex = 0
        Me.btnOk.Text = "Ok"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'lblProductName
        '
        Me.lblProductName.BackColor = System.Drawing.Color.Transparent
        Me.lblProductName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProductName.ForeColor = System.Drawing.Color.Indigo
        Me.lblProductName.Location = New System.Drawing.Point(443, 10)
        Me.lblProductName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblProductName.Name = "lblProductName"
        Me.lblProductName.Size = New System.Drawing.Size(507, 20)
        Me.lblProductName.TabIndex = 3
        Me.lblProductName.Text = "Product Name"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(443, 37)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(348, 20)
        Me.Label8.TabIndex = 12
        '
        'lblProductVersion
        '
        Me.lblProductVersion.BackColor = System.Drawing.Color.Transparent
        Me.lblProductVersion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProductVersion.ForeColor = System.Drawing.Color.Indigo
        Me.lblProductVersion.Location = New System.Drawing.Point(443, 37)
        Me.lblProductVersion.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblProductVersion.Name = "lblProductVersion"
        Me.lblProductVersion.Size = New System.Drawing.Size(516, 20)
        Me.lblProductVersion.TabIndex = 5
        Me.lblProductVersion.Text = "Product Version"
        '
        'lblLicenseType
        '
        Me.lblLicenseType.BackColor = System.Drawing.Color.Transparent
        Me.lblLicenseType.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLicenseType.ForeColor = System.Drawing.Color.Indigo
        Me.lblLicenseType.Location = New System.Drawing.Point(443, 64)
        Me.lblLicenseType.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblLicenseType.Name = "lblLicenseType"
        Me.lblLicenseType.Size = New System.Drawing.Size(515, 20)
        Me.lblLicenseType.TabIndex = 7
        Me.lblLicenseType.Text = "License Type"
        '
        'lblTPCRN
        '
        Me.lblTPCRN.BackColor = System.Drawing.Color.Transparent
        Me.lblTPCRN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTPCRN.ForeColor = System.Drawing.Color.Indigo
        Me.lblTPCRN.Location = New System.Drawing.Point(443, 91)
        Me.lblTPCRN.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTPCRN.Name = "lblTPCRN"
        Me.lblTPCRN.Size = New System.Drawing.Size(517, 20)
        Me.lblTPCRN.TabIndex = 9
        Me.lblTPCRN.Text = "TPCRN"
        '
        'lblSiteKey
        '
        Me.lblSiteKey.BackColor = System.Drawing.Color.Transparent
        Me.lblSiteKey.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSiteKey.ForeColor = System.Drawing.Color.Indigo
        Me.lblSiteKey.Location = New System.Drawing.Point(443, 118)
        Me.lblSiteKey.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSiteKey.Name = "lblSiteKey"
        Me.lblSiteKey.Size = New System.Drawing.Size(517, 20)
        Me.lblSiteKey.TabIndex = 11
        Me.lblSiteKey.Text = "Site Key"
        '
        'lblProgramPath
        '
        Me.lblProgramPath.BackColor = System.Drawing.Color.Transparent
        Me.lblProgramPath.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblProgramPath.ForeColor = System.Drawing.Color.Blue
        Me.lblProgramPath.Location = New System.Drawing.Point(443, 148)
        Me.lblProgramPath.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblProgramPath.Name = "lblProgramPath"
        Me.lblProgramPath.Size = New System.Drawing.Size(517, 20)
        Me.lblProgramPath.TabIndex = 13
        Me.lblProgramPath.Text = "Program Path"
        '
        'lblDescription
        '
        Me.lblDescription.BackColor = System.Drawing.Color.Transparent
        Me.lblDescription.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescription.Location = New System.Drawing.Point(297, 245)
        Me.lblDescription.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(661, 137)
        Me.lblDescription.TabIndex = 16
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(296, 384)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(661, 67)
        Me.Label9.TabIndex = 20
        Me.Label9.Text = "Disclaimer: The developer or distruibutor of this software assumes no responsibil" & _
    "ity or liability for any errors or  inaccuracies  and  losses or damages caused " & _
    "due to that."
        '
        'picFaceBook
        '
        Me.picFaceBook.BackgroundImage = CType(resources.GetObject("picFaceBook.BackgroundImage"), System.Drawing.Image)
        Me.picFaceBook.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picFaceBook.Location = New System.Drawing.Point(297, 215)
        Me.picFaceBook.Margin = New System.Windows.Forms.Padding(4)
        Me.picFaceBook.Name = "picFaceBook"
        Me.picFaceBook.Size = New System.Drawing.Size(32, 26)
        Me.picFaceBook.TabIndex = 21
        Me.picFaceBook.TabStop = False
        '
        'piCTwiter
        '
        Me.piCTwiter.BackgroundImage = CType(resources.GetObject("piCTwiter.BackgroundImage"), System.Drawing.Image)
        Me.piCTwiter.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.piCTwiter.Location = New System.Drawing.Point(337, 215)
        Me.piCTwiter.Margin = New System.Windows.Forms.Padding(4)
        Me.piCTwiter.Name = "piCTwiter"
        Me.piCTwiter.Size = New System.Drawing.Size(32, 26)
        Me.piCTwiter.TabIndex = 22
        Me.piCTwiter.TabStop = False
        '
        'picGTalk
        '
        Me.picGTalk.BackgroundImage = CType(resources.GetObject("picGTalk.BackgroundImage"), System.Drawing.Image)
        Me.picGTalk.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picGTalk.Location = New System.Drawing.Point(377, 215)
        Me.picGTalk.Margin = New System.Windows.Forms.Padding(4)
        Me.picGTalk.Name = "picGTalk"
        Me.picGTalk.Size = New System.Drawing.Size(32, 26)
        Me.picGTalk.TabIndex = 23
        Me.picGTalk.TabStop = False
        '
        'lnkCompanyProfile
        '
        Me.lnkCompanyProfile.AutoSize = True
        Me.lnkCompanyProfile.BackColor = System.Drawing.Color.Transparent
        Me.lnkCompanyProfile.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkCompanyProfile.Location = New System.Drawing.Point(417, 215)
        Me.lnkCompanyProfile.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnkCompanyProfile.Name = "lnkCompanyProfile"
        Me.lnkCompanyProfile.Size = New System.Drawing.Size(133, 18)
        Me.lnkCompanyProfile.TabIndex = 24
        Me.lnkCompanyProfile.TabStop = True
        Me.lnkCompanyProfile.Text = "Company Profile"
        '
        'lnkWebsite
        '
        Me.lnkWebsite.AutoSize = True
        Me.lnkWebsite.BackColor = System.Drawing.Color.Transparent
        Me.lnkWebsite.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkWebsite.Location = New System.Drawing.Point(575, 215)
        Me.lnkWebsite.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnkWebsite.Name = "lnkWebsite"
        Me.lnkWebsite.Size = New System.Drawing.Size(138, 18)
        Me.lnkWebsite.TabIndex = 25
        Me.lnkWebsite.TabStop = True
        Me.lnkWebsite.Text = "www.vendor.example"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel1.Location = New System.Drawing.Point(443, 178)
        Me.LinkLabel1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(216, 18)
        Me.LinkLabel1.TabIndex = 26
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Show Database Information"
        '
        'grpDBInfo
        '
        Me.grpDBInfo.BackColor = System.Drawing.Color.Transparent
        Me.grpDBInfo.Controls.Add(Me.btnBrowse)
        Me.grpDBInfo.Controls.Add(Me.lblDBPath2)
        Me.grpDBInfo.Controls.Add(Me.lblDBPath1)
        Me.grpDBInfo.Controls.Add(Me.Label12)
        Me.grpDBInfo.Controls.Add(Me.lblDatabaseName2)
        Me.grpDBInfo.Controls.Add(Me.lblDatabaseName1)
        Me.grpDBInfo.Controls.Add(Me.Label11)
        Me.grpDBInfo.Controls.Add(Me.Label10)
        Me.grpDBInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpDBInfo.Location = New System.Drawing.Point(296, 238)
        Me.grpDBInfo.Margin = New System.Windows.Forms.Padding(4)
        Me.grpDBInfo.Name = "grpDBInfo"
        Me.grpDBInfo.Padding = New System.Windows.Forms.Padding(4)
        Me.grpDBInfo.Size = New System.Drawing.Size(663, 145)
        Me.grpDBInfo.TabIndex = 27
        Me.grpDBInfo.TabStop = False
        Me.grpDBInfo.Text = "Database Information"
        Me.grpDBInfo.Visible = False
        '
        'btnBrowse
        '
        Me.btnBrowse.BackgroundImage = CType(resources.GetObject("btnBrowse.BackgroundImage"), System.Drawing.Image)
        Me.btnBrowse.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnBrowse.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrowse.Location = New System.Drawing.Point(573, 16)
        Me.btnBrowse.Margin = New System.Windows.Forms.Padding(4)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(81, 28)
        Me.btnBrowse.TabIndex = 20
        Me.btnBrowse.Text = "Browse"
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'lblDBPath2
        '
        Me.lblDBPath2.BackColor = System.Drawing.Color.Transparent
        Me.lblDBPath2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDBPath2.ForeColor = System.Drawing.Color.Indigo
        Me.lblDBPath2.Location = New System.Drawing.Point(148, 101)
        Me.lblDBPath2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDBPath2.Name = "lblDBPath2"
        Me.lblDBPath2.Size = New System.Drawing.Size(507, 41)
        Me.lblDBPath2.TabIndex = 19
        '
        'lblDBPath1
        '
        Me.lblDBPath1.BackColor = System.Drawing.Color.Transparent
        Me.lblDBPath1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDBPath1.ForeColor = System.Drawing.Color.Indigo
        Me.lblDBPath1.Location = New System.Drawing.Point(147, 50)
        Me.lblDBPath1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDBPath1.Name = "lblDBPath1"
        Me.lblDBPath1.Size = New System.Drawing.Size(507, 41)
        Me.lblDBPath1.TabIndex = 18
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(9, 92)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(129, 20)
        Me.Label12.TabIndex = 17
        Me.Label12.Text = "Database Path2"
        '
        'lblDatabaseName2
        '
        Me.lblDatabaseName2.BackColor = System.Drawing.Color.Transparent
        Me.lblDatabaseName2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDatabaseName2.ForeColor = System.Drawing.Color.Indigo
        Me.lblDatabaseName2.Location = New System.Drawing.Point(341, 20)
        Me.lblDatabaseName2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDatabaseName2.Name = "lblDatabaseName2"
        Me.lblDatabaseName2.Size = New System.Drawing.Size(153, 22)
        Me.lblDatabaseName2.TabIndex = 16
        Me.lblDatabaseName2.Text = "DatabaseName2"
        '
        'lblDatabaseName1
        '
        Me.lblDatabaseName1.BackColor = System.Drawing.Color.Transparent
        Me.lblDatabaseName1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDatabaseName1.ForeColor = System.Drawing.Color.Indigo
        Me.lblDatabaseName1.Location = New System.Drawing.Point(148, 20)
        Me.lblDatabaseName1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDatabaseName1.Name = "lblDatabaseName1"
        Me.lblDatabaseName1.Size = New System.Drawing.Size(169, 22)
        Me.lblDatabaseName1.TabIndex = 15
        Me.lblDatabaseName1.Text = "DatabaseName1"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(9, 50)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(129, 20)
        Me.Label11.TabIndex = 14
        Me.Label11.Text = "Database Path1"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(9, 20)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(130, 20)
        Me.Label10.TabIndex = 13
        Me.Label10.Text = "Database Name"
        '
        'lblUpdateFile
        '
        Me.lblUpdateFile.AutoSize = True
        Me.lblUpdateFile.BackColor = System.Drawing.Color.Transparent
        Me.lblUpdateFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUpdateFile.Location = New System.Drawing.Point(809, 465)
        Me.lblUpdateFile.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblUpdateFile.Name = "lblUpdateFile"
        Me.lblUpdateFile.Size = New System.Drawing.Size(182, 18)
        Me.lblUpdateFile.TabIndex = 31
        Me.lblUpdateFile.TabStop = True
        Me.lblUpdateFile.Text = "Download Update Files"
        '
        'lblUpdateSetup
        '
        Me.lblUpdateSetup.AutoSize = True
        Me.lblUpdateSetup.BackColor = System.Drawing.Color.Transparent
        Me.lblUpdateSetup.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUpdateSetup.Location = New System.Drawing.Point(592, 465)
        Me.lblUpdateSetup.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblUpdateSetup.Name = "lblUpdateSetup"
        Me.lblUpdateSetup.Size = New System.Drawing.Size(189, 18)
        Me.lblUpdateSetup.TabIndex = 30
        Me.lblUpdateSetup.TabStop = True
        Me.lblUpdateSetup.Text = "Download Update Setup"
        '
        'frmAboutBox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1025, 583)
        Me.Controls.Add(Me.lblUpdateFile)
        Me.Controls.Add(Me.lblUpdateSetup)
        Me.Controls.Add(Me.grpDBInfo)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.lnkWebsite)
        Me.Controls.Add(Me.lnkCompanyProfile)
        Me.Controls.Add(Me.picGTalk)
        Me.Controls.Add(Me.piCTwiter)
        Me.Controls.Add(Me.picFaceBook)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.lblProgramPath)
        Me.Controls.Add(Me.lblSiteKey)
        Me.Controls.Add(Me.lblTPCRN)
        Me.Controls.Add(Me.lblLicenseType)
        Me.Controls.Add(Me.lblProductVersion)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.lblProductName)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.butActivateProduct)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAboutBox"
        Me.Padding = New System.Windows.Forms.Padding(12, 11, 12, 11)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "AboutBox1"
        Me.Panel1.ResumeLayout(False)
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFaceBook, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.piCTwiter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picGTalk, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDBInfo.ResumeLayout(False)
        Me.grpDBInfo.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents LogoPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents butActivateProduct As System.Windows.Forms.Button
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents lblProductName As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblProductVersion As System.Windows.Forms.Label
    Friend WithEvents lblLicenseType As System.Windows.Forms.Label
    Friend WithEvents lblTPCRN As System.Windows.Forms.Label
    Friend WithEvents lblSiteKey As System.Windows.Forms.Label
    Friend WithEvents lblProgramPath As System.Windows.Forms.Label
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents picFaceBook As System.Windows.Forms.PictureBox
    Friend WithEvents piCTwiter As System.Windows.Forms.PictureBox
    Friend WithEvents picGTalk As System.Windows.Forms.PictureBox
    Friend WithEvents lnkCompanyProfile As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkWebsite As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents grpDBInfo As System.Windows.Forms.GroupBox
    Friend WithEvents lblDBPath2 As System.Windows.Forms.Label
    Friend WithEvents lblDBPath1 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lblDatabaseName2 As System.Windows.Forms.Label
    Friend WithEvents lblDatabaseName1 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents lblUpdateFile As System.Windows.Forms.LinkLabel
    Friend WithEvents lblUpdateSetup As System.Windows.Forms.LinkLabel

End Class
