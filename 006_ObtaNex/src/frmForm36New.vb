' Declares the controls behind a Windows Forms appeal-entry form: paired grounds-of-appeal and
' tax-effect text boxes, masked date inputs, state combo boxes, and signatory, representative and
' place fields. Because the class is Partial, these fields belong to the same frmForm36New type as
' its other parts, and WithEvents lets Handles clauses there attach event handlers to them.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmForm36New
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The grounds-of-appeal and tax-effect boxes share numeric suffixes, so a change to one row's
    ''' fields should keep its matching partner in step.
    ''' </summary>
    Friend WithEvents txtGroundsOfAppeal3 As System.Windows.Forms.TextBox
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents txtTaxEffect2 As System.Windows.Forms.TextBox
    Friend WithEvents txtGroundsOfAppeal2 As System.Windows.Forms.TextBox
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents txtTaxEffect1 As System.Windows.Forms.TextBox
    Friend WithEvents txtGroundsOfAppeal1 As System.Windows.Forms.TextBox
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' A MaskedTextBox checks each keystroke against its Mask property, so date fields accept only
    ''' characters that fit the pattern.
    ''' </summary>
    Friend WithEvents mskVerificationDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents txtPlace As System.Windows.Forms.TextBox
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents txtAuthRepresentativeDesignation As System.Windows.Forms.TextBox
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents txtNameOfAuthRepresentative As System.Windows.Forms.TextBox
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents txtSignatoryDesignation As System.Windows.Forms.TextBox
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents txtSignatoryName As System.Windows.Forms.TextBox
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents cboAppellantState As System.Windows.Forms.ComboBox
    Friend WithEvents cboRespondentState As System.Windows.Forms.ComboBox
    Friend WithEvents mskAppealDateOfService As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mskAppealDateOfOrder As System.Windows.Forms.MaskedTextBox
    ''' <summary>
    ''' The unqualified Label type resolves only while System.Windows.Forms is imported for this
    ''' file or project.
    ''' </summary>
    Friend WithEvents Label74 As Label

    ''' <summary>
    ''' This is an ordinary private flag, not a control, so it starts as False.
    ''' </summary>
    Private blnMarginCHange As Boolean

End Class
