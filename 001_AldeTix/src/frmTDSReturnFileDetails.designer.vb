<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTDSReturnFileDetails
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
        Dim ComboBoxCellType1 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType2 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType3 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim MaskCellType1 As FarPoint.Win.Spread.CellType.MaskCellType = New FarPoint.Win.Spread.CellType.MaskCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComboBoxCellType4 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ButtonCellType1 As FarPoint.Win.Spread.CellType.ButtonCellType = New FarPoint.Win.Spread.CellType.ButtonCellType()
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ButtonCellType2 As FarPoint.Win.Spread.CellType.ButtonCellType = New FarPoint.Win.Spread.CellType.ButtonCellType()
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim DateTimeCellType1 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTDSReturnFileDetails))
        Dim DateTimeCellType2 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.sprReturnDetails = New FarPoint.Win.Spread.FpSpread()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteRowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteBulkRowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.sprReturnDetails_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.lblAssesseeNo = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnExportToExcel = New System.Windows.Forms.Button()
        Me.btnPreview = New System.Windows.Forms.Button()
        Me.lnkDownloadExcelTemplate = New System.Windows.Forms.LinkLabel()
        Me.sprImport = New FarPoint.Win.Spread.FpSpread()
        Me.sprImport_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.btnImportExcel = New System.Windows.Forms.Button()
        Me.cboFY = New System.Windows.Forms.ComboBox()
        Me.btnUpdateStatus = New System.Windows.Forms.Button()
        Me.btnFillRetunFileDetails = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnFillFromITD = New System.Windows.Forms.Button()
        CType(Me.sprReturnDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.sprReturnDetails_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprImport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprImport_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(376, 2)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(888, 25)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "TDS Return /  137_24G / 121_15G/121_15H  Statement File Details with Acknowledgem" & _
    "ent"
        '
        'sprReturnDetails
        '
        Me.sprReturnDetails.About = "3.0.2004.2005"
        Me.sprReturnDetails.AccessibleDescription = "sprReturnDetails, Sheet1, Row 0, Column 0, "
        Me.sprReturnDetails.BackColor = System.Drawing.Color.Transparent
        Me.sprReturnDetails.ContextMenuStrip = Me.ContextMenuStrip1
        Me.sprReturnDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprReturnDetails.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprReturnDetails.Location = New System.Drawing.Point(1, 101)
        Me.sprReturnDetails.Margin = New System.Windows.Forms.Padding(4)
        Me.sprReturnDetails.Name = "sprReturnDetails"
        Me.sprReturnDetails.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprReturnDetails.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprReturnDetails_Sheet1})
        Me.sprReturnDetails.Size = New System.Drawing.Size(1309, 480)
        Me.sprReturnDetails.TabIndex = 2
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprReturnDetails.TextTipAppearance = TipAppearance1
        Me.sprReturnDetails.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprReturnDetails.VisualStyles = FarPoint.Win.VisualStyles.Off
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.DeleteRowToolStripMenuItem, Me.DeleteBulkRowToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(245, 76)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(244, 24)
        Me.ToolStripMenuItem1.Text = "Delete Receipt PDF Copy"
        '
        'DeleteRowToolStripMenuItem
        '
        Me.DeleteRowToolStripMenuItem.Name = "DeleteRowToolStripMenuItem"
        Me.DeleteRowToolStripMenuItem.Size = New System.Drawing.Size(244, 24)
        Me.DeleteRowToolStripMenuItem.Text = "Delete Row"
        '
        'DeleteBulkRowToolStripMenuItem
        '
        Me.DeleteBulkRowToolStripMenuItem.Name = "DeleteBulkRowToolStripMenuItem"
        Me.DeleteBulkRowToolStripMenuItem.Size = New System.Drawing.Size(244, 24)
        Me.DeleteBulkRowToolStripMenuItem.Text = "Delete Bulk Row "
        '
        'sprReturnDetails_Sheet1
        '
        Me.sprReturnDetails_Sheet1.Reset()
        Me.sprReturnDetails_Sheet1.SheetName = "Sheet1"
        Me.sprReturnDetails_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprReturnDetails_Sheet1.ColumnCount = 15
        Me.sprReturnDetails_Sheet1.RowCount = 10
        Me.sprReturnDetails_Sheet1.Cells.Get(0, 3).Value = ""
        Me.sprReturnDetails_Sheet1.ColumnHeader.AutoText = FarPoint.Win.Spread.HeaderAutoText.Numbers
        Me.sprReturnDetails_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "ID"
        Me.sprReturnDetails_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Form No"
        Me.sprReturnDetails_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Quarter / Month (137_24G)"
        Me.sprReturnDetails_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Return Status"
        Me.sprReturnDetails_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Provisional Receipt No."
        Me.sprReturnDetails_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Filing Return Date"
        Me.sprReturnDetails_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "Acknowledgement No"
        Me.sprReturnDetails_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "Correction Type"
        Me.sprReturnDetails_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "Remark"
        Me.sprReturnDetails_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = " "
        Me.sprReturnDetails_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "Receipt Status"
        Me.sprReturnDetails_Sheet1.ColumnHeader.Cells.Get(0, 10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprReturnDetails_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "Save Receipt (PDF) "
        Me.sprReturnDetails_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "Return Status @TRACES"
        Me.sprReturnDetails_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "TRACES Return Status as on"
        Me.sprReturnDetails_Sheet1.ColumnHeader.Cells.Get(0, 14).Value = "TRACES Remark"
        Me.sprReturnDetails_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprReturnDetails_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprReturnDetails_Sheet1.ColumnHeader.Rows.Get(0).Height = 52.0!
        Me.sprReturnDetails_Sheet1.Columns.Get(0).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprReturnDetails_Sheet1.Columns.Get(0).Label = "ID"
        Me.sprReturnDetails_Sheet1.Columns.Get(0).Visible = False
        Me.sprReturnDetails_Sheet1.Columns.Get(0).Width = 46.0!
        ComboBoxCellType1.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType1.Editable = True
        ComboBoxCellType1.EditorValue = FarPoint.Win.Spread.CellType.EditorValue.ItemData
        ComboBoxCellType1.ItemData = New String() {"138", "140", "144", "143", "137", "121"}
        ComboBoxCellType1.Items = New String() {"Form 138_24Q", "Form 140_26Q", "Form 144_27Q", "Form 143_27EQ", "Form 137_24G", "Form 121_15G/H"}
        ComboBoxCellType1.ListWidth = 100
        Me.sprReturnDetails_Sheet1.Columns.Get(1).CellType = ComboBoxCellType1
        Me.sprReturnDetails_Sheet1.Columns.Get(1).Label = "Form No"
        Me.sprReturnDetails_Sheet1.Columns.Get(1).Width = 95.0!
        ComboBoxCellType2.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType2.Editable = True
        ComboBoxCellType2.Items = New String() {"Q1", "Q2", "Q3", "Q4", "Apr", "May", "Jun", "Jul", "Aug", "Sep", "Oct", "Nov", "Dec", "Jan", "Feb", "Mar"}
        ComboBoxCellType2.ListWidth = 50
        Me.sprReturnDetails_Sheet1.Columns.Get(2).CellType = ComboBoxCellType2
        Me.sprReturnDetails_Sheet1.Columns.Get(2).Label = "Quarter / Month (137_24G)"
        Me.sprReturnDetails_Sheet1.Columns.Get(2).Width = 114.0!
        ComboBoxCellType3.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType3.Editable = True
        ComboBoxCellType3.Items = New String() {"Regular", "Correction", "Original Return Filed", "Return Pending", "Revised Return Filed", "NA"}
        ComboBoxCellType3.ListWidth = 0
        Me.sprReturnDetails_Sheet1.Columns.Get(3).CellType = ComboBoxCellType3
        Me.sprReturnDetails_Sheet1.Columns.Get(3).Label = "Return Status"
        Me.sprReturnDetails_Sheet1.Columns.Get(3).Width = 130.0!
        Me.sprReturnDetails_Sheet1.Columns.Get(4).CellType = TextCellType1
        Me.sprReturnDetails_Sheet1.Columns.Get(4).Label = "Provisional Receipt No."
        Me.sprReturnDetails_Sheet1.Columns.Get(4).Width = 127.0!
        MaskCellType1.CustomMaskCharacters = New String() {"", "", "", "", "", "", "", "", "", ""}
        MaskCellType1.Mask = "##/##/####"
        Me.sprReturnDetails_Sheet1.Columns.Get(5).CellType = MaskCellType1
        Me.sprReturnDetails_Sheet1.Columns.Get(5).Label = "Filing Return Date"
        Me.sprReturnDetails_Sheet1.Columns.Get(5).Width = 121.0!
        TextCellType2.WordWrap = True
        Me.sprReturnDetails_Sheet1.Columns.Get(6).CellType = TextCellType2
        Me.sprReturnDetails_Sheet1.Columns.Get(6).Label = "Acknowledgement No"
        Me.sprReturnDetails_Sheet1.Columns.Get(6).Width = 136.0!
        ComboBoxCellType4.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType4.Editable = True
        ComboBoxCellType4.Items = New String() {"C1 - Deductor Info Change", "C2 - Challan Correction", "C3 - Challan and TDS Correction", "C5 - PAN Correction", "C4 - Salary Annex Correction", "C9 - Challan Addition", "Y - Cancel Return"}
        ComboBoxCellType4.ListWidth = 0
        Me.sprReturnDetails_Sheet1.Columns.Get(7).CellType = ComboBoxCellType4
        Me.sprReturnDetails_Sheet1.Columns.Get(7).Label = "Correction Type"
        Me.sprReturnDetails_Sheet1.Columns.Get(7).Width = 88.0!
        TextCellType3.MaxLength = 1000
        TextCellType3.Multiline = True
        TextCellType3.WordWrap = True
        Me.sprReturnDetails_Sheet1.Columns.Get(8).CellType = TextCellType3
        Me.sprReturnDetails_Sheet1.Columns.Get(8).Label = "Remark"
        Me.sprReturnDetails_Sheet1.Columns.Get(8).Width = 120.0!
        ButtonCellType1.ButtonColor2 = System.Drawing.SystemColors.ButtonFace
        ButtonCellType1.Text = "...."
        Me.sprReturnDetails_Sheet1.Columns.Get(9).CellType = ButtonCellType1
        Me.sprReturnDetails_Sheet1.Columns.Get(9).Label = " "
        Me.sprReturnDetails_Sheet1.Columns.Get(9).Width = 51.0!
        Me.sprReturnDetails_Sheet1.Columns.Get(10).CellType = TextCellType4
        Me.sprReturnDetails_Sheet1.Columns.Get(10).Label = "Receipt Status"
        Me.sprReturnDetails_Sheet1.Columns.Get(10).Locked = True
        Me.sprReturnDetails_Sheet1.Columns.Get(10).Width = 92.0!
        ButtonCellType2.ButtonColor2 = System.Drawing.SystemColors.ButtonFace
        ButtonCellType2.Text = "Save"
        Me.sprReturnDetails_Sheet1.Columns.Get(11).CellType = ButtonCellType2
        Me.sprReturnDetails_Sheet1.Columns.Get(11).Label = "Save Receipt (PDF) "
        Me.sprReturnDetails_Sheet1.Columns.Get(11).Width = 116.0!
        Me.sprReturnDetails_Sheet1.Columns.Get(12).Label = "Return Status @TRACES"
        Me.sprReturnDetails_Sheet1.Columns.Get(12).Visible = False
        Me.sprReturnDetails_Sheet1.Columns.Get(12).Width = 134.0!
        Me.sprReturnDetails_Sheet1.Columns.Get(13).Label = "TRACES Return Status as on"
        Me.sprReturnDetails_Sheet1.Columns.Get(13).Visible = False
        Me.sprReturnDetails_Sheet1.Columns.Get(13).Width = 137.0!
        Me.sprReturnDetails_Sheet1.Columns.Get(14).Label = "TRACES Remark"
        Me.sprReturnDetails_Sheet1.Columns.Get(14).Visible = False
        Me.sprReturnDetails_Sheet1.Columns.Get(14).Width = 136.0!
        Me.sprReturnDetails_Sheet1.DataAutoCellTypes = False
        Me.sprReturnDetails_Sheet1.DataAutoHeadings = False
        Me.sprReturnDetails_Sheet1.DataAutoSizeColumns = False
        Me.sprReturnDetails_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprReturnDetails_Sheet1.LockBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprReturnDetails_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprReturnDetails_Sheet1.RowHeader.Columns.Get(0).Width = 32.0!
        Me.sprReturnDetails_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprReturnDetails_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprReturnDetails_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprReturnDetails_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprReturnDetails_Sheet1.StartingColumnNumber = 0
        Me.sprReturnDetails_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'btnSave
        '
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Location = New System.Drawing.Point(204, 610)
        Me.btnSave.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(132, 33)
        Me.btnSave.TabIndex = 3
        Me.btnSave.Text = "&Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Location = New System.Drawing.Point(366, 610)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(132, 33)
        Me.btnClose.TabIndex = 4
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'lblAssesseeNo
        '
        Me.lblAssesseeNo.AutoSize = True
        Me.lblAssesseeNo.Location = New System.Drawing.Point(991, 39)
        Me.lblAssesseeNo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAssesseeNo.Name = "lblAssesseeNo"
        Me.lblAssesseeNo.Size = New System.Drawing.Size(35, 17)
        Me.lblAssesseeNo.TabIndex = 5
        Me.lblAssesseeNo.Text = "ANo"
        Me.lblAssesseeNo.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(-3, 9)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(115, 20)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Financial Year"
        '
        'btnExportToExcel
        '
        Me.btnExportToExcel.BackColor = System.Drawing.Color.Transparent
        Me.btnExportToExcel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnExportToExcel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExportToExcel.Location = New System.Drawing.Point(123, 57)
        Me.btnExportToExcel.Margin = New System.Windows.Forms.Padding(4)
        Me.btnExportToExcel.Name = "btnExportToExcel"
        Me.btnExportToExcel.Size = New System.Drawing.Size(124, 32)
        Me.btnExportToExcel.TabIndex = 9
        Me.btnExportToExcel.Text = "Export To Excel"
        Me.btnExportToExcel.UseVisualStyleBackColor = False
        '
        'btnPreview
        '
        Me.btnPreview.BackColor = System.Drawing.Color.Transparent
        Me.btnPreview.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPreview.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPreview.Location = New System.Drawing.Point(1, 57)
        Me.btnPreview.Margin = New System.Windows.Forms.Padding(4)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(120, 32)
        Me.btnPreview.TabIndex = 8
        Me.btnPreview.Text = "Pre&view / Print"
        Me.btnPreview.UseVisualStyleBackColor = False
        '
        'lnkDownloadExcelTemplate
        '
        Me.lnkDownloadExcelTemplate.AutoSize = True
        Me.lnkDownloadExcelTemplate.BackColor = System.Drawing.Color.Transparent
        Me.lnkDownloadExcelTemplate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkDownloadExcelTemplate.Location = New System.Drawing.Point(555, 27)
        Me.lnkDownloadExcelTemplate.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnkDownloadExcelTemplate.Name = "lnkDownloadExcelTemplate"
        Me.lnkDownloadExcelTemplate.Size = New System.Drawing.Size(414, 18)
        Me.lnkDownloadExcelTemplate.TabIndex = 31
        Me.lnkDownloadExcelTemplate.TabStop = True
        Me.lnkDownloadExcelTemplate.Text = "Download Excel Template for Importing details of All Deductor"
        '
        'sprImport
        '
        Me.sprImport.About = "3.0.2004.2005"
        Me.sprImport.AccessibleDescription = "sprImport, Sheet1, Row 0, Column 0, "
        Me.sprImport.BackColor = System.Drawing.Color.Transparent
        Me.sprImport.Location = New System.Drawing.Point(303, 6)
        Me.sprImport.Margin = New System.Windows.Forms.Padding(4)
        Me.sprImport.Name = "sprImport"
        Me.sprImport.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprImport.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprImport_Sheet1})
        Me.sprImport.Size = New System.Drawing.Size(15, 24)
        Me.sprImport.TabIndex = 32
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
        Me.sprImport_Sheet1.ColumnCount = 20
        Me.sprImport_Sheet1.RowCount = 2
        DateTimeCellType1.Calendar = CType(resources.GetObject("DateTimeCellType1.Calendar"), System.Globalization.Calendar)
        DateTimeCellType1.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType1.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType1.DateDefault = New Date(2015, 5, 7, 15, 41, 6, 0)
        DateTimeCellType1.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType1.TimeDefault = New Date(2015, 5, 7, 15, 41, 6, 0)
        DateTimeCellType1.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprImport_Sheet1.Columns.Get(5).CellType = DateTimeCellType1
        DateTimeCellType2.Calendar = CType(resources.GetObject("DateTimeCellType2.Calendar"), System.Globalization.Calendar)
        DateTimeCellType2.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType2.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType2.DateDefault = New Date(2015, 5, 7, 15, 41, 26, 0)
        DateTimeCellType2.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType2.TimeDefault = New Date(2015, 5, 7, 15, 41, 26, 0)
        DateTimeCellType2.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprImport_Sheet1.Columns.Get(6).CellType = DateTimeCellType2
        Me.sprImport_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprImport_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'btnImportExcel
        '
        Me.btnImportExcel.BackColor = System.Drawing.Color.Transparent
        Me.btnImportExcel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnImportExcel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnImportExcel.Location = New System.Drawing.Point(248, 57)
        Me.btnImportExcel.Margin = New System.Windows.Forms.Padding(4)
        Me.btnImportExcel.Name = "btnImportExcel"
        Me.btnImportExcel.Size = New System.Drawing.Size(160, 32)
        Me.btnImportExcel.TabIndex = 33
        Me.btnImportExcel.Text = "Import Excel Sheet"
        Me.btnImportExcel.UseVisualStyleBackColor = False
        '
        'cboFY
        '
        Me.cboFY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFY.FormattingEnabled = True
        Me.cboFY.Location = New System.Drawing.Point(131, 6)
        Me.cboFY.Margin = New System.Windows.Forms.Padding(4)
        Me.cboFY.Name = "cboFY"
        Me.cboFY.Size = New System.Drawing.Size(149, 25)
        Me.cboFY.TabIndex = 34
        '
        'btnUpdateStatus
        '
        Me.btnUpdateStatus.BackColor = System.Drawing.Color.Transparent
        Me.btnUpdateStatus.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnUpdateStatus.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnUpdateStatus.Location = New System.Drawing.Point(411, 57)
        Me.btnUpdateStatus.Margin = New System.Windows.Forms.Padding(4)
        Me.btnUpdateStatus.Name = "btnUpdateStatus"
        Me.btnUpdateStatus.Size = New System.Drawing.Size(475, 32)
        Me.btnUpdateStatus.TabIndex = 35
        Me.btnUpdateStatus.Text = "Update Status of TDS Return Filed During Last 3 Months (TRACES)"
        Me.btnUpdateStatus.UseVisualStyleBackColor = False
        Me.btnUpdateStatus.Visible = False
        '
        'btnFillRetunFileDetails
        '
        Me.btnFillRetunFileDetails.AutoSize = True
        Me.btnFillRetunFileDetails.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFillRetunFileDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFillRetunFileDetails.Location = New System.Drawing.Point(550, 610)
        Me.btnFillRetunFileDetails.Margin = New System.Windows.Forms.Padding(4)
        Me.btnFillRetunFileDetails.Name = "btnFillRetunFileDetails"
        Me.btnFillRetunFileDetails.Size = New System.Drawing.Size(347, 33)
        Me.btnFillRetunFileDetails.TabIndex = 36
        Me.btnFillRetunFileDetails.Text = "TDS filing Details From DIT(Chrome Browser)"
        Me.btnFillRetunFileDetails.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Maroon
        Me.Label3.Location = New System.Drawing.Point(12, 647)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(542, 17)
        Me.Label3.TabIndex = 37
        Me.Label3.Text = "Note: Click on Save button in above sheet to Save pdf file with All details."
        '
        'btnFillFromITD
        '
        Me.btnFillFromITD.AutoSize = True
        Me.btnFillFromITD.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFillFromITD.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFillFromITD.Location = New System.Drawing.Point(946, 610)
        Me.btnFillFromITD.Margin = New System.Windows.Forms.Padding(4)
        Me.btnFillFromITD.Name = "btnFillFromITD"
        Me.btnFillFromITD.Size = New System.Drawing.Size(324, 33)
        Me.btnFillFromITD.TabIndex = 38
        Me.btnFillFromITD.Text = "TDS filing Details From DIT(Web Browser)"
        Me.btnFillFromITD.UseVisualStyleBackColor = True
        '
        'frmTDSReturnFileDetails
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1323, 705)
        Me.Controls.Add(Me.btnFillFromITD)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnFillRetunFileDetails)
        Me.Controls.Add(Me.btnUpdateStatus)
        Me.Controls.Add(Me.cboFY)
        Me.Controls.Add(Me.btnImportExcel)
        Me.Controls.Add(Me.sprImport)
        Me.Controls.Add(Me.lnkDownloadExcelTemplate)
        Me.Controls.Add(Me.btnExportToExcel)
        Me.Controls.Add(Me.btnPreview)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblAssesseeNo)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.sprReturnDetails)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmTDSReturnFileDetails"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TDS Return File Details"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.sprReturnDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.sprReturnDetails_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprImport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprImport_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents sprReturnDetails As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprReturnDetails_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents lblAssesseeNo As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnExportToExcel As System.Windows.Forms.Button
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents lnkDownloadExcelTemplate As System.Windows.Forms.LinkLabel
    Friend WithEvents sprImport As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprImport_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents btnImportExcel As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DeleteRowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cboFY As System.Windows.Forms.ComboBox
    Friend WithEvents btnUpdateStatus As System.Windows.Forms.Button
    Friend WithEvents btnFillRetunFileDetails As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DeleteBulkRowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnFillFromITD As System.Windows.Forms.Button
End Class
