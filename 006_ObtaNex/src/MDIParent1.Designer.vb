Partial Class MDIParent1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MDIParent1))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblTPCRN = New System.Windows.Forms.LinkLabel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblCompanyName = New System.Windows.Forms.Label()
        Me.MenuStrip = New System.Windows.Forms.MenuStrip()
        Me.TaxProToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TDSRateChartToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TDSTCSReturnToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Form24GToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Form24QNewFY201819ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Form24QToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Form26QToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Form27QToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Form27EQToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Form26QAToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Form26QAAToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CertificateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Form16TRACESFY1819ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Form16FY1819ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Form16TRACESToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Form16SoftwareToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Form16AToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Form16ASoftwareToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Form27DToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalaryRelatedFormToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Form12BAToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Form10EToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.OtherTDSFormToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Form15GToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Form15HConsolidatedToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Form15HToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Form15GOldToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Form15HOldToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Form13ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Form15CAToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Form15CBNewToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Form15CBToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Form27CToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AuditFormToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Form10BToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Form29BToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.TDSMailManagerToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ShortDeductionRegisterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReportsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CorporateReportToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TDSReportFor3CDToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.OnlineServicesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TDSCPCQuickLinksToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NSDLQuickLinksToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KnowYourPANToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KnowYourTANToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KnowYourJurisdictionalAOToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TaxProSignatureUtility = New System.Windows.Forms.ToolStripMenuItem()
        Me.UserManagementToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ApplicationSettingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LicenseProductToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportLicenseFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RenewalRequestDetailsDownloadLicenseFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportSelectedAssesseeFromOldAccessDatabaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyAssesseewiseDataFromBackupToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutTaxProETDSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WhatsNewInFVUFVUChangesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WhatsNewInNewVersionNewEnhancementsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TaxProBranchesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BackupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChallanToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChallansToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Challan281ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Challan282ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Challan284TaxUnderTheUndisclosedForeignIncomeAndAssetsAndImpositionOfTaxACT2015ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Challan285EqualizationLevyToolStrip = New System.Windows.Forms.ToolStripMenuItem()
        Me.Challan286ToolStrip = New System.Windows.Forms.ToolStripMenuItem()
        Me.Challan287ToolStrip = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChallancumReturn26QBToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChallancumReturn26QCToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChallanRegisterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.challan26QD = New System.Windows.Forms.ToolStripMenuItem()
        Me.FormsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PANFormToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PANForm49AAToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PANCorrectionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TANFormToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TANCorrectionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ITR1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AINApplicationToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Form10AToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Form10CCCToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Form10GToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Form10IToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Form11ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Form11AToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FormRegistrationOFFirm = New System.Windows.Forms.ToolStripMenuItem()
        Me.FormNo28AToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Form30ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Form34AToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Form35NewToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Form35ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Form36NewToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Form36ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Form61ToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Form60NewToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Form60ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Form64AToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Form64BToolStripMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.LetterOfAuthorityToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileTransferApplicationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VakalatnamaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SFTReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSFTAIRReturnFY201617 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSFTInt_Div = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSFTAIRReturnToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSFTLogin = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DoNotUseFVUJarFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ColourToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UpdateYourProfileInTaxProOnlyForLicenseUserToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TemplateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DownloadLatestTDSExcelTemplateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TDSReturnFileTemplateToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Form15G15HTemplateToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Form12BATemplateToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblLicenseStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblLicenseProduct = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel4 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblLicenseFY = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel5 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblExpire = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblExpiryDate = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ConsumedAndBalanceChallanReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1.SuspendLayout()
        Me.MenuStrip.SuspendLayout()
        Me.StatusStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 100
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ToolTip1.InitialDelay = 100
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 20
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.ToolTip1.ToolTipTitle = "TaxPro e-TDS"
        '
        'lblTPCRN
        '
        Me.lblTPCRN.AutoSize = True
        Me.lblTPCRN.BackColor = System.Drawing.Color.Transparent
        Me.lblTPCRN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTPCRN.ForeColor = System.Drawing.Color.Blue
        Me.lblTPCRN.Location = New System.Drawing.Point(1022, 10)
        Me.lblTPCRN.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTPCRN.Name = "lblTPCRN"
        Me.lblTPCRN.Size = New System.Drawing.Size(71, 20)
        Me.lblTPCRN.TabIndex = 14
        Me.lblTPCRN.TabStop = True
        Me.lblTPCRN.Text = "TPCRN"
        Me.ToolTip1.SetToolTip(Me.lblTPCRN, "Click Here for TaxPro Customer Login on www.vendor.example")
        '
        'Panel1
        '
        Me.Panel1.BackgroundImage = CType(resources.GetObject("Panel1.BackgroundImage"), System.Drawing.Image)
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.Controls.Add(Me.lblTPCRN)
        Me.Panel1.Controls.Add(Me.lblCompanyName)
        Me.Panel1.Controls.Add(Me.MenuStrip)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1338, 32)
        Me.Panel1.TabIndex = 12
        '
        'lblCompanyName
        '
        Me.lblCompanyName.BackColor = System.Drawing.Color.Transparent
        Me.lblCompanyName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompanyName.ForeColor = System.Drawing.Color.Black
        Me.lblCompanyName.Location = New System.Drawing.Point(534, 3)
        Me.lblCompanyName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCompanyName.Name = "lblCompanyName"
        Me.lblCompanyName.Size = New System.Drawing.Size(487, 29)
        Me.lblCompanyName.TabIndex = 11
        Me.lblCompanyName.Text = "ABC && Associates"
        Me.lblCompanyName.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'MenuStrip
        '
        Me.MenuStrip.BackgroundImage = CType(resources.GetObject("MenuStrip.BackgroundImage"), System.Drawing.Image)
        Me.MenuStrip.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.MenuStrip.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TaxProToolStripMenuItem, Me.ChallanToolStripMenuItem, Me.FormsToolStripMenuItem, Me.SFTReportToolStripMenuItem, Me.OptionsToolStripMenuItem, Me.TemplateToolStripMenuItem})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Size = New System.Drawing.Size(1338, 28)
        Me.MenuStrip.TabIndex = 5
        Me.MenuStrip.Text = "MenuStrip"
        '
        'TaxProToolStripMenuItem
        '
        Me.TaxProToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TDSRateChartToolStripMenuItem, Me.TDSTCSReturnToolStripMenuItem, Me.CertificateToolStripMenuItem, Me.SalaryRelatedFormToolStripMenuItem, Me.ToolStripMenuItem1, Me.OtherTDSFormToolStripMenuItem, Me.AuditFormToolStripMenuItem, Me.ToolStripMenuItem6, Me.TDSMailManagerToolStripMenuItem8, Me.ToolStripMenuItem2, Me.ShortDeductionRegisterToolStripMenuItem, Me.ReportsToolStripMenuItem, Me.CorporateReportToolStripMenuItem7, Me.TDSReportFor3CDToolStripMenuItem7, Me.ToolStripMenuItem4, Me.OnlineServicesToolStripMenuItem, Me.ToolStripMenuItem3, Me.ToolsToolStripMenuItem, Me.HelpToolStripMenuItem, Me.BackupToolStripMenuItem, Me.ToolStripMenuItem5, Me.ExitToolStripMenuItem})
        Me.TaxProToolStripMenuItem.Name = "TaxProToolStripMenuItem"
        Me.TaxProToolStripMenuItem.Size = New System.Drawing.Size(66, 24)
        Me.TaxProToolStripMenuItem.Text = "TaxPro"
        '
        'TDSRateChartToolStripMenuItem
        '
        Me.TDSRateChartToolStripMenuItem.Image = CType(resources.GetObject("TDSRateChartToolStripMenuItem.Image"), System.Drawing.Image)
        Me.TDSRateChartToolStripMenuItem.Name = "TDSRateChartToolStripMenuItem"
        Me.TDSRateChartToolStripMenuItem.Size = New System.Drawing.Size(385, 26)
        Me.TDSRateChartToolStripMenuItem.Text = "TDS Rate Chart"
        '
        'TDSTCSReturnToolStripMenuItem
        '
        Me.TDSTCSReturnToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Form24GToolStripMenuItem, Me.Form24QNewFY201819ToolStripMenuItem7, Me.Form24QToolStripMenuItem, Me.Form26QToolStripMenuItem, Me.Form27QToolStripMenuItem, Me.Form27EQToolStripMenuItem, Me.Form26QAToolStripMenuItem, Me.Form26QAAToolStripMenuItem})
        Me.TDSTCSReturnToolStripMenuItem.Image = CType(resources.GetObject("TDSTCSReturnToolStripMenuItem.Image"), System.Drawing.Image)
        Me.TDSTCSReturnToolStripMenuItem.Name = "TDSTCSReturnToolStripMenuItem"
        Me.TDSTCSReturnToolStripMenuItem.Size = New System.Drawing.Size(385, 26)
        Me.TDSTCSReturnToolStripMenuItem.Text = "TDS/TCS Return"
        '
        'Form24GToolStripMenuItem
        '
        Me.Form24GToolStripMenuItem.Image = CType(resources.GetObject("Form24GToolStripMenuItem.Image"), System.Drawing.Image)
        Me.Form24GToolStripMenuItem.Name = "Form24GToolStripMenuItem"
        Me.Form24GToolStripMenuItem.Size = New System.Drawing.Size(546, 26)
        Me.Form24GToolStripMenuItem.Text = "Form 24G -   Monthly Book Adjustment Statement for Govt. Org."
        '
        'Form24QNewFY201819ToolStripMenuItem7
        '
        Me.Form24QNewFY201819ToolStripMenuItem7.Image = CType(resources.GetObject("Form24QNewFY201819ToolStripMenuItem7.Image"), System.Drawing.Image)
        Me.Form24QNewFY201819ToolStripMenuItem7.Name = "Form24QNewFY201819ToolStripMenuItem7"
        Me.Form24QNewFY201819ToolStripMenuItem7.Size = New System.Drawing.Size(546, 26)
        Me.Form24QNewFY201819ToolStripMenuItem7.Text = "Form 24Q -   Salary TDS Return [New from FY 2018-2019]"
        '
        'Form24QToolStripMenuItem
        '
        Me.Form24QToolStripMenuItem.Image = CType(resources.GetObject("Form24QToolStripMenuItem.Image"), System.Drawing.Image)
        Me.Form24QToolStripMenuItem.Name = "Form24QToolStripMenuItem"
        Me.Form24QToolStripMenuItem.Size = New System.Drawing.Size(546, 26)
        Me.Form24QToolStripMenuItem.Text = "Form 24Q -   Salary TDS Return [Old Form With Old Salary Annexure]"
        '
        'Form26QToolStripMenuItem
        '
        Me.Form26QToolStripMenuItem.Image = CType(resources.GetObject("Form26QToolStripMenuItem.Image"), System.Drawing.Image)
        Me.Form26QToolStripMenuItem.Name = "Form26QToolStripMenuItem"
        Me.Form26QToolStripMenuItem.Size = New System.Drawing.Size(546, 26)
        Me.Form26QToolStripMenuItem.Text = "Form 26Q -   Non-Salary TDS Return"
        '
        'Form27QToolStripMenuItem
        '
        Me.Form27QToolStripMenuItem.Image = CType(resources.GetObject("Form27QToolStripMenuItem.Image"), System.Drawing.Image)
        Me.Form27QToolStripMenuItem.Name = "Form27QToolStripMenuItem"
        Me.Form27QToolStripMenuItem.Size = New System.Drawing.Size(546, 26)
        Me.Form27QToolStripMenuItem.Text = "Form 27Q -   Non-Salary Non-Resident TDS Return"
        '
        'Form27EQToolStripMenuItem
        '
        Me.Form27EQToolStripMenuItem.Image = CType(resources.GetObject("Form27EQToolStripMenuItem.Image"), System.Drawing.Image)
        Me.Form27EQToolStripMenuItem.Name = "Form27EQToolStripMenuItem"
        Me.Form27EQToolStripMenuItem.Size = New System.Drawing.Size(546, 26)
        Me.Form27EQToolStripMenuItem.Text = "Form 27EQ - TCS Return"
        '
        'Form26QAToolStripMenuItem
        '
        Me.Form26QAToolStripMenuItem.Image = CType(resources.GetObject("Form26QAToolStripMenuItem.Image"), System.Drawing.Image)
        Me.Form26QAToolStripMenuItem.Name = "Form26QAToolStripMenuItem"
        Me.Form26QAToolStripMenuItem.Size = New System.Drawing.Size(546, 26)
        Me.Form26QAToolStripMenuItem.Text = "Form 26QA"
        Me.Form26QAToolStripMenuItem.Visible = False
        '
        'Form26QAAToolStripMenuItem
        '
        Me.Form26QAAToolStripMenuItem.Image = CType(resources.GetObject("Form26QAAToolStripMenuItem.Image"), System.Drawing.Image)
        Me.Form26QAAToolStripMenuItem.Name = "Form26QAAToolStripMenuItem"
        Me.Form26QAAToolStripMenuItem.Size = New System.Drawing.Size(546, 26)
        Me.Form26QAAToolStripMenuItem.Text = "Form 26QAA"
        Me.Form26QAAToolStripMenuItem.Visible = False
        '
        'CertificateToolStripMenuItem
        '
        Me.CertificateToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Form16TRACESFY1819ToolStripMenuItem, Me.Form16FY1819ToolStripMenuItem7, Me.Form16TRACESToolStripMenuItem, Me.Form16SoftwareToolStripMenuItem7, Me.Form16AToolStripMenuItem, Me.Form16ASoftwareToolStripMenuItem, Me.Form27DToolStripMenuItem})
        Me.CertificateToolStripMenuItem.Image = CType(resources.GetObject("CertificateToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CertificateToolStripMenuItem.Name = "CertificateToolStripMenuItem"
        Me.CertificateToolStripMenuItem.Size = New System.Drawing.Size(385, 26)
        Me.CertificateToolStripMenuItem.Text = "Certificate"
        '
        'Form16TRACESFY1819ToolStripMenuItem
        '
        Me.Form16TRACESFY1819ToolStripMenuItem.Image = CType(resources.GetObject("Form16TRACESFY1819ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.Form16TRACESFY1819ToolStripMenuItem.Name = "Form16TRACESFY1819ToolStripMenuItem"
        Me.Form16TRACESFY1819ToolStripMenuItem.Size = New System.Drawing.Size(500, 26)
        Me.Form16TRACESFY1819ToolStripMenuItem.Text = "Form 16 New - TRACES - (Salary Certificate) From FY 2018-19"
        '
        'Form16FY1819ToolStripMenuItem7
        '
        Me.Form16FY1819ToolStripMenuItem7.Image = CType(resources.GetObject("Form16FY1819ToolStripMenuItem7.Image"), System.Drawing.Image)
        Me.Form16FY1819ToolStripMenuItem7.Name = "Form16FY1819ToolStripMenuItem7"
        Me.Form16FY1819ToolStripMenuItem7.Size = New System.Drawing.Size(500, 26)
        Me.Form16FY1819ToolStripMenuItem7.Text = "Form 16 New- Software - (Salary Certificate) From FY 2018-19"
        '
        'Form16TRACESToolStripMenuItem
        '
        Me.Form16TRACESToolStripMenuItem.Image = CType(resources.GetObject("Form16TRACESToolStripMenuItem.Image"), System.Drawing.Image)
        Me.Form16TRACESToolStripMenuItem.Name = "Form16TRACESToolStripMenuItem"
        Me.Form16TRACESToolStripMenuItem.Size = New System.Drawing.Size(500, 26)
        Me.Form16TRACESToolStripMenuItem.Text = "Form 16 - TRACES - (Salary Certificate) upto FY 2018-19"
        '
        'Form16SoftwareToolStripMenuItem7
        '
        Me.Form16SoftwareToolStripMenuItem7.Image = CType(resources.GetObject("Form16SoftwareToolStripMenuItem7.Image"), System.Drawing.Image)
        Me.Form16SoftwareToolStripMenuItem7.Name = "Form16SoftwareToolStripMenuItem7"
        Me.Form16SoftwareToolStripMenuItem7.Size = New System.Drawing.Size(500, 26)
        Me.Form16SoftwareToolStripMenuItem7.Text = "Form 16 - Software - (Salary Certificate)  upto FY 2018-19"
        '
        'Form16AToolStripMenuItem
        '
        Me.Form16AToolStripMenuItem.Image = CType(resources.GetObject("Form16AToolStripMenuItem.Image"), System.Drawing.Image)
        Me.Form16AToolStripMenuItem.Name = "Form16AToolStripMenuItem"
        Me.Form16AToolStripMenuItem.Size = New System.Drawing.Size(500, 26)
        Me.Form16AToolStripMenuItem.Text = "Form 16A - TRACES - (Non-Salary Certificate)"
        '
        'Form16ASoftwareToolStripMenuItem
        '
        Me.Form16ASoftwareToolStripMenuItem.Image = CType(resources.GetObject("Form16ASoftwareToolStripMenuItem.Image"), System.Drawing.Image)
        Me.Form16ASoftwareToolStripMenuItem.Name = "Form16ASoftwareToolStripMenuItem"
        Me.Form16ASoftwareToolStripMenuItem.Size = New System.Drawing.Size(500, 26)
        Me.Form16ASoftwareToolStripMenuItem.Text = "Form 16A - Software- (Non-Salary Certificate)"
        '
        'Form27DToolStripMenuItem
        '
        Me.Form27DToolStripMenuItem.Image = CType(resources.GetObject("Form27DToolStripMenuItem.Image"), System.Drawing.Image)
        Me.Form27DToolStripMenuItem.Name = "Form27DToolStripMenuItem"
        Me.Form27DToolStripMenuItem.Size = New System.Drawing.Size(500, 26)
        Me.Form27DToolStripMenuItem.Text = "Form 27D - (TCS Certificate)"
        '
        'SalaryRelatedFormToolStripMenuItem
        '
        Me.SalaryRelatedFormToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Form12BAToolStripMenuItem, Me.Form10EToolStripMenuItem})
        Me.SalaryRelatedFormToolStripMenuItem.Image = CType(resources.GetObject("SalaryRelatedFormToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SalaryRelatedFormToolStripMenuItem.Name = "SalaryRelatedFormToolStripMenuItem"
        Me.SalaryRelatedFormToolStripMenuItem.Size = New System.Drawing.Size(385, 26)
        Me.SalaryRelatedFormToolStripMenuItem.Text = "Salary Related Form"
        Me.SalaryRelatedFormToolStripMenuItem.Visible = False
        '
        'Form12BAToolStripMenuItem
        '
        Me.Form12BAToolStripMenuItem.Image = CType(resources.GetObject("Form12BAToolStripMenuItem.Image"), System.Drawing.Image)
        Me.Form12BAToolStripMenuItem.Name = "Form12BAToolStripMenuItem"
        Me.Form12BAToolStripMenuItem.Size = New System.Drawing.Size(207, 26)
        Me.Form12BAToolStripMenuItem.Text = "Form 12BA (Bulk)"
        '
        'Form10EToolStripMenuItem
        '
        Me.Form10EToolStripMenuItem.Image = CType(resources.GetObject("Form10EToolStripMenuItem.Image"), System.Drawing.Image)
        Me.Form10EToolStripMenuItem.Name = "Form10EToolStripMenuItem"
        Me.Form10EToolStripMenuItem.Size = New System.Drawing.Size(207, 26)
        Me.Form10EToolStripMenuItem.Text = "Form 10E"
        Me.Form10EToolStripMenuItem.Visible = False
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(382, 6)
        '
        'OtherTDSFormToolStripMenuItem
        '
        Me.OtherTDSFormToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem8, Me.Form15GToolStripMenuItem, Me.Form15HConsolidatedToolStripMenuItem9, Me.Form15HToolStripMenuItem, Me.Form15GOldToolStripMenuItem, Me.Form15HOldToolStripMenuItem, Me.Form13ToolStripMenuItem, Me.Form15CAToolStripMenuItem, Me.Form15CBNewToolStripMenuItem10, Me.Form15CBToolStripMenuItem, Me.Form27CToolStripMenuItem, Me.ToolStripMenuItem7})
        Me.OtherTDSFormToolStripMenuItem.Image = CType(resources.GetObject("OtherTDSFormToolStripMenuItem.Image"), System.Drawing.Image)
        Me.OtherTDSFormToolStripMenuItem.Name = "OtherTDSFormToolStripMenuItem"
        Me.OtherTDSFormToolStripMenuItem.Size = New System.Drawing.Size(385, 26)
        Me.OtherTDSFormToolStripMenuItem.Text = "Other TDS Form"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Image = CType(resources.GetObject("ToolStripMenuItem8.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(387, 26)
        Me.ToolStripMenuItem8.Text = "Form 15G Consolidate Statement (Quarterly)"
        '
        'Form15GToolStripMenuItem
        '
        Me.Form15GToolStripMenuItem.Image = CType(resources.GetObject("Form15GToolStripMenuItem.Image"), System.Drawing.Image)
        Me.Form15GToolStripMenuItem.Name = "Form15GToolStripMenuItem"
        Me.Form15GToolStripMenuItem.Size = New System.Drawing.Size(387, 26)
        Me.Form15GToolStripMenuItem.Text = "Form 15G"
        '
        'Form15HConsolidatedToolStripMenuItem9
        '
        Me.Form15HConsolidatedToolStripMenuItem9.Image = CType(resources.GetObject("Form15HConsolidatedToolStripMenuItem9.Image"), System.Drawing.Image)
        Me.Form15HConsolidatedToolStripMenuItem9.Name = "Form15HConsolidatedToolStripMenuItem9"
        Me.Form15HConsolidatedToolStripMenuItem9.Size = New System.Drawing.Size(387, 26)
        Me.Form15HConsolidatedToolStripMenuItem9.Text = "Form 15H Consolidate Statement (Quarterly)"
        '
        'Form15HToolStripMenuItem
        '
        Me.Form15HToolStripMenuItem.Image = CType(resources.GetObject("Form15HToolStripMenuItem.Image"), System.Drawing.Image)
        Me.Form15HToolStripMenuItem.Name = "Form15HToolStripMenuItem"
        Me.Form15HToolStripMenuItem.Size = New System.Drawing.Size(387, 26)
        Me.Form15HToolStripMenuItem.Text = "Form 15H"
        '
        'Form15GOldToolStripMenuItem
        '
        Me.Form15GOldToolStripMenuItem.Image = CType(resources.GetObject("Form15GOldToolStripMenuItem.Image"), System.Drawing.Image)
        Me.Form15GOldToolStripMenuItem.Name = "Form15GOldToolStripMenuItem"
        Me.Form15GOldToolStripMenuItem.Size = New System.Drawing.Size(387, 26)
        Me.Form15GOldToolStripMenuItem.Text = "Form 15G (Old)"
        '
        'Form15HOldToolStripMenuItem
        '
        Me.Form15HOldToolStripMenuItem.Image = CType(resources.GetObject("Form15HOldToolStripMenuItem.Image"), System.Drawing.Image)
        Me.Form15HOldToolStripMenuItem.Name = "Form15HOldToolStripMenuItem"
        Me.Form15HOldToolStripMenuItem.Size = New System.Drawing.Size(387, 26)
        Me.Form15HOldToolStripMenuItem.Text = "Form 15H (Old)"
        '
        'Form13ToolStripMenuItem
        '
        Me.Form13ToolStripMenuItem.Image = CType(resources.GetObject("Form13ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.Form13ToolStripMenuItem.Name = "Form13ToolStripMenuItem"
        Me.Form13ToolStripMenuItem.Size = New System.Drawing.Size(387, 26)
        Me.Form13ToolStripMenuItem.Text = "Form 13"
        '
        'Form15CAToolStripMenuItem
        '
        Me.Form15CAToolStripMenuItem.Image = CType(resources.GetObject("Form15CAToolStripMenuItem.Image"), System.Drawing.Image)
        Me.Form15CAToolStripMenuItem.Name = "Form15CAToolStripMenuItem"
        Me.Form15CAToolStripMenuItem.Size = New System.Drawing.Size(387, 26)
        Me.Form15CAToolStripMenuItem.Text = "Form 15CA"
        '
        'Form15CBNewToolStripMenuItem10
        '
        Me.Form15CBNewToolStripMenuItem10.Image = CType(resources.GetObject("Form15CBNewToolStripMenuItem10.Image"), System.Drawing.Image)
        Me.Form15CBNewToolStripMenuItem10.Name = "Form15CBNewToolStripMenuItem10"
        Me.Form15CBNewToolStripMenuItem10.Size = New System.Drawing.Size(387, 26)
        Me.Form15CBNewToolStripMenuItem10.Text = "Form 15CB (Online e-File Generation)"
        '
        'Form15CBToolStripMenuItem
        '
        Me.Form15CBToolStripMenuItem.Image = CType(resources.GetObject("Form15CBToolStripMenuItem.Image"), System.Drawing.Image)
        Me.Form15CBToolStripMenuItem.Name = "Form15CBToolStripMenuItem"
        Me.Form15CBToolStripMenuItem.Size = New System.Drawing.Size(387, 26)
        Me.Form15CBToolStripMenuItem.Text = "Form 15CB (Old)"
        '
        'Form27CToolStripMenuItem
        '
        Me.Form27CToolStripMenuItem.Image = CType(resources.GetObject("Form27CToolStripMenuItem.Image"), System.Drawing.Image)
        Me.Form27CToolStripMenuItem.Name = "Form27CToolStripMenuItem"
        Me.Form27CToolStripMenuItem.Size = New System.Drawing.Size(387, 26)
        Me.Form27CToolStripMenuItem.Text = "Form 27C"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Image = CType(resources.GetObject("ToolStripMenuItem7.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(387, 26)
        Me.ToolStripMenuItem7.Text = "Form 15CC"
        '
        'AuditFormToolStripMenuItem
        '
        Me.AuditFormToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Form10BToolStripMenuItem, Me.Form29BToolStripMenuItem})
        Me.AuditFormToolStripMenuItem.Image = CType(resources.GetObject("AuditFormToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AuditFormToolStripMenuItem.Name = "AuditFormToolStripMenuItem"
        Me.AuditFormToolStripMenuItem.Size = New System.Drawing.Size(385, 26)
        Me.AuditFormToolStripMenuItem.Text = "Audit Form"
        '
        'Form10BToolStripMenuItem
        '
        Me.Form10BToolStripMenuItem.Image = CType(resources.GetObject("Form10BToolStripMenuItem.Image"), System.Drawing.Image)
        Me.Form10BToolStripMenuItem.Name = "Form10BToolStripMenuItem"
        Me.Form10BToolStripMenuItem.Size = New System.Drawing.Size(155, 26)
        Me.Form10BToolStripMenuItem.Text = "Form 10B"
        '
        'Form29BToolStripMenuItem
        '
        Me.Form29BToolStripMenuItem.Image = CType(resources.GetObject("Form29BToolStripMenuItem.Image"), System.Drawing.Image)
        Me.Form29BToolStripMenuItem.Name = "Form29BToolStripMenuItem"
        Me.Form29BToolStripMenuItem.Size = New System.Drawing.Size(155, 26)
        Me.Form29BToolStripMenuItem.Text = "Form 29B"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(382, 6)
        '
        'TDSMailManagerToolStripMenuItem8
        '
        Me.TDSMailManagerToolStripMenuItem8.Image = CType(resources.GetObject("TDSMailManagerToolStripMenuItem8.Image"), System.Drawing.Image)
        Me.TDSMailManagerToolStripMenuItem8.Name = "TDSMailManagerToolStripMenuItem8"
        Me.TDSMailManagerToolStripMenuItem8.Size = New System.Drawing.Size(385, 26)
        Me.TDSMailManagerToolStripMenuItem8.Text = "TDS Mail Manager"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(382, 6)
        '
        'ShortDeductionRegisterToolStripMenuItem
        '
        Me.ShortDeductionRegisterToolStripMenuItem.Image = CType(resources.GetObject("ShortDeductionRegisterToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ShortDeductionRegisterToolStripMenuItem.Name = "ShortDeductionRegisterToolStripMenuItem"
        Me.ShortDeductionRegisterToolStripMenuItem.Size = New System.Drawing.Size(385, 26)
        Me.ShortDeductionRegisterToolStripMenuItem.Text = "Short Deduction / Lower Deduction Register"
        '
        'ReportsToolStripMenuItem
        '
        Me.ReportsToolStripMenuItem.Image = CType(resources.GetObject("ReportsToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ReportsToolStripMenuItem.Name = "ReportsToolStripMenuItem"
        Me.ReportsToolStripMenuItem.Size = New System.Drawing.Size(385, 26)
        Me.ReportsToolStripMenuItem.Text = "Reports"
        '
        'CorporateReportToolStripMenuItem7
        '
        Me.CorporateReportToolStripMenuItem7.Image = CType(resources.GetObject("CorporateReportToolStripMenuItem7.Image"), System.Drawing.Image)
        Me.CorporateReportToolStripMenuItem7.Name = "CorporateReportToolStripMenuItem7"
        Me.CorporateReportToolStripMenuItem7.Size = New System.Drawing.Size(385, 26)
        Me.CorporateReportToolStripMenuItem7.Text = "Corporate Report (TDS Computation)"
        '
        'TDSReportFor3CDToolStripMenuItem7
        '
        Me.TDSReportFor3CDToolStripMenuItem7.Image = CType(resources.GetObject("TDSReportFor3CDToolStripMenuItem7.Image"), System.Drawing.Image)
        Me.TDSReportFor3CDToolStripMenuItem7.Name = "TDSReportFor3CDToolStripMenuItem7"
        Me.TDSReportFor3CDToolStripMenuItem7.Size = New System.Drawing.Size(385, 26)
        Me.TDSReportFor3CDToolStripMenuItem7.Text = "TDS Report For Audit Report Form 3CD"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(382, 6)
        '
        'OnlineServicesToolStripMenuItem
        '
        Me.OnlineServicesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TDSCPCQuickLinksToolStripMenuItem, Me.NSDLQuickLinksToolStripMenuItem, Me.KnowYourPANToolStripMenuItem, Me.KnowYourTANToolStripMenuItem, Me.KnowYourJurisdictionalAOToolStripMenuItem7})
        Me.OnlineServicesToolStripMenuItem.Image = CType(resources.GetObject("OnlineServicesToolStripMenuItem.Image"), System.Drawing.Image)
        Me.OnlineServicesToolStripMenuItem.Name = "OnlineServicesToolStripMenuItem"
        Me.OnlineServicesToolStripMenuItem.Size = New System.Drawing.Size(385, 26)
        Me.OnlineServicesToolStripMenuItem.Text = "Online Services"
        '
        'TDSCPCQuickLinksToolStripMenuItem
        '
        Me.TDSCPCQuickLinksToolStripMenuItem.Image = CType(resources.GetObject("TDSCPCQuickLinksToolStripMenuItem.Image"), System.Drawing.Image)
        Me.TDSCPCQuickLinksToolStripMenuItem.Name = "TDSCPCQuickLinksToolStripMenuItem"
        Me.TDSCPCQuickLinksToolStripMenuItem.Size = New System.Drawing.Size(426, 26)
        Me.TDSCPCQuickLinksToolStripMenuItem.Text = "TDS CPC Quick Links"
        '
        'NSDLQuickLinksToolStripMenuItem
        '
        Me.NSDLQuickLinksToolStripMenuItem.Image = CType(resources.GetObject("NSDLQuickLinksToolStripMenuItem.Image"), System.Drawing.Image)
        Me.NSDLQuickLinksToolStripMenuItem.Name = "NSDLQuickLinksToolStripMenuItem"
        Me.NSDLQuickLinksToolStripMenuItem.Size = New System.Drawing.Size(426, 26)
        Me.NSDLQuickLinksToolStripMenuItem.Text = "NSDL Quick Links"
        '
        'KnowYourPANToolStripMenuItem
        '
        Me.KnowYourPANToolStripMenuItem.Name = "KnowYourPANToolStripMenuItem"
        Me.KnowYourPANToolStripMenuItem.Size = New System.Drawing.Size(426, 26)
        Me.KnowYourPANToolStripMenuItem.Text = "Know Your PAN"
        '
        'KnowYourTANToolStripMenuItem
        '
        Me.KnowYourTANToolStripMenuItem.Name = "KnowYourTANToolStripMenuItem"
        Me.KnowYourTANToolStripMenuItem.Size = New System.Drawing.Size(426, 26)
        Me.KnowYourTANToolStripMenuItem.Text = "Know Your TAN"
        '
        'KnowYourJurisdictionalAOToolStripMenuItem7
        '
        Me.KnowYourJurisdictionalAOToolStripMenuItem7.Name = "KnowYourJurisdictionalAOToolStripMenuItem7"
        Me.KnowYourJurisdictionalAOToolStripMenuItem7.Size = New System.Drawing.Size(426, 26)
        Me.KnowYourJurisdictionalAOToolStripMenuItem7.Text = "Know Your Jurisdictional AO / Get Name from PAN"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(382, 6)
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TaxProSignatureUtility, Me.UserManagementToolStripMenuItem, Me.ApplicationSettingToolStripMenuItem, Me.LicenseProductToolStripMenuItem, Me.ImportLicenseFileToolStripMenuItem, Me.RenewalRequestDetailsDownloadLicenseFileToolStripMenuItem, Me.ImportSelectedAssesseeFromOldAccessDatabaseToolStripMenuItem, Me.CopyAssesseewiseDataFromBackupToolStripMenuItem8})
        Me.ToolsToolStripMenuItem.Image = CType(resources.GetObject("ToolsToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(385, 26)
        Me.ToolsToolStripMenuItem.Text = "Tools"
        '
        'TaxProSignatureUtility
        '
        Me.TaxProSignatureUtility.Image = My.Resources.Resources.images
        Me.TaxProSignatureUtility.Name = "TaxProSignatureUtility"
        Me.TaxProSignatureUtility.Size = New System.Drawing.Size(439, 26)
        Me.TaxProSignatureUtility.Text = "TaxPro Signature Utility"
        '
        'UserManagementToolStripMenuItem
        '
        Me.UserManagementToolStripMenuItem.Image = CType(resources.GetObject("UserManagementToolStripMenuItem.Image"), System.Drawing.Image)
        Me.UserManagementToolStripMenuItem.Name = "UserManagementToolStripMenuItem"
        Me.UserManagementToolStripMenuItem.Size = New System.Drawing.Size(439, 26)
        Me.UserManagementToolStripMenuItem.Text = "User Management"
        '
        'ApplicationSettingToolStripMenuItem
        '
        Me.ApplicationSettingToolStripMenuItem.Image = CType(resources.GetObject("ApplicationSettingToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ApplicationSettingToolStripMenuItem.Name = "ApplicationSettingToolStripMenuItem"
        Me.ApplicationSettingToolStripMenuItem.Size = New System.Drawing.Size(439, 26)
        Me.ApplicationSettingToolStripMenuItem.Text = "Application Setting"
        '
        'LicenseProductToolStripMenuItem
        '
        Me.LicenseProductToolStripMenuItem.Image = CType(resources.GetObject("LicenseProductToolStripMenuItem.Image"), System.Drawing.Image)
        Me.LicenseProductToolStripMenuItem.Name = "LicenseProductToolStripMenuItem"
        Me.LicenseProductToolStripMenuItem.Size = New System.Drawing.Size(439, 26)
        Me.LicenseProductToolStripMenuItem.Text = "License Product Details"
        '
        'ImportLicenseFileToolStripMenuItem
        '
        Me.ImportLicenseFileToolStripMenuItem.Image = CType(resources.GetObject("ImportLicenseFileToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ImportLicenseFileToolStripMenuItem.Name = "ImportLicenseFileToolStripMenuItem"
        Me.ImportLicenseFileToolStripMenuItem.Size = New System.Drawing.Size(439, 26)
        Me.ImportLicenseFileToolStripMenuItem.Text = "Import License File"
        '
        'RenewalRequestDetailsDownloadLicenseFileToolStripMenuItem
        '
        Me.RenewalRequestDetailsDownloadLicenseFileToolStripMenuItem.Image = CType(resources.GetObject("RenewalRequestDetailsDownloadLicenseFileToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RenewalRequestDetailsDownloadLicenseFileToolStripMenuItem.Name = "RenewalRequestDetailsDownloadLicenseFileToolStripMenuItem"
        Me.RenewalRequestDetailsDownloadLicenseFileToolStripMenuItem.Size = New System.Drawing.Size(439, 26)
        Me.RenewalRequestDetailsDownloadLicenseFileToolStripMenuItem.Text = "Renewal Request Details && Download License File"
        '
        'ImportSelectedAssesseeFromOldAccessDatabaseToolStripMenuItem
        '
        Me.ImportSelectedAssesseeFromOldAccessDatabaseToolStripMenuItem.Name = "ImportSelectedAssesseeFromOldAccessDatabaseToolStripMenuItem"
        Me.ImportSelectedAssesseeFromOldAccessDatabaseToolStripMenuItem.Size = New System.Drawing.Size(439, 26)
        Me.ImportSelectedAssesseeFromOldAccessDatabaseToolStripMenuItem.Text = "Import Selected Assessee from Old Access Database"
        '
        'CopyAssesseewiseDataFromBackupToolStripMenuItem8
        '
        Me.CopyAssesseewiseDataFromBackupToolStripMenuItem8.Name = "CopyAssesseewiseDataFromBackupToolStripMenuItem8"
        Me.CopyAssesseewiseDataFromBackupToolStripMenuItem8.Size = New System.Drawing.Size(439, 26)
        Me.CopyAssesseewiseDataFromBackupToolStripMenuItem8.Text = "Copy Assessee wise Data from Backup"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutTaxProETDSToolStripMenuItem, Me.WhatsNewInFVUFVUChangesToolStripMenuItem, Me.WhatsNewInNewVersionNewEnhancementsToolStripMenuItem, Me.TaxProBranchesToolStripMenuItem})
        Me.HelpToolStripMenuItem.Image = CType(resources.GetObject("HelpToolStripMenuItem.Image"), System.Drawing.Image)
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(385, 26)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'AboutTaxProETDSToolStripMenuItem
        '
        Me.AboutTaxProETDSToolStripMenuItem.Image = CType(resources.GetObject("AboutTaxProETDSToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AboutTaxProETDSToolStripMenuItem.Name = "AboutTaxProETDSToolStripMenuItem"
        Me.AboutTaxProETDSToolStripMenuItem.Size = New System.Drawing.Size(412, 26)
        Me.AboutTaxProETDSToolStripMenuItem.Text = "About TaxPro e-TDS"
        '
        'WhatsNewInFVUFVUChangesToolStripMenuItem
        '
        Me.WhatsNewInFVUFVUChangesToolStripMenuItem.Image = CType(resources.GetObject("WhatsNewInFVUFVUChangesToolStripMenuItem.Image"), System.Drawing.Image)
        Me.WhatsNewInFVUFVUChangesToolStripMenuItem.Name = "WhatsNewInFVUFVUChangesToolStripMenuItem"
        Me.WhatsNewInFVUFVUChangesToolStripMenuItem.Size = New System.Drawing.Size(412, 26)
        Me.WhatsNewInFVUFVUChangesToolStripMenuItem.Text = "Whats New in FVU (FVU Changes)"
        '
        'WhatsNewInNewVersionNewEnhancementsToolStripMenuItem
        '
        Me.WhatsNewInNewVersionNewEnhancementsToolStripMenuItem.Image = CType(resources.GetObject("WhatsNewInNewVersionNewEnhancementsToolStripMenuItem.Image"), System.Drawing.Image)
        Me.WhatsNewInNewVersionNewEnhancementsToolStripMenuItem.Name = "WhatsNewInNewVersionNewEnhancementsToolStripMenuItem"
        Me.WhatsNewInNewVersionNewEnhancementsToolStripMenuItem.Size = New System.Drawing.Size(412, 26)
        Me.WhatsNewInNewVersionNewEnhancementsToolStripMenuItem.Text = "Whats New in New Version (New Enhancements)"
        '
        'TaxProBranchesToolStripMenuItem
        '
        Me.TaxProBranchesToolStripMenuItem.Image = CType(resources.GetObject("TaxProBranchesToolStripMenuItem.Image"), System.Drawing.Image)
        Me.TaxProBranchesToolStripMenuItem.Name = "TaxProBranchesToolStripMenuItem"
        Me.TaxProBranchesToolStripMenuItem.Size = New System.Drawing.Size(412, 26)
        Me.TaxProBranchesToolStripMenuItem.Text = "Contact Us"
        '
        'BackupToolStripMenuItem
        '
        Me.BackupToolStripMenuItem.Image = CType(resources.GetObject("BackupToolStripMenuItem.Image"), System.Drawing.Image)
        Me.BackupToolStripMenuItem.Name = "BackupToolStripMenuItem"
        Me.BackupToolStripMenuItem.Size = New System.Drawing.Size(385, 26)
        Me.BackupToolStripMenuItem.Text = "Backup"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(382, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Image = CType(resources.GetObject("ExitToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(385, 26)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'ChallanToolStripMenuItem
        '
        Me.ChallanToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ChallansToolStripMenuItem, Me.Challan281ToolStripMenuItem1, Me.Challan282ToolStripMenuItem, Me.Challan284TaxUnderTheUndisclosedForeignIncomeAndAssetsAndImpositionOfTaxACT2015ToolStripMenuItem, Me.Challan285EqualizationLevyToolStrip, Me.Challan286ToolStrip, Me.Challan287ToolStrip, Me.ChallancumReturn26QBToolStripMenuItem, Me.ChallancumReturn26QCToolStripMenuItem, Me.ChallanRegisterToolStripMenuItem, Me.challan26QD, Me.ConsumedAndBalanceChallanReportToolStripMenuItem})
        Me.ChallanToolStripMenuItem.Name = "ChallanToolStripMenuItem"
        Me.ChallanToolStripMenuItem.Size = New System.Drawing.Size(72, 24)
        Me.ChallanToolStripMenuItem.Text = "Challan"
        '
        'ChallansToolStripMenuItem
        '
        Me.ChallansToolStripMenuItem.Image = CType(resources.GetObject("ChallansToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ChallansToolStripMenuItem.Name = "ChallansToolStripMenuItem"
        Me.ChallansToolStripMenuItem.Size = New System.Drawing.Size(749, 26)
        Me.ChallansToolStripMenuItem.Text = "Challan 280 - Income Tax Payment"
        '
        'Challan281ToolStripMenuItem1
        '
        Me.Challan281ToolStripMenuItem1.Image = CType(resources.GetObject("Challan281ToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.Challan281ToolStripMenuItem1.Name = "Challan281ToolStripMenuItem1"
        Me.Challan281ToolStripMenuItem1.Size = New System.Drawing.Size(749, 26)
        Me.Challan281ToolStripMenuItem1.Text = "Challan 281 - TDS Payment"
        '
        'Challan282ToolStripMenuItem
        '
        Me.Challan282ToolStripMenuItem.Image = CType(resources.GetObject("Challan282ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.Challan282ToolStripMenuItem.Name = "Challan282ToolStripMenuItem"
        Me.Challan282ToolStripMenuItem.Size = New System.Drawing.Size(749, 26)
        Me.Challan282ToolStripMenuItem.Text = "Challan 282 - Hotel,Gift,STT,.etc. Tax Payment"
        '
        'Challan284TaxUnderTheUndisclosedForeignIncomeAndAssetsAndImpositionOfTaxACT2015ToolStripMenuItem
        '
        Me.Challan284TaxUnderTheUndisclosedForeignIncomeAndAssetsAndImpositionOfTaxACT2015ToolStripMenuItem.Image = CType(resources.GetObject("Challan284TaxUnderTheUndisclosedForeignIncomeAndAssetsAndImpositionOfTaxACT2015ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.Challan284TaxUnderTheUndisclosedForeignIncomeAndAssetsAndImpositionOfTaxACT2015ToolStripMenuItem.Name = "Challan284TaxUnderTheUndisclosedForeignIncomeAndAssetsAndImpositionOfTaxACT2015ToolStripMenuItem"
        Me.Challan284TaxUnderTheUndisclosedForeignIncomeAndAssetsAndImpositionOfTaxACT2015ToolStripMenuItem.Size = New System.Drawing.Size(749, 26)
        Me.Challan284TaxUnderTheUndisclosedForeignIncomeAndAssetsAndImpositionOfTaxACT2015ToolStripMenuItem.Text = "Challan 284 - Tax under the Undisclosed foreign income and assets and Imposition " &
    "of Tax ACT, 2015"
        '
        'Challan285EqualizationLevyToolStrip
        '
        Me.Challan285EqualizationLevyToolStrip.Image = CType(resources.GetObject("Challan285EqualizationLevyToolStrip.Image"), System.Drawing.Image)
        Me.Challan285EqualizationLevyToolStrip.Name = "Challan285EqualizationLevyToolStrip"
        Me.Challan285EqualizationLevyToolStrip.Size = New System.Drawing.Size(749, 26)
        Me.Challan285EqualizationLevyToolStrip.Text = "Challan 285 - Payment of Equalization Levy"
        '
        'Challan286ToolStrip
        '
        Me.Challan286ToolStrip.Image = CType(resources.GetObject("Challan286ToolStrip.Image"), System.Drawing.Image)
        Me.Challan286ToolStrip.Name = "Challan286ToolStrip"
        Me.Challan286ToolStrip.Size = New System.Drawing.Size(749, 26)
        Me.Challan286ToolStrip.Text = "Challan 286 - Payment under Income Declaration Scheme. 2016"
        '
        'Challan287ToolStrip
        '
        Me.Challan287ToolStrip.Image = CType(resources.GetObject("Challan287ToolStrip.Image"), System.Drawing.Image)
        Me.Challan287ToolStrip.Name = "Challan287ToolStrip"
        Me.Challan287ToolStrip.Size = New System.Drawing.Size(749, 26)
        Me.Challan287ToolStrip.Text = "Challan 287 - Payment under Pradhan Mantri Garib Kalyan Yojana, 2016 (PMGKY)"
        '
        'ChallancumReturn26QBToolStripMenuItem
        '
        Me.ChallancumReturn26QBToolStripMenuItem.Image = CType(resources.GetObject("ChallancumReturn26QBToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ChallancumReturn26QBToolStripMenuItem.Name = "ChallancumReturn26QBToolStripMenuItem"
        Me.ChallancumReturn26QBToolStripMenuItem.Size = New System.Drawing.Size(749, 26)
        Me.ChallancumReturn26QBToolStripMenuItem.Text = "Challan-Cum-Return 26QB - TDS on Immovable Property"
        '
        'ChallancumReturn26QCToolStripMenuItem
        '
        Me.ChallancumReturn26QCToolStripMenuItem.Image = CType(resources.GetObject("ChallancumReturn26QCToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ChallancumReturn26QCToolStripMenuItem.Name = "ChallancumReturn26QCToolStripMenuItem"
        Me.ChallancumReturn26QCToolStripMenuItem.Size = New System.Drawing.Size(749, 26)
        Me.ChallancumReturn26QCToolStripMenuItem.Text = "Challan-Cum-Return 26QC - Challan –Cum – Statement of deduction of tax under secti" &
    "on 194-IB"
        '
        'ChallanRegisterToolStripMenuItem
        '
        Me.ChallanRegisterToolStripMenuItem.Image = CType(resources.GetObject("ChallanRegisterToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ChallanRegisterToolStripMenuItem.Name = "ChallanRegisterToolStripMenuItem"
        Me.ChallanRegisterToolStripMenuItem.Size = New System.Drawing.Size(749, 26)
        Me.ChallanRegisterToolStripMenuItem.Text = "Challan Register"
        '
        'challan26QD
        '
        Me.challan26QD.Image = My.Resources.Resources.images
        Me.challan26QD.Name = "challan26QD"
        Me.challan26QD.Size = New System.Drawing.Size(749, 26)
        Me.challan26QD.Text = "Challan 26QD-Cum-Statement Payment to Resident Contractors and Professionals u/s 1" &
    "94M"
        '
        'FormsToolStripMenuItem
        '
        Me.FormsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PANFormToolStripMenuItem, Me.PANForm49AAToolStripMenuItem, Me.PANCorrectionToolStripMenuItem, Me.TANFormToolStripMenuItem, Me.TANCorrectionToolStripMenuItem, Me.ITR1ToolStripMenuItem, Me.ToolStripMenuItem9, Me.AINApplicationToolStripMenuItem7, Me.Form10AToolStripMenuItem7, Me.Form10CCCToolStripMenuItem, Me.Form10GToolStripMenuItem, Me.Form10IToolStripMenuItem, Me.Form11ToolStripMenuItem, Me.Form11AToolStripMenuItem, Me.FormRegistrationOFFirm, Me.FormNo28AToolStripMenuItem, Me.Form30ToolStripMenuItem, Me.Form34AToolStripMenuItem, Me.Form35NewToolStripMenuItem9, Me.Form35ToolStripMenuItem, Me.Form36NewToolStripMenuItem7, Me.Form36ToolStripMenuItem, Me.Form61ToolStripMenuItem10, Me.Form60NewToolStripMenuItem8, Me.Form60ToolStripMenuItem7, Me.Form64AToolStripMenuItem, Me.Form64BToolStripMenu, Me.LetterOfAuthorityToolStripMenuItem, Me.FileTransferApplicationToolStripMenuItem, Me.VakalatnamaToolStripMenuItem})
        Me.FormsToolStripMenuItem.Name = "FormsToolStripMenuItem"
        Me.FormsToolStripMenuItem.Size = New System.Drawing.Size(63, 24)
        Me.FormsToolStripMenuItem.Text = "Forms"
        '
        'PANFormToolStripMenuItem
        '
        Me.PANFormToolStripMenuItem.Image = CType(resources.GetObject("PANFormToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PANFormToolStripMenuItem.Name = "PANFormToolStripMenuItem"
        Me.PANFormToolStripMenuItem.Size = New System.Drawing.Size(712, 26)
        Me.PANFormToolStripMenuItem.Text = "PAN Form 49A"
        '
        'PANForm49AAToolStripMenuItem
        '
        Me.PANForm49AAToolStripMenuItem.Image = CType(resources.GetObject("PANForm49AAToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PANForm49AAToolStripMenuItem.Name = "PANForm49AAToolStripMenuItem"
        Me.PANForm49AAToolStripMenuItem.Size = New System.Drawing.Size(712, 26)
        Me.PANForm49AAToolStripMenuItem.Text = "PAN Form 49AA"
        '
        'PANCorrectionToolStripMenuItem
        '
        Me.PANCorrectionToolStripMenuItem.Image = CType(resources.GetObject("PANCorrectionToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PANCorrectionToolStripMenuItem.Name = "PANCorrectionToolStripMenuItem"
        Me.PANCorrectionToolStripMenuItem.Size = New System.Drawing.Size(712, 26)
        Me.PANCorrectionToolStripMenuItem.Text = "PAN Correction"
        Me.PANCorrectionToolStripMenuItem.Visible = False
        '
        'TANFormToolStripMenuItem
        '
        Me.TANFormToolStripMenuItem.Image = CType(resources.GetObject("TANFormToolStripMenuItem.Image"), System.Drawing.Image)
        Me.TANFormToolStripMenuItem.Name = "TANFormToolStripMenuItem"
        Me.TANFormToolStripMenuItem.Size = New System.Drawing.Size(712, 26)
        Me.TANFormToolStripMenuItem.Text = "TAN Form 49B"
        '
        'TANCorrectionToolStripMenuItem
        '
        Me.TANCorrectionToolStripMenuItem.Image = CType(resources.GetObject("TANCorrectionToolStripMenuItem.Image"), System.Drawing.Image)
        Me.TANCorrectionToolStripMenuItem.Name = "TANCorrectionToolStripMenuItem"
        Me.TANCorrectionToolStripMenuItem.Size = New System.Drawing.Size(712, 26)
        Me.TANCorrectionToolStripMenuItem.Text = "TAN Correction"
        Me.TANCorrectionToolStripMenuItem.Visible = False
        '
        'ITR1ToolStripMenuItem
        '
        Me.ITR1ToolStripMenuItem.Name = "ITR1ToolStripMenuItem"
        Me.ITR1ToolStripMenuItem.Size = New System.Drawing.Size(712, 26)
        Me.ITR1ToolStripMenuItem.Text = "ITR-1 (AY 2015-16)"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(712, 26)
        Me.ToolStripMenuItem9.Text = "ITR-1 (AY 2016-17)"
        '
        'AINApplicationToolStripMenuItem7
        '
        Me.AINApplicationToolStripMenuItem7.Image = CType(resources.GetObject("AINApplicationToolStripMenuItem7.Image"), System.Drawing.Image)
        Me.AINApplicationToolStripMenuItem7.Name = "AINApplicationToolStripMenuItem7"
        Me.AINApplicationToolStripMenuItem7.Size = New System.Drawing.Size(712, 26)
        Me.AINApplicationToolStripMenuItem7.Text = "AIN Application Form"
        '
        'Form10AToolStripMenuItem7
        '
        Me.Form10AToolStripMenuItem7.Image = CType(resources.GetObject("Form10AToolStripMenuItem7.Image"), System.Drawing.Image)
        Me.Form10AToolStripMenuItem7.Name = "Form10AToolStripMenuItem7"
        Me.Form10AToolStripMenuItem7.Size = New System.Drawing.Size(712, 26)
        Me.Form10AToolStripMenuItem7.Text = "Form 10A (Application Registration of Trust)"
        '
        'Form10CCCToolStripMenuItem
        '
        Me.Form10CCCToolStripMenuItem.Image = CType(resources.GetObject("Form10CCCToolStripMenuItem.Image"), System.Drawing.Image)
        Me.Form10CCCToolStripMenuItem.Name = "Form10CCCToolStripMenuItem"
        Me.Form10CCCToolStripMenuItem.Size = New System.Drawing.Size(712, 26)
        Me.Form10CCCToolStripMenuItem.Text = "Form 10CCC"
        '
        'Form10GToolStripMenuItem
        '
        Me.Form10GToolStripMenuItem.Image = CType(resources.GetObject("Form10GToolStripMenuItem.Image"), System.Drawing.Image)
        Me.Form10GToolStripMenuItem.Name = "Form10GToolStripMenuItem"
        Me.Form10GToolStripMenuItem.Size = New System.Drawing.Size(712, 26)
        Me.Form10GToolStripMenuItem.Text = "Form 10G"
        '
        'Form10IToolStripMenuItem
        '
        Me.Form10IToolStripMenuItem.Image = CType(resources.GetObject("Form10IToolStripMenuItem.Image"), System.Drawing.Image)
        Me.Form10IToolStripMenuItem.Name = "Form10IToolStripMenuItem"
        Me.Form10IToolStripMenuItem.Size = New System.Drawing.Size(712, 26)
        Me.Form10IToolStripMenuItem.Text = "Form 10I"
        '
        'Form11ToolStripMenuItem
        '
        Me.Form11ToolStripMenuItem.Image = CType(resources.GetObject("Form11ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.Form11ToolStripMenuItem.Name = "Form11ToolStripMenuItem"
        Me.Form11ToolStripMenuItem.Size = New System.Drawing.Size(712, 26)
        Me.Form11ToolStripMenuItem.Text = "Form 11 (Registration of Firm - IT Act)"
        '
        'Form11AToolStripMenuItem
        '
        Me.Form11AToolStripMenuItem.Image = CType(resources.GetObject("Form11AToolStripMenuItem.Image"), System.Drawing.Image)
        Me.Form11AToolStripMenuItem.Name = "Form11AToolStripMenuItem"
        Me.Form11AToolStripMenuItem.Size = New System.Drawing.Size(712, 26)
        Me.Form11AToolStripMenuItem.Text = "Form 11A (Registration of Firm - IT Act)"
        '
        'FormRegistrationOFFirm
        '
        Me.FormRegistrationOFFirm.Image = CType(resources.GetObject("FormRegistrationOFFirm.Image"), System.Drawing.Image)
        Me.FormRegistrationOFFirm.Name = "FormRegistrationOFFirm"
        Me.FormRegistrationOFFirm.Size = New System.Drawing.Size(712, 26)
        Me.FormRegistrationOFFirm.Text = "Form A (Registration of Firm - Indian Partnership Act)"
        '
        'FormNo28AToolStripMenuItem
        '
        Me.FormNo28AToolStripMenuItem.Image = CType(resources.GetObject("FormNo28AToolStripMenuItem.Image"), System.Drawing.Image)
        Me.FormNo28AToolStripMenuItem.Name = "FormNo28AToolStripMenuItem"
        Me.FormNo28AToolStripMenuItem.Size = New System.Drawing.Size(712, 26)
        Me.FormNo28AToolStripMenuItem.Text = "Form No 28A"
        '
        'Form30ToolStripMenuItem
        '
        Me.Form30ToolStripMenuItem.Image = CType(resources.GetObject("Form30ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.Form30ToolStripMenuItem.Name = "Form30ToolStripMenuItem"
        Me.Form30ToolStripMenuItem.Size = New System.Drawing.Size(712, 26)
        Me.Form30ToolStripMenuItem.Text = "Form 30 *"
        '
        'Form34AToolStripMenuItem
        '
        Me.Form34AToolStripMenuItem.Image = CType(resources.GetObject("Form34AToolStripMenuItem.Image"), System.Drawing.Image)
        Me.Form34AToolStripMenuItem.Name = "Form34AToolStripMenuItem"
        Me.Form34AToolStripMenuItem.Size = New System.Drawing.Size(712, 26)
        Me.Form34AToolStripMenuItem.Text = "Form 34A"
        '
        'Form35NewToolStripMenuItem9
        '
        Me.Form35NewToolStripMenuItem9.Image = CType(resources.GetObject("Form35NewToolStripMenuItem9.Image"), System.Drawing.Image)
        Me.Form35NewToolStripMenuItem9.Name = "Form35NewToolStripMenuItem9"
        Me.Form35NewToolStripMenuItem9.Size = New System.Drawing.Size(712, 26)
        Me.Form35NewToolStripMenuItem9.Text = "Form 35 (Appeal) - New"
        '
        'Form35ToolStripMenuItem
        '
        Me.Form35ToolStripMenuItem.Image = CType(resources.GetObject("Form35ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.Form35ToolStripMenuItem.Name = "Form35ToolStripMenuItem"
        Me.Form35ToolStripMenuItem.Size = New System.Drawing.Size(712, 26)
        Me.Form35ToolStripMenuItem.Text = "Form 35 (Appeal) - Old"
        '
        'Form36NewToolStripMenuItem7
        '
        Me.Form36NewToolStripMenuItem7.Image = CType(resources.GetObject("Form36NewToolStripMenuItem7.Image"), System.Drawing.Image)
        Me.Form36NewToolStripMenuItem7.Name = "Form36NewToolStripMenuItem7"
        Me.Form36NewToolStripMenuItem7.Size = New System.Drawing.Size(712, 26)
        Me.Form36NewToolStripMenuItem7.Text = "Form 36 (Appeal) - New"
        '
        'Form36ToolStripMenuItem
        '
        Me.Form36ToolStripMenuItem.Image = CType(resources.GetObject("Form36ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.Form36ToolStripMenuItem.Name = "Form36ToolStripMenuItem"
        Me.Form36ToolStripMenuItem.Size = New System.Drawing.Size(712, 26)
        Me.Form36ToolStripMenuItem.Text = "Form 36 (Appeal) - Old"
        '
        'Form61ToolStripMenuItem10
        '
        Me.Form61ToolStripMenuItem10.Image = CType(resources.GetObject("Form61ToolStripMenuItem10.Image"), System.Drawing.Image)
        Me.Form61ToolStripMenuItem10.Name = "Form61ToolStripMenuItem10"
        Me.Form61ToolStripMenuItem10.Size = New System.Drawing.Size(712, 26)
        Me.Form61ToolStripMenuItem10.Text = "Form 61 - Half Yearly Statement containing particulars of declaration received in" &
    " Form No. 60 "
        '
        'Form60NewToolStripMenuItem8
        '
        Me.Form60NewToolStripMenuItem8.Image = CType(resources.GetObject("Form60NewToolStripMenuItem8.Image"), System.Drawing.Image)
        Me.Form60NewToolStripMenuItem8.Name = "Form60NewToolStripMenuItem8"
        Me.Form60NewToolStripMenuItem8.Size = New System.Drawing.Size(712, 26)
        Me.Form60NewToolStripMenuItem8.Text = "Form 60 (New)"
        '
        'Form60ToolStripMenuItem7
        '
        Me.Form60ToolStripMenuItem7.Image = CType(resources.GetObject("Form60ToolStripMenuItem7.Image"), System.Drawing.Image)
        Me.Form60ToolStripMenuItem7.Name = "Form60ToolStripMenuItem7"
        Me.Form60ToolStripMenuItem7.Size = New System.Drawing.Size(712, 26)
        Me.Form60ToolStripMenuItem7.Text = "Form 60 (Old)"
        '
        'Form64AToolStripMenuItem
        '
        Me.Form64AToolStripMenuItem.Image = CType(resources.GetObject("Form64AToolStripMenuItem.Image"), System.Drawing.Image)
        Me.Form64AToolStripMenuItem.Name = "Form64AToolStripMenuItem"
        Me.Form64AToolStripMenuItem.Size = New System.Drawing.Size(712, 26)
        Me.Form64AToolStripMenuItem.Text = "Form 64A"
        '
        'Form64BToolStripMenu
        '
        Me.Form64BToolStripMenu.Image = CType(resources.GetObject("Form64BToolStripMenu.Image"), System.Drawing.Image)
        Me.Form64BToolStripMenu.Name = "Form64BToolStripMenu"
        Me.Form64BToolStripMenu.Size = New System.Drawing.Size(712, 26)
        Me.Form64BToolStripMenu.Text = "Form 64B"
        '
        'LetterOfAuthorityToolStripMenuItem
        '
        Me.LetterOfAuthorityToolStripMenuItem.Image = CType(resources.GetObject("LetterOfAuthorityToolStripMenuItem.Image"), System.Drawing.Image)
        Me.LetterOfAuthorityToolStripMenuItem.Name = "LetterOfAuthorityToolStripMenuItem"
        Me.LetterOfAuthorityToolStripMenuItem.Size = New System.Drawing.Size(712, 26)
        Me.LetterOfAuthorityToolStripMenuItem.Text = "Letter of Authority"
        '
        'FileTransferApplicationToolStripMenuItem
        '
        Me.FileTransferApplicationToolStripMenuItem.Image = CType(resources.GetObject("FileTransferApplicationToolStripMenuItem.Image"), System.Drawing.Image)
        Me.FileTransferApplicationToolStripMenuItem.Name = "FileTransferApplicationToolStripMenuItem"
        Me.FileTransferApplicationToolStripMenuItem.Size = New System.Drawing.Size(712, 26)
        Me.FileTransferApplicationToolStripMenuItem.Text = "File Transfer Application"
        '
        'VakalatnamaToolStripMenuItem
        '
        Me.VakalatnamaToolStripMenuItem.Image = CType(resources.GetObject("VakalatnamaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.VakalatnamaToolStripMenuItem.Name = "VakalatnamaToolStripMenuItem"
        Me.VakalatnamaToolStripMenuItem.Size = New System.Drawing.Size(712, 26)
        Me.VakalatnamaToolStripMenuItem.Text = "Vakalatnama"
        '
        'SFTReportToolStripMenuItem
        '
        Me.SFTReportToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSFTAIRReturnFY201617, Me.mnuSFTInt_Div, Me.mnuSFTAIRReturnToolStripMenuItem, Me.mnuSFTLogin})
        Me.SFTReportToolStripMenuItem.Name = "SFTReportToolStripMenuItem"
        Me.SFTReportToolStripMenuItem.Size = New System.Drawing.Size(95, 24)
        Me.SFTReportToolStripMenuItem.Text = "SFT Report"
        '
        'mnuSFTAIRReturnFY201617
        '
        Me.mnuSFTAIRReturnFY201617.Name = "mnuSFTAIRReturnFY201617"
        Me.mnuSFTAIRReturnFY201617.Size = New System.Drawing.Size(443, 26)
        Me.mnuSFTAIRReturnFY201617.Text = "AIR Return - Form 61A (From FY 2016-2017 Onwards)"
        '
        'mnuSFTInt_Div
        '
        Me.mnuSFTInt_Div.Name = "mnuSFTInt_Div"
        Me.mnuSFTInt_Div.Size = New System.Drawing.Size(443, 26)
        Me.mnuSFTInt_Div.Text = "AIR Return - Interest and Dividend Income"
        '
        'mnuSFTAIRReturnToolStripMenuItem
        '
        Me.mnuSFTAIRReturnToolStripMenuItem.Name = "mnuSFTAIRReturnToolStripMenuItem"
        Me.mnuSFTAIRReturnToolStripMenuItem.Size = New System.Drawing.Size(443, 26)
        Me.mnuSFTAIRReturnToolStripMenuItem.Text = "AIR Return - Form 61A (upto FY 2015-2016)"
        '
        'mnuSFTLogin
        '
        Me.mnuSFTLogin.Name = "mnuSFTLogin"
        Me.mnuSFTLogin.Size = New System.Drawing.Size(443, 26)
        Me.mnuSFTLogin.Text = "Login Details"
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DoNotUseFVUJarFileToolStripMenuItem, Me.ColourToolStripMenuItem, Me.UpdateYourProfileInTaxProOnlyForLicenseUserToolStripMenuItem})
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(75, 24)
        Me.OptionsToolStripMenuItem.Text = "Options"
        '
        'DoNotUseFVUJarFileToolStripMenuItem
        '
        Me.DoNotUseFVUJarFileToolStripMenuItem.Image = CType(resources.GetObject("DoNotUseFVUJarFileToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DoNotUseFVUJarFileToolStripMenuItem.Name = "DoNotUseFVUJarFileToolStripMenuItem"
        Me.DoNotUseFVUJarFileToolStripMenuItem.Size = New System.Drawing.Size(436, 26)
        Me.DoNotUseFVUJarFileToolStripMenuItem.Text = "TDS Options"
        '
        'ColourToolStripMenuItem
        '
        Me.ColourToolStripMenuItem.Name = "ColourToolStripMenuItem"
        Me.ColourToolStripMenuItem.Size = New System.Drawing.Size(436, 26)
        Me.ColourToolStripMenuItem.Text = "Color Theme Appeareance"
        '
        'UpdateYourProfileInTaxProOnlyForLicenseUserToolStripMenuItem
        '
        Me.UpdateYourProfileInTaxProOnlyForLicenseUserToolStripMenuItem.Name = "UpdateYourProfileInTaxProOnlyForLicenseUserToolStripMenuItem"
        Me.UpdateYourProfileInTaxProOnlyForLicenseUserToolStripMenuItem.Size = New System.Drawing.Size(436, 26)
        Me.UpdateYourProfileInTaxProOnlyForLicenseUserToolStripMenuItem.Text = "Update Your Profile in TaxPro (Only for License User)"
        '
        'TemplateToolStripMenuItem
        '
        Me.TemplateToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DownloadLatestTDSExcelTemplateToolStripMenuItem, Me.TDSReturnFileTemplateToolStripMenuItem10, Me.Form15G15HTemplateToolStripMenuItem7, Me.Form12BATemplateToolStripMenuItem7})
        Me.TemplateToolStripMenuItem.Name = "TemplateToolStripMenuItem"
        Me.TemplateToolStripMenuItem.Size = New System.Drawing.Size(85, 24)
        Me.TemplateToolStripMenuItem.Text = "Template"
        '
        'DownloadLatestTDSExcelTemplateToolStripMenuItem
        '
        Me.DownloadLatestTDSExcelTemplateToolStripMenuItem.Image = CType(resources.GetObject("DownloadLatestTDSExcelTemplateToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DownloadLatestTDSExcelTemplateToolStripMenuItem.Name = "DownloadLatestTDSExcelTemplateToolStripMenuItem"
        Me.DownloadLatestTDSExcelTemplateToolStripMenuItem.Size = New System.Drawing.Size(426, 26)
        Me.DownloadLatestTDSExcelTemplateToolStripMenuItem.Text = "Download Excel Template for 24Q/26Q/27Q/27EQ"
        '
        'TDSReturnFileTemplateToolStripMenuItem10
        '
        Me.TDSReturnFileTemplateToolStripMenuItem10.Image = CType(resources.GetObject("TDSReturnFileTemplateToolStripMenuItem10.Image"), System.Drawing.Image)
        Me.TDSReturnFileTemplateToolStripMenuItem10.Name = "TDSReturnFileTemplateToolStripMenuItem10"
        Me.TDSReturnFileTemplateToolStripMenuItem10.Size = New System.Drawing.Size(426, 26)
        Me.TDSReturnFileTemplateToolStripMenuItem10.Text = "Download TDS Return File Detail Template"
        '
        'Form15G15HTemplateToolStripMenuItem7
        '
        Me.Form15G15HTemplateToolStripMenuItem7.Image = CType(resources.GetObject("Form15G15HTemplateToolStripMenuItem7.Image"), System.Drawing.Image)
        Me.Form15G15HTemplateToolStripMenuItem7.Name = "Form15G15HTemplateToolStripMenuItem7"
        Me.Form15G15HTemplateToolStripMenuItem7.Size = New System.Drawing.Size(426, 26)
        Me.Form15G15HTemplateToolStripMenuItem7.Text = "Download 15G/15H Statement Template"
        '
        'Form12BATemplateToolStripMenuItem7
        '
        Me.Form12BATemplateToolStripMenuItem7.Image = CType(resources.GetObject("Form12BATemplateToolStripMenuItem7.Image"), System.Drawing.Image)
        Me.Form12BATemplateToolStripMenuItem7.Name = "Form12BATemplateToolStripMenuItem7"
        Me.Form12BATemplateToolStripMenuItem7.Size = New System.Drawing.Size(426, 26)
        Me.Form12BATemplateToolStripMenuItem7.Text = "Download Form12BA Template"
        '
        'StatusStrip
        '
        Me.StatusStrip.BackColor = System.Drawing.Color.Transparent
        Me.StatusStrip.BackgroundImage = CType(resources.GetObject("StatusStrip.BackgroundImage"), System.Drawing.Image)
        Me.StatusStrip.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.StatusStrip.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel, Me.lblLicenseStatus, Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2, Me.lblLicenseProduct, Me.ToolStripStatusLabel3, Me.ToolStripStatusLabel4, Me.lblLicenseFY, Me.ToolStripStatusLabel5, Me.lblExpire, Me.lblExpiryDate})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 694)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Padding = New System.Windows.Forms.Padding(1, 0, 19, 0)
        Me.StatusStrip.Size = New System.Drawing.Size(1338, 26)
        Me.StatusStrip.TabIndex = 7
        Me.StatusStrip.Text = "StatusStrip"
        '
        'ToolStripStatusLabel
        '
        Me.ToolStripStatusLabel.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripStatusLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripStatusLabel.Name = "ToolStripStatusLabel"
        Me.ToolStripStatusLabel.Size = New System.Drawing.Size(109, 20)
        Me.ToolStripStatusLabel.Text = "License Status:"
        '
        'lblLicenseStatus
        '
        Me.lblLicenseStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLicenseStatus.ForeColor = System.Drawing.Color.Blue
        Me.lblLicenseStatus.Name = "lblLicenseStatus"
        Me.lblLicenseStatus.Size = New System.Drawing.Size(53, 20)
        Me.lblLicenseStatus.Text = "Demo"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(13, 20)
        Me.ToolStripStatusLabel1.Text = "|"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(119, 20)
        Me.ToolStripStatusLabel2.Text = "License Product:"
        '
        'lblLicenseProduct
        '
        Me.lblLicenseProduct.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLicenseProduct.ForeColor = System.Drawing.Color.Blue
        Me.lblLicenseProduct.Name = "lblLicenseProduct"
        Me.lblLicenseProduct.Size = New System.Drawing.Size(0, 20)
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(13, 20)
        Me.ToolStripStatusLabel3.Text = "|"
        '
        'ToolStripStatusLabel4
        '
        Me.ToolStripStatusLabel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.ToolStripStatusLabel4.Name = "ToolStripStatusLabel4"
        Me.ToolStripStatusLabel4.Size = New System.Drawing.Size(89, 20)
        Me.ToolStripStatusLabel4.Text = "License F.Y."
        '
        'lblLicenseFY
        '
        Me.lblLicenseFY.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLicenseFY.ForeColor = System.Drawing.Color.Blue
        Me.lblLicenseFY.Name = "lblLicenseFY"
        Me.lblLicenseFY.Size = New System.Drawing.Size(53, 20)
        Me.lblLicenseFY.Text = "Demo"
        '
        'ToolStripStatusLabel5
        '
        Me.ToolStripStatusLabel5.Name = "ToolStripStatusLabel5"
        Me.ToolStripStatusLabel5.Size = New System.Drawing.Size(13, 20)
        Me.ToolStripStatusLabel5.Text = "|"
        '
        'lblExpire
        '
        Me.lblExpire.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.lblExpire.Name = "lblExpire"
        Me.lblExpire.Size = New System.Drawing.Size(130, 20)
        Me.lblExpire.Text = "Demo Expired On:"
        '
        'lblExpiryDate
        '
        Me.lblExpiryDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExpiryDate.ForeColor = System.Drawing.Color.Blue
        Me.lblExpiryDate.Name = "lblExpiryDate"
        Me.lblExpiryDate.Size = New System.Drawing.Size(0, 20)
        '
        'ConsumedAndBalanceChallanReportToolStripMenuItem
        '
        Me.ConsumedAndBalanceChallanReportToolStripMenuItem.Image = CType(resources.GetObject("ConsumedAndBalanceChallanReportToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ConsumedAndBalanceChallanReportToolStripMenuItem.Name = "ConsumedAndBalanceChallanReportToolStripMenuItem"
        Me.ConsumedAndBalanceChallanReportToolStripMenuItem.Size = New System.Drawing.Size(749, 26)
        Me.ConsumedAndBalanceChallanReportToolStripMenuItem.Text = "Consumed and Balance Challan Report"
        '
        'MDIParent1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1338, 720)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.StatusStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "MDIParent1"
        Me.Text = "TaxPro e-TDS 2025"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
