' Declares the controls and the private state of a Windows Forms form class, as one part of a
' partial class. The controls include three FarPoint Spread grids, each paired with a SheetView
' field, plus combo boxes, text boxes, labels, buttons, panels, picture boxes, menu items, a
' context menu and a timer. Every control field is declared WithEvents, so handlers in any part of
' the class can bind to them through Handles clauses. The private fields hold flags, counters,
' record numbers and file or directory paths that persist for the life of each form instance.
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.Methods
Imports FarPoint.Excel

Imports System.IO.Path
Imports System.Data.OleDb
Imports System.Data.DataSet
Imports System.ComponentModel
Imports System.Threading
Imports MySql.Data.MySqlClient
Imports System.Math
Imports System.IO.Directory
Imports System.Security.Permissions
Imports System.Data.SqlClient
Imports System.Net.WebRequestMethods
Imports System.Data
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html
Imports ObtaNex.Form16Verification
Imports RestSharp
Imports System.Dynamic
Imports Newtonsoft.Json
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography
Imports HtmlAgilityPack
Imports ICSharpCode.SharpZipLib.Zip
Imports OpenQA.Selenium
Imports OpenQA.Selenium.IE
Imports OpenQA.Selenium.Support.UI

Imports System.Security.AccessControl
Imports System.Web
Imports ObtaNex.itextsharp.text.html.HtmlTags
Imports OpenQA.Selenium.Support

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmNonSalaryTCS
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend makes these controls reachable from any code in the same assembly, not only from this
    ''' form. Each field is Nothing until an instance is assigned, and its WithEvents handlers stay
    ''' unattached until then. Assigning a new instance detaches the handlers from the old object
    ''' and attaches them to the new one.
    ''' </summary>
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    ''' <summary>
    ''' The FpSpread control and the SheetView field below it are separate references. Reading cells
    ''' through sprEntry_Sheet1 reaches this grid's data only if that field refers to a sheet held
    ''' by sprEntry.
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
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents picUploadReturn As System.Windows.Forms.PictureBox
    Friend WithEvents chkDeducteeListWithHiddenDeductee As System.Windows.Forms.CheckBox
    Friend WithEvents btnFillFromAssesseeIndex As System.Windows.Forms.Button
    Friend WithEvents EPaymentWebbrowserToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DownloadChallanFileUsingChromeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EPaymentChromeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, and only while Enabled is True. Its
    ''' handler can therefore touch the controls directly, but the form stops responding while that
    ''' handler runs.
    ''' </summary>
    Friend WithEvents timFVUZip As System.Windows.Forms.Timer
    Friend WithEvents UpdatePANVerificationFlagFromDeducteeMasterForWhichFlagIsNToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cbobrowser As System.Windows.Forms.ComboBox
    Friend WithEvents picHelp As System.Windows.Forms.PictureBox
    Friend WithEvents EPaymentToIncomeTaxPortalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDownloadChallanFilefromDIT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pnlFVUError As System.Windows.Forms.Panel
    Friend WithEvents btnexit As System.Windows.Forms.Button
    Friend WithEvents btnValidate As System.Windows.Forms.Button
    Friend WithEvents Label90 As System.Windows.Forms.Label
    Friend WithEvents sprErrorFile As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprErrorFile_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents picFVUError As System.Windows.Forms.PictureBox
    Friend WithEvents ContextMenuFVUEr As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Deleterow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cboFVUError As System.Windows.Forms.ComboBox
    Friend WithEvents Label91 As System.Windows.Forms.Label

    Private blnFillBankCombo As Boolean     'Declare variable to check bank combo filled
    Private blnFormLoad As Boolean      '[13-03-2018]Check form is fully loaded 
    ''' <summary>
    ''' Like the other Boolean fields here, this starts as False when the form is created and
    ''' changes only when some code sets it.
    ''' </summary>
    Private blnShowTransaction As Boolean
    ''' <summary>
    ''' String fields start as Nothing, so instance calls such as Trim or Length on them throw
    ''' NullReferenceException until a value is assigned.
    ''' </summary>
    Private strTypeOfFile As String
    ''' <summary>
    ''' Long fields start at 0 and hold 64-bit signed values.
    ''' </summary>
    Private lnDeducteeDetailRecordNo As Long
    Private lnChallanRecordNo As Long
    Private strConsolidateFilePath27EQ As String
    Private lnFileChallanID As Long
    Private strChallanNo As String
    ''' <summary>
    ''' This field is declared Long despite its int prefix, as are the counters in the block below.
    ''' It can count past the Integer limit of 2,147,483,647 without overflowing.
    ''' </summary>
    Private int27EQChallanAdded As Long
    Private int27EQChallanCorrected As Long
    Private bln27EQChallanAdded As Boolean
    Private strInFilePath As String
    Private strErrorHTMLFileName As String
    Private strErrorDirPath As String

    Private strOutFilePath As String
    Private strOutDirPath As String
    Private str27APath As String
    Private strFVUVersion As String
    Private strCINFileName As String
    ''' <summary>
    ''' This field is Public and typed as Object, so any code can replace it. Every member call on
    ''' it is resolved at run time, which compiles only with Option Strict Off, and a misspelled
    ''' member fails only when the call executes.
    ''' </summary>
    Public WebBrowser1 As Object
    ''' <summary>
    ''' Unlike the int-prefixed counters around it, this one really is an Integer. Incrementing it
    ''' past 2,147,483,647 raises an OverflowException unless integer overflow checks are turned
    ''' off.
    ''' </summary>
    Private int27EQBatchRecord As Integer
    Private int27EQNoOfCorrectedDeductee As Long
    Private int27EQNoOfChallanForCorrectedDeductee As Long
    Private int27EQNoOfChallanForPanUpdate As Long
    Private lnLineNumber As Long        '[19-03-2020] Declare variable to hold data row number
    Private strErrorLogFile As String
    Private strCopyChallanPath As String
    Private lnBatchNo As Long


End Class
