' Declares one partial half of a Windows Forms form: its panels, labels, combo boxes, check boxes,
' text boxes, buttons, two FarPoint Spread grids with their sheet views, and a context menu with
' its items. It also holds a few private state fields and the form's construction and disposal.
' The constructor builds the controls through InitializeComponent, and Dispose releases the
' component container before handing off to the base form.
Imports BL
Imports DL
Imports System.Math
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Data.SqlClient
Imports Common = BL.Common
Imports System.ComponentModel
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmAnnualSalaryComputationFY1819
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets event handler methods bind to these controls through Handles clauses, and
    ''' the binding follows the field if the control instance is replaced.
    ''' </summary>
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboBranch As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblFY As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblDeductorName As System.Windows.Forms.Label
    Friend WithEvents lblReturnType As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents sprEntry As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprEntry_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents btnF8 As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnF6 As System.Windows.Forms.Button
    Friend WithEvents btnF5 As System.Windows.Forms.Button
    Friend WithEvents btnF7 As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents chkValidatePAN As System.Windows.Forms.CheckBox
    Friend WithEvents cboPANFlag As System.Windows.Forms.ComboBox
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents sprTransDetails As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprTransDetails_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents lblUpdationMode As System.Windows.Forms.Label
    Friend WithEvents cboUpdationMode As System.Windows.Forms.ComboBox
    Friend WithEvents lblAssesseeNo As System.Windows.Forms.Label
    Friend WithEvents grpSaveTransaction As System.Windows.Forms.GroupBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtSave As System.Windows.Forms.TextBox
    Friend WithEvents ContextMenuStripSalary As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DeleteTransactionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PreviewPrintTableToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportToExcelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtGrossTotalIncome As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DeleteAllTransactionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpdatePANFromNameFromDeducteeMasterForSelectedTransactionToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents UpdatePANFromNameFromDeducteeMasterForAllTransactionToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents chkDeducteeListWithHiddenDeductee As CheckBox
    Friend WithEvents UpdatePANVerificationFlagFromDeducteeMasterForWhichFlagIsNToolStripMenuItem As ToolStripMenuItem

    ''' <summary>
    ''' Private flags start as False until code sets them.
    ''' </summary>
    Private blnFormLoad As Boolean
    ''' <summary>
    ''' These are created by New when the form instance is built, before the constructor body runs,
    ''' so they are never Nothing when the form's own code first touches them.
    ''' </summary>
    Private daPAN As New SqlDataAdapter
    Private dsPAN As New DataSet
    Private dtPAN As New DataTable

    Private blnShowTransaction As Boolean

    ''' <summary>
    ''' InitializeComponent must run here before any control field is used; until then the
    ''' WithEvents fields are Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base form's Dispose run even if disposing the container throws.
        Try
            ' The container is disposed only on an explicit Dispose call (disposing True), not on
            ' the finalizer path, and only if it was ever created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
