' Windows Forms dialog declaring a combo box, three labels, three buttons and two Boolean flags;
' the DesignerGenerated attribute marks the class as designer-generated.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmForm27C
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods handle these controls' events through Handles clauses; assigning a
    ''' new control to a field moves those handlers to it.
    ''' </summary>
    Friend WithEvents cboApplicantFrom As System.Windows.Forms.ComboBox
    Friend WithEvents lblAY As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents lblID As System.Windows.Forms.Label
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents btnDeleteForm As System.Windows.Forms.Button
    Friend WithEvents btnFillFromAssesseeIndex As System.Windows.Forms.Button

    ''' <summary>
    ''' Class-level Dim makes both flags Private, and each starts False.
    ''' </summary>
    Dim blnMarginChange As Boolean
    Dim blnLoadList As Boolean
End Class
