<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDeducteeStatus194Q_206AB_206AAc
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
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim ComboBoxCellType2 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim MaskCellType2 As FarPoint.Win.Spread.CellType.MaskCellType = New FarPoint.Win.Spread.CellType.MaskCellType()
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType8 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim MaskCellType3 As FarPoint.Win.Spread.CellType.MaskCellType = New FarPoint.Win.Spread.CellType.MaskCellType()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnImportTabDelimitedFile = New System.Windows.Forms.Button()
        Me.btnExportExcel = New System.Windows.Forms.Button()
        Me.btnFill = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboFormNo = New System.Windows.Forms.ComboBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.txtPAN = New System.Windows.Forms.TextBox()
        Me.txtpwd = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboFY = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.picSearch = New System.Windows.Forms.PictureBox()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.btnPANVerification = New System.Windows.Forms.Button()
        Me.btnLoginToTRACES = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.sprDeducteeMaster = New FarPoint.Win.Spread.FpSpread()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeleteRowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteBulkRowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InsertBulkRowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.sprDeducteeMaster_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        CType(Me.picSearch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.sprDeducteeMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.sprDeducteeMaster_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.btnDelete)
        Me.Panel1.Controls.Add(Me.btnImportTabDelimitedFile)
        Me.Panel1.Controls.Add(Me.btnExportExcel)
        Me.Panel1.Controls.Add(Me.btnFill)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.cboFormNo)
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Controls.Add(Me.txtPAN)
        Me.Panel1.Controls.Add(Me.txtpwd)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.cboFY)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.picSearch)
        Me.Panel1.Controls.Add(Me.txtSearch)
        Me.Panel1.Controls.Add(Me.btnPANVerification)
        Me.Panel1.Controls.Add(Me.btnLoginToTRACES)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1697, 93)
        Me.Panel1.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Location = New System.Drawing.Point(1124, 48)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(195, 18)
        Me.Label4.TabIndex = 618
        Me.Label4.Text = "Download PAN Template"
        Me.ToolTip1.SetToolTip(Me.Label4, "Click here to Download PAN Template")
        '
        'btnDelete
        '
        Me.btnDelete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelete.ForeColor = System.Drawing.Color.Maroon
        Me.btnDelete.Location = New System.Drawing.Point(1023, 11)
        Me.btnDelete.Margin = New System.Windows.Forms.Padding(4)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(95, 31)
        Me.btnDelete.TabIndex = 617
        Me.btnDelete.Text = "Delete"
        Me.ToolTip1.SetToolTip(Me.btnDelete, "Click here to Delete all Data showing in sheet.")
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnImportTabDelimitedFile
        '
        Me.btnImportTabDelimitedFile.BackColor = System.Drawing.Color.Transparent
        Me.btnImportTabDelimitedFile.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnImportTabDelimitedFile.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnImportTabDelimitedFile.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnImportTabDelimitedFile.Location = New System.Drawing.Point(810, 11)
        Me.btnImportTabDelimitedFile.Margin = New System.Windows.Forms.Padding(4)
        Me.btnImportTabDelimitedFile.Name = "btnImportTabDelimitedFile"
        Me.btnImportTabDelimitedFile.Size = New System.Drawing.Size(209, 31)
        Me.btnImportTabDelimitedFile.TabIndex = 616
        Me.btnImportTabDelimitedFile.Text = "Import Excel / Tab Delimited File"
        Me.ToolTip1.SetToolTip(Me.btnImportTabDelimitedFile, "Click here to Import 'Text (Tab delimited) (*.txt)'. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Download Excel file from Reporting Portal website after" & _
        " that open it and save as in  'Text (Tab delimited) (*.txt)'. ")
        Me.btnImportTabDelimitedFile.UseVisualStyleBackColor = False
        '
        'btnExportExcel
        '
        Me.btnExportExcel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnExportExcel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExportExcel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExportExcel.Location = New System.Drawing.Point(683, 10)
        Me.btnExportExcel.Margin = New System.Windows.Forms.Padding(4)
        Me.btnExportExcel.Name = "btnExportExcel"
        Me.btnExportExcel.Size = New System.Drawing.Size(124, 32)
        Me.btnExportExcel.TabIndex = 30
        Me.btnExportExcel.Text = "Generate CSV"
        Me.ToolTip1.SetToolTip(Me.btnExportExcel, "Click here to Generate excel(CSV format) with PAN after that login to Reporting P" & _
        "ortal and upload file for verification")
        Me.btnExportExcel.UseVisualStyleBackColor = True
        '
        'btnFill
        '
        Me.btnFill.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFill.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFill.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFill.Location = New System.Drawing.Point(553, 10)
        Me.btnFill.Margin = New System.Windows.Forms.Padding(4)
        Me.btnFill.Name = "btnFill"
        Me.btnFill.Size = New System.Drawing.Size(128, 32)
        Me.btnFill.TabIndex = 29
        Me.btnFill.Text = "Fill from Return"
        Me.ToolTip1.SetToolTip(Me.btnFill, "Click here to Fill below sheet from TDS Return")
        Me.btnFill.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(5, 50)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(74, 20)
        Me.Label3.TabIndex = 28
        Me.Label3.Text = "Form No"
        '
        'cboFormNo
        '
        Me.cboFormNo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFormNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFormNo.FormattingEnabled = True
        Me.cboFormNo.Items.AddRange(New Object() {"24Q", "26Q", "27Q", "27EQ"})
        Me.cboFormNo.Location = New System.Drawing.Point(85, 46)
        Me.cboFormNo.Margin = New System.Windows.Forms.Padding(4)
        Me.cboFormNo.Name = "cboFormNo"
        Me.cboFormNo.Size = New System.Drawing.Size(111, 26)
        Me.cboFormNo.TabIndex = 27
        '
        'btnClose
        '
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.Location = New System.Drawing.Point(904, 46)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(112, 32)
        Me.btnClose.TabIndex = 26
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.Location = New System.Drawing.Point(460, 10)
        Me.btnSave.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(90, 32)
        Me.btnSave.TabIndex = 25
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'txtPAN
        '
        Me.txtPAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPAN.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPAN.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPAN.Location = New System.Drawing.Point(297, 15)
        Me.txtPAN.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPAN.Name = "txtPAN"
        Me.txtPAN.Size = New System.Drawing.Size(151, 27)
        Me.txtPAN.TabIndex = 24
        '
        'txtpwd
        '
        Me.txtpwd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtpwd.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtpwd.Location = New System.Drawing.Point(297, 45)
        Me.txtpwd.Margin = New System.Windows.Forms.Padding(4)
        Me.txtpwd.Name = "txtpwd"
        Me.txtpwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtpwd.Size = New System.Drawing.Size(151, 27)
        Me.txtpwd.TabIndex = 23
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(206, 48)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(83, 20)
        Me.Label2.TabIndex = 22
        Me.Label2.Text = "Password"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(206, 18)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(68, 20)
        Me.Label1.TabIndex = 21
        Me.Label1.Text = "Login Id"
        '
        'cboFY
        '
        Me.cboFY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFY.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFY.FormattingEnabled = True
        Me.cboFY.Location = New System.Drawing.Point(85, 13)
        Me.cboFY.Margin = New System.Windows.Forms.Padding(4)
        Me.cboFY.Name = "cboFY"
        Me.cboFY.Size = New System.Drawing.Size(111, 26)
        Me.cboFY.TabIndex = 19
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(15, 16)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(37, 20)
        Me.Label9.TabIndex = 20
        Me.Label9.Text = "F.Y."
        '
        'picSearch
        '
        Me.picSearch.BackgroundImage = My.Resources.Resources.Search4
        Me.picSearch.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picSearch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picSearch.Location = New System.Drawing.Point(1326, 11)
        Me.picSearch.Margin = New System.Windows.Forms.Padding(4)
        Me.picSearch.Name = "picSearch"
        Me.picSearch.Size = New System.Drawing.Size(50, 27)
        Me.picSearch.TabIndex = 18
        Me.picSearch.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picSearch, "Search PAN")
        '
        'txtSearch
        '
        Me.txtSearch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSearch.Location = New System.Drawing.Point(1125, 11)
        Me.txtSearch.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(198, 27)
        Me.txtSearch.TabIndex = 17
        Me.ToolTip1.SetToolTip(Me.txtSearch, "Enter here PAN to Search")
        '
        'btnPANVerification
        '
        Me.btnPANVerification.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPANVerification.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPANVerification.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPANVerification.Location = New System.Drawing.Point(460, 46)
        Me.btnPANVerification.Margin = New System.Windows.Forms.Padding(4)
        Me.btnPANVerification.Name = "btnPANVerification"
        Me.btnPANVerification.Size = New System.Drawing.Size(257, 32)
        Me.btnPANVerification.TabIndex = 4
        Me.btnPANVerification.Text = "New Registration in Reporting Portal"
        Me.btnPANVerification.UseVisualStyleBackColor = True
        '
        'btnLoginToTRACES
        '
        Me.btnLoginToTRACES.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnLoginToTRACES.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLoginToTRACES.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLoginToTRACES.Location = New System.Drawing.Point(720, 46)
        Me.btnLoginToTRACES.Margin = New System.Windows.Forms.Padding(4)
        Me.btnLoginToTRACES.Name = "btnLoginToTRACES"
        Me.btnLoginToTRACES.Size = New System.Drawing.Size(181, 32)
        Me.btnLoginToTRACES.TabIndex = 3
        Me.btnLoginToTRACES.Text = "Login Reporting Portal"
        Me.btnLoginToTRACES.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.sprDeducteeMaster)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 93)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1697, 661)
        Me.Panel2.TabIndex = 1
        '
        'sprDeducteeMaster
        '
        Me.sprDeducteeMaster.About = "3.0.2004.2005"
        Me.sprDeducteeMaster.AccessibleDescription = "sprDeducteeMaster, Sheet1, Row 0, Column 0, "
        Me.sprDeducteeMaster.BackColor = System.Drawing.Color.Transparent
        Me.sprDeducteeMaster.ButtonDrawMode = FarPoint.Win.Spread.ButtonDrawModes.CurrentCell
        Me.sprDeducteeMaster.ContextMenuStrip = Me.ContextMenuStrip1
        Me.sprDeducteeMaster.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprDeducteeMaster.EditModeReplace = True
        Me.sprDeducteeMaster.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprDeducteeMaster.Location = New System.Drawing.Point(0, 0)
        Me.sprDeducteeMaster.Margin = New System.Windows.Forms.Padding(4)
        Me.sprDeducteeMaster.Name = "sprDeducteeMaster"
        Me.sprDeducteeMaster.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprDeducteeMaster.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprDeducteeMaster_Sheet1})
        Me.sprDeducteeMaster.Size = New System.Drawing.Size(1697, 661)
        Me.sprDeducteeMaster.TabIndex = 1
        TipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprDeducteeMaster.TextTipAppearance = TipAppearance2
        Me.sprDeducteeMaster.VisualStyles = FarPoint.Win.VisualStyles.Off
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeleteRowToolStripMenuItem, Me.DeleteBulkRowToolStripMenuItem, Me.InsertBulkRowToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(188, 76)
        '
        'DeleteRowToolStripMenuItem
        '
        Me.DeleteRowToolStripMenuItem.Name = "DeleteRowToolStripMenuItem"
        Me.DeleteRowToolStripMenuItem.Size = New System.Drawing.Size(187, 24)
        Me.DeleteRowToolStripMenuItem.Text = "Delete Row"
        '
        'DeleteBulkRowToolStripMenuItem
        '
        Me.DeleteBulkRowToolStripMenuItem.Name = "DeleteBulkRowToolStripMenuItem"
        Me.DeleteBulkRowToolStripMenuItem.Size = New System.Drawing.Size(187, 24)
        Me.DeleteBulkRowToolStripMenuItem.Text = "Delete Bulk Row"
        '
        'InsertBulkRowToolStripMenuItem
        '
        Me.InsertBulkRowToolStripMenuItem.Name = "InsertBulkRowToolStripMenuItem"
        Me.InsertBulkRowToolStripMenuItem.Size = New System.Drawing.Size(187, 24)
        Me.InsertBulkRowToolStripMenuItem.Text = "Insert Bulk Row"
        '
        'sprDeducteeMaster_Sheet1
        '
        Me.sprDeducteeMaster_Sheet1.Reset()
        Me.sprDeducteeMaster_Sheet1.SheetName = "Sheet1"
        '
        'Formulas and custom names must be loaded with R1C1 reference style
        '
        Me.sprDeducteeMaster_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprDeducteeMaster_Sheet1.ColumnCount = 9
        Me.sprDeducteeMaster_Sheet1.RowCount = 2
        Me.sprDeducteeMaster_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "ID"
        Me.sprDeducteeMaster_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Specified Person u/s 206AB & 206CCA"
        Me.sprDeducteeMaster_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Name"
        Me.sprDeducteeMaster_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "PAN"
        Me.sprDeducteeMaster_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "PAN Allotment Date"
        Me.sprDeducteeMaster_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "PAN-Aadhaar Link Status"
        Me.sprDeducteeMaster_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "Email ID"
        Me.sprDeducteeMaster_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "Phone"
        Me.sprDeducteeMaster_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "Verified Date"
        Me.sprDeducteeMaster_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprDeducteeMaster_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprDeducteeMaster_Sheet1.ColumnHeader.Rows.Get(0).Height = 47.0!
        Me.sprDeducteeMaster_Sheet1.Columns.Get(0).Label = "ID"
        Me.sprDeducteeMaster_Sheet1.Columns.Get(0).Locked = True
        Me.sprDeducteeMaster_Sheet1.Columns.Get(0).Visible = False
        Me.sprDeducteeMaster_Sheet1.Columns.Get(1).AllowAutoFilter = True
        ComboBoxCellType2.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType2.ItemData = New String() {"Y", "N"}
        ComboBoxCellType2.Items = New String() {"Yes", "No"}
        Me.sprDeducteeMaster_Sheet1.Columns.Get(1).CellType = ComboBoxCellType2
        Me.sprDeducteeMaster_Sheet1.Columns.Get(1).Label = "Specified Person u/s 206AB & 206CCA"
        Me.sprDeducteeMaster_Sheet1.Columns.Get(1).Width = 207.0!
        Me.sprDeducteeMaster_Sheet1.Columns.Get(2).AllowAutoFilter = True
        Me.sprDeducteeMaster_Sheet1.Columns.Get(2).AllowAutoSort = True
        Me.sprDeducteeMaster_Sheet1.Columns.Get(2).CellType = TextCellType5
        Me.sprDeducteeMaster_Sheet1.Columns.Get(2).Label = "Name"
        Me.sprDeducteeMaster_Sheet1.Columns.Get(2).Width = 128.0!
        Me.sprDeducteeMaster_Sheet1.Columns.Get(3).AllowAutoFilter = True
        Me.sprDeducteeMaster_Sheet1.Columns.Get(3).AllowAutoSort = True
        TextCellType6.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        TextCellType6.MaxLength = 10
        Me.sprDeducteeMaster_Sheet1.Columns.Get(3).CellType = TextCellType6
        Me.sprDeducteeMaster_Sheet1.Columns.Get(3).Label = "PAN"
        Me.sprDeducteeMaster_Sheet1.Columns.Get(3).Width = 161.0!
        Me.sprDeducteeMaster_Sheet1.Columns.Get(4).AllowAutoFilter = True
        Me.sprDeducteeMaster_Sheet1.Columns.Get(4).AllowAutoSort = True
        MaskCellType2.CustomMaskCharacters = New String() {"", "", "", "", "", "", "", "", "", ""}
        MaskCellType2.Mask = "##/##/####"
        Me.sprDeducteeMaster_Sheet1.Columns.Get(4).CellType = MaskCellType2
        Me.sprDeducteeMaster_Sheet1.Columns.Get(4).Label = "PAN Allotment Date"
        Me.sprDeducteeMaster_Sheet1.Columns.Get(4).Width = 153.0!
        Me.sprDeducteeMaster_Sheet1.Columns.Get(5).AllowAutoFilter = True
        Me.sprDeducteeMaster_Sheet1.Columns.Get(5).Label = "PAN-Aadhaar Link Status"
        Me.sprDeducteeMaster_Sheet1.Columns.Get(5).Width = 183.0!
        TextCellType7.MaxLength = 75
        Me.sprDeducteeMaster_Sheet1.Columns.Get(6).CellType = TextCellType7
        Me.sprDeducteeMaster_Sheet1.Columns.Get(6).Label = "Email ID"
        Me.sprDeducteeMaster_Sheet1.Columns.Get(6).Width = 315.0!
        TextCellType8.CharacterSet = FarPoint.Win.Spread.CellType.CharacterSet.Numeric
        TextCellType8.MaxLength = 15
        Me.sprDeducteeMaster_Sheet1.Columns.Get(7).CellType = TextCellType8
        Me.sprDeducteeMaster_Sheet1.Columns.Get(7).Label = "Phone"
        Me.sprDeducteeMaster_Sheet1.Columns.Get(7).Width = 247.0!
        MaskCellType3.CustomMaskCharacters = New String() {"", "", "", "", "", "", "", "", "", ""}
        MaskCellType3.Mask = "##/##/####"
        Me.sprDeducteeMaster_Sheet1.Columns.Get(8).CellType = MaskCellType3
        Me.sprDeducteeMaster_Sheet1.Columns.Get(8).Label = "Verified Date"
        Me.sprDeducteeMaster_Sheet1.Columns.Get(8).Width = 135.0!
        Me.sprDeducteeMaster_Sheet1.DataAutoCellTypes = False
        Me.sprDeducteeMaster_Sheet1.DataAutoHeadings = False
        Me.sprDeducteeMaster_Sheet1.DataAutoSizeColumns = False
        Me.sprDeducteeMaster_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprDeducteeMaster_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprDeducteeMaster_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprDeducteeMaster_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprDeducteeMaster_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprDeducteeMaster_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprDeducteeMaster_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprDeducteeMaster_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprDeducteeMaster_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Help
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Blue
        Me.Label5.Location = New System.Drawing.Point(1024, 71)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(117, 18)
        Me.Label5.TabIndex = 619
        Me.Label5.Text = "CBDT Circular"
        Me.ToolTip1.SetToolTip(Me.Label5, "CBDT Circular regarding use of functionality under section 206AB and 206CCA of th" & _
        "e Income-tax Act, 1961")
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Help
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Blue
        Me.Label6.Location = New System.Drawing.Point(1182, 70)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(93, 18)
        Me.Label6.TabIndex = 620
        Me.Label6.Text = "User Guide"
        Me.ToolTip1.SetToolTip(Me.Label6, "Click here to check user guide")
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Help
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Blue
        Me.Label7.Location = New System.Drawing.Point(1323, 70)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(122, 18)
        Me.Label7.TabIndex = 621
        Me.Label7.Text = "206AB/206CCA"
        Me.ToolTip1.SetToolTip(Me.Label7, "Higher deduction of tax at source in certain cases (section 206AA and Section 206" & _
        "AB)")
        '
        'frmDeducteeStatus194Q_206AB_206AAc
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1697, 754)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmDeducteeStatus194Q_206AB_206AAc"
        Me.Text = "Form Deductee Status u/s 194Q 206AB 206AAc"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.picSearch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        CType(Me.sprDeducteeMaster, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.sprDeducteeMaster_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents btnPANVerification As Button
    Friend WithEvents btnLoginToTRACES As Button
    Friend WithEvents picSearch As PictureBox
    Friend WithEvents txtSearch As TextBox
    Friend WithEvents cboFY As ComboBox
    Friend WithEvents Label9 As Label
    Friend WithEvents sprDeducteeMaster As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprDeducteeMaster_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents txtPAN As TextBox
    Friend WithEvents txtpwd As TextBox
    Friend WithEvents btnClose As Button
    Friend WithEvents btnSave As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents cboFormNo As ComboBox
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents DeleteRowToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DeleteBulkRowToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents InsertBulkRowToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents btnFill As Button
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents btnExportExcel As Button
    Friend WithEvents btnImportTabDelimitedFile As Button
    Friend WithEvents btnDelete As Button
    Friend WithEvents Label4 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label7 As Label
End Class
