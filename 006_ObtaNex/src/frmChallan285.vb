' Declares the fields and controls of a Windows Forms dialog, as one part of a partial class. The
' constructor builds the controls, and the Dispose override releases them. Most members are
' WithEvents control references: combo boxes, text boxes, masked date boxes, radio buttons, check
' boxes and buttons, grouped in panels. The three private fields at the top are plain form-level
' state. The imports bring in OLE DB and MySQL data access, printing, mail, and Thread members for
' use across the partial class.
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.Collections.Generic
Imports System.Net.Mail
Imports System.Threading.Thread

Imports MySql.Data.MySqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmChallan285
    Inherits System.Windows.Forms.Form

    Dim blnMarginChange As Boolean
    Dim strTypeOFPayment As String
    Dim blnFillCombo As Boolean
    ''' <summary>
    ''' Because this field is typed Object, every member call on it is late-bound and resolved only
    ''' at run time, so a misspelt member fails when the call runs rather than at compile time.
    ''' </summary>
    Dim WebBrowser1 As Object

    ''' <summary>
    ''' InitializeComponent runs first, so code in the constructor or in event handlers must not
    ''' touch the control fields before it returns, or they may still be Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes sure the base Form is still disposed even if disposing the
        ' component container throws.
        Try
            ' When disposing is False, the call comes from finalization, and other managed objects
            ' must not be touched. The components container can also be Nothing if nothing was
            ' ever added to it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Calling the base class last lets Form release its own handle and child controls
            ' after this class's resources are gone.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' With WithEvents, any handler declared with a Handles clause on one of these fields is
    ''' attached when a control is assigned to the field. It is detached from the old control when
    ''' the field is reassigned or set to Nothing.
    ''' </summary>
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboChallanList As System.Windows.Forms.ComboBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnEPayment As System.Windows.Forms.Button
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
    ''' Setting a RadioButton to checked, with its default AutoCheck, clears the other radio buttons
    ''' in the same parent container. So which options exclude each other depends on the panel each
    ''' one sits in, not on its name.
    ''' </summary>
    Friend WithEvents radOtherTaxesAndDuties As System.Windows.Forms.RadioButton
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
    Friend WithEvents radLevyMisc As System.Windows.Forms.RadioButton
    Friend WithEvents radLevyOnDemandRaise As System.Windows.Forms.RadioButton
    Friend WithEvents radLevyPayablebyTaxPayer As System.Windows.Forms.RadioButton
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents chkPANBarCode As System.Windows.Forms.CheckBox
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtTotal As System.Windows.Forms.TextBox
    Friend WithEvents txtOther As System.Windows.Forms.TextBox
    Friend WithEvents txtPenalty As System.Windows.Forms.TextBox
    Friend WithEvents txtInterest As System.Windows.Forms.TextBox
    Friend WithEvents txtEqualisationLevy As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents txtChallanNo As System.Windows.Forms.TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    ''' <summary>
    ''' A MaskedTextBox's Text includes the mask's literal characters by default, so code that reads
    ''' dates from it must parse the masked format or change TextMaskFormat.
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
    ''' <summary>
    ''' Like the other masked date boxes, this box may hold a partially filled mask. Check
    ''' MaskCompleted before treating its text as a full date.
    ''' </summary>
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
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtAckNo As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    ''' <summary>
    ''' These two radio buttons behave as one choice only if they share a parent control. If they
    ''' do, checking one unchecks the other without any code here.
    ''' </summary>
    Friend WithEvents radEPaySubsequentDate As System.Windows.Forms.RadioButton
    Friend WithEvents radEpayImmediate As System.Windows.Forms.RadioButton
    Friend WithEvents btnViewAck As System.Windows.Forms.Button
    Friend WithEvents btnEPaymentSubSequentDate As System.Windows.Forms.Button
    Friend WithEvents lblFY As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    ''' <summary>
    ''' Adding or renaming a WithEvents control field requires updating every Handles clause that
    ''' names it, because those clauses must match an existing WithEvents field.
    ''' </summary>
    Friend WithEvents btnEPaymentChrome As System.Windows.Forms.Button
End Class
