<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTDSChart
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

    Friend WithEvents sprSalary As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprSalary_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents radTCS As System.Windows.Forms.RadioButton
    Friend WithEvents radNonSalary As System.Windows.Forms.RadioButton
    Friend WithEvents radSalary As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents sprNonSalary As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprNonSalary_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprTCS As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprTCS_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnExportCertificate As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents radDueDate As System.Windows.Forms.RadioButton
    Friend WithEvents sprDueDateChart As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprDueDateChart_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprNonSalaryFY18 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprNonSalaryFY18_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprSalaryFY18 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprSalaryFY18_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprTCSFY18 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprTCSFY18_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents radNewTDS As System.Windows.Forms.RadioButton
    Friend WithEvents sprproposedTDSRate As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprproposedTDSRate_Sheet1 As FarPoint.Win.Spread.SheetView
End Class
