Partial Class frmForm15HSupplement
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmForm15HSupplement))
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim NumberCellType1 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim ComboBoxCellType1 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim NumberCellType2 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComboBoxCellType2 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim MaskCellType1 As FarPoint.Win.Spread.CellType.MaskCellType = New FarPoint.Win.Spread.CellType.MaskCellType()
        Dim MaskCellType2 As FarPoint.Win.Spread.CellType.MaskCellType = New FarPoint.Win.Spread.CellType.MaskCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComboBoxCellType3 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComboBoxCellType4 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim TextCellType8 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType9 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType10 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType11 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComboBoxCellType5 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType6 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim NumberCellType3 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType4 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType5 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType6 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim MaskCellType3 As FarPoint.Win.Spread.CellType.MaskCellType = New FarPoint.Win.Spread.CellType.MaskCellType()
        Dim NumberCellType7 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim MaskCellType4 As FarPoint.Win.Spread.CellType.MaskCellType = New FarPoint.Win.Spread.CellType.MaskCellType()
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim ComboBoxCellType7 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim TextCellType12 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComboBoxCellType8 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim TextCellType13 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType8 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NamedStyle1 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Color421", "DataAreaDefault")
        Dim NamedStyle2 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Text511", "DataAreaDefault")
        Dim TextCellType14 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NamedStyle3 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Color601")
        Dim NamedStyle4 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Text673")
        Dim TextCellType15 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TipAppearance3 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtAckNo = New System.Windows.Forms.TextBox()
        Me.lblAckNo = New System.Windows.Forms.Label()
        Me.lblDueDate = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.btnUploadForm = New System.Windows.Forms.Button()
        Me.lnkDownloadTemplate = New System.Windows.Forms.LinkLabel()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lnkLoginUpload = New System.Windows.Forms.LinkLabel()
        Me.lnkRegisterGuide = New System.Windows.Forms.LinkLabel()
        Me.lnkInstruction = New System.Windows.Forms.LinkLabel()
        Me.btnDSC = New System.Windows.Forms.Button()
        Me.btnValidateXml = New System.Windows.Forms.Button()
        Me.btnValidateData = New System.Windows.Forms.Button()
        Me.btnImportXML = New System.Windows.Forms.Button()
        Me.btnGenerateXML = New System.Windows.Forms.Button()
        Me.btnPreview = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnFillFrom15H = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.lblAssesseeNo = New System.Windows.Forms.Label()
        Me.txtTAN = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblFY = New System.Windows.Forms.Label()
        Me.cboQuarter = New System.Windows.Forms.ComboBox()
        Me.cboReturnType = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblAssesseeName = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.tab15H = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.pnlBasicDetails = New System.Windows.Forms.Panel()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.btnImportTabDelimitedBasicDetails = New System.Windows.Forms.Button()
        Me.grpAuthorizePersonDetails = New System.Windows.Forms.GroupBox()
        Me.txtPRMobile = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.btnCloseAuthorizeDetails = New System.Windows.Forms.Button()
        Me.btnSaveAuthorizeDetails = New System.Windows.Forms.Button()
        Me.mskSignDate = New System.Windows.Forms.MaskedTextBox()
        Me.txtPRPlace = New System.Windows.Forms.TextBox()
        Me.txtPRPhone = New System.Windows.Forms.TextBox()
        Me.txtPRSTDCode = New System.Windows.Forms.TextBox()
        Me.txtPREmail = New System.Windows.Forms.TextBox()
        Me.txtPRAddress = New System.Windows.Forms.TextBox()
        Me.txtPRPAN = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btnFillFromMaster = New System.Windows.Forms.Button()
        Me.txtPRName = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.btnAuthorizePerson = New System.Windows.Forms.Button()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.txtExportPath = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btnExport15H = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboPANList = New System.Windows.Forms.ComboBox()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.sprBasicDetails = New FarPoint.Win.Spread.FpSpread()
        Me.ContextMenuBasic = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeleteRow = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteBulkRow = New System.Windows.Forms.ToolStripMenuItem()
        Me.InsertRow = New System.Windows.Forms.ToolStripMenuItem()
        Me.Preview15HForSelectedRecordSingleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Print15HForSelectedRecordSingleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportToExcelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.sprBasicDetails_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.pnlIncomeDetails = New System.Windows.Forms.Panel()
        Me.btnImportTabDelimitedIncomeDetails = New System.Windows.Forms.Button()
        Me.sprIncomeDetails = New FarPoint.Win.Spread.FpSpread()
        Me.ContextMenuIncome = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeleteIncomeRows = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteBulkIncomeRow = New System.Windows.Forms.ToolStripMenuItem()
        Me.InsertIncomeRow = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportToExcelToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.sprIncomeDetails_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.sprValidation = New FarPoint.Win.Spread.FpSpread()
        Me.sprValidation_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkBulkExport = New System.Windows.Forms.CheckBox()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.tab15H.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.pnlBasicDetails.SuspendLayout()
        Me.grpAuthorizePersonDetails.SuspendLayout()
        CType(Me.sprBasicDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuBasic.SuspendLayout()
        CType(Me.sprBasicDetails_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.pnlIncomeDetails.SuspendLayout()
        CType(Me.sprIncomeDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuIncome.SuspendLayout()
        CType(Me.sprIncomeDetails_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.sprValidation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprValidation_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label20)
        Me.Panel1.Controls.Add(Me.txtAckNo)
        Me.Panel1.Controls.Add(Me.lblAckNo)
        Me.Panel1.Controls.Add(Me.lblDueDate)
        Me.Panel1.Controls.Add(Me.Label18)
        Me.Panel1.Controls.Add(Me.btnUploadForm)
        Me.Panel1.Controls.Add(Me.lnkDownloadTemplate)
        Me.Panel1.Controls.Add(Me.lblStatus)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.lnkLoginUpload)
        Me.Panel1.Controls.Add(Me.lnkRegisterGuide)
        Me.Panel1.Controls.Add(Me.lnkInstruction)
        Me.Panel1.Controls.Add(Me.btnDSC)
        Me.Panel1.Controls.Add(Me.btnValidateXml)
        Me.Panel1.Controls.Add(Me.btnValidateData)
        Me.Panel1.Controls.Add(Me.btnImportXML)
        Me.Panel1.Controls.Add(Me.btnGenerateXML)
        Me.Panel1.Controls.Add(Me.btnPreview)
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Controls.Add(Me.btnFillFrom15H)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Controls.Add(Me.lblAssesseeNo)
        Me.Panel1.Controls.Add(Me.txtTAN)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.lblFY)
        Me.Panel1.Controls.Add(Me.cboQuarter)
        Me.Panel1.Controls.Add(Me.cboReturnType)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1367, 135)
        Me.Panel1.TabIndex = 2
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Red
        Me.Label20.Location = New System.Drawing.Point(1337, 9)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(450, 47)
        Me.Label20.TabIndex = 55
        Me.Label20.Text = "Note : Form 15H-Declaration for claiming receipts without deduction of tax [Indivi" &
    "duals above 60 years]"
        '
        'txtAckNo
        '
        Me.txtAckNo.Location = New System.Drawing.Point(141, 81)
        Me.txtAckNo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAckNo.MaxLength = 15
        Me.txtAckNo.Name = "txtAckNo"
        Me.txtAckNo.Size = New System.Drawing.Size(335, 22)
        Me.txtAckNo.TabIndex = 54
        '
        'lblAckNo
        '
        Me.lblAckNo.AutoSize = True
        Me.lblAckNo.BackColor = System.Drawing.Color.Transparent
        Me.lblAckNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAckNo.Location = New System.Drawing.Point(12, 85)
        Me.lblAckNo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAckNo.Name = "lblAckNo"
        Me.lblAckNo.Size = New System.Drawing.Size(71, 20)
        Me.lblAckNo.TabIndex = 53
        Me.lblAckNo.Text = "Ack. No."
        '
        'lblDueDate
        '
        Me.lblDueDate.BackColor = System.Drawing.Color.Transparent
        Me.lblDueDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDueDate.ForeColor = System.Drawing.Color.Maroon
        Me.lblDueDate.Location = New System.Drawing.Point(208, 60)
        Me.lblDueDate.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDueDate.Name = "lblDueDate"
        Me.lblDueDate.Size = New System.Drawing.Size(340, 18)
        Me.lblDueDate.TabIndex = 52
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Maroon
        Me.Label18.Location = New System.Drawing.Point(8, 59)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(169, 18)
        Me.Label18.TabIndex = 51
        Me.Label18.Text = "Statement Due Date :"
        '
        'btnUploadForm
        '
        Me.btnUploadForm.BackColor = System.Drawing.Color.Transparent
        Me.btnUploadForm.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnUploadForm.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnUploadForm.Image = CType(resources.GetObject("btnUploadForm.Image"), System.Drawing.Image)
        Me.btnUploadForm.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnUploadForm.Location = New System.Drawing.Point(1168, 41)
        Me.btnUploadForm.Margin = New System.Windows.Forms.Padding(4)
        Me.btnUploadForm.Name = "btnUploadForm"
        Me.btnUploadForm.Size = New System.Drawing.Size(161, 31)
        Me.btnUploadForm.TabIndex = 50
        Me.btnUploadForm.Text = "&Upload Statement"
        Me.btnUploadForm.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btnUploadForm, "Upload Form 15H Consolidate Statement")
        Me.btnUploadForm.UseVisualStyleBackColor = False
        '
        'lnkDownloadTemplate
        '
        Me.lnkDownloadTemplate.AutoSize = True
        Me.lnkDownloadTemplate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkDownloadTemplate.Location = New System.Drawing.Point(641, 110)
        Me.lnkDownloadTemplate.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnkDownloadTemplate.Name = "lnkDownloadTemplate"
        Me.lnkDownloadTemplate.Size = New System.Drawing.Size(157, 18)
        Me.lnkDownloadTemplate.TabIndex = 49
        Me.lnkDownloadTemplate.TabStop = True
        Me.lnkDownloadTemplate.Text = "Download Template"
        '
        'lblStatus
        '
        Me.lblStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.Location = New System.Drawing.Point(829, 108)
        Me.lblStatus.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(503, 23)
        Me.lblStatus.TabIndex = 48
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Red
        Me.Label5.Location = New System.Drawing.Point(327, 110)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(259, 18)
        Me.Label5.TabIndex = 46
        Me.Label5.Text = "Note : * Mark Columns are mandatory"
        '
        'lnkLoginUpload
        '
        Me.lnkLoginUpload.AutoSize = True
        Me.lnkLoginUpload.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkLoginUpload.Location = New System.Drawing.Point(1121, 77)
        Me.lnkLoginUpload.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnkLoginUpload.Name = "lnkLoginUpload"
        Me.lnkLoginUpload.Size = New System.Drawing.Size(208, 18)
        Me.lnkLoginUpload.TabIndex = 45
        Me.lnkLoginUpload.TabStop = True
        Me.lnkLoginUpload.Text = "Login to Upload Statement"
        '
        'lnkRegisterGuide
        '
        Me.lnkRegisterGuide.AutoSize = True
        Me.lnkRegisterGuide.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkRegisterGuide.Location = New System.Drawing.Point(9, 110)
        Me.lnkRegisterGuide.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnkRegisterGuide.Name = "lnkRegisterGuide"
        Me.lnkRegisterGuide.Size = New System.Drawing.Size(251, 18)
        Me.lnkRegisterGuide.TabIndex = 43
        Me.lnkRegisterGuide.TabStop = True
        Me.lnkRegisterGuide.Text = "How to Register for e-Filing 15H"
        Me.lnkRegisterGuide.Visible = False
        '
        'lnkInstruction
        '
        Me.lnkInstruction.AutoSize = True
        Me.lnkInstruction.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkInstruction.Location = New System.Drawing.Point(625, 81)
        Me.lnkInstruction.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnkInstruction.Name = "lnkInstruction"
        Me.lnkInstruction.Size = New System.Drawing.Size(344, 18)
        Me.lnkInstruction.TabIndex = 42
        Me.lnkInstruction.TabStop = True
        Me.lnkInstruction.Text = "Instructions to e-File Statement of Form 15H"
        '
        'btnDSC
        '
        Me.btnDSC.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDSC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDSC.Image = CType(resources.GetObject("btnDSC.Image"), System.Drawing.Image)
        Me.btnDSC.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDSC.Location = New System.Drawing.Point(1032, 42)
        Me.btnDSC.Margin = New System.Windows.Forms.Padding(4)
        Me.btnDSC.Name = "btnDSC"
        Me.btnDSC.Size = New System.Drawing.Size(135, 31)
        Me.btnDSC.TabIndex = 37
        Me.btnDSC.Text = "&DSC Utility    "
        Me.btnDSC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btnDSC, "DSC Management Utility as provided by Income Tax Department for Signing the zip " &
        "file. Utility can also be download from http://incometaxindiaefiling.gov.in")
        Me.btnDSC.UseVisualStyleBackColor = True
        '
        'btnValidateXml
        '
        Me.btnValidateXml.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnValidateXml.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnValidateXml.Image = CType(resources.GetObject("btnValidateXml.Image"), System.Drawing.Image)
        Me.btnValidateXml.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnValidateXml.Location = New System.Drawing.Point(891, 41)
        Me.btnValidateXml.Margin = New System.Windows.Forms.Padding(4)
        Me.btnValidateXml.Name = "btnValidateXml"
        Me.btnValidateXml.Size = New System.Drawing.Size(140, 32)
        Me.btnValidateXml.TabIndex = 35
        Me.btnValidateXml.Text = "Validate &XML   "
        Me.btnValidateXml.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btnValidateXml, "Validate Generated XML File")
        Me.btnValidateXml.UseVisualStyleBackColor = True
        Me.btnValidateXml.Visible = False
        '
        'btnValidateData
        '
        Me.btnValidateData.BackColor = System.Drawing.Color.Transparent
        Me.btnValidateData.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnValidateData.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnValidateData.Image = CType(resources.GetObject("btnValidateData.Image"), System.Drawing.Image)
        Me.btnValidateData.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnValidateData.Location = New System.Drawing.Point(1032, 9)
        Me.btnValidateData.Margin = New System.Windows.Forms.Padding(4)
        Me.btnValidateData.Name = "btnValidateData"
        Me.btnValidateData.Size = New System.Drawing.Size(135, 31)
        Me.btnValidateData.TabIndex = 33
        Me.btnValidateData.Text = "&Validate Data"
        Me.btnValidateData.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btnValidateData, "Validate Data")
        Me.btnValidateData.UseVisualStyleBackColor = False
        '
        'btnImportXML
        '
        Me.btnImportXML.BackColor = System.Drawing.Color.Transparent
        Me.btnImportXML.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnImportXML.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnImportXML.Image = CType(resources.GetObject("btnImportXML.Image"), System.Drawing.Image)
        Me.btnImportXML.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnImportXML.Location = New System.Drawing.Point(628, 42)
        Me.btnImportXML.Margin = New System.Windows.Forms.Padding(4)
        Me.btnImportXML.Name = "btnImportXML"
        Me.btnImportXML.Size = New System.Drawing.Size(123, 31)
        Me.btnImportXML.TabIndex = 32
        Me.btnImportXML.Text = "&Import XML"
        Me.btnImportXML.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btnImportXML, "Import Form 15H XML File")
        Me.btnImportXML.UseVisualStyleBackColor = False
        Me.btnImportXML.Visible = False
        '
        'btnGenerateXML
        '
        Me.btnGenerateXML.BackColor = System.Drawing.Color.Transparent
        Me.btnGenerateXML.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnGenerateXML.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGenerateXML.Image = CType(resources.GetObject("btnGenerateXML.Image"), System.Drawing.Image)
        Me.btnGenerateXML.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnGenerateXML.Location = New System.Drawing.Point(752, 41)
        Me.btnGenerateXML.Margin = New System.Windows.Forms.Padding(4)
        Me.btnGenerateXML.Name = "btnGenerateXML"
        Me.btnGenerateXML.Size = New System.Drawing.Size(137, 31)
        Me.btnGenerateXML.TabIndex = 30
        Me.btnGenerateXML.Text = "&Generate CSV"
        Me.btnGenerateXML.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btnGenerateXML, resources.GetString("btnGenerateXML.ToolTip"))
        Me.btnGenerateXML.UseVisualStyleBackColor = False
        '
        'btnPreview
        '
        Me.btnPreview.BackColor = System.Drawing.Color.Transparent
        Me.btnPreview.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPreview.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPreview.Image = CType(resources.GetObject("btnPreview.Image"), System.Drawing.Image)
        Me.btnPreview.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPreview.Location = New System.Drawing.Point(752, 9)
        Me.btnPreview.Margin = New System.Windows.Forms.Padding(4)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(137, 31)
        Me.btnPreview.TabIndex = 25
        Me.btnPreview.Text = "Pre&view / Print"
        Me.btnPreview.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btnPreview, "Pre&view / Print  Selected Sheet")
        Me.btnPreview.UseVisualStyleBackColor = False
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Image = CType(resources.GetObject("btnClose.Image"), System.Drawing.Image)
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClose.Location = New System.Drawing.Point(1168, 9)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(161, 31)
        Me.btnClose.TabIndex = 27
        Me.btnClose.Text = "&Close                   "
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btnClose, "Close the Form")
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'btnFillFrom15H
        '
        Me.btnFillFrom15H.BackColor = System.Drawing.Color.Transparent
        Me.btnFillFrom15H.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFillFrom15H.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFillFrom15H.Image = CType(resources.GetObject("btnFillFrom15H.Image"), System.Drawing.Image)
        Me.btnFillFrom15H.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnFillFrom15H.Location = New System.Drawing.Point(891, 9)
        Me.btnFillFrom15H.Margin = New System.Windows.Forms.Padding(4)
        Me.btnFillFrom15H.Name = "btnFillFrom15H"
        Me.btnFillFrom15H.Size = New System.Drawing.Size(140, 31)
        Me.btnFillFrom15H.TabIndex = 28
        Me.btnFillFrom15H.Text = "&Fill From 15H   "
        Me.btnFillFrom15H.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btnFillFrom15H, "Fill 15H Consolidated from the Saved Form 15H")
        Me.btnFillFrom15H.UseVisualStyleBackColor = False
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Transparent
        Me.btnSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Image = CType(resources.GetObject("btnSave.Image"), System.Drawing.Image)
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(628, 9)
        Me.btnSave.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(123, 31)
        Me.btnSave.TabIndex = 24
        Me.btnSave.Text = "&Save          "
        Me.btnSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btnSave, "Save Statement")
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'lblAssesseeNo
        '
        Me.lblAssesseeNo.AutoSize = True
        Me.lblAssesseeNo.Location = New System.Drawing.Point(505, 16)
        Me.lblAssesseeNo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAssesseeNo.Name = "lblAssesseeNo"
        Me.lblAssesseeNo.Size = New System.Drawing.Size(35, 17)
        Me.lblAssesseeNo.TabIndex = 11
        Me.lblAssesseeNo.Text = "ANo"
        Me.lblAssesseeNo.Visible = False
        '
        'txtTAN
        '
        Me.txtTAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTAN.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtTAN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTAN.Location = New System.Drawing.Point(344, 31)
        Me.txtTAN.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTAN.MaxLength = 10
        Me.txtTAN.Name = "txtTAN"
        Me.txtTAN.ReadOnly = True
        Me.txtTAN.Size = New System.Drawing.Size(133, 24)
        Me.txtTAN.TabIndex = 7
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(269, 32)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(42, 20)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "TAN"
        '
        'lblFY
        '
        Me.lblFY.AutoSize = True
        Me.lblFY.BackColor = System.Drawing.Color.Transparent
        Me.lblFY.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFY.Location = New System.Drawing.Point(141, 2)
        Me.lblFY.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblFY.Name = "lblFY"
        Me.lblFY.Size = New System.Drawing.Size(96, 20)
        Me.lblFY.TabIndex = 1
        Me.lblFY.Text = "2014-2015"
        '
        'cboQuarter
        '
        Me.cboQuarter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboQuarter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboQuarter.FormattingEnabled = True
        Me.cboQuarter.Items.AddRange(New Object() {"Q1", "Q2", "Q3", "Q4"})
        Me.cboQuarter.Location = New System.Drawing.Point(344, 1)
        Me.cboQuarter.Margin = New System.Windows.Forms.Padding(4)
        Me.cboQuarter.Name = "cboQuarter"
        Me.cboQuarter.Size = New System.Drawing.Size(132, 25)
        Me.cboQuarter.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.cboQuarter, "Quarter for which filing the Statement")
        '
        'cboReturnType
        '
        Me.cboReturnType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReturnType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboReturnType.FormattingEnabled = True
        Me.cboReturnType.Items.AddRange(New Object() {"Original", "Revised"})
        Me.cboReturnType.Location = New System.Drawing.Point(141, 31)
        Me.cboReturnType.Margin = New System.Windows.Forms.Padding(4)
        Me.cboReturnType.Name = "cboReturnType"
        Me.cboReturnType.Size = New System.Drawing.Size(117, 25)
        Me.cboReturnType.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(9, 2)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(115, 20)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Financial Year"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(269, 2)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(66, 20)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Quarter"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(9, 31)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 20)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Return Type"
        '
        'lblAssesseeName
        '
        Me.lblAssesseeName.AutoSize = True
        Me.lblAssesseeName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAssesseeName.Location = New System.Drawing.Point(240, 9)
        Me.lblAssesseeName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAssesseeName.Name = "lblAssesseeName"
        Me.lblAssesseeName.Size = New System.Drawing.Size(125, 18)
        Me.lblAssesseeName.TabIndex = 29
        Me.lblAssesseeName.Text = "AssesseeName"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.tab15H)
        Me.Panel2.Controls.Add(Me.Panel1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1367, 822)
        Me.Panel2.TabIndex = 3
        '
        'tab15H
        '
        Me.tab15H.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.tab15H.Controls.Add(Me.TabPage1)
        Me.tab15H.Controls.Add(Me.TabPage2)
        Me.tab15H.Controls.Add(Me.TabPage3)
        Me.tab15H.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tab15H.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tab15H.Location = New System.Drawing.Point(0, 135)
        Me.tab15H.Margin = New System.Windows.Forms.Padding(4)
        Me.tab15H.Name = "tab15H"
        Me.tab15H.SelectedIndex = 0
        Me.tab15H.Size = New System.Drawing.Size(1367, 687)
        Me.tab15H.TabIndex = 3
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.pnlBasicDetails)
        Me.TabPage1.Location = New System.Drawing.Point(4, 32)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage1.Size = New System.Drawing.Size(1359, 651)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Basic Details"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'pnlBasicDetails
        '
        Me.pnlBasicDetails.Controls.Add(Me.chkBulkExport)
        Me.pnlBasicDetails.Controls.Add(Me.Label17)
        Me.pnlBasicDetails.Controls.Add(Me.btnImportTabDelimitedBasicDetails)
        Me.pnlBasicDetails.Controls.Add(Me.grpAuthorizePersonDetails)
        Me.pnlBasicDetails.Controls.Add(Me.btnAuthorizePerson)
        Me.pnlBasicDetails.Controls.Add(Me.btnBrowse)
        Me.pnlBasicDetails.Controls.Add(Me.txtExportPath)
        Me.pnlBasicDetails.Controls.Add(Me.Label7)
        Me.pnlBasicDetails.Controls.Add(Me.btnExport15H)
        Me.pnlBasicDetails.Controls.Add(Me.Label1)
        Me.pnlBasicDetails.Controls.Add(Me.cboPANList)
        Me.pnlBasicDetails.Controls.Add(Me.Label66)
        Me.pnlBasicDetails.Controls.Add(Me.sprBasicDetails)
        Me.pnlBasicDetails.Controls.Add(Me.lblAssesseeName)
        Me.pnlBasicDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBasicDetails.Location = New System.Drawing.Point(4, 4)
        Me.pnlBasicDetails.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlBasicDetails.Name = "pnlBasicDetails"
        Me.pnlBasicDetails.Size = New System.Drawing.Size(1351, 643)
        Me.pnlBasicDetails.TabIndex = 0
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Red
        Me.Label17.Location = New System.Drawing.Point(7, 78)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(1120, 18)
        Me.Label17.TabIndex = 406
        Me.Label17.Text = "Note : UIN Must be unique within FY i.e. if in Q1 you have given S.No. 1 to 25 the" &
    "n in Q2 it must not contains S.No. 1 to 25 i.e. it must be other than 1 to 25 li" &
    "ke 26, 27...etc."
        '
        'btnImportTabDelimitedBasicDetails
        '
        Me.btnImportTabDelimitedBasicDetails.BackColor = System.Drawing.Color.Transparent
        Me.btnImportTabDelimitedBasicDetails.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnImportTabDelimitedBasicDetails.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnImportTabDelimitedBasicDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImportTabDelimitedBasicDetails.ForeColor = System.Drawing.Color.Black
        Me.btnImportTabDelimitedBasicDetails.Location = New System.Drawing.Point(1069, 41)
        Me.btnImportTabDelimitedBasicDetails.Margin = New System.Windows.Forms.Padding(4)
        Me.btnImportTabDelimitedBasicDetails.Name = "btnImportTabDelimitedBasicDetails"
        Me.btnImportTabDelimitedBasicDetails.Size = New System.Drawing.Size(223, 32)
        Me.btnImportTabDelimitedBasicDetails.TabIndex = 405
        Me.btnImportTabDelimitedBasicDetails.Text = "Import Tab Delimited File"
        Me.btnImportTabDelimitedBasicDetails.UseVisualStyleBackColor = False
        '
        'grpAuthorizePersonDetails
        '
        Me.grpAuthorizePersonDetails.Controls.Add(Me.txtPRMobile)
        Me.grpAuthorizePersonDetails.Controls.Add(Me.Label16)
        Me.grpAuthorizePersonDetails.Controls.Add(Me.btnCloseAuthorizeDetails)
        Me.grpAuthorizePersonDetails.Controls.Add(Me.btnSaveAuthorizeDetails)
        Me.grpAuthorizePersonDetails.Controls.Add(Me.mskSignDate)
        Me.grpAuthorizePersonDetails.Controls.Add(Me.txtPRPlace)
        Me.grpAuthorizePersonDetails.Controls.Add(Me.txtPRPhone)
        Me.grpAuthorizePersonDetails.Controls.Add(Me.txtPRSTDCode)
        Me.grpAuthorizePersonDetails.Controls.Add(Me.txtPREmail)
        Me.grpAuthorizePersonDetails.Controls.Add(Me.txtPRAddress)
        Me.grpAuthorizePersonDetails.Controls.Add(Me.txtPRPAN)
        Me.grpAuthorizePersonDetails.Controls.Add(Me.Label15)
        Me.grpAuthorizePersonDetails.Controls.Add(Me.Label14)
        Me.grpAuthorizePersonDetails.Controls.Add(Me.Label13)
        Me.grpAuthorizePersonDetails.Controls.Add(Me.Label12)
        Me.grpAuthorizePersonDetails.Controls.Add(Me.Label11)
        Me.grpAuthorizePersonDetails.Controls.Add(Me.Label10)
        Me.grpAuthorizePersonDetails.Controls.Add(Me.Label9)
        Me.grpAuthorizePersonDetails.Controls.Add(Me.btnFillFromMaster)
        Me.grpAuthorizePersonDetails.Controls.Add(Me.txtPRName)
        Me.grpAuthorizePersonDetails.Controls.Add(Me.Label8)
        Me.grpAuthorizePersonDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpAuthorizePersonDetails.ForeColor = System.Drawing.Color.Maroon
        Me.grpAuthorizePersonDetails.Location = New System.Drawing.Point(552, 1)
        Me.grpAuthorizePersonDetails.Margin = New System.Windows.Forms.Padding(4)
        Me.grpAuthorizePersonDetails.Name = "grpAuthorizePersonDetails"
        Me.grpAuthorizePersonDetails.Padding = New System.Windows.Forms.Padding(4)
        Me.grpAuthorizePersonDetails.Size = New System.Drawing.Size(81, 34)
        Me.grpAuthorizePersonDetails.TabIndex = 404
        Me.grpAuthorizePersonDetails.TabStop = False
        Me.grpAuthorizePersonDetails.Text = "Form 15H - Deductor - Authorize Person Details (Only for Export not for e-Filing)"
        Me.grpAuthorizePersonDetails.Visible = False
        '
        'txtPRMobile
        '
        Me.txtPRMobile.Location = New System.Drawing.Point(261, 219)
        Me.txtPRMobile.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRMobile.Name = "txtPRMobile"
        Me.txtPRMobile.Size = New System.Drawing.Size(132, 24)
        Me.txtPRMobile.TabIndex = 416
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(9, 223)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(88, 20)
        Me.Label16.TabIndex = 415
        Me.Label16.Text = "Mobile No."
        '
        'btnCloseAuthorizeDetails
        '
        Me.btnCloseAuthorizeDetails.Location = New System.Drawing.Point(403, 283)
        Me.btnCloseAuthorizeDetails.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCloseAuthorizeDetails.Name = "btnCloseAuthorizeDetails"
        Me.btnCloseAuthorizeDetails.Size = New System.Drawing.Size(133, 30)
        Me.btnCloseAuthorizeDetails.TabIndex = 414
        Me.btnCloseAuthorizeDetails.Text = "&Cancel"
        Me.btnCloseAuthorizeDetails.UseVisualStyleBackColor = True
        '
        'btnSaveAuthorizeDetails
        '
        Me.btnSaveAuthorizeDetails.Location = New System.Drawing.Point(261, 283)
        Me.btnSaveAuthorizeDetails.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSaveAuthorizeDetails.Name = "btnSaveAuthorizeDetails"
        Me.btnSaveAuthorizeDetails.Size = New System.Drawing.Size(133, 30)
        Me.btnSaveAuthorizeDetails.TabIndex = 413
        Me.btnSaveAuthorizeDetails.Text = "&Ok"
        Me.btnSaveAuthorizeDetails.UseVisualStyleBackColor = True
        '
        'mskSignDate
        '
        Me.mskSignDate.Location = New System.Drawing.Point(263, 249)
        Me.mskSignDate.Margin = New System.Windows.Forms.Padding(4)
        Me.mskSignDate.Mask = "##/##/####"
        Me.mskSignDate.Name = "mskSignDate"
        Me.mskSignDate.Size = New System.Drawing.Size(131, 24)
        Me.mskSignDate.TabIndex = 412
        '
        'txtPRPlace
        '
        Me.txtPRPlace.Location = New System.Drawing.Point(545, 219)
        Me.txtPRPlace.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRPlace.Name = "txtPRPlace"
        Me.txtPRPlace.Size = New System.Drawing.Size(284, 24)
        Me.txtPRPlace.TabIndex = 411
        '
        'txtPRPhone
        '
        Me.txtPRPhone.Location = New System.Drawing.Point(545, 192)
        Me.txtPRPhone.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRPhone.Name = "txtPRPhone"
        Me.txtPRPhone.Size = New System.Drawing.Size(284, 24)
        Me.txtPRPhone.TabIndex = 410
        '
        'txtPRSTDCode
        '
        Me.txtPRSTDCode.Location = New System.Drawing.Point(263, 192)
        Me.txtPRSTDCode.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRSTDCode.Name = "txtPRSTDCode"
        Me.txtPRSTDCode.Size = New System.Drawing.Size(132, 24)
        Me.txtPRSTDCode.TabIndex = 409
        '
        'txtPREmail
        '
        Me.txtPREmail.Location = New System.Drawing.Point(263, 165)
        Me.txtPREmail.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPREmail.Name = "txtPREmail"
        Me.txtPREmail.Size = New System.Drawing.Size(567, 24)
        Me.txtPREmail.TabIndex = 408
        '
        'txtPRAddress
        '
        Me.txtPRAddress.Location = New System.Drawing.Point(263, 113)
        Me.txtPRAddress.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRAddress.Multiline = True
        Me.txtPRAddress.Name = "txtPRAddress"
        Me.txtPRAddress.Size = New System.Drawing.Size(565, 50)
        Me.txtPRAddress.TabIndex = 407
        '
        'txtPRPAN
        '
        Me.txtPRPAN.Location = New System.Drawing.Point(263, 86)
        Me.txtPRPAN.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRPAN.Name = "txtPRPAN"
        Me.txtPRPAN.Size = New System.Drawing.Size(565, 24)
        Me.txtPRPAN.TabIndex = 406
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(9, 251)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(124, 20)
        Me.Label15.TabIndex = 405
        Me.Label15.Text = "Date of Signing"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(445, 223)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(51, 20)
        Me.Label14.TabIndex = 404
        Me.Label14.Text = "Place"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(445, 194)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(86, 20)
        Me.Label13.TabIndex = 403
        Me.Label13.Text = "Telephone"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(9, 194)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(87, 20)
        Me.Label12.TabIndex = 402
        Me.Label12.Text = "STD Code"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(9, 167)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(51, 20)
        Me.Label11.TabIndex = 401
        Me.Label11.Text = "Email"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(9, 128)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(71, 20)
        Me.Label10.TabIndex = 400
        Me.Label10.Text = "Address"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(9, 89)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(217, 20)
        Me.Label9.TabIndex = 399
        Me.Label9.Text = "PAN of Person Responsible"
        '
        'btnFillFromMaster
        '
        Me.btnFillFromMaster.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFillFromMaster.ForeColor = System.Drawing.Color.Black
        Me.btnFillFromMaster.Location = New System.Drawing.Point(261, 28)
        Me.btnFillFromMaster.Margin = New System.Windows.Forms.Padding(4)
        Me.btnFillFromMaster.Name = "btnFillFromMaster"
        Me.btnFillFromMaster.Size = New System.Drawing.Size(568, 31)
        Me.btnFillFromMaster.TabIndex = 398
        Me.btnFillFromMaster.Text = "Fill From Master"
        Me.btnFillFromMaster.UseVisualStyleBackColor = True
        '
        'txtPRName
        '
        Me.txtPRName.Location = New System.Drawing.Point(263, 59)
        Me.txtPRName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRName.Name = "txtPRName"
        Me.txtPRName.Size = New System.Drawing.Size(565, 24)
        Me.txtPRName.TabIndex = 397
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(8, 58)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(227, 20)
        Me.Label8.TabIndex = 396
        Me.Label8.Text = "Name of Person Responsible"
        '
        'btnAuthorizePerson
        '
        Me.btnAuthorizePerson.BackColor = System.Drawing.Color.Transparent
        Me.btnAuthorizePerson.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnAuthorizePerson.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAuthorizePerson.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAuthorizePerson.ForeColor = System.Drawing.Color.Black
        Me.btnAuthorizePerson.Location = New System.Drawing.Point(533, 41)
        Me.btnAuthorizePerson.Margin = New System.Windows.Forms.Padding(4)
        Me.btnAuthorizePerson.Name = "btnAuthorizePerson"
        Me.btnAuthorizePerson.Size = New System.Drawing.Size(325, 32)
        Me.btnAuthorizePerson.TabIndex = 403
        Me.btnAuthorizePerson.Text = "Deductor Authorize Person for 15H Export"
        Me.btnAuthorizePerson.UseVisualStyleBackColor = False
        '
        'btnBrowse
        '
        Me.btnBrowse.BackColor = System.Drawing.Color.Transparent
        Me.btnBrowse.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnBrowse.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrowse.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBrowse.ForeColor = System.Drawing.Color.Black
        Me.btnBrowse.Location = New System.Drawing.Point(453, 41)
        Me.btnBrowse.Margin = New System.Windows.Forms.Padding(4)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(79, 32)
        Me.btnBrowse.TabIndex = 402
        Me.btnBrowse.Text = "&Browse"
        Me.btnBrowse.UseVisualStyleBackColor = False
        '
        'txtExportPath
        '
        Me.txtExportPath.Location = New System.Drawing.Point(192, 43)
        Me.txtExportPath.Margin = New System.Windows.Forms.Padding(4)
        Me.txtExportPath.Name = "txtExportPath"
        Me.txtExportPath.Size = New System.Drawing.Size(257, 26)
        Me.txtExportPath.TabIndex = 401
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(3, 44)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(175, 20)
        Me.Label7.TabIndex = 400
        Me.Label7.Text = "Bulk Export 15H Path:"
        '
        'btnExport15H
        '
        Me.btnExport15H.BackColor = System.Drawing.Color.Transparent
        Me.btnExport15H.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnExport15H.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExport15H.Image = CType(resources.GetObject("btnExport15H.Image"), System.Drawing.Image)
        Me.btnExport15H.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExport15H.Location = New System.Drawing.Point(890, 41)
        Me.btnExport15H.Margin = New System.Windows.Forms.Padding(4)
        Me.btnExport15H.Name = "btnExport15H"
        Me.btnExport15H.Size = New System.Drawing.Size(173, 31)
        Me.btnExport15H.TabIndex = 399
        Me.btnExport15H.Text = "Bulk Export 15H"
        Me.btnExport15H.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnExport15H.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 11)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(219, 20)
        Me.Label1.TabIndex = 32
        Me.Label1.Text = "Deductor / Collector Name :"
        '
        'cboPANList
        '
        Me.cboPANList.FormattingEnabled = True
        Me.cboPANList.Items.AddRange(New Object() {"Deductee Master", "Assessee Index", "Previous Quarter"})
        Me.cboPANList.Location = New System.Drawing.Point(1077, 7)
        Me.cboPANList.Margin = New System.Windows.Forms.Padding(4)
        Me.cboPANList.Name = "cboPANList"
        Me.cboPANList.Size = New System.Drawing.Size(215, 28)
        Me.cboPANList.TabIndex = 11
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.BackColor = System.Drawing.Color.Transparent
        Me.Label66.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.Location = New System.Drawing.Point(892, 11)
        Me.Label66.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(175, 20)
        Me.Label66.TabIndex = 10
        Me.Label66.Text = "Name - PAN List from"
        '
        'sprBasicDetails
        '
        Me.sprBasicDetails.About = "3.0.2004.2005"
        Me.sprBasicDetails.AccessibleDescription = "sprBasicDetails, Sheet1, Row 0, Column 0, "
        Me.sprBasicDetails.BackColor = System.Drawing.Color.Transparent
        Me.sprBasicDetails.ClipboardOptions = CType(FarPoint.Win.Spread.ClipboardOptions.NoHeaders, FarPoint.Win.Spread.ClipboardOptions)
        Me.sprBasicDetails.ContextMenuStrip = Me.ContextMenuBasic
        Me.sprBasicDetails.EditModeReplace = True
        Me.sprBasicDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprBasicDetails.Location = New System.Drawing.Point(4, 101)
        Me.sprBasicDetails.Margin = New System.Windows.Forms.Padding(4)
        Me.sprBasicDetails.Name = "sprBasicDetails"
        Me.sprBasicDetails.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprBasicDetails.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprBasicDetails_Sheet1})
        Me.sprBasicDetails.Size = New System.Drawing.Size(1292, 528)
        Me.sprBasicDetails.TabIndex = 9
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprBasicDetails.TextTipAppearance = TipAppearance1
        Me.sprBasicDetails.VisualStyles = FarPoint.Win.VisualStyles.Off
        '
        'ContextMenuBasic
        '
        Me.ContextMenuBasic.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuBasic.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeleteRow, Me.DeleteBulkRow, Me.InsertRow, Me.Preview15HForSelectedRecordSingleToolStripMenuItem, Me.Print15HForSelectedRecordSingleToolStripMenuItem, Me.ExportToExcelToolStripMenuItem})
        Me.ContextMenuBasic.Name = "ContextMenuStrip1"
        Me.ContextMenuBasic.Size = New System.Drawing.Size(351, 148)
        '
        'DeleteRow
        '
        Me.DeleteRow.Name = "DeleteRow"
        Me.DeleteRow.Size = New System.Drawing.Size(350, 24)
        Me.DeleteRow.Text = "Delete Single Row"
        '
        'DeleteBulkRow
        '
        Me.DeleteBulkRow.Name = "DeleteBulkRow"
        Me.DeleteBulkRow.Size = New System.Drawing.Size(350, 24)
        Me.DeleteBulkRow.Text = "Delete Bulk Row"
        '
        'InsertRow
        '
        Me.InsertRow.Name = "InsertRow"
        Me.InsertRow.Size = New System.Drawing.Size(350, 24)
        Me.InsertRow.Text = "Insert Row"
        '
        'Preview15HForSelectedRecordSingleToolStripMenuItem
        '
        Me.Preview15HForSelectedRecordSingleToolStripMenuItem.Name = "Preview15HForSelectedRecordSingleToolStripMenuItem"
        Me.Preview15HForSelectedRecordSingleToolStripMenuItem.Size = New System.Drawing.Size(350, 24)
        Me.Preview15HForSelectedRecordSingleToolStripMenuItem.Text = "Preview 15H for Selected Record (Single)"
        '
        'Print15HForSelectedRecordSingleToolStripMenuItem
        '
        Me.Print15HForSelectedRecordSingleToolStripMenuItem.Name = "Print15HForSelectedRecordSingleToolStripMenuItem"
        Me.Print15HForSelectedRecordSingleToolStripMenuItem.Size = New System.Drawing.Size(350, 24)
        Me.Print15HForSelectedRecordSingleToolStripMenuItem.Text = "Print 15H for Selected Record (Single)"
        '
        'ExportToExcelToolStripMenuItem
        '
        Me.ExportToExcelToolStripMenuItem.Name = "ExportToExcelToolStripMenuItem"
        Me.ExportToExcelToolStripMenuItem.Size = New System.Drawing.Size(350, 24)
        Me.ExportToExcelToolStripMenuItem.Text = "Export to Excel"
        '
        'sprBasicDetails_Sheet1
        '
        Me.sprBasicDetails_Sheet1.Reset()
        Me.sprBasicDetails_Sheet1.SheetName = "Sheet1"
        Me.sprBasicDetails_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprBasicDetails_Sheet1.ColumnCount = 31
        Me.sprBasicDetails_Sheet1.ColumnHeader.RowCount = 3
        Me.sprBasicDetails_Sheet1.RowCount = 20
        Me.sprBasicDetails_Sheet1.Cells.Get(0, 4).Value = ""
        Me.sprBasicDetails_Sheet1.ColumnHeader.AutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
        Me.sprBasicDetails_Sheet1.ColumnHeader.Cells.Get(0, 0).RowSpan = 2
        Me.sprBasicDetails_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "ID"
        Me.sprBasicDetails_Sheet1.ColumnHeader.Cells.Get(0, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprBasicDetails_Sheet1.ColumnHeader.Cells.Get(0, 1).RowSpan = 2
        Me.sprBasicDetails_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Record Type (For Revised) / Revision Mode"
        Me.sprBasicDetails_Sheet1.ColumnHeader.Cells.Get(0, 2).RowSpan = 2
        Me.sprBasicDetails_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "S.No. for Unique Identification Number (Unique within FY) *"
        Me.sprBasicDetails_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Unique Identification Number eg. (H+9 digit number+FY 6 digit+TAN like H00000000" &
    "1201516NGPC77777A)"
        Me.sprBasicDetails_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Name of the Assessee"
        Me.sprBasicDetails_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Assessee PAN"
        Me.sprBasicDetails_Sheet1.ColumnHeader.Cells.Get(0, 6).RowSpan = 2
        Me.sprBasicDetails_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "Date of Birth (dd/MM/yyyy) *"
        Me.sprBasicDetails_Sheet1.ColumnHeader.Cells.Get(0, 7).RowSpan = 2
        Me.sprBasicDetails_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "Aadhar No"
        Me.sprBasicDetails_Sheet1.ColumnHeader.Cells.Get(0, 8).RowSpan = 2
        Me.sprBasicDetails_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "Previous Year (Declaration is being made) *"
        Me.sprBasicDetails_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "Flat / Door / Block No *"
        Me.sprBasicDetails_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "Road / Street / Land"
        Me.sprBasicDetails_Sheet1.ColumnHeader.Cells.Get(0, 11).RowSpan = 2
        Me.sprBasicDetails_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "Name of Premises"
        Me.sprBasicDetails_Sheet1.ColumnHeader.Cells.Get(0, 11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprBasicDetails_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "Area / Locality *"
        Me.sprBasicDetails_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "Town / City / District *"
        Me.sprBasicDetails_Sheet1.ColumnHeader.Cells.Get(0, 14).Value = "PIN"
        Me.sprBasicDetails_Sheet1.ColumnHeader.Cells.Get(0, 15).RowSpan = 2
        Me.sprBasicDetails_Sheet1.ColumnHeader.Cells.Get(0, 15).Value = "Post Office"
        Me.sprBasicDetails_Sheet1.ColumnHeader.Cells.Get(0, 16).RowSpan = 2
        Me.sprBasicDetails_Sheet1.ColumnHeader.Cells.Get(0, 16).Value = "State *"
        Me.sprBasicDetails_Sheet1.ColumnHeader.Cells.Get(0, 17).RowSpan = 2
        Me.sprBasicDetails_Sheet1.ColumnHeader.Cells.Get(0, 17).Value = "Country"
        Me.sprBasicDetails_Sheet1.ColumnHeader.Cells.Get(0, 18).Value = "Email *"
        Me.sprBasicDetails_Sheet1.ColumnHeader.Cells.Get(0, 19).RowSpan = 2
        Me.sprBasicDetails_Sheet1.ColumnHeader.Cells.Get(0, 19).Value = "STD Code"
        Me.sprBasicDetails_Sheet1.ColumnHeader.Cells.Get(0, 20).RowSpan = 2
        Me.sprBasicDetails_Sheet1.ColumnHeader.Cells.Get(0, 20).Value = "TelePhone No"
        Me.sprBasicDetails_Sheet1.ColumnHeader.Cells.Get(0, 21).Value = "Mobile No *"
        Me.sprBasicDetails_Sheet1.ColumnHeader.Cells.Get(0, 22).RowSpan = 2
        Me.sprBasicDetails_Sheet1.ColumnHeader.Cells.Get(0, 22).Value = "Wheteher  Assessed to Tax under the Income Tax act, 1961 *"
        Me.sprBasicDetails_Sheet1.ColumnHeader.Cells.Get(0, 23).RowSpan = 2
        Me.sprBasicDetails_Sheet1.ColumnHeader.Cells.Get(0, 23).Value = "If yes, latest assesseement for which assessed"
        Me.sprBasicDetails_Sheet1.ColumnHeader.Cells.Get(0, 24).RowSpan = 2
        Me.sprBasicDetails_Sheet1.ColumnHeader.Cells.Get(0, 24).Value = "Estimate income for which this declaration is made *"
        Me.sprBasicDetails_Sheet1.ColumnHeader.Cells.Get(0, 25).RowSpan = 2
        Me.sprBasicDetails_Sheet1.ColumnHeader.Cells.Get(0, 25).Value = "Estimated Total Income of the P.Y.(including income for which this declaration is" &
    " made) *"
        Me.sprBasicDetails_Sheet1.ColumnHeader.Cells.Get(0, 26).ColumnSpan = 2
        Me.sprBasicDetails_Sheet1.ColumnHeader.Cells.Get(0, 26).Value = "Details of Form No 15H other than this form filed during the previous year,if an" &
    "y"
        Me.sprBasicDetails_Sheet1.ColumnHeader.Cells.Get(0, 28).Value = "Date on which declaration is received (DD/MM/YYYY) *"
        Me.sprBasicDetails_Sheet1.ColumnHeader.Cells.Get(0, 29).RowSpan = 2
        Me.sprBasicDetails_Sheet1.ColumnHeader.Cells.Get(0, 29).Value = "Amount of income paid *"
        Me.sprBasicDetails_Sheet1.ColumnHeader.Cells.Get(0, 30).Value = "Date on which income has been paid / credited (DD/MM/YYYY) *"
        Me.sprBasicDetails_Sheet1.ColumnHeader.Cells.Get(1, 2).Value = " "
        Me.sprBasicDetails_Sheet1.ColumnHeader.Cells.Get(1, 3).Value = " *"
        Me.sprBasicDetails_Sheet1.ColumnHeader.Cells.Get(1, 4).Value = " *"
        Me.sprBasicDetails_Sheet1.ColumnHeader.Cells.Get(1, 5).Value = " *"
        Me.sprBasicDetails_Sheet1.ColumnHeader.Cells.Get(1, 26).ForeColor = System.Drawing.SystemColors.ControlText
        Me.sprBasicDetails_Sheet1.ColumnHeader.Cells.Get(1, 26).Value = "Total No. of Form 15H filed"
        Me.sprBasicDetails_Sheet1.ColumnHeader.Cells.Get(1, 27).Value = "Aggregate amount of income for which Form No 15H filed"
        Me.sprBasicDetails_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprBasicDetails_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprBasicDetails_Sheet1.ColumnHeader.Rows.Get(0).Height = 89.0!
        Me.sprBasicDetails_Sheet1.ColumnHeader.Rows.Get(1).Height = 49.0!
        NumberCellType1.DecimalPlaces = 0
        NumberCellType1.MaximumValue = 99999999999999.0R
        NumberCellType1.MinimumValue = 0R
        Me.sprBasicDetails_Sheet1.Columns.Get(0).CellType = NumberCellType1
        Me.sprBasicDetails_Sheet1.Columns.Get(0).Locked = True
        Me.sprBasicDetails_Sheet1.Columns.Get(0).Width = 103.0!
        ComboBoxCellType1.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType1.Items = New String() {"Addition", "Deletion", "Updation"}
        Me.sprBasicDetails_Sheet1.Columns.Get(1).CellType = ComboBoxCellType1
        Me.sprBasicDetails_Sheet1.Columns.Get(1).Locked = False
        Me.sprBasicDetails_Sheet1.Columns.Get(1).Width = 103.0!
        NumberCellType2.DecimalPlaces = 0
        NumberCellType2.MaximumValue = 999999999R
        NumberCellType2.MinimumValue = 0R
        Me.sprBasicDetails_Sheet1.Columns.Get(2).CellType = NumberCellType2
        Me.sprBasicDetails_Sheet1.Columns.Get(2).Width = 103.0!
        Me.sprBasicDetails_Sheet1.Columns.Get(3).AllowAutoFilter = True
        Me.sprBasicDetails_Sheet1.Columns.Get(3).AllowAutoSort = True
        TextCellType1.MaxLength = 125
        TextCellType1.WordWrap = True
        Me.sprBasicDetails_Sheet1.Columns.Get(3).CellType = TextCellType1
        Me.sprBasicDetails_Sheet1.Columns.Get(3).Locked = True
        Me.sprBasicDetails_Sheet1.Columns.Get(3).Width = 204.0!
        Me.sprBasicDetails_Sheet1.Columns.Get(4).AllowAutoFilter = True
        Me.sprBasicDetails_Sheet1.Columns.Get(4).AllowAutoSort = True
        ComboBoxCellType2.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType2.Editable = True
        ComboBoxCellType2.ListWidth = 0
        ComboBoxCellType2.MaxLength = 500
        Me.sprBasicDetails_Sheet1.Columns.Get(4).CellType = ComboBoxCellType2
        Me.sprBasicDetails_Sheet1.Columns.Get(4).Width = 103.0!
        Me.sprBasicDetails_Sheet1.Columns.Get(5).AllowAutoFilter = True
        Me.sprBasicDetails_Sheet1.Columns.Get(5).AllowAutoSort = True
        MaskCellType1.CustomMaskCharacters = New String() {"", "", "", "", "", "", "", "", "", ""}
        MaskCellType1.Mask = "UUUUU####U"
        Me.sprBasicDetails_Sheet1.Columns.Get(5).CellType = MaskCellType1
        Me.sprBasicDetails_Sheet1.Columns.Get(5).Width = 103.0!
        Me.sprBasicDetails_Sheet1.Columns.Get(6).AllowAutoFilter = True
        Me.sprBasicDetails_Sheet1.Columns.Get(6).AllowAutoSort = True
        MaskCellType2.CustomMaskCharacters = New String() {"", "", "", "", "", "", "", "", "", ""}
        MaskCellType2.Mask = "##/##/####"
        Me.sprBasicDetails_Sheet1.Columns.Get(6).CellType = MaskCellType2
        Me.sprBasicDetails_Sheet1.Columns.Get(6).Width = 103.0!
        TextCellType2.MaxLength = 12
        Me.sprBasicDetails_Sheet1.Columns.Get(7).CellType = TextCellType2
        Me.sprBasicDetails_Sheet1.Columns.Get(7).Width = 96.0!
        ComboBoxCellType3.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType3.Items = New String() {"2010-11", "2011-12", "2012-13", "2013-14", "2014-15", "2015-16", "2016-17", "2017-18", "2018-19", "2019-20", "2020-21"}
        ComboBoxCellType3.ListWidth = 0
        ComboBoxCellType3.MaxDrop = 15
        Me.sprBasicDetails_Sheet1.Columns.Get(8).CellType = ComboBoxCellType3
        Me.sprBasicDetails_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprBasicDetails_Sheet1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprBasicDetails_Sheet1.Columns.Get(8).Width = 103.0!
        Me.sprBasicDetails_Sheet1.Columns.Get(9).AllowAutoFilter = True
        TextCellType3.MaxLength = 500
        TextCellType3.WordWrap = True
        Me.sprBasicDetails_Sheet1.Columns.Get(9).CellType = TextCellType3
        Me.sprBasicDetails_Sheet1.Columns.Get(9).Width = 103.0!
        Me.sprBasicDetails_Sheet1.Columns.Get(10).AllowAutoFilter = True
        TextCellType4.MaxLength = 500
        TextCellType4.WordWrap = True
        Me.sprBasicDetails_Sheet1.Columns.Get(10).CellType = TextCellType4
        Me.sprBasicDetails_Sheet1.Columns.Get(10).Width = 103.0!
        Me.sprBasicDetails_Sheet1.Columns.Get(11).AllowAutoFilter = True
        TextCellType5.MaxLength = 500
        TextCellType5.WordWrap = True
        Me.sprBasicDetails_Sheet1.Columns.Get(11).CellType = TextCellType5
        Me.sprBasicDetails_Sheet1.Columns.Get(11).Width = 103.0!
        Me.sprBasicDetails_Sheet1.Columns.Get(12).AllowAutoFilter = True
        TextCellType6.MaxLength = 500
        TextCellType6.WordWrap = True
        Me.sprBasicDetails_Sheet1.Columns.Get(12).CellType = TextCellType6
        Me.sprBasicDetails_Sheet1.Columns.Get(12).Width = 103.0!
        Me.sprBasicDetails_Sheet1.Columns.Get(13).AllowAutoFilter = True
        TextCellType7.MaxLength = 500
        TextCellType7.WordWrap = True
        Me.sprBasicDetails_Sheet1.Columns.Get(13).CellType = TextCellType7
        Me.sprBasicDetails_Sheet1.Columns.Get(13).Width = 103.0!
        Me.sprBasicDetails_Sheet1.Columns.Get(14).Width = 113.0!
        Me.sprBasicDetails_Sheet1.Columns.Get(15).Width = 105.0!
        Me.sprBasicDetails_Sheet1.Columns.Get(16).AllowAutoFilter = True
        ComboBoxCellType4.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType4.Items = New String() {" Andaman and Nicobar islands", " Andhra Pradesh", "Arunachal Pradesh", "Assam", "Bihar", "Chandigarh", "Dadra Nagar and Haveli", "Daman and Diu", "Delhi", "Goa", "Gujarat", "Haryana", "Himachal Pradesh", "Jammu and Kashmir", "Karnataka", "Kerala", "Ladakh", "Lakshadweep", "Madhya Pradesh", "Maharashtra", "Manipur", "Meghalaya", "Mizoram", "Nagaland", "Orissa", "Pondicherry", "Punjab", "Rajasthan", "Sikkim", "Tamil Nadu", "Tripura", "Uttar Pradesh", "West Bengal", "Chattisgarh", "Uttaranchal", "Jharkhand", "Telangana", "Foreign", "Odisha"}
        ComboBoxCellType4.ListWidth = 0
        ComboBoxCellType4.MaxDrop = 15
        Me.sprBasicDetails_Sheet1.Columns.Get(16).CellType = ComboBoxCellType4
        Me.sprBasicDetails_Sheet1.Columns.Get(16).Width = 103.0!
        Me.sprBasicDetails_Sheet1.Columns.Get(17).AllowAutoFilter = True
        Me.sprBasicDetails_Sheet1.Columns.Get(17).CellType = TextCellType8
        Me.sprBasicDetails_Sheet1.Columns.Get(17).Width = 103.0!
        Me.sprBasicDetails_Sheet1.Columns.Get(18).AllowAutoFilter = True
        Me.sprBasicDetails_Sheet1.Columns.Get(18).Width = 103.0!
        Me.sprBasicDetails_Sheet1.Columns.Get(19).AllowAutoFilter = True
        Me.sprBasicDetails_Sheet1.Columns.Get(19).CellType = TextCellType9
        Me.sprBasicDetails_Sheet1.Columns.Get(19).Width = 103.0!
        Me.sprBasicDetails_Sheet1.Columns.Get(20).AllowAutoFilter = True
        Me.sprBasicDetails_Sheet1.Columns.Get(20).CellType = TextCellType10
        Me.sprBasicDetails_Sheet1.Columns.Get(20).Width = 103.0!
        Me.sprBasicDetails_Sheet1.Columns.Get(21).AllowAutoFilter = True
        Me.sprBasicDetails_Sheet1.Columns.Get(21).CellType = TextCellType11
        Me.sprBasicDetails_Sheet1.Columns.Get(21).Width = 103.0!
        ComboBoxCellType5.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType5.Items = New String() {"Yes", "No"}
        Me.sprBasicDetails_Sheet1.Columns.Get(22).CellType = ComboBoxCellType5
        Me.sprBasicDetails_Sheet1.Columns.Get(22).Width = 103.0!
        ComboBoxCellType6.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType6.Items = New String() {"2009-10", "2010-11", "2011-12", "2012-13", "2013-14", "2014-15", "2015-16", "2016-17", "2017-18", "2018-19", "2019-20", "2020-21"}
        ComboBoxCellType6.ListWidth = 0
        ComboBoxCellType6.MaxDrop = 15
        Me.sprBasicDetails_Sheet1.Columns.Get(23).CellType = ComboBoxCellType6
        Me.sprBasicDetails_Sheet1.Columns.Get(23).Width = 103.0!
        NumberCellType3.DecimalPlaces = 0
        NumberCellType3.MaximumValue = 99999999999999.0R
        NumberCellType3.MinimumValue = -99999999999999.0R
        Me.sprBasicDetails_Sheet1.Columns.Get(24).CellType = NumberCellType3
        Me.sprBasicDetails_Sheet1.Columns.Get(24).Width = 103.0!
        NumberCellType4.DecimalPlaces = 0
        NumberCellType4.MaximumValue = 99999999999999.0R
        NumberCellType4.MinimumValue = -99999999999999.0R
        Me.sprBasicDetails_Sheet1.Columns.Get(25).CellType = NumberCellType4
        Me.sprBasicDetails_Sheet1.Columns.Get(25).Width = 103.0!
        NumberCellType5.DecimalPlaces = 0
        NumberCellType5.MaximumValue = 99999999999999.0R
        NumberCellType5.MinimumValue = -99999999999999.0R
        Me.sprBasicDetails_Sheet1.Columns.Get(26).CellType = NumberCellType5
        Me.sprBasicDetails_Sheet1.Columns.Get(26).Width = 103.0!
        NumberCellType6.DecimalPlaces = 0
        NumberCellType6.MaximumValue = 99999999999999.0R
        NumberCellType6.MinimumValue = -99999999999999.0R
        Me.sprBasicDetails_Sheet1.Columns.Get(27).CellType = NumberCellType6
        Me.sprBasicDetails_Sheet1.Columns.Get(27).Width = 103.0!
        Me.sprBasicDetails_Sheet1.Columns.Get(28).AllowAutoFilter = True
        MaskCellType3.CustomMaskCharacters = New String() {"", "", "", "", "", "", "", "", "", ""}
        MaskCellType3.Mask = "##/##/####"
        Me.sprBasicDetails_Sheet1.Columns.Get(28).CellType = MaskCellType3
        Me.sprBasicDetails_Sheet1.Columns.Get(28).Width = 123.0!
        Me.sprBasicDetails_Sheet1.Columns.Get(29).AllowAutoFilter = True
        NumberCellType7.DecimalPlaces = 0
        NumberCellType7.MaximumValue = 99999999999999.0R
        NumberCellType7.MinimumValue = -99999999999999.0R
        Me.sprBasicDetails_Sheet1.Columns.Get(29).CellType = NumberCellType7
        Me.sprBasicDetails_Sheet1.Columns.Get(29).Width = 103.0!
        Me.sprBasicDetails_Sheet1.Columns.Get(30).AllowAutoFilter = True
        MaskCellType4.CustomMaskCharacters = New String() {"", "", "", "", "", "", "", "", "", ""}
        MaskCellType4.Mask = "##/##/####"
        Me.sprBasicDetails_Sheet1.Columns.Get(30).CellType = MaskCellType4
        Me.sprBasicDetails_Sheet1.Columns.Get(30).Width = 134.0!
        Me.sprBasicDetails_Sheet1.DataAutoCellTypes = False
        Me.sprBasicDetails_Sheet1.DataAutoHeadings = False
        Me.sprBasicDetails_Sheet1.DataAutoSizeColumns = False
        Me.sprBasicDetails_Sheet1.FrozenColumnCount = 3
        Me.sprBasicDetails_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprBasicDetails_Sheet1.LockBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprBasicDetails_Sheet1.PrintInfo.Footer = ""
        Me.sprBasicDetails_Sheet1.PrintInfo.Header = ""
        Me.sprBasicDetails_Sheet1.PrintInfo.JobName = ""
        Me.sprBasicDetails_Sheet1.PrintInfo.Preview = True
        Me.sprBasicDetails_Sheet1.PrintInfo.Printer = ""
        Me.sprBasicDetails_Sheet1.PrintInfo.UseSmartPrint = True
        Me.sprBasicDetails_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprBasicDetails_Sheet1.RowHeader.Columns.Get(0).Width = 36.0!
        Me.sprBasicDetails_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprBasicDetails_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprBasicDetails_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprBasicDetails_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprBasicDetails_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        Me.sprBasicDetails.SetViewportLeftColumn(0, 0, 3)
        Me.sprBasicDetails.SetActiveViewport(0, 0, -1)
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.pnlIncomeDetails)
        Me.TabPage2.Location = New System.Drawing.Point(4, 32)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage2.Size = New System.Drawing.Size(1359, 651)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Income Details"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'pnlIncomeDetails
        '
        Me.pnlIncomeDetails.BackColor = System.Drawing.Color.Transparent
        Me.pnlIncomeDetails.Controls.Add(Me.btnImportTabDelimitedIncomeDetails)
        Me.pnlIncomeDetails.Controls.Add(Me.sprIncomeDetails)
        Me.pnlIncomeDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlIncomeDetails.Location = New System.Drawing.Point(4, 4)
        Me.pnlIncomeDetails.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlIncomeDetails.Name = "pnlIncomeDetails"
        Me.pnlIncomeDetails.Size = New System.Drawing.Size(1351, 643)
        Me.pnlIncomeDetails.TabIndex = 11
        '
        'btnImportTabDelimitedIncomeDetails
        '
        Me.btnImportTabDelimitedIncomeDetails.BackColor = System.Drawing.Color.Transparent
        Me.btnImportTabDelimitedIncomeDetails.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnImportTabDelimitedIncomeDetails.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnImportTabDelimitedIncomeDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImportTabDelimitedIncomeDetails.ForeColor = System.Drawing.Color.Black
        Me.btnImportTabDelimitedIncomeDetails.Location = New System.Drawing.Point(7, 4)
        Me.btnImportTabDelimitedIncomeDetails.Margin = New System.Windows.Forms.Padding(4)
        Me.btnImportTabDelimitedIncomeDetails.Name = "btnImportTabDelimitedIncomeDetails"
        Me.btnImportTabDelimitedIncomeDetails.Size = New System.Drawing.Size(223, 32)
        Me.btnImportTabDelimitedIncomeDetails.TabIndex = 402
        Me.btnImportTabDelimitedIncomeDetails.Text = "Import Tab Delimited File"
        Me.btnImportTabDelimitedIncomeDetails.UseVisualStyleBackColor = False
        '
        'sprIncomeDetails
        '
        Me.sprIncomeDetails.About = "3.0.2004.2005"
        Me.sprIncomeDetails.AccessibleDescription = "sprIncomeDetails, Sheet1, Row 0, Column 0, "
        Me.sprIncomeDetails.BackColor = System.Drawing.Color.Transparent
        Me.sprIncomeDetails.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprIncomeDetails.ClipboardOptions = CType(FarPoint.Win.Spread.ClipboardOptions.NoHeaders, FarPoint.Win.Spread.ClipboardOptions)
        Me.sprIncomeDetails.ContextMenuStrip = Me.ContextMenuIncome
        Me.sprIncomeDetails.EditModeReplace = True
        Me.sprIncomeDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprIncomeDetails.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprIncomeDetails.Location = New System.Drawing.Point(7, 37)
        Me.sprIncomeDetails.Margin = New System.Windows.Forms.Padding(4)
        Me.sprIncomeDetails.Name = "sprIncomeDetails"
        Me.sprIncomeDetails.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprIncomeDetails.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprIncomeDetails_Sheet1})
        Me.sprIncomeDetails.Size = New System.Drawing.Size(1309, 590)
        Me.sprIncomeDetails.TabIndex = 10
        TipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprIncomeDetails.TextTipAppearance = TipAppearance2
        Me.sprIncomeDetails.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprIncomeDetails.VisualStyles = FarPoint.Win.VisualStyles.Off
        '
        'ContextMenuIncome
        '
        Me.ContextMenuIncome.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuIncome.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeleteIncomeRows, Me.DeleteBulkIncomeRow, Me.InsertIncomeRow, Me.ExportToExcelToolStripMenuItem1})
        Me.ContextMenuIncome.Name = "ContextMenuStrip1"
        Me.ContextMenuIncome.Size = New System.Drawing.Size(201, 100)
        '
        'DeleteIncomeRows
        '
        Me.DeleteIncomeRows.Name = "DeleteIncomeRows"
        Me.DeleteIncomeRows.Size = New System.Drawing.Size(200, 24)
        Me.DeleteIncomeRows.Text = "Delete Single Row"
        '
        'DeleteBulkIncomeRow
        '
        Me.DeleteBulkIncomeRow.Name = "DeleteBulkIncomeRow"
        Me.DeleteBulkIncomeRow.Size = New System.Drawing.Size(200, 24)
        Me.DeleteBulkIncomeRow.Text = "Delete Bulk Row"
        '
        'InsertIncomeRow
        '
        Me.InsertIncomeRow.Name = "InsertIncomeRow"
        Me.InsertIncomeRow.Size = New System.Drawing.Size(200, 24)
        Me.InsertIncomeRow.Text = "Insert Row"
        '
        'ExportToExcelToolStripMenuItem1
        '
        Me.ExportToExcelToolStripMenuItem1.Name = "ExportToExcelToolStripMenuItem1"
        Me.ExportToExcelToolStripMenuItem1.Size = New System.Drawing.Size(200, 24)
        Me.ExportToExcelToolStripMenuItem1.Text = "Export to Excel"
        '
        'sprIncomeDetails_Sheet1
        '
        Me.sprIncomeDetails_Sheet1.Reset()
        Me.sprIncomeDetails_Sheet1.SheetName = "Sheet1"
        Me.sprIncomeDetails_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprIncomeDetails_Sheet1.ColumnCount = 7
        Me.sprIncomeDetails_Sheet1.RowCount = 5
        Me.sprIncomeDetails_Sheet1.Cells.Get(0, 1).Value = "H999999999201516ABCD99999Z"
        Me.sprIncomeDetails_Sheet1.Cells.Get(0, 4).Value = ""
        Me.sprIncomeDetails_Sheet1.ColumnHeader.Cells.Get(0, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprIncomeDetails_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "ID"
        Me.sprIncomeDetails_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Unique Identification No *"
        Me.sprIncomeDetails_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Name"
        Me.sprIncomeDetails_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Identification No of relevant investment/account ,etc *"
        Me.sprIncomeDetails_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Section under which tax is deductible *"
        Me.sprIncomeDetails_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Nature of Income *"
        Me.sprIncomeDetails_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "Amount of Income"
        Me.sprIncomeDetails_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprIncomeDetails_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprIncomeDetails_Sheet1.ColumnHeader.Rows.Get(0).Height = 46.0!
        Me.sprIncomeDetails_Sheet1.Columns.Get(0).Label = "ID"
        Me.sprIncomeDetails_Sheet1.Columns.Get(0).Locked = True
        Me.sprIncomeDetails_Sheet1.Columns.Get(0).Width = 0.0!
        Me.sprIncomeDetails_Sheet1.Columns.Get(1).AllowAutoFilter = True
        Me.sprIncomeDetails_Sheet1.Columns.Get(1).AllowAutoSort = True
        ComboBoxCellType7.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        Me.sprIncomeDetails_Sheet1.Columns.Get(1).CellType = ComboBoxCellType7
        Me.sprIncomeDetails_Sheet1.Columns.Get(1).Label = "Unique Identification No *"
        Me.sprIncomeDetails_Sheet1.Columns.Get(1).Width = 229.0!
        Me.sprIncomeDetails_Sheet1.Columns.Get(2).AllowAutoFilter = True
        Me.sprIncomeDetails_Sheet1.Columns.Get(2).AllowAutoSort = True
        Me.sprIncomeDetails_Sheet1.Columns.Get(2).Label = "Name"
        Me.sprIncomeDetails_Sheet1.Columns.Get(2).Locked = True
        Me.sprIncomeDetails_Sheet1.Columns.Get(2).Width = 322.0!
        TextCellType12.WordWrap = True
        Me.sprIncomeDetails_Sheet1.Columns.Get(3).CellType = TextCellType12
        Me.sprIncomeDetails_Sheet1.Columns.Get(3).Label = "Identification No of relevant investment/account ,etc *"
        Me.sprIncomeDetails_Sheet1.Columns.Get(3).Width = 167.0!
        Me.sprIncomeDetails_Sheet1.Columns.Get(4).AllowAutoFilter = True
        Me.sprIncomeDetails_Sheet1.Columns.Get(4).AllowAutoSort = True
        ComboBoxCellType8.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType8.Items = New String() {"Sec 192A - Payment of accumulated balance due to an employee", "Sec 193 - Interest on securities", "Sec 194 - Dividends", "Sec 194A - Interest other than Interest on securities", "Sec 194D - Insurance Commission", "Sec 194DA - Payment in respect of life insurance policy", "Sec 194EE - Payments in respect of deposits under National Savings Scheme, etc", "Sec 194-I - Rent", "Sec 194K - Income in respect of units", "Others"}
        ComboBoxCellType8.ListWidth = 0
        ComboBoxCellType8.MaxDrop = 10
        ComboBoxCellType8.MaxLength = 5000
        Me.sprIncomeDetails_Sheet1.Columns.Get(4).CellType = ComboBoxCellType8
        Me.sprIncomeDetails_Sheet1.Columns.Get(4).Label = "Section under which tax is deductible *"
        Me.sprIncomeDetails_Sheet1.Columns.Get(4).Width = 157.0!
        Me.sprIncomeDetails_Sheet1.Columns.Get(5).AllowAutoFilter = True
        Me.sprIncomeDetails_Sheet1.Columns.Get(5).AllowAutoSort = True
        TextCellType13.MaxLength = 500
        TextCellType13.WordWrap = True
        Me.sprIncomeDetails_Sheet1.Columns.Get(5).CellType = TextCellType13
        Me.sprIncomeDetails_Sheet1.Columns.Get(5).Label = "Nature of Income *"
        Me.sprIncomeDetails_Sheet1.Columns.Get(5).Width = 317.0!
        Me.sprIncomeDetails_Sheet1.Columns.Get(6).AllowAutoFilter = True
        Me.sprIncomeDetails_Sheet1.Columns.Get(6).AllowAutoSort = True
        NumberCellType8.DecimalPlaces = 0
        NumberCellType8.MaximumValue = 99999999999999.0R
        NumberCellType8.MinimumValue = -99999999999999.0R
        Me.sprIncomeDetails_Sheet1.Columns.Get(6).CellType = NumberCellType8
        Me.sprIncomeDetails_Sheet1.Columns.Get(6).Label = "Amount of Income"
        Me.sprIncomeDetails_Sheet1.Columns.Get(6).Width = 113.0!
        Me.sprIncomeDetails_Sheet1.DataAutoCellTypes = False
        Me.sprIncomeDetails_Sheet1.DataAutoHeadings = False
        Me.sprIncomeDetails_Sheet1.DataAutoSizeColumns = False
        Me.sprIncomeDetails_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprIncomeDetails_Sheet1.LockBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprIncomeDetails_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprIncomeDetails_Sheet1.RowHeader.Columns.Get(0).Width = 40.0!
        Me.sprIncomeDetails_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprIncomeDetails_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprIncomeDetails_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprIncomeDetails_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprIncomeDetails_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.sprValidation)
        Me.TabPage3.Location = New System.Drawing.Point(4, 32)
        Me.TabPage3.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(1359, 651)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Validation"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'sprValidation
        '
        Me.sprValidation.About = "3.0.2004.2005"
        Me.sprValidation.AccessibleDescription = "sprValidation, Sheet1, Row 0, Column 0, "
        Me.sprValidation.BackColor = System.Drawing.Color.Transparent
        Me.sprValidation.EditModeReplace = True
        Me.sprValidation.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprValidation.Location = New System.Drawing.Point(12, 11)
        Me.sprValidation.Margin = New System.Windows.Forms.Padding(4)
        Me.sprValidation.Name = "sprValidation"
        NamedStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        NamedStyle1.Parent = "DataAreaDefault"
        TextCellType14.MaxLength = 60
        NamedStyle2.CellType = TextCellType14
        NamedStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        NamedStyle2.Parent = "DataAreaDefault"
        NamedStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        NamedStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        NamedStyle3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        NamedStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        TextCellType15.MaxLength = 500
        TextCellType15.Multiline = True
        NamedStyle4.CellType = TextCellType15
        NamedStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        NamedStyle4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        NamedStyle4.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle4.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprValidation.NamedStyles.AddRange(New FarPoint.Win.Spread.NamedStyle() {NamedStyle1, NamedStyle2, NamedStyle3, NamedStyle4})
        Me.sprValidation.RetainSelectionBlock = False
        Me.sprValidation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprValidation.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprValidation_Sheet1})
        Me.sprValidation.Size = New System.Drawing.Size(1297, 642)
        Me.sprValidation.TabIndex = 1
        TipAppearance3.BackColor = System.Drawing.SystemColors.Info
        TipAppearance3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        TipAppearance3.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprValidation.TextTipAppearance = TipAppearance3
        Me.sprValidation.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprValidation.VisualStyles = FarPoint.Win.VisualStyles.Off
        '
        'sprValidation_Sheet1
        '
        Me.sprValidation_Sheet1.Reset()
        Me.sprValidation_Sheet1.SheetName = "Sheet1"
        Me.sprValidation_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprValidation_Sheet1.ColumnCount = 1
        Me.sprValidation_Sheet1.RowCount = 50
        Me.sprValidation_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Validation Error (if any)"
        Me.sprValidation_Sheet1.Columns.Get(0).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprValidation_Sheet1.Columns.Get(0).Label = "Validation Error (if any)"
        Me.sprValidation_Sheet1.Columns.Get(0).Width = 913.0!
        Me.sprValidation_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprValidation_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 300
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ToolTip1.InitialDelay = 300
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 200
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.ToolTip1.ToolTipTitle = "Form 15G Consolidate Statement"
        Me.ToolTip1.UseAnimation = False
        Me.ToolTip1.UseFading = False
        '
        'chkBulkExport
        '
        Me.chkBulkExport.AutoSize = True
        Me.chkBulkExport.Location = New System.Drawing.Point(865, 49)
        Me.chkBulkExport.Name = "chkBulkExport"
        Me.chkBulkExport.Size = New System.Drawing.Size(18, 17)
        Me.chkBulkExport.TabIndex = 407
        Me.ToolTip1.SetToolTip(Me.chkBulkExport, "Select to Bulk Export In PDF")
        Me.chkBulkExport.UseVisualStyleBackColor = True
        '
        'frmForm15HSupplement
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1367, 822)
        Me.Controls.Add(Me.Panel2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmForm15HSupplement"
        Me.Text = "Form No.15H Consolidate Statement"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.tab15H.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.pnlBasicDetails.ResumeLayout(False)
        Me.pnlBasicDetails.PerformLayout()
        Me.grpAuthorizePersonDetails.ResumeLayout(False)
        Me.grpAuthorizePersonDetails.PerformLayout()
        CType(Me.sprBasicDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuBasic.ResumeLayout(False)
        CType(Me.sprBasicDetails_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.pnlIncomeDetails.ResumeLayout(False)
        CType(Me.sprIncomeDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuIncome.ResumeLayout(False)
        CType(Me.sprIncomeDetails_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        CType(Me.sprValidation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprValidation_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
