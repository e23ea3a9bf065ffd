Partial Class ITForm2025
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim LineBorder2 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.SystemColors.WindowFrame)
        Dim TextCellType142 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType143 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType144 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType145 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType146 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType147 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType148 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType149 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType150 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType151 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType152 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ITForm2025))
        Dim TextCellType153 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType154 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType155 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType156 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType157 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType158 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType159 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType160 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType161 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType162 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType163 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType164 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType165 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType166 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType167 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType168 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType169 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType170 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType171 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType172 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType173 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType174 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType175 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType176 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType177 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType178 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType179 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType180 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType181 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Me.sprITForm2026 = New FarPoint.Win.Spread.FpSpread()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ExportToExcelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.sprITForm2026_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.radDueDate = New System.Windows.Forms.RadioButton()
        Me.rdoTCS = New System.Windows.Forms.RadioButton()
        Me.rdoTDSNRI = New System.Windows.Forms.RadioButton()
        Me.rdoTDSResident = New System.Windows.Forms.RadioButton()
        Me.radITForm = New System.Windows.Forms.RadioButton()
        Me.radSection = New System.Windows.Forms.RadioButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.sprDueDateChart = New FarPoint.Win.Spread.FpSpread()
        Me.sprDueDateChart_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.sprTCSRate = New FarPoint.Win.Spread.FpSpread()
        Me.sprTCSRate_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.sprTDSRateNRI = New FarPoint.Win.Spread.FpSpread()
        Me.sprTDSRateNRI_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.sprTDSRateResident = New FarPoint.Win.Spread.FpSpread()
        Me.sprTDSRateResident_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.sprproposedTDSRate = New FarPoint.Win.Spread.FpSpread()
        Me.sprproposedTDSRate_Sheet1 = New FarPoint.Win.Spread.SheetView()
        CType(Me.sprITForm2026, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.sprITForm2026_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.sprDueDateChart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprDueDateChart_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprTCSRate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprTCSRate_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprTDSRateNRI, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprTDSRateNRI_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprTDSRateResident, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprTDSRateResident_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprproposedTDSRate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprproposedTDSRate_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'sprITForm2026
        '
        Me.sprITForm2026.About = "3.0.2004.2005"
        Me.sprITForm2026.AccessibleDescription = "sprITForm2026, Sheet1, Row 0, Column 0, Navigator-Income-tax-Forms-2026"
        Me.sprITForm2026.BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprITForm2026.ContextMenuStrip = Me.ContextMenuStrip1
        Me.sprITForm2026.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprITForm2026.Location = New System.Drawing.Point(53, 39)
        Me.sprITForm2026.Margin = New System.Windows.Forms.Padding(4)
        Me.sprITForm2026.Name = "sprITForm2026"
        Me.sprITForm2026.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprITForm2026.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprITForm2026_Sheet1})
        Me.sprITForm2026.Size = New System.Drawing.Size(264, 482)
        Me.sprITForm2026.TabIndex = 404
        TipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprITForm2026.TextTipAppearance = TipAppearance2
        Me.sprITForm2026.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExportToExcelToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(178, 28)
        '
        'ExportToExcelToolStripMenuItem
        '
        Me.ExportToExcelToolStripMenuItem.Name = "ExportToExcelToolStripMenuItem"
        Me.ExportToExcelToolStripMenuItem.Size = New System.Drawing.Size(177, 24)
        Me.ExportToExcelToolStripMenuItem.Text = "Export to Excel"
        '
        'sprITForm2026_Sheet1
        '
        Me.sprITForm2026_Sheet1.Reset()
        Me.sprITForm2026_Sheet1.SheetName = "Sheet1"
        Me.sprITForm2026_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprITForm2026_Sheet1.ColumnCount = 3
        Me.sprITForm2026_Sheet1.RowCount = 192
        Me.sprITForm2026_Sheet1.Cells.Get(0, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprITForm2026_Sheet1.Cells.Get(0, 0).ColumnSpan = 3
        Me.sprITForm2026_Sheet1.Cells.Get(0, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprITForm2026_Sheet1.Cells.Get(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(0, 0).Value = "Navigator-Income-tax-Forms-2026"
        Me.sprITForm2026_Sheet1.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(0, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.sprITForm2026_Sheet1.Cells.Get(0, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprITForm2026_Sheet1.Cells.Get(0, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.sprITForm2026_Sheet1.Cells.Get(0, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprITForm2026_Sheet1.Cells.Get(1, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.sprITForm2026_Sheet1.Cells.Get(1, 0).Border = LineBorder2
        Me.sprITForm2026_Sheet1.Cells.Get(1, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprITForm2026_Sheet1.Cells.Get(1, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(1, 0).Value = "Form No. (IT Rules 2026)"
        Me.sprITForm2026_Sheet1.Cells.Get(1, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(1, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.sprITForm2026_Sheet1.Cells.Get(1, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprITForm2026_Sheet1.Cells.Get(1, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(1, 1).Value = "Form No. (IT Rules 1962)"
        Me.sprITForm2026_Sheet1.Cells.Get(1, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(1, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        TextCellType142.Multiline = True
        TextCellType142.WordWrap = True
        Me.sprITForm2026_Sheet1.Cells.Get(1, 2).CellType = TextCellType142
        Me.sprITForm2026_Sheet1.Cells.Get(1, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprITForm2026_Sheet1.Cells.Get(1, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(1, 2).Value = "Description"
        Me.sprITForm2026_Sheet1.Cells.Get(2, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(2, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(2, 0).Value = "1"
        Me.sprITForm2026_Sheet1.Cells.Get(2, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(2, 1).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(2, 1).Value = "3BB"
        Me.sprITForm2026_Sheet1.Cells.Get(2, 2).BackColor = System.Drawing.Color.Transparent
        TextCellType143.WordWrap = True
        Me.sprITForm2026_Sheet1.Cells.Get(2, 2).CellType = TextCellType143
        Me.sprITForm2026_Sheet1.Cells.Get(2, 2).Value = "Monthly statement to be furnished by a stock exchange in respect of transactions in which client codes have been modified after " & Global.Microsoft.VisualBasic.ChrW(10) & "registering in the system for the month of……."
        Me.sprITForm2026_Sheet1.Cells.Get(3, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(3, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(3, 0).Value = "2"
        Me.sprITForm2026_Sheet1.Cells.Get(3, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(3, 1).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(3, 1).Value = "5B"
        Me.sprITForm2026_Sheet1.Cells.Get(3, 2).BackColor = System.Drawing.Color.Transparent
        TextCellType144.Multiline = True
        TextCellType144.WordWrap = True
        Me.sprITForm2026_Sheet1.Cells.Get(3, 2).CellType = TextCellType144
        Me.sprITForm2026_Sheet1.Cells.Get(3, 2).Value = "Application for notification of a zero coupon bond under section 2(112) of the Act"
        Me.sprITForm2026_Sheet1.Cells.Get(4, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(4, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(4, 0).Value = "3"
        Me.sprITForm2026_Sheet1.Cells.Get(4, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(4, 1).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(4, 1).Value = "5BA"
        Me.sprITForm2026_Sheet1.Cells.Get(4, 2).BackColor = System.Drawing.Color.Transparent
        TextCellType145.Multiline = True
        TextCellType145.WordWrap = True
        Me.sprITForm2026_Sheet1.Cells.Get(4, 2).CellType = TextCellType145
        Me.sprITForm2026_Sheet1.Cells.Get(4, 2).Value = "Certificate of an accountant under rule 7"
        Me.sprITForm2026_Sheet1.Cells.Get(5, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(5, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(5, 0).Value = "4"
        Me.sprITForm2026_Sheet1.Cells.Get(5, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(5, 1).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(5, 1).Value = "3CT"
        Me.sprITForm2026_Sheet1.Cells.Get(5, 2).BackColor = System.Drawing.Color.Transparent
        TextCellType146.Multiline = True
        TextCellType146.WordWrap = True
        Me.sprITForm2026_Sheet1.Cells.Get(5, 2).CellType = TextCellType146
        Me.sprITForm2026_Sheet1.Cells.Get(5, 2).Value = "Income attributable to assets located in India under section 9(10)(a) of the Act"
        Me.sprITForm2026_Sheet1.Cells.Get(6, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(6, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(6, 0).Value = "5"
        Me.sprITForm2026_Sheet1.Cells.Get(6, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(6, 1).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(6, 1).Value = "3AF"
        Me.sprITForm2026_Sheet1.Cells.Get(6, 2).BackColor = System.Drawing.Color.Transparent
        TextCellType147.Multiline = True
        TextCellType147.WordWrap = True
        Me.sprITForm2026_Sheet1.Cells.Get(6, 2).CellType = TextCellType147
        Me.sprITForm2026_Sheet1.Cells.Get(6, 2).Value = "Statement regarding preliminary expenses incurred by the assessee to be furnished unde" & _
    "r Section 44(3) of the Act"
        Me.sprITForm2026_Sheet1.Cells.Get(7, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(7, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(7, 0).Value = "6"
        Me.sprITForm2026_Sheet1.Cells.Get(7, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(7, 1).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(7, 1).Value = "3AE"
        Me.sprITForm2026_Sheet1.Cells.Get(7, 2).BackColor = System.Drawing.Color.Transparent
        TextCellType148.Multiline = True
        TextCellType148.WordWrap = True
        Me.sprITForm2026_Sheet1.Cells.Get(7, 2).CellType = TextCellType148
        Me.sprITForm2026_Sheet1.Cells.Get(7, 2).Value = "Audit Report under section 44(6) /51(7) of the Act"
        Me.sprITForm2026_Sheet1.Cells.Get(8, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(8, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(8, 0).Value = "7"
        Me.sprITForm2026_Sheet1.Cells.Get(8, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(8, 1).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(8, 1).Value = "3CG"
        Me.sprITForm2026_Sheet1.Cells.Get(8, 2).BackColor = System.Drawing.Color.Transparent
        TextCellType149.Multiline = True
        TextCellType149.WordWrap = True
        Me.sprITForm2026_Sheet1.Cells.Get(8, 2).CellType = TextCellType149
        Me.sprITForm2026_Sheet1.Cells.Get(8, 2).Value = "Application for approval of scientific research programme under section 45(3)(c) of th" & _
    "e Act"
        Me.sprITForm2026_Sheet1.Cells.Get(9, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(9, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(9, 0).Value = "8"
        Me.sprITForm2026_Sheet1.Cells.Get(9, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(9, 1).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(9, 1).Value = "3CH"
        Me.sprITForm2026_Sheet1.Cells.Get(9, 2).BackColor = System.Drawing.Color.Transparent
        TextCellType150.Multiline = True
        TextCellType150.WordWrap = True
        Me.sprITForm2026_Sheet1.Cells.Get(9, 2).CellType = TextCellType150
        Me.sprITForm2026_Sheet1.Cells.Get(9, 2).Value = "Order of approval of Scientific Research Programme under section 45(3)(c) of the Act"
        Me.sprITForm2026_Sheet1.Cells.Get(10, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(10, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(10, 0).Value = "9"
        Me.sprITForm2026_Sheet1.Cells.Get(10, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(10, 1).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(10, 1).Value = "3CI"
        Me.sprITForm2026_Sheet1.Cells.Get(10, 2).BackColor = System.Drawing.Color.Transparent
        TextCellType151.Multiline = True
        TextCellType151.WordWrap = True
        Me.sprITForm2026_Sheet1.Cells.Get(10, 2).CellType = TextCellType151
        Me.sprITForm2026_Sheet1.Cells.Get(10, 2).Value = "Receipt of payment for carrying out scientific research under section 45(3)(c) of t" & _
    "he Act"
        Me.sprITForm2026_Sheet1.Cells.Get(11, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(11, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(11, 0).Value = "10"
        Me.sprITForm2026_Sheet1.Cells.Get(11, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(11, 1).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(11, 1).Value = "3CJ"
        Me.sprITForm2026_Sheet1.Cells.Get(11, 2).BackColor = System.Drawing.Color.Transparent
        TextCellType152.Multiline = True
        TextCellType152.WordWrap = True
        Me.sprITForm2026_Sheet1.Cells.Get(11, 2).CellType = TextCellType152
        Me.sprITForm2026_Sheet1.Cells.Get(11, 2).Value = resources.GetString("resource.Value")
        Me.sprITForm2026_Sheet1.Cells.Get(12, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(12, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(12, 0).Value = "11"
        Me.sprITForm2026_Sheet1.Cells.Get(12, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(12, 1).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(12, 1).Value = "3CK"
        Me.sprITForm2026_Sheet1.Cells.Get(12, 2).BackColor = System.Drawing.Color.Transparent
        TextCellType153.Multiline = True
        TextCellType153.WordWrap = True
        Me.sprITForm2026_Sheet1.Cells.Get(12, 2).CellType = TextCellType153
        Me.sprITForm2026_Sheet1.Cells.Get(12, 2).Value = resources.GetString("resource.Value1")
        Me.sprITForm2026_Sheet1.Cells.Get(13, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(13, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(13, 0).Value = "12"
        Me.sprITForm2026_Sheet1.Cells.Get(13, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(13, 1).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(13, 1).Value = "3CL"
        Me.sprITForm2026_Sheet1.Cells.Get(13, 2).BackColor = System.Drawing.Color.Transparent
        TextCellType154.Multiline = True
        TextCellType154.WordWrap = True
        Me.sprITForm2026_Sheet1.Cells.Get(13, 2).CellType = TextCellType154
        Me.sprITForm2026_Sheet1.Cells.Get(13, 2).Value = "Report to be submitted by the prescribed authority to the Chief Commissioner of Inco" & _
    "me-tax having jurisdiction over the company"
        Me.sprITForm2026_Sheet1.Cells.Get(14, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(14, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(14, 0).Value = "13"
        Me.sprITForm2026_Sheet1.Cells.Get(14, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(14, 1).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(14, 1).Value = "3CLA"
        Me.sprITForm2026_Sheet1.Cells.Get(14, 2).BackColor = System.Drawing.Color.Transparent
        TextCellType155.Multiline = True
        TextCellType155.WordWrap = True
        Me.sprITForm2026_Sheet1.Cells.Get(14, 2).CellType = TextCellType155
        Me.sprITForm2026_Sheet1.Cells.Get(14, 2).Value = "Report from an accountant to be furnished under section 45(2) of the Act relating to " & _
    "in-house scientific research and development facility"
        Me.sprITForm2026_Sheet1.Cells.Get(15, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(15, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(15, 0).Value = "14"
        Me.sprITForm2026_Sheet1.Cells.Get(15, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(15, 1).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(15, 1).Value = "3CM"
        Me.sprITForm2026_Sheet1.Cells.Get(15, 2).BackColor = System.Drawing.Color.Transparent
        TextCellType156.Multiline = True
        TextCellType156.WordWrap = True
        Me.sprITForm2026_Sheet1.Cells.Get(15, 2).CellType = TextCellType156
        Me.sprITForm2026_Sheet1.Cells.Get(15, 2).Value = "Order of approval of in-house research and development facility under section 45(2) o" & _
    "f the Act"
        Me.sprITForm2026_Sheet1.Cells.Get(16, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(16, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(16, 0).Value = "15"
        Me.sprITForm2026_Sheet1.Cells.Get(16, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(16, 1).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(16, 1).Value = "New Form"
        Me.sprITForm2026_Sheet1.Cells.Get(16, 2).BackColor = System.Drawing.Color.Transparent
        TextCellType157.Multiline = True
        TextCellType157.WordWrap = True
        Me.sprITForm2026_Sheet1.Cells.Get(16, 2).CellType = TextCellType157
        Me.sprITForm2026_Sheet1.Cells.Get(16, 2).Value = "Statement to be filed by research association, university, college or other instituti" & _
    "on or company (""donee"") under section 45(4)(a) of the Act"
        Me.sprITForm2026_Sheet1.Cells.Get(17, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(17, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(17, 0).Value = "16"
        Me.sprITForm2026_Sheet1.Cells.Get(17, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(17, 1).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(17, 1).Value = "New Form"
        Me.sprITForm2026_Sheet1.Cells.Get(17, 2).BackColor = System.Drawing.Color.Transparent
        TextCellType158.Multiline = True
        TextCellType158.WordWrap = True
        Me.sprITForm2026_Sheet1.Cells.Get(17, 2).CellType = TextCellType158
        Me.sprITForm2026_Sheet1.Cells.Get(17, 2).Value = "Certificate of donation under section 45(4)(a) of the Act"
        Me.sprITForm2026_Sheet1.Cells.Get(18, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(18, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(18, 0).Value = "17"
        Me.sprITForm2026_Sheet1.Cells.Get(18, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(18, 1).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(18, 1).Value = "3CF"
        Me.sprITForm2026_Sheet1.Cells.Get(18, 2).BackColor = System.Drawing.Color.Transparent
        TextCellType159.Multiline = True
        TextCellType159.WordWrap = True
        Me.sprITForm2026_Sheet1.Cells.Get(18, 2).CellType = TextCellType159
        Me.sprITForm2026_Sheet1.Cells.Get(18, 2).Value = "Application for approval of a company under section 45(3)(b) and of a research associ" & _
    "ation, university, college or other institution under" & Global.Microsoft.VisualBasic.ChrW(10) & "section 45(4)(b) of the Act"
        Me.sprITForm2026_Sheet1.Cells.Get(19, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(19, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(19, 0).Value = "18"
        Me.sprITForm2026_Sheet1.Cells.Get(19, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(19, 1).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(19, 1).Value = "3CN"
        Me.sprITForm2026_Sheet1.Cells.Get(19, 2).BackColor = System.Drawing.Color.Transparent
        TextCellType160.Multiline = True
        TextCellType160.WordWrap = True
        Me.sprITForm2026_Sheet1.Cells.Get(19, 2).CellType = TextCellType160
        Me.sprITForm2026_Sheet1.Cells.Get(19, 2).Value = "Application for notification of affordable housing project as specified business under" & _
    " section 46 of the Act"
        Me.sprITForm2026_Sheet1.Cells.Get(20, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(20, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(20, 0).Value = "19"
        Me.sprITForm2026_Sheet1.Cells.Get(20, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(20, 1).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(20, 1).Value = "3CS"
        Me.sprITForm2026_Sheet1.Cells.Get(20, 2).BackColor = System.Drawing.Color.Transparent
        TextCellType161.Multiline = True
        TextCellType161.WordWrap = True
        Me.sprITForm2026_Sheet1.Cells.Get(20, 2).CellType = TextCellType161
        Me.sprITForm2026_Sheet1.Cells.Get(20, 2).Value = "Application for notification of a semiconductor wafer fabrication manufacturing unit as s" & _
    "pecified business under section 46 of the Act"
        Me.sprITForm2026_Sheet1.Cells.Get(21, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(21, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(21, 0).Value = "20"
        Me.sprITForm2026_Sheet1.Cells.Get(21, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(21, 1).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(21, 1).Value = "3C-O"
        Me.sprITForm2026_Sheet1.Cells.Get(21, 2).BackColor = System.Drawing.Color.Transparent
        TextCellType162.Multiline = True
        TextCellType162.WordWrap = True
        Me.sprITForm2026_Sheet1.Cells.Get(21, 2).CellType = TextCellType162
        Me.sprITForm2026_Sheet1.Cells.Get(21, 2).Value = "Application for approval of agricultural extension project under section 47(1)(a) of " & _
    "the Act"
        Me.sprITForm2026_Sheet1.Cells.Get(22, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(22, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(22, 0).Value = "21"
        Me.sprITForm2026_Sheet1.Cells.Get(22, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(22, 1).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(22, 1).Value = "3CP"
        Me.sprITForm2026_Sheet1.Cells.Get(22, 2).BackColor = System.Drawing.Color.Transparent
        TextCellType163.Multiline = True
        TextCellType163.WordWrap = True
        Me.sprITForm2026_Sheet1.Cells.Get(22, 2).CellType = TextCellType163
        Me.sprITForm2026_Sheet1.Cells.Get(22, 2).Value = "Form for notification of agricultural extension project under section 47(1)(a) of the " & _
    "Act"
        Me.sprITForm2026_Sheet1.Cells.Get(23, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(23, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(23, 0).Value = "22"
        Me.sprITForm2026_Sheet1.Cells.Get(23, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(23, 1).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(23, 1).Value = "3CQ"
        Me.sprITForm2026_Sheet1.Cells.Get(23, 2).BackColor = System.Drawing.Color.Transparent
        TextCellType164.Multiline = True
        TextCellType164.WordWrap = True
        Me.sprITForm2026_Sheet1.Cells.Get(23, 2).CellType = TextCellType164
        Me.sprITForm2026_Sheet1.Cells.Get(23, 2).Value = "Application for approval of skill development project under section 47(1)(b) of the Act"
        Me.sprITForm2026_Sheet1.Cells.Get(24, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(24, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(24, 0).Value = "23"
        Me.sprITForm2026_Sheet1.Cells.Get(24, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(24, 1).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(24, 1).Value = "3CR"
        Me.sprITForm2026_Sheet1.Cells.Get(24, 2).BackColor = System.Drawing.Color.Transparent
        TextCellType165.Multiline = True
        TextCellType165.WordWrap = True
        Me.sprITForm2026_Sheet1.Cells.Get(24, 2).CellType = TextCellType165
        Me.sprITForm2026_Sheet1.Cells.Get(24, 2).Value = "Form for notification of skill development project under section 47(1)(b) of the Act"
        Me.sprITForm2026_Sheet1.Cells.Get(25, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(25, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(25, 0).Value = "24"
        Me.sprITForm2026_Sheet1.Cells.Get(25, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(25, 1).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(25, 1).Value = "3CE"
        Me.sprITForm2026_Sheet1.Cells.Get(25, 2).BackColor = System.Drawing.Color.Transparent
        TextCellType166.Multiline = True
        TextCellType166.WordWrap = True
        Me.sprITForm2026_Sheet1.Cells.Get(25, 2).CellType = TextCellType166
        Me.sprITForm2026_Sheet1.Cells.Get(25, 2).Value = "Audit Report under section 59 of the Act"
        Me.sprITForm2026_Sheet1.Cells.Get(26, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(26, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(26, 0).Value = "25"
        Me.sprITForm2026_Sheet1.Cells.Get(26, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(26, 1).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(26, 1).Value = "3C"
        Me.sprITForm2026_Sheet1.Cells.Get(26, 2).BackColor = System.Drawing.Color.Transparent
        TextCellType167.Multiline = True
        TextCellType167.WordWrap = True
        Me.sprITForm2026_Sheet1.Cells.Get(26, 2).CellType = TextCellType167
        Me.sprITForm2026_Sheet1.Cells.Get(26, 2).Value = "Form of daily case register"
        Me.sprITForm2026_Sheet1.Cells.Get(27, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(27, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(27, 0).Value = "26"
        Me.sprITForm2026_Sheet1.Cells.Get(27, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(27, 1).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(27, 1).Value = "3CA, 3CB, 3CD"
        Me.sprITForm2026_Sheet1.Cells.Get(27, 2).BackColor = System.Drawing.Color.Transparent
        TextCellType168.Multiline = True
        TextCellType168.WordWrap = True
        Me.sprITForm2026_Sheet1.Cells.Get(27, 2).CellType = TextCellType168
        Me.sprITForm2026_Sheet1.Cells.Get(27, 2).Value = "Audit report and Statement of particulars required to be furnished" & Global.Microsoft.VisualBasic.ChrW(10) & "under section 63 of the Act"
        Me.sprITForm2026_Sheet1.Cells.Get(28, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(28, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(28, 0).Value = "27"
        Me.sprITForm2026_Sheet1.Cells.Get(28, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(28, 1).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(28, 1).Value = "5C"
        Me.sprITForm2026_Sheet1.Cells.Get(28, 2).BackColor = System.Drawing.Color.Transparent
        TextCellType169.Multiline = True
        TextCellType169.WordWrap = True
        Me.sprITForm2026_Sheet1.Cells.Get(28, 2).CellType = TextCellType169
        Me.sprITForm2026_Sheet1.Cells.Get(28, 2).Value = "Details of amount attributed to capital asset remaining with the specified entity"
        Me.sprITForm2026_Sheet1.Cells.Get(29, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(29, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(29, 0).Value = "28"
        Me.sprITForm2026_Sheet1.Cells.Get(29, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(29, 1).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(29, 1).Value = "3CEA"
        Me.sprITForm2026_Sheet1.Cells.Get(29, 2).BackColor = System.Drawing.Color.Transparent
        TextCellType170.Multiline = True
        TextCellType170.WordWrap = True
        Me.sprITForm2026_Sheet1.Cells.Get(29, 2).CellType = TextCellType170
        Me.sprITForm2026_Sheet1.Cells.Get(29, 2).Value = "Report of an accountant to be furnished by an assessee under Section 77(4) of the Ac" & _
    "t relating to the computation of capital gains in the" & Global.Microsoft.VisualBasic.ChrW(10) & "case of slump sale"
        Me.sprITForm2026_Sheet1.Cells.Get(30, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(30, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(30, 0).Value = "29"
        Me.sprITForm2026_Sheet1.Cells.Get(30, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(30, 1).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(30, 1).Value = "62"
        Me.sprITForm2026_Sheet1.Cells.Get(30, 2).BackColor = System.Drawing.Color.Transparent
        TextCellType171.Multiline = True
        TextCellType171.WordWrap = True
        Me.sprITForm2026_Sheet1.Cells.Get(30, 2).CellType = TextCellType171
        Me.sprITForm2026_Sheet1.Cells.Get(30, 2).Value = resources.GetString("resource.Value2")
        Me.sprITForm2026_Sheet1.Cells.Get(31, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(31, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(31, 0).Value = "30"
        Me.sprITForm2026_Sheet1.Cells.Get(31, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(31, 1).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(31, 1).Value = "10-IA"
        Me.sprITForm2026_Sheet1.Cells.Get(31, 2).BackColor = System.Drawing.Color.Transparent
        TextCellType172.Multiline = True
        TextCellType172.WordWrap = True
        Me.sprITForm2026_Sheet1.Cells.Get(31, 2).CellType = TextCellType172
        Me.sprITForm2026_Sheet1.Cells.Get(31, 2).Value = resources.GetString("resource.Value3")
        Me.sprITForm2026_Sheet1.Cells.Get(32, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(32, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(32, 0).Value = "31"
        Me.sprITForm2026_Sheet1.Cells.Get(32, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(32, 1).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(32, 1).Value = "10BA"
        Me.sprITForm2026_Sheet1.Cells.Get(32, 2).BackColor = System.Drawing.Color.Transparent
        TextCellType173.Multiline = True
        TextCellType173.WordWrap = True
        Me.sprITForm2026_Sheet1.Cells.Get(32, 2).CellType = TextCellType173
        Me.sprITForm2026_Sheet1.Cells.Get(32, 2).Value = "Declaration to be filed by the assessee claiming deduction for rents paid under secti" & _
    "on 134 of the Act"
        Me.sprITForm2026_Sheet1.Cells.Get(33, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(33, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(33, 0).Value = "32"
        Me.sprITForm2026_Sheet1.Cells.Get(33, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(33, 1).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(33, 1).Value = "New Form"
        Me.sprITForm2026_Sheet1.Cells.Get(33, 2).BackColor = System.Drawing.Color.Transparent
        TextCellType174.Multiline = True
        TextCellType174.WordWrap = True
        Me.sprITForm2026_Sheet1.Cells.Get(33, 2).CellType = TextCellType174
        Me.sprITForm2026_Sheet1.Cells.Get(33, 2).Value = "Audit report under sections 46, 138, 139, 140(8), 141, 142, 143, 144 of the Act"
        Me.sprITForm2026_Sheet1.Cells.Get(34, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(34, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(34, 0).Value = "33"
        Me.sprITForm2026_Sheet1.Cells.Get(34, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(34, 1).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(34, 1).Value = "56FF"
        Me.sprITForm2026_Sheet1.Cells.Get(34, 2).BackColor = System.Drawing.Color.Transparent
        TextCellType175.Multiline = True
        TextCellType175.WordWrap = True
        Me.sprITForm2026_Sheet1.Cells.Get(34, 2).CellType = TextCellType175
        Me.sprITForm2026_Sheet1.Cells.Get(34, 2).Value = "Particulars to be furnished under section 144 of the Act"
        Me.sprITForm2026_Sheet1.Cells.Get(35, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(35, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(35, 0).Value = "34"
        Me.sprITForm2026_Sheet1.Cells.Get(35, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(35, 1).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(35, 1).Value = "10DA"
        Me.sprITForm2026_Sheet1.Cells.Get(35, 2).BackColor = System.Drawing.Color.Transparent
        TextCellType176.Multiline = True
        TextCellType176.WordWrap = True
        Me.sprITForm2026_Sheet1.Cells.Get(35, 2).CellType = TextCellType176
        Me.sprITForm2026_Sheet1.Cells.Get(35, 2).Value = "Report for deduction in respect of additional employee cost under section 146 of the A" & _
    "ct"
        Me.sprITForm2026_Sheet1.Cells.Get(36, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(36, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(36, 0).Value = "35"
        Me.sprITForm2026_Sheet1.Cells.Get(36, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(36, 1).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(36, 1).Value = "10CCF"
        Me.sprITForm2026_Sheet1.Cells.Get(36, 2).BackColor = System.Drawing.Color.Transparent
        TextCellType177.Multiline = True
        TextCellType177.WordWrap = True
        Me.sprITForm2026_Sheet1.Cells.Get(36, 2).CellType = TextCellType177
        Me.sprITForm2026_Sheet1.Cells.Get(36, 2).Value = "Report for deduction in respect of income of Offshore Banking Units and Units of Int" & _
    "ernational Financial Services Centre under section 147(4)(a) of the Act"
        Me.sprITForm2026_Sheet1.Cells.Get(37, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(37, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(37, 0).Value = "36"
        Me.sprITForm2026_Sheet1.Cells.Get(37, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(37, 1).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(37, 1).Value = "10CCD"
        Me.sprITForm2026_Sheet1.Cells.Get(37, 2).BackColor = System.Drawing.Color.Transparent
        TextCellType178.Multiline = True
        TextCellType178.WordWrap = True
        Me.sprITForm2026_Sheet1.Cells.Get(37, 2).CellType = TextCellType178
        Me.sprITForm2026_Sheet1.Cells.Get(37, 2).Value = "Certificate under section 151(5) of the Act for Authors of certain books in receipt of" & _
    " Royalty Income"
        Me.sprITForm2026_Sheet1.Cells.Get(38, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(38, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(38, 0).Value = "37"
        Me.sprITForm2026_Sheet1.Cells.Get(38, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(38, 1).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(38, 1).Value = "10CCE"
        Me.sprITForm2026_Sheet1.Cells.Get(38, 2).BackColor = System.Drawing.Color.Transparent
        TextCellType179.Multiline = True
        TextCellType179.WordWrap = True
        Me.sprITForm2026_Sheet1.Cells.Get(38, 2).CellType = TextCellType179
        Me.sprITForm2026_Sheet1.Cells.Get(38, 2).Value = "Certificate under section 152(5) of the Act for Patentees in receipt of royalty incom" & _
    "e"
        Me.sprITForm2026_Sheet1.Cells.Get(39, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(39, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(39, 0).Value = "38"
        Me.sprITForm2026_Sheet1.Cells.Get(39, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(39, 1).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(39, 1).Value = "10H"
        Me.sprITForm2026_Sheet1.Cells.Get(39, 2).BackColor = System.Drawing.Color.Transparent
        TextCellType180.Multiline = True
        TextCellType180.WordWrap = True
        Me.sprITForm2026_Sheet1.Cells.Get(39, 2).CellType = TextCellType180
        Me.sprITForm2026_Sheet1.Cells.Get(39, 2).Value = "Certificate of foreign inward remittance"
        Me.sprITForm2026_Sheet1.Cells.Get(40, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(40, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(40, 0).Value = "39"
        Me.sprITForm2026_Sheet1.Cells.Get(40, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(40, 1).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(40, 1).Value = "10E"
        Me.sprITForm2026_Sheet1.Cells.Get(40, 2).BackColor = System.Drawing.Color.Transparent
        TextCellType181.Multiline = True
        TextCellType181.WordWrap = True
        Me.sprITForm2026_Sheet1.Cells.Get(40, 2).CellType = TextCellType181
        Me.sprITForm2026_Sheet1.Cells.Get(40, 2).Value = "Form for claiming relief under section 157(1) of the Act"
        Me.sprITForm2026_Sheet1.Cells.Get(41, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(41, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(41, 0).Value = "40"
        Me.sprITForm2026_Sheet1.Cells.Get(41, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        InitializeComponentPart6()
        InitializeComponentPart7()
        InitializeComponentPart8()
        InitializeComponentPart9()
        InitializeComponentPart10()
        InitializeComponentPart11()
        InitializeComponentPart12()
    End Sub
End Class
