' Declares the controls and the per-instance state of a Windows Forms entry screen. The controls
' are FarPoint grids for entries, transaction details, imported rows and deductees, plus selectors
' for branch, quarter and return type, receipt-number and hash text boxes, totals, function-key
' buttons and menu items. Because they are WithEvents fields of a partial class, any method of the
' class can subscribe to their events with a Handles clause. The private fields after them hold
' flags, paths, counters and record numbers that every method of the form instance reads and
' writes.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm143_NonSalaryTCS
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    ''' <summary>
    ''' A FarPoint grid, with its SheetView field on the next line; FarPoint keeps rows, columns and
    ''' cell values on a sheet, not on the grid control.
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
    ''' <summary>
    ''' The order of these twelve declarations does not set the buttons' position or tab order;
    ''' those come from the properties given to each button.
    ''' </summary>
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
    ''' <summary>
    ''' ToolStripMenuItem, TextBox and Label are written without a namespace here, so they compile
    ''' only while System.Windows.Forms is imported for the project or file.
    ''' </summary>
    Friend WithEvents LoadAllQuaterChallanToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SetStatusWhetherTDSDepositeDefaultYesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents txtPRCountry As TextBox
    Friend WithEvents Label14 As Label
    Friend WithEvents ClearDateOfCollectionIfTCSNotCollectedToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ImportForm143TCSTemplateTextTabDelimitedFileToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents grpAddToMaster As System.Windows.Forms.GroupBox
    Friend WithEvents btnCancelAddToMaster As System.Windows.Forms.Button
    Friend WithEvents btnAddToMaster As System.Windows.Forms.Button
    Friend WithEvents sprMissingDeductee As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprMissingDeductee_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprImport As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprImport_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents DownloadSaveForm143TCSTemplateFileToolStripMenuItem As ToolStripMenuItem

    ''' <summary>
    ''' Typed as Object, so every member call through it is late-bound. That compiles only with
    ''' Option Strict Off, and a misspelled member fails at run time rather than at compile time.
    ''' </summary>
    Public WebBrowser1 As Object

    ''' <summary>
    ''' Boolean fields start False for each new form instance.
    ''' </summary>
    Private blnFillBankCombo As Boolean
    Private blnFormLoad As Boolean
    Private blnShowTransaction As Boolean
    Private strTypeOfFile As String
    ''' <summary>
    ''' Long record numbers start at 0, so 0 is what they read before any assignment.
    ''' </summary>
    Private lnDeducteeDetailRecordNo As Long
    Private lnChallanRecordNo As Long
    Private strConsolidateFilePath27EQ As String
    Private lnFileChallanID As Long
    Private strChallanNo As String
    ''' <summary>
    ''' Both counters are Long despite the int prefix, and they start at 0.
    ''' </summary>
    Private int27EQChallanAdded As Long
    Private int27EQChallanCorrected As Long
    Private bln27EQChallanAdded As Boolean
    ''' <summary>
    ''' String fields start as Nothing. VB's = "" comparison treats Nothing as equal to an empty
    ''' string, but a member call such as .Length on Nothing throws.
    ''' </summary>
    Private strInFilePath As String
    Private strErrorHTMLFileName As String
    Private strErrorDirPath As String
    Private strOutFilePath As String
    Private strOutDirPath As String
    Private str27APath As String
    Private strFVUVersion As String
    Private strCINFileName As String
    ''' <summary>
    ''' This is Integer (32-bit), unlike the Long counters around it, so copying a Long into it
    ''' fails with an overflow above 2,147,483,647.
    ''' </summary>
    Private int27EQBatchRecord As Integer
    Private int27EQNoOfCorrectedDeductee As Long
    Private int27EQNoOfChallanForCorrectedDeductee As Long
    Private int27EQNoOfChallanForPanUpdate As Long
    Private lnLineNumber As Long
    Private strErrorLogFile As String
    Private strCopyChallanPath As String
    Private lnBatchNo As Long
End Class
