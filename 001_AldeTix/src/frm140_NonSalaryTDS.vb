' Declares the controls and form-level state of a Windows Forms window built around three FarPoint
' Spread grids, together with combo boxes, text boxes, buttons, picture boxes and menu items that
' are wired for events through WithEvents fields. The class is marked as designer-generated and
' declared Partial, and it holds declarations only: no method here reads or writes any field.
' Every variable therefore starts at its type's default value until it is assigned.
Imports System.Data.SqlClient
Imports System.Runtime.Serialization.Formatters.Binary
Imports FarPoint.Interop.Spread
Imports System.Collections.Generic
Imports RestSharp
Imports OpenQA.Selenium
Imports System.ComponentModel
Imports FarPoint.Win.Spread.CellType

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm140_NonSalaryTDS
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents makes each control reachable from anywhere in the assembly and lets
    ''' handler methods attach to its events through Handles clauses. Assigning a new object to one
    ''' of these fields moves those handlers to that object.
    ''' </summary>
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    ''' <summary>
    ''' Each FpSpread field is paired with the SheetView field declared right after it, and rows and
    ''' cells are reached through that sheet object.
    ''' </summary>
    Friend WithEvents sprEntry As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprEntry_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboQuarter As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboBranch As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblDeductorName As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents cboReturnType As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents lblPreviousPeriodAck As System.Windows.Forms.Label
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
    Friend WithEvents txtPreviousAckNo As System.Windows.Forms.TextBox
    Friend WithEvents lblOriginalReceiptNo As System.Windows.Forms.Label
    Friend WithEvents txtConsolidateHash As System.Windows.Forms.TextBox
    Friend WithEvents txtPreviousReceiptNo As System.Windows.Forms.TextBox
    Friend WithEvents txtOrgReceiptNo As System.Windows.Forms.TextBox
    Friend WithEvents lblConsolidateHash As System.Windows.Forms.Label
    Friend WithEvents lblPreviousReceiptNo As System.Windows.Forms.Label
    Friend WithEvents sprTransDetails As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprTransDetails_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents txtTDSTotal As System.Windows.Forms.TextBox
    Friend WithEvents txtAmtPaidTotal As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnDownloadChallan As System.Windows.Forms.Button
    Friend WithEvents btnImportTextFile As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents btnVerifyChallan As System.Windows.Forms.Button
    Friend WithEvents txtChallanTotal As System.Windows.Forms.TextBox
    Friend WithEvents Label89 As Label
    Friend WithEvents picHelp As PictureBox
    Friend WithEvents EPaymentToIncomeTaxPortalToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents cbobrowser As ComboBox
    Friend WithEvents mnuDownloadChallanFilefromDIT As ToolStripMenuItem
    Friend WithEvents picFVUError As PictureBox
    Friend WithEvents pnlFVUError As Panel
    Friend WithEvents btnexit As Button
    Friend WithEvents btnValidate As Button
    Friend WithEvents Label14 As Label
    Friend WithEvents sprErrorFile As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprErrorFile_Sheet1 As FarPoint.Win.Spread.SheetView
    ''' <summary>
    ''' The context menu strip and its Deleterow item are separate fields, so the item appears in
    ''' the menu only if it is added to the strip's items.
    ''' </summary>
    Friend WithEvents ContextMenuFVUEr As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Deleterow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cboFVUError As System.Windows.Forms.ComboBox
    Friend WithEvents Label91 As System.Windows.Forms.Label
    Friend WithEvents ChkSection As CheckBox
    Friend WithEvents LoadAllQuaterChallanToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ImportTDSTemplateTextTabDelimitedFileToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SetStatusWhetherTaxDepositeDefaultYesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents txtPRCountry As TextBox
    Friend WithEvents Label15 As Label
    Friend WithEvents ClearDateOfDeductionIfTDSIsNotDeductedToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ImportForm140TDSTemplateTextTabDelimitedFileToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DownloadSaveForm140TDSTemplateFileToolStripMenuItem As ToolStripMenuItem

    ''' <summary>
    ''' A class-level Dim declares a Private field. Booleans start as False, Long fields as 0 and
    ''' String fields as Nothing.
    ''' </summary>
    Dim blnFillBankCombo As Boolean

    Dim blnFormLoad As Boolean
    Dim blnShowTransaction As Boolean
    Dim strTypeOfFile As String
    Dim lnDeducteeDetailRecordNo As Long
    Dim lnChallanRecordNo As Long
    Dim strConsolidateFilePath26Q As String
    Dim lnFileChallanID As Long
    ''' <summary>
    ''' The As Boolean clause follows each name in this list, so all three fields are Boolean.
    ''' </summary>
    Dim bln26QChallanDetails As Boolean, bln26QDeductorDetails As Boolean, bln26QTDSDetails As Boolean
    Dim strChallanNo As String
    ''' <summary>
    ''' In Visual Basic, a single As clause at the end of a comma-separated list applies to every
    ''' name in it, so both counters here are Long.
    ''' </summary>
    Dim int26QChallanAdded, int26QChallanCorrected As Long
    Dim bln26QChallanAdded As Boolean
    Dim strInFilePath As String
    Dim strErrorHTMLFileName As String
    Dim strErrorDirPath As String
    Dim strOutFilePath As String
    Dim strOutDirPath As String
    Dim str27APath As String
    Dim strFVUVersion As String
    Dim strCINFileName As String
    ''' <summary>
    ''' Private means the same thing as the class-level Dim used on the surrounding fields. This
    ''' field is an Integer, so its maximum is 2,147,483,647, far below the Long range used by the
    ''' nearby counters.
    ''' </summary>
    Private int26QBatchRecord As Integer
    ''' <summary>
    ''' The shared As clause makes all three counters Long, each starting at 0.
    ''' </summary>
    Dim int26QNoOfCorrectedDeductee, int26QNoOfChallanForCorrectedDeductee, int26QNoOfChallanForPanUpdate As Long
    Dim lnLineNumber As Long
    Dim strErrorLogFile As String
    Dim strCopyChallanPath As String
    Dim lnBatchNo As Long
    ''' <summary>
    ''' This field is Public and typed as Object, so any member called on it is bound late at run
    ''' time, which needs Option Strict Off. It is Nothing until assigned, and a member call made
    ''' before then throws a NullReferenceException.
    ''' </summary>
    Public WebBrowser1 As Object
End Class
