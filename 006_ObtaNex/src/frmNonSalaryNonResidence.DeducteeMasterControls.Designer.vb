Partial Class frmNonSalaryNonResidence
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cboPANFlag As System.Windows.Forms.ComboBox
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents ClearChallanStatusForSelectedTransactionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkValidatePAN As System.Windows.Forms.CheckBox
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
    Friend WithEvents ViewBINDetailsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cboDeducteeCode As System.Windows.Forms.ComboBox

End Class
