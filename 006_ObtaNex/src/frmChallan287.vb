' Holds the designer-side half of a Windows Forms form that collects payment entry details: text
' boxes for cheque, bank, challan and acknowledgment numbers, amount fields that feed a total,
' masked date inputs, a PAN-application check box and a Chrome e-payment button. The constructor
' builds these controls, and Dispose releases the shared components container before the base form
' tears down its handles. The remaining fields hold per-form state for code elsewhere in the
' class.
Imports System.Math
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.ComponentModel
Imports System.Text.Encoding
Imports mshtml
Imports OpenQA.Selenium
Imports OpenQA.Selenium.IE
Imports OpenQA.Selenium.Firefox
Imports OpenQA.Selenium.Chrome
Imports OpenQA.Selenium.Support.UI
Imports RestSharp
Imports Newtonsoft.Json

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmChallan287
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared WithEvents so that event handlers in the other part of this partial class can
    ''' attach with Handles clauses.
    ''' </summary>
    Friend WithEvents txtChequeNo As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents btnBankMaster As System.Windows.Forms.Button
    Friend WithEvents txtPaymentBank As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtChallanNo As System.Windows.Forms.TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    ''' <summary>
    ''' A MaskedTextBox limits typed input to the mask set when the control is built, which keeps
    ''' the payment date in a fixed layout.
    ''' </summary>
    Friend WithEvents mskPaymentDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtTotal As System.Windows.Forms.TextBox
    Friend WithEvents txtPenalty As System.Windows.Forms.TextBox
    Friend WithEvents txtSurcharge As System.Windows.Forms.TextBox
    Friend WithEvents txtIncomeTax As System.Windows.Forms.TextBox
    Friend WithEvents lblAckNo As System.Windows.Forms.Label
    Friend WithEvents mskDateOfPANApplication As System.Windows.Forms.MaskedTextBox
    Friend WithEvents lblDateOfPANApplication As System.Windows.Forms.Label
    Friend WithEvents txtAckNo As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents chkAppliedForPAN As System.Windows.Forms.CheckBox
    Friend WithEvents btnEPaymentChrome As System.Windows.Forms.Button

    Private blnMarginChange As Boolean
    Private strTypeOFPayment As String
    Private blnFillCombo As Boolean
    ''' <summary>
    ''' Typed as Object, so any member called on it is resolved at run time.
    ''' </summary>
    Private WebBrowser1 As Object

    ''' <summary>
    ''' InitializeComponent must run first, because every WithEvents control above is Nothing until
    ''' it does.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if disposing the components container
        ' throws.
        Try
            ' When disposing is False the call comes from the finalizer, so managed objects are
            ' left alone, and components stays Nothing if nothing was ever added to it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
