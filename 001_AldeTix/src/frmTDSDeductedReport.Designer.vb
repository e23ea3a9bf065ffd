<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTDSDeductedReport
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTDSDeductedReport))
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim NumberCellType1 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType2 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType3 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType4 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType5 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Label1 = New System.Windows.Forms.Label()
        lblEmployerName = New System.Windows.Forms.Label()
        lblFY = New System.Windows.Forms.Label()
        Label2 = New System.Windows.Forms.Label()
        btnExportSal = New System.Windows.Forms.Button()
        btnPreviewSalary = New System.Windows.Forms.Button()
        btnClose = New System.Windows.Forms.Button()
        sprReport = New FarPoint.Win.Spread.FpSpread()
        sprReport_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Panel1 = New System.Windows.Forms.Panel()
        Panel2 = New System.Windows.Forms.Panel()
        CType(sprReport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(sprReport_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Panel1.SuspendLayout()
        Panel2.SuspendLayout()
        SuspendLayout()
        ' 
        ' Label1
        ' 
        Label1.AutoSize = True
        Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CByte(0))
        Label1.Location = New System.Drawing.Point(37, 47)
        Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label1.Name = "Label1"
        Label1.Size = New System.Drawing.Size(128, 18)
        Label1.TabIndex = 0
        Label1.Text = "Employer Name"
        ' 
        ' lblEmployerName
        ' 
        lblEmployerName.AutoSize = True
        lblEmployerName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CByte(0))
        lblEmployerName.Location = New System.Drawing.Point(204, 47)
        lblEmployerName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        lblEmployerName.Name = "lblEmployerName"
        lblEmployerName.Size = New System.Drawing.Size(128, 18)
        lblEmployerName.TabIndex = 1
        lblEmployerName.Text = "Employer Name"
        ' 
        ' lblFY
        ' 
        lblFY.AutoSize = True
        lblFY.BackColor = System.Drawing.Color.Transparent
        lblFY.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CByte(0))
        lblFY.Location = New System.Drawing.Point(204, 11)
        lblFY.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        lblFY.Name = "lblFY"
        lblFY.Size = New System.Drawing.Size(96, 20)
        lblFY.TabIndex = 2
        lblFY.Text = "2014-2015"
        ' 
        ' Label2
        ' 
        Label2.AutoSize = True
        Label2.BackColor = System.Drawing.Color.Transparent
        Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CByte(0))
        Label2.Location = New System.Drawing.Point(37, 11)
        Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label2.Name = "Label2"
        Label2.Size = New System.Drawing.Size(115, 20)
        Label2.TabIndex = 3
        Label2.Text = "Financial Year"
        ' 
        ' btnExportSal
        ' 
        btnExportSal.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        btnExportSal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        btnExportSal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CByte(0))
        btnExportSal.Location = New System.Drawing.Point(590, 4)
        btnExportSal.Margin = New System.Windows.Forms.Padding(4)
        btnExportSal.Name = "btnExportSal"
        btnExportSal.Size = New System.Drawing.Size(133, 33)
        btnExportSal.TabIndex = 5
        btnExportSal.Text = "Export to Excel"
        btnExportSal.UseVisualStyleBackColor = True
        ' 
        ' btnPreviewSalary
        ' 
        btnPreviewSalary.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        btnPreviewSalary.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        btnPreviewSalary.Font = New System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CByte(0))
        btnPreviewSalary.Location = New System.Drawing.Point(468, 4)
        btnPreviewSalary.Margin = New System.Windows.Forms.Padding(4)
        btnPreviewSalary.Name = "btnPreviewSalary"
        btnPreviewSalary.Size = New System.Drawing.Size(121, 33)
        btnPreviewSalary.TabIndex = 4
        btnPreviewSalary.Text = "Preview/Print"
        btnPreviewSalary.UseVisualStyleBackColor = True
        ' 
        ' btnClose
        ' 
        btnClose.BackColor = System.Drawing.Color.Transparent
        btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        btnClose.Image = CType(resources.GetObject("btnClose.Image"), System.Drawing.Image)
        btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        btnClose.Location = New System.Drawing.Point(725, 4)
        btnClose.Margin = New System.Windows.Forms.Padding(4)
        btnClose.Name = "btnClose"
        btnClose.Size = New System.Drawing.Size(105, 33)
        btnClose.TabIndex = 22
        btnClose.Text = "&Close      "
        btnClose.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        btnClose.UseVisualStyleBackColor = False
        ' 
        ' sprReport
        ' 
        sprReport.About = "3.0.2004.2005"
        sprReport.AccessibleDescription = "sprReport, Sheet1, Row 0, Column 0, "
        sprReport.BackColor = System.Drawing.SystemColors.Control
        sprReport.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        sprReport.Dock = System.Windows.Forms.DockStyle.Fill
        sprReport.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        sprReport.Location = New System.Drawing.Point(0, 0)
        sprReport.Margin = New System.Windows.Forms.Padding(4)
        sprReport.Name = "sprReport"
        sprReport.RightToLeft = System.Windows.Forms.RightToLeft.No
        sprReport.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {sprReport_Sheet1})
        sprReport.Size = New System.Drawing.Size(1153, 571)
        sprReport.TabIndex = 23
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CByte(0))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        sprReport.TextTipAppearance = TipAppearance1
        ' 
        ' sprReport_Sheet1
        ' 
        sprReport_Sheet1.Reset()
        sprReport_Sheet1.SheetName = "Sheet1"
        ' Formulas and custom names must be loaded with R1C1 reference style
        sprReport_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        sprReport_Sheet1.ColumnCount = 7
        sprReport_Sheet1.RowCount = 1
        sprReport_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Salary Annexure Row. No"
        sprReport_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "PAN"
        sprReport_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Employee Name"
        sprReport_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Total TDS Deducted by Current Employer Shown in Salary Annexure"
        sprReport_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Actual Total TDS Deducted in All Quarter"
        sprReport_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Total Amount Paid in All Quarter as per TDS Annexure"
        sprReport_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "Total Salary as per Salary Annexure"
        sprReport_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        sprReport_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        sprReport_Sheet1.ColumnHeader.Rows.Get(0).Height = 61F
        sprReport_Sheet1.Columns.Get(0).AllowAutoFilter = True
        sprReport_Sheet1.Columns.Get(0).AllowAutoSort = True
        NumberCellType1.DecimalPlaces = 0
        NumberCellType1.MaximumValue = 100000000000.0R
        NumberCellType1.MinimumValue = 0.0R
        sprReport_Sheet1.Columns.Get(0).CellType = NumberCellType1
        sprReport_Sheet1.Columns.Get(0).Label = "Salary Annexure Row. No"
        sprReport_Sheet1.Columns.Get(0).Width = 134F
        sprReport_Sheet1.Columns.Get(1).AllowAutoFilter = True
        TextCellType1.MaxLength = 10
        sprReport_Sheet1.Columns.Get(1).CellType = TextCellType1
        sprReport_Sheet1.Columns.Get(1).Label = "PAN"
        sprReport_Sheet1.Columns.Get(1).Width = 114F
        TextCellType2.MaxLength = 100
        sprReport_Sheet1.Columns.Get(2).CellType = TextCellType2
        sprReport_Sheet1.Columns.Get(2).Label = "Employee Name"
        sprReport_Sheet1.Columns.Get(2).Width = 237F
        NumberCellType2.DecimalPlaces = 2
        NumberCellType2.MaximumValue = 99999999999.99R
        NumberCellType2.MinimumValue = -99999999999.99R
        sprReport_Sheet1.Columns.Get(3).CellType = NumberCellType2
        sprReport_Sheet1.Columns.Get(3).Label = "Total TDS Deducted by Current Employer Shown in Salary Annexure"
        sprReport_Sheet1.Columns.Get(3).Width = 236F
        NumberCellType3.DecimalPlaces = 2
        NumberCellType3.MaximumValue = 999999999999.99R
        NumberCellType3.MinimumValue = -999999999999.99R
        sprReport_Sheet1.Columns.Get(4).CellType = NumberCellType3
        sprReport_Sheet1.Columns.Get(4).Label = "Actual Total TDS Deducted in All Quarter"
        sprReport_Sheet1.Columns.Get(4).VisualStyles = FarPoint.Win.VisualStyles.On
        sprReport_Sheet1.Columns.Get(4).Width = 137F
        NumberCellType4.DecimalPlaces = 2
        NumberCellType4.MaximumValue = 99999999999.99R
        NumberCellType4.MinimumValue = -999999999.99R
        sprReport_Sheet1.Columns.Get(5).CellType = NumberCellType4
        sprReport_Sheet1.Columns.Get(5).Label = "Total Amount Paid in All Quarter as per TDS Annexure"
        sprReport_Sheet1.Columns.Get(5).Width = 188F
        NumberCellType5.DecimalPlaces = 2
        NumberCellType5.MaximumValue = 99999999999999.99R
        NumberCellType5.MinimumValue = -99999999999999.99R
        sprReport_Sheet1.Columns.Get(6).CellType = NumberCellType5
        sprReport_Sheet1.Columns.Get(6).Label = "Total Salary as per Salary Annexure"
        sprReport_Sheet1.Columns.Get(6).Width = 162F
        sprReport_Sheet1.DataAutoCellTypes = False
        sprReport_Sheet1.DataAutoHeadings = False
        sprReport_Sheet1.DataAutoSizeColumns = False
        sprReport_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        sprReport_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
        CType(sprReport_Sheet1.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = False
        sprReport_Sheet1.RowHeader.Columns.Get(0).AllowAutoSort = True
        sprReport_Sheet1.RowHeader.Columns.Get(0).Width = 51F
        sprReport_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        sprReport_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        sprReport_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        sprReport_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        sprReport_Sheet1.VisualStyles = FarPoint.Win.VisualStyles.On
        sprReport_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        ' 
        ' Panel1
        ' 
        Panel1.Controls.Add(btnExportSal)
        Panel1.Controls.Add(Label1)
        Panel1.Controls.Add(btnClose)
        Panel1.Controls.Add(lblEmployerName)
        Panel1.Controls.Add(lblFY)
        Panel1.Controls.Add(btnPreviewSalary)
        Panel1.Controls.Add(Label2)
        Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Panel1.Location = New System.Drawing.Point(0, 0)
        Panel1.Name = "Panel1"
        Panel1.Size = New System.Drawing.Size(1153, 100)
        Panel1.TabIndex = 24
        ' 
        ' Panel2
        ' 
        Panel2.Controls.Add(sprReport)
        Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Panel2.Location = New System.Drawing.Point(0, 100)
        Panel2.Name = "Panel2"
        Panel2.Size = New System.Drawing.Size(1153, 571)
        Panel2.TabIndex = 25
        ' 
        ' frmTDSDeductedReport
        ' 
        AutoScaleDimensions = New System.Drawing.SizeF(8F, 16F)
        AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        AutoScroll = True
        ClientSize = New System.Drawing.Size(1153, 671)
        Controls.Add(Panel2)
        Controls.Add(Panel1)
        Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Margin = New System.Windows.Forms.Padding(4)
        Name = "frmTDSDeductedReport"
        Text = "Form 24Q - TDS Deducted Report"
        CType(sprReport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(sprReport_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Panel1.ResumeLayout(False)
        Panel1.PerformLayout()
        Panel2.ResumeLayout(False)
        ResumeLayout(False)
    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblEmployerName As System.Windows.Forms.Label
    Friend WithEvents lblFY As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnExportSal As System.Windows.Forms.Button
    Friend WithEvents btnPreviewSalary As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button

    Friend WithEvents sprReport As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprReport_Sheet1 As FarPoint.Win.Spread.SheetView

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
End Class
