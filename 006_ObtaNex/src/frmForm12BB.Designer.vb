<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmForm12BB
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim NumberCellType1 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim ComboBoxCellType1 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim NumberCellType2 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim NumberCellType3 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType8 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim NumberCellType4 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Dim TextCellType9 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType10 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType11 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim NumberCellType5 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Dim TextCellType12 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType13 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType14 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim NumberCellType6 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Dim TextCellType15 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim NumberCellType7 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Dim TextCellType16 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType17 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim ComboBoxCellType2 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim TextCellType18 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim NumberCellType8 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Dim TextCellType19 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType20 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim ComboBoxCellType3 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim TextCellType21 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim NumberCellType9 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Dim TextCellType22 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType23 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim ComboBoxCellType4 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim TextCellType24 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim NumberCellType10 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Dim TextCellType25 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType26 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim ComboBoxCellType5 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim TextCellType27 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim NumberCellType11 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Dim ButtonCellType1 As FarPoint.Win.Spread.CellType.ButtonCellType = New FarPoint.Win.Spread.CellType.ButtonCellType
        Dim NumberCellType12 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Dim ButtonCellType2 As FarPoint.Win.Spread.CellType.ButtonCellType = New FarPoint.Win.Spread.CellType.ButtonCellType
        Dim TextCellType28 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType29 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType30 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim MaskCellType1 As FarPoint.Win.Spread.CellType.MaskCellType = New FarPoint.Win.Spread.CellType.MaskCellType
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim DateTimeCellType1 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmForm12BB))
        Me.sprEmployee = New FarPoint.Win.Spread.FpSpread
        Me.sprEmployee_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.lblAssesseeNo = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.sprImport = New FarPoint.Win.Spread.FpSpread
        Me.sprImport_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.lblFY = New System.Windows.Forms.Label
        Me.lbl_FormType = New System.Windows.Forms.Label
        Me.cboPANList = New System.Windows.Forms.ComboBox
        Me.Label66 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lnkDownloadTemplate = New System.Windows.Forms.LinkLabel
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnImportExcel = New System.Windows.Forms.Button
        Me.btnExportCertificate = New System.Windows.Forms.Button
        Me.btnPreview = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        CType(Me.sprEmployee, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprEmployee_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprImport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprImport_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'sprEmployee
        '
        Me.sprEmployee.About = "3.0.2004.2005"
        Me.sprEmployee.AccessibleDescription = "sprEmployee, Sheet1, Row 0, Column 0, "
        Me.sprEmployee.BackColor = System.Drawing.Color.Transparent
        Me.sprEmployee.ClipboardOptions = FarPoint.Win.Spread.ClipboardOptions.NoHeaders
        Me.sprEmployee.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprEmployee.EditModeReplace = True
        Me.sprEmployee.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprEmployee.Location = New System.Drawing.Point(0, 0)
        Me.sprEmployee.Name = "sprEmployee"
        Me.sprEmployee.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprEmployee.RowSplitBoxAlignment = FarPoint.Win.Spread.SplitBoxAlignment.Near
        Me.sprEmployee.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both
        Me.sprEmployee.ScrollTipPolicy = FarPoint.Win.Spread.ScrollTipPolicy.HorizontalAndVertical
        Me.sprEmployee.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprEmployee_Sheet1})
        Me.sprEmployee.Size = New System.Drawing.Size(1268, 418)
        Me.sprEmployee.TabIndex = 1
        Me.sprEmployee.TabStripRatio = 0.490035169988277R
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprEmployee.TextTipAppearance = TipAppearance1
        Me.sprEmployee.VisualStyles = FarPoint.Win.VisualStyles.Off
        '
        'sprEmployee_Sheet1
        '
        Me.sprEmployee_Sheet1.Reset()
        Me.sprEmployee_Sheet1.SheetName = "Sheet1"
        Me.sprEmployee_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprEmployee_Sheet1.ColumnCount = 50
        Me.sprEmployee_Sheet1.ColumnHeader.RowCount = 3
        Me.sprEmployee_Sheet1.RowCount = 3
        Me.sprEmployee_Sheet1.Cells.Get(0, 3).Value = ""
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(0, 0).RowSpan = 3
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "ID"
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(0, 1).RowSpan = 2
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Employee Name"
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(0, 2).RowSpan = 2
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Employee Address"
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(0, 3).RowSpan = 2
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Employee PAN"
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(0, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(0, 4).ColumnSpan = 16
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "House Rent Allowance"
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Last Deductee Ref No"
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "Last PAN of Deductee"
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "PAN of Deductee"
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(0, 20).ColumnSpan = 2
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(0, 20).RowSpan = 2
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(0, 20).Value = "Leave Travel Consation"
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(0, 22).ColumnSpan = 20
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(0, 22).Value = "Deduction of interest on borrowing"
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(0, 23).Value = "Date of Payment / Credit"
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(0, 24).Value = "Amount paid/credited"
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(0, 42).ColumnSpan = 4
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(0, 42).Value = "Deduction under chapter VIA"
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(0, 46).RowSpan = 2
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(0, 46).Value = "Son/Daughter Of"
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(0, 47).RowSpan = 2
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(0, 47).Value = "Designation"
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(0, 48).RowSpan = 2
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(0, 48).Value = "City"
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(0, 49).RowSpan = 2
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(0, 49).Value = "Date Of Declaration"
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(1, 0).Value = " "
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(1, 1).Value = " "
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(1, 3).Value = "413"
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(1, 4).ColumnSpan = 4
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(1, 4).Value = "Landlord1"
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(1, 8).ColumnSpan = 4
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(1, 8).Value = "Landlord2"
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(1, 12).ColumnSpan = 4
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(1, 12).Value = "Landord3"
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(1, 16).ColumnSpan = 4
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(1, 16).Value = "Landlord4"
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(1, 17).Value = "Name of the landlord"
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(1, 21).Value = "416"
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(1, 22).ColumnSpan = 5
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(1, 22).Value = "Lender1"
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(1, 27).ColumnSpan = 5
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(1, 27).Value = "Lender2"
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(1, 32).ColumnSpan = 5
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(1, 32).Value = "Lender3"
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(1, 37).ColumnSpan = 5
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(1, 37).Value = "Lender4"
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(1, 42).ColumnSpan = 2
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(1, 42).Value = "(A) Section 80C,80CCC and 80CCD"
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(1, 44).ColumnSpan = 2
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(1, 44).Value = "(B) Other sections (e.g. 80E, 80G, 80TTA, etc.) under Chapter VI-A."
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(1, 46).Value = "422"
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(1, 47).Value = "423"
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(1, 48).Value = "424"
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(2, 1).Value = " "
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(2, 2).Value = " "
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(2, 3).Value = " "
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(2, 4).Value = "Rent Paid to the landlord"
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(2, 5).Value = "Name of the landlord"
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(2, 6).Value = "Address of the landlord"
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(2, 7).Value = "Permanent account number of the landlord"
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(2, 8).Value = "Rent Paid to the landlord"
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(2, 9).Value = "Name of the landlord"
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(2, 10).Value = "Address of the landlord"
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(2, 11).Value = "Permanent account number of the landlord"
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(2, 12).Value = "Rent Paid to the landlord"
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(2, 13).Value = "Name of the landlord"
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(2, 14).Value = "Address of the landlord"
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(2, 15).Value = "Permanent account number of the landlord"
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(2, 16).Value = "Rent Paid to the landlord"
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(2, 17).Value = "Name of the landlord"
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(2, 18).Value = "Address of the landlord"
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(2, 19).Value = "Permanent account number of the landlord"
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(2, 20).Value = "Amount"
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(2, 21).Value = "Evidence/Particulars"
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(2, 22).Value = "Interest payable/paid to the lender"
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(2, 23).Value = "Name of the lender"
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(2, 24).Value = "Address of the lender"
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(2, 25).Value = "Category"
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(2, 26).Value = "Permanent account number of the lender"
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(2, 27).Value = "Interest payable/paid to the lender"
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(2, 28).Value = "Name of the lender"
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(2, 29).Value = "Address of the lender"
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(2, 30).Value = "Category"
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(2, 31).Value = "Permanent account number of the lender"
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(2, 32).Value = "Interest payable/paid to the lender"
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(2, 33).Value = "Name of the lender"
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(2, 34).Value = "Address of the lender"
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(2, 35).Value = "Category"
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(2, 36).Value = "Permanent account number of the lender"
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(2, 37).Value = "Interest payable/paid to the lender"
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(2, 38).Value = "Name of the lender"
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(2, 39).Value = "Address of the lender"
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(2, 40).Value = "Category"
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(2, 41).Value = "Permanent account number of the lender"
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(2, 42).Value = "Amount"
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(2, 43).Value = "Details"
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(2, 44).Value = "Amount"
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(2, 45).Value = "Details"
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(2, 46).Value = " "
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(2, 47).Value = " "
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(2, 48).Value = " "
        Me.sprEmployee_Sheet1.ColumnHeader.Cells.Get(2, 49).Value = " "
        Me.sprEmployee_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprEmployee_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprEmployee_Sheet1.ColumnHeader.Rows.Get(0).Height = 31.0!
        Me.sprEmployee_Sheet1.ColumnHeader.Rows.Get(1).Height = 41.0!
        Me.sprEmployee_Sheet1.ColumnHeader.Rows.Get(2).Height = 55.0!
        Me.sprEmployee_Sheet1.Columns.Get(0).AllowAutoFilter = True
        Me.sprEmployee_Sheet1.Columns.Get(0).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        NumberCellType1.MaximumValue = 99999999999.99R
        NumberCellType1.MinimumValue = -9999999999.99R
        Me.sprEmployee_Sheet1.Columns.Get(0).CellType = NumberCellType1
        Me.sprEmployee_Sheet1.Columns.Get(0).Locked = True
        Me.sprEmployee_Sheet1.Columns.Get(0).Tag = "1"
        Me.sprEmployee_Sheet1.Columns.Get(0).Visible = False
        Me.sprEmployee_Sheet1.Columns.Get(0).Width = 93.0!
        Me.sprEmployee_Sheet1.Columns.Get(1).AllowAutoFilter = True
        TextCellType1.MaxLength = 10000
        Me.sprEmployee_Sheet1.Columns.Get(1).CellType = TextCellType1
        Me.sprEmployee_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprEmployee_Sheet1.Columns.Get(1).Label = " "
        Me.sprEmployee_Sheet1.Columns.Get(1).Locked = False
        Me.sprEmployee_Sheet1.Columns.Get(1).Width = 164.0!
        TextCellType2.MaxLength = 10000
        Me.sprEmployee_Sheet1.Columns.Get(2).CellType = TextCellType2
        Me.sprEmployee_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprEmployee_Sheet1.Columns.Get(2).Label = " "
        Me.sprEmployee_Sheet1.Columns.Get(2).Width = 159.0!
        Me.sprEmployee_Sheet1.Columns.Get(3).AllowAutoFilter = True
        ComboBoxCellType1.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType1.Editable = True
        Me.sprEmployee_Sheet1.Columns.Get(3).CellType = ComboBoxCellType1
        Me.sprEmployee_Sheet1.Columns.Get(3).Label = " "
        Me.sprEmployee_Sheet1.Columns.Get(3).Width = 124.0!
        Me.sprEmployee_Sheet1.Columns.Get(4).AllowAutoFilter = True
        NumberCellType2.DecimalPlaces = 0
        NumberCellType2.MaximumValue = 10000000000.0R
        NumberCellType2.MinimumValue = -1000000000.0R
        Me.sprEmployee_Sheet1.Columns.Get(4).CellType = NumberCellType2
        Me.sprEmployee_Sheet1.Columns.Get(4).Label = "Rent Paid to the landlord"
        Me.sprEmployee_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprEmployee_Sheet1.Columns.Get(4).Width = 90.0!
        Me.sprEmployee_Sheet1.Columns.Get(5).AllowAutoFilter = True
        Me.sprEmployee_Sheet1.Columns.Get(5).BackColor = System.Drawing.Color.White
        TextCellType3.MaxLength = 10000
        Me.sprEmployee_Sheet1.Columns.Get(5).CellType = TextCellType3
        Me.sprEmployee_Sheet1.Columns.Get(5).Label = "Name of the landlord"
        Me.sprEmployee_Sheet1.Columns.Get(5).Locked = False
        Me.sprEmployee_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprEmployee_Sheet1.Columns.Get(5).Width = 156.0!
        Me.sprEmployee_Sheet1.Columns.Get(6).AllowAutoFilter = True
        Me.sprEmployee_Sheet1.Columns.Get(6).BackColor = System.Drawing.Color.White
        TextCellType4.MaxLength = 10000
        Me.sprEmployee_Sheet1.Columns.Get(6).CellType = TextCellType4
        Me.sprEmployee_Sheet1.Columns.Get(6).Label = "Address of the landlord"
        Me.sprEmployee_Sheet1.Columns.Get(6).Locked = False
        Me.sprEmployee_Sheet1.Columns.Get(6).Width = 147.0!
        Me.sprEmployee_Sheet1.Columns.Get(7).AllowAutoFilter = True
        TextCellType5.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        TextCellType5.MaxLength = 10
        Me.sprEmployee_Sheet1.Columns.Get(7).CellType = TextCellType5
        Me.sprEmployee_Sheet1.Columns.Get(7).Label = "Permanent account number of the landlord"
        Me.sprEmployee_Sheet1.Columns.Get(7).Width = 114.0!
        NumberCellType3.DecimalPlaces = 0
        NumberCellType3.MaximumValue = 1000000000000.0R
        NumberCellType3.MinimumValue = -100000000000.0R
        Me.sprEmployee_Sheet1.Columns.Get(8).CellType = NumberCellType3
        Me.sprEmployee_Sheet1.Columns.Get(8).Label = "Rent Paid to the landlord"
        Me.sprEmployee_Sheet1.Columns.Get(8).Width = 81.0!
        Me.sprEmployee_Sheet1.Columns.Get(9).AllowAutoFilter = True
        Me.sprEmployee_Sheet1.Columns.Get(9).CellType = TextCellType6
        Me.sprEmployee_Sheet1.Columns.Get(9).Label = "Name of the landlord"
        Me.sprEmployee_Sheet1.Columns.Get(9).Width = 153.0!
        Me.sprEmployee_Sheet1.Columns.Get(10).CellType = TextCellType7
        Me.sprEmployee_Sheet1.Columns.Get(10).Label = "Address of the landlord"
        Me.sprEmployee_Sheet1.Columns.Get(10).Width = 131.0!
        Me.sprEmployee_Sheet1.Columns.Get(11).AllowAutoFilter = True
        TextCellType8.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        TextCellType8.MaxLength = 10
        Me.sprEmployee_Sheet1.Columns.Get(11).CellType = TextCellType8
        Me.sprEmployee_Sheet1.Columns.Get(11).Label = "Permanent account number of the landlord"
        Me.sprEmployee_Sheet1.Columns.Get(11).Width = 114.0!
        NumberCellType4.DecimalPlaces = 0
        NumberCellType4.MaximumValue = 100000000000.0R
        NumberCellType4.MinimumValue = -10000000000.0R
        Me.sprEmployee_Sheet1.Columns.Get(12).CellType = NumberCellType4
        Me.sprEmployee_Sheet1.Columns.Get(12).Label = "Rent Paid to the landlord"
        Me.sprEmployee_Sheet1.Columns.Get(12).Width = 90.0!
        Me.sprEmployee_Sheet1.Columns.Get(13).AllowAutoFilter = True
        Me.sprEmployee_Sheet1.Columns.Get(13).CellType = TextCellType9
        Me.sprEmployee_Sheet1.Columns.Get(13).Label = "Name of the landlord"
        Me.sprEmployee_Sheet1.Columns.Get(13).Width = 144.0!
        Me.sprEmployee_Sheet1.Columns.Get(14).CellType = TextCellType10
        Me.sprEmployee_Sheet1.Columns.Get(14).Label = "Address of the landlord"
        Me.sprEmployee_Sheet1.Columns.Get(14).Width = 185.0!
        Me.sprEmployee_Sheet1.Columns.Get(15).AllowAutoFilter = True
        TextCellType11.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        TextCellType11.MaxLength = 10
        Me.sprEmployee_Sheet1.Columns.Get(15).CellType = TextCellType11
        Me.sprEmployee_Sheet1.Columns.Get(15).Label = "Permanent account number of the landlord"
        Me.sprEmployee_Sheet1.Columns.Get(15).Width = 119.0!
        NumberCellType5.DecimalPlaces = 0
        NumberCellType5.MaximumValue = 100000000000.0R
        NumberCellType5.MinimumValue = -10000000000.0R
        Me.sprEmployee_Sheet1.Columns.Get(16).CellType = NumberCellType5
        Me.sprEmployee_Sheet1.Columns.Get(16).Label = "Rent Paid to the landlord"
        Me.sprEmployee_Sheet1.Columns.Get(16).Width = 101.0!
        Me.sprEmployee_Sheet1.Columns.Get(17).AllowAutoFilter = True
        Me.sprEmployee_Sheet1.Columns.Get(17).CellType = TextCellType12
        Me.sprEmployee_Sheet1.Columns.Get(17).Label = "Name of the landlord"
        Me.sprEmployee_Sheet1.Columns.Get(17).Width = 182.0!
        Me.sprEmployee_Sheet1.Columns.Get(18).CellType = TextCellType13
        Me.sprEmployee_Sheet1.Columns.Get(18).Label = "Address of the landlord"
        Me.sprEmployee_Sheet1.Columns.Get(18).Width = 157.0!
        Me.sprEmployee_Sheet1.Columns.Get(19).AllowAutoFilter = True
        TextCellType14.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        TextCellType14.MaxLength = 10
        Me.sprEmployee_Sheet1.Columns.Get(19).CellType = TextCellType14
        Me.sprEmployee_Sheet1.Columns.Get(19).Label = "Permanent account number of the landlord"
        Me.sprEmployee_Sheet1.Columns.Get(19).Width = 119.0!
        NumberCellType6.DecimalPlaces = 0
        NumberCellType6.MaximumValue = 10000000000000.0R
        NumberCellType6.MinimumValue = -100000000000.0R
        Me.sprEmployee_Sheet1.Columns.Get(20).CellType = NumberCellType6
        Me.sprEmployee_Sheet1.Columns.Get(20).Label = "Amount"
        Me.sprEmployee_Sheet1.Columns.Get(20).Locked = False
        Me.sprEmployee_Sheet1.Columns.Get(20).Width = 98.0!
        Me.sprEmployee_Sheet1.Columns.Get(21).AllowAutoFilter = True
        Me.sprEmployee_Sheet1.Columns.Get(21).CellType = TextCellType15
        Me.sprEmployee_Sheet1.Columns.Get(21).Label = "Evidence/Particulars"
        Me.sprEmployee_Sheet1.Columns.Get(21).Locked = False
        Me.sprEmployee_Sheet1.Columns.Get(21).Width = 176.0!
        NumberCellType7.DecimalPlaces = 0
        NumberCellType7.MaximumValue = 1000000000000.0R
        NumberCellType7.MinimumValue = -100000000000.0R
        Me.sprEmployee_Sheet1.Columns.Get(22).CellType = NumberCellType7
        Me.sprEmployee_Sheet1.Columns.Get(22).Label = "Interest payable/paid to the lender"
        Me.sprEmployee_Sheet1.Columns.Get(22).Width = 93.0!
        Me.sprEmployee_Sheet1.Columns.Get(23).AllowAutoFilter = True
        TextCellType16.MaxLength = 10000
        Me.sprEmployee_Sheet1.Columns.Get(23).CellType = TextCellType16
        Me.sprEmployee_Sheet1.Columns.Get(23).Label = "Name of the lender"
        Me.sprEmployee_Sheet1.Columns.Get(23).Locked = False
        Me.sprEmployee_Sheet1.Columns.Get(23).Width = 178.0!
        TextCellType17.MaxLength = 10000
        Me.sprEmployee_Sheet1.Columns.Get(24).CellType = TextCellType17
        Me.sprEmployee_Sheet1.Columns.Get(24).Label = "Address of the lender"
        Me.sprEmployee_Sheet1.Columns.Get(24).Width = 165.0!
        Me.sprEmployee_Sheet1.Columns.Get(25).AllowAutoFilter = True
        ComboBoxCellType2.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType2.Items = New String() {"Financial Institutions", "Employers", "Others"}
        ComboBoxCellType2.ListWidth = 0
        Me.sprEmployee_Sheet1.Columns.Get(25).CellType = ComboBoxCellType2
        Me.sprEmployee_Sheet1.Columns.Get(25).Label = "Category"
        Me.sprEmployee_Sheet1.Columns.Get(25).Width = 84.0!
        Me.sprEmployee_Sheet1.Columns.Get(26).AllowAutoFilter = True
        TextCellType18.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        TextCellType18.MaxLength = 10
        Me.sprEmployee_Sheet1.Columns.Get(26).CellType = TextCellType18
        Me.sprEmployee_Sheet1.Columns.Get(26).Label = "Permanent account number of the lender"
        Me.sprEmployee_Sheet1.Columns.Get(26).Width = 127.0!
        NumberCellType8.DecimalPlaces = 0
        NumberCellType8.MaximumValue = 100000000000.0R
        NumberCellType8.MinimumValue = -10000000000.0R
        Me.sprEmployee_Sheet1.Columns.Get(27).CellType = NumberCellType8
        Me.sprEmployee_Sheet1.Columns.Get(27).Label = "Interest payable/paid to the lender"
        Me.sprEmployee_Sheet1.Columns.Get(27).Width = 94.0!
        Me.sprEmployee_Sheet1.Columns.Get(28).AllowAutoFilter = True
        Me.sprEmployee_Sheet1.Columns.Get(28).CellType = TextCellType19
        Me.sprEmployee_Sheet1.Columns.Get(28).Label = "Name of the lender"
        Me.sprEmployee_Sheet1.Columns.Get(28).Width = 161.0!
        Me.sprEmployee_Sheet1.Columns.Get(29).CellType = TextCellType20
        Me.sprEmployee_Sheet1.Columns.Get(29).Label = "Address of the lender"
        Me.sprEmployee_Sheet1.Columns.Get(29).Locked = False
        Me.sprEmployee_Sheet1.Columns.Get(29).Width = 171.0!
        Me.sprEmployee_Sheet1.Columns.Get(30).AllowAutoFilter = True
        ComboBoxCellType3.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType3.Items = New String() {"Financial Institutions", "Employers", "Others"}
        ComboBoxCellType3.ListWidth = 0
        Me.sprEmployee_Sheet1.Columns.Get(30).CellType = ComboBoxCellType3
        Me.sprEmployee_Sheet1.Columns.Get(30).Label = "Category"
        Me.sprEmployee_Sheet1.Columns.Get(30).Width = 100.0!
        Me.sprEmployee_Sheet1.Columns.Get(31).AllowAutoFilter = True
        TextCellType21.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        TextCellType21.MaxLength = 10
        Me.sprEmployee_Sheet1.Columns.Get(31).CellType = TextCellType21
        Me.sprEmployee_Sheet1.Columns.Get(31).Label = "Permanent account number of the lender"
        Me.sprEmployee_Sheet1.Columns.Get(31).Width = 122.0!
        NumberCellType9.DecimalPlaces = 0
        NumberCellType9.MaximumValue = 100000000000.0R
        NumberCellType9.MinimumValue = -10000000000.0R
        Me.sprEmployee_Sheet1.Columns.Get(32).CellType = NumberCellType9
        Me.sprEmployee_Sheet1.Columns.Get(32).Label = "Interest payable/paid to the lender"
        Me.sprEmployee_Sheet1.Columns.Get(32).Width = 92.0!
        Me.sprEmployee_Sheet1.Columns.Get(33).AllowAutoFilter = True
        Me.sprEmployee_Sheet1.Columns.Get(33).CellType = TextCellType22
        Me.sprEmployee_Sheet1.Columns.Get(33).Label = "Name of the lender"
        Me.sprEmployee_Sheet1.Columns.Get(33).Width = 192.0!
        Me.sprEmployee_Sheet1.Columns.Get(34).CellType = TextCellType23
        Me.sprEmployee_Sheet1.Columns.Get(34).Label = "Address of the lender"
        Me.sprEmployee_Sheet1.Columns.Get(34).Width = 193.0!
        Me.sprEmployee_Sheet1.Columns.Get(35).AllowAutoFilter = True
        ComboBoxCellType4.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType4.Items = New String() {"Financial Institutions", "Employers", "Others"}
        ComboBoxCellType4.ListWidth = 0
        Me.sprEmployee_Sheet1.Columns.Get(35).CellType = ComboBoxCellType4
        Me.sprEmployee_Sheet1.Columns.Get(35).Label = "Category"
        Me.sprEmployee_Sheet1.Columns.Get(35).Width = 117.0!
        Me.sprEmployee_Sheet1.Columns.Get(36).AllowAutoFilter = True
        TextCellType24.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        TextCellType24.MaxLength = 10
        Me.sprEmployee_Sheet1.Columns.Get(36).CellType = TextCellType24
        Me.sprEmployee_Sheet1.Columns.Get(36).Label = "Permanent account number of the lender"
        Me.sprEmployee_Sheet1.Columns.Get(36).Width = 119.0!
        NumberCellType10.DecimalPlaces = 0
        NumberCellType10.MaximumValue = 100000000000.0R
        NumberCellType10.MinimumValue = -10000000000.0R
        Me.sprEmployee_Sheet1.Columns.Get(37).CellType = NumberCellType10
        Me.sprEmployee_Sheet1.Columns.Get(37).Label = "Interest payable/paid to the lender"
        Me.sprEmployee_Sheet1.Columns.Get(37).Width = 103.0!
        Me.sprEmployee_Sheet1.Columns.Get(38).AllowAutoFilter = True
        Me.sprEmployee_Sheet1.Columns.Get(38).CellType = TextCellType25
        Me.sprEmployee_Sheet1.Columns.Get(38).Label = "Name of the lender"
        Me.sprEmployee_Sheet1.Columns.Get(38).Width = 151.0!
        Me.sprEmployee_Sheet1.Columns.Get(39).CellType = TextCellType26
        Me.sprEmployee_Sheet1.Columns.Get(39).Label = "Address of the lender"
        Me.sprEmployee_Sheet1.Columns.Get(39).Width = 151.0!
        Me.sprEmployee_Sheet1.Columns.Get(40).AllowAutoFilter = True
        ComboBoxCellType5.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType5.Items = New String() {"Financial Institutions", "Employers", "Others"}
        ComboBoxCellType5.ListWidth = 0
        Me.sprEmployee_Sheet1.Columns.Get(40).CellType = ComboBoxCellType5
        Me.sprEmployee_Sheet1.Columns.Get(40).Label = "Category"
        Me.sprEmployee_Sheet1.Columns.Get(40).Width = 112.0!
        Me.sprEmployee_Sheet1.Columns.Get(41).AllowAutoFilter = True
        TextCellType27.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        TextCellType27.MaxLength = 10
        Me.sprEmployee_Sheet1.Columns.Get(41).CellType = TextCellType27
        Me.sprEmployee_Sheet1.Columns.Get(41).Label = "Permanent account number of the lender"
        Me.sprEmployee_Sheet1.Columns.Get(41).Width = 118.0!
        NumberCellType11.DecimalPlaces = 0
        NumberCellType11.MaximumValue = 1000000000000.0R
        NumberCellType11.MinimumValue = -100000000000.0R
        Me.sprEmployee_Sheet1.Columns.Get(42).CellType = NumberCellType11
        Me.sprEmployee_Sheet1.Columns.Get(42).Label = "Amount"
        Me.sprEmployee_Sheet1.Columns.Get(42).Width = 95.0!
        ButtonCellType1.ButtonColor2 = System.Drawing.SystemColors.ButtonFace
        ButtonCellType1.Text = "Details"
        Me.sprEmployee_Sheet1.Columns.Get(43).CellType = ButtonCellType1
        Me.sprEmployee_Sheet1.Columns.Get(43).Label = "Details"
        NumberCellType12.DecimalPlaces = 0
        NumberCellType12.MaximumValue = 1000000000000.0R
        NumberCellType12.MinimumValue = -100000000000.0R
        Me.sprEmployee_Sheet1.Columns.Get(44).CellType = NumberCellType12
        Me.sprEmployee_Sheet1.Columns.Get(44).Label = "Amount"
        Me.sprEmployee_Sheet1.Columns.Get(44).Width = 79.0!
        ButtonCellType2.ButtonColor2 = System.Drawing.SystemColors.ButtonFace
        ButtonCellType2.Text = "Details"
        Me.sprEmployee_Sheet1.Columns.Get(45).CellType = ButtonCellType2
        Me.sprEmployee_Sheet1.Columns.Get(45).Label = "Details"
        Me.sprEmployee_Sheet1.Columns.Get(45).Width = 104.0!
        Me.sprEmployee_Sheet1.Columns.Get(46).AllowAutoFilter = True
        TextCellType28.MaxLength = 100000
        Me.sprEmployee_Sheet1.Columns.Get(46).CellType = TextCellType28
        Me.sprEmployee_Sheet1.Columns.Get(46).Label = " "
        Me.sprEmployee_Sheet1.Columns.Get(46).Width = 134.0!
        Me.sprEmployee_Sheet1.Columns.Get(47).AllowAutoFilter = True
        TextCellType29.MaxLength = 10000
        Me.sprEmployee_Sheet1.Columns.Get(47).CellType = TextCellType29
        Me.sprEmployee_Sheet1.Columns.Get(47).Label = " "
        Me.sprEmployee_Sheet1.Columns.Get(47).Width = 126.0!
        Me.sprEmployee_Sheet1.Columns.Get(48).AllowAutoFilter = True
        Me.sprEmployee_Sheet1.Columns.Get(48).CellType = TextCellType30
        Me.sprEmployee_Sheet1.Columns.Get(48).Label = " "
        Me.sprEmployee_Sheet1.Columns.Get(48).Width = 123.0!
        Me.sprEmployee_Sheet1.Columns.Get(49).AllowAutoFilter = True
        MaskCellType1.CustomMaskCharacters = New String() {"", "", "", "", "", "", "", "", "", ""}
        MaskCellType1.Mask = "##/##/####"
        Me.sprEmployee_Sheet1.Columns.Get(49).CellType = MaskCellType1
        Me.sprEmployee_Sheet1.Columns.Get(49).Label = " "
        Me.sprEmployee_Sheet1.Columns.Get(49).Width = 114.0!
        Me.sprEmployee_Sheet1.DataAutoCellTypes = False
        Me.sprEmployee_Sheet1.DataAutoHeadings = False
        Me.sprEmployee_Sheet1.DataAutoSizeColumns = False
        Me.sprEmployee_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprEmployee_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprEmployee_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprEmployee_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprEmployee_Sheet1.Rows.Get(0).Height = 19.0!
        Me.sprEmployee_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprEmployee_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprEmployee_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'lblAssesseeNo
        '
        Me.lblAssesseeNo.AutoSize = True
        Me.lblAssesseeNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAssesseeNo.Location = New System.Drawing.Point(200, 9)
        Me.lblAssesseeNo.Name = "lblAssesseeNo"
        Me.lblAssesseeNo.Size = New System.Drawing.Size(35, 16)
        Me.lblAssesseeNo.TabIndex = 11
        Me.lblAssesseeNo.Text = "ANo"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(429, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(83, 16)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Form 12BB"
        Me.Label1.Visible = False
        '
        'sprImport
        '
        Me.sprImport.About = "3.0.2004.2005"
        Me.sprImport.AccessibleDescription = "sprImport, Sheet1, Row 0, Column 0, "
        Me.sprImport.BackColor = System.Drawing.Color.Transparent
        Me.sprImport.ClipboardOptions = FarPoint.Win.Spread.ClipboardOptions.NoHeaders
        Me.sprImport.EditModeReplace = True
        Me.sprImport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprImport.Location = New System.Drawing.Point(284, 6)
        Me.sprImport.Name = "sprImport"
        Me.sprImport.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprImport.RowSplitBoxAlignment = FarPoint.Win.Spread.SplitBoxAlignment.Near
        Me.sprImport.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both
        Me.sprImport.ScrollTipPolicy = FarPoint.Win.Spread.ScrollTipPolicy.HorizontalAndVertical
        Me.sprImport.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprImport_Sheet1})
        Me.sprImport.Size = New System.Drawing.Size(18, 18)
        Me.sprImport.TabIndex = 13
        Me.sprImport.TabStripRatio = 0.489451476793249R
        TipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprImport.TextTipAppearance = TipAppearance2
        Me.sprImport.Visible = False
        '
        'sprImport_Sheet1
        '
        Me.sprImport_Sheet1.Reset()
        Me.sprImport_Sheet1.SheetName = "Sheet1"
        Me.sprImport_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprImport_Sheet1.ColumnCount = 100
        Me.sprImport_Sheet1.RowCount = 100
        Me.sprImport_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "A"
        Me.sprImport_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprImport_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprImport_Sheet1.ColumnHeader.Rows.Get(0).Height = 31.0!
        Me.sprImport_Sheet1.Columns.Get(0).BackColor = System.Drawing.Color.White
        Me.sprImport_Sheet1.Columns.Get(0).Locked = False
        Me.sprImport_Sheet1.Columns.Get(0).Tag = "1"
        Me.sprImport_Sheet1.Columns.Get(0).Width = 59.0!
        DateTimeCellType1.Calendar = CType(resources.GetObject("DateTimeCellType1.Calendar"), System.Globalization.Calendar)
        DateTimeCellType1.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType1.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType1.DateDefault = New Date(2016, 6, 25, 12, 53, 6, 0)
        DateTimeCellType1.TimeDefault = New Date(2016, 6, 25, 12, 53, 6, 0)
        DateTimeCellType1.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprImport_Sheet1.Columns.Get(19).CellType = DateTimeCellType1
        Me.sprImport_Sheet1.DataAutoCellTypes = False
        Me.sprImport_Sheet1.DataAutoHeadings = False
        Me.sprImport_Sheet1.DataAutoSizeColumns = False
        Me.sprImport_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprImport_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprImport_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprImport_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprImport_Sheet1.Rows.Get(0).Height = 19.0!
        Me.sprImport_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprImport_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprImport_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        Me.sprImport.SetViewportLeftColumn(0, 0, 10)
        '
        'lblFY
        '
        Me.lblFY.AutoSize = True
        Me.lblFY.BackColor = System.Drawing.Color.Transparent
        Me.lblFY.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblFY.Location = New System.Drawing.Point(103, 11)
        Me.lblFY.Name = "lblFY"
        Me.lblFY.Size = New System.Drawing.Size(76, 15)
        Me.lblFY.TabIndex = 14
        Me.lblFY.Text = "2014-2015"
        '
        'lbl_FormType
        '
        Me.lbl_FormType.AutoSize = True
        Me.lbl_FormType.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_FormType.Location = New System.Drawing.Point(1082, 10)
        Me.lbl_FormType.Name = "lbl_FormType"
        Me.lbl_FormType.Size = New System.Drawing.Size(0, 16)
        Me.lbl_FormType.TabIndex = 15
        '
        'cboPANList
        '
        Me.cboPANList.FormattingEnabled = True
        Me.cboPANList.Items.AddRange(New Object() {"Deductee Master", "Assessee Index"})
        Me.cboPANList.Location = New System.Drawing.Point(134, 47)
        Me.cboPANList.Name = "cboPANList"
        Me.cboPANList.Size = New System.Drawing.Size(128, 21)
        Me.cboPANList.TabIndex = 17
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.BackColor = System.Drawing.Color.Transparent
        Me.Label66.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.Location = New System.Drawing.Point(3, 48)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(125, 15)
        Me.Label66.TabIndex = 16
        Me.Label66.Text = "Name - PAN List from"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lnkDownloadTemplate)
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Controls.Add(Me.btnImportExcel)
        Me.Panel1.Controls.Add(Me.btnExportCertificate)
        Me.Panel1.Controls.Add(Me.btnPreview)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.cboPANList)
        Me.Panel1.Controls.Add(Me.Label66)
        Me.Panel1.Controls.Add(Me.lblFY)
        Me.Panel1.Controls.Add(Me.sprImport)
        Me.Panel1.Controls.Add(Me.lblAssesseeNo)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1268, 94)
        Me.Panel1.TabIndex = 18
        '
        'lnkDownloadTemplate
        '
        Me.lnkDownloadTemplate.AutoSize = True
        Me.lnkDownloadTemplate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkDownloadTemplate.Location = New System.Drawing.Point(685, 47)
        Me.lnkDownloadTemplate.Name = "lnkDownloadTemplate"
        Me.lnkDownloadTemplate.Size = New System.Drawing.Size(135, 15)
        Me.lnkDownloadTemplate.TabIndex = 397
        Me.lnkDownloadTemplate.TabStop = True
        Me.lnkDownloadTemplate.Text = "Download Template"
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Image = CType(resources.GetObject("btnClose.Image"), System.Drawing.Image)
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClose.Location = New System.Drawing.Point(937, 5)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(79, 25)
        Me.btnClose.TabIndex = 396
        Me.btnClose.Text = "&Close      "
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'btnImportExcel
        '
        Me.btnImportExcel.BackColor = System.Drawing.Color.Transparent
        Me.btnImportExcel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnImportExcel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnImportExcel.Image = CType(resources.GetObject("btnImportExcel.Image"), System.Drawing.Image)
        Me.btnImportExcel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnImportExcel.Location = New System.Drawing.Point(741, 6)
        Me.btnImportExcel.Name = "btnImportExcel"
        Me.btnImportExcel.Size = New System.Drawing.Size(94, 25)
        Me.btnImportExcel.TabIndex = 395
        Me.btnImportExcel.Text = "Import Excel"
        Me.btnImportExcel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnImportExcel.UseVisualStyleBackColor = False
        '
        'btnExportCertificate
        '
        Me.btnExportCertificate.BackColor = System.Drawing.Color.Transparent
        Me.btnExportCertificate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnExportCertificate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExportCertificate.Image = CType(resources.GetObject("btnExportCertificate.Image"), System.Drawing.Image)
        Me.btnExportCertificate.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExportCertificate.Location = New System.Drawing.Point(839, 6)
        Me.btnExportCertificate.Name = "btnExportCertificate"
        Me.btnExportCertificate.Size = New System.Drawing.Size(94, 25)
        Me.btnExportCertificate.TabIndex = 394
        Me.btnExportCertificate.Text = "Export Sheet"
        Me.btnExportCertificate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnExportCertificate.UseVisualStyleBackColor = False
        '
        'btnPreview
        '
        Me.btnPreview.BackColor = System.Drawing.Color.Transparent
        Me.btnPreview.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPreview.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPreview.Image = CType(resources.GetObject("btnPreview.Image"), System.Drawing.Image)
        Me.btnPreview.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPreview.Location = New System.Drawing.Point(639, 6)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(98, 25)
        Me.btnPreview.TabIndex = 22
        Me.btnPreview.Text = "Bulk Preview"
        Me.btnPreview.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPreview.UseVisualStyleBackColor = False
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Transparent
        Me.btnSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Image = CType(resources.GetObject("btnSave.Image"), System.Drawing.Image)
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(570, 6)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(63, 25)
        Me.btnSave.TabIndex = 21
        Me.btnSave.Text = "&Save "
        Me.btnSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(281, 48)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(427, 35)
        Me.Label4.TabIndex = 20
        Me.Label4.Text = "Statement Showing Particulars of Claims by an Employee for Deduction of Tax unde" & _
            "r section 192"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(426, 26)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(86, 15)
        Me.Label3.TabIndex = 19
        Me.Label3.Text = "(See rule 26C)"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(3, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(94, 16)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "Financial Year"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.sprEmployee)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 94)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1268, 418)
        Me.Panel2.TabIndex = 19
        '
        'frmForm12BB
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1268, 512)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lbl_FormType)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmForm12BB"
        Me.Text = "Form 12BB - Statement Showing Particulars of Claims by an Employee for Deduc" & _
            "tion of Tax under section 192"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.sprEmployee, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprEmployee_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprImport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprImport_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents sprEmployee As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprEmployee_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents lblAssesseeNo As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents sprImport As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprImport_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents lblFY As System.Windows.Forms.Label
    Friend WithEvents lbl_FormType As System.Windows.Forms.Label
    Friend WithEvents cboPANList As System.Windows.Forms.ComboBox
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents btnExportCertificate As System.Windows.Forms.Button
    Friend WithEvents btnImportExcel As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents lnkDownloadTemplate As System.Windows.Forms.LinkLabel
End Class
