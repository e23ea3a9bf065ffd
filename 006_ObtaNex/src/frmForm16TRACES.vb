' Declares the controls and private state of a Windows Forms form, as one part of a partial class
' marked as designer generated. The controls include labels, text boxes, buttons, check boxes, a
' combo box, group boxes, a panel and two FarPoint spreadsheet controls, each paired with a
' SheetView field. Every control is a Friend WithEvents field, so any method in the class with a
' Handles clause on one is wired up when that field is assigned. The private strings, flags and
' counter hold state shared by whatever methods of this class read and write them; nothing here
' sets them.
Imports System.Data.OleDb
Imports System.IO.Path
Imports System.ComponentModel
Imports System.Runtime.Serialization.Formatters.Binary
Imports GalreRen.GalreRenExcel.ExceltoJSON
Imports GalreRen.GalreRenExcel
Imports GalreRenUpdate
Imports CrystalDecisions.Shared
Imports System.Security.Permissions
Imports System.IO.Compression
Imports FarPoint.Win.Spread

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmForm16TRACES
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each WithEvents field is wrapped in a property. Assigning a control detaches any
    ''' Handles-clause handlers from the old object and attaches them to the new one. Until a
    ''' control is assigned, the field is Nothing, and using its members throws a
    ''' NullReferenceException.
    ''' </summary>
    Friend WithEvents lblCess As System.Windows.Forms.Label
    Friend WithEvents Label96 As System.Windows.Forms.Label
    Friend WithEvents Label87 As System.Windows.Forms.Label
    Friend WithEvents Label88 As System.Windows.Forms.Label
    Friend WithEvents Label89 As System.Windows.Forms.Label
    Friend WithEvents Label90 As System.Windows.Forms.Label
    Friend WithEvents Label91 As System.Windows.Forms.Label
    Friend WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents Label85 As System.Windows.Forms.Label
    ''' <summary>
    ''' The spread control and its sheet are separate fields, so code can address the grid as a
    ''' whole or its sheet directly. Both carry WithEvents, so events on the control and on the
    ''' sheet can each be handled.
    ''' </summary>
    Friend WithEvents sprDeduction As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprDeduction_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprInvestment As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprInvestment_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents txtOtherChapVIA As System.Windows.Forms.TextBox
    Friend WithEvents Label106 As System.Windows.Forms.Label
    Friend WithEvents btnImportFile As System.Windows.Forms.Button
    Friend WithEvents btnExportCertificate As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents btnDeleteAll As System.Windows.Forms.Button
    Friend WithEvents btnDeleteSelected As System.Windows.Forms.Button
    Friend WithEvents lblAssesseeNo As System.Windows.Forms.Label
    Friend WithEvents btnFillPartBAll As System.Windows.Forms.Button
    Friend WithEvents btnFillPartBSelected As System.Windows.Forms.Button
    Friend WithEvents Label107 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtTop As System.Windows.Forms.TextBox
    Friend WithEvents txtLeft As System.Windows.Forms.TextBox
    Friend WithEvents Label108 As System.Windows.Forms.Label
    Friend WithEvents Label109 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents cboCertificateList As System.Windows.Forms.ComboBox
    Friend WithEvents chkPreviewPartBOnly As System.Windows.Forms.CheckBox
    Friend WithEvents chkStartCertificate As System.Windows.Forms.CheckBox
    Friend WithEvents chkDigitallySignCertificate As System.Windows.Forms.CheckBox
    Friend WithEvents grpExportAndMerge As System.Windows.Forms.GroupBox
    Friend WithEvents txtStatus As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowse12BA As System.Windows.Forms.Button
    Friend WithEvents txt12BAPath As System.Windows.Forms.TextBox
    Friend WithEvents lbl12BA2 As System.Windows.Forms.Label
    Friend WithEvents lbl12BA As System.Windows.Forms.Label
    Friend WithEvents chkInclude12BA As System.Windows.Forms.CheckBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtStandardDeduction As System.Windows.Forms.TextBox

    ''' <summary>
    ''' None of the fields below has an initializer. Every new instance of the form starts with
    ''' these strings as Nothing, the flags as False and the numbers as 0.
    ''' </summary>
    Private strCertificateAY As String
    ''' <summary>
    ''' Being Private, these two strings and the certificate year above are visible to every part of
    ''' this partial class but to nothing outside it.
    ''' </summary>
    Private strPreviousReceiptNo As String
    Private strPrevCertNo As String
    ''' <summary>
    ''' Both flags start as False, so anything that relies on them sees the off state until code
    ''' sets them.
    ''' </summary>
    Private blnAutoFillPartB As Boolean
    Private blnMarginChange As Boolean

    ''' <summary>
    ''' This third flag sits outside the summary above, yet as a Boolean field it also begins False
    ''' on each new form.
    ''' </summary>
    Private blnLoadList As Boolean

    ''' <summary>
    ''' Long is 64-bit, so this counter will not overflow at the Int32 limit of 2,147,483,647.
    ''' </summary>
    Private Processed As Long

End Class
