' Declares the controls of a Windows Forms form as WithEvents fields, so handler methods anywhere
' in the partial class can bind to their events through Handles clauses, plus a private region of
' per-instance state that those handlers share. The Public and Friend fields expose the controls
' to other code, while the Class Variables region stays private to the form. The Imports apply to
' this file only and bring database, compression, cryptography, spreadsheet, document and PDF
' namespaces into scope.
Imports System.Data.OleDb
Imports System.Drawing.Drawing2D
Imports System.Math
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.Threading
Imports System.ComponentModel
Imports System.Security.Cryptography
Imports MySql.Data.MySqlClient
Imports System.IO.Compression
Imports FarPoint.Win.Spread
Imports Microsoft.Win32
Imports System.Media
Imports System.Web
Imports Syncfusion.DocIO.DLS
Imports Syncfusion.DocIO
Imports Syncfusion.DocToPDFConverter
Imports Syncfusion.Pdf
Imports ICSharpCode
Imports ICSharpCode.SharpZipLib
Imports ICSharpCode.SharpZipLib.Zip

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmAssesseeIndex
    Inherits System.Windows.Forms.Form

    'required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents means assigning a new control to one of these fields detaches the Handles-bound
    ''' handlers from the old control and attaches them to the new one, while setting the field to
    ''' Nothing leaves no handler attached.
    ''' </summary>
    Public WithEvents btnSave As System.Windows.Forms.Button
    Public WithEvents btnClose As System.Windows.Forms.Button
    Public WithEvents picBG5 As System.Windows.Forms.PictureBox
    Public WithEvents picBG4 As System.Windows.Forms.PictureBox
    Public WithEvents picBG3 As System.Windows.Forms.PictureBox
    Public WithEvents picBG2 As System.Windows.Forms.PictureBox
    Public WithEvents picBG1 As System.Windows.Forms.PictureBox
    Public WithEvents btnAdd As System.Windows.Forms.Button
    Public WithEvents grpAlt As System.Windows.Forms.GroupBox
    Public WithEvents picSearch As System.Windows.Forms.PictureBox
    Public WithEvents txtSearch As System.Windows.Forms.TextBox
    Public WithEvents cboFY As System.Windows.Forms.ComboBox
    Public WithEvents picWinCalc As System.Windows.Forms.PictureBox
    Public WithEvents picDeleteMouseOver As System.Windows.Forms.PictureBox
    Public WithEvents picWinCalcMouseOver As System.Windows.Forms.PictureBox
    Public WithEvents picTPCalc As System.Windows.Forms.PictureBox
    Public WithEvents picTPCalcMouseOver As System.Windows.Forms.PictureBox
    Public WithEvents picHelp As System.Windows.Forms.PictureBox
    Public WithEvents picHelpMouseOver As System.Windows.Forms.PictureBox
    Public WithEvents picLiveUpdate As System.Windows.Forms.PictureBox
    Public WithEvents picLiveUpdateMouseOver As System.Windows.Forms.PictureBox
    Public WithEvents picAutoBAckup As System.Windows.Forms.PictureBox
    Public WithEvents picAutoBackupMouseover As System.Windows.Forms.PictureBox
    Public WithEvents picAbout As System.Windows.Forms.PictureBox
    Public WithEvents picAboutMouseOver As System.Windows.Forms.PictureBox
    Public WithEvents grpAuthorizePerson As System.Windows.Forms.GroupBox
    Public WithEvents Label190 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents picBG6 As System.Windows.Forms.PictureBox
    Public WithEvents grpOption As System.Windows.Forms.GroupBox
    Public WithEvents lstList As System.Windows.Forms.ListView
    Public WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Public WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Public WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Public WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Public WithEvents picAddDeductorFromTextConsolidateFile As System.Windows.Forms.PictureBox
    Public WithEvents picAutoFillNameFromPAN As System.Windows.Forms.PictureBox
    Public WithEvents chkTAN As System.Windows.Forms.CheckBox
    Public WithEvents grpDSC As System.Windows.Forms.GroupBox
    Public WithEvents txtDeductorEfilingOtherFormPassword As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Both timers are WithEvents, so their Tick handlers attach through Handles; a Windows Forms
    ''' Timer raises Tick only while Enabled is True.
    ''' </summary>
    Public WithEvents Timerscroll As System.Windows.Forms.Timer
    Public WithEvents Panel3 As System.Windows.Forms.Panel
    Public WithEvents LabelLastSeen As System.Windows.Forms.Label
    Public WithEvents TimerLastSeen As System.Windows.Forms.Timer
    ''' <summary>
    ''' Friend restricts these fields to code in the same assembly, whereas the Public fields above
    ''' can be reached from any assembly that references this one.
    ''' </summary>
    Friend WithEvents chkNoTAN As System.Windows.Forms.CheckBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents PicRestoreBk As System.Windows.Forms.PictureBox
    Friend WithEvents lnkNewTAXYear As LinkLabel
    Friend WithEvents LinkUpdateSW As System.Windows.Forms.LinkLabel
    Friend WithEvents txtITDPwd As System.Windows.Forms.TextBox
    Friend WithEvents txtTokenExp As System.Windows.Forms.TextBox
    Friend WithEvents txtToken As System.Windows.Forms.TextBox
    Friend WithEvents mskTAD As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents btnAutoFill As System.Windows.Forms.Button
    Friend WithEvents PANVerifyForSelectedAssesseeSingleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

#Region "Class Variables"
    ''' <summary>
    ''' Dim at class level makes these fields Private and per instance, so two open copies of the
    ''' form keep separate values; both flags start as False until a handler sets them.
    ''' </summary>
    Dim blnAddNew As Boolean
    Dim blnModify As Boolean
    ''' <summary>
    ''' Starts as Nothing, not an empty string, until a handler assigns it.
    ''' </summary>
    Dim strSearchOn As String
    ''' <summary>
    ''' A Long field starts at 0 until a handler assigns it.
    ''' </summary>
    Dim lnNewAssesseeNo As Long
    ''' <summary>
    ''' Typed String, so it starts as Nothing rather than 0, and any numeric use depends on Visual
    ''' Basic converting the text.
    ''' </summary>
    Dim lnAssesseeCount As String
    Dim LinceneFYChecked As String
    Dim strFileProductName As String
    Dim strServerName As String
    ''' <summary>
    ''' An Integer field starts at 0 for each new instance of the form.
    ''' </summary>
    Dim currentPosition As Integer

#End Region

End Class
