' Declares the controls and private state of a Windows Forms form for entering a tax payment
' challan. The controls cover a saved-challan picker, action buttons, tax-type and payment-type
' radio buttons, taxpayer identity and address fields, amount boxes, cheque and bank payment
' details, and two margin boxes. The designer builds and lays out these controls, and the event
' handlers and logic in the rest of the partial class work through these same fields. Imports
' apply only to the file that declares them, so the other part of the class needs its own.
#Region " Imports "

Imports MySql.Data.MySqlClient
Imports Microsoft.Win32
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports System.Web

Imports Microsoft.mshtml

#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmChallan282
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend lets other code in the assembly read or set these controls directly. WithEvents means
    ''' that assigning a new instance to a field moves any Handles-attached handlers to the new
    ''' object and detaches them from the old one.
    ''' </summary>
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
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
    ''' <summary>
    ''' These hold the margin offsets as plain strings, so any positioning use has to parse them and
    ''' guard against bad input.
    ''' </summary>
    Friend WithEvents txtTop As System.Windows.Forms.TextBox
    Friend WithEvents txtLeft As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents lblAssesseeNo As System.Windows.Forms.Label
    Friend WithEvents lblChallanID As System.Windows.Forms.Label
    ''' <summary>
    ''' A RadioButton unchecks only its siblings in the same parent container. Which of these
    ''' tax-type options exclude each other therefore depends on the Panel or GroupBox the designer
    ''' places each one in, not on the order of declaration.
    ''' </summary>
    Friend WithEvents radInterestTax As System.Windows.Forms.RadioButton
    Friend WithEvents radHotelTax As System.Windows.Forms.RadioButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents radWealthTax As System.Windows.Forms.RadioButton
    Friend WithEvents radEstateDuty As System.Windows.Forms.RadioButton
    Friend WithEvents radSecTranTax As System.Windows.Forms.RadioButton
    Friend WithEvents radExpenditureTax As System.Windows.Forms.RadioButton
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents lblFY As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkPANBarCode As System.Windows.Forms.CheckBox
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
    ''' <summary>
    ''' These payment-type options are separate from the tax-type buttons above, so they form their
    ''' own exclusive group only if they sit in a different container.
    ''' </summary>
    Friend WithEvents radRegularAssmtTax As System.Windows.Forms.RadioButton
    Friend WithEvents radSATax As System.Windows.Forms.RadioButton
    Friend WithEvents radAdvTax As System.Windows.Forms.RadioButton
    Friend WithEvents txtInstallmentNo As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents lblCess As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    ''' <summary>
    ''' Each amount is held as text, so any arithmetic on these boxes has to parse them first and
    ''' must cope with blank or non-numeric input.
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
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    ''' <summary>
    ''' The Text of a MaskedTextBox can include the mask's literal characters, depending on
    ''' TextMaskFormat. To test whether a full date was typed, check MaskCompleted rather than
    ''' comparing Text.
    ''' </summary>
    Friend WithEvents mskChallanDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mskChequeDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents cboBankName As System.Windows.Forms.ComboBox
    Friend WithEvents txtChequeNo As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents txtChallanNo As System.Windows.Forms.TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents mskPaymentDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents txtBSRCode As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents cboPaymentBank As System.Windows.Forms.ComboBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents radGiftTax As System.Windows.Forms.RadioButton
    Friend WithEvents btnEPaymentWeb As System.Windows.Forms.Button
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtPaymentBank As TextBox
    Friend WithEvents btnRefresh As Button
    Friend WithEvents btnBankMaster As Button
    Friend WithEvents btnEPaymentChrome As Button

    ''' <summary>
    ''' A class-level Dim is Private, and a Boolean field starts as False until code sets it.
    ''' </summary>
    Dim blnMarginChange As Boolean
    ''' <summary>
    ''' A String field starts as Nothing, so calling an instance method on it before it is assigned
    ''' throws a NullReferenceException.
    ''' </summary>
    Dim strTypeOFPayment As String
    ''' <summary>
    ''' Starts as False, like the other Boolean field, until code sets it.
    ''' </summary>
    Dim blnFillCombo As Boolean
    ''' <summary>
    ''' Typed as Object, so member calls on it are late-bound and resolve only at run time. A
    ''' misspelled member fails at run time rather than at compile time, and the field is Nothing
    ''' until an instance is assigned.
    ''' </summary>
    Dim WebBrowser1 As Object
End Class
