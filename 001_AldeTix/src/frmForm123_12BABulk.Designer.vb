Partial Class frmForm123_12BABulk
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmForm123_12BABulk))
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType1 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType2 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType3 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim MaskCellType1 As FarPoint.Win.Spread.CellType.MaskCellType = New FarPoint.Win.Spread.CellType.MaskCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ButtonCellType1 As FarPoint.Win.Spread.CellType.ButtonCellType = New FarPoint.Win.Spread.CellType.ButtonCellType()
        Dim DateTimeCellType1 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim ComboBoxCellType1 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnPreview = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.txtTop = New System.Windows.Forms.TextBox()
        Me.txtLeft = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.pnlperdtls = New System.Windows.Forms.Panel()
        Me.lblLinkID = New System.Windows.Forms.Label()
        Me.btnDetailsClose = New System.Windows.Forms.Button()
        Me.btnDetailsSave = New System.Windows.Forms.Button()
        Me.txtPAN = New System.Windows.Forms.TextBox()
        Me.sprDetailsOfPerquisites = New FarPoint.Win.Spread.FpSpread()
        Me.sprDetailsOfPerquisites_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.mskDate = New System.Windows.Forms.MaskedTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtPRFatherName = New System.Windows.Forms.TextBox()
        Me.txtPlace = New System.Windows.Forms.TextBox()
        Me.txtPRName = New System.Windows.Forms.TextBox()
        Me.txtDesignation = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.chkBulkExport = New System.Windows.Forms.CheckBox()
        Me.btnExport12BA = New System.Windows.Forms.Button()
        Me.lnkDownloadTemplate = New System.Windows.Forms.LinkLabel()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.txtExportPath = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblAssesseeNo = New System.Windows.Forms.Label()
        Me.txtFY = New System.Windows.Forms.TextBox()
        Me.lblFY = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblTDS = New System.Windows.Forms.Label()
        Me.txtPAN1 = New System.Windows.Forms.TextBox()
        Me.txtTAN = New System.Windows.Forms.TextBox()
        Me.txtRangeOfEmployer = New System.Windows.Forms.TextBox()
        Me.txtEmployerAddress = New System.Windows.Forms.TextBox()
        Me.txtEmployerName = New System.Windows.Forms.TextBox()
        Me.grpMain = New System.Windows.Forms.GroupBox()
        Me.btnImportTabDelimitedFile = New System.Windows.Forms.Button()
        Me.btnFillFromComputation = New System.Windows.Forms.Button()
        Me.btnFillForm = New System.Windows.Forms.Button()
        Me.sprPerquisitesMaster = New FarPoint.Win.Spread.FpSpread()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeleteRowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteAllRowsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportToExcelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PreviewPrintSheetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.sprPerquisitesMaster_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Panel1.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.pnlperdtls.SuspendLayout()
        CType(Me.sprDetailsOfPerquisites, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprDetailsOfPerquisites_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.grpMain.SuspendLayout()
        CType(Me.sprPerquisitesMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.sprPerquisitesMaster_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.lblStatus)
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Controls.Add(Me.btnPreview)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Controls.Add(Me.GroupBox6)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1499, 49)
        Me.Panel1.TabIndex = 1
        '
        'lblStatus
        '
        Me.lblStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.Location = New System.Drawing.Point(281, 25)
        Me.lblStatus.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(550, 23)
        Me.lblStatus.TabIndex = 45
        Me.lblStatus.Visible = False
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Image = CType(resources.GetObject("btnClose.Image"), System.Drawing.Image)
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClose.Location = New System.Drawing.Point(1084, 2)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(91, 31)
        Me.btnClose.TabIndex = 36
        Me.btnClose.Text = "&Close"
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'btnPreview
        '
        Me.btnPreview.BackColor = System.Drawing.Color.Transparent
        Me.btnPreview.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPreview.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPreview.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPreview.Image = CType(resources.GetObject("btnPreview.Image"), System.Drawing.Image)
        Me.btnPreview.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPreview.Location = New System.Drawing.Point(940, 2)
        Me.btnPreview.Margin = New System.Windows.Forms.Padding(4)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(143, 31)
        Me.btnPreview.TabIndex = 36
        Me.btnPreview.Text = "&Bulk Preview "
        Me.btnPreview.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPreview.UseVisualStyleBackColor = False
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Transparent
        Me.btnSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.Image = CType(resources.GetObject("btnSave.Image"), System.Drawing.Image)
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(840, 2)
        Me.btnSave.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(92, 31)
        Me.btnSave.TabIndex = 35
        Me.btnSave.Text = "&Save "
        Me.btnSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox6.Controls.Add(Me.txtTop)
        Me.GroupBox6.Controls.Add(Me.txtLeft)
        Me.GroupBox6.Controls.Add(Me.Label38)
        Me.GroupBox6.Controls.Add(Me.Label41)
        Me.GroupBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox6.Location = New System.Drawing.Point(8, -1)
        Me.GroupBox6.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox6.Size = New System.Drawing.Size(265, 46)
        Me.GroupBox6.TabIndex = 32
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Margin (in mm)"
        '
        'txtTop
        '
        Me.txtTop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTop.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTop.Location = New System.Drawing.Point(196, 16)
        Me.txtTop.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTop.Name = "txtTop"
        Me.txtTop.Size = New System.Drawing.Size(61, 24)
        Me.txtTop.TabIndex = 23
        '
        'txtLeft
        '
        Me.txtLeft.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLeft.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLeft.Location = New System.Drawing.Point(81, 16)
        Me.txtLeft.Margin = New System.Windows.Forms.Padding(4)
        Me.txtLeft.Name = "txtLeft"
        Me.txtLeft.Size = New System.Drawing.Size(54, 24)
        Me.txtLeft.TabIndex = 22
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(149, 18)
        Me.Label38.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(33, 17)
        Me.Label38.TabIndex = 11
        Me.Label38.Text = "Top"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(15, 18)
        Me.Label41.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(32, 17)
        Me.Label41.TabIndex = 10
        Me.Label41.Text = "Left"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(281, 0)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(377, 25)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Form No 123 (12BA)  Bulk Generation"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.pnlperdtls)
        Me.Panel2.Controls.Add(Me.GroupBox4)
        Me.Panel2.Controls.Add(Me.GroupBox2)
        Me.Panel2.Controls.Add(Me.grpMain)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel2.Location = New System.Drawing.Point(0, 49)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1499, 765)
        Me.Panel2.TabIndex = 2
        '
        'pnlperdtls
        '
        Me.pnlperdtls.Controls.Add(Me.lblLinkID)
        Me.pnlperdtls.Controls.Add(Me.btnDetailsClose)
        Me.pnlperdtls.Controls.Add(Me.btnDetailsSave)
        Me.pnlperdtls.Controls.Add(Me.txtPAN)
        Me.pnlperdtls.Controls.Add(Me.sprDetailsOfPerquisites)
        Me.pnlperdtls.Location = New System.Drawing.Point(1069, 202)
        Me.pnlperdtls.Name = "pnlperdtls"
        Me.pnlperdtls.Size = New System.Drawing.Size(218, 393)
        Me.pnlperdtls.TabIndex = 26
        '
        'lblLinkID
        '
        Me.lblLinkID.AutoSize = True
        Me.lblLinkID.Location = New System.Drawing.Point(264, 10)
        Me.lblLinkID.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblLinkID.Name = "lblLinkID"
        Me.lblLinkID.Size = New System.Drawing.Size(66, 17)
        Me.lblLinkID.TabIndex = 25
        Me.lblLinkID.Text = "Label12"
        Me.lblLinkID.Visible = False
        '
        'btnDetailsClose
        '
        Me.btnDetailsClose.BackColor = System.Drawing.Color.Transparent
        Me.btnDetailsClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDetailsClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDetailsClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDetailsClose.Image = CType(resources.GetObject("btnDetailsClose.Image"), System.Drawing.Image)
        Me.btnDetailsClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDetailsClose.Location = New System.Drawing.Point(886, 10)
        Me.btnDetailsClose.Margin = New System.Windows.Forms.Padding(4)
        Me.btnDetailsClose.Name = "btnDetailsClose"
        Me.btnDetailsClose.Size = New System.Drawing.Size(88, 31)
        Me.btnDetailsClose.TabIndex = 24
        Me.btnDetailsClose.Text = "&Close"
        Me.btnDetailsClose.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDetailsClose.UseVisualStyleBackColor = False
        '
        'btnDetailsSave
        '
        Me.btnDetailsSave.BackColor = System.Drawing.Color.Transparent
        Me.btnDetailsSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDetailsSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDetailsSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDetailsSave.Image = CType(resources.GetObject("btnDetailsSave.Image"), System.Drawing.Image)
        Me.btnDetailsSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDetailsSave.Location = New System.Drawing.Point(797, 10)
        Me.btnDetailsSave.Margin = New System.Windows.Forms.Padding(4)
        Me.btnDetailsSave.Name = "btnDetailsSave"
        Me.btnDetailsSave.Size = New System.Drawing.Size(88, 31)
        Me.btnDetailsSave.TabIndex = 22
        Me.btnDetailsSave.Text = "&Save "
        Me.btnDetailsSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDetailsSave.UseVisualStyleBackColor = False
        '
        'txtPAN
        '
        Me.txtPAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPAN.Location = New System.Drawing.Point(589, 13)
        Me.txtPAN.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPAN.Name = "txtPAN"
        Me.txtPAN.Size = New System.Drawing.Size(182, 23)
        Me.txtPAN.TabIndex = 2
        '
        'sprDetailsOfPerquisites
        '
        Me.sprDetailsOfPerquisites.About = "3.0.2004.2005"
        Me.sprDetailsOfPerquisites.AccessibleDescription = "sprDetailsOfPerquisites, Sheet1, Row 0, Column 0, "
        Me.sprDetailsOfPerquisites.BackColor = System.Drawing.Color.Transparent
        Me.sprDetailsOfPerquisites.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprDetailsOfPerquisites.EditModeReplace = True
        Me.sprDetailsOfPerquisites.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprDetailsOfPerquisites.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprDetailsOfPerquisites.Location = New System.Drawing.Point(13, 48)
        Me.sprDetailsOfPerquisites.Margin = New System.Windows.Forms.Padding(4)
        Me.sprDetailsOfPerquisites.Name = "sprDetailsOfPerquisites"
        Me.sprDetailsOfPerquisites.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprDetailsOfPerquisites.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprDetailsOfPerquisites_Sheet1})
        Me.sprDetailsOfPerquisites.Size = New System.Drawing.Size(1199, 598)
        Me.sprDetailsOfPerquisites.TabIndex = 4
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprDetailsOfPerquisites.TextTipAppearance = TipAppearance1
        Me.sprDetailsOfPerquisites.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprDetailsOfPerquisites.VisualStyles = FarPoint.Win.VisualStyles.[On]
        '
        'sprDetailsOfPerquisites_Sheet1
        '
        Me.sprDetailsOfPerquisites_Sheet1.Reset()
        Me.sprDetailsOfPerquisites_Sheet1.SheetName = "Sheet1"
        Me.sprDetailsOfPerquisites_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprDetailsOfPerquisites_Sheet1.ColumnCount = 5
        Me.sprDetailsOfPerquisites_Sheet1.RowCount = 22
        Me.sprDetailsOfPerquisites_Sheet1.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprDetailsOfPerquisites_Sheet1.Cells.Get(0, 1).Locked = True
        Me.sprDetailsOfPerquisites_Sheet1.Cells.Get(0, 1).Value = "Accomodation"
        Me.sprDetailsOfPerquisites_Sheet1.Cells.Get(0, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprDetailsOfPerquisites_Sheet1.Cells.Get(1, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprDetailsOfPerquisites_Sheet1.Cells.Get(1, 1).Locked = True
        Me.sprDetailsOfPerquisites_Sheet1.Cells.Get(1, 1).Value = "Cars/Other automotive"
        Me.sprDetailsOfPerquisites_Sheet1.Cells.Get(1, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprDetailsOfPerquisites_Sheet1.Cells.Get(2, 1).Locked = True
        Me.sprDetailsOfPerquisites_Sheet1.Cells.Get(2, 1).Value = "Sweeper,gardener,watchman or personal attendant."
        Me.sprDetailsOfPerquisites_Sheet1.Cells.Get(3, 1).Locked = True
        Me.sprDetailsOfPerquisites_Sheet1.Cells.Get(3, 1).Value = "Gas,electricity,water"
        Me.sprDetailsOfPerquisites_Sheet1.Cells.Get(4, 1).Locked = True
        Me.sprDetailsOfPerquisites_Sheet1.Cells.Get(4, 1).Value = "Interest free or concessional loans."
        Me.sprDetailsOfPerquisites_Sheet1.Cells.Get(5, 1).Locked = True
        Me.sprDetailsOfPerquisites_Sheet1.Cells.Get(5, 1).Value = "Holiday expenses"
        Me.sprDetailsOfPerquisites_Sheet1.Cells.Get(6, 1).Locked = True
        Me.sprDetailsOfPerquisites_Sheet1.Cells.Get(6, 1).Value = "Free or concessional travel"
        Me.sprDetailsOfPerquisites_Sheet1.Cells.Get(7, 1).Locked = True
        Me.sprDetailsOfPerquisites_Sheet1.Cells.Get(7, 1).Value = "Free meals"
        Me.sprDetailsOfPerquisites_Sheet1.Cells.Get(8, 1).Locked = True
        Me.sprDetailsOfPerquisites_Sheet1.Cells.Get(8, 1).Value = "Free education"
        Me.sprDetailsOfPerquisites_Sheet1.Cells.Get(9, 1).Locked = True
        Me.sprDetailsOfPerquisites_Sheet1.Cells.Get(9, 1).Value = "Gift,vouchers etc."
        Me.sprDetailsOfPerquisites_Sheet1.Cells.Get(10, 1).Locked = True
        Me.sprDetailsOfPerquisites_Sheet1.Cells.Get(10, 1).Value = "Credit card expenses"
        Me.sprDetailsOfPerquisites_Sheet1.Cells.Get(11, 1).Locked = True
        Me.sprDetailsOfPerquisites_Sheet1.Cells.Get(11, 1).Value = "Club expenses"
        Me.sprDetailsOfPerquisites_Sheet1.Cells.Get(12, 1).Locked = True
        Me.sprDetailsOfPerquisites_Sheet1.Cells.Get(12, 1).Value = "Use of movable assets by employees"
        Me.sprDetailsOfPerquisites_Sheet1.Cells.Get(13, 1).Locked = True
        Me.sprDetailsOfPerquisites_Sheet1.Cells.Get(13, 1).Value = "Trancefer of assets to employees"
        Me.sprDetailsOfPerquisites_Sheet1.Cells.Get(14, 1).Locked = True
        Me.sprDetailsOfPerquisites_Sheet1.Cells.Get(14, 1).Value = "Value of any other benifit / amenity /service/privilege"
        Me.sprDetailsOfPerquisites_Sheet1.Cells.Get(15, 1).Value = "Stock options allotted or transferred by employer being an eligible start-up ref" &
    "erred to in section 140 of the Act"
        Me.sprDetailsOfPerquisites_Sheet1.Cells.Get(16, 1).Locked = True
        Me.sprDetailsOfPerquisites_Sheet1.Cells.Get(16, 1).Value = "Stock options (non-qualified options) other than ESOP in col 16 above"
        Me.sprDetailsOfPerquisites_Sheet1.Cells.Get(17, 1).Locked = True
        Me.sprDetailsOfPerquisites_Sheet1.Cells.Get(17, 1).Value = "Contribution by employer to fund and scheme taxable under Section 17(1) (h) of th" &
    "e Act"
        Me.sprDetailsOfPerquisites_Sheet1.Cells.Get(18, 1).Locked = True
        Me.sprDetailsOfPerquisites_Sheet1.Cells.Get(18, 1).Value = "Annual accretion by way of interest, dividend etc. to the balance at the credit o" &
    "f fund and scheme referred to in Section 17(1)(i) of the Act"
        Me.sprDetailsOfPerquisites_Sheet1.Cells.Get(19, 1).Locked = True
        Me.sprDetailsOfPerquisites_Sheet1.Cells.Get(19, 1).Value = "Other benifits or amenities"
        Me.sprDetailsOfPerquisites_Sheet1.Cells.Get(20, 1).Locked = True
        Me.sprDetailsOfPerquisites_Sheet1.Cells.Get(20, 1).Value = "Total value of perquisites"
        Me.sprDetailsOfPerquisites_Sheet1.Cells.Get(21, 1).Locked = True
        Me.sprDetailsOfPerquisites_Sheet1.Cells.Get(21, 1).Value = "Total value of profits in lieu of salery as per sec 18"
        Me.sprDetailsOfPerquisites_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "ID"
        Me.sprDetailsOfPerquisites_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Nature of perquisites"
        Me.sprDetailsOfPerquisites_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Value of perquisites as per rules (Rs.)"
        Me.sprDetailsOfPerquisites_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Amount if any,recovered from the employee(Rs.)"
        Me.sprDetailsOfPerquisites_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Amount of perquisites chargable to tax col(3) col(4).(Rs.) "
        Me.sprDetailsOfPerquisites_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprDetailsOfPerquisites_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprDetailsOfPerquisites_Sheet1.ColumnHeader.Rows.Get(0).Height = 65.0!
        Me.sprDetailsOfPerquisites_Sheet1.Columns.Get(0).Label = "ID"
        Me.sprDetailsOfPerquisites_Sheet1.Columns.Get(0).Visible = False
        Me.sprDetailsOfPerquisites_Sheet1.Columns.Get(0).Width = 62.0!
        Me.sprDetailsOfPerquisites_Sheet1.Columns.Get(1).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        TextCellType1.Multiline = True
        TextCellType1.WordWrap = True
        Me.sprDetailsOfPerquisites_Sheet1.Columns.Get(1).CellType = TextCellType1
        Me.sprDetailsOfPerquisites_Sheet1.Columns.Get(1).Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprDetailsOfPerquisites_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprDetailsOfPerquisites_Sheet1.Columns.Get(1).Label = "Nature of perquisites"
        Me.sprDetailsOfPerquisites_Sheet1.Columns.Get(1).Locked = True
        Me.sprDetailsOfPerquisites_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprDetailsOfPerquisites_Sheet1.Columns.Get(1).Width = 501.0!
        NumberCellType1.DecimalPlaces = 0
        NumberCellType1.MaximumValue = 99999999999999.0R
        NumberCellType1.MinimumValue = 0R
        Me.sprDetailsOfPerquisites_Sheet1.Columns.Get(2).CellType = NumberCellType1
        Me.sprDetailsOfPerquisites_Sheet1.Columns.Get(2).Label = "Value of perquisites as per rules (Rs.)"
        Me.sprDetailsOfPerquisites_Sheet1.Columns.Get(2).Width = 165.0!
        NumberCellType2.DecimalPlaces = 0
        NumberCellType2.MaximumValue = 99999999999999.0R
        NumberCellType2.MinimumValue = 0R
        Me.sprDetailsOfPerquisites_Sheet1.Columns.Get(3).CellType = NumberCellType2
        Me.sprDetailsOfPerquisites_Sheet1.Columns.Get(3).Label = "Amount if any,recovered from the employee(Rs.)"
        Me.sprDetailsOfPerquisites_Sheet1.Columns.Get(3).Width = 160.0!
        NumberCellType3.DecimalPlaces = 0
        NumberCellType3.MaximumValue = 99999999999999.0R
        NumberCellType3.MinimumValue = 0R
        Me.sprDetailsOfPerquisites_Sheet1.Columns.Get(4).CellType = NumberCellType3
        Me.sprDetailsOfPerquisites_Sheet1.Columns.Get(4).Label = "Amount of perquisites chargable to tax col(3) col(4).(Rs.) "
        Me.sprDetailsOfPerquisites_Sheet1.Columns.Get(4).Width = 191.0!
        Me.sprDetailsOfPerquisites_Sheet1.DataAutoCellTypes = False
        Me.sprDetailsOfPerquisites_Sheet1.DataAutoHeadings = False
        Me.sprDetailsOfPerquisites_Sheet1.DataAutoSizeColumns = False
        Me.sprDetailsOfPerquisites_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        CType(Me.sprDetailsOfPerquisites_Sheet1.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = True
        Me.sprDetailsOfPerquisites_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprDetailsOfPerquisites_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprDetailsOfPerquisites_Sheet1.Rows.Get(0).Height = 25.0!
        Me.sprDetailsOfPerquisites_Sheet1.Rows.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprDetailsOfPerquisites_Sheet1.Rows.Get(1).Height = 21.0!
        Me.sprDetailsOfPerquisites_Sheet1.Rows.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprDetailsOfPerquisites_Sheet1.Rows.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprDetailsOfPerquisites_Sheet1.Rows.Get(4).Height = 21.0!
        Me.sprDetailsOfPerquisites_Sheet1.Rows.Get(5).Height = 18.0!
        Me.sprDetailsOfPerquisites_Sheet1.Rows.Get(6).Height = 19.0!
        Me.sprDetailsOfPerquisites_Sheet1.Rows.Get(15).Height = 46.0!
        Me.sprDetailsOfPerquisites_Sheet1.Rows.Get(17).Height = 42.0!
        Me.sprDetailsOfPerquisites_Sheet1.Rows.Get(18).Height = 43.0!
        Me.sprDetailsOfPerquisites_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprDetailsOfPerquisites_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprDetailsOfPerquisites_Sheet1.VisualStyles = FarPoint.Win.VisualStyles.[On]
        Me.sprDetailsOfPerquisites_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.mskDate)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.txtPRFatherName)
        Me.GroupBox4.Controls.Add(Me.txtPlace)
        Me.GroupBox4.Controls.Add(Me.txtPRName)
        Me.GroupBox4.Controls.Add(Me.txtDesignation)
        Me.GroupBox4.Controls.Add(Me.Label11)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(0, 670)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox4.Size = New System.Drawing.Size(1497, 93)
        Me.GroupBox4.TabIndex = 1
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Verification Details"
        '
        'mskDate
        '
        Me.mskDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDate.Location = New System.Drawing.Point(1141, 20)
        Me.mskDate.Margin = New System.Windows.Forms.Padding(4)
        Me.mskDate.Mask = "##/##/####"
        Me.mskDate.Name = "mskDate"
        Me.mskDate.Size = New System.Drawing.Size(125, 24)
        Me.mskDate.TabIndex = 11
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(500, 50)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(51, 20)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "Place"
        '
        'txtPRFatherName
        '
        Me.txtPRFatherName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRFatherName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPRFatherName.Location = New System.Drawing.Point(651, 20)
        Me.txtPRFatherName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRFatherName.Name = "txtPRFatherName"
        Me.txtPRFatherName.Size = New System.Drawing.Size(425, 24)
        Me.txtPRFatherName.TabIndex = 9
        '
        'txtPlace
        '
        Me.txtPlace.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPlace.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlace.Location = New System.Drawing.Point(651, 47)
        Me.txtPlace.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPlace.Name = "txtPlace"
        Me.txtPlace.Size = New System.Drawing.Size(425, 24)
        Me.txtPlace.TabIndex = 7
        '
        'txtPRName
        '
        Me.txtPRName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPRName.Location = New System.Drawing.Point(161, 20)
        Me.txtPRName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRName.Name = "txtPRName"
        Me.txtPRName.Size = New System.Drawing.Size(329, 24)
        Me.txtPRName.TabIndex = 6
        '
        'txtDesignation
        '
        Me.txtDesignation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDesignation.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDesignation.Location = New System.Drawing.Point(161, 47)
        Me.txtDesignation.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDesignation.Name = "txtDesignation"
        Me.txtDesignation.Size = New System.Drawing.Size(329, 24)
        Me.txtDesignation.TabIndex = 5
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(500, 23)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(135, 20)
        Me.Label11.TabIndex = 4
        Me.Label11.Text = "Son/Daughter Of"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(1084, 23)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(45, 20)
        Me.Label10.TabIndex = 3
        Me.Label10.Text = "Date"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(8, 20)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(138, 20)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "Authorize Person"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(8, 47)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(98, 20)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "Designation"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.TextBox3)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.TextBox2)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.TextBox1)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.chkBulkExport)
        Me.GroupBox2.Controls.Add(Me.btnExport12BA)
        Me.GroupBox2.Controls.Add(Me.lnkDownloadTemplate)
        Me.GroupBox2.Controls.Add(Me.btnBrowse)
        Me.GroupBox2.Controls.Add(Me.txtExportPath)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.lblAssesseeNo)
        Me.GroupBox2.Controls.Add(Me.txtFY)
        Me.GroupBox2.Controls.Add(Me.lblFY)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.lblTDS)
        Me.GroupBox2.Controls.Add(Me.txtPAN1)
        Me.GroupBox2.Controls.Add(Me.txtTAN)
        Me.GroupBox2.Controls.Add(Me.txtRangeOfEmployer)
        Me.GroupBox2.Controls.Add(Me.txtEmployerAddress)
        Me.GroupBox2.Controls.Add(Me.txtEmployerName)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Size = New System.Drawing.Size(1497, 195)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Employer Details"
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(124, 130)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(100, 26)
        Me.TextBox3.TabIndex = 410
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(6, 133)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(111, 20)
        Me.Label14.TabIndex = 409
        Me.Label14.Text = "Country Code"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(479, 97)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(156, 26)
        Me.TextBox2.TabIndex = 408
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(350, 100)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(131, 20)
        Me.Label13.TabIndex = 407
        Me.Label13.Text = "Contact Number"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(84, 97)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(259, 26)
        Me.TextBox1.TabIndex = 406
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(8, 100)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(73, 20)
        Me.Label6.TabIndex = 405
        Me.Label6.Text = "Email ID"
        '
        'chkBulkExport
        '
        Me.chkBulkExport.AutoSize = True
        Me.chkBulkExport.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkBulkExport.Location = New System.Drawing.Point(654, 151)
        Me.chkBulkExport.Name = "chkBulkExport"
        Me.chkBulkExport.Size = New System.Drawing.Size(401, 22)
        Me.chkBulkExport.TabIndex = 404
        Me.chkBulkExport.Text = "Tick to Fixed Crystal Report Issue in Bulk Export."
        Me.chkBulkExport.UseVisualStyleBackColor = True
        '
        'btnExport12BA
        '
        Me.btnExport12BA.BackColor = System.Drawing.Color.Transparent
        Me.btnExport12BA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnExport12BA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExport12BA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExport12BA.Image = CType(resources.GetObject("btnExport12BA.Image"), System.Drawing.Image)
        Me.btnExport12BA.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExport12BA.Location = New System.Drawing.Point(1169, 111)
        Me.btnExport12BA.Margin = New System.Windows.Forms.Padding(4)
        Me.btnExport12BA.Name = "btnExport12BA"
        Me.btnExport12BA.Size = New System.Drawing.Size(200, 34)
        Me.btnExport12BA.TabIndex = 395
        Me.btnExport12BA.Text = "Bulk Export Form 123"
        Me.btnExport12BA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnExport12BA.UseVisualStyleBackColor = False
        '
        'lnkDownloadTemplate
        '
        Me.lnkDownloadTemplate.AutoSize = True
        Me.lnkDownloadTemplate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkDownloadTemplate.Location = New System.Drawing.Point(952, 59)
        Me.lnkDownloadTemplate.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnkDownloadTemplate.Name = "lnkDownloadTemplate"
        Me.lnkDownloadTemplate.Size = New System.Drawing.Size(157, 18)
        Me.lnkDownloadTemplate.TabIndex = 403
        Me.lnkDownloadTemplate.TabStop = True
        Me.lnkDownloadTemplate.Text = "Download Template"
        '
        'btnBrowse
        '
        Me.btnBrowse.BackColor = System.Drawing.Color.Transparent
        Me.btnBrowse.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnBrowse.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrowse.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBrowse.ForeColor = System.Drawing.Color.Black
        Me.btnBrowse.Location = New System.Drawing.Point(1082, 112)
        Me.btnBrowse.Margin = New System.Windows.Forms.Padding(4)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(79, 32)
        Me.btnBrowse.TabIndex = 400
        Me.btnBrowse.Text = "&Browse"
        Me.btnBrowse.UseVisualStyleBackColor = False
        '
        'txtExportPath
        '
        Me.txtExportPath.Location = New System.Drawing.Point(651, 118)
        Me.txtExportPath.Margin = New System.Windows.Forms.Padding(4)
        Me.txtExportPath.Name = "txtExportPath"
        Me.txtExportPath.Size = New System.Drawing.Size(423, 26)
        Me.txtExportPath.TabIndex = 399
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Blue
        Me.Label12.Location = New System.Drawing.Point(647, 94)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(210, 20)
        Me.Label12.TabIndex = 398
        Me.Label12.Text = "Bulk Export Form123 Path:"
        '
        'lblAssesseeNo
        '
        Me.lblAssesseeNo.AutoSize = True
        Me.lblAssesseeNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAssesseeNo.Location = New System.Drawing.Point(997, 52)
        Me.lblAssesseeNo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAssesseeNo.Name = "lblAssesseeNo"
        Me.lblAssesseeNo.Size = New System.Drawing.Size(41, 20)
        Me.lblAssesseeNo.TabIndex = 10
        Me.lblAssesseeNo.Text = "ANo"
        Me.lblAssesseeNo.Visible = False
        '
        'txtFY
        '
        Me.txtFY.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFY.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFY.Location = New System.Drawing.Point(1001, 18)
        Me.txtFY.Margin = New System.Windows.Forms.Padding(4)
        Me.txtFY.Name = "txtFY"
        Me.txtFY.Size = New System.Drawing.Size(190, 24)
        Me.txtFY.TabIndex = 9
        '
        'lblFY
        '
        Me.lblFY.AutoSize = True
        Me.lblFY.Location = New System.Drawing.Point(952, 25)
        Me.lblFY.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblFY.Name = "lblFY"
        Me.lblFY.Size = New System.Drawing.Size(36, 20)
        Me.lblFY.TabIndex = 8
        Me.lblFY.Text = "T.Y"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(647, 55)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(43, 20)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "PAN"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(647, 22)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(42, 20)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "TAN"
        '
        'lblTDS
        '
        Me.lblTDS.AutoSize = True
        Me.lblTDS.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTDS.Location = New System.Drawing.Point(4, 159)
        Me.lblTDS.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTDS.Name = "lblTDS"
        Me.lblTDS.Size = New System.Drawing.Size(292, 20)
        Me.lblTDS.TabIndex = 5
        Me.lblTDS.Text = "TDS Assessment Range Of Employer"
        '
        'txtPAN1
        '
        Me.txtPAN1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPAN1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPAN1.Location = New System.Drawing.Point(733, 52)
        Me.txtPAN1.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPAN1.Name = "txtPAN1"
        Me.txtPAN1.Size = New System.Drawing.Size(190, 24)
        Me.txtPAN1.TabIndex = 4
        '
        'txtTAN
        '
        Me.txtTAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTAN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTAN.Location = New System.Drawing.Point(733, 21)
        Me.txtTAN.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTAN.Name = "txtTAN"
        Me.txtTAN.Size = New System.Drawing.Size(190, 24)
        Me.txtTAN.TabIndex = 3
        '
        'txtRangeOfEmployer
        '
        Me.txtRangeOfEmployer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRangeOfEmployer.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRangeOfEmployer.Location = New System.Drawing.Point(319, 158)
        Me.txtRangeOfEmployer.Margin = New System.Windows.Forms.Padding(4)
        Me.txtRangeOfEmployer.Name = "txtRangeOfEmployer"
        Me.txtRangeOfEmployer.Size = New System.Drawing.Size(316, 24)
        Me.txtRangeOfEmployer.TabIndex = 2
        '
        'txtEmployerAddress
        '
        Me.txtEmployerAddress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmployerAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmployerAddress.Location = New System.Drawing.Point(14, 48)
        Me.txtEmployerAddress.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEmployerAddress.Multiline = True
        Me.txtEmployerAddress.Name = "txtEmployerAddress"
        Me.txtEmployerAddress.Size = New System.Drawing.Size(621, 45)
        Me.txtEmployerAddress.TabIndex = 1
        '
        'txtEmployerName
        '
        Me.txtEmployerName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmployerName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmployerName.Location = New System.Drawing.Point(14, 21)
        Me.txtEmployerName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEmployerName.Name = "txtEmployerName"
        Me.txtEmployerName.Size = New System.Drawing.Size(621, 24)
        Me.txtEmployerName.TabIndex = 0
        '
        'grpMain
        '
        Me.grpMain.BackColor = System.Drawing.Color.Transparent
        Me.grpMain.Controls.Add(Me.btnImportTabDelimitedFile)
        Me.grpMain.Controls.Add(Me.btnFillFromComputation)
        Me.grpMain.Controls.Add(Me.btnFillForm)
        Me.grpMain.Controls.Add(Me.sprPerquisitesMaster)
        Me.grpMain.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpMain.Location = New System.Drawing.Point(0, 203)
        Me.grpMain.Margin = New System.Windows.Forms.Padding(4)
        Me.grpMain.Name = "grpMain"
        Me.grpMain.Padding = New System.Windows.Forms.Padding(4)
        Me.grpMain.Size = New System.Drawing.Size(1132, 459)
        Me.grpMain.TabIndex = 1
        Me.grpMain.TabStop = False
        Me.grpMain.Text = "Perquisites Master"
        '
        'btnImportTabDelimitedFile
        '
        Me.btnImportTabDelimitedFile.BackColor = System.Drawing.Color.Transparent
        Me.btnImportTabDelimitedFile.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnImportTabDelimitedFile.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnImportTabDelimitedFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImportTabDelimitedFile.ForeColor = System.Drawing.Color.Black
        Me.btnImportTabDelimitedFile.Location = New System.Drawing.Point(783, 26)
        Me.btnImportTabDelimitedFile.Margin = New System.Windows.Forms.Padding(4)
        Me.btnImportTabDelimitedFile.Name = "btnImportTabDelimitedFile"
        Me.btnImportTabDelimitedFile.Size = New System.Drawing.Size(223, 34)
        Me.btnImportTabDelimitedFile.TabIndex = 402
        Me.btnImportTabDelimitedFile.Text = "Import Tab Delimited File"
        Me.btnImportTabDelimitedFile.UseVisualStyleBackColor = False
        '
        'btnFillFromComputation
        '
        Me.btnFillFromComputation.BackColor = System.Drawing.Color.Transparent
        Me.btnFillFromComputation.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFillFromComputation.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFillFromComputation.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFillFromComputation.Image = CType(resources.GetObject("btnFillFromComputation.Image"), System.Drawing.Image)
        Me.btnFillFromComputation.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnFillFromComputation.Location = New System.Drawing.Point(8, 26)
        Me.btnFillFromComputation.Margin = New System.Windows.Forms.Padding(4)
        Me.btnFillFromComputation.Name = "btnFillFromComputation"
        Me.btnFillFromComputation.Size = New System.Drawing.Size(380, 34)
        Me.btnFillFromComputation.TabIndex = 38
        Me.btnFillFromComputation.Text = "Fill From Annual Salary Details (Computation)"
        Me.btnFillFromComputation.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnFillFromComputation.UseVisualStyleBackColor = False
        '
        'btnFillForm
        '
        Me.btnFillForm.BackColor = System.Drawing.Color.Transparent
        Me.btnFillForm.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFillForm.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFillForm.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFillForm.Image = CType(resources.GetObject("btnFillForm.Image"), System.Drawing.Image)
        Me.btnFillForm.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnFillForm.Location = New System.Drawing.Point(396, 26)
        Me.btnFillForm.Margin = New System.Windows.Forms.Padding(4)
        Me.btnFillForm.Name = "btnFillForm"
        Me.btnFillForm.Size = New System.Drawing.Size(380, 34)
        Me.btnFillForm.TabIndex = 37
        Me.btnFillForm.Text = "Fill From Form 138(24Q)(Quarter-4 original return) "
        Me.btnFillForm.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnFillForm.UseVisualStyleBackColor = False
        '
        'sprPerquisitesMaster
        '
        Me.sprPerquisitesMaster.About = "3.0.2004.2005"
        Me.sprPerquisitesMaster.AccessibleDescription = "sprPerquisitesMaster, Sheet1, Row 0, Column 0, "
        Me.sprPerquisitesMaster.AllowUserFormulas = True
        Me.sprPerquisitesMaster.BackColor = System.Drawing.Color.Transparent
        Me.sprPerquisitesMaster.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprPerquisitesMaster.ContextMenuStrip = Me.ContextMenuStrip1
        Me.sprPerquisitesMaster.EditModeReplace = True
        Me.sprPerquisitesMaster.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPerquisitesMaster.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprPerquisitesMaster.Location = New System.Drawing.Point(4, 68)
        Me.sprPerquisitesMaster.Margin = New System.Windows.Forms.Padding(4)
        Me.sprPerquisitesMaster.Name = "sprPerquisitesMaster"
        Me.sprPerquisitesMaster.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprPerquisitesMaster.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprPerquisitesMaster_Sheet1})
        Me.sprPerquisitesMaster.Size = New System.Drawing.Size(1385, 468)
        Me.sprPerquisitesMaster.TabIndex = 4
        TipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprPerquisitesMaster.TextTipAppearance = TipAppearance2
        Me.sprPerquisitesMaster.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprPerquisitesMaster.VisualStyles = FarPoint.Win.VisualStyles.[On]
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeleteRowToolStripMenuItem, Me.DeleteAllRowsToolStripMenuItem, Me.ExportToExcelToolStripMenuItem, Me.PreviewPrintSheetToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(215, 100)
        '
        'DeleteRowToolStripMenuItem
        '
        Me.DeleteRowToolStripMenuItem.Name = "DeleteRowToolStripMenuItem"
        Me.DeleteRowToolStripMenuItem.Size = New System.Drawing.Size(214, 24)
        Me.DeleteRowToolStripMenuItem.Text = "Delete Single Row"
        '
        'DeleteAllRowsToolStripMenuItem
        '
        Me.DeleteAllRowsToolStripMenuItem.Name = "DeleteAllRowsToolStripMenuItem"
        Me.DeleteAllRowsToolStripMenuItem.Size = New System.Drawing.Size(214, 24)
        Me.DeleteAllRowsToolStripMenuItem.Text = "Delete All Rows"
        '
        'ExportToExcelToolStripMenuItem
        '
        Me.ExportToExcelToolStripMenuItem.Name = "ExportToExcelToolStripMenuItem"
        Me.ExportToExcelToolStripMenuItem.Size = New System.Drawing.Size(214, 24)
        Me.ExportToExcelToolStripMenuItem.Text = "Export to Excel"
        '
        'PreviewPrintSheetToolStripMenuItem
        '
        Me.PreviewPrintSheetToolStripMenuItem.Name = "PreviewPrintSheetToolStripMenuItem"
        Me.PreviewPrintSheetToolStripMenuItem.Size = New System.Drawing.Size(214, 24)
        Me.PreviewPrintSheetToolStripMenuItem.Text = "Preview / Print Sheet"
        '
        'sprPerquisitesMaster_Sheet1
        '
        Me.sprPerquisitesMaster_Sheet1.Reset()
        Me.sprPerquisitesMaster_Sheet1.SheetName = "Sheet1"
        Me.sprPerquisitesMaster_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprPerquisitesMaster_Sheet1.ColumnCount = 14
        Me.sprPerquisitesMaster_Sheet1.RowCount = 5
        Me.sprPerquisitesMaster_Sheet1.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprPerquisitesMaster_Sheet1.Cells.Get(0, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprPerquisitesMaster_Sheet1.Cells.Get(0, 9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprPerquisitesMaster_Sheet1.Cells.Get(0, 10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprPerquisitesMaster_Sheet1.Cells.Get(0, 11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprPerquisitesMaster_Sheet1.Cells.Get(0, 12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPerquisitesMaster_Sheet1.Cells.Get(1, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprPerquisitesMaster_Sheet1.Cells.Get(1, 9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprPerquisitesMaster_Sheet1.Cells.Get(1, 10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprPerquisitesMaster_Sheet1.Cells.Get(1, 11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprPerquisitesMaster_Sheet1.Cells.Get(2, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprPerquisitesMaster_Sheet1.Cells.Get(2, 9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprPerquisitesMaster_Sheet1.Cells.Get(2, 10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprPerquisitesMaster_Sheet1.Cells.Get(2, 11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprPerquisitesMaster_Sheet1.Cells.Get(3, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprPerquisitesMaster_Sheet1.Cells.Get(3, 9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprPerquisitesMaster_Sheet1.Cells.Get(3, 10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprPerquisitesMaster_Sheet1.Cells.Get(3, 11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprPerquisitesMaster_Sheet1.Cells.Get(4, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprPerquisitesMaster_Sheet1.Cells.Get(4, 9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprPerquisitesMaster_Sheet1.Cells.Get(4, 10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprPerquisitesMaster_Sheet1.Cells.Get(4, 11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprPerquisitesMaster_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "ID"
        Me.sprPerquisitesMaster_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Name"
        Me.sprPerquisitesMaster_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "PAN"
        Me.sprPerquisitesMaster_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Aadhaar Number"
        Me.sprPerquisitesMaster_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Email ID"
        Me.sprPerquisitesMaster_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Country Code"
        Me.sprPerquisitesMaster_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "Contact Number"
        Me.sprPerquisitesMaster_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "Employee Designation"
        Me.sprPerquisitesMaster_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "Perq. Details"
        Me.sprPerquisitesMaster_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "Income under the head ""Salaries"" of the employee (other than from perquisites" &
    ")"
        Me.sprPerquisitesMaster_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "TDS From Salary u/s 192(1)"
        Me.sprPerquisitesMaster_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "Tax Paid By Employer On Behalf Of Employee"
        Me.sprPerquisitesMaster_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "Date Of Payment To Govt. Treasury"
        Me.sprPerquisitesMaster_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "Is the employee a director or a person with substantial interest in the compa" &
    "ny"
        Me.sprPerquisitesMaster_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprPerquisitesMaster_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprPerquisitesMaster_Sheet1.ColumnHeader.Rows.Get(0).Height = 98.0!
        Me.sprPerquisitesMaster_Sheet1.Columns.Get(0).Label = "ID"
        Me.sprPerquisitesMaster_Sheet1.Columns.Get(0).Visible = False
        Me.sprPerquisitesMaster_Sheet1.Columns.Get(1).Label = "Name"
        Me.sprPerquisitesMaster_Sheet1.Columns.Get(1).Width = 182.0!
        MaskCellType1.CustomMaskCharacters = New String() {"", "", "", "", "", "", "", "", "", ""}
        MaskCellType1.Mask = "UUUUU####U"
        Me.sprPerquisitesMaster_Sheet1.Columns.Get(2).CellType = MaskCellType1
        Me.sprPerquisitesMaster_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprPerquisitesMaster_Sheet1.Columns.Get(2).Label = "PAN"
        Me.sprPerquisitesMaster_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPerquisitesMaster_Sheet1.Columns.Get(2).Width = 95.0!
        TextCellType2.MaxLength = 12
        Me.sprPerquisitesMaster_Sheet1.Columns.Get(3).CellType = TextCellType2
        Me.sprPerquisitesMaster_Sheet1.Columns.Get(3).Label = "Aadhaar Number"
        Me.sprPerquisitesMaster_Sheet1.Columns.Get(3).Width = 160.0!
        Me.sprPerquisitesMaster_Sheet1.Columns.Get(4).Label = "Email ID"
        Me.sprPerquisitesMaster_Sheet1.Columns.Get(4).Width = 145.0!
        Me.sprPerquisitesMaster_Sheet1.Columns.Get(5).Label = "Country Code"
        Me.sprPerquisitesMaster_Sheet1.Columns.Get(5).Width = 108.0!
        Me.sprPerquisitesMaster_Sheet1.Columns.Get(6).Label = "Contact Number"
        Me.sprPerquisitesMaster_Sheet1.Columns.Get(6).Width = 124.0!
        Me.sprPerquisitesMaster_Sheet1.Columns.Get(7).Label = "Employee Designation"
        Me.sprPerquisitesMaster_Sheet1.Columns.Get(7).Width = 143.0!
        ButtonCellType1.ButtonColor2 = System.Drawing.SystemColors.ButtonFace
        ButtonCellType1.Text = "Details"
        Me.sprPerquisitesMaster_Sheet1.Columns.Get(8).CellType = ButtonCellType1
        Me.sprPerquisitesMaster_Sheet1.Columns.Get(8).Label = "Perq. Details"
        Me.sprPerquisitesMaster_Sheet1.Columns.Get(8).Width = 94.0!
        Me.sprPerquisitesMaster_Sheet1.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprPerquisitesMaster_Sheet1.Columns.Get(9).Label = "Income under the head ""Salaries"" of the employee (other than from perquisites)"
        Me.sprPerquisitesMaster_Sheet1.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPerquisitesMaster_Sheet1.Columns.Get(9).Width = 125.0!
        Me.sprPerquisitesMaster_Sheet1.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprPerquisitesMaster_Sheet1.Columns.Get(10).Label = "TDS From Salary u/s 192(1)"
        Me.sprPerquisitesMaster_Sheet1.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPerquisitesMaster_Sheet1.Columns.Get(10).Width = 94.0!
        Me.sprPerquisitesMaster_Sheet1.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprPerquisitesMaster_Sheet1.Columns.Get(11).Label = "Tax Paid By Employer On Behalf Of Employee"
        Me.sprPerquisitesMaster_Sheet1.Columns.Get(11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPerquisitesMaster_Sheet1.Columns.Get(11).Width = 200.0!
        DateTimeCellType1.Calendar = CType(resources.GetObject("DateTimeCellType5.Calendar"), System.Globalization.Calendar)
        DateTimeCellType1.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType1.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType1.DateDefault = New Date(2015, 3, 9, 15, 9, 1, 0)
        DateTimeCellType1.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType1.EditorValue = FarPoint.Win.Spread.CellType.DateTimeEditorValue.FormattedString
        DateTimeCellType1.TimeDefault = New Date(2015, 3, 9, 15, 9, 1, 0)
        DateTimeCellType1.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprPerquisitesMaster_Sheet1.Columns.Get(12).CellType = DateTimeCellType1
        Me.sprPerquisitesMaster_Sheet1.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPerquisitesMaster_Sheet1.Columns.Get(12).Label = "Date Of Payment To Govt. Treasury"
        Me.sprPerquisitesMaster_Sheet1.Columns.Get(12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPerquisitesMaster_Sheet1.Columns.Get(12).Width = 109.0!
        ComboBoxCellType1.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType1.Items = New String() {"Yes", "No"}
        Me.sprPerquisitesMaster_Sheet1.Columns.Get(13).CellType = ComboBoxCellType1
        Me.sprPerquisitesMaster_Sheet1.Columns.Get(13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPerquisitesMaster_Sheet1.Columns.Get(13).Label = "Is the employee a director or a person with substantial interest in the company"
        Me.sprPerquisitesMaster_Sheet1.Columns.Get(13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPerquisitesMaster_Sheet1.Columns.Get(13).Width = 226.0!
        Me.sprPerquisitesMaster_Sheet1.DataAutoCellTypes = False
        Me.sprPerquisitesMaster_Sheet1.DataAutoHeadings = False
        Me.sprPerquisitesMaster_Sheet1.DataAutoSizeColumns = False
        Me.sprPerquisitesMaster_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        CType(Me.sprPerquisitesMaster_Sheet1.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = True
        Me.sprPerquisitesMaster_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprPerquisitesMaster_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprPerquisitesMaster_Sheet1.Rows.Get(0).Height = 25.0!
        Me.sprPerquisitesMaster_Sheet1.Rows.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPerquisitesMaster_Sheet1.Rows.Get(1).Height = 21.0!
        Me.sprPerquisitesMaster_Sheet1.Rows.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPerquisitesMaster_Sheet1.Rows.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPerquisitesMaster_Sheet1.Rows.Get(4).Height = 21.0!
        Me.sprPerquisitesMaster_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprPerquisitesMaster_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprPerquisitesMaster_Sheet1.VisualStyles = FarPoint.Win.VisualStyles.[On]
        Me.sprPerquisitesMaster_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(3, 79)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(234, 16)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "TDS Assessment Range Of Employer"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(714, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(31, 16)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "F.Y"
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(61, 4)
        '
        'frmForm123_12BABulk
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1499, 814)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmForm123_12BABulk"
        Me.Text = "Form No. 123(12BA) - Bulk Generation"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.pnlperdtls.ResumeLayout(False)
        Me.pnlperdtls.PerformLayout()
        CType(Me.sprDetailsOfPerquisites, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprDetailsOfPerquisites_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.grpMain.ResumeLayout(False)
        CType(Me.sprPerquisitesMaster, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.sprPerquisitesMaster_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
