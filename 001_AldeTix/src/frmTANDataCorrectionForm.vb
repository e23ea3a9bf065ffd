' Part of a partial Windows Forms class marked with the DesignerGenerated attribute, this declares
' a data-correction form's controls (text boxes, labels, check boxes, a combo box and a button)
' plus one private Boolean flag.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmTANDataCorrectionForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring the controls WithEvents lets methods elsewhere in the class bind to their events
    ''' with Handles clauses, and assigning a new control to a field moves those bindings onto it.
    ''' </summary>
    Friend WithEvents txtFirmBranchName As System.Windows.Forms.TextBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents txtFirmName As System.Windows.Forms.TextBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents txtArea As System.Windows.Forms.TextBox
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents txtTAN4 As System.Windows.Forms.TextBox
    Friend WithEvents txtTAN2 As System.Windows.Forms.TextBox
    Friend WithEvents txtTAN3 As System.Windows.Forms.TextBox
    Friend WithEvents txtTAN1 As System.Windows.Forms.TextBox
    Friend WithEvents chk6 As System.Windows.Forms.CheckBox
    Friend WithEvents txtPAN As System.Windows.Forms.TextBox
    Friend WithEvents chk5 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' These are plain CheckBox controls rather than radio buttons, so checking one nationality box
    ''' does not clear the other; both can be checked at once.
    ''' </summary>
    Friend WithEvents chkNationality2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkNationality1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents chk4 As System.Windows.Forms.CheckBox
    Friend WithEvents txtEmail2 As System.Windows.Forms.TextBox
    Friend WithEvents txtEmail1 As System.Windows.Forms.TextBox
    Friend WithEvents txtTelNo As System.Windows.Forms.TextBox
    Friend WithEvents txtSTDNo As System.Windows.Forms.TextBox
    Friend WithEvents txtPIN As System.Windows.Forms.TextBox
    Friend WithEvents txtCity As System.Windows.Forms.TextBox
    Friend WithEvents txtPlace As System.Windows.Forms.TextBox
    Friend WithEvents txtVerificationDay As System.Windows.Forms.TextBox
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents txtVerificationCapacity As System.Windows.Forms.TextBox
    Friend WithEvents txtVerificationName As System.Windows.Forms.TextBox
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents lblID As System.Windows.Forms.Label
    Friend WithEvents cboState As System.Windows.Forms.ComboBox
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents Label22 As System.Windows.Forms.Label

    ''' <summary>
    ''' Like every Boolean field, blnMarginChange starts as False and stays so until code in the
    ''' class assigns it.
    ''' </summary>
    Private blnMarginChange As Boolean
End Class
