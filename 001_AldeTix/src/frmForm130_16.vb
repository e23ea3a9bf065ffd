' Holds part of a Windows Form class: the text boxes, labels, tax-regime combo box and bulk-export
' check box it exposes, plus form-level fields for its state. The controls are Friend, so other
' code in the same assembly can reach them, and they are declared WithEvents so their events can
' drive handlers. The imports bring in mail, spreadsheet-grid and report-engine namespaces for use
' in this class.
Imports AldeTix.ClsMain
Imports System.Net.Mail
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports FarPoint.Win.Spread
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmForm130_16
	Inherits System.Windows.Forms.Form

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Because of WithEvents, any method with a Handles clause naming one of these controls is
    ''' wired to it, and assigning a new control to the field moves those handlers to the new
    ''' instance.
    ''' </summary>
    Friend WithEvents Label117 As System.Windows.Forms.Label
    Friend WithEvents txt80CCD1BDeductible As System.Windows.Forms.TextBox
    Friend WithEvents txt80CCD1BGross As System.Windows.Forms.TextBox
    Friend WithEvents Label116 As System.Windows.Forms.Label
    Friend WithEvents txt80CCEDeductible As System.Windows.Forms.TextBox
    Friend WithEvents txt80CCD1Deductible As System.Windows.Forms.TextBox
    Friend WithEvents txt80CCCDeductible As System.Windows.Forms.TextBox
    Friend WithEvents txt80CDeductible As System.Windows.Forms.TextBox
    Friend WithEvents Label115 As System.Windows.Forms.Label
    Friend WithEvents Label104 As System.Windows.Forms.Label
    Friend WithEvents txt80CCEGross As System.Windows.Forms.TextBox
    Friend WithEvents Label103 As System.Windows.Forms.Label
    Friend WithEvents txt80CCD1Gross As System.Windows.Forms.TextBox
    Friend WithEvents Label102 As System.Windows.Forms.Label
    Friend WithEvents Label128 As System.Windows.Forms.Label
    Friend WithEvents Label127 As System.Windows.Forms.Label
    Friend WithEvents txtOtherChapVIAQualifying As System.Windows.Forms.TextBox
    Friend WithEvents txtOtherChapVIAGross As System.Windows.Forms.TextBox
    Friend WithEvents Label132 As System.Windows.Forms.Label
    Friend WithEvents cboNewTaxRegime As System.Windows.Forms.ComboBox
    Friend WithEvents chkBulkExport As System.Windows.Forms.CheckBox
    Friend WithEvents txtOtherSplAllow10of14 As TextBox
    Friend WithEvents Label129 As Label
    Friend WithEvents txtVolt As TextBox
    Friend WithEvents txtComp As TextBox
    Friend WithEvents Label130 As Label
    Friend WithEvents Label131 As Label

    ''' <summary>
    ''' At class level Dim makes these private to the form; the strings start as Nothing and the
    ''' Booleans as False until code sets them.
    ''' </summary>
    Dim strCertificateAY As String
    Dim strPreviousReceiptNo As String
    Dim strPrevCertNo As String
    Dim blnAutoFillPartB As Boolean
    Dim blnMarginChange As Boolean
    Dim blnLoadList As Boolean

    ''' <summary>
    ''' Long is a 64-bit integer in Visual Basic, so this counter starts at zero and has a very wide
    ''' range.
    ''' </summary>
    Private Processed As Long

End Class
