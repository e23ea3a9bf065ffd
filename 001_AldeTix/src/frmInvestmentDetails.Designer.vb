<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInvestmentDetails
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
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType1 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim ButtonCellType1 As FarPoint.Win.Spread.CellType.ButtonCellType = New FarPoint.Win.Spread.CellType.ButtonCellType()
        Dim NumberCellType2 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim ButtonCellType2 As FarPoint.Win.Spread.CellType.ButtonCellType = New FarPoint.Win.Spread.CellType.ButtonCellType()
        Dim NumberCellType3 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim ButtonCellType3 As FarPoint.Win.Spread.CellType.ButtonCellType = New FarPoint.Win.Spread.CellType.ButtonCellType()
        Dim NumberCellType4 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim ButtonCellType4 As FarPoint.Win.Spread.CellType.ButtonCellType = New FarPoint.Win.Spread.CellType.ButtonCellType()
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim NumberCellType5 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType6 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TipAppearance3 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim NumberCellType7 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim ComboBoxCellType1 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType8 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TipAppearance4 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim NumberCellType9 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim ComboBoxCellType2 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType10 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType11 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType12 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInvestmentDetails))
        Me.lblFY = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblAssesseeNo = New System.Windows.Forms.Label()
        Me.lblDeductorName = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.sprDetailsSummary = New FarPoint.Win.Spread.FpSpread()
        Me.sprDetailsSummary_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.grpDetails10Other = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblAmtGiven = New System.Windows.Forms.Label()
        Me.lblPAN = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lblType = New System.Windows.Forms.Label()
        Me.btnCancel10Other = New System.Windows.Forms.Button()
        Me.btnOk10Other = New System.Windows.Forms.Button()
        Me.sprOtherBifurcation = New FarPoint.Win.Spread.FpSpread()
        Me.ContextMenu10Other = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeleteRowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.sprOtherBifurcation_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.lblEmpName = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.grpInvestment = New System.Windows.Forms.GroupBox()
        Me.lblInvestmentEmployeePAN = New System.Windows.Forms.Label()
        Me.lblInvestmentEmployeeName = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.txtInvestmentGiven = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.btnSaveInvestment = New System.Windows.Forms.Button()
        Me.txtInvestmentTotal = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.sprInvestment = New FarPoint.Win.Spread.FpSpread()
        Me.ContextMenuInvestment = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeleteRowToolInvestment = New System.Windows.Forms.ToolStripMenuItem()
        Me.sprInvestment_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.grpDeduction = New System.Windows.Forms.GroupBox()
        Me.txtDedGiven = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblDedPAN = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblDedEmployeeName = New System.Windows.Forms.Label()
        Me.btnCancelDeduction = New System.Windows.Forms.Button()
        Me.btnSaveDeduction = New System.Windows.Forms.Button()
        Me.txtDeductionTotal = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.sprDeduction = New FarPoint.Win.Spread.FpSpread()
        Me.ContextMenuDeduction = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeleteRowToolDeduction = New System.Windows.Forms.ToolStripMenuItem()
        Me.sprDeduction_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.lblReturnType = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.GroupBox1.SuspendLayout()
        CType(Me.sprDetailsSummary, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprDetailsSummary_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpDetails10Other.SuspendLayout()
        CType(Me.sprOtherBifurcation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenu10Other.SuspendLayout()
        CType(Me.sprOtherBifurcation_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpInvestment.SuspendLayout()
        CType(Me.sprInvestment, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuInvestment.SuspendLayout()
        CType(Me.sprInvestment_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpDeduction.SuspendLayout()
        CType(Me.sprDeduction, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuDeduction.SuspendLayout()
        CType(Me.sprDeduction_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblFY
        '
        Me.lblFY.AutoSize = True
        Me.lblFY.BackColor = System.Drawing.Color.Transparent
        Me.lblFY.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblFY.Location = New System.Drawing.Point(31, 9)
        Me.lblFY.Name = "lblFY"
        Me.lblFY.Size = New System.Drawing.Size(76, 15)
        Me.lblFY.TabIndex = 17
        Me.lblFY.Text = "2014-2015"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Purple
        Me.Label4.Location = New System.Drawing.Point(-1, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(35, 15)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "F.Y. "
        '
        'lblAssesseeNo
        '
        Me.lblAssesseeNo.AutoSize = True
        Me.lblAssesseeNo.Location = New System.Drawing.Point(594, 11)
        Me.lblAssesseeNo.Name = "lblAssesseeNo"
        Me.lblAssesseeNo.Size = New System.Drawing.Size(28, 13)
        Me.lblAssesseeNo.TabIndex = 49
        Me.lblAssesseeNo.Text = "ANo"
        Me.lblAssesseeNo.Visible = False
        '
        'lblDeductorName
        '
        Me.lblDeductorName.AutoSize = True
        Me.lblDeductorName.BackColor = System.Drawing.Color.Transparent
        Me.lblDeductorName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeductorName.ForeColor = System.Drawing.Color.Purple
        Me.lblDeductorName.Location = New System.Drawing.Point(236, 0)
        Me.lblDeductorName.Name = "lblDeductorName"
        Me.lblDeductorName.Size = New System.Drawing.Size(304, 15)
        Me.lblDeductorName.TabIndex = 48
        Me.lblDeductorName.Text = "Example Deductor Services"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.grpDetails10Other)
        Me.GroupBox1.Controls.Add(Me.sprDetailsSummary)
        Me.GroupBox1.Controls.Add(Me.grpInvestment)
        Me.GroupBox1.Controls.Add(Me.grpDeduction)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(2, 45)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(826, 492)
        Me.GroupBox1.TabIndex = 50
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Details of Investment (You can give the Details only for the Employee with Struct" & _
    "urally Valid PAN Only)"
        '
        'sprDetailsSummary
        '
        Me.sprDetailsSummary.About = "3.0.2004.2005"
        Me.sprDetailsSummary.AccessibleDescription = "sprDetailsSummary, Sheet1, Row 0, Column 0, "
        Me.sprDetailsSummary.BackColor = System.Drawing.SystemColors.Control
        Me.sprDetailsSummary.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprDetailsSummary.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprDetailsSummary.Location = New System.Drawing.Point(4, 36)
        Me.sprDetailsSummary.Name = "sprDetailsSummary"
        Me.sprDetailsSummary.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprDetailsSummary.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprDetailsSummary_Sheet1})
        Me.sprDetailsSummary.Size = New System.Drawing.Size(816, 444)
        Me.sprDetailsSummary.TabIndex = 0
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprDetailsSummary.TextTipAppearance = TipAppearance1
        Me.sprDetailsSummary.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprDetailsSummary.VisualStyles = FarPoint.Win.VisualStyles.Off
        '
        'sprDetailsSummary_Sheet1
        '
        Me.sprDetailsSummary_Sheet1.Reset()
        Me.sprDetailsSummary_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprDetailsSummary_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprDetailsSummary_Sheet1.ColumnCount = 11
        Me.sprDetailsSummary_Sheet1.RowCount = 5
        Me.sprDetailsSummary_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "ID"
        Me.sprDetailsSummary_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Employee Name"
        Me.sprDetailsSummary_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "PAN"
        Me.sprDetailsSummary_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "U/s 10 Amount"
        Me.sprDetailsSummary_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "U/s 10 Details"
        Me.sprDetailsSummary_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Other Income"
        Me.sprDetailsSummary_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "Other Income Details"
        Me.sprDetailsSummary_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "80CCE Amount"
        Me.sprDetailsSummary_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "80CCE Details"
        Me.sprDetailsSummary_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "Other Chap VI-A Amount"
        Me.sprDetailsSummary_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "Other Chap VI-A Details"
        Me.sprDetailsSummary_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprDetailsSummary_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprDetailsSummary_Sheet1.ColumnHeader.Rows.Get(0).Height = 72.0!
        Me.sprDetailsSummary_Sheet1.Columns.Get(0).Label = "ID"
        Me.sprDetailsSummary_Sheet1.Columns.Get(0).Locked = True
        Me.sprDetailsSummary_Sheet1.Columns.Get(0).Visible = False
        Me.sprDetailsSummary_Sheet1.Columns.Get(0).Width = 52.0!
        Me.sprDetailsSummary_Sheet1.Columns.Get(1).AllowAutoFilter = True
        Me.sprDetailsSummary_Sheet1.Columns.Get(1).CellType = TextCellType1
        Me.sprDetailsSummary_Sheet1.Columns.Get(1).Label = "Employee Name"
        Me.sprDetailsSummary_Sheet1.Columns.Get(1).Locked = True
        Me.sprDetailsSummary_Sheet1.Columns.Get(1).Width = 191.0!
        Me.sprDetailsSummary_Sheet1.Columns.Get(2).AllowAutoFilter = True
        Me.sprDetailsSummary_Sheet1.Columns.Get(2).CellType = TextCellType2
        Me.sprDetailsSummary_Sheet1.Columns.Get(2).Label = "PAN"
        Me.sprDetailsSummary_Sheet1.Columns.Get(2).Locked = True
        Me.sprDetailsSummary_Sheet1.Columns.Get(2).Width = 89.0!
        NumberCellType1.DecimalPlaces = 0
        NumberCellType1.MaximumValue = 1000000000000.0R
        NumberCellType1.MinimumValue = 0R
        Me.sprDetailsSummary_Sheet1.Columns.Get(3).CellType = NumberCellType1
        Me.sprDetailsSummary_Sheet1.Columns.Get(3).Label = "U/s 10 Amount"
        Me.sprDetailsSummary_Sheet1.Columns.Get(3).Locked = True
        Me.sprDetailsSummary_Sheet1.Columns.Get(3).Width = 67.0!
        ButtonCellType1.ButtonColor2 = System.Drawing.SystemColors.ButtonFace
        ButtonCellType1.Text = "Details"
        Me.sprDetailsSummary_Sheet1.Columns.Get(4).CellType = ButtonCellType1
        Me.sprDetailsSummary_Sheet1.Columns.Get(4).Label = "U/s 10 Details"
        Me.sprDetailsSummary_Sheet1.Columns.Get(4).Width = 53.0!
        NumberCellType2.DecimalPlaces = 0
        NumberCellType2.MaximumValue = 1000000000000.0R
        NumberCellType2.MinimumValue = -100000000000.0R
        Me.sprDetailsSummary_Sheet1.Columns.Get(5).CellType = NumberCellType2
        Me.sprDetailsSummary_Sheet1.Columns.Get(5).Label = "Other Income"
        Me.sprDetailsSummary_Sheet1.Columns.Get(5).Locked = True
        Me.sprDetailsSummary_Sheet1.Columns.Get(5).Width = 62.0!
        ButtonCellType2.ButtonColor2 = System.Drawing.SystemColors.ButtonFace
        ButtonCellType2.Text = "Details"
        Me.sprDetailsSummary_Sheet1.Columns.Get(6).CellType = ButtonCellType2
        Me.sprDetailsSummary_Sheet1.Columns.Get(6).Label = "Other Income Details"
        Me.sprDetailsSummary_Sheet1.Columns.Get(6).Width = 55.0!
        NumberCellType3.DecimalPlaces = 0
        NumberCellType3.MaximumValue = 10000000.0R
        NumberCellType3.MinimumValue = 0R
        Me.sprDetailsSummary_Sheet1.Columns.Get(7).CellType = NumberCellType3
        Me.sprDetailsSummary_Sheet1.Columns.Get(7).Label = "80CCE Amount"
        Me.sprDetailsSummary_Sheet1.Columns.Get(7).Locked = True
        Me.sprDetailsSummary_Sheet1.Columns.Get(7).Width = 64.0!
        ButtonCellType3.ButtonColor2 = System.Drawing.SystemColors.ButtonFace
        ButtonCellType3.Text = "Details"
        Me.sprDetailsSummary_Sheet1.Columns.Get(8).CellType = ButtonCellType3
        Me.sprDetailsSummary_Sheet1.Columns.Get(8).Label = "80CCE Details"
        Me.sprDetailsSummary_Sheet1.Columns.Get(8).Width = 53.0!
        NumberCellType4.DecimalPlaces = 0
        NumberCellType4.MaximumValue = 100000000.0R
        NumberCellType4.MinimumValue = 0R
        Me.sprDetailsSummary_Sheet1.Columns.Get(9).CellType = NumberCellType4
        Me.sprDetailsSummary_Sheet1.Columns.Get(9).Label = "Other Chap VI-A Amount"
        Me.sprDetailsSummary_Sheet1.Columns.Get(9).Locked = True
        Me.sprDetailsSummary_Sheet1.Columns.Get(9).Width = 68.0!
        ButtonCellType4.ButtonColor2 = System.Drawing.SystemColors.ButtonFace
        ButtonCellType4.Text = "Details"
        Me.sprDetailsSummary_Sheet1.Columns.Get(10).CellType = ButtonCellType4
        Me.sprDetailsSummary_Sheet1.Columns.Get(10).Label = "Other Chap VI-A Details"
        Me.sprDetailsSummary_Sheet1.DataAutoCellTypes = False
        Me.sprDetailsSummary_Sheet1.DataAutoHeadings = False
        Me.sprDetailsSummary_Sheet1.DataAutoSizeColumns = False
        Me.sprDetailsSummary_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        CType(Me.sprDetailsSummary_Sheet1.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = True
        Me.sprDetailsSummary_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprDetailsSummary_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprDetailsSummary_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprDetailsSummary_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprDetailsSummary_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'grpDetails10Other
        '
        Me.grpDetails10Other.BackColor = System.Drawing.Color.Transparent
        Me.grpDetails10Other.Controls.Add(Me.LinkLabel1)
        Me.grpDetails10Other.Controls.Add(Me.Label3)
        Me.grpDetails10Other.Controls.Add(Me.lblAmtGiven)
        Me.grpDetails10Other.Controls.Add(Me.lblPAN)
        Me.grpDetails10Other.Controls.Add(Me.Label1)
        Me.grpDetails10Other.Controls.Add(Me.lblTotal)
        Me.grpDetails10Other.Controls.Add(Me.Label14)
        Me.grpDetails10Other.Controls.Add(Me.lblType)
        Me.grpDetails10Other.Controls.Add(Me.btnCancel10Other)
        Me.grpDetails10Other.Controls.Add(Me.btnOk10Other)
        Me.grpDetails10Other.Controls.Add(Me.sprOtherBifurcation)
        Me.grpDetails10Other.Controls.Add(Me.lblEmpName)
        Me.grpDetails10Other.Controls.Add(Me.Label13)
        Me.grpDetails10Other.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpDetails10Other.Location = New System.Drawing.Point(10, 11)
        Me.grpDetails10Other.Name = "grpDetails10Other"
        Me.grpDetails10Other.Size = New System.Drawing.Size(28, 29)
        Me.grpDetails10Other.TabIndex = 45
        Me.grpDetails10Other.TabStop = False
        Me.grpDetails10Other.Text = "Details of Deduction u/s 10"
        Me.grpDetails10Other.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(302, 200)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(39, 16)
        Me.Label3.TabIndex = 34
        Me.Label3.Text = "Total"
        '
        'lblAmtGiven
        '
        Me.lblAmtGiven.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAmtGiven.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAmtGiven.Location = New System.Drawing.Point(123, 201)
        Me.lblAmtGiven.Name = "lblAmtGiven"
        Me.lblAmtGiven.Size = New System.Drawing.Size(82, 18)
        Me.lblAmtGiven.TabIndex = 33
        Me.lblAmtGiven.Text = "0.00"
        Me.lblAmtGiven.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblPAN
        '
        Me.lblPAN.AutoSize = True
        Me.lblPAN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPAN.Location = New System.Drawing.Point(148, 42)
        Me.lblPAN.Name = "lblPAN"
        Me.lblPAN.Size = New System.Drawing.Size(34, 15)
        Me.lblPAN.TabIndex = 32
        Me.lblPAN.Text = "PAN"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(18, 42)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(101, 16)
        Me.Label1.TabIndex = 31
        Me.Label1.Text = "Employee PAN"
        '
        'lblTotal
        '
        Me.lblTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTotal.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotal.Location = New System.Drawing.Point(347, 200)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(118, 17)
        Me.lblTotal.TabIndex = 30
        Me.lblTotal.Text = "0.00"
        Me.lblTotal.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(26, 200)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(91, 16)
        Me.Label14.TabIndex = 29
        Me.Label14.Text = "Amount Given"
        '
        'lblType
        '
        Me.lblType.AutoSize = True
        Me.lblType.Location = New System.Drawing.Point(344, 18)
        Me.lblType.Name = "lblType"
        Me.lblType.Size = New System.Drawing.Size(114, 16)
        Me.lblType.TabIndex = 28
        Me.lblType.Text = "DeductionType"
        Me.lblType.Visible = False
        '
        'btnCancel10Other
        '
        Me.btnCancel10Other.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel10Other.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel10Other.Location = New System.Drawing.Point(258, 285)
        Me.btnCancel10Other.Name = "btnCancel10Other"
        Me.btnCancel10Other.Size = New System.Drawing.Size(109, 27)
        Me.btnCancel10Other.TabIndex = 4
        Me.btnCancel10Other.Text = "&Cancel"
        Me.btnCancel10Other.UseVisualStyleBackColor = True
        '
        'btnOk10Other
        '
        Me.btnOk10Other.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOk10Other.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOk10Other.Location = New System.Drawing.Point(125, 285)
        Me.btnOk10Other.Name = "btnOk10Other"
        Me.btnOk10Other.Size = New System.Drawing.Size(109, 27)
        Me.btnOk10Other.TabIndex = 3
        Me.btnOk10Other.Text = "&Ok"
        Me.btnOk10Other.UseVisualStyleBackColor = True
        '
        'sprOtherBifurcation
        '
        Me.sprOtherBifurcation.About = "3.0.2004.2005"
        Me.sprOtherBifurcation.AccessibleDescription = "sprOtherBifurcation, Sheet1, Row 0, Column 0, "
        Me.sprOtherBifurcation.BackColor = System.Drawing.Color.Transparent
        Me.sprOtherBifurcation.ClipboardOptions = FarPoint.Win.Spread.ClipboardOptions.NoHeaders
        Me.sprOtherBifurcation.ContextMenuStrip = Me.ContextMenu10Other
        Me.sprOtherBifurcation.EditModeReplace = True
        Me.sprOtherBifurcation.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprOtherBifurcation.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprOtherBifurcation.Location = New System.Drawing.Point(21, 62)
        Me.sprOtherBifurcation.Name = "sprOtherBifurcation"
        Me.sprOtherBifurcation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprOtherBifurcation.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprOtherBifurcation_Sheet1})
        Me.sprOtherBifurcation.Size = New System.Drawing.Size(463, 132)
        Me.sprOtherBifurcation.TabIndex = 2
        TipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprOtherBifurcation.TextTipAppearance = TipAppearance2
        Me.sprOtherBifurcation.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprOtherBifurcation.VisualStyles = FarPoint.Win.VisualStyles.Off
        '
        'ContextMenu10Other
        '
        Me.ContextMenu10Other.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeleteRowToolStripMenuItem})
        Me.ContextMenu10Other.Name = "ContextMenu10Other"
        Me.ContextMenu10Other.Size = New System.Drawing.Size(134, 26)
        '
        'DeleteRowToolStripMenuItem
        '
        Me.DeleteRowToolStripMenuItem.Name = "DeleteRowToolStripMenuItem"
        Me.DeleteRowToolStripMenuItem.Size = New System.Drawing.Size(133, 22)
        Me.DeleteRowToolStripMenuItem.Text = "Delete Row"
        '
        'sprOtherBifurcation_Sheet1
        '
        Me.sprOtherBifurcation_Sheet1.Reset()
        Me.sprOtherBifurcation_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprOtherBifurcation_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprOtherBifurcation_Sheet1.ColumnCount = 3
        Me.sprOtherBifurcation_Sheet1.RowCount = 5
        Me.sprOtherBifurcation_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "ID"
        Me.sprOtherBifurcation_Sheet1.ColumnHeader.Cells.Get(0, 1).RowSpan = 2
        Me.sprOtherBifurcation_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Description"
        Me.sprOtherBifurcation_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Amount"
        Me.sprOtherBifurcation_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprOtherBifurcation_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprOtherBifurcation_Sheet1.ColumnHeader.Rows.Get(0).Height = 26.0!
        NumberCellType5.DecimalPlaces = 0
        NumberCellType5.MaximumValue = 10000000.0R
        NumberCellType5.MinimumValue = 0R
        Me.sprOtherBifurcation_Sheet1.Columns.Get(0).CellType = NumberCellType5
        Me.sprOtherBifurcation_Sheet1.Columns.Get(0).Label = "ID"
        Me.sprOtherBifurcation_Sheet1.Columns.Get(0).Locked = True
        Me.sprOtherBifurcation_Sheet1.Columns.Get(0).Visible = False
        Me.sprOtherBifurcation_Sheet1.Columns.Get(1).AllowAutoFilter = True
        Me.sprOtherBifurcation_Sheet1.Columns.Get(1).CellType = TextCellType3
        Me.sprOtherBifurcation_Sheet1.Columns.Get(1).Label = "Description"
        Me.sprOtherBifurcation_Sheet1.Columns.Get(1).Width = 284.0!
        NumberCellType6.DecimalPlaces = 0
        NumberCellType6.MaximumValue = 99999999999999.0R
        NumberCellType6.MinimumValue = -99999999999.0R
        Me.sprOtherBifurcation_Sheet1.Columns.Get(2).CellType = NumberCellType6
        Me.sprOtherBifurcation_Sheet1.Columns.Get(2).Label = "Amount"
        Me.sprOtherBifurcation_Sheet1.Columns.Get(2).Width = 123.0!
        Me.sprOtherBifurcation_Sheet1.DataAutoCellTypes = False
        Me.sprOtherBifurcation_Sheet1.DataAutoHeadings = False
        Me.sprOtherBifurcation_Sheet1.DataAutoSizeColumns = False
        Me.sprOtherBifurcation_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprOtherBifurcation_Sheet1.LockBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        CType(Me.sprOtherBifurcation_Sheet1.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = True
        Me.sprOtherBifurcation_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprOtherBifurcation_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprOtherBifurcation_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprOtherBifurcation_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprOtherBifurcation_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'lblEmpName
        '
        Me.lblEmpName.AutoSize = True
        Me.lblEmpName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmpName.Location = New System.Drawing.Point(148, 19)
        Me.lblEmpName.Name = "lblEmpName"
        Me.lblEmpName.Size = New System.Drawing.Size(128, 15)
        Me.lblEmpName.TabIndex = 1
        Me.lblEmpName.Text = "Name of Employee"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(18, 19)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(124, 16)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "Name of Employee"
        '
        'grpInvestment
        '
        Me.grpInvestment.BackColor = System.Drawing.Color.Transparent
        Me.grpInvestment.Controls.Add(Me.lblInvestmentEmployeePAN)
        Me.grpInvestment.Controls.Add(Me.lblInvestmentEmployeeName)
        Me.grpInvestment.Controls.Add(Me.Button1)
        Me.grpInvestment.Controls.Add(Me.txtInvestmentGiven)
        Me.grpInvestment.Controls.Add(Me.Label12)
        Me.grpInvestment.Controls.Add(Me.Label11)
        Me.grpInvestment.Controls.Add(Me.Label10)
        Me.grpInvestment.Controls.Add(Me.btnSaveInvestment)
        Me.grpInvestment.Controls.Add(Me.txtInvestmentTotal)
        Me.grpInvestment.Controls.Add(Me.Label9)
        Me.grpInvestment.Controls.Add(Me.sprInvestment)
        Me.grpInvestment.Location = New System.Drawing.Point(81, 8)
        Me.grpInvestment.Name = "grpInvestment"
        Me.grpInvestment.Size = New System.Drawing.Size(101, 22)
        Me.grpInvestment.TabIndex = 47
        Me.grpInvestment.TabStop = False
        Me.grpInvestment.Text = "Details of Investment U/s 80C, 80CCC && 80CCD"
        Me.grpInvestment.Visible = False
        '
        'lblInvestmentEmployeePAN
        '
        Me.lblInvestmentEmployeePAN.AutoSize = True
        Me.lblInvestmentEmployeePAN.Location = New System.Drawing.Point(131, 44)
        Me.lblInvestmentEmployeePAN.Name = "lblInvestmentEmployeePAN"
        Me.lblInvestmentEmployeePAN.Size = New System.Drawing.Size(116, 15)
        Me.lblInvestmentEmployeePAN.TabIndex = 13
        Me.lblInvestmentEmployeePAN.Text = "Employee Name:"
        '
        'lblInvestmentEmployeeName
        '
        Me.lblInvestmentEmployeeName.AutoSize = True
        Me.lblInvestmentEmployeeName.Location = New System.Drawing.Point(131, 20)
        Me.lblInvestmentEmployeeName.Name = "lblInvestmentEmployeeName"
        Me.lblInvestmentEmployeeName.Size = New System.Drawing.Size(116, 15)
        Me.lblInvestmentEmployeeName.TabIndex = 12
        Me.lblInvestmentEmployeeName.Text = "Employee Name:"
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(314, 255)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(134, 27)
        Me.Button1.TabIndex = 11
        Me.Button1.Text = "Cancel"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'txtInvestmentGiven
        '
        Me.txtInvestmentGiven.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtInvestmentGiven.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtInvestmentGiven.Location = New System.Drawing.Point(207, 219)
        Me.txtInvestmentGiven.Name = "txtInvestmentGiven"
        Me.txtInvestmentGiven.ReadOnly = True
        Me.txtInvestmentGiven.Size = New System.Drawing.Size(121, 21)
        Me.txtInvestmentGiven.TabIndex = 10
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(45, 219)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(156, 15)
        Me.Label12.TabIndex = 9
        Me.Label12.Text = "Total Investment Given:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(9, 44)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(105, 15)
        Me.Label11.TabIndex = 8
        Me.Label11.Text = "Employee PAN:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(9, 20)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(116, 15)
        Me.Label10.TabIndex = 7
        Me.Label10.Text = "Employee Name:"
        '
        'btnSaveInvestment
        '
        Me.btnSaveInvestment.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSaveInvestment.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSaveInvestment.Location = New System.Drawing.Point(162, 255)
        Me.btnSaveInvestment.Name = "btnSaveInvestment"
        Me.btnSaveInvestment.Size = New System.Drawing.Size(134, 27)
        Me.btnSaveInvestment.TabIndex = 6
        Me.btnSaveInvestment.Text = "Save Investment"
        Me.btnSaveInvestment.UseVisualStyleBackColor = True
        '
        'txtInvestmentTotal
        '
        Me.txtInvestmentTotal.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtInvestmentTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtInvestmentTotal.Location = New System.Drawing.Point(466, 217)
        Me.txtInvestmentTotal.Name = "txtInvestmentTotal"
        Me.txtInvestmentTotal.ReadOnly = True
        Me.txtInvestmentTotal.Size = New System.Drawing.Size(121, 21)
        Me.txtInvestmentTotal.TabIndex = 5
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(421, 217)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(39, 15)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "Total"
        '
        'sprInvestment
        '
        Me.sprInvestment.About = "3.0.2004.2005"
        Me.sprInvestment.AccessibleDescription = "sprInvestment, Sheet1, Row 0, Column 0, "
        Me.sprInvestment.BackColor = System.Drawing.Color.Transparent
        Me.sprInvestment.ContextMenuStrip = Me.ContextMenuInvestment
        Me.sprInvestment.EditModeReplace = True
        Me.sprInvestment.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprInvestment.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprInvestment.Location = New System.Drawing.Point(48, 75)
        Me.sprInvestment.Name = "sprInvestment"
        Me.sprInvestment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprInvestment.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprInvestment_Sheet1})
        Me.sprInvestment.Size = New System.Drawing.Size(546, 138)
        Me.sprInvestment.TabIndex = 3
        TipAppearance3.BackColor = System.Drawing.SystemColors.Info
        TipAppearance3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance3.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprInvestment.TextTipAppearance = TipAppearance3
        Me.sprInvestment.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        '
        'ContextMenuInvestment
        '
        Me.ContextMenuInvestment.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeleteRowToolInvestment})
        Me.ContextMenuInvestment.Name = "ContextMenuInvestment"
        Me.ContextMenuInvestment.Size = New System.Drawing.Size(134, 26)
        '
        'DeleteRowToolInvestment
        '
        Me.DeleteRowToolInvestment.Name = "DeleteRowToolInvestment"
        Me.DeleteRowToolInvestment.Size = New System.Drawing.Size(133, 22)
        Me.DeleteRowToolInvestment.Text = "Delete Row"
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
        Me.sprInvestment_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "ID"
        Me.sprInvestment_Sheet1.ColumnHeader.Cells.Get(0, 1).RowSpan = 2
        Me.sprInvestment_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Investments"
        Me.sprInvestment_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Section"
        Me.sprInvestment_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Amount"
        Me.sprInvestment_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprInvestment_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprInvestment_Sheet1.ColumnHeader.Rows.Get(0).Height = 30.0!
        NumberCellType7.DecimalPlaces = 0
        NumberCellType7.MaximumValue = 10000000.0R
        NumberCellType7.MinimumValue = 0R
        Me.sprInvestment_Sheet1.Columns.Get(0).CellType = NumberCellType7
        Me.sprInvestment_Sheet1.Columns.Get(0).Label = "ID"
        Me.sprInvestment_Sheet1.Columns.Get(0).Locked = True
        Me.sprInvestment_Sheet1.Columns.Get(0).Visible = False
        Me.sprInvestment_Sheet1.Columns.Get(1).AllowAutoFilter = True
        ComboBoxCellType1.ButtonAlign = FarPoint.Win.ButtonAlign.Left
        ComboBoxCellType1.Editable = True
        ComboBoxCellType1.Items = New String() {"Life Insurance Premia", "Public Provident Fund", "Statutory Provident Fund", "Recognised Provident Fund", "National Saving Certificate", "Accrued Interest on NSC", "House Loan Repayment (HBA)", "Unit Linked Insurance Plan", "Group Insurance Scheme", "IDBI Bonds", "ICICI Bonds", "Deferred Annuity Scheme", "Approved Superannuation Fund", "Tuition Fees", "Post Office Saving Bank (CTD)", "Eligible Equity Shares or Debentures", "Units of Approved Mutual Fund", "Central Government Security", "Deposit Scheme by Central Government", "Infrastructure Bonds", "Contribution to Pension Funds u/s 80CCC", "Employees Contribution to New Pension Scheme u/s 80CCD(1)", "Employer Contribution to New Pension Scheme u/s 80CCD(2)", "Employees Contribution to Pension Scheme of Central Govt. u/s 80CCD", "Contribution by the Central Govt. to Pension Scheme u/s 80CCD", "Other (Specify)"}
        Me.sprInvestment_Sheet1.Columns.Get(1).CellType = ComboBoxCellType1
        Me.sprInvestment_Sheet1.Columns.Get(1).Label = "Investments"
        Me.sprInvestment_Sheet1.Columns.Get(1).Width = 284.0!
        Me.sprInvestment_Sheet1.Columns.Get(2).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprInvestment_Sheet1.Columns.Get(2).CellType = TextCellType4
        Me.sprInvestment_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprInvestment_Sheet1.Columns.Get(2).Label = "Section"
        Me.sprInvestment_Sheet1.Columns.Get(2).Locked = True
        Me.sprInvestment_Sheet1.Columns.Get(2).Width = 101.0!
        NumberCellType8.DecimalPlaces = 0
        NumberCellType8.MaximumValue = 999999999.0R
        NumberCellType8.MinimumValue = 0R
        Me.sprInvestment_Sheet1.Columns.Get(3).CellType = NumberCellType8
        Me.sprInvestment_Sheet1.Columns.Get(3).Label = "Amount"
        Me.sprInvestment_Sheet1.Columns.Get(3).Width = 102.0!
        Me.sprInvestment_Sheet1.DataAutoCellTypes = False
        Me.sprInvestment_Sheet1.DataAutoHeadings = False
        Me.sprInvestment_Sheet1.DataAutoSizeColumns = False
        Me.sprInvestment_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprInvestment_Sheet1.LockBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        CType(Me.sprInvestment_Sheet1.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = True
        Me.sprInvestment_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprInvestment_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprInvestment_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprInvestment_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprInvestment_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'grpDeduction
        '
        Me.grpDeduction.BackColor = System.Drawing.Color.Transparent
        Me.grpDeduction.Controls.Add(Me.txtDedGiven)
        Me.grpDeduction.Controls.Add(Me.Label8)
        Me.grpDeduction.Controls.Add(Me.lblDedPAN)
        Me.grpDeduction.Controls.Add(Me.Label7)
        Me.grpDeduction.Controls.Add(Me.Label6)
        Me.grpDeduction.Controls.Add(Me.lblDedEmployeeName)
        Me.grpDeduction.Controls.Add(Me.btnCancelDeduction)
        Me.grpDeduction.Controls.Add(Me.btnSaveDeduction)
        Me.grpDeduction.Controls.Add(Me.txtDeductionTotal)
        Me.grpDeduction.Controls.Add(Me.Label2)
        Me.grpDeduction.Controls.Add(Me.sprDeduction)
        Me.grpDeduction.Location = New System.Drawing.Point(38, 8)
        Me.grpDeduction.Name = "grpDeduction"
        Me.grpDeduction.Size = New System.Drawing.Size(696, 294)
        Me.grpDeduction.TabIndex = 46
        Me.grpDeduction.TabStop = False
        Me.grpDeduction.Text = "Details of Other Chap VI-A Deduction"
        Me.grpDeduction.Visible = False
        '
        'txtDedGiven
        '
        Me.txtDedGiven.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtDedGiven.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDedGiven.Location = New System.Drawing.Point(155, 209)
        Me.txtDedGiven.Name = "txtDedGiven"
        Me.txtDedGiven.ReadOnly = True
        Me.txtDedGiven.Size = New System.Drawing.Size(121, 21)
        Me.txtDedGiven.TabIndex = 14
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 209)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(148, 15)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = "Total Deduction Given"
        '
        'lblDedPAN
        '
        Me.lblDedPAN.AutoSize = True
        Me.lblDedPAN.Location = New System.Drawing.Point(150, 41)
        Me.lblDedPAN.Name = "lblDedPAN"
        Me.lblDedPAN.Size = New System.Drawing.Size(34, 15)
        Me.lblDedPAN.TabIndex = 12
        Me.lblDedPAN.Text = "PAN"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 41)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(101, 15)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "Employee PAN"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 17)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(112, 15)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Employee Name"
        '
        'lblDedEmployeeName
        '
        Me.lblDedEmployeeName.AutoSize = True
        Me.lblDedEmployeeName.Location = New System.Drawing.Point(150, 17)
        Me.lblDedEmployeeName.Name = "lblDedEmployeeName"
        Me.lblDedEmployeeName.Size = New System.Drawing.Size(112, 15)
        Me.lblDedEmployeeName.TabIndex = 9
        Me.lblDedEmployeeName.Text = "Employee Name"
        '
        'btnCancelDeduction
        '
        Me.btnCancelDeduction.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancelDeduction.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelDeduction.Location = New System.Drawing.Point(357, 238)
        Me.btnCancelDeduction.Name = "btnCancelDeduction"
        Me.btnCancelDeduction.Size = New System.Drawing.Size(146, 32)
        Me.btnCancelDeduction.TabIndex = 8
        Me.btnCancelDeduction.Text = "&Cancel"
        Me.btnCancelDeduction.UseVisualStyleBackColor = True
        '
        'btnSaveDeduction
        '
        Me.btnSaveDeduction.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSaveDeduction.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSaveDeduction.Location = New System.Drawing.Point(205, 238)
        Me.btnSaveDeduction.Name = "btnSaveDeduction"
        Me.btnSaveDeduction.Size = New System.Drawing.Size(146, 32)
        Me.btnSaveDeduction.TabIndex = 7
        Me.btnSaveDeduction.Text = "&Save Deduction"
        Me.btnSaveDeduction.UseVisualStyleBackColor = True
        '
        'txtDeductionTotal
        '
        Me.txtDeductionTotal.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtDeductionTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDeductionTotal.Location = New System.Drawing.Point(534, 209)
        Me.txtDeductionTotal.Name = "txtDeductionTotal"
        Me.txtDeductionTotal.ReadOnly = True
        Me.txtDeductionTotal.Size = New System.Drawing.Size(121, 21)
        Me.txtDeductionTotal.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(489, 211)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(39, 15)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Total"
        '
        'sprDeduction
        '
        Me.sprDeduction.About = "3.0.2004.2005"
        Me.sprDeduction.AccessibleDescription = "sprDeduction, Sheet1, Row 0, Column 0, "
        Me.sprDeduction.BackColor = System.Drawing.Color.Transparent
        Me.sprDeduction.ContextMenuStrip = Me.ContextMenuDeduction
        Me.sprDeduction.EditModeReplace = True
        Me.sprDeduction.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprDeduction.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprDeduction.Location = New System.Drawing.Point(6, 68)
        Me.sprDeduction.Name = "sprDeduction"
        Me.sprDeduction.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprDeduction.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprDeduction_Sheet1})
        Me.sprDeduction.Size = New System.Drawing.Size(649, 138)
        Me.sprDeduction.TabIndex = 4
        TipAppearance4.BackColor = System.Drawing.SystemColors.Info
        TipAppearance4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance4.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprDeduction.TextTipAppearance = TipAppearance4
        Me.sprDeduction.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprDeduction.VisualStyles = FarPoint.Win.VisualStyles.Off
        '
        'ContextMenuDeduction
        '
        Me.ContextMenuDeduction.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeleteRowToolDeduction})
        Me.ContextMenuDeduction.Name = "ContextMenuDeduction"
        Me.ContextMenuDeduction.Size = New System.Drawing.Size(134, 26)
        '
        'DeleteRowToolDeduction
        '
        Me.DeleteRowToolDeduction.Name = "DeleteRowToolDeduction"
        Me.DeleteRowToolDeduction.Size = New System.Drawing.Size(133, 22)
        Me.DeleteRowToolDeduction.Text = "Delete Row"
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
        NumberCellType9.DecimalPlaces = 0
        NumberCellType9.MaximumValue = 10000000.0R
        NumberCellType9.MinimumValue = 0R
        Me.sprDeduction_Sheet1.Columns.Get(0).CellType = NumberCellType9
        Me.sprDeduction_Sheet1.Columns.Get(0).Label = "ID"
        Me.sprDeduction_Sheet1.Columns.Get(0).Locked = True
        Me.sprDeduction_Sheet1.Columns.Get(0).Visible = False
        Me.sprDeduction_Sheet1.Columns.Get(1).AllowAutoFilter = True
        ComboBoxCellType2.ButtonAlign = FarPoint.Win.ButtonAlign.Left
        ComboBoxCellType2.Editable = True
        ComboBoxCellType2.Items = New String() {"Mediclaim Insurance Premium", "Maintenance & Treatment of Handicapped Dependent", "Medical Treatment of Specified Disease", "Repayment of Loan for Higher Education", "Donations for Scientific Research or Rural Development", "Permanent Physical Disability", "Profits from industrial undertakings engaged in Infrastructure development, etc", "Profits from industrial undertakings other than Infrastructure development", "Royalty income of aurthors of books other than text books", "Royalty on patents", "Interest on Investments & Deposites", "Rent Paid for Residential Accomodtion", "Donations to Certain Funds, Charitable Institutions", "Other Deduction under Chapter VIA", "Interest on deposits in saving account.", "Deductions on Home Loan Interest for First Time Home Owners", "Additional contribution to NPS u/s 80CCD(1B)", "Exemption of interest from banks, post office (senior citizens)"}
        ComboBoxCellType2.ListWidth = 500
        ComboBoxCellType2.MaxDrop = 20
        Me.sprDeduction_Sheet1.Columns.Get(1).CellType = ComboBoxCellType2
        Me.sprDeduction_Sheet1.Columns.Get(1).Label = "Deduction For"
        Me.sprDeduction_Sheet1.Columns.Get(1).Width = 284.0!
        Me.sprDeduction_Sheet1.Columns.Get(2).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprDeduction_Sheet1.Columns.Get(2).CellType = TextCellType5
        Me.sprDeduction_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprDeduction_Sheet1.Columns.Get(2).Label = "Section"
        Me.sprDeduction_Sheet1.Columns.Get(2).Locked = False
        Me.sprDeduction_Sheet1.Columns.Get(2).Width = 68.0!
        NumberCellType10.DecimalPlaces = 0
        NumberCellType10.MaximumValue = 999999999.0R
        NumberCellType10.MinimumValue = 0R
        Me.sprDeduction_Sheet1.Columns.Get(3).CellType = NumberCellType10
        Me.sprDeduction_Sheet1.Columns.Get(3).Label = "Gross Amount"
        Me.sprDeduction_Sheet1.Columns.Get(3).Width = 83.0!
        NumberCellType11.DecimalPlaces = 0
        NumberCellType11.MaximumValue = 999999999.0R
        NumberCellType11.MinimumValue = 0R
        Me.sprDeduction_Sheet1.Columns.Get(4).CellType = NumberCellType11
        Me.sprDeduction_Sheet1.Columns.Get(4).Label = "Qualifying Amount"
        Me.sprDeduction_Sheet1.Columns.Get(4).Width = 83.0!
        NumberCellType12.DecimalPlaces = 0
        NumberCellType12.MaximumValue = 999999999.0R
        NumberCellType12.MinimumValue = 0R
        Me.sprDeduction_Sheet1.Columns.Get(5).CellType = NumberCellType12
        Me.sprDeduction_Sheet1.Columns.Get(5).Label = "Deductible Amount"
        Me.sprDeduction_Sheet1.Columns.Get(5).Width = 79.0!
        Me.sprDeduction_Sheet1.DataAutoCellTypes = False
        Me.sprDeduction_Sheet1.DataAutoHeadings = False
        Me.sprDeduction_Sheet1.DataAutoSizeColumns = False
        Me.sprDeduction_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprDeduction_Sheet1.LockBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        CType(Me.sprDeduction_Sheet1.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = True
        Me.sprDeduction_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprDeduction_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprDeduction_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprDeduction_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprDeduction_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'lblReturnType
        '
        Me.lblReturnType.AutoSize = True
        Me.lblReturnType.BackColor = System.Drawing.Color.Transparent
        Me.lblReturnType.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblReturnType.Location = New System.Drawing.Point(410, 26)
        Me.lblReturnType.Name = "lblReturnType"
        Me.lblReturnType.Size = New System.Drawing.Size(58, 15)
        Me.lblReturnType.TabIndex = 95
        Me.lblReturnType.Text = "Original"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Purple
        Me.Label5.Location = New System.Drawing.Point(313, 26)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(82, 16)
        Me.Label5.TabIndex = 94
        Me.Label5.Text = "Return Type"
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Image = CType(resources.GetObject("btnClose.Image"), System.Drawing.Image)
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClose.Location = New System.Drawing.Point(737, 0)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(66, 25)
        Me.btnClose.TabIndex = 98
        Me.btnClose.Text = "&Close "
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'LinkLabel1
        '
        Me.LinkLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel1.Location = New System.Drawing.Point(12, 226)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(675, 53)
        Me.LinkLabel1.TabIndex = 36
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = resources.GetString("LinkLabel1.Text")
        '
        'frmInvestmentDetails
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(832, 547)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.lblReturnType)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lblAssesseeNo)
        Me.Controls.Add(Me.lblDeductorName)
        Me.Controls.Add(Me.lblFY)
        Me.Controls.Add(Me.Label4)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmInvestmentDetails"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Details of Investment made by Employee"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.sprDetailsSummary, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprDetailsSummary_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDetails10Other.ResumeLayout(False)
        Me.grpDetails10Other.PerformLayout()
        CType(Me.sprOtherBifurcation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenu10Other.ResumeLayout(False)
        CType(Me.sprOtherBifurcation_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpInvestment.ResumeLayout(False)
        Me.grpInvestment.PerformLayout()
        CType(Me.sprInvestment, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuInvestment.ResumeLayout(False)
        CType(Me.sprInvestment_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDeduction.ResumeLayout(False)
        Me.grpDeduction.PerformLayout()
        CType(Me.sprDeduction, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuDeduction.ResumeLayout(False)
        CType(Me.sprDeduction_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblFY As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblAssesseeNo As System.Windows.Forms.Label
    Friend WithEvents lblDeductorName As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents sprDetailsSummary As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprDetailsSummary_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents lblReturnType As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents grpDetails10Other As System.Windows.Forms.GroupBox
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lblType As System.Windows.Forms.Label
    Friend WithEvents btnCancel10Other As System.Windows.Forms.Button
    Friend WithEvents btnOk10Other As System.Windows.Forms.Button
    Friend WithEvents sprOtherBifurcation As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprOtherBifurcation_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents lblEmpName As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lblPAN As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblAmtGiven As System.Windows.Forms.Label
    Friend WithEvents grpDeduction As System.Windows.Forms.GroupBox
    Friend WithEvents btnSaveDeduction As System.Windows.Forms.Button
    Friend WithEvents txtDeductionTotal As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents sprDeduction As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprDeduction_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents txtDedGiven As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblDedPAN As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblDedEmployeeName As System.Windows.Forms.Label
    Friend WithEvents btnCancelDeduction As System.Windows.Forms.Button
    Friend WithEvents grpInvestment As System.Windows.Forms.GroupBox
    Friend WithEvents lblInvestmentEmployeePAN As System.Windows.Forms.Label
    Friend WithEvents lblInvestmentEmployeeName As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents txtInvestmentGiven As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents btnSaveInvestment As System.Windows.Forms.Button
    Friend WithEvents txtInvestmentTotal As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents sprInvestment As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprInvestment_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents ContextMenu10Other As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DeleteRowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuDeduction As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DeleteRowToolDeduction As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuInvestment As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DeleteRowToolInvestment As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
End Class
