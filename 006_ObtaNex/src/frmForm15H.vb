' Partial designer-generated form class declaring a label, a context menu holding a print-preview
' menu item, and two private Boolean flags.
Imports FarPoint.Win.Spread
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmForm15H
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label29 As System.Windows.Forms.Label
    ''' <summary>
    ''' WithEvents lets methods in this class handle this menu's events through Handles clauses.
    ''' </summary>
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents PrintPreviewSheetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Dim at class level makes these fields private; both start as False.
    ''' </summary>
    Dim blnMarginChange As Boolean
    Dim blnLoadList As Boolean
End Class
