' Declares the WithEvents menu items, input boxes and panel of the designer-generated partial form
' frmForm28A, plus one private Boolean flag.
Imports System.Data.OleDb
Imports FarPoint.Win.Spread.Model
Imports System.Math

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmForm28A
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets a method in any part of this partial class handle these controls' events
    ''' through a Handles clause.
    ''' </summary>
    Friend WithEvents DeleteSelectedRowToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PreviewPrintSheetToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DeleteSelectedRowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PreviewPrintSheetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mskFiledOn As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txt4bTotal As System.Windows.Forms.TextBox
    Friend WithEvents txt4aTotal As System.Windows.Forms.TextBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel

    ''' <summary>
    ''' A class-level Dim is private to frmForm28A, and this flag starts as False until code sets
    ''' it.
    ''' </summary>
    Dim blnMarginChange As Boolean

End Class
