<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportChallanFromCSI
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImportChallanFromCSI))
        Dim sprChallan_Sheet1_CellNoteIndicator_DefaultStyle As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim CheckBoxCellType1 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim MaskCellType1 As FarPoint.Win.Spread.CellType.MaskCellType = New FarPoint.Win.Spread.CellType.MaskCellType()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim MaskCellType2 As FarPoint.Win.Spread.CellType.MaskCellType = New FarPoint.Win.Spread.CellType.MaskCellType()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType8 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType9 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType10 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType11 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType12 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType13 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.rdoIncomeTax = New System.Windows.Forms.RadioButton()
        Me.btnViewChallans = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.rdoNSDL = New System.Windows.Forms.RadioButton()
        Me.txtTAN = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.chkShowWebBrowser = New System.Windows.Forms.CheckBox()
        Me.lblForm = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkBrowseBIN = New System.Windows.Forms.CheckBox()
        Me.btnImportBIN = New System.Windows.Forms.Button()
        Me.chkBrowse = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkShowPassword = New System.Windows.Forms.CheckBox()
        Me.cboChallanType = New System.Windows.Forms.ComboBox()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtUserID = New System.Windows.Forms.TextBox()
        Me.mskPeriodFrom = New System.Windows.Forms.MaskedTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.mskPeriodTo = New System.Windows.Forms.MaskedTextBox()
        Me.btnImportPDF = New System.Windows.Forms.Button()
        Me.btnAppendSelectedChallan = New System.Windows.Forms.Button()
        Me.ChkBulkImport = New System.Windows.Forms.CheckBox()
        Me.btnImportCSV = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.grpChallanBrowser = New System.Windows.Forms.GroupBox()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.chkSelectAll = New System.Windows.Forms.CheckBox()
        Me.sprChallan = New FarPoint.Win.Spread.FpSpread()
        Me.Cmenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CmenuExport = New System.Windows.Forms.ToolStripMenuItem()
        Me.sprChallan_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.Panel1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.grpChallanBrowser.SuspendLayout()
        CType(Me.sprChallan, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Cmenu.SuspendLayout()
        CType(Me.sprChallan_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.GroupBox3)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1917, 152)
        Me.Panel1.TabIndex = 0
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.rdoIncomeTax)
        Me.GroupBox3.Controls.Add(Me.btnViewChallans)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.rdoNSDL)
        Me.GroupBox3.Controls.Add(Me.txtTAN)
        Me.GroupBox3.Controls.Add(Me.Button1)
        Me.GroupBox3.Controls.Add(Me.chkShowWebBrowser)
        Me.GroupBox3.Controls.Add(Me.lblForm)
        Me.GroupBox3.Location = New System.Drawing.Point(1814, 25)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(65, 109)
        Me.GroupBox3.TabIndex = 55
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "GroupBox3"
        Me.GroupBox3.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(7, 84)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "TAN"
        '
        'rdoIncomeTax
        '
        Me.rdoIncomeTax.AutoSize = True
        Me.rdoIncomeTax.Checked = True
        Me.rdoIncomeTax.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdoIncomeTax.Location = New System.Drawing.Point(153, 14)
        Me.rdoIncomeTax.Name = "rdoIncomeTax"
        Me.rdoIncomeTax.Size = New System.Drawing.Size(129, 21)
        Me.rdoIncomeTax.TabIndex = 40
        Me.rdoIncomeTax.TabStop = True
        Me.rdoIncomeTax.Text = "By IncomeTax"
        Me.rdoIncomeTax.UseVisualStyleBackColor = True
        Me.rdoIncomeTax.Visible = False
        '
        'btnViewChallans
        '
        Me.btnViewChallans.BackColor = System.Drawing.Color.Transparent
        Me.btnViewChallans.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnViewChallans.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnViewChallans.Image = CType(resources.GetObject("btnViewChallans.Image"), System.Drawing.Image)
        Me.btnViewChallans.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnViewChallans.Location = New System.Drawing.Point(191, 42)
        Me.btnViewChallans.Margin = New System.Windows.Forms.Padding(4)
        Me.btnViewChallans.Name = "btnViewChallans"
        Me.btnViewChallans.Size = New System.Drawing.Size(136, 31)
        Me.btnViewChallans.TabIndex = 36
        Me.btnViewChallans.Text = "&View Challans"
        Me.btnViewChallans.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnViewChallans.UseVisualStyleBackColor = False
        Me.btnViewChallans.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(78, 102)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(315, 20)
        Me.Label4.TabIndex = 39
        Me.Label4.Text = "Note : Click on View Challan Details"
        Me.Label4.Visible = False
        '
        'rdoNSDL
        '
        Me.rdoNSDL.AutoSize = True
        Me.rdoNSDL.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdoNSDL.Location = New System.Drawing.Point(91, 51)
        Me.rdoNSDL.Name = "rdoNSDL"
        Me.rdoNSDL.Size = New System.Drawing.Size(93, 21)
        Me.rdoNSDL.TabIndex = 41
        Me.rdoNSDL.Text = "By NSDL"
        Me.rdoNSDL.UseVisualStyleBackColor = True
        Me.rdoNSDL.Visible = False
        '
        'txtTAN
        '
        Me.txtTAN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTAN.Location = New System.Drawing.Point(-50, 35)
        Me.txtTAN.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTAN.Name = "txtTAN"
        Me.txtTAN.Size = New System.Drawing.Size(149, 24)
        Me.txtTAN.TabIndex = 3
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(131, 80)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(104, 27)
        Me.Button1.TabIndex = 40
        Me.Button1.Text = "Login ITD"
        Me.ToolTip1.SetToolTip(Me.Button1, "Login ITD")
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'chkShowWebBrowser
        '
        Me.chkShowWebBrowser.AutoSize = True
        Me.chkShowWebBrowser.Location = New System.Drawing.Point(-187, 102)
        Me.chkShowWebBrowser.Margin = New System.Windows.Forms.Padding(4)
        Me.chkShowWebBrowser.Name = "chkShowWebBrowser"
        Me.chkShowWebBrowser.Size = New System.Drawing.Size(147, 21)
        Me.chkShowWebBrowser.TabIndex = 37
        Me.chkShowWebBrowser.Text = "Show Webbrowser"
        Me.chkShowWebBrowser.UseVisualStyleBackColor = True
        Me.chkShowWebBrowser.Visible = False
        '
        'lblForm
        '
        Me.lblForm.AutoSize = True
        Me.lblForm.Location = New System.Drawing.Point(263, 90)
        Me.lblForm.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblForm.Name = "lblForm"
        Me.lblForm.Size = New System.Drawing.Size(35, 17)
        Me.lblForm.TabIndex = 38
        Me.lblForm.Text = "26Q"
        Me.lblForm.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkBrowseBIN)
        Me.GroupBox1.Controls.Add(Me.btnImportBIN)
        Me.GroupBox1.Controls.Add(Me.chkBrowse)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.chkShowPassword)
        Me.GroupBox1.Controls.Add(Me.cboChallanType)
        Me.GroupBox1.Controls.Add(Me.txtPassword)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.txtUserID)
        Me.GroupBox1.Controls.Add(Me.mskPeriodFrom)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.mskPeriodTo)
        Me.GroupBox1.Controls.Add(Me.btnImportPDF)
        Me.GroupBox1.Controls.Add(Me.btnAppendSelectedChallan)
        Me.GroupBox1.Controls.Add(Me.ChkBulkImport)
        Me.GroupBox1.Controls.Add(Me.btnImportCSV)
        Me.GroupBox1.Controls.Add(Me.btnClose)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1917, 153)
        Me.GroupBox1.TabIndex = 42
        Me.GroupBox1.TabStop = False
        '
        'chkBrowseBIN
        '
        Me.chkBrowseBIN.AutoSize = True
        Me.chkBrowseBIN.BackColor = System.Drawing.Color.Transparent
        Me.chkBrowseBIN.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkBrowseBIN.ForeColor = System.Drawing.Color.Blue
        Me.chkBrowseBIN.Location = New System.Drawing.Point(1109, 115)
        Me.chkBrowseBIN.Margin = New System.Windows.Forms.Padding(4)
        Me.chkBrowseBIN.Name = "chkBrowseBIN"
        Me.chkBrowseBIN.Size = New System.Drawing.Size(132, 21)
        Me.chkBrowseBIN.TabIndex = 57
        Me.chkBrowseBIN.Text = "Browse Manually"
        Me.chkBrowseBIN.UseVisualStyleBackColor = False
        '
        'btnImportBIN
        '
        Me.btnImportBIN.AutoSize = True
        Me.btnImportBIN.BackColor = System.Drawing.Color.Transparent
        Me.btnImportBIN.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnImportBIN.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnImportBIN.ForeColor = System.Drawing.Color.Maroon
        Me.btnImportBIN.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnImportBIN.Location = New System.Drawing.Point(886, 109)
        Me.btnImportBIN.Margin = New System.Windows.Forms.Padding(4)
        Me.btnImportBIN.Name = "btnImportBIN"
        Me.btnImportBIN.Size = New System.Drawing.Size(201, 29)
        Me.btnImportBIN.TabIndex = 56
        Me.btnImportBIN.Text = "&Import View BIN From CSV"
        Me.btnImportBIN.UseVisualStyleBackColor = False
        '
        'chkBrowse
        '
        Me.chkBrowse.AutoSize = True
        Me.chkBrowse.BackColor = System.Drawing.Color.Transparent
        Me.chkBrowse.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkBrowse.ForeColor = System.Drawing.Color.Blue
        Me.chkBrowse.Location = New System.Drawing.Point(1109, 77)
        Me.chkBrowse.Margin = New System.Windows.Forms.Padding(4)
        Me.chkBrowse.Name = "chkBrowse"
        Me.chkBrowse.Size = New System.Drawing.Size(132, 21)
        Me.chkBrowse.TabIndex = 55
        Me.chkBrowse.Text = "Browse Manually"
        Me.chkBrowse.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(441, 26)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 17)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Period From"
        '
        'chkShowPassword
        '
        Me.chkShowPassword.AutoSize = True
        Me.chkShowPassword.BackColor = System.Drawing.Color.Transparent
        Me.chkShowPassword.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkShowPassword.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkShowPassword.ForeColor = System.Drawing.Color.Blue
        Me.chkShowPassword.Image = CType(resources.GetObject("chkShowPassword.Image"), System.Drawing.Image)
        Me.chkShowPassword.Location = New System.Drawing.Point(332, 60)
        Me.chkShowPassword.Margin = New System.Windows.Forms.Padding(4)
        Me.chkShowPassword.Name = "chkShowPassword"
        Me.chkShowPassword.Size = New System.Drawing.Size(30, 16)
        Me.chkShowPassword.TabIndex = 52
        Me.ToolTip1.SetToolTip(Me.chkShowPassword, "Show Password")
        Me.chkShowPassword.UseVisualStyleBackColor = False
        '
        'cboChallanType
        '
        Me.cboChallanType.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboChallanType.FormattingEnabled = True
        Me.cboChallanType.Items.AddRange(New Object() {"Unclaimed", "Partially Claimed"})
        Me.cboChallanType.Location = New System.Drawing.Point(638, 66)
        Me.cboChallanType.Name = "cboChallanType"
        Me.cboChallanType.Size = New System.Drawing.Size(212, 28)
        Me.cboChallanType.TabIndex = 54
        '
        'txtPassword
        '
        Me.txtPassword.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPassword.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPassword.Location = New System.Drawing.Point(172, 56)
        Me.txtPassword.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(146, 23)
        Me.txtPassword.TabIndex = 51
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(725, 26)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(79, 17)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Period To"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Blue
        Me.Label5.Location = New System.Drawing.Point(17, 61)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(143, 17)
        Me.Label5.TabIndex = 50
        Me.Label5.Text = "TRACES Password"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(439, 71)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(178, 20)
        Me.Label7.TabIndex = 53
        Me.Label7.Text = "Challlan Records Type"
        '
        'txtUserID
        '
        Me.txtUserID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtUserID.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUserID.Location = New System.Drawing.Point(172, 24)
        Me.txtUserID.Margin = New System.Windows.Forms.Padding(4)
        Me.txtUserID.Name = "txtUserID"
        Me.txtUserID.Size = New System.Drawing.Size(146, 23)
        Me.txtUserID.TabIndex = 49
        '
        'mskPeriodFrom
        '
        Me.mskPeriodFrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskPeriodFrom.Location = New System.Drawing.Point(563, 21)
        Me.mskPeriodFrom.Margin = New System.Windows.Forms.Padding(4)
        Me.mskPeriodFrom.Mask = "##/##/####"
        Me.mskPeriodFrom.Name = "mskPeriodFrom"
        Me.mskPeriodFrom.Size = New System.Drawing.Size(130, 24)
        Me.mskPeriodFrom.TabIndex = 4
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Blue
        Me.Label6.Location = New System.Drawing.Point(18, 27)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(128, 17)
        Me.Label6.TabIndex = 48
        Me.Label6.Text = "TRACES User ID"
        '
        'mskPeriodTo
        '
        Me.mskPeriodTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskPeriodTo.Location = New System.Drawing.Point(831, 23)
        Me.mskPeriodTo.Margin = New System.Windows.Forms.Padding(4)
        Me.mskPeriodTo.Mask = "##/##/####"
        Me.mskPeriodTo.Name = "mskPeriodTo"
        Me.mskPeriodTo.Size = New System.Drawing.Size(130, 24)
        Me.mskPeriodTo.TabIndex = 5
        '
        'btnImportPDF
        '
        Me.btnImportPDF.BackColor = System.Drawing.Color.Transparent
        Me.btnImportPDF.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnImportPDF.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnImportPDF.Image = CType(resources.GetObject("btnImportPDF.Image"), System.Drawing.Image)
        Me.btnImportPDF.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnImportPDF.Location = New System.Drawing.Point(172, 97)
        Me.btnImportPDF.Margin = New System.Windows.Forms.Padding(4)
        Me.btnImportPDF.Name = "btnImportPDF"
        Me.btnImportPDF.Size = New System.Drawing.Size(185, 31)
        Me.btnImportPDF.TabIndex = 45
        Me.btnImportPDF.Text = "&Import Challans PDF"
        Me.btnImportPDF.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnImportPDF.UseVisualStyleBackColor = False
        '
        'btnAppendSelectedChallan
        '
        Me.btnAppendSelectedChallan.BackColor = System.Drawing.Color.Transparent
        Me.btnAppendSelectedChallan.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnAppendSelectedChallan.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAppendSelectedChallan.Image = CType(resources.GetObject("btnAppendSelectedChallan.Image"), System.Drawing.Image)
        Me.btnAppendSelectedChallan.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAppendSelectedChallan.Location = New System.Drawing.Point(443, 108)
        Me.btnAppendSelectedChallan.Margin = New System.Windows.Forms.Padding(4)
        Me.btnAppendSelectedChallan.Name = "btnAppendSelectedChallan"
        Me.btnAppendSelectedChallan.Size = New System.Drawing.Size(407, 30)
        Me.btnAppendSelectedChallan.TabIndex = 34
        Me.btnAppendSelectedChallan.Text = "&Append Selected Challan/BIN Details in Challan Details"
        Me.btnAppendSelectedChallan.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAppendSelectedChallan.UseVisualStyleBackColor = False
        '
        'ChkBulkImport
        '
        Me.ChkBulkImport.AutoSize = True
        Me.ChkBulkImport.Location = New System.Drawing.Point(25, 103)
        Me.ChkBulkImport.Name = "ChkBulkImport"
        Me.ChkBulkImport.Size = New System.Drawing.Size(131, 21)
        Me.ChkBulkImport.TabIndex = 43
        Me.ChkBulkImport.Text = "Bulk PDF Import"
        Me.ChkBulkImport.UseVisualStyleBackColor = True
        '
        'btnImportCSV
        '
        Me.btnImportCSV.AutoSize = True
        Me.btnImportCSV.BackColor = System.Drawing.Color.Transparent
        Me.btnImportCSV.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnImportCSV.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnImportCSV.ForeColor = System.Drawing.Color.Maroon
        Me.btnImportCSV.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnImportCSV.Location = New System.Drawing.Point(886, 65)
        Me.btnImportCSV.Margin = New System.Windows.Forms.Padding(4)
        Me.btnImportCSV.Name = "btnImportCSV"
        Me.btnImportCSV.Size = New System.Drawing.Size(201, 29)
        Me.btnImportCSV.TabIndex = 46
        Me.btnImportCSV.Text = "&Import Challans From Traces"
        Me.btnImportCSV.UseVisualStyleBackColor = False
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Image = CType(resources.GetObject("btnClose.Image"), System.Drawing.Image)
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClose.Location = New System.Drawing.Point(982, 20)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(105, 32)
        Me.btnClose.TabIndex = 35
        Me.btnClose.Text = "&Close      "
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.AutoScroll = True
        Me.Panel2.Controls.Add(Me.GroupBox2)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 152)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1917, 586)
        Me.Panel2.TabIndex = 1
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.grpChallanBrowser)
        Me.GroupBox2.Controls.Add(Me.chkSelectAll)
        Me.GroupBox2.Controls.Add(Me.sprChallan)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupBox2.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Size = New System.Drawing.Size(1917, 586)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Challans To Import"
        '
        'grpChallanBrowser
        '
        Me.grpChallanBrowser.Controls.Add(Me.WebBrowser1)
        Me.grpChallanBrowser.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpChallanBrowser.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.grpChallanBrowser.Location = New System.Drawing.Point(24, 523)
        Me.grpChallanBrowser.Margin = New System.Windows.Forms.Padding(4)
        Me.grpChallanBrowser.Name = "grpChallanBrowser"
        Me.grpChallanBrowser.Padding = New System.Windows.Forms.Padding(4)
        Me.grpChallanBrowser.Size = New System.Drawing.Size(100, 50)
        Me.grpChallanBrowser.TabIndex = 0
        Me.grpChallanBrowser.TabStop = False
        Me.grpChallanBrowser.Text = "Challan Details"
        Me.grpChallanBrowser.Visible = False
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Location = New System.Drawing.Point(21, 528)
        Me.WebBrowser1.Margin = New System.Windows.Forms.Padding(4)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(27, 25)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(100, 50)
        Me.WebBrowser1.TabIndex = 0
        '
        'chkSelectAll
        '
        Me.chkSelectAll.AutoSize = True
        Me.chkSelectAll.ForeColor = System.Drawing.Color.Black
        Me.chkSelectAll.Location = New System.Drawing.Point(24, 22)
        Me.chkSelectAll.Margin = New System.Windows.Forms.Padding(4)
        Me.chkSelectAll.Name = "chkSelectAll"
        Me.chkSelectAll.Size = New System.Drawing.Size(98, 21)
        Me.chkSelectAll.TabIndex = 1
        Me.chkSelectAll.Text = "Select All"
        Me.chkSelectAll.UseVisualStyleBackColor = True
        '
        'sprChallan
        '
        Me.sprChallan.About = "3.0.2004.2005"
        Me.sprChallan.AccessibleDescription = "sprChallan, Sheet1, Row 0, Column 0, "
        Me.sprChallan.BackColor = System.Drawing.Color.Transparent
        Me.sprChallan.ContextMenuStrip = Me.Cmenu
        Me.sprChallan.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprChallan.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprChallan.Location = New System.Drawing.Point(4, 51)
        Me.sprChallan.Margin = New System.Windows.Forms.Padding(4)
        Me.sprChallan.Name = "sprChallan"
        Me.sprChallan.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprChallan.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprChallan_Sheet1})
        Me.sprChallan.Size = New System.Drawing.Size(2021, 503)
        Me.sprChallan.TabIndex = 0
        sprChallan_Sheet1_CellNoteIndicator_DefaultStyle.BackColor = System.Drawing.SystemColors.Info
        sprChallan_Sheet1_CellNoteIndicator_DefaultStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        sprChallan_Sheet1_CellNoteIndicator_DefaultStyle.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprChallan.TextTipAppearance = sprChallan_Sheet1_CellNoteIndicator_DefaultStyle
        Me.sprChallan.VisualStyles = FarPoint.Win.VisualStyles.Off
        '
        'Cmenu
        '
        Me.Cmenu.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.Cmenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CmenuExport})
        Me.Cmenu.Name = "Cmenu"
        Me.Cmenu.Size = New System.Drawing.Size(180, 28)
        '
        'CmenuExport
        '
        Me.CmenuExport.Name = "CmenuExport"
        Me.CmenuExport.Size = New System.Drawing.Size(179, 24)
        Me.CmenuExport.Text = "Export To Excel"
        '
        'sprChallan_Sheet1
        '
        Me.sprChallan_Sheet1.Reset()
        Me.sprChallan_Sheet1.SheetName = "Sheet1"
        'Formulas and custom names must be loaded with R1C1 reference style
        Me.sprChallan_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprChallan_Sheet1.ColumnCount = 23
        Me.sprChallan_Sheet1.RowCount = 10
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Select"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Challan Tender Date"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "BSR Code"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Challan Serial Number"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Received Date"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Major Head Code"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "Minor Head Code"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "Amount"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "Tax"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "Surcharge"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "Cess"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "Interest"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "Penalty"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "234E"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 14).Value = "F.Y"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 15).Value = "Challan Status"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 16).Value = "Token/Acknowledgment Number"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 17).Value = "Quarter"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 18).Value = "Form Type"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 19).Value = "Consumption Status"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 20).Value = "Claimed Amount"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 21).Value = "Excess Claimed Amount"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 22).Value = "Available Amount"
        Me.sprChallan_Sheet1.ColumnHeader.Rows.Get(0).Height = 71.0!
        Me.sprChallan_Sheet1.Columns.Get(0).CellType = CheckBoxCellType1
        Me.sprChallan_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprChallan_Sheet1.Columns.Get(0).Label = "Select"
        Me.sprChallan_Sheet1.Columns.Get(0).Width = 69.0!
        Me.sprChallan_Sheet1.Columns.Get(1).AllowAutoFilter = True
        MaskCellType1.CustomMaskCharacters = New String() {"", "", "", "", "", "", "", "", "", ""}
        MaskCellType1.Mask = "##/##/####"
        Me.sprChallan_Sheet1.Columns.Get(1).CellType = MaskCellType1
        Me.sprChallan_Sheet1.Columns.Get(1).Label = "Challan Tender Date"
        Me.sprChallan_Sheet1.Columns.Get(1).Width = 86.0!
        Me.sprChallan_Sheet1.Columns.Get(2).AllowAutoFilter = True
        TextCellType1.MaxLength = 7
        Me.sprChallan_Sheet1.Columns.Get(2).CellType = TextCellType1
        Me.sprChallan_Sheet1.Columns.Get(2).Label = "BSR Code"
        Me.sprChallan_Sheet1.Columns.Get(2).Width = 74.0!
        TextCellType2.CharacterSet = FarPoint.Win.Spread.CellType.CharacterSet.Numeric
        TextCellType2.MaxLength = 5
        Me.sprChallan_Sheet1.Columns.Get(3).CellType = TextCellType2
        Me.sprChallan_Sheet1.Columns.Get(3).Label = "Challan Serial Number"
        Me.sprChallan_Sheet1.Columns.Get(3).Width = 78.0!
        Me.sprChallan_Sheet1.Columns.Get(4).AllowAutoFilter = True
        MaskCellType2.CustomMaskCharacters = New String() {"", "", "", "", "", "", "", "", "", ""}
        MaskCellType2.Mask = "##/##/####"
        Me.sprChallan_Sheet1.Columns.Get(4).CellType = MaskCellType2
        Me.sprChallan_Sheet1.Columns.Get(4).Label = "Received Date"
        Me.sprChallan_Sheet1.Columns.Get(4).Width = 89.0!
        Me.sprChallan_Sheet1.Columns.Get(5).AllowAutoFilter = True
        TextCellType3.MaxLength = 10000
        Me.sprChallan_Sheet1.Columns.Get(5).CellType = TextCellType3
        Me.sprChallan_Sheet1.Columns.Get(5).Label = "Major Head Code"
        Me.sprChallan_Sheet1.Columns.Get(5).Width = 152.0!
        Me.sprChallan_Sheet1.Columns.Get(6).AllowAutoFilter = True
        Me.sprChallan_Sheet1.Columns.Get(6).CellType = TextCellType4
        Me.sprChallan_Sheet1.Columns.Get(6).Label = "Minor Head Code"
        Me.sprChallan_Sheet1.Columns.Get(6).Width = 78.0!
        Me.sprChallan_Sheet1.Columns.Get(7).AllowAutoFilter = True
        Me.sprChallan_Sheet1.Columns.Get(7).CellType = TextCellType5
        Me.sprChallan_Sheet1.Columns.Get(7).Label = "Amount"
        Me.sprChallan_Sheet1.Columns.Get(7).Width = 133.0!
        Me.sprChallan_Sheet1.Columns.Get(8).BackColor = System.Drawing.SystemColors.Control
        Me.sprChallan_Sheet1.Columns.Get(8).Label = "Tax"
        Me.sprChallan_Sheet1.Columns.Get(9).BackColor = System.Drawing.SystemColors.Control
        Me.sprChallan_Sheet1.Columns.Get(9).Label = "Surcharge"
        Me.sprChallan_Sheet1.Columns.Get(10).BackColor = System.Drawing.SystemColors.Control
        Me.sprChallan_Sheet1.Columns.Get(10).Label = "Cess"
        Me.sprChallan_Sheet1.Columns.Get(11).BackColor = System.Drawing.SystemColors.Control
        Me.sprChallan_Sheet1.Columns.Get(11).Label = "Interest"
        Me.sprChallan_Sheet1.Columns.Get(12).BackColor = System.Drawing.SystemColors.Control
        Me.sprChallan_Sheet1.Columns.Get(12).Label = "Penalty"
        Me.sprChallan_Sheet1.Columns.Get(13).BackColor = System.Drawing.SystemColors.Control
        Me.sprChallan_Sheet1.Columns.Get(13).Label = "234E"
        Me.sprChallan_Sheet1.Columns.Get(14).AllowAutoFilter = True
        Me.sprChallan_Sheet1.Columns.Get(14).AllowAutoSort = True
        Me.sprChallan_Sheet1.Columns.Get(14).BackColor = System.Drawing.SystemColors.Control
        Me.sprChallan_Sheet1.Columns.Get(14).Label = "F.Y"
        Me.sprChallan_Sheet1.Columns.Get(14).Width = 85.0!
        Me.sprChallan_Sheet1.Columns.Get(15).CellType = TextCellType6
        Me.sprChallan_Sheet1.Columns.Get(15).Label = "Challan Status"
        Me.sprChallan_Sheet1.Columns.Get(15).Width = 103.0!
        Me.sprChallan_Sheet1.Columns.Get(16).CellType = TextCellType7
        Me.sprChallan_Sheet1.Columns.Get(16).Label = "Token/Acknowledgment Number"
        Me.sprChallan_Sheet1.Columns.Get(16).Width = 142.0!
        Me.sprChallan_Sheet1.Columns.Get(17).CellType = TextCellType8
        Me.sprChallan_Sheet1.Columns.Get(17).Label = "Quarter"
        Me.sprChallan_Sheet1.Columns.Get(17).Width = 94.0!
        Me.sprChallan_Sheet1.Columns.Get(18).CellType = TextCellType9
        Me.sprChallan_Sheet1.Columns.Get(18).Label = "Form Type"
        Me.sprChallan_Sheet1.Columns.Get(18).Width = 65.0!
        Me.sprChallan_Sheet1.Columns.Get(19).CellType = TextCellType10
        Me.sprChallan_Sheet1.Columns.Get(19).Label = "Consumption Status"
        Me.sprChallan_Sheet1.Columns.Get(19).Width = 109.0!
        Me.sprChallan_Sheet1.Columns.Get(20).CellType = TextCellType11
        Me.sprChallan_Sheet1.Columns.Get(20).Label = "Claimed Amount"
        Me.sprChallan_Sheet1.Columns.Get(20).Width = 85.0!
        Me.sprChallan_Sheet1.Columns.Get(21).CellType = TextCellType12
        Me.sprChallan_Sheet1.Columns.Get(21).Label = "Excess Claimed Amount"
        Me.sprChallan_Sheet1.Columns.Get(21).Width = 103.0!
        Me.sprChallan_Sheet1.Columns.Get(22).CellType = TextCellType13
        Me.sprChallan_Sheet1.Columns.Get(22).Label = "Available Amount"
        Me.sprChallan_Sheet1.Columns.Get(22).Width = 96.0!
        Me.sprChallan_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprChallan_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'frmImportChallanFromCSI
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1917, 738)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmImportChallanFromCSI"
        Me.Text = "Import Challan From CSI File"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.grpChallanBrowser.ResumeLayout(False)
        CType(Me.sprChallan, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Cmenu.ResumeLayout(False)
        CType(Me.sprChallan_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents mskPeriodTo As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mskPeriodFrom As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtTAN As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents grpChallanBrowser As System.Windows.Forms.GroupBox
    Friend WithEvents btnAppendSelectedChallan As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnViewChallans As System.Windows.Forms.Button
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents sprChallan As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprChallan_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents chkSelectAll As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowWebBrowser As System.Windows.Forms.CheckBox
    Friend WithEvents lblForm As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rdoNSDL As System.Windows.Forms.RadioButton
    Friend WithEvents rdoIncomeTax As System.Windows.Forms.RadioButton
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ChkBulkImport As System.Windows.Forms.CheckBox
    Friend WithEvents btnImportPDF As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents Cmenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CmenuExport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnImportCSV As System.Windows.Forms.Button
    Friend WithEvents chkShowPassword As System.Windows.Forms.CheckBox
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtUserID As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cboChallanType As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents chkBrowse As System.Windows.Forms.CheckBox
    Friend WithEvents chkBrowseBIN As System.Windows.Forms.CheckBox
    Friend WithEvents btnImportBIN As System.Windows.Forms.Button
End Class
