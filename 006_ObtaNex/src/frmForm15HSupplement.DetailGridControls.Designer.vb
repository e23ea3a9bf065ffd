Partial Class frmForm15HSupplement
    Inherits System.Windows.Forms.Form

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblFY As System.Windows.Forms.Label
    Friend WithEvents cboQuarter As System.Windows.Forms.ComboBox
    Friend WithEvents cboReturnType As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtTAN As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents sprBasicDetails As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprBasicDetails_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprIncomeDetails As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprIncomeDetails_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents pnlIncomeDetails As System.Windows.Forms.Panel
    Friend WithEvents tab15H As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents pnlBasicDetails As System.Windows.Forms.Panel
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents lblAssesseeNo As System.Windows.Forms.Label
    Friend WithEvents ContextMenuBasic As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DeleteRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteBulkRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InsertRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuIncome As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DeleteIncomeRows As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteBulkIncomeRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InsertIncomeRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnFillFrom15H As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents cboPANList As System.Windows.Forms.ComboBox
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents lblAssesseeName As System.Windows.Forms.Label
    Friend WithEvents btnGenerateXML As System.Windows.Forms.Button
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents sprValidation As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprValidation_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents btnImportXML As System.Windows.Forms.Button
    Friend WithEvents btnValidateData As System.Windows.Forms.Button
    Friend WithEvents btnValidateXml As System.Windows.Forms.Button
    Friend WithEvents btnDSC As System.Windows.Forms.Button
    Friend WithEvents lnkRegisterGuide As System.Windows.Forms.LinkLabel
End Class
