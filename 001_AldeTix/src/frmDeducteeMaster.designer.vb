Partial Class frmDeducteeMaster
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim TextTipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim CheckBoxCellType1 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDeducteeMaster))
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim MaskCellType1 As FarPoint.Win.Spread.CellType.MaskCellType = New FarPoint.Win.Spread.CellType.MaskCellType()
        Dim ComboBoxCellType4 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim DateTimeCellType5 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim ComboBoxCellType5 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim DateTimeCellType6 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim DateTimeCellType7 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim ComboBoxCellType6 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim CheckBoxCellType2 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim TextCellType11 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType12 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType13 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComboBoxCellType7 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType8 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim CheckBoxCellType3 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim TextCellType14 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType15 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextTipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim CheckBoxCellType4 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim TextCellType21 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComboBoxCellType1 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim DateTimeCellType8 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim ComboBoxCellType2 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType9 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim TextCellType22 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType23 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComboBoxCellType10 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.sprDeducteeMaster = New FarPoint.Win.Spread.FpSpread()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeleteRowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteBulkRowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InsertBulkRowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportMasterFromOldAccessDatabaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UntickAllPANVerifiedMarkToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UntickPANVerifiedMarkForSelectedRowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddDeducteeFromAssesseeIndexToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TickforAllDeductee = New System.Windows.Forms.ToolStripMenuItem()
        Me.UntickAllInoperativePANVerifiedMarkToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UntickInoperativePANVerifiedMarkForSelectedRowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteDuplicatePAN = New System.Windows.Forms.ToolStripMenuItem()
        Me.sprDeducteeMaster_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.btnLoginToTRACES = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblLoginPassword = New System.Windows.Forms.Label()
        Me.btnPANVerification = New System.Windows.Forms.Button()
        Me.btnImportCSV = New System.Windows.Forms.Button()
        Me.lblTotalRecords = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblVerifyonDate = New System.Windows.Forms.Label()
        Me.chkPANInvalid = New System.Windows.Forms.CheckBox()
        Me.chkPANInOperative = New System.Windows.Forms.CheckBox()
        Me.chkPANVerified = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label159 = New System.Windows.Forms.Label()
        Me.lblRetFiled = New System.Windows.Forms.Label()
        Me.chkUseIEMedium = New System.Windows.Forms.CheckBox()
        Me.lblLoginTAN = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboDeductor = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.rad26QB = New System.Windows.Forms.RadioButton()
        Me.radAIR = New System.Windows.Forms.RadioButton()
        Me.txtDBPath = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnUploadPANVerificationFile = New System.Windows.Forms.Button()
        Me.btnIGenerateCSV = New System.Windows.Forms.Button()
        Me.cboSearchBy = New System.Windows.Forms.ComboBox()
        Me.btnExportToExcel = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.picSearch = New System.Windows.Forms.PictureBox()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.optTCS = New System.Windows.Forms.RadioButton()
        Me.optSalary = New System.Windows.Forms.RadioButton()
        Me.btnPreview = New System.Windows.Forms.Button()
        Me.optNonSalary = New System.Windows.Forms.RadioButton()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.optNonResidence = New System.Windows.Forms.RadioButton()
        Me.radAll = New System.Windows.Forms.RadioButton()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.chkDontHaveTRACESID = New System.Windows.Forms.CheckBox()
        Me.lblLoginUserID = New System.Windows.Forms.Label()
        Me.ChkVerifyAllNotVerifiedPAN = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.chkPANNotVerified = New System.Windows.Forms.CheckBox()
        Me.chkChrome = New System.Windows.Forms.CheckBox()
        Me.btnStopWaitCursor = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.sprAssesseeMaster = New FarPoint.Win.Spread.FpSpread()
        Me.sprAssesseeMaster_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.grpAddDeducteeFromAssesseeIndex = New System.Windows.Forms.GroupBox()
        Me.btnCancelFromAssesseeIndex = New System.Windows.Forms.Button()
        Me.btnAddFromAssesseeIndex = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.sprDeducteeMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.sprDeducteeMaster_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.picSearch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprAssesseeMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprAssesseeMaster_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpAddDeducteeFromAssesseeIndex.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.btnLoginToTRACES)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.radAll)
        Me.Panel1.Controls.Add(Me.lblStatus)
        Me.Panel1.Controls.Add(Me.chkDontHaveTRACESID)
        Me.Panel1.Controls.Add(Me.lblLoginUserID)
        Me.Panel1.Controls.Add(Me.ChkVerifyAllNotVerifiedPAN)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.chkPANNotVerified)
        Me.Panel1.Controls.Add(Me.chkChrome)
        Me.Panel1.Controls.Add(Me.btnStopWaitCursor)
        Me.Panel1.Location = New System.Drawing.Point(0, 2)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1959, 825)
        Me.Panel1.TabIndex = 0
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.sprDeducteeMaster)
        Me.Panel3.Location = New System.Drawing.Point(9, 156)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1341, 657)
        Me.Panel3.TabIndex = 5
        '
        'sprDeducteeMaster
        '
        Me.sprDeducteeMaster.About = "3.0.2004.2005"
        Me.sprDeducteeMaster.AccessibleDescription = "sprDeducteeMaster, Sheet1, Row 0, Column 0, "
        Me.sprDeducteeMaster.BackColor = System.Drawing.Color.Transparent
        Me.sprDeducteeMaster.ContextMenuStrip = Me.ContextMenuStrip1
        Me.sprDeducteeMaster.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprDeducteeMaster.EditModeReplace = True
        Me.sprDeducteeMaster.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprDeducteeMaster.Location = New System.Drawing.Point(0, 0)
        Me.sprDeducteeMaster.Margin = New System.Windows.Forms.Padding(4)
        Me.sprDeducteeMaster.Name = "sprDeducteeMaster"
        Me.sprDeducteeMaster.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprDeducteeMaster.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprDeducteeMaster_Sheet1})
        Me.sprDeducteeMaster.Size = New System.Drawing.Size(1339, 655)
        Me.sprDeducteeMaster.TabIndex = 0
        TextTipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TextTipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TextTipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprDeducteeMaster.TextTipAppearance = TextTipAppearance1
        Me.ToolTip1.SetToolTip(Me.sprDeducteeMaster, "Right Click Mouse button for Delete Row and Update Name from PAN")
        Me.sprDeducteeMaster.VisualStyles = FarPoint.Win.VisualStyles.Off
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeleteRowToolStripMenuItem, Me.DeleteBulkRowToolStripMenuItem, Me.InsertBulkRowToolStripMenuItem, Me.ImportMasterFromOldAccessDatabaseToolStripMenuItem, Me.UntickAllPANVerifiedMarkToolStripMenuItem, Me.UntickPANVerifiedMarkForSelectedRowToolStripMenuItem, Me.AddDeducteeFromAssesseeIndexToolStripMenuItem1, Me.TickforAllDeductee, Me.UntickAllInoperativePANVerifiedMarkToolStripMenuItem, Me.UntickInoperativePANVerifiedMarkForSelectedRowToolStripMenuItem, Me.DeleteDuplicatePAN})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(442, 268)
        '
        'DeleteRowToolStripMenuItem
        '
        Me.DeleteRowToolStripMenuItem.Name = "DeleteRowToolStripMenuItem"
        Me.DeleteRowToolStripMenuItem.Size = New System.Drawing.Size(441, 24)
        Me.DeleteRowToolStripMenuItem.Text = "Delete Row"
        '
        'DeleteBulkRowToolStripMenuItem
        '
        Me.DeleteBulkRowToolStripMenuItem.Name = "DeleteBulkRowToolStripMenuItem"
        Me.DeleteBulkRowToolStripMenuItem.Size = New System.Drawing.Size(441, 24)
        Me.DeleteBulkRowToolStripMenuItem.Text = "Delete Bulk Row"
        '
        'InsertBulkRowToolStripMenuItem
        '
        Me.InsertBulkRowToolStripMenuItem.Name = "InsertBulkRowToolStripMenuItem"
        Me.InsertBulkRowToolStripMenuItem.Size = New System.Drawing.Size(441, 24)
        Me.InsertBulkRowToolStripMenuItem.Text = "Insert Bulk Row"
        '
        'ImportMasterFromOldAccessDatabaseToolStripMenuItem
        '
        Me.ImportMasterFromOldAccessDatabaseToolStripMenuItem.Name = "ImportMasterFromOldAccessDatabaseToolStripMenuItem"
        Me.ImportMasterFromOldAccessDatabaseToolStripMenuItem.Size = New System.Drawing.Size(441, 24)
        Me.ImportMasterFromOldAccessDatabaseToolStripMenuItem.Text = "Import Master from Old Access Database"
        '
        'UntickAllPANVerifiedMarkToolStripMenuItem
        '
        Me.UntickAllPANVerifiedMarkToolStripMenuItem.Name = "UntickAllPANVerifiedMarkToolStripMenuItem"
        Me.UntickAllPANVerifiedMarkToolStripMenuItem.Size = New System.Drawing.Size(441, 24)
        Me.UntickAllPANVerifiedMarkToolStripMenuItem.Text = "Untick All PAN Verified Mark"
        '
        'UntickPANVerifiedMarkForSelectedRowToolStripMenuItem
        '
        Me.UntickPANVerifiedMarkForSelectedRowToolStripMenuItem.Name = "UntickPANVerifiedMarkForSelectedRowToolStripMenuItem"
        Me.UntickPANVerifiedMarkForSelectedRowToolStripMenuItem.Size = New System.Drawing.Size(441, 24)
        Me.UntickPANVerifiedMarkForSelectedRowToolStripMenuItem.Text = "Untick PAN Verified Mark for Selected Row"
        '
        'AddDeducteeFromAssesseeIndexToolStripMenuItem1
        '
        Me.AddDeducteeFromAssesseeIndexToolStripMenuItem1.Name = "AddDeducteeFromAssesseeIndexToolStripMenuItem1"
        Me.AddDeducteeFromAssesseeIndexToolStripMenuItem1.Size = New System.Drawing.Size(441, 24)
        Me.AddDeducteeFromAssesseeIndexToolStripMenuItem1.Text = "Add Deductee / Employee from Assessee Index"
        '
        'TickforAllDeductee
        '
        Me.TickforAllDeductee.Name = "TickforAllDeductee"
        Me.TickforAllDeductee.Size = New System.Drawing.Size(441, 24)
        Me.TickforAllDeductee.Text = "Tick for All Deductee"
        '
        'UntickAllInoperativePANVerifiedMarkToolStripMenuItem
        '
        Me.UntickAllInoperativePANVerifiedMarkToolStripMenuItem.Name = "UntickAllInoperativePANVerifiedMarkToolStripMenuItem"
        Me.UntickAllInoperativePANVerifiedMarkToolStripMenuItem.Size = New System.Drawing.Size(441, 24)
        Me.UntickAllInoperativePANVerifiedMarkToolStripMenuItem.Text = "Untick All Inoperative PAN Verified Mark"
        '
        'UntickInoperativePANVerifiedMarkForSelectedRowToolStripMenuItem
        '
        Me.UntickInoperativePANVerifiedMarkForSelectedRowToolStripMenuItem.Name = "UntickInoperativePANVerifiedMarkForSelectedRowToolStripMenuItem"
        Me.UntickInoperativePANVerifiedMarkForSelectedRowToolStripMenuItem.Size = New System.Drawing.Size(441, 24)
        Me.UntickInoperativePANVerifiedMarkForSelectedRowToolStripMenuItem.Text = "Untick Inoperative PAN Verified Mark For Selected Row"
        '
        'DeleteDuplicatePAN
        '
        Me.DeleteDuplicatePAN.Name = "DeleteDuplicatePAN"
        Me.DeleteDuplicatePAN.Size = New System.Drawing.Size(441, 24)
        Me.DeleteDuplicatePAN.Text = "Delete Duplicate PAN"
        '
        'sprDeducteeMaster_Sheet1
        '
        Me.sprDeducteeMaster_Sheet1.Reset()
        Me.sprDeducteeMaster_Sheet1.SheetName = "Sheet1"
        Me.sprDeducteeMaster_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        '
        'Formulas when changed can change the order of the columns
        '
        Me.sprDeducteeMaster_Sheet1.ColumnCount = 26
        Me.sprDeducteeMaster_Sheet1.RowCount = 2
        Me.sprDeducteeMaster_Sheet1.Cells.Get(0, 1).Value = False
        Me.sprDeducteeMaster_Sheet1.Cells.Get(0, 17).Value = False
        Me.sprDeducteeMaster_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "ID"
        Me.sprDeducteeMaster_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "PAN Verified"
        Me.sprDeducteeMaster_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Branch"
        Me.sprDeducteeMaster_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "ID No. (if any)"
        Me.sprDeducteeMaster_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Name"
        Me.sprDeducteeMaster_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "PAN"
        Me.sprDeducteeMaster_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "Status"
        Me.sprDeducteeMaster_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "Address1"
        Me.sprDeducteeMaster_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "Address2"
        Me.sprDeducteeMaster_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "City"
        Me.sprDeducteeMaster_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "PIN"
        Me.sprDeducteeMaster_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "DOB"
        Me.sprDeducteeMaster_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "Gender"
        Me.sprDeducteeMaster_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "Designation"
        Me.sprDeducteeMaster_Sheet1.ColumnHeader.Cells.Get(0, 14).Value = "Join Date"
        Me.sprDeducteeMaster_Sheet1.ColumnHeader.Cells.Get(0, 15).Value = "Leaving Date"
        Me.sprDeducteeMaster_Sheet1.ColumnHeader.Cells.Get(0, 16).Value = "Residential Status"
        Me.sprDeducteeMaster_Sheet1.ColumnHeader.Cells.Get(0, 17).Value = "Hide"
        Me.sprDeducteeMaster_Sheet1.ColumnHeader.Cells.Get(0, 18).Value = "Tax Identification Number /Unique identification number of deductee"
        Me.sprDeducteeMaster_Sheet1.ColumnHeader.Cells.Get(0, 19).Value = "Email ID"
        Me.sprDeducteeMaster_Sheet1.ColumnHeader.Cells.Get(0, 20).Value = "Contact Number / Mobile No"
        Me.sprDeducteeMaster_Sheet1.ColumnHeader.Cells.Get(0, 21).Value = "26QB Type"
        Me.sprDeducteeMaster_Sheet1.ColumnHeader.Cells.Get(0, 22).Value = "State"
        Me.sprDeducteeMaster_Sheet1.ColumnHeader.Cells.Get(0, 23).Value = "Inoperative PAN"
        Me.sprDeducteeMaster_Sheet1.ColumnHeader.Cells.Get(0, 24).Value = "PAN Verify OnDate"
        Me.sprDeducteeMaster_Sheet1.ColumnHeader.Cells.Get(0, 25).Value = "Name As Per PAN"
        Me.sprDeducteeMaster_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprDeducteeMaster_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprDeducteeMaster_Sheet1.ColumnHeader.Rows.Get(0).Height = 52.0!
        Me.sprDeducteeMaster_Sheet1.Columns.Get(0).Label = "ID"
        Me.sprDeducteeMaster_Sheet1.Columns.Get(0).Locked = True
        Me.sprDeducteeMaster_Sheet1.Columns.Get(0).Visible = False
        Me.sprDeducteeMaster_Sheet1.Columns.Get(1).AllowAutoFilter = True
        CheckBoxCellType1.Picture.True = CType(resources.GetObject("resource.True"), System.Drawing.Image)
        Me.sprDeducteeMaster_Sheet1.Columns.Get(1).CellType = CheckBoxCellType1
        Me.sprDeducteeMaster_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprDeducteeMaster_Sheet1.Columns.Get(1).Label = "PAN Verified"
        Me.sprDeducteeMaster_Sheet1.Columns.Get(1).Locked = True
        Me.sprDeducteeMaster_Sheet1.Columns.Get(1).Width = 76.0!
        Me.sprDeducteeMaster_Sheet1.Columns.Get(2).AllowAutoFilter = True
        Me.sprDeducteeMaster_Sheet1.Columns.Get(2).Label = "Branch"
        Me.sprDeducteeMaster_Sheet1.Columns.Get(2).Width = 92.0!
        Me.sprDeducteeMaster_Sheet1.Columns.Get(3).Label = "ID No. (if any)"
        Me.sprDeducteeMaster_Sheet1.Columns.Get(3).Width = 115.0!
        Me.sprDeducteeMaster_Sheet1.Columns.Get(4).AllowAutoFilter = True
        Me.sprDeducteeMaster_Sheet1.Columns.Get(4).AllowAutoSort = True
        Me.sprDeducteeMaster_Sheet1.Columns.Get(4).CellType = TextCellType1
        Me.sprDeducteeMaster_Sheet1.Columns.Get(4).Label = "Name"
        Me.sprDeducteeMaster_Sheet1.Columns.Get(4).Width = 159.0!
        Me.sprDeducteeMaster_Sheet1.Columns.Get(5).AllowAutoFilter = True
        Me.sprDeducteeMaster_Sheet1.Columns.Get(5).AllowAutoSort = True
        MaskCellType1.CustomMaskCharacters = New String() {"", "", "", "", "", "", "", "", "", ""}
        MaskCellType1.Mask = "UUUUU####U"
        Me.sprDeducteeMaster_Sheet1.Columns.Get(5).CellType = MaskCellType1
        Me.sprDeducteeMaster_Sheet1.Columns.Get(5).Label = "PAN"
        Me.sprDeducteeMaster_Sheet1.Columns.Get(5).Width = 87.0!
        Me.sprDeducteeMaster_Sheet1.Columns.Get(6).AllowAutoFilter = True
        Me.sprDeducteeMaster_Sheet1.Columns.Get(6).AllowAutoSort = True
        ComboBoxCellType4.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType4.Items = New String() {"Individual", "HUF", "Firm", "Professional Firm", "Unregistered Firm", "AOP", "AOP (Trusts)", "BOI", "Artificial Juridical Person", "Co-operative Society", "Public Company", "Private Company", "Local Authority", "Limited Liability Firm", "Foreign Company"}
        ComboBoxCellType4.ListWidth = 300
        Me.sprDeducteeMaster_Sheet1.Columns.Get(6).CellType = ComboBoxCellType4
        Me.sprDeducteeMaster_Sheet1.Columns.Get(6).Label = "Status"
        Me.sprDeducteeMaster_Sheet1.Columns.Get(6).Width = 80.0!
        Me.sprDeducteeMaster_Sheet1.Columns.Get(7).Label = "Address1"
        Me.sprDeducteeMaster_Sheet1.Columns.Get(7).Width = 127.0!
        Me.sprDeducteeMaster_Sheet1.Columns.Get(8).Label = "Address2"
        Me.sprDeducteeMaster_Sheet1.Columns.Get(8).Width = 140.0!
        DateTimeCellType5.Calendar = CType(resources.GetObject("DateTimeCellType5.Calendar"), System.Globalization.Calendar)
        DateTimeCellType5.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType5.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType5.DateDefault = New Date(2013, 11, 1, 12, 42, 4, 0)
        DateTimeCellType5.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType5.EditorValue = FarPoint.Win.Spread.CellType.DateTimeEditorValue.Value
        DateTimeCellType5.TimeDefault = New Date(2013, 11, 1, 12, 42, 4, 0)
        DateTimeCellType5.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprDeducteeMaster_Sheet1.Columns.Get(11).CellType = DateTimeCellType5
        Me.sprDeducteeMaster_Sheet1.Columns.Get(11).Label = "DOB"
        Me.sprDeducteeMaster_Sheet1.Columns.Get(11).Width = 75.0!
        ComboBoxCellType5.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType5.Items = New String() {"Male", "Female"}
        Me.sprDeducteeMaster_Sheet1.Columns.Get(12).CellType = ComboBoxCellType5
        Me.sprDeducteeMaster_Sheet1.Columns.Get(12).Label = "Gender"
        Me.sprDeducteeMaster_Sheet1.Columns.Get(13).Label = "Designation"
        Me.sprDeducteeMaster_Sheet1.Columns.Get(13).Width = 83.0!
        DateTimeCellType6.Calendar = CType(resources.GetObject("DateTimeCellType6.Calendar"), System.Globalization.Calendar)
        DateTimeCellType6.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType6.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType6.DateDefault = New Date(2013, 11, 1, 12, 31, 50, 0)
        DateTimeCellType6.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType6.EditorValue = FarPoint.Win.Spread.CellType.DateTimeEditorValue.Value
        DateTimeCellType6.TimeDefault = New Date(2013, 11, 1, 12, 31, 50, 0)
        DateTimeCellType6.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprDeducteeMaster_Sheet1.Columns.Get(14).CellType = DateTimeCellType6
        Me.sprDeducteeMaster_Sheet1.Columns.Get(14).Label = "Join Date"
        DateTimeCellType7.Calendar = CType(resources.GetObject("DateTimeCellType7.Calendar"), System.Globalization.Calendar)
        DateTimeCellType7.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType7.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType7.DateDefault = New Date(2013, 11, 1, 12, 32, 17, 0)
        DateTimeCellType7.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType7.EditorValue = FarPoint.Win.Spread.CellType.DateTimeEditorValue.Value
        DateTimeCellType7.TimeDefault = New Date(2013, 11, 1, 12, 32, 17, 0)
        DateTimeCellType7.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprDeducteeMaster_Sheet1.Columns.Get(15).CellType = DateTimeCellType7
        Me.sprDeducteeMaster_Sheet1.Columns.Get(15).Label = "Leaving Date"
        Me.sprDeducteeMaster_Sheet1.Columns.Get(15).Width = 77.0!
        ComboBoxCellType6.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType6.Items = New String() {"Resident", "Non-Resident", "R-NOR"}
        Me.sprDeducteeMaster_Sheet1.Columns.Get(16).CellType = ComboBoxCellType6
        Me.sprDeducteeMaster_Sheet1.Columns.Get(16).Label = "Residential Status"
        Me.sprDeducteeMaster_Sheet1.Columns.Get(16).Width = 67.0!
        Me.sprDeducteeMaster_Sheet1.Columns.Get(17).AllowAutoFilter = True
        Me.sprDeducteeMaster_Sheet1.Columns.Get(17).CellType = CheckBoxCellType2
        Me.sprDeducteeMaster_Sheet1.Columns.Get(17).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprDeducteeMaster_Sheet1.Columns.Get(17).Label = "Hide"
        Me.sprDeducteeMaster_Sheet1.Columns.Get(17).Width = 70.0!
        Me.sprDeducteeMaster_Sheet1.Columns.Get(18).CellType = TextCellType11
        Me.sprDeducteeMaster_Sheet1.Columns.Get(18).Label = "Tax Identification Number /Unique identification number of deductee"
        Me.sprDeducteeMaster_Sheet1.Columns.Get(18).Width = 263.0!
        TextCellType12.MaxLength = 75
        Me.sprDeducteeMaster_Sheet1.Columns.Get(19).CellType = TextCellType12
        Me.sprDeducteeMaster_Sheet1.Columns.Get(19).Label = "Email ID"
        Me.sprDeducteeMaster_Sheet1.Columns.Get(19).Width = 129.0!
        TextCellType13.CharacterSet = FarPoint.Win.Spread.CellType.CharacterSet.Numeric
        TextCellType13.MaxLength = 15
        Me.sprDeducteeMaster_Sheet1.Columns.Get(20).CellType = TextCellType13
        Me.sprDeducteeMaster_Sheet1.Columns.Get(20).Label = "Contact Number / Mobile No"
        Me.sprDeducteeMaster_Sheet1.Columns.Get(20).Width = 140.0!
        Me.sprDeducteeMaster_Sheet1.Columns.Get(21).AllowAutoFilter = True
        Me.sprDeducteeMaster_Sheet1.Columns.Get(21).AllowAutoSort = True
        ComboBoxCellType7.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType7.Items = New String() {"Transfrree/Payer/Buyer", "Transferor/Payee/Seller"}
        ComboBoxCellType7.ListWidth = 0
        Me.sprDeducteeMaster_Sheet1.Columns.Get(21).CellType = ComboBoxCellType7
        Me.sprDeducteeMaster_Sheet1.Columns.Get(21).Label = "26QB Type"
        Me.sprDeducteeMaster_Sheet1.Columns.Get(21).Width = 122.0!
        Me.sprDeducteeMaster_Sheet1.Columns.Get(22).AllowAutoFilter = True
        Me.sprDeducteeMaster_Sheet1.Columns.Get(22).AllowAutoSort = True
        ComboBoxCellType8.AutoSearch = FarPoint.Win.AutoSearch.MultipleCharacter
        ComboBoxCellType8.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType8.Items = New String() {" AndAMAN AND NICOBAR ISLANDS", " AndHRA PRADESH", "ARUNACHAL PRADESH", "ASSAM", "BIHAR", "CHANDIGARH", "DADRA AND NAGAR HAVELI", "DAMAN AND DIU", "DELHI", "GOA", "GUJARAT", "HARYANA", "HIMACHAL PRADESH", "JAMMU AND KASHMIR", "KARNATAKA", "KERALA", "LADAKH", "LAKHSWADEEP", "MADHYA PRADESH", "MAHARASHTRA", "MANIPUR", "MEGHALAYA", "MIZORAM", "NAGALAND", "ORISSA", "PONDICHERRY", "PUNJAB", "RAJASTHAN", "SIKKIM", "TAMILNADU", "TELANGANA", "TRIPURA", "UTTAR PRADESH", "WEST BENGAL", "CHHATISHGARH", "UTTARAKHAND", "JHARKHAND", "ODISHA", "OUTSIDE INDIA"}
        ComboBoxCellType8.ListWidth = 0
        ComboBoxCellType8.MaxDrop = 25
        Me.sprDeducteeMaster_Sheet1.Columns.Get(22).CellType = ComboBoxCellType8
        Me.sprDeducteeMaster_Sheet1.Columns.Get(22).Label = "State"
        Me.sprDeducteeMaster_Sheet1.Columns.Get(22).Width = 94.0!
        Me.sprDeducteeMaster_Sheet1.Columns.Get(23).CellType = CheckBoxCellType3
        Me.sprDeducteeMaster_Sheet1.Columns.Get(23).Label = "Inoperative PAN"
        Me.sprDeducteeMaster_Sheet1.Columns.Get(23).Width = 102.0!
        Me.sprDeducteeMaster_Sheet1.Columns.Get(24).CellType = TextCellType14
        Me.sprDeducteeMaster_Sheet1.Columns.Get(24).Label = "PAN Verify OnDate"
        Me.sprDeducteeMaster_Sheet1.Columns.Get(24).Width = 87.0!
        Me.sprDeducteeMaster_Sheet1.Columns.Get(25).CellType = TextCellType15
        Me.sprDeducteeMaster_Sheet1.Columns.Get(25).Label = "Name As Per PAN"
        Me.sprDeducteeMaster_Sheet1.Columns.Get(25).Width = 118.0!
        Me.sprDeducteeMaster_Sheet1.DataAutoCellTypes = False
        Me.sprDeducteeMaster_Sheet1.DataAutoHeadings = False
        Me.sprDeducteeMaster_Sheet1.DataAutoSizeColumns = False
        Me.sprDeducteeMaster_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprDeducteeMaster_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprDeducteeMaster_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprDeducteeMaster_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprDeducteeMaster_Sheet1.RowHeader.Columns.Get(0).Width = 34.0!
        Me.sprDeducteeMaster_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprDeducteeMaster_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprDeducteeMaster_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprDeducteeMaster_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprDeducteeMaster_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'btnLoginToTRACES
        '
        Me.btnLoginToTRACES.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnLoginToTRACES.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLoginToTRACES.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLoginToTRACES.Location = New System.Drawing.Point(1557, 241)
        Me.btnLoginToTRACES.Margin = New System.Windows.Forms.Padding(4)
        Me.btnLoginToTRACES.Name = "btnLoginToTRACES"
        Me.btnLoginToTRACES.Size = New System.Drawing.Size(63, 32)
        Me.btnLoginToTRACES.TabIndex = 0
        Me.btnLoginToTRACES.Text = "Login To Traces"
        Me.btnLoginToTRACES.UseVisualStyleBackColor = True
        Me.btnLoginToTRACES.Visible = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.lblLoginPassword)
        Me.Panel2.Controls.Add(Me.btnPANVerification)
        Me.Panel2.Controls.Add(Me.btnImportCSV)
        Me.Panel2.Controls.Add(Me.lblTotalRecords)
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Controls.Add(Me.Button1)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.lblVerifyonDate)
        Me.Panel2.Controls.Add(Me.chkPANInvalid)
        Me.Panel2.Controls.Add(Me.chkPANInOperative)
        Me.Panel2.Controls.Add(Me.chkPANVerified)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.Label159)
        Me.Panel2.Controls.Add(Me.lblRetFiled)
        Me.Panel2.Controls.Add(Me.chkUseIEMedium)
        Me.Panel2.Controls.Add(Me.lblLoginTAN)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.cboDeductor)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.rad26QB)
        Me.Panel2.Controls.Add(Me.radAIR)
        Me.Panel2.Controls.Add(Me.txtDBPath)
        Me.Panel2.Controls.Add(Me.GroupBox1)
        Me.Panel2.Controls.Add(Me.cboSearchBy)
        Me.Panel2.Controls.Add(Me.btnExportToExcel)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.picSearch)
        Me.Panel2.Controls.Add(Me.txtSearch)
        Me.Panel2.Controls.Add(Me.btnClose)
        Me.Panel2.Controls.Add(Me.optTCS)
        Me.Panel2.Controls.Add(Me.optSalary)
        Me.Panel2.Controls.Add(Me.btnPreview)
        Me.Panel2.Controls.Add(Me.optNonSalary)
        Me.Panel2.Controls.Add(Me.btnSave)
        Me.Panel2.Controls.Add(Me.optNonResidence)
        Me.Panel2.Location = New System.Drawing.Point(4, 2)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(2031, 151)
        Me.Panel2.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(1328, 80)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(97, 20)
        Me.Label4.TabIndex = 125
        Me.Label4.Text = "Not Verified"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label12.Location = New System.Drawing.Point(1307, 85)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(18, 13)
        Me.Label12.TabIndex = 124
        '
        'lblLoginPassword
        '
        Me.lblLoginPassword.AutoSize = True
        Me.lblLoginPassword.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoginPassword.Location = New System.Drawing.Point(987, 13)
        Me.lblLoginPassword.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblLoginPassword.Name = "lblLoginPassword"
        Me.lblLoginPassword.Size = New System.Drawing.Size(83, 18)
        Me.lblLoginPassword.TabIndex = 123
        Me.lblLoginPassword.Text = "Password"
        Me.lblLoginPassword.Visible = False
        '
        'btnPANVerification
        '
        Me.btnPANVerification.AutoSize = True
        Me.btnPANVerification.BackColor = System.Drawing.Color.Transparent
        Me.btnPANVerification.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPANVerification.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPANVerification.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPANVerification.ForeColor = System.Drawing.Color.Black
        Me.btnPANVerification.Location = New System.Drawing.Point(867, 107)
        Me.btnPANVerification.Margin = New System.Windows.Forms.Padding(4)
        Me.btnPANVerification.Name = "btnPANVerification"
        Me.btnPANVerification.Size = New System.Drawing.Size(209, 32)
        Me.btnPANVerification.TabIndex = 1
        Me.btnPANVerification.Text = "P&AN Verification From DIT"
        Me.btnPANVerification.UseVisualStyleBackColor = False
        Me.btnPANVerification.Visible = False
        '
        'btnImportCSV
        '
        Me.btnImportCSV.AutoSize = True
        Me.btnImportCSV.BackColor = System.Drawing.Color.Transparent
        Me.btnImportCSV.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnImportCSV.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnImportCSV.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImportCSV.ForeColor = System.Drawing.Color.Black
        Me.btnImportCSV.Location = New System.Drawing.Point(525, 112)
        Me.btnImportCSV.Margin = New System.Windows.Forms.Padding(4)
        Me.btnImportCSV.Name = "btnImportCSV"
        Me.btnImportCSV.Size = New System.Drawing.Size(239, 32)
        Me.btnImportCSV.TabIndex = 122
        Me.btnImportCSV.Text = "Import PAN Verification Result"
        Me.btnImportCSV.UseVisualStyleBackColor = False
        '
        'lblTotalRecords
        '
        Me.lblTotalRecords.AutoSize = True
        Me.lblTotalRecords.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalRecords.ForeColor = System.Drawing.Color.Red
        Me.lblTotalRecords.Location = New System.Drawing.Point(1460, 113)
        Me.lblTotalRecords.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTotalRecords.Name = "lblTotalRecords"
        Me.lblTotalRecords.Size = New System.Drawing.Size(23, 18)
        Me.lblTotalRecords.TabIndex = 118
        Me.lblTotalRecords.Text = "..."
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Red
        Me.Label11.Location = New System.Drawing.Point(819, 10)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(0, 18)
        Me.Label11.TabIndex = 120
        Me.Label11.Visible = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(875, 8)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(1304, 115)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(133, 20)
        Me.Label10.TabIndex = 117
        Me.Label10.Text = "Total Records:"
        '
        'lblVerifyonDate
        '
        Me.lblVerifyonDate.AutoSize = True
        Me.lblVerifyonDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVerifyonDate.ForeColor = System.Drawing.Color.Blue
        Me.lblVerifyonDate.Location = New System.Drawing.Point(1511, 87)
        Me.lblVerifyonDate.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblVerifyonDate.Name = "lblVerifyonDate"
        Me.lblVerifyonDate.Size = New System.Drawing.Size(129, 18)
        Me.lblVerifyonDate.TabIndex = 60
        Me.lblVerifyonDate.Text = "PAN Verified On"
        '
        'chkPANInvalid
        '
        Me.chkPANInvalid.AutoSize = True
        Me.chkPANInvalid.Location = New System.Drawing.Point(1137, 120)
        Me.chkPANInvalid.Name = "chkPANInvalid"
        Me.chkPANInvalid.Size = New System.Drawing.Size(18, 17)
        Me.chkPANInvalid.TabIndex = 57
        Me.chkPANInvalid.UseVisualStyleBackColor = True
        '
        'chkPANInOperative
        '
        Me.chkPANInOperative.AutoSize = True
        Me.chkPANInOperative.Location = New System.Drawing.Point(1136, 98)
        Me.chkPANInOperative.Name = "chkPANInOperative"
        Me.chkPANInOperative.Size = New System.Drawing.Size(18, 17)
        Me.chkPANInOperative.TabIndex = 56
        Me.chkPANInOperative.UseVisualStyleBackColor = True
        '
        'chkPANVerified
        '
        Me.chkPANVerified.AutoSize = True
        Me.chkPANVerified.Location = New System.Drawing.Point(1136, 77)
        Me.chkPANVerified.Name = "chkPANVerified"
        Me.chkPANVerified.Size = New System.Drawing.Size(18, 17)
        Me.chkPANVerified.TabIndex = 55
        Me.chkPANVerified.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(1162, 98)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(129, 20)
        Me.Label8.TabIndex = 54
        Me.Label8.Text = "Inoperative PAN"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Red
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label9.Location = New System.Drawing.Point(1112, 101)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(18, 13)
        Me.Label9.TabIndex = 53
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(1162, 118)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(95, 20)
        Me.Label6.TabIndex = 52
        Me.Label6.Text = "Invalid PAN"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.LightPink
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label7.Location = New System.Drawing.Point(1112, 123)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(18, 13)
        Me.Label7.TabIndex = 51
        '
        'Label159
        '
        Me.Label159.AutoSize = True
        Me.Label159.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label159.Location = New System.Drawing.Point(1161, 77)
        Me.Label159.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label159.Name = "Label159"
        Me.Label159.Size = New System.Drawing.Size(120, 20)
        Me.Label159.TabIndex = 50
        Me.Label159.Text = "Operative PAN"
        '
        'lblRetFiled
        '
        Me.lblRetFiled.BackColor = System.Drawing.Color.LightGreen
        Me.lblRetFiled.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRetFiled.Location = New System.Drawing.Point(1112, 80)
        Me.lblRetFiled.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblRetFiled.Name = "lblRetFiled"
        Me.lblRetFiled.Size = New System.Drawing.Size(18, 13)
        Me.lblRetFiled.TabIndex = 49
        '
        'chkUseIEMedium
        '
        Me.chkUseIEMedium.AutoSize = True
        Me.chkUseIEMedium.Location = New System.Drawing.Point(658, 39)
        Me.chkUseIEMedium.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkUseIEMedium.Name = "chkUseIEMedium"
        Me.chkUseIEMedium.Size = New System.Drawing.Size(236, 21)
        Me.chkUseIEMedium.TabIndex = 35
        Me.chkUseIEMedium.Text = "Use IE Medium Security Instance"
        Me.chkUseIEMedium.UseVisualStyleBackColor = True
        Me.chkUseIEMedium.Visible = False
        '
        'lblLoginTAN
        '
        Me.lblLoginTAN.AutoSize = True
        Me.lblLoginTAN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoginTAN.Location = New System.Drawing.Point(197, 31)
        Me.lblLoginTAN.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblLoginTAN.Name = "lblLoginTAN"
        Me.lblLoginTAN.Size = New System.Drawing.Size(40, 18)
        Me.lblLoginTAN.TabIndex = 30
        Me.lblLoginTAN.Text = "TAN"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(8, 31)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(157, 18)
        Me.Label2.TabIndex = 29
        Me.Label2.Text = "TRACES Login TAN"
        '
        'cboDeductor
        '
        Me.cboDeductor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDeductor.DropDownWidth = 500
        Me.cboDeductor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDeductor.FormattingEnabled = True
        Me.cboDeductor.Location = New System.Drawing.Point(235, 1)
        Me.cboDeductor.Margin = New System.Windows.Forms.Padding(4)
        Me.cboDeductor.Name = "cboDeductor"
        Me.cboDeductor.Size = New System.Drawing.Size(541, 26)
        Me.cboDeductor.TabIndex = 28
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(7, 3)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(201, 18)
        Me.Label1.TabIndex = 27
        Me.Label1.Text = "TRACES Login ID To Use"
        '
        'rad26QB
        '
        Me.rad26QB.AutoSize = True
        Me.rad26QB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rad26QB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rad26QB.Location = New System.Drawing.Point(935, 63)
        Me.rad26QB.Margin = New System.Windows.Forms.Padding(4)
        Me.rad26QB.Name = "rad26QB"
        Me.rad26QB.Size = New System.Drawing.Size(108, 24)
        Me.rad26QB.TabIndex = 26
        Me.rad26QB.TabStop = True
        Me.rad26QB.Text = "141_26QB"
        Me.ToolTip1.SetToolTip(Me.rad26QB, "Transaction Party PAN Master for Form 61A - Annual Information Return")
        Me.rad26QB.UseVisualStyleBackColor = True
        '
        'radAIR
        '
        Me.radAIR.AutoSize = True
        Me.radAIR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.radAIR.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radAIR.Location = New System.Drawing.Point(811, 62)
        Me.radAIR.Margin = New System.Windows.Forms.Padding(4)
        Me.radAIR.Name = "radAIR"
        Me.radAIR.Size = New System.Drawing.Size(102, 24)
        Me.radAIR.TabIndex = 23
        Me.radAIR.TabStop = True
        Me.radAIR.Text = "61A (AIR)"
        Me.ToolTip1.SetToolTip(Me.radAIR, "Transaction Party PAN Master for Form 61A - Annual Information Return")
        Me.radAIR.UseVisualStyleBackColor = True
        '
        'txtDBPath
        '
        Me.txtDBPath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDBPath.Location = New System.Drawing.Point(4, 1)
        Me.txtDBPath.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDBPath.Name = "txtDBPath"
        Me.txtDBPath.Size = New System.Drawing.Size(13, 22)
        Me.txtDBPath.TabIndex = 2
        Me.txtDBPath.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.btnUploadPANVerificationFile)
        Me.GroupBox1.Controls.Add(Me.btnIGenerateCSV)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Red
        Me.GroupBox1.Location = New System.Drawing.Point(5, 89)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(833, 57)
        Me.GroupBox1.TabIndex = 19
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "PAN Verification Using TRACES"
        '
        'btnUploadPANVerificationFile
        '
        Me.btnUploadPANVerificationFile.AutoSize = True
        Me.btnUploadPANVerificationFile.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnUploadPANVerificationFile.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnUploadPANVerificationFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUploadPANVerificationFile.ForeColor = System.Drawing.Color.Black
        Me.btnUploadPANVerificationFile.Location = New System.Drawing.Point(251, 23)
        Me.btnUploadPANVerificationFile.Margin = New System.Windows.Forms.Padding(4)
        Me.btnUploadPANVerificationFile.Name = "btnUploadPANVerificationFile"
        Me.btnUploadPANVerificationFile.Size = New System.Drawing.Size(244, 32)
        Me.btnUploadPANVerificationFile.TabIndex = 123
        Me.btnUploadPANVerificationFile.Text = "Login / Upload Verification File"
        Me.btnUploadPANVerificationFile.UseVisualStyleBackColor = False
        '
        'btnIGenerateCSV
        '
        Me.btnIGenerateCSV.AutoSize = True
        Me.btnIGenerateCSV.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnIGenerateCSV.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnIGenerateCSV.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIGenerateCSV.ForeColor = System.Drawing.Color.Black
        Me.btnIGenerateCSV.Location = New System.Drawing.Point(7, 24)
        Me.btnIGenerateCSV.Margin = New System.Windows.Forms.Padding(4)
        Me.btnIGenerateCSV.Name = "btnIGenerateCSV"
        Me.btnIGenerateCSV.Size = New System.Drawing.Size(222, 32)
        Me.btnIGenerateCSV.TabIndex = 121
        Me.btnIGenerateCSV.Text = "Create PAN Verification File"
        Me.btnIGenerateCSV.UseVisualStyleBackColor = False
        '
        'cboSearchBy
        '
        Me.cboSearchBy.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cboSearchBy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSearchBy.FormattingEnabled = True
        Me.cboSearchBy.Items.AddRange(New Object() {"PAN", "Name"})
        Me.cboSearchBy.Location = New System.Drawing.Point(1145, 45)
        Me.cboSearchBy.Margin = New System.Windows.Forms.Padding(4)
        Me.cboSearchBy.Name = "cboSearchBy"
        Me.cboSearchBy.Size = New System.Drawing.Size(140, 24)
        Me.cboSearchBy.TabIndex = 7
        '
        'btnExportToExcel
        '
        Me.btnExportToExcel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnExportToExcel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExportToExcel.Location = New System.Drawing.Point(1322, 1)
        Me.btnExportToExcel.Margin = New System.Windows.Forms.Padding(4)
        Me.btnExportToExcel.Name = "btnExportToExcel"
        Me.btnExportToExcel.Size = New System.Drawing.Size(124, 32)
        Me.btnExportToExcel.TabIndex = 4
        Me.btnExportToExcel.Text = "Export To Excel"
        Me.btnExportToExcel.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(1077, 46)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(62, 20)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "Search"
        '
        'picSearch
        '
        Me.picSearch.BackgroundImage = My.Resources.Resources.Search4
        Me.picSearch.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picSearch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picSearch.Location = New System.Drawing.Point(1489, 45)
        Me.picSearch.Margin = New System.Windows.Forms.Padding(4)
        Me.picSearch.Name = "picSearch"
        Me.picSearch.Size = New System.Drawing.Size(45, 24)
        Me.picSearch.TabIndex = 15
        Me.picSearch.TabStop = False
        '
        'txtSearch
        '
        Me.txtSearch.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSearch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSearch.Location = New System.Drawing.Point(1293, 46)
        Me.txtSearch.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(190, 22)
        Me.txtSearch.TabIndex = 8
        '
        'btnClose
        '
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Location = New System.Drawing.Point(1451, 1)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(83, 32)
        Me.btnClose.TabIndex = 6
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'optTCS
        '
        Me.optTCS.AutoSize = True
        Me.optTCS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.optTCS.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optTCS.Location = New System.Drawing.Point(638, 62)
        Me.optTCS.Margin = New System.Windows.Forms.Padding(4)
        Me.optTCS.Name = "optTCS"
        Me.optTCS.Size = New System.Drawing.Size(162, 24)
        Me.optTCS.TabIndex = 12
        Me.optTCS.TabStop = True
        Me.optTCS.Text = "&TCS  (143_27EQ)"
        Me.optTCS.UseVisualStyleBackColor = True
        '
        'optSalary
        '
        Me.optSalary.AutoSize = True
        Me.optSalary.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.optSalary.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optSalary.Location = New System.Drawing.Point(5, 62)
        Me.optSalary.Margin = New System.Windows.Forms.Padding(4)
        Me.optSalary.Name = "optSalary"
        Me.optSalary.Size = New System.Drawing.Size(160, 24)
        Me.optSalary.TabIndex = 9
        Me.optSalary.TabStop = True
        Me.optSalary.Text = "Salary (138_2&4Q)"
        Me.optSalary.UseVisualStyleBackColor = True
        '
        'btnPreview
        '
        Me.btnPreview.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPreview.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPreview.Location = New System.Drawing.Point(1182, 1)
        Me.btnPreview.Margin = New System.Windows.Forms.Padding(4)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(132, 32)
        Me.btnPreview.TabIndex = 3
        Me.btnPreview.Text = "Pre&view / Print"
        Me.btnPreview.UseVisualStyleBackColor = True
        '
        'optNonSalary
        '
        Me.optNonSalary.AutoSize = True
        Me.optNonSalary.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.optNonSalary.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optNonSalary.Location = New System.Drawing.Point(180, 62)
        Me.optNonSalary.Margin = New System.Windows.Forms.Padding(4)
        Me.optNonSalary.Name = "optNonSalary"
        Me.optNonSalary.Size = New System.Drawing.Size(196, 24)
        Me.optNonSalary.TabIndex = 10
        Me.optNonSalary.TabStop = True
        Me.optNonSalary.Text = "Non-Salary (140_2&6Q)"
        Me.optNonSalary.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Location = New System.Drawing.Point(1086, 1)
        Me.btnSave.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(88, 32)
        Me.btnSave.TabIndex = 5
        Me.btnSave.Text = "&Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'optNonResidence
        '
        Me.optNonResidence.AutoSize = True
        Me.optNonResidence.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.optNonResidence.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optNonResidence.Location = New System.Drawing.Point(391, 62)
        Me.optNonResidence.Margin = New System.Windows.Forms.Padding(4)
        Me.optNonResidence.Name = "optNonResidence"
        Me.optNonResidence.Size = New System.Drawing.Size(233, 24)
        Me.optNonResidence.TabIndex = 11
        Me.optNonResidence.TabStop = True
        Me.optNonResidence.Text = "Non-Residence  (144_2&7Q)"
        Me.optNonResidence.UseVisualStyleBackColor = True
        '
        'radAll
        '
        Me.radAll.AutoSize = True
        Me.radAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.radAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radAll.Location = New System.Drawing.Point(1387, 161)
        Me.radAll.Margin = New System.Windows.Forms.Padding(4)
        Me.radAll.Name = "radAll"
        Me.radAll.Size = New System.Drawing.Size(48, 24)
        Me.radAll.TabIndex = 59
        Me.radAll.TabStop = True
        Me.radAll.Text = "All"
        Me.ToolTip1.SetToolTip(Me.radAll, "Transaction Party PAN Master for Form 61A - Annual Information Return")
        Me.radAll.UseVisualStyleBackColor = True
        Me.radAll.Visible = False
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.ForeColor = System.Drawing.Color.Purple
        Me.lblStatus.Location = New System.Drawing.Point(1721, 267)
        Me.lblStatus.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(0, 18)
        Me.lblStatus.TabIndex = 18
        '
        'chkDontHaveTRACESID
        '
        Me.chkDontHaveTRACESID.AutoSize = True
        Me.chkDontHaveTRACESID.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDontHaveTRACESID.Location = New System.Drawing.Point(1458, 262)
        Me.chkDontHaveTRACESID.Margin = New System.Windows.Forms.Padding(4)
        Me.chkDontHaveTRACESID.Name = "chkDontHaveTRACESID"
        Me.chkDontHaveTRACESID.Size = New System.Drawing.Size(183, 21)
        Me.chkDontHaveTRACESID.TabIndex = 24
        Me.chkDontHaveTRACESID.Text = "Do not have TRACES ID"
        Me.chkDontHaveTRACESID.UseVisualStyleBackColor = True
        Me.chkDontHaveTRACESID.Visible = False
        '
        'lblLoginUserID
        '
        Me.lblLoginUserID.AutoSize = True
        Me.lblLoginUserID.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoginUserID.Location = New System.Drawing.Point(1403, 215)
        Me.lblLoginUserID.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblLoginUserID.Name = "lblLoginUserID"
        Me.lblLoginUserID.Size = New System.Drawing.Size(111, 18)
        Me.lblLoginUserID.TabIndex = 31
        Me.lblLoginUserID.Text = "Login User ID"
        Me.lblLoginUserID.Visible = False
        '
        'ChkVerifyAllNotVerifiedPAN
        '
        Me.ChkVerifyAllNotVerifiedPAN.AutoSize = True
        Me.ChkVerifyAllNotVerifiedPAN.Location = New System.Drawing.Point(1543, 241)
        Me.ChkVerifyAllNotVerifiedPAN.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ChkVerifyAllNotVerifiedPAN.Name = "ChkVerifyAllNotVerifiedPAN"
        Me.ChkVerifyAllNotVerifiedPAN.Size = New System.Drawing.Size(195, 21)
        Me.ChkVerifyAllNotVerifiedPAN.TabIndex = 118
        Me.ChkVerifyAllNotVerifiedPAN.Text = "Verify All Not Verified PAN"
        Me.ToolTip1.SetToolTip(Me.ChkVerifyAllNotVerifiedPAN, "Tick for Verify Not verified PAN again.")
        Me.ChkVerifyAllNotVerifiedPAN.UseVisualStyleBackColor = True
        Me.ChkVerifyAllNotVerifiedPAN.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Blue
        Me.Label5.Location = New System.Drawing.Point(1378, 235)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(136, 18)
        Me.Label5.TabIndex = 33
        Me.Label5.Text = "TRACES User ID"
        Me.Label5.Visible = False
        '
        'chkPANNotVerified
        '
        Me.chkPANNotVerified.AutoSize = True
        Me.chkPANNotVerified.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.chkPANNotVerified.Location = New System.Drawing.Point(1572, 262)
        Me.chkPANNotVerified.Margin = New System.Windows.Forms.Padding(4)
        Me.chkPANNotVerified.Name = "chkPANNotVerified"
        Me.chkPANNotVerified.Size = New System.Drawing.Size(174, 21)
        Me.chkPANNotVerified.TabIndex = 22
        Me.chkPANNotVerified.Text = "Show Not Verified PAN"
        Me.chkPANNotVerified.UseVisualStyleBackColor = False
        Me.chkPANNotVerified.Visible = False
        '
        'chkChrome
        '
        Me.chkChrome.AutoSize = True
        Me.chkChrome.Location = New System.Drawing.Point(1543, 266)
        Me.chkChrome.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkChrome.Name = "chkChrome"
        Me.chkChrome.Size = New System.Drawing.Size(119, 21)
        Me.chkChrome.TabIndex = 25
        Me.chkChrome.Text = "Using Chrome"
        Me.chkChrome.UseVisualStyleBackColor = True
        Me.chkChrome.Visible = False
        '
        'btnStopWaitCursor
        '
        Me.btnStopWaitCursor.Location = New System.Drawing.Point(1543, 161)
        Me.btnStopWaitCursor.Margin = New System.Windows.Forms.Padding(4)
        Me.btnStopWaitCursor.Name = "btnStopWaitCursor"
        Me.btnStopWaitCursor.Size = New System.Drawing.Size(193, 28)
        Me.btnStopWaitCursor.TabIndex = 34
        Me.btnStopWaitCursor.Text = "Stop / Reset Wait Cursor"
        Me.btnStopWaitCursor.UseVisualStyleBackColor = True
        Me.btnStopWaitCursor.Visible = False
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 300
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ToolTip1.InitialDelay = 300
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 200
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.ToolTip1.ToolTipTitle = "Assessee Index"
        Me.ToolTip1.UseAnimation = False
        Me.ToolTip1.UseFading = False
        '
        'sprAssesseeMaster
        '
        Me.sprAssesseeMaster.About = "3.0.2004.2005"
        Me.sprAssesseeMaster.AccessibleDescription = "sprAssesseeMaster, Sheet1, Row 0, Column 0, "
        Me.sprAssesseeMaster.BackColor = System.Drawing.Color.Transparent
        Me.sprAssesseeMaster.ContextMenuStrip = Me.ContextMenuStrip1
        Me.sprAssesseeMaster.EditModeReplace = True
        Me.sprAssesseeMaster.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAssesseeMaster.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprAssesseeMaster.Location = New System.Drawing.Point(36, 28)
        Me.sprAssesseeMaster.Margin = New System.Windows.Forms.Padding(4)
        Me.sprAssesseeMaster.Name = "sprAssesseeMaster"
        Me.sprAssesseeMaster.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprAssesseeMaster.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprAssesseeMaster_Sheet1})
        Me.sprAssesseeMaster.Size = New System.Drawing.Size(772, 352)
        Me.sprAssesseeMaster.TabIndex = 1
        TextTipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TextTipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TextTipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprAssesseeMaster.TextTipAppearance = TextTipAppearance2
        Me.ToolTip1.SetToolTip(Me.sprAssesseeMaster, "Right Click Mouse button for Delete Row and Update Name from PAN")
        Me.sprAssesseeMaster.VisualStyles = FarPoint.Win.VisualStyles.Off
        '
        'sprAssesseeMaster_Sheet1
        '
        Me.sprAssesseeMaster_Sheet1.Reset()
        Me.sprAssesseeMaster_Sheet1.SheetName = "Sheet1"
        Me.sprAssesseeMaster_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        '
        'Formulas when changed can change the order of the columns
        '
        Me.sprAssesseeMaster_Sheet1.ColumnCount = 15
        Me.sprAssesseeMaster_Sheet1.RowCount = 2
        Me.sprAssesseeMaster_Sheet1.Cells.Get(0, 1).Value = False
        Me.sprAssesseeMaster_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Assessee No"
        Me.sprAssesseeMaster_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Select"
        Me.sprAssesseeMaster_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Name"
        Me.sprAssesseeMaster_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "PAN"
        Me.sprAssesseeMaster_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Status"
        Me.sprAssesseeMaster_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Address1"
        Me.sprAssesseeMaster_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "Address2"
        Me.sprAssesseeMaster_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "City"
        Me.sprAssesseeMaster_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "PIN"
        Me.sprAssesseeMaster_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "DOB"
        Me.sprAssesseeMaster_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "Gender"
        Me.sprAssesseeMaster_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "Residential Status"
        Me.sprAssesseeMaster_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "Email ID"
        Me.sprAssesseeMaster_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "Contact Number / Mobile No"
        Me.sprAssesseeMaster_Sheet1.ColumnHeader.Cells.Get(0, 14).Value = "State"
        Me.sprAssesseeMaster_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprAssesseeMaster_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprAssesseeMaster_Sheet1.ColumnHeader.Rows.Get(0).Height = 36.0!
        Me.sprAssesseeMaster_Sheet1.Columns.Get(0).Label = "Assessee No"
        Me.sprAssesseeMaster_Sheet1.Columns.Get(0).Locked = True
        Me.sprAssesseeMaster_Sheet1.Columns.Get(0).Visible = False
        Me.sprAssesseeMaster_Sheet1.Columns.Get(0).Width = 82.0!
        CheckBoxCellType4.Picture.True = CType(resources.GetObject("resource.True1"), System.Drawing.Image)
        Me.sprAssesseeMaster_Sheet1.Columns.Get(1).CellType = CheckBoxCellType4
        Me.sprAssesseeMaster_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprAssesseeMaster_Sheet1.Columns.Get(1).Label = "Select"
        Me.sprAssesseeMaster_Sheet1.Columns.Get(1).Locked = False
        Me.sprAssesseeMaster_Sheet1.Columns.Get(1).Width = 76.0!
        Me.sprAssesseeMaster_Sheet1.Columns.Get(2).AllowAutoFilter = True
        Me.sprAssesseeMaster_Sheet1.Columns.Get(2).AllowAutoSort = True
        Me.sprAssesseeMaster_Sheet1.Columns.Get(2).CellType = TextCellType21
        Me.sprAssesseeMaster_Sheet1.Columns.Get(2).Label = "Name"
        Me.sprAssesseeMaster_Sheet1.Columns.Get(2).Locked = True
        Me.sprAssesseeMaster_Sheet1.Columns.Get(2).Width = 269.0!
        Me.sprAssesseeMaster_Sheet1.Columns.Get(3).AllowAutoFilter = True
        Me.sprAssesseeMaster_Sheet1.Columns.Get(3).AllowAutoSort = True
        Me.sprAssesseeMaster_Sheet1.Columns.Get(3).Label = "PAN"
        Me.sprAssesseeMaster_Sheet1.Columns.Get(3).Locked = True
        Me.sprAssesseeMaster_Sheet1.Columns.Get(3).Width = 176.0!
        Me.sprAssesseeMaster_Sheet1.Columns.Get(4).AllowAutoFilter = True
        Me.sprAssesseeMaster_Sheet1.Columns.Get(4).AllowAutoSort = True
        ComboBoxCellType1.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType1.Items = New String() {"Individual", "HUF", "Firm", "Professional Firm", "Unregistered Firm", "AOP", "AOP (Trusts)", "BOI", "Artificial Juridical Person", "Co-operative Society", "Public Company", "Private Company", "Local Authority", "Limited Liability Firm", "Foreign Company"}
        ComboBoxCellType1.ListWidth = 300
        Me.sprAssesseeMaster_Sheet1.Columns.Get(4).CellType = ComboBoxCellType1
        Me.sprAssesseeMaster_Sheet1.Columns.Get(4).Label = "Status"
        Me.sprAssesseeMaster_Sheet1.Columns.Get(4).Visible = False
        Me.sprAssesseeMaster_Sheet1.Columns.Get(4).Width = 80.0!
        Me.sprAssesseeMaster_Sheet1.Columns.Get(5).Label = "Address1"
        Me.sprAssesseeMaster_Sheet1.Columns.Get(5).Visible = False
        Me.sprAssesseeMaster_Sheet1.Columns.Get(5).Width = 127.0!
        Me.sprAssesseeMaster_Sheet1.Columns.Get(6).Label = "Address2"
        Me.sprAssesseeMaster_Sheet1.Columns.Get(6).Visible = False
        Me.sprAssesseeMaster_Sheet1.Columns.Get(6).Width = 140.0!
        Me.sprAssesseeMaster_Sheet1.Columns.Get(7).Label = "City"
        Me.sprAssesseeMaster_Sheet1.Columns.Get(7).Visible = False
        Me.sprAssesseeMaster_Sheet1.Columns.Get(8).Label = "PIN"
        Me.sprAssesseeMaster_Sheet1.Columns.Get(8).Visible = False
        DateTimeCellType8.Calendar = CType(resources.GetObject("DateTimeCellType8.Calendar"), System.Globalization.Calendar)
        DateTimeCellType8.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType8.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType8.DateDefault = New Date(2013, 11, 1, 12, 42, 4, 0)
        DateTimeCellType8.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType8.EditorValue = FarPoint.Win.Spread.CellType.DateTimeEditorValue.Value
        DateTimeCellType8.TimeDefault = New Date(2013, 11, 1, 12, 42, 4, 0)
        DateTimeCellType8.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprAssesseeMaster_Sheet1.Columns.Get(9).CellType = DateTimeCellType8
        Me.sprAssesseeMaster_Sheet1.Columns.Get(9).Label = "DOB"
        Me.sprAssesseeMaster_Sheet1.Columns.Get(9).Visible = False
        Me.sprAssesseeMaster_Sheet1.Columns.Get(9).Width = 75.0!
        ComboBoxCellType2.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType2.Items = New String() {"Male", "Female"}
        Me.sprAssesseeMaster_Sheet1.Columns.Get(10).CellType = ComboBoxCellType2
        Me.sprAssesseeMaster_Sheet1.Columns.Get(10).Label = "Gender"
        Me.sprAssesseeMaster_Sheet1.Columns.Get(10).Visible = False
        ComboBoxCellType9.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType9.Items = New String() {"Resident", "Non-Resident", "R-NOR"}
        Me.sprAssesseeMaster_Sheet1.Columns.Get(11).CellType = ComboBoxCellType9
        Me.sprAssesseeMaster_Sheet1.Columns.Get(11).Label = "Residential Status"
        Me.sprAssesseeMaster_Sheet1.Columns.Get(11).Visible = False
        Me.sprAssesseeMaster_Sheet1.Columns.Get(11).Width = 88.0!
        TextCellType22.MaxLength = 75
        Me.sprAssesseeMaster_Sheet1.Columns.Get(12).CellType = TextCellType22
        Me.sprAssesseeMaster_Sheet1.Columns.Get(12).Label = "Email ID"
        Me.sprAssesseeMaster_Sheet1.Columns.Get(12).Visible = False
        Me.sprAssesseeMaster_Sheet1.Columns.Get(12).Width = 270.0!
        TextCellType23.CharacterSet = FarPoint.Win.Spread.CellType.CharacterSet.Numeric
        TextCellType23.MaxLength = 15
        Me.sprAssesseeMaster_Sheet1.Columns.Get(13).CellType = TextCellType23
        Me.sprAssesseeMaster_Sheet1.Columns.Get(13).Label = "Contact Number / Mobile No"
        Me.sprAssesseeMaster_Sheet1.Columns.Get(13).Visible = False
        Me.sprAssesseeMaster_Sheet1.Columns.Get(13).Width = 194.0!
        Me.sprAssesseeMaster_Sheet1.Columns.Get(14).AllowAutoFilter = True
        Me.sprAssesseeMaster_Sheet1.Columns.Get(14).AllowAutoSort = True
        ComboBoxCellType10.AutoSearch = FarPoint.Win.AutoSearch.MultipleCharacter
        ComboBoxCellType10.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType10.Items = New String() {" AndAMAN AND NICOBAR ISLANDS", " AndHRA PRADESH", "ARUNACHAL PRADESH", "ASSAM", "BIHAR", "CHANDIGARH", "DADRA AND NAGAR HAVELI", "DAMAN AND DIU", "DELHI", "GOA", "GUJARAT", "HARYANA", "HIMACHAL PRADESH", "JAMMU AND KASHMIR", "KARNATAKA", "KERALA", "LAKHSWADEEP", "MADHYA PRADESH", "MAHARASHTRA", "MANIPUR", "MEGHALAYA", "MIZORAM", "NAGALAND", "ORISSA", "PONDICHERRY", "PUNJAB", "RAJASTHAN", "SIKKIM", "TAMILNADU", "TELANGANA", "TRIPURA", "UTTAR PRADESH", "WEST BENGAL", "CHHATISHGARH", "UTTARAKHAND", "JHARKHAND", "ODISHA", "OUTSIDE INDIA"}
        ComboBoxCellType10.ListWidth = 0
        ComboBoxCellType10.MaxDrop = 25
        Me.sprAssesseeMaster_Sheet1.Columns.Get(14).CellType = ComboBoxCellType10
        Me.sprAssesseeMaster_Sheet1.Columns.Get(14).Label = "State"
        Me.sprAssesseeMaster_Sheet1.Columns.Get(14).Visible = False
        Me.sprAssesseeMaster_Sheet1.Columns.Get(14).Width = 103.0!
        Me.sprAssesseeMaster_Sheet1.DataAutoCellTypes = False
        Me.sprAssesseeMaster_Sheet1.DataAutoHeadings = False
        Me.sprAssesseeMaster_Sheet1.DataAutoSizeColumns = False
        Me.sprAssesseeMaster_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprAssesseeMaster_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprAssesseeMaster_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprAssesseeMaster_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprAssesseeMaster_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprAssesseeMaster_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprAssesseeMaster_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprAssesseeMaster_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprAssesseeMaster_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'grpAddDeducteeFromAssesseeIndex
        '
        Me.grpAddDeducteeFromAssesseeIndex.Controls.Add(Me.btnCancelFromAssesseeIndex)
        Me.grpAddDeducteeFromAssesseeIndex.Controls.Add(Me.btnAddFromAssesseeIndex)
        Me.grpAddDeducteeFromAssesseeIndex.Controls.Add(Me.sprAssesseeMaster)
        Me.grpAddDeducteeFromAssesseeIndex.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpAddDeducteeFromAssesseeIndex.ForeColor = System.Drawing.Color.Maroon
        Me.grpAddDeducteeFromAssesseeIndex.Location = New System.Drawing.Point(1756, 124)
        Me.grpAddDeducteeFromAssesseeIndex.Margin = New System.Windows.Forms.Padding(4)
        Me.grpAddDeducteeFromAssesseeIndex.Name = "grpAddDeducteeFromAssesseeIndex"
        Me.grpAddDeducteeFromAssesseeIndex.Padding = New System.Windows.Forms.Padding(4)
        Me.grpAddDeducteeFromAssesseeIndex.Size = New System.Drawing.Size(95, 26)
        Me.grpAddDeducteeFromAssesseeIndex.TabIndex = 37
        Me.grpAddDeducteeFromAssesseeIndex.TabStop = False
        Me.grpAddDeducteeFromAssesseeIndex.Text = "Add Employee / Deductee from Assessee Index"
        Me.grpAddDeducteeFromAssesseeIndex.Visible = False
        '
        'btnCancelFromAssesseeIndex
        '
        Me.btnCancelFromAssesseeIndex.Location = New System.Drawing.Point(476, 395)
        Me.btnCancelFromAssesseeIndex.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCancelFromAssesseeIndex.Name = "btnCancelFromAssesseeIndex"
        Me.btnCancelFromAssesseeIndex.Size = New System.Drawing.Size(132, 30)
        Me.btnCancelFromAssesseeIndex.TabIndex = 3
        Me.btnCancelFromAssesseeIndex.Text = "Cancel "
        Me.btnCancelFromAssesseeIndex.UseVisualStyleBackColor = True
        '
        'btnAddFromAssesseeIndex
        '
        Me.btnAddFromAssesseeIndex.Location = New System.Drawing.Point(313, 395)
        Me.btnAddFromAssesseeIndex.Margin = New System.Windows.Forms.Padding(4)
        Me.btnAddFromAssesseeIndex.Name = "btnAddFromAssesseeIndex"
        Me.btnAddFromAssesseeIndex.Size = New System.Drawing.Size(132, 30)
        Me.btnAddFromAssesseeIndex.TabIndex = 2
        Me.btnAddFromAssesseeIndex.Text = "&Ok"
        Me.btnAddFromAssesseeIndex.UseVisualStyleBackColor = True
        '
        'frmDeducteeMaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1924, 845)
        Me.Controls.Add(Me.grpAddDeducteeFromAssesseeIndex)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmDeducteeMaster"
        Me.Text = "Deductee / Employee / Payee Master for TDS / TCS Return"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        CType(Me.sprDeducteeMaster, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.sprDeducteeMaster_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.picSearch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprAssesseeMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprAssesseeMaster_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpAddDeducteeFromAssesseeIndex.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
