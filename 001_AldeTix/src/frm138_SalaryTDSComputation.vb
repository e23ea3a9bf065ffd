' Declares the control references and per-instance state for a Windows Forms window: menu items,
' combo boxes, panels, buttons, labels, a picture box and FarPoint spreadsheet grids, followed by
' private flags, counters and path strings. Only fields are declared here, so the grids, paths and
' counters are plain per-form state with no logic tying them together.
Imports System.Data.OleDb
Imports System.IO.Directory
Imports System.IO
Imports Newtonsoft.Json
Imports RestSharp
Imports System.Net.Mail
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win
Imports Syncfusion.XlsIO
Imports Syncfusion.Pdf
Imports Syncfusion.DocToPDFConverter
Imports Syncfusion.DocIO.DLS
Imports HtmlAgilityPack
Imports Syncfusion.DocIO

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm138_SalaryTDSComputation
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods attach to these controls through Handles clauses, and assigning a
    ''' different instance to one of these fields moves those handlers to the new object.
    ''' </summary>
    Friend WithEvents mnuDownloadChallanFilefromDIT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cbobrowser As System.Windows.Forms.ComboBox
    Friend WithEvents pnlFVUError As System.Windows.Forms.Panel
    Friend WithEvents btnexit As System.Windows.Forms.Button
    Friend WithEvents btnValidate As System.Windows.Forms.Button
    Friend WithEvents Label14 As System.Windows.Forms.Label
    ''' <summary>
    ''' Each FarPoint grid is declared next to its own SheetView field, giving separate references
    ''' to the control and to its sheet.
    ''' </summary>
    Friend WithEvents sprErrorFile As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprErrorFile_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents picFVUError As System.Windows.Forms.PictureBox
    Friend WithEvents ContextMenuFVUEr As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Deleterow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cboFVUError As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents LoadAllQuaterChallanToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetStatusWhetherTDSHasBeenDepositedDefaultYesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtPRCountry As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents ClearDateOfDeductionIfTDSIsNotDeductedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportForm138TDSTemplate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents grpAddToMaster As System.Windows.Forms.GroupBox
    Friend WithEvents btnCancelAddToMaster As System.Windows.Forms.Button
    Friend WithEvents btnAddToMaster As System.Windows.Forms.Button
    Friend WithEvents sprMissingDeductee As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprMissingDeductee_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprImport As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprImport_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents DownloadSaveForm138TDSTemplateFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Because this field is typed as Object, every member access on it is late-bound and checked
    ''' only at run time, which needs Option Strict Off.
    ''' </summary>
    Public WebBrowser1 As Object
    Private blnFillBankCombo As Boolean
    ''' <summary>
    ''' At class level, Dim gives the same Private access as the neighbouring Private fields.
    ''' </summary>
    Dim int24QSalaryCorrected As Long   ' 24Q SalaryFilCorrected
    Dim bln24QSalaryDetail As Boolean     ' 24Q SalaryDetails 
    Dim bln24QPanSalaryDetail As Boolean     ' 24Q PAN SalaryDetails

    ''' <summary>
    ''' Boolean fields start as False, numeric fields start at 0 and string fields start as Nothing
    ''' until code assigns them.
    ''' </summary>
    Private blnFormLoad As Boolean
    Private blnShowTransaction As Boolean
    Private strTypeOfFile As String
    ''' <summary>
    ''' These record-number fields are 64-bit Long, so their values can go well past the Integer
    ''' limit of 2,147,483,647.
    ''' </summary>
    Private lnDeducteeDetailRecordNo As Long
    Private lnSalDetailRecordNo As Long
    Private lnSec16DetailRecordNo As Long
    Private lnChapVIADetailRecordNo As Long
    Private lnChallanRecordNo As Long

    Private strConsolidateFilePath24Q As String
    Private lnFileChallanID As Long

    Private strChallanNo As String
    Private int24QChallanAdded As Long

    Private int24QChallanCorrected As Long   ' 24Q ChallanCorrected
    Private bln24QChallanAdded As Boolean


    Private strInFilePath As String
    Private strErrorHTMLFileName As String
    Private strErrorDirPath As String
    Private strOutFilePath As String
    Private strOutDirPath As String
    Private str27APath As String
    Private strFVUVersion As String
    Private strCINFileName As String


    ''' <summary>
    ''' Unlike the Long counters around it, this field is a 32-bit Integer, so it overflows past
    ''' 2,147,483,647.
    ''' </summary>
    Private int24QBatchRecord As Integer
    Private int24QNoOfCorrectedDeductee As Long
    Private int24QNoOfChallanForCorrectedDeductee As Long
    Private int24QNoOfChallanForPanUpdate As Long
    Private lnLineNumber As Long   ' used to find the line number of text file for error
    Private strErrorLogFile As String
    Private strCopyChallanPath As String
    Private lnBatchNo As Long
End Class
