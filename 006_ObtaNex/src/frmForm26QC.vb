' Declares the controls and state of a Windows Forms form: labels, action buttons, a link label, a
' combo box and text boxes, grouped with a panel and a picture box, plus numeric and Boolean
' fields and an Internet Explorer automation object. Option Strict Off allows late binding and
' implicit narrowing conversions across the whole class, so type mismatches in it surface at run
' time rather than at compile time.
Option Strict Off
Option Explicit On
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports System.Math
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmForm26QC
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	
    ''' <summary>
    ''' Each WithEvents field lets Handles clauses in this partial class attach to that control's
    ''' events, and the handlers follow the new object when the field is reassigned.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents lblFY As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnEPaymentSubSequent As System.Windows.Forms.Button
    Friend WithEvents btnEPayment As System.Windows.Forms.Button
    Friend WithEvents btnPreviewPrintTable As System.Windows.Forms.Button
    Friend WithEvents btnDemandPayment As System.Windows.Forms.Button
    Friend WithEvents lbl26QCOnlineCorrection As System.Windows.Forms.LinkLabel
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents cboTypeofRentedCategory As System.Windows.Forms.ComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtRentPaidinLastMonth As System.Windows.Forms.TextBox
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents txtRentPayable As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents txtPeriodofTenancy As System.Windows.Forms.TextBox
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents picChrome As System.Windows.Forms.PictureBox
#End Region 

    ''' <summary>
    ''' As Long fields these hold 64-bit integers and start at 0 for each new form instance.
    ''' </summary>
    Dim lnTaxPartDigits As Long
    Dim lnReminderTax As Long
    ''' <summary>
    ''' Starts False for each new form instance until code sets it.
    ''' </summary>
    Dim blnMarginChange As Boolean
    ''' <summary>
    ''' Holds a COM automation reference that stays Nothing until assigned, so using any member
    ''' before then throws a NullReferenceException.
    ''' </summary>
    Private WebBrowser1 As SHDocVw.InternetExplorer
End Class
