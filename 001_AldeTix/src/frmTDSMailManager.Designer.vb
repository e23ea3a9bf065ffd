Partial Class frmTDSMailManager
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTDSMailManager))
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim NumberCellType1 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim DateTimeCellType1 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComboBoxCellType1 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType2 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType3 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType4 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim DateTimeCellType2 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim ComboBoxCellType5 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ButtonCellType1 As FarPoint.Win.Spread.CellType.ButtonCellType = New FarPoint.Win.Spread.CellType.ButtonCellType()
        Dim ComboBoxCellType6 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType2 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtTop = New System.Windows.Forms.TextBox()
        Me.txtLeft = New System.Windows.Forms.TextBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.lblAssesseeNo = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnUserGuide = New System.Windows.Forms.Button()
        Me.btnUtilitySetting = New System.Windows.Forms.Button()
        Me.btnDeleteRow = New System.Windows.Forms.Button()
        Me.btnDeleteAll = New System.Windows.Forms.Button()
        Me.btnExportToExcel = New System.Windows.Forms.Button()
        Me.btnRefreshRegister = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnPreview = New System.Windows.Forms.Button()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.PreviewPrintSheeetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteRowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.grpUtilitySetting = New System.Windows.Forms.GroupBox()
        Me.btnCloseSetting = New System.Windows.Forms.Button()
        Me.btnRunUtility = New System.Windows.Forms.Button()
        Me.btnSaveSetting = New System.Windows.Forms.Button()
        Me.cboRunUtility = New System.Windows.Forms.ComboBox()
        Me.grpPrefix = New System.Windows.Forms.GroupBox()
        Me.radPopSetting = New System.Windows.Forms.RadioButton()
        Me.radOutlook = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.grpPop3Setting = New System.Windows.Forms.GroupBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.chkIMAP = New System.Windows.Forms.CheckBox()
        Me.chkSSL = New System.Windows.Forms.CheckBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtPasward = New System.Windows.Forms.TextBox()
        Me.txtUserID = New System.Windows.Forms.TextBox()
        Me.txtPortNo = New System.Windows.Forms.TextBox()
        Me.txtPopHost = New System.Windows.Forms.TextBox()
        Me.cmbEmailIDServer = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkPrefixFileNo = New System.Windows.Forms.CheckBox()
        Me.txtAttachmentName = New System.Windows.Forms.TextBox()
        Me.txtComputerName = New System.Windows.Forms.TextBox()
        Me.txtAdditionalEmail = New System.Windows.Forms.TextBox()
        Me.txtEmailIDFrom = New System.Windows.Forms.TextBox()
        Me.mskDate = New System.Windows.Forms.MaskedTextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.grpMailReg = New System.Windows.Forms.GroupBox()
        Me.sprMailRegister = New FarPoint.Win.Spread.FpSpread()
        Me.sprMailRegister_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.cboFY = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.grpMailDetail = New System.Windows.Forms.GroupBox()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.lblAttachmentName = New System.Windows.Forms.Label()
        Me.lblSubject = New System.Windows.Forms.Label()
        Me.richtxtMailBody = New System.Windows.Forms.RichTextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.grpUtilitySetting.SuspendLayout()
        Me.grpPrefix.SuspendLayout()
        Me.grpPop3Setting.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.grpMailReg.SuspendLayout()
        CType(Me.sprMailRegister, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprMailRegister_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpMailDetail.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Controls.Add(Me.lblAssesseeNo)
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Controls.Add(Me.btnUserGuide)
        Me.Panel1.Controls.Add(Me.btnUtilitySetting)
        Me.Panel1.Controls.Add(Me.btnDeleteRow)
        Me.Panel1.Controls.Add(Me.btnDeleteAll)
        Me.Panel1.Controls.Add(Me.btnExportToExcel)
        Me.Panel1.Controls.Add(Me.btnRefreshRegister)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Controls.Add(Me.btnPreview)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1403, 41)
        Me.Panel1.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.GroupBox2.Controls.Add(Me.txtTop)
        Me.GroupBox2.Controls.Add(Me.txtLeft)
        Me.GroupBox2.Controls.Add(Me.Label58)
        Me.GroupBox2.Controls.Add(Me.Label59)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(1175, -1)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox2.Size = New System.Drawing.Size(191, 46)
        Me.GroupBox2.TabIndex = 398
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Margin (in mm)"
        Me.GroupBox2.Visible = False
        '
        'txtTop
        '
        Me.txtTop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTop.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTop.Location = New System.Drawing.Point(143, 16)
        Me.txtTop.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtTop.Name = "txtTop"
        Me.txtTop.Size = New System.Drawing.Size(45, 24)
        Me.txtTop.TabIndex = 1
        '
        'txtLeft
        '
        Me.txtLeft.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLeft.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLeft.Location = New System.Drawing.Point(53, 16)
        Me.txtLeft.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtLeft.Name = "txtLeft"
        Me.txtLeft.Size = New System.Drawing.Size(45, 24)
        Me.txtLeft.TabIndex = 0
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(105, 18)
        Me.Label58.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(33, 17)
        Me.Label58.TabIndex = 11
        Me.Label58.Text = "Top"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(16, 20)
        Me.Label59.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(32, 17)
        Me.Label59.TabIndex = 10
        Me.Label59.Text = "Left"
        '
        'lblAssesseeNo
        '
        Me.lblAssesseeNo.AutoSize = True
        Me.lblAssesseeNo.Location = New System.Drawing.Point(1171, 5)
        Me.lblAssesseeNo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAssesseeNo.Name = "lblAssesseeNo"
        Me.lblAssesseeNo.Size = New System.Drawing.Size(35, 17)
        Me.lblAssesseeNo.TabIndex = 397
        Me.lblAssesseeNo.Text = "ANo"
        Me.lblAssesseeNo.Visible = False
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Image = CType(resources.GetObject("btnClose.Image"), System.Drawing.Image)
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClose.Location = New System.Drawing.Point(1075, 1)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(87, 31)
        Me.btnClose.TabIndex = 25
        Me.btnClose.Text = "&Close"
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'btnUserGuide
        '
        Me.btnUserGuide.BackColor = System.Drawing.Color.Transparent
        Me.btnUserGuide.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnUserGuide.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnUserGuide.Image = CType(resources.GetObject("btnUserGuide.Image"), System.Drawing.Image)
        Me.btnUserGuide.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnUserGuide.Location = New System.Drawing.Point(960, 1)
        Me.btnUserGuide.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnUserGuide.Name = "btnUserGuide"
        Me.btnUserGuide.Size = New System.Drawing.Size(113, 31)
        Me.btnUserGuide.TabIndex = 396
        Me.btnUserGuide.Text = "&User Guide"
        Me.btnUserGuide.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnUserGuide.UseVisualStyleBackColor = False
        '
        'btnUtilitySetting
        '
        Me.btnUtilitySetting.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnUtilitySetting.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnUtilitySetting.Location = New System.Drawing.Point(1, 1)
        Me.btnUtilitySetting.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnUtilitySetting.Name = "btnUtilitySetting"
        Me.btnUtilitySetting.Size = New System.Drawing.Size(109, 31)
        Me.btnUtilitySetting.TabIndex = 0
        Me.btnUtilitySetting.Text = "&Utility Setting"
        Me.btnUtilitySetting.UseVisualStyleBackColor = True
        '
        'btnDeleteRow
        '
        Me.btnDeleteRow.BackColor = System.Drawing.Color.Transparent
        Me.btnDeleteRow.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDeleteRow.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDeleteRow.Image = CType(resources.GetObject("btnDeleteRow.Image"), System.Drawing.Image)
        Me.btnDeleteRow.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDeleteRow.Location = New System.Drawing.Point(669, 1)
        Me.btnDeleteRow.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnDeleteRow.Name = "btnDeleteRow"
        Me.btnDeleteRow.Size = New System.Drawing.Size(180, 31)
        Me.btnDeleteRow.TabIndex = 118
        Me.btnDeleteRow.Text = "&Delete Selected Row"
        Me.btnDeleteRow.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDeleteRow.UseVisualStyleBackColor = False
        '
        'btnDeleteAll
        '
        Me.btnDeleteAll.BackColor = System.Drawing.Color.Transparent
        Me.btnDeleteAll.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDeleteAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDeleteAll.Image = CType(resources.GetObject("btnDeleteAll.Image"), System.Drawing.Image)
        Me.btnDeleteAll.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDeleteAll.Location = New System.Drawing.Point(851, 1)
        Me.btnDeleteAll.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnDeleteAll.Name = "btnDeleteAll"
        Me.btnDeleteAll.Size = New System.Drawing.Size(108, 31)
        Me.btnDeleteAll.TabIndex = 117
        Me.btnDeleteAll.Text = "&Delete All"
        Me.btnDeleteAll.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDeleteAll.UseVisualStyleBackColor = False
        '
        'btnExportToExcel
        '
        Me.btnExportToExcel.BackColor = System.Drawing.Color.Transparent
        Me.btnExportToExcel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnExportToExcel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExportToExcel.Image = CType(resources.GetObject("btnExportToExcel.Image"), System.Drawing.Image)
        Me.btnExportToExcel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExportToExcel.Location = New System.Drawing.Point(523, 1)
        Me.btnExportToExcel.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnExportToExcel.Name = "btnExportToExcel"
        Me.btnExportToExcel.Size = New System.Drawing.Size(145, 31)
        Me.btnExportToExcel.TabIndex = 394
        Me.btnExportToExcel.Text = "&Export To Excel"
        Me.btnExportToExcel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnExportToExcel.UseVisualStyleBackColor = False
        '
        'btnRefreshRegister
        '
        Me.btnRefreshRegister.BackColor = System.Drawing.Color.Transparent
        Me.btnRefreshRegister.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnRefreshRegister.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRefreshRegister.Image = CType(resources.GetObject("btnRefreshRegister.Image"), System.Drawing.Image)
        Me.btnRefreshRegister.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRefreshRegister.Location = New System.Drawing.Point(112, 1)
        Me.btnRefreshRegister.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnRefreshRegister.Name = "btnRefreshRegister"
        Me.btnRefreshRegister.Size = New System.Drawing.Size(149, 31)
        Me.btnRefreshRegister.TabIndex = 395
        Me.btnRefreshRegister.Text = "&Refresh Register"
        Me.btnRefreshRegister.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnRefreshRegister.UseVisualStyleBackColor = False
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Transparent
        Me.btnSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Image = CType(resources.GetObject("btnSave.Image"), System.Drawing.Image)
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(263, 1)
        Me.btnSave.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(81, 31)
        Me.btnSave.TabIndex = 22
        Me.btnSave.Text = "&Save "
        Me.btnSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'btnPreview
        '
        Me.btnPreview.BackColor = System.Drawing.Color.Transparent
        Me.btnPreview.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPreview.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPreview.Image = CType(resources.GetObject("btnPreview.Image"), System.Drawing.Image)
        Me.btnPreview.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPreview.Location = New System.Drawing.Point(345, 1)
        Me.btnPreview.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(175, 31)
        Me.btnPreview.TabIndex = 23
        Me.btnPreview.Text = "&Preview/&PrintSheet"
        Me.btnPreview.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPreview.UseVisualStyleBackColor = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PreviewPrintSheeetToolStripMenuItem, Me.DeleteRowToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(211, 52)
        '
        'PreviewPrintSheeetToolStripMenuItem
        '
        Me.PreviewPrintSheeetToolStripMenuItem.Name = "PreviewPrintSheeetToolStripMenuItem"
        Me.PreviewPrintSheeetToolStripMenuItem.Size = New System.Drawing.Size(210, 24)
        Me.PreviewPrintSheeetToolStripMenuItem.Text = "Preview/PrintSheeet"
        '
        'DeleteRowToolStripMenuItem
        '
        Me.DeleteRowToolStripMenuItem.Name = "DeleteRowToolStripMenuItem"
        Me.DeleteRowToolStripMenuItem.Size = New System.Drawing.Size(210, 24)
        Me.DeleteRowToolStripMenuItem.Text = "Delete Row"
        '
        'grpUtilitySetting
        '
        Me.grpUtilitySetting.Controls.Add(Me.btnCloseSetting)
        Me.grpUtilitySetting.Controls.Add(Me.btnRunUtility)
        Me.grpUtilitySetting.Controls.Add(Me.btnSaveSetting)
        Me.grpUtilitySetting.Controls.Add(Me.cboRunUtility)
        Me.grpUtilitySetting.Controls.Add(Me.grpPrefix)
        Me.grpUtilitySetting.Controls.Add(Me.Label2)
        Me.grpUtilitySetting.Controls.Add(Me.Label3)
        Me.grpUtilitySetting.Controls.Add(Me.grpPop3Setting)
        Me.grpUtilitySetting.Controls.Add(Me.GroupBox1)
        Me.grpUtilitySetting.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpUtilitySetting.Location = New System.Drawing.Point(3, 54)
        Me.grpUtilitySetting.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.grpUtilitySetting.Name = "grpUtilitySetting"
        Me.grpUtilitySetting.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.grpUtilitySetting.Size = New System.Drawing.Size(1093, 524)
        Me.grpUtilitySetting.TabIndex = 5
        Me.grpUtilitySetting.TabStop = False
        Me.grpUtilitySetting.Text = "Utility Setting"
        Me.grpUtilitySetting.Visible = False
        '
        'btnCloseSetting
        '
        Me.btnCloseSetting.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCloseSetting.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCloseSetting.Location = New System.Drawing.Point(689, 480)
        Me.btnCloseSetting.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnCloseSetting.Name = "btnCloseSetting"
        Me.btnCloseSetting.Size = New System.Drawing.Size(140, 33)
        Me.btnCloseSetting.TabIndex = 11
        Me.btnCloseSetting.Text = "Close Setting"
        Me.btnCloseSetting.UseVisualStyleBackColor = True
        '
        'btnRunUtility
        '
        Me.btnRunUtility.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnRunUtility.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRunUtility.Location = New System.Drawing.Point(548, 480)
        Me.btnRunUtility.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnRunUtility.Name = "btnRunUtility"
        Me.btnRunUtility.Size = New System.Drawing.Size(140, 33)
        Me.btnRunUtility.TabIndex = 10
        Me.btnRunUtility.Text = "Run Utility"
        Me.btnRunUtility.UseVisualStyleBackColor = True
        '
        'btnSaveSetting
        '
        Me.btnSaveSetting.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSaveSetting.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSaveSetting.Location = New System.Drawing.Point(407, 480)
        Me.btnSaveSetting.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnSaveSetting.Name = "btnSaveSetting"
        Me.btnSaveSetting.Size = New System.Drawing.Size(140, 33)
        Me.btnSaveSetting.TabIndex = 9
        Me.btnSaveSetting.Text = "Save Setting"
        Me.btnSaveSetting.UseVisualStyleBackColor = True
        '
        'cboRunUtility
        '
        Me.cboRunUtility.FormattingEnabled = True
        Me.cboRunUtility.Items.AddRange(New Object() {"No", "When s/w is open", "When s/w is closed"})
        Me.cboRunUtility.Location = New System.Drawing.Point(377, 202)
        Me.cboRunUtility.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboRunUtility.Name = "cboRunUtility"
        Me.cboRunUtility.Size = New System.Drawing.Size(313, 26)
        Me.cboRunUtility.TabIndex = 8
        '
        'grpPrefix
        '
        Me.grpPrefix.Controls.Add(Me.radPopSetting)
        Me.grpPrefix.Controls.Add(Me.radOutlook)
        Me.grpPrefix.Location = New System.Drawing.Point(375, 233)
        Me.grpPrefix.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.grpPrefix.Name = "grpPrefix"
        Me.grpPrefix.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.grpPrefix.Size = New System.Drawing.Size(319, 41)
        Me.grpPrefix.TabIndex = 7
        Me.grpPrefix.TabStop = False
        '
        'radPopSetting
        '
        Me.radPopSetting.AutoSize = True
        Me.radPopSetting.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.radPopSetting.Enabled = False
        Me.radPopSetting.Location = New System.Drawing.Point(167, 12)
        Me.radPopSetting.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.radPopSetting.Name = "radPopSetting"
        Me.radPopSetting.Size = New System.Drawing.Size(130, 22)
        Me.radPopSetting.TabIndex = 1
        Me.radPopSetting.TabStop = True
        Me.radPopSetting.Text = "Pop 3 Setting"
        Me.radPopSetting.UseVisualStyleBackColor = True
        Me.radPopSetting.Visible = False
        '
        'radOutlook
        '
        Me.radOutlook.AutoSize = True
        Me.radOutlook.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.radOutlook.Location = New System.Drawing.Point(8, 12)
        Me.radOutlook.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.radOutlook.Name = "radOutlook"
        Me.radOutlook.Size = New System.Drawing.Size(89, 22)
        Me.radOutlook.TabIndex = 0
        Me.radOutlook.TabStop = True
        Me.radOutlook.Text = "Outlook"
        Me.radOutlook.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(175, 247)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(140, 18)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Check Mail Using"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(175, 202)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(124, 18)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Auto Run Utility"
        '
        'grpPop3Setting
        '
        Me.grpPop3Setting.Controls.Add(Me.Label13)
        Me.grpPop3Setting.Controls.Add(Me.chkIMAP)
        Me.grpPop3Setting.Controls.Add(Me.chkSSL)
        Me.grpPop3Setting.Controls.Add(Me.Label12)
        Me.grpPop3Setting.Controls.Add(Me.txtPasward)
        Me.grpPop3Setting.Controls.Add(Me.txtUserID)
        Me.grpPop3Setting.Controls.Add(Me.txtPortNo)
        Me.grpPop3Setting.Controls.Add(Me.txtPopHost)
        Me.grpPop3Setting.Controls.Add(Me.cmbEmailIDServer)
        Me.grpPop3Setting.Controls.Add(Me.Label11)
        Me.grpPop3Setting.Controls.Add(Me.Label4)
        Me.grpPop3Setting.Controls.Add(Me.Label14)
        Me.grpPop3Setting.Controls.Add(Me.Label15)
        Me.grpPop3Setting.Location = New System.Drawing.Point(7, 274)
        Me.grpPop3Setting.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.grpPop3Setting.Name = "grpPop3Setting"
        Me.grpPop3Setting.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.grpPop3Setting.Size = New System.Drawing.Size(1085, 204)
        Me.grpPop3Setting.TabIndex = 1
        Me.grpPop3Setting.TabStop = False
        Me.grpPop3Setting.Text = "Pop 3 Setting"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(648, 38)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(267, 18)
        Me.Label13.TabIndex = 19
        Me.Label13.Text = "Make sure Pop 3 is enabled in A/C"
        '
        'chkIMAP
        '
        Me.chkIMAP.AutoSize = True
        Me.chkIMAP.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.chkIMAP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIMAP.Location = New System.Drawing.Point(665, 111)
        Me.chkIMAP.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkIMAP.Name = "chkIMAP"
        Me.chkIMAP.Size = New System.Drawing.Size(368, 58)
        Me.chkIMAP.TabIndex = 18
        Me.chkIMAP.Text = "Use IMAP Setting in order to retrive existing " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "all mail (including mails in folder created)" & " " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Provided IMAP is provided in your mail A/C )"
        Me.chkIMAP.UseVisualStyleBackColor = True
        '
        'chkSSL
        '
        Me.chkSSL.AutoSize = True
        Me.chkSSL.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.chkSSL.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSSL.Location = New System.Drawing.Point(665, 74)
        Me.chkSSL.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkSSL.Name = "chkSSL"
        Me.chkSSL.Size = New System.Drawing.Size(356, 22)
        Me.chkSSL.TabIndex = 17
        Me.chkSSL.Text = "Use SSL Authentication (required for gmail)"
        Me.chkSSL.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(32, 169)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(106, 20)
        Me.Label12.TabIndex = 16
        Me.Label12.Text = "Passward (*)"
        '
        'txtPasward
        '
        Me.txtPasward.Location = New System.Drawing.Point(301, 169)
        Me.txtPasward.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtPasward.Name = "txtPasward"
        Me.txtPasward.Size = New System.Drawing.Size(313, 24)
        Me.txtPasward.TabIndex = 15
        '
        'txtUserID
        '
        Me.txtUserID.Location = New System.Drawing.Point(301, 135)
        Me.txtUserID.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtUserID.Name = "txtUserID"
        Me.txtUserID.Size = New System.Drawing.Size(313, 24)
        Me.txtUserID.TabIndex = 14
        '
        'txtPortNo
        '
        Me.txtPortNo.Location = New System.Drawing.Point(301, 103)
        Me.txtPortNo.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtPortNo.Name = "txtPortNo"
        Me.txtPortNo.Size = New System.Drawing.Size(313, 24)
        Me.txtPortNo.TabIndex = 13
        '
        'txtPopHost
        '
        Me.txtPopHost.Location = New System.Drawing.Point(301, 71)
        Me.txtPopHost.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtPopHost.Name = "txtPopHost"
        Me.txtPopHost.Size = New System.Drawing.Size(313, 24)
        Me.txtPopHost.TabIndex = 12
        '
        'cmbEmailIDServer
        '
        Me.cmbEmailIDServer.FormattingEnabled = True
        Me.cmbEmailIDServer.Items.AddRange(New Object() {"Gmail", "MSN", "AOL", "Netscape", "Supanet", "Other"})
        Me.cmbEmailIDServer.Location = New System.Drawing.Point(301, 38)
        Me.cmbEmailIDServer.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmbEmailIDServer.Name = "cmbEmailIDServer"
        Me.cmbEmailIDServer.Size = New System.Drawing.Size(313, 26)
        Me.cmbEmailIDServer.TabIndex = 11
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(32, 135)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(67, 20)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "User ID"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(32, 103)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(70, 20)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Port No."
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(32, 71)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(116, 20)
        Me.Label14.TabIndex = 8
        Me.Label14.Text = "Pop 3 Host (*)"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(32, 38)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(189, 20)
        Me.Label15.TabIndex = 7
        Me.Label15.Text = "Your Email ID on Server"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkPrefixFileNo)
        Me.GroupBox1.Controls.Add(Me.txtAttachmentName)
        Me.GroupBox1.Controls.Add(Me.txtComputerName)
        Me.GroupBox1.Controls.Add(Me.txtAdditionalEmail)
        Me.GroupBox1.Controls.Add(Me.txtEmailIDFrom)
        Me.GroupBox1.Controls.Add(Me.mskDate)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Location = New System.Drawing.Point(4, 21)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(1085, 175)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'chkPrefixFileNo
        '
        Me.chkPrefixFileNo.AutoSize = True
        Me.chkPrefixFileNo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.chkPrefixFileNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPrefixFileNo.Location = New System.Drawing.Point(956, 142)
        Me.chkPrefixFileNo.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkPrefixFileNo.Name = "chkPrefixFileNo"
        Me.chkPrefixFileNo.Size = New System.Drawing.Size(118, 22)
        Me.chkPrefixFileNo.TabIndex = 11
        Me.chkPrefixFileNo.Text = "Prefix File No"
        Me.chkPrefixFileNo.UseVisualStyleBackColor = True
        '
        'txtAttachmentName
        '
        Me.txtAttachmentName.Location = New System.Drawing.Point(481, 142)
        Me.txtAttachmentName.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtAttachmentName.Name = "txtAttachmentName"
        Me.txtAttachmentName.ReadOnly = True
        Me.txtAttachmentName.Size = New System.Drawing.Size(455, 24)
        Me.txtAttachmentName.TabIndex = 10
        Me.txtAttachmentName.Text = "TAN_AttachmentName"
        '
        'txtComputerName
        '
        Me.txtComputerName.Location = New System.Drawing.Point(481, 110)
        Me.txtComputerName.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtComputerName.Name = "txtComputerName"
        Me.txtComputerName.Size = New System.Drawing.Size(455, 24)
        Me.txtComputerName.TabIndex = 9
        '
        'txtAdditionalEmail
        '
        Me.txtAdditionalEmail.Location = New System.Drawing.Point(481, 78)
        Me.txtAdditionalEmail.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtAdditionalEmail.Name = "txtAdditionalEmail"
        Me.txtAdditionalEmail.Size = New System.Drawing.Size(455, 24)
        Me.txtAdditionalEmail.TabIndex = 8
        '
        'txtEmailIDFrom
        '
        Me.txtEmailIDFrom.Location = New System.Drawing.Point(481, 46)
        Me.txtEmailIDFrom.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtEmailIDFrom.Name = "txtEmailIDFrom"
        Me.txtEmailIDFrom.ReadOnly = True
        Me.txtEmailIDFrom.Size = New System.Drawing.Size(455, 24)
        Me.txtEmailIDFrom.TabIndex = 7
        Me.txtEmailIDFrom.Text = "intimations@tdscpc.gov.in"
        '
        'mskDate
        '
        Me.mskDate.Location = New System.Drawing.Point(481, 14)
        Me.mskDate.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.mskDate.Mask = "##/##/####"
        Me.mskDate.Name = "mskDate"
        Me.mskDate.Size = New System.Drawing.Size(149, 24)
        Me.mskDate.TabIndex = 6
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(32, 142)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(256, 20)
        Me.Label16.TabIndex = 4
        Me.Label16.Text = "Attachment Saving Name Format"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(32, 110)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(386, 20)
        Me.Label17.TabIndex = 3
        Me.Label17.Text = "Computer Name in case of LAN To Run The Utility"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(32, 78)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(196, 20)
        Me.Label18.TabIndex = 2
        Me.Label18.Text = "Additional Email Address"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(32, 46)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(227, 20)
        Me.Label19.TabIndex = 1
        Me.Label19.Text = "Mail Received From Email ID"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(32, 14)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(210, 20)
        Me.Label20.TabIndex = 0
        Me.Label20.Text = "Email Checking From Date"
        '
        'grpMailReg
        '
        Me.grpMailReg.Controls.Add(Me.sprMailRegister)
        Me.grpMailReg.Controls.Add(Me.cboFY)
        Me.grpMailReg.Controls.Add(Me.Label1)
        Me.grpMailReg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpMailReg.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.grpMailReg.Location = New System.Drawing.Point(0, 46)
        Me.grpMailReg.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.grpMailReg.Name = "grpMailReg"
        Me.grpMailReg.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.grpMailReg.Size = New System.Drawing.Size(1357, 332)
        Me.grpMailReg.TabIndex = 1
        Me.grpMailReg.TabStop = False
        Me.grpMailReg.Text = "Mail Register"
        '
        'sprMailRegister
        '
        Me.sprMailRegister.About = "3.0.2004.2005"
        Me.sprMailRegister.AccessibleDescription = "sprMailRegister, Sheet1, Row 0, Column 0, "
        Me.sprMailRegister.BackColor = System.Drawing.SystemColors.Control
        Me.sprMailRegister.ContextMenuStrip = Me.ContextMenuStrip1
        Me.sprMailRegister.EditModeReplace = True
        Me.sprMailRegister.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprMailRegister.Location = New System.Drawing.Point(9, 57)
        Me.sprMailRegister.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.sprMailRegister.Name = "sprMailRegister"
        Me.sprMailRegister.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprMailRegister.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprMailRegister_Sheet1})
        Me.sprMailRegister.Size = New System.Drawing.Size(1339, 280)
        Me.sprMailRegister.TabIndex = 2
        TipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprMailRegister.TextTipAppearance = TipAppearance2
        Me.sprMailRegister.VisualStyles = FarPoint.Win.VisualStyles.Off
        '
        'sprMailRegister_Sheet1
        '
        Me.sprMailRegister_Sheet1.Reset()
        Me.sprMailRegister_Sheet1.SheetName = "Sheet1"
        Me.sprMailRegister_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprMailRegister_Sheet1.ColumnCount = 17
        Me.sprMailRegister_Sheet1.RowCount = 10
        Me.sprMailRegister_Sheet1.Cells.Get(0, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprMailRegister_Sheet1.Cells.Get(0, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprMailRegister_Sheet1.Cells.Get(0, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprMailRegister_Sheet1.Cells.Get(0, 4).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprMailRegister_Sheet1.Cells.Get(0, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprMailRegister_Sheet1.Cells.Get(0, 6).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprMailRegister_Sheet1.Cells.Get(0, 7).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprMailRegister_Sheet1.Cells.Get(0, 8).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprMailRegister_Sheet1.Cells.Get(0, 9).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprMailRegister_Sheet1.Cells.Get(0, 10).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprMailRegister_Sheet1.Cells.Get(0, 11).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprMailRegister_Sheet1.Cells.Get(0, 12).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprMailRegister_Sheet1.Cells.Get(1, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprMailRegister_Sheet1.Cells.Get(1, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprMailRegister_Sheet1.Cells.Get(1, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprMailRegister_Sheet1.Cells.Get(1, 4).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprMailRegister_Sheet1.Cells.Get(1, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprMailRegister_Sheet1.Cells.Get(1, 6).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprMailRegister_Sheet1.Cells.Get(1, 7).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprMailRegister_Sheet1.Cells.Get(1, 8).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprMailRegister_Sheet1.Cells.Get(1, 9).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprMailRegister_Sheet1.Cells.Get(1, 10).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprMailRegister_Sheet1.Cells.Get(1, 11).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprMailRegister_Sheet1.Cells.Get(1, 12).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprMailRegister_Sheet1.Cells.Get(2, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprMailRegister_Sheet1.Cells.Get(2, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprMailRegister_Sheet1.Cells.Get(2, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprMailRegister_Sheet1.Cells.Get(2, 4).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprMailRegister_Sheet1.Cells.Get(2, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprMailRegister_Sheet1.Cells.Get(2, 6).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprMailRegister_Sheet1.Cells.Get(2, 7).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprMailRegister_Sheet1.Cells.Get(2, 8).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprMailRegister_Sheet1.Cells.Get(2, 9).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprMailRegister_Sheet1.Cells.Get(2, 10).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprMailRegister_Sheet1.Cells.Get(2, 11).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprMailRegister_Sheet1.Cells.Get(2, 12).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprMailRegister_Sheet1.Cells.Get(3, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprMailRegister_Sheet1.Cells.Get(3, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprMailRegister_Sheet1.Cells.Get(3, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprMailRegister_Sheet1.Cells.Get(3, 4).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprMailRegister_Sheet1.Cells.Get(3, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprMailRegister_Sheet1.Cells.Get(3, 6).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprMailRegister_Sheet1.Cells.Get(3, 7).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprMailRegister_Sheet1.Cells.Get(3, 8).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprMailRegister_Sheet1.Cells.Get(3, 9).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprMailRegister_Sheet1.Cells.Get(3, 10).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprMailRegister_Sheet1.Cells.Get(3, 11).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprMailRegister_Sheet1.Cells.Get(3, 12).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprMailRegister_Sheet1.Cells.Get(4, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprMailRegister_Sheet1.Cells.Get(4, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprMailRegister_Sheet1.Cells.Get(4, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprMailRegister_Sheet1.Cells.Get(4, 4).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprMailRegister_Sheet1.Cells.Get(4, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprMailRegister_Sheet1.Cells.Get(4, 6).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprMailRegister_Sheet1.Cells.Get(4, 7).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprMailRegister_Sheet1.Cells.Get(4, 8).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprMailRegister_Sheet1.Cells.Get(4, 9).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprMailRegister_Sheet1.Cells.Get(4, 10).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprMailRegister_Sheet1.Cells.Get(4, 11).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprMailRegister_Sheet1.Cells.Get(4, 12).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprMailRegister_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "ID"
        Me.sprMailRegister_Sheet1.ColumnHeader.Cells.Get(0, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprMailRegister_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Receipt Date"
        Me.sprMailRegister_Sheet1.ColumnHeader.Cells.Get(0, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprMailRegister_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Map to Assessee Name"
        Me.sprMailRegister_Sheet1.ColumnHeader.Cells.Get(0, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprMailRegister_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "TAN"
        Me.sprMailRegister_Sheet1.ColumnHeader.Cells.Get(0, 4).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprMailRegister_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Mail Type"
        Me.sprMailRegister_Sheet1.ColumnHeader.Cells.Get(0, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprMailRegister_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "F.Y"
        Me.sprMailRegister_Sheet1.ColumnHeader.Cells.Get(0, 6).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprMailRegister_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "Quarter"
        Me.sprMailRegister_Sheet1.ColumnHeader.Cells.Get(0, 7).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprMailRegister_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "Form Type"
        Me.sprMailRegister_Sheet1.ColumnHeader.Cells.Get(0, 8).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprMailRegister_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "Date Original Return File"
        Me.sprMailRegister_Sheet1.ColumnHeader.Cells.Get(0, 8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprMailRegister_Sheet1.ColumnHeader.Cells.Get(0, 9).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprMailRegister_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "Attachment"
        Me.sprMailRegister_Sheet1.ColumnHeader.Cells.Get(0, 10).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprMailRegister_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "Attachment File Name"
        Me.sprMailRegister_Sheet1.ColumnHeader.Cells.Get(0, 11).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprMailRegister_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "Open Attachment"
        Me.sprMailRegister_Sheet1.ColumnHeader.Cells.Get(0, 12).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprMailRegister_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "Action Taken"
        Me.sprMailRegister_Sheet1.ColumnHeader.Cells.Get(0, 13).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprMailRegister_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "Remark if any"
        Me.sprMailRegister_Sheet1.ColumnHeader.Cells.Get(0, 14).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprMailRegister_Sheet1.ColumnHeader.Cells.Get(0, 14).Value = "File No"
        Me.sprMailRegister_Sheet1.ColumnHeader.Cells.Get(0, 15).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprMailRegister_Sheet1.ColumnHeader.Cells.Get(0, 15).Value = "Mail unique ID"
        Me.sprMailRegister_Sheet1.ColumnHeader.Cells.Get(0, 16).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprMailRegister_Sheet1.ColumnHeader.Cells.Get(0, 16).Value = "Assessee No"
        Me.sprMailRegister_Sheet1.ColumnHeader.Rows.Get(0).Height = 57.0!
        NumberCellType1.DecimalPlaces = 0
        NumberCellType1.MaximumValue = 1000000000000.0R
        NumberCellType1.MinimumValue = -10000000.0R
        Me.sprMailRegister_Sheet1.Columns.Get(0).CellType = NumberCellType1
        Me.sprMailRegister_Sheet1.Columns.Get(0).Label = "ID"
        Me.sprMailRegister_Sheet1.Columns.Get(0).Visible = False
        Me.sprMailRegister_Sheet1.Columns.Get(1).AllowAutoFilter = True
        Me.sprMailRegister_Sheet1.Columns.Get(1).AllowAutoSort = True
        DateTimeCellType1.Calendar = CType(resources.GetObject("DateTimeCellType1.Calendar"), System.Globalization.Calendar)
        DateTimeCellType1.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType1.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType1.DateDefault = New Date(2016, 1, 2, 14, 0, 51, 0)
        DateTimeCellType1.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType1.EditorValue = FarPoint.Win.Spread.CellType.DateTimeEditorValue.DateTime
        DateTimeCellType1.TimeDefault = New Date(2016, 1, 2, 14, 0, 51, 0)
        DateTimeCellType1.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprMailRegister_Sheet1.Columns.Get(1).CellType = DateTimeCellType1
        Me.sprMailRegister_Sheet1.Columns.Get(1).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprMailRegister_Sheet1.Columns.Get(1).Label = "Receipt Date"
        Me.sprMailRegister_Sheet1.Columns.Get(1).Width = 84.0!
        Me.sprMailRegister_Sheet1.Columns.Get(2).AllowAutoFilter = True
        Me.sprMailRegister_Sheet1.Columns.Get(2).AllowAutoSort = True
        Me.sprMailRegister_Sheet1.Columns.Get(2).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprMailRegister_Sheet1.Columns.Get(2).Label = "Map to Assessee Name"
        Me.sprMailRegister_Sheet1.Columns.Get(2).Width = 205.0!
        Me.sprMailRegister_Sheet1.Columns.Get(3).AllowAutoFilter = True
        Me.sprMailRegister_Sheet1.Columns.Get(3).AllowAutoSort = True
        Me.sprMailRegister_Sheet1.Columns.Get(3).CellType = TextCellType1
        Me.sprMailRegister_Sheet1.Columns.Get(3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprMailRegister_Sheet1.Columns.Get(3).Label = "TAN"
        Me.sprMailRegister_Sheet1.Columns.Get(3).Width = 107.0!
        Me.sprMailRegister_Sheet1.Columns.Get(4).AllowAutoFilter = True
        ComboBoxCellType1.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType1.Items = New String() {"Regular", "Correction", "Registeration", "Other"}
        Me.sprMailRegister_Sheet1.Columns.Get(4).CellType = ComboBoxCellType1
        Me.sprMailRegister_Sheet1.Columns.Get(4).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprMailRegister_Sheet1.Columns.Get(4).Label = "Mail Type"
        Me.sprMailRegister_Sheet1.Columns.Get(4).Width = 97.0!
        Me.sprMailRegister_Sheet1.Columns.Get(5).AllowAutoFilter = True
        Me.sprMailRegister_Sheet1.Columns.Get(5).AllowAutoSort = True
        ComboBoxCellType2.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType2.Items = New String() {"2008-2009", "2009-2010", "2010-2011", "2011-2012", "2012-2013", "2013-2014", "2014-2015", "2015-2016"}
        Me.sprMailRegister_Sheet1.Columns.Get(5).CellType = ComboBoxCellType2
        Me.sprMailRegister_Sheet1.Columns.Get(5).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprMailRegister_Sheet1.Columns.Get(5).Label = "F.Y"
        Me.sprMailRegister_Sheet1.Columns.Get(5).Locked = False
        Me.sprMailRegister_Sheet1.Columns.Get(5).Width = 108.0!
        Me.sprMailRegister_Sheet1.Columns.Get(6).AllowAutoFilter = True
        ComboBoxCellType3.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType3.Items = New String() {"Q1", "Q2", "Q3", "Q4"}
        Me.sprMailRegister_Sheet1.Columns.Get(6).CellType = ComboBoxCellType3
        Me.sprMailRegister_Sheet1.Columns.Get(6).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprMailRegister_Sheet1.Columns.Get(6).Label = "Quarter"
        Me.sprMailRegister_Sheet1.Columns.Get(6).Width = 72.0!
        Me.sprMailRegister_Sheet1.Columns.Get(7).AllowAutoFilter = True
        ComboBoxCellType4.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType4.Items = New String() {"24Q", "26Q", "27Q", "27EQ"}
        Me.sprMailRegister_Sheet1.Columns.Get(7).CellType = ComboBoxCellType4
        Me.sprMailRegister_Sheet1.Columns.Get(7).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprMailRegister_Sheet1.Columns.Get(7).Label = "Form Type"
        Me.sprMailRegister_Sheet1.Columns.Get(7).Width = 82.0!
        Me.sprMailRegister_Sheet1.Columns.Get(8).AllowAutoFilter = True
        DateTimeCellType2.Calendar = CType(resources.GetObject("DateTimeCellType2.Calendar"), System.Globalization.Calendar)
        DateTimeCellType2.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType2.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType2.DateDefault = New Date(2016, 1, 2, 14, 0, 25, 0)
        DateTimeCellType2.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType2.EditorValue = FarPoint.Win.Spread.CellType.DateTimeEditorValue.DateTime
        DateTimeCellType2.TimeDefault = New Date(2016, 1, 2, 14, 0, 25, 0)
        DateTimeCellType2.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprMailRegister_Sheet1.Columns.Get(8).CellType = DateTimeCellType2
        Me.sprMailRegister_Sheet1.Columns.Get(8).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprMailRegister_Sheet1.Columns.Get(8).Label = "Date Original Return File"
        Me.sprMailRegister_Sheet1.Columns.Get(8).Width = 97.0!
        Me.sprMailRegister_Sheet1.Columns.Get(9).AllowAutoFilter = True
        ComboBoxCellType5.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType5.Items = New String() {"PDF", "ZIP", "NO Attachment"}
        Me.sprMailRegister_Sheet1.Columns.Get(9).CellType = ComboBoxCellType5
        Me.sprMailRegister_Sheet1.Columns.Get(9).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprMailRegister_Sheet1.Columns.Get(9).Label = "Attachment"
        Me.sprMailRegister_Sheet1.Columns.Get(9).Width = 94.0!
        Me.sprMailRegister_Sheet1.Columns.Get(10).AllowAutoFilter = True
        TextCellType2.MaxLength = 0
        Me.sprMailRegister_Sheet1.Columns.Get(10).CellType = TextCellType2
        Me.sprMailRegister_Sheet1.Columns.Get(10).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprMailRegister_Sheet1.Columns.Get(10).Label = "Attachment File Name"
        Me.sprMailRegister_Sheet1.Columns.Get(10).Width = 187.0!
        Me.sprMailRegister_Sheet1.Columns.Get(11).AllowAutoFilter = True
        ButtonCellType1.ButtonColor2 = System.Drawing.SystemColors.ButtonFace
        ButtonCellType1.Text = "Open"
        Me.sprMailRegister_Sheet1.Columns.Get(11).CellType = ButtonCellType1
        Me.sprMailRegister_Sheet1.Columns.Get(11).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprMailRegister_Sheet1.Columns.Get(11).Label = "Open Attachment"
        Me.sprMailRegister_Sheet1.Columns.Get(11).Width = 87.0!
        Me.sprMailRegister_Sheet1.Columns.Get(12).AllowAutoFilter = True
        ComboBoxCellType6.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        Me.sprMailRegister_Sheet1.Columns.Get(12).CellType = ComboBoxCellType6
        Me.sprMailRegister_Sheet1.Columns.Get(12).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprMailRegister_Sheet1.Columns.Get(12).Label = "Action Taken"
        Me.sprMailRegister_Sheet1.Columns.Get(12).Width = 94.0!
        Me.sprMailRegister_Sheet1.Columns.Get(13).AllowAutoFilter = True
        TextCellType3.MaxLength = 0
        TextCellType3.Multiline = True
        TextCellType3.WordWrap = True
        Me.sprMailRegister_Sheet1.Columns.Get(13).CellType = TextCellType3
        Me.sprMailRegister_Sheet1.Columns.Get(13).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprMailRegister_Sheet1.Columns.Get(13).Label = "Remark if any"
        Me.sprMailRegister_Sheet1.Columns.Get(13).Width = 190.0!
        Me.sprMailRegister_Sheet1.Columns.Get(14).AllowAutoFilter = True
        Me.sprMailRegister_Sheet1.Columns.Get(14).CellType = TextCellType4
        Me.sprMailRegister_Sheet1.Columns.Get(14).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprMailRegister_Sheet1.Columns.Get(14).Label = "File No"
        Me.sprMailRegister_Sheet1.Columns.Get(14).Width = 81.0!
        Me.sprMailRegister_Sheet1.Columns.Get(15).AllowAutoFilter = True
        Me.sprMailRegister_Sheet1.Columns.Get(15).CellType = TextCellType5
        Me.sprMailRegister_Sheet1.Columns.Get(15).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.sprMailRegister_Sheet1.Columns.Get(15).Label = "Mail unique ID"
        Me.sprMailRegister_Sheet1.Columns.Get(15).Visible = False
        Me.sprMailRegister_Sheet1.Columns.Get(15).Width = 118.0!
        NumberCellType2.DecimalPlaces = 0
        NumberCellType2.MaximumValue = 100000000000.0R
        NumberCellType2.MinimumValue = -10000000.0R
        Me.sprMailRegister_Sheet1.Columns.Get(16).CellType = NumberCellType2
        Me.sprMailRegister_Sheet1.Columns.Get(16).Label = "Assessee No"
        Me.sprMailRegister_Sheet1.Columns.Get(16).Visible = False
        Me.sprMailRegister_Sheet1.Columns.Get(16).Width = 94.0!
        Me.sprMailRegister_Sheet1.DataAutoCellTypes = False
        Me.sprMailRegister_Sheet1.DataAutoHeadings = False
        Me.sprMailRegister_Sheet1.DataAutoSizeColumns = False
        Me.sprMailRegister_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprMailRegister_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        Me.sprMailRegister.SetViewportLeftColumn(0, 0, 1)
        '
        'cboFY
        '
        Me.cboFY.FormattingEnabled = True
        Me.cboFY.Items.AddRange(New Object() {"All", "2020-2021", "2019-2020", "2018-2019", "2017-2018", "2016-2017", "2015-2016", "2014-2015", "2013-2014", "2012-2013", "2011-2012", "2010-2011", "2009-2010", "2008-2009"})
        Me.cboFY.Location = New System.Drawing.Point(43, 25)
        Me.cboFY.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboFY.Name = "cboFY"
        Me.cboFY.Size = New System.Drawing.Size(203, 26)
        Me.cboFY.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 25)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(33, 18)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "F.Y"
        '
        'grpMailDetail
        '
        Me.grpMailDetail.Controls.Add(Me.lblDate)
        Me.grpMailDetail.Controls.Add(Me.lblAttachmentName)
        Me.grpMailDetail.Controls.Add(Me.lblSubject)
        Me.grpMailDetail.Controls.Add(Me.richtxtMailBody)
        Me.grpMailDetail.Controls.Add(Me.Label8)
        Me.grpMailDetail.Controls.Add(Me.Label9)
        Me.grpMailDetail.Controls.Add(Me.Label10)
        Me.grpMailDetail.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpMailDetail.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.grpMailDetail.Location = New System.Drawing.Point(5, 394)
        Me.grpMailDetail.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.grpMailDetail.Name = "grpMailDetail"
        Me.grpMailDetail.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.grpMailDetail.Size = New System.Drawing.Size(1352, 393)
        Me.grpMailDetail.TabIndex = 3
        Me.grpMailDetail.TabStop = False
        Me.grpMailDetail.Text = "Mail Details"
        '
        'lblDate
        '
        Me.lblDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDate.Location = New System.Drawing.Point(904, 11)
        Me.lblDate.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(135, 26)
        Me.lblDate.TabIndex = 6
        '
        'lblAttachmentName
        '
        Me.lblAttachmentName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAttachmentName.Location = New System.Drawing.Point(189, 46)
        Me.lblAttachmentName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAttachmentName.Name = "lblAttachmentName"
        Me.lblAttachmentName.Size = New System.Drawing.Size(712, 26)
        Me.lblAttachmentName.TabIndex = 5
        '
        'lblSubject
        '
        Me.lblSubject.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSubject.Location = New System.Drawing.Point(117, 17)
        Me.lblSubject.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSubject.Name = "lblSubject"
        Me.lblSubject.Size = New System.Drawing.Size(712, 26)
        Me.lblSubject.TabIndex = 4
        '
        'richtxtMailBody
        '
        Me.richtxtMailBody.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.richtxtMailBody.Location = New System.Drawing.Point(8, 71)
        Me.richtxtMailBody.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.richtxtMailBody.Name = "richtxtMailBody"
        Me.richtxtMailBody.Size = New System.Drawing.Size(1335, 298)
        Me.richtxtMailBody.TabIndex = 3
        Me.richtxtMailBody.Text = ""
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(828, 12)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(68, 18)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "Date :-"
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(15, 50)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(177, 18)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "Attachment Name :"
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(15, 20)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(85, 21)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Subject :-"
        '
        'Panel2
        '
        Me.Panel2.AutoScroll = True
        Me.Panel2.AutoSize = True
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.grpMailDetail)
        Me.Panel2.Controls.Add(Me.Panel1)
        Me.Panel2.Controls.Add(Me.grpMailReg)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1405, 814)
        Me.Panel2.TabIndex = 3
        '
        'frmTDSMailManager
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1405, 814)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.grpUtilitySetting)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "frmTDSMailManager"
        Me.Text = "TDS Mail Manager"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.grpUtilitySetting.ResumeLayout(False)
        Me.grpUtilitySetting.PerformLayout()
        Me.grpPrefix.ResumeLayout(False)
        Me.grpPrefix.PerformLayout()
        Me.grpPop3Setting.ResumeLayout(False)
        Me.grpPop3Setting.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.grpMailReg.ResumeLayout(False)
        Me.grpMailReg.PerformLayout()
        CType(Me.sprMailRegister, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprMailRegister_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpMailDetail.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
