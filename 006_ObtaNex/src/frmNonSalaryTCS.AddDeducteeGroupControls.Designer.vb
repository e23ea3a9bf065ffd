Partial Class frmNonSalaryTCS
    Inherits System.Windows.Forms.Form

    Friend WithEvents PreviewPrintTableToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PreviewPrintTableToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportToExcelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportToExcelToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtPRPAN As System.Windows.Forms.TextBox
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents DownloadChallanFileExternallyWithIEToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents grpAddDeductee As System.Windows.Forms.GroupBox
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
    Friend WithEvents txtDeducteePIN As System.Windows.Forms.TextBox
    Friend WithEvents btnCancelDeductee As System.Windows.Forms.Button
    Friend WithEvents btnSaveDeductee As System.Windows.Forms.Button
    Friend WithEvents cboResStatus As System.Windows.Forms.ComboBox
    Friend WithEvents txtDeducteeBranch As System.Windows.Forms.TextBox
    Friend WithEvents cboDeducteeStatus As System.Windows.Forms.ComboBox
    Friend WithEvents radNo As System.Windows.Forms.RadioButton
    Friend WithEvents radYes As System.Windows.Forms.RadioButton
    Friend WithEvents picMaster As System.Windows.Forms.PictureBox
    Friend WithEvents ContextMenuStripEntry As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AddNewDeducteeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpdatePANForSelectedTransactionFromDeducteeMasterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpdatePANForToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChallanReceivingBankMasterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RefreshReceivingBankDropdownListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VoewBINDetailsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cboDeducteeCode As System.Windows.Forms.ComboBox
    Friend WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents btnViewData As System.Windows.Forms.Button
    Friend WithEvents mskPeriodTo As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mskPeriodFrom As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label88 As System.Windows.Forms.Label
    Friend WithEvents Label87 As System.Windows.Forms.Label
    Friend WithEvents btnReports As System.Windows.Forms.Button
    Friend WithEvents picViewReturn As System.Windows.Forms.PictureBox
    Friend WithEvents picDSCUtility As System.Windows.Forms.PictureBox

End Class
