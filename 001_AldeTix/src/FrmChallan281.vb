' Declares the controls of a Windows Forms window: name, PAN, TAN, address, PIN and state fields,
' assessment-year and status drop-downs, company and non-company radio buttons, a challan
' selector, top and left offset boxes, a spreadsheet grid with customise, save and cancel buttons,
' and three class-level fields shared by the rest of the partial class.
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmChallan281
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handler methods attach to these controls through Handles clauses, and Friend
    ''' makes them reachable from any code in the same assembly.
    ''' </summary>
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
    Friend WithEvents txtTAN As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents radNonCompany As System.Windows.Forms.RadioButton
    Friend WithEvents radCompany As System.Windows.Forms.RadioButton
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblChallanID As System.Windows.Forms.Label
    Friend WithEvents lblAssesseeNo As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboChallanList As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtTop As System.Windows.Forms.TextBox
    Friend WithEvents txtLeft As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents btnEPaymentWeb As System.Windows.Forms.Button
    Friend WithEvents chkSelectALL As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' The Spread grid and its sheet view are separate fields; in FarPoint Spread the sheet view is
    ''' the object that holds the rows, columns and cells.
    ''' </summary>
    Friend WithEvents sprList As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprList_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents btnCustomize As System.Windows.Forms.Button
    Friend WithEvents btnCancelCustomList As System.Windows.Forms.Button
    Friend WithEvents btnSaveCustomeList As System.Windows.Forms.Button
    Friend WithEvents chkHideBarcode As System.Windows.Forms.CheckBox
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents btnBankMaster As System.Windows.Forms.Button
    Friend WithEvents txtPaymentBank As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents pnlCustomList As System.Windows.Forms.Panel
    Friend WithEvents Label22 As Label
    Friend WithEvents cboResStatus As ComboBox
    Friend WithEvents Label82 As Label

    ''' <summary>
    ''' Dim at class level makes these fields Private to the class, and both flags start as False
    ''' until other code sets them.
    ''' </summary>
    Dim blnMarginChange As Boolean
    Dim blnFillCombo As Boolean
    ''' <summary>
    ''' Typed as Object, so calls on it are late-bound and checked only at run time, since this file
    ''' turns on Option Explicit but not Option Strict.
    ''' </summary>
    Dim WebBrowser1 As Object
End Class
