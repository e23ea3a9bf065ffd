Partial Class frmAnnualSalaryComputation
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAnnualSalaryComputation))
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim DateTimeCellType1 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim DateTimeCellType2 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim NumberCellType1 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType2 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType3 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType4 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType5 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType6 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType7 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType8 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType9 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType10 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType11 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType12 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType13 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType14 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType15 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType16 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType17 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType18 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType19 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType20 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType21 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType22 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType23 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType8 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType9 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType10 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType11 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType12 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType13 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType14 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType15 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType16 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType17 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType18 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType19 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType24 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType25 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType26 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType27 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim ComboBoxCellType1 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim NumberCellType28 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType29 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim ComboBoxCellType2 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim TextCellType20 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComboBoxCellType3 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim TextCellType21 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType30 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType31 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim ComboBoxCellType4 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim MaskCellType1 As FarPoint.Win.Spread.CellType.MaskCellType = New FarPoint.Win.Spread.CellType.MaskCellType()
        Dim TextCellType22 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType32 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType33 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType23 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim MaskCellType2 As FarPoint.Win.Spread.CellType.MaskCellType = New FarPoint.Win.Spread.CellType.MaskCellType()
        Dim TextCellType24 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType34 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType35 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim ComboBoxCellType5 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim NumberCellType36 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim DateTimeCellType3 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim NumberCellType37 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType38 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType25 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType39 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim DateTimeCellType4 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim NumberCellType40 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType41 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType26 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComboBoxCellType6 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim NumberCellType42 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType43 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType44 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType45 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim ComboBoxCellType7 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim NumberCellType46 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType47 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType48 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType49 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType27 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType28 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType50 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType51 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType52 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim ComboBoxCellType8 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim TextCellType29 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType53 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType54 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim ComboBoxCellType9 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim TextCellType30 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType55 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType56 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType57 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType58 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType31 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComboBoxCellType10 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim TextCellType32 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType59 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType60 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType33 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.chkDeducteeListWithHiddenDeductee = New System.Windows.Forms.CheckBox()
        Me.lblAssesseeNo = New System.Windows.Forms.Label()
        Me.cboUpdationMode = New System.Windows.Forms.ComboBox()
        Me.lblUpdationMode = New System.Windows.Forms.Label()
        Me.btnF8 = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnF6 = New System.Windows.Forms.Button()
        Me.btnF5 = New System.Windows.Forms.Button()
        Me.btnF7 = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtGrossTotalIncome = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkValidatePAN = New System.Windows.Forms.CheckBox()
        Me.cboPANFlag = New System.Windows.Forms.ComboBox()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.sprTransDetails = New FarPoint.Win.Spread.FpSpread()
        Me.ContextMenuStripSalary = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeleteTransactionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteAllTransactionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PreviewPrintTableToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportToExcelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UpdatePANFromNameFromDeducteeMasterForSelectedTransactionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UpdatePANFromNameFromDeducteeMasterForAllTransactionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.sprTransDetails_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.lblReturnType = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.sprEntry = New FarPoint.Win.Spread.FpSpread()
        Me.sprEntry_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.lblDeductorName = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cboBranch = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblFY = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.grpSaveTransaction = New System.Windows.Forms.GroupBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtSave = New System.Windows.Forms.TextBox()
        Me.UpdatePANVerificationFlagFromDeducteeMasterForWhichFlagIsNToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.sprTransDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStripSalary.SuspendLayout()
        CType(Me.sprTransDetails_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.sprEntry, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprEntry_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpSaveTransaction.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.chkDeducteeListWithHiddenDeductee)
        Me.Panel1.Controls.Add(Me.lblAssesseeNo)
        Me.Panel1.Controls.Add(Me.cboUpdationMode)
        Me.Panel1.Controls.Add(Me.lblUpdationMode)
        Me.Panel1.Controls.Add(Me.btnF8)
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Controls.Add(Me.btnF6)
        Me.Panel1.Controls.Add(Me.btnF5)
        Me.Panel1.Controls.Add(Me.btnF7)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.lblReturnType)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.lblDeductorName)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.cboBranch)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.lblFY)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(992, 713)
        Me.Panel1.TabIndex = 0
        '
        'chkDeducteeListWithHiddenDeductee
        '
        Me.chkDeducteeListWithHiddenDeductee.AutoSize = True
        Me.chkDeducteeListWithHiddenDeductee.Location = New System.Drawing.Point(500, 32)
        Me.chkDeducteeListWithHiddenDeductee.Name = "chkDeducteeListWithHiddenDeductee"
        Me.chkDeducteeListWithHiddenDeductee.Size = New System.Drawing.Size(199, 17)
        Me.chkDeducteeListWithHiddenDeductee.TabIndex = 87
        Me.chkDeducteeListWithHiddenDeductee.Text = "Employee List with Hidden Employee"
        Me.chkDeducteeListWithHiddenDeductee.UseVisualStyleBackColor = True
        '
        'lblAssesseeNo
        '
        Me.lblAssesseeNo.AutoSize = True
        Me.lblAssesseeNo.Location = New System.Drawing.Point(275, 32)
        Me.lblAssesseeNo.Name = "lblAssesseeNo"
        Me.lblAssesseeNo.Size = New System.Drawing.Size(28, 13)
        Me.lblAssesseeNo.TabIndex = 47
        Me.lblAssesseeNo.Text = "ANo"
        Me.lblAssesseeNo.Visible = False
        '
        'cboUpdationMode
        '
        Me.cboUpdationMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUpdationMode.FormattingEnabled = True
        Me.cboUpdationMode.Items.AddRange(New Object() {"PanUpdate", "Delete", "Add"})
        Me.cboUpdationMode.Location = New System.Drawing.Point(124, 33)
        Me.cboUpdationMode.Name = "cboUpdationMode"
        Me.cboUpdationMode.Size = New System.Drawing.Size(145, 21)
        Me.cboUpdationMode.TabIndex = 46
        Me.cboUpdationMode.Visible = False
        '
        'lblUpdationMode
        '
        Me.lblUpdationMode.AutoSize = True
        Me.lblUpdationMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUpdationMode.ForeColor = System.Drawing.Color.Purple
        Me.lblUpdationMode.Location = New System.Drawing.Point(4, 34)
        Me.lblUpdationMode.Name = "lblUpdationMode"
        Me.lblUpdationMode.Size = New System.Drawing.Size(101, 16)
        Me.lblUpdationMode.TabIndex = 100
        Me.lblUpdationMode.Text = "Updation Mode"
        Me.lblUpdationMode.Visible = False
        '
        'btnF8
        '
        Me.btnF8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnF8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnF8.Location = New System.Drawing.Point(718, 26)
        Me.btnF8.Name = "btnF8"
        Me.btnF8.Size = New System.Drawing.Size(262, 25)
        Me.btnF8.TabIndex = 99
        Me.btnF8.Text = "F8- Details of Investment && Other Income"
        Me.btnF8.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Location = New System.Drawing.Point(922, 0)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(58, 25)
        Me.btnClose.TabIndex = 98
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnF6
        '
        Me.btnF6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnF6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnF6.Location = New System.Drawing.Point(784, 0)
        Me.btnF6.Name = "btnF6"
        Me.btnF6.Size = New System.Drawing.Size(69, 25)
        Me.btnF6.TabIndex = 97
        Me.btnF6.Text = "F6- Reload"
        Me.btnF6.UseVisualStyleBackColor = True
        '
        'btnF5
        '
        Me.btnF5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnF5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnF5.Location = New System.Drawing.Point(718, 0)
        Me.btnF5.Name = "btnF5"
        Me.btnF5.Size = New System.Drawing.Size(60, 25)
        Me.btnF5.TabIndex = 96
        Me.btnF5.Text = "F5- Save"
        Me.btnF5.UseVisualStyleBackColor = True
        '
        'btnF7
        '
        Me.btnF7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnF7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnF7.Location = New System.Drawing.Point(859, 0)
        Me.btnF7.Name = "btnF7"
        Me.btnF7.Size = New System.Drawing.Size(57, 25)
        Me.btnF7.TabIndex = 95
        Me.btnF7.Text = "F7- New"
        Me.btnF7.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.BackgroundImage = CType(resources.GetObject("Panel3.BackgroundImage"), System.Drawing.Image)
        Me.Panel3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Controls.Add(Me.txtGrossTotalIncome)
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Controls.Add(Me.chkValidatePAN)
        Me.Panel3.Controls.Add(Me.cboPANFlag)
        Me.Panel3.Controls.Add(Me.Label74)
        Me.Panel3.Controls.Add(Me.sprTransDetails)
        Me.Panel3.Location = New System.Drawing.Point(3, 346)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1011, 321)
        Me.Panel3.TabIndex = 94
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(170, 5)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(385, 16)
        Me.Label3.TabIndex = 66
        Me.Label3.Text = "Note: * Mark field will not write in e-TDS File. (Only Required for Form 16- Part" & _
    "-B)"
        '
        'txtGrossTotalIncome
        '
        Me.txtGrossTotalIncome.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtGrossTotalIncome.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGrossTotalIncome.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGrossTotalIncome.Location = New System.Drawing.Point(903, 2)
        Me.txtGrossTotalIncome.Name = "txtGrossTotalIncome"
        Me.txtGrossTotalIncome.Size = New System.Drawing.Size(80, 21)
        Me.txtGrossTotalIncome.TabIndex = 65
        Me.txtGrossTotalIncome.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Purple
        Me.Label1.Location = New System.Drawing.Point(796, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(101, 17)
        Me.Label1.TabIndex = 64
        Me.Label1.Text = "Gross Total Income"
        '
        'chkValidatePAN
        '
        Me.chkValidatePAN.AutoSize = True
        Me.chkValidatePAN.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkValidatePAN.Location = New System.Drawing.Point(569, 3)
        Me.chkValidatePAN.Name = "chkValidatePAN"
        Me.chkValidatePAN.Size = New System.Drawing.Size(221, 17)
        Me.chkValidatePAN.TabIndex = 63
        Me.chkValidatePAN.Text = "Always Do PAN Verification on Data Entry"
        Me.chkValidatePAN.UseVisualStyleBackColor = True
        '
        'cboPANFlag
        '
        Me.cboPANFlag.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPANFlag.FormattingEnabled = True
        Me.cboPANFlag.Items.AddRange(New Object() {"All", "Y", "N", "Blank"})
        Me.cboPANFlag.Location = New System.Drawing.Point(110, 2)
        Me.cboPANFlag.Name = "cboPANFlag"
        Me.cboPANFlag.Size = New System.Drawing.Size(54, 21)
        Me.cboPANFlag.TabIndex = 31
        '
        'Label74
        '
        Me.Label74.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.ForeColor = System.Drawing.Color.Purple
        Me.Label74.Location = New System.Drawing.Point(5, 3)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(116, 20)
        Me.Label74.TabIndex = 30
        Me.Label74.Text = "Filter PAN Flag"
        '
        'sprTransDetails
        '
        Me.sprTransDetails.About = "3.0.2004.2005"
        Me.sprTransDetails.AccessibleDescription = "sprTransDetails, Sheet1, Row 0, Column 0, "
        Me.sprTransDetails.BackColor = System.Drawing.Color.Transparent
        Me.sprTransDetails.ContextMenuStrip = Me.ContextMenuStripSalary
        Me.sprTransDetails.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprTransDetails.Location = New System.Drawing.Point(6, 26)
        Me.sprTransDetails.Name = "sprTransDetails"
        Me.sprTransDetails.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprTransDetails.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprTransDetails_Sheet1})
        Me.sprTransDetails.Size = New System.Drawing.Size(970, 290)
        Me.sprTransDetails.TabIndex = 0
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprTransDetails.TextTipAppearance = TipAppearance1
        Me.sprTransDetails.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprTransDetails.VisualStyles = FarPoint.Win.VisualStyles.Off
        '
        'ContextMenuStripSalary
        '
        Me.ContextMenuStripSalary.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeleteTransactionToolStripMenuItem, Me.DeleteAllTransactionToolStripMenuItem, Me.PreviewPrintTableToolStripMenuItem, Me.ExportToExcelToolStripMenuItem, Me.UpdatePANFromNameFromDeducteeMasterForSelectedTransactionToolStripMenuItem, Me.UpdatePANFromNameFromDeducteeMasterForAllTransactionToolStripMenuItem, Me.UpdatePANVerificationFlagFromDeducteeMasterForWhichFlagIsNToolStripMenuItem})
        Me.ContextMenuStripSalary.Name = "ContextMenuStripSalary"
        Me.ContextMenuStripSalary.Size = New System.Drawing.Size(453, 180)
        '
        'DeleteTransactionToolStripMenuItem
        '
        Me.DeleteTransactionToolStripMenuItem.Name = "DeleteTransactionToolStripMenuItem"
        Me.DeleteTransactionToolStripMenuItem.Size = New System.Drawing.Size(452, 22)
        Me.DeleteTransactionToolStripMenuItem.Text = "Delete Selected Transactions"
        '
        'DeleteAllTransactionToolStripMenuItem
        '
        Me.DeleteAllTransactionToolStripMenuItem.Name = "DeleteAllTransactionToolStripMenuItem"
        Me.DeleteAllTransactionToolStripMenuItem.Size = New System.Drawing.Size(452, 22)
        Me.DeleteAllTransactionToolStripMenuItem.Text = "Delete All Transaction"
        '
        'PreviewPrintTableToolStripMenuItem
        '
        Me.PreviewPrintTableToolStripMenuItem.Name = "PreviewPrintTableToolStripMenuItem"
        Me.PreviewPrintTableToolStripMenuItem.Size = New System.Drawing.Size(452, 22)
        Me.PreviewPrintTableToolStripMenuItem.Text = "Preview / Print Table"
        '
        'ExportToExcelToolStripMenuItem
        '
        Me.ExportToExcelToolStripMenuItem.Name = "ExportToExcelToolStripMenuItem"
        Me.ExportToExcelToolStripMenuItem.Size = New System.Drawing.Size(452, 22)
        Me.ExportToExcelToolStripMenuItem.Text = "Export To Excel"
        '
        'UpdatePANFromNameFromDeducteeMasterForSelectedTransactionToolStripMenuItem
        '
        Me.UpdatePANFromNameFromDeducteeMasterForSelectedTransactionToolStripMenuItem.Name = "UpdatePANFromNameFromDeducteeMasterForSelectedTransactionToolStripMenuItem"
        Me.UpdatePANFromNameFromDeducteeMasterForSelectedTransactionToolStripMenuItem.Size = New System.Drawing.Size(452, 22)
        Me.UpdatePANFromNameFromDeducteeMasterForSelectedTransactionToolStripMenuItem.Text = "Update PAN from Name from Deductee Master for Selected Transaction"
        '
        'UpdatePANFromNameFromDeducteeMasterForAllTransactionToolStripMenuItem
        '
        Me.UpdatePANFromNameFromDeducteeMasterForAllTransactionToolStripMenuItem.Name = "UpdatePANFromNameFromDeducteeMasterForAllTransactionToolStripMenuItem"
        Me.UpdatePANFromNameFromDeducteeMasterForAllTransactionToolStripMenuItem.Size = New System.Drawing.Size(452, 22)
        Me.UpdatePANFromNameFromDeducteeMasterForAllTransactionToolStripMenuItem.Text = "Update PAN from Name from Deductee Master for All Transaction"
        '
        'sprTransDetails_Sheet1
        '
        Me.sprTransDetails_Sheet1.Reset()
        Me.sprTransDetails_Sheet1.SheetName = "Sheet1"
        Me.sprTransDetails_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprTransDetails_Sheet1.ColumnCount = 51
        Me.sprTransDetails_Sheet1.RowCount = 5
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "ID"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Updation Mode"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Employee Name"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Category"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "PAN"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "PAN Flag"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "Period From"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "Period To"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "Curr. Employer Taxable Income"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "Prev. Employer Taxable Income"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "Total Salary Income"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "Ded.16(ii)"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "Ded 16(iii)"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "Other Income"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 14).Value = "Gross Total Income"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 15).Value = "Ded. 80CCE"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 16).Value = "Ded. 80CCG"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 17).Value = "Other Ded. Chap-VA"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 18).Value = "Total Taxable Income"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 19).Value = "Tax on Income"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 20).Value = "Rebate u/s 87A"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 21).Value = "Tax After Rebate"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 22).Value = "Surcharge"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 23).Value = "Edu. Cess"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 24).Value = "Total Tax Payable"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 25).Value = "Relief u/s 89"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 26).Value = "Tax After Relief"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 27).Value = "TDS Current Employer"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 28).Value = "TDS Prev. Employer"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 29).Value = "Total TDS"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 30).Value = "Excess/ Short Fall"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 31).Value = "Deducted at Higher Rate"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 32).Value = "Sal Det Rec No."
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 33).Value = "Whether house rent allowance claim (aggregate payment) exceeds rupees one lakh d" & _
    "uring previous year"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 34).Value = "PAN of Landlord 1"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 35).Value = "Name of Landlord 1"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 36).Value = "PAN of Landlord 2"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 37).Value = "Name of Landlord 2"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 38).Value = "Whether Interest paid  to the lender under the head Income from house property"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 39).Value = "In case of deduction of interest under the head income from house property - PA" & _
    "N of lender 1"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 40).Value = "In case of deduction of interest under the head income from house property - Na" & _
    "me of lender 1"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 41).Value = "In case of deduction of interest under the head income from house property - PA" & _
    "N of lender 2"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 42).Value = "In case of deduction of interest under the head income from house property - Na" & _
    "me of lender 2"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 43).Value = "Whether contributions paid by the trustees of an approved superannuation fund"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 44).Value = "Name of the superannuation fund"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 45).Value = "Date from which the employee has contributed to the superannuation fund"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 46).Value = "Date to which the employee has contributed to the superannuation fund"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 47).Value = "The amount of contribution repaid on account of principal and interest from super" & _
    "annuation fund"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 48).Value = "The average rate of deduction of tax during the preceding three years"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 49).Value = "The amount of tax deducted on repayment of superannuation fund"
        Me.sprTransDetails_Sheet1.ColumnHeader.Cells.Get(0, 50).Value = "Gross total income including contribution repaid on account of principal and int" & _
    "erest from superannuation fund"
        Me.sprTransDetails_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprTransDetails_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprTransDetails_Sheet1.ColumnHeader.Rows.Get(0).Height = 88.0!
        Me.sprTransDetails_Sheet1.Columns.Get(0).Label = "ID"
        Me.sprTransDetails_Sheet1.Columns.Get(0).Locked = True
        Me.sprTransDetails_Sheet1.Columns.Get(0).Visible = False
        Me.sprTransDetails_Sheet1.Columns.Get(0).Width = 49.0!
        Me.sprTransDetails_Sheet1.Columns.Get(1).AllowAutoFilter = True
        Me.sprTransDetails_Sheet1.Columns.Get(1).CellType = TextCellType1
        Me.sprTransDetails_Sheet1.Columns.Get(1).Label = "Updation Mode"
        Me.sprTransDetails_Sheet1.Columns.Get(1).Visible = False
        Me.sprTransDetails_Sheet1.Columns.Get(1).Width = 70.0!
        Me.sprTransDetails_Sheet1.Columns.Get(2).AllowAutoFilter = True
        Me.sprTransDetails_Sheet1.Columns.Get(2).AllowAutoSort = True
        TextCellType2.MaxLength = 150
        Me.sprTransDetails_Sheet1.Columns.Get(2).CellType = TextCellType2
        Me.sprTransDetails_Sheet1.Columns.Get(2).Label = "Employee Name"
        Me.sprTransDetails_Sheet1.Columns.Get(2).Width = 203.0!
        Me.sprTransDetails_Sheet1.Columns.Get(3).AllowAutoFilter = True
        Me.sprTransDetails_Sheet1.Columns.Get(3).CellType = TextCellType3
        Me.sprTransDetails_Sheet1.Columns.Get(3).Label = "Category"
        Me.sprTransDetails_Sheet1.Columns.Get(3).Width = 67.0!
        Me.sprTransDetails_Sheet1.Columns.Get(4).AllowAutoFilter = True
        Me.sprTransDetails_Sheet1.Columns.Get(4).AllowAutoSort = True
        TextCellType4.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        TextCellType4.CharacterSet = FarPoint.Win.Spread.CellType.CharacterSet.AlphaNumeric
        TextCellType4.MaxLength = 10
        Me.sprTransDetails_Sheet1.Columns.Get(4).CellType = TextCellType4
        Me.sprTransDetails_Sheet1.Columns.Get(4).Label = "PAN"
        Me.sprTransDetails_Sheet1.Columns.Get(4).Width = 86.0!
        Me.sprTransDetails_Sheet1.Columns.Get(5).AllowAutoFilter = True
        Me.sprTransDetails_Sheet1.Columns.Get(5).AllowAutoSort = True
        TextCellType5.MaxLength = 2
        Me.sprTransDetails_Sheet1.Columns.Get(5).CellType = TextCellType5
        Me.sprTransDetails_Sheet1.Columns.Get(5).Label = "PAN Flag"
        Me.sprTransDetails_Sheet1.Columns.Get(5).Width = 65.0!
        Me.sprTransDetails_Sheet1.Columns.Get(6).AllowAutoFilter = True
        DateTimeCellType1.Calendar = CType(resources.GetObject("DateTimeCellType1.Calendar"), System.Globalization.Calendar)
        DateTimeCellType1.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType1.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType1.DateDefault = New Date(2015, 1, 10, 13, 50, 30, 0)
        DateTimeCellType1.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType1.TimeDefault = New Date(2015, 1, 10, 13, 50, 30, 0)
        DateTimeCellType1.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprTransDetails_Sheet1.Columns.Get(6).CellType = DateTimeCellType1
        Me.sprTransDetails_Sheet1.Columns.Get(6).Label = "Period From"
        Me.sprTransDetails_Sheet1.Columns.Get(6).Width = 70.0!
        Me.sprTransDetails_Sheet1.Columns.Get(7).AllowAutoFilter = True
        DateTimeCellType2.Calendar = CType(resources.GetObject("DateTimeCellType2.Calendar"), System.Globalization.Calendar)
        DateTimeCellType2.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType2.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType2.DateDefault = New Date(2015, 1, 10, 13, 50, 30, 0)
        DateTimeCellType2.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType2.TimeDefault = New Date(2015, 1, 10, 13, 50, 30, 0)
        DateTimeCellType2.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprTransDetails_Sheet1.Columns.Get(7).CellType = DateTimeCellType2
        Me.sprTransDetails_Sheet1.Columns.Get(7).Label = "Period To"
        Me.sprTransDetails_Sheet1.Columns.Get(7).Width = 70.0!
        Me.sprTransDetails_Sheet1.Columns.Get(8).AllowAutoFilter = True
        NumberCellType1.DecimalPlaces = 2
        NumberCellType1.MaximumValue = 999999999999.99R
        NumberCellType1.MinimumValue = -9999999999.99R
        Me.sprTransDetails_Sheet1.Columns.Get(8).CellType = NumberCellType1
        Me.sprTransDetails_Sheet1.Columns.Get(8).Label = "Curr. Employer Taxable Income"
        Me.sprTransDetails_Sheet1.Columns.Get(8).Width = 102.0!
        NumberCellType2.DecimalPlaces = 2
        NumberCellType2.MaximumValue = 99999999999.99R
        NumberCellType2.MinimumValue = -9999999999.99R
        Me.sprTransDetails_Sheet1.Columns.Get(9).CellType = NumberCellType2
        Me.sprTransDetails_Sheet1.Columns.Get(9).Label = "Prev. Employer Taxable Income"
        Me.sprTransDetails_Sheet1.Columns.Get(9).Width = 91.0!
        NumberCellType3.DecimalPlaces = 2
        NumberCellType3.MaximumValue = 999999999999.99R
        NumberCellType3.MinimumValue = -99999999999.99R
        Me.sprTransDetails_Sheet1.Columns.Get(10).CellType = NumberCellType3
        Me.sprTransDetails_Sheet1.Columns.Get(10).Label = "Total Salary Income"
        Me.sprTransDetails_Sheet1.Columns.Get(10).Width = 74.0!
        NumberCellType4.DecimalPlaces = 2
        NumberCellType4.MaximumValue = 999999999999.99R
        NumberCellType4.MinimumValue = 0R
        Me.sprTransDetails_Sheet1.Columns.Get(11).CellType = NumberCellType4
        Me.sprTransDetails_Sheet1.Columns.Get(11).Label = "Ded.16(ii)"
        Me.sprTransDetails_Sheet1.Columns.Get(11).Width = 69.0!
        NumberCellType5.DecimalPlaces = 2
        NumberCellType5.MaximumValue = 999999999999.99R
        NumberCellType5.MinimumValue = 0R
        Me.sprTransDetails_Sheet1.Columns.Get(12).CellType = NumberCellType5
        Me.sprTransDetails_Sheet1.Columns.Get(12).Label = "Ded 16(iii)"
        Me.sprTransDetails_Sheet1.Columns.Get(12).Width = 67.0!
        NumberCellType6.DecimalPlaces = 2
        NumberCellType6.MaximumValue = 999999999999.99R
        NumberCellType6.MinimumValue = -99999999999.0R
        Me.sprTransDetails_Sheet1.Columns.Get(13).CellType = NumberCellType6
        Me.sprTransDetails_Sheet1.Columns.Get(13).Label = "Other Income"
        Me.sprTransDetails_Sheet1.Columns.Get(13).Width = 78.0!
        NumberCellType7.DecimalPlaces = 2
        NumberCellType7.MaximumValue = 999999999999.99R
        NumberCellType7.MinimumValue = -99999999999.0R
        Me.sprTransDetails_Sheet1.Columns.Get(14).CellType = NumberCellType7
        Me.sprTransDetails_Sheet1.Columns.Get(14).Label = "Gross Total Income"
        Me.sprTransDetails_Sheet1.Columns.Get(14).Width = 89.0!
        NumberCellType8.DecimalPlaces = 2
        NumberCellType8.MaximumValue = 999999999999.99R
        NumberCellType8.MinimumValue = -999999999R
        Me.sprTransDetails_Sheet1.Columns.Get(15).CellType = NumberCellType8
        Me.sprTransDetails_Sheet1.Columns.Get(15).Label = "Ded. 80CCE"
        Me.sprTransDetails_Sheet1.Columns.Get(15).Width = 65.0!
        Me.sprTransDetails_Sheet1.Columns.Get(16).AllowAutoFilter = True
        NumberCellType9.DecimalPlaces = 2
        NumberCellType9.MaximumValue = 99999999999.99R
        NumberCellType9.MinimumValue = -99999999999.99R
        Me.sprTransDetails_Sheet1.Columns.Get(16).CellType = NumberCellType9
        Me.sprTransDetails_Sheet1.Columns.Get(16).Label = "Ded. 80CCG"
        Me.sprTransDetails_Sheet1.Columns.Get(16).Width = 90.0!
        Me.sprTransDetails_Sheet1.Columns.Get(17).AllowAutoFilter = True
        NumberCellType10.DecimalPlaces = 2
        NumberCellType10.MaximumValue = 9999999999.99R
        NumberCellType10.MinimumValue = -9999999999.99R
        Me.sprTransDetails_Sheet1.Columns.Get(17).CellType = NumberCellType10
        Me.sprTransDetails_Sheet1.Columns.Get(17).Label = "Other Ded. Chap-VA"
        Me.sprTransDetails_Sheet1.Columns.Get(17).Width = 95.0!
        Me.sprTransDetails_Sheet1.Columns.Get(18).AllowAutoFilter = True
        Me.sprTransDetails_Sheet1.Columns.Get(18).AllowAutoSort = True
        NumberCellType11.DecimalPlaces = 2
        NumberCellType11.MaximumValue = 99999999999.99R
        NumberCellType11.MinimumValue = -9999999999.99R
        Me.sprTransDetails_Sheet1.Columns.Get(18).CellType = NumberCellType11
        Me.sprTransDetails_Sheet1.Columns.Get(18).Label = "Total Taxable Income"
        Me.sprTransDetails_Sheet1.Columns.Get(18).Width = 110.0!
        NumberCellType12.DecimalPlaces = 2
        NumberCellType12.MaximumValue = 999999999999.99R
        NumberCellType12.MinimumValue = -999999999999.99R
        Me.sprTransDetails_Sheet1.Columns.Get(19).CellType = NumberCellType12
        Me.sprTransDetails_Sheet1.Columns.Get(19).Label = "Tax on Income"
        Me.sprTransDetails_Sheet1.Columns.Get(19).Locked = False
        NumberCellType13.DecimalPlaces = 2
        NumberCellType13.MaximumValue = 99999999999.99R
        NumberCellType13.MinimumValue = -99999999999.99R
        Me.sprTransDetails_Sheet1.Columns.Get(20).CellType = NumberCellType13
        Me.sprTransDetails_Sheet1.Columns.Get(20).Label = "Rebate u/s 87A"
        Me.sprTransDetails_Sheet1.Columns.Get(20).Locked = False
        Me.sprTransDetails_Sheet1.Columns.Get(20).Width = 69.0!
        NumberCellType14.DecimalPlaces = 2
        NumberCellType14.MaximumValue = 999999999999.99R
        NumberCellType14.MinimumValue = -99999999999.99R
        Me.sprTransDetails_Sheet1.Columns.Get(21).CellType = NumberCellType14
        Me.sprTransDetails_Sheet1.Columns.Get(21).Label = "Tax After Rebate"
        Me.sprTransDetails_Sheet1.Columns.Get(21).Locked = False
        NumberCellType15.MaximumValue = 999999999999.99R
        NumberCellType15.MinimumValue = -99999999999.99R
        Me.sprTransDetails_Sheet1.Columns.Get(22).CellType = NumberCellType15
        Me.sprTransDetails_Sheet1.Columns.Get(22).Label = "Surcharge"
        Me.sprTransDetails_Sheet1.Columns.Get(22).Locked = False
        NumberCellType16.MaximumValue = 999999999999.99R
        NumberCellType16.MinimumValue = -99999999999.99R
        Me.sprTransDetails_Sheet1.Columns.Get(23).CellType = NumberCellType16
        Me.sprTransDetails_Sheet1.Columns.Get(23).Label = "Edu. Cess"
        Me.sprTransDetails_Sheet1.Columns.Get(23).Locked = False
        Me.sprTransDetails_Sheet1.Columns.Get(23).Width = 88.0!
        NumberCellType17.DecimalPlaces = 2
        NumberCellType17.MaximumValue = 999999999999.99R
        NumberCellType17.MinimumValue = -999999999999.99R
        Me.sprTransDetails_Sheet1.Columns.Get(24).CellType = NumberCellType17
        Me.sprTransDetails_Sheet1.Columns.Get(24).Label = "Total Tax Payable"
        Me.sprTransDetails_Sheet1.Columns.Get(24).Locked = False
        Me.sprTransDetails_Sheet1.Columns.Get(24).Width = 70.0!
        NumberCellType18.DecimalPlaces = 2
        NumberCellType18.MaximumValue = 999999999999.99R
        NumberCellType18.MinimumValue = -999999999999.0R
        Me.sprTransDetails_Sheet1.Columns.Get(25).CellType = NumberCellType18
        Me.sprTransDetails_Sheet1.Columns.Get(25).Label = "Relief u/s 89"
        Me.sprTransDetails_Sheet1.Columns.Get(25).Locked = False
        Me.sprTransDetails_Sheet1.Columns.Get(25).Width = 81.0!
        NumberCellType19.DecimalPlaces = 2
        NumberCellType19.MaximumValue = 999999999999.99R
        NumberCellType19.MinimumValue = -999999999999.0R
        Me.sprTransDetails_Sheet1.Columns.Get(26).CellType = NumberCellType19
        Me.sprTransDetails_Sheet1.Columns.Get(26).Label = "Tax After Relief"
        Me.sprTransDetails_Sheet1.Columns.Get(26).Locked = False
        Me.sprTransDetails_Sheet1.Columns.Get(26).Width = 92.0!
        NumberCellType20.DecimalPlaces = 2
        NumberCellType20.MaximumValue = 999999999999.99R
        NumberCellType20.MinimumValue = -99999999999.0R
        Me.sprTransDetails_Sheet1.Columns.Get(27).CellType = NumberCellType20
        Me.sprTransDetails_Sheet1.Columns.Get(27).Label = "TDS Current Employer"
        Me.sprTransDetails_Sheet1.Columns.Get(27).Locked = False
        Me.sprTransDetails_Sheet1.Columns.Get(27).Width = 70.0!
        NumberCellType21.DecimalPlaces = 2
        NumberCellType21.MaximumValue = 999999999999.99R
        NumberCellType21.MinimumValue = -9999999999.0R
        Me.sprTransDetails_Sheet1.Columns.Get(28).CellType = NumberCellType21
        Me.sprTransDetails_Sheet1.Columns.Get(28).Label = "TDS Prev. Employer"
        Me.sprTransDetails_Sheet1.Columns.Get(28).Locked = False
        NumberCellType22.DecimalPlaces = 2
        NumberCellType22.MaximumValue = 999999999999.99R
        NumberCellType22.MinimumValue = -99999999999.0R
        Me.sprTransDetails_Sheet1.Columns.Get(29).CellType = NumberCellType22
        Me.sprTransDetails_Sheet1.Columns.Get(29).Label = "Total TDS"
        Me.sprTransDetails_Sheet1.Columns.Get(29).Locked = False
        Me.sprTransDetails_Sheet1.Columns.Get(30).AllowAutoFilter = True
        NumberCellType23.DecimalPlaces = 2
        NumberCellType23.MaximumValue = 99999999999.99R
        NumberCellType23.MinimumValue = -99999999999.99R
        Me.sprTransDetails_Sheet1.Columns.Get(30).CellType = NumberCellType23
        Me.sprTransDetails_Sheet1.Columns.Get(30).Label = "Excess/ Short Fall"
        Me.sprTransDetails_Sheet1.Columns.Get(30).Locked = False
        Me.sprTransDetails_Sheet1.Columns.Get(30).Width = 76.0!
        Me.sprTransDetails_Sheet1.Columns.Get(31).CellType = TextCellType6
        Me.sprTransDetails_Sheet1.Columns.Get(31).Label = "Deducted at Higher Rate"
        Me.sprTransDetails_Sheet1.Columns.Get(31).Locked = False
        Me.sprTransDetails_Sheet1.Columns.Get(31).Width = 70.0!
        Me.sprTransDetails_Sheet1.Columns.Get(32).CellType = TextCellType7
        Me.sprTransDetails_Sheet1.Columns.Get(32).Label = "Sal Det Rec No."
        Me.sprTransDetails_Sheet1.Columns.Get(33).CellType = TextCellType8
        Me.sprTransDetails_Sheet1.Columns.Get(33).Label = "Whether house rent allowance claim (aggregate payment) exceeds rupees one lakh d" & _
    "uring previous year"
        Me.sprTransDetails_Sheet1.Columns.Get(33).Width = 111.0!
        Me.sprTransDetails_Sheet1.Columns.Get(34).CellType = TextCellType9
        Me.sprTransDetails_Sheet1.Columns.Get(34).Label = "PAN of Landlord 1"
        Me.sprTransDetails_Sheet1.Columns.Get(34).Width = 83.0!
        Me.sprTransDetails_Sheet1.Columns.Get(35).Label = "Name of Landlord 1"
        Me.sprTransDetails_Sheet1.Columns.Get(35).Width = 138.0!
        Me.sprTransDetails_Sheet1.Columns.Get(36).CellType = TextCellType10
        Me.sprTransDetails_Sheet1.Columns.Get(36).Label = "PAN of Landlord 2"
        Me.sprTransDetails_Sheet1.Columns.Get(36).Width = 83.0!
        Me.sprTransDetails_Sheet1.Columns.Get(37).Label = "Name of Landlord 2"
        Me.sprTransDetails_Sheet1.Columns.Get(37).Width = 138.0!
        Me.sprTransDetails_Sheet1.Columns.Get(38).CellType = TextCellType11
        Me.sprTransDetails_Sheet1.Columns.Get(38).Label = "Whether Interest paid  to the lender under the head Income from house property"
        Me.sprTransDetails_Sheet1.Columns.Get(38).Width = 97.0!
        Me.sprTransDetails_Sheet1.Columns.Get(39).CellType = TextCellType12
        Me.sprTransDetails_Sheet1.Columns.Get(39).Label = "In case of deduction of interest under the head income from house property - PA" & _
    "N of lender 1"
        Me.sprTransDetails_Sheet1.Columns.Get(39).Width = 102.0!
        Me.sprTransDetails_Sheet1.Columns.Get(40).CellType = TextCellType13
        Me.sprTransDetails_Sheet1.Columns.Get(40).Label = "In case of deduction of interest under the head income from house property - Na" & _
    "me of lender 1"
        Me.sprTransDetails_Sheet1.Columns.Get(40).Width = 104.0!
        Me.sprTransDetails_Sheet1.Columns.Get(41).CellType = TextCellType14
        Me.sprTransDetails_Sheet1.Columns.Get(41).Label = "In case of deduction of interest under the head income from house property - PA" & _
    "N of lender 2"
        Me.sprTransDetails_Sheet1.Columns.Get(41).Width = 102.0!
        Me.sprTransDetails_Sheet1.Columns.Get(42).CellType = TextCellType15
        Me.sprTransDetails_Sheet1.Columns.Get(42).Label = "In case of deduction of interest under the head income from house property - Na" & _
    "me of lender 2"
        Me.sprTransDetails_Sheet1.Columns.Get(42).Width = 104.0!
        Me.sprTransDetails_Sheet1.Columns.Get(43).CellType = TextCellType16
        Me.sprTransDetails_Sheet1.Columns.Get(43).Label = "Whether contributions paid by the trustees of an approved superannuation fund"
        Me.sprTransDetails_Sheet1.Columns.Get(43).Width = 104.0!
        Me.sprTransDetails_Sheet1.Columns.Get(44).CellType = TextCellType17
        Me.sprTransDetails_Sheet1.Columns.Get(44).Label = "Name of the superannuation fund"
        Me.sprTransDetails_Sheet1.Columns.Get(44).Width = 151.0!
        Me.sprTransDetails_Sheet1.Columns.Get(45).CellType = TextCellType18
        Me.sprTransDetails_Sheet1.Columns.Get(45).Label = "Date from which the employee has contributed to the superannuation fund"
        Me.sprTransDetails_Sheet1.Columns.Get(45).Width = 92.0!
        Me.sprTransDetails_Sheet1.Columns.Get(46).CellType = TextCellType19
        Me.sprTransDetails_Sheet1.Columns.Get(46).Label = "Date to which the employee has contributed to the superannuation fund"
        Me.sprTransDetails_Sheet1.Columns.Get(46).Width = 87.0!
        NumberCellType24.DecimalPlaces = 2
        NumberCellType24.MaximumValue = 9999999999.99R
        NumberCellType24.MinimumValue = 0R
        Me.sprTransDetails_Sheet1.Columns.Get(47).CellType = NumberCellType24
        Me.sprTransDetails_Sheet1.Columns.Get(47).Label = "The amount of contribution repaid on account of principal and interest from super" & _
    "annuation fund"
        Me.sprTransDetails_Sheet1.Columns.Get(47).Width = 106.0!
        NumberCellType25.DecimalPlaces = 4
        NumberCellType25.MaximumValue = 99.99R
        NumberCellType25.MinimumValue = 0R
        Me.sprTransDetails_Sheet1.Columns.Get(48).CellType = NumberCellType25
        Me.sprTransDetails_Sheet1.Columns.Get(48).Label = "The average rate of deduction of tax during the preceding three years"
        Me.sprTransDetails_Sheet1.Columns.Get(48).Width = 97.0!
        NumberCellType26.DecimalPlaces = 2
        NumberCellType26.MaximumValue = 9999999999.99R
        NumberCellType26.MinimumValue = 0R
        Me.sprTransDetails_Sheet1.Columns.Get(49).CellType = NumberCellType26
        Me.sprTransDetails_Sheet1.Columns.Get(49).Label = "The amount of tax deducted on repayment of superannuation fund"
        Me.sprTransDetails_Sheet1.Columns.Get(49).Width = 88.0!
        NumberCellType27.DecimalPlaces = 2
        NumberCellType27.MaximumValue = 999999999.99R
        Me.sprTransDetails_Sheet1.Columns.Get(50).CellType = NumberCellType27
        Me.sprTransDetails_Sheet1.Columns.Get(50).Label = "Gross total income including contribution repaid on account of principal and int" & _
    "erest from superannuation fund"
        Me.sprTransDetails_Sheet1.Columns.Get(50).Width = 114.0!
        Me.sprTransDetails_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprTransDetails_Sheet1.LockBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprTransDetails_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ExtendedSelect
        Me.sprTransDetails_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprTransDetails_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprTransDetails_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprTransDetails_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprTransDetails_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.MultiRange
        Me.sprTransDetails_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.sprTransDetails_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprTransDetails_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprTransDetails_Sheet1.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprTransDetails_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        Me.sprTransDetails.SetViewportLeftColumn(0, 0, 2)
        '
        'lblReturnType
        '
        Me.lblReturnType.AutoSize = True
        Me.lblReturnType.BackColor = System.Drawing.Color.Transparent
        Me.lblReturnType.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblReturnType.Location = New System.Drawing.Point(423, 33)
        Me.lblReturnType.Name = "lblReturnType"
        Me.lblReturnType.Size = New System.Drawing.Size(58, 15)
        Me.lblReturnType.TabIndex = 93
        Me.lblReturnType.Text = "Original"
        '
        'Panel2
        '
        Me.Panel2.BackgroundImage = CType(resources.GetObject("Panel2.BackgroundImage"), System.Drawing.Image)
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel2.Controls.Add(Me.sprEntry)
        Me.Panel2.Location = New System.Drawing.Point(0, 53)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(989, 290)
        Me.Panel2.TabIndex = 92
        '
        'sprEntry
        '
        Me.sprEntry.About = "3.0.2004.2005"
        Me.sprEntry.AccessibleDescription = "sprEntry, Sheet1, Row 0, Column 0, Employee Name"
        Me.sprEntry.BackColor = System.Drawing.Color.Transparent
        Me.sprEntry.BackgroundImage = CType(resources.GetObject("sprEntry.BackgroundImage"), System.Drawing.Image)
        Me.sprEntry.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprEntry.ButtonDrawMode = FarPoint.Win.Spread.ButtonDrawModes.CurrentCell
        Me.sprEntry.EditModeReplace = True
        Me.sprEntry.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprEntry.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        Me.sprEntry.Location = New System.Drawing.Point(3, 3)
        Me.sprEntry.Name = "sprEntry"
        Me.sprEntry.RetainSelectionBlock = False
        Me.sprEntry.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprEntry.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprEntry_Sheet1})
        Me.sprEntry.Size = New System.Drawing.Size(984, 282)
        Me.sprEntry.TabIndex = 0
        TipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprEntry.TextTipAppearance = TipAppearance2
        Me.sprEntry.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        Me.sprEntry.VisualStyles = FarPoint.Win.VisualStyles.Off
        '
        'sprEntry_Sheet1
        '
        Me.sprEntry_Sheet1.Reset()
        Me.sprEntry_Sheet1.SheetName = "Sheet1"
        Me.sprEntry_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprEntry_Sheet1.ColumnCount = 10
        Me.sprEntry_Sheet1.RowCount = 12
        Me.sprEntry_Sheet1.Cells.Get(0, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(0, 0).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(0, 0).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(0, 0).Value = "Employee Name"
        Me.sprEntry_Sheet1.Cells.Get(0, 1).BackColor = System.Drawing.Color.White
        ComboBoxCellType1.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        Me.sprEntry_Sheet1.Cells.Get(0, 1).CellType = ComboBoxCellType1
        Me.sprEntry_Sheet1.Cells.Get(0, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprEntry_Sheet1.Cells.Get(0, 1).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprEntry_Sheet1.Cells.Get(0, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprEntry_Sheet1.Cells.Get(0, 2).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(0, 2).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(0, 2).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(0, 2).Value = "Total Salary Income"
        Me.sprEntry_Sheet1.Cells.Get(0, 3).BackColor = System.Drawing.Color.Transparent
        NumberCellType28.MaximumValue = 99999999999.99R
        NumberCellType28.MinimumValue = -99999999999.99R
        Me.sprEntry_Sheet1.Cells.Get(0, 3).CellType = NumberCellType28
        Me.sprEntry_Sheet1.Cells.Get(0, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(0, 3).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(0, 3).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(0, 3).Value = 0.0R
        Me.sprEntry_Sheet1.Cells.Get(0, 4).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(0, 4).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(0, 4).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(0, 4).Value = "Surcharge"
        Me.sprEntry_Sheet1.Cells.Get(0, 5).BackColor = System.Drawing.Color.White
        NumberCellType29.MaximumValue = 99999999999.99R
        NumberCellType29.MinimumValue = -99999999999.99R
        Me.sprEntry_Sheet1.Cells.Get(0, 5).CellType = NumberCellType29
        Me.sprEntry_Sheet1.Cells.Get(0, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(0, 5).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(0, 5).Value = 0.0R
        Me.sprEntry_Sheet1.Cells.Get(0, 6).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(0, 6).Note = "Whether house rent allowance claim (aggregate payment) exceeds rupees one lakh during p" & _
    "revious year"
        Me.sprEntry_Sheet1.Cells.Get(0, 6).Value = "HRA  Claimed > 1 Lakh ?"
        Me.sprEntry_Sheet1.Cells.Get(0, 7).BackColor = System.Drawing.Color.White
        ComboBoxCellType2.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType2.Items = New String() {"Y", "N"}
        Me.sprEntry_Sheet1.Cells.Get(0, 7).CellType = ComboBoxCellType2
        Me.sprEntry_Sheet1.Cells.Get(0, 7).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(0, 7).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(0, 7).Locked = False
        Me.sprEntry_Sheet1.Cells.Get(0, 7).Note = "Whether house rent allowance claim (aggregate payment) exceeds rupees one lakh during p" & _
    "revious year"
        Me.sprEntry_Sheet1.Cells.Get(0, 8).Value = "Name of the superannuation fund"
        Me.sprEntry_Sheet1.Cells.Get(0, 9).BackColor = System.Drawing.Color.White
        TextCellType20.MaxLength = 75
        Me.sprEntry_Sheet1.Cells.Get(0, 9).CellType = TextCellType20
        Me.sprEntry_Sheet1.Cells.Get(1, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(1, 0).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(1, 0).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(1, 0).Value = "Category"
        Me.sprEntry_Sheet1.Cells.Get(1, 1).BackColor = System.Drawing.Color.White
        ComboBoxCellType3.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType3.Items = New String() {"W-Women", "S-Senior Citizon", "G-Other", "O-Super Senior Citizen"}
        Me.sprEntry_Sheet1.Cells.Get(1, 1).CellType = ComboBoxCellType3
        Me.sprEntry_Sheet1.Cells.Get(1, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(1, 1).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(1, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprEntry_Sheet1.Cells.Get(1, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprEntry_Sheet1.Cells.Get(1, 2).BackColor = System.Drawing.Color.Transparent
        TextCellType21.WordWrap = True
        Me.sprEntry_Sheet1.Cells.Get(1, 2).CellType = TextCellType21
        Me.sprEntry_Sheet1.Cells.Get(1, 2).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(1, 2).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(1, 2).Value = "Entert. Tax (16(ii) )"
        Me.sprEntry_Sheet1.Cells.Get(1, 3).BackColor = System.Drawing.Color.White
        NumberCellType30.MaximumValue = 99999999999.99R
        NumberCellType30.MinimumValue = -99999999999.99R
        Me.sprEntry_Sheet1.Cells.Get(1, 3).CellType = NumberCellType30
        Me.sprEntry_Sheet1.Cells.Get(1, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(1, 3).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(1, 3).Value = 0.0R
        Me.sprEntry_Sheet1.Cells.Get(1, 4).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(1, 4).Value = "Education Cess"
        Me.sprEntry_Sheet1.Cells.Get(1, 5).BackColor = System.Drawing.Color.White
        NumberCellType31.MaximumValue = 99999999999.99R
        NumberCellType31.MinimumValue = -99999999999.99R
        Me.sprEntry_Sheet1.Cells.Get(1, 5).CellType = NumberCellType31
        Me.sprEntry_Sheet1.Cells.Get(1, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(1, 5).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(1, 5).Locked = False
        Me.sprEntry_Sheet1.Cells.Get(1, 5).Value = 0.0R
        Me.sprEntry_Sheet1.Cells.Get(1, 6).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(1, 6).Value = "PAN of Landlord1"
        Me.sprEntry_Sheet1.Cells.Get(1, 7).BackColor = System.Drawing.Color.White
        ComboBoxCellType4.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType4.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        ComboBoxCellType4.Editable = True
        ComboBoxCellType4.Items = New String() {"GOVERNMENT", "NONRESDENT", "OTHERVALUE"}
        Me.sprEntry_Sheet1.Cells.Get(1, 7).CellType = ComboBoxCellType4
        Me.sprEntry_Sheet1.Cells.Get(1, 7).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(1, 7).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(1, 7).Locked = False
        Me.sprEntry_Sheet1.Cells.Get(1, 8).Note = "Date from which the employee has contributed to the superannuation fund"
        Me.sprEntry_Sheet1.Cells.Get(1, 8).Value = "Date from which contributed"
        Me.sprEntry_Sheet1.Cells.Get(1, 9).BackColor = System.Drawing.Color.White
        MaskCellType1.CustomMaskCharacters = New String() {"", "", "", "", "", "", "", "", "", ""}
        MaskCellType1.Mask = "##/##/####"
        Me.sprEntry_Sheet1.Cells.Get(1, 9).CellType = MaskCellType1
        Me.sprEntry_Sheet1.Cells.Get(1, 9).Note = "Date from which the employee has contributed to the superannuation fund"
        Me.sprEntry_Sheet1.Cells.Get(2, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(2, 0).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(2, 0).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(2, 0).Value = "PAN"
        Me.sprEntry_Sheet1.Cells.Get(2, 1).BackColor = System.Drawing.Color.Transparent
        TextCellType22.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.sprEntry_Sheet1.Cells.Get(2, 1).CellType = TextCellType22
        Me.sprEntry_Sheet1.Cells.Get(2, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(2, 1).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(2, 1).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(2, 1).Note = resources.GetString("resource.Note")
        Me.sprEntry_Sheet1.Cells.Get(2, 2).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(2, 2).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(2, 2).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(2, 2).Value = "Prof Tax (16(iii) )"
        Me.sprEntry_Sheet1.Cells.Get(2, 3).BackColor = System.Drawing.Color.White
        NumberCellType32.MaximumValue = 99999999999.99R
        NumberCellType32.MinimumValue = -99999999999.99R
        Me.sprEntry_Sheet1.Cells.Get(2, 3).CellType = NumberCellType32
        Me.sprEntry_Sheet1.Cells.Get(2, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(2, 3).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(2, 3).Value = 0.0R
        Me.sprEntry_Sheet1.Cells.Get(2, 4).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(2, 4).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(2, 4).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(2, 4).Value = "Total Tax Payable"
        Me.sprEntry_Sheet1.Cells.Get(2, 5).BackColor = System.Drawing.Color.Transparent
        NumberCellType33.MaximumValue = 99999999999.99R
        NumberCellType33.MinimumValue = -99999999999.99R
        Me.sprEntry_Sheet1.Cells.Get(2, 5).CellType = NumberCellType33
        Me.sprEntry_Sheet1.Cells.Get(2, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(2, 5).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(2, 5).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(2, 5).Value = 0.0R
        Me.sprEntry_Sheet1.Cells.Get(2, 6).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(2, 6).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(2, 6).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(2, 6).Value = "Name of Landlord1"
        Me.sprEntry_Sheet1.Cells.Get(2, 7).BackColor = System.Drawing.Color.White
        TextCellType23.MaxLength = 75
        Me.sprEntry_Sheet1.Cells.Get(2, 7).CellType = TextCellType23
        Me.sprEntry_Sheet1.Cells.Get(2, 7).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(2, 7).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(2, 7).Locked = False
        Me.sprEntry_Sheet1.Cells.Get(2, 8).Note = "Date to which the employee has contributed to the superannuation fund"
        Me.sprEntry_Sheet1.Cells.Get(2, 8).Value = "Date to which contributed"
        Me.sprEntry_Sheet1.Cells.Get(2, 9).BackColor = System.Drawing.Color.White
        MaskCellType2.CustomMaskCharacters = New String() {"", "", "", "", "", "", "", "", "", ""}
        MaskCellType2.Mask = "##/##/####"
        Me.sprEntry_Sheet1.Cells.Get(2, 9).CellType = MaskCellType2
        Me.sprEntry_Sheet1.Cells.Get(2, 9).Note = "Date to which the employee has contributed to the superannuation fund"
        Me.sprEntry_Sheet1.Cells.Get(3, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(3, 0).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(3, 0).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(3, 0).Value = "Designation *"
        Me.sprEntry_Sheet1.Cells.Get(3, 1).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(3, 1).CellType = TextCellType24
        Me.sprEntry_Sheet1.Cells.Get(3, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(3, 1).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(3, 1).Locked = False
        Me.sprEntry_Sheet1.Cells.Get(3, 2).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(3, 2).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(3, 2).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(3, 2).Value = "Other Income"
        Me.sprEntry_Sheet1.Cells.Get(3, 3).BackColor = System.Drawing.Color.White
        NumberCellType34.MaximumValue = 99999999999.99R
        NumberCellType34.MinimumValue = -99999999999.99R
        Me.sprEntry_Sheet1.Cells.Get(3, 3).CellType = NumberCellType34
        Me.sprEntry_Sheet1.Cells.Get(3, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(3, 3).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(3, 3).Value = 0.0R
        Me.sprEntry_Sheet1.Cells.Get(3, 4).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(3, 4).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(3, 4).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(3, 4).Value = "Relief u/s 89"
        Me.sprEntry_Sheet1.Cells.Get(3, 5).BackColor = System.Drawing.Color.White
        NumberCellType35.MaximumValue = 99999999999.99R
        NumberCellType35.MinimumValue = -99999999999.99R
        Me.sprEntry_Sheet1.Cells.Get(3, 5).CellType = NumberCellType35
        Me.sprEntry_Sheet1.Cells.Get(3, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(3, 5).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(3, 5).Locked = False
        Me.sprEntry_Sheet1.Cells.Get(3, 5).Value = 0.0R
        Me.sprEntry_Sheet1.Cells.Get(3, 6).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(3, 6).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(3, 6).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(3, 6).Value = "PAN of Landlord2"
        Me.sprEntry_Sheet1.Cells.Get(3, 7).BackColor = System.Drawing.Color.White
        ComboBoxCellType5.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType5.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        ComboBoxCellType5.Editable = True
        ComboBoxCellType5.Items = New String() {"GOVERNMENT", "NONRESDENT", "OTHERVALUE"}
        Me.sprEntry_Sheet1.Cells.Get(3, 7).CellType = ComboBoxCellType5
        Me.sprEntry_Sheet1.Cells.Get(3, 7).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(3, 7).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(3, 8).Note = "The amount of contribution repaid on account of principal and interest from superannuatio" & _
    "n fund"
        Me.sprEntry_Sheet1.Cells.Get(3, 8).Value = "Amount of contribution Repaid"
        Me.sprEntry_Sheet1.Cells.Get(3, 9).BackColor = System.Drawing.Color.White
        NumberCellType36.DecimalPlaces = 2
        NumberCellType36.MaximumValue = 9999999999.99R
        NumberCellType36.MinimumValue = 0R
        Me.sprEntry_Sheet1.Cells.Get(3, 9).CellType = NumberCellType36
        Me.sprEntry_Sheet1.Cells.Get(3, 9).Note = "The amount of contribution repaid on account of principal and interest from superannuatio" & _
    "n fund"
        Me.sprEntry_Sheet1.Cells.Get(4, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(4, 0).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(4, 0).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(4, 0).Value = "Period From"
        Me.sprEntry_Sheet1.Cells.Get(4, 1).BackColor = System.Drawing.Color.Transparent
        DateTimeCellType3.Calendar = CType(resources.GetObject("DateTimeCellType3.Calendar"), System.Globalization.Calendar)
        DateTimeCellType3.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType3.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType3.DateDefault = New Date(2015, 2, 16, 15, 7, 6, 0)
        DateTimeCellType3.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType3.EditorValue = FarPoint.Win.Spread.CellType.DateTimeEditorValue.String
        DateTimeCellType3.TimeDefault = New Date(2015, 2, 16, 15, 7, 6, 0)
        DateTimeCellType3.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprEntry_Sheet1.Cells.Get(4, 1).CellType = DateTimeCellType3
        Me.sprEntry_Sheet1.Cells.Get(4, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(4, 1).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(4, 1).Locked = False
        Me.sprEntry_Sheet1.Cells.Get(4, 2).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(4, 2).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(4, 2).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(4, 2).Value = "Gross Total Income"
        Me.sprEntry_Sheet1.Cells.Get(4, 3).BackColor = System.Drawing.Color.Transparent
        NumberCellType37.MaximumValue = 99999999999.99R
        NumberCellType37.MinimumValue = -99999999999.99R
        Me.sprEntry_Sheet1.Cells.Get(4, 3).CellType = NumberCellType37
        Me.sprEntry_Sheet1.Cells.Get(4, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(4, 3).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(4, 3).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(4, 3).Value = 0.0R
        Me.sprEntry_Sheet1.Cells.Get(4, 4).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(4, 4).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(4, 4).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(4, 4).Value = "Tax After Relief"
        Me.sprEntry_Sheet1.Cells.Get(4, 5).BackColor = System.Drawing.Color.Transparent
        NumberCellType38.MaximumValue = 99999999999.99R
        NumberCellType38.MinimumValue = -99999999999.99R
        Me.sprEntry_Sheet1.Cells.Get(4, 5).CellType = NumberCellType38
        Me.sprEntry_Sheet1.Cells.Get(4, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(4, 5).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(4, 5).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(4, 5).Value = 0.0R
        Me.sprEntry_Sheet1.Cells.Get(4, 6).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(4, 6).Value = "Name of Landlord2"
        Me.sprEntry_Sheet1.Cells.Get(4, 7).BackColor = System.Drawing.Color.White
        TextCellType25.MaxLength = 75
        Me.sprEntry_Sheet1.Cells.Get(4, 7).CellType = TextCellType25
        Me.sprEntry_Sheet1.Cells.Get(4, 7).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(4, 7).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(4, 8).Note = "The average rate of deduction of tax during the preceding three years"
        Me.sprEntry_Sheet1.Cells.Get(4, 8).Value = "Average TDS Rate Last 3 Year"
        Me.sprEntry_Sheet1.Cells.Get(4, 9).BackColor = System.Drawing.Color.White
        NumberCellType39.DecimalPlaces = 4
        NumberCellType39.MaximumValue = 99.99R
        NumberCellType39.MinimumValue = 0R
        Me.sprEntry_Sheet1.Cells.Get(4, 9).CellType = NumberCellType39
        Me.sprEntry_Sheet1.Cells.Get(4, 9).Note = "The average rate of deduction of tax during the preceding three years"
        Me.sprEntry_Sheet1.Cells.Get(5, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(5, 0).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(5, 0).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(5, 0).Value = "Period To"
        Me.sprEntry_Sheet1.Cells.Get(5, 1).BackColor = System.Drawing.Color.Transparent
        DateTimeCellType4.Calendar = CType(resources.GetObject("DateTimeCellType4.Calendar"), System.Globalization.Calendar)
        DateTimeCellType4.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType4.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType4.DateDefault = New Date(2015, 2, 16, 15, 7, 40, 0)
        DateTimeCellType4.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType4.TimeDefault = New Date(2015, 2, 16, 15, 7, 40, 0)
        DateTimeCellType4.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprEntry_Sheet1.Cells.Get(5, 1).CellType = DateTimeCellType4
        Me.sprEntry_Sheet1.Cells.Get(5, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(5, 1).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(5, 1).Locked = False
        Me.sprEntry_Sheet1.Cells.Get(5, 2).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(5, 2).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(5, 2).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(5, 2).Value = "Deduction 80CCE"
        Me.sprEntry_Sheet1.Cells.Get(5, 3).BackColor = System.Drawing.Color.White
        NumberCellType40.DecimalPlaces = 2
        NumberCellType40.MaximumValue = 9999999.0R
        NumberCellType40.MinimumValue = 0R
        Me.sprEntry_Sheet1.Cells.Get(5, 3).CellType = NumberCellType40
        Me.sprEntry_Sheet1.Cells.Get(5, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(5, 3).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(5, 3).Locked = False
        Me.sprEntry_Sheet1.Cells.Get(5, 3).Note = resources.GetString("resource.Note1")
        Me.sprEntry_Sheet1.Cells.Get(5, 3).Value = 0.0R
        Me.sprEntry_Sheet1.Cells.Get(5, 4).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(5, 4).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(5, 4).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(5, 4).Value = "TDS Current Emplr"
        Me.sprEntry_Sheet1.Cells.Get(5, 5).BackColor = System.Drawing.Color.White
        NumberCellType41.DecimalPlaces = 2
        NumberCellType41.MaximumValue = 99999999999999.0R
        NumberCellType41.MinimumValue = 0R
        Me.sprEntry_Sheet1.Cells.Get(5, 5).CellType = NumberCellType41
        Me.sprEntry_Sheet1.Cells.Get(5, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(5, 5).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(5, 5).Locked = False
        Me.sprEntry_Sheet1.Cells.Get(5, 5).Value = 0.0R
        TextCellType26.WordWrap = True
        Me.sprEntry_Sheet1.Cells.Get(5, 6).CellType = TextCellType26
        Me.sprEntry_Sheet1.Cells.Get(5, 6).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(5, 6).Note = "Whether Interest paid  to the lender under the head 'Income from house property'."
        Me.sprEntry_Sheet1.Cells.Get(5, 6).Value = "Int. paid HP Income?"
        Me.sprEntry_Sheet1.Cells.Get(5, 6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprEntry_Sheet1.Cells.Get(5, 7).BackColor = System.Drawing.Color.White
        ComboBoxCellType6.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType6.Items = New String() {"Y", "N"}
        Me.sprEntry_Sheet1.Cells.Get(5, 7).CellType = ComboBoxCellType6
        Me.sprEntry_Sheet1.Cells.Get(5, 7).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(5, 7).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(5, 7).Locked = False
        Me.sprEntry_Sheet1.Cells.Get(5, 7).Note = "Whether Interest paid  to the lender under the head 'Income from house property'."
        Me.sprEntry_Sheet1.Cells.Get(5, 7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprEntry_Sheet1.Cells.Get(5, 8).Note = "The amount of tax deducted on repayment of superannuation fund"
        Me.sprEntry_Sheet1.Cells.Get(5, 8).Value = "Amount of tax deducted on repayment"
        Me.sprEntry_Sheet1.Cells.Get(5, 9).BackColor = System.Drawing.Color.White
        NumberCellType42.DecimalPlaces = 2
        NumberCellType42.MaximumValue = 9999999999.99R
        NumberCellType42.MinimumValue = 0R
        Me.sprEntry_Sheet1.Cells.Get(5, 9).CellType = NumberCellType42
        Me.sprEntry_Sheet1.Cells.Get(5, 9).Note = "The amount of tax deducted on repayment of superannuation fund"
        Me.sprEntry_Sheet1.Cells.Get(6, 0).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(6, 0).Value = "Salary & Allowance *"
        Me.sprEntry_Sheet1.Cells.Get(6, 1).BackColor = System.Drawing.Color.White
        NumberCellType43.MaximumValue = 99999999999.99R
        NumberCellType43.MinimumValue = -99999999999.99R
        Me.sprEntry_Sheet1.Cells.Get(6, 1).CellType = NumberCellType43
        Me.sprEntry_Sheet1.Cells.Get(6, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(6, 1).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(6, 1).Value = 0.0R
        Me.sprEntry_Sheet1.Cells.Get(6, 2).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(6, 2).Value = "Deduction 80CCG"
        Me.sprEntry_Sheet1.Cells.Get(6, 3).BackColor = System.Drawing.Color.White
        NumberCellType44.MaximumValue = 99999999999.99R
        NumberCellType44.MinimumValue = -99999999999.99R
        Me.sprEntry_Sheet1.Cells.Get(6, 3).CellType = NumberCellType44
        Me.sprEntry_Sheet1.Cells.Get(6, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(6, 3).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(6, 3).Value = 0.0R
        Me.sprEntry_Sheet1.Cells.Get(6, 4).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(6, 4).Value = "TDS Previous Emplr"
        Me.sprEntry_Sheet1.Cells.Get(6, 5).BackColor = System.Drawing.Color.White
        NumberCellType45.DecimalPlaces = 2
        NumberCellType45.MaximumValue = 99999999999999.0R
        NumberCellType45.MinimumValue = 0R
        Me.sprEntry_Sheet1.Cells.Get(6, 5).CellType = NumberCellType45
        Me.sprEntry_Sheet1.Cells.Get(6, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(6, 5).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(6, 5).Locked = False
        Me.sprEntry_Sheet1.Cells.Get(6, 5).Value = 0.0R
        Me.sprEntry_Sheet1.Cells.Get(6, 6).Value = "PAN of Lender1"
        Me.sprEntry_Sheet1.Cells.Get(6, 7).BackColor = System.Drawing.Color.White
        ComboBoxCellType7.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType7.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        ComboBoxCellType7.Editable = True
        ComboBoxCellType7.Items = New String() {"GOVERNMENT", "NONRESDENT", "OTHERVALUE"}
        Me.sprEntry_Sheet1.Cells.Get(6, 7).CellType = ComboBoxCellType7
        Me.sprEntry_Sheet1.Cells.Get(6, 7).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(6, 7).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(6, 8).Note = "Gross total income including contribution repaid on account of principal and interest fro" & _
    "m superannuation fund"
        Me.sprEntry_Sheet1.Cells.Get(6, 8).Value = "Gross total including contribution repaid"
        NumberCellType46.DecimalPlaces = 2
        NumberCellType46.MaximumValue = 9999999999.99R
        NumberCellType46.MinimumValue = -999999999.99R
        Me.sprEntry_Sheet1.Cells.Get(6, 9).CellType = NumberCellType46
        Me.sprEntry_Sheet1.Cells.Get(6, 9).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(6, 9).Note = "Gross total income including contribution repaid on account of principal and interest fro" & _
    "m superannuation fund"
        Me.sprEntry_Sheet1.Cells.Get(7, 0).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(7, 0).Value = "Perquisites *"
        Me.sprEntry_Sheet1.Cells.Get(7, 1).BackColor = System.Drawing.Color.White
        NumberCellType47.MaximumValue = 99999999999.99R
        NumberCellType47.MinimumValue = -99999999999.99R
        Me.sprEntry_Sheet1.Cells.Get(7, 1).CellType = NumberCellType47
        Me.sprEntry_Sheet1.Cells.Get(7, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(7, 1).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(7, 1).Value = 0.0R
        Me.sprEntry_Sheet1.Cells.Get(7, 2).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(7, 2).Value = "Other Chap-VIA"
        Me.sprEntry_Sheet1.Cells.Get(7, 3).BackColor = System.Drawing.Color.White
        NumberCellType48.MaximumValue = 99999999999.99R
        NumberCellType48.MinimumValue = -99999999999.99R
        Me.sprEntry_Sheet1.Cells.Get(7, 3).CellType = NumberCellType48
        Me.sprEntry_Sheet1.Cells.Get(7, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(7, 3).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(7, 3).Locked = False
        Me.sprEntry_Sheet1.Cells.Get(7, 3).Value = 0.0R
        Me.sprEntry_Sheet1.Cells.Get(7, 4).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(7, 4).Value = "Total TDS"
        Me.sprEntry_Sheet1.Cells.Get(7, 5).BackColor = System.Drawing.Color.Transparent
        NumberCellType49.DecimalPlaces = 2
        NumberCellType49.MaximumValue = 99999999999999.0R
        NumberCellType49.MinimumValue = 0R
        Me.sprEntry_Sheet1.Cells.Get(7, 5).CellType = NumberCellType49
        Me.sprEntry_Sheet1.Cells.Get(7, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(7, 5).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(7, 5).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(7, 5).Value = 0.0R
        Me.sprEntry_Sheet1.Cells.Get(7, 6).Value = "Name of Lender1"
        Me.sprEntry_Sheet1.Cells.Get(7, 7).BackColor = System.Drawing.Color.White
        TextCellType27.MaxLength = 75
        Me.sprEntry_Sheet1.Cells.Get(7, 7).CellType = TextCellType27
        Me.sprEntry_Sheet1.Cells.Get(7, 7).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(7, 7).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(7, 8).Value = "PANFlag"
        Me.sprEntry_Sheet1.Cells.Get(7, 9).CellType = TextCellType28
        Me.sprEntry_Sheet1.Cells.Get(7, 9).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(8, 0).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(8, 0).Value = "Profit in Lieu of  Sal *"
        Me.sprEntry_Sheet1.Cells.Get(8, 1).BackColor = System.Drawing.Color.White
        NumberCellType50.MaximumValue = 99999999999.99R
        NumberCellType50.MinimumValue = -99999999999.99R
        Me.sprEntry_Sheet1.Cells.Get(8, 1).CellType = NumberCellType50
        Me.sprEntry_Sheet1.Cells.Get(8, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(8, 1).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(8, 1).Value = 0.0R
        Me.sprEntry_Sheet1.Cells.Get(8, 2).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(8, 2).Value = "Taxable Income"
        NumberCellType51.MaximumValue = 99999999999.99R
        NumberCellType51.MinimumValue = -99999999999.99R
        Me.sprEntry_Sheet1.Cells.Get(8, 3).CellType = NumberCellType51
        Me.sprEntry_Sheet1.Cells.Get(8, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(8, 3).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(8, 3).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(8, 3).Value = 0.0R
        Me.sprEntry_Sheet1.Cells.Get(8, 4).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(8, 4).Value = "Excess / Shortfall"
        Me.sprEntry_Sheet1.Cells.Get(8, 5).BackColor = System.Drawing.Color.Transparent
        NumberCellType52.DecimalPlaces = 2
        NumberCellType52.MaximumValue = 99999999999999.0R
        NumberCellType52.MinimumValue = 0R
        Me.sprEntry_Sheet1.Cells.Get(8, 5).CellType = NumberCellType52
        Me.sprEntry_Sheet1.Cells.Get(8, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(8, 5).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(8, 5).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(8, 5).Value = 0.0R
        Me.sprEntry_Sheet1.Cells.Get(8, 6).Value = "PAN of Lender2"
        Me.sprEntry_Sheet1.Cells.Get(8, 7).BackColor = System.Drawing.Color.White
        ComboBoxCellType8.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType8.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        ComboBoxCellType8.Editable = True
        ComboBoxCellType8.Items = New String() {"GOVERNMENT", "NONRESDENT", "OTHERVALUE"}
        Me.sprEntry_Sheet1.Cells.Get(8, 7).CellType = ComboBoxCellType8
        Me.sprEntry_Sheet1.Cells.Get(8, 7).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(8, 7).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(8, 8).Value = "PAN Counter"
        Me.sprEntry_Sheet1.Cells.Get(8, 9).CellType = TextCellType29
        Me.sprEntry_Sheet1.Cells.Get(8, 9).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(9, 0).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(9, 0).Value = "Allow. Exempt u/s 10 *"
        Me.sprEntry_Sheet1.Cells.Get(9, 1).BackColor = System.Drawing.Color.White
        NumberCellType53.MaximumValue = 99999999999.99R
        NumberCellType53.MinimumValue = -99999999999.99R
        Me.sprEntry_Sheet1.Cells.Get(9, 1).CellType = NumberCellType53
        Me.sprEntry_Sheet1.Cells.Get(9, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(9, 1).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(9, 1).Value = 0.0R
        Me.sprEntry_Sheet1.Cells.Get(9, 2).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(9, 2).Value = "Tax on Income *"
        Me.sprEntry_Sheet1.Cells.Get(9, 3).BackColor = System.Drawing.Color.Transparent
        NumberCellType54.MaximumValue = 99999999999.99R
        NumberCellType54.MinimumValue = -99999999999.99R
        Me.sprEntry_Sheet1.Cells.Get(9, 3).CellType = NumberCellType54
        Me.sprEntry_Sheet1.Cells.Get(9, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(9, 3).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(9, 3).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(9, 3).Value = 0.0R
        Me.sprEntry_Sheet1.Cells.Get(9, 4).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(9, 4).Value = "TDS @ Higher Rate"
        Me.sprEntry_Sheet1.Cells.Get(9, 5).BackColor = System.Drawing.Color.White
        ComboBoxCellType9.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType9.Items = New String() {"Yes", "No"}
        Me.sprEntry_Sheet1.Cells.Get(9, 5).CellType = ComboBoxCellType9
        Me.sprEntry_Sheet1.Cells.Get(9, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(9, 5).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(9, 6).Value = "Name of Lender2"
        Me.sprEntry_Sheet1.Cells.Get(9, 7).BackColor = System.Drawing.Color.White
        TextCellType30.MaxLength = 75
        Me.sprEntry_Sheet1.Cells.Get(9, 7).CellType = TextCellType30
        Me.sprEntry_Sheet1.Cells.Get(9, 7).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(9, 7).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(9, 8).Value = "Last Gross Total Income"
        NumberCellType55.DecimalPlaces = 2
        NumberCellType55.MaximumValue = 999999999999.99R
        NumberCellType55.MinimumValue = -9999999999999.0R
        Me.sprEntry_Sheet1.Cells.Get(9, 9).CellType = NumberCellType55
        Me.sprEntry_Sheet1.Cells.Get(9, 9).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(10, 0).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(10, 0).Value = "Curr. Emplr Taxable Amt"
        NumberCellType56.MaximumValue = 99999999999.99R
        NumberCellType56.MinimumValue = -99999999999.99R
        Me.sprEntry_Sheet1.Cells.Get(10, 1).CellType = NumberCellType56
        Me.sprEntry_Sheet1.Cells.Get(10, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(10, 1).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(10, 1).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(10, 1).Value = 0.0R
        Me.sprEntry_Sheet1.Cells.Get(10, 2).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(10, 2).Value = "Rebate u/s 87A *"
        Me.sprEntry_Sheet1.Cells.Get(10, 3).BackColor = System.Drawing.Color.Transparent
        NumberCellType57.MaximumValue = 99999999999.99R
        NumberCellType57.MinimumValue = -99999999999.99R
        Me.sprEntry_Sheet1.Cells.Get(10, 3).CellType = NumberCellType57
        Me.sprEntry_Sheet1.Cells.Get(10, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(10, 3).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(10, 3).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(10, 3).Value = 0.0R
        Me.sprEntry_Sheet1.Cells.Get(10, 4).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(10, 4).Value = "Transaction ID *"
        NumberCellType58.DecimalPlaces = 0
        NumberCellType58.MaximumValue = 10000000000000.0R
        NumberCellType58.MinimumValue = -10000000.0R
        Me.sprEntry_Sheet1.Cells.Get(10, 5).CellType = NumberCellType58
        Me.sprEntry_Sheet1.Cells.Get(10, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(10, 5).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(10, 5).Locked = True
        TextCellType31.WordWrap = True
        Me.sprEntry_Sheet1.Cells.Get(10, 6).CellType = TextCellType31
        Me.sprEntry_Sheet1.Cells.Get(10, 6).Note = "Whether contributions paid by the trustees of an approved superannuation fund"
        Me.sprEntry_Sheet1.Cells.Get(10, 6).RowSpan = 2
        Me.sprEntry_Sheet1.Cells.Get(10, 6).Value = "Contributions paid by trustees of an approved superannuation fund ?"
        Me.sprEntry_Sheet1.Cells.Get(10, 7).BackColor = System.Drawing.Color.White
        ComboBoxCellType10.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType10.Items = New String() {"Y", "N"}
        Me.sprEntry_Sheet1.Cells.Get(10, 7).CellType = ComboBoxCellType10
        Me.sprEntry_Sheet1.Cells.Get(10, 7).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(10, 7).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(10, 7).Note = "Whether contributions paid by the trustees of an approved superannuation fund"
        Me.sprEntry_Sheet1.Cells.Get(10, 7).RowSpan = 2
        Me.sprEntry_Sheet1.Cells.Get(10, 7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprEntry_Sheet1.Cells.Get(10, 8).Value = "SalDetRecNo"
        Me.sprEntry_Sheet1.Cells.Get(10, 9).CellType = TextCellType32
        Me.sprEntry_Sheet1.Cells.Get(10, 9).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(11, 0).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(11, 0).Value = "Prev. Emplr Taxable Amt"
        Me.sprEntry_Sheet1.Cells.Get(11, 1).BackColor = System.Drawing.Color.White
        NumberCellType59.MaximumValue = 99999999999.99R
        NumberCellType59.MinimumValue = -99999999999.99R
        Me.sprEntry_Sheet1.Cells.Get(11, 1).CellType = NumberCellType59
        Me.sprEntry_Sheet1.Cells.Get(11, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(11, 1).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(11, 1).Value = 0.0R
        Me.sprEntry_Sheet1.Cells.Get(11, 2).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(11, 2).Value = "Tax After Rebate"
        Me.sprEntry_Sheet1.Cells.Get(11, 3).BackColor = System.Drawing.Color.Transparent
        NumberCellType60.MaximumValue = 99999999999.99R
        NumberCellType60.MinimumValue = -99999999999.99R
        Me.sprEntry_Sheet1.Cells.Get(11, 3).CellType = NumberCellType60
        Me.sprEntry_Sheet1.Cells.Get(11, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(11, 3).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(11, 3).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(11, 3).Value = 0.0R
        Me.sprEntry_Sheet1.Cells.Get(11, 4).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(11, 4).Value = "Branch *"
        Me.sprEntry_Sheet1.Cells.Get(11, 5).CellType = TextCellType33
        Me.sprEntry_Sheet1.Cells.Get(11, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(11, 5).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(11, 5).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(11, 9).Locked = True
        Me.sprEntry_Sheet1.ColumnHeader.Visible = False
        Me.sprEntry_Sheet1.Columns.Get(0).Locked = True
        Me.sprEntry_Sheet1.Columns.Get(0).Width = 154.0!
        Me.sprEntry_Sheet1.Columns.Get(1).Width = 143.0!
        Me.sprEntry_Sheet1.Columns.Get(2).Locked = True
        Me.sprEntry_Sheet1.Columns.Get(2).Width = 123.0!
        Me.sprEntry_Sheet1.Columns.Get(3).Width = 90.0!
        Me.sprEntry_Sheet1.Columns.Get(4).Locked = True
        Me.sprEntry_Sheet1.Columns.Get(4).Width = 125.0!
        Me.sprEntry_Sheet1.Columns.Get(5).Width = 89.0!
        Me.sprEntry_Sheet1.Columns.Get(6).Locked = True
        Me.sprEntry_Sheet1.Columns.Get(6).Width = 153.0!
        Me.sprEntry_Sheet1.Columns.Get(7).Locked = False
        Me.sprEntry_Sheet1.Columns.Get(7).Width = 97.0!
        Me.sprEntry_Sheet1.Columns.Get(8).Locked = True
        Me.sprEntry_Sheet1.Columns.Get(8).Width = 236.0!
        Me.sprEntry_Sheet1.Columns.Get(9).Width = 95.0!
        Me.sprEntry_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprEntry_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.HorizontalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.Flat, System.Drawing.Color.Transparent)
        Me.sprEntry_Sheet1.LockBackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprEntry_Sheet1.RowHeader.Visible = False
        Me.sprEntry_Sheet1.Rows.Get(0).Height = 23.0!
        Me.sprEntry_Sheet1.Rows.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprEntry_Sheet1.Rows.Get(1).Height = 23.0!
        Me.sprEntry_Sheet1.Rows.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprEntry_Sheet1.Rows.Get(2).Height = 23.0!
        Me.sprEntry_Sheet1.Rows.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprEntry_Sheet1.Rows.Get(3).Height = 23.0!
        Me.sprEntry_Sheet1.Rows.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprEntry_Sheet1.Rows.Get(4).Height = 23.0!
        Me.sprEntry_Sheet1.Rows.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprEntry_Sheet1.Rows.Get(5).Height = 23.0!
        Me.sprEntry_Sheet1.Rows.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprEntry_Sheet1.Rows.Get(6).Height = 23.0!
        Me.sprEntry_Sheet1.Rows.Get(7).Height = 23.0!
        Me.sprEntry_Sheet1.Rows.Get(8).Height = 23.0!
        Me.sprEntry_Sheet1.Rows.Get(9).Height = 23.0!
        Me.sprEntry_Sheet1.Rows.Get(10).Height = 23.0!
        Me.sprEntry_Sheet1.Rows.Get(11).Height = 26.0!
        Me.sprEntry_Sheet1.VerticalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.Flat, System.Drawing.Color.Transparent)
        Me.sprEntry_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'lblDeductorName
        '
        Me.lblDeductorName.AutoSize = True
        Me.lblDeductorName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeductorName.ForeColor = System.Drawing.Color.Purple
        Me.lblDeductorName.Location = New System.Drawing.Point(276, 7)
        Me.lblDeductorName.Name = "lblDeductorName"
        Me.lblDeductorName.Size = New System.Drawing.Size(304, 15)
        Me.lblDeductorName.TabIndex = 23
        Me.lblDeductorName.Text = "Sample Deductor Company"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Purple
        Me.Label5.Location = New System.Drawing.Point(326, 33)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(82, 16)
        Me.Label5.TabIndex = 21
        Me.Label5.Text = "Return Type"
        Me.Label5.Visible = False
        '
        'cboBranch
        '
        Me.cboBranch.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboBranch.FormattingEnabled = True
        Me.cboBranch.Location = New System.Drawing.Point(177, 9)
        Me.cboBranch.Name = "cboBranch"
        Me.cboBranch.Size = New System.Drawing.Size(93, 23)
        Me.cboBranch.TabIndex = 20
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Purple
        Me.Label2.Location = New System.Drawing.Point(121, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 16)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "Branch"
        '
        'lblFY
        '
        Me.lblFY.AutoSize = True
        Me.lblFY.BackColor = System.Drawing.Color.Transparent
        Me.lblFY.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblFY.Location = New System.Drawing.Point(36, 9)
        Me.lblFY.Name = "lblFY"
        Me.lblFY.Size = New System.Drawing.Size(76, 15)
        Me.lblFY.TabIndex = 15
        Me.lblFY.Text = "2014-2015"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Purple
        Me.Label4.Location = New System.Drawing.Point(4, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(35, 15)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "F.Y. "
        '
        'grpSaveTransaction
        '
        Me.grpSaveTransaction.BackgroundImage = CType(resources.GetObject("grpSaveTransaction.BackgroundImage"), System.Drawing.Image)
        Me.grpSaveTransaction.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.grpSaveTransaction.Controls.Add(Me.Label12)
        Me.grpSaveTransaction.Controls.Add(Me.Label13)
        Me.grpSaveTransaction.Controls.Add(Me.txtSave)
        Me.grpSaveTransaction.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpSaveTransaction.Location = New System.Drawing.Point(586, 24)
        Me.grpSaveTransaction.Name = "grpSaveTransaction"
        Me.grpSaveTransaction.Size = New System.Drawing.Size(42, 21)
        Me.grpSaveTransaction.TabIndex = 55
        Me.grpSaveTransaction.TabStop = False
        Me.grpSaveTransaction.Text = "Save Transaction"
        Me.grpSaveTransaction.Visible = False
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(24, 33)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(195, 56)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Do you want to Save the Transaction ? (Y/N)"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(33, 52)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(199, 28)
        Me.Label13.TabIndex = 2
        Me.Label13.Visible = False
        '
        'txtSave
        '
        Me.txtSave.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSave.Location = New System.Drawing.Point(103, 59)
        Me.txtSave.MaxLength = 1
        Me.txtSave.Name = "txtSave"
        Me.txtSave.Size = New System.Drawing.Size(31, 21)
        Me.txtSave.TabIndex = 1
        '
        'UpdatePANVerificationFlagFromDeducteeMasterForWhichFlagIsNToolStripMenuItem
        '
        Me.UpdatePANVerificationFlagFromDeducteeMasterForWhichFlagIsNToolStripMenuItem.Name = "UpdatePANVerificationFlagFromDeducteeMasterForWhichFlagIsNToolStripMenuItem"
        Me.UpdatePANVerificationFlagFromDeducteeMasterForWhichFlagIsNToolStripMenuItem.Size = New System.Drawing.Size(452, 22)
        Me.UpdatePANVerificationFlagFromDeducteeMasterForWhichFlagIsNToolStripMenuItem.Text = "Update PAN Verification Flag from Deductee Master for which Flag is N"
        '
        'frmAnnualSalaryComputation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(992, 713)
        Me.Controls.Add(Me.grpSaveTransaction)
        Me.Controls.Add(Me.Panel1)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmAnnualSalaryComputation"
        Me.Text = "Annual Salary Details"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.sprTransDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStripSalary.ResumeLayout(False)
        CType(Me.sprTransDetails_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        CType(Me.sprEntry, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprEntry_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpSaveTransaction.ResumeLayout(False)
        Me.grpSaveTransaction.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
