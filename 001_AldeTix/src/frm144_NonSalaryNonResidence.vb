' Declares, in one part of a designer-generated partial Windows Forms class, the form's controls
' and the fields that carry its state between handlers. The controls include FarPoint Spread
' grids, each paired with a SheetView, plus menu items, buttons, check boxes, a combo box, text
' and label controls, a panel holding a picture box, and a group box with two buttons beside a
' grid. The state fields have no initializers, so flags start False, numbers zero and strings
' Nothing until code in the class assigns them.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.ServiceModel
Imports System.ServiceModel.Description
Imports System.Threading

Imports System.Data.OleDb
Imports System.Security.Cryptography
Imports Newtonsoft.Json.Linq

Imports Syncfusion.DocIO
Imports Syncfusion.DocIO.DLS
Imports Syncfusion.DocToPDFConverter
Imports Syncfusion.Pdf
Imports System.Net.Mail
Imports FarPoint.Excel
Imports System.IO.Compression
Imports Newtonsoft.Json
Imports System.Xml.Serialization
Imports RestSharp
Imports TPITTDSTools
Imports mshtml

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Drawing.Printing


Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.FormulaRenderer
Imports FarPoint.Win.Spread.UI
Imports FarPoint.Win
Imports FarPoint.Win.Spread.Model

Imports HtmlAgilityPack
Imports OpenQA.Selenium.Firefox
Imports OpenQA.Selenium
Imports OpenQA.Selenium.Support.UI
Imports System.Web

Imports MySql.Data.MySqlClient
Imports TaxProUpdate


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm144_NonSalaryNonResidence
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared without an initializer, so it stays Nothing until another part of the class assigns
    ''' a container.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses elsewhere in the class bind to these controls, and assigning
    ''' a new instance to the field moves those handlers onto it.
    ''' </summary>
    Friend WithEvents mnuDownloadChallanFilefromDIT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkAll As System.Windows.Forms.CheckBox
    Friend WithEvents picFVUError As System.Windows.Forms.PictureBox
    Friend WithEvents pnlFVUError As System.Windows.Forms.Panel
    Friend WithEvents btnexit As System.Windows.Forms.Button
    Friend WithEvents btnValidate As System.Windows.Forms.Button
    Friend WithEvents Label90 As System.Windows.Forms.Label
    ''' <summary>
    ''' The grid and its sheet are held in separate fields, so replacing one leaves the other
    ''' pointing at the old object.
    ''' </summary>
    Friend WithEvents sprErrorFile As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprErrorFile_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents ContextMenuFVUEr As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Deleterow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cboFVUError As System.Windows.Forms.ComboBox
    Friend WithEvents Label91 As System.Windows.Forms.Label
    Friend WithEvents ChkMaxMin As System.Windows.Forms.CheckBox
    Friend WithEvents LoadAllQuaterChallanToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetStatusWhetherTDSHasBeenDepositedDefaultYesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtPRCountry As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents ClearDateOfDeductionIfTDSIsNotDeductedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents grpAddToMaster As System.Windows.Forms.GroupBox
    Friend WithEvents btnCancelAddToMaster As System.Windows.Forms.Button
    Friend WithEvents btnAddToMaster As System.Windows.Forms.Button
    Friend WithEvents sprMissingDeductee As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprMissingDeductee_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprImport As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprImport_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents ImportForm144TDSTemplate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveForm144TDSTemplateFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Typed as Object, so any member access on it is late-bound and compiles only with Option
    ''' Strict Off; a missing member fails at run time, not at compile time.
    ''' </summary>
    Public WebBrowser1 As Object

    ''' <summary>
    ''' Dim at class level makes these fields Private, and these Booleans start False.
    ''' </summary>
    Dim blnEC As Boolean
    Dim blnSC As Boolean
    Dim dblSCRate As Double
    Dim blnFillBankCombo As Boolean
    Dim blnFormLoad As Boolean
    Dim blnShowTransaction As Boolean
    Dim strTypeOfFile As String
    Dim lnDeducteeDetailRecordNo As Long
    Dim lnChallanRecordNo As Long
    Dim strConsolidateFilePath27Q As String
    Dim lnFileChallanID As Long
    Dim strChallanNo As String
    Dim int27QChallanAdded As Long
    Dim int27QChallanCorrected As Long
    Dim bln27QChallanAdded As Boolean
    ''' <summary>
    ''' These strings start as Nothing rather than an empty string, so a check that must cover both
    ''' cases needs String.IsNullOrEmpty.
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
    ''' Unlike the Long counters around it, this is an Integer, so arithmetic past 2,147,483,647
    ''' raises an OverflowException unless integer overflow checks are off.
    ''' </summary>
    Dim int27QBatchRecord As Integer
    Dim int27QNoOfCorrectedDeductee As Long
    Dim int27QNoOfChallanForCorrectedDeductee As Long
    Dim int27QNoOfChallanForPanUpdate As Long

    Dim lnLineNumber As Long
    Dim strErrorLogFile As String
    Dim strCopyChallanPath As String

    ''' <summary>
    ''' Starts at 0 until assigned.
    ''' </summary>
    Dim lnBatchNo As Long

End Class
