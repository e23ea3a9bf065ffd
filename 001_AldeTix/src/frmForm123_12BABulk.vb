Imports FarPoint.Win.Spread

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmForm123_12BABulk
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DeleteRowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteAllRowsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportToExcelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PreviewPrintSheetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pnlperdtls As System.Windows.Forms.Panel
    Friend WithEvents chkBulkExport As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip

    Dim blnMarginChange As Boolean

    ''' <summary>
    ''' Every WithEvents field in this class is Nothing until InitializeComponent creates it, so any
    ''' code that touches controls must run after that call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' Made an MDI child before its window exists: Load's own MdiParent line then changes
        ' nothing (under Mono, changing it while the window is being shown may never return).
        Me.MdiParent = MDIParent1
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' disposing is False when the finalizer calls this. Other managed objects may already
            ' be finalized by then, so the component list is only disposed on an explicit Dispose.
            ' components stays Nothing when the form has no non-visual components, hence the
            ' check.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' This runs in Finally so the base form still releases its window handle and child
            ' controls even if disposing the component list throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
