Partial Class frmForm61A
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmForm61A))
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim NumberCellType1 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim ComboBoxCellType1 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim DateTimeCellType1 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComboBoxCellType2 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType3 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType8 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType9 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComboBoxCellType4 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType5 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim TextCellType10 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComboBoxCellType6 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim NumberCellType2 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim ComboBoxCellType7 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim TextCellType11 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType12 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType13 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType14 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType15 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType16 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType17 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComboBoxCellType8 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType9 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim TextCellType18 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType3 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim ComboBoxCellType10 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim TextCellType19 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim DateTimeCellType2 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim TextCellType20 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType21 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComboBoxCellType11 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType12 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim TextCellType22 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType23 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType24 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType25 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType26 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType27 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComboBoxCellType13 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType14 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim TextCellType28 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComboBoxCellType15 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim NumberCellType4 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim ComboBoxCellType16 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim TextCellType29 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType30 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType31 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType32 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType33 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType34 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType35 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComboBoxCellType17 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType18 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim TextCellType36 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType37 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType38 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnLoadData = New System.Windows.Forms.Button()
        Me.btnDeleteAll = New System.Windows.Forms.Button()
        Me.lnkDownloadTemplate = New System.Windows.Forms.LinkLabel()
        Me.btnDeducteeMaster = New System.Windows.Forms.Button()
        Me.btnOpenValidationUtility = New System.Windows.Forms.Button()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.btnNilReturn = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnPreview = New System.Windows.Forms.Button()
        Me.btnImportTextFile = New System.Windows.Forms.Button()
        Me.btnGenerateEAIR = New System.Windows.Forms.Button()
        Me.btnVerifyPAN = New System.Windows.Forms.Button()
        Me.btnValidateData = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtTop = New System.Windows.Forms.TextBox()
        Me.txtLeft = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblOldAssesseeNo = New System.Windows.Forms.Label()
        Me.lblAssesseeNo = New System.Windows.Forms.Label()
        Me.cboReturnType = New System.Windows.Forms.ComboBox()
        Me.cboSubmitter = New System.Windows.Forms.ComboBox() ' read by the validation; the layout had none
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblFY = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tab61A = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtPlace = New System.Windows.Forms.TextBox()
        Me.txtDate = New System.Windows.Forms.MaskedTextBox()
        Me.txtDesignation = New System.Windows.Forms.TextBox()
        Me.txtPRFatherName = New System.Windows.Forms.TextBox()
        Me.txtPRName = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.mskCITLetterDate = New System.Windows.Forms.MaskedTextBox()
        Me.txtCITLetterRefNumber = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.mskPreviousRRRDate = New System.Windows.Forms.MaskedTextBox()
        Me.txtPreviousRRRNumber = New System.Windows.Forms.TextBox()
        Me.mskOriginalRRDate = New System.Windows.Forms.MaskedTextBox()
        Me.txtOriginalRRRNumber = New System.Windows.Forms.TextBox()
        Me.txtTotalValueOfTrans = New System.Windows.Forms.TextBox()
        Me.txtTotalTransaction = New System.Windows.Forms.TextBox()
        Me.cboCITCode = New System.Windows.Forms.ComboBox()
        Me.txtAddressCIB = New System.Windows.Forms.TextBox()
        Me.mskFY = New System.Windows.Forms.Label()
        Me.cboSupplementryFiled = New System.Windows.Forms.ComboBox()
        Me.cboMedium = New System.Windows.Forms.ComboBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.cboStatus = New System.Windows.Forms.ComboBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtPin = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.cboDistrict = New System.Windows.Forms.ComboBox()
        Me.cboState = New System.Windows.Forms.ComboBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtCity = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtColony = New System.Windows.Forms.TextBox()
        Me.txtRoad = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtSector = New System.Windows.Forms.TextBox()
        Me.txtBuilding = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtFloor = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtFlat = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtTAN = New System.Windows.Forms.TextBox()
        Me.txtPAN = New System.Windows.Forms.TextBox()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnReset = New System.Windows.Forms.Button()
        Me.btnFind = New System.Windows.Forms.Button()
        Me.txtSearchText = New System.Windows.Forms.TextBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.cboSearchBy = New System.Windows.Forms.ComboBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.btnRemoveSpecialCharacter = New System.Windows.Forms.Button()
        Me.txtNote = New System.Windows.Forms.TextBox()
        Me.btnOpenExcelTemplate = New System.Windows.Forms.Button()
        Me.btnExportExcel = New System.Windows.Forms.Button()
        Me.btnImportExcel = New System.Windows.Forms.Button()
        Me.btnPreviewPrint = New System.Windows.Forms.Button()
        Me.btnRefreshTotal = New System.Windows.Forms.Button()
        Me.txtPrevTotalAmt = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.txtPrevTotalAIRTransaction = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.txtTotalAmt = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.txtTotalAIRTransaction = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.sprTranDetail = New FarPoint.Win.Spread.FpSpread()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeleteRowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteBulkRowGiveRangeOfRowsLike210ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InsertBulkRowsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.sprTranDetail_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.grpValidation = New System.Windows.Forms.GroupBox()
        Me.btnExportToExcelError = New System.Windows.Forms.Button()
        Me.sprError = New FarPoint.Win.Spread.FpSpread()
        Me.sprError_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.btnPreviewPrintError = New System.Windows.Forms.Button()
        Me.txtError = New System.Windows.Forms.TextBox()
        Me.Panel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.tab61A.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.sprTranDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.sprTranDetail_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.grpValidation.SuspendLayout()
        CType(Me.sprError, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprError_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.btnLoadData)
        Me.Panel1.Controls.Add(Me.btnDeleteAll)
        Me.Panel1.Controls.Add(Me.lnkDownloadTemplate)
        Me.Panel1.Controls.Add(Me.btnDeducteeMaster)
        Me.Panel1.Controls.Add(Me.btnOpenValidationUtility)
        Me.Panel1.Controls.Add(Me.lblStatus)
        Me.Panel1.Controls.Add(Me.btnNilReturn)
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Controls.Add(Me.btnPrint)
        Me.Panel1.Controls.Add(Me.btnPreview)
        Me.Panel1.Controls.Add(Me.btnImportTextFile)
        Me.Panel1.Controls.Add(Me.btnGenerateEAIR)
        Me.Panel1.Controls.Add(Me.btnVerifyPAN)
        Me.Panel1.Controls.Add(Me.btnValidateData)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.lblOldAssesseeNo)
        Me.Panel1.Controls.Add(Me.lblAssesseeNo)
        Me.Panel1.Controls.Add(Me.cboReturnType)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.lblFY)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1323, 128)
        Me.Panel1.TabIndex = 0
        '
        'btnLoadData
        '
        Me.btnLoadData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLoadData.Location = New System.Drawing.Point(168, 69)
        Me.btnLoadData.Margin = New System.Windows.Forms.Padding(4)
        Me.btnLoadData.Name = "btnLoadData"
        Me.btnLoadData.Size = New System.Drawing.Size(135, 34)
        Me.btnLoadData.TabIndex = 400
        Me.btnLoadData.Text = "Load Data"
        Me.btnLoadData.UseVisualStyleBackColor = True
        '
        'btnDeleteAll
        '
        Me.btnDeleteAll.BackColor = System.Drawing.Color.Transparent
        Me.btnDeleteAll.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDeleteAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDeleteAll.Image = CType(resources.GetObject("btnDeleteAll.Image"), System.Drawing.Image)
        Me.btnDeleteAll.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDeleteAll.Location = New System.Drawing.Point(1127, 66)
        Me.btnDeleteAll.Margin = New System.Windows.Forms.Padding(4)
        Me.btnDeleteAll.Name = "btnDeleteAll"
        Me.btnDeleteAll.Size = New System.Drawing.Size(176, 31)
        Me.btnDeleteAll.TabIndex = 399
        Me.btnDeleteAll.Text = "Delete &All Data for FY"
        Me.btnDeleteAll.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDeleteAll.UseVisualStyleBackColor = False
        '
        'lnkDownloadTemplate
        '
        Me.lnkDownloadTemplate.AutoSize = True
        Me.lnkDownloadTemplate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkDownloadTemplate.Location = New System.Drawing.Point(420, 65)
        Me.lnkDownloadTemplate.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnkDownloadTemplate.Name = "lnkDownloadTemplate"
        Me.lnkDownloadTemplate.Size = New System.Drawing.Size(188, 18)
        Me.lnkDownloadTemplate.TabIndex = 46
        Me.lnkDownloadTemplate.TabStop = True
        Me.lnkDownloadTemplate.Text = "Download AIR Template"
        '
        'btnDeducteeMaster
        '
        Me.btnDeducteeMaster.BackColor = System.Drawing.Color.Transparent
        Me.btnDeducteeMaster.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDeducteeMaster.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDeducteeMaster.Image = CType(resources.GetObject("btnDeducteeMaster.Image"), System.Drawing.Image)
        Me.btnDeducteeMaster.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDeducteeMaster.Location = New System.Drawing.Point(916, 66)
        Me.btnDeducteeMaster.Margin = New System.Windows.Forms.Padding(4)
        Me.btnDeducteeMaster.Name = "btnDeducteeMaster"
        Me.btnDeducteeMaster.Size = New System.Drawing.Size(203, 31)
        Me.btnDeducteeMaster.TabIndex = 43
        Me.btnDeducteeMaster.Text = "Transaction Party Master"
        Me.btnDeducteeMaster.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDeducteeMaster.UseVisualStyleBackColor = False
        '
        'btnOpenValidationUtility
        '
        Me.btnOpenValidationUtility.BackColor = System.Drawing.Color.Transparent
        Me.btnOpenValidationUtility.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnOpenValidationUtility.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOpenValidationUtility.Image = CType(resources.GetObject("btnOpenValidationUtility.Image"), System.Drawing.Image)
        Me.btnOpenValidationUtility.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOpenValidationUtility.Location = New System.Drawing.Point(692, 66)
        Me.btnOpenValidationUtility.Margin = New System.Windows.Forms.Padding(4)
        Me.btnOpenValidationUtility.Name = "btnOpenValidationUtility"
        Me.btnOpenValidationUtility.Size = New System.Drawing.Size(221, 31)
        Me.btnOpenValidationUtility.TabIndex = 9
        Me.btnOpenValidationUtility.Text = "&NSDL AIR Validation Utility"
        Me.btnOpenValidationUtility.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnOpenValidationUtility.UseVisualStyleBackColor = False
        '
        'lblStatus
        '
        Me.lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.ForeColor = System.Drawing.Color.Blue
        Me.lblStatus.Location = New System.Drawing.Point(336, 100)
        Me.lblStatus.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(955, 22)
        Me.lblStatus.TabIndex = 42
        '
        'btnNilReturn
        '
        Me.btnNilReturn.BackColor = System.Drawing.Color.Transparent
        Me.btnNilReturn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnNilReturn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNilReturn.Image = CType(resources.GetObject("btnNilReturn.Image"), System.Drawing.Image)
        Me.btnNilReturn.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnNilReturn.Location = New System.Drawing.Point(916, 34)
        Me.btnNilReturn.Margin = New System.Windows.Forms.Padding(4)
        Me.btnNilReturn.Name = "btnNilReturn"
        Me.btnNilReturn.Size = New System.Drawing.Size(123, 31)
        Me.btnNilReturn.TabIndex = 6
        Me.btnNilReturn.Text = "Nil Return  "
        Me.btnNilReturn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnNilReturn.UseVisualStyleBackColor = False
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Image = CType(resources.GetObject("btnClose.Image"), System.Drawing.Image)
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClose.Location = New System.Drawing.Point(1223, 2)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(80, 31)
        Me.btnClose.TabIndex = 10
        Me.btnClose.Text = "&Close"
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'btnPrint
        '
        Me.btnPrint.BackColor = System.Drawing.Color.Transparent
        Me.btnPrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrint.Image = CType(resources.GetObject("btnPrint.Image"), System.Drawing.Image)
        Me.btnPrint.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPrint.Location = New System.Drawing.Point(1223, 34)
        Me.btnPrint.Margin = New System.Windows.Forms.Padding(4)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(80, 31)
        Me.btnPrint.TabIndex = 8
        Me.btnPrint.Text = "&Print  "
        Me.btnPrint.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPrint.UseVisualStyleBackColor = False
        '
        'btnPreview
        '
        Me.btnPreview.BackColor = System.Drawing.Color.Transparent
        Me.btnPreview.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPreview.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPreview.Image = CType(resources.GetObject("btnPreview.Image"), System.Drawing.Image)
        Me.btnPreview.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPreview.Location = New System.Drawing.Point(1041, 34)
        Me.btnPreview.Margin = New System.Windows.Forms.Padding(4)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(179, 31)
        Me.btnPreview.TabIndex = 7
        Me.btnPreview.Text = "Preview                   "
        Me.btnPreview.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPreview.UseVisualStyleBackColor = False
        '
        'btnImportTextFile
        '
        Me.btnImportTextFile.BackColor = System.Drawing.Color.Transparent
        Me.btnImportTextFile.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnImportTextFile.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnImportTextFile.Image = CType(resources.GetObject("btnImportTextFile.Image"), System.Drawing.Image)
        Me.btnImportTextFile.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnImportTextFile.Location = New System.Drawing.Point(692, 34)
        Me.btnImportTextFile.Margin = New System.Windows.Forms.Padding(4)
        Me.btnImportTextFile.Name = "btnImportTextFile"
        Me.btnImportTextFile.Size = New System.Drawing.Size(221, 31)
        Me.btnImportTextFile.TabIndex = 5
        Me.btnImportTextFile.Text = "Import Text/FVU File            "
        Me.btnImportTextFile.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnImportTextFile.UseVisualStyleBackColor = False
        '
        'btnGenerateEAIR
        '
        Me.btnGenerateEAIR.BackColor = System.Drawing.Color.Transparent
        Me.btnGenerateEAIR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnGenerateEAIR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGenerateEAIR.Image = CType(resources.GetObject("btnGenerateEAIR.Image"), System.Drawing.Image)
        Me.btnGenerateEAIR.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnGenerateEAIR.Location = New System.Drawing.Point(1041, 2)
        Me.btnGenerateEAIR.Margin = New System.Windows.Forms.Padding(4)
        Me.btnGenerateEAIR.Name = "btnGenerateEAIR"
        Me.btnGenerateEAIR.Size = New System.Drawing.Size(179, 31)
        Me.btnGenerateEAIR.TabIndex = 4
        Me.btnGenerateEAIR.Text = "Generate e-AIR File "
        Me.btnGenerateEAIR.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnGenerateEAIR.UseVisualStyleBackColor = False
        '
        'btnVerifyPAN
        '
        Me.btnVerifyPAN.BackColor = System.Drawing.Color.Transparent
        Me.btnVerifyPAN.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnVerifyPAN.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnVerifyPAN.Image = CType(resources.GetObject("btnVerifyPAN.Image"), System.Drawing.Image)
        Me.btnVerifyPAN.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnVerifyPAN.Location = New System.Drawing.Point(916, 2)
        Me.btnVerifyPAN.Margin = New System.Windows.Forms.Padding(4)
        Me.btnVerifyPAN.Name = "btnVerifyPAN"
        Me.btnVerifyPAN.Size = New System.Drawing.Size(123, 31)
        Me.btnVerifyPAN.TabIndex = 3
        Me.btnVerifyPAN.Text = "Verify PAN"
        Me.btnVerifyPAN.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnVerifyPAN.UseVisualStyleBackColor = False
        '
        'btnValidateData
        '
        Me.btnValidateData.BackColor = System.Drawing.Color.Transparent
        Me.btnValidateData.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnValidateData.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnValidateData.Image = CType(resources.GetObject("btnValidateData.Image"), System.Drawing.Image)
        Me.btnValidateData.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnValidateData.Location = New System.Drawing.Point(779, 2)
        Me.btnValidateData.Margin = New System.Windows.Forms.Padding(4)
        Me.btnValidateData.Name = "btnValidateData"
        Me.btnValidateData.Size = New System.Drawing.Size(135, 31)
        Me.btnValidateData.TabIndex = 2
        Me.btnValidateData.Text = "Validate Data"
        Me.btnValidateData.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnValidateData.UseVisualStyleBackColor = False
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Transparent
        Me.btnSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Image = CType(resources.GetObject("btnSave.Image"), System.Drawing.Image)
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(692, 2)
        Me.btnSave.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(84, 31)
        Me.btnSave.TabIndex = 1
        Me.btnSave.Text = "&Save "
        Me.btnSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(315, 25)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(379, 41)
        Me.Label3.TabIndex = 31
        Me.Label3.Text = "Annual Information Return u/s 285BA of the Income-tax Act, 1961 [  See rule 114E ]" &
    ""
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.txtTop)
        Me.GroupBox2.Controls.Add(Me.txtLeft)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(8, 60)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Size = New System.Drawing.Size(152, 50)
        Me.GroupBox2.TabIndex = 30
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Margin (in mm)"
        '
        'txtTop
        '
        Me.txtTop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTop.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTop.Location = New System.Drawing.Point(112, 23)
        Me.txtTop.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTop.Name = "txtTop"
        Me.txtTop.Size = New System.Drawing.Size(31, 24)
        Me.txtTop.TabIndex = 23
        '
        'txtLeft
        '
        Me.txtLeft.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLeft.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLeft.Location = New System.Drawing.Point(40, 23)
        Me.txtLeft.Margin = New System.Windows.Forms.Padding(4)
        Me.txtLeft.Name = "txtLeft"
        Me.txtLeft.Size = New System.Drawing.Size(31, 24)
        Me.txtLeft.TabIndex = 22
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(77, 26)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(33, 17)
        Me.Label15.TabIndex = 11
        Me.Label15.Text = "Top"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(8, 27)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(32, 17)
        Me.Label16.TabIndex = 10
        Me.Label16.Text = "Left"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(433, 5)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(124, 20)
        Me.Label1.TabIndex = 29
        Me.Label1.Text = "Form No. 61A"
        '
        'lblOldAssesseeNo
        '
        Me.lblOldAssesseeNo.AutoSize = True
        Me.lblOldAssesseeNo.Location = New System.Drawing.Point(107, 41)
        Me.lblOldAssesseeNo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblOldAssesseeNo.Name = "lblOldAssesseeNo"
        Me.lblOldAssesseeNo.Size = New System.Drawing.Size(57, 17)
        Me.lblOldAssesseeNo.TabIndex = 28
        Me.lblOldAssesseeNo.Text = "OldANo"
        Me.lblOldAssesseeNo.Visible = False
        '
        'lblAssesseeNo
        '
        Me.lblAssesseeNo.AutoSize = True
        Me.lblAssesseeNo.Location = New System.Drawing.Point(124, 11)
        Me.lblAssesseeNo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAssesseeNo.Name = "lblAssesseeNo"
        Me.lblAssesseeNo.Size = New System.Drawing.Size(35, 17)
        Me.lblAssesseeNo.TabIndex = 27
        Me.lblAssesseeNo.Text = "ANo"
        Me.lblAssesseeNo.Visible = False
        '
        'cboReturnType
        '
        Me.cboReturnType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReturnType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboReturnType.FormattingEnabled = True
        Me.cboReturnType.Items.AddRange(New Object() {"Original", "Revised"})
        Me.cboReturnType.Location = New System.Drawing.Point(173, 34)
        Me.cboReturnType.Margin = New System.Windows.Forms.Padding(4)
        Me.cboReturnType.Name = "cboReturnType"
        Me.cboReturnType.Size = New System.Drawing.Size(132, 25)
        Me.cboReturnType.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(4, 37)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 20)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Return Type"
        '
        'lblFY
        '
        Me.lblFY.AutoSize = True
        Me.lblFY.BackColor = System.Drawing.Color.Transparent
        Me.lblFY.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFY.Location = New System.Drawing.Point(169, 11)
        Me.lblFY.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblFY.Name = "lblFY"
        Me.lblFY.Size = New System.Drawing.Size(96, 20)
        Me.lblFY.TabIndex = 3
        Me.lblFY.Text = "2014-2015"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(4, 11)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(115, 20)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Financial Year"
        '
        'tab61A
        '
        Me.tab61A.Controls.Add(Me.TabPage1)
        Me.tab61A.Controls.Add(Me.TabPage2)
        Me.tab61A.Controls.Add(Me.TabPage3)
        Me.tab61A.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tab61A.Location = New System.Drawing.Point(0, 130)
        Me.tab61A.Margin = New System.Windows.Forms.Padding(4)
        Me.tab61A.Name = "tab61A"
        Me.tab61A.SelectedIndex = 0
        Me.tab61A.Size = New System.Drawing.Size(1312, 682)
        Me.tab61A.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Transparent
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 29)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage1.Size = New System.Drawing.Size(1304, 649)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Part-A - General Info && Verification"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtPlace)
        Me.GroupBox3.Controls.Add(Me.txtDate)
        Me.GroupBox3.Controls.Add(Me.txtDesignation)
        Me.GroupBox3.Controls.Add(Me.txtPRFatherName)
        Me.GroupBox3.Controls.Add(Me.txtPRName)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.Color.Maroon
        Me.GroupBox3.Location = New System.Drawing.Point(8, 537)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Size = New System.Drawing.Size(1285, 87)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Verification"
        '
        'txtPlace
        '
        Me.txtPlace.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPlace.Location = New System.Drawing.Point(1037, 50)
        Me.txtPlace.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPlace.Name = "txtPlace"
        Me.txtPlace.Size = New System.Drawing.Size(239, 24)
        Me.txtPlace.TabIndex = 4
        '
        'txtDate
        '
        Me.txtDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDate.Location = New System.Drawing.Point(820, 50)
        Me.txtDate.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDate.Mask = "##/##/####"
        Me.txtDate.Name = "txtDate"
        Me.txtDate.Size = New System.Drawing.Size(147, 24)
        Me.txtDate.TabIndex = 3
        '
        'txtDesignation
        '
        Me.txtDesignation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDesignation.Location = New System.Drawing.Point(229, 50)
        Me.txtDesignation.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDesignation.Name = "txtDesignation"
        Me.txtDesignation.Size = New System.Drawing.Size(426, 24)
        Me.txtDesignation.TabIndex = 2
        '
        'txtPRFatherName
        '
        Me.txtPRFatherName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRFatherName.Location = New System.Drawing.Point(820, 18)
        Me.txtPRFatherName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRFatherName.Name = "txtPRFatherName"
        Me.txtPRFatherName.Size = New System.Drawing.Size(457, 24)
        Me.txtPRFatherName.TabIndex = 1
        '
        'txtPRName
        '
        Me.txtPRName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRName.Location = New System.Drawing.Point(229, 18)
        Me.txtPRName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRName.Name = "txtPRName"
        Me.txtPRName.Size = New System.Drawing.Size(426, 24)
        Me.txtPRName.TabIndex = 0
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(980, 53)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(51, 20)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "Place"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(664, 53)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(45, 20)
        Me.Label9.TabIndex = 3
        Me.Label9.Text = "Date"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(8, 53)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(98, 20)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "Designation"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(664, 21)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(141, 20)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "Son / Daughter of"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(8, 21)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(206, 20)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Name of Authorize Person"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.mskCITLetterDate)
        Me.GroupBox1.Controls.Add(Me.txtCITLetterRefNumber)
        Me.GroupBox1.Controls.Add(Me.Label40)
        Me.GroupBox1.Controls.Add(Me.Label39)
        Me.GroupBox1.Controls.Add(Me.mskPreviousRRRDate)
        Me.GroupBox1.Controls.Add(Me.txtPreviousRRRNumber)
        Me.GroupBox1.Controls.Add(Me.mskOriginalRRDate)
        Me.GroupBox1.Controls.Add(Me.txtOriginalRRRNumber)
        Me.GroupBox1.Controls.Add(Me.txtTotalValueOfTrans)
        Me.GroupBox1.Controls.Add(Me.txtTotalTransaction)
        Me.GroupBox1.Controls.Add(Me.cboCITCode)
        Me.GroupBox1.Controls.Add(Me.txtAddressCIB)
        Me.GroupBox1.Controls.Add(Me.mskFY)
        Me.GroupBox1.Controls.Add(Me.cboSupplementryFiled)
        Me.GroupBox1.Controls.Add(Me.cboMedium)
        Me.GroupBox1.Controls.Add(Me.Label38)
        Me.GroupBox1.Controls.Add(Me.Label37)
        Me.GroupBox1.Controls.Add(Me.Label36)
        Me.GroupBox1.Controls.Add(Me.Label35)
        Me.GroupBox1.Controls.Add(Me.Label34)
        Me.GroupBox1.Controls.Add(Me.Label33)
        Me.GroupBox1.Controls.Add(Me.Label32)
        Me.GroupBox1.Controls.Add(Me.Label31)
        Me.GroupBox1.Controls.Add(Me.Label30)
        Me.GroupBox1.Controls.Add(Me.Label29)
        Me.GroupBox1.Controls.Add(Me.Label28)
        Me.GroupBox1.Controls.Add(Me.cboStatus)
        Me.GroupBox1.Controls.Add(Me.Label27)
        Me.GroupBox1.Controls.Add(Me.txtPin)
        Me.GroupBox1.Controls.Add(Me.Label26)
        Me.GroupBox1.Controls.Add(Me.cboDistrict)
        Me.GroupBox1.Controls.Add(Me.cboState)
        Me.GroupBox1.Controls.Add(Me.Label25)
        Me.GroupBox1.Controls.Add(Me.Label24)
        Me.GroupBox1.Controls.Add(Me.txtCity)
        Me.GroupBox1.Controls.Add(Me.Label23)
        Me.GroupBox1.Controls.Add(Me.Label22)
        Me.GroupBox1.Controls.Add(Me.txtColony)
        Me.GroupBox1.Controls.Add(Me.txtRoad)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.txtSector)
        Me.GroupBox1.Controls.Add(Me.txtBuilding)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.txtFloor)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.txtFlat)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.txtTAN)
        Me.GroupBox1.Controls.Add(Me.txtPAN)
        Me.GroupBox1.Controls.Add(Me.txtName)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Maroon
        Me.GroupBox1.Location = New System.Drawing.Point(8, 7)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(1292, 556)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "General Info"
        '
        'mskCITLetterDate
        '
        Me.mskCITLetterDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskCITLetterDate.Location = New System.Drawing.Point(337, 447)
        Me.mskCITLetterDate.Margin = New System.Windows.Forms.Padding(4)
        Me.mskCITLetterDate.Mask = "##/##/####"
        Me.mskCITLetterDate.Name = "mskCITLetterDate"
        Me.mskCITLetterDate.Size = New System.Drawing.Size(281, 24)
        Me.mskCITLetterDate.TabIndex = 20
        '
        'txtCITLetterRefNumber
        '
        Me.txtCITLetterRefNumber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCITLetterRefNumber.Location = New System.Drawing.Point(1004, 447)
        Me.txtCITLetterRefNumber.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCITLetterRefNumber.Name = "txtCITLetterRefNumber"
        Me.txtCITLetterRefNumber.Size = New System.Drawing.Size(285, 24)
        Me.txtCITLetterRefNumber.TabIndex = 21
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.Black
        Me.Label40.Location = New System.Drawing.Point(631, 449)
        Me.Label40.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(302, 20)
        Me.Label40.TabIndex = 56
        Me.Label40.Text = "13. CIT (CIB) Letter Reference Number"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Black
        Me.Label39.Location = New System.Drawing.Point(8, 449)
        Me.Label39.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(197, 20)
        Me.Label39.TabIndex = 55
        Me.Label39.Text = "12. CIT (CIB) Letter Date"
        '
        'mskPreviousRRRDate
        '
        Me.mskPreviousRRRDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskPreviousRRRDate.Location = New System.Drawing.Point(1003, 501)
        Me.mskPreviousRRRDate.Margin = New System.Windows.Forms.Padding(4)
        Me.mskPreviousRRRDate.Mask = "##/##/####"
        Me.mskPreviousRRRDate.Name = "mskPreviousRRRDate"
        Me.mskPreviousRRRDate.Size = New System.Drawing.Size(282, 24)
        Me.mskPreviousRRRDate.TabIndex = 25
        '
        'txtPreviousRRRNumber
        '
        Me.txtPreviousRRRNumber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPreviousRRRNumber.Location = New System.Drawing.Point(337, 501)
        Me.txtPreviousRRRNumber.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPreviousRRRNumber.Name = "txtPreviousRRRNumber"
        Me.txtPreviousRRRNumber.Size = New System.Drawing.Size(281, 24)
        Me.txtPreviousRRRNumber.TabIndex = 24
        '
        'mskOriginalRRDate
        '
        Me.mskOriginalRRDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskOriginalRRDate.Location = New System.Drawing.Point(1003, 474)
        Me.mskOriginalRRDate.Margin = New System.Windows.Forms.Padding(4)
        Me.mskOriginalRRDate.Mask = "##/##/####"
        Me.mskOriginalRRDate.Name = "mskOriginalRRDate"
        Me.mskOriginalRRDate.Size = New System.Drawing.Size(282, 24)
        Me.mskOriginalRRDate.TabIndex = 23
        '
        'txtOriginalRRRNumber
        '
        Me.txtOriginalRRRNumber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOriginalRRRNumber.Location = New System.Drawing.Point(337, 474)
        Me.txtOriginalRRRNumber.Margin = New System.Windows.Forms.Padding(4)
        Me.txtOriginalRRRNumber.Name = "txtOriginalRRRNumber"
        Me.txtOriginalRRRNumber.Size = New System.Drawing.Size(281, 24)
        Me.txtOriginalRRRNumber.TabIndex = 22
        '
        'txtTotalValueOfTrans
        '
        Me.txtTotalValueOfTrans.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTotalValueOfTrans.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalValueOfTrans.Location = New System.Drawing.Point(1004, 351)
        Me.txtTotalValueOfTrans.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTotalValueOfTrans.Name = "txtTotalValueOfTrans"
        Me.txtTotalValueOfTrans.Size = New System.Drawing.Size(285, 24)
        Me.txtTotalValueOfTrans.TabIndex = 17
        '
        'txtTotalTransaction
        '
        Me.txtTotalTransaction.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTotalTransaction.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalTransaction.Location = New System.Drawing.Point(1004, 324)
        Me.txtTotalTransaction.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTotalTransaction.Name = "txtTotalTransaction"
        Me.txtTotalTransaction.Size = New System.Drawing.Size(285, 24)
        Me.txtTotalTransaction.TabIndex = 16
        '
        'cboCITCode
        '
        Me.cboCITCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCITCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCITCode.FormattingEnabled = True
        Me.cboCITCode.Items.AddRange(New Object() {"", "01 - Ahmedabad", "02 - Bangalore", "03 - Bhopal", "04 - Bhubaneshwar", "05 - Chandigarh", "06 - Chennai", "07 - Guwahati", "08 - Hyderabad", "09 - Jaipur", "10 - Kanpur", "11 - Kochi", "12 - Kolkata", "13 - Lucknow", "14 - Mumbai", "15 - New Delhi", "16 - Patna", "17 - Pune", "18 - Nagpur"})
        Me.cboCITCode.Location = New System.Drawing.Point(1004, 290)
        Me.cboCITCode.Margin = New System.Windows.Forms.Padding(4)
        Me.cboCITCode.Name = "cboCITCode"
        Me.cboCITCode.Size = New System.Drawing.Size(284, 26)
        Me.cboCITCode.TabIndex = 15
        '
        'txtAddressCIB
        '
        Me.txtAddressCIB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAddressCIB.Location = New System.Drawing.Point(1004, 261)
        Me.txtAddressCIB.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAddressCIB.Name = "txtAddressCIB"
        Me.txtAddressCIB.Size = New System.Drawing.Size(285, 24)
        Me.txtAddressCIB.TabIndex = 14
        '
        'mskFY
        '
        Me.mskFY.AutoSize = True
        Me.mskFY.BackColor = System.Drawing.Color.Transparent
        Me.mskFY.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskFY.Location = New System.Drawing.Point(1175, 233)
        Me.mskFY.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.mskFY.Name = "mskFY"
        Me.mskFY.Size = New System.Drawing.Size(96, 20)
        Me.mskFY.TabIndex = 46
        Me.mskFY.Text = "2014-2015"
        '
        'cboSupplementryFiled
        '
        Me.cboSupplementryFiled.DropDownWidth = 500
        Me.cboSupplementryFiled.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSupplementryFiled.FormattingEnabled = True
        Me.cboSupplementryFiled.Items.AddRange(New Object() {"T - Supplementary return is being filed in response to ""Deficiency indicated by TINFC", "C - Supplementary return is being filed in response to CIT(CIB) Letter", "S - Supplementary return is being filed by Self (Suo moto)"})
        Me.cboSupplementryFiled.Location = New System.Drawing.Point(1004, 416)
        Me.cboSupplementryFiled.Margin = New System.Windows.Forms.Padding(4)
        Me.cboSupplementryFiled.Name = "cboSupplementryFiled"
        Me.cboSupplementryFiled.Size = New System.Drawing.Size(285, 26)
        Me.cboSupplementryFiled.TabIndex = 19
        '
        'cboMedium
        '
        Me.cboMedium.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMedium.DropDownWidth = 300
        Me.cboMedium.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMedium.FormattingEnabled = True
        Me.cboMedium.Items.AddRange(New Object() {"CD", "FLOPPY", "DVD", "INTERNET ONLINE", "OTHER"})
        Me.cboMedium.Location = New System.Drawing.Point(1004, 380)
        Me.cboMedium.Margin = New System.Windows.Forms.Padding(4)
        Me.cboMedium.Name = "cboMedium"
        Me.cboMedium.Size = New System.Drawing.Size(284, 26)
        Me.cboMedium.TabIndex = 18
        '
        'Label38
        '
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.Black
        Me.Label38.Location = New System.Drawing.Point(8, 417)
        Me.Label38.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(457, 25)
        Me.Label38.TabIndex = 43
        Me.Label38.Text = "11. Supplementary return is being filed in response to"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.Black
        Me.Label37.Location = New System.Drawing.Point(8, 384)
        Me.Label37.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(318, 20)
        Me.Label37.TabIndex = 42
        Me.Label37.Text = "10.  Medium of Annual Information Return"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.Black
        Me.Label36.Location = New System.Drawing.Point(629, 503)
        Me.Label36.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(156, 20)
        Me.Label36.TabIndex = 41
        Me.Label36.Text = "Previous RRR Date"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.Black
        Me.Label35.Location = New System.Drawing.Point(9, 503)
        Me.Label35.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(211, 20)
        Me.Label35.TabIndex = 40
        Me.Label35.Text = "15. Previous RRR Number "
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.Black
        Me.Label34.Location = New System.Drawing.Point(629, 476)
        Me.Label34.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(149, 20)
        Me.Label34.TabIndex = 39
        Me.Label34.Text = "Original RRR Date"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.Black
        Me.Label33.Location = New System.Drawing.Point(9, 476)
        Me.Label33.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(204, 20)
        Me.Label33.TabIndex = 38
        Me.Label33.Text = "14. Original RRR Number "
        '
        'Label32
        '
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Black
        Me.Label32.Location = New System.Drawing.Point(11, 352)
        Me.Label32.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(957, 22)
        Me.Label32.TabIndex = 37
        Me.Label32.Text = "9.    Total value of all Transactions reported in AIR ( Part B )  Rs."
        '
        'Label31
        '
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.Black
        Me.Label31.Location = New System.Drawing.Point(11, 326)
        Me.Label31.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(544, 21)
        Me.Label31.TabIndex = 36
        Me.Label31.Text = "8.    Total number of Transactions reported in AIR ( Part B )"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Black
        Me.Label30.Location = New System.Drawing.Point(35, 294)
        Me.Label30.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(238, 20)
        Me.Label30.TabIndex = 35
        Me.Label30.Text = "Jurisdictional CIT ( CIB ) Code"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Black
        Me.Label29.Location = New System.Drawing.Point(8, 263)
        Me.Label29.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(674, 20)
        Me.Label29.TabIndex = 34
        Me.Label29.Text = "7.    Address of Jurisdictional Commissioner of Income-tax ( Central Information " &
    "Branch )"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Black
        Me.Label28.Location = New System.Drawing.Point(631, 233)
        Me.Label28.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(495, 20)
        Me.Label28.TabIndex = 33
        Me.Label28.Text = "6.    Financial Year ( Transactions relating to which are reported )"
        '
        'cboStatus
        '
        Me.cboStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboStatus.FormattingEnabled = True
        Me.cboStatus.Items.AddRange(New Object() {"Individual", "Company", "Firm", "Hindu Undivided Family", "Government Office", "Banks", "Others"})
        Me.cboStatus.Location = New System.Drawing.Point(337, 229)
        Me.cboStatus.Margin = New System.Windows.Forms.Padding(4)
        Me.cboStatus.Name = "cboStatus"
        Me.cboStatus.Size = New System.Drawing.Size(284, 26)
        Me.cboStatus.TabIndex = 13
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.Black
        Me.Label27.Location = New System.Drawing.Point(8, 233)
        Me.Label27.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(85, 20)
        Me.Label27.TabIndex = 31
        Me.Label27.Text = "5.   Status"
        '
        'txtPin
        '
        Me.txtPin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPin.Location = New System.Drawing.Point(1004, 201)
        Me.txtPin.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPin.MaxLength = 6
        Me.txtPin.Name = "txtPin"
        Me.txtPin.Size = New System.Drawing.Size(285, 24)
        Me.txtPin.TabIndex = 12
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(631, 201)
        Me.Label26.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(33, 20)
        Me.Label26.TabIndex = 29
        Me.Label26.Text = "Pin"
        '
        'cboDistrict
        '
        Me.cboDistrict.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDistrict.FormattingEnabled = True
        Me.cboDistrict.Items.AddRange(New Object() {" AndAMAN AND NICOBAR ISLANDS", " AndHRA PRADESH", "ARUNACHAL PRADESH", "ASSAM", "BIHAR", "CHANDIGARH", "CHHATISHGARH", "DADRA AND NAGAR HAVELI", "DAMAN AND DIU", "DELHI", "GOA", "GUJARAT", "HARYANA", "HIMACHAL PRADESH", "JAMMU AND KASHMIR", "JHARKHAND", "KARNATAKA", "KERALA", "LAKHSWADEEP", "MADHYA PRADESH", "MAHARASHTRA", "MANIPUR", "MEGHALAYA", "MIZORAM", "NAGALAND", "ORISSA", "OTHERS", "PONDICHERRY", "PUNJAB", "RAJASTHAN", "SIKKIM", "TAMILNADU", "TELANGANA", "TRIPURA", "UTTAR PRADESH", "UTTARAKHAND", "WEST BENGAL"})
        Me.cboDistrict.Location = New System.Drawing.Point(1004, 170)
        Me.cboDistrict.Margin = New System.Windows.Forms.Padding(4)
        Me.cboDistrict.Name = "cboDistrict"
        Me.cboDistrict.Size = New System.Drawing.Size(285, 26)
        Me.cboDistrict.TabIndex = 10
        '
        'cboState
        '
        Me.cboState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboState.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboState.FormattingEnabled = True
        Me.cboState.Items.AddRange(New Object() {"ANDAMAN & NICOBAR", "ANDHRA PRADESH", "ARUNACHAL PRADESH", "ASSAM", "BIHAR", "CHANDIGARH", "CHHATTISGARH", "DADRA AND NAGER HAVELI", "DAMAN & DIU", "DELHI", "EMPTY", "GOA", "GUJARAT", "HARYANA", "HIMACHAL PRADESH", "JAMMU & KASHMIR", "JHARKHAND", "KARNATAKA", "KERALA", "LADAKH", "LAKHSWADEEP", "MADHYA PRADESH", "MAHARASHTRA", "MANIPUR", "MEGHALAYA", "MIZORAM", "NAGALAND", "ORISSA", "OVERSEAS", "PONDICHERRY", "PUNJAB", "RAJASTHAN", "SIKKIM", "TAMIL NADU", "TRIPURA", "UTTAR PRADESH", "UTTARANCHAL", "WEST BENGAL", "ODISHA"})
        Me.cboState.Location = New System.Drawing.Point(337, 197)
        Me.cboState.Margin = New System.Windows.Forms.Padding(4)
        Me.cboState.Name = "cboState"
        Me.cboState.Size = New System.Drawing.Size(284, 26)
        Me.cboState.TabIndex = 11
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(35, 201)
        Me.Label25.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(48, 20)
        Me.Label25.TabIndex = 26
        Me.Label25.Text = "State"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Location = New System.Drawing.Point(631, 172)
        Me.Label24.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(64, 20)
        Me.Label24.TabIndex = 24
        Me.Label24.Text = "District"
        '
        'txtCity
        '
        Me.txtCity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCity.Location = New System.Drawing.Point(337, 170)
        Me.txtCity.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCity.Name = "txtCity"
        Me.txtCity.Size = New System.Drawing.Size(285, 24)
        Me.txtCity.TabIndex = 9
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(35, 172)
        Me.Label23.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(38, 20)
        Me.Label23.TabIndex = 22
        Me.Label23.Text = "City"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(631, 145)
        Me.Label22.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(132, 20)
        Me.Label22.TabIndex = 21
        Me.Label22.Text = "Locality / Street "
        '
        'txtColony
        '
        Me.txtColony.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtColony.Location = New System.Drawing.Point(1004, 143)
        Me.txtColony.Margin = New System.Windows.Forms.Padding(4)
        Me.txtColony.Name = "txtColony"
        Me.txtColony.Size = New System.Drawing.Size(285, 24)
        Me.txtColony.TabIndex = 8
        '
        'txtRoad
        '
        Me.txtRoad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRoad.Location = New System.Drawing.Point(337, 143)
        Me.txtRoad.Margin = New System.Windows.Forms.Padding(4)
        Me.txtRoad.Name = "txtRoad"
        Me.txtRoad.Size = New System.Drawing.Size(285, 24)
        Me.txtRoad.TabIndex = 7
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(35, 145)
        Me.Label21.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(98, 20)
        Me.Label21.TabIndex = 18
        Me.Label21.Text = "Road Street"
        '
        'txtSector
        '
        Me.txtSector.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSector.Location = New System.Drawing.Point(1004, 116)
        Me.txtSector.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSector.Name = "txtSector"
        Me.txtSector.Size = New System.Drawing.Size(285, 24)
        Me.txtSector.TabIndex = 6
        '
        'txtBuilding
        '
        Me.txtBuilding.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBuilding.Location = New System.Drawing.Point(337, 116)
        Me.txtBuilding.Margin = New System.Windows.Forms.Padding(4)
        Me.txtBuilding.Name = "txtBuilding"
        Me.txtBuilding.Size = New System.Drawing.Size(285, 24)
        Me.txtBuilding.TabIndex = 5
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(631, 118)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(115, 20)
        Me.Label20.TabIndex = 15
        Me.Label20.Text = "Block / Sector"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(35, 118)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(118, 20)
        Me.Label19.TabIndex = 14
        Me.Label19.Text = "Building Name"
        '
        'txtFloor
        '
        Me.txtFloor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFloor.Location = New System.Drawing.Point(1004, 89)
        Me.txtFloor.Margin = New System.Windows.Forms.Padding(4)
        Me.txtFloor.Name = "txtFloor"
        Me.txtFloor.Size = New System.Drawing.Size(285, 24)
        Me.txtFloor.TabIndex = 4
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(631, 91)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(77, 20)
        Me.Label18.TabIndex = 12
        Me.Label18.Text = "Floor No."
        '
        'txtFlat
        '
        Me.txtFlat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFlat.Location = New System.Drawing.Point(337, 89)
        Me.txtFlat.Margin = New System.Windows.Forms.Padding(4)
        Me.txtFlat.Name = "txtFlat"
        Me.txtFlat.Size = New System.Drawing.Size(285, 24)
        Me.txtFlat.TabIndex = 3
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(35, 91)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(193, 20)
        Me.Label17.TabIndex = 10
        Me.Label17.Text = "Flat/House/Premise  No."
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(8, 71)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(114, 20)
        Me.Label14.TabIndex = 9
        Me.Label14.Text = "4.    Address  "
        '
        'txtTAN
        '
        Me.txtTAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTAN.Location = New System.Drawing.Point(1004, 47)
        Me.txtTAN.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTAN.Name = "txtTAN"
        Me.txtTAN.Size = New System.Drawing.Size(282, 24)
        Me.txtTAN.TabIndex = 2
        '
        'txtPAN
        '
        Me.txtPAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPAN.Location = New System.Drawing.Point(337, 47)
        Me.txtPAN.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPAN.MaxLength = 10
        Me.txtPAN.Name = "txtPAN"
        Me.txtPAN.Size = New System.Drawing.Size(285, 24)
        Me.txtPAN.TabIndex = 1
        '
        'txtName
        '
        Me.txtName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtName.Location = New System.Drawing.Point(337, 15)
        Me.txtName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(910, 24)
        Me.txtName.TabIndex = 0
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(631, 49)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(368, 20)
        Me.Label13.TabIndex = 3
        Me.Label13.Text = "3.   Folio Number of the the person         ( TAN )"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(8, 49)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(304, 20)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "2.    Permanent Account Number (PAN)"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(8, 21)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(194, 20)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "1.    Name of the person "
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.Transparent
        Me.TabPage2.Controls.Add(Me.GroupBox4)
        Me.TabPage2.Location = New System.Drawing.Point(4, 29)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage2.Size = New System.Drawing.Size(1304, 649)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Part-B - Transaction Details"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.btnReset)
        Me.GroupBox4.Controls.Add(Me.btnFind)
        Me.GroupBox4.Controls.Add(Me.txtSearchText)
        Me.GroupBox4.Controls.Add(Me.Label59)
        Me.GroupBox4.Controls.Add(Me.cboSearchBy)
        Me.GroupBox4.Controls.Add(Me.Label58)
        Me.GroupBox4.Controls.Add(Me.btnRemoveSpecialCharacter)
        Me.GroupBox4.Controls.Add(Me.txtNote)
        Me.GroupBox4.Controls.Add(Me.btnOpenExcelTemplate)
        Me.GroupBox4.Controls.Add(Me.btnExportExcel)
        Me.GroupBox4.Controls.Add(Me.btnImportExcel)
        Me.GroupBox4.Controls.Add(Me.btnPreviewPrint)
        Me.GroupBox4.Controls.Add(Me.btnRefreshTotal)
        Me.GroupBox4.Controls.Add(Me.txtPrevTotalAmt)
        Me.GroupBox4.Controls.Add(Me.Label44)
        Me.GroupBox4.Controls.Add(Me.txtPrevTotalAIRTransaction)
        Me.GroupBox4.Controls.Add(Me.Label43)
        Me.GroupBox4.Controls.Add(Me.txtTotalAmt)
        Me.GroupBox4.Controls.Add(Me.Label42)
        Me.GroupBox4.Controls.Add(Me.txtTotalAIRTransaction)
        Me.GroupBox4.Controls.Add(Me.Label41)
        Me.GroupBox4.Controls.Add(Me.sprTranDetail)
        Me.GroupBox4.Location = New System.Drawing.Point(11, -1)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox4.Size = New System.Drawing.Size(1283, 633)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Red
        Me.Label5.Location = New System.Drawing.Point(8, 54)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(1085, 20)
        Me.Label5.TabIndex = 59
        Me.Label5.Text = "Note : Software support only 1 lakh rows of AIR Transaction. For Processing of AI" &
    "R Return for more than 1 lakh records contact GalreRen Support."
        '
        'btnReset
        '
        Me.btnReset.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnReset.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnReset.Location = New System.Drawing.Point(771, 599)
        Me.btnReset.Margin = New System.Windows.Forms.Padding(4)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(289, 31)
        Me.btnReset.TabIndex = 58
        Me.btnReset.Text = "Reset / Clear Search Result"
        Me.btnReset.UseVisualStyleBackColor = True
        '
        'btnFind
        '
        Me.btnFind.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFind.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFind.Location = New System.Drawing.Point(592, 599)
        Me.btnFind.Margin = New System.Windows.Forms.Padding(4)
        Me.btnFind.Name = "btnFind"
        Me.btnFind.Size = New System.Drawing.Size(171, 31)
        Me.btnFind.TabIndex = 57
        Me.btnFind.Text = "&Find"
        Me.btnFind.UseVisualStyleBackColor = True
        '
        'txtSearchText
        '
        Me.txtSearchText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSearchText.Location = New System.Drawing.Point(399, 601)
        Me.txtSearchText.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSearchText.Name = "txtSearchText"
        Me.txtSearchText.Size = New System.Drawing.Size(185, 26)
        Me.txtSearchText.TabIndex = 56
        '
        'Label59
        '
        Me.Label59.BackColor = System.Drawing.Color.Transparent
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.Location = New System.Drawing.Point(292, 604)
        Me.Label59.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(108, 21)
        Me.Label59.TabIndex = 55
        Me.Label59.Text = "Search Text"
        '
        'cboSearchBy
        '
        Me.cboSearchBy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSearchBy.FormattingEnabled = True
        Me.cboSearchBy.Items.AddRange(New Object() {"Name of Transacting Party", "PAN of Transacting Party", "Name of Office"})
        Me.cboSearchBy.Location = New System.Drawing.Point(108, 599)
        Me.cboSearchBy.Margin = New System.Windows.Forms.Padding(4)
        Me.cboSearchBy.Name = "cboSearchBy"
        Me.cboSearchBy.Size = New System.Drawing.Size(176, 28)
        Me.cboSearchBy.TabIndex = 54
        '
        'Label58
        '
        Me.Label58.BackColor = System.Drawing.Color.Transparent
        Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.Location = New System.Drawing.Point(11, 604)
        Me.Label58.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(97, 21)
        Me.Label58.TabIndex = 53
        Me.Label58.Text = "Search By"
        '
        'btnRemoveSpecialCharacter
        '
        Me.btnRemoveSpecialCharacter.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnRemoveSpecialCharacter.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRemoveSpecialCharacter.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRemoveSpecialCharacter.Location = New System.Drawing.Point(472, 12)
        Me.btnRemoveSpecialCharacter.Margin = New System.Windows.Forms.Padding(4)
        Me.btnRemoveSpecialCharacter.Name = "btnRemoveSpecialCharacter"
        Me.btnRemoveSpecialCharacter.Size = New System.Drawing.Size(220, 33)
        Me.btnRemoveSpecialCharacter.TabIndex = 15
        Me.btnRemoveSpecialCharacter.Text = "Remove Special Character"
        Me.btnRemoveSpecialCharacter.UseVisualStyleBackColor = True
        '
        'txtNote
        '
        Me.txtNote.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtNote.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNote.ForeColor = System.Drawing.Color.Red
        Me.txtNote.Location = New System.Drawing.Point(700, 9)
        Me.txtNote.Margin = New System.Windows.Forms.Padding(4)
        Me.txtNote.Multiline = True
        Me.txtNote.Name = "txtNote"
        Me.txtNote.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtNote.Size = New System.Drawing.Size(575, 45)
        Me.txtNote.TabIndex = 14
        '
        'btnOpenExcelTemplate
        '
        Me.btnOpenExcelTemplate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnOpenExcelTemplate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOpenExcelTemplate.Location = New System.Drawing.Point(1135, -7)
        Me.btnOpenExcelTemplate.Margin = New System.Windows.Forms.Padding(4)
        Me.btnOpenExcelTemplate.Name = "btnOpenExcelTemplate"
        Me.btnOpenExcelTemplate.Size = New System.Drawing.Size(47, 33)
        Me.btnOpenExcelTemplate.TabIndex = 13
        Me.btnOpenExcelTemplate.Text = "Open Excel Template"
        Me.btnOpenExcelTemplate.UseVisualStyleBackColor = True
        Me.btnOpenExcelTemplate.Visible = False
        '
        'btnExportExcel
        '
        Me.btnExportExcel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnExportExcel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExportExcel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExportExcel.Location = New System.Drawing.Point(337, 12)
        Me.btnExportExcel.Margin = New System.Windows.Forms.Padding(4)
        Me.btnExportExcel.Name = "btnExportExcel"
        Me.btnExportExcel.Size = New System.Drawing.Size(131, 33)
        Me.btnExportExcel.TabIndex = 12
        Me.btnExportExcel.Text = "Export to Excel"
        Me.btnExportExcel.UseVisualStyleBackColor = True
        '
        'btnImportExcel
        '
        Me.btnImportExcel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnImportExcel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnImportExcel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImportExcel.Location = New System.Drawing.Point(128, 12)
        Me.btnImportExcel.Margin = New System.Windows.Forms.Padding(4)
        Me.btnImportExcel.Name = "btnImportExcel"
        Me.btnImportExcel.Size = New System.Drawing.Size(207, 33)
        Me.btnImportExcel.TabIndex = 11
        Me.btnImportExcel.Text = "Import Tab Delimited File"
        Me.btnImportExcel.UseVisualStyleBackColor = True
        '
        'btnPreviewPrint
        '
        Me.btnPreviewPrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPreviewPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPreviewPrint.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPreviewPrint.Location = New System.Drawing.Point(8, 12)
        Me.btnPreviewPrint.Margin = New System.Windows.Forms.Padding(4)
        Me.btnPreviewPrint.Name = "btnPreviewPrint"
        Me.btnPreviewPrint.Size = New System.Drawing.Size(119, 33)
        Me.btnPreviewPrint.TabIndex = 10
        Me.btnPreviewPrint.Text = "Preview/Print"
        Me.btnPreviewPrint.UseVisualStyleBackColor = True
        '
        'btnRefreshTotal
        '
        Me.btnRefreshTotal.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnRefreshTotal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRefreshTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRefreshTotal.Location = New System.Drawing.Point(8, 562)
        Me.btnRefreshTotal.Margin = New System.Windows.Forms.Padding(4)
        Me.btnRefreshTotal.Name = "btnRefreshTotal"
        Me.btnRefreshTotal.Size = New System.Drawing.Size(121, 33)
        Me.btnRefreshTotal.TabIndex = 9
        Me.btnRefreshTotal.Text = "Refresh Total"
        Me.btnRefreshTotal.UseVisualStyleBackColor = True
        '
        'txtPrevTotalAmt
        '
        Me.txtPrevTotalAmt.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPrevTotalAmt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPrevTotalAmt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrevTotalAmt.Location = New System.Drawing.Point(1015, 567)
        Me.txtPrevTotalAmt.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPrevTotalAmt.Name = "txtPrevTotalAmt"
        Me.txtPrevTotalAmt.ReadOnly = True
        Me.txtPrevTotalAmt.Size = New System.Drawing.Size(122, 24)
        Me.txtPrevTotalAmt.TabIndex = 8
        Me.txtPrevTotalAmt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label44
        '
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(848, 560)
        Me.Label44.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(159, 43)
        Me.Label44.TabIndex = 7
        Me.Label44.Text = "Previous Total Value of Transaction"
        '
        'txtPrevTotalAIRTransaction
        '
        Me.txtPrevTotalAIRTransaction.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPrevTotalAIRTransaction.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPrevTotalAIRTransaction.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrevTotalAIRTransaction.Location = New System.Drawing.Point(721, 570)
        Me.txtPrevTotalAIRTransaction.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPrevTotalAIRTransaction.Name = "txtPrevTotalAIRTransaction"
        Me.txtPrevTotalAIRTransaction.ReadOnly = True
        Me.txtPrevTotalAIRTransaction.Size = New System.Drawing.Size(115, 24)
        Me.txtPrevTotalAIRTransaction.TabIndex = 6
        Me.txtPrevTotalAIRTransaction.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label43
        '
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(593, 559)
        Me.Label43.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(124, 41)
        Me.Label43.TabIndex = 5
        Me.Label43.Text = "Previous Total AIR Transaction"
        '
        'txtTotalAmt
        '
        Me.txtTotalAmt.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTotalAmt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalAmt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalAmt.Location = New System.Drawing.Point(461, 567)
        Me.txtTotalAmt.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTotalAmt.Name = "txtTotalAmt"
        Me.txtTotalAmt.ReadOnly = True
        Me.txtTotalAmt.Size = New System.Drawing.Size(122, 24)
        Me.txtTotalAmt.TabIndex = 4
        Me.txtTotalAmt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label42
        '
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(349, 559)
        Me.Label42.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(109, 42)
        Me.Label42.TabIndex = 3
        Me.Label42.Text = "Total Value of Transaction"
        '
        'txtTotalAIRTransaction
        '
        Me.txtTotalAIRTransaction.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTotalAIRTransaction.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalAIRTransaction.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalAIRTransaction.Location = New System.Drawing.Point(231, 569)
        Me.txtTotalAIRTransaction.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTotalAIRTransaction.Name = "txtTotalAIRTransaction"
        Me.txtTotalAIRTransaction.ReadOnly = True
        Me.txtTotalAIRTransaction.Size = New System.Drawing.Size(111, 24)
        Me.txtTotalAIRTransaction.TabIndex = 2
        Me.txtTotalAIRTransaction.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label41
        '
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(131, 558)
        Me.Label41.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(96, 42)
        Me.Label41.TabIndex = 1
        Me.Label41.Text = "Total AIR Transaction"
        '
        'sprTranDetail
        '
        Me.sprTranDetail.About = "3.0.2004.2005"
        Me.sprTranDetail.AccessibleDescription = "sprTranDetail, Sheet1, Row 0, Column 0, "
        Me.sprTranDetail.BackColor = System.Drawing.Color.Transparent
        Me.sprTranDetail.ContextMenuStrip = Me.ContextMenuStrip1
        Me.sprTranDetail.EditModeReplace = True
        Me.sprTranDetail.Location = New System.Drawing.Point(8, 80)
        Me.sprTranDetail.Margin = New System.Windows.Forms.Padding(4)
        Me.sprTranDetail.Name = "sprTranDetail"
        Me.sprTranDetail.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprTranDetail.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprTranDetail_Sheet1})
        Me.sprTranDetail.Size = New System.Drawing.Size(1277, 475)
        Me.sprTranDetail.TabIndex = 0
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprTranDetail.TextTipAppearance = TipAppearance1
        Me.sprTranDetail.TextTipPolicy = FarPoint.Win.Spread.TextTipPolicy.[Floating]
        Me.sprTranDetail.VisualStyles = FarPoint.Win.VisualStyles.[On]
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeleteRowToolStripMenuItem, Me.DeleteBulkRowGiveRangeOfRowsLike210ToolStripMenuItem, Me.InsertBulkRowsToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(395, 76)
        '
        'DeleteRowToolStripMenuItem
        '
        Me.DeleteRowToolStripMenuItem.Name = "DeleteRowToolStripMenuItem"
        Me.DeleteRowToolStripMenuItem.Size = New System.Drawing.Size(394, 24)
        Me.DeleteRowToolStripMenuItem.Text = "Delete Row (Single Row)"
        '
        'DeleteBulkRowGiveRangeOfRowsLike210ToolStripMenuItem
        '
        Me.DeleteBulkRowGiveRangeOfRowsLike210ToolStripMenuItem.Name = "DeleteBulkRowGiveRangeOfRowsLike210ToolStripMenuItem"
        Me.DeleteBulkRowGiveRangeOfRowsLike210ToolStripMenuItem.Size = New System.Drawing.Size(394, 24)
        Me.DeleteBulkRowGiveRangeOfRowsLike210ToolStripMenuItem.Text = "Delete Bulk Row (Give Range of Rows like 2-10)"
        '
        'InsertBulkRowsToolStripMenuItem
        '
        Me.InsertBulkRowsToolStripMenuItem.Name = "InsertBulkRowsToolStripMenuItem"
        Me.InsertBulkRowsToolStripMenuItem.Size = New System.Drawing.Size(394, 24)
        Me.InsertBulkRowsToolStripMenuItem.Text = "Insert Bulk Rows"
        '
        'sprTranDetail_Sheet1
        '
        Me.sprTranDetail_Sheet1.Reset()
        Me.sprTranDetail_Sheet1.SheetName = "Sheet1"
        Me.sprTranDetail_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprTranDetail_Sheet1.ColumnCount = 62
        Me.sprTranDetail_Sheet1.ColumnHeader.RowCount = 3
        Me.sprTranDetail_Sheet1.RowCount = 1
        Me.sprTranDetail_Sheet1.Cells.Get(0, 28).Value = ""
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Joint Transaction Party Count"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Revision Mode"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Transaction Detail Record Number (Sr. No.) to be Deleted"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Date of Transaction"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Name of Transacting Party"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "PAN of Transacting Party"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "Govt. / Non-Govt. Indicator"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "Form 60/61 Indicator." & Global.Microsoft.VisualBasic.ChrW(9)
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(0, 8).ColumnSpan = 9
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "Address of Transacting Party"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(0, 17).Value = "Mode of Transaction"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(0, 18).Value = "Amount in Rs."
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(0, 19).Value = "Transaction Code"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(0, 20).ColumnSpan = 10
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(0, 20).Value = "Address of Office / Branch of person (responsible for furnishing the  Annual Information Return ) where Transaction took place "
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(0, 30).Value = "Last Joint Transaction Party Count"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(0, 31).Value = "Last Revision Mode"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(0, 32).Value = "Last Transaction Detail Record Number (Sr. No.) to be Deleted"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(0, 33).Value = "Last Date of Transaction"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(0, 34).Value = "Last Name of Transacting Party"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(0, 35).Value = "Last PAN of Transacting Party"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(0, 36).Value = "Last Govt. / Non-Govt. Indicator"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(0, 37).Value = "Last Form 60/61 Indicator."
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(0, 38).ColumnSpan = 9
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(0, 38).Value = "Last Address of Transacting Party"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(0, 47).Value = "Last Mode of Transaction"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(0, 48).Value = "Last Amount in Rs." & Global.Microsoft.VisualBasic.ChrW(9)
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(0, 49).Value = "Last Transaction Code"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(0, 50).ColumnSpan = 10
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(0, 50).Value = "Address of Office / Branch of person (responsible for furnishing the  Annual Information Return ) where Transaction took place "
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(0, 60).Value = "ID"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(0, 61).Value = "PAN Verified Flag"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(1, 1).Value = " "
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(1, 2).Value = " "
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(1, 3).Value = " "
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(1, 4).Value = " "
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(1, 5).Value = " "
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(1, 6).Value = " "
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(1, 7).Value = " "
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(1, 8).Value = "Flat/House/ Premises No."
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(1, 9).Value = "Floor No."
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(1, 10).Value = "Building Name"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(1, 11).Value = "Block/ Sector"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(1, 12).Value = "Road/ Street/ Locality/ Colony"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(1, 13).Value = "City"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(1, 14).Value = "STATE"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(1, 15).Value = "District"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(1, 16).Value = "Pin"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(1, 17).Value = " "
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(1, 18).Value = " "
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(1, 19).Value = " "
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(1, 20).Value = "Name of Office/Branch"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(1, 21).Value = "Flat/House/ Premises No."
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(1, 22).Value = "Floor No."
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(1, 23).Value = "Building Name"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(1, 24).Value = "Block/ Sector"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(1, 25).Value = "Road/ Street/ Locality/ Colony"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(1, 26).Value = "City"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(1, 27).Value = "State"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(1, 28).Value = "District"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(1, 29).Value = "Pin"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(1, 30).Value = " "
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(1, 31).Value = " "
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(1, 32).Value = " "
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(1, 33).Value = " "
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(1, 34).Value = " "
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(1, 35).Value = " "
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(1, 36).Value = " "
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(1, 38).Value = "Last Flat/House/ Premises No."
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(1, 39).Value = "Last Floor No."
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(1, 40).Value = "Last Building Name"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(1, 41).Value = "Last Block/ Sector"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(1, 42).Value = "Last Road/ Street/ Locality/ Colony"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(1, 43).Value = "Last City"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(1, 44).Value = "Last STATE"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(1, 45).Value = "Last District"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(1, 46).Value = "Last Pin"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(1, 47).Value = " "
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(1, 48).Value = " "
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(1, 49).Value = " "
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(1, 50).Value = "Last Name of Office/Branch"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(1, 51).Value = "Last Flat/ House/ Premises No." & Global.Microsoft.VisualBasic.ChrW(9)
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(1, 52).Value = "Last Floor No."
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(1, 53).Value = "Last Building Name"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(1, 54).Value = "Last Block/ Sector"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(1, 55).Value = "Last Road/Street/ Locality/ Colony"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(1, 56).Value = "Last City"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(1, 57).Value = "Last State"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(1, 58).Value = "Last District"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(1, 59).Value = "Last Pin"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(2, 0).Value = "1"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(2, 1).Value = "2"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(2, 2).Value = "3"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(2, 3).Value = "4"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(2, 4).Value = "5"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(2, 5).Value = "6"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(2, 6).Value = "7"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(2, 7).Value = "8"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(2, 8).Value = "9"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(2, 9).Value = "10"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(2, 10).Value = "11"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(2, 11).Value = "12"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(2, 12).Value = "13"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(2, 13).Value = "14"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(2, 14).Value = "15"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(2, 15).Value = "16"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(2, 16).Value = "17"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(2, 17).Value = "18"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(2, 18).Value = "19"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(2, 18).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(2, 19).Value = "20"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(2, 20).Value = "21"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(2, 21).Value = "22"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(2, 22).Value = "23"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(2, 23).Value = "24"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(2, 24).Value = "25"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(2, 25).Value = "26"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(2, 26).Value = "27"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(2, 27).Value = "28"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(2, 28).Value = "29"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(2, 28).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(2, 29).Value = "30"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(2, 30).Value = "31"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(2, 31).Value = "32"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(2, 32).Value = "33"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(2, 33).Value = "34"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(2, 34).Value = "35"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(2, 35).Value = "36"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(2, 36).Value = "37"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(2, 37).Value = "38"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(2, 38).Value = "39"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(2, 39).Value = "40"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(2, 40).Value = "41"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(2, 41).Value = "42"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(2, 42).Value = "43"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(2, 43).Value = "44"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(2, 44).Value = "45"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(2, 45).Value = "46"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(2, 46).Value = "47"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(2, 47).Value = "48"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(2, 48).Value = "49"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(2, 49).Value = "50"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(2, 50).Value = "51"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(2, 51).Value = "52"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(2, 52).Value = "53"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(2, 53).Value = "54"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(2, 54).Value = "55"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(2, 55).Value = "56"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(2, 56).Value = "57"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(2, 57).Value = "58"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(2, 58).Value = "59"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(2, 59).Value = "60"
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(2, 60).Value = " "
        Me.sprTranDetail_Sheet1.ColumnHeader.Cells.Get(2, 61).Value = " "
        Me.sprTranDetail_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprTranDetail_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprTranDetail_Sheet1.ColumnHeader.Rows.Get(0).Height = 68.0!
        Me.sprTranDetail_Sheet1.ColumnHeader.Rows.Get(1).Height = 52.0!
        Me.sprTranDetail_Sheet1.ColumnHeader.Rows.Get(2).Height = 23.0!
        Me.sprTranDetail_Sheet1.Columns.Get(0).AllowAutoFilter = True
        NumberCellType1.DecimalPlaces = 0
        NumberCellType1.MaximumValue = 9999.0R
        NumberCellType1.MinimumValue = 0.0R
        Me.sprTranDetail_Sheet1.Columns.Get(0).CellType = NumberCellType1
        Me.sprTranDetail_Sheet1.Columns.Get(0).Label = "1"
        Me.sprTranDetail_Sheet1.Columns.Get(0).Width = 86.0!
        Me.sprTranDetail_Sheet1.Columns.Get(1).AllowAutoFilter = True
        ComboBoxCellType1.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType1.Items = New String() {"Update", "Delete", "Add"}
        Me.sprTranDetail_Sheet1.Columns.Get(1).CellType = ComboBoxCellType1
        Me.sprTranDetail_Sheet1.Columns.Get(1).Label = "2"
        Me.sprTranDetail_Sheet1.Columns.Get(1).Width = 77.0!
        Me.sprTranDetail_Sheet1.Columns.Get(2).AllowAutoFilter = True
        TextCellType1.CharacterSet = FarPoint.Win.Spread.CellType.CharacterSet.Numeric
        Me.sprTranDetail_Sheet1.Columns.Get(2).CellType = TextCellType1
        Me.sprTranDetail_Sheet1.Columns.Get(2).Label = "3"
        Me.sprTranDetail_Sheet1.Columns.Get(2).Locked = True
        Me.sprTranDetail_Sheet1.Columns.Get(2).Width = 114.0!
        Me.sprTranDetail_Sheet1.Columns.Get(3).AllowAutoFilter = True
        DateTimeCellType1.Calendar = CType(resources.GetObject("DateTimeCellType1.Calendar"), System.Globalization.Calendar)
        DateTimeCellType1.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType1.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType1.DateDefault = New Date(2014, 12, 30, 15, 46, 30, 0)
        DateTimeCellType1.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType1.TimeDefault = New Date(2014, 12, 30, 15, 46, 30, 0)
        DateTimeCellType1.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprTranDetail_Sheet1.Columns.Get(3).CellType = DateTimeCellType1
        Me.sprTranDetail_Sheet1.Columns.Get(3).Label = "4"
        Me.sprTranDetail_Sheet1.Columns.Get(3).Width = 90.0!
        Me.sprTranDetail_Sheet1.Columns.Get(4).AllowAutoFilter = True
        TextCellType2.MaxLength = 75
        Me.sprTranDetail_Sheet1.Columns.Get(4).CellType = TextCellType2
        Me.sprTranDetail_Sheet1.Columns.Get(4).Label = "5"
        Me.sprTranDetail_Sheet1.Columns.Get(4).Width = 241.0!
        Me.sprTranDetail_Sheet1.Columns.Get(5).AllowAutoFilter = True
        TextCellType3.MaxLength = 10
        Me.sprTranDetail_Sheet1.Columns.Get(5).CellType = TextCellType3
        Me.sprTranDetail_Sheet1.Columns.Get(5).Label = "6"
        Me.sprTranDetail_Sheet1.Columns.Get(5).Width = 94.0!
        ComboBoxCellType2.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType2.Items = New String() {"G", "NG"}
        Me.sprTranDetail_Sheet1.Columns.Get(6).CellType = ComboBoxCellType2
        Me.sprTranDetail_Sheet1.Columns.Get(6).Label = "7"
        Me.sprTranDetail_Sheet1.Columns.Get(6).Width = 70.0!
        ComboBoxCellType3.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType3.Items = New String() {"Y", "N"}
        Me.sprTranDetail_Sheet1.Columns.Get(7).CellType = ComboBoxCellType3
        Me.sprTranDetail_Sheet1.Columns.Get(7).Label = "8"
        Me.sprTranDetail_Sheet1.Columns.Get(7).Width = 74.0!
        Me.sprTranDetail_Sheet1.Columns.Get(8).AllowAutoFilter = True
        TextCellType4.MaxLength = 8
        Me.sprTranDetail_Sheet1.Columns.Get(8).CellType = TextCellType4
        Me.sprTranDetail_Sheet1.Columns.Get(8).Label = "9"
        Me.sprTranDetail_Sheet1.Columns.Get(8).Width = 92.0!
        Me.sprTranDetail_Sheet1.Columns.Get(9).AllowAutoFilter = True
        TextCellType5.MaxLength = 3
        Me.sprTranDetail_Sheet1.Columns.Get(9).CellType = TextCellType5
        Me.sprTranDetail_Sheet1.Columns.Get(9).Label = "10"
        Me.sprTranDetail_Sheet1.Columns.Get(9).Width = 70.0!
        Me.sprTranDetail_Sheet1.Columns.Get(10).AllowAutoFilter = True
        TextCellType6.MaxLength = 25
        Me.sprTranDetail_Sheet1.Columns.Get(10).CellType = TextCellType6
        Me.sprTranDetail_Sheet1.Columns.Get(10).Label = "11"
        Me.sprTranDetail_Sheet1.Columns.Get(10).Width = 122.0!
        Me.sprTranDetail_Sheet1.Columns.Get(11).AllowAutoFilter = True
        TextCellType7.MaxLength = 4
        Me.sprTranDetail_Sheet1.Columns.Get(11).CellType = TextCellType7
        Me.sprTranDetail_Sheet1.Columns.Get(11).Label = "12"
        Me.sprTranDetail_Sheet1.Columns.Get(11).Width = 91.0!
        Me.sprTranDetail_Sheet1.Columns.Get(12).AllowAutoFilter = True
        TextCellType8.MaxLength = 60
        Me.sprTranDetail_Sheet1.Columns.Get(12).CellType = TextCellType8
        Me.sprTranDetail_Sheet1.Columns.Get(12).Label = "13"
        Me.sprTranDetail_Sheet1.Columns.Get(12).Width = 122.0!
        Me.sprTranDetail_Sheet1.Columns.Get(13).AllowAutoFilter = True
        TextCellType9.MaxLength = 25
        Me.sprTranDetail_Sheet1.Columns.Get(13).CellType = TextCellType9
        Me.sprTranDetail_Sheet1.Columns.Get(13).Label = "14"
        Me.sprTranDetail_Sheet1.Columns.Get(13).Width = 87.0!
        Me.sprTranDetail_Sheet1.Columns.Get(14).AllowAutoFilter = True
        ComboBoxCellType4.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType4.Items = New String() {" AndAMAN & NICOBAR", " AndHRA PRADESH", "ARUNACHAL PRADESH", "ASSAM", "BIHAR", "CHANDIGARH", "CHHATTISGARH", "DADRA AND NAGER HAVELI", "DAMAN & DIU", "TELANGANA", "DELHI", "EMPTY", "GOA", "GUJARAT", "HARYANA", "HIMACHAL PRADESH", "JAMMU & KASHMIR", "JHARKHAND", "KARNATAKA", "KERALA", "LAKHSWADEEP", "MADHYA PRADESH", "MAHARASHTRA", "MANIPUR", "MEGHALAYA", "MIZORAM", "NAGALAND", "ORISSA", "OVERSEAS", "PONDICHERRY", "PUNJAB", "RAJASTHAN", "SIKKIM", "TAMIL NADU", "TRIPURA", "UTTAR PRADESH", "UTTARANCHAL", "WEST BENGAL"}
        ComboBoxCellType4.ListWidth = 300
        ComboBoxCellType4.MaxDrop = 20
        Me.sprTranDetail_Sheet1.Columns.Get(14).CellType = ComboBoxCellType4
        Me.sprTranDetail_Sheet1.Columns.Get(14).Label = "15"
        Me.sprTranDetail_Sheet1.Columns.Get(14).Width = 110.0!
        Me.sprTranDetail_Sheet1.Columns.Get(15).AllowAutoFilter = True
        ComboBoxCellType5.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType5.Editable = True
        ComboBoxCellType5.ListWidth = 250
        ComboBoxCellType5.MaxDrop = 20
        Me.sprTranDetail_Sheet1.Columns.Get(15).CellType = ComboBoxCellType5
        Me.sprTranDetail_Sheet1.Columns.Get(15).Label = "16"
        Me.sprTranDetail_Sheet1.Columns.Get(15).Width = 92.0!
        Me.sprTranDetail_Sheet1.Columns.Get(16).AllowAutoFilter = True
        TextCellType10.CharacterSet = FarPoint.Win.Spread.CellType.CharacterSet.Numeric
        TextCellType10.MaxLength = 6
        Me.sprTranDetail_Sheet1.Columns.Get(16).CellType = TextCellType10
        Me.sprTranDetail_Sheet1.Columns.Get(16).Label = "17"
        Me.sprTranDetail_Sheet1.Columns.Get(16).Width = 78.0!
        Me.sprTranDetail_Sheet1.Columns.Get(17).AllowAutoFilter = True
        ComboBoxCellType6.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType6.Items = New String() {"CASH", "CHEQUE", "CREDIT CARD", "DEMAND DRAFT", "OTHERS"}
        ComboBoxCellType6.ListWidth = 200
        Me.sprTranDetail_Sheet1.Columns.Get(17).CellType = ComboBoxCellType6
        Me.sprTranDetail_Sheet1.Columns.Get(17).Label = "18"
        Me.sprTranDetail_Sheet1.Columns.Get(17).Width = 87.0!
        Me.sprTranDetail_Sheet1.Columns.Get(18).AllowAutoFilter = True
        NumberCellType2.DecimalPlaces = 0
        NumberCellType2.MaximumValue = 1.0E+12R
        NumberCellType2.MinimumValue = 0.0R
        Me.sprTranDetail_Sheet1.Columns.Get(18).CellType = NumberCellType2
        Me.sprTranDetail_Sheet1.Columns.Get(18).Label = "19"
        Me.sprTranDetail_Sheet1.Columns.Get(18).Width = 96.0!
        Me.sprTranDetail_Sheet1.Columns.Get(19).AllowAutoFilter = True
        ComboBoxCellType7.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType7.Items = New String() {"001-Cash deposits aggregating to ten lakh rupees or more in a year in any saving account of a person maintained in a banking company.", "002-Payment made by any person against bills raised in respect of a credit card aggregating to two lakh rupees or more in a year.", "003-Receipt from any person of an amount of two lakh rupees or more for purchase of units of a Mutual Fund", "004-Receipt from any person of an amount of five lakh rupees or more for acquiring bonds or debentures issued by a company or institution.", "005-Receipt from any person of an amount of one lakh rupees or more for acquiring shares issued by a company.", "006-Purchase by any person of immovable property valued at thirty lakh rupees or more.", "007-Sale by any person of immovable property valued at thirty lakh rupees or more.", "008-Receipt from any person of an amount of five lakh rupees or more in a year for investment in bonds issued by reserve Bank of India."}
        ComboBoxCellType7.ListWidth = 850
        ComboBoxCellType7.MaxLength = 1000
        Me.sprTranDetail_Sheet1.Columns.Get(19).CellType = ComboBoxCellType7
        Me.sprTranDetail_Sheet1.Columns.Get(19).Label = "20"
        Me.sprTranDetail_Sheet1.Columns.Get(19).Width = 92.0!
        Me.sprTranDetail_Sheet1.Columns.Get(20).AllowAutoFilter = True
        TextCellType11.MaxLength = 75
        Me.sprTranDetail_Sheet1.Columns.Get(20).CellType = TextCellType11
        Me.sprTranDetail_Sheet1.Columns.Get(20).Label = "21"
        Me.sprTranDetail_Sheet1.Columns.Get(20).Width = 205.0!
        Me.sprTranDetail_Sheet1.Columns.Get(21).AllowAutoFilter = True
        TextCellType12.MaxLength = 8
        Me.sprTranDetail_Sheet1.Columns.Get(21).CellType = TextCellType12
        Me.sprTranDetail_Sheet1.Columns.Get(21).Label = "22"
        Me.sprTranDetail_Sheet1.Columns.Get(21).Width = 105.0!
        Me.sprTranDetail_Sheet1.Columns.Get(22).AllowAutoFilter = True
        TextCellType13.MaxLength = 3
        Me.sprTranDetail_Sheet1.Columns.Get(22).CellType = TextCellType13
        Me.sprTranDetail_Sheet1.Columns.Get(22).Label = "23"
        Me.sprTranDetail_Sheet1.Columns.Get(22).Width = 85.0!
        Me.sprTranDetail_Sheet1.Columns.Get(23).AllowAutoFilter = True
        TextCellType14.MaxLength = 25
        Me.sprTranDetail_Sheet1.Columns.Get(23).CellType = TextCellType14
        Me.sprTranDetail_Sheet1.Columns.Get(23).Label = "24"
        Me.sprTranDetail_Sheet1.Columns.Get(23).Width = 130.0!
        Me.sprTranDetail_Sheet1.Columns.Get(24).AllowAutoFilter = True
        TextCellType15.MaxLength = 4
        Me.sprTranDetail_Sheet1.Columns.Get(24).CellType = TextCellType15
        Me.sprTranDetail_Sheet1.Columns.Get(24).Label = "25"
        Me.sprTranDetail_Sheet1.Columns.Get(24).Width = 104.0!
        Me.sprTranDetail_Sheet1.Columns.Get(25).AllowAutoFilter = True
        TextCellType16.MaxLength = 60
        Me.sprTranDetail_Sheet1.Columns.Get(25).CellType = TextCellType16
        Me.sprTranDetail_Sheet1.Columns.Get(25).Label = "26"
        Me.sprTranDetail_Sheet1.Columns.Get(25).Width = 128.0!
        Me.sprTranDetail_Sheet1.Columns.Get(26).AllowAutoFilter = True
        TextCellType17.MaxLength = 25
        Me.sprTranDetail_Sheet1.Columns.Get(26).CellType = TextCellType17
        Me.sprTranDetail_Sheet1.Columns.Get(26).Label = "27"
        Me.sprTranDetail_Sheet1.Columns.Get(26).Width = 90.0!
        Me.sprTranDetail_Sheet1.Columns.Get(27).AllowAutoFilter = True
        ComboBoxCellType8.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType8.Items = New String() {" AndAMAN & NICOBAR", " AndHRA PRADESH", "ARUNACHAL PRADESH", "ASSAM", "BIHAR", "CHANDIGARH", "CHHATTISGARH", "DADRA AND NAGER HAVELI", "DAMAN & DIU", "TELANGANA", "DELHI", "EMPTY", "GOA", "GUJARAT", "HARYANA", "HIMACHAL PRADESH", "JAMMU & KASHMIR", "JHARKHAND", "KARNATAKA", "KERALA", "LAKHSWADEEP", "MADHYA PRADESH", "MAHARASHTRA", "MANIPUR", "MEGHALAYA", "MIZORAM", "NAGALAND", "ORISSA", "OVERSEAS", "PONDICHERRY", "PUNJAB", "RAJASTHAN", "SIKKIM", "TAMIL NADU", "TRIPURA", "UTTAR PRADESH", "UTTARANCHAL", "WEST BENGAL"}
        ComboBoxCellType8.ListWidth = 300
        ComboBoxCellType8.MaxDrop = 20
        Me.sprTranDetail_Sheet1.Columns.Get(27).CellType = ComboBoxCellType8
        Me.sprTranDetail_Sheet1.Columns.Get(27).Label = "28"
        Me.sprTranDetail_Sheet1.Columns.Get(27).Width = 112.0!
        Me.sprTranDetail_Sheet1.Columns.Get(28).AllowAutoFilter = True
        ComboBoxCellType9.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType9.Editable = True
        ComboBoxCellType9.ListWidth = 250
        ComboBoxCellType9.MaxDrop = 20
        Me.sprTranDetail_Sheet1.Columns.Get(28).CellType = ComboBoxCellType9
        Me.sprTranDetail_Sheet1.Columns.Get(28).Label = "29"
        Me.sprTranDetail_Sheet1.Columns.Get(28).Width = 79.0!
        Me.sprTranDetail_Sheet1.Columns.Get(29).AllowAutoFilter = True
        TextCellType18.CharacterSet = FarPoint.Win.Spread.CellType.CharacterSet.Numeric
        TextCellType18.MaxLength = 6
        Me.sprTranDetail_Sheet1.Columns.Get(29).CellType = TextCellType18
        Me.sprTranDetail_Sheet1.Columns.Get(29).Label = "30"
        Me.sprTranDetail_Sheet1.Columns.Get(29).Width = 71.0!
        NumberCellType3.DecimalPlaces = 0
        NumberCellType3.MaximumValue = 1.0E+10R
        NumberCellType3.MinimumValue = 0.0R
        Me.sprTranDetail_Sheet1.Columns.Get(30).CellType = NumberCellType3
        Me.sprTranDetail_Sheet1.Columns.Get(30).Label = "31"
        Me.sprTranDetail_Sheet1.Columns.Get(30).Locked = True
        Me.sprTranDetail_Sheet1.Columns.Get(30).Width = 86.0!
        ComboBoxCellType10.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType10.Items = New String() {"Update", "Delete", "Add"}
        Me.sprTranDetail_Sheet1.Columns.Get(31).CellType = ComboBoxCellType10
        Me.sprTranDetail_Sheet1.Columns.Get(31).Label = "32"
        Me.sprTranDetail_Sheet1.Columns.Get(31).Locked = True
        Me.sprTranDetail_Sheet1.Columns.Get(31).Width = 76.0!
        TextCellType19.CharacterSet = FarPoint.Win.Spread.CellType.CharacterSet.Numeric
        Me.sprTranDetail_Sheet1.Columns.Get(32).CellType = TextCellType19
        Me.sprTranDetail_Sheet1.Columns.Get(32).Label = "33"
        Me.sprTranDetail_Sheet1.Columns.Get(32).Locked = True
        Me.sprTranDetail_Sheet1.Columns.Get(32).Width = 115.0!
        DateTimeCellType2.Calendar = CType(resources.GetObject("DateTimeCellType2.Calendar"), System.Globalization.Calendar)
        DateTimeCellType2.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType2.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType2.DateDefault = New Date(2014, 12, 30, 16, 8, 44, 0)
        DateTimeCellType2.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType2.TimeDefault = New Date(2014, 12, 30, 16, 8, 44, 0)
        DateTimeCellType2.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprTranDetail_Sheet1.Columns.Get(33).CellType = DateTimeCellType2
        Me.sprTranDetail_Sheet1.Columns.Get(33).Label = "34"
        Me.sprTranDetail_Sheet1.Columns.Get(33).Locked = True
        Me.sprTranDetail_Sheet1.Columns.Get(33).Width = 83.0!
        TextCellType20.MaxLength = 75
        Me.sprTranDetail_Sheet1.Columns.Get(34).CellType = TextCellType20
        Me.sprTranDetail_Sheet1.Columns.Get(34).Label = "35"
        Me.sprTranDetail_Sheet1.Columns.Get(34).Locked = True
        Me.sprTranDetail_Sheet1.Columns.Get(34).Width = 193.0!
        TextCellType21.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        TextCellType21.MaxLength = 10
        Me.sprTranDetail_Sheet1.Columns.Get(35).CellType = TextCellType21
        Me.sprTranDetail_Sheet1.Columns.Get(35).Label = "36"
        Me.sprTranDetail_Sheet1.Columns.Get(35).Locked = True
        Me.sprTranDetail_Sheet1.Columns.Get(35).Width = 101.0!
        ComboBoxCellType11.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType11.Items = New String() {"G", "NG"}
        Me.sprTranDetail_Sheet1.Columns.Get(36).CellType = ComboBoxCellType11
        Me.sprTranDetail_Sheet1.Columns.Get(36).Label = "37"
        Me.sprTranDetail_Sheet1.Columns.Get(36).Locked = True
        Me.sprTranDetail_Sheet1.Columns.Get(36).Width = 96.0!
        ComboBoxCellType12.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType12.Items = New String() {"Y", "N"}
        Me.sprTranDetail_Sheet1.Columns.Get(37).CellType = ComboBoxCellType12
        Me.sprTranDetail_Sheet1.Columns.Get(37).Label = "38"
        Me.sprTranDetail_Sheet1.Columns.Get(37).Locked = True
        Me.sprTranDetail_Sheet1.Columns.Get(37).Width = 82.0!
        TextCellType22.MaxLength = 8
        Me.sprTranDetail_Sheet1.Columns.Get(38).CellType = TextCellType22
        Me.sprTranDetail_Sheet1.Columns.Get(38).Label = "39"
        Me.sprTranDetail_Sheet1.Columns.Get(38).Locked = True
        Me.sprTranDetail_Sheet1.Columns.Get(38).Width = 111.0!
        TextCellType23.MaxLength = 3
        Me.sprTranDetail_Sheet1.Columns.Get(39).CellType = TextCellType23
        Me.sprTranDetail_Sheet1.Columns.Get(39).Label = "40"
        Me.sprTranDetail_Sheet1.Columns.Get(39).Locked = True
        Me.sprTranDetail_Sheet1.Columns.Get(39).Width = 91.0!
        TextCellType24.MaxLength = 25
        Me.sprTranDetail_Sheet1.Columns.Get(40).CellType = TextCellType24
        Me.sprTranDetail_Sheet1.Columns.Get(40).Label = "41"
        Me.sprTranDetail_Sheet1.Columns.Get(40).Locked = True
        Me.sprTranDetail_Sheet1.Columns.Get(40).Width = 144.0!
        TextCellType25.MaxLength = 4
        Me.sprTranDetail_Sheet1.Columns.Get(41).CellType = TextCellType25
        Me.sprTranDetail_Sheet1.Columns.Get(41).Label = "42"
        Me.sprTranDetail_Sheet1.Columns.Get(41).Locked = True
        Me.sprTranDetail_Sheet1.Columns.Get(41).Width = 92.0!
        TextCellType26.MaxLength = 60
        Me.sprTranDetail_Sheet1.Columns.Get(42).CellType = TextCellType26
        Me.sprTranDetail_Sheet1.Columns.Get(42).Label = "43"
        Me.sprTranDetail_Sheet1.Columns.Get(42).Locked = True
        Me.sprTranDetail_Sheet1.Columns.Get(42).Width = 121.0!
        TextCellType27.MaxLength = 25
        Me.sprTranDetail_Sheet1.Columns.Get(43).CellType = TextCellType27
        Me.sprTranDetail_Sheet1.Columns.Get(43).Label = "44"
        Me.sprTranDetail_Sheet1.Columns.Get(43).Locked = True
        Me.sprTranDetail_Sheet1.Columns.Get(43).Width = 99.0!
        ComboBoxCellType13.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType13.Editable = True
        ComboBoxCellType13.Items = New String() {" AndAMAN & NICOBAR", " AndHRA PRADESH", "ARUNACHAL PRADESH", "ASSAM", "BIHAR", "CHANDIGARH", "CHHATTISGARH", "DADRA AND NAGER HAVELI", "DAMAN & DIU", "TELANGANA", "DELHI", "EMPTY", "GOA", "GUJARAT", "HARYANA", "HIMACHAL PRADESH", "JAMMU & KASHMIR", "JHARKHAND", "KARNATAKA", "KERALA", "LAKHSWADEEP", "MADHYA PRADESH", "MAHARASHTRA", "MANIPUR", "MEGHALAYA", "MIZORAM", "NAGALAND", "ORISSA", "OVERSEAS", "PONDICHERRY", "PUNJAB", "RAJASTHAN", "SIKKIM", "TAMIL NADU", "TRIPURA", "UTTAR PRADESH", "UTTARANCHAL", "WEST BENGAL"}
        ComboBoxCellType13.ListWidth = 300
        ComboBoxCellType13.MaxDrop = 20
        Me.sprTranDetail_Sheet1.Columns.Get(44).CellType = ComboBoxCellType13
        Me.sprTranDetail_Sheet1.Columns.Get(44).Label = "45"
        Me.sprTranDetail_Sheet1.Columns.Get(44).Locked = True
        Me.sprTranDetail_Sheet1.Columns.Get(44).Width = 100.0!
        ComboBoxCellType14.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType14.Editable = True
        ComboBoxCellType14.ListWidth = 250
        ComboBoxCellType14.MaxDrop = 20
        Me.sprTranDetail_Sheet1.Columns.Get(45).CellType = ComboBoxCellType14
        Me.sprTranDetail_Sheet1.Columns.Get(45).Label = "46"
        Me.sprTranDetail_Sheet1.Columns.Get(45).Locked = True
        Me.sprTranDetail_Sheet1.Columns.Get(45).Width = 99.0!
        TextCellType28.CharacterSet = FarPoint.Win.Spread.CellType.CharacterSet.Numeric
        TextCellType28.MaxLength = 6
        Me.sprTranDetail_Sheet1.Columns.Get(46).CellType = TextCellType28
        Me.sprTranDetail_Sheet1.Columns.Get(46).Label = "47"
        Me.sprTranDetail_Sheet1.Columns.Get(46).Locked = True
        Me.sprTranDetail_Sheet1.Columns.Get(46).Width = 106.0!
        ComboBoxCellType15.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType15.Items = New String() {"CASH", "CHEQUE", "CREDIT CARD", "DEMAND DRAFT", "OTHERS"}
        Me.sprTranDetail_Sheet1.Columns.Get(47).CellType = ComboBoxCellType15
        Me.sprTranDetail_Sheet1.Columns.Get(47).Label = "48"
        Me.sprTranDetail_Sheet1.Columns.Get(47).Locked = True
        Me.sprTranDetail_Sheet1.Columns.Get(47).Width = 96.0!
        NumberCellType4.DecimalPlaces = 0
        NumberCellType4.MaximumValue = 1.0E+13R
        NumberCellType4.MinimumValue = 0.0R
        Me.sprTranDetail_Sheet1.Columns.Get(48).CellType = NumberCellType4
        Me.sprTranDetail_Sheet1.Columns.Get(48).Label = "49"
        Me.sprTranDetail_Sheet1.Columns.Get(48).Locked = True
        Me.sprTranDetail_Sheet1.Columns.Get(48).Width = 83.0!
        ComboBoxCellType16.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType16.Items = New String() {"001-Cash deposits aggregating to ten lakh rupees or more in a year in any saving account of a person maintained in a banking company.", "002-Payment made by any person against bills raised in respect of a credit card aggregating to two lakh rupees or more in a year.", "003-Receipt from any person of an amount of two lakh rupees or more for purchase of units of a Mutual Fund", "004-Receipt from any person of an amount of five lakh rupees or more for acquiring bonds or debentures issued by a company or institution.", "005-Receipt from any person of an amount of one lakh rupees or more for acquiring shares issued by a company.", "006-Purchase by any person of immovable property valued at thirty lakh rupees or more.", "007-Sale by any person of immovable property valued at thirty lakh rupees or more.", "008-Receipt from any person of an amount of five lakh rupees or more in a year for investment in bonds issued by reserve Bank of India."}
        ComboBoxCellType16.ListWidth = 850
        Me.sprTranDetail_Sheet1.Columns.Get(49).CellType = ComboBoxCellType16
        Me.sprTranDetail_Sheet1.Columns.Get(49).Label = "50"
        Me.sprTranDetail_Sheet1.Columns.Get(49).Locked = True
        Me.sprTranDetail_Sheet1.Columns.Get(49).Width = 87.0!
        TextCellType29.MaxLength = 75
        Me.sprTranDetail_Sheet1.Columns.Get(50).CellType = TextCellType29
        Me.sprTranDetail_Sheet1.Columns.Get(50).Label = "51"
        Me.sprTranDetail_Sheet1.Columns.Get(50).Locked = True
        Me.sprTranDetail_Sheet1.Columns.Get(50).Width = 186.0!
        TextCellType30.MaxLength = 8
        Me.sprTranDetail_Sheet1.Columns.Get(51).CellType = TextCellType30
        Me.sprTranDetail_Sheet1.Columns.Get(51).Label = "52"
        Me.sprTranDetail_Sheet1.Columns.Get(51).Locked = True
        Me.sprTranDetail_Sheet1.Columns.Get(51).Width = 118.0!
        TextCellType31.MaxLength = 3
        Me.sprTranDetail_Sheet1.Columns.Get(52).CellType = TextCellType31
        Me.sprTranDetail_Sheet1.Columns.Get(52).Label = "53"
        Me.sprTranDetail_Sheet1.Columns.Get(52).Locked = True
        Me.sprTranDetail_Sheet1.Columns.Get(52).Width = 93.0!
        TextCellType32.MaxLength = 25
        Me.sprTranDetail_Sheet1.Columns.Get(53).CellType = TextCellType32
        Me.sprTranDetail_Sheet1.Columns.Get(53).Label = "54"
        Me.sprTranDetail_Sheet1.Columns.Get(53).Locked = True
        Me.sprTranDetail_Sheet1.Columns.Get(53).Width = 114.0!
        TextCellType33.MaxLength = 4
        Me.sprTranDetail_Sheet1.Columns.Get(54).CellType = TextCellType33
        Me.sprTranDetail_Sheet1.Columns.Get(54).Label = "55"
        Me.sprTranDetail_Sheet1.Columns.Get(54).Locked = True
        Me.sprTranDetail_Sheet1.Columns.Get(54).Width = 108.0!
        TextCellType34.MaxLength = 60
        Me.sprTranDetail_Sheet1.Columns.Get(55).CellType = TextCellType34
        Me.sprTranDetail_Sheet1.Columns.Get(55).Label = "56"
        Me.sprTranDetail_Sheet1.Columns.Get(55).Locked = True
        Me.sprTranDetail_Sheet1.Columns.Get(55).Width = 190.0!
        TextCellType35.MaxLength = 25
        Me.sprTranDetail_Sheet1.Columns.Get(56).CellType = TextCellType35
        Me.sprTranDetail_Sheet1.Columns.Get(56).Label = "57"
        Me.sprTranDetail_Sheet1.Columns.Get(56).Locked = True
        Me.sprTranDetail_Sheet1.Columns.Get(56).Width = 95.0!
        ComboBoxCellType17.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType17.Editable = True
        ComboBoxCellType17.Items = New String() {" AndAMAN & NICOBAR", " AndHRA PRADESH", "ARUNACHAL PRADESH", "ASSAM", "BIHAR", "CHANDIGARH", "CHHATTISGARH", "DADRA AND NAGER HAVELI", "DAMAN & DIU", "TELANGANA", "DELHI", "EMPTY", "GOA", "GUJARAT", "HARYANA", "HIMACHAL PRADESH", "JAMMU & KASHMIR", "JHARKHAND", "KARNATAKA", "KERALA", "LAKHSWADEEP", "MADHYA PRADESH", "MAHARASHTRA", "MANIPUR", "MEGHALAYA", "MIZORAM", "NAGALAND", "ORISSA", "OVERSEAS", "PONDICHERRY", "PUNJAB", "RAJASTHAN", "SIKKIM", "TAMIL NADU", "TRIPURA", "UTTAR PRADESH", "UTTARANCHAL", "WEST BENGAL"}
        ComboBoxCellType17.ListWidth = 300
        ComboBoxCellType17.MaxDrop = 20
        Me.sprTranDetail_Sheet1.Columns.Get(57).CellType = ComboBoxCellType17
        Me.sprTranDetail_Sheet1.Columns.Get(57).Label = "58"
        Me.sprTranDetail_Sheet1.Columns.Get(57).Locked = True
        Me.sprTranDetail_Sheet1.Columns.Get(57).Width = 108.0!
        ComboBoxCellType18.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType18.Editable = True
        ComboBoxCellType18.ListWidth = 250
        ComboBoxCellType18.MaxDrop = 20
        Me.sprTranDetail_Sheet1.Columns.Get(58).CellType = ComboBoxCellType18
        Me.sprTranDetail_Sheet1.Columns.Get(58).Label = "59"
        Me.sprTranDetail_Sheet1.Columns.Get(58).Locked = True
        Me.sprTranDetail_Sheet1.Columns.Get(58).Width = 96.0!
        TextCellType36.CharacterSet = FarPoint.Win.Spread.CellType.CharacterSet.Numeric
        TextCellType36.MaxLength = 6
        Me.sprTranDetail_Sheet1.Columns.Get(59).CellType = TextCellType36
        Me.sprTranDetail_Sheet1.Columns.Get(59).Label = "60"
        Me.sprTranDetail_Sheet1.Columns.Get(59).Locked = True
        Me.sprTranDetail_Sheet1.Columns.Get(59).Width = 88.0!
        TextCellType37.CharacterSet = FarPoint.Win.Spread.CellType.CharacterSet.Numeric
        Me.sprTranDetail_Sheet1.Columns.Get(60).CellType = TextCellType37
        Me.sprTranDetail_Sheet1.Columns.Get(60).Label = " "
        Me.sprTranDetail_Sheet1.Columns.Get(60).Locked = True
        Me.sprTranDetail_Sheet1.Columns.Get(61).AllowAutoFilter = True
        Me.sprTranDetail_Sheet1.Columns.Get(61).Label = " "
        Me.sprTranDetail_Sheet1.Columns.Get(61).Locked = True
        Me.sprTranDetail_Sheet1.Columns.Get(61).Width = 76.0!
        Me.sprTranDetail_Sheet1.DataAutoCellTypes = False
        Me.sprTranDetail_Sheet1.DataAutoHeadings = False
        Me.sprTranDetail_Sheet1.DataAutoSizeColumns = False
        Me.sprTranDetail_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprTranDetail_Sheet1.LockBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprTranDetail_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprTranDetail_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprTranDetail_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprTranDetail_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprTranDetail_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprTranDetail_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.Transparent
        Me.TabPage3.Controls.Add(Me.grpValidation)
        Me.TabPage3.Location = New System.Drawing.Point(4, 29)
        Me.TabPage3.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(1304, 649)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Validation Error"
        '
        'grpValidation
        '
        Me.grpValidation.Controls.Add(Me.btnExportToExcelError)
        Me.grpValidation.Controls.Add(Me.sprError)
        Me.grpValidation.Controls.Add(Me.btnPreviewPrintError)
        Me.grpValidation.Controls.Add(Me.txtError)
        Me.grpValidation.Location = New System.Drawing.Point(4, 1)
        Me.grpValidation.Margin = New System.Windows.Forms.Padding(4)
        Me.grpValidation.Name = "grpValidation"
        Me.grpValidation.Padding = New System.Windows.Forms.Padding(4)
        Me.grpValidation.Size = New System.Drawing.Size(1293, 617)
        Me.grpValidation.TabIndex = 2
        Me.grpValidation.TabStop = False
        '
        'btnExportToExcelError
        '
        Me.btnExportToExcelError.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnExportToExcelError.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExportToExcelError.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExportToExcelError.Location = New System.Drawing.Point(136, 18)
        Me.btnExportToExcelError.Margin = New System.Windows.Forms.Padding(4)
        Me.btnExportToExcelError.Name = "btnExportToExcelError"
        Me.btnExportToExcelError.Size = New System.Drawing.Size(131, 33)
        Me.btnExportToExcelError.TabIndex = 14
        Me.btnExportToExcelError.Text = "Export to Excel"
        Me.btnExportToExcelError.UseVisualStyleBackColor = True
        '
        'sprError
        '
        Me.sprError.About = "3.0.2004.2005"
        Me.sprError.AccessibleDescription = "FpSpread1, Sheet1, Row 0, Column 0, "
        Me.sprError.BackColor = System.Drawing.Color.Transparent
        Me.sprError.ContextMenuStrip = Me.ContextMenuStrip1
        Me.sprError.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprError.Location = New System.Drawing.Point(11, 52)
        Me.sprError.Margin = New System.Windows.Forms.Padding(4)
        Me.sprError.Name = "sprError"
        Me.sprError.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprError.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprError_Sheet1})
        Me.sprError.Size = New System.Drawing.Size(1273, 525)
        Me.sprError.TabIndex = 1
        TipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprError.TextTipAppearance = TipAppearance2
        Me.sprError.TextTipPolicy = FarPoint.Win.Spread.TextTipPolicy.[Floating]
        '
        'sprError_Sheet1
        '
        Me.sprError_Sheet1.Reset()
        Me.sprError_Sheet1.SheetName = "Sheet1"
        Me.sprError_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprError_Sheet1.ColumnCount = 1
        Me.sprError_Sheet1.RowCount = 1
        Me.sprError_Sheet1.Cells.Get(0, 0).VisualStyles = FarPoint.Win.VisualStyles.[On]
        Me.sprError_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Validation Error"
        Me.sprError_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprError_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprError_Sheet1.ColumnHeader.Rows.Get(0).Height = 28.0!
        TextCellType38.MaxLength = 0
        TextCellType38.Multiline = True
        TextCellType38.WordWrap = True
        Me.sprError_Sheet1.Columns.Get(0).CellType = TextCellType38
        Me.sprError_Sheet1.Columns.Get(0).Label = "Validation Error"
        Me.sprError_Sheet1.Columns.Get(0).Width = 829.0!
        Me.sprError_Sheet1.DataAutoCellTypes = False
        Me.sprError_Sheet1.DataAutoHeadings = False
        Me.sprError_Sheet1.DataAutoSizeColumns = False
        Me.sprError_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprError_Sheet1.LockBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprError_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprError_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprError_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprError_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprError_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprError_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'btnPreviewPrintError
        '
        Me.btnPreviewPrintError.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPreviewPrintError.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPreviewPrintError.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPreviewPrintError.Location = New System.Drawing.Point(13, 18)
        Me.btnPreviewPrintError.Margin = New System.Windows.Forms.Padding(4)
        Me.btnPreviewPrintError.Name = "btnPreviewPrintError"
        Me.btnPreviewPrintError.Size = New System.Drawing.Size(119, 32)
        Me.btnPreviewPrintError.TabIndex = 13
        Me.btnPreviewPrintError.Text = "Preview/Print"
        Me.btnPreviewPrintError.UseVisualStyleBackColor = True
        '
        'txtError
        '
        Me.txtError.Location = New System.Drawing.Point(12, 22)
        Me.txtError.Margin = New System.Windows.Forms.Padding(4)
        Me.txtError.Multiline = True
        Me.txtError.Name = "txtError"
        Me.txtError.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtError.Size = New System.Drawing.Size(107, 554)
        Me.txtError.TabIndex = 0
        Me.txtError.Visible = False
        '
        'frmForm61A
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1323, 828)
        Me.Controls.Add(Me.tab61A)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmForm61A"
        Me.Text = "GalreRen e-TDS - Annual Information Return (Form No. 61A)"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.tab61A.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.sprTranDetail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.sprTranDetail_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.grpValidation.ResumeLayout(False)
        Me.grpValidation.PerformLayout()
        CType(Me.sprError, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprError_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
