' Holds the designer-generated half of a Windows Forms form: its controls (panels, labels, combo
' boxes, buttons, a check box, group boxes and FarPoint Spread grids, each with a SheetView field)
' and form-level fields for the 24Q, 26Q, 27Q and 27EQ series. Those fields keep per-quarter table
' and challan table names, section lists and return-type values, and none starts with a value, so
' each is Nothing until assigned. The constructor builds the controls before attaching the form to
' MDIParent1, and Dispose releases the component container before the base form.
Imports FarPoint.Win.Spread.Model
Imports MySql.Data.MySqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmTDSReportFor3CD
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring the controls WithEvents lets handlers in this class bind to them through Handles
    ''' clauses.
    ''' </summary>
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblAssesseeNo As System.Windows.Forms.Label
    Friend WithEvents lblFY As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboGenerateFrom As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboReportType As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnExportToExcel As System.Windows.Forms.Button
    Friend WithEvents btnPreviewPrint As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lblTDSReportNotes As System.Windows.Forms.Label
    Friend WithEvents pnlFormDetails As System.Windows.Forms.Panel
    ''' <summary>
    ''' Each FpSpread grid has a SheetView field of its own, so code can reach the sheet without
    ''' going through the grid.
    ''' </summary>
    Friend WithEvents sprStatus As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprStatus_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents btnGenerateTDSSummaryReport As System.Windows.Forms.Button
    Friend WithEvents sprTDSReport As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprTDSReport_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents grpTDSReport As System.Windows.Forms.GroupBox
    Friend WithEvents grpReturnFileReport As System.Windows.Forms.GroupBox
    Friend WithEvents sprReturnFileReport As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprReturnFileReport_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents lblReturnFurnishNotes As System.Windows.Forms.Label
    Friend WithEvents chkInclude26QB As System.Windows.Forms.CheckBox
    Friend WithEvents lblNotesInterestPaid As System.Windows.Forms.Label
    Friend WithEvents grpInterestPaidReport As System.Windows.Forms.GroupBox
    Friend WithEvents sprInterestPaidReport As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprInterestPaidReport_Sheet1 As FarPoint.Win.Spread.SheetView

    ''' <summary>
    ''' Sixteen names, one per quarter Q1 to Q4 for each of the four series, all Nothing until set.
    ''' </summary>
    Dim strTable24Q1 As String, strTable24Q2 As String, strTable24Q3 As String, strTable24Q4 As String
    Dim strTable26Q1 As String, strTable26Q2 As String, strTable26Q3 As String, strTable26Q4 As String
    Dim strTable27Q1 As String, strTable27Q2 As String, strTable27Q3 As String, strTable27Q4 As String
    Dim strTable27EQ1 As String, strTable27EQ2 As String, strTable27EQ3 As String, strTable27EQ4 As String

    ''' <summary>
    ''' Challan table names follow the same series-by-quarter layout as the tables above.
    ''' </summary>
    Dim strChallanTable24Q1 As String, strChallanTable24Q2 As String, strChallanTable24Q3 As String, strChallanTable24Q4 As String
    Dim strChallanTable26Q1 As String, strChallanTable26Q2 As String, strChallanTable26Q3 As String, strChallanTable26Q4 As String
    Dim strChallanTable27Q1 As String, strChallanTable27Q2 As String, strChallanTable27Q3 As String, strChallanTable27Q4 As String
    Dim strChallanTable27EQ1 As String, strChallanTable27EQ2 As String, strChallanTable27EQ3 As String, strChallanTable27EQ4 As String
    ' The year tables the quarters above are read from (frmTDSReportFor3CD_Load).
    Dim strYearTable24Q, strYearTable26Q, strYearTable27Q, strYearTable27EQ As String

    ''' <summary>
    ''' The lists are declared but never created here, so each must be assigned a New list before
    ''' Add or For Each, or a NullReferenceException follows.
    ''' </summary>
    Dim lst24QSec As List(Of String)
    Dim lst26QSec As List(Of String)
    Dim lst27QSec As List(Of String)
    Dim lst27EQSec As List(Of String)

    ''' <summary>
    ''' In VB.NET one As clause covers every name on the line, so all sixteen are Object despite the
    ''' str prefix and can hold any value, including DBNull.
    ''' </summary>
    Dim str24Q1ReturnType, str24Q2ReturnType, str24Q3ReturnType, str24Q4ReturnType As Object
    Dim str26Q1ReturnType, str26Q2ReturnType, str26Q3ReturnType, str26Q4ReturnType As Object
    Dim str27Q1ReturnType, str27Q2ReturnType, str27Q3ReturnType, str27Q4ReturnType As Object
    Dim str27EQ1ReturnType, str27EQ2ReturnType, str27EQ3ReturnType, str27EQ4ReturnType As Object

    '---Table-IV of TDS/TCS Summary---
    Dim strSalaryComputationTable, strNonSalaryComputationTable, strTCSComputationTable, strNonResidentComputationTable As Object

    ''' <summary>
    ''' The controls exist only after InitializeComponent returns, so nothing that touches them may
    ''' come before it.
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
        ' The Finally block makes the base Dispose run even when releasing the container throws.
        Try
            ' Managed components are released only on an explicit Dispose (disposing True); the
            ' finalizer path leaves them alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
