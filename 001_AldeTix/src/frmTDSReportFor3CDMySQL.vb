' Declares the controls and per-form state of a Windows form that shows TDS report grids. The
' state is one table-name string for each return form (24Q, 26Q, 27Q, 27EQ) and quarter, a
' matching set of challan table names, a section list for each form, return-type values and
' computation table names. The constructor builds the controls and then attaches the form to an
' MDI parent. Dispose releases the designer's component container before the base form cleans
' itself up.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmTDSReportFor3CDMySQL
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents lets handler methods bind to these controls with Handles clauses, and
    ''' assigning a new control to a field moves those handlers to it.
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
    Friend WithEvents sprStatus As FarPoint.Win.Spread.FpSpread
    ''' <summary>
    ''' Each spreadsheet grid is paired with the sheet view that holds its rows and cells.
    ''' </summary>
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

    'Added on 18-Apr-2022
    Dim strTable24Q1 As String
    ''' <summary>
    ''' Like the field above it, this holds one quarter's table name for one return form, four
    ''' quarters each for 24Q, 26Q, 27Q and 27EQ; class-level Dim fields are Private and start as
    ''' Nothing.
    ''' </summary>
    Dim strTable24Q2 As String
    Dim strTable24Q3 As String
    Dim strTable24Q4 As String
    Dim strTable26Q1 As String
    Dim strTable26Q2 As String
    Dim strTable26Q3 As String
    Dim strTable26Q4 As String
    Dim strTable27Q1 As String
    Dim strTable27Q2 As String
    Dim strTable27Q3 As String
    Dim strTable27Q4 As String
    Dim strTable27EQ1 As String
    Dim strTable27EQ2 As String
    Dim strTable27EQ3 As String
    Dim strTable27EQ4 As String
    ' The year tables the quarters above are read from (frmTDSReportFor3CD_Load).
    Dim strYearTable24Q, strYearTable26Q, strYearTable27Q, strYearTable27EQ As String

    ''' <summary>
    ''' Challan table names use the same layout of four forms by four quarters as the return tables
    ''' above.
    ''' </summary>
    Dim strChallanTable24Q1 As String
    Dim strChallanTable24Q2 As String
    Dim strChallanTable24Q3 As String
    Dim strChallanTable24Q4 As String
    Dim strChallanTable26Q1 As String
    Dim strChallanTable26Q2 As String
    Dim strChallanTable26Q3 As String
    Dim strChallanTable26Q4 As String
    Dim strChallanTable27Q1 As String
    Dim strChallanTable27Q2 As String
    Dim strChallanTable27Q3 As String
    Dim strChallanTable27Q4 As String
    Dim strChallanTable27EQ1 As String
    Dim strChallanTable27EQ2 As String
    Dim strChallanTable27EQ3 As String
    Dim strChallanTable27EQ4 As String

    ''' <summary>
    ''' The section lists are not created here, so they stay Nothing until other code assigns them.
    ''' </summary>
    Dim lst24QSec As List(Of String)
    Dim lst26QSec As List(Of String)
    Dim lst27QSec As List(Of String)
    Dim lst27EQSec As List(Of String)
    ''' <summary>
    ''' In a multi-name Dim with one As clause, every name takes that type, so all sixteen
    ''' return-type fields are Object and can hold a value of any type.
    ''' </summary>
    Dim str24Q1ReturnType, str24Q2ReturnType, str24Q3ReturnType, str24Q4ReturnType As Object
    Dim str26Q1ReturnType, str26Q2ReturnType, str26Q3ReturnType, str26Q4ReturnType As Object
    Dim str27Q1ReturnType, str27Q2ReturnType, str27Q3ReturnType, str27Q4ReturnType As Object
    Dim str27EQ1ReturnType, str27EQ2ReturnType, str27EQ3ReturnType, str27EQ4ReturnType As Object
    ''' <summary>
    ''' These four computation table fields are also Object, not String.
    ''' </summary>
    Dim strSalaryComputationTable, strNonSalaryComputationTable, strTCSComputationTable, strNonResidentComputationTable As Object

    ''' <summary>
    ''' InitializeComponent must run first, because it creates the controls the fields above refer
    ''' to.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' Made an MDI child before its window exists: Load's own MdiParent line then changes
        ' nothing (under Mono, changing it while the window is being shown never returns).
        Me.MdiParent = MDIParent1
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' components can be Nothing when the designer added nothing that needs it, and it is
            ' only disposed on an explicit Dispose call, not from the finalizer.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sitting in Finally, the base form's cleanup still runs if disposing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
