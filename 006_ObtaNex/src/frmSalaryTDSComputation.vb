Imports System.IO
Imports System.Threading
Imports System.IO.Compression
Imports FarPoint.Win.Spread.CellType
Imports HtmlAgilityPack
Imports System.Web

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSalaryTDSComputation
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents mskPeriodFrom As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label90 As System.Windows.Forms.Label
    Friend WithEvents Label91 As System.Windows.Forms.Label
    Friend WithEvents btnReports As System.Windows.Forms.Button
    Friend WithEvents picViewReturn As System.Windows.Forms.PictureBox
    Friend WithEvents picDSCUtility As System.Windows.Forms.PictureBox
    Friend WithEvents picUploadReturn As System.Windows.Forms.PictureBox
    Friend WithEvents chkDeducteeListWithHiddenDeductee As System.Windows.Forms.CheckBox
    Friend WithEvents btnFillFromAssesseeIndex As System.Windows.Forms.Button
    Friend WithEvents EPaymentWebbrowserToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DownloadChallanFIleUsingChromeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EPaymentChromeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' This timer also ticks on the UI thread. If its handler calls Application.DoEvents without
    ''' stopping the timer first, Tick can re-enter before the previous run finishes.
    ''' </summary>
    Friend WithEvents timFVUZip As System.Windows.Forms.Timer
    Friend WithEvents UpdatePANVerificationFlagFromDeducteeMasterForWhichFlagIsNToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnSalaryAnnexureOld As System.Windows.Forms.Button
    Friend WithEvents picHelp As System.Windows.Forms.PictureBox
    Friend WithEvents EPaymentToIncomeTaxPortalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDownloadChallanFilefromDIT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cbobrowser As ComboBox
    Friend WithEvents pnlFVUError As Panel
    Friend WithEvents btnexit As Button
    Friend WithEvents btnValidate As Button
    Friend WithEvents Label14 As Label
    Friend WithEvents sprErrorFile As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprErrorFile_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents picFVUError As PictureBox
    Friend WithEvents ContextMenuFVUEr As ContextMenuStrip
    Friend WithEvents Deleterow As ToolStripMenuItem
    Friend WithEvents cboFVUError As ComboBox
    Friend WithEvents Label17 As Label

    ''' <summary>
    ''' Dim at class level declares a Private instance field. Each open copy of the form keeps its
    ''' own flags, tables and counters, starting from False, Nothing or 0.
    ''' </summary>
    Dim blnFillBankCombo As Boolean

    ''' <summary>
    ''' These counters are Long and start at 0 for each form instance. Reset them before a second
    ''' run in the same form, or the totals carry over.
    ''' </summary>
    Private int24QSalaryCorrected As Long
    Private bln24QSalaryDetail As Boolean
    Private bln24QPanSalaryDetail As Boolean

    Dim blnFormLoad As Boolean
    Dim blnShowTransaction As Boolean

    ''' <summary>
    ''' String fields start as Nothing, not as a text value. In VB, comparing Nothing with "" by =
    ''' is True, but calling a member such as Length or Trim on it throws.
    ''' </summary>
    Dim strTypeOfFile As String
    Dim lnDeducteeDetailRecordNo As Long
    Dim lnSalDetailRecordNo As Long
    Dim lnSec16DetailRecordNo As Long
    Dim lnChapVIADetailRecordNo As Long

    ''' <summary>
    ''' Record numbers and counters are Long, so range is not a concern for any realistic file size.
    ''' </summary>
    Dim lnChallanRecordNo As Long
    Dim strConsolidateFilePath24Q As String
    Dim lnFileChallanID As Long
    Dim strChallanNo As String

    Private int24QChallanAdded As Long
    Private int24QChallanCorrected As Long
    Private bln24QChallanAdded As Boolean


    Dim strInFilePath As String ' for new file that have to be validated for the 18 error DIT Code
    Dim strErrorHTMLFileName As String   ' for new file errors file path  that have to be validated  for the 18 error DIT Code
    Dim strErrorDirPath As String   ' for new file errors file path  that have to be validated for the 18 error DIT Code

    Dim strOutFilePath As String   ' for corrected file  that have to be validated for the 18 error DIT Code
    Dim strOutDirPath As String   ' for corrected file path directory  that have to be validated for the 18 error DIT Code

    Dim str27APath As String
    Dim strFVUVersion As String
    Private strCINFileName As String
    ''' <summary>
    ''' This one is Integer while the related counters are Long. Under Option Strict Off, assigning
    ''' a Long to it narrows implicitly and throws OverflowException above 2,147,483,647.
    ''' </summary>
    Private int24QBatchRecord As Integer
    Private int24QNoOfCorrectedDeductee As Long
    Private int24QNoOfChallanForCorrectedDeductee As Long
    Private int24QNoOfChallanForPanUpdate As Long
    Dim lnLineNumber As Long

    Dim strErrorLogFile As String
    Dim strCopyChallanPath As String
    Dim lnBatchNo As Long

End Class
