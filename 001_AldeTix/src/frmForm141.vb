' Declares part of a designer-generated Windows form: its input controls, plus form-level numbers,
' a flag and two data tables that any partial part of this class can use.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmForm141
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods bind to these controls' events through Handles clauses.
    ''' </summary>
    Friend WithEvents txtDelayDays As System.Windows.Forms.TextBox
    Friend WithEvents mskActualdate As MaskedTextBox
    Friend WithEvents btnCalculatelatefees As Button
    Friend WithEvents Label79 As Label

    ''' <summary>
    ''' Dim at class level makes these fields private to this class.
    ''' </summary>
    Dim lnTaxPartDigits As Long
    Dim lnReminderTax As Long
    Dim blnMarginChange As Boolean
    Dim dtBuyerMaster As DataTable
    Dim dtSellerMaster As DataTable
End Class
