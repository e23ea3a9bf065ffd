<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmETDSReport
    Inherits System.Windows.Forms.Form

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

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents radReturnFileReport As System.Windows.Forms.RadioButton
    Friend WithEvents radTDSSummaryReport As System.Windows.Forms.RadioButton
    Friend WithEvents radAssesseeReport As System.Windows.Forms.RadioButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnExportToExcel As System.Windows.Forms.Button
    Friend WithEvents btnPreviewPrint As System.Windows.Forms.Button
    Friend WithEvents grpAssesseeInfo As System.Windows.Forms.GroupBox
    Friend WithEvents sprAssesseeReport As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprAssesseeReport_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents lblAssesseeNo As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents HideColumnToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UnhideAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents grpTDSSummaryReport As System.Windows.Forms.GroupBox
    Friend WithEvents sprStatus As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprStatus_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprSectionWiseReport As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprSectionWiseReport_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprReport As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprReport_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents chkShowSummary As System.Windows.Forms.CheckBox
    Friend WithEvents btnGenerateSectionWiseSummaryReport As System.Windows.Forms.Button
    Friend WithEvents btnGenerateTDSSummaryReport As System.Windows.Forms.Button
    Friend WithEvents grpReturnReport As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents sprReturn As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprReturn_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents grpTraces16ARegister As System.Windows.Forms.GroupBox
    Friend WithEvents sprTRACES16ARegister As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprTRACES16ARegister_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents radTRACESForm16ARegister As System.Windows.Forms.RadioButton
    Friend WithEvents grpTraces16Register As System.Windows.Forms.GroupBox
    Friend WithEvents sprTRACES16Register As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprTRACES16Register_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents radTRACESForm16Register As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cbo16A As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cbo16 As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chkIncludeDateOfPayment As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents radFormat2 As System.Windows.Forms.RadioButton
    Friend WithEvents radFormat1 As System.Windows.Forms.RadioButton
    Friend WithEvents sprReturn2 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprReturn2_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents lblFY As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents radTRACESForm16FY1819Register As System.Windows.Forms.RadioButton
    Friend WithEvents mnuDeleteAsessee As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnTransWise As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnAllQuarterTDS As Button
End Class
