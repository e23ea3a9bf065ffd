<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCopySQLAssessee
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
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCopySQLAssessee))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cboForm = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cboQuarter = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cboFY = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblImport = New System.Windows.Forms.Label()
        Me.sprAddAssessee = New FarPoint.Win.Spread.FpSpread()
        Me.sprAddAssessee_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.sprAssesseeImport = New FarPoint.Win.Spread.FpSpread()
        Me.sprAssesseeImport_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtFolder = New System.Windows.Forms.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1.SuspendLayout()
        CType(Me.sprAddAssessee, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprAddAssessee_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprAssesseeImport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprAssesseeImport_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.cboForm)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.cboQuarter)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.cboFY)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.txtSearch)
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.lblImport)
        Me.Panel1.Controls.Add(Me.sprAddAssessee)
        Me.Panel1.Controls.Add(Me.sprAssesseeImport)
        Me.Panel1.Controls.Add(Me.btnBrowse)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.txtFolder)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1396, 660)
        Me.Panel1.TabIndex = 0
        '
        'cboForm
        '
        Me.cboForm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboForm.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboForm.FormattingEnabled = True
        Me.cboForm.Items.AddRange(New Object() {"All", "24Q", "26Q", "27Q", "27EQ", "24G"})
        Me.cboForm.Location = New System.Drawing.Point(633, 39)
        Me.cboForm.Margin = New System.Windows.Forms.Padding(4)
        Me.cboForm.Name = "cboForm"
        Me.cboForm.Size = New System.Drawing.Size(101, 25)
        Me.cboForm.TabIndex = 47
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(572, 42)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 18)
        Me.Label6.TabIndex = 46
        Me.Label6.Text = "Form "
        '
        'cboQuarter
        '
        Me.cboQuarter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboQuarter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboQuarter.FormattingEnabled = True
        Me.cboQuarter.Items.AddRange(New Object() {"All", "Q1", "Q2", "Q3", "Q4"})
        Me.cboQuarter.Location = New System.Drawing.Point(491, 39)
        Me.cboQuarter.Margin = New System.Windows.Forms.Padding(4)
        Me.cboQuarter.Name = "cboQuarter"
        Me.cboQuarter.Size = New System.Drawing.Size(67, 25)
        Me.cboQuarter.TabIndex = 45
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(413, 43)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(65, 18)
        Me.Label5.TabIndex = 44
        Me.Label5.Text = "Quarter"
        '
        'cboFY
        '
        Me.cboFY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFY.FormattingEnabled = True
        Me.cboFY.Location = New System.Drawing.Point(281, 39)
        Me.cboFY.Margin = New System.Windows.Forms.Padding(4)
        Me.cboFY.Name = "cboFY"
        Me.cboFY.Size = New System.Drawing.Size(128, 25)
        Me.cboFY.TabIndex = 43
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(163, 43)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 18)
        Me.Label4.TabIndex = 42
        Me.Label4.Text = "Select   F.Y."
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(15, 625)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(269, 18)
        Me.Label1.TabIndex = 41
        Me.Label1.Text = "Search Assessee by Name or PAN"
        '
        'txtSearch
        '
        Me.txtSearch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSearch.Location = New System.Drawing.Point(315, 622)
        Me.txtSearch.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(262, 22)
        Me.txtSearch.TabIndex = 40
        Me.ToolTip1.SetToolTip(Me.txtSearch, "Enter Assessee Name or PAN to search")
        '
        'btnClose
        '
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.Location = New System.Drawing.Point(581, 622)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(104, 28)
        Me.btnClose.TabIndex = 30
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(1009, 76)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(150, 17)
        Me.Label3.TabIndex = 29
        Me.Label3.Text = "Imported Assessee."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(112, 78)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(420, 17)
        Me.Label2.TabIndex = 28
        Me.Label2.Text = "Double click on the Assessee record from the below list ."
        '
        'lblImport
        '
        Me.lblImport.AutoSize = True
        Me.lblImport.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblImport.ForeColor = System.Drawing.Color.Red
        Me.lblImport.Location = New System.Drawing.Point(839, 10)
        Me.lblImport.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblImport.Name = "lblImport"
        Me.lblImport.Size = New System.Drawing.Size(77, 20)
        Me.lblImport.TabIndex = 27
        Me.lblImport.Text = "Message"
        '
        'sprAddAssessee
        '
        Me.sprAddAssessee.About = "3.0.2004.2005"
        Me.sprAddAssessee.AccessibleDescription = "sprAddAssessee, Sheet1, Row 0, Column 0, "
        Me.sprAddAssessee.BackColor = System.Drawing.Color.Transparent
        Me.sprAddAssessee.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprAddAssessee.ClipboardOptions = FarPoint.Win.Spread.ClipboardOptions.NoHeaders
        Me.sprAddAssessee.EditModeReplace = True
        Me.sprAddAssessee.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAddAssessee.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprAddAssessee.Location = New System.Drawing.Point(712, 100)
        Me.sprAddAssessee.Margin = New System.Windows.Forms.Padding(4)
        Me.sprAddAssessee.Name = "sprAddAssessee"
        Me.sprAddAssessee.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprAddAssessee.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprAddAssessee_Sheet1})
        Me.sprAddAssessee.Size = New System.Drawing.Size(674, 514)
        Me.sprAddAssessee.TabIndex = 25
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprAddAssessee.TextTipAppearance = TipAppearance1
        Me.sprAddAssessee.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'sprAddAssessee_Sheet1
        '
        Me.sprAddAssessee_Sheet1.Reset()
        Me.sprAddAssessee_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprAddAssessee_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprAddAssessee_Sheet1.ColumnCount = 4
        Me.sprAddAssessee_Sheet1.RowCount = 0
        Me.sprAddAssessee_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "AssesseeNo"
        Me.sprAddAssessee_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Assessee Name"
        Me.sprAddAssessee_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "TAN"
        Me.sprAddAssessee_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "PAN"
        Me.sprAddAssessee_Sheet1.ColumnHeader.Columns.Default.Resizable = True
        Me.sprAddAssessee_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprAddAssessee_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprAddAssessee_Sheet1.ColumnHeader.Rows.Get(0).Height = 27.0!
        Me.sprAddAssessee_Sheet1.Columns.Default.Resizable = True
        Me.sprAddAssessee_Sheet1.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.[On]
        Me.sprAddAssessee_Sheet1.Columns.Get(0).Label = "AssesseeNo"
        Me.sprAddAssessee_Sheet1.Columns.Get(0).Visible = False
        Me.sprAddAssessee_Sheet1.Columns.Get(0).Width = 59.0!
        TextCellType1.MaxLength = 500
        TextCellType1.Multiline = True
        TextCellType1.WordWrap = True
        Me.sprAddAssessee_Sheet1.Columns.Get(1).CellType = TextCellType1
        Me.sprAddAssessee_Sheet1.Columns.Get(1).Label = "Assessee Name"
        Me.sprAddAssessee_Sheet1.Columns.Get(1).Width = 272.0!
        TextCellType2.MaxLength = 500
        TextCellType2.Multiline = True
        TextCellType2.WordWrap = True
        Me.sprAddAssessee_Sheet1.Columns.Get(2).CellType = TextCellType2
        Me.sprAddAssessee_Sheet1.Columns.Get(2).Label = "TAN"
        Me.sprAddAssessee_Sheet1.Columns.Get(2).Width = 97.0!
        Me.sprAddAssessee_Sheet1.Columns.Get(3).Label = "PAN"
        Me.sprAddAssessee_Sheet1.Columns.Get(3).Width = 98.0!
        Me.sprAddAssessee_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprAddAssessee_Sheet1.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.[On]
        Me.sprAddAssessee_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprAddAssessee_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprAddAssessee_Sheet1.RowHeader.Columns.Get(0).Width = 31.0!
        Me.sprAddAssessee_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprAddAssessee_Sheet1.RowHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprAddAssessee_Sheet1.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.[On]
        Me.sprAddAssessee_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprAddAssessee_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprAddAssessee_Sheet1.VisualStyles = FarPoint.Win.VisualStyles.[On]
        Me.sprAddAssessee_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        Me.sprAddAssessee.SetActiveViewport(0, 1, 0)
        '
        'sprAssesseeImport
        '
        Me.sprAssesseeImport.About = "3.0.2004.2005"
        Me.sprAssesseeImport.AccessibleDescription = "sprAssesseeImport, Sheet1"
        Me.sprAssesseeImport.BackColor = System.Drawing.Color.Transparent
        Me.sprAssesseeImport.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprAssesseeImport.ClipboardOptions = FarPoint.Win.Spread.ClipboardOptions.NoHeaders
        Me.sprAssesseeImport.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAssesseeImport.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprAssesseeImport.Location = New System.Drawing.Point(15, 100)
        Me.sprAssesseeImport.Margin = New System.Windows.Forms.Padding(4)
        Me.sprAssesseeImport.MoveActiveOnFocus = False
        Me.sprAssesseeImport.Name = "sprAssesseeImport"
        Me.sprAssesseeImport.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprAssesseeImport.SelectionBlockOptions = FarPoint.Win.Spread.SelectionBlockOptions.Columns
        Me.sprAssesseeImport.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprAssesseeImport_Sheet1})
        Me.sprAssesseeImport.Size = New System.Drawing.Size(690, 514)
        Me.sprAssesseeImport.TabIndex = 24
        TipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprAssesseeImport.TextTipAppearance = TipAppearance2
        Me.sprAssesseeImport.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'sprAssesseeImport_Sheet1
        '
        Me.sprAssesseeImport_Sheet1.Reset()
        Me.sprAssesseeImport_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprAssesseeImport_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprAssesseeImport_Sheet1.ColumnCount = 4
        Me.sprAssesseeImport_Sheet1.RowCount = 0
        Me.sprAssesseeImport_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "AssesseeNo"
        Me.sprAssesseeImport_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Assessee Name"
        Me.sprAssesseeImport_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "TAN"
        Me.sprAssesseeImport_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "PAN"
        Me.sprAssesseeImport_Sheet1.ColumnHeader.Columns.Default.Resizable = True
        Me.sprAssesseeImport_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprAssesseeImport_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprAssesseeImport_Sheet1.ColumnHeader.Rows.Get(0).Height = 27.0!
        Me.sprAssesseeImport_Sheet1.Columns.Default.Resizable = True
        Me.sprAssesseeImport_Sheet1.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.[On]
        Me.sprAssesseeImport_Sheet1.Columns.Get(0).Label = "AssesseeNo"
        Me.sprAssesseeImport_Sheet1.Columns.Get(0).Locked = True
        Me.sprAssesseeImport_Sheet1.Columns.Get(0).Visible = False
        Me.sprAssesseeImport_Sheet1.Columns.Get(0).Width = 59.0!
        Me.sprAssesseeImport_Sheet1.Columns.Get(1).AllowAutoFilter = True
        Me.sprAssesseeImport_Sheet1.Columns.Get(1).AllowAutoSort = True
        TextCellType3.MaxLength = 500
        TextCellType3.Multiline = True
        TextCellType3.WordWrap = True
        Me.sprAssesseeImport_Sheet1.Columns.Get(1).CellType = TextCellType3
        Me.sprAssesseeImport_Sheet1.Columns.Get(1).Label = "Assessee Name"
        Me.sprAssesseeImport_Sheet1.Columns.Get(1).Locked = True
        Me.sprAssesseeImport_Sheet1.Columns.Get(1).Width = 290.0!
        Me.sprAssesseeImport_Sheet1.Columns.Get(2).AllowAutoFilter = True
        TextCellType4.MaxLength = 500
        TextCellType4.Multiline = True
        TextCellType4.WordWrap = True
        Me.sprAssesseeImport_Sheet1.Columns.Get(2).CellType = TextCellType4
        Me.sprAssesseeImport_Sheet1.Columns.Get(2).Label = "TAN"
        Me.sprAssesseeImport_Sheet1.Columns.Get(2).Locked = True
        Me.sprAssesseeImport_Sheet1.Columns.Get(2).Width = 97.0!
        Me.sprAssesseeImport_Sheet1.Columns.Get(3).AllowAutoFilter = True
        Me.sprAssesseeImport_Sheet1.Columns.Get(3).Label = "PAN"
        Me.sprAssesseeImport_Sheet1.Columns.Get(3).Width = 97.0!
        Me.sprAssesseeImport_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprAssesseeImport_Sheet1.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.[On]
        Me.sprAssesseeImport_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprAssesseeImport_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.RowMode
        Me.sprAssesseeImport_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprAssesseeImport_Sheet1.RowHeader.Columns.Get(0).Width = 31.0!
        Me.sprAssesseeImport_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprAssesseeImport_Sheet1.RowHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprAssesseeImport_Sheet1.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.[On]
        Me.sprAssesseeImport_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprAssesseeImport_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprAssesseeImport_Sheet1.VisualStyles = FarPoint.Win.VisualStyles.[On]
        Me.sprAssesseeImport_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        Me.sprAssesseeImport.SetActiveViewport(0, 1, 0)
        '
        'btnBrowse
        '
        Me.btnBrowse.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnBrowse.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrowse.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBrowse.Location = New System.Drawing.Point(741, 7)
        Me.btnBrowse.Margin = New System.Windows.Forms.Padding(4)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(89, 28)
        Me.btnBrowse.TabIndex = 22
        Me.btnBrowse.Text = "&Browse"
        Me.ToolTip1.SetToolTip(Me.btnBrowse, resources.GetString("btnBrowse.ToolTip"))
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(15, 10)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(230, 18)
        Me.Label8.TabIndex = 23
        Me.Label8.Text = "Select SQL Database Backup"
        '
        'txtFolder
        '
        Me.txtFolder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFolder.Location = New System.Drawing.Point(281, 7)
        Me.txtFolder.Margin = New System.Windows.Forms.Padding(4)
        Me.txtFolder.Name = "txtFolder"
        Me.txtFolder.ReadOnly = True
        Me.txtFolder.Size = New System.Drawing.Size(455, 22)
        Me.txtFolder.TabIndex = 21
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 0
        Me.ToolTip1.AutoPopDelay = 20000
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 100
        '
        'frmCopySQLAssessee
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1396, 660)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmCopySQLAssessee"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Import Assessee from SQL DataBase backup."
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.sprAddAssessee, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprAddAssessee_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprAssesseeImport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprAssesseeImport_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtFolder As System.Windows.Forms.TextBox
    Friend WithEvents sprAssesseeImport As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprAssesseeImport_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprAddAssessee As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprAddAssessee_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents lblImport As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboFY As System.Windows.Forms.ComboBox
    Friend WithEvents cboForm As ComboBox
    Friend WithEvents Label6 As Label
    Friend WithEvents cboQuarter As ComboBox
    Friend WithEvents Label5 As Label
End Class
