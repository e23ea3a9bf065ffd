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
        Me.Form24G_137ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Form24Q_138NewFY201819ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Form26QToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Form27EQ_143ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Form27Q_144ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CertificateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Form16FY1819ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Form16ASoftwareToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Form27DToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalaryRelatedFormToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Form12BAToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.OtherTDSFormToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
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
        Me.ChallancumReturn26QBToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChallanRegisterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChallanReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FormsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SFTReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSFTAIRReturnFY201617 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSFTInt_Div = New System.Windows.Forms.ToolStripMenuItem()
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
        Me.PANApplicationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TANApplicationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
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
        Me.ToolTip1.SetToolTip(Me.lblTPCRN, "Click Here for TaxPro Customer Login on www.vendorportal.example")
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
        Me.TaxProToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TDSRateChartToolStripMenuItem, Me.TDSTCSReturnToolStripMenuItem, Me.CertificateToolStripMenuItem, Me.SalaryRelatedFormToolStripMenuItem, Me.ToolStripMenuItem1, Me.OtherTDSFormToolStripMenuItem, Me.ToolStripMenuItem6, Me.TDSMailManagerToolStripMenuItem8, Me.ToolStripMenuItem2, Me.ShortDeductionRegisterToolStripMenuItem, Me.ReportsToolStripMenuItem, Me.CorporateReportToolStripMenuItem7, Me.TDSReportFor3CDToolStripMenuItem7, Me.ToolStripMenuItem4, Me.OnlineServicesToolStripMenuItem, Me.ToolStripMenuItem3, Me.ToolsToolStripMenuItem, Me.HelpToolStripMenuItem, Me.BackupToolStripMenuItem, Me.ToolStripMenuItem5, Me.ExitToolStripMenuItem})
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
        Me.TDSTCSReturnToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Form24G_137ToolStripMenuItem, Me.Form24Q_138NewFY201819ToolStripMenuItem7, Me.Form26QToolStripMenuItem, Me.Form27EQ_143ToolStripMenuItem, Me.Form27Q_144ToolStripMenuItem})
        Me.TDSTCSReturnToolStripMenuItem.Image = CType(resources.GetObject("TDSTCSReturnToolStripMenuItem.Image"), System.Drawing.Image)
        Me.TDSTCSReturnToolStripMenuItem.Name = "TDSTCSReturnToolStripMenuItem"
        Me.TDSTCSReturnToolStripMenuItem.Size = New System.Drawing.Size(385, 26)
        Me.TDSTCSReturnToolStripMenuItem.Text = "TDS/TCS Return"
        '
        'Form24G_137ToolStripMenuItem
        '
        Me.Form24G_137ToolStripMenuItem.Image = CType(resources.GetObject("Form24G_137ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.Form24G_137ToolStripMenuItem.Name = "Form24G_137ToolStripMenuItem"
        Me.Form24G_137ToolStripMenuItem.Size = New System.Drawing.Size(513, 26)
        Me.Form24G_137ToolStripMenuItem.Text = "Form 137 -   Monthly Book Adjustment Statement for Govt. Org."
        '
        'Form24Q_138NewFY201819ToolStripMenuItem7
        '
        Me.Form24Q_138NewFY201819ToolStripMenuItem7.Image = CType(resources.GetObject("Form24Q_138NewFY201819ToolStripMenuItem7.Image"), System.Drawing.Image)
        Me.Form24Q_138NewFY201819ToolStripMenuItem7.Name = "Form24Q_138NewFY201819ToolStripMenuItem7"
        Me.Form24Q_138NewFY201819ToolStripMenuItem7.Size = New System.Drawing.Size(513, 26)
        Me.Form24Q_138NewFY201819ToolStripMenuItem7.Text = "Form 138 -   Salary TDS Return"
        '
        'Form26QToolStripMenuItem
        '
        Me.Form26QToolStripMenuItem.Image = CType(resources.GetObject("Form26QToolStripMenuItem.Image"), System.Drawing.Image)
        Me.Form26QToolStripMenuItem.Name = "Form26QToolStripMenuItem"
        Me.Form26QToolStripMenuItem.Size = New System.Drawing.Size(513, 26)
        Me.Form26QToolStripMenuItem.Text = "Form 140 -   Non-Salary TDS Return"
        '
        'Form27EQ_143ToolStripMenuItem
        '
        Me.Form27EQ_143ToolStripMenuItem.Image = CType(resources.GetObject("Form27EQ_143ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.Form27EQ_143ToolStripMenuItem.Name = "Form27EQ_143ToolStripMenuItem"
        Me.Form27EQ_143ToolStripMenuItem.Size = New System.Drawing.Size(513, 26)
        Me.Form27EQ_143ToolStripMenuItem.Text = "Form 143 -   TCS Return"
        '
        'Form27Q_144ToolStripMenuItem
        '
        Me.Form27Q_144ToolStripMenuItem.Image = CType(resources.GetObject("Form27Q_144ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.Form27Q_144ToolStripMenuItem.Name = "Form27Q_144ToolStripMenuItem"
        Me.Form27Q_144ToolStripMenuItem.Size = New System.Drawing.Size(513, 26)
        Me.Form27Q_144ToolStripMenuItem.Text = "Form 144 -   Non-Salary Non-Resident TDS Return"
        '
        'CertificateToolStripMenuItem
        '
        Me.CertificateToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Form16FY1819ToolStripMenuItem7, Me.Form16ASoftwareToolStripMenuItem, Me.Form27DToolStripMenuItem})
        Me.CertificateToolStripMenuItem.Image = CType(resources.GetObject("CertificateToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CertificateToolStripMenuItem.Name = "CertificateToolStripMenuItem"
        Me.CertificateToolStripMenuItem.Size = New System.Drawing.Size(385, 26)
        Me.CertificateToolStripMenuItem.Text = "Certificate"
        '
        'Form16FY1819ToolStripMenuItem7
        '
        Me.Form16FY1819ToolStripMenuItem7.Image = CType(resources.GetObject("Form16FY1819ToolStripMenuItem7.Image"), System.Drawing.Image)
        Me.Form16FY1819ToolStripMenuItem7.Name = "Form16FY1819ToolStripMenuItem7"
        Me.Form16FY1819ToolStripMenuItem7.Size = New System.Drawing.Size(314, 26)
        Me.Form16FY1819ToolStripMenuItem7.Text = "Form 130 (Salary Certificate)"
        '
        'Form16ASoftwareToolStripMenuItem
        '
        Me.Form16ASoftwareToolStripMenuItem.Image = CType(resources.GetObject("Form16ASoftwareToolStripMenuItem.Image"), System.Drawing.Image)
        Me.Form16ASoftwareToolStripMenuItem.Name = "Form16ASoftwareToolStripMenuItem"
        Me.Form16ASoftwareToolStripMenuItem.Size = New System.Drawing.Size(314, 26)
        Me.Form16ASoftwareToolStripMenuItem.Text = "Form 131 (Non-Salary Certificate)"
        '
        'Form27DToolStripMenuItem
        '
        Me.Form27DToolStripMenuItem.Image = CType(resources.GetObject("Form27DToolStripMenuItem.Image"), System.Drawing.Image)
        Me.Form27DToolStripMenuItem.Name = "Form27DToolStripMenuItem"
        Me.Form27DToolStripMenuItem.Size = New System.Drawing.Size(314, 26)
        Me.Form27DToolStripMenuItem.Text = "Form 133 (TCS Certificate)"
        '
        'SalaryRelatedFormToolStripMenuItem
        '
        Me.SalaryRelatedFormToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Form12BAToolStripMenuItem})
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
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(382, 6)
        '
        'OtherTDSFormToolStripMenuItem
        '
        Me.OtherTDSFormToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem8})
        Me.OtherTDSFormToolStripMenuItem.Image = CType(resources.GetObject("OtherTDSFormToolStripMenuItem.Image"), System.Drawing.Image)
        Me.OtherTDSFormToolStripMenuItem.Name = "OtherTDSFormToolStripMenuItem"
        Me.OtherTDSFormToolStripMenuItem.Size = New System.Drawing.Size(385, 26)
        Me.OtherTDSFormToolStripMenuItem.Text = "Other TDS Form"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Image = CType(resources.GetObject("ToolStripMenuItem8.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(219, 26)
        Me.ToolStripMenuItem8.Text = "Form 121_15G/15H"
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
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TaxProSignatureUtility, Me.UserManagementToolStripMenuItem, Me.ApplicationSettingToolStripMenuItem, Me.RenewalRequestDetailsDownloadLicenseFileToolStripMenuItem, Me.ImportSelectedAssesseeFromOldAccessDatabaseToolStripMenuItem, Me.CopyAssesseewiseDataFromBackupToolStripMenuItem8})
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
        Me.ChallanToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ChallansToolStripMenuItem, Me.Challan281ToolStripMenuItem1, Me.ChallancumReturn26QBToolStripMenuItem, Me.ChallanRegisterToolStripMenuItem, Me.ChallanReportToolStripMenuItem})
        Me.ChallanToolStripMenuItem.Name = "ChallanToolStripMenuItem"
        Me.ChallanToolStripMenuItem.Size = New System.Drawing.Size(72, 24)
        Me.ChallanToolStripMenuItem.Text = "Challan"
        '
        'ChallansToolStripMenuItem
        '
        Me.ChallansToolStripMenuItem.Image = CType(resources.GetObject("ChallansToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ChallansToolStripMenuItem.Name = "ChallansToolStripMenuItem"
        Me.ChallansToolStripMenuItem.Size = New System.Drawing.Size(349, 26)
        Me.ChallansToolStripMenuItem.Text = "Challan 280 - Income Tax Payment"
        '
        'Challan281ToolStripMenuItem1
        '
        Me.Challan281ToolStripMenuItem1.Image = CType(resources.GetObject("Challan281ToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.Challan281ToolStripMenuItem1.Name = "Challan281ToolStripMenuItem1"
        Me.Challan281ToolStripMenuItem1.Size = New System.Drawing.Size(349, 26)
        Me.Challan281ToolStripMenuItem1.Text = "Challan 281 - TDS Payment"
        '
        'ChallancumReturn26QBToolStripMenuItem
        '
        Me.ChallancumReturn26QBToolStripMenuItem.Name = "ChallancumReturn26QBToolStripMenuItem"
        Me.ChallancumReturn26QBToolStripMenuItem.Size = New System.Drawing.Size(349, 26)
        Me.ChallancumReturn26QBToolStripMenuItem.Text = "Challan-Cum-Return 26QB - TDS on Immovable Property"
        '
        'ChallanRegisterToolStripMenuItem
        '
        Me.ChallanRegisterToolStripMenuItem.Image = CType(resources.GetObject("ChallanRegisterToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ChallanRegisterToolStripMenuItem.Name = "ChallanRegisterToolStripMenuItem"
        Me.ChallanRegisterToolStripMenuItem.Size = New System.Drawing.Size(349, 26)
        Me.ChallanRegisterToolStripMenuItem.Text = "Challan Register"
        '
        'ChallanReportToolStripMenuItem
        '
        Me.ChallanReportToolStripMenuItem.Image = My.Resources.Resources.About2
        Me.ChallanReportToolStripMenuItem.Name = "ChallanReportToolStripMenuItem"
        Me.ChallanReportToolStripMenuItem.Size = New System.Drawing.Size(349, 26)
        Me.ChallanReportToolStripMenuItem.Text = "Consumed and Balance Challan Report"
        '
        'FormsToolStripMenuItem
        '
        Me.FormsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PANApplicationToolStripMenuItem, Me.TANApplicationToolStripMenuItem})
        Me.FormsToolStripMenuItem.Name = "FormsToolStripMenuItem"
        Me.FormsToolStripMenuItem.Size = New System.Drawing.Size(63, 24)
        Me.FormsToolStripMenuItem.Text = "Forms"
        '
        'SFTReportToolStripMenuItem
        '
        Me.SFTReportToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSFTAIRReturnFY201617, Me.mnuSFTInt_Div, Me.mnuSFTLogin})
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
        Me.DownloadLatestTDSExcelTemplateToolStripMenuItem.Size = New System.Drawing.Size(562, 26)
        Me.DownloadLatestTDSExcelTemplateToolStripMenuItem.Text = "Download Excel Template for 138(24Q)/140(26Q)/144(27Q)/143(27EQ)"
        '
        'TDSReturnFileTemplateToolStripMenuItem10
        '
        Me.TDSReturnFileTemplateToolStripMenuItem10.Image = CType(resources.GetObject("TDSReturnFileTemplateToolStripMenuItem10.Image"), System.Drawing.Image)
        Me.TDSReturnFileTemplateToolStripMenuItem10.Name = "TDSReturnFileTemplateToolStripMenuItem10"
        Me.TDSReturnFileTemplateToolStripMenuItem10.Size = New System.Drawing.Size(562, 26)
        Me.TDSReturnFileTemplateToolStripMenuItem10.Text = "Download TDS Return File Detail Template"
        '
        'Form15G15HTemplateToolStripMenuItem7
        '
        Me.Form15G15HTemplateToolStripMenuItem7.Image = CType(resources.GetObject("Form15G15HTemplateToolStripMenuItem7.Image"), System.Drawing.Image)
        Me.Form15G15HTemplateToolStripMenuItem7.Name = "Form15G15HTemplateToolStripMenuItem7"
        Me.Form15G15HTemplateToolStripMenuItem7.Size = New System.Drawing.Size(562, 26)
        Me.Form15G15HTemplateToolStripMenuItem7.Text = "Download 15G/15H Statement Template"
        '
        'Form12BATemplateToolStripMenuItem7
        '
        Me.Form12BATemplateToolStripMenuItem7.Image = CType(resources.GetObject("Form12BATemplateToolStripMenuItem7.Image"), System.Drawing.Image)
        Me.Form12BATemplateToolStripMenuItem7.Name = "Form12BATemplateToolStripMenuItem7"
        Me.Form12BATemplateToolStripMenuItem7.Size = New System.Drawing.Size(562, 26)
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
        'PANApplicationToolStripMenuItem
        '
        Me.PANApplicationToolStripMenuItem.Image = CType(resources.GetObject("PANApplicationToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PANApplicationToolStripMenuItem.Name = "PANApplicationToolStripMenuItem"
        Me.PANApplicationToolStripMenuItem.Size = New System.Drawing.Size(224, 26)
        Me.PANApplicationToolStripMenuItem.Text = "PAN Application"
        '
        'TANApplicationToolStripMenuItem
        '
        Me.TANApplicationToolStripMenuItem.Image = CType(resources.GetObject("TANApplicationToolStripMenuItem.Image"), System.Drawing.Image)
        Me.TANApplicationToolStripMenuItem.Name = "TANApplicationToolStripMenuItem"
        Me.TANApplicationToolStripMenuItem.Size = New System.Drawing.Size(224, 26)
        Me.TANApplicationToolStripMenuItem.Text = "TAN Application"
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
