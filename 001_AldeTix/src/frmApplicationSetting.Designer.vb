Partial Class frmApplicationSetting
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmApplicationSetting))
        Me.grpDataBaseSetting = New System.Windows.Forms.GroupBox()
        Me.grpMySql = New System.Windows.Forms.GroupBox()
        Me.txtpwd = New System.Windows.Forms.TextBox()
        Me.chkpwd = New System.Windows.Forms.CheckBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.chkCloudServer = New System.Windows.Forms.CheckBox()
        Me.txtMySqlDumpFilePath = New System.Windows.Forms.TextBox()
        Me.txtMachineNameMySql = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.txtSharedPathMySql = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txtMySqlInstance = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btnMySQLOk = New System.Windows.Forms.Button()
        Me.btnTestConnectionMySql = New System.Windows.Forms.Button()
        Me.txtMySQLPort = New System.Windows.Forms.TextBox()
        Me.txtMySQLPwd = New System.Windows.Forms.TextBox()
        Me.txtMySQLUserID = New System.Windows.Forms.TextBox()
        Me.txtMySQLDBName = New System.Windows.Forms.TextBox()
        Me.txtMySQLHost = New System.Windows.Forms.TextBox()
        Me.txtMySQLConString = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.btnSingleUser = New System.Windows.Forms.Button()
        Me.chkFillList = New System.Windows.Forms.CheckBox()
        Me.btnNewUser = New System.Windows.Forms.Button()
        Me.lblSQLVersion = New System.Windows.Forms.Label()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.txtSharedPath = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtMachineName = New System.Windows.Forms.TextBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.btnCreateDatabaseList = New System.Windows.Forms.Button()
        Me.btnTestConnection = New System.Windows.Forms.Button()
        Me.txtConnectionString = New System.Windows.Forms.TextBox()
        Me.grpUserDetails = New System.Windows.Forms.GroupBox()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtUserID = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cboAuthenticationMode = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtServerNameWithInstance = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboInstanceName = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkStaticIP = New System.Windows.Forms.CheckBox()
        Me.chkMySql = New System.Windows.Forms.CheckBox()
        Me.txtSQLServerVerion = New System.Windows.Forms.TextBox()
        Me.cboSQLServerType = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.radCorporate = New System.Windows.Forms.RadioButton()
        Me.radProfessional = New System.Windows.Forms.RadioButton()
        Me.radStandard = New System.Windows.Forms.RadioButton()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtCompanyName = New System.Windows.Forms.TextBox()
        Me.grpSystemReq1 = New System.Windows.Forms.GroupBox()
        Me.lblSQLStudio2005Link64 = New System.Windows.Forms.LinkLabel()
        Me.lblSQLStudio2005Link32 = New System.Windows.Forms.LinkLabel()
        Me.lblSQLStudio2005Status = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblCR2008Status = New System.Windows.Forms.Label()
        Me.lnkSQL2005Status = New System.Windows.Forms.Label()
        Me.lnkSQL200532Bit = New System.Windows.Forms.LinkLabel()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lblOSPlatForm1 = New System.Windows.Forms.Label()
        Me.lblCR2008Link64 = New System.Windows.Forms.LinkLabel()
        Me.lblCR2008Link32 = New System.Windows.Forms.LinkLabel()
        Me.lnkSQL200564Bit = New System.Windows.Forms.LinkLabel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.lnkSQL201232Bit = New System.Windows.Forms.LinkLabel()
        Me.lnkSQL201264Bit = New System.Windows.Forms.LinkLabel()
        Me.lnkSQL2012Status = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.lblSQLStudio2012Status = New System.Windows.Forms.Label()
        Me.lblSQLStudio2012Link32 = New System.Windows.Forms.LinkLabel()
        Me.lblSQLStudio2012Link64 = New System.Windows.Forms.LinkLabel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.grpSystemReq2 = New System.Windows.Forms.GroupBox()
        Me.lblCR2008Status2 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblOSPlatForm2 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblCR2008Link322 = New System.Windows.Forms.LinkLabel()
        Me.lblCR2008Link642 = New System.Windows.Forms.LinkLabel()
        Me.btnRunPatch = New System.Windows.Forms.Button()
        Me.grpDataBaseSetting.SuspendLayout()
        Me.grpMySql.SuspendLayout()
        Me.grpUserDetails.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.grpSystemReq1.SuspendLayout()
        Me.grpSystemReq2.SuspendLayout()
        Me.SuspendLayout()
        'grpDataBaseSetting
        Me.grpDataBaseSetting.BackColor = System.Drawing.Color.Transparent
        Me.grpDataBaseSetting.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.grpDataBaseSetting.Controls.Add(Me.grpMySql)
        Me.grpDataBaseSetting.Controls.Add(Me.btnSingleUser)
        Me.grpDataBaseSetting.Controls.Add(Me.chkFillList)
        Me.grpDataBaseSetting.Controls.Add(Me.btnNewUser)
        Me.grpDataBaseSetting.Controls.Add(Me.lblSQLVersion)
        Me.grpDataBaseSetting.Controls.Add(Me.btnBrowse)
        Me.grpDataBaseSetting.Controls.Add(Me.txtSharedPath)
        Me.grpDataBaseSetting.Controls.Add(Me.Label9)
        Me.grpDataBaseSetting.Controls.Add(Me.txtMachineName)
        Me.grpDataBaseSetting.Controls.Add(Me.btnCancel)
        Me.grpDataBaseSetting.Controls.Add(Me.btnOk)
        Me.grpDataBaseSetting.Controls.Add(Me.Label8)
        Me.grpDataBaseSetting.Controls.Add(Me.btnCreateDatabaseList)
        Me.grpDataBaseSetting.Controls.Add(Me.btnTestConnection)
        Me.grpDataBaseSetting.Controls.Add(Me.txtConnectionString)
        Me.grpDataBaseSetting.Controls.Add(Me.grpUserDetails)
        Me.grpDataBaseSetting.Controls.Add(Me.cboAuthenticationMode)
        Me.grpDataBaseSetting.Controls.Add(Me.Label5)
        Me.grpDataBaseSetting.Controls.Add(Me.txtServerNameWithInstance)
        Me.grpDataBaseSetting.Controls.Add(Me.Label2)
        Me.grpDataBaseSetting.Controls.Add(Me.cboInstanceName)
        Me.grpDataBaseSetting.Controls.Add(Me.Label1)
        Me.grpDataBaseSetting.Controls.Add(Me.chkStaticIP)
        Me.grpDataBaseSetting.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpDataBaseSetting.ForeColor = System.Drawing.Color.Maroon
        Me.grpDataBaseSetting.Location = New System.Drawing.Point(4, 117)
        Me.grpDataBaseSetting.Margin = New System.Windows.Forms.Padding(4)
        Me.grpDataBaseSetting.Name = "grpDataBaseSetting"
        Me.grpDataBaseSetting.Padding = New System.Windows.Forms.Padding(4)
        Me.grpDataBaseSetting.Size = New System.Drawing.Size(1063, 515)
        Me.grpDataBaseSetting.TabIndex = 0
        Me.grpDataBaseSetting.TabStop = False
        Me.grpDataBaseSetting.Text = "Database Setting for TaxPro e-TDS"
        'grpMySql
        Me.grpMySql.Controls.Add(Me.txtpwd)
        Me.grpMySql.Controls.Add(Me.chkpwd)
        Me.grpMySql.Controls.Add(Me.Label37)
        Me.grpMySql.Controls.Add(Me.chkCloudServer)
        Me.grpMySql.Controls.Add(Me.txtMySqlDumpFilePath)
        Me.grpMySql.Controls.Add(Me.txtMachineNameMySql)
        Me.grpMySql.Controls.Add(Me.Label36)
        Me.grpMySql.Controls.Add(Me.txtSharedPathMySql)
        Me.grpMySql.Controls.Add(Me.Label35)
        Me.grpMySql.Controls.Add(Me.txtMySqlInstance)
        Me.grpMySql.Controls.Add(Me.Label34)
        Me.grpMySql.Controls.Add(Me.Button2)
        Me.grpMySql.Controls.Add(Me.Button1)
        Me.grpMySql.Controls.Add(Me.btnMySQLOk)
        Me.grpMySql.Controls.Add(Me.btnTestConnectionMySql)
        Me.grpMySql.Controls.Add(Me.txtMySQLPort)
        Me.grpMySql.Controls.Add(Me.txtMySQLPwd)
        Me.grpMySql.Controls.Add(Me.txtMySQLUserID)
        Me.grpMySql.Controls.Add(Me.txtMySQLDBName)
        Me.grpMySql.Controls.Add(Me.txtMySQLHost)
        Me.grpMySql.Controls.Add(Me.txtMySQLConString)
        Me.grpMySql.Controls.Add(Me.Label33)
        Me.grpMySql.Controls.Add(Me.Label32)
        Me.grpMySql.Controls.Add(Me.Label31)
        Me.grpMySql.Controls.Add(Me.Label30)
        Me.grpMySql.Controls.Add(Me.Label29)
        Me.grpMySql.Controls.Add(Me.Label28)
        Me.grpMySql.Location = New System.Drawing.Point(140, 14)
        Me.grpMySql.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grpMySql.Name = "grpMySql"
        Me.grpMySql.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grpMySql.Size = New System.Drawing.Size(657, 480)
        Me.grpMySql.TabIndex = 38
        Me.grpMySql.TabStop = False
        Me.grpMySql.Text = "My SQL Connection String"
        Me.grpMySql.Visible = False
        'txtpwd
        Me.txtpwd.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtpwd.Location = New System.Drawing.Point(782, 30)
        Me.txtpwd.Margin = New System.Windows.Forms.Padding(4)
        Me.txtpwd.MaxLength = 50
        Me.txtpwd.Name = "txtpwd"
        Me.txtpwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtpwd.Size = New System.Drawing.Size(120, 26)
        Me.txtpwd.TabIndex = 46
        Me.ToolTip1.SetToolTip(Me.txtpwd, "enter password and press enter key.")
        Me.txtpwd.Visible = False
        'chkpwd
        Me.chkpwd.AutoSize = True
        Me.chkpwd.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkpwd.Location = New System.Drawing.Point(740, 34)
        Me.chkpwd.Margin = New System.Windows.Forms.Padding(4)
        Me.chkpwd.Name = "chkpwd"
        Me.chkpwd.Size = New System.Drawing.Size(18, 17)
        Me.chkpwd.TabIndex = 45
        Me.ToolTip1.SetToolTip(Me.chkpwd, "Show Details")
        Me.chkpwd.UseVisualStyleBackColor = True
        'Label37
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(27, 352)
        Me.Label37.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(174, 17)
        Me.Label37.TabIndex = 44
        Me.Label37.Text = "MySQL Dump File Path"
        'chkCloudServer
        Me.chkCloudServer.AutoSize = True
        Me.chkCloudServer.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkCloudServer.Location = New System.Drawing.Point(27, 386)
        Me.chkCloudServer.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkCloudServer.Name = "chkCloudServer"
        Me.chkCloudServer.Size = New System.Drawing.Size(356, 21)
        Me.chkCloudServer.TabIndex = 36
        Me.chkCloudServer.Text = "Tick, if Data hosted in Cloud Cloud Database"
        Me.chkCloudServer.UseVisualStyleBackColor = True
        'txtMySqlDumpFilePath
        Me.txtMySqlDumpFilePath.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMySqlDumpFilePath.Location = New System.Drawing.Point(254, 352)
        Me.txtMySqlDumpFilePath.Margin = New System.Windows.Forms.Padding(4)
        Me.txtMySqlDumpFilePath.MaxLength = 50
        Me.txtMySqlDumpFilePath.Name = "txtMySqlDumpFilePath"
        Me.txtMySqlDumpFilePath.Size = New System.Drawing.Size(475, 26)
        Me.txtMySqlDumpFilePath.TabIndex = 43
        'txtMachineNameMySql
        Me.txtMachineNameMySql.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMachineNameMySql.Location = New System.Drawing.Point(254, 247)
        Me.txtMachineNameMySql.Margin = New System.Windows.Forms.Padding(4)
        Me.txtMachineNameMySql.Name = "txtMachineNameMySql"
        Me.txtMachineNameMySql.Size = New System.Drawing.Size(474, 23)
        Me.txtMachineNameMySql.TabIndex = 42
        Me.ToolTip1.SetToolTip(Me.txtMachineNameMySql, "Enter the Name of Machin which is being register of Licensing")
        'Label36
        Me.Label36.AutoSize = True
        Me.Label36.ForeColor = System.Drawing.Color.Maroon
        Me.Label36.Location = New System.Drawing.Point(27, 251)
        Me.Label36.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(224, 17)
        Me.Label36.TabIndex = 41
        Me.Label36.Text = "Machine Name for Licensing *"
        'txtSharedPathMySql
        Me.txtSharedPathMySql.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSharedPathMySql.Location = New System.Drawing.Point(254, 278)
        Me.txtSharedPathMySql.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSharedPathMySql.Name = "txtSharedPathMySql"
        Me.txtSharedPathMySql.Size = New System.Drawing.Size(474, 23)
        Me.txtSharedPathMySql.TabIndex = 40
        Me.ToolTip1.SetToolTip(Me.txtSharedPathMySql, "Folder to save files in .pdf, .XML format.")
        'Label35
        Me.Label35.ForeColor = System.Drawing.Color.Maroon
        Me.Label35.Location = New System.Drawing.Point(27, 277)
        Me.Label35.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(222, 40)
        Me.Label35.TabIndex = 39
        Me.Label35.Text = "Shared Folder Path for Saving Files"
        'txtMySqlInstance
        Me.txtMySqlInstance.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMySqlInstance.Location = New System.Drawing.Point(254, 317)
        Me.txtMySqlInstance.Margin = New System.Windows.Forms.Padding(4)
        Me.txtMySqlInstance.MaxLength = 50
        Me.txtMySqlInstance.Name = "txtMySqlInstance"
        Me.txtMySqlInstance.Size = New System.Drawing.Size(474, 26)
        Me.txtMySqlInstance.TabIndex = 36
        'Label34
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(27, 317)
        Me.Label34.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(171, 17)
        Me.Label34.TabIndex = 35
        Me.Label34.Text = "MySQL Instance Name"
        'Button2
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Location = New System.Drawing.Point(516, 425)
        Me.Button2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(130, 33)
        Me.Button2.TabIndex = 34
        Me.Button2.Text = "Primary Key"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        'Button1
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(392, 426)
        Me.Button1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(117, 33)
        Me.Button1.TabIndex = 33
        Me.Button1.Text = "Run Script"
        Me.Button1.UseVisualStyleBackColor = True
        'btnMySQLOk
        Me.btnMySQLOk.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMySQLOk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMySQLOk.ForeColor = System.Drawing.Color.Black
        Me.btnMySQLOk.Location = New System.Drawing.Point(696, 425)
        Me.btnMySQLOk.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnMySQLOk.Name = "btnMySQLOk"
        Me.btnMySQLOk.Size = New System.Drawing.Size(141, 31)
        Me.btnMySQLOk.TabIndex = 31
        Me.btnMySQLOk.Text = "&Ok"
        Me.btnMySQLOk.UseVisualStyleBackColor = True
        'btnTestConnectionMySql
        Me.btnTestConnectionMySql.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnTestConnectionMySql.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTestConnectionMySql.ForeColor = System.Drawing.Color.Black
        Me.btnTestConnectionMySql.Location = New System.Drawing.Point(214, 426)
        Me.btnTestConnectionMySql.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnTestConnectionMySql.Name = "btnTestConnectionMySql"
        Me.btnTestConnectionMySql.Size = New System.Drawing.Size(147, 33)
        Me.btnTestConnectionMySql.TabIndex = 16
        Me.btnTestConnectionMySql.Text = "&Test Database Connection"
        Me.btnTestConnectionMySql.UseVisualStyleBackColor = True
        'txtMySQLPort
        Me.txtMySQLPort.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMySQLPort.Location = New System.Drawing.Point(254, 159)
        Me.txtMySQLPort.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtMySQLPort.MaxLength = 50
        Me.txtMySQLPort.Name = "txtMySQLPort"
        Me.txtMySQLPort.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtMySQLPort.Size = New System.Drawing.Size(475, 26)
        Me.txtMySQLPort.TabIndex = 11
        'txtMySQLPwd
        Me.txtMySQLPwd.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMySQLPwd.Location = New System.Drawing.Point(254, 127)
        Me.txtMySQLPwd.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtMySQLPwd.MaxLength = 50
        Me.txtMySQLPwd.Name = "txtMySQLPwd"
        Me.txtMySQLPwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtMySQLPwd.Size = New System.Drawing.Size(475, 26)
        Me.txtMySQLPwd.TabIndex = 10
        'txtMySQLUserID
        Me.txtMySQLUserID.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMySQLUserID.Location = New System.Drawing.Point(254, 95)
        Me.txtMySQLUserID.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtMySQLUserID.MaxLength = 50
        Me.txtMySQLUserID.Name = "txtMySQLUserID"
        Me.txtMySQLUserID.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtMySQLUserID.Size = New System.Drawing.Size(475, 26)
        Me.txtMySQLUserID.TabIndex = 9
        'txtMySQLDBName
        Me.txtMySQLDBName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMySQLDBName.Location = New System.Drawing.Point(254, 63)
        Me.txtMySQLDBName.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtMySQLDBName.MaxLength = 50
        Me.txtMySQLDBName.Name = "txtMySQLDBName"
        Me.txtMySQLDBName.Size = New System.Drawing.Size(475, 26)
        Me.txtMySQLDBName.TabIndex = 8
        'txtMySQLHost
        Me.txtMySQLHost.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMySQLHost.Location = New System.Drawing.Point(254, 31)
        Me.txtMySQLHost.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtMySQLHost.MaxLength = 50
        Me.txtMySQLHost.Name = "txtMySQLHost"
        Me.txtMySQLHost.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtMySQLHost.Size = New System.Drawing.Size(475, 26)
        Me.txtMySQLHost.TabIndex = 7
        'txtMySQLConString
        Me.txtMySQLConString.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMySQLConString.Location = New System.Drawing.Point(254, 192)
        Me.txtMySQLConString.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtMySQLConString.Multiline = True
        Me.txtMySQLConString.Name = "txtMySQLConString"
        Me.txtMySQLConString.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtMySQLConString.ReadOnly = True
        Me.txtMySQLConString.Size = New System.Drawing.Size(477, 45)
        Me.txtMySQLConString.TabIndex = 6
        'Label33
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(27, 196)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(158, 17)
        Me.Label33.TabIndex = 5
        Me.Label33.Text = "MySQL Config String"
        'Label32
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(27, 158)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(94, 17)
        Me.Label32.TabIndex = 4
        Me.Label32.Text = "MySQL Port"
        'Label31
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(27, 126)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(168, 17)
        Me.Label31.TabIndex = 3
        Me.Label31.Text = "MySQL DB Passwoard"
        'Label30
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(27, 94)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(144, 17)
        Me.Label30.TabIndex = 2
        Me.Label30.Text = "MySQL DB User ID"
        'Label29
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(27, 62)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(131, 17)
        Me.Label29.TabIndex = 1
        Me.Label29.Text = "MySQL DB Name"
        'Label28
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(27, 30)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(97, 17)
        Me.Label28.TabIndex = 0
        Me.Label28.Text = "MySQL Host"
        'btnSingleUser
        Me.btnSingleUser.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSingleUser.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSingleUser.ForeColor = System.Drawing.Color.Black
        Me.btnSingleUser.Location = New System.Drawing.Point(748, 377)
        Me.btnSingleUser.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSingleUser.Name = "btnSingleUser"
        Me.btnSingleUser.Size = New System.Drawing.Size(157, 31)
        Me.btnSingleUser.TabIndex = 40
        Me.btnSingleUser.Text = "Set Multiuser DB"
        Me.ToolTip1.SetToolTip(Me.btnSingleUser, "Click here to ser Database in Multiuser")
        Me.btnSingleUser.UseVisualStyleBackColor = True
        'chkFillList
        Me.chkFillList.AutoSize = True
        Me.chkFillList.Location = New System.Drawing.Point(840, 62)
        Me.chkFillList.Margin = New System.Windows.Forms.Padding(4)
        Me.chkFillList.Name = "chkFillList"
        Me.chkFillList.Size = New System.Drawing.Size(97, 21)
        Me.chkFillList.TabIndex = 26
        Me.chkFillList.Text = "Load List"
        Me.chkFillList.UseVisualStyleBackColor = True
        'btnNewUser
        Me.btnNewUser.Location = New System.Drawing.Point(911, 95)
        Me.btnNewUser.Margin = New System.Windows.Forms.Padding(4)
        Me.btnNewUser.Name = "btnNewUser"
        Me.btnNewUser.Size = New System.Drawing.Size(121, 36)
        Me.btnNewUser.TabIndex = 25
        Me.btnNewUser.Text = "&New User"
        Me.ToolTip1.SetToolTip(Me.btnNewUser, resources.GetString("btnNewUser.ToolTip"))
        Me.btnNewUser.UseVisualStyleBackColor = True
        'lblSQLVersion
        Me.lblSQLVersion.AutoSize = True
        Me.lblSQLVersion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSQLVersion.Location = New System.Drawing.Point(472, 97)
        Me.lblSQLVersion.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSQLVersion.Name = "lblSQLVersion"
        Me.lblSQLVersion.Size = New System.Drawing.Size(0, 17)
        Me.lblSQLVersion.TabIndex = 24
        'btnBrowse
        Me.btnBrowse.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrowse.ForeColor = System.Drawing.Color.Black
        Me.btnBrowse.Location = New System.Drawing.Point(836, 270)
        Me.btnBrowse.Margin = New System.Windows.Forms.Padding(4)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(121, 28)
        Me.btnBrowse.TabIndex = 23
        Me.btnBrowse.Text = "Browse"
        Me.btnBrowse.UseVisualStyleBackColor = True
        'txtSharedPath
        Me.txtSharedPath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSharedPath.Location = New System.Drawing.Point(540, 270)
        Me.txtSharedPath.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSharedPath.Name = "txtSharedPath"
        Me.txtSharedPath.Size = New System.Drawing.Size(287, 23)
        Me.txtSharedPath.TabIndex = 22
        Me.ToolTip1.SetToolTip(Me.txtSharedPath, "If you are using the software in LAN then path must be Fully Shared Path like \\Se" &
        "rver\D\TaxPro\ETDS Files")
        'Label9
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(187, 270)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(335, 32)
        Me.Label9.TabIndex = 21
        Me.Label9.Text = "Shared Folder Path for Storing Different Files like Consolidate File..etc."
        'txtMachineName
        Me.txtMachineName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMachineName.Location = New System.Drawing.Point(591, 127)
        Me.txtMachineName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtMachineName.Name = "txtMachineName"
        Me.txtMachineName.Size = New System.Drawing.Size(234, 23)
        Me.txtMachineName.TabIndex = 20
        Me.ToolTip1.SetToolTip(Me.txtMachineName, "Enter the Name of Machin which is being register of Licensing")
        'btnCancel
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.ForeColor = System.Drawing.Color.Black
        Me.btnCancel.Location = New System.Drawing.Point(540, 377)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(195, 31)
        Me.btnCancel.TabIndex = 18
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        'btnOk
        Me.btnOk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOk.ForeColor = System.Drawing.Color.Black
        Me.btnOk.Location = New System.Drawing.Point(339, 377)
        Me.btnOk.Margin = New System.Windows.Forms.Padding(4)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(193, 31)
        Me.btnOk.TabIndex = 17
        Me.btnOk.Text = "&Ok"
        Me.btnOk.UseVisualStyleBackColor = True
        'Label8
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(184, 130)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(224, 17)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "Machine Name for Licensing *"
        'btnCreateDatabaseList
        Me.btnCreateDatabaseList.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCreateDatabaseList.ForeColor = System.Drawing.Color.Black
        Me.btnCreateDatabaseList.Location = New System.Drawing.Point(504, 341)
        Me.btnCreateDatabaseList.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCreateDatabaseList.Name = "btnCreateDatabaseList"
        Me.btnCreateDatabaseList.Size = New System.Drawing.Size(287, 32)
        Me.btnCreateDatabaseList.TabIndex = 16
        Me.btnCreateDatabaseList.Text = "Create TaxPro e-TDS Database"
        Me.btnCreateDatabaseList.UseVisualStyleBackColor = True
        'btnTestConnection
        Me.btnTestConnection.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTestConnection.ForeColor = System.Drawing.Color.Black
        Me.btnTestConnection.Location = New System.Drawing.Point(215, 341)
        Me.btnTestConnection.Margin = New System.Windows.Forms.Padding(4)
        Me.btnTestConnection.Name = "btnTestConnection"
        Me.btnTestConnection.Size = New System.Drawing.Size(287, 32)
        Me.btnTestConnection.TabIndex = 15
        Me.btnTestConnection.Text = "Test Database Connection"
        Me.btnTestConnection.UseVisualStyleBackColor = True
        'txtConnectionString
        Me.txtConnectionString.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtConnectionString.Location = New System.Drawing.Point(191, 305)
        Me.txtConnectionString.Margin = New System.Windows.Forms.Padding(4)
        Me.txtConnectionString.Multiline = True
        Me.txtConnectionString.Name = "txtConnectionString"
        Me.txtConnectionString.Size = New System.Drawing.Size(637, 30)
        Me.txtConnectionString.TabIndex = 14
        'grpUserDetails
        Me.grpUserDetails.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.grpUserDetails.Controls.Add(Me.txtPassword)
        Me.grpUserDetails.Controls.Add(Me.Label7)
        Me.grpUserDetails.Controls.Add(Me.txtUserID)
        Me.grpUserDetails.Controls.Add(Me.Label6)
        Me.grpUserDetails.Location = New System.Drawing.Point(187, 187)
        Me.grpUserDetails.Margin = New System.Windows.Forms.Padding(4)
        Me.grpUserDetails.Name = "grpUserDetails"
        Me.grpUserDetails.Padding = New System.Windows.Forms.Padding(4)
        Me.grpUserDetails.Size = New System.Drawing.Size(651, 79)
        Me.grpUserDetails.TabIndex = 12
        Me.grpUserDetails.TabStop = False
        Me.grpUserDetails.Text = "User ID && Password for SQL Server Authentication"
        'txtPassword
        Me.txtPassword.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPassword.Location = New System.Drawing.Point(404, 49)
        Me.txtPassword.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Size = New System.Drawing.Size(235, 23)
        Me.txtPassword.TabIndex = 10
        'Label7
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(13, 48)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(88, 17)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "Password *"
        'txtUserID
        Me.txtUserID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtUserID.Location = New System.Drawing.Point(404, 17)
        Me.txtUserID.Margin = New System.Windows.Forms.Padding(4)
        Me.txtUserID.Name = "txtUserID"
        Me.txtUserID.Size = New System.Drawing.Size(237, 23)
        Me.txtUserID.TabIndex = 8
        'Label6
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(13, 20)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(99, 17)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "User Name *"
        'cboAuthenticationMode
        Me.cboAuthenticationMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAuthenticationMode.FormattingEnabled = True
        Me.cboAuthenticationMode.Items.AddRange(New Object() {"Windows Authentication", "SQl Server Authentication"})
        Me.cboAuthenticationMode.Location = New System.Drawing.Point(591, 159)
        Me.cboAuthenticationMode.Margin = New System.Windows.Forms.Padding(4)
        Me.cboAuthenticationMode.Name = "cboAuthenticationMode"
        Me.cboAuthenticationMode.Size = New System.Drawing.Size(236, 25)
        Me.cboAuthenticationMode.TabIndex = 9
        'Label5
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(183, 162)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(167, 17)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Authentication Mode *"
        'txtServerNameWithInstance
        Me.txtServerNameWithInstance.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtServerNameWithInstance.Location = New System.Drawing.Point(591, 95)
        Me.txtServerNameWithInstance.Margin = New System.Windows.Forms.Padding(4)
        Me.txtServerNameWithInstance.Name = "txtServerNameWithInstance"
        Me.txtServerNameWithInstance.Size = New System.Drawing.Size(234, 23)
        Me.txtServerNameWithInstance.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.txtServerNameWithInstance, "Name of SQL Server Instance (Ex. ABC , ABC\SQLEXPRESS..)")
        'Label2
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(183, 97)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(248, 17)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "SQL Server Name with Instance *"
        'cboInstanceName
        Me.cboInstanceName.FormattingEnabled = True
        Me.cboInstanceName.Location = New System.Drawing.Point(591, 62)
        Me.cboInstanceName.Margin = New System.Windows.Forms.Padding(4)
        Me.cboInstanceName.Name = "cboInstanceName"
        Me.cboInstanceName.Size = New System.Drawing.Size(236, 25)
        Me.cboInstanceName.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.cboInstanceName, "Select the SQL Server Instance on which you want to Install the TaxPro e-TDS Dat" &
        "abase")
        'Label1
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(183, 65)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(377, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "SQL Instance Name on which Database is to Install"
        'chkStaticIP
        Me.chkStaticIP.AutoSize = True
        Me.chkStaticIP.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkStaticIP.Location = New System.Drawing.Point(187, 24)
        Me.chkStaticIP.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkStaticIP.Name = "chkStaticIP"
        Me.chkStaticIP.Size = New System.Drawing.Size(193, 21)
        Me.chkStaticIP.TabIndex = 39
        Me.chkStaticIP.Text = "Tick, if using Static IP."
        Me.chkStaticIP.UseVisualStyleBackColor = True
        'chkMySql
        Me.chkMySql.AutoSize = True
        Me.chkMySql.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkMySql.Location = New System.Drawing.Point(15, 661)
        Me.chkMySql.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkMySql.Name = "chkMySql"
        Me.chkMySql.Size = New System.Drawing.Size(196, 21)
        Me.chkMySql.TabIndex = 38
        Me.chkMySql.Text = "Tick, for MySQL Database"
        Me.chkMySql.UseVisualStyleBackColor = True
        'txtSQLServerVerion
        Me.txtSQLServerVerion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSQLServerVerion.Location = New System.Drawing.Point(237, 720)
        Me.txtSQLServerVerion.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSQLServerVerion.Name = "txtSQLServerVerion"
        Me.txtSQLServerVerion.Size = New System.Drawing.Size(73, 22)
        Me.txtSQLServerVerion.TabIndex = 7
        Me.txtSQLServerVerion.Visible = False
        'cboSQLServerType
        Me.cboSQLServerType.FormattingEnabled = True
        Me.cboSQLServerType.Items.AddRange(New Object() {"SQL Server 2000", "SQL Server 2005", "SQL Server 2008", "SQL Server 2010", "SQL Server 2012"})
        Me.cboSQLServerType.Location = New System.Drawing.Point(460, 718)
        Me.cboSQLServerType.Margin = New System.Windows.Forms.Padding(4)
        Me.cboSQLServerType.Name = "cboSQLServerType"
        Me.cboSQLServerType.Size = New System.Drawing.Size(104, 24)
        Me.cboSQLServerType.TabIndex = 6
        Me.cboSQLServerType.Visible = False
        'Label4
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(339, 722)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(118, 17)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "SQL Server Type"
        Me.Label4.Visible = False
        'Label3
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(77, 722)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(134, 17)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "SQL Server Version"
        Me.Label3.Visible = False
        'GroupBox2
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.GroupBox2.Controls.Add(Me.radCorporate)
        Me.GroupBox2.Controls.Add(Me.radProfessional)
        Me.GroupBox2.Controls.Add(Me.radStandard)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.Maroon
        Me.GroupBox2.Location = New System.Drawing.Point(4, 55)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Size = New System.Drawing.Size(1063, 54)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Use Application As"
        'radCorporate
        Me.radCorporate.AutoSize = True
        Me.radCorporate.BackColor = System.Drawing.Color.Transparent
        Me.radCorporate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.radCorporate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.radCorporate.Location = New System.Drawing.Point(703, 23)
        Me.radCorporate.Margin = New System.Windows.Forms.Padding(4)
        Me.radCorporate.Name = "radCorporate"
        Me.radCorporate.Size = New System.Drawing.Size(216, 22)
        Me.radCorporate.TabIndex = 2
        Me.radCorporate.TabStop = True
        Me.radCorporate.Text = "TaxPro e-TDS Corporate"
        Me.ToolTip1.SetToolTip(Me.radCorporate, resources.GetString("radCorporate.ToolTip"))
        Me.radCorporate.UseVisualStyleBackColor = False
        'radProfessional
        Me.radProfessional.AutoSize = True
        Me.radProfessional.BackColor = System.Drawing.Color.Transparent
        Me.radProfessional.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.radProfessional.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.radProfessional.Location = New System.Drawing.Point(416, 23)
        Me.radProfessional.Margin = New System.Windows.Forms.Padding(4)
        Me.radProfessional.Name = "radProfessional"
        Me.radProfessional.Size = New System.Drawing.Size(235, 22)
        Me.radProfessional.TabIndex = 1
        Me.radProfessional.TabStop = True
        Me.radProfessional.Text = "TaxPro e-TDS Professional"
        Me.ToolTip1.SetToolTip(Me.radProfessional, resources.GetString("radProfessional.ToolTip"))
        Me.radProfessional.UseVisualStyleBackColor = False
        'radStandard
        Me.radStandard.AutoSize = True
        Me.radStandard.BackColor = System.Drawing.Color.Transparent
        Me.radStandard.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.radStandard.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.radStandard.Location = New System.Drawing.Point(29, 23)
        Me.radStandard.Margin = New System.Windows.Forms.Padding(4)
        Me.radStandard.Name = "radStandard"
        Me.radStandard.Size = New System.Drawing.Size(135, 22)
        Me.radStandard.TabIndex = 0
        Me.radStandard.TabStop = True
        Me.radStandard.Text = "TaxPro e-TDS"
        Me.ToolTip1.SetToolTip(Me.radStandard, resources.GetString("radStandard.ToolTip"))
        Me.radStandard.UseVisualStyleBackColor = False
        'GroupBox3
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.GroupBox3.Controls.Add(Me.txtCompanyName)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.Color.Maroon
        Me.GroupBox3.Location = New System.Drawing.Point(4, 2)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Size = New System.Drawing.Size(1063, 53)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Your Company Name"
        'txtCompanyName
        Me.txtCompanyName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCompanyName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.txtCompanyName.Location = New System.Drawing.Point(205, 21)
        Me.txtCompanyName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCompanyName.Name = "txtCompanyName"
        Me.txtCompanyName.Size = New System.Drawing.Size(741, 23)
        Me.txtCompanyName.TabIndex = 0
        Me.txtCompanyName.Text = "TaxPro"
        Me.ToolTip1.SetToolTip(Me.txtCompanyName, "Enter Name of Your Company to be display in Main Index")
        'grpSystemReq1
        Me.grpSystemReq1.BackColor = System.Drawing.Color.Transparent
        Me.grpSystemReq1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.grpSystemReq1.Controls.Add(Me.lblSQLStudio2005Link64)
        Me.grpSystemReq1.Controls.Add(Me.lblSQLStudio2005Link32)
        Me.grpSystemReq1.Controls.Add(Me.lblSQLStudio2005Status)
        Me.grpSystemReq1.Controls.Add(Me.Label10)
        Me.grpSystemReq1.Controls.Add(Me.lblCR2008Status)
        Me.grpSystemReq1.Controls.Add(Me.lnkSQL2005Status)
        Me.grpSystemReq1.Controls.Add(Me.lnkSQL200532Bit)
        Me.grpSystemReq1.Controls.Add(Me.Label21)
        Me.grpSystemReq1.Controls.Add(Me.Label20)
        Me.grpSystemReq1.Controls.Add(Me.Label19)
        Me.grpSystemReq1.Controls.Add(Me.Label17)
        Me.grpSystemReq1.Controls.Add(Me.Label14)
        Me.grpSystemReq1.Controls.Add(Me.lblOSPlatForm1)
        Me.grpSystemReq1.Controls.Add(Me.lblCR2008Link64)
        Me.grpSystemReq1.Controls.Add(Me.lblCR2008Link32)
        Me.grpSystemReq1.Controls.Add(Me.lnkSQL200564Bit)
        Me.grpSystemReq1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpSystemReq1.ForeColor = System.Drawing.Color.Maroon
        Me.grpSystemReq1.Location = New System.Drawing.Point(689, 650)
        Me.grpSystemReq1.Margin = New System.Windows.Forms.Padding(4)
        Me.grpSystemReq1.Name = "grpSystemReq1"
        Me.grpSystemReq1.Padding = New System.Windows.Forms.Padding(4)
        Me.grpSystemReq1.Size = New System.Drawing.Size(106, 96)
        Me.grpSystemReq1.TabIndex = 8
        Me.grpSystemReq1.TabStop = False
        Me.grpSystemReq1.Text = "System Requirement"
        Me.grpSystemReq1.Visible = False
        'lblSQLStudio2005Link64
        Me.lblSQLStudio2005Link64.AutoSize = True
        Me.lblSQLStudio2005Link64.Location = New System.Drawing.Point(860, 111)
        Me.lblSQLStudio2005Link64.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSQLStudio2005Link64.Name = "lblSQLStudio2005Link64"
        Me.lblSQLStudio2005Link64.Size = New System.Drawing.Size(78, 17)
        Me.lblSQLStudio2005Link64.TabIndex = 39
        Me.lblSQLStudio2005Link64.TabStop = True
        Me.lblSQLStudio2005Link64.Text = "Download"
        'lblSQLStudio2005Link32
        Me.lblSQLStudio2005Link32.AutoSize = True
        Me.lblSQLStudio2005Link32.Location = New System.Drawing.Point(860, 111)
        Me.lblSQLStudio2005Link32.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSQLStudio2005Link32.Name = "lblSQLStudio2005Link32"
        Me.lblSQLStudio2005Link32.Size = New System.Drawing.Size(78, 17)
        Me.lblSQLStudio2005Link32.TabIndex = 37
        Me.lblSQLStudio2005Link32.TabStop = True
        Me.lblSQLStudio2005Link32.Text = "Download"
        'lblSQLStudio2005Status
        Me.lblSQLStudio2005Status.AutoSize = True
        Me.lblSQLStudio2005Status.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblSQLStudio2005Status.Location = New System.Drawing.Point(712, 111)
        Me.lblSQLStudio2005Status.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSQLStudio2005Status.Name = "lblSQLStudio2005Status"
        Me.lblSQLStudio2005Status.Size = New System.Drawing.Size(95, 17)
        Me.lblSQLStudio2005Status.TabIndex = 35
        Me.lblSQLStudio2005Status.Text = "(Not Found)"
        'Label10
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(23, 111)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(247, 17)
        Me.Label10.TabIndex = 30
        Me.Label10.Text = "3. SQL Management Studio 2005"
        'lblCR2008Status
        Me.lblCR2008Status.AutoSize = True
        Me.lblCR2008Status.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblCR2008Status.Location = New System.Drawing.Point(712, 48)
        Me.lblCR2008Status.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCR2008Status.Name = "lblCR2008Status"
        Me.lblCR2008Status.Size = New System.Drawing.Size(95, 17)
        Me.lblCR2008Status.TabIndex = 29
        Me.lblCR2008Status.Text = "(Not Found)"
        'lnkSQL2005Status
        Me.lnkSQL2005Status.AutoSize = True
        Me.lnkSQL2005Status.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lnkSQL2005Status.Location = New System.Drawing.Point(712, 79)
        Me.lnkSQL2005Status.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnkSQL2005Status.Name = "lnkSQL2005Status"
        Me.lnkSQL2005Status.Size = New System.Drawing.Size(95, 17)
        Me.lnkSQL2005Status.TabIndex = 27
        Me.lnkSQL2005Status.Text = "(Not Found)"
        'lnkSQL200532Bit
        Me.lnkSQL200532Bit.AutoSize = True
        Me.lnkSQL200532Bit.Location = New System.Drawing.Point(860, 76)
        Me.lnkSQL200532Bit.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnkSQL200532Bit.Name = "lnkSQL200532Bit"
        Me.lnkSQL200532Bit.Size = New System.Drawing.Size(78, 17)
        Me.lnkSQL200532Bit.TabIndex = 20
        Me.lnkSQL200532Bit.TabStop = True
        Me.lnkSQL200532Bit.Text = "Download"
        'Label21
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Navy
        Me.Label21.Location = New System.Drawing.Point(23, 144)
        Me.Label21.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(1029, 59)
        Me.Label21.TabIndex = 17
        Me.Label21.Text = "Note : " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "SQL Setup 2 && 3 is required to run on Server (Database Machine) Only and not on Client" &
    " Machine." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "If any SQL 2000 / 2008 / 2010 is Installed on your machine you may skip download. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        'Label20
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Navy
        Me.Label20.Location = New System.Drawing.Point(125, 46)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(292, 22)
        Me.Label20.TabIndex = 16
        Me.Label20.Text = "(Mandatory for Preview && Print)"
        'Label19
        Me.Label19.AutoSize = True
        Me.Label19.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label19.Location = New System.Drawing.Point(736, 20)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(54, 17)
        Me.Label19.TabIndex = 15
        Me.Label19.Text = "Status"
        'Label17
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label17.Location = New System.Drawing.Point(23, 48)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(89, 17)
        Me.Label17.TabIndex = 11
        Me.Label17.Text = "1. CR 2008"
        'Label14
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label14.Location = New System.Drawing.Point(23, 79)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(161, 17)
        Me.Label14.TabIndex = 7
        Me.Label14.Text = "2. SQL Express 2005"
        'lblOSPlatForm1
        Me.lblOSPlatForm1.AutoSize = True
        Me.lblOSPlatForm1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblOSPlatForm1.Location = New System.Drawing.Point(877, 20)
        Me.lblOSPlatForm1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblOSPlatForm1.Name = "lblOSPlatForm1"
        Me.lblOSPlatForm1.Size = New System.Drawing.Size(56, 17)
        Me.lblOSPlatForm1.TabIndex = 4
        Me.lblOSPlatForm1.Text = "32-Bit "
        'lblCR2008Link64
        Me.lblCR2008Link64.AutoSize = True
        Me.lblCR2008Link64.Location = New System.Drawing.Point(860, 48)
        Me.lblCR2008Link64.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCR2008Link64.Name = "lblCR2008Link64"
        Me.lblCR2008Link64.Size = New System.Drawing.Size(78, 17)
        Me.lblCR2008Link64.TabIndex = 25
        Me.lblCR2008Link64.TabStop = True
        Me.lblCR2008Link64.Text = "Download"
        'lblCR2008Link32
        Me.lblCR2008Link32.AutoSize = True
        Me.lblCR2008Link32.Location = New System.Drawing.Point(860, 48)
        Me.lblCR2008Link32.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCR2008Link32.Name = "lblCR2008Link32"
        Me.lblCR2008Link32.Size = New System.Drawing.Size(78, 17)
        Me.lblCR2008Link32.TabIndex = 24
        Me.lblCR2008Link32.TabStop = True
        Me.lblCR2008Link32.Text = "Download"
        'lnkSQL200564Bit
        Me.lnkSQL200564Bit.AutoSize = True
        Me.lnkSQL200564Bit.Location = New System.Drawing.Point(860, 79)
        Me.lnkSQL200564Bit.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnkSQL200564Bit.Name = "lnkSQL200564Bit"
        Me.lnkSQL200564Bit.Size = New System.Drawing.Size(78, 17)
        Me.lnkSQL200564Bit.TabIndex = 21
        Me.lnkSQL200564Bit.TabStop = True
        Me.lnkSQL200564Bit.Text = "Download"
        'Label15
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label15.Location = New System.Drawing.Point(21, 79)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(161, 17)
        Me.Label15.TabIndex = 8
        Me.Label15.Text = "2. SQL Express 2012"
        'lnkSQL201232Bit
        Me.lnkSQL201232Bit.AutoSize = True
        Me.lnkSQL201232Bit.Location = New System.Drawing.Point(859, 79)
        Me.lnkSQL201232Bit.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnkSQL201232Bit.Name = "lnkSQL201232Bit"
        Me.lnkSQL201232Bit.Size = New System.Drawing.Size(78, 17)
        Me.lnkSQL201232Bit.TabIndex = 22
        Me.lnkSQL201232Bit.TabStop = True
        Me.lnkSQL201232Bit.Text = "Download"
        'lnkSQL201264Bit
        Me.lnkSQL201264Bit.AutoSize = True
        Me.lnkSQL201264Bit.Location = New System.Drawing.Point(859, 79)
        Me.lnkSQL201264Bit.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnkSQL201264Bit.Name = "lnkSQL201264Bit"
        Me.lnkSQL201264Bit.Size = New System.Drawing.Size(78, 17)
        Me.lnkSQL201264Bit.TabIndex = 23
        Me.lnkSQL201264Bit.TabStop = True
        Me.lnkSQL201264Bit.Text = "Download"
        'lnkSQL2012Status
        Me.lnkSQL2012Status.AutoSize = True
        Me.lnkSQL2012Status.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lnkSQL2012Status.Location = New System.Drawing.Point(711, 79)
        Me.lnkSQL2012Status.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnkSQL2012Status.Name = "lnkSQL2012Status"
        Me.lnkSQL2012Status.Size = New System.Drawing.Size(95, 17)
        Me.lnkSQL2012Status.TabIndex = 28
        Me.lnkSQL2012Status.Text = "(Not Found)"
        'Label23
        Me.Label23.AutoSize = True
        Me.Label23.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label23.Location = New System.Drawing.Point(21, 112)
        Me.Label23.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(247, 17)
        Me.Label23.TabIndex = 32
        Me.Label23.Text = "3. SQL Management Studio 2012"
        'lblSQLStudio2012Status
        Me.lblSQLStudio2012Status.AutoSize = True
        Me.lblSQLStudio2012Status.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblSQLStudio2012Status.Location = New System.Drawing.Point(711, 112)
        Me.lblSQLStudio2012Status.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSQLStudio2012Status.Name = "lblSQLStudio2012Status"
        Me.lblSQLStudio2012Status.Size = New System.Drawing.Size(95, 17)
        Me.lblSQLStudio2012Status.TabIndex = 36
        Me.lblSQLStudio2012Status.Text = "(Not Found)"
        'lblSQLStudio2012Link32
        Me.lblSQLStudio2012Link32.AutoSize = True
        Me.lblSQLStudio2012Link32.Location = New System.Drawing.Point(859, 112)
        Me.lblSQLStudio2012Link32.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSQLStudio2012Link32.Name = "lblSQLStudio2012Link32"
        Me.lblSQLStudio2012Link32.Size = New System.Drawing.Size(78, 17)
        Me.lblSQLStudio2012Link32.TabIndex = 38
        Me.lblSQLStudio2012Link32.TabStop = True
        Me.lblSQLStudio2012Link32.Text = "Download"
        'lblSQLStudio2012Link64
        Me.lblSQLStudio2012Link64.AutoSize = True
        Me.lblSQLStudio2012Link64.Location = New System.Drawing.Point(859, 112)
        Me.lblSQLStudio2012Link64.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSQLStudio2012Link64.Name = "lblSQLStudio2012Link64"
        Me.lblSQLStudio2012Link64.Size = New System.Drawing.Size(78, 17)
        Me.lblSQLStudio2012Link64.TabIndex = 40
        Me.lblSQLStudio2012Link64.TabStop = True
        Me.lblSQLStudio2012Link64.Text = "Download"
        'ToolTip1
        Me.ToolTip1.AutomaticDelay = 100
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ToolTip1.InitialDelay = 100
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 20
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.ToolTip1.ToolTipTitle = "TaxPro  e-TDS - Application Setting"
        'grpSystemReq2
        Me.grpSystemReq2.Controls.Add(Me.lblCR2008Status2)
        Me.grpSystemReq2.Controls.Add(Me.Label16)
        Me.grpSystemReq2.Controls.Add(Me.Label13)
        Me.grpSystemReq2.Controls.Add(Me.Label12)
        Me.grpSystemReq2.Controls.Add(Me.lblOSPlatForm2)
        Me.grpSystemReq2.Controls.Add(Me.Label11)
        Me.grpSystemReq2.Controls.Add(Me.lblSQLStudio2012Link64)
        Me.grpSystemReq2.Controls.Add(Me.lnkSQL2012Status)
        Me.grpSystemReq2.Controls.Add(Me.Label15)
        Me.grpSystemReq2.Controls.Add(Me.lblSQLStudio2012Link32)
        Me.grpSystemReq2.Controls.Add(Me.lnkSQL201232Bit)
        Me.grpSystemReq2.Controls.Add(Me.lblSQLStudio2012Status)
        Me.grpSystemReq2.Controls.Add(Me.lnkSQL201264Bit)
        Me.grpSystemReq2.Controls.Add(Me.Label23)
        Me.grpSystemReq2.Controls.Add(Me.lblCR2008Link322)
        Me.grpSystemReq2.Controls.Add(Me.lblCR2008Link642)
        Me.grpSystemReq2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.grpSystemReq2.ForeColor = System.Drawing.Color.Maroon
        Me.grpSystemReq2.Location = New System.Drawing.Point(840, 661)
        Me.grpSystemReq2.Margin = New System.Windows.Forms.Padding(4)
        Me.grpSystemReq2.Name = "grpSystemReq2"
        Me.grpSystemReq2.Padding = New System.Windows.Forms.Padding(4)
        Me.grpSystemReq2.Size = New System.Drawing.Size(156, 85)
        Me.grpSystemReq2.TabIndex = 9
        Me.grpSystemReq2.TabStop = False
        Me.grpSystemReq2.Text = "System Requirement"
        Me.grpSystemReq2.Visible = False
        'lblCR2008Status2
        Me.lblCR2008Status2.AutoSize = True
        Me.lblCR2008Status2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblCR2008Status2.Location = New System.Drawing.Point(711, 44)
        Me.lblCR2008Status2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCR2008Status2.Name = "lblCR2008Status2"
        Me.lblCR2008Status2.Size = New System.Drawing.Size(95, 17)
        Me.lblCR2008Status2.TabIndex = 49
        Me.lblCR2008Status2.Text = "(Not Found)"
        'Label16
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Navy
        Me.Label16.Location = New System.Drawing.Point(21, 137)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(1029, 59)
        Me.Label16.TabIndex = 48
        Me.Label16.Text = "Note : " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "SQL Setup 2 && 3 is required to run on Server (Database Machine) Only and not on Client" &
    " Machine." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "If any SQL 2000 / 2008 / 2010 is Installed on your machine you may skip download. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        'Label13
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Navy
        Me.Label13.Location = New System.Drawing.Point(124, 42)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(292, 22)
        Me.Label13.TabIndex = 44
        Me.Label13.Text = "(Mandatory for Preview && Print)"
        'Label12
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label12.Location = New System.Drawing.Point(735, 20)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(54, 17)
        Me.Label12.TabIndex = 43
        Me.Label12.Text = "Status"
        'lblOSPlatForm2
        Me.lblOSPlatForm2.AutoSize = True
        Me.lblOSPlatForm2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblOSPlatForm2.Location = New System.Drawing.Point(872, 20)
        Me.lblOSPlatForm2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblOSPlatForm2.Name = "lblOSPlatForm2"
        Me.lblOSPlatForm2.Size = New System.Drawing.Size(56, 17)
        Me.lblOSPlatForm2.TabIndex = 42
        Me.lblOSPlatForm2.Text = "32-Bit "
        'Label11
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(21, 44)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(89, 17)
        Me.Label11.TabIndex = 41
        Me.Label11.Text = "1. CR 2008"
        'lblCR2008Link322
        Me.lblCR2008Link322.AutoSize = True
        Me.lblCR2008Link322.Location = New System.Drawing.Point(859, 44)
        Me.lblCR2008Link322.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCR2008Link322.Name = "lblCR2008Link322"
        Me.lblCR2008Link322.Size = New System.Drawing.Size(78, 17)
        Me.lblCR2008Link322.TabIndex = 47
        Me.lblCR2008Link322.TabStop = True
        Me.lblCR2008Link322.Text = "Download"
        'lblCR2008Link642
        Me.lblCR2008Link642.AutoSize = True
        Me.lblCR2008Link642.Location = New System.Drawing.Point(859, 44)
        Me.lblCR2008Link642.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCR2008Link642.Name = "lblCR2008Link642"
        Me.lblCR2008Link642.Size = New System.Drawing.Size(78, 17)
        Me.lblCR2008Link642.TabIndex = 46
        Me.lblCR2008Link642.TabStop = True
        Me.lblCR2008Link642.Text = "Download"
        'btnRunPatch
        Me.btnRunPatch.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnRunPatch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRunPatch.ForeColor = System.Drawing.Color.Black
        Me.btnRunPatch.Location = New System.Drawing.Point(359, 650)
        Me.btnRunPatch.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnRunPatch.Name = "btnRunPatch"
        Me.btnRunPatch.Size = New System.Drawing.Size(137, 33)
        Me.btnRunPatch.TabIndex = 47
        Me.btnRunPatch.Text = "Run Patch"
        Me.ToolTip1.SetToolTip(Me.btnRunPatch, "Click to Run Patch for DataBase issue.")
        Me.btnRunPatch.UseVisualStyleBackColor = True
        'frmApplicationSetting
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1137, 775)
        Me.Controls.Add(Me.btnRunPatch)
        Me.Controls.Add(Me.chkMySql)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.grpDataBaseSetting)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtSQLServerVerion)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cboSQLServerType)
        Me.Controls.Add(Me.grpSystemReq2)
        Me.Controls.Add(Me.grpSystemReq1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.Name = "frmApplicationSetting"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TaxPro e-TDS Database Setting"
        Me.grpDataBaseSetting.ResumeLayout(False)
        Me.grpDataBaseSetting.PerformLayout()
        Me.grpMySql.ResumeLayout(False)
        Me.grpMySql.PerformLayout()
        Me.grpUserDetails.ResumeLayout(False)
        Me.grpUserDetails.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.grpSystemReq1.ResumeLayout(False)
        Me.grpSystemReq1.PerformLayout()
        Me.grpSystemReq2.ResumeLayout(False)
        Me.grpSystemReq2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
