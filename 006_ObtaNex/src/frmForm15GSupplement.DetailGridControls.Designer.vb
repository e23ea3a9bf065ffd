Partial Class frmForm15GSupplement
    Inherits System.Windows.Forms.Form

    Friend WithEvents Panel1 As Panel
    Friend WithEvents lblFY As Label
    Friend WithEvents cboQuarter As ComboBox
    Friend WithEvents cboReturnType As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents txtTAN As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents sprBasicDetails As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprBasicDetails_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprIncomeDetails As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprIncomeDetails_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents pnlIncomeDetails As Panel
    Friend WithEvents tab15G As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents pnlBasicDetails As Panel
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents lblAssesseeNo As Label
    Friend WithEvents ContextMenuBasic As ContextMenuStrip
    Friend WithEvents DeleteRow As ToolStripMenuItem
    Friend WithEvents DeleteBulkRow As ToolStripMenuItem
    Friend WithEvents InsertRow As ToolStripMenuItem
    Friend WithEvents ContextMenuIncome As ContextMenuStrip
    Friend WithEvents DeleteIncomeRows As ToolStripMenuItem
    Friend WithEvents DeleteBulkIncomeRow As ToolStripMenuItem
    Friend WithEvents InsertIncomeRow As ToolStripMenuItem
    Friend WithEvents btnPreview As Button
    Friend WithEvents btnClose As Button
    Friend WithEvents btnFillFrom15G As Button
    Friend WithEvents btnSave As Button
    Friend WithEvents cboPANList As ComboBox
    Friend WithEvents Label66 As Label
    Friend WithEvents lblAssesseeName As Label
    Friend WithEvents btnGenerateXML As Button
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents sprValidation As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprValidation_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents btnImportXML As Button
    Friend WithEvents btnValidateData As Button
    Friend WithEvents btnValidateXml As Button
    Friend WithEvents btnDSC As Button
    Friend WithEvents Label1 As Label
End Class
