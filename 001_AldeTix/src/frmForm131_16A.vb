' Declares a Windows form holding a FarPoint spreadsheet control and a separate sheet view,
' several buttons, checkboxes, text boxes, combo boxes and labels, plus three private state
' fields, with no methods of its own.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win
Imports FarPoint.Excel
Imports CrystalDecisions.Shared

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmForm131_16A
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents lets Handles clauses attach event handlers to these controls and makes
    ''' them reachable from other code in the same assembly.
    ''' </summary>
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents sprRegister As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprRegister_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents btnPreviewRegister As System.Windows.Forms.Button
    Friend WithEvents btnSaveCustomNoAndStatus As System.Windows.Forms.Button
    Friend WithEvents btnExportRegister As System.Windows.Forms.Button
    Friend WithEvents cboBranch As ComboBox
    Friend WithEvents lblBranch As Label
    Friend WithEvents chkUseBranchNameInExportFile As CheckBox
    Friend WithEvents chkUseCertificateNoInExportFile As CheckBox
    Friend WithEvents chkStartCertificate As CheckBox
    Friend WithEvents chkBulkExport As CheckBox
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents txtEmailId As TextBox
    Friend WithEvents Label46 As Label
    Friend WithEvents Label49 As Label
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents Label47 As Label
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents Label15 As Label

    ''' <summary>
    ''' Dim at class level makes these fields private; both flags start as False and Processed
    ''' starts at 0 until something assigns them.
    ''' </summary>
    Dim blnMarginChange As Boolean
    Dim blnFormLoad As Boolean
    Dim Processed As Int64
End Class
