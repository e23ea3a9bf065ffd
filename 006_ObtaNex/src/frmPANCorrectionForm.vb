' Declares the designer-side controls and a few form-level fields of the PAN correction form,
' pulling in OleDb and iTextSharp namespaces for the class.
Imports System.Data.OleDb
Imports System.Drawing.Drawing2D
Imports iTextSharp.text
Imports iTextSharp.text.pdf

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPANCorrectionForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets this class attach event handlers to these controls through Handles clauses.
    ''' </summary>
    Friend WithEvents chkViewOldForm As System.Windows.Forms.CheckBox
    Friend WithEvents btnFillFromMaster As System.Windows.Forms.Button
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents txtAadharName As System.Windows.Forms.TextBox
    Friend WithEvents chkTransgender As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Form-level fields, so their values persist between event handlers for the life of the form
    ''' instance.
    ''' </summary>
    Dim strTickPath As String
    Dim img As iTextSharp.text.Image
    Dim blnMarginChange As Boolean

End Class
