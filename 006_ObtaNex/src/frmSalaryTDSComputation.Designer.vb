Partial Class frmSalaryTDSComputation
    Inherits System.Windows.Forms.Form

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblDeductorName As System.Windows.Forms.Label
    Friend WithEvents lblFY As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboQuarter As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboBranch As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboReturnType As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtPreviousAckNo As System.Windows.Forms.TextBox
    Friend WithEvents lblPreviousPeriodAck As System.Windows.Forms.Label
    Friend WithEvents lbllUpdationMode As System.Windows.Forms.Label
    Friend WithEvents cboUpdationMode As System.Windows.Forms.ComboBox
    Friend WithEvents lblOldAssesseeNo As System.Windows.Forms.Label
    Friend WithEvents lblAssesseeNo As System.Windows.Forms.Label
    Friend WithEvents txtConsolidateHash As System.Windows.Forms.TextBox
    Friend WithEvents txtPreviousReceiptNo As System.Windows.Forms.TextBox
    Friend WithEvents txtOrgReceiptNo As System.Windows.Forms.TextBox
    Friend WithEvents lblConsolidateHash As System.Windows.Forms.Label
    Friend WithEvents lblPreviousReceiptNo As System.Windows.Forms.Label
    Friend WithEvents lblOriginalReceiptNo As System.Windows.Forms.Label
    Friend WithEvents grpSaveTransaction As System.Windows.Forms.GroupBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtSave As System.Windows.Forms.TextBox
    Friend WithEvents btnImportTextFile As System.Windows.Forms.Button
    Friend WithEvents btnF12 As System.Windows.Forms.Button
    Friend WithEvents btnF11 As System.Windows.Forms.Button
    Friend WithEvents btnF10 As System.Windows.Forms.Button
    Friend WithEvents btnF9 As System.Windows.Forms.Button
    Friend WithEvents btnF8 As System.Windows.Forms.Button
    Friend WithEvents btnF7 As System.Windows.Forms.Button
    Friend WithEvents btnF6 As System.Windows.Forms.Button
    Friend WithEvents btnF5 As System.Windows.Forms.Button
    Friend WithEvents btnF4 As System.Windows.Forms.Button
    Friend WithEvents btnF3 As System.Windows.Forms.Button
    Friend WithEvents btnF2 As System.Windows.Forms.Button
    Friend WithEvents btnF1 As System.Windows.Forms.Button
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents sprChallan As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprChallan_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents btnVerifyChallan As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnDownloadChallan As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents lblPartialMAtch As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label

End Class
