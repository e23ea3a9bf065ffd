<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmForm61AIntDiv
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmForm61AIntDiv))
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim NumberCellType1 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType2 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComboBoxCellType1 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim NumberCellType3 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim NumberCellType4 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType5 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType8 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType9 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType10 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType6 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType11 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType12 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType7 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TipAppearance3 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtTotal = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.picSearch = New System.Windows.Forms.PictureBox()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.lblAssesseeName = New System.Windows.Forms.Label()
        Me.btnDeducteeMaster = New System.Windows.Forms.Button()
        Me.btnVerifyPAN = New System.Windows.Forms.Button()
        Me.lnkDownloadTemplate = New System.Windows.Forms.LinkLabel()
        Me.btnUploadForm = New System.Windows.Forms.Button()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.lblAssesseeNo = New System.Windows.Forms.Label()
        Me.cboSFTCode = New System.Windows.Forms.ComboBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.lblFY = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.btnSubmissionUtility = New System.Windows.Forms.Button()
        Me.btnValidateXml = New System.Windows.Forms.Button()
        Me.btnValidateData = New System.Windows.Forms.Button()
        Me.btnImportTabDelimitedFile = New System.Windows.Forms.Button()
        Me.btnGenerateXML = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabInterest = New System.Windows.Forms.TabPage()
        Me.sprSFT016 = New FarPoint.Win.Spread.FpSpread()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuAddRow = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDeleteRow = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDeleteAllRows = New System.Windows.Forms.ToolStripMenuItem()
        Me.sprSFT016_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.TabDividend = New System.Windows.Forms.TabPage()
        Me.sprSFT015 = New FarPoint.Win.Spread.FpSpread()
        Me.sprSFT015_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.TabError = New System.Windows.Forms.TabPage()
        Me.sprError = New FarPoint.Win.Spread.FpSpread()
        Me.sprError_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1.SuspendLayout()
        CType(Me.picSearch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabInterest.SuspendLayout()
        CType(Me.sprSFT016, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.sprSFT016_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabDividend.SuspendLayout()
        CType(Me.sprSFT015, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprSFT015_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabError.SuspendLayout()
        CType(Me.sprError, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprError_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.txtTotal)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.picSearch)
        Me.Panel1.Controls.Add(Me.txtSearch)
        Me.Panel1.Controls.Add(Me.lblAssesseeName)
        Me.Panel1.Controls.Add(Me.btnDeducteeMaster)
        Me.Panel1.Controls.Add(Me.btnVerifyPAN)
        Me.Panel1.Controls.Add(Me.lnkDownloadTemplate)
        Me.Panel1.Controls.Add(Me.btnUploadForm)
        Me.Panel1.Controls.Add(Me.lblStatus)
        Me.Panel1.Controls.Add(Me.lblAssesseeNo)
        Me.Panel1.Controls.Add(Me.cboSFTCode)
        Me.Panel1.Controls.Add(Me.Label38)
        Me.Panel1.Controls.Add(Me.lblFY)
        Me.Panel1.Controls.Add(Me.Label36)
        Me.Panel1.Controls.Add(Me.btnSubmissionUtility)
        Me.Panel1.Controls.Add(Me.btnValidateXml)
        Me.Panel1.Controls.Add(Me.btnValidateData)
        Me.Panel1.Controls.Add(Me.btnImportTabDelimitedFile)
        Me.Panel1.Controls.Add(Me.btnGenerateXML)
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1459, 141)
        Me.Panel1.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(360, 116)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(373, 17)
        Me.Label4.TabIndex = 641
        Me.Label4.Text = "Mentioned ""PANNOTAVBL"" If PAN is not available."
        '
        'txtTotal
        '
        Me.txtTotal.BackColor = System.Drawing.Color.White
        Me.txtTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal.Location = New System.Drawing.Point(1236, 81)
        Me.txtTotal.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.Size = New System.Drawing.Size(174, 22)
        Me.txtTotal.TabIndex = 640
        Me.txtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtTotal, "Type the Text that you want to Search and Click on Search icon for Searching on P" &
        "AN,TAN,Name,Address..etc")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(1083, 83)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(145, 17)
        Me.Label2.TabIndex = 639
        Me.Label2.Text = "Total Amount (Rs.)"
        '
        'txtSearch
        '
        Me.txtSearch.BackColor = System.Drawing.Color.White
        Me.txtSearch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSearch.Location = New System.Drawing.Point(545, 80)
        Me.txtSearch.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(239, 22)
        Me.txtSearch.TabIndex = 637
        Me.ToolTip1.SetToolTip(Me.txtSearch, "Type the Text that you want to Search and Click on Search icon for Searching on P" &
        "AN,TAN,Name,Address..etc")
        '
        'lblAssesseeName
        '
        Me.lblAssesseeName.AutoSize = True
        Me.lblAssesseeName.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAssesseeName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblAssesseeName.Location = New System.Drawing.Point(11, 41)
        Me.lblAssesseeName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAssesseeName.Name = "lblAssesseeName"
        Me.lblAssesseeName.Size = New System.Drawing.Size(126, 17)
        Me.lblAssesseeName.TabIndex = 67
        Me.lblAssesseeName.Text = "Dividend Details"
        '
        'btnDeducteeMaster
        '
        Me.btnDeducteeMaster.BackColor = System.Drawing.Color.Transparent
        Me.btnDeducteeMaster.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDeducteeMaster.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDeducteeMaster.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDeducteeMaster.Location = New System.Drawing.Point(1181, 43)
        Me.btnDeducteeMaster.Margin = New System.Windows.Forms.Padding(4)
        Me.btnDeducteeMaster.Name = "btnDeducteeMaster"
        Me.btnDeducteeMaster.Size = New System.Drawing.Size(121, 31)
        Me.btnDeducteeMaster.TabIndex = 634
        Me.btnDeducteeMaster.Text = "Party Master"
        Me.btnDeducteeMaster.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDeducteeMaster.UseVisualStyleBackColor = False
        Me.btnDeducteeMaster.Visible = False
        '
        'btnVerifyPAN
        '
        Me.btnVerifyPAN.BackColor = System.Drawing.Color.Transparent
        Me.btnVerifyPAN.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnVerifyPAN.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnVerifyPAN.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnVerifyPAN.Location = New System.Drawing.Point(1319, 13)
        Me.btnVerifyPAN.Margin = New System.Windows.Forms.Padding(4)
        Me.btnVerifyPAN.Name = "btnVerifyPAN"
        Me.btnVerifyPAN.Size = New System.Drawing.Size(111, 31)
        Me.btnVerifyPAN.TabIndex = 629
        Me.btnVerifyPAN.Text = "Verify PAN"
        Me.btnVerifyPAN.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnVerifyPAN.UseVisualStyleBackColor = False
        Me.btnVerifyPAN.Visible = False
        '
        'lnkDownloadTemplate
        '
        Me.lnkDownloadTemplate.AutoSize = True
        Me.lnkDownloadTemplate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lnkDownloadTemplate.Location = New System.Drawing.Point(257, 13)
        Me.lnkDownloadTemplate.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnkDownloadTemplate.Name = "lnkDownloadTemplate"
        Me.lnkDownloadTemplate.Size = New System.Drawing.Size(157, 18)
        Me.lnkDownloadTemplate.TabIndex = 633
        Me.lnkDownloadTemplate.TabStop = True
        Me.lnkDownloadTemplate.Text = "Download Template"
        '
        'btnUploadForm
        '
        Me.btnUploadForm.BackColor = System.Drawing.Color.Transparent
        Me.btnUploadForm.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnUploadForm.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnUploadForm.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnUploadForm.Location = New System.Drawing.Point(631, 45)
        Me.btnUploadForm.Margin = New System.Windows.Forms.Padding(4)
        Me.btnUploadForm.Name = "btnUploadForm"
        Me.btnUploadForm.Size = New System.Drawing.Size(128, 31)
        Me.btnUploadForm.TabIndex = 627
        Me.btnUploadForm.Text = "&Upload Form"
        Me.btnUploadForm.UseVisualStyleBackColor = False
        '
        'lblStatus
        '
        Me.lblStatus.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.lblStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.Location = New System.Drawing.Point(847, 80)
        Me.lblStatus.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(228, 25)
        Me.lblStatus.TabIndex = 625
        '
        'lblAssesseeNo
        '
        Me.lblAssesseeNo.AutoSize = True
        Me.lblAssesseeNo.Location = New System.Drawing.Point(551, 57)
        Me.lblAssesseeNo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAssesseeNo.Name = "lblAssesseeNo"
        Me.lblAssesseeNo.Size = New System.Drawing.Size(35, 17)
        Me.lblAssesseeNo.TabIndex = 624
        Me.lblAssesseeNo.Text = "ANo"
        Me.lblAssesseeNo.Visible = False
        '
        'cboSFTCode
        '
        Me.cboSFTCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSFTCode.DropDownWidth = 500
        Me.cboSFTCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSFTCode.FormattingEnabled = True
        Me.cboSFTCode.Items.AddRange(New Object() {"015: Dividend Income.", "016: Interest Income."})
        Me.cboSFTCode.Location = New System.Drawing.Point(150, 80)
        Me.cboSFTCode.Margin = New System.Windows.Forms.Padding(4)
        Me.cboSFTCode.Name = "cboSFTCode"
        Me.cboSFTCode.Size = New System.Drawing.Size(316, 25)
        Me.cboSFTCode.TabIndex = 623
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(10, 80)
        Me.Label38.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(84, 20)
        Me.Label38.TabIndex = 622
        Me.Label38.Text = "SFT Code"
        '
        'lblFY
        '
        Me.lblFY.AutoSize = True
        Me.lblFY.BackColor = System.Drawing.Color.Transparent
        Me.lblFY.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFY.Location = New System.Drawing.Point(142, 11)
        Me.lblFY.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblFY.Name = "lblFY"
        Me.lblFY.Size = New System.Drawing.Size(96, 20)
        Me.lblFY.TabIndex = 620
        Me.lblFY.Text = "2016-2017"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(10, 11)
        Me.Label36.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(115, 20)
        Me.Label36.TabIndex = 619
        Me.Label36.Text = "Financial Year"
        '
        'btnSubmissionUtility
        '
        Me.btnSubmissionUtility.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSubmissionUtility.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSubmissionUtility.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSubmissionUtility.Location = New System.Drawing.Point(1136, 7)
        Me.btnSubmissionUtility.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSubmissionUtility.Name = "btnSubmissionUtility"
        Me.btnSubmissionUtility.Size = New System.Drawing.Size(175, 31)
        Me.btnSubmissionUtility.TabIndex = 618
        Me.btnSubmissionUtility.Text = "Su&bmission Utility"
        Me.btnSubmissionUtility.UseVisualStyleBackColor = True
        Me.btnSubmissionUtility.Visible = False
        '
        'btnValidateXml
        '
        Me.btnValidateXml.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnValidateXml.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnValidateXml.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnValidateXml.Location = New System.Drawing.Point(987, 10)
        Me.btnValidateXml.Margin = New System.Windows.Forms.Padding(4)
        Me.btnValidateXml.Name = "btnValidateXml"
        Me.btnValidateXml.Size = New System.Drawing.Size(129, 31)
        Me.btnValidateXml.TabIndex = 617
        Me.btnValidateXml.Text = "Validate &File"
        Me.ToolTip1.SetToolTip(Me.btnValidateXml, "Click here to open Department Validation Utility and select generated file from G" &
        "enerate File button.")
        Me.btnValidateXml.UseVisualStyleBackColor = True
        '
        'btnValidateData
        '
        Me.btnValidateData.BackColor = System.Drawing.Color.Transparent
        Me.btnValidateData.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnValidateData.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnValidateData.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnValidateData.Location = New System.Drawing.Point(714, 11)
        Me.btnValidateData.Margin = New System.Windows.Forms.Padding(4)
        Me.btnValidateData.Name = "btnValidateData"
        Me.btnValidateData.Size = New System.Drawing.Size(129, 31)
        Me.btnValidateData.TabIndex = 616
        Me.btnValidateData.Text = "&Validate Data"
        Me.ToolTip1.SetToolTip(Me.btnValidateData, "Click here to Validate Form data.")
        Me.btnValidateData.UseVisualStyleBackColor = False
        '
        'btnImportTabDelimitedFile
        '
        Me.btnImportTabDelimitedFile.BackColor = System.Drawing.Color.Transparent
        Me.btnImportTabDelimitedFile.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnImportTabDelimitedFile.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnImportTabDelimitedFile.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnImportTabDelimitedFile.Location = New System.Drawing.Point(767, 45)
        Me.btnImportTabDelimitedFile.Margin = New System.Windows.Forms.Padding(4)
        Me.btnImportTabDelimitedFile.Name = "btnImportTabDelimitedFile"
        Me.btnImportTabDelimitedFile.Size = New System.Drawing.Size(193, 31)
        Me.btnImportTabDelimitedFile.TabIndex = 615
        Me.btnImportTabDelimitedFile.Text = "Import Tab Delimited File"
        Me.btnImportTabDelimitedFile.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.btnImportTabDelimitedFile, resources.GetString("btnImportTabDelimitedFile.ToolTip"))
        Me.btnImportTabDelimitedFile.UseVisualStyleBackColor = False
        '
        'btnGenerateXML
        '
        Me.btnGenerateXML.BackColor = System.Drawing.Color.Transparent
        Me.btnGenerateXML.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnGenerateXML.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGenerateXML.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnGenerateXML.Location = New System.Drawing.Point(846, 11)
        Me.btnGenerateXML.Margin = New System.Windows.Forms.Padding(4)
        Me.btnGenerateXML.Name = "btnGenerateXML"
        Me.btnGenerateXML.Size = New System.Drawing.Size(135, 31)
        Me.btnGenerateXML.TabIndex = 614
        Me.btnGenerateXML.Text = "&Generate File"
        Me.ToolTip1.SetToolTip(Me.btnGenerateXML, "Click here to Generate Text File")
        Me.btnGenerateXML.UseVisualStyleBackColor = False
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClose.Location = New System.Drawing.Point(968, 45)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(80, 31)
        Me.btnClose.TabIndex = 613
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Transparent
        Me.btnSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(631, 11)
        Me.btnSave.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(80, 31)
        Me.btnSave.TabIndex = 612
        Me.btnSave.Text = "&Save"
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(498, 39)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(108, 18)
        Me.Label3.TabIndex = 611
        Me.Label3.Text = "[See rule 114E]"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(465, 9)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(145, 25)
        Me.Label1.TabIndex = 610
        Me.Label1.Text = "Form No. 61A"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.TabControl1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 141)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1459, 588)
        Me.Panel2.TabIndex = 1
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabInterest)
        Me.TabControl1.Controls.Add(Me.TabDividend)
        Me.TabControl1.Controls.Add(Me.TabError)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1459, 588)
        Me.TabControl1.TabIndex = 0
        '
        'TabInterest
        '
        Me.TabInterest.Controls.Add(Me.sprSFT016)
        Me.TabInterest.Location = New System.Drawing.Point(4, 25)
        Me.TabInterest.Name = "TabInterest"
        Me.TabInterest.Padding = New System.Windows.Forms.Padding(3)
        Me.TabInterest.Size = New System.Drawing.Size(1451, 559)
        Me.TabInterest.TabIndex = 0
        Me.TabInterest.Text = "Interest Income"
        Me.TabInterest.UseVisualStyleBackColor = True
        '
        'sprSFT016
        '
        Me.sprSFT016.About = "3.0.2004.2005"
        Me.sprSFT016.AccessibleDescription = "sprSFT016, Sheet1, Row 0, Column 0, "
        Me.sprSFT016.BackColor = System.Drawing.SystemColors.Control
        Me.sprSFT016.ContextMenuStrip = Me.ContextMenuStrip1
        Me.sprSFT016.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprSFT016.EditModeReplace = True
        Me.sprSFT016.Location = New System.Drawing.Point(3, 3)
        Me.sprSFT016.Margin = New System.Windows.Forms.Padding(4)
        Me.sprSFT016.Name = "sprSFT016"
        Me.sprSFT016.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprSFT016.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprSFT016_Sheet1})
        Me.sprSFT016.Size = New System.Drawing.Size(1445, 553)
        Me.sprSFT016.TabIndex = 66
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprSFT016.TextTipAppearance = TipAppearance1
        Me.sprSFT016.VisualStyles = FarPoint.Win.VisualStyles.Off
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAddRow, Me.mnuDeleteRow, Me.mnuDeleteAllRows})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(217, 76)
        '
        'mnuAddRow
        '
        Me.mnuAddRow.Name = "mnuAddRow"
        Me.mnuAddRow.Size = New System.Drawing.Size(216, 24)
        Me.mnuAddRow.Text = "Add Row"
        '
        'mnuDeleteRow
        '
        Me.mnuDeleteRow.Name = "mnuDeleteRow"
        Me.mnuDeleteRow.Size = New System.Drawing.Size(216, 24)
        Me.mnuDeleteRow.Text = "Delete Selected Row"
        '
        'mnuDeleteAllRows
        '
        Me.mnuDeleteAllRows.Name = "mnuDeleteAllRows"
        Me.mnuDeleteAllRows.Size = New System.Drawing.Size(216, 24)
        Me.mnuDeleteAllRows.Text = "Delete All Rows"
        '
        'sprSFT016_Sheet1
        '
        Me.sprSFT016_Sheet1.Reset()
        Me.sprSFT016_Sheet1.SheetName = "Sheet1"
        Me.sprSFT016_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprSFT016_Sheet1.ColumnCount = 10
        Me.sprSFT016_Sheet1.RowCount = 1
        Me.sprSFT016_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "ID"
        Me.sprSFT016_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Report Serial Number *"
        Me.sprSFT016_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Person Name *"
        Me.sprSFT016_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "PAN *"
        Me.sprSFT016_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Aadhaar"
        Me.sprSFT016_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Mobile Number"
        Me.sprSFT016_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "Email Id"
        Me.sprSFT016_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "Account Number *"
        Me.sprSFT016_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "Type of Account *"
        Me.sprSFT016_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "Total Interest paid/ credited *"
        Me.sprSFT016_Sheet1.ColumnHeader.Rows.Get(0).Height = 54.0!
        Me.sprSFT016_Sheet1.Columns.Get(0).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        NumberCellType1.DecimalPlaces = 0
        NumberCellType1.MaximumValue = 1000000000000.0R
        NumberCellType1.MinimumValue = 0R
        Me.sprSFT016_Sheet1.Columns.Get(0).CellType = NumberCellType1
        Me.sprSFT016_Sheet1.Columns.Get(0).Label = "ID"
        Me.sprSFT016_Sheet1.Columns.Get(0).Locked = True
        Me.sprSFT016_Sheet1.Columns.Get(0).Visible = False
        Me.sprSFT016_Sheet1.Columns.Get(1).AllowAutoFilter = True
        NumberCellType2.DecimalPlaces = 0
        NumberCellType2.MaximumValue = 9999999999.0R
        NumberCellType2.MinimumValue = 0R
        Me.sprSFT016_Sheet1.Columns.Get(1).CellType = NumberCellType2
        Me.sprSFT016_Sheet1.Columns.Get(1).Label = "Report Serial Number *"
        Me.sprSFT016_Sheet1.Columns.Get(1).Width = 127.0!
        Me.sprSFT016_Sheet1.Columns.Get(2).AllowAutoFilter = True
        Me.sprSFT016_Sheet1.Columns.Get(2).CellType = TextCellType1
        Me.sprSFT016_Sheet1.Columns.Get(2).Label = "Person Name *"
        Me.sprSFT016_Sheet1.Columns.Get(2).Width = 195.0!
        Me.sprSFT016_Sheet1.Columns.Get(3).AllowAutoFilter = True
        TextCellType2.MaxLength = 10
        Me.sprSFT016_Sheet1.Columns.Get(3).CellType = TextCellType2
        Me.sprSFT016_Sheet1.Columns.Get(3).Label = "PAN *"
        Me.sprSFT016_Sheet1.Columns.Get(3).Width = 142.0!
        Me.sprSFT016_Sheet1.Columns.Get(4).AllowAutoFilter = True
        TextCellType3.MaxLength = 12
        Me.sprSFT016_Sheet1.Columns.Get(4).CellType = TextCellType3
        Me.sprSFT016_Sheet1.Columns.Get(4).Label = "Aadhaar"
        Me.sprSFT016_Sheet1.Columns.Get(4).Width = 170.0!
        Me.sprSFT016_Sheet1.Columns.Get(5).AllowAutoFilter = True
        TextCellType4.MaxLength = 10
        Me.sprSFT016_Sheet1.Columns.Get(5).CellType = TextCellType4
        Me.sprSFT016_Sheet1.Columns.Get(5).Label = "Mobile Number"
        Me.sprSFT016_Sheet1.Columns.Get(5).Width = 164.0!
        Me.sprSFT016_Sheet1.Columns.Get(6).AllowAutoFilter = True
        Me.sprSFT016_Sheet1.Columns.Get(6).BackColor = System.Drawing.Color.White
        TextCellType5.MaxLength = 120
        Me.sprSFT016_Sheet1.Columns.Get(6).CellType = TextCellType5
        Me.sprSFT016_Sheet1.Columns.Get(6).Label = "Email Id"
        Me.sprSFT016_Sheet1.Columns.Get(6).Locked = False
        Me.sprSFT016_Sheet1.Columns.Get(6).Width = 249.0!
        Me.sprSFT016_Sheet1.Columns.Get(7).AllowAutoFilter = True
        TextCellType6.MaxLength = 50
        Me.sprSFT016_Sheet1.Columns.Get(7).CellType = TextCellType6
        Me.sprSFT016_Sheet1.Columns.Get(7).Label = "Account Number *"
        Me.sprSFT016_Sheet1.Columns.Get(7).Width = 166.0!
        ComboBoxCellType1.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType1.ItemData = New String() {"S", "T", "R", "O"}
        ComboBoxCellType1.Items = New String() {"Savings", "Time Deposit", "Recurring Deposit", "Others"}
        Me.sprSFT016_Sheet1.Columns.Get(8).CellType = ComboBoxCellType1
        Me.sprSFT016_Sheet1.Columns.Get(8).Label = "Type of Account *"
        Me.sprSFT016_Sheet1.Columns.Get(8).Width = 136.0!
        NumberCellType3.DecimalPlaces = 0
        NumberCellType3.MaximumValue = 99999999999999.0R
        NumberCellType3.MinimumValue = 0R
        Me.sprSFT016_Sheet1.Columns.Get(9).CellType = NumberCellType3
        Me.sprSFT016_Sheet1.Columns.Get(9).Label = "Total Interest paid/ credited *"
        Me.sprSFT016_Sheet1.Columns.Get(9).Width = 195.0!
        Me.sprSFT016_Sheet1.DataAutoCellTypes = False
        Me.sprSFT016_Sheet1.DataAutoHeadings = False
        Me.sprSFT016_Sheet1.DataAutoSizeColumns = False
        Me.sprSFT016_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprSFT016_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'TabDividend
        '
        Me.TabDividend.Controls.Add(Me.sprSFT015)
        Me.TabDividend.Location = New System.Drawing.Point(4, 25)
        Me.TabDividend.Name = "TabDividend"
        Me.TabDividend.Size = New System.Drawing.Size(1451, 559)
        Me.TabDividend.TabIndex = 2
        Me.TabDividend.Text = "Dividend Details"
        Me.TabDividend.UseVisualStyleBackColor = True
        '
        'sprSFT015
        '
        Me.sprSFT015.About = "3.0.2004.2005"
        Me.sprSFT015.AccessibleDescription = "sprSFT015, Sheet1, Row 0, Column 0, "
        Me.sprSFT015.BackColor = System.Drawing.SystemColors.Control
        Me.sprSFT015.ContextMenuStrip = Me.ContextMenuStrip1
        Me.sprSFT015.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprSFT015.EditModeReplace = True
        Me.sprSFT015.Location = New System.Drawing.Point(0, 0)
        Me.sprSFT015.Margin = New System.Windows.Forms.Padding(4)
        Me.sprSFT015.Name = "sprSFT015"
        Me.sprSFT015.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprSFT015.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprSFT015_Sheet1})
        Me.sprSFT015.Size = New System.Drawing.Size(1451, 559)
        Me.sprSFT015.TabIndex = 67
        TipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprSFT015.TextTipAppearance = TipAppearance2
        Me.sprSFT015.VisualStyles = FarPoint.Win.VisualStyles.Off
        '
        'sprSFT015_Sheet1
        '
        Me.sprSFT015_Sheet1.Reset()
        Me.sprSFT015_Sheet1.SheetName = "Sheet1"
        Me.sprSFT015_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprSFT015_Sheet1.ColumnCount = 10
        Me.sprSFT015_Sheet1.RowCount = 1
        Me.sprSFT015_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "ID"
        Me.sprSFT015_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Report Serial Number *"
        Me.sprSFT015_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Person Name *"
        Me.sprSFT015_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "PAN *"
        Me.sprSFT015_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Aadhaar"
        Me.sprSFT015_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Address *"
        Me.sprSFT015_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "Pin Code *"
        Me.sprSFT015_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "Mobile Number"
        Me.sprSFT015_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "Email Id"
        Me.sprSFT015_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "Total Dividend *"
        Me.sprSFT015_Sheet1.ColumnHeader.Rows.Get(0).Height = 54.0!
        Me.sprSFT015_Sheet1.Columns.Get(0).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        NumberCellType4.DecimalPlaces = 0
        NumberCellType4.MaximumValue = 1000000000000.0R
        NumberCellType4.MinimumValue = 0R
        Me.sprSFT015_Sheet1.Columns.Get(0).CellType = NumberCellType4
        Me.sprSFT015_Sheet1.Columns.Get(0).Label = "ID"
        Me.sprSFT015_Sheet1.Columns.Get(0).Locked = True
        Me.sprSFT015_Sheet1.Columns.Get(0).Width = 81.0!
        Me.sprSFT015_Sheet1.Columns.Get(1).AllowAutoFilter = True
        NumberCellType5.DecimalPlaces = 0
        NumberCellType5.MaximumValue = 9999999999.0R
        NumberCellType5.MinimumValue = 0R
        Me.sprSFT015_Sheet1.Columns.Get(1).CellType = NumberCellType5
        Me.sprSFT015_Sheet1.Columns.Get(1).Label = "Report Serial Number *"
        Me.sprSFT015_Sheet1.Columns.Get(1).Width = 127.0!
        Me.sprSFT015_Sheet1.Columns.Get(2).AllowAutoFilter = True
        Me.sprSFT015_Sheet1.Columns.Get(2).CellType = TextCellType7
        Me.sprSFT015_Sheet1.Columns.Get(2).Label = "Person Name *"
        Me.sprSFT015_Sheet1.Columns.Get(2).Width = 195.0!
        Me.sprSFT015_Sheet1.Columns.Get(3).AllowAutoFilter = True
        TextCellType8.MaxLength = 10
        Me.sprSFT015_Sheet1.Columns.Get(3).CellType = TextCellType8
        Me.sprSFT015_Sheet1.Columns.Get(3).Label = "PAN *"
        Me.sprSFT015_Sheet1.Columns.Get(3).Width = 142.0!
        Me.sprSFT015_Sheet1.Columns.Get(4).AllowAutoFilter = True
        TextCellType9.MaxLength = 12
        Me.sprSFT015_Sheet1.Columns.Get(4).CellType = TextCellType9
        Me.sprSFT015_Sheet1.Columns.Get(4).Label = "Aadhaar"
        Me.sprSFT015_Sheet1.Columns.Get(4).Width = 170.0!
        TextCellType10.Multiline = True
        Me.sprSFT015_Sheet1.Columns.Get(5).CellType = TextCellType10
        Me.sprSFT015_Sheet1.Columns.Get(5).Label = "Address *"
        Me.sprSFT015_Sheet1.Columns.Get(5).Width = 202.0!
        NumberCellType6.DecimalPlaces = 0
        NumberCellType6.MaximumValue = 999999.0R
        NumberCellType6.MinimumValue = 0R
        Me.sprSFT015_Sheet1.Columns.Get(6).CellType = NumberCellType6
        Me.sprSFT015_Sheet1.Columns.Get(6).Label = "Pin Code *"
        Me.sprSFT015_Sheet1.Columns.Get(6).Width = 89.0!
        Me.sprSFT015_Sheet1.Columns.Get(7).AllowAutoFilter = True
        TextCellType11.MaxLength = 10
        Me.sprSFT015_Sheet1.Columns.Get(7).CellType = TextCellType11
        Me.sprSFT015_Sheet1.Columns.Get(7).Label = "Mobile Number"
        Me.sprSFT015_Sheet1.Columns.Get(7).Width = 133.0!
        Me.sprSFT015_Sheet1.Columns.Get(8).AllowAutoFilter = True
        Me.sprSFT015_Sheet1.Columns.Get(8).BackColor = System.Drawing.Color.White
        TextCellType12.MaxLength = 120
        Me.sprSFT015_Sheet1.Columns.Get(8).CellType = TextCellType12
        Me.sprSFT015_Sheet1.Columns.Get(8).Label = "Email Id"
        Me.sprSFT015_Sheet1.Columns.Get(8).Locked = False
        Me.sprSFT015_Sheet1.Columns.Get(8).Width = 249.0!
        NumberCellType7.DecimalPlaces = 0
        NumberCellType7.MaximumValue = 99999999999999.0R
        NumberCellType7.MinimumValue = 0R
        Me.sprSFT015_Sheet1.Columns.Get(9).CellType = NumberCellType7
        Me.sprSFT015_Sheet1.Columns.Get(9).Label = "Total Dividend *"
        Me.sprSFT015_Sheet1.Columns.Get(9).Width = 154.0!
        Me.sprSFT015_Sheet1.DataAutoCellTypes = False
        Me.sprSFT015_Sheet1.DataAutoHeadings = False
        Me.sprSFT015_Sheet1.DataAutoSizeColumns = False
        Me.sprSFT015_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprSFT015_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'TabError
        '
        Me.TabError.Controls.Add(Me.sprError)
        Me.TabError.Location = New System.Drawing.Point(4, 25)
        Me.TabError.Name = "TabError"
        Me.TabError.Padding = New System.Windows.Forms.Padding(3)
        Me.TabError.Size = New System.Drawing.Size(1451, 559)
        Me.TabError.TabIndex = 1
        Me.TabError.Text = "Error Report"
        Me.TabError.UseVisualStyleBackColor = True
        '
        'sprError
        '
        Me.sprError.About = "3.0.2004.2005"
        Me.sprError.AccessibleDescription = "FpSpread1, Sheet1, Row 0, Column 0, "
        Me.sprError.BackColor = System.Drawing.SystemColors.Control
        Me.sprError.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprError.EditModeReplace = True
        Me.sprError.Location = New System.Drawing.Point(3, 3)
        Me.sprError.Margin = New System.Windows.Forms.Padding(4)
        Me.sprError.Name = "sprError"
        Me.sprError.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprError.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprError_Sheet1})
        Me.sprError.Size = New System.Drawing.Size(1445, 553)
        Me.sprError.TabIndex = 68
        TipAppearance3.BackColor = System.Drawing.SystemColors.Info
        TipAppearance3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance3.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprError.TextTipAppearance = TipAppearance3
        Me.sprError.VisualStyles = FarPoint.Win.VisualStyles.Off
        '
        'sprError_Sheet1
        '
        Me.sprError_Sheet1.Reset()
        Me.sprError_Sheet1.SheetName = "Sheet1"
        Me.sprError_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprError_Sheet1.ColumnCount = 1
        Me.sprError_Sheet1.RowCount = 1
        Me.sprError_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Error Report"
        Me.sprError_Sheet1.ColumnHeader.Rows.Get(0).Height = 33.0!
        Me.sprError_Sheet1.Columns.Get(0).Label = "Error Report"
        Me.sprError_Sheet1.Columns.Get(0).Width = 794.0!
        Me.sprError_Sheet1.DataAutoCellTypes = False
        Me.sprError_Sheet1.DataAutoHeadings = False
        Me.sprError_Sheet1.DataAutoSizeColumns = False
        Me.sprError_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprError_Sheet1.Rows.Get(0).Height = 33.0!
        Me.sprError_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'frmForm61AIntDiv
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1459, 729)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmForm61AIntDiv"
        Me.Text = "Form No. 61A - "
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.picSearch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabInterest.ResumeLayout(False)
        CType(Me.sprSFT016, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.sprSFT016_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabDividend.ResumeLayout(False)
        CType(Me.sprSFT015, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprSFT015_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabError.ResumeLayout(False)
        CType(Me.sprError, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprError_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnDeducteeMaster As System.Windows.Forms.Button
    Friend WithEvents btnVerifyPAN As System.Windows.Forms.Button
    Friend WithEvents lnkDownloadTemplate As System.Windows.Forms.LinkLabel
    Friend WithEvents btnUploadForm As System.Windows.Forms.Button
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents lblAssesseeNo As System.Windows.Forms.Label
    Friend WithEvents cboSFTCode As System.Windows.Forms.ComboBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents lblFY As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents btnSubmissionUtility As System.Windows.Forms.Button
    Friend WithEvents btnValidateXml As System.Windows.Forms.Button
    Friend WithEvents btnImportTabDelimitedFile As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabInterest As System.Windows.Forms.TabPage
    Friend WithEvents TabError As System.Windows.Forms.TabPage
    Friend WithEvents lblAssesseeName As System.Windows.Forms.Label
    Friend WithEvents TabDividend As System.Windows.Forms.TabPage
    Friend WithEvents sprSFT015_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprSFT016 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprSFT016_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprSFT015 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprError As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprError_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuAddRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDeleteRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnValidateData As System.Windows.Forms.Button
    Friend WithEvents btnGenerateXML As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents picSearch As System.Windows.Forms.PictureBox
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents mnuDeleteAllRows As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtTotal As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
