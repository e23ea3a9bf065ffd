<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTracesLink2025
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
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTracesLink2025))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.FileRequestforRefund = New System.Windows.Forms.LinkLabel()
        Me.FileTDSTCSFormStatement = New System.Windows.Forms.LinkLabel()
        Me.ViewFiledFormandStatement = New System.Windows.Forms.LinkLabel()
        Me.FileFormandStatement = New System.Windows.Forms.LinkLabel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ViewDefaultSummary = New System.Windows.Forms.LinkLabel()
        Me.ViewTDSTCSCredit = New System.Windows.Forms.LinkLabel()
        Me.ViewLowerNoDeductioCollectionCertificate = New System.Windows.Forms.LinkLabel()
        Me.SubmitandTrackApplication = New System.Windows.Forms.LinkLabel()
        Me.PANVerification = New System.Windows.Forms.LinkLabel()
        Me.DeclarationtoDepositeLowerTDS = New System.Windows.Forms.LinkLabel()
        Me.DeclarationforNonFilingofStatement = New System.Windows.Forms.LinkLabel()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.CheckChallanBINStatus = New System.Windows.Forms.LinkLabel()
        Me.RaiseTrackrequestforOLTASChallanCorrection = New System.Windows.Forms.LinkLabel()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Worklist = New System.Windows.Forms.LinkLabel()
        Me.eProceedings = New System.Windows.Forms.LinkLabel()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.DownloadConsoFile = New System.Windows.Forms.LinkLabel()
        Me.DownloadJustificationReport = New System.Windows.Forms.LinkLabel()
        Me.ListofPANErrors = New System.Windows.Forms.LinkLabel()
        Me.DownloadTDSTCSCerificate = New System.Windows.Forms.LinkLabel()
        Me.TransactionBasedReport = New System.Windows.Forms.LinkLabel()
        Me.LowerNoDeductionCollectionCertificate = New System.Windows.Forms.LinkLabel()
        Me.PDFGenerationUtility = New System.Windows.Forms.LinkLabel()
        Me.Chkshowpwd = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.txtUsername = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnChromelog = New System.Windows.Forms.Button()
        Me.btnLogin = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.LinkPerq = New System.Windows.Forms.LinkLabel()
        Me.LinkDSC = New System.Windows.Forms.LinkLabel()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.LinkPAO = New System.Windows.Forms.LinkLabel()
        Me.LinkTaxPayer = New System.Windows.Forms.LinkLabel()
        Me.LinkDeductor = New System.Windows.Forms.LinkLabel()
        Me.frPasswordGuide = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtPwd = New System.Windows.Forms.TextBox()
        Me.CboQ = New System.Windows.Forms.ComboBox()
        Me.CboForm = New System.Windows.Forms.ComboBox()
        Me.cboTY = New System.Windows.Forms.ComboBox()
        Me.cboFT = New System.Windows.Forms.ComboBox()
        Me.FpSpread1 = New FarPoint.Win.Spread.FpSpread()
        Me.FpSpread1_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.frPasswordGuide.SuspendLayout()
        CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.FileRequestforRefund)
        Me.GroupBox1.Controls.Add(Me.FileTDSTCSFormStatement)
        Me.GroupBox1.Controls.Add(Me.ViewFiledFormandStatement)
        Me.GroupBox1.Controls.Add(Me.FileFormandStatement)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox1.Location = New System.Drawing.Point(39, 112)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(710, 104)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "e-File && View"
        '
        'FileRequestforRefund
        '
        Me.FileRequestforRefund.AutoSize = True
        Me.FileRequestforRefund.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.FileRequestforRefund.ForeColor = System.Drawing.Color.Black
        Me.FileRequestforRefund.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.FileRequestforRefund.LinkColor = System.Drawing.Color.Black
        Me.FileRequestforRefund.Location = New System.Drawing.Point(433, 69)
        Me.FileRequestforRefund.Name = "FileRequestforRefund"
        Me.FileRequestforRefund.Size = New System.Drawing.Size(186, 20)
        Me.FileRequestforRefund.TabIndex = 3
        Me.FileRequestforRefund.TabStop = True
        Me.FileRequestforRefund.Text = "File Request for Refund"
        '
        'FileTDSTCSFormStatement
        '
        Me.FileTDSTCSFormStatement.AutoSize = True
        Me.FileTDSTCSFormStatement.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.FileTDSTCSFormStatement.ForeColor = System.Drawing.Color.Black
        Me.FileTDSTCSFormStatement.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.FileTDSTCSFormStatement.LinkColor = System.Drawing.Color.Black
        Me.FileTDSTCSFormStatement.Location = New System.Drawing.Point(433, 37)
        Me.FileTDSTCSFormStatement.Name = "FileTDSTCSFormStatement"
        Me.FileTDSTCSFormStatement.Size = New System.Drawing.Size(254, 20)
        Me.FileTDSTCSFormStatement.TabIndex = 2
        Me.FileTDSTCSFormStatement.TabStop = True
        Me.FileTDSTCSFormStatement.Text = "File TDS/TCS Form && Statement"
        '
        'ViewFiledFormandStatement
        '
        Me.ViewFiledFormandStatement.AutoSize = True
        Me.ViewFiledFormandStatement.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.ViewFiledFormandStatement.ForeColor = System.Drawing.Color.Black
        Me.ViewFiledFormandStatement.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.ViewFiledFormandStatement.LinkColor = System.Drawing.Color.Black
        Me.ViewFiledFormandStatement.Location = New System.Drawing.Point(30, 69)
        Me.ViewFiledFormandStatement.Name = "ViewFiledFormandStatement"
        Me.ViewFiledFormandStatement.Size = New System.Drawing.Size(243, 20)
        Me.ViewFiledFormandStatement.TabIndex = 1
        Me.ViewFiledFormandStatement.TabStop = True
        Me.ViewFiledFormandStatement.Text = "View Filed Form and Statement"
        '
        'FileFormandStatement
        '
        Me.FileFormandStatement.AutoSize = True
        Me.FileFormandStatement.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.FileFormandStatement.ForeColor = System.Drawing.Color.Black
        Me.FileFormandStatement.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.FileFormandStatement.LinkColor = System.Drawing.Color.Black
        Me.FileFormandStatement.Location = New System.Drawing.Point(30, 37)
        Me.FileFormandStatement.Name = "FileFormandStatement"
        Me.FileFormandStatement.Size = New System.Drawing.Size(193, 20)
        Me.FileFormandStatement.TabIndex = 0
        Me.FileFormandStatement.TabStop = True
        Me.FileFormandStatement.Text = "File Form and Statement"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ViewDefaultSummary)
        Me.GroupBox2.Controls.Add(Me.ViewTDSTCSCredit)
        Me.GroupBox2.Controls.Add(Me.ViewLowerNoDeductioCollectionCertificate)
        Me.GroupBox2.Controls.Add(Me.SubmitandTrackApplication)
        Me.GroupBox2.Controls.Add(Me.PANVerification)
        Me.GroupBox2.Controls.Add(Me.DeclarationtoDepositeLowerTDS)
        Me.GroupBox2.Controls.Add(Me.DeclarationforNonFilingofStatement)
        Me.GroupBox2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold)
        Me.GroupBox2.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox2.Location = New System.Drawing.Point(39, 226)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1208, 110)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Services"
        '
        'ViewDefaultSummary
        '
        Me.ViewDefaultSummary.AutoSize = True
        Me.ViewDefaultSummary.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.ViewDefaultSummary.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.ViewDefaultSummary.LinkColor = System.Drawing.Color.Black
        Me.ViewDefaultSummary.Location = New System.Drawing.Point(433, 32)
        Me.ViewDefaultSummary.Name = "ViewDefaultSummary"
        Me.ViewDefaultSummary.Size = New System.Drawing.Size(180, 20)
        Me.ViewDefaultSummary.TabIndex = 6
        Me.ViewDefaultSummary.TabStop = True
        Me.ViewDefaultSummary.Text = "View Default Summary"
        '
        'ViewTDSTCSCredit
        '
        Me.ViewTDSTCSCredit.AutoSize = True
        Me.ViewTDSTCSCredit.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.ViewTDSTCSCredit.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.ViewTDSTCSCredit.LinkColor = System.Drawing.Color.Black
        Me.ViewTDSTCSCredit.Location = New System.Drawing.Point(747, 70)
        Me.ViewTDSTCSCredit.Name = "ViewTDSTCSCredit"
        Me.ViewTDSTCSCredit.Size = New System.Drawing.Size(172, 20)
        Me.ViewTDSTCSCredit.TabIndex = 5
        Me.ViewTDSTCSCredit.TabStop = True
        Me.ViewTDSTCSCredit.Text = "View TDS/TCS Credit"
        '
        'ViewLowerNoDeductioCollectionCertificate
        '
        Me.ViewLowerNoDeductioCollectionCertificate.AutoSize = True
        Me.ViewLowerNoDeductioCollectionCertificate.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.ViewLowerNoDeductioCollectionCertificate.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.ViewLowerNoDeductioCollectionCertificate.LinkColor = System.Drawing.Color.Black
        Me.ViewLowerNoDeductioCollectionCertificate.Location = New System.Drawing.Point(747, 32)
        Me.ViewLowerNoDeductioCollectionCertificate.Name = "ViewLowerNoDeductioCollectionCertificate"
        Me.ViewLowerNoDeductioCollectionCertificate.Size = New System.Drawing.Size(385, 20)
        Me.ViewLowerNoDeductioCollectionCertificate.TabIndex = 4
        Me.ViewLowerNoDeductioCollectionCertificate.TabStop = True
        Me.ViewLowerNoDeductioCollectionCertificate.Text = "View Lower/No Deduction/Collection Certificate(s)"
        '
        'SubmitandTrackApplication
        '
        Me.SubmitandTrackApplication.AutoSize = True
        Me.SubmitandTrackApplication.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SubmitandTrackApplication.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.SubmitandTrackApplication.LinkColor = System.Drawing.Color.Black
        Me.SubmitandTrackApplication.Location = New System.Drawing.Point(30, 111)
        Me.SubmitandTrackApplication.Name = "SubmitandTrackApplication"
        Me.SubmitandTrackApplication.Size = New System.Drawing.Size(522, 18)
        Me.SubmitandTrackApplication.TabIndex = 3
        Me.SubmitandTrackApplication.TabStop = True
        Me.SubmitandTrackApplication.Text = "Submit and Track Application for Removal or Higher Deduction/Collection Flag"
        Me.SubmitandTrackApplication.Visible = False
        '
        'PANVerification
        '
        Me.PANVerification.AutoSize = True
        Me.PANVerification.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.PANVerification.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.PANVerification.LinkColor = System.Drawing.Color.Black
        Me.PANVerification.Location = New System.Drawing.Point(433, 70)
        Me.PANVerification.Name = "PANVerification"
        Me.PANVerification.Size = New System.Drawing.Size(132, 20)
        Me.PANVerification.TabIndex = 2
        Me.PANVerification.TabStop = True
        Me.PANVerification.Text = "PAN Verification"
        '
        'DeclarationtoDepositeLowerTDS
        '
        Me.DeclarationtoDepositeLowerTDS.AutoSize = True
        Me.DeclarationtoDepositeLowerTDS.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.DeclarationtoDepositeLowerTDS.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.DeclarationtoDepositeLowerTDS.LinkColor = System.Drawing.Color.Black
        Me.DeclarationtoDepositeLowerTDS.Location = New System.Drawing.Point(30, 68)
        Me.DeclarationtoDepositeLowerTDS.Name = "DeclarationtoDepositeLowerTDS"
        Me.DeclarationtoDepositeLowerTDS.Size = New System.Drawing.Size(276, 20)
        Me.DeclarationtoDepositeLowerTDS.TabIndex = 1
        Me.DeclarationtoDepositeLowerTDS.TabStop = True
        Me.DeclarationtoDepositeLowerTDS.Text = "Declaration to Deposite Lower TDS"
        '
        'DeclarationforNonFilingofStatement
        '
        Me.DeclarationforNonFilingofStatement.AutoSize = True
        Me.DeclarationforNonFilingofStatement.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.DeclarationforNonFilingofStatement.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.DeclarationforNonFilingofStatement.LinkColor = System.Drawing.Color.Black
        Me.DeclarationforNonFilingofStatement.Location = New System.Drawing.Point(30, 32)
        Me.DeclarationforNonFilingofStatement.Name = "DeclarationforNonFilingofStatement"
        Me.DeclarationforNonFilingofStatement.Size = New System.Drawing.Size(301, 20)
        Me.DeclarationforNonFilingofStatement.TabIndex = 0
        Me.DeclarationforNonFilingofStatement.TabStop = True
        Me.DeclarationforNonFilingofStatement.Text = "Declaration for Non-Filing of Statement"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.CheckChallanBINStatus)
        Me.GroupBox3.Controls.Add(Me.RaiseTrackrequestforOLTASChallanCorrection)
        Me.GroupBox3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox3.Location = New System.Drawing.Point(755, 112)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(492, 104)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Challan Management"
        '
        'CheckChallanBINStatus
        '
        Me.CheckChallanBINStatus.AutoSize = True
        Me.CheckChallanBINStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckChallanBINStatus.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.CheckChallanBINStatus.LinkColor = System.Drawing.Color.Black
        Me.CheckChallanBINStatus.Location = New System.Drawing.Point(30, 69)
        Me.CheckChallanBINStatus.Name = "CheckChallanBINStatus"
        Me.CheckChallanBINStatus.Size = New System.Drawing.Size(203, 20)
        Me.CheckChallanBINStatus.TabIndex = 1
        Me.CheckChallanBINStatus.TabStop = True
        Me.CheckChallanBINStatus.Text = "Check Challan/BIN Status"
        '
        'RaiseTrackrequestforOLTASChallanCorrection
        '
        Me.RaiseTrackrequestforOLTASChallanCorrection.AutoSize = True
        Me.RaiseTrackrequestforOLTASChallanCorrection.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RaiseTrackrequestforOLTASChallanCorrection.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.RaiseTrackrequestforOLTASChallanCorrection.LinkColor = System.Drawing.Color.Black
        Me.RaiseTrackrequestforOLTASChallanCorrection.Location = New System.Drawing.Point(30, 37)
        Me.RaiseTrackrequestforOLTASChallanCorrection.Name = "RaiseTrackrequestforOLTASChallanCorrection"
        Me.RaiseTrackrequestforOLTASChallanCorrection.Size = New System.Drawing.Size(389, 20)
        Me.RaiseTrackrequestforOLTASChallanCorrection.TabIndex = 0
        Me.RaiseTrackrequestforOLTASChallanCorrection.TabStop = True
        Me.RaiseTrackrequestforOLTASChallanCorrection.Text = "Raise/Track request for OLTAS Challan Correction"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Worklist)
        Me.GroupBox4.Controls.Add(Me.eProceedings)
        Me.GroupBox4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold)
        Me.GroupBox4.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox4.Location = New System.Drawing.Point(39, 456)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(458, 73)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Pending Action"
        '
        'Worklist
        '
        Me.Worklist.AutoSize = True
        Me.Worklist.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.Worklist.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.Worklist.LinkColor = System.Drawing.Color.Black
        Me.Worklist.Location = New System.Drawing.Point(231, 36)
        Me.Worklist.Name = "Worklist"
        Me.Worklist.Size = New System.Drawing.Size(70, 20)
        Me.Worklist.TabIndex = 1
        Me.Worklist.TabStop = True
        Me.Worklist.Text = "Worklist"
        '
        'eProceedings
        '
        Me.eProceedings.AutoSize = True
        Me.eProceedings.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.eProceedings.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.eProceedings.LinkColor = System.Drawing.Color.Black
        Me.eProceedings.Location = New System.Drawing.Point(32, 36)
        Me.eProceedings.Name = "eProceedings"
        Me.eProceedings.Size = New System.Drawing.Size(117, 20)
        Me.eProceedings.TabIndex = 0
        Me.eProceedings.TabStop = True
        Me.eProceedings.Text = "e-Proceedings"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.DownloadConsoFile)
        Me.GroupBox5.Controls.Add(Me.DownloadJustificationReport)
        Me.GroupBox5.Controls.Add(Me.ListofPANErrors)
        Me.GroupBox5.Controls.Add(Me.DownloadTDSTCSCerificate)
        Me.GroupBox5.Controls.Add(Me.TransactionBasedReport)
        Me.GroupBox5.Controls.Add(Me.LowerNoDeductionCollectionCertificate)
        Me.GroupBox5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.GroupBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold)
        Me.GroupBox5.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox5.Location = New System.Drawing.Point(39, 342)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(1208, 102)
        Me.GroupBox5.TabIndex = 4
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Downloads"
        '
        'DownloadConsoFile
        '
        Me.DownloadConsoFile.AutoSize = True
        Me.DownloadConsoFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.DownloadConsoFile.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.DownloadConsoFile.LinkColor = System.Drawing.Color.Black
        Me.DownloadConsoFile.Location = New System.Drawing.Point(32, 69)
        Me.DownloadConsoFile.Name = "DownloadConsoFile"
        Me.DownloadConsoFile.Size = New System.Drawing.Size(168, 20)
        Me.DownloadConsoFile.TabIndex = 5
        Me.DownloadConsoFile.TabStop = True
        Me.DownloadConsoFile.Text = "Download Conso File"
        '
        'DownloadJustificationReport
        '
        Me.DownloadJustificationReport.AutoSize = True
        Me.DownloadJustificationReport.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.DownloadJustificationReport.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.DownloadJustificationReport.LinkColor = System.Drawing.Color.Black
        Me.DownloadJustificationReport.Location = New System.Drawing.Point(433, 65)
        Me.DownloadJustificationReport.Name = "DownloadJustificationReport"
        Me.DownloadJustificationReport.Size = New System.Drawing.Size(233, 20)
        Me.DownloadJustificationReport.TabIndex = 5
        Me.DownloadJustificationReport.TabStop = True
        Me.DownloadJustificationReport.Text = "Download Justification Report"
        '
        'ListofPANErrors
        '
        Me.ListofPANErrors.AutoSize = True
        Me.ListofPANErrors.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.ListofPANErrors.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.ListofPANErrors.LinkColor = System.Drawing.Color.Black
        Me.ListofPANErrors.Location = New System.Drawing.Point(433, 29)
        Me.ListofPANErrors.Name = "ListofPANErrors"
        Me.ListofPANErrors.Size = New System.Drawing.Size(147, 20)
        Me.ListofPANErrors.TabIndex = 4
        Me.ListofPANErrors.TabStop = True
        Me.ListofPANErrors.Text = "List of PAN Errors"
        '
        'DownloadTDSTCSCerificate
        '
        Me.DownloadTDSTCSCerificate.AutoSize = True
        Me.DownloadTDSTCSCerificate.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.DownloadTDSTCSCerificate.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.DownloadTDSTCSCerificate.LinkColor = System.Drawing.Color.Black
        Me.DownloadTDSTCSCerificate.Location = New System.Drawing.Point(747, 67)
        Me.DownloadTDSTCSCerificate.Name = "DownloadTDSTCSCerificate"
        Me.DownloadTDSTCSCerificate.Size = New System.Drawing.Size(237, 20)
        Me.DownloadTDSTCSCerificate.TabIndex = 3
        Me.DownloadTDSTCSCerificate.TabStop = True
        Me.DownloadTDSTCSCerificate.Text = "Download TDS/TCS Cerificate"
        '
        'TransactionBasedReport
        '
        Me.TransactionBasedReport.AutoSize = True
        Me.TransactionBasedReport.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.TransactionBasedReport.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.TransactionBasedReport.LinkColor = System.Drawing.Color.Black
        Me.TransactionBasedReport.Location = New System.Drawing.Point(747, 29)
        Me.TransactionBasedReport.Name = "TransactionBasedReport"
        Me.TransactionBasedReport.Size = New System.Drawing.Size(205, 20)
        Me.TransactionBasedReport.TabIndex = 2
        Me.TransactionBasedReport.TabStop = True
        Me.TransactionBasedReport.Text = "Transaction Based Report"
        '
        'LowerNoDeductionCollectionCertificate
        '
        Me.LowerNoDeductionCollectionCertificate.AutoSize = True
        Me.LowerNoDeductionCollectionCertificate.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.LowerNoDeductionCollectionCertificate.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LowerNoDeductionCollectionCertificate.LinkColor = System.Drawing.Color.Black
        Me.LowerNoDeductionCollectionCertificate.Location = New System.Drawing.Point(32, 32)
        Me.LowerNoDeductionCollectionCertificate.Name = "LowerNoDeductionCollectionCertificate"
        Me.LowerNoDeductionCollectionCertificate.Size = New System.Drawing.Size(344, 20)
        Me.LowerNoDeductionCollectionCertificate.TabIndex = 0
        Me.LowerNoDeductionCollectionCertificate.TabStop = True
        Me.LowerNoDeductionCollectionCertificate.Text = "Lower/No Deduction/Collection Certificate(s)"
        '
        'PDFGenerationUtility
        '
        Me.PDFGenerationUtility.AutoSize = True
        Me.PDFGenerationUtility.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.PDFGenerationUtility.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.PDFGenerationUtility.LinkColor = System.Drawing.Color.Black
        Me.PDFGenerationUtility.Location = New System.Drawing.Point(30, 30)
        Me.PDFGenerationUtility.Name = "PDFGenerationUtility"
        Me.PDFGenerationUtility.Size = New System.Drawing.Size(177, 20)
        Me.PDFGenerationUtility.TabIndex = 6
        Me.PDFGenerationUtility.TabStop = True
        Me.PDFGenerationUtility.Text = "PDF Generation Utility"
        '
        'Chkshowpwd
        '
        Me.Chkshowpwd.AutoSize = True
        Me.Chkshowpwd.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chkshowpwd.Location = New System.Drawing.Point(410, 12)
        Me.Chkshowpwd.Name = "Chkshowpwd"
        Me.Chkshowpwd.Size = New System.Drawing.Size(49, 22)
        Me.Chkshowpwd.TabIndex = 12
        Me.Chkshowpwd.Text = "🕳"
        Me.Chkshowpwd.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(200, 14)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 17)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "PWD"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(15, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 17)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "TAN"
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(253, 11)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.ReadOnly = True
        Me.txtPassword.Size = New System.Drawing.Size(150, 22)
        Me.txtPassword.TabIndex = 9
        '
        'txtUsername
        '
        Me.txtUsername.Location = New System.Drawing.Point(57, 11)
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.ReadOnly = True
        Me.txtUsername.Size = New System.Drawing.Size(137, 22)
        Me.txtUsername.TabIndex = 8
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.btnChromelog)
        Me.Panel1.Controls.Add(Me.btnLogin)
        Me.Panel1.Controls.Add(Me.txtPassword)
        Me.Panel1.Controls.Add(Me.Chkshowpwd)
        Me.Panel1.Controls.Add(Me.txtUsername)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1288, 45)
        Me.Panel1.TabIndex = 13
        '
        'btnChromelog
        '
        Me.btnChromelog.AutoSize = True
        Me.btnChromelog.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnChromelog.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnChromelog.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnChromelog.ForeColor = System.Drawing.Color.White
        Me.btnChromelog.Location = New System.Drawing.Point(819, 7)
        Me.btnChromelog.Name = "btnChromelog"
        Me.btnChromelog.Size = New System.Drawing.Size(262, 29)
        Me.btnChromelog.TabIndex = 14
        Me.btnChromelog.Text = "Login To Traces Chrome Browser"
        Me.btnChromelog.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnChromelog.UseVisualStyleBackColor = False
        '
        'btnLogin
        '
        Me.btnLogin.AutoSize = True
        Me.btnLogin.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnLogin.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLogin.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLogin.ForeColor = System.Drawing.Color.White
        Me.btnLogin.Location = New System.Drawing.Point(516, 8)
        Me.btnLogin.Name = "btnLogin"
        Me.btnLogin.Size = New System.Drawing.Size(239, 29)
        Me.btnLogin.TabIndex = 13
        Me.btnLogin.Text = "Login To Traces Web Browser"
        Me.btnLogin.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnLogin.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.GroupBox7)
        Me.Panel2.Controls.Add(Me.GroupBox6)
        Me.Panel2.Controls.Add(Me.frPasswordGuide)
        Me.Panel2.Controls.Add(Me.GroupBox1)
        Me.Panel2.Controls.Add(Me.GroupBox2)
        Me.Panel2.Controls.Add(Me.GroupBox5)
        Me.Panel2.Controls.Add(Me.GroupBox3)
        Me.Panel2.Controls.Add(Me.GroupBox4)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Font = New System.Drawing.Font("MS Reference Sans Serif", 10.2!)
        Me.Panel2.Location = New System.Drawing.Point(0, 45)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1288, 1010)
        Me.Panel2.TabIndex = 14
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.LinkPerq)
        Me.GroupBox7.Controls.Add(Me.LinkDSC)
        Me.GroupBox7.Controls.Add(Me.PDFGenerationUtility)
        Me.GroupBox7.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.GroupBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox7.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox7.Location = New System.Drawing.Point(516, 457)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(731, 73)
        Me.GroupBox7.TabIndex = 55
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Download Utility"
        '
        'LinkPerq
        '
        Me.LinkPerq.AutoSize = True
        Me.LinkPerq.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.LinkPerq.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkPerq.LinkColor = System.Drawing.Color.Black
        Me.LinkPerq.Location = New System.Drawing.Point(256, 30)
        Me.LinkPerq.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LinkPerq.Name = "LinkPerq"
        Me.LinkPerq.Size = New System.Drawing.Size(214, 20)
        Me.LinkPerq.TabIndex = 20
        Me.LinkPerq.TabStop = True
        Me.LinkPerq.Text = "Form 16 Prerequisite Setup"
        '
        'LinkDSC
        '
        Me.LinkDSC.AutoSize = True
        Me.LinkDSC.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        Me.LinkDSC.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkDSC.LinkColor = System.Drawing.Color.Black
        Me.LinkDSC.Location = New System.Drawing.Point(554, 28)
        Me.LinkDSC.Name = "LinkDSC"
        Me.LinkDSC.Size = New System.Drawing.Size(92, 20)
        Me.LinkDSC.TabIndex = 21
        Me.LinkDSC.TabStop = True
        Me.LinkDSC.Text = "DSC Utility"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.LinkPAO)
        Me.GroupBox6.Controls.Add(Me.LinkTaxPayer)
        Me.GroupBox6.Controls.Add(Me.LinkDeductor)
        Me.GroupBox6.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.GroupBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox6.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox6.Location = New System.Drawing.Point(39, 24)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(1208, 73)
        Me.GroupBox6.TabIndex = 54
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "New Registration"
        '
        'LinkPAO
        '
        Me.LinkPAO.AutoSize = True
        Me.LinkPAO.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkPAO.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkPAO.LinkColor = System.Drawing.Color.Black
        Me.LinkPAO.Location = New System.Drawing.Point(240, 36)
        Me.LinkPAO.Name = "LinkPAO"
        Me.LinkPAO.Size = New System.Drawing.Size(47, 20)
        Me.LinkPAO.TabIndex = 2
        Me.LinkPAO.TabStop = True
        Me.LinkPAO.Text = "PAO"
        '
        'LinkTaxPayer
        '
        Me.LinkTaxPayer.AutoSize = True
        Me.LinkTaxPayer.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkTaxPayer.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkTaxPayer.LinkColor = System.Drawing.Color.Black
        Me.LinkTaxPayer.Location = New System.Drawing.Point(130, 36)
        Me.LinkTaxPayer.Name = "LinkTaxPayer"
        Me.LinkTaxPayer.Size = New System.Drawing.Size(87, 20)
        Me.LinkTaxPayer.TabIndex = 1
        Me.LinkTaxPayer.TabStop = True
        Me.LinkTaxPayer.Text = "TaxPayer"
        '
        'LinkDeductor
        '
        Me.LinkDeductor.AutoSize = True
        Me.LinkDeductor.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkDeductor.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkDeductor.LinkColor = System.Drawing.Color.Black
        Me.LinkDeductor.Location = New System.Drawing.Point(24, 36)
        Me.LinkDeductor.Name = "LinkDeductor"
        Me.LinkDeductor.Size = New System.Drawing.Size(86, 20)
        Me.LinkDeductor.TabIndex = 0
        Me.LinkDeductor.TabStop = True
        Me.LinkDeductor.Text = "Deductor"
        '
        'frPasswordGuide
        '
        Me.frPasswordGuide.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.frPasswordGuide.Controls.Add(Me.Label7)
        Me.frPasswordGuide.Controls.Add(Me.Label6)
        Me.frPasswordGuide.Controls.Add(Me.Label5)
        Me.frPasswordGuide.Controls.Add(Me.Label4)
        Me.frPasswordGuide.Controls.Add(Me.Label3)
        Me.frPasswordGuide.Controls.Add(Me.txtPwd)
        Me.frPasswordGuide.Controls.Add(Me.CboQ)
        Me.frPasswordGuide.Controls.Add(Me.CboForm)
        Me.frPasswordGuide.Controls.Add(Me.cboTY)
        Me.frPasswordGuide.Controls.Add(Me.cboFT)
        Me.frPasswordGuide.Controls.Add(Me.FpSpread1)
        Me.frPasswordGuide.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.frPasswordGuide.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold)
        Me.frPasswordGuide.ForeColor = System.Drawing.Color.Blue
        Me.frPasswordGuide.Location = New System.Drawing.Point(39, 543)
        Me.frPasswordGuide.Margin = New System.Windows.Forms.Padding(4)
        Me.frPasswordGuide.Name = "frPasswordGuide"
        Me.frPasswordGuide.Padding = New System.Windows.Forms.Padding(4)
        Me.frPasswordGuide.Size = New System.Drawing.Size(1208, 436)
        Me.frPasswordGuide.TabIndex = 53
        Me.frPasswordGuide.TabStop = False
        Me.frPasswordGuide.Text = "Password Note:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(702, 31)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(156, 20)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "Password Format"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(537, 32)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(73, 20)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "Quarter"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(381, 32)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(52, 20)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Form"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(237, 32)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(31, 20)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "TY"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(15, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(86, 20)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "File Type"
        '
        'txtPwd
        '
        Me.txtPwd.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPwd.ForeColor = System.Drawing.Color.Blue
        Me.txtPwd.Location = New System.Drawing.Point(881, 29)
        Me.txtPwd.Name = "txtPwd"
        Me.txtPwd.Size = New System.Drawing.Size(311, 22)
        Me.txtPwd.TabIndex = 5
        '
        'CboQ
        '
        Me.CboQ.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboQ.FormattingEnabled = True
        Me.CboQ.Items.AddRange(New Object() {"Q1", "Q2", "Q3", "Q4"})
        Me.CboQ.Location = New System.Drawing.Point(622, 30)
        Me.CboQ.Name = "CboQ"
        Me.CboQ.Size = New System.Drawing.Size(70, 24)
        Me.CboQ.TabIndex = 4
        '
        'CboForm
        '
        Me.CboForm.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboForm.FormattingEnabled = True
        Me.CboForm.Items.AddRange(New Object() {"138", "140", "143", "144"})
        Me.CboForm.Location = New System.Drawing.Point(442, 31)
        Me.CboForm.Name = "CboForm"
        Me.CboForm.Size = New System.Drawing.Size(81, 24)
        Me.CboForm.TabIndex = 3
        '
        'cboTY
        '
        Me.cboTY.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTY.FormattingEnabled = True
        Me.cboTY.Items.AddRange(New Object() {"2026", "2027", "2028", "2029", "2030"})
        Me.cboTY.Location = New System.Drawing.Point(276, 30)
        Me.cboTY.Name = "cboTY"
        Me.cboTY.Size = New System.Drawing.Size(97, 24)
        Me.cboTY.TabIndex = 2
        '
        'cboFT
        '
        Me.cboFT.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFT.FormattingEnabled = True
        Me.cboFT.Items.AddRange(New Object() {"Conso File", "JR Report", "Form(130/131)"})
        Me.cboFT.Location = New System.Drawing.Point(108, 30)
        Me.cboFT.Name = "cboFT"
        Me.cboFT.Size = New System.Drawing.Size(121, 26)
        Me.cboFT.TabIndex = 1
        '
        'FpSpread1
        '
        Me.FpSpread1.About = "3.0.2004.2005"
        Me.FpSpread1.AccessibleDescription = "FpSpread1, Sheet1, Row 0, Column 0, Registration"
        Me.FpSpread1.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.FpSpread1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FpSpread1.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FpSpread1.Location = New System.Drawing.Point(7, 68)
        Me.FpSpread1.Margin = New System.Windows.Forms.Padding(4)
        Me.FpSpread1.Name = "FpSpread1"
        Me.FpSpread1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FpSpread1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpread1_Sheet1})
        Me.FpSpread1.Size = New System.Drawing.Size(1180, 334)
        Me.FpSpread1.TabIndex = 0
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FpSpread1.TextTipAppearance = TipAppearance1
        Me.FpSpread1.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'FpSpread1_Sheet1
        '
        Me.FpSpread1_Sheet1.Reset()
        Me.FpSpread1_Sheet1.SheetName = "Sheet1"
        'Formulas and custom names must be loaded with R1C1 reference style
        Me.FpSpread1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FpSpread1_Sheet1.ColumnCount = 3
        Me.FpSpread1_Sheet1.RowCount = 5
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).Value = "Registration"
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).Value = "It should be minimum of 8 alpha numeric character with at least one capital letter " &
    ""
        Me.FpSpread1_Sheet1.Cells.Get(0, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.FpSpread1_Sheet1.Cells.Get(0, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FpSpread1_Sheet1.Cells.Get(0, 2).Value = "Password123"
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).Value = "Consolidate File"
        Me.FpSpread1_Sheet1.Cells.Get(1, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.FpSpread1_Sheet1.Cells.Get(1, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FpSpread1_Sheet1.Cells.Get(1, 1).Value = "<TAN Allotment Date, Form Type, Quarter, Tax Year> Format: DDMMYYNNNQNYYYY"
        Me.FpSpread1_Sheet1.Cells.Get(1, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.FpSpread1_Sheet1.Cells.Get(1, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FpSpread1_Sheet1.Cells.Get(1, 2).Value = "010100140Q12026"
        Me.FpSpread1_Sheet1.Cells.Get(2, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.FpSpread1_Sheet1.Cells.Get(2, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FpSpread1_Sheet1.Cells.Get(2, 0).Value = "Form 130/ 131"
        Me.FpSpread1_Sheet1.Cells.Get(2, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.FpSpread1_Sheet1.Cells.Get(2, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FpSpread1_Sheet1.Cells.Get(2, 1).Value = "TAN (Capital Letter)"
        Me.FpSpread1_Sheet1.Cells.Get(2, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.FpSpread1_Sheet1.Cells.Get(2, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FpSpread1_Sheet1.Cells.Get(2, 2).Value = "NGPC77777A"
        Me.FpSpread1_Sheet1.Cells.Get(3, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.FpSpread1_Sheet1.Cells.Get(3, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FpSpread1_Sheet1.Cells.Get(3, 0).Value = "Justification Report"
        Me.FpSpread1_Sheet1.Cells.Get(3, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.FpSpread1_Sheet1.Cells.Get(3, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FpSpread1_Sheet1.Cells.Get(3, 1).Value = "JR_TANFormTypeQuarterFY"
        Me.FpSpread1_Sheet1.Cells.Get(3, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.FpSpread1_Sheet1.Cells.Get(3, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FpSpread1_Sheet1.Cells.Get(3, 2).Value = "JR_NGPC77777A140Q22026"
        Me.FpSpread1_Sheet1.Cells.Get(4, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.FpSpread1_Sheet1.Cells.Get(4, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FpSpread1_Sheet1.Cells.Get(4, 0).Value = "Intimation Received"
        Me.FpSpread1_Sheet1.Cells.Get(4, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.FpSpread1_Sheet1.Cells.Get(4, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FpSpread1_Sheet1.Cells.Get(4, 1).Value = "First four Character of TAN_Date Of Filing Of Original Return(DDMMYYYY)"
        Me.FpSpread1_Sheet1.Cells.Get(4, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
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
        Me.FpSpread1_Sheet1.Columns.Get(0).BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.FpSpread1_Sheet1.Columns.Get(0).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FpSpread1_Sheet1.Columns.Get(0).Label = "Type"
        Me.FpSpread1_Sheet1.Columns.Get(0).Locked = True
        Me.FpSpread1_Sheet1.Columns.Get(0).Width = 136.0!
        Me.FpSpread1_Sheet1.Columns.Get(1).BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        TextCellType1.Multiline = True
        TextCellType1.WordWrap = True
        Me.FpSpread1_Sheet1.Columns.Get(1).CellType = TextCellType1
        Me.FpSpread1_Sheet1.Columns.Get(1).Label = "Password"
        Me.FpSpread1_Sheet1.Columns.Get(1).Locked = True
        Me.FpSpread1_Sheet1.Columns.Get(1).Width = 500.0!
        Me.FpSpread1_Sheet1.Columns.Get(2).BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.FpSpread1_Sheet1.Columns.Get(2).Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FpSpread1_Sheet1.Columns.Get(2).Label = "Example"
        Me.FpSpread1_Sheet1.Columns.Get(2).Locked = True
        Me.FpSpread1_Sheet1.Columns.Get(2).Width = 207.0!
        Me.FpSpread1_Sheet1.GrayAreaBackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        CType(Me.FpSpread1_Sheet1.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = True
        Me.FpSpread1_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.FpSpread1_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.FpSpread1_Sheet1.Rows.Get(0).BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.FpSpread1_Sheet1.Rows.Get(0).Height = 26.0!
        Me.FpSpread1_Sheet1.Rows.Get(1).BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.FpSpread1_Sheet1.Rows.Get(1).Height = 40.0!
        Me.FpSpread1_Sheet1.Rows.Get(2).BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.FpSpread1_Sheet1.Rows.Get(2).Height = 30.0!
        Me.FpSpread1_Sheet1.Rows.Get(3).BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.FpSpread1_Sheet1.Rows.Get(3).Height = 29.0!
        Me.FpSpread1_Sheet1.Rows.Get(4).BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.FpSpread1_Sheet1.Rows.Get(4).Height = 27.0!
        Me.FpSpread1_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.FpSpread1_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.FpSpread1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'frmTracesLink2025
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(1288, 1055)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmTracesLink2025"
        Me.Text = "Traces Link(Deductor Login)"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.frPasswordGuide.ResumeLayout(False)
        Me.frPasswordGuide.PerformLayout()
        CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents FileRequestforRefund As LinkLabel
    Friend WithEvents FileTDSTCSFormStatement As LinkLabel
    Friend WithEvents ViewFiledFormandStatement As LinkLabel
    Friend WithEvents FileFormandStatement As LinkLabel
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents ViewDefaultSummary As LinkLabel
    Friend WithEvents ViewTDSTCSCredit As LinkLabel
    Friend WithEvents ViewLowerNoDeductioCollectionCertificate As LinkLabel
    Friend WithEvents SubmitandTrackApplication As LinkLabel
    Friend WithEvents PANVerification As LinkLabel
    Friend WithEvents DeclarationtoDepositeLowerTDS As LinkLabel
    Friend WithEvents DeclarationforNonFilingofStatement As LinkLabel
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents CheckChallanBINStatus As LinkLabel
    Friend WithEvents RaiseTrackrequestforOLTASChallanCorrection As LinkLabel
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents Worklist As LinkLabel
    Friend WithEvents eProceedings As LinkLabel
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents PDFGenerationUtility As LinkLabel
    Friend WithEvents DownloadConsoFile As LinkLabel
    Friend WithEvents DownloadJustificationReport As LinkLabel
    Friend WithEvents ListofPANErrors As LinkLabel
    Friend WithEvents DownloadTDSTCSCerificate As LinkLabel
    Friend WithEvents TransactionBasedReport As LinkLabel
    Friend WithEvents LowerNoDeductionCollectionCertificate As LinkLabel
    Friend WithEvents Chkshowpwd As CheckBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents txtPassword As TextBox
    Friend WithEvents txtUsername As TextBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents btnLogin As Button
    Friend WithEvents frPasswordGuide As GroupBox
    Friend WithEvents FpSpread1 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FpSpread1_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Label7 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents txtPwd As TextBox
    Friend WithEvents CboQ As ComboBox
    Friend WithEvents CboForm As ComboBox
    Friend WithEvents cboTY As ComboBox
    Friend WithEvents cboFT As ComboBox
    Friend WithEvents GroupBox6 As GroupBox
    Friend WithEvents LinkPAO As LinkLabel
    Friend WithEvents LinkTaxPayer As LinkLabel
    Friend WithEvents LinkDeductor As LinkLabel
    Friend WithEvents LinkPerq As LinkLabel
    Friend WithEvents LinkDSC As LinkLabel
    Friend WithEvents GroupBox7 As GroupBox
    Friend WithEvents btnChromelog As Button
End Class
