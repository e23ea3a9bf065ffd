' Declares the fields of a Windows Forms form class marked as designer-generated. They fall into
' two groups. The first is the controls held as Friend WithEvents fields: FarPoint spreadsheet
' grids with their sheets, combo boxes, masked date boxes, text boxes, function-key and action
' buttons, picture boxes, menu items, a context menu and a timer. The second is private working
' state for the form's logic: flags, record and batch counters, and file and directory path
' strings. WithEvents lets handlers bind to these controls through Handles clauses, so changing a
' field's name or type breaks any handler bound to it.
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread
Imports System.Web.Mail
Imports FarPoint.Win
Imports System.Data.OleDb
Imports System.Security
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates
Imports System.Net.Mail
Imports System.Runtime.InteropServices
Imports System.Runtime.InteropServices.Marshal

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmNonSalaryNonResidence
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Container that the designer pattern uses to track non-control components such as the timer,
    ''' so they can be disposed along with the form.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend makes each control reachable from any code in the same assembly, not only from this
    ''' form.
    ''' </summary>
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    ''' <summary>
    ''' The FpSpread control is the visible grid. Its SheetView on the next line holds the rows,
    ''' columns and cell data that code reads and writes.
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
    ''' <summary>
    ''' A second grid with its own sheet, kept separate from sprEntry, so each grid's cells must be
    ''' addressed through its own SheetView.
    ''' </summary>
    Friend WithEvents sprTransDetails As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprTransDetails_Sheet1 As FarPoint.Win.Spread.SheetView
    ''' <summary>
    ''' These read-only-looking totals are plain TextBoxes, so their Text is a string and must be
    ''' parsed before any arithmetic.
    ''' </summary>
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
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents btnViewData As System.Windows.Forms.Button
    ''' <summary>
    ''' A MaskedTextBox's Text can include prompt and literal characters, depending on its
    ''' TextMaskFormat setting.
    ''' </summary>
    Friend WithEvents mskPeriodTo As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mskPeriodFrom As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label88 As System.Windows.Forms.Label
    Friend WithEvents Label87 As System.Windows.Forms.Label
    Friend WithEvents btnReports As System.Windows.Forms.Button
    Friend WithEvents picViewReturn As System.Windows.Forms.PictureBox
    Friend WithEvents picDSCUtility As System.Windows.Forms.PictureBox
    Friend WithEvents picUploadReturn As System.Windows.Forms.PictureBox
    Friend WithEvents chkDeducteeListWithHiddenDeductee As System.Windows.Forms.CheckBox
    Friend WithEvents btnFillFromAssesseeIndex As System.Windows.Forms.Button
    Friend WithEvents EPaymentWebbrowserToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DownloadChallanFileUsingChromeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EPaymentChromeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A WinForms Timer raises Tick on the UI thread only while Enabled is True, so handlers for it
    ''' can touch the controls directly.
    ''' </summary>
    Friend WithEvents timFVUZip As System.Windows.Forms.Timer
    Friend WithEvents UpdatePANVerificationFlagFromDeducteeMasterForWhichFlagIsNToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents grpCustomize As System.Windows.Forms.Panel
    Friend WithEvents Label89 As System.Windows.Forms.Label
    Friend WithEvents picHelp As System.Windows.Forms.PictureBox
    Friend WithEvents cbobrowser As System.Windows.Forms.ComboBox
    Friend WithEvents EPaymentToIncomeTaxPortalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDownloadChallanFilefromDIT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkAll As System.Windows.Forms.CheckBox
    Friend WithEvents picFVUError As System.Windows.Forms.PictureBox
    Friend WithEvents pnlFVUError As System.Windows.Forms.Panel
    Friend WithEvents btnexit As System.Windows.Forms.Button
    Friend WithEvents btnValidate As System.Windows.Forms.Button
    Friend WithEvents Label90 As System.Windows.Forms.Label
    ''' <summary>
    ''' Grid and sheet pair placed beside the error panel and combo box below.
    ''' </summary>
    Friend WithEvents sprErrorFile As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprErrorFile_Sheet1 As FarPoint.Win.Spread.SheetView
    ''' <summary>
    ''' The context menu and its Deleterow item are separate fields. Binding the menu to a grid
    ''' happens through the ContextMenuStrip property, not through this declaration.
    ''' </summary>
    Friend WithEvents ContextMenuFVUEr As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Deleterow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cboFVUError As System.Windows.Forms.ComboBox
    Friend WithEvents Label91 As System.Windows.Forms.Label

    ''' <summary>
    ''' Typed as Object, so any member called on it is resolved at run time through late binding. A
    ''' misspelled member or the wrong object type fails only when that call runs.
    ''' </summary>
    Public WebBrowser1 As Object
    ''' <summary>
    ''' Class-level Dim fields are Private, and these Booleans start as False until code sets them.
    ''' </summary>
    Dim blnFillBankCombo As Boolean
    Dim blnFormLoad As Boolean
    Dim blnShowTransaction As Boolean
    Private strTypeOfFile As String
    ''' <summary>
    ''' Long fields start at 0. Code that treats 0 as "not yet assigned" relies on that default.
    ''' </summary>
    Dim lnDeducteeDetailRecordNo As Long
    Dim lnChallanRecordNo As Long
    Dim strConsolidateFilePath27Q As String
    Dim lnFileChallanID As Long
    Private strChallanNo As String
    ''' <summary>
    ''' Declared Long despite the int prefix, so it holds 64-bit values.
    ''' </summary>
    Dim int27QChallanAdded As Long
    Dim int27QChallanCorrected As Long
    Dim bln27QChallanAdded As Boolean
    ''' <summary>
    ''' String fields start as Nothing, not as an empty string. Concatenation treats Nothing as
    ''' empty, but instance calls such as Length on an unassigned path throw.
    ''' </summary>
    Dim strInFilePath As String
    Dim strErrorHTMLFileName As String
    Dim strErrorDirPath As String
    Dim strOutFilePath As String
    Dim strOutDirPath As String
    Dim str27APath As String
    Dim strFVUVersion As String
    Dim strCINFileName As String
    ''' <summary>
    ''' Unlike the neighbouring counters this one is a 32-bit Integer, so assigning a Long larger
    ''' than Integer.MaxValue to it overflows.
    ''' </summary>
    Dim int27QBatchRecord As Integer
    Dim int27QNoOfCorrectedDeductee As Long
    Dim int27QNoOfChallanForCorrectedDeductee As Long
    Dim int27QNoOfChallanForPanUpdate As Long
    Dim lnLineNumber As Long
    Dim strErrorLogFile As String
    Dim strCopyChallanPath As String
    ''' <summary>
    ''' Another Long counter, which also starts at 0 until code assigns it.
    ''' </summary>
    Dim lnBatchNo As Long
End Class
