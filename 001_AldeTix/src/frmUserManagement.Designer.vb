<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUserManagement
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
        Dim ComboBoxCellType1 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType2 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType3 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType4 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType5 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType6 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType7 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType8 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType9 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType10 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType11 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType12 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType13 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType14 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType15 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType16 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType17 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType18 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType19 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType20 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType21 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType22 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType23 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType24 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType25 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType26 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType27 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType28 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType29 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim ButtonCellType1 As FarPoint.Win.Spread.CellType.ButtonCellType = New FarPoint.Win.Spread.CellType.ButtonCellType()
        Dim ComboBoxCellType30 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim TipAppearance3 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim CheckBoxCellType1 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUserManagement))
        Me.grpUserLevel = New System.Windows.Forms.GroupBox()
        Me.lblAssesseeNo = New System.Windows.Forms.Label()
        Me.btnDeleteLevel = New System.Windows.Forms.Button()
        Me.btnSaveLevel = New System.Windows.Forms.Button()
        Me.btnNewLevel = New System.Windows.Forms.Button()
        Me.cboLevel = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.sprLevel = New FarPoint.Win.Spread.FpSpread()
        Me.sprLevel_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.grpUserDetails = New System.Windows.Forms.GroupBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnSaveUserDetails = New System.Windows.Forms.Button()
        Me.sprUser = New FarPoint.Win.Spread.FpSpread()
        Me.sprUser_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.grpGroup = New System.Windows.Forms.GroupBox()
        Me.lblUserName = New System.Windows.Forms.Label()
        Me.btnCloseGroup = New System.Windows.Forms.Button()
        Me.btnSaveGroup = New System.Windows.Forms.Button()
        Me.chkAllGroup = New System.Windows.Forms.CheckBox()
        Me.sprGroup = New FarPoint.Win.Spread.FpSpread()
        Me.sprGroup_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.grpUserLevel.SuspendLayout()
        CType(Me.sprLevel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprLevel_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpUserDetails.SuspendLayout()
        CType(Me.sprUser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprUser_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpGroup.SuspendLayout()
        CType(Me.sprGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprGroup_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpUserLevel
        '
        Me.grpUserLevel.Controls.Add(Me.lblAssesseeNo)
        Me.grpUserLevel.Controls.Add(Me.btnDeleteLevel)
        Me.grpUserLevel.Controls.Add(Me.btnSaveLevel)
        Me.grpUserLevel.Controls.Add(Me.btnNewLevel)
        Me.grpUserLevel.Controls.Add(Me.cboLevel)
        Me.grpUserLevel.Controls.Add(Me.Label1)
        Me.grpUserLevel.Controls.Add(Me.sprLevel)
        Me.grpUserLevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpUserLevel.ForeColor = System.Drawing.Color.Maroon
        Me.grpUserLevel.Location = New System.Drawing.Point(3, 7)
        Me.grpUserLevel.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.grpUserLevel.Name = "grpUserLevel"
        Me.grpUserLevel.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.grpUserLevel.Size = New System.Drawing.Size(541, 791)
        Me.grpUserLevel.TabIndex = 0
        Me.grpUserLevel.TabStop = False
        Me.grpUserLevel.Text = "User Level"
        '
        'lblAssesseeNo
        '
        Me.lblAssesseeNo.AutoSize = True
        Me.lblAssesseeNo.Location = New System.Drawing.Point(496, 22)
        Me.lblAssesseeNo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAssesseeNo.Name = "lblAssesseeNo"
        Me.lblAssesseeNo.Size = New System.Drawing.Size(38, 17)
        Me.lblAssesseeNo.TabIndex = 123
        Me.lblAssesseeNo.Text = "ANo"
        Me.lblAssesseeNo.Visible = False
        '
        'btnDeleteLevel
        '
        Me.btnDeleteLevel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDeleteLevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDeleteLevel.ForeColor = System.Drawing.Color.Black
        Me.btnDeleteLevel.Location = New System.Drawing.Point(389, 17)
        Me.btnDeleteLevel.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnDeleteLevel.Name = "btnDeleteLevel"
        Me.btnDeleteLevel.Size = New System.Drawing.Size(68, 30)
        Me.btnDeleteLevel.TabIndex = 5
        Me.btnDeleteLevel.Text = "&Delete"
        Me.btnDeleteLevel.UseVisualStyleBackColor = True
        '
        'btnSaveLevel
        '
        Me.btnSaveLevel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSaveLevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSaveLevel.ForeColor = System.Drawing.Color.Black
        Me.btnSaveLevel.Location = New System.Drawing.Point(313, 17)
        Me.btnSaveLevel.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnSaveLevel.Name = "btnSaveLevel"
        Me.btnSaveLevel.Size = New System.Drawing.Size(68, 30)
        Me.btnSaveLevel.TabIndex = 4
        Me.btnSaveLevel.Text = "&Save"
        Me.btnSaveLevel.UseVisualStyleBackColor = True
        '
        'btnNewLevel
        '
        Me.btnNewLevel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnNewLevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNewLevel.ForeColor = System.Drawing.Color.Black
        Me.btnNewLevel.Location = New System.Drawing.Point(208, 17)
        Me.btnNewLevel.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnNewLevel.Name = "btnNewLevel"
        Me.btnNewLevel.Size = New System.Drawing.Size(101, 30)
        Me.btnNewLevel.TabIndex = 3
        Me.btnNewLevel.Text = "&New Level"
        Me.btnNewLevel.UseVisualStyleBackColor = True
        '
        'cboLevel
        '
        Me.cboLevel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLevel.FormattingEnabled = True
        Me.cboLevel.Items.AddRange(New Object() {"Admin"})
        Me.cboLevel.Location = New System.Drawing.Point(73, 20)
        Me.cboLevel.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboLevel.Name = "cboLevel"
        Me.cboLevel.Size = New System.Drawing.Size(127, 25)
        Me.cboLevel.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(12, 22)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 17)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Levels"
        '
        'sprLevel
        '
        Me.sprLevel.About = "3.0.2004.2005"
        Me.sprLevel.AccessibleDescription = "sprLevel, Sheet1, Row 0, Column 0, "
        Me.sprLevel.BackColor = System.Drawing.SystemColors.Control
        Me.sprLevel.EditModeReplace = True
        Me.sprLevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprLevel.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprLevel.Location = New System.Drawing.Point(9, 64)
        Me.sprLevel.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.sprLevel.Name = "sprLevel"
        Me.sprLevel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprLevel.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprLevel_Sheet1})
        Me.sprLevel.Size = New System.Drawing.Size(512, 719)
        Me.sprLevel.TabIndex = 0
        TipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprLevel.TextTipAppearance = TipAppearance2
        Me.sprLevel.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprLevel.VisualStyles = FarPoint.Win.VisualStyles.[On]
        '
        'sprLevel_Sheet1
        '
        Me.sprLevel_Sheet1.Reset()
        Me.sprLevel_Sheet1.SheetName = "Sheet1"
        Me.sprLevel_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprLevel_Sheet1.ColumnCount = 3
        Me.sprLevel_Sheet1.RowCount = 27
        Me.sprLevel_Sheet1.Cells.Get(0, 1).Value = "Add Assessee"
        ComboBoxCellType1.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType1.Items = New String() {"Yes", "No"}
        Me.sprLevel_Sheet1.Cells.Get(0, 2).CellType = ComboBoxCellType1
        Me.sprLevel_Sheet1.Cells.Get(1, 1).Value = "Update / Modify Assessee"
        ComboBoxCellType2.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType2.Items = New String() {"Yes", "No"}
        Me.sprLevel_Sheet1.Cells.Get(1, 2).CellType = ComboBoxCellType2
        Me.sprLevel_Sheet1.Cells.Get(2, 1).Value = "Challan(s) / Challan Register"
        ComboBoxCellType3.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType3.Items = New String() {"Yes", "No", "Read Only"}
        Me.sprLevel_Sheet1.Cells.Get(2, 2).CellType = ComboBoxCellType3
        Me.sprLevel_Sheet1.Cells.Get(3, 1).Value = "24Q"
        ComboBoxCellType4.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType4.Items = New String() {"Yes", "No", "Read Only"}
        Me.sprLevel_Sheet1.Cells.Get(3, 2).CellType = ComboBoxCellType4
        Me.sprLevel_Sheet1.Cells.Get(4, 1).Value = "26Q"
        ComboBoxCellType5.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType5.Items = New String() {"Yes", "No", "Read Only"}
        Me.sprLevel_Sheet1.Cells.Get(4, 2).CellType = ComboBoxCellType5
        Me.sprLevel_Sheet1.Cells.Get(5, 1).Value = "27Q"
        ComboBoxCellType6.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType6.Items = New String() {"Yes", "No", "Read Only"}
        Me.sprLevel_Sheet1.Cells.Get(5, 2).CellType = ComboBoxCellType6
        Me.sprLevel_Sheet1.Cells.Get(6, 1).Value = "27EQ"
        ComboBoxCellType7.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType7.Items = New String() {"Yes", "No", "Read Only"}
        Me.sprLevel_Sheet1.Cells.Get(6, 2).CellType = ComboBoxCellType7
        Me.sprLevel_Sheet1.Cells.Get(7, 1).Value = "Short Deduction Register"
        ComboBoxCellType8.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType8.Items = New String() {"Yes", "No", "Read Only"}
        Me.sprLevel_Sheet1.Cells.Get(7, 2).CellType = ComboBoxCellType8
        Me.sprLevel_Sheet1.Cells.Get(8, 1).Value = "Certificate"
        ComboBoxCellType9.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType9.Items = New String() {"Yes", "No", "Read Only"}
        Me.sprLevel_Sheet1.Cells.Get(8, 2).CellType = ComboBoxCellType9
        Me.sprLevel_Sheet1.Cells.Get(9, 1).Value = "PAN Form"
        ComboBoxCellType10.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType10.Items = New String() {"Yes", "No", "Read Only"}
        Me.sprLevel_Sheet1.Cells.Get(9, 2).CellType = ComboBoxCellType10
        Me.sprLevel_Sheet1.Cells.Get(10, 1).Value = "TAN Form"
        ComboBoxCellType11.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType11.Items = New String() {"Yes", "No", "Read Only"}
        Me.sprLevel_Sheet1.Cells.Get(10, 2).CellType = ComboBoxCellType11
        Me.sprLevel_Sheet1.Cells.Get(11, 1).Value = "AIN Application Form"
        ComboBoxCellType12.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType12.Items = New String() {"Yes", "No", "Read Only"}
        Me.sprLevel_Sheet1.Cells.Get(11, 2).CellType = ComboBoxCellType12
        Me.sprLevel_Sheet1.Cells.Get(12, 1).Value = "AIR Return"
        ComboBoxCellType13.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType13.Items = New String() {"Yes", "No", "Read Only"}
        Me.sprLevel_Sheet1.Cells.Get(12, 2).CellType = ComboBoxCellType13
        Me.sprLevel_Sheet1.Cells.Get(13, 1).Value = "Salary Related Form"
        ComboBoxCellType14.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType14.Items = New String() {"Yes", "No", "Read Only"}
        Me.sprLevel_Sheet1.Cells.Get(13, 2).CellType = ComboBoxCellType14
        Me.sprLevel_Sheet1.Cells.Get(14, 1).Value = "User Management"
        ComboBoxCellType15.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType15.Items = New String() {"Yes", "No"}
        Me.sprLevel_Sheet1.Cells.Get(14, 2).CellType = ComboBoxCellType15
        Me.sprLevel_Sheet1.Cells.Get(14, 2).Value = ""
        Me.sprLevel_Sheet1.Cells.Get(15, 1).Value = "Other TDS Form"
        ComboBoxCellType16.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType16.Items = New String() {"Yes", "No", "Read Only"}
        Me.sprLevel_Sheet1.Cells.Get(15, 2).CellType = ComboBoxCellType16
        Me.sprLevel_Sheet1.Cells.Get(16, 1).Value = "Other Form"
        ComboBoxCellType17.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType17.Items = New String() {"Yes", "No", "Read Only"}
        Me.sprLevel_Sheet1.Cells.Get(16, 2).CellType = ComboBoxCellType17
        Me.sprLevel_Sheet1.Cells.Get(17, 1).Value = "Application Setting"
        ComboBoxCellType18.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType18.Items = New String() {"Yes", "No", "Read Only"}
        Me.sprLevel_Sheet1.Cells.Get(17, 2).CellType = ComboBoxCellType18
        Me.sprLevel_Sheet1.Cells.Get(18, 1).Value = "License Product Details"
        ComboBoxCellType19.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType19.Items = New String() {"Yes", "No", "Read Only"}
        Me.sprLevel_Sheet1.Cells.Get(18, 2).CellType = ComboBoxCellType19
        Me.sprLevel_Sheet1.Cells.Get(19, 1).Value = "Import Assessee"
        ComboBoxCellType20.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType20.Items = New String() {"Yes", "No", "Read Only"}
        Me.sprLevel_Sheet1.Cells.Get(19, 2).CellType = ComboBoxCellType20
        Me.sprLevel_Sheet1.Cells.Get(20, 1).Value = "Report"
        ComboBoxCellType21.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType21.Items = New String() {"Yes", "No", "Read Only"}
        Me.sprLevel_Sheet1.Cells.Get(20, 2).CellType = ComboBoxCellType21
        Me.sprLevel_Sheet1.Cells.Get(21, 1).Value = "Backup"
        ComboBoxCellType22.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType22.Items = New String() {"Yes", "No", "Read Only"}
        Me.sprLevel_Sheet1.Cells.Get(21, 2).CellType = ComboBoxCellType22
        Me.sprLevel_Sheet1.Cells.Get(22, 1).Value = "Salary Computation"
        ComboBoxCellType23.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType23.Items = New String() {"Yes", "No", "Read Only"}
        Me.sprLevel_Sheet1.Cells.Get(22, 2).CellType = ComboBoxCellType23
        Me.sprLevel_Sheet1.Cells.Get(23, 1).Value = "Non-Salary Computation"
        ComboBoxCellType24.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType24.Items = New String() {"Yes", "No", "Read Only"}
        Me.sprLevel_Sheet1.Cells.Get(23, 2).CellType = ComboBoxCellType24
        Me.sprLevel_Sheet1.Cells.Get(24, 1).Value = "Non-Residence Computation"
        ComboBoxCellType25.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType25.Items = New String() {"Yes", "No", "Read Only"}
        Me.sprLevel_Sheet1.Cells.Get(24, 2).CellType = ComboBoxCellType25
        Me.sprLevel_Sheet1.Cells.Get(25, 1).Value = "TCS Computation"
        ComboBoxCellType26.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType26.Items = New String() {"Yes", "No", "Read Only"}
        Me.sprLevel_Sheet1.Cells.Get(25, 2).CellType = ComboBoxCellType26
        Me.sprLevel_Sheet1.Cells.Get(26, 1).Value = "Deductee Master"
        ComboBoxCellType27.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType27.Items = New String() {"Yes", "No", "Read Only"}
        Me.sprLevel_Sheet1.Cells.Get(26, 2).CellType = ComboBoxCellType27
        Me.sprLevel_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "ID"
        Me.sprLevel_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Module Name"
        Me.sprLevel_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Permission"
        Me.sprLevel_Sheet1.Columns.Get(0).Label = "ID"
        Me.sprLevel_Sheet1.Columns.Get(0).Locked = True
        Me.sprLevel_Sheet1.Columns.Get(0).Visible = False
        Me.sprLevel_Sheet1.Columns.Get(1).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprLevel_Sheet1.Columns.Get(1).Label = "Module Name"
        Me.sprLevel_Sheet1.Columns.Get(1).Locked = True
        Me.sprLevel_Sheet1.Columns.Get(1).Width = 234.0!
        Me.sprLevel_Sheet1.Columns.Get(2).Label = "Permission"
        Me.sprLevel_Sheet1.Columns.Get(2).Width = 114.0!
        Me.sprLevel_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprLevel_Sheet1.RowHeader.Columns.Get(0).Width = 27.0!
        Me.sprLevel_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'grpUserDetails
        '
        Me.grpUserDetails.Controls.Add(Me.btnClose)
        Me.grpUserDetails.Controls.Add(Me.btnSaveUserDetails)
        Me.grpUserDetails.Controls.Add(Me.sprUser)
        Me.grpUserDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpUserDetails.ForeColor = System.Drawing.Color.Maroon
        Me.grpUserDetails.Location = New System.Drawing.Point(553, 7)
        Me.grpUserDetails.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.grpUserDetails.Name = "grpUserDetails"
        Me.grpUserDetails.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.grpUserDetails.Size = New System.Drawing.Size(743, 377)
        Me.grpUserDetails.TabIndex = 1
        Me.grpUserDetails.TabStop = False
        Me.grpUserDetails.Text = "User Management"
        '
        'btnClose
        '
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.ForeColor = System.Drawing.Color.Black
        Me.btnClose.Location = New System.Drawing.Point(165, 17)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(113, 30)
        Me.btnClose.TabIndex = 6
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnSaveUserDetails
        '
        Me.btnSaveUserDetails.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSaveUserDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSaveUserDetails.ForeColor = System.Drawing.Color.Black
        Me.btnSaveUserDetails.Location = New System.Drawing.Point(8, 17)
        Me.btnSaveUserDetails.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnSaveUserDetails.Name = "btnSaveUserDetails"
        Me.btnSaveUserDetails.Size = New System.Drawing.Size(152, 30)
        Me.btnSaveUserDetails.TabIndex = 5
        Me.btnSaveUserDetails.Text = "Save &User Details"
        Me.btnSaveUserDetails.UseVisualStyleBackColor = True
        '
        'sprUser
        '
        Me.sprUser.About = "3.0.2004.2005"
        Me.sprUser.AccessibleDescription = "sprUser, Sheet1, Row 0, Column 0, "
        Me.sprUser.BackColor = System.Drawing.SystemColors.Control
        Me.sprUser.ContextMenuStrip = Me.ContextMenuStrip1
        Me.sprUser.EditModeReplace = True
        Me.sprUser.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprUser.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprUser.Location = New System.Drawing.Point(8, 62)
        Me.sprUser.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.sprUser.Name = "sprUser"
        Me.sprUser.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprUser.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprUser_Sheet1})
        Me.sprUser.Size = New System.Drawing.Size(717, 298)
        Me.sprUser.TabIndex = 0
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprUser.TextTipAppearance = TipAppearance1
        Me.sprUser.VisualStyles = FarPoint.Win.VisualStyles.[On]
        '
        'sprUser_Sheet1
        '
        Me.sprUser_Sheet1.Reset()
        Me.sprUser_Sheet1.SheetName = "Sheet1"
        Me.sprUser_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprUser_Sheet1.ColumnCount = 7
        Me.sprUser_Sheet1.RowCount = 25
        Me.sprUser_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "ID"
        Me.sprUser_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "User Name"
        Me.sprUser_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Password"
        Me.sprUser_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "User Level"
        Me.sprUser_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Assign Group"
        Me.sprUser_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Assessee Deletion"
        Me.sprUser_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "Deletion Password"
        Me.sprUser_Sheet1.ColumnHeader.Rows.Get(0).Height = 35.0!
        Me.sprUser_Sheet1.Columns.Get(0).Label = "ID"
        Me.sprUser_Sheet1.Columns.Get(0).Visible = False
        Me.sprUser_Sheet1.Columns.Get(1).AllowAutoFilter = True
        Me.sprUser_Sheet1.Columns.Get(1).AllowAutoSort = True
        Me.sprUser_Sheet1.Columns.Get(1).Label = "User Name"
        Me.sprUser_Sheet1.Columns.Get(1).Width = 103.0!
        Me.sprUser_Sheet1.Columns.Get(2).Label = "Password"
        Me.sprUser_Sheet1.Columns.Get(2).Width = 75.0!
        Me.sprUser_Sheet1.Columns.Get(3).AllowAutoFilter = True
        Me.sprUser_Sheet1.Columns.Get(3).AllowAutoSort = True
        Me.sprUser_Sheet1.Columns.Get(3).Label = "User Level"
        Me.sprUser_Sheet1.Columns.Get(3).Width = 82.0!
        ButtonCellType1.ButtonColor2 = System.Drawing.SystemColors.ButtonFace
        ButtonCellType1.Text = "Details"
        Me.sprUser_Sheet1.Columns.Get(4).CellType = ButtonCellType1
        Me.sprUser_Sheet1.Columns.Get(4).Label = "Assign Group"
        ComboBoxCellType30.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType30.Items = New String() {"Yes", "No"}
        Me.sprUser_Sheet1.Columns.Get(5).CellType = ComboBoxCellType30
        Me.sprUser_Sheet1.Columns.Get(5).Label = "Assessee Deletion"
        Me.sprUser_Sheet1.Columns.Get(5).Locked = False
        Me.sprUser_Sheet1.Columns.Get(5).Width = 76.0!
        Me.sprUser_Sheet1.Columns.Get(6).Label = "Deletion Password"
        Me.sprUser_Sheet1.Columns.Get(6).Width = 82.0!
        Me.sprUser_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprUser_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'grpGroup
        '
        Me.grpGroup.Controls.Add(Me.lblUserName)
        Me.grpGroup.Controls.Add(Me.btnCloseGroup)
        Me.grpGroup.Controls.Add(Me.btnSaveGroup)
        Me.grpGroup.Controls.Add(Me.chkAllGroup)
        Me.grpGroup.Controls.Add(Me.sprGroup)
        Me.grpGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpGroup.ForeColor = System.Drawing.Color.Maroon
        Me.grpGroup.Location = New System.Drawing.Point(560, 399)
        Me.grpGroup.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.grpGroup.Name = "grpGroup"
        Me.grpGroup.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.grpGroup.Size = New System.Drawing.Size(735, 347)
        Me.grpGroup.TabIndex = 5
        Me.grpGroup.TabStop = False
        Me.grpGroup.Text = "Group Details"
        Me.grpGroup.Visible = False
        '
        'lblUserName
        '
        Me.lblUserName.Location = New System.Drawing.Point(583, 22)
        Me.lblUserName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblUserName.Name = "lblUserName"
        Me.lblUserName.Size = New System.Drawing.Size(104, 25)
        Me.lblUserName.TabIndex = 124
        Me.lblUserName.Visible = False
        '
        'btnCloseGroup
        '
        Me.btnCloseGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCloseGroup.ForeColor = System.Drawing.Color.Black
        Me.btnCloseGroup.Location = New System.Drawing.Point(420, 11)
        Me.btnCloseGroup.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnCloseGroup.Name = "btnCloseGroup"
        Me.btnCloseGroup.Size = New System.Drawing.Size(109, 34)
        Me.btnCloseGroup.TabIndex = 3
        Me.btnCloseGroup.Text = "Close"
        Me.btnCloseGroup.UseVisualStyleBackColor = True
        '
        'btnSaveGroup
        '
        Me.btnSaveGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSaveGroup.ForeColor = System.Drawing.Color.Black
        Me.btnSaveGroup.Location = New System.Drawing.Point(219, 11)
        Me.btnSaveGroup.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnSaveGroup.Name = "btnSaveGroup"
        Me.btnSaveGroup.Size = New System.Drawing.Size(193, 34)
        Me.btnSaveGroup.TabIndex = 2
        Me.btnSaveGroup.Text = "Save Group Setting"
        Me.btnSaveGroup.UseVisualStyleBackColor = True
        '
        'chkAllGroup
        '
        Me.chkAllGroup.AutoSize = True
        Me.chkAllGroup.Checked = True
        Me.chkAllGroup.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAllGroup.ForeColor = System.Drawing.Color.Black
        Me.chkAllGroup.Location = New System.Drawing.Point(23, 26)
        Me.chkAllGroup.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkAllGroup.Name = "chkAllGroup"
        Me.chkAllGroup.Size = New System.Drawing.Size(106, 21)
        Me.chkAllGroup.TabIndex = 1
        Me.chkAllGroup.Text = "All Groups"
        Me.chkAllGroup.UseVisualStyleBackColor = True
        '
        'sprGroup
        '
        Me.sprGroup.About = "3.0.2004.2005"
        Me.sprGroup.AccessibleDescription = "sprGroup, Sheet1, Row 0, Column 0, "
        Me.sprGroup.BackColor = System.Drawing.SystemColors.Control
        Me.sprGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprGroup.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprGroup.Location = New System.Drawing.Point(19, 60)
        Me.sprGroup.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.sprGroup.Name = "sprGroup"
        Me.sprGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprGroup.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprGroup_Sheet1})
        Me.sprGroup.Size = New System.Drawing.Size(581, 259)
        Me.sprGroup.TabIndex = 0
        TipAppearance3.BackColor = System.Drawing.SystemColors.Info
        TipAppearance3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance3.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprGroup.TextTipAppearance = TipAppearance3
        Me.sprGroup.Visible = False
        Me.sprGroup.VisualStyles = FarPoint.Win.VisualStyles.[On]
        '
        'sprGroup_Sheet1
        '
        Me.sprGroup_Sheet1.Reset()
        Me.sprGroup_Sheet1.SheetName = "Sheet1"
        Me.sprGroup_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprGroup_Sheet1.ColumnCount = 2
        Me.sprGroup_Sheet1.RowCount = 10
        Me.sprGroup_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Select"
        Me.sprGroup_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Group Name"
        Me.sprGroup_Sheet1.ColumnHeader.Rows.Get(0).Height = 25.0!
        Me.sprGroup_Sheet1.Columns.Get(0).CellType = CheckBoxCellType1
        Me.sprGroup_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprGroup_Sheet1.Columns.Get(0).Label = "Select"
        Me.sprGroup_Sheet1.Columns.Get(1).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprGroup_Sheet1.Columns.Get(1).Label = "Group Name"
        Me.sprGroup_Sheet1.Columns.Get(1).Locked = True
        Me.sprGroup_Sheet1.Columns.Get(1).Width = 316.0!
        Me.sprGroup_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprGroup_Sheet1.Rows.Default.Height = 22.0!
        Me.sprGroup_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(152, 28)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(151, 24)
        Me.ToolStripMenuItem1.Text = "Delete row"
        '
        'frmUserManagement
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1312, 814)
        Me.Controls.Add(Me.grpGroup)
        Me.Controls.Add(Me.grpUserDetails)
        Me.Controls.Add(Me.grpUserLevel)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "frmUserManagement"
        Me.Text = "TaxPro e-TDS User Management"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.grpUserLevel.ResumeLayout(False)
        Me.grpUserLevel.PerformLayout()
        CType(Me.sprLevel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprLevel_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpUserDetails.ResumeLayout(False)
        CType(Me.sprUser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprUser_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpGroup.ResumeLayout(False)
        Me.grpGroup.PerformLayout()
        CType(Me.sprGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprGroup_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents grpUserLevel As GroupBox
    Friend WithEvents btnNewLevel As Button
    Friend WithEvents cboLevel As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents sprLevel As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprLevel_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents grpUserDetails As GroupBox
    Friend WithEvents btnDeleteLevel As Button
    Friend WithEvents btnSaveLevel As Button
    Friend WithEvents btnClose As Button
    Friend WithEvents btnSaveUserDetails As Button
    Friend WithEvents sprUser As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprUser_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents grpGroup As GroupBox
    Friend WithEvents btnCloseGroup As Button
    Friend WithEvents btnSaveGroup As Button
    Friend WithEvents chkAllGroup As CheckBox
    Friend WithEvents sprGroup As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprGroup_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents lblAssesseeNo As Label
    Friend WithEvents lblUserName As Label
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents ToolStripMenuItem1 As ToolStripMenuItem
End Class
