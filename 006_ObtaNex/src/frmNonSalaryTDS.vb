' Declares the controls and form-level state of a Windows Forms form that inherits Form and is
' marked as designer-generated. The controls include FarPoint spreadsheets, combo boxes, a pair of
' masked period boxes, function-key and action buttons, menu items, picture boxes and a timer.
' Each control is a Friend WithEvents field, so other code in the same assembly can reach it, and
' any method with a matching Handles clause is wired to its events. The Dim fields that follow are
' private to the class and last as long as the form instance, so they can carry values from one
' event handler to the next.
Imports FarPoint.Win.Spread
Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Web.HttpUtility
Imports System.Threading

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmNonSalaryTDS
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents sprEntry As FarPoint.Win.Spread.FpSpread
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboQuarter As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboBranch As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblDeductorName As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents lblPreviousPeriodAck As Windows.Forms.Label
    Friend WithEvents btnF12 As Windows.Forms.Button
    Friend WithEvents btnF11 As Windows.Forms.Button
    Friend WithEvents btnF10 As Windows.Forms.Button
    Friend WithEvents btnF9 As Windows.Forms.Button
    Friend WithEvents btnF8 As Windows.Forms.Button
    Friend WithEvents btnF7 As Windows.Forms.Button
    Friend WithEvents btnF6 As Windows.Forms.Button
    Friend WithEvents btnF5 As Windows.Forms.Button
    Friend WithEvents btnF4 As Windows.Forms.Button
    Friend WithEvents btnF3 As Windows.Forms.Button
    Friend WithEvents btnF2 As Windows.Forms.Button
    Friend WithEvents btnF1 As Windows.Forms.Button
    Friend WithEvents txtPreviousAckNo As Windows.Forms.TextBox
    Friend WithEvents lblOriginalReceiptNo As Windows.Forms.Label
    Friend WithEvents txtConsolidateHash As Windows.Forms.TextBox
    Friend WithEvents txtPreviousReceiptNo As Windows.Forms.TextBox
    Friend WithEvents txtOrgReceiptNo As Windows.Forms.TextBox
    Friend WithEvents lblConsolidateHash As Windows.Forms.Label
    Friend WithEvents lblPreviousReceiptNo As Windows.Forms.Label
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
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents ViewBINDetailsToolStripMenuItem As Windows.Forms.ToolStripMenuItem
    Friend WithEvents cboDeducteeCode As Windows.Forms.ComboBox
    Friend WithEvents Label86 As Windows.Forms.Label
    Friend WithEvents btnViewData As Windows.Forms.Button
    ''' <summary>
    ''' A MaskedTextBox only accepts input that fits its Mask, and unless TextMaskFormat excludes
    ''' them, its Text can still contain prompt and literal characters for positions the user left
    ''' unfilled.
    ''' </summary>
    Friend WithEvents mskPeriodTo As Windows.Forms.MaskedTextBox
    Friend WithEvents mskPeriodFrom As Windows.Forms.MaskedTextBox
    Friend WithEvents Label88 As Windows.Forms.Label
    Friend WithEvents Label87 As Windows.Forms.Label
    Friend WithEvents btnReports As Windows.Forms.Button
    Friend WithEvents picViewReturn As Windows.Forms.PictureBox
    Friend WithEvents picDSCUtility As Windows.Forms.PictureBox
    Friend WithEvents picUploadReturn As Windows.Forms.PictureBox
    Friend WithEvents chkDeducteeListWithHiddenDeductee As Windows.Forms.CheckBox
    Friend WithEvents btnFillFromAssesseeIndex As Windows.Forms.Button
    Friend WithEvents EPaymentWebbrowserToolStripMenuItem As Windows.Forms.ToolStripMenuItem
    Friend WithEvents DownloadChallanFileUsingChromeToolStripMenuItem As Windows.Forms.ToolStripMenuItem
    Friend WithEvents EPaymentChromeToolStripMenuItem As Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A Windows.Forms.Timer raises Tick on the UI thread, so a Tick handler can update the form's
    ''' controls directly without marshalling.
    ''' </summary>
    Friend WithEvents timFVUZip As Windows.Forms.Timer
    Friend WithEvents UpdatePANVerificationFlagFromDeducteeMasterForWhichFlagIsNToolStripMenuItem As Windows.Forms.ToolStripMenuItem
    Friend WithEvents pnlCustomize As Windows.Forms.Panel
    Friend WithEvents Label89 As Windows.Forms.Label
    Friend WithEvents picHelp As Windows.Forms.PictureBox
    Friend WithEvents EPaymentToIncomeTaxPortalToolStripMenuItem As Windows.Forms.ToolStripMenuItem
    Friend WithEvents cbobrowser As Windows.Forms.ComboBox
    Friend WithEvents mnuDownloadChallanFilefromDIT As Windows.Forms.ToolStripMenuItem
    Friend WithEvents picFVUError As Windows.Forms.PictureBox
    Friend WithEvents pnlFVUError As Windows.Forms.Panel
    Friend WithEvents btnexit As Windows.Forms.Button
    Friend WithEvents btnValidate As Windows.Forms.Button
    Friend WithEvents Label14 As Windows.Forms.Label
    Friend WithEvents sprErrorFile As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprErrorFile_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents ContextMenuFVUEr As Windows.Forms.ContextMenuStrip
    Friend WithEvents Deleterow As Windows.Forms.ToolStripMenuItem
    Friend WithEvents cboFVUError As Windows.Forms.ComboBox
    Friend WithEvents Label91 As Windows.Forms.Label

    ''' <summary>
    ''' Typed as Object, so every member call on this field is late-bound and resolved only at run
    ''' time, and the compiler does not check the member names.
    ''' </summary>
    Public WebBrowser1 As Object
    ''' <summary>
    ''' A Dim at class level is Private, and a Boolean field starts as False.
    ''' </summary>
    Dim blnFillBankCombo As Boolean
    ''' <summary>
    ''' In VB.NET an As clause covers every name listed before it, so both fields are Boolean and
    ''' both start as False.
    ''' </summary>
    Dim blnFormLoad, blnShowTransaction As Boolean
    ''' <summary>
    ''' A String field starts as Nothing, not as an empty string, until it is assigned.
    ''' </summary>
    Dim strTypeOfFile As String
    ''' <summary>
    ''' Both names are Long, because the single As clause applies to the whole list, and both start
    ''' at 0.
    ''' </summary>
    Dim lnDeducteeDetailRecordNo, lnChallanRecordNo As Long
    Dim strConsolidateFilePath26Q As String
    Dim lnFileChallanID As Long
    Dim strChallanNo As String
    ''' <summary>
    ''' Both fields are Long whatever their prefix suggests, so each holds 64-bit values and starts
    ''' at 0.
    ''' </summary>
    Dim int26QChallanAdded, int26QChallanCorrected As Long
    Dim bln26QChallanAdded As Boolean
    ''' <summary>
    ''' All six names are String through the one trailing As clause, and each is Nothing until it is
    ''' assigned.
    ''' </summary>
    Dim strInFilePath, strErrorHTMLFileName, strErrorDirPath, strOutFilePath, strOutDirPath, str27APath As String
    ''' <summary>
    ''' Both names are String, and neither has a value until one is assigned.
    ''' </summary>
    Dim strFVUVersion, strCINFileName As String
    ''' <summary>
    ''' An Integer is 32-bit, unlike the Long counters declared around it, and it starts at 0.
    ''' </summary>
    Dim int26QBatchRecord As Integer
    ''' <summary>
    ''' All three counters are Long through the shared As clause, and each starts at 0.
    ''' </summary>
    Dim int26QNoOfChallanForPanUpdate, int26QNoOfCorrectedDeductee, int26QNoOfChallanForCorrectedDeductee As Long
    Dim lnLineNumber As Long
    Dim strErrorLogFile As String
    Dim strCopyChallanPath As String
    ''' <summary>
    ''' Like every other field here, this keeps its value between event handlers for the life of the
    ''' form instance, starting at 0.
    ''' </summary>
    Dim lnBatchNo As Long
End Class
