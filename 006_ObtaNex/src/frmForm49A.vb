' Declares one partial part of a Windows Forms form: its labels, text boxes, a masked date box, a
' group box, buttons and check boxes, plus three private fields for a margin flag, a path string
' and an iTextSharp image. Every control field is Friend WithEvents, so other code in the assembly
' can reach each control, and handlers bound with Handles follow whichever control instance the
' field holds. The three private fields are state shared by other members of the class, and
' nothing here assigns them. A file-level Imports applies only to this source file, so File's
' shared members can be called unqualified only here.
Imports System.IO.File
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmForm49A
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are WithEvents, assigning a new control to one moves any Handles-bound
    ''' handlers from the old control to the new one, and setting it to Nothing detaches them.
    ''' </summary>
    Friend WithEvents Label139 As System.Windows.Forms.Label
    Friend WithEvents txtCPAN As System.Windows.Forms.TextBox
    Friend WithEvents Label138 As System.Windows.Forms.Label
    Friend WithEvents txtCDesignation As System.Windows.Forms.TextBox
    Friend WithEvents Label137 As System.Windows.Forms.Label
    Friend WithEvents txtCName As System.Windows.Forms.TextBox
    Friend WithEvents Label136 As System.Windows.Forms.Label
    Friend WithEvents Label135 As System.Windows.Forms.Label
    Friend WithEvents Label134 As System.Windows.Forms.Label
    Friend WithEvents txtCAccountNo As System.Windows.Forms.TextBox
    Friend WithEvents Label133 As System.Windows.Forms.Label
    Friend WithEvents txtCVerFather As System.Windows.Forms.TextBox
    Friend WithEvents Label132 As System.Windows.Forms.Label
    Friend WithEvents txtCVerName As System.Windows.Forms.TextBox
    Friend WithEvents Label131 As System.Windows.Forms.Label
    Friend WithEvents Label130 As System.Windows.Forms.Label
    ''' <summary>
    ''' Controls placed inside this GroupBox are shown, hidden, moved and enabled together with it,
    ''' because disabling a container also disables every child it holds.
    ''' </summary>
    Friend WithEvents grpAnnexureB As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' A MaskedTextBox's Text keeps the mask's literal characters by default, so a filled date
    ''' reads with its separators, and MaskCompleted tells whether every required position has been
    ''' entered before the value is parsed.
    ''' </summary>
    Friend WithEvents mskBDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label129 As System.Windows.Forms.Label
    Friend WithEvents txtBPlace As System.Windows.Forms.TextBox
    Friend WithEvents Label128 As System.Windows.Forms.Label
    Friend WithEvents txtBMobile As System.Windows.Forms.TextBox
    Friend WithEvents Label127 As System.Windows.Forms.Label
    Friend WithEvents txtBTelephone As System.Windows.Forms.TextBox
    Friend WithEvents Label126 As System.Windows.Forms.Label
    Friend WithEvents txtBOfficeAddress As System.Windows.Forms.TextBox
    Friend WithEvents Label125 As System.Windows.Forms.Label
    Friend WithEvents txtBPAN As System.Windows.Forms.TextBox
    Friend WithEvents Label124 As System.Windows.Forms.Label
    Friend WithEvents txtBDesignation As System.Windows.Forms.TextBox
    Friend WithEvents Label123 As System.Windows.Forms.Label
    Friend WithEvents txtBFullName As System.Windows.Forms.TextBox
    Friend WithEvents Label122 As System.Windows.Forms.Label
    Friend WithEvents Label121 As System.Windows.Forms.Label
    Friend WithEvents txtBCompanyPAN As System.Windows.Forms.TextBox
    Friend WithEvents Label120 As System.Windows.Forms.Label
    Friend WithEvents txtBRegNo As System.Windows.Forms.TextBox
    Friend WithEvents Label119 As System.Windows.Forms.Label
    Friend WithEvents txtBResAddress As System.Windows.Forms.TextBox
    Friend WithEvents Label118 As System.Windows.Forms.Label
    Friend WithEvents Label117 As System.Windows.Forms.Label
    Friend WithEvents txtBCompanyAddress As System.Windows.Forms.TextBox
    Friend WithEvents Label116 As System.Windows.Forms.Label
    Friend WithEvents Label115 As System.Windows.Forms.Label
    Friend WithEvents txtBSince As System.Windows.Forms.TextBox
    Friend WithEvents Label114 As System.Windows.Forms.Label
    Friend WithEvents txtBVerFather As System.Windows.Forms.TextBox
    Friend WithEvents Label113 As System.Windows.Forms.Label
    Friend WithEvents txtBVerName As System.Windows.Forms.TextBox
    Friend WithEvents Label112 As System.Windows.Forms.Label
    Friend WithEvents Label111 As System.Windows.Forms.Label
    ''' <summary>
    ''' Being WithEvents, this button's Click can be handled through a Handles clause, and
    ''' PerformClick raises that same event from code.
    ''' </summary>
    Friend WithEvents btnFillFromAssesseeIndex As System.Windows.Forms.Button
    Friend WithEvents txtAadharName As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Text holds whatever the user typed as a String, so any length or digit rule for this
    ''' identifier has to be enforced by the code that reads it.
    ''' </summary>
    Friend WithEvents txtAadharId As System.Windows.Forms.TextBox
    Friend WithEvents Label145 As System.Windows.Forms.Label
    Friend WithEvents Label144 As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Label89 As System.Windows.Forms.Label
    Friend WithEvents chkPreprinted As System.Windows.Forms.CheckBox
    Friend WithEvents btnBlankForm As System.Windows.Forms.Button
    Friend WithEvents chkTransgender As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' The same applies to this Yes/No pair. Nothing in the control type makes them exclusive.
    ''' </summary>
    Friend WithEvents chkMotherIsSingleParentNo As System.Windows.Forms.CheckBox
    Friend WithEvents chkMotherIsSingleParentYes As System.Windows.Forms.CheckBox
    Friend WithEvents Label146 As System.Windows.Forms.Label

    ''' <summary>
    ''' Class-level Dim is Private and a Boolean starts as False, so this flag reads False until
    ''' code in this class sets it.
    ''' </summary>
    Dim blnMarginChange As Boolean
    ''' <summary>
    ''' A String field starts as Nothing, not an empty string, until it is assigned.
    ''' </summary>
    Dim strTickPath As String
    ''' <summary>
    ''' An object field starts as Nothing, so any use before assignment has to allow for Nothing.
    ''' </summary>
    Dim img As iTextSharp.text.Image
End Class
