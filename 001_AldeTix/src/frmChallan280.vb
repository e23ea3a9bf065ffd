' Declares the controls of a Windows Forms form and a small amount of per-form state. Every
' control field is WithEvents, so any handler bound with a Handles clause follows whatever control
' is assigned to that field. The inputs are arranged in panels and a group box, and include text
' boxes, masked date boxes, combo boxes, radio buttons, a check box and buttons. Because the class
' is Partial, these declarations merge at compile time with any other Partial declaration of
' frmChallan280 in the same assembly. The Imports here apply to this file only, and a type name
' that exists in more than one imported namespace, such as one in iTextSharp.text, is ambiguous
' here unless it is qualified; the field types below are written in full, so they are not
' affected.
Imports System.IO.Compression
Imports System.Web.UI
Imports iTextSharp.text.pdf
Imports iTextSharp.text
Imports FarPoint.Win.Spread.CellType
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread
Imports FarPoint.Win

Imports Microsoft.mshtml
Imports SHDocVw
Imports System.Runtime.InteropServices

Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmChallan280
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These WithEvents fields are maintained by the Windows Forms designer, so hand edits to them
    ''' can be overwritten when the form is saved in the designer. Assigning a new control to any of
    ''' them moves every Handles-clause handler from the old control to the new one.
    ''' </summary>
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    ''' <summary>
    ''' The order of these declarations does not set the stacking order or the tab order of the
    ''' controls. Stacking follows the order in which controls are added to their parent's Controls
    ''' collection, and tab order follows TabIndex, so reordering these lines changes neither.
    ''' </summary>
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    ''' <summary>
    ''' A ComboBox raises SelectedIndexChanged when code changes its items or its selection, as well
    ''' as when the user picks an entry. Filling or clearing this list in code can therefore run its
    ''' handlers, and SelectedIndex is -1 whenever nothing is selected.
    ''' </summary>
    Friend WithEvents cboChallanList As System.Windows.Forms.ComboBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnEPayment As System.Windows.Forms.Button
    Friend WithEvents btnPrintCheque As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtTop As System.Windows.Forms.TextBox
    Friend WithEvents txtLeft As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents lblAssesseeNo As System.Windows.Forms.Label
    Friend WithEvents lblChallanID As System.Windows.Forms.Label
    ''' <summary>
    ''' Radio buttons clear each other only when they share the same parent container. These two
    ''' buttons, and the tax-type buttons declared further down, form separate choices only if they
    ''' sit in different panels, and nothing in this list of fields decides that.
    ''' </summary>
    Friend WithEvents radIncomeTax As System.Windows.Forms.RadioButton
    Friend WithEvents radCorporationTax As System.Windows.Forms.RadioButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtMobile As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtPhone As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cboState As System.Windows.Forms.ComboBox
    Friend WithEvents txtPin As System.Windows.Forms.TextBox
    Friend WithEvents txtAddress5 As System.Windows.Forms.TextBox
    Friend WithEvents txtAddress4 As System.Windows.Forms.TextBox
    Friend WithEvents txtAddress3 As System.Windows.Forms.TextBox
    Friend WithEvents txtAddress2 As System.Windows.Forms.TextBox
    Friend WithEvents txtAddress1 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents cboAY As System.Windows.Forms.ComboBox
    Friend WithEvents txtPAN As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents radUnitHoldersTax As System.Windows.Forms.RadioButton
    Friend WithEvents radDomesticCompTax As System.Windows.Forms.RadioButton
    Friend WithEvents radSurtax As System.Windows.Forms.RadioButton
    Friend WithEvents radRegularAssmtTax As System.Windows.Forms.RadioButton
    Friend WithEvents radSATax As System.Windows.Forms.RadioButton
    Friend WithEvents radAdvTax As System.Windows.Forms.RadioButton
    Friend WithEvents txtInstallmentNo As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    ''' <summary>
    ''' If ThreeState is enabled, Checked is True in both the Checked and the Indeterminate states.
    ''' Code that needs to tell the third state apart must read CheckState instead of Checked.
    ''' </summary>
    Friend WithEvents chkPANBarCode As System.Windows.Forms.CheckBox
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents lblCess As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    ''' <summary>
    ''' The Text of each amount box is a String. Any total built from these boxes has to convert
    ''' each value first, and an empty box makes Integer.Parse or Decimal.Parse throw. TryParse or a
    ''' default value is needed to treat an empty box as zero.
    ''' </summary>
    Friend WithEvents txtTotal As System.Windows.Forms.TextBox
    Friend WithEvents txtOther As System.Windows.Forms.TextBox
    Friend WithEvents txtPenalty As System.Windows.Forms.TextBox
    Friend WithEvents txtInterest As System.Windows.Forms.TextBox
    Friend WithEvents txtEduCess As System.Windows.Forms.TextBox
    Friend WithEvents txtSurcharge As System.Windows.Forms.TextBox
    Friend WithEvents txtIncomeTax As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents txtChallanNo As System.Windows.Forms.TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    ''' <summary>
    ''' A MaskedTextBox can return literal and prompt characters in its Text, depending on
    ''' TextMaskFormat. MaskCompleted stays False while required positions are still empty, so a
    ''' partly typed date still produces a string, and that string may fail to parse as a date.
    ''' </summary>
    Friend WithEvents mskPaymentDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents txtBSRCode As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents cboPaymentBank As System.Windows.Forms.ComboBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents mskChallanDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mskChequeDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents cboBankName As System.Windows.Forms.ComboBox
    Friend WithEvents txtChequeNo As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents btnEPaymentWeb As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtPaymentBank As System.Windows.Forms.TextBox
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents btnBankMaster As System.Windows.Forms.Button
    Friend WithEvents btnChromeEPayment As System.Windows.Forms.Button
    Friend WithEvents rdoOthRec As System.Windows.Forms.RadioButton
    Friend WithEvents rdoAccTax As System.Windows.Forms.RadioButton
    Friend WithEvents rdoSecAdjTax As System.Windows.Forms.RadioButton

    ''' <summary>
    ''' A class-level Dim is Private, and each form instance starts with its own copy. The flags
    ''' start False and strTypeOFPayment starts as Nothing rather than an empty string, so code that
    ''' reads them before they are set must allow for that.
    ''' </summary>
    Dim blnMarginChange As Boolean
    Dim strTypeOFPayment As String
    Dim blnFillCombo As Boolean
    ''' <summary>
    ''' Declared As Object, so member calls on it bind late at run time. They compile only with
    ''' Option Strict Off, and a misspelled member fails at run time instead of at compile time. It
    ''' stays Nothing until something assigns it.
    ''' </summary>
    Dim WebBrowser1 As Object
End Class
