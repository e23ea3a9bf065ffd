' Declares the controls of a Windows Forms form, together with a few private working values, as
' one partial part of the class. The controls include tab pages, text boxes and masked text boxes,
' combo boxes, check boxes, labels, buttons, a picture box, and a FarPoint spread grid with its
' sheet. Each control is a Friend WithEvents field, so code in the same assembly can reach it. Any
' method with a matching Handles clause is wired to the control's events whenever the field is
' assigned. The last four fields are private to the class and start at their default values:
' Nothing, zero, zero and False.
Imports System.Data.Odbc
Imports System.Web
Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Imports System.Drawing.Imaging
Imports SHDocVw
Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Security.Cryptography
Imports Newtonsoft.Json
Imports System.Xml.Serialization
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.CellType
Imports Syncfusion.DocToPDFConverter
Imports Syncfusion.Pdf.Graphics
Imports Syncfusion.Pdf


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmForm26QD
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' A MaskedTextBox rejects keystrokes that do not fit its Mask property, so this box holds text
    ''' in a fixed pattern.
    ''' </summary>
    Friend WithEvents txtPayerPAN As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmdFill2 As System.Windows.Forms.Button
    Friend WithEvents cmdFill1 As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents txtAckNo As System.Windows.Forms.TextBox
    Friend WithEvents txtAmtInWords As System.Windows.Forms.TextBox
    Friend WithEvents txtTotalPayment As System.Windows.Forms.TextBox
    Friend WithEvents txtFee As System.Windows.Forms.TextBox
    Friend WithEvents txtInterest As System.Windows.Forms.TextBox
    Friend WithEvents txtTDS As System.Windows.Forms.TextBox
    Friend WithEvents txtTDSPer As System.Windows.Forms.TextBox
    Friend WithEvents txtTotalAmtPaid As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The spread control is the visible grid, while its cell data lives in the SheetView declared
    ''' next, so reading or writing cells goes through that sheet.
    ''' </summary>
    Friend WithEvents sprPaymentDetails As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprPaymentDetails_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents txtPaymentCreadit As System.Windows.Forms.TextBox
    Friend WithEvents txtTotalvalue As System.Windows.Forms.TextBox
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents chketaxPayment As System.Windows.Forms.CheckBox
    Friend WithEvents chkSimultaneousetax As System.Windows.Forms.CheckBox
    Friend WithEvents Label51 As System.Windows.Forms.Label
    ''' <summary>
    ''' This box holds a date as masked text rather than as a Date value, so code that uses it as a
    ''' date must parse its Text.
    ''' </summary>
    Friend WithEvents txtDepositDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents txtContactDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents cboTypeofPayment As System.Windows.Forms.ComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents picChrome As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    ''' <summary>
    ''' A plain TextBox accepts any characters, so a numeric use of its Text needs conversion and a
    ''' check for empty or non-numeric input.
    ''' </summary>
    Friend WithEvents txtDeduction197 As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents cbo197deduct As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' Declared with Dim, this field is private and has no WithEvents, so no Handles clause can
    ''' bind to the browser's COM events; it stays Nothing until assigned.
    ''' </summary>
    Dim webbrowser1 As InternetExplorer
    ''' <summary>
    ''' These are 64-bit whole numbers that start at 0 when the form object is created and keep
    ''' their values between event calls.
    ''' </summary>
    Dim lnTaxPartDigits As Long
    Dim lnReminderTax As Long
    ''' <summary>
    ''' This flag starts False and, as a field, keeps its value for the life of the form instance
    ''' rather than resetting on each call.
    ''' </summary>
    Dim blnMarginChange As Boolean

End Class
