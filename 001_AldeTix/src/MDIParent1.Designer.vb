<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class MDIParent1
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    Friend WithEvents ToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents TaxProToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TDSTCSReturnToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Form24G_137ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Form26QToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Form27EQ_143ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Form27Q_144ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CertificateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public blnMDILoaded As Boolean
    Private originalSize As Drawing.Size
    Private originalFonts As Dictionary(Of Control, Single)
    Private originalControlBounds As Dictionary(Of Control, Rectangle)
    Friend WithEvents Form27DToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalaryRelatedFormToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Form12BAToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OtherTDSFormToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ApplicationSettingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents OnlineServicesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ReportsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BackupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblCompanyName As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents OptionsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DoNotUseFVUJarFileToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Form16ASoftwareToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TDSCPCQuickLinksToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents NSDLQuickLinksToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents lblLicenseStatus As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel1 As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As ToolStripStatusLabel
    Friend WithEvents lblLicenseProduct As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel4 As ToolStripStatusLabel
    Friend WithEvents lblLicenseFY As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel5 As ToolStripStatusLabel
    Friend WithEvents lblExpire As ToolStripStatusLabel
    Friend WithEvents lblExpiryDate As ToolStripStatusLabel
    Friend WithEvents RenewalRequestDetailsDownloadLicenseFileToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AboutTaxProETDSToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TaxProBranchesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents WhatsNewInFVUFVUChangesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents WhatsNewInNewVersionNewEnhancementsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TemplateToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DownloadLatestTDSExcelTemplateToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents lblTPCRN As LinkLabel
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents TDSRateChartToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ImportSelectedAssesseeFromOldAccessDatabaseToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ShortDeductionRegisterToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ColourToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CorporateReportToolStripMenuItem7 As ToolStripMenuItem
    Friend WithEvents KnowYourPANToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents KnowYourTANToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents KnowYourJurisdictionalAOToolStripMenuItem7 As ToolStripMenuItem
    Friend WithEvents UserManagementToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Form15G15HTemplateToolStripMenuItem7 As ToolStripMenuItem
    Friend WithEvents TDSMailManagerToolStripMenuItem8 As ToolStripMenuItem
    Friend WithEvents CopyAssesseewiseDataFromBackupToolStripMenuItem8 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As ToolStripMenuItem
    Friend WithEvents TDSReturnFileTemplateToolStripMenuItem10 As ToolStripMenuItem
    Friend WithEvents Form12BATemplateToolStripMenuItem7 As ToolStripMenuItem
    Friend WithEvents UpdateYourProfileInTaxProOnlyForLicenseUserToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TaxProSignatureUtility As ToolStripMenuItem
    Friend WithEvents TDSReportFor3CDToolStripMenuItem7 As ToolStripMenuItem
    Friend WithEvents Form24Q_138NewFY201819ToolStripMenuItem7 As ToolStripMenuItem
    Friend WithEvents Form16FY1819ToolStripMenuItem7 As ToolStripMenuItem
    Friend WithEvents ChallanToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ChallansToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Challan281ToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents ChallancumReturn26QBToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ChallanRegisterToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents FormsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SFTReportToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents mnuSFTInt_Div As ToolStripMenuItem
    Friend WithEvents mnuSFTLogin As ToolStripMenuItem
    Friend WithEvents mnuSFTAIRReturnFY201617 As ToolStripMenuItem
    Friend WithEvents ChallanReportToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PANApplicationToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TANApplicationToolStripMenuItem As ToolStripMenuItem
End Class
