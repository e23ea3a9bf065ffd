' Partial definition of a Windows Forms form for entering an income tax return. It declares the
' form's controls, two form-level fields and five enums of grid column positions. The controls
' cover return type and code, the taxpayer's name, PAN, date of birth, sex, address, contact
' numbers, employer category and tax status, TCS entries and totals, and asset figures. The grids
' are FarPoint Spread controls, and each has a context menu offering a row delete and a sheet
' preview or print. Because the controls are declared WithEvents, handlers elsewhere in the class
' can attach to them with Handles clauses.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports System.Data.SqlClient
Imports System.Math
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports iTextSharp.text
Imports iTextSharp.text.pdf

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmITR1
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Two container panels; the Designer-generated layout decides which controls sit inside each.
    ''' </summary>
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    ''' <summary>
    ''' These four action buttons are WithEvents, so a Click handler attaches only through a Handles
    ''' clause naming the field; renaming a field breaks that link.
    ''' </summary>
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents btnNonEReturnAck As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents lblAssesseeNo As System.Windows.Forms.Label
    Friend WithEvents lblAY As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    ''' <summary>
    ''' A return-type choice. It is kept apart from cboRetCode below, so the two selections are
    ''' separate controls.
    ''' </summary>
    Friend WithEvents cboReturnType As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtCity As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtArea As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtRoad As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtPremises As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtFlat As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtWard As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    ''' <summary>
    ''' A masked box limits typing to its mask, so its Text can hold mask literals or placeholders
    ''' until the date is fully entered.
    ''' </summary>
    Friend WithEvents mskDOB As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cboSex As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtPAN As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtLastName As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtMiddleName As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtFirstName As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents cboTaxStatus As System.Windows.Forms.ComboBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents cboEmployerCategory As System.Windows.Forms.ComboBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtMobile2 As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtMobile1 As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtPhone As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The STD code and phone number are separate boxes, so they are entered and read
    ''' independently.
    ''' </summary>
    Friend WithEvents txtSTD As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtPIN As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtCountry As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents cboState As System.Windows.Forms.ComboBox
    Friend WithEvents cbo5A As System.Windows.Forms.ComboBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents cboRetCode As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' The context menus pair by suffix: ScheduleBA uses the unsuffixed items, then IT uses 1, TDS1
    ''' uses 2, TDS2 uses 3 and TCS uses 4. A handler wired to the wrong suffix would act on another
    ''' schedule's grid.
    ''' </summary>
    Friend WithEvents ContextMenuStripScheduleTDS2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DeleteRowToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PreviewPrintSheetToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStripScheduleTDS1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DeleteRowToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PreviewPrintSheetToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStripScheduleIT As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DeleteRowToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PreviewPrintSheetToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStripScheduleBA As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DeleteRowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PreviewPrintSheetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label99 As System.Windows.Forms.Label
    Friend WithEvents txt80CCD1B As System.Windows.Forms.TextBox
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label67 As System.Windows.Forms.Label
    ''' <summary>
    ''' Two TCS figures kept side by side: the total collected and the total claimed. Their relation
    ''' to the grid's TaxCollected and TCSClaim columns is set by the code that fills them.
    ''' </summary>
    Friend WithEvents txtTotalTCSClaimed As System.Windows.Forms.TextBox
    Friend WithEvents Label101 As System.Windows.Forms.Label
    Friend WithEvents txtTotalTCS As System.Windows.Forms.TextBox
    Friend WithEvents Label100 As System.Windows.Forms.Label
    ''' <summary>
    ''' The TCS grid and its sheet. The sheet's cells are addressed by the enmITR1TCS positions
    ''' declared at the end of this class.
    ''' </summary>
    Friend WithEvents sprTCS As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprTCS_Sheet1 As FarPoint.Win.Spread.SheetView
    ''' <summary>
    ''' Asset and liability boxes: land, building, cash in hand, jewellery, vehicles, a total asset
    ''' figure and a liability figure.
    ''' </summary>
    Friend WithEvents txtAssetLiability As System.Windows.Forms.TextBox
    Friend WithEvents Label135 As System.Windows.Forms.Label
    Friend WithEvents txtTotalAsset As System.Windows.Forms.TextBox
    Friend WithEvents Label134 As System.Windows.Forms.Label
    Friend WithEvents txtVehicles As System.Windows.Forms.TextBox
    Friend WithEvents Label133 As System.Windows.Forms.Label
    Friend WithEvents txtJewellery As System.Windows.Forms.TextBox
    Friend WithEvents Label132 As System.Windows.Forms.Label
    Friend WithEvents txtCashInHand As System.Windows.Forms.TextBox
    Friend WithEvents Label131 As System.Windows.Forms.Label
    Friend WithEvents Label130 As System.Windows.Forms.Label
    Friend WithEvents txtBuilding As System.Windows.Forms.TextBox
    Friend WithEvents txtLand As System.Windows.Forms.TextBox
    Friend WithEvents Label129 As System.Windows.Forms.Label
    Friend WithEvents Label128 As System.Windows.Forms.Label
    Friend WithEvents Label127 As System.Windows.Forms.Label
    Friend WithEvents Label126 As System.Windows.Forms.Label
    Friend WithEvents Label125 As System.Windows.Forms.Label
    Friend WithEvents Label102 As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStripTCS As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DeleteRowToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PreviewPrintSheetToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' A Dim at class level declares a private instance field. These two therefore keep their
    ''' values across every method call on the same form instance.
    ''' </summary>
    Dim strTickPath As String
    ''' <summary>
    ''' Holds an iTextSharp image object for PDF output. It is typed with its full namespace.
    ''' </summary>
    Dim img As iTextSharp.text.Image

    ' Grid columns of the bank-account, tax-paid, TDS and TCS sheets.
    Private Enum enmITR1BankAccounts
        ''' <summary>
        ''' Members are zero-based column indices. An enum widens implicitly to Integer, so a member
        ''' can be passed straight where a Spread call expects a column number.
        ''' </summary>
        Id = 0
        IFSCCode = 1
        BankName = 2
        JointHolderName = 3
        AccountNo = 4
        AccountBalance = 5
        AccountType = 6
        ''' <summary>
        ''' The highest index is 7, so the bank-account sheet must have at least eight columns.
        ''' Otherwise, addressing TransferRefund goes past the last column.
        ''' </summary>
        TransferRefund = 7
    End Enum
    ' The bank-account, taxes-paid, TDS and TCS sheets hold the record's ID first (a hidden column),
    ' where the loads put it and as the printed schedules, totals and row deletes read them.
    Private Enum enmITR1TaxesPaidIT
        ''' <summary>
        ''' The taxes-paid sheet runs from index 0 to TaxPaid at 5, which makes six columns.
        ''' </summary>
        Id = 0
        ITNatureOfPayment = 1
        BSRCode = 2
        DateOfDeposit = 3
        ChallanNo = 4
        TaxPaid = 5
    End Enum
    ''' <summary>
    ''' The salary TDS sheet needs five columns, indices 0 through 4. TaxDeducted at 4 is the last.
    ''' </summary>
    Private Enum enmITR1TDS1DeductedBySalary
        Id = 0
        TAN = 1
        EmployerName = 2
        GrossSalary = 3
        TaxDeducted = 4
    End Enum
    ''' <summary>
    ''' This layout has eight positions. Besides the deducted amount, it records the year deducted,
    ''' the claimed part and a spouse amount.
    ''' </summary>
    Private Enum enmITR1TDS2OnOther
        Id = 0
        TAN = 1
        DeductorName = 2
        CertNo = 3
        DeductedYear = 4
        TaxDeducted = 5
        ''' <summary>
        ''' TDSClaim and SpouseAmt follow TaxDeducted, so one row can record both the amount
        ''' deducted and its split between claim and spouse.
        ''' </summary>
        TDSClaim = 6
        SpouseAmt = 7
    End Enum
    ''' <summary>
    ''' The TCS sheet uses six positions, 0 through 5. It mirrors the TDS-on-other layout without
    ''' the certificate and year columns.
    ''' </summary>
    Private Enum enmITR1TCS
        Id = 0
        TAN = 1
        CollectorName = 2
        TaxCollected = 3
        ''' <summary>
        ''' TCSClaim and SpouseAmt sit after TaxCollected in the same way that TDSClaim and
        ''' SpouseAmt follow TaxDeducted in enmITR1TDS2OnOther.
        ''' </summary>
        TCSClaim = 4
        SpouseAmt = 5
    End Enum
End Class
