<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportMissingAssessee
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
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim CellType2 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImportMissingAssessee))
        Me.btnBrowse = New System.Windows.Forms.Button
        Me.txtDBPath = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboFilter = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.sprAssessee = New FarPoint.Win.Spread.FpSpread
        Me.sprAssessee_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.btnImportData = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.rtfRemark = New System.Windows.Forms.RichTextBox
        Me.cboMinistryName = New System.Windows.Forms.ComboBox
        Me.chkAll = New System.Windows.Forms.CheckBox
        CType(Me.sprAssessee, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprAssessee_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnBrowse
        '
        Me.btnBrowse.BackColor = System.Drawing.Color.Transparent
        Me.btnBrowse.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnBrowse.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrowse.Location = New System.Drawing.Point(615, 1)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(61, 26)
        Me.btnBrowse.TabIndex = 5
        Me.btnBrowse.Text = "Browse..."
        Me.btnBrowse.UseVisualStyleBackColor = False
        '
        'txtDBPath
        '
        Me.txtDBPath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDBPath.Location = New System.Drawing.Point(305, 3)
        Me.txtDBPath.Name = "txtDBPath"
        Me.txtDBPath.Size = New System.Drawing.Size(304, 20)
        Me.txtDBPath.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(28, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(267, 16)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Old TaxPro e-TDS Software Database Path"
        '
        'cboFilter
        '
        Me.cboFilter.FormattingEnabled = True
        Me.cboFilter.Items.AddRange(New Object() {"Missing Assessee"})
        Me.cboFilter.Location = New System.Drawing.Point(82, 33)
        Me.cboFilter.Name = "cboFilter"
        Me.cboFilter.Size = New System.Drawing.Size(222, 21)
        Me.cboFilter.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(28, 34)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(37, 16)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Filter"
        '
        'sprAssessee
        '
        Me.sprAssessee.About = "3.0.2004.2005"
        Me.sprAssessee.AccessibleDescription = "sprAssessee, Sheet1, Row 0, Column 0, "
        Me.sprAssessee.BackColor = System.Drawing.Color.Transparent
        Me.sprAssessee.Location = New System.Drawing.Point(25, 60)
        Me.sprAssessee.Name = "sprAssessee"
        Me.sprAssessee.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprAssessee.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprAssessee_Sheet1})
        Me.sprAssessee.Size = New System.Drawing.Size(565, 262)
        Me.sprAssessee.TabIndex = 8
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprAssessee.TextTipAppearance = TipAppearance1
        '
        'sprAssessee_Sheet1
        '
        Me.sprAssessee_Sheet1.Reset()
        Me.sprAssessee_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprAssessee_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprAssessee_Sheet1.ColumnCount = 3
        Me.sprAssessee_Sheet1.RowCount = 10
        Me.sprAssessee_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "AssesseeNo"
        Me.sprAssessee_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Select"
        Me.sprAssessee_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Name of Assessee"
        Me.sprAssessee_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprAssessee_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprAssessee_Sheet1.Columns.Get(0).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprAssessee_Sheet1.Columns.Get(0).Label = "AssesseeNo"
        Me.sprAssessee_Sheet1.Columns.Get(0).Locked = True
        Me.sprAssessee_Sheet1.Columns.Get(0).Visible = False
        Me.sprAssessee_Sheet1.Columns.Get(0).Width = 84.0!
        Me.sprAssessee_Sheet1.Columns.Get(1).CellType = CellType2
        Me.sprAssessee_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprAssessee_Sheet1.Columns.Get(1).Label = "Select"
        Me.sprAssessee_Sheet1.Columns.Get(2).AllowAutoFilter = True
        Me.sprAssessee_Sheet1.Columns.Get(2).Label = "Name of Assessee"
        Me.sprAssessee_Sheet1.Columns.Get(2).Width = 445.0!
        Me.sprAssessee_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprAssessee_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprAssessee_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprAssessee_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprAssessee_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprAssessee_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprAssessee_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'btnImportData
        '
        Me.btnImportData.BackColor = System.Drawing.Color.Transparent
        Me.btnImportData.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnImportData.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnImportData.Location = New System.Drawing.Point(227, 502)
        Me.btnImportData.Name = "btnImportData"
        Me.btnImportData.Size = New System.Drawing.Size(117, 26)
        Me.btnImportData.TabIndex = 17
        Me.btnImportData.Text = "&Import Data"
        Me.btnImportData.UseVisualStyleBackColor = False
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Location = New System.Drawing.Point(350, 502)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(117, 26)
        Me.btnClose.TabIndex = 18
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(40, 463)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(350, 16)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "5. TDS Return File Details and their Acknowledgement No"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(40, 435)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(124, 16)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "4. Deductee Master"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(40, 409)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(97, 16)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "3. Bank Details"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(40, 384)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(167, 16)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "2. Authorize Person Details"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(40, 356)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(117, 16)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "1. Assessee Index"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(38, 326)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(269, 15)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "Following will be Imported from Old Data"
        '
        'rtfRemark
        '
        Me.rtfRemark.Location = New System.Drawing.Point(692, 506)
        Me.rtfRemark.Name = "rtfRemark"
        Me.rtfRemark.Size = New System.Drawing.Size(39, 16)
        Me.rtfRemark.TabIndex = 19
        Me.rtfRemark.Text = ""
        Me.rtfRemark.Visible = False
        '
        'cboMinistryName
        '
        Me.cboMinistryName.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cboMinistryName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMinistryName.FormattingEnabled = True
        Me.cboMinistryName.Items.AddRange(New Object() {"Agriculture", "Atomic Energy", "Fertilizers", "Chemicals and Petrochemicals", "Civil Aviation and Tourism", "Coal", "Consumer Affairs, Food and Public Distribution", "Commerce and Textiles", "Environment and Forests and Ministry of Earth Science", "External Affairs and Overseas Indian Affairs", "Finance", "Central Board of Direct Taxes", "Central Board of Excise and Customs", "Contoller of Aid Accounts and Audit", "Central Pension Accounting Office", "Food Processing Industries", "Health and Family Welfare", "Home Affairs and Development of North Eastern Region", "Human Resource Development", "Industry", "Information and Broadcasting", "Telecommunication and Information Technology", "Labour", "Law and Justice and Company Affairs", "Personnel, Public Grievances and Pensions", "Petroleum and Natural Gas", "Plannning, Statistics and Programme Implementation", "Power", "New and Renewable Energy", "Rural Development and Panchayati Raj", "Science And Technology", "Space", "Steel", "Mines", "Social Justice and Empowerment", "Tribal Affairs", "D/o Commerce (Supply Division)", "Shipping and Road Transport and Highways", "Urban Development, Urban Employment and Poverty Alleviation", "Water Resources", "President's Secretariat", "Lok Sabha Secretariat", "Rajya Sabha secretariat", "Election Commission", "Ministry of Defence (Controller General of Defence Accounts)", "Ministry of Railways", "Department of Posts", "Department of Telecommunications", " Andaman and Nicobar Islands Administration   ", "Chandigarh Administration", "Dadra and Nagar Haveli", "Goa, Daman and Diu", "Lakshadweep", "Pondicherry Administration", "Pay and Accounts Officers (Audit)", "Ministry of Non-conventional energy sources ", "Government Of NCT of Delhi ", "Others"})
        Me.cboMinistryName.Location = New System.Drawing.Point(663, 458)
        Me.cboMinistryName.Name = "cboMinistryName"
        Me.cboMinistryName.Size = New System.Drawing.Size(32, 21)
        Me.cboMinistryName.TabIndex = 90
        Me.cboMinistryName.Visible = False
        '
        'chkAll
        '
        Me.chkAll.AutoSize = True
        Me.chkAll.Location = New System.Drawing.Point(323, 32)
        Me.chkAll.Name = "chkAll"
        Me.chkAll.Size = New System.Drawing.Size(70, 17)
        Me.chkAll.TabIndex = 91
        Me.chkAll.Text = "Select All"
        Me.chkAll.UseVisualStyleBackColor = True
        '
        'frmImportMissingAssessee
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(792, 553)
        Me.Controls.Add(Me.chkAll)
        Me.Controls.Add(Me.cboMinistryName)
        Me.Controls.Add(Me.rtfRemark)
        Me.Controls.Add(Me.btnImportData)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.sprAssessee)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cboFilter)
        Me.Controls.Add(Me.btnBrowse)
        Me.Controls.Add(Me.txtDBPath)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmImportMissingAssessee"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Import Assessee from old Database"
        CType(Me.sprAssessee, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprAssessee_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents txtDBPath As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboFilter As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents sprAssessee As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprAssessee_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents btnImportData As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents rtfRemark As System.Windows.Forms.RichTextBox
    Friend WithEvents cboMinistryName As System.Windows.Forms.ComboBox
    Friend WithEvents chkAll As System.Windows.Forms.CheckBox
End Class
