<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ITForm2025
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents sprITForm2026 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprITForm2026_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents radITForm As RadioButton
    Friend WithEvents sprproposedTDSRate As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprproposedTDSRate_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents radSection As RadioButton
    Friend WithEvents rdoTCS As RadioButton
    Friend WithEvents rdoTDSNRI As RadioButton
    Friend WithEvents rdoTDSResident As RadioButton
    Friend WithEvents sprTCSRate As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprTCSRate_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprTDSRateNRI As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprTDSRateNRI_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprTDSRateResident As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprTDSRateResident_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents radDueDate As RadioButton
    Friend WithEvents sprDueDateChart As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprDueDateChart_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents ExportToExcelToolStripMenuItem As ToolStripMenuItem
End Class
