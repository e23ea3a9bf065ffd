' Declares part of a designer-marked Windows form: input controls such as text boxes, combo boxes
' and a check box, plus private per-form state fields. Because the controls are declared
' WithEvents, event handlers can bind to them with Handles clauses.
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports FarPoint.Win.Spread
Imports GalreRenUpdate
Imports System.Threading.Thread
Imports System.Data.OleDb

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmForm16TRACESFY1819
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend makes each control reachable from anywhere in the assembly, and each field stays
    ''' Nothing until an instance is assigned to it.
    ''' </summary>
    Friend WithEvents Label86 As Label
    Friend WithEvents Label104 As Label
    Friend WithEvents txt80CCEGross As TextBox
    Friend WithEvents Label101 As Label
    Friend WithEvents txt80CCD1Gross As TextBox
    Friend WithEvents Label102 As Label
    Friend WithEvents txt80CCCGross As TextBox
    Friend WithEvents Label121 As Label
    Friend WithEvents txt80CGross As TextBox
    Friend WithEvents Label122 As Label
    Friend WithEvents Label125 As Label
    Friend WithEvents txtOtherChapVIAQualifying As TextBox
    Friend WithEvents txtOtherChapVIAGross As TextBox
    Friend WithEvents Label126 As Label
    Friend WithEvents txtOtherChapVIADeductible As TextBox
    Friend WithEvents Label127 As Label
    Friend WithEvents Label128 As Label
    Friend WithEvents Label129 As Label
    Friend WithEvents Label91 As Label
    Friend WithEvents Label87 As Label
    Friend WithEvents Label130 As Label
    Friend WithEvents Label132 As Label
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents cboNewTaxRegime As ComboBox
    Friend WithEvents Label131 As Label
    Friend WithEvents chkBulkExport As CheckBox

    ''' <summary>
    ''' Class-level Dim fields are private to the form. The strings start as Nothing and the
    ''' Booleans as False.
    ''' </summary>
    Dim strCertificateAY As String
    Dim strPreviousReceiptNo As String
    Dim strPrevCertNo As String
    Dim blnAutoFillPartB As Boolean
    Dim blnMarginChange As Boolean
    Dim blnLoadList As Boolean
    ''' <summary>
    ''' This field starts at 0, and as a Long it can hold values beyond the Integer range.
    ''' </summary>
    Dim Processed As Long

End Class
