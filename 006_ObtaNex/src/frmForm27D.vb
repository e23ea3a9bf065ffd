' Declares one part of a form class: labels, text boxes, a tab page, three buttons and a FarPoint
' Spread grid with a sheet view, plus three private fields that other parts of the class can read
' and write.
Imports System.Data.OleDb
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmForm27D
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods elsewhere in the class handle these controls' events through Handles
    ''' clauses, and Friend makes the controls visible to any code in the same assembly.
    ''' </summary>
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents txtCapacity As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents txtSonOrDaughterOf As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents txtPersonResponsibleName As System.Windows.Forms.TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents btnSaveCustomNoAndStatus As System.Windows.Forms.Button
    Friend WithEvents btnExportRegister As System.Windows.Forms.Button
    Friend WithEvents btnPreviewRegister As System.Windows.Forms.Button
    Friend WithEvents sprRegister As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprRegister_Sheet1 As FarPoint.Win.Spread.SheetView

    ''' <summary>
    ''' Dim at class level makes these fields Private; the Booleans start as False and the Long
    ''' starts at 0 until other code sets them.
    ''' </summary>
    Dim blnMarginChange As Boolean
    Dim blnFormLoad As Boolean
    Dim Processed As Long
End Class
