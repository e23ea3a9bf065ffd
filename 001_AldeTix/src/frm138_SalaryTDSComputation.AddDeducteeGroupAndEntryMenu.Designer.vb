Partial Class frm138_SalaryTDSComputation
    Inherits System.Windows.Forms.Form

    Friend WithEvents cboResStatus As System.Windows.Forms.ComboBox
    Friend WithEvents txtDeducteeBranch As System.Windows.Forms.TextBox
    Friend WithEvents cboDeducteeStatus As System.Windows.Forms.ComboBox
    Friend WithEvents txtDeducteePIN As System.Windows.Forms.TextBox
    Friend WithEvents txtAddress3 As System.Windows.Forms.TextBox
    Friend WithEvents txtAddress2 As System.Windows.Forms.TextBox
    Friend WithEvents txtAddress1 As System.Windows.Forms.TextBox
    Friend WithEvents txtDeducteePAN As System.Windows.Forms.TextBox
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents Label85 As System.Windows.Forms.Label
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents picMaster As System.Windows.Forms.PictureBox
    Friend WithEvents ContextMenuStripEntry As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AddNewEmployeeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpdatePANAndStatusFromNameFromDeducteeMasterForSelectedTransactionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpdatePANAndStatusFromNameFromDeducteeMasterForAllTransactionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReceivingBankMasterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RefreshReceivingBankDropdownToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewBINDetailsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnViewData As System.Windows.Forms.Button
    Friend WithEvents mskPeriodTo As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mskPeriodFrom As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label90 As System.Windows.Forms.Label
    Friend WithEvents Label91 As System.Windows.Forms.Label
    Friend WithEvents btnReports As System.Windows.Forms.Button
    Friend WithEvents picViewReturn As System.Windows.Forms.PictureBox
    Friend WithEvents picDSCUtility As System.Windows.Forms.PictureBox
    Friend WithEvents picUploadReturn As System.Windows.Forms.PictureBox
    Friend WithEvents chkDeducteeListWithHiddenDeductee As System.Windows.Forms.CheckBox
    Friend WithEvents btnFillFromAssesseeIndex As System.Windows.Forms.Button
    Friend WithEvents timFVUZip As System.Windows.Forms.Timer
    Friend WithEvents UpdatePANVerificationFlagFromDeducteeMasterForWhichFlagIsNToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents picHelp As System.Windows.Forms.PictureBox
    Friend WithEvents EPaymentToIncomeTaxPortalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
