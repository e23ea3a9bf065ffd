Partial Class frmTDSCPCQuickLinks
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTDSCPCQuickLinks))
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.chkChrome = New System.Windows.Forms.CheckBox()
        Me.lblAssesseeNo = New System.Windows.Forms.Label()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.chkShowPassword = New System.Windows.Forms.CheckBox()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtUserID = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tabQuickLink = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.txtReqNo = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtReqNo16A = New System.Windows.Forms.TextBox()
        Me.txtReqNo16 = New System.Windows.Forms.TextBox()
        Me.txtReqNo27D = New System.Windows.Forms.TextBox()
        Me.txtReqNoJust = New System.Windows.Forms.TextBox()
        Me.lblDownloadConsolidateFile = New System.Windows.Forms.LinkLabel()
        Me.lblDownload16A = New System.Windows.Forms.LinkLabel()
        Me.lblDownloadForm16 = New System.Windows.Forms.LinkLabel()
        Me.lblDownloadJustificationReport = New System.Windows.Forms.LinkLabel()
        Me.lblDownload27D = New System.Windows.Forms.LinkLabel()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.lnkRunJavaSetting = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel9 = New System.Windows.Forms.LinkLabel()
        Me.lnkTBR1 = New System.Windows.Forms.LinkLabel()
        Me.lnkTBR = New System.Windows.Forms.LinkLabel()
        Me.lblemSigner = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel7 = New System.Windows.Forms.LinkLabel()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.lblFileRequestedForDownload = New System.Windows.Forms.LinkLabel()
        Me.chkDownloadZip = New System.Windows.Forms.CheckBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.lnkTrackOLTASChallanCorrection = New System.Windows.Forms.LinkLabel()
        Me.lnkRequestChallanCorrection = New System.Windows.Forms.LinkLabel()
        Me.lblResolutionTracking = New System.Windows.Forms.LinkLabel()
        Me.lblRequestForResolution = New System.Windows.Forms.LinkLabel()
        Me.lblRefundRequest = New System.Windows.Forms.LinkLabel()
        Me.lblForm27DDownload = New System.Windows.Forms.LinkLabel()
        Me.lblForm16Download = New System.Windows.Forms.LinkLabel()
        Me.lblForm16ADownload = New System.Windows.Forms.LinkLabel()
        Me.lblRequestJustificationReportDownload = New System.Windows.Forms.LinkLabel()
        Me.lblRequestConsolidateFile = New System.Windows.Forms.LinkLabel()
        Me.chkAutoFillDataFromComputation = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.lnkDetailsOfUnconsumedChallans = New System.Windows.Forms.LinkLabel()
        Me.lblChangeProfile = New System.Windows.Forms.LinkLabel()
        Me.lblNoticeFromAO = New System.Windows.Forms.LinkLabel()
        Me.lblVerifyCertificate = New System.Windows.Forms.LinkLabel()
        Me.lblViewBINDetails = New System.Windows.Forms.LinkLabel()
        Me.lblChallanStatus = New System.Windows.Forms.LinkLabel()
        Me.cboFormRequest = New System.Windows.Forms.ComboBox()
        Me.cboQuarterRequest = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.cboFYRequest = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lblDeductorLogin = New System.Windows.Forms.LinkLabel()
        Me.lblTANRegistration = New System.Windows.Forms.LinkLabel()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lnkPayLPLDLateFiling = New System.Windows.Forms.LinkLabel()
        Me.lnkMovementOfDeducteeRow = New System.Windows.Forms.LinkLabel()
        Me.lnkAddModifyDeducteeDetails = New System.Windows.Forms.LinkLabel()
        Me.lnkTagReplaceChallan = New System.Windows.Forms.LinkLabel()
        Me.lnkOnlineCorrectionPANCorrection = New System.Windows.Forms.LinkLabel()
        Me.lnkAddDeleteSalaryDetail = New System.Windows.Forms.LinkLabel()
        Me.lnkAddChallanToStatement = New System.Windows.Forms.LinkLabel()
        Me.lnkOnlineCorrectionResolutionOverbookedChallan = New System.Windows.Forms.LinkLabel()
        Me.lblOnlineCorrectionUserGuide = New System.Windows.Forms.LinkLabel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.lblTrackTagReplaceChallan = New System.Windows.Forms.LinkLabel()
        Me.lblTagReplaceChallan = New System.Windows.Forms.LinkLabel()
        Me.lblViewedSavedStatement = New System.Windows.Forms.LinkLabel()
        Me.lblCorrectionReadyForSubmission = New System.Windows.Forms.LinkLabel()
        Me.lblTrackCorrectionRequest = New System.Windows.Forms.LinkLabel()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.lblRequestForOnlineCorrection = New System.Windows.Forms.LinkLabel()
        Me.txtLastAcceptedTokenNo = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cboFormCorrection = New System.Windows.Forms.ComboBox()
        Me.cboQuarterCorrection = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cboFYCorrection = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.frPasswordGuide = New System.Windows.Forms.GroupBox()
        Me.FpSpread1 = New FarPoint.Win.Spread.FpSpread()
        Me.FpSpread1_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.frUserGuide = New System.Windows.Forms.GroupBox()
        Me.LinkLabel6 = New System.Windows.Forms.LinkLabel()
        Me.lblCommonFAQ = New System.Windows.Forms.LinkLabel()
        Me.lblTaxPayerForgotPassword = New System.Windows.Forms.LinkLabel()
        Me.lblTaxPayerRegTutorial = New System.Windows.Forms.LinkLabel()
        Me.lblRefundGuide = New System.Windows.Forms.LinkLabel()
        Me.lblDeductorTracesPDFGenerationTutorial = New System.Windows.Forms.LinkLabel()
        Me.lblDeductorDownloadForm16ATutorial = New System.Windows.Forms.LinkLabel()
        Me.lblDeductorDownloadForm16Tutorial = New System.Windows.Forms.LinkLabel()
        Me.lblDeductorDownloadNSDLConsolidateFile = New System.Windows.Forms.LinkLabel()
        Me.lblDeductorForgotPasswordPassWord = New System.Windows.Forms.LinkLabel()
        Me.lblDeductorForgotUserIDTutorial = New System.Windows.Forms.LinkLabel()
        Me.lblDeductorRegTutorial = New System.Windows.Forms.LinkLabel()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.lblDownload16B = New System.Windows.Forms.LinkLabel()
        Me.lblView26AS = New System.Windows.Forms.LinkLabel()
        Me.lblTaxPayerLogin = New System.Windows.Forms.LinkLabel()
        Me.txtTaxPayerPassword = New System.Windows.Forms.TextBox()
        Me.txtTaxpayerID = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.frTANRegistration = New System.Windows.Forms.GroupBox()
        Me.LinkLabel5 = New System.Windows.Forms.LinkLabel()
        Me.cmdCloseTANRegistration = New System.Windows.Forms.Button()
        Me.cmdSubmittTANRegistration = New System.Windows.Forms.Button()
        Me.txtTANReg = New System.Windows.Forms.TextBox()
        Me.txtTokenNo = New System.Windows.Forms.TextBox()
        Me.txtTAN = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.frRequestConsolidateFile = New System.Windows.Forms.GroupBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.lblCNO = New System.Windows.Forms.Label()
        Me.mskDateOFDeposit = New System.Windows.Forms.MaskedTextBox()
        Me.cmdSubmittRequestConsolidate = New System.Windows.Forms.Button()
        Me.txtAmount3 = New System.Windows.Forms.TextBox()
        Me.txtAmount2 = New System.Windows.Forms.TextBox()
        Me.txtAmount1 = New System.Windows.Forms.TextBox()
        Me.txtPAN3 = New System.Windows.Forms.TextBox()
        Me.txtPAN2 = New System.Windows.Forms.TextBox()
        Me.txtPAN1 = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.txtChallanAmount = New System.Windows.Forms.TextBox()
        Me.txtChallanNo = New System.Windows.Forms.TextBox()
        Me.txtBSRCode = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.txtPRN = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.cboFormType = New System.Windows.Forms.ComboBox()
        Me.cboQuarter = New System.Windows.Forms.ComboBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.cboFY = New System.Windows.Forms.ComboBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.bgWorkernewregistraionchrome = New System.ComponentModel.BackgroundWorker()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Panel1.SuspendLayout()
        Me.tabQuickLink.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.frPasswordGuide.SuspendLayout()
        CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frUserGuide.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.frTANRegistration.SuspendLayout()
        Me.frRequestConsolidateFile.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.Add(Me.chkChrome)
        Me.Panel1.Controls.Add(Me.lblAssesseeNo)
        Me.Panel1.Controls.Add(Me.cmdClose)
        Me.Panel1.Controls.Add(Me.chkShowPassword)
        Me.Panel1.Controls.Add(Me.txtPassword)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.txtUserID)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1612, 50)
        Me.Panel1.TabIndex = 0
        '
        'chkChrome
        '
        Me.chkChrome.AutoSize = True
        Me.chkChrome.BackColor = System.Drawing.Color.Transparent
        Me.chkChrome.Checked = True
        Me.chkChrome.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkChrome.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkChrome.ForeColor = System.Drawing.Color.Blue
        Me.chkChrome.Location = New System.Drawing.Point(737, 17)
        Me.chkChrome.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkChrome.Name = "chkChrome"
        Me.chkChrome.Size = New System.Drawing.Size(138, 22)
        Me.chkChrome.TabIndex = 23
        Me.chkChrome.Text = "Using Chrome"
        Me.chkChrome.UseVisualStyleBackColor = False
        '
        'lblAssesseeNo
        '
        Me.lblAssesseeNo.AutoSize = True
        Me.lblAssesseeNo.Location = New System.Drawing.Point(19, 5)
        Me.lblAssesseeNo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAssesseeNo.Name = "lblAssesseeNo"
        Me.lblAssesseeNo.Size = New System.Drawing.Size(35, 17)
        Me.lblAssesseeNo.TabIndex = 19
        Me.lblAssesseeNo.Text = "ANo"
        Me.lblAssesseeNo.Visible = False
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.Color.Transparent
        Me.cmdClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.Location = New System.Drawing.Point(904, 14)
        Me.cmdClose.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(100, 28)
        Me.cmdClose.TabIndex = 1
        Me.cmdClose.Text = "&Close"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'chkShowPassword
        '
        Me.chkShowPassword.AutoSize = True
        Me.chkShowPassword.BackColor = System.Drawing.Color.Transparent
        Me.chkShowPassword.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkShowPassword.ForeColor = System.Drawing.Color.Blue
        Me.chkShowPassword.Location = New System.Drawing.Point(593, 17)
        Me.chkShowPassword.Margin = New System.Windows.Forms.Padding(4)
        Me.chkShowPassword.Name = "chkShowPassword"
        Me.chkShowPassword.Size = New System.Drawing.Size(125, 21)
        Me.chkShowPassword.TabIndex = 4
        Me.chkShowPassword.Text = "Show Password"
        Me.chkShowPassword.UseVisualStyleBackColor = False
        '
        'txtPassword
        '
        Me.txtPassword.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPassword.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPassword.Location = New System.Drawing.Point(439, 15)
        Me.txtPassword.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(146, 23)
        Me.txtPassword.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(284, 20)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(143, 17)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "TRACES Password"
        '
        'txtUserID
        '
        Me.txtUserID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtUserID.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUserID.Location = New System.Drawing.Point(143, 16)
        Me.txtUserID.Margin = New System.Windows.Forms.Padding(4)
        Me.txtUserID.Name = "txtUserID"
        Me.txtUserID.Size = New System.Drawing.Size(134, 23)
        Me.txtUserID.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(3, 20)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(128, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "TRACES User ID"
        '
        'tabQuickLink
        '
        Me.tabQuickLink.Controls.Add(Me.TabPage1)
        Me.tabQuickLink.Controls.Add(Me.TabPage2)
        Me.tabQuickLink.Controls.Add(Me.TabPage3)
        Me.tabQuickLink.Controls.Add(Me.TabPage4)
        Me.tabQuickLink.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabQuickLink.Location = New System.Drawing.Point(0, 58)
        Me.tabQuickLink.Margin = New System.Windows.Forms.Padding(4)
        Me.tabQuickLink.Name = "tabQuickLink"
        Me.tabQuickLink.Padding = New System.Drawing.Point(40, 3)
        Me.tabQuickLink.SelectedIndex = 0
        Me.tabQuickLink.Size = New System.Drawing.Size(1200, 792)
        Me.tabQuickLink.TabIndex = 5
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Transparent
        Me.TabPage1.Controls.Add(Me.GroupBox7)
        Me.TabPage1.Controls.Add(Me.GroupBox5)
        Me.TabPage1.Controls.Add(Me.GroupBox4)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.cboFormRequest)
        Me.TabPage1.Controls.Add(Me.cboQuarterRequest)
        Me.TabPage1.Controls.Add(Me.Label19)
        Me.TabPage1.Controls.Add(Me.Label18)
        Me.TabPage1.Controls.Add(Me.cboFYRequest)
        Me.TabPage1.Controls.Add(Me.Label17)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage1.Location = New System.Drawing.Point(4, 26)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage1.Size = New System.Drawing.Size(1192, 762)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Main Page (Deductor Login)"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.txtReqNo)
        Me.GroupBox7.Controls.Add(Me.Label29)
        Me.GroupBox7.Controls.Add(Me.Label32)
        Me.GroupBox7.Controls.Add(Me.txtReqNo16A)
        Me.GroupBox7.Controls.Add(Me.txtReqNo16)
        Me.GroupBox7.Controls.Add(Me.txtReqNo27D)
        Me.GroupBox7.Controls.Add(Me.txtReqNoJust)
        Me.GroupBox7.Controls.Add(Me.lblDownloadConsolidateFile)
        Me.GroupBox7.Controls.Add(Me.lblDownload16A)
        Me.GroupBox7.Controls.Add(Me.lblDownloadForm16)
        Me.GroupBox7.Controls.Add(Me.lblDownloadJustificationReport)
        Me.GroupBox7.Controls.Add(Me.lblDownload27D)
        Me.GroupBox7.Location = New System.Drawing.Point(1111, 285)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(200, 100)
        Me.GroupBox7.TabIndex = 23
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "GroupBox7"
        Me.GroupBox7.Visible = False
        '
        'txtReqNo
        '
        Me.txtReqNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtReqNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReqNo.Location = New System.Drawing.Point(11, 35)
        Me.txtReqNo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtReqNo.Name = "txtReqNo"
        Me.txtReqNo.Size = New System.Drawing.Size(94, 23)
        Me.txtReqNo.TabIndex = 25
        Me.txtReqNo.Visible = False
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(7, 9)
        Me.Label29.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(93, 17)
        Me.Label29.TabIndex = 22
        Me.Label29.Text = "Request No"
        Me.Label29.Visible = False
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(113, 8)
        Me.Label32.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(265, 17)
        Me.Label32.TabIndex = 23
        Me.Label32.Text = "Download Link (Provided Available)"
        Me.Label32.Visible = False
        '
        'txtReqNo16A
        '
        Me.txtReqNo16A.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtReqNo16A.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReqNo16A.Location = New System.Drawing.Point(11, 66)
        Me.txtReqNo16A.Margin = New System.Windows.Forms.Padding(4)
        Me.txtReqNo16A.Name = "txtReqNo16A"
        Me.txtReqNo16A.Size = New System.Drawing.Size(94, 23)
        Me.txtReqNo16A.TabIndex = 26
        Me.txtReqNo16A.Visible = False
        '
        'txtReqNo16
        '
        Me.txtReqNo16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtReqNo16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReqNo16.Location = New System.Drawing.Point(11, 134)
        Me.txtReqNo16.Margin = New System.Windows.Forms.Padding(4)
        Me.txtReqNo16.Name = "txtReqNo16"
        Me.txtReqNo16.Size = New System.Drawing.Size(94, 23)
        Me.txtReqNo16.TabIndex = 27
        Me.txtReqNo16.Visible = False
        '
        'txtReqNo27D
        '
        Me.txtReqNo27D.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtReqNo27D.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReqNo27D.Location = New System.Drawing.Point(11, 165)
        Me.txtReqNo27D.Margin = New System.Windows.Forms.Padding(4)
        Me.txtReqNo27D.Name = "txtReqNo27D"
        Me.txtReqNo27D.Size = New System.Drawing.Size(94, 23)
        Me.txtReqNo27D.TabIndex = 28
        Me.txtReqNo27D.Visible = False
        '
        'txtReqNoJust
        '
        Me.txtReqNoJust.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtReqNoJust.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReqNoJust.Location = New System.Drawing.Point(10, 100)
        Me.txtReqNoJust.Margin = New System.Windows.Forms.Padding(4)
        Me.txtReqNoJust.Name = "txtReqNoJust"
        Me.txtReqNoJust.Size = New System.Drawing.Size(94, 23)
        Me.txtReqNoJust.TabIndex = 29
        Me.txtReqNoJust.Visible = False
        '
        'lblDownloadConsolidateFile
        '
        Me.lblDownloadConsolidateFile.AutoSize = True
        Me.lblDownloadConsolidateFile.Location = New System.Drawing.Point(124, 40)
        Me.lblDownloadConsolidateFile.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDownloadConsolidateFile.Name = "lblDownloadConsolidateFile"
        Me.lblDownloadConsolidateFile.Size = New System.Drawing.Size(174, 17)
        Me.lblDownloadConsolidateFile.TabIndex = 28
        Me.lblDownloadConsolidateFile.TabStop = True
        Me.lblDownloadConsolidateFile.Text = "Download Consolidate File"
        Me.lblDownloadConsolidateFile.Visible = False
        '
        'lblDownload16A
        '
        Me.lblDownload16A.AutoSize = True
        Me.lblDownload16A.Location = New System.Drawing.Point(124, 70)
        Me.lblDownload16A.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDownload16A.Name = "lblDownload16A"
        Me.lblDownload16A.Size = New System.Drawing.Size(173, 17)
        Me.lblDownload16A.TabIndex = 39
        Me.lblDownload16A.TabStop = True
        Me.lblDownload16A.Text = "Download Form Certificate"
        Me.lblDownload16A.Visible = False
        '
        'lblDownloadForm16
        '
        Me.lblDownloadForm16.AutoSize = True
        Me.lblDownloadForm16.Location = New System.Drawing.Point(124, 137)
        Me.lblDownloadForm16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDownloadForm16.Name = "lblDownloadForm16"
        Me.lblDownloadForm16.Size = New System.Drawing.Size(126, 17)
        Me.lblDownloadForm16.TabIndex = 40
        Me.lblDownloadForm16.TabStop = True
        Me.lblDownloadForm16.Text = "Download Form 16"
        Me.lblDownloadForm16.Visible = False
        '
        'lblDownloadJustificationReport
        '
        Me.lblDownloadJustificationReport.AutoSize = True
        Me.lblDownloadJustificationReport.Location = New System.Drawing.Point(124, 104)
        Me.lblDownloadJustificationReport.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDownloadJustificationReport.Name = "lblDownloadJustificationReport"
        Me.lblDownloadJustificationReport.Size = New System.Drawing.Size(195, 17)
        Me.lblDownloadJustificationReport.TabIndex = 42
        Me.lblDownloadJustificationReport.TabStop = True
        Me.lblDownloadJustificationReport.Text = "Download Justification Report"
        Me.lblDownloadJustificationReport.Visible = False
        '
        'lblDownload27D
        '
        Me.lblDownload27D.AutoSize = True
        Me.lblDownload27D.Location = New System.Drawing.Point(124, 169)
        Me.lblDownload27D.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDownload27D.Name = "lblDownload27D"
        Me.lblDownload27D.Size = New System.Drawing.Size(136, 17)
        Me.lblDownload27D.TabIndex = 41
        Me.lblDownload27D.TabStop = True
        Me.lblDownload27D.Text = "Download Form 27D"
        Me.lblDownload27D.Visible = False
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.lnkRunJavaSetting)
        Me.GroupBox5.Controls.Add(Me.LinkLabel9)
        Me.GroupBox5.Controls.Add(Me.lnkTBR1)
        Me.GroupBox5.Controls.Add(Me.lnkTBR)
        Me.GroupBox5.Controls.Add(Me.lblemSigner)
        Me.GroupBox5.Controls.Add(Me.LinkLabel7)
        Me.GroupBox5.Controls.Add(Me.Label20)
        Me.GroupBox5.Controls.Add(Me.LinkLabel4)
        Me.GroupBox5.Controls.Add(Me.LinkLabel3)
        Me.GroupBox5.Controls.Add(Me.LinkLabel2)
        Me.GroupBox5.Controls.Add(Me.lblFileRequestedForDownload)
        Me.GroupBox5.Controls.Add(Me.chkDownloadZip)
        Me.GroupBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.ForeColor = System.Drawing.Color.DarkRed
        Me.GroupBox5.Location = New System.Drawing.Point(8, 445)
        Me.GroupBox5.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox5.Size = New System.Drawing.Size(1079, 269)
        Me.GroupBox5.TabIndex = 22
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Download File"
        '
        'lnkRunJavaSetting
        '
        Me.lnkRunJavaSetting.AutoSize = True
        Me.lnkRunJavaSetting.BackColor = System.Drawing.Color.Transparent
        Me.lnkRunJavaSetting.Location = New System.Drawing.Point(413, 84)
        Me.lnkRunJavaSetting.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnkRunJavaSetting.Name = "lnkRunJavaSetting"
        Me.lnkRunJavaSetting.Size = New System.Drawing.Size(126, 17)
        Me.lnkRunJavaSetting.TabIndex = 18
        Me.lnkRunJavaSetting.TabStop = True
        Me.lnkRunJavaSetting.Text = "Download JAVA "
        '
        'LinkLabel9
        '
        Me.LinkLabel9.AutoSize = True
        Me.LinkLabel9.Location = New System.Drawing.Point(413, 45)
        Me.LinkLabel9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LinkLabel9.Name = "LinkLabel9"
        Me.LinkLabel9.Size = New System.Drawing.Size(207, 17)
        Me.LinkLabel9.TabIndex = 19
        Me.LinkLabel9.TabStop = True
        Me.LinkLabel9.Text = "Form 16 Prerequisite Setup"
        '
        'lnkTBR1
        '
        Me.lnkTBR1.AutoSize = True
        Me.lnkTBR1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lnkTBR1.Location = New System.Drawing.Point(609, 171)
        Me.lnkTBR1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnkTBR1.Name = "lnkTBR1"
        Me.lnkTBR1.Size = New System.Drawing.Size(334, 17)
        Me.lnkTBR1.TabIndex = 54
        Me.lnkTBR1.TabStop = True
        Me.lnkTBR1.Text = "Transaction Based Report PDF-CONVERTER"
        Me.lnkTBR1.Visible = False
        '
        'lnkTBR
        '
        Me.lnkTBR.AutoSize = True
        Me.lnkTBR.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lnkTBR.Location = New System.Drawing.Point(13, 171)
        Me.lnkTBR.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnkTBR.Name = "lnkTBR"
        Me.lnkTBR.Size = New System.Drawing.Size(546, 17)
        Me.lnkTBR.TabIndex = 53
        Me.lnkTBR.TabStop = True
        Me.lnkTBR.Text = "Download Transaction Based Report (Non-resident, if no PAN is reported)"
        Me.lnkTBR.Visible = False
        '
        'lblemSigner
        '
        Me.lblemSigner.AutoSize = True
        Me.lblemSigner.Location = New System.Drawing.Point(44, 83)
        Me.lblemSigner.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblemSigner.Name = "lblemSigner"
        Me.lblemSigner.Size = New System.Drawing.Size(142, 17)
        Me.lblemSigner.TabIndex = 52
        Me.lblemSigner.TabStop = True
        Me.lblemSigner.Text = "TRACES emSigner"
        '
        'LinkLabel7
        '
        Me.LinkLabel7.AutoSize = True
        Me.LinkLabel7.Location = New System.Drawing.Point(770, 52)
        Me.LinkLabel7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LinkLabel7.Name = "LinkLabel7"
        Me.LinkLabel7.Size = New System.Drawing.Size(387, 17)
        Me.LinkLabel7.TabIndex = 51
        Me.LinkLabel7.TabStop = True
        Me.LinkLabel7.Text = "TRACES PDF Converter Utility  (For Form 16 Part-B)"
        Me.LinkLabel7.Visible = False
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label20.Location = New System.Drawing.Point(8, 203)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(1068, 42)
        Me.Label20.TabIndex = 50
        Me.Label20.Text = resources.GetString("Label20.Text")
        '
        'LinkLabel4
        '
        Me.LinkLabel4.AutoSize = True
        Me.LinkLabel4.Location = New System.Drawing.Point(840, 104)
        Me.LinkLabel4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Size = New System.Drawing.Size(261, 17)
        Me.LinkLabel4.TabIndex = 46
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "TRACES Justification Report Utility"
        Me.LinkLabel4.Visible = False
        '
        'LinkLabel3
        '
        Me.LinkLabel3.AutoSize = True
        Me.LinkLabel3.Location = New System.Drawing.Point(745, 128)
        Me.LinkLabel3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(347, 17)
        Me.LinkLabel3.TabIndex = 45
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "TRACES PDF Converter Utility  (For Form 27D)"
        Me.LinkLabel3.Visible = False
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Location = New System.Drawing.Point(44, 45)
        Me.LinkLabel2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(226, 17)
        Me.LinkLabel2.TabIndex = 44
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "TRACES PDF Converter Utility"
        '
        'lblFileRequestedForDownload
        '
        Me.lblFileRequestedForDownload.AutoSize = True
        Me.lblFileRequestedForDownload.Location = New System.Drawing.Point(629, 20)
        Me.lblFileRequestedForDownload.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblFileRequestedForDownload.Name = "lblFileRequestedForDownload"
        Me.lblFileRequestedForDownload.Size = New System.Drawing.Size(442, 17)
        Me.lblFileRequestedForDownload.TabIndex = 43
        Me.lblFileRequestedForDownload.TabStop = True
        Me.lblFileRequestedForDownload.Text = "Download Requested File (16/16A/Consolidate/Justification)"
        Me.lblFileRequestedForDownload.Visible = False
        '
        'chkDownloadZip
        '
        Me.chkDownloadZip.AutoSize = True
        Me.chkDownloadZip.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkDownloadZip.ForeColor = System.Drawing.Color.Black
        Me.chkDownloadZip.Location = New System.Drawing.Point(758, 79)
        Me.chkDownloadZip.Margin = New System.Windows.Forms.Padding(4)
        Me.chkDownloadZip.Name = "chkDownloadZip"
        Me.chkDownloadZip.Size = New System.Drawing.Size(283, 21)
        Me.chkDownloadZip.TabIndex = 35
        Me.chkDownloadZip.Text = "Download Only Consolidate Zip File"
        Me.chkDownloadZip.UseVisualStyleBackColor = True
        Me.chkDownloadZip.Visible = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.lnkTrackOLTASChallanCorrection)
        Me.GroupBox4.Controls.Add(Me.lnkRequestChallanCorrection)
        Me.GroupBox4.Controls.Add(Me.lblResolutionTracking)
        Me.GroupBox4.Controls.Add(Me.lblRequestForResolution)
        Me.GroupBox4.Controls.Add(Me.lblRefundRequest)
        Me.GroupBox4.Controls.Add(Me.lblForm27DDownload)
        Me.GroupBox4.Controls.Add(Me.lblForm16Download)
        Me.GroupBox4.Controls.Add(Me.lblForm16ADownload)
        Me.GroupBox4.Controls.Add(Me.lblRequestJustificationReportDownload)
        Me.GroupBox4.Controls.Add(Me.lblRequestConsolidateFile)
        Me.GroupBox4.Controls.Add(Me.chkAutoFillDataFromComputation)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.ForeColor = System.Drawing.Color.DarkRed
        Me.GroupBox4.Location = New System.Drawing.Point(12, 286)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox4.Size = New System.Drawing.Size(1075, 151)
        Me.GroupBox4.TabIndex = 21
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Send Request for"
        '
        'lnkTrackOLTASChallanCorrection
        '
        Me.lnkTrackOLTASChallanCorrection.AutoSize = True
        Me.lnkTrackOLTASChallanCorrection.Location = New System.Drawing.Point(409, 120)
        Me.lnkTrackOLTASChallanCorrection.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnkTrackOLTASChallanCorrection.Name = "lnkTrackOLTASChallanCorrection"
        Me.lnkTrackOLTASChallanCorrection.Size = New System.Drawing.Size(309, 17)
        Me.lnkTrackOLTASChallanCorrection.TabIndex = 31
        Me.lnkTrackOLTASChallanCorrection.TabStop = True
        Me.lnkTrackOLTASChallanCorrection.Text = "Track OLTAS Challan Correction Request"
        '
        'lnkRequestChallanCorrection
        '
        Me.lnkRequestChallanCorrection.AutoSize = True
        Me.lnkRequestChallanCorrection.Location = New System.Drawing.Point(41, 121)
        Me.lnkRequestChallanCorrection.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnkRequestChallanCorrection.Name = "lnkRequestChallanCorrection"
        Me.lnkRequestChallanCorrection.Size = New System.Drawing.Size(263, 17)
        Me.lnkRequestChallanCorrection.TabIndex = 30
        Me.lnkRequestChallanCorrection.TabStop = True
        Me.lnkRequestChallanCorrection.Text = "Request OLTAS Challan Correction"
        '
        'lblResolutionTracking
        '
        Me.lblResolutionTracking.AutoSize = True
        Me.lblResolutionTracking.Location = New System.Drawing.Point(410, 83)
        Me.lblResolutionTracking.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblResolutionTracking.Name = "lblResolutionTracking"
        Me.lblResolutionTracking.Size = New System.Drawing.Size(153, 17)
        Me.lblResolutionTracking.TabIndex = 29
        Me.lblResolutionTracking.TabStop = True
        Me.lblResolutionTracking.Text = "Resolution Tracking"
        '
        'lblRequestForResolution
        '
        Me.lblRequestForResolution.AutoSize = True
        Me.lblRequestForResolution.Location = New System.Drawing.Point(858, 59)
        Me.lblRequestForResolution.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblRequestForResolution.Name = "lblRequestForResolution"
        Me.lblRequestForResolution.Size = New System.Drawing.Size(179, 17)
        Me.lblRequestForResolution.TabIndex = 28
        Me.lblRequestForResolution.TabStop = True
        Me.lblRequestForResolution.Text = "Request For Resolution"
        Me.lblRequestForResolution.Visible = False
        '
        'lblRefundRequest
        '
        Me.lblRefundRequest.AutoSize = True
        Me.lblRefundRequest.Location = New System.Drawing.Point(885, 89)
        Me.lblRefundRequest.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblRefundRequest.Name = "lblRefundRequest"
        Me.lblRefundRequest.Size = New System.Drawing.Size(125, 17)
        Me.lblRefundRequest.TabIndex = 27
        Me.lblRefundRequest.TabStop = True
        Me.lblRefundRequest.Text = "Refund Request"
        Me.lblRefundRequest.Visible = False
        '
        'lblForm27DDownload
        '
        Me.lblForm27DDownload.AutoSize = True
        Me.lblForm27DDownload.Location = New System.Drawing.Point(825, 130)
        Me.lblForm27DDownload.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblForm27DDownload.Name = "lblForm27DDownload"
        Me.lblForm27DDownload.Size = New System.Drawing.Size(222, 17)
        Me.lblForm27DDownload.TabIndex = 26
        Me.lblForm27DDownload.TabStop = True
        Me.lblForm27DDownload.Text = "Request Form 27D Certificate"
        Me.lblForm27DDownload.Visible = False
        '
        'lblForm16Download
        '
        Me.lblForm16Download.AutoSize = True
        Me.lblForm16Download.Location = New System.Drawing.Point(409, 47)
        Me.lblForm16Download.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblForm16Download.Name = "lblForm16Download"
        Me.lblForm16Download.Size = New System.Drawing.Size(218, 17)
        Me.lblForm16Download.TabIndex = 25
        Me.lblForm16Download.TabStop = True
        Me.lblForm16Download.Text = "Request TDS/TCS Certificate"
        '
        'lblForm16ADownload
        '
        Me.lblForm16ADownload.AutoSize = True
        Me.lblForm16ADownload.Location = New System.Drawing.Point(826, 106)
        Me.lblForm16ADownload.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblForm16ADownload.Name = "lblForm16ADownload"
        Me.lblForm16ADownload.Size = New System.Drawing.Size(221, 17)
        Me.lblForm16ADownload.TabIndex = 24
        Me.lblForm16ADownload.TabStop = True
        Me.lblForm16ADownload.Text = "Request Form 16A Certificate"
        Me.lblForm16ADownload.Visible = False
        '
        'lblRequestJustificationReportDownload
        '
        Me.lblRequestJustificationReportDownload.AutoSize = True
        Me.lblRequestJustificationReportDownload.Location = New System.Drawing.Point(40, 85)
        Me.lblRequestJustificationReportDownload.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblRequestJustificationReportDownload.Name = "lblRequestJustificationReportDownload"
        Me.lblRequestJustificationReportDownload.Size = New System.Drawing.Size(214, 17)
        Me.lblRequestJustificationReportDownload.TabIndex = 23
        Me.lblRequestJustificationReportDownload.TabStop = True
        Me.lblRequestJustificationReportDownload.Text = "Request Justification Report"
        '
        'lblRequestConsolidateFile
        '
        Me.lblRequestConsolidateFile.AutoSize = True
        Me.lblRequestConsolidateFile.Location = New System.Drawing.Point(40, 47)
        Me.lblRequestConsolidateFile.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblRequestConsolidateFile.Name = "lblRequestConsolidateFile"
        Me.lblRequestConsolidateFile.Size = New System.Drawing.Size(189, 17)
        Me.lblRequestConsolidateFile.TabIndex = 22
        Me.lblRequestConsolidateFile.TabStop = True
        Me.lblRequestConsolidateFile.Text = "Request Consolidate File"
        '
        'chkAutoFillDataFromComputation
        '
        Me.chkAutoFillDataFromComputation.AutoSize = True
        Me.chkAutoFillDataFromComputation.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkAutoFillDataFromComputation.ForeColor = System.Drawing.Color.Black
        Me.chkAutoFillDataFromComputation.Location = New System.Drawing.Point(297, 15)
        Me.chkAutoFillDataFromComputation.Margin = New System.Windows.Forms.Padding(4)
        Me.chkAutoFillDataFromComputation.Name = "chkAutoFillDataFromComputation"
        Me.chkAutoFillDataFromComputation.Size = New System.Drawing.Size(292, 21)
        Me.chkAutoFillDataFromComputation.TabIndex = 5
        Me.chkAutoFillDataFromComputation.Text = "Auto Fill Data from TDS Computation"
        Me.chkAutoFillDataFromComputation.UseVisualStyleBackColor = True
        Me.chkAutoFillDataFromComputation.Visible = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.lnkDetailsOfUnconsumedChallans)
        Me.GroupBox3.Controls.Add(Me.lblChangeProfile)
        Me.GroupBox3.Controls.Add(Me.lblNoticeFromAO)
        Me.GroupBox3.Controls.Add(Me.lblVerifyCertificate)
        Me.GroupBox3.Controls.Add(Me.lblViewBINDetails)
        Me.GroupBox3.Controls.Add(Me.lblChallanStatus)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.Color.DarkRed
        Me.GroupBox3.Location = New System.Drawing.Point(12, 185)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Size = New System.Drawing.Size(1075, 98)
        Me.GroupBox3.TabIndex = 20
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Check Status"
        '
        'lnkDetailsOfUnconsumedChallans
        '
        Me.lnkDetailsOfUnconsumedChallans.AutoSize = True
        Me.lnkDetailsOfUnconsumedChallans.BackColor = System.Drawing.Color.Transparent
        Me.lnkDetailsOfUnconsumedChallans.Location = New System.Drawing.Point(938, 35)
        Me.lnkDetailsOfUnconsumedChallans.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnkDetailsOfUnconsumedChallans.Name = "lnkDetailsOfUnconsumedChallans"
        Me.lnkDetailsOfUnconsumedChallans.Size = New System.Drawing.Size(262, 17)
        Me.lnkDetailsOfUnconsumedChallans.TabIndex = 23
        Me.lnkDetailsOfUnconsumedChallans.TabStop = True
        Me.lnkDetailsOfUnconsumedChallans.Text = "View Details of Consumed Challans"
        Me.lnkDetailsOfUnconsumedChallans.Visible = False
        '
        'lblChangeProfile
        '
        Me.lblChangeProfile.AutoSize = True
        Me.lblChangeProfile.Location = New System.Drawing.Point(997, 18)
        Me.lblChangeProfile.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblChangeProfile.Name = "lblChangeProfile"
        Me.lblChangeProfile.Size = New System.Drawing.Size(115, 17)
        Me.lblChangeProfile.TabIndex = 13
        Me.lblChangeProfile.TabStop = True
        Me.lblChangeProfile.Text = "Change Profile"
        Me.lblChangeProfile.Visible = False
        '
        'lblNoticeFromAO
        '
        Me.lblNoticeFromAO.AutoSize = True
        Me.lblNoticeFromAO.Location = New System.Drawing.Point(946, 63)
        Me.lblNoticeFromAO.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblNoticeFromAO.Name = "lblNoticeFromAO"
        Me.lblNoticeFromAO.Size = New System.Drawing.Size(231, 17)
        Me.lblNoticeFromAO.TabIndex = 17
        Me.lblNoticeFromAO.TabStop = True
        Me.lblNoticeFromAO.Text = "Notices from Assessing Officer"
        Me.lblNoticeFromAO.Visible = False
        '
        'lblVerifyCertificate
        '
        Me.lblVerifyCertificate.AutoSize = True
        Me.lblVerifyCertificate.Location = New System.Drawing.Point(541, 44)
        Me.lblVerifyCertificate.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblVerifyCertificate.Name = "lblVerifyCertificate"
        Me.lblVerifyCertificate.Size = New System.Drawing.Size(302, 17)
        Me.lblVerifyCertificate.TabIndex = 19
        Me.lblVerifyCertificate.TabStop = True
        Me.lblVerifyCertificate.Text = "Verify Certificate ( Lower /No Deduction)"
        '
        'lblViewBINDetails
        '
        Me.lblViewBINDetails.AutoSize = True
        Me.lblViewBINDetails.Location = New System.Drawing.Point(40, 44)
        Me.lblViewBINDetails.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblViewBINDetails.Name = "lblViewBINDetails"
        Me.lblViewBINDetails.Size = New System.Drawing.Size(126, 17)
        Me.lblViewBINDetails.TabIndex = 18
        Me.lblViewBINDetails.TabStop = True
        Me.lblViewBINDetails.Text = "View BIN Details"
        '
        'lblChallanStatus
        '
        Me.lblChallanStatus.AutoSize = True
        Me.lblChallanStatus.Location = New System.Drawing.Point(321, 44)
        Me.lblChallanStatus.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblChallanStatus.Name = "lblChallanStatus"
        Me.lblChallanStatus.Size = New System.Drawing.Size(113, 17)
        Me.lblChallanStatus.TabIndex = 17
        Me.lblChallanStatus.TabStop = True
        Me.lblChallanStatus.Text = "Challan Status"
        '
        'cboFormRequest
        '
        Me.cboFormRequest.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFormRequest.FormattingEnabled = True
        Me.cboFormRequest.Items.AddRange(New Object() {"24Q", "26Q", "27Q", "27EQ"})
        Me.cboFormRequest.Location = New System.Drawing.Point(919, 147)
        Me.cboFormRequest.Margin = New System.Windows.Forms.Padding(4)
        Me.cboFormRequest.Name = "cboFormRequest"
        Me.cboFormRequest.Size = New System.Drawing.Size(141, 25)
        Me.cboFormRequest.TabIndex = 19
        Me.cboFormRequest.Text = "cboFormRequest"
        '
        'cboQuarterRequest
        '
        Me.cboQuarterRequest.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboQuarterRequest.FormattingEnabled = True
        Me.cboQuarterRequest.Items.AddRange(New Object() {"Q1", "Q2", "Q3", "Q4"})
        Me.cboQuarterRequest.Location = New System.Drawing.Point(701, 147)
        Me.cboQuarterRequest.Margin = New System.Windows.Forms.Padding(4)
        Me.cboQuarterRequest.Name = "cboQuarterRequest"
        Me.cboQuarterRequest.Size = New System.Drawing.Size(129, 25)
        Me.cboQuarterRequest.TabIndex = 18
        Me.cboQuarterRequest.Text = "cboQuarterRequest"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.DarkRed
        Me.Label19.Location = New System.Drawing.Point(856, 152)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(44, 17)
        Me.Label19.TabIndex = 17
        Me.Label19.Text = "Form"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.DarkRed
        Me.Label18.Location = New System.Drawing.Point(636, 151)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(64, 17)
        Me.Label18.TabIndex = 16
        Me.Label18.Text = "Quarter"
        '
        'cboFYRequest
        '
        Me.cboFYRequest.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFYRequest.FormattingEnabled = True
        Me.cboFYRequest.Location = New System.Drawing.Point(471, 146)
        Me.cboFYRequest.Margin = New System.Windows.Forms.Padding(4)
        Me.cboFYRequest.Name = "cboFYRequest"
        Me.cboFYRequest.Size = New System.Drawing.Size(145, 25)
        Me.cboFYRequest.TabIndex = 15
        Me.cboFYRequest.Text = "cboFYRequest"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.DarkRed
        Me.Label17.Location = New System.Drawing.Point(432, 151)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(37, 17)
        Me.Label17.TabIndex = 14
        Me.Label17.Text = "F.Y."
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DarkRed
        Me.Label10.Location = New System.Drawing.Point(13, 151)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(361, 17)
        Me.Label10.TabIndex = 13
        Me.Label10.Text = "Check Status / Send Request / Download File for"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lblDeductorLogin)
        Me.GroupBox2.Controls.Add(Me.lblTANRegistration)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.DarkRed
        Me.GroupBox2.Location = New System.Drawing.Point(12, 5)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Size = New System.Drawing.Size(1075, 117)
        Me.GroupBox2.TabIndex = 12
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Deductor"
        '
        'lblDeductorLogin
        '
        Me.lblDeductorLogin.AutoSize = True
        Me.lblDeductorLogin.Location = New System.Drawing.Point(605, 52)
        Me.lblDeductorLogin.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDeductorLogin.Name = "lblDeductorLogin"
        Me.lblDeductorLogin.Size = New System.Drawing.Size(222, 17)
        Me.lblDeductorLogin.TabIndex = 12
        Me.lblDeductorLogin.TabStop = True
        Me.lblDeductorLogin.Text = "Deductor Login  (TAN Login )"
        '
        'lblTANRegistration
        '
        Me.lblTANRegistration.AutoSize = True
        Me.lblTANRegistration.Location = New System.Drawing.Point(36, 54)
        Me.lblTANRegistration.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTANRegistration.Name = "lblTANRegistration"
        Me.lblTANRegistration.Size = New System.Drawing.Size(432, 17)
        Me.lblTANRegistration.TabIndex = 11
        Me.lblTANRegistration.TabStop = True
        Me.lblTANRegistration.Text = "New TAN Registration for Deductor(Register as New User)"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.Transparent
        Me.TabPage2.Controls.Add(Me.GroupBox1)
        Me.TabPage2.Controls.Add(Me.lblOnlineCorrectionUserGuide)
        Me.TabPage2.Controls.Add(Me.Panel2)
        Me.TabPage2.Controls.Add(Me.GroupBox6)
        Me.TabPage2.Controls.Add(Me.Label11)
        Me.TabPage2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage2.Location = New System.Drawing.Point(4, 26)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage2.Size = New System.Drawing.Size(1192, 762)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Online Correction (Deductor)"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lnkPayLPLDLateFiling)
        Me.GroupBox1.Controls.Add(Me.lnkMovementOfDeducteeRow)
        Me.GroupBox1.Controls.Add(Me.lnkAddModifyDeducteeDetails)
        Me.GroupBox1.Controls.Add(Me.lnkTagReplaceChallan)
        Me.GroupBox1.Controls.Add(Me.lnkOnlineCorrectionPANCorrection)
        Me.GroupBox1.Controls.Add(Me.lnkAddDeleteSalaryDetail)
        Me.GroupBox1.Controls.Add(Me.lnkAddChallanToStatement)
        Me.GroupBox1.Controls.Add(Me.lnkOnlineCorrectionResolutionOverbookedChallan)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Maroon
        Me.GroupBox1.Location = New System.Drawing.Point(651, 14)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(463, 234)
        Me.GroupBox1.TabIndex = 31
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "TRACES - Online Correction e-Tutorial"
        '
        'lnkPayLPLDLateFiling
        '
        Me.lnkPayLPLDLateFiling.AutoSize = True
        Me.lnkPayLPLDLateFiling.Location = New System.Drawing.Point(8, 214)
        Me.lnkPayLPLDLateFiling.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnkPayLPLDLateFiling.Name = "lnkPayLPLDLateFiling"
        Me.lnkPayLPLDLateFiling.Size = New System.Drawing.Size(297, 17)
        Me.lnkPayLPLDLateFiling.TabIndex = 39
        Me.lnkPayLPLDLateFiling.TabStop = True
        Me.lnkPayLPLDLateFiling.Text = "Online Correction Pay LP LD Late Filing"
        '
        'lnkMovementOfDeducteeRow
        '
        Me.lnkMovementOfDeducteeRow.AutoSize = True
        Me.lnkMovementOfDeducteeRow.Location = New System.Drawing.Point(8, 186)
        Me.lnkMovementOfDeducteeRow.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnkMovementOfDeducteeRow.Name = "lnkMovementOfDeducteeRow"
        Me.lnkMovementOfDeducteeRow.Size = New System.Drawing.Size(202, 17)
        Me.lnkMovementOfDeducteeRow.TabIndex = 38
        Me.lnkMovementOfDeducteeRow.TabStop = True
        Me.lnkMovementOfDeducteeRow.Text = "Movement of deductee row"
        '
        'lnkAddModifyDeducteeDetails
        '
        Me.lnkAddModifyDeducteeDetails.AutoSize = True
        Me.lnkAddModifyDeducteeDetails.Location = New System.Drawing.Point(8, 156)
        Me.lnkAddModifyDeducteeDetails.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnkAddModifyDeducteeDetails.Name = "lnkAddModifyDeducteeDetails"
        Me.lnkAddModifyDeducteeDetails.Size = New System.Drawing.Size(209, 17)
        Me.lnkAddModifyDeducteeDetails.TabIndex = 37
        Me.lnkAddModifyDeducteeDetails.TabStop = True
        Me.lnkAddModifyDeducteeDetails.Text = "Add Modify Deductee Detail"
        '
        'lnkTagReplaceChallan
        '
        Me.lnkTagReplaceChallan.AutoSize = True
        Me.lnkTagReplaceChallan.Location = New System.Drawing.Point(8, 128)
        Me.lnkTagReplaceChallan.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnkTagReplaceChallan.Name = "lnkTagReplaceChallan"
        Me.lnkTagReplaceChallan.Size = New System.Drawing.Size(159, 17)
        Me.lnkTagReplaceChallan.TabIndex = 36
        Me.lnkTagReplaceChallan.TabStop = True
        Me.lnkTagReplaceChallan.Text = "Tag Replace Challan"
        '
        'lnkOnlineCorrectionPANCorrection
        '
        Me.lnkOnlineCorrectionPANCorrection.AutoSize = True
        Me.lnkOnlineCorrectionPANCorrection.Location = New System.Drawing.Point(8, 102)
        Me.lnkOnlineCorrectionPANCorrection.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnkOnlineCorrectionPANCorrection.Name = "lnkOnlineCorrectionPANCorrection"
        Me.lnkOnlineCorrectionPANCorrection.Size = New System.Drawing.Size(248, 17)
        Me.lnkOnlineCorrectionPANCorrection.TabIndex = 35
        Me.lnkOnlineCorrectionPANCorrection.TabStop = True
        Me.lnkOnlineCorrectionPANCorrection.Text = "Online Correction Pan Correction"
        '
        'lnkAddDeleteSalaryDetail
        '
        Me.lnkAddDeleteSalaryDetail.AutoSize = True
        Me.lnkAddDeleteSalaryDetail.Location = New System.Drawing.Point(8, 78)
        Me.lnkAddDeleteSalaryDetail.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnkAddDeleteSalaryDetail.Name = "lnkAddDeleteSalaryDetail"
        Me.lnkAddDeleteSalaryDetail.Size = New System.Drawing.Size(206, 17)
        Me.lnkAddDeleteSalaryDetail.TabIndex = 34
        Me.lnkAddDeleteSalaryDetail.TabStop = True
        Me.lnkAddDeleteSalaryDetail.Text = "Add or Delete Salary Detail"
        '
        'lnkAddChallanToStatement
        '
        Me.lnkAddChallanToStatement.AutoSize = True
        Me.lnkAddChallanToStatement.Location = New System.Drawing.Point(8, 52)
        Me.lnkAddChallanToStatement.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnkAddChallanToStatement.Name = "lnkAddChallanToStatement"
        Me.lnkAddChallanToStatement.Size = New System.Drawing.Size(192, 17)
        Me.lnkAddChallanToStatement.TabIndex = 33
        Me.lnkAddChallanToStatement.TabStop = True
        Me.lnkAddChallanToStatement.Text = "Add Challan to Statement"
        '
        'lnkOnlineCorrectionResolutionOverbookedChallan
        '
        Me.lnkOnlineCorrectionResolutionOverbookedChallan.AutoSize = True
        Me.lnkOnlineCorrectionResolutionOverbookedChallan.Location = New System.Drawing.Point(8, 22)
        Me.lnkOnlineCorrectionResolutionOverbookedChallan.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnkOnlineCorrectionResolutionOverbookedChallan.Name = "lnkOnlineCorrectionResolutionOverbookedChallan"
        Me.lnkOnlineCorrectionResolutionOverbookedChallan.Size = New System.Drawing.Size(394, 17)
        Me.lnkOnlineCorrectionResolutionOverbookedChallan.TabIndex = 32
        Me.lnkOnlineCorrectionResolutionOverbookedChallan.TabStop = True
        Me.lnkOnlineCorrectionResolutionOverbookedChallan.Text = "Online Correction Resolution for Overbooked Challan"
        '
        'lblOnlineCorrectionUserGuide
        '
        Me.lblOnlineCorrectionUserGuide.AutoSize = True
        Me.lblOnlineCorrectionUserGuide.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOnlineCorrectionUserGuide.Location = New System.Drawing.Point(321, 55)
        Me.lblOnlineCorrectionUserGuide.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblOnlineCorrectionUserGuide.Name = "lblOnlineCorrectionUserGuide"
        Me.lblOnlineCorrectionUserGuide.Size = New System.Drawing.Size(299, 17)
        Me.lblOnlineCorrectionUserGuide.TabIndex = 30
        Me.lblOnlineCorrectionUserGuide.TabStop = True
        Me.lblOnlineCorrectionUserGuide.Text = "TRACES Online Correction - User Guide"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label31)
        Me.Panel2.Controls.Add(Me.lblTrackTagReplaceChallan)
        Me.Panel2.Controls.Add(Me.lblTagReplaceChallan)
        Me.Panel2.Controls.Add(Me.lblViewedSavedStatement)
        Me.Panel2.Controls.Add(Me.lblCorrectionReadyForSubmission)
        Me.Panel2.Controls.Add(Me.lblTrackCorrectionRequest)
        Me.Panel2.Location = New System.Drawing.Point(8, 257)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1107, 404)
        Me.Panel2.TabIndex = 29
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label31.Location = New System.Drawing.Point(5, 359)
        Me.Label31.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(1097, 42)
        Me.Label31.TabIndex = 51
        Me.Label31.Text = resources.GetString("Label31.Text")
        '
        'lblTrackTagReplaceChallan
        '
        Me.lblTrackTagReplaceChallan.AutoSize = True
        Me.lblTrackTagReplaceChallan.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTrackTagReplaceChallan.Location = New System.Drawing.Point(23, 69)
        Me.lblTrackTagReplaceChallan.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTrackTagReplaceChallan.Name = "lblTrackTagReplaceChallan"
        Me.lblTrackTagReplaceChallan.Size = New System.Drawing.Size(305, 17)
        Me.lblTrackTagReplaceChallan.TabIndex = 36
        Me.lblTrackTagReplaceChallan.TabStop = True
        Me.lblTrackTagReplaceChallan.Text = "Track Request for Tag / Replace Challan"
        '
        'lblTagReplaceChallan
        '
        Me.lblTagReplaceChallan.AutoSize = True
        Me.lblTagReplaceChallan.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTagReplaceChallan.Location = New System.Drawing.Point(23, 21)
        Me.lblTagReplaceChallan.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTagReplaceChallan.Name = "lblTagReplaceChallan"
        Me.lblTagReplaceChallan.Size = New System.Drawing.Size(169, 17)
        Me.lblTagReplaceChallan.TabIndex = 35
        Me.lblTagReplaceChallan.TabStop = True
        Me.lblTagReplaceChallan.Text = "Tag / Replace Challan"
        '
        'lblViewedSavedStatement
        '
        Me.lblViewedSavedStatement.AutoSize = True
        Me.lblViewedSavedStatement.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblViewedSavedStatement.Location = New System.Drawing.Point(23, 207)
        Me.lblViewedSavedStatement.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblViewedSavedStatement.Name = "lblViewedSavedStatement"
        Me.lblViewedSavedStatement.Size = New System.Drawing.Size(249, 17)
        Me.lblViewedSavedStatement.TabIndex = 34
        Me.lblViewedSavedStatement.TabStop = True
        Me.lblViewedSavedStatement.Text = "View Saved Correction Statement"
        '
        'lblCorrectionReadyForSubmission
        '
        Me.lblCorrectionReadyForSubmission.AutoSize = True
        Me.lblCorrectionReadyForSubmission.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCorrectionReadyForSubmission.Location = New System.Drawing.Point(23, 159)
        Me.lblCorrectionReadyForSubmission.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCorrectionReadyForSubmission.Name = "lblCorrectionReadyForSubmission"
        Me.lblCorrectionReadyForSubmission.Size = New System.Drawing.Size(246, 17)
        Me.lblCorrectionReadyForSubmission.TabIndex = 33
        Me.lblCorrectionReadyForSubmission.TabStop = True
        Me.lblCorrectionReadyForSubmission.Text = "Correction Ready for Submission"
        '
        'lblTrackCorrectionRequest
        '
        Me.lblTrackCorrectionRequest.AutoSize = True
        Me.lblTrackCorrectionRequest.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTrackCorrectionRequest.Location = New System.Drawing.Point(23, 112)
        Me.lblTrackCorrectionRequest.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTrackCorrectionRequest.Name = "lblTrackCorrectionRequest"
        Me.lblTrackCorrectionRequest.Size = New System.Drawing.Size(194, 17)
        Me.lblTrackCorrectionRequest.TabIndex = 32
        Me.lblTrackCorrectionRequest.TabStop = True
        Me.lblTrackCorrectionRequest.Text = "Track Correction Request"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.lblRequestForOnlineCorrection)
        Me.GroupBox6.Controls.Add(Me.txtLastAcceptedTokenNo)
        Me.GroupBox6.Controls.Add(Me.Label16)
        Me.GroupBox6.Controls.Add(Me.cboFormCorrection)
        Me.GroupBox6.Controls.Add(Me.cboQuarterCorrection)
        Me.GroupBox6.Controls.Add(Me.Label13)
        Me.GroupBox6.Controls.Add(Me.Label14)
        Me.GroupBox6.Controls.Add(Me.cboFYCorrection)
        Me.GroupBox6.Controls.Add(Me.Label15)
        Me.GroupBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox6.ForeColor = System.Drawing.Color.DarkRed
        Me.GroupBox6.Location = New System.Drawing.Point(8, 91)
        Me.GroupBox6.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox6.Size = New System.Drawing.Size(525, 144)
        Me.GroupBox6.TabIndex = 8
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Request for Online Correction"
        '
        'lblRequestForOnlineCorrection
        '
        Me.lblRequestForOnlineCorrection.AutoSize = True
        Me.lblRequestForOnlineCorrection.Location = New System.Drawing.Point(23, 113)
        Me.lblRequestForOnlineCorrection.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblRequestForOnlineCorrection.Name = "lblRequestForOnlineCorrection"
        Me.lblRequestForOnlineCorrection.Size = New System.Drawing.Size(303, 17)
        Me.lblRequestForOnlineCorrection.TabIndex = 31
        Me.lblRequestForOnlineCorrection.TabStop = True
        Me.lblRequestForOnlineCorrection.Text = "Request for Online Correction Statement"
        '
        'txtLastAcceptedTokenNo
        '
        Me.txtLastAcceptedTokenNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLastAcceptedTokenNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLastAcceptedTokenNo.Location = New System.Drawing.Point(331, 70)
        Me.txtLastAcceptedTokenNo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtLastAcceptedTokenNo.Name = "txtLastAcceptedTokenNo"
        Me.txtLastAcceptedTokenNo.Size = New System.Drawing.Size(178, 23)
        Me.txtLastAcceptedTokenNo.TabIndex = 27
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(23, 74)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(272, 17)
        Me.Label16.TabIndex = 26
        Me.Label16.Text = "Last Accepted Latest Token Number"
        '
        'cboFormCorrection
        '
        Me.cboFormCorrection.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFormCorrection.FormattingEnabled = True
        Me.cboFormCorrection.Items.AddRange(New Object() {"24Q", "26Q", "27Q", "27EQ"})
        Me.cboFormCorrection.Location = New System.Drawing.Point(405, 25)
        Me.cboFormCorrection.Margin = New System.Windows.Forms.Padding(4)
        Me.cboFormCorrection.Name = "cboFormCorrection"
        Me.cboFormCorrection.Size = New System.Drawing.Size(95, 25)
        Me.cboFormCorrection.TabIndex = 25
        Me.cboFormCorrection.Text = "cboFormRequest"
        '
        'cboQuarterCorrection
        '
        Me.cboQuarterCorrection.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboQuarterCorrection.FormattingEnabled = True
        Me.cboQuarterCorrection.Items.AddRange(New Object() {"Q1", "Q2", "Q3", "Q4"})
        Me.cboQuarterCorrection.Location = New System.Drawing.Point(265, 25)
        Me.cboQuarterCorrection.Margin = New System.Windows.Forms.Padding(4)
        Me.cboQuarterCorrection.Name = "cboQuarterCorrection"
        Me.cboQuarterCorrection.Size = New System.Drawing.Size(67, 25)
        Me.cboQuarterCorrection.TabIndex = 24
        Me.cboQuarterCorrection.Text = "cboQuarterRequest"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(359, 30)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(44, 17)
        Me.Label13.TabIndex = 23
        Me.Label13.Text = "Form"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(200, 28)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(64, 17)
        Me.Label14.TabIndex = 22
        Me.Label14.Text = "Quarter"
        '
        'cboFYCorrection
        '
        Me.cboFYCorrection.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFYCorrection.FormattingEnabled = True
        Me.cboFYCorrection.Location = New System.Drawing.Point(61, 23)
        Me.cboFYCorrection.Margin = New System.Windows.Forms.Padding(4)
        Me.cboFYCorrection.Name = "cboFYCorrection"
        Me.cboFYCorrection.Size = New System.Drawing.Size(129, 25)
        Me.cboFYCorrection.TabIndex = 21
        Me.cboFYCorrection.Text = "cboFYRequest"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(23, 28)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(37, 17)
        Me.Label15.TabIndex = 20
        Me.Label15.Text = "F.Y."
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.DarkRed
        Me.Label11.Location = New System.Drawing.Point(361, 17)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(201, 17)
        Me.Label11.TabIndex = 6
        Me.Label11.Text = "TRACES Online Correction"
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.Transparent
        Me.TabPage3.Controls.Add(Me.Label39)
        Me.TabPage3.Controls.Add(Me.frPasswordGuide)
        Me.TabPage3.Controls.Add(Me.frUserGuide)
        Me.TabPage3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage3.Location = New System.Drawing.Point(4, 26)
        Me.TabPage3.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(1192, 762)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "User Guide & Notes"
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label39.Location = New System.Drawing.Point(11, 609)
        Me.Label39.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(1097, 42)
        Me.Label39.TabIndex = 52
        Me.Label39.Text = resources.GetString("Label39.Text")
        '
        'frPasswordGuide
        '
        Me.frPasswordGuide.BackColor = System.Drawing.Color.Transparent
        Me.frPasswordGuide.Controls.Add(Me.FpSpread1)
        Me.frPasswordGuide.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frPasswordGuide.ForeColor = System.Drawing.Color.DarkRed
        Me.frPasswordGuide.Location = New System.Drawing.Point(12, 238)
        Me.frPasswordGuide.Margin = New System.Windows.Forms.Padding(4)
        Me.frPasswordGuide.Name = "frPasswordGuide"
        Me.frPasswordGuide.Padding = New System.Windows.Forms.Padding(4)
        Me.frPasswordGuide.Size = New System.Drawing.Size(1100, 360)
        Me.frPasswordGuide.TabIndex = 17
        Me.frPasswordGuide.TabStop = False
        Me.frPasswordGuide.Text = "Password Note:"
        '
        'FpSpread1
        '
        Me.FpSpread1.About = "3.0.2004.2005"
        Me.FpSpread1.AccessibleDescription = "FpSpread1, Sheet1, Row 0, Column 0, "
        Me.FpSpread1.BackColor = System.Drawing.SystemColors.Control
        Me.FpSpread1.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.FpSpread1.Location = New System.Drawing.Point(7, 23)
        Me.FpSpread1.Margin = New System.Windows.Forms.Padding(4)
        Me.FpSpread1.Name = "FpSpread1"
        Me.FpSpread1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FpSpread1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpread1_Sheet1})
        Me.FpSpread1.Size = New System.Drawing.Size(1028, 318)
        Me.FpSpread1.TabIndex = 0
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FpSpread1.TextTipAppearance = TipAppearance1
        Me.FpSpread1.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        '
        'FpSpread1_Sheet1
        '
        Me.FpSpread1_Sheet1.Reset()
        Me.FpSpread1_Sheet1.SheetName = "Sheet1"
        Me.FpSpread1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FpSpread1_Sheet1.ColumnCount = 3
        Me.FpSpread1_Sheet1.RowCount = 5
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).BackColor = System.Drawing.Color.LavenderBlush
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).Value = "Registration"
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).BackColor = System.Drawing.Color.LavenderBlush
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).Value = "It should be minimum of 8 alpha numeric character with at least one capital lette" &
    "r "
        Me.FpSpread1_Sheet1.Cells.Get(0, 2).BackColor = System.Drawing.Color.LavenderBlush
        Me.FpSpread1_Sheet1.Cells.Get(0, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FpSpread1_Sheet1.Cells.Get(0, 2).Value = "Password123"
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).Value = "Consolidate File"
        Me.FpSpread1_Sheet1.Cells.Get(1, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.FpSpread1_Sheet1.Cells.Get(1, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FpSpread1_Sheet1.Cells.Get(1, 1).Value = "<TAN Allotment Date, Form Type, Quarter, Tax Year> Format: DDMMYYNNNQNYYYY"
        Me.FpSpread1_Sheet1.Cells.Get(1, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.FpSpread1_Sheet1.Cells.Get(1, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FpSpread1_Sheet1.Cells.Get(1, 2).Value = "010100140Q12026"
        Me.FpSpread1_Sheet1.Cells.Get(2, 0).BackColor = System.Drawing.Color.LavenderBlush
        Me.FpSpread1_Sheet1.Cells.Get(2, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FpSpread1_Sheet1.Cells.Get(2, 0).Value = "Form 16 / 16A"
        Me.FpSpread1_Sheet1.Cells.Get(2, 1).BackColor = System.Drawing.Color.LavenderBlush
        Me.FpSpread1_Sheet1.Cells.Get(2, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FpSpread1_Sheet1.Cells.Get(2, 1).Value = "TAN (Capital Letter)"
        Me.FpSpread1_Sheet1.Cells.Get(2, 2).BackColor = System.Drawing.Color.LavenderBlush
        Me.FpSpread1_Sheet1.Cells.Get(2, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FpSpread1_Sheet1.Cells.Get(2, 2).Value = "NGPC77777A"
        Me.FpSpread1_Sheet1.Cells.Get(3, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.FpSpread1_Sheet1.Cells.Get(3, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FpSpread1_Sheet1.Cells.Get(3, 0).Value = "Justification Report"
        Me.FpSpread1_Sheet1.Cells.Get(3, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.FpSpread1_Sheet1.Cells.Get(3, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FpSpread1_Sheet1.Cells.Get(3, 1).Value = "JR_TANFormTypeQuarterFY"
        Me.FpSpread1_Sheet1.Cells.Get(3, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.FpSpread1_Sheet1.Cells.Get(3, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FpSpread1_Sheet1.Cells.Get(3, 2).Value = "JR_NGPC77777A140Q22026"
        Me.FpSpread1_Sheet1.Cells.Get(4, 0).BackColor = System.Drawing.Color.LavenderBlush
        Me.FpSpread1_Sheet1.Cells.Get(4, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FpSpread1_Sheet1.Cells.Get(4, 0).Value = "Intimation Received"
        Me.FpSpread1_Sheet1.Cells.Get(4, 1).BackColor = System.Drawing.Color.LavenderBlush
        Me.FpSpread1_Sheet1.Cells.Get(4, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FpSpread1_Sheet1.Cells.Get(4, 1).Value = "First four Character of TAN_Date Of Filing Of Original Return(DDMMYYYY)"
        Me.FpSpread1_Sheet1.Cells.Get(4, 2).BackColor = System.Drawing.Color.LavenderBlush
        Me.FpSpread1_Sheet1.Cells.Get(4, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FpSpread1_Sheet1.Cells.Get(4, 2).Value = "NGPC_11102013"
        Me.FpSpread1_Sheet1.ColumnHeader.AutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Type"
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Password"
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Example"
        Me.FpSpread1_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.FpSpread1_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.FpSpread1_Sheet1.ColumnHeader.Rows.Get(0).Height = 27.0!
        Me.FpSpread1_Sheet1.Columns.Get(0).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FpSpread1_Sheet1.Columns.Get(0).Label = "Type"
        Me.FpSpread1_Sheet1.Columns.Get(0).Locked = True
        Me.FpSpread1_Sheet1.Columns.Get(0).Width = 165.0!
        TextCellType1.Multiline = True
        TextCellType1.WordWrap = True
        Me.FpSpread1_Sheet1.Columns.Get(1).CellType = TextCellType1
        Me.FpSpread1_Sheet1.Columns.Get(1).Label = "Password"
        Me.FpSpread1_Sheet1.Columns.Get(1).Locked = True
        Me.FpSpread1_Sheet1.Columns.Get(1).Width = 350.0!
        Me.FpSpread1_Sheet1.Columns.Get(2).Label = "Example"
        Me.FpSpread1_Sheet1.Columns.Get(2).Locked = True
        Me.FpSpread1_Sheet1.Columns.Get(2).Width = 303.0!
        Me.FpSpread1_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.FpSpread1_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.FpSpread1_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.FpSpread1_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.FpSpread1_Sheet1.Rows.Get(0).Height = 60.0!
        Me.FpSpread1_Sheet1.Rows.Get(1).Height = 60.0!
        Me.FpSpread1_Sheet1.Rows.Get(2).Height = 60.0!
        Me.FpSpread1_Sheet1.Rows.Get(3).Height = 60.0!
        Me.FpSpread1_Sheet1.Rows.Get(4).Height = 60.0!
        Me.FpSpread1_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.FpSpread1_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.FpSpread1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'frUserGuide
        '
        Me.frUserGuide.BackColor = System.Drawing.Color.Transparent
        Me.frUserGuide.Controls.Add(Me.LinkLabel6)
        Me.frUserGuide.Controls.Add(Me.lblCommonFAQ)
        Me.frUserGuide.Controls.Add(Me.lblTaxPayerForgotPassword)
        Me.frUserGuide.Controls.Add(Me.lblTaxPayerRegTutorial)
        Me.frUserGuide.Controls.Add(Me.lblRefundGuide)
        Me.frUserGuide.Controls.Add(Me.lblDeductorTracesPDFGenerationTutorial)
        Me.frUserGuide.Controls.Add(Me.lblDeductorDownloadForm16ATutorial)
        Me.frUserGuide.Controls.Add(Me.lblDeductorDownloadForm16Tutorial)
        Me.frUserGuide.Controls.Add(Me.lblDeductorDownloadNSDLConsolidateFile)
        Me.frUserGuide.Controls.Add(Me.lblDeductorForgotPasswordPassWord)
        Me.frUserGuide.Controls.Add(Me.lblDeductorForgotUserIDTutorial)
        Me.frUserGuide.Controls.Add(Me.lblDeductorRegTutorial)
        Me.frUserGuide.Controls.Add(Me.Label33)
        Me.frUserGuide.Controls.Add(Me.Label28)
        Me.frUserGuide.Controls.Add(Me.Label12)
        Me.frUserGuide.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frUserGuide.ForeColor = System.Drawing.Color.DarkRed
        Me.frUserGuide.Location = New System.Drawing.Point(12, 12)
        Me.frUserGuide.Margin = New System.Windows.Forms.Padding(4)
        Me.frUserGuide.Name = "frUserGuide"
        Me.frUserGuide.Padding = New System.Windows.Forms.Padding(4)
        Me.frUserGuide.Size = New System.Drawing.Size(1100, 223)
        Me.frUserGuide.TabIndex = 0
        Me.frUserGuide.TabStop = False
        Me.frUserGuide.Text = "Help - User Guide"
        '
        'LinkLabel6
        '
        Me.LinkLabel6.AutoSize = True
        Me.LinkLabel6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel6.Location = New System.Drawing.Point(32, 200)
        Me.LinkLabel6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LinkLabel6.Name = "LinkLabel6"
        Me.LinkLabel6.Size = New System.Drawing.Size(262, 17)
        Me.LinkLabel6.TabIndex = 44
        Me.LinkLabel6.TabStop = True
        Me.LinkLabel6.Text = "Request for Resolution User Guide"
        '
        'lblCommonFAQ
        '
        Me.lblCommonFAQ.AutoSize = True
        Me.lblCommonFAQ.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCommonFAQ.Location = New System.Drawing.Point(886, 160)
        Me.lblCommonFAQ.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCommonFAQ.Name = "lblCommonFAQ"
        Me.lblCommonFAQ.Size = New System.Drawing.Size(105, 17)
        Me.lblCommonFAQ.TabIndex = 43
        Me.lblCommonFAQ.TabStop = True
        Me.lblCommonFAQ.Text = "Common FAQ"
        '
        'lblTaxPayerForgotPassword
        '
        Me.lblTaxPayerForgotPassword.AutoSize = True
        Me.lblTaxPayerForgotPassword.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTaxPayerForgotPassword.Location = New System.Drawing.Point(885, 92)
        Me.lblTaxPayerForgotPassword.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTaxPayerForgotPassword.Name = "lblTaxPayerForgotPassword"
        Me.lblTaxPayerForgotPassword.Size = New System.Drawing.Size(129, 17)
        Me.lblTaxPayerForgotPassword.TabIndex = 42
        Me.lblTaxPayerForgotPassword.TabStop = True
        Me.lblTaxPayerForgotPassword.Text = "Forgot Password"
        '
        'lblTaxPayerRegTutorial
        '
        Me.lblTaxPayerRegTutorial.AutoSize = True
        Me.lblTaxPayerRegTutorial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTaxPayerRegTutorial.Location = New System.Drawing.Point(885, 55)
        Me.lblTaxPayerRegTutorial.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTaxPayerRegTutorial.Name = "lblTaxPayerRegTutorial"
        Me.lblTaxPayerRegTutorial.Size = New System.Drawing.Size(178, 17)
        Me.lblTaxPayerRegTutorial.TabIndex = 41
        Me.lblTaxPayerRegTutorial.TabStop = True
        Me.lblTaxPayerRegTutorial.Text = "Registration and Login "
        '
        'lblRefundGuide
        '
        Me.lblRefundGuide.AutoSize = True
        Me.lblRefundGuide.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRefundGuide.Location = New System.Drawing.Point(475, 165)
        Me.lblRefundGuide.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblRefundGuide.Name = "lblRefundGuide"
        Me.lblRefundGuide.Size = New System.Drawing.Size(237, 17)
        Me.lblRefundGuide.TabIndex = 40
        Me.lblRefundGuide.TabStop = True
        Me.lblRefundGuide.Text = "Request for Refund User Guide"
        '
        'lblDeductorTracesPDFGenerationTutorial
        '
        Me.lblDeductorTracesPDFGenerationTutorial.AutoSize = True
        Me.lblDeductorTracesPDFGenerationTutorial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeductorTracesPDFGenerationTutorial.Location = New System.Drawing.Point(475, 128)
        Me.lblDeductorTracesPDFGenerationTutorial.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDeductorTracesPDFGenerationTutorial.Name = "lblDeductorTracesPDFGenerationTutorial"
        Me.lblDeductorTracesPDFGenerationTutorial.Size = New System.Drawing.Size(241, 17)
        Me.lblDeductorTracesPDFGenerationTutorial.TabIndex = 39
        Me.lblDeductorTracesPDFGenerationTutorial.TabStop = True
        Me.lblDeductorTracesPDFGenerationTutorial.Text = "TRACES PDF Generation Utility "
        '
        'lblDeductorDownloadForm16ATutorial
        '
        Me.lblDeductorDownloadForm16ATutorial.AutoSize = True
        Me.lblDeductorDownloadForm16ATutorial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeductorDownloadForm16ATutorial.Location = New System.Drawing.Point(476, 91)
        Me.lblDeductorDownloadForm16ATutorial.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDeductorDownloadForm16ATutorial.Name = "lblDeductorDownloadForm16ATutorial"
        Me.lblDeductorDownloadForm16ATutorial.Size = New System.Drawing.Size(279, 17)
        Me.lblDeductorDownloadForm16ATutorial.TabIndex = 38
        Me.lblDeductorDownloadForm16ATutorial.TabStop = True
        Me.lblDeductorDownloadForm16ATutorial.Text = "How to download Download Form 16A"
        '
        'lblDeductorDownloadForm16Tutorial
        '
        Me.lblDeductorDownloadForm16Tutorial.AutoSize = True
        Me.lblDeductorDownloadForm16Tutorial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeductorDownloadForm16Tutorial.Location = New System.Drawing.Point(476, 54)
        Me.lblDeductorDownloadForm16Tutorial.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDeductorDownloadForm16Tutorial.Name = "lblDeductorDownloadForm16Tutorial"
        Me.lblDeductorDownloadForm16Tutorial.Size = New System.Drawing.Size(205, 17)
        Me.lblDeductorDownloadForm16Tutorial.TabIndex = 37
        Me.lblDeductorDownloadForm16Tutorial.TabStop = True
        Me.lblDeductorDownloadForm16Tutorial.Text = "How to Download Form 16?"
        '
        'lblDeductorDownloadNSDLConsolidateFile
        '
        Me.lblDeductorDownloadNSDLConsolidateFile.AutoSize = True
        Me.lblDeductorDownloadNSDLConsolidateFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeductorDownloadNSDLConsolidateFile.Location = New System.Drawing.Point(32, 168)
        Me.lblDeductorDownloadNSDLConsolidateFile.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDeductorDownloadNSDLConsolidateFile.Name = "lblDeductorDownloadNSDLConsolidateFile"
        Me.lblDeductorDownloadNSDLConsolidateFile.Size = New System.Drawing.Size(308, 17)
        Me.lblDeductorDownloadNSDLConsolidateFile.TabIndex = 36
        Me.lblDeductorDownloadNSDLConsolidateFile.TabStop = True
        Me.lblDeductorDownloadNSDLConsolidateFile.Text = "How to Download NSDL Consolidate File?"
        '
        'lblDeductorForgotPasswordPassWord
        '
        Me.lblDeductorForgotPasswordPassWord.AutoSize = True
        Me.lblDeductorForgotPasswordPassWord.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeductorForgotPasswordPassWord.Location = New System.Drawing.Point(32, 131)
        Me.lblDeductorForgotPasswordPassWord.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDeductorForgotPasswordPassWord.Name = "lblDeductorForgotPasswordPassWord"
        Me.lblDeductorForgotPasswordPassWord.Size = New System.Drawing.Size(129, 17)
        Me.lblDeductorForgotPasswordPassWord.TabIndex = 35
        Me.lblDeductorForgotPasswordPassWord.TabStop = True
        Me.lblDeductorForgotPasswordPassWord.Text = "Forgot Password"
        '
        'lblDeductorForgotUserIDTutorial
        '
        Me.lblDeductorForgotUserIDTutorial.AutoSize = True
        Me.lblDeductorForgotUserIDTutorial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeductorForgotUserIDTutorial.Location = New System.Drawing.Point(32, 94)
        Me.lblDeductorForgotUserIDTutorial.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDeductorForgotUserIDTutorial.Name = "lblDeductorForgotUserIDTutorial"
        Me.lblDeductorForgotUserIDTutorial.Size = New System.Drawing.Size(117, 17)
        Me.lblDeductorForgotUserIDTutorial.TabIndex = 34
        Me.lblDeductorForgotUserIDTutorial.TabStop = True
        Me.lblDeductorForgotUserIDTutorial.Text = "Forgot User Id "
        '
        'lblDeductorRegTutorial
        '
        Me.lblDeductorRegTutorial.AutoSize = True
        Me.lblDeductorRegTutorial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeductorRegTutorial.Location = New System.Drawing.Point(32, 56)
        Me.lblDeductorRegTutorial.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDeductorRegTutorial.Name = "lblDeductorRegTutorial"
        Me.lblDeductorRegTutorial.Size = New System.Drawing.Size(178, 17)
        Me.lblDeductorRegTutorial.TabIndex = 33
        Me.lblDeductorRegTutorial.TabStop = True
        Me.lblDeductorRegTutorial.Text = "Registration and Login "
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.Red
        Me.Label33.Location = New System.Drawing.Point(884, 129)
        Me.Label33.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(171, 17)
        Me.Label33.TabIndex = 15
        Me.Label33.Text = "TRACES Common FAQ"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Red
        Me.Label28.Location = New System.Drawing.Point(904, 22)
        Me.Label28.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(110, 17)
        Me.Label28.TabIndex = 12
        Me.Label28.Text = "For Tax Payer"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Red
        Me.Label12.Location = New System.Drawing.Point(55, 27)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(103, 17)
        Me.Label12.TabIndex = 3
        Me.Label12.Text = "For Deductor"
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.Transparent
        Me.TabPage4.Controls.Add(Me.Label40)
        Me.TabPage4.Controls.Add(Me.lblDownload16B)
        Me.TabPage4.Controls.Add(Me.lblView26AS)
        Me.TabPage4.Controls.Add(Me.lblTaxPayerLogin)
        Me.TabPage4.Controls.Add(Me.txtTaxPayerPassword)
        Me.TabPage4.Controls.Add(Me.txtTaxpayerID)
        Me.TabPage4.Controls.Add(Me.Label6)
        Me.TabPage4.Controls.Add(Me.Label9)
        Me.TabPage4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage4.Location = New System.Drawing.Point(4, 26)
        Me.TabPage4.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(1192, 762)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "For Tax Payer"
        '
        'Label40
        '
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label40.Location = New System.Drawing.Point(4, 678)
        Me.Label40.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(1097, 42)
        Me.Label40.TabIndex = 52
        Me.Label40.Text = resources.GetString("Label40.Text")
        '
        'lblDownload16B
        '
        Me.lblDownload16B.AutoSize = True
        Me.lblDownload16B.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDownload16B.Location = New System.Drawing.Point(33, 186)
        Me.lblDownload16B.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDownload16B.Name = "lblDownload16B"
        Me.lblDownload16B.Size = New System.Drawing.Size(111, 17)
        Me.lblDownload16B.TabIndex = 36
        Me.lblDownload16B.TabStop = True
        Me.lblDownload16B.Text = "Download 16B"
        '
        'lblView26AS
        '
        Me.lblView26AS.AutoSize = True
        Me.lblView26AS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblView26AS.Location = New System.Drawing.Point(33, 142)
        Me.lblView26AS.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblView26AS.Name = "lblView26AS"
        Me.lblView26AS.Size = New System.Drawing.Size(84, 17)
        Me.lblView26AS.TabIndex = 35
        Me.lblView26AS.TabStop = True
        Me.lblView26AS.Text = "View 26AS"
        '
        'lblTaxPayerLogin
        '
        Me.lblTaxPayerLogin.AutoSize = True
        Me.lblTaxPayerLogin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTaxPayerLogin.Location = New System.Drawing.Point(33, 98)
        Me.lblTaxPayerLogin.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTaxPayerLogin.Name = "lblTaxPayerLogin"
        Me.lblTaxPayerLogin.Size = New System.Drawing.Size(121, 17)
        Me.lblTaxPayerLogin.TabIndex = 34
        Me.lblTaxPayerLogin.TabStop = True
        Me.lblTaxPayerLogin.Text = "TaxPayer Login"
        '
        'txtTaxPayerPassword
        '
        Me.txtTaxPayerPassword.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTaxPayerPassword.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTaxPayerPassword.Location = New System.Drawing.Point(801, 30)
        Me.txtTaxPayerPassword.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTaxPayerPassword.Name = "txtTaxPayerPassword"
        Me.txtTaxPayerPassword.Size = New System.Drawing.Size(178, 23)
        Me.txtTaxPayerPassword.TabIndex = 17
        '
        'txtTaxpayerID
        '
        Me.txtTaxpayerID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTaxpayerID.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTaxpayerID.Location = New System.Drawing.Point(235, 28)
        Me.txtTaxpayerID.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTaxpayerID.Name = "txtTaxpayerID"
        Me.txtTaxpayerID.Size = New System.Drawing.Size(178, 23)
        Me.txtTaxpayerID.TabIndex = 16
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(541, 33)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(221, 17)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "TRACES Tax Payer Password"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(33, 33)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(167, 17)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "TRACES Tax Payer ID"
        '
        'frTANRegistration
        '
        Me.frTANRegistration.Controls.Add(Me.LinkLabel5)
        Me.frTANRegistration.Controls.Add(Me.cmdCloseTANRegistration)
        Me.frTANRegistration.Controls.Add(Me.cmdSubmittTANRegistration)
        Me.frTANRegistration.Controls.Add(Me.txtTANReg)
        Me.frTANRegistration.Controls.Add(Me.txtTokenNo)
        Me.frTANRegistration.Controls.Add(Me.txtTAN)
        Me.frTANRegistration.Controls.Add(Me.Label30)
        Me.frTANRegistration.Controls.Add(Me.Label27)
        Me.frTANRegistration.Controls.Add(Me.Label26)
        Me.frTANRegistration.Controls.Add(Me.Label25)
        Me.frTANRegistration.Controls.Add(Me.Label8)
        Me.frTANRegistration.Controls.Add(Me.Label7)
        Me.frTANRegistration.Controls.Add(Me.Label5)
        Me.frTANRegistration.Controls.Add(Me.Label4)
        Me.frTANRegistration.Controls.Add(Me.Label3)
        Me.frTANRegistration.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frTANRegistration.Location = New System.Drawing.Point(1012, 5)
        Me.frTANRegistration.Margin = New System.Windows.Forms.Padding(4)
        Me.frTANRegistration.Name = "frTANRegistration"
        Me.frTANRegistration.Padding = New System.Windows.Forms.Padding(4)
        Me.frTANRegistration.Size = New System.Drawing.Size(204, 38)
        Me.frTANRegistration.TabIndex = 18
        Me.frTANRegistration.TabStop = False
        Me.frTANRegistration.Text = "TAN Registration"
        Me.frTANRegistration.Visible = False
        '
        'LinkLabel5
        '
        Me.LinkLabel5.AutoSize = True
        Me.LinkLabel5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel5.Location = New System.Drawing.Point(15, 407)
        Me.LinkLabel5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LinkLabel5.Name = "LinkLabel5"
        Me.LinkLabel5.Size = New System.Drawing.Size(232, 17)
        Me.LinkLabel5.TabIndex = 37
        Me.LinkLabel5.TabStop = True
        Me.LinkLabel5.Text = "e-Tutorial  of TAN Registration"
        '
        'cmdCloseTANRegistration
        '
        Me.cmdCloseTANRegistration.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCloseTANRegistration.Location = New System.Drawing.Point(360, 437)
        Me.cmdCloseTANRegistration.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdCloseTANRegistration.Name = "cmdCloseTANRegistration"
        Me.cmdCloseTANRegistration.Size = New System.Drawing.Size(172, 28)
        Me.cmdCloseTANRegistration.TabIndex = 15
        Me.cmdCloseTANRegistration.Text = "Close"
        Me.cmdCloseTANRegistration.UseVisualStyleBackColor = True
        '
        'cmdSubmittTANRegistration
        '
        Me.cmdSubmittTANRegistration.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSubmittTANRegistration.Location = New System.Drawing.Point(169, 437)
        Me.cmdSubmittTANRegistration.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdSubmittTANRegistration.Name = "cmdSubmittTANRegistration"
        Me.cmdSubmittTANRegistration.Size = New System.Drawing.Size(160, 28)
        Me.cmdSubmittTANRegistration.TabIndex = 14
        Me.cmdSubmittTANRegistration.Text = "Submit"
        Me.cmdSubmittTANRegistration.UseVisualStyleBackColor = True
        '
        'txtTANReg
        '
        Me.txtTANReg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTANReg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTANReg.Location = New System.Drawing.Point(368, 156)
        Me.txtTANReg.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTANReg.Name = "txtTANReg"
        Me.txtTANReg.Size = New System.Drawing.Size(178, 23)
        Me.txtTANReg.TabIndex = 13
        '
        'txtTokenNo
        '
        Me.txtTokenNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTokenNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTokenNo.Location = New System.Drawing.Point(368, 107)
        Me.txtTokenNo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTokenNo.Name = "txtTokenNo"
        Me.txtTokenNo.Size = New System.Drawing.Size(178, 23)
        Me.txtTokenNo.TabIndex = 12
        '
        'txtTAN
        '
        Me.txtTAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTAN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTAN.Location = New System.Drawing.Point(368, 75)
        Me.txtTAN.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTAN.Name = "txtTAN"
        Me.txtTAN.Size = New System.Drawing.Size(178, 23)
        Me.txtTAN.TabIndex = 11
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.DarkRed
        Me.Label30.Location = New System.Drawing.Point(15, 327)
        Me.Label30.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(596, 68)
        Me.Label30.TabIndex = 9
        Me.Label30.Text = resources.GetString("Label30.Text")
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.DarkRed
        Me.Label27.Location = New System.Drawing.Point(15, 219)
        Me.Label27.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(587, 34)
        Me.Label27.TabIndex = 8
        Me.Label27.Text = "Token Number (Provisional Receipt Number) of an Accepted Statement (regular" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " or correction) filed b" &
    "etween April 1, 2010 and October 15,2012"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.DarkRed
        Me.Label26.Location = New System.Drawing.Point(15, 265)
        Me.Label26.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(604, 51)
        Me.Label26.TabIndex = 8
        Me.Label26.Text = resources.GetString("Label26.Text")
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Red
        Me.Label25.Location = New System.Drawing.Point(427, 134)
        Me.Label25.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(31, 17)
        Me.Label25.TabIndex = 7
        Me.Label25.Text = "OR"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Blue
        Me.Label8.Location = New System.Drawing.Point(15, 161)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(193, 17)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "TAN Registration Number"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Blue
        Me.Label7.Location = New System.Drawing.Point(15, 78)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(129, 17)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "TAN of Deductor"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Blue
        Me.Label5.Location = New System.Drawing.Point(9, 49)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(135, 17)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Validation Details"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Location = New System.Drawing.Point(15, 111)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(301, 17)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Provisional Receipt Number (Token No.)"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(9, 25)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(179, 17)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Register as a New User"
        '
        'frRequestConsolidateFile
        '
        Me.frRequestConsolidateFile.Controls.Add(Me.Button1)
        Me.frRequestConsolidateFile.Controls.Add(Me.lblCNO)
        Me.frRequestConsolidateFile.Controls.Add(Me.mskDateOFDeposit)
        Me.frRequestConsolidateFile.Controls.Add(Me.cmdSubmittRequestConsolidate)
        Me.frRequestConsolidateFile.Controls.Add(Me.txtAmount3)
        Me.frRequestConsolidateFile.Controls.Add(Me.txtAmount2)
        Me.frRequestConsolidateFile.Controls.Add(Me.txtAmount1)
        Me.frRequestConsolidateFile.Controls.Add(Me.txtPAN3)
        Me.frRequestConsolidateFile.Controls.Add(Me.txtPAN2)
        Me.frRequestConsolidateFile.Controls.Add(Me.txtPAN1)
        Me.frRequestConsolidateFile.Controls.Add(Me.Label50)
        Me.frRequestConsolidateFile.Controls.Add(Me.Label49)
        Me.frRequestConsolidateFile.Controls.Add(Me.Label48)
        Me.frRequestConsolidateFile.Controls.Add(Me.txtChallanAmount)
        Me.frRequestConsolidateFile.Controls.Add(Me.txtChallanNo)
        Me.frRequestConsolidateFile.Controls.Add(Me.txtBSRCode)
        Me.frRequestConsolidateFile.Controls.Add(Me.Label47)
        Me.frRequestConsolidateFile.Controls.Add(Me.Label46)
        Me.frRequestConsolidateFile.Controls.Add(Me.Label45)
        Me.frRequestConsolidateFile.Controls.Add(Me.Label44)
        Me.frRequestConsolidateFile.Controls.Add(Me.Label43)
        Me.frRequestConsolidateFile.Controls.Add(Me.Label42)
        Me.frRequestConsolidateFile.Controls.Add(Me.txtPRN)
        Me.frRequestConsolidateFile.Controls.Add(Me.Label38)
        Me.frRequestConsolidateFile.Controls.Add(Me.Label37)
        Me.frRequestConsolidateFile.Controls.Add(Me.cboFormType)
        Me.frRequestConsolidateFile.Controls.Add(Me.cboQuarter)
        Me.frRequestConsolidateFile.Controls.Add(Me.Label34)
        Me.frRequestConsolidateFile.Controls.Add(Me.Label35)
        Me.frRequestConsolidateFile.Controls.Add(Me.cboFY)
        Me.frRequestConsolidateFile.Controls.Add(Me.Label36)
        Me.frRequestConsolidateFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frRequestConsolidateFile.ForeColor = System.Drawing.Color.DarkRed
        Me.frRequestConsolidateFile.Location = New System.Drawing.Point(1208, 82)
        Me.frRequestConsolidateFile.Margin = New System.Windows.Forms.Padding(4)
        Me.frRequestConsolidateFile.Name = "frRequestConsolidateFile"
        Me.frRequestConsolidateFile.Padding = New System.Windows.Forms.Padding(4)
        Me.frRequestConsolidateFile.Size = New System.Drawing.Size(289, 592)
        Me.frRequestConsolidateFile.TabIndex = 18
        Me.frRequestConsolidateFile.TabStop = False
        Me.frRequestConsolidateFile.Text = "Request for Consolidate File/16A/16"
        Me.frRequestConsolidateFile.Visible = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(681, 107)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(76, 48)
        Me.Button1.TabIndex = 55
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'lblCNO
        '
        Me.lblCNO.AutoSize = True
        Me.lblCNO.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCNO.ForeColor = System.Drawing.Color.Black
        Me.lblCNO.Location = New System.Drawing.Point(16, 433)
        Me.lblCNO.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCNO.Name = "lblCNO"
        Me.lblCNO.Size = New System.Drawing.Size(16, 17)
        Me.lblCNO.TabIndex = 54
        Me.lblCNO.Text = "1"
        Me.lblCNO.Visible = False
        '
        'mskDateOFDeposit
        '
        Me.mskDateOFDeposit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskDateOFDeposit.Location = New System.Drawing.Point(448, 143)
        Me.mskDateOFDeposit.Margin = New System.Windows.Forms.Padding(4)
        Me.mskDateOFDeposit.Mask = "##/##/####"
        Me.mskDateOFDeposit.Name = "mskDateOFDeposit"
        Me.mskDateOFDeposit.Size = New System.Drawing.Size(197, 23)
        Me.mskDateOFDeposit.TabIndex = 53
        '
        'cmdSubmittRequestConsolidate
        '
        Me.cmdSubmittRequestConsolidate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSubmittRequestConsolidate.ForeColor = System.Drawing.Color.Black
        Me.cmdSubmittRequestConsolidate.Location = New System.Drawing.Point(239, 433)
        Me.cmdSubmittRequestConsolidate.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdSubmittRequestConsolidate.Name = "cmdSubmittRequestConsolidate"
        Me.cmdSubmittRequestConsolidate.Size = New System.Drawing.Size(100, 28)
        Me.cmdSubmittRequestConsolidate.TabIndex = 52
        Me.cmdSubmittRequestConsolidate.Text = "Submit"
        Me.cmdSubmittRequestConsolidate.UseVisualStyleBackColor = True
        '
        'txtAmount3
        '
        Me.txtAmount3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAmount3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAmount3.Location = New System.Drawing.Point(345, 394)
        Me.txtAmount3.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAmount3.Name = "txtAmount3"
        Me.txtAmount3.Size = New System.Drawing.Size(218, 23)
        Me.txtAmount3.TabIndex = 51
        '
        'txtAmount2
        '
        Me.txtAmount2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAmount2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAmount2.Location = New System.Drawing.Point(345, 353)
        Me.txtAmount2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAmount2.Name = "txtAmount2"
        Me.txtAmount2.Size = New System.Drawing.Size(218, 23)
        Me.txtAmount2.TabIndex = 50
        '
        'txtAmount1
        '
        Me.txtAmount1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAmount1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAmount1.Location = New System.Drawing.Point(345, 314)
        Me.txtAmount1.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAmount1.Name = "txtAmount1"
        Me.txtAmount1.Size = New System.Drawing.Size(218, 23)
        Me.txtAmount1.TabIndex = 49
        '
        'txtPAN3
        '
        Me.txtPAN3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPAN3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPAN3.Location = New System.Drawing.Point(37, 394)
        Me.txtPAN3.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPAN3.Name = "txtPAN3"
        Me.txtPAN3.Size = New System.Drawing.Size(191, 23)
        Me.txtPAN3.TabIndex = 48
        '
        'txtPAN2
        '
        Me.txtPAN2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPAN2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPAN2.Location = New System.Drawing.Point(37, 353)
        Me.txtPAN2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPAN2.Name = "txtPAN2"
        Me.txtPAN2.Size = New System.Drawing.Size(191, 23)
        Me.txtPAN2.TabIndex = 47
        '
        'txtPAN1
        '
        Me.txtPAN1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPAN1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPAN1.Location = New System.Drawing.Point(37, 314)
        Me.txtPAN1.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPAN1.Name = "txtPAN1"
        Me.txtPAN1.Size = New System.Drawing.Size(191, 23)
        Me.txtPAN1.TabIndex = 46
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label50.Location = New System.Drawing.Point(291, 289)
        Me.Label50.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(306, 17)
        Me.Label50.TabIndex = 45
        Me.Label50.Text = "Total Amount Deducted / Collected (Rs. )"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label49.Location = New System.Drawing.Point(33, 289)
        Me.Label49.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(39, 17)
        Me.Label49.TabIndex = 44
        Me.Label49.Text = "PAN"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(12, 263)
        Me.Label48.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(546, 17)
        Me.Label48.TabIndex = 43
        Me.Label48.Text = "PAN Details of CIN / BIN Entered. Enter unique PAN-Amount Combinations"
        '
        'txtChallanAmount
        '
        Me.txtChallanAmount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtChallanAmount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtChallanAmount.Location = New System.Drawing.Point(448, 203)
        Me.txtChallanAmount.Margin = New System.Windows.Forms.Padding(4)
        Me.txtChallanAmount.Name = "txtChallanAmount"
        Me.txtChallanAmount.Size = New System.Drawing.Size(197, 23)
        Me.txtChallanAmount.TabIndex = 42
        '
        'txtChallanNo
        '
        Me.txtChallanNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtChallanNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtChallanNo.Location = New System.Drawing.Point(448, 174)
        Me.txtChallanNo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtChallanNo.Name = "txtChallanNo"
        Me.txtChallanNo.Size = New System.Drawing.Size(197, 23)
        Me.txtChallanNo.TabIndex = 41
        '
        'txtBSRCode
        '
        Me.txtBSRCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBSRCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBSRCode.Location = New System.Drawing.Point(448, 114)
        Me.txtBSRCode.Margin = New System.Windows.Forms.Padding(4)
        Me.txtBSRCode.Name = "txtBSRCode"
        Me.txtBSRCode.Size = New System.Drawing.Size(197, 23)
        Me.txtBSRCode.TabIndex = 39
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.Black
        Me.Label47.Location = New System.Drawing.Point(12, 207)
        Me.Label47.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(322, 17)
        Me.Label47.TabIndex = 38
        Me.Label47.Text = "Challan Amount / Transfer Voucher Amount (Rs.)*"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.Black
        Me.Label46.Location = New System.Drawing.Point(12, 146)
        Me.Label46.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(197, 17)
        Me.Label46.TabIndex = 37
        Me.Label46.Text = "Date on which Tax Deposited*"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label45.Location = New System.Drawing.Point(12, 235)
        Me.Label45.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(462, 17)
        Me.Label45.TabIndex = 37
        Me.Label45.Text = "* Government Deductors must enter BIN details in above fields"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.Black
        Me.Label44.Location = New System.Drawing.Point(12, 177)
        Me.Label44.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(291, 17)
        Me.Label44.TabIndex = 36
        Me.Label44.Text = "Challan Serial Number / DDO Serial Number*"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.Black
        Me.Label43.Location = New System.Drawing.Point(171, 118)
        Me.Label43.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(0, 17)
        Me.Label43.TabIndex = 35
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.Black
        Me.Label42.Location = New System.Drawing.Point(12, 117)
        Me.Label42.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(192, 17)
        Me.Label42.TabIndex = 34
        Me.Label42.Text = "BSR Code / Receipt Number*"
        '
        'txtPRN
        '
        Me.txtPRN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPRN.Location = New System.Drawing.Point(545, 57)
        Me.txtPRN.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRN.Name = "txtPRN"
        Me.txtPRN.Size = New System.Drawing.Size(178, 23)
        Me.txtPRN.TabIndex = 19
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(12, 87)
        Me.Label38.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(625, 17)
        Me.Label38.TabIndex = 33
        Me.Label38.Text = "Challan Identification Number (CIN) Details / Book Identification Number (BIN) De" &
    "tails"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.Blue
        Me.Label37.Location = New System.Drawing.Point(12, 59)
        Me.Label37.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(313, 17)
        Me.Label37.TabIndex = 32
        Me.Label37.Text = "Provisional Receipt No. of Original Return"
        '
        'cboFormType
        '
        Me.cboFormType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFormType.FormattingEnabled = True
        Me.cboFormType.Items.AddRange(New Object() {"--Select--", "24Q", "26Q", "27Q", "27EQ"})
        Me.cboFormType.Location = New System.Drawing.Point(589, 23)
        Me.cboFormType.Margin = New System.Windows.Forms.Padding(4)
        Me.cboFormType.Name = "cboFormType"
        Me.cboFormType.Size = New System.Drawing.Size(133, 25)
        Me.cboFormType.TabIndex = 31
        Me.cboFormType.Text = "cboFormType"
        '
        'cboQuarter
        '
        Me.cboQuarter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboQuarter.FormattingEnabled = True
        Me.cboQuarter.Items.AddRange(New Object() {"--Select--", "Q1", "Q2", "Q3", "Q4"})
        Me.cboQuarter.Location = New System.Drawing.Point(383, 25)
        Me.cboQuarter.Margin = New System.Windows.Forms.Padding(4)
        Me.cboQuarter.Name = "cboQuarter"
        Me.cboQuarter.Size = New System.Drawing.Size(120, 25)
        Me.cboQuarter.TabIndex = 30
        Me.cboQuarter.Text = "cboQuarter"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.Blue
        Me.Label34.Location = New System.Drawing.Point(536, 28)
        Me.Label34.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(44, 17)
        Me.Label34.TabIndex = 29
        Me.Label34.Text = "Form"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.Blue
        Me.Label35.Location = New System.Drawing.Point(307, 28)
        Me.Label35.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(64, 17)
        Me.Label35.TabIndex = 28
        Me.Label35.Text = "Quarter"
        '
        'cboFY
        '
        Me.cboFY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFY.FormattingEnabled = True
        Me.cboFY.Items.AddRange(New Object() {"--Select--", "2007-2008", "2008-2009", "2009-2010", "2010-2011", "2011-2012", "2012-2013", "2013-2014", "2014-2015", "2015-2016", "2016-2017", "2017-2018", "2018-2019"})
        Me.cboFY.Location = New System.Drawing.Point(137, 23)
        Me.cboFY.Margin = New System.Windows.Forms.Padding(4)
        Me.cboFY.Name = "cboFY"
        Me.cboFY.Size = New System.Drawing.Size(128, 25)
        Me.cboFY.TabIndex = 27
        Me.cboFY.Text = "cboFY"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.Blue
        Me.Label36.Location = New System.Drawing.Point(12, 28)
        Me.Label36.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(112, 17)
        Me.Label36.TabIndex = 26
        Me.Label36.Text = "Financial Year"
        '
        'bgWorkernewregistraionchrome
        '
        Me.bgWorkernewregistraionchrome.WorkerReportsProgress = True
        Me.bgWorkernewregistraionchrome.WorkerSupportsCancellation = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'frmTDSCPCQuickLinks
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1633, 750)
        Me.Controls.Add(Me.frRequestConsolidateFile)
        Me.Controls.Add(Me.frTANRegistration)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.tabQuickLink)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmTDSCPCQuickLinks"
        Me.Text = "TaxPro e-TDS - TDS CPC Quick Links"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.tabQuickLink.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.frPasswordGuide.ResumeLayout(False)
        CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frUserGuide.ResumeLayout(False)
        Me.frUserGuide.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.frTANRegistration.ResumeLayout(False)
        Me.frTANRegistration.PerformLayout()
        Me.frRequestConsolidateFile.ResumeLayout(False)
        Me.frRequestConsolidateFile.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
