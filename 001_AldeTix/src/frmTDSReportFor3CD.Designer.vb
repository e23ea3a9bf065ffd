Partial Class frmTDSReportFor3CD
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTDSReportFor3CD))
        Dim TipAppearance26 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim CheckBoxCellType12 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim CheckBoxCellType13 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim CheckBoxCellType14 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim CheckBoxCellType15 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim TipAppearance27 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType5 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType6 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim DateTimeCellType1 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim TipAppearance28 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType8 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType9 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim DateTimeCellType2 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim DateTimeCellType3 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim ComboBoxCellType2 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim TextCellType10 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TipAppearance29 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType11 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType12 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType13 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType7 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType8 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType9 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType10 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType11 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType12 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType13 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.chkInclude26QB = New System.Windows.Forms.CheckBox()
        Me.btnGenerateTDSSummaryReport = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnExportToExcel = New System.Windows.Forms.Button()
        Me.btnPreviewPrint = New System.Windows.Forms.Button()
        Me.cboGenerateFrom = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboReportType = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblAssesseeNo = New System.Windows.Forms.Label()
        Me.lblFY = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lblNotesInterestPaid = New System.Windows.Forms.Label()
        Me.lblReturnFurnishNotes = New System.Windows.Forms.Label()
        Me.lblTDSReportNotes = New System.Windows.Forms.Label()
        Me.pnlFormDetails = New System.Windows.Forms.Panel()
        Me.sprStatus = New FarPoint.Win.Spread.FpSpread()
        Me.sprStatus_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.grpInterestPaidReport = New System.Windows.Forms.GroupBox()
        Me.sprInterestPaidReport = New FarPoint.Win.Spread.FpSpread()
        Me.sprInterestPaidReport_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.grpReturnFileReport = New System.Windows.Forms.GroupBox()
        Me.sprReturnFileReport = New FarPoint.Win.Spread.FpSpread()
        Me.sprReturnFileReport_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.grpTDSReport = New System.Windows.Forms.GroupBox()
        Me.sprTDSReport = New FarPoint.Win.Spread.FpSpread()
        Me.sprTDSReport_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.pnlFormDetails.SuspendLayout()
        CType(Me.sprStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprStatus_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.grpInterestPaidReport.SuspendLayout()
        CType(Me.sprInterestPaidReport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprInterestPaidReport_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpReturnFileReport.SuspendLayout()
        CType(Me.sprReturnFileReport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprReturnFileReport_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpTDSReport.SuspendLayout()
        CType(Me.sprTDSReport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprTDSReport_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.chkInclude26QB)
        Me.Panel1.Controls.Add(Me.btnGenerateTDSSummaryReport)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.btnExportToExcel)
        Me.Panel1.Controls.Add(Me.btnPreviewPrint)
        Me.Panel1.Controls.Add(Me.cboGenerateFrom)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.cboReportType)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.lblAssesseeNo)
        Me.Panel1.Controls.Add(Me.lblFY)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(992, 76)
        Me.Panel1.TabIndex = 0
        '
        'chkInclude26QB
        '
        Me.chkInclude26QB.AutoSize = True
        Me.chkInclude26QB.Checked = True
        Me.chkInclude26QB.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkInclude26QB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkInclude26QB.Location = New System.Drawing.Point(352, 53)
        Me.chkInclude26QB.Name = "chkInclude26QB"
        Me.chkInclude26QB.Size = New System.Drawing.Size(205, 17)
        Me.chkInclude26QB.TabIndex = 395
        Me.chkInclude26QB.Text = "Include Details from Form 26QB"
        Me.chkInclude26QB.UseVisualStyleBackColor = True
        '
        'btnGenerateTDSSummaryReport
        '
        Me.btnGenerateTDSSummaryReport.BackColor = System.Drawing.Color.Transparent
        Me.btnGenerateTDSSummaryReport.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnGenerateTDSSummaryReport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGenerateTDSSummaryReport.Image = CType(resources.GetObject("btnGenerateTDSSummaryReport.Image"), System.Drawing.Image)
        Me.btnGenerateTDSSummaryReport.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnGenerateTDSSummaryReport.Location = New System.Drawing.Point(617, 47)
        Me.btnGenerateTDSSummaryReport.Name = "btnGenerateTDSSummaryReport"
        Me.btnGenerateTDSSummaryReport.Size = New System.Drawing.Size(119, 25)
        Me.btnGenerateTDSSummaryReport.TabIndex = 394
        Me.btnGenerateTDSSummaryReport.Text = "Generate Report"
        Me.btnGenerateTDSSummaryReport.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnGenerateTDSSummaryReport.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(334, 3)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(432, 15)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "TDS Report for Audit Report Form 3CD (All Reports are Read Only)"
        '
        'btnExportToExcel
        '
        Me.btnExportToExcel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnExportToExcel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExportToExcel.Location = New System.Drawing.Point(835, 47)
        Me.btnExportToExcel.Name = "btnExportToExcel"
        Me.btnExportToExcel.Size = New System.Drawing.Size(106, 25)
        Me.btnExportToExcel.TabIndex = 10
        Me.btnExportToExcel.Text = "Export to Excel"
        Me.btnExportToExcel.UseVisualStyleBackColor = True
        '
        'btnPreviewPrint
        '
        Me.btnPreviewPrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPreviewPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPreviewPrint.Location = New System.Drawing.Point(738, 47)
        Me.btnPreviewPrint.Name = "btnPreviewPrint"
        Me.btnPreviewPrint.Size = New System.Drawing.Size(96, 25)
        Me.btnPreviewPrint.TabIndex = 9
        Me.btnPreviewPrint.Text = "Preview/Print"
        Me.btnPreviewPrint.UseVisualStyleBackColor = True
        '
        'cboGenerateFrom
        '
        Me.cboGenerateFrom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGenerateFrom.DropDownWidth = 250
        Me.cboGenerateFrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboGenerateFrom.FormattingEnabled = True
        Me.cboGenerateFrom.Items.AddRange(New Object() {"Return Form", "Computation"})
        Me.cboGenerateFrom.Location = New System.Drawing.Point(151, 51)
        Me.cboGenerateFrom.Name = "cboGenerateFrom"
        Me.cboGenerateFrom.Size = New System.Drawing.Size(190, 21)
        Me.cboGenerateFrom.TabIndex = 8
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(7, 53)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(142, 16)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Generate Report From"
        '
        'cboReportType
        '
        Me.cboReportType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReportType.DropDownWidth = 250
        Me.cboReportType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboReportType.FormattingEnabled = True
        Me.cboReportType.Items.AddRange(New Object() {"TDS/TCS Detail Report", "Return Furnish Report", "Interest Paid Report"})
        Me.cboReportType.Location = New System.Drawing.Point(151, 28)
        Me.cboReportType.Name = "cboReportType"
        Me.cboReportType.Size = New System.Drawing.Size(190, 21)
        Me.cboReportType.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(7, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(84, 16)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Report Type"
        '
        'lblAssesseeNo
        '
        Me.lblAssesseeNo.AutoSize = True
        Me.lblAssesseeNo.Location = New System.Drawing.Point(97, 12)
        Me.lblAssesseeNo.Name = "lblAssesseeNo"
        Me.lblAssesseeNo.Size = New System.Drawing.Size(28, 13)
        Me.lblAssesseeNo.TabIndex = 2
        Me.lblAssesseeNo.Text = "ANo"
        Me.lblAssesseeNo.Visible = False
        '
        'lblFY
        '
        Me.lblFY.AutoSize = True
        Me.lblFY.BackColor = System.Drawing.Color.Transparent
        Me.lblFY.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFY.Location = New System.Drawing.Point(148, 9)
        Me.lblFY.Name = "lblFY"
        Me.lblFY.Size = New System.Drawing.Size(77, 16)
        Me.lblFY.TabIndex = 4
        Me.lblFY.Text = "2014-2015"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(7, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(94, 16)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Financial Year"
        '
        'Panel2
        '
        Me.Panel2.AutoScroll = True
        Me.Panel2.Controls.Add(Me.lblNotesInterestPaid)
        Me.Panel2.Controls.Add(Me.lblReturnFurnishNotes)
        Me.Panel2.Controls.Add(Me.lblTDSReportNotes)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 591)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(992, 142)
        Me.Panel2.TabIndex = 1
        '
        'lblNotesInterestPaid
        '
        Me.lblNotesInterestPaid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNotesInterestPaid.ForeColor = System.Drawing.Color.DarkBlue
        Me.lblNotesInterestPaid.Location = New System.Drawing.Point(561, 3)
        Me.lblNotesInterestPaid.Name = "lblNotesInterestPaid"
        Me.lblNotesInterestPaid.Size = New System.Drawing.Size(210, 77)
        Me.lblNotesInterestPaid.TabIndex = 2
        Me.lblNotesInterestPaid.Text = resources.GetString("lblNotesInterestPaid.Text")
        Me.lblNotesInterestPaid.Visible = False
        '
        'lblReturnFurnishNotes
        '
        Me.lblReturnFurnishNotes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReturnFurnishNotes.ForeColor = System.Drawing.Color.DarkBlue
        Me.lblReturnFurnishNotes.Location = New System.Drawing.Point(294, 3)
        Me.lblReturnFurnishNotes.Name = "lblReturnFurnishNotes"
        Me.lblReturnFurnishNotes.Size = New System.Drawing.Size(210, 77)
        Me.lblReturnFurnishNotes.TabIndex = 1
        Me.lblReturnFurnishNotes.Text = "Notes:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "1. Return Furnish Details is based on the Return File Details available in e-TDS S" &
    "oftware." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2. Presently 26QB and 26QC File Details will have to add seperatel" &
    "y after exporting to Excel."
        Me.lblReturnFurnishNotes.Visible = False
        '
        'lblTDSReportNotes
        '
        Me.lblTDSReportNotes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTDSReportNotes.ForeColor = System.Drawing.Color.DarkBlue
        Me.lblTDSReportNotes.Location = New System.Drawing.Point(0, 0)
        Me.lblTDSReportNotes.Name = "lblTDSReportNotes"
        Me.lblTDSReportNotes.Size = New System.Drawing.Size(210, 77)
        Me.lblTDSReportNotes.TabIndex = 0
        Me.lblTDSReportNotes.Text = resources.GetString("lblTDSReportNotes.Text")
        Me.lblTDSReportNotes.Visible = False
        '
        'pnlFormDetails
        '
        Me.pnlFormDetails.Controls.Add(Me.sprStatus)
        Me.pnlFormDetails.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlFormDetails.Location = New System.Drawing.Point(0, 76)
        Me.pnlFormDetails.Name = "pnlFormDetails"
        Me.pnlFormDetails.Size = New System.Drawing.Size(992, 187)
        Me.pnlFormDetails.TabIndex = 2
        Me.pnlFormDetails.Visible = False
        '
        'sprStatus
        '
        Me.sprStatus.About = "3.0.2004.2005"
        Me.sprStatus.AccessibleDescription = "sprStatus, Sheet1, Row 0, Column 0, 24Q"
        Me.sprStatus.BackColor = System.Drawing.Color.Transparent
        Me.sprStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprStatus.ClipboardOptions = FarPoint.Win.Spread.ClipboardOptions.NoHeaders
        Me.sprStatus.EditModeReplace = True
        Me.sprStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprStatus.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprStatus.Location = New System.Drawing.Point(233, 6)
        Me.sprStatus.Name = "sprStatus"
        Me.sprStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprStatus.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprStatus_Sheet1})
        Me.sprStatus.Size = New System.Drawing.Size(406, 175)
        Me.sprStatus.TabIndex = 3
        TipAppearance26.BackColor = System.Drawing.SystemColors.Info
        TipAppearance26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance26.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprStatus.TextTipAppearance = TipAppearance26
        Me.sprStatus.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprStatus.VisualStyles = FarPoint.Win.VisualStyles.Off
        '
        'sprStatus_Sheet1
        '
        Me.sprStatus_Sheet1.Reset()
        Me.sprStatus_Sheet1.SheetName = "Sheet1"
        Me.sprStatus_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprStatus_Sheet1.ColumnCount = 6
        Me.sprStatus_Sheet1.RowCount = 8
        Me.sprStatus_Sheet1.Cells.Get(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprStatus_Sheet1.Cells.Get(0, 0).RowSpan = 2
        Me.sprStatus_Sheet1.Cells.Get(0, 0).Value = "24Q"
        Me.sprStatus_Sheet1.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprStatus_Sheet1.Cells.Get(0, 1).Value = "Original"
        Me.sprStatus_Sheet1.Cells.Get(0, 2).Value = False
        Me.sprStatus_Sheet1.Cells.Get(1, 1).Value = "Revised"
        Me.sprStatus_Sheet1.Cells.Get(1, 2).Value = False
        Me.sprStatus_Sheet1.Cells.Get(2, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprStatus_Sheet1.Cells.Get(2, 0).RowSpan = 2
        Me.sprStatus_Sheet1.Cells.Get(2, 0).Value = "26Q"
        Me.sprStatus_Sheet1.Cells.Get(2, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprStatus_Sheet1.Cells.Get(2, 1).Value = "Original"
        Me.sprStatus_Sheet1.Cells.Get(3, 1).Value = "Revised"
        Me.sprStatus_Sheet1.Cells.Get(4, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprStatus_Sheet1.Cells.Get(4, 0).RowSpan = 2
        Me.sprStatus_Sheet1.Cells.Get(4, 0).Value = "27Q"
        Me.sprStatus_Sheet1.Cells.Get(4, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprStatus_Sheet1.Cells.Get(4, 1).Value = "Original"
        Me.sprStatus_Sheet1.Cells.Get(5, 1).Value = "Revised"
        Me.sprStatus_Sheet1.Cells.Get(6, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprStatus_Sheet1.Cells.Get(6, 0).RowSpan = 2
        Me.sprStatus_Sheet1.Cells.Get(6, 0).Value = "27EQ"
        Me.sprStatus_Sheet1.Cells.Get(6, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprStatus_Sheet1.Cells.Get(6, 1).Value = "Original"
        Me.sprStatus_Sheet1.Cells.Get(7, 1).Value = "Revised"
        Me.sprStatus_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Form"
        Me.sprStatus_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Return Type"
        Me.sprStatus_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Q1"
        Me.sprStatus_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Q2"
        Me.sprStatus_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Q3"
        Me.sprStatus_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Q4"
        Me.sprStatus_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprStatus_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprStatus_Sheet1.ColumnHeader.Rows.Get(0).Height = 27.0!
        Me.sprStatus_Sheet1.Columns.Get(0).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprStatus_Sheet1.Columns.Get(0).Label = "Form"
        Me.sprStatus_Sheet1.Columns.Get(0).Width = 57.0!
        Me.sprStatus_Sheet1.Columns.Get(1).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprStatus_Sheet1.Columns.Get(1).Label = "Return Type"
        Me.sprStatus_Sheet1.Columns.Get(1).Width = 77.0!
        Me.sprStatus_Sheet1.Columns.Get(2).CellType = CheckBoxCellType12
        Me.sprStatus_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprStatus_Sheet1.Columns.Get(2).Label = "Q1"
        Me.sprStatus_Sheet1.Columns.Get(3).CellType = CheckBoxCellType13
        Me.sprStatus_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprStatus_Sheet1.Columns.Get(3).Label = "Q2"
        Me.sprStatus_Sheet1.Columns.Get(4).CellType = CheckBoxCellType14
        Me.sprStatus_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprStatus_Sheet1.Columns.Get(4).Label = "Q3"
        Me.sprStatus_Sheet1.Columns.Get(5).CellType = CheckBoxCellType15
        Me.sprStatus_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprStatus_Sheet1.Columns.Get(5).Label = "Q4"
        Me.sprStatus_Sheet1.DataAutoCellTypes = False
        Me.sprStatus_Sheet1.DataAutoHeadings = False
        Me.sprStatus_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprStatus_Sheet1.LockBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprStatus_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprStatus_Sheet1.RowHeader.Columns.Get(0).Width = 29.0!
        Me.sprStatus_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprStatus_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprStatus_Sheet1.Rows.Get(0).Height = 18.0!
        Me.sprStatus_Sheet1.Rows.Get(1).Height = 18.0!
        Me.sprStatus_Sheet1.Rows.Get(2).Height = 18.0!
        Me.sprStatus_Sheet1.Rows.Get(3).Height = 18.0!
        Me.sprStatus_Sheet1.Rows.Get(4).Height = 18.0!
        Me.sprStatus_Sheet1.Rows.Get(5).Height = 18.0!
        Me.sprStatus_Sheet1.Rows.Get(6).Height = 18.0!
        Me.sprStatus_Sheet1.Rows.Get(7).Height = 18.0!
        Me.sprStatus_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprStatus_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprStatus_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Panel3
        '
        Me.Panel3.AutoScroll = True
        Me.Panel3.Controls.Add(Me.grpInterestPaidReport)
        Me.Panel3.Controls.Add(Me.grpReturnFileReport)
        Me.Panel3.Controls.Add(Me.grpTDSReport)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 263)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(992, 328)
        Me.Panel3.TabIndex = 3
        '
        'grpInterestPaidReport
        '
        Me.grpInterestPaidReport.Controls.Add(Me.sprInterestPaidReport)
        Me.grpInterestPaidReport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpInterestPaidReport.ForeColor = System.Drawing.Color.Maroon
        Me.grpInterestPaidReport.Location = New System.Drawing.Point(185, 6)
        Me.grpInterestPaidReport.Name = "grpInterestPaidReport"
        Me.grpInterestPaidReport.Size = New System.Drawing.Size(31, 57)
        Me.grpInterestPaidReport.TabIndex = 401
        Me.grpInterestPaidReport.TabStop = False
        Me.grpInterestPaidReport.Text = "Interest Paid u/s  201(1A) or  206C(7)."
        Me.grpInterestPaidReport.Visible = False
        '
        'sprInterestPaidReport
        '
        Me.sprInterestPaidReport.About = "3.0.2004.2005"
        Me.sprInterestPaidReport.AccessibleDescription = "sprInterestPaidReport, Sheet1, Row 0, Column 0, "
        Me.sprInterestPaidReport.BackColor = System.Drawing.Color.Transparent
        Me.sprInterestPaidReport.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprInterestPaidReport.ClipboardOptions = FarPoint.Win.Spread.ClipboardOptions.NoHeaders
        Me.sprInterestPaidReport.EditModeReplace = True
        Me.sprInterestPaidReport.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprInterestPaidReport.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprInterestPaidReport.Location = New System.Drawing.Point(6, 25)
        Me.sprInterestPaidReport.Name = "sprInterestPaidReport"
        Me.sprInterestPaidReport.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprInterestPaidReport.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprInterestPaidReport_Sheet1})
        Me.sprInterestPaidReport.Size = New System.Drawing.Size(581, 241)
        Me.sprInterestPaidReport.TabIndex = 4
        TipAppearance27.BackColor = System.Drawing.SystemColors.Info
        TipAppearance27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance27.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprInterestPaidReport.TextTipAppearance = TipAppearance27
        Me.sprInterestPaidReport.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprInterestPaidReport.VisualStyles = FarPoint.Win.VisualStyles.Off
        '
        'sprInterestPaidReport_Sheet1
        '
        Me.sprInterestPaidReport_Sheet1.Reset()
        Me.sprInterestPaidReport_Sheet1.SheetName = "Sheet1"
        Me.sprInterestPaidReport_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprInterestPaidReport_Sheet1.ColumnCount = 4
        Me.sprInterestPaidReport_Sheet1.RowCount = 10
        Me.sprInterestPaidReport_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Tax Deduction and Collection Account Number (TAN)"
        Me.sprInterestPaidReport_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Amount of Interest u/s 201(1A)/206C(7) is payable"
        Me.sprInterestPaidReport_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Amount Paid"
        Me.sprInterestPaidReport_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Date of Payment"
        Me.sprInterestPaidReport_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprInterestPaidReport_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprInterestPaidReport_Sheet1.ColumnHeader.Rows.Get(0).Height = 52.0!
        TextCellType7.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        TextCellType7.CharacterSet = FarPoint.Win.Spread.CellType.CharacterSet.AlphaNumeric
        TextCellType7.MaxLength = 10
        Me.sprInterestPaidReport_Sheet1.Columns.Get(0).CellType = TextCellType7
        Me.sprInterestPaidReport_Sheet1.Columns.Get(0).Label = "Tax Deduction and Collection Account Number (TAN)"
        Me.sprInterestPaidReport_Sheet1.Columns.Get(0).Width = 175.0!
        NumberCellType5.DecimalPlaces = 2
        NumberCellType5.MaximumValue = 999999999999.99R
        NumberCellType5.MinimumValue = -999999999999.99R
        Me.sprInterestPaidReport_Sheet1.Columns.Get(1).CellType = NumberCellType5
        Me.sprInterestPaidReport_Sheet1.Columns.Get(1).Label = "Amount of Interest u/s 201(1A)/206C(7) is payable"
        Me.sprInterestPaidReport_Sheet1.Columns.Get(1).Width = 171.0!
        NumberCellType6.DecimalPlaces = 2
        NumberCellType6.MaximumValue = 999999999999.99R
        NumberCellType6.MinimumValue = -999999999999.99R
        Me.sprInterestPaidReport_Sheet1.Columns.Get(2).CellType = NumberCellType6
        Me.sprInterestPaidReport_Sheet1.Columns.Get(2).Label = "Amount Paid"
        Me.sprInterestPaidReport_Sheet1.Columns.Get(2).Width = 95.0!
        DateTimeCellType1.Calendar = CType(resources.GetObject("DateTimeCellType1.Calendar"), System.Globalization.Calendar)
        DateTimeCellType1.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType1.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType1.DateDefault = New Date(2019, 3, 28, 10, 51, 42, 0)
        DateTimeCellType1.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType1.TimeDefault = New Date(2019, 3, 28, 10, 51, 42, 0)
        DateTimeCellType1.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprInterestPaidReport_Sheet1.Columns.Get(3).CellType = DateTimeCellType1
        Me.sprInterestPaidReport_Sheet1.Columns.Get(3).Label = "Date of Payment"
        Me.sprInterestPaidReport_Sheet1.Columns.Get(3).Width = 101.0!
        Me.sprInterestPaidReport_Sheet1.DataAutoCellTypes = False
        Me.sprInterestPaidReport_Sheet1.DataAutoHeadings = False
        Me.sprInterestPaidReport_Sheet1.DataAutoSizeColumns = False
        Me.sprInterestPaidReport_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprInterestPaidReport_Sheet1.LockBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprInterestPaidReport_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
        Me.sprInterestPaidReport_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprInterestPaidReport_Sheet1.RowHeader.Columns.Get(0).Width = 29.0!
        Me.sprInterestPaidReport_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprInterestPaidReport_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprInterestPaidReport_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprInterestPaidReport_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprInterestPaidReport_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'grpReturnFileReport
        '
        Me.grpReturnFileReport.Controls.Add(Me.sprReturnFileReport)
        Me.grpReturnFileReport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpReturnFileReport.ForeColor = System.Drawing.Color.Maroon
        Me.grpReturnFileReport.Location = New System.Drawing.Point(10, 7)
        Me.grpReturnFileReport.Name = "grpReturnFileReport"
        Me.grpReturnFileReport.Size = New System.Drawing.Size(81, 56)
        Me.grpReturnFileReport.TabIndex = 400
        Me.grpReturnFileReport.TabStop = False
        Me.grpReturnFileReport.Text = "Return Furnish Report"
        Me.grpReturnFileReport.Visible = False
        '
        'sprReturnFileReport
        '
        Me.sprReturnFileReport.About = "3.0.2004.2005"
        Me.sprReturnFileReport.AccessibleDescription = "sprReturnFileReport, Sheet1, Row 0, Column 0, "
        Me.sprReturnFileReport.BackColor = System.Drawing.Color.Transparent
        Me.sprReturnFileReport.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprReturnFileReport.ClipboardOptions = FarPoint.Win.Spread.ClipboardOptions.NoHeaders
        Me.sprReturnFileReport.EditModeReplace = True
        Me.sprReturnFileReport.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprReturnFileReport.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprReturnFileReport.Location = New System.Drawing.Point(18, 24)
        Me.sprReturnFileReport.Name = "sprReturnFileReport"
        Me.sprReturnFileReport.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprReturnFileReport.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprReturnFileReport_Sheet1})
        Me.sprReturnFileReport.Size = New System.Drawing.Size(817, 281)
        Me.sprReturnFileReport.TabIndex = 4
        TipAppearance28.BackColor = System.Drawing.SystemColors.Info
        TipAppearance28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance28.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprReturnFileReport.TextTipAppearance = TipAppearance28
        Me.sprReturnFileReport.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprReturnFileReport.VisualStyles = FarPoint.Win.VisualStyles.Off
        '
        'sprReturnFileReport_Sheet1
        '
        Me.sprReturnFileReport_Sheet1.Reset()
        Me.sprReturnFileReport_Sheet1.SheetName = "Sheet1"
        Me.sprReturnFileReport_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprReturnFileReport_Sheet1.ColumnCount = 6
        Me.sprReturnFileReport_Sheet1.RowCount = 10
        Me.sprReturnFileReport_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Tax Deduction and Collection Account Number (TAN)"
        Me.sprReturnFileReport_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Type" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " of " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Form"
        Me.sprReturnFileReport_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Due Date for Furnishing"
        Me.sprReturnFileReport_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Date of Furnishing, if furnished"
        Me.sprReturnFileReport_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Whether the statement of Tax Deducted or Collected contains information about al" &
    "l details / transactions which are required to be reported"
        Me.sprReturnFileReport_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "If not, please furnish List of Details / Transactions which are not reported."
        Me.sprReturnFileReport_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprReturnFileReport_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprReturnFileReport_Sheet1.ColumnHeader.Rows.Get(0).Height = 104.0!
        Me.sprReturnFileReport_Sheet1.Columns.Get(0).CellType = TextCellType8
        Me.sprReturnFileReport_Sheet1.Columns.Get(0).Label = "Tax Deduction and Collection Account Number (TAN)"
        Me.sprReturnFileReport_Sheet1.Columns.Get(0).Width = 130.0!
        Me.sprReturnFileReport_Sheet1.Columns.Get(1).CellType = TextCellType9
        Me.sprReturnFileReport_Sheet1.Columns.Get(1).Label = "Type" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " of " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Form"
        Me.sprReturnFileReport_Sheet1.Columns.Get(1).Width = 73.0!
        DateTimeCellType2.Calendar = CType(resources.GetObject("DateTimeCellType2.Calendar"), System.Globalization.Calendar)
        DateTimeCellType2.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType2.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType2.DateDefault = New Date(2019, 3, 26, 17, 59, 17, 0)
        DateTimeCellType2.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType2.TimeDefault = New Date(2019, 3, 26, 17, 59, 17, 0)
        DateTimeCellType2.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprReturnFileReport_Sheet1.Columns.Get(2).CellType = DateTimeCellType2
        Me.sprReturnFileReport_Sheet1.Columns.Get(2).Label = "Due Date for Furnishing"
        Me.sprReturnFileReport_Sheet1.Columns.Get(2).Width = 108.0!
        DateTimeCellType3.Calendar = CType(resources.GetObject("DateTimeCellType3.Calendar"), System.Globalization.Calendar)
        DateTimeCellType3.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType3.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType3.DateDefault = New Date(2019, 3, 26, 17, 59, 17, 0)
        DateTimeCellType3.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType3.TimeDefault = New Date(2019, 3, 26, 17, 59, 17, 0)
        DateTimeCellType3.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprReturnFileReport_Sheet1.Columns.Get(3).CellType = DateTimeCellType3
        Me.sprReturnFileReport_Sheet1.Columns.Get(3).Label = "Date of Furnishing, if furnished"
        Me.sprReturnFileReport_Sheet1.Columns.Get(3).Width = 99.0!
        ComboBoxCellType2.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType2.Items = New String() {"Yes", "No"}
        Me.sprReturnFileReport_Sheet1.Columns.Get(4).CellType = ComboBoxCellType2
        Me.sprReturnFileReport_Sheet1.Columns.Get(4).Label = "Whether the statement of Tax Deducted or Collected contains information about all de" &
    "tails / transactions which are required to be reported"
        Me.sprReturnFileReport_Sheet1.Columns.Get(4).Width = 180.0!
        TextCellType10.MaxLength = 10000000
        TextCellType10.Multiline = True
        TextCellType10.WordWrap = True
        Me.sprReturnFileReport_Sheet1.Columns.Get(5).CellType = TextCellType10
        Me.sprReturnFileReport_Sheet1.Columns.Get(5).Label = "If not, please furnish List of Details / Transactions which are not reported."
        Me.sprReturnFileReport_Sheet1.Columns.Get(5).Width = 179.0!
        Me.sprReturnFileReport_Sheet1.DataAutoCellTypes = False
        Me.sprReturnFileReport_Sheet1.DataAutoHeadings = False
        Me.sprReturnFileReport_Sheet1.DataAutoSizeColumns = False
        Me.sprReturnFileReport_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprReturnFileReport_Sheet1.LockBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprReturnFileReport_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
        Me.sprReturnFileReport_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprReturnFileReport_Sheet1.RowHeader.Columns.Get(0).Width = 29.0!
        Me.sprReturnFileReport_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprReturnFileReport_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprReturnFileReport_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprReturnFileReport_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprReturnFileReport_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'grpTDSReport
        '
        Me.grpTDSReport.Controls.Add(Me.sprTDSReport)
        Me.grpTDSReport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpTDSReport.ForeColor = System.Drawing.Color.Maroon
        Me.grpTDSReport.Location = New System.Drawing.Point(118, 5)
        Me.grpTDSReport.Name = "grpTDSReport"
        Me.grpTDSReport.Size = New System.Drawing.Size(50, 46)
        Me.grpTDSReport.TabIndex = 399
        Me.grpTDSReport.TabStop = False
        Me.grpTDSReport.Text = "TDS/TCS Detail Report"
        Me.grpTDSReport.Visible = False
        '
        'sprTDSReport
        '
        Me.sprTDSReport.About = "3.0.2004.2005"
        Me.sprTDSReport.AccessibleDescription = "sprTDSReport, Sheet1, Row 0, Column 0, "
        Me.sprTDSReport.BackColor = System.Drawing.Color.Transparent
        Me.sprTDSReport.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprTDSReport.ClipboardOptions = FarPoint.Win.Spread.ClipboardOptions.NoHeaders
        Me.sprTDSReport.EditModeReplace = True
        Me.sprTDSReport.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprTDSReport.Location = New System.Drawing.Point(8, 18)
        Me.sprTDSReport.Name = "sprTDSReport"
        Me.sprTDSReport.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprTDSReport.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprTDSReport_Sheet1})
        Me.sprTDSReport.Size = New System.Drawing.Size(956, 319)
        Me.sprTDSReport.TabIndex = 398
        TipAppearance29.BackColor = System.Drawing.SystemColors.Info
        TipAppearance29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance29.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprTDSReport.TextTipAppearance = TipAppearance29
        Me.sprTDSReport.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprTDSReport.VisualStyles = FarPoint.Win.VisualStyles.Off
        '
        'sprTDSReport_Sheet1
        '
        Me.sprTDSReport_Sheet1.Reset()
        Me.sprTDSReport_Sheet1.SheetName = "Sheet1"
        Me.sprTDSReport_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprTDSReport_Sheet1.ColumnCount = 11
        Me.sprTDSReport_Sheet1.ColumnHeader.RowCount = 2
        Me.sprTDSReport_Sheet1.RowCount = 10
        Me.sprTDSReport_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "TAN"
        Me.sprTDSReport_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Section"
        Me.sprTDSReport_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Nature of Payment"
        Me.sprTDSReport_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Total Amount of Payment or Receipt of the Nature Specified in column (3)  (Total A" &
    "mount Paid)"
        Me.sprTDSReport_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Total Amount on which Tax was required to be Deducted or Collected out of (4)"
        Me.sprTDSReport_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Total Amount on which Tax was Deducted or Collected at Specified Rate out of (5)"
        Me.sprTDSReport_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "Amount of Tax Deducted or Collected out of (6)"
        Me.sprTDSReport_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "Total Amount on which Tax was Deducted or Collected at less than Specified Rate ou" &
    "t of (7)"
        Me.sprTDSReport_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "Amount of Tax Deducted or Collected on (8)"
        Me.sprTDSReport_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "Amount of Tax Deducted or Collected not Deposited to the Credit of the Central Gove" &
    "rnment out of (6) and (8)"
        Me.sprTDSReport_Sheet1.ColumnHeader.Cells.Get(1, 0).Value = "1"
        Me.sprTDSReport_Sheet1.ColumnHeader.Cells.Get(1, 1).Value = "2"
        Me.sprTDSReport_Sheet1.ColumnHeader.Cells.Get(1, 2).Value = "3"
        Me.sprTDSReport_Sheet1.ColumnHeader.Cells.Get(1, 3).Value = "4"
        Me.sprTDSReport_Sheet1.ColumnHeader.Cells.Get(1, 4).Value = "5"
        Me.sprTDSReport_Sheet1.ColumnHeader.Cells.Get(1, 5).Value = "6"
        Me.sprTDSReport_Sheet1.ColumnHeader.Cells.Get(1, 6).Value = "7"
        Me.sprTDSReport_Sheet1.ColumnHeader.Cells.Get(1, 7).Value = "8"
        Me.sprTDSReport_Sheet1.ColumnHeader.Cells.Get(1, 8).Value = "9"
        Me.sprTDSReport_Sheet1.ColumnHeader.Cells.Get(1, 9).Value = "10"
        Me.sprTDSReport_Sheet1.ColumnHeader.Cells.Get(1, 10).Value = "ID"
        Me.sprTDSReport_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprTDSReport_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprTDSReport_Sheet1.ColumnHeader.Rows.Get(0).Height = 97.0!
        TextCellType11.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.sprTDSReport_Sheet1.Columns.Get(0).CellType = TextCellType11
        Me.sprTDSReport_Sheet1.Columns.Get(0).Label = "1"
        Me.sprTDSReport_Sheet1.Columns.Get(0).Width = 88.0!
        Me.sprTDSReport_Sheet1.Columns.Get(1).CellType = TextCellType12
        Me.sprTDSReport_Sheet1.Columns.Get(1).Label = "2"
        Me.sprTDSReport_Sheet1.Columns.Get(1).Width = 63.0!
        TextCellType13.MaxLength = 500
        Me.sprTDSReport_Sheet1.Columns.Get(2).CellType = TextCellType13
        Me.sprTDSReport_Sheet1.Columns.Get(2).Label = "3"
        Me.sprTDSReport_Sheet1.Columns.Get(2).Width = 187.0!
        NumberCellType7.DecimalPlaces = 2
        NumberCellType7.MaximumValue = 999999999999.99R
        NumberCellType7.MinimumValue = -99999999999.99R
        Me.sprTDSReport_Sheet1.Columns.Get(3).CellType = NumberCellType7
        Me.sprTDSReport_Sheet1.Columns.Get(3).Label = "4"
        Me.sprTDSReport_Sheet1.Columns.Get(3).Width = 150.0!
        NumberCellType8.DecimalPlaces = 2
        NumberCellType8.MaximumValue = 9999999999999.99R
        NumberCellType8.MinimumValue = -9999999999999.99R
        Me.sprTDSReport_Sheet1.Columns.Get(4).CellType = NumberCellType8
        Me.sprTDSReport_Sheet1.Columns.Get(4).Label = "5"
        Me.sprTDSReport_Sheet1.Columns.Get(4).Width = 115.0!
        NumberCellType9.DecimalPlaces = 2
        NumberCellType9.MaximumValue = 9999999999999.99R
        NumberCellType9.MinimumValue = -9999999999999.99R
        Me.sprTDSReport_Sheet1.Columns.Get(5).CellType = NumberCellType9
        Me.sprTDSReport_Sheet1.Columns.Get(5).Label = "6"
        Me.sprTDSReport_Sheet1.Columns.Get(5).Width = 130.0!
        NumberCellType10.DecimalPlaces = 2
        NumberCellType10.MaximumValue = 9999999999999.99R
        NumberCellType10.MinimumValue = -9999999999999.99R
        Me.sprTDSReport_Sheet1.Columns.Get(6).CellType = NumberCellType10
        Me.sprTDSReport_Sheet1.Columns.Get(6).Label = "7"
        Me.sprTDSReport_Sheet1.Columns.Get(6).Width = 97.0!
        NumberCellType11.DecimalPlaces = 2
        NumberCellType11.MaximumValue = 9999999999999.99R
        NumberCellType11.MinimumValue = -9999999999999.99R
        Me.sprTDSReport_Sheet1.Columns.Get(7).CellType = NumberCellType11
        Me.sprTDSReport_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprTDSReport_Sheet1.Columns.Get(7).Label = "8"
        Me.sprTDSReport_Sheet1.Columns.Get(7).Width = 140.0!
        NumberCellType12.DecimalPlaces = 2
        NumberCellType12.MaximumValue = 9999999999999.99R
        NumberCellType12.MinimumValue = -9999999999999.99R
        Me.sprTDSReport_Sheet1.Columns.Get(8).CellType = NumberCellType12
        Me.sprTDSReport_Sheet1.Columns.Get(8).Label = "9"
        Me.sprTDSReport_Sheet1.Columns.Get(8).Width = 98.0!
        NumberCellType13.DecimalPlaces = 2
        NumberCellType13.MaximumValue = 9999999999999.99R
        NumberCellType13.MinimumValue = -9999999999999.99R
        Me.sprTDSReport_Sheet1.Columns.Get(9).CellType = NumberCellType13
        Me.sprTDSReport_Sheet1.Columns.Get(9).Label = "10"
        Me.sprTDSReport_Sheet1.Columns.Get(9).Width = 165.0!
        Me.sprTDSReport_Sheet1.Columns.Get(10).Label = "ID"
        Me.sprTDSReport_Sheet1.Columns.Get(10).Visible = False
        Me.sprTDSReport_Sheet1.DataAutoCellTypes = False
        Me.sprTDSReport_Sheet1.DataAutoHeadings = False
        Me.sprTDSReport_Sheet1.DataAutoSizeColumns = False
        Me.sprTDSReport_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprTDSReport_Sheet1.LockBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprTDSReport_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
        Me.sprTDSReport_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprTDSReport_Sheet1.RowHeader.Columns.Get(0).Width = 29.0!
        Me.sprTDSReport_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprTDSReport_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprTDSReport_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprTDSReport_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprTDSReport_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'frmTDSReportFor3CD
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(992, 733)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.pnlFormDetails)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmTDSReportFor3CD"
        Me.Text = "TDS Report for Audit Report 3CD"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.pnlFormDetails.ResumeLayout(False)
        CType(Me.sprStatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprStatus_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.grpInterestPaidReport.ResumeLayout(False)
        CType(Me.sprInterestPaidReport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprInterestPaidReport_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpReturnFileReport.ResumeLayout(False)
        CType(Me.sprReturnFileReport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprReturnFileReport_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpTDSReport.ResumeLayout(False)
        CType(Me.sprTDSReport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprTDSReport_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
