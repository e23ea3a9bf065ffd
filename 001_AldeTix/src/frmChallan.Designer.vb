<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmChallan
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
        Dim DateTimeCellType1 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmChallan))
        Dim DateTimeCellType4 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Me.sprChallanDetails1 = New FarPoint.Win.Spread.FpSpread()
        Me.sprChallanDetails1_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblSearch = New System.Windows.Forms.Label()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.cboGroup = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnExportToExcel = New System.Windows.Forms.Button()
        Me.lblAssesseeNo = New System.Windows.Forms.Label()
        Me.lblFY = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnPreviewOrPrint = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.PANToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NAMEToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.sprChallanDetails1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprChallanDetails1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'sprChallanDetails1
        '
        Me.sprChallanDetails1.About = "3.0.2004.2005"
        Me.sprChallanDetails1.AccessibleDescription = "sprChallanDetails1, Sheet1, Row 0, Column 0, "
        Me.sprChallanDetails1.BackColor = System.Drawing.Color.Transparent
        Me.sprChallanDetails1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprChallanDetails1.EditModeReplace = True
        Me.sprChallanDetails1.Location = New System.Drawing.Point(0, 0)
        Me.sprChallanDetails1.Margin = New System.Windows.Forms.Padding(4)
        Me.sprChallanDetails1.Name = "sprChallanDetails1"
        Me.sprChallanDetails1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprChallanDetails1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprChallanDetails1_Sheet1})
        Me.sprChallanDetails1.Size = New System.Drawing.Size(1323, 748)
        Me.sprChallanDetails1.TabIndex = 16
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprChallanDetails1.TextTipAppearance = TipAppearance1
        Me.sprChallanDetails1.VisualStyles = FarPoint.Win.VisualStyles.Off
        '
        'sprChallanDetails1_Sheet1
        '
        Me.sprChallanDetails1_Sheet1.Reset()
        Me.sprChallanDetails1_Sheet1.SheetName = "Sheet1"
        Me.sprChallanDetails1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprChallanDetails1_Sheet1.ColumnCount = 20
        Me.sprChallanDetails1_Sheet1.RowCount = 5
        Me.sprChallanDetails1_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "ID"
        Me.sprChallanDetails1_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Challan"
        Me.sprChallanDetails1_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "TY"
        Me.sprChallanDetails1_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Asseessee Name"
        Me.sprChallanDetails1_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "File No."
        Me.sprChallanDetails1_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "PAN"
        Me.sprChallanDetails1_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "TAN"
        Me.sprChallanDetails1_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "Quarter"
        Me.sprChallanDetails1_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "Challan Date"
        Me.sprChallanDetails1_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "Installment No"
        Me.sprChallanDetails1_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "Tax Applicable for Company/Non Comapny"
        Me.sprChallanDetails1_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "Type Of Payment" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.sprChallanDetails1_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "Nature of Payment" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.sprChallanDetails1_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "Total Amount"
        Me.sprChallanDetails1_Sheet1.ColumnHeader.Cells.Get(0, 14).Value = "Cheque Date"
        Me.sprChallanDetails1_Sheet1.ColumnHeader.Cells.Get(0, 15).Value = "Drawn On" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.sprChallanDetails1_Sheet1.ColumnHeader.Cells.Get(0, 16).Value = "Date of Payment"
        Me.sprChallanDetails1_Sheet1.ColumnHeader.Cells.Get(0, 17).Value = "Deposited in Bank Branch"
        Me.sprChallanDetails1_Sheet1.ColumnHeader.Cells.Get(0, 18).Value = "BSR Code Given By Bank"
        Me.sprChallanDetails1_Sheet1.ColumnHeader.Cells.Get(0, 19).Value = "Challan Sr. No. Given by Bank" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.sprChallanDetails1_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprChallanDetails1_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprChallanDetails1_Sheet1.ColumnHeader.Rows.Get(0).Height = 48.0!
        Me.sprChallanDetails1_Sheet1.Columns.Get(0).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprChallanDetails1_Sheet1.Columns.Get(0).Label = "ID"
        Me.sprChallanDetails1_Sheet1.Columns.Get(0).Locked = True
        Me.sprChallanDetails1_Sheet1.Columns.Get(0).Visible = False
        Me.sprChallanDetails1_Sheet1.Columns.Get(0).Width = 99.0!
        Me.sprChallanDetails1_Sheet1.Columns.Get(1).AllowAutoFilter = True
        Me.sprChallanDetails1_Sheet1.Columns.Get(1).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprChallanDetails1_Sheet1.Columns.Get(1).Label = "Challan"
        Me.sprChallanDetails1_Sheet1.Columns.Get(1).Locked = True
        Me.sprChallanDetails1_Sheet1.Columns.Get(1).Width = 78.0!
        Me.sprChallanDetails1_Sheet1.Columns.Get(2).AllowAutoFilter = True
        Me.sprChallanDetails1_Sheet1.Columns.Get(2).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprChallanDetails1_Sheet1.Columns.Get(2).Label = "TY"
        Me.sprChallanDetails1_Sheet1.Columns.Get(2).Locked = True
        Me.sprChallanDetails1_Sheet1.Columns.Get(2).Width = 85.0!
        Me.sprChallanDetails1_Sheet1.Columns.Get(3).AllowAutoFilter = True
        Me.sprChallanDetails1_Sheet1.Columns.Get(3).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprChallanDetails1_Sheet1.Columns.Get(3).Label = "Asseessee Name"
        Me.sprChallanDetails1_Sheet1.Columns.Get(3).Width = 95.0!
        Me.sprChallanDetails1_Sheet1.Columns.Get(4).AllowAutoFilter = True
        Me.sprChallanDetails1_Sheet1.Columns.Get(4).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprChallanDetails1_Sheet1.Columns.Get(4).Label = "File No."
        Me.sprChallanDetails1_Sheet1.Columns.Get(4).Width = 75.0!
        Me.sprChallanDetails1_Sheet1.Columns.Get(5).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprChallanDetails1_Sheet1.Columns.Get(5).Label = "PAN"
        Me.sprChallanDetails1_Sheet1.Columns.Get(6).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprChallanDetails1_Sheet1.Columns.Get(6).Label = "TAN"
        Me.sprChallanDetails1_Sheet1.Columns.Get(7).AllowAutoFilter = True
        Me.sprChallanDetails1_Sheet1.Columns.Get(7).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprChallanDetails1_Sheet1.Columns.Get(7).Label = "Quarter"
        Me.sprChallanDetails1_Sheet1.Columns.Get(7).Locked = True
        Me.sprChallanDetails1_Sheet1.Columns.Get(7).Width = 86.0!
        Me.sprChallanDetails1_Sheet1.Columns.Get(8).AllowAutoFilter = True
        Me.sprChallanDetails1_Sheet1.Columns.Get(8).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DateTimeCellType1.Calendar = CType(resources.GetObject("DateTimeCellType1.Calendar"), System.Globalization.Calendar)
        DateTimeCellType1.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType1.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType1.DateDefault = New Date(2016, 7, 28, 17, 30, 17, 0)
        DateTimeCellType1.TimeDefault = New Date(2016, 7, 28, 17, 30, 17, 0)
        Me.sprChallanDetails1_Sheet1.Columns.Get(8).CellType = DateTimeCellType1
        Me.sprChallanDetails1_Sheet1.Columns.Get(8).Label = "Challan Date"
        Me.sprChallanDetails1_Sheet1.Columns.Get(8).Locked = True
        Me.sprChallanDetails1_Sheet1.Columns.Get(8).Width = 95.0!
        Me.sprChallanDetails1_Sheet1.Columns.Get(9).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprChallanDetails1_Sheet1.Columns.Get(9).Label = "Installment No"
        Me.sprChallanDetails1_Sheet1.Columns.Get(9).Locked = True
        Me.sprChallanDetails1_Sheet1.Columns.Get(9).Width = 81.0!
        Me.sprChallanDetails1_Sheet1.Columns.Get(10).AllowAutoFilter = True
        Me.sprChallanDetails1_Sheet1.Columns.Get(10).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprChallanDetails1_Sheet1.Columns.Get(10).Label = "Tax Applicable for Company/Non Comapny"
        Me.sprChallanDetails1_Sheet1.Columns.Get(10).Locked = True
        Me.sprChallanDetails1_Sheet1.Columns.Get(10).Width = 183.0!
        Me.sprChallanDetails1_Sheet1.Columns.Get(11).AllowAutoFilter = True
        Me.sprChallanDetails1_Sheet1.Columns.Get(11).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprChallanDetails1_Sheet1.Columns.Get(11).Label = "Type Of Payment" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.sprChallanDetails1_Sheet1.Columns.Get(11).Locked = True
        Me.sprChallanDetails1_Sheet1.Columns.Get(11).Width = 124.0!
        Me.sprChallanDetails1_Sheet1.Columns.Get(12).AllowAutoFilter = True
        Me.sprChallanDetails1_Sheet1.Columns.Get(12).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprChallanDetails1_Sheet1.Columns.Get(12).Label = "Nature of Payment" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.sprChallanDetails1_Sheet1.Columns.Get(12).Locked = True
        Me.sprChallanDetails1_Sheet1.Columns.Get(12).Width = 121.0!
        Me.sprChallanDetails1_Sheet1.Columns.Get(13).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprChallanDetails1_Sheet1.Columns.Get(13).Label = "Total Amount"
        Me.sprChallanDetails1_Sheet1.Columns.Get(13).Locked = True
        Me.sprChallanDetails1_Sheet1.Columns.Get(13).Width = 125.0!
        Me.sprChallanDetails1_Sheet1.Columns.Get(14).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprChallanDetails1_Sheet1.Columns.Get(14).Label = "Cheque Date"
        Me.sprChallanDetails1_Sheet1.Columns.Get(14).Locked = True
        Me.sprChallanDetails1_Sheet1.Columns.Get(14).Width = 121.0!
        Me.sprChallanDetails1_Sheet1.Columns.Get(15).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprChallanDetails1_Sheet1.Columns.Get(15).Label = "Drawn On" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.sprChallanDetails1_Sheet1.Columns.Get(15).Locked = True
        Me.sprChallanDetails1_Sheet1.Columns.Get(15).Width = 120.0!
        DateTimeCellType4.Calendar = CType(resources.GetObject("DateTimeCellType2.Calendar"), System.Globalization.Calendar)
        DateTimeCellType4.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType4.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType4.DateDefault = New Date(2015, 3, 3, 13, 36, 48, 0)
        DateTimeCellType4.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType4.TimeDefault = New Date(2015, 3, 3, 13, 36, 48, 0)
        DateTimeCellType4.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprChallanDetails1_Sheet1.Columns.Get(16).CellType = DateTimeCellType4
        Me.sprChallanDetails1_Sheet1.Columns.Get(16).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprChallanDetails1_Sheet1.Columns.Get(16).Label = "Date of Payment"
        Me.sprChallanDetails1_Sheet1.Columns.Get(16).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChallanDetails1_Sheet1.Columns.Get(16).Width = 118.0!
        TextCellType1.MaxLength = 500
        TextCellType1.Multiline = True
        TextCellType1.WordWrap = True
        Me.sprChallanDetails1_Sheet1.Columns.Get(17).CellType = TextCellType1
        Me.sprChallanDetails1_Sheet1.Columns.Get(17).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprChallanDetails1_Sheet1.Columns.Get(17).Label = "Deposited in Bank Branch"
        Me.sprChallanDetails1_Sheet1.Columns.Get(17).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChallanDetails1_Sheet1.Columns.Get(17).Width = 119.0!
        TextCellType2.CharacterSet = FarPoint.Win.Spread.CellType.CharacterSet.AllIncludingBoxDrawings
        Me.sprChallanDetails1_Sheet1.Columns.Get(18).CellType = TextCellType2
        Me.sprChallanDetails1_Sheet1.Columns.Get(18).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprChallanDetails1_Sheet1.Columns.Get(18).Label = "BSR Code Given By Bank"
        Me.sprChallanDetails1_Sheet1.Columns.Get(18).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChallanDetails1_Sheet1.Columns.Get(18).Width = 117.0!
        TextCellType3.CharacterSet = FarPoint.Win.Spread.CellType.CharacterSet.AllIncludingBoxDrawings
        Me.sprChallanDetails1_Sheet1.Columns.Get(19).CellType = TextCellType3
        Me.sprChallanDetails1_Sheet1.Columns.Get(19).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprChallanDetails1_Sheet1.Columns.Get(19).Label = "Challan Sr. No. Given by Bank" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.sprChallanDetails1_Sheet1.Columns.Get(19).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChallanDetails1_Sheet1.Columns.Get(19).Width = 129.0!
        Me.sprChallanDetails1_Sheet1.DataAutoCellTypes = False
        Me.sprChallanDetails1_Sheet1.DataAutoHeadings = False
        Me.sprChallanDetails1_Sheet1.DataAutoSizeColumns = False
        Me.sprChallanDetails1_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprChallanDetails1_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprChallanDetails1_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprChallanDetails1_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprChallanDetails1_Sheet1.Rows.Get(0).Height = 22.0!
        Me.sprChallanDetails1_Sheet1.Rows.Get(1).Height = 22.0!
        Me.sprChallanDetails1_Sheet1.Rows.Get(2).Height = 22.0!
        Me.sprChallanDetails1_Sheet1.Rows.Get(3).Height = 22.0!
        Me.sprChallanDetails1_Sheet1.Rows.Get(4).Height = 22.0!
        Me.sprChallanDetails1_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprChallanDetails1_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprChallanDetails1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(573, 2)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(149, 20)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Challan Register"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.lblSearch)
        Me.Panel1.Controls.Add(Me.txtSearch)
        Me.Panel1.Controls.Add(Me.cboGroup)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.btnExportToExcel)
        Me.Panel1.Controls.Add(Me.lblAssesseeNo)
        Me.Panel1.Controls.Add(Me.lblFY)
        Me.Panel1.Controls.Add(Me.Label60)
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Controls.Add(Me.btnPreviewOrPrint)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1323, 80)
        Me.Panel1.TabIndex = 18
        '
        'lblSearch
        '
        Me.lblSearch.AutoSize = True
        Me.lblSearch.BackColor = System.Drawing.Color.Transparent
        Me.lblSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSearch.Location = New System.Drawing.Point(1070, 50)
        Me.lblSearch.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSearch.Name = "lblSearch"
        Me.lblSearch.Size = New System.Drawing.Size(68, 20)
        Me.lblSearch.TabIndex = 444
        Me.lblSearch.Text = "Search"
        '
        'txtSearch
        '
        Me.txtSearch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSearch.Location = New System.Drawing.Point(1147, 48)
        Me.txtSearch.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(146, 22)
        Me.txtSearch.TabIndex = 443
        '
        'cboGroup
        '
        Me.cboGroup.FormattingEnabled = True
        Me.cboGroup.Location = New System.Drawing.Point(143, 39)
        Me.cboGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.cboGroup.Name = "cboGroup"
        Me.cboGroup.Size = New System.Drawing.Size(339, 24)
        Me.cboGroup.TabIndex = 439
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(4, 41)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(107, 20)
        Me.Label2.TabIndex = 438
        Me.Label2.Text = "Select Group"
        '
        'btnExportToExcel
        '
        Me.btnExportToExcel.BackColor = System.Drawing.Color.Transparent
        Me.btnExportToExcel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnExportToExcel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExportToExcel.Location = New System.Drawing.Point(1080, 4)
        Me.btnExportToExcel.Margin = New System.Windows.Forms.Padding(4)
        Me.btnExportToExcel.Name = "btnExportToExcel"
        Me.btnExportToExcel.Size = New System.Drawing.Size(119, 31)
        Me.btnExportToExcel.TabIndex = 437
        Me.btnExportToExcel.Text = "Export to Excel"
        Me.btnExportToExcel.UseVisualStyleBackColor = False
        '
        'lblAssesseeNo
        '
        Me.lblAssesseeNo.AutoSize = True
        Me.lblAssesseeNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAssesseeNo.Location = New System.Drawing.Point(285, 1)
        Me.lblAssesseeNo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAssesseeNo.Name = "lblAssesseeNo"
        Me.lblAssesseeNo.Size = New System.Drawing.Size(41, 20)
        Me.lblAssesseeNo.TabIndex = 435
        Me.lblAssesseeNo.Text = "ANo"
        Me.lblAssesseeNo.Visible = False
        '
        'lblFY
        '
        Me.lblFY.AutoSize = True
        Me.lblFY.BackColor = System.Drawing.Color.Transparent
        Me.lblFY.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFY.Location = New System.Drawing.Point(139, 2)
        Me.lblFY.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblFY.Name = "lblFY"
        Me.lblFY.Size = New System.Drawing.Size(96, 20)
        Me.lblFY.TabIndex = 434
        Me.lblFY.Text = "2014-2015"
        Me.lblFY.Visible = False
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.BackColor = System.Drawing.Color.Transparent
        Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.Location = New System.Drawing.Point(5, 1)
        Me.Label60.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(115, 20)
        Me.Label60.TabIndex = 433
        Me.Label60.Text = "Financial Year"
        Me.Label60.Visible = False
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Image = CType(resources.GetObject("btnClose.Image"), System.Drawing.Image)
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClose.Location = New System.Drawing.Point(1206, 4)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(88, 31)
        Me.btnClose.TabIndex = 21
        Me.btnClose.Text = "&Close"
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Transparent
        Me.btnSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Image = CType(resources.GetObject("btnSave.Image"), System.Drawing.Image)
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(838, 4)
        Me.btnSave.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(88, 31)
        Me.btnSave.TabIndex = 18
        Me.btnSave.Text = "&Save "
        Me.btnSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'btnPreviewOrPrint
        '
        Me.btnPreviewOrPrint.BackColor = System.Drawing.Color.Transparent
        Me.btnPreviewOrPrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPreviewOrPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPreviewOrPrint.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPreviewOrPrint.Image = CType(resources.GetObject("btnPreviewOrPrint.Image"), System.Drawing.Image)
        Me.btnPreviewOrPrint.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPreviewOrPrint.Location = New System.Drawing.Point(933, 4)
        Me.btnPreviewOrPrint.Margin = New System.Windows.Forms.Padding(4)
        Me.btnPreviewOrPrint.Name = "btnPreviewOrPrint"
        Me.btnPreviewOrPrint.Size = New System.Drawing.Size(137, 31)
        Me.btnPreviewOrPrint.TabIndex = 19
        Me.btnPreviewOrPrint.Text = "Preview/Print"
        Me.btnPreviewOrPrint.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPreviewOrPrint.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.sprChallanDetails1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 80)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1323, 748)
        Me.Panel2.TabIndex = 19
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PANToolStripMenuItem, Me.NAMEToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(121, 52)
        '
        'PANToolStripMenuItem
        '
        Me.PANToolStripMenuItem.Name = "PANToolStripMenuItem"
        Me.PANToolStripMenuItem.Size = New System.Drawing.Size(120, 24)
        Me.PANToolStripMenuItem.Text = "PAN"
        '
        'NAMEToolStripMenuItem
        '
        Me.NAMEToolStripMenuItem.Name = "NAMEToolStripMenuItem"
        Me.NAMEToolStripMenuItem.Size = New System.Drawing.Size(120, 24)
        Me.NAMEToolStripMenuItem.Text = "NAME"
        '
        'frmChallan
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1323, 828)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmChallan"
        Me.Text = "Challan Register"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.sprChallanDetails1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprChallanDetails1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents sprChallanDetails1 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents btnExportToExcel As System.Windows.Forms.Button
    Friend WithEvents sprChallanDetails1_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnPreviewOrPrint As System.Windows.Forms.Button
    Friend WithEvents lblFY As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents lblAssesseeNo As System.Windows.Forms.Label
    Friend WithEvents sprChallan As FarPoint.Win.Spread.FpSpread
    Friend WithEvents cboGroup As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents PANToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NAMEToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents lblSearch As System.Windows.Forms.Label
End Class
