<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDeductionDetails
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
        Me.components = New System.ComponentModel.Container()
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim NumberCellType1 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim ComboBoxCellType1 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType2 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType3 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType4 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim NumberCellType5 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim ComboBoxCellType2 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType6 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDeductionDetails))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblReturnType = New System.Windows.Forms.Label()
        Me.lblAssesseeNo = New System.Windows.Forms.Label()
        Me.lblFY = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.lblHeading = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.grpDeduction = New System.Windows.Forms.GroupBox()
        Me.txtDeductionTotal = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.sprDeduction = New FarPoint.Win.Spread.FpSpread()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeleteRowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.sprDeduction_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.grpInvestment = New System.Windows.Forms.GroupBox()
        Me.txtInvestmentTotal = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.sprInvestment = New FarPoint.Win.Spread.FpSpread()
        Me.sprInvestment_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Panel1.SuspendLayout()
        Me.grpDeduction.SuspendLayout()
        CType(Me.sprDeduction, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.sprDeduction_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpInvestment.SuspendLayout()
        CType(Me.sprInvestment, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprInvestment_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.Controls.Add(Me.lblReturnType)
        Me.Panel1.Controls.Add(Me.lblAssesseeNo)
        Me.Panel1.Controls.Add(Me.lblFY)
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Controls.Add(Me.lblHeading)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.grpDeduction)
        Me.Panel1.Controls.Add(Me.grpInvestment)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(708, 372)
        Me.Panel1.TabIndex = 0
        '
        'lblReturnType
        '
        Me.lblReturnType.AutoSize = True
        Me.lblReturnType.Location = New System.Drawing.Point(18, 3)
        Me.lblReturnType.Name = "lblReturnType"
        Me.lblReturnType.Size = New System.Drawing.Size(42, 13)
        Me.lblReturnType.TabIndex = 10
        Me.lblReturnType.Text = "Original"
        Me.lblReturnType.Visible = False
        '
        'lblAssesseeNo
        '
        Me.lblAssesseeNo.AutoSize = True
        Me.lblAssesseeNo.Location = New System.Drawing.Point(602, 5)
        Me.lblAssesseeNo.Name = "lblAssesseeNo"
        Me.lblAssesseeNo.Size = New System.Drawing.Size(13, 13)
        Me.lblAssesseeNo.TabIndex = 9
        Me.lblAssesseeNo.Text = "1"
        Me.lblAssesseeNo.Visible = False
        '
        'lblFY
        '
        Me.lblFY.AutoSize = True
        Me.lblFY.Location = New System.Drawing.Point(527, 5)
        Me.lblFY.Name = "lblFY"
        Me.lblFY.Size = New System.Drawing.Size(58, 13)
        Me.lblFY.TabIndex = 8
        Me.lblFY.Text = "2014-2015"
        Me.lblFY.Visible = False
        '
        'btnClose
        '
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Location = New System.Drawing.Point(356, 334)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(59, 26)
        Me.btnClose.TabIndex = 7
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Location = New System.Drawing.Point(291, 334)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(59, 26)
        Me.btnSave.TabIndex = 6
        Me.btnSave.Text = "&Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'lblHeading
        '
        Me.lblHeading.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHeading.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblHeading.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeading.Location = New System.Drawing.Point(-1, 19)
        Me.lblHeading.Name = "lblHeading"
        Me.lblHeading.Size = New System.Drawing.Size(707, 22)
        Me.lblHeading.TabIndex = 1
        Me.lblHeading.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(708, 19)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Deduction Under Chapter VI-A"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'grpDeduction
        '
        Me.grpDeduction.Controls.Add(Me.txtDeductionTotal)
        Me.grpDeduction.Controls.Add(Me.Label3)
        Me.grpDeduction.Controls.Add(Me.sprDeduction)
        Me.grpDeduction.Location = New System.Drawing.Point(4, 40)
        Me.grpDeduction.Name = "grpDeduction"
        Me.grpDeduction.Size = New System.Drawing.Size(699, 284)
        Me.grpDeduction.TabIndex = 3
        Me.grpDeduction.TabStop = False
        '
        'txtDeductionTotal
        '
        Me.txtDeductionTotal.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtDeductionTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDeductionTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDeductionTotal.Location = New System.Drawing.Point(533, 258)
        Me.txtDeductionTotal.Name = "txtDeductionTotal"
        Me.txtDeductionTotal.ReadOnly = True
        Me.txtDeductionTotal.Size = New System.Drawing.Size(121, 20)
        Me.txtDeductionTotal.TabIndex = 6
        Me.txtDeductionTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 262)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(31, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Total"
        '
        'sprDeduction
        '
        Me.sprDeduction.About = "3.0.2004.2005"
        Me.sprDeduction.AccessibleDescription = "sprDeduction, Sheet1, Row 0, Column 0, "
        Me.sprDeduction.BackColor = System.Drawing.Color.Transparent
        Me.sprDeduction.ContextMenuStrip = Me.ContextMenuStrip1
        Me.sprDeduction.EditModeReplace = True
        Me.sprDeduction.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprDeduction.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprDeduction.Location = New System.Drawing.Point(6, 19)
        Me.sprDeduction.Name = "sprDeduction"
        Me.sprDeduction.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprDeduction.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprDeduction_Sheet1})
        Me.sprDeduction.Size = New System.Drawing.Size(656, 235)
        Me.sprDeduction.TabIndex = 4
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprDeduction.TextTipAppearance = TipAppearance1
        Me.sprDeduction.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprDeduction.VisualStyles = FarPoint.Win.VisualStyles.Off
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeleteRowToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(134, 26)
        '
        'DeleteRowToolStripMenuItem
        '
        Me.DeleteRowToolStripMenuItem.Name = "DeleteRowToolStripMenuItem"
        Me.DeleteRowToolStripMenuItem.Size = New System.Drawing.Size(133, 22)
        Me.DeleteRowToolStripMenuItem.Text = "Delete Row"
        '
        'sprDeduction_Sheet1
        '
        Me.sprDeduction_Sheet1.Reset()
        Me.sprDeduction_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprDeduction_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprDeduction_Sheet1.ColumnCount = 6
        Me.sprDeduction_Sheet1.RowCount = 5
        Me.sprDeduction_Sheet1.Cells.Get(0, 1).Value = ""
        Me.sprDeduction_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "ID"
        Me.sprDeduction_Sheet1.ColumnHeader.Cells.Get(0, 1).RowSpan = 2
        Me.sprDeduction_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Deduction For"
        Me.sprDeduction_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Section"
        Me.sprDeduction_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Gross Amount"
        Me.sprDeduction_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Qualifying Amount"
        Me.sprDeduction_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Deductible Amount"
        Me.sprDeduction_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprDeduction_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprDeduction_Sheet1.ColumnHeader.Rows.Get(0).Height = 34.0!
        NumberCellType1.DecimalPlaces = 0
        NumberCellType1.MaximumValue = 10000000.0R
        NumberCellType1.MinimumValue = 0.0R
        Me.sprDeduction_Sheet1.Columns.Get(0).CellType = NumberCellType1
        Me.sprDeduction_Sheet1.Columns.Get(0).Label = "ID"
        Me.sprDeduction_Sheet1.Columns.Get(0).Locked = True
        Me.sprDeduction_Sheet1.Columns.Get(0).Visible = False
        Me.sprDeduction_Sheet1.Columns.Get(1).AllowAutoFilter = True
        ComboBoxCellType1.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType1.Editable = True
        ComboBoxCellType1.Items = New String() {"Mediclaim Insurance Premium", "Maintenance & Treatment of Handicapped Dependent", "Medical Treatment of Specified Disease", "Repayment of Loan for Higher Education", "Donations for Scientific Research or Rural Development", "Permanent Physical Disability", "Profits from industrial undertakings engaged in Infrastructure development, etc", "Profits from industrial undertakings other than Infrastructure development", "Royalty income of aurthors of books other than text books", "Royalty on patents", "Interest on Investments & Deposites", "Rent Paid for Residential Accomodtion", "Donations to Certain Funds, Charitable Institutions", "Donation to Political Party or an Electoral Trust", "Other Deduction under Chapter VIA", "Interest on deposits in saving account.", "Deductions on Home Loan Interest for First Time Home Owners", "Additional contribution to NPS u/s 80CCD(1B)", "Exemption of interest from banks, post office (senior citizens)"}
        ComboBoxCellType1.ListWidth = 0
        ComboBoxCellType1.MaxDrop = 20
        Me.sprDeduction_Sheet1.Columns.Get(1).CellType = ComboBoxCellType1
        Me.sprDeduction_Sheet1.Columns.Get(1).Label = "Deduction For"
        Me.sprDeduction_Sheet1.Columns.Get(1).Width = 284.0!
        Me.sprDeduction_Sheet1.Columns.Get(2).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprDeduction_Sheet1.Columns.Get(2).CellType = TextCellType1
        Me.sprDeduction_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprDeduction_Sheet1.Columns.Get(2).Label = "Section"
        Me.sprDeduction_Sheet1.Columns.Get(2).Locked = False
        Me.sprDeduction_Sheet1.Columns.Get(2).Width = 68.0!
        NumberCellType2.DecimalPlaces = 0
        NumberCellType2.MaximumValue = 999999999.0R
        NumberCellType2.MinimumValue = 0.0R
        Me.sprDeduction_Sheet1.Columns.Get(3).CellType = NumberCellType2
        Me.sprDeduction_Sheet1.Columns.Get(3).Label = "Gross Amount"
        Me.sprDeduction_Sheet1.Columns.Get(3).Width = 83.0!
        NumberCellType3.DecimalPlaces = 0
        NumberCellType3.MaximumValue = 999999999.0R
        NumberCellType3.MinimumValue = 0.0R
        Me.sprDeduction_Sheet1.Columns.Get(4).CellType = NumberCellType3
        Me.sprDeduction_Sheet1.Columns.Get(4).Label = "Qualifying Amount"
        Me.sprDeduction_Sheet1.Columns.Get(4).Width = 83.0!
        NumberCellType4.DecimalPlaces = 0
        NumberCellType4.MaximumValue = 999999999.0R
        NumberCellType4.MinimumValue = 0.0R
        Me.sprDeduction_Sheet1.Columns.Get(5).CellType = NumberCellType4
        Me.sprDeduction_Sheet1.Columns.Get(5).Label = "Deductible Amount"
        Me.sprDeduction_Sheet1.Columns.Get(5).Width = 79.0!
        Me.sprDeduction_Sheet1.DataAutoCellTypes = False
        Me.sprDeduction_Sheet1.DataAutoHeadings = False
        Me.sprDeduction_Sheet1.DataAutoSizeColumns = False
        Me.sprDeduction_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprDeduction_Sheet1.LockBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprDeduction_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprDeduction_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprDeduction_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprDeduction_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprDeduction_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprDeduction_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'grpInvestment
        '
        Me.grpInvestment.Controls.Add(Me.txtInvestmentTotal)
        Me.grpInvestment.Controls.Add(Me.Label2)
        Me.grpInvestment.Controls.Add(Me.sprInvestment)
        Me.grpInvestment.Location = New System.Drawing.Point(3, 40)
        Me.grpInvestment.Name = "grpInvestment"
        Me.grpInvestment.Size = New System.Drawing.Size(664, 289)
        Me.grpInvestment.TabIndex = 2
        Me.grpInvestment.TabStop = False
        '
        'txtInvestmentTotal
        '
        Me.txtInvestmentTotal.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtInvestmentTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtInvestmentTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInvestmentTotal.Location = New System.Drawing.Point(472, 256)
        Me.txtInvestmentTotal.Name = "txtInvestmentTotal"
        Me.txtInvestmentTotal.ReadOnly = True
        Me.txtInvestmentTotal.Size = New System.Drawing.Size(121, 20)
        Me.txtInvestmentTotal.TabIndex = 5
        Me.txtInvestmentTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(55, 261)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(31, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Total"
        '
        'sprInvestment
        '
        Me.sprInvestment.About = "3.0.2004.2005"
        Me.sprInvestment.AccessibleDescription = "sprInvestment, Sheet1, Row 0, Column 0, "
        Me.sprInvestment.BackColor = System.Drawing.Color.Transparent
        Me.sprInvestment.ContextMenuStrip = Me.ContextMenuStrip1
        Me.sprInvestment.EditModeReplace = True
        Me.sprInvestment.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprInvestment.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprInvestment.Location = New System.Drawing.Point(54, 19)
        Me.sprInvestment.Name = "sprInvestment"
        Me.sprInvestment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprInvestment.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprInvestment_Sheet1})
        Me.sprInvestment.Size = New System.Drawing.Size(545, 233)
        Me.sprInvestment.TabIndex = 3
        TipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprInvestment.TextTipAppearance = TipAppearance2
        Me.sprInvestment.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprInvestment.VisualStyles = FarPoint.Win.VisualStyles.Off
        '
        'sprInvestment_Sheet1
        '
        Me.sprInvestment_Sheet1.Reset()
        Me.sprInvestment_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprInvestment_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprInvestment_Sheet1.ColumnCount = 4
        Me.sprInvestment_Sheet1.RowCount = 5
        Me.sprInvestment_Sheet1.Cells.Get(0, 1).Value = ""
        Me.sprInvestment_Sheet1.Cells.Get(1, 1).Value = ""
        Me.sprInvestment_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "ID"
        Me.sprInvestment_Sheet1.ColumnHeader.Cells.Get(0, 1).RowSpan = 2
        Me.sprInvestment_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Investments"
        Me.sprInvestment_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Section"
        Me.sprInvestment_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Amount"
        Me.sprInvestment_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprInvestment_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprInvestment_Sheet1.ColumnHeader.Rows.Get(0).Height = 30.0!
        NumberCellType5.DecimalPlaces = 0
        NumberCellType5.MaximumValue = 10000000.0R
        NumberCellType5.MinimumValue = 0.0R
        Me.sprInvestment_Sheet1.Columns.Get(0).CellType = NumberCellType5
        Me.sprInvestment_Sheet1.Columns.Get(0).Label = "ID"
        Me.sprInvestment_Sheet1.Columns.Get(0).Locked = True
        Me.sprInvestment_Sheet1.Columns.Get(0).Visible = False
        Me.sprInvestment_Sheet1.Columns.Get(1).AllowAutoFilter = True
        ComboBoxCellType2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        ComboBoxCellType2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        ComboBoxCellType2.AutoSearch = FarPoint.Win.AutoSearch.MultiOccurrences
        ComboBoxCellType2.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType2.Editable = True
        ComboBoxCellType2.Items = New String() {"Life Insurance Premia", "Public Provident Fund", "Statutory Provident Fund", "Recognised Provident Fund", "National Saving Certificate", "Accrued Interest on NSC", "House Loan Repayment (HBA)", "Unit Linked Insurance Plan", "Group Insurance Scheme", "IDBI Bonds", "ICICI Bonds", "Deferred Annuity Scheme", "Approved Superannuation Fund", "Tuition Fees", "Post Office Saving Bank (CTD)", "Eligible Equity Shares or Debentures", "Units of Approved Mutual Fund", "Central Government Security", "Deposit Scheme by Central Government", "Infrastructure Bonds", "Contribution to Pension Funds u/s 80CCC", "Employees Contribution to New Pension Scheme u/s 80CCD(1)", "Employer Contribution to New Pension Scheme u/s 80CCD(2)", "Employees Contribution to Pension Scheme of Central Govt. u/s 80CCD", "Contribution by the Central Govt. to Pension Scheme u/s 80CCD", "Other (Specify)"}
        Me.sprInvestment_Sheet1.Columns.Get(1).CellType = ComboBoxCellType2
        Me.sprInvestment_Sheet1.Columns.Get(1).Label = "Investments"
        Me.sprInvestment_Sheet1.Columns.Get(1).Width = 284.0!
        Me.sprInvestment_Sheet1.Columns.Get(2).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprInvestment_Sheet1.Columns.Get(2).CellType = TextCellType2
        Me.sprInvestment_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprInvestment_Sheet1.Columns.Get(2).Label = "Section"
        Me.sprInvestment_Sheet1.Columns.Get(2).Locked = True
        Me.sprInvestment_Sheet1.Columns.Get(2).Width = 101.0!
        NumberCellType6.DecimalPlaces = 0
        NumberCellType6.MaximumValue = 999999999.0R
        NumberCellType6.MinimumValue = 0.0R
        Me.sprInvestment_Sheet1.Columns.Get(3).CellType = NumberCellType6
        Me.sprInvestment_Sheet1.Columns.Get(3).Label = "Amount"
        Me.sprInvestment_Sheet1.Columns.Get(3).Width = 102.0!
        Me.sprInvestment_Sheet1.DataAutoCellTypes = False
        Me.sprInvestment_Sheet1.DataAutoHeadings = False
        Me.sprInvestment_Sheet1.DataAutoSizeColumns = False
        Me.sprInvestment_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprInvestment_Sheet1.LockBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprInvestment_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprInvestment_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprInvestment_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprInvestment_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprInvestment_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprInvestment_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'frmDeductionDetails
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(708, 372)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmDeductionDetails"
        Me.Text = "Deduction Under Chapter - VI A"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.grpDeduction.ResumeLayout(False)
        Me.grpDeduction.PerformLayout()
        CType(Me.sprDeduction, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.sprDeduction_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpInvestment.ResumeLayout(False)
        Me.grpInvestment.PerformLayout()
        CType(Me.sprInvestment, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprInvestment_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblHeading As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents grpInvestment As System.Windows.Forms.GroupBox
    Friend WithEvents sprInvestment As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprInvestment_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents txtInvestmentTotal As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents grpDeduction As System.Windows.Forms.GroupBox
    Friend WithEvents sprDeduction As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprDeduction_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents txtDeductionTotal As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents lblFY As System.Windows.Forms.Label
    Friend WithEvents lblAssesseeNo As System.Windows.Forms.Label
    Friend WithEvents lblReturnType As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DeleteRowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
