' Designer-generated declarations for a Windows form: its buttons, assessee combo box, text box
' and labels, exposed as Friend WithEvents fields so Handles clauses can bind to their events,
' plus two Boolean flags.
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices.Marshal

Imports FarPoint.Win.Spread
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FrmForm15GOld
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' With WithEvents, assigning a new control to one of these fields moves any Handles-bound
    ''' handlers over to the new instance.
    ''' </summary>
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnDeleteForm As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents cboNameOfAssessee As System.Windows.Forms.ComboBox
    Friend WithEvents lblAY As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtNameOfAssessee As System.Windows.Forms.TextBox
    Friend WithEvents Label82 As Label

    ''' <summary>
    ''' A class-level Dim is Private, and both flags start as False.
    ''' </summary>
    Dim blnMarginChange As Boolean
    Dim blnListLoad As Boolean
End Class
