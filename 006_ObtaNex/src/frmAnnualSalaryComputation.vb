' Holds the layout of a Windows form for annual salary computation. It declares its controls:
' panels with branch, PAN-flag and updation-mode combo boxes, labels, two FarPoint Spread grids
' (entry and transaction details), function-key and close buttons, a save group, and a salary
' context menu with delete, preview/print, export and PAN-update items. WithEvents lets handler
' methods attach to these controls with Handles clauses. The constructor builds the controls, and
' Dispose releases the component container before the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmAnnualSalaryComputation
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label5 As Label
    Friend WithEvents cboBranch As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents lblFY As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents lblDeductorName As Label
    Friend WithEvents lblReturnType As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents sprEntry As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprEntry_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents btnF8 As Button
    Friend WithEvents btnClose As Button
    Friend WithEvents btnF6 As Button
    Friend WithEvents btnF5 As Button
    Friend WithEvents btnF7 As Button
    Friend WithEvents Panel3 As Panel
    Friend WithEvents chkValidatePAN As CheckBox
    Friend WithEvents cboPANFlag As ComboBox
    Friend WithEvents Label74 As Label
    Friend WithEvents sprTransDetails As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprTransDetails_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents lblUpdationMode As Label
    Friend WithEvents cboUpdationMode As ComboBox
    Friend WithEvents lblAssesseeNo As Label
    Friend WithEvents grpSaveTransaction As GroupBox
    Friend WithEvents Label12 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents txtSave As TextBox
    Friend WithEvents ContextMenuStripSalary As ContextMenuStrip
    Friend WithEvents DeleteTransactionToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PreviewPrintTableToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ExportToExcelToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents txtGrossTotalIncome As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents DeleteAllTransactionToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents UpdatePANFromNameFromDeducteeMasterForSelectedTransactionToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents UpdatePANFromNameFromDeducteeMasterForAllTransactionToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents chkDeducteeListWithHiddenDeductee As CheckBox
    Friend WithEvents UpdatePANVerificationFlagFromDeducteeMasterForWhichFlagIsNToolStripMenuItem As ToolStripMenuItem

    Dim blnFormLoad As Boolean

    ''' <summary>
    ''' Field initializers run before the constructor body, so this DataSet and DataTable already
    ''' exist, empty, when InitializeComponent is called.
    ''' </summary>
    Dim dsPAN As DataSet = New DataSet
    Dim dtPAN As DataTable = New DataTable
    Dim blnShowTransaction As Boolean

    ''' <summary>
    ''' The WithEvents control fields hold Nothing until InitializeComponent assigns them, so no
    ''' control should be touched before this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The components container is released only on an explicit Dispose, not when disposing
            ' is False, and only if it was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sitting in Finally, the base form is disposed even if disposing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
