<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmShortDeductionRegister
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmShortDeductionRegister))
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim ComboBoxCellType1 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType2 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim DateTimeCellType7 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType8 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComboBoxCellType3 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim TextCellType9 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComboBoxCellType4 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim NumberCellType7 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType8 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim DateTimeCellType8 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim DateTimeCellType9 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim ComboBoxCellType5 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim TextCellType10 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cboNameFrom = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnExportToExcel = New System.Windows.Forms.Button()
        Me.btnPreview = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.lblDeductorName = New System.Windows.Forms.Label()
        Me.cboFormType = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblOldAssesseeNo = New System.Windows.Forms.Label()
        Me.lblAssesseeNo = New System.Windows.Forms.Label()
        Me.lblFY = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.sprRegister = New FarPoint.Win.Spread.FpSpread()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeleteRowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.sprRegister_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.sprRegister, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.sprRegister_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.cboNameFrom)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Controls.Add(Me.btnExportToExcel)
        Me.Panel1.Controls.Add(Me.btnPreview)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Controls.Add(Me.lblDeductorName)
        Me.Panel1.Controls.Add(Me.cboFormType)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.lblOldAssesseeNo)
        Me.Panel1.Controls.Add(Me.lblAssesseeNo)
        Me.Panel1.Controls.Add(Me.lblFY)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1323, 85)
        Me.Panel1.TabIndex = 0
        '
        'cboNameFrom
        '
        Me.cboNameFrom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNameFrom.FormattingEnabled = True
        Me.cboNameFrom.Items.AddRange(New Object() {"Assessee Index", "Deductee Master"})
        Me.cboNameFrom.Location = New System.Drawing.Point(743, 45)
        Me.cboNameFrom.Margin = New System.Windows.Forms.Padding(4)
        Me.cboNameFrom.Name = "cboNameFrom"
        Me.cboNameFrom.Size = New System.Drawing.Size(145, 24)
        Me.cboNameFrom.TabIndex = 39
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(559, 45)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(156, 18)
        Me.Label3.TabIndex = 38
        Me.Label3.Text = "Deductee List from "
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Image = CType(resources.GetObject("btnClose.Image"), System.Drawing.Image)
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClose.Location = New System.Drawing.Point(1199, 4)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(88, 31)
        Me.btnClose.TabIndex = 37
        Me.btnClose.Text = "&Close"
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'btnExportToExcel
        '
        Me.btnExportToExcel.BackColor = System.Drawing.Color.Transparent
        Me.btnExportToExcel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnExportToExcel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExportToExcel.Image = CType(resources.GetObject("btnExportToExcel.Image"), System.Drawing.Image)
        Me.btnExportToExcel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExportToExcel.Location = New System.Drawing.Point(1051, 4)
        Me.btnExportToExcel.Margin = New System.Windows.Forms.Padding(4)
        Me.btnExportToExcel.Name = "btnExportToExcel"
        Me.btnExportToExcel.Size = New System.Drawing.Size(147, 31)
        Me.btnExportToExcel.TabIndex = 36
        Me.btnExportToExcel.Text = "&Export To Excel"
        Me.btnExportToExcel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnExportToExcel.UseVisualStyleBackColor = False
        '
        'btnPreview
        '
        Me.btnPreview.BackColor = System.Drawing.Color.Transparent
        Me.btnPreview.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPreview.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPreview.Image = CType(resources.GetObject("btnPreview.Image"), System.Drawing.Image)
        Me.btnPreview.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPreview.Location = New System.Drawing.Point(912, 4)
        Me.btnPreview.Margin = New System.Windows.Forms.Padding(4)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(137, 31)
        Me.btnPreview.TabIndex = 35
        Me.btnPreview.Text = "Preview / &Print"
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
        Me.btnSave.Location = New System.Drawing.Point(827, 4)
        Me.btnSave.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(84, 31)
        Me.btnSave.TabIndex = 34
        Me.btnSave.Text = "&Save "
        Me.btnSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'lblDeductorName
        '
        Me.lblDeductorName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeductorName.ForeColor = System.Drawing.Color.Black
        Me.lblDeductorName.Location = New System.Drawing.Point(276, 7)
        Me.lblDeductorName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDeductorName.Name = "lblDeductorName"
        Me.lblDeductorName.Size = New System.Drawing.Size(501, 26)
        Me.lblDeductorName.TabIndex = 33
        '
        'cboFormType
        '
        Me.cboFormType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFormType.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFormType.FormattingEnabled = True
        Me.cboFormType.Items.AddRange(New Object() {"138", "140", "143", "144"})
        Me.cboFormType.Location = New System.Drawing.Point(383, 41)
        Me.cboFormType.Margin = New System.Windows.Forms.Padding(4)
        Me.cboFormType.Name = "cboFormType"
        Me.cboFormType.Size = New System.Drawing.Size(135, 26)
        Me.cboFormType.TabIndex = 32
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(276, 42)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(89, 18)
        Me.Label2.TabIndex = 31
        Me.Label2.Text = "Form Type"
        '
        'lblOldAssesseeNo
        '
        Me.lblOldAssesseeNo.AutoSize = True
        Me.lblOldAssesseeNo.Location = New System.Drawing.Point(209, 45)
        Me.lblOldAssesseeNo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblOldAssesseeNo.Name = "lblOldAssesseeNo"
        Me.lblOldAssesseeNo.Size = New System.Drawing.Size(57, 17)
        Me.lblOldAssesseeNo.TabIndex = 30
        Me.lblOldAssesseeNo.Text = "OldANo"
        Me.lblOldAssesseeNo.Visible = False
        '
        'lblAssesseeNo
        '
        Me.lblAssesseeNo.AutoSize = True
        Me.lblAssesseeNo.Location = New System.Drawing.Point(164, 45)
        Me.lblAssesseeNo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAssesseeNo.Name = "lblAssesseeNo"
        Me.lblAssesseeNo.Size = New System.Drawing.Size(35, 17)
        Me.lblAssesseeNo.TabIndex = 29
        Me.lblAssesseeNo.Text = "ANo"
        Me.lblAssesseeNo.Visible = False
        '
        'lblFY
        '
        Me.lblFY.AutoSize = True
        Me.lblFY.BackColor = System.Drawing.Color.Transparent
        Me.lblFY.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblFY.Location = New System.Drawing.Point(55, 45)
        Me.lblFY.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblFY.Name = "lblFY"
        Me.lblFY.Size = New System.Drawing.Size(86, 18)
        Me.lblFY.TabIndex = 7
        Me.lblFY.Text = "2014-2015"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(12, 45)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(43, 18)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "T.Y. "
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(9, 7)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(238, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Name of Deductor / Collector :"
        '
        'Panel2
        '
        Me.Panel2.AutoScroll = True
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.sprRegister)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 85)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1323, 743)
        Me.Panel2.TabIndex = 1
        '
        'sprRegister
        '
        Me.sprRegister.About = "3.0.2004.2005"
        Me.sprRegister.AccessibleDescription = "sprRegister, Sheet1, Row 0, Column 0, "
        Me.sprRegister.BackColor = System.Drawing.Color.Transparent
        Me.sprRegister.ContextMenuStrip = Me.ContextMenuStrip1
        Me.sprRegister.EditModeReplace = True
        Me.sprRegister.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprRegister.Location = New System.Drawing.Point(8, 41)
        Me.sprRegister.Margin = New System.Windows.Forms.Padding(4)
        Me.sprRegister.Name = "sprRegister"
        Me.sprRegister.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprRegister.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprRegister_Sheet1})
        Me.sprRegister.Size = New System.Drawing.Size(1309, 654)
        Me.sprRegister.TabIndex = 40
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprRegister.TextTipAppearance = TipAppearance1
        Me.sprRegister.VisualStyles = FarPoint.Win.VisualStyles.Off
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeleteRowToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(156, 28)
        '
        'DeleteRowToolStripMenuItem
        '
        Me.DeleteRowToolStripMenuItem.Name = "DeleteRowToolStripMenuItem"
        Me.DeleteRowToolStripMenuItem.Size = New System.Drawing.Size(155, 24)
        Me.DeleteRowToolStripMenuItem.Text = "Delete Row"
        '
        'sprRegister_Sheet1
        '
        Me.sprRegister_Sheet1.Reset()
        Me.sprRegister_Sheet1.SheetName = "Sheet1"
        '  Formulas and cell types are bound to cells when using the DataSource property.
        Me.sprRegister_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprRegister_Sheet1.ColumnCount = 15
        Me.sprRegister_Sheet1.RowCount = 1
        Me.sprRegister_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "ID"
        Me.sprRegister_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Declaration / Certificate"
        Me.sprRegister_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Lower / No Deduction"
        Me.sprRegister_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Date of Declaration / Certificate"
        Me.sprRegister_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Reference No."
        Me.sprRegister_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Certificate No."
        Me.sprRegister_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "Name"
        Me.sprRegister_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "PAN"
        Me.sprRegister_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "Section"
        Me.sprRegister_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "For Amount (Total Limit)"
        Me.sprRegister_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "Lower Tax Rate (%)"
        Me.sprRegister_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "Valid From Date"
        Me.sprRegister_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "Valid To Date"
        Me.sprRegister_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "Reason For Non-Deduction / Lower Deduction to be selected"
        Me.sprRegister_Sheet1.ColumnHeader.Cells.Get(0, 14).Value = "Remark (If Any)"
        Me.sprRegister_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprRegister_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprRegister_Sheet1.ColumnHeader.Rows.Get(0).Height = 48.0!
        Me.sprRegister_Sheet1.Columns.Get(0).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprRegister_Sheet1.Columns.Get(0).Label = "ID"
        Me.sprRegister_Sheet1.Columns.Get(0).Locked = True
        Me.sprRegister_Sheet1.Columns.Get(0).Visible = False
        Me.sprRegister_Sheet1.Columns.Get(1).AllowAutoFilter = True
        Me.sprRegister_Sheet1.Columns.Get(1).AllowAutoSort = True
        ComboBoxCellType1.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType1.Items = New String() {"Declaration", "Certificate", "Other"}
        ComboBoxCellType1.ListWidth = 200
        Me.sprRegister_Sheet1.Columns.Get(1).CellType = ComboBoxCellType1
        Me.sprRegister_Sheet1.Columns.Get(1).Label = "Declaration / Certificate"
        Me.sprRegister_Sheet1.Columns.Get(1).Width = 114.0!
        Me.sprRegister_Sheet1.Columns.Get(2).AllowAutoFilter = True
        Me.sprRegister_Sheet1.Columns.Get(2).AllowAutoSort = True
        ComboBoxCellType2.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType2.Items = New String() {"Lower Deduction", "No Deduction"}
        Me.sprRegister_Sheet1.Columns.Get(2).CellType = ComboBoxCellType2
        Me.sprRegister_Sheet1.Columns.Get(2).Label = "Lower / No Deduction"
        Me.sprRegister_Sheet1.Columns.Get(2).Width = 121.0!
        DateTimeCellType7.Calendar = CType(resources.GetObject("DateTimeCellType4.Calendar"), System.Globalization.Calendar)
        DateTimeCellType7.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType7.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType7.DateDefault = New Date(2015, 5, 21, 17, 22, 1, 0)
        DateTimeCellType7.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType7.TimeDefault = New Date(2015, 5, 21, 17, 22, 1, 0)
        DateTimeCellType7.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprRegister_Sheet1.Columns.Get(3).CellType = DateTimeCellType7
        Me.sprRegister_Sheet1.Columns.Get(3).Label = "Date of Declaration / Certificate"
        Me.sprRegister_Sheet1.Columns.Get(3).Width = 112.0!
        Me.sprRegister_Sheet1.Columns.Get(4).CellType = TextCellType7
        Me.sprRegister_Sheet1.Columns.Get(4).Label = "Reference No."
        Me.sprRegister_Sheet1.Columns.Get(4).Width = 96.0!
        Me.sprRegister_Sheet1.Columns.Get(5).CellType = TextCellType8
        Me.sprRegister_Sheet1.Columns.Get(5).Label = "Certificate No."
        Me.sprRegister_Sheet1.Columns.Get(5).Width = 108.0!
        Me.sprRegister_Sheet1.Columns.Get(6).AllowAutoFilter = True
        Me.sprRegister_Sheet1.Columns.Get(6).AllowAutoSort = True
        ComboBoxCellType3.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType3.Editable = True
        Me.sprRegister_Sheet1.Columns.Get(6).CellType = ComboBoxCellType3
        Me.sprRegister_Sheet1.Columns.Get(6).Label = "Name"
        Me.sprRegister_Sheet1.Columns.Get(6).Width = 224.0!
        Me.sprRegister_Sheet1.Columns.Get(7).AllowAutoFilter = True
        Me.sprRegister_Sheet1.Columns.Get(7).AllowAutoSort = True
        TextCellType9.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        TextCellType9.CharacterSet = FarPoint.Win.Spread.CellType.CharacterSet.AllIncludingOEM
        TextCellType9.MaxLength = 10
        Me.sprRegister_Sheet1.Columns.Get(7).CellType = TextCellType9
        Me.sprRegister_Sheet1.Columns.Get(7).Label = "PAN"
        Me.sprRegister_Sheet1.Columns.Get(7).Width = 107.0!
        Me.sprRegister_Sheet1.Columns.Get(8).AllowAutoFilter = True
        Me.sprRegister_Sheet1.Columns.Get(8).AllowAutoSort = True
        ComboBoxCellType4.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType4.ListWidth = 0
        Me.sprRegister_Sheet1.Columns.Get(8).CellType = ComboBoxCellType4
        Me.sprRegister_Sheet1.Columns.Get(8).Label = "Section"
        Me.sprRegister_Sheet1.Columns.Get(8).Width = 116.0!
        NumberCellType7.DecimalPlaces = 0
        NumberCellType7.MaximumValue = 999999999999.0R
        NumberCellType7.MinimumValue = 0.0R
        Me.sprRegister_Sheet1.Columns.Get(9).CellType = NumberCellType7
        Me.sprRegister_Sheet1.Columns.Get(9).Label = "For Amount (Total Limit)"
        Me.sprRegister_Sheet1.Columns.Get(9).Width = 108.0!
        NumberCellType8.DecimalPlaces = 4
        NumberCellType8.MaximumValue = 100.0R
        NumberCellType8.MinimumValue = 0.0R
        Me.sprRegister_Sheet1.Columns.Get(10).CellType = NumberCellType8
        Me.sprRegister_Sheet1.Columns.Get(10).Label = "Lower Tax Rate (%)"
        Me.sprRegister_Sheet1.Columns.Get(10).Width = 77.0!
        DateTimeCellType8.Calendar = CType(resources.GetObject("DateTimeCellType5.Calendar"), System.Globalization.Calendar)
        DateTimeCellType8.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType8.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType8.DateDefault = New Date(2015, 5, 21, 17, 44, 3, 0)
        DateTimeCellType8.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType8.TimeDefault = New Date(2015, 5, 21, 17, 44, 3, 0)
        DateTimeCellType8.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprRegister_Sheet1.Columns.Get(11).CellType = DateTimeCellType8
        Me.sprRegister_Sheet1.Columns.Get(11).Label = "Valid From Date"
        Me.sprRegister_Sheet1.Columns.Get(11).Width = 83.0!
        DateTimeCellType9.Calendar = CType(resources.GetObject("DateTimeCellType6.Calendar"), System.Globalization.Calendar)
        DateTimeCellType9.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType9.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType9.DateDefault = New Date(2015, 5, 21, 17, 44, 22, 0)
        DateTimeCellType9.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType9.TimeDefault = New Date(2015, 5, 21, 17, 44, 22, 0)
        DateTimeCellType9.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprRegister_Sheet1.Columns.Get(12).CellType = DateTimeCellType9
        Me.sprRegister_Sheet1.Columns.Get(12).Label = "Valid To Date"
        Me.sprRegister_Sheet1.Columns.Get(12).Width = 99.0!
        ComboBoxCellType5.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        Me.sprRegister_Sheet1.Columns.Get(13).CellType = ComboBoxCellType5
        Me.sprRegister_Sheet1.Columns.Get(13).Label = "Reason For Non-Deduction / Lower Deduction to be selected"
        Me.sprRegister_Sheet1.Columns.Get(13).Width = 167.0!
        TextCellType10.MaxLength = 10000
        Me.sprRegister_Sheet1.Columns.Get(14).CellType = TextCellType10
        Me.sprRegister_Sheet1.Columns.Get(14).Label = "Remark (If Any)"
        Me.sprRegister_Sheet1.Columns.Get(14).Width = 216.0!
        Me.sprRegister_Sheet1.DataAutoCellTypes = False
        Me.sprRegister_Sheet1.DataAutoHeadings = False
        Me.sprRegister_Sheet1.DataAutoSizeColumns = False
        Me.sprRegister_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        CType(Me.sprRegister_Sheet1.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = True
        Me.sprRegister_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprRegister_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprRegister_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprRegister_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprRegister_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(9, 9)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(499, 18)
        Me.Label5.TabIndex = 39
        Me.Label5.Text = "Short Deduction or No Deduction Declaration / Certificate Details"
        '
        'frmShortDeductionRegister
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1323, 828)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmShortDeductionRegister"
        Me.Text = "Short Deduction / No Deduction Register"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.sprRegister, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.sprRegister_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel

    Friend WithEvents lblFY As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblOldAssesseeNo As System.Windows.Forms.Label
    Friend WithEvents lblAssesseeNo As System.Windows.Forms.Label
    Friend WithEvents lblDeductorName As System.Windows.Forms.Label
    Friend WithEvents cboFormType As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents btnExportToExcel As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents cboNameFrom As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents sprRegister As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprRegister_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents DeleteRowToolStripMenuItem As ToolStripMenuItem
End Class
