Partial Class MDIParent1
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblExpiryDate As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents LicenseProductToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportLicenseFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RenewalRequestDetailsDownloadLicenseFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutTaxProETDSToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TaxProBranchesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WhatsNewInFVUFVUChangesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WhatsNewInNewVersionNewEnhancementsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TemplateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DownloadLatestTDSExcelTemplateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblTPCRN As System.Windows.Forms.LinkLabel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents TDSRateChartToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Form16SoftwareToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Form10BToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Form29BToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportSelectedAssesseeFromOldAccessDatabaseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShortDeductionRegisterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Form27CToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ColourToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CorporateReportToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KnowYourPANToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KnowYourTANToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KnowYourJurisdictionalAOToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Form15GToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Form15GOldToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Form15HToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UserManagementToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Form15G15HTemplateToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TDSMailManagerToolStripMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyAssesseewiseDataFromBackupToolStripMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Form15HConsolidatedToolStripMenuItem9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Form15CBNewToolStripMenuItem10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TDSReturnFileTemplateToolStripMenuItem10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Form12BATemplateToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpdateYourProfileInTaxProOnlyForLicenseUserToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TaxProSignatureUtility As System.Windows.Forms.ToolStripMenuItem
End Class
