Partial Class frmTDSCPCQuickLinks
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblTrackCorrectionRequest As System.Windows.Forms.LinkLabel
    Friend WithEvents lblRequestForOnlineCorrection As System.Windows.Forms.LinkLabel
    Friend WithEvents lblRefundGuide As System.Windows.Forms.LinkLabel
    Friend WithEvents lblDeductorTracesPDFGenerationTutorial As System.Windows.Forms.LinkLabel
    Friend WithEvents lblDeductorDownloadForm16ATutorial As System.Windows.Forms.LinkLabel
    Friend WithEvents lblDeductorDownloadForm16Tutorial As System.Windows.Forms.LinkLabel
    Friend WithEvents lblDeductorDownloadNSDLConsolidateFile As System.Windows.Forms.LinkLabel
    Friend WithEvents lblDeductorForgotPasswordPassWord As System.Windows.Forms.LinkLabel
    Friend WithEvents lblDeductorForgotUserIDTutorial As System.Windows.Forms.LinkLabel
    Friend WithEvents lblDeductorRegTutorial As System.Windows.Forms.LinkLabel
    Friend WithEvents lblCommonFAQ As System.Windows.Forms.LinkLabel
    Friend WithEvents lblTaxPayerForgotPassword As System.Windows.Forms.LinkLabel
    Friend WithEvents lblTaxPayerRegTutorial As System.Windows.Forms.LinkLabel
    Friend WithEvents lblDownload16B As System.Windows.Forms.LinkLabel
    Friend WithEvents lblView26AS As System.Windows.Forms.LinkLabel
    Friend WithEvents lblTaxPayerLogin As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel5 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblNoticeFromAO As System.Windows.Forms.LinkLabel
    Friend WithEvents lblTrackTagReplaceChallan As System.Windows.Forms.LinkLabel
    Friend WithEvents lblTagReplaceChallan As System.Windows.Forms.LinkLabel
    Friend WithEvents lblAssesseeNo As System.Windows.Forms.Label
    Friend WithEvents lblCNO As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents LinkLabel6 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblResolutionTracking As System.Windows.Forms.LinkLabel
    Friend WithEvents lblRequestForResolution As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lnkOnlineCorrectionResolutionOverbookedChallan As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkAddChallanToStatement As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkAddDeleteSalaryDetail As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkOnlineCorrectionPANCorrection As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkTagReplaceChallan As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkAddModifyDeducteeDetails As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkMovementOfDeducteeRow As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkPayLPLDLateFiling As System.Windows.Forms.LinkLabel
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents chkChrome As System.Windows.Forms.CheckBox
End Class
