' Declares the controls and fields of a designer-generated Windows form partial class: labelled
' text boxes, a tab page, three buttons, a combo box, and a FarPoint spread grid with a sheet
' view. Because the controls are WithEvents, their events can be bound through Handles clauses,
' and Friend access lets any code in the same assembly reach them.
Imports System.Data.Common
Imports System.Net.Mail
Imports iTextSharp.text.pdf
Imports iTextSharp.text
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.ComponentModel
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmForm133_27D
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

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
    ''' <summary>
    ''' FpSpread is the FarPoint grid control, and a SheetView for it is declared as a separate
    ''' field on the next line.
    ''' </summary>
    Friend WithEvents sprRegister As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprRegister_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label49 As System.Windows.Forms.Label

    ''' <summary>
    ''' Both flags start as False, since nothing here initializes them.
    ''' </summary>
    Dim blnMarginChange As Boolean
    Dim blnFormLoad As Boolean
#Disable Warning IDE1006 ' Naming Styles
    Dim Processed As Long
#Enable Warning IDE1006 ' Naming Styles

End Class
