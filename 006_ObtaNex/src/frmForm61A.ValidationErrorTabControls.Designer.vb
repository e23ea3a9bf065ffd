Partial Class frmForm61A
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtTotalAmt As System.Windows.Forms.TextBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents txtTotalAIRTransaction As System.Windows.Forms.TextBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents grpValidation As System.Windows.Forms.GroupBox
    Friend WithEvents txtError As System.Windows.Forms.TextBox
    Friend WithEvents btnPreviewPrint As System.Windows.Forms.Button
    Friend WithEvents btnImportExcel As System.Windows.Forms.Button
    Friend WithEvents btnExportExcel As System.Windows.Forms.Button
    Friend WithEvents btnOpenValidationUtility As System.Windows.Forms.Button
    Friend WithEvents btnOpenExcelTemplate As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DeleteRowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtNote As System.Windows.Forms.TextBox
    Friend WithEvents btnRemoveSpecialCharacter As System.Windows.Forms.Button
    Friend WithEvents DeleteBulkRowGiveRangeOfRowsLike210ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InsertBulkRowsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents btnFind As System.Windows.Forms.Button
    Friend WithEvents txtSearchText As System.Windows.Forms.TextBox
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents cboSearchBy As System.Windows.Forms.ComboBox
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents sprError As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprError_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents btnExportToExcelError As System.Windows.Forms.Button
    Friend WithEvents btnPreviewPrintError As System.Windows.Forms.Button
    Friend WithEvents btnDeducteeMaster As System.Windows.Forms.Button
    Friend WithEvents lnkDownloadTemplate As System.Windows.Forms.LinkLabel
    Friend WithEvents btnDeleteAll As Button
    Friend WithEvents btnLoadData As Button
    Friend WithEvents Label5 As Label
End Class
