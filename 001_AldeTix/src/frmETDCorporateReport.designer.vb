<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmETDCorporateReport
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
        Dim TipAppearance3 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim LineBorder1 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.SystemColors.WindowFrame)
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmETDCorporateReport))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnExportTDSExcel = New System.Windows.Forms.Button()
        Me.btnPreview = New System.Windows.Forms.Button()
        Me.lblOldAssesseeNo = New System.Windows.Forms.Label()
        Me.lblAssesseeNo = New System.Windows.Forms.Label()
        Me.cboDeducteeName = New System.Windows.Forms.ComboBox()
        Me.lblDeducteeName = New System.Windows.Forms.Label()
        Me.cboReportType = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cboReportOption = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboQuarter = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblFY = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblDeductorName = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.sprReport = New FarPoint.Win.Spread.FpSpread()
        Me.sprReport_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.sprReport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprReport_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Controls.Add(Me.btnExportTDSExcel)
        Me.Panel1.Controls.Add(Me.btnPreview)
        Me.Panel1.Controls.Add(Me.lblOldAssesseeNo)
        Me.Panel1.Controls.Add(Me.lblAssesseeNo)
        Me.Panel1.Controls.Add(Me.cboDeducteeName)
        Me.Panel1.Controls.Add(Me.lblDeducteeName)
        Me.Panel1.Controls.Add(Me.cboReportType)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.cboReportOption)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.cboQuarter)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.lblFY)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.lblDeductorName)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1312, 81)
        Me.Panel1.TabIndex = 0
        '
        'btnClose
        '
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.Location = New System.Drawing.Point(1236, 6)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(68, 30)
        Me.btnClose.TabIndex = 33
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnExportTDSExcel
        '
        Me.btnExportTDSExcel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnExportTDSExcel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExportTDSExcel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExportTDSExcel.Location = New System.Drawing.Point(1104, 6)
        Me.btnExportTDSExcel.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnExportTDSExcel.Name = "btnExportTDSExcel"
        Me.btnExportTDSExcel.Size = New System.Drawing.Size(127, 30)
        Me.btnExportTDSExcel.TabIndex = 32
        Me.btnExportTDSExcel.Text = "&Export to Excel"
        Me.btnExportTDSExcel.UseVisualStyleBackColor = True
        '
        'btnPreview
        '
        Me.btnPreview.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPreview.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPreview.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPreview.Location = New System.Drawing.Point(987, 6)
        Me.btnPreview.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(112, 30)
        Me.btnPreview.TabIndex = 31
        Me.btnPreview.Text = "Pre&view/Print"
        Me.btnPreview.UseVisualStyleBackColor = True
        '
        'lblOldAssesseeNo
        '
        Me.lblOldAssesseeNo.AutoSize = True
        Me.lblOldAssesseeNo.Location = New System.Drawing.Point(85, 31)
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
        Me.lblAssesseeNo.Location = New System.Drawing.Point(16, 31)
        Me.lblAssesseeNo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAssesseeNo.Name = "lblAssesseeNo"
        Me.lblAssesseeNo.Size = New System.Drawing.Size(35, 17)
        Me.lblAssesseeNo.TabIndex = 29
        Me.lblAssesseeNo.Text = "ANo"
        Me.lblAssesseeNo.Visible = False
        '
        'cboDeducteeName
        '
        Me.cboDeducteeName.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboDeducteeName.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboDeducteeName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDeducteeName.DropDownWidth = 400
        Me.cboDeducteeName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDeducteeName.FormattingEnabled = True
        Me.cboDeducteeName.Items.AddRange(New Object() {"Challan Summary Report", "Challan Details Report", "TDS Summary Partywise", "Annual Salary TDS"})
        Me.cboDeducteeName.Location = New System.Drawing.Point(1057, 47)
        Me.cboDeducteeName.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboDeducteeName.Name = "cboDeducteeName"
        Me.cboDeducteeName.Size = New System.Drawing.Size(249, 26)
        Me.cboDeducteeName.TabIndex = 21
        Me.cboDeducteeName.Visible = False
        '
        'lblDeducteeName
        '
        Me.lblDeducteeName.AutoSize = True
        Me.lblDeducteeName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeducteeName.ForeColor = System.Drawing.Color.Purple
        Me.lblDeducteeName.Location = New System.Drawing.Point(903, 50)
        Me.lblDeducteeName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDeducteeName.Name = "lblDeducteeName"
        Me.lblDeducteeName.Size = New System.Drawing.Size(128, 18)
        Me.lblDeducteeName.TabIndex = 20
        Me.lblDeducteeName.Text = "Deductee Name"
        Me.lblDeducteeName.Visible = False
        '
        'cboReportType
        '
        Me.cboReportType.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboReportType.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboReportType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReportType.DropDownWidth = 400
        Me.cboReportType.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboReportType.FormattingEnabled = True
        Me.cboReportType.Items.AddRange(New Object() {"Challan Summary Report", "Challan Details Report", "TDS Summary Partywise"})
        Me.cboReportType.Location = New System.Drawing.Point(739, 47)
        Me.cboReportType.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboReportType.Name = "cboReportType"
        Me.cboReportType.Size = New System.Drawing.Size(156, 26)
        Me.cboReportType.TabIndex = 19
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Purple
        Me.Label6.Location = New System.Drawing.Point(619, 50)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(100, 18)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "Report Type"
        '
        'cboReportOption
        '
        Me.cboReportOption.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboReportOption.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboReportOption.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReportOption.DropDownWidth = 300
        Me.cboReportOption.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboReportOption.FormattingEnabled = True
        Me.cboReportOption.Items.AddRange(New Object() {"Salary TDS", "Non-Salary TDS", "TCS", "TDS (Non-Resident)"})
        Me.cboReportOption.Location = New System.Drawing.Point(448, 47)
        Me.cboReportOption.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboReportOption.Name = "cboReportOption"
        Me.cboReportOption.Size = New System.Drawing.Size(163, 26)
        Me.cboReportOption.TabIndex = 17
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Purple
        Me.Label3.Location = New System.Drawing.Point(312, 47)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(114, 18)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "Report Option"
        '
        'cboQuarter
        '
        Me.cboQuarter.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboQuarter.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboQuarter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboQuarter.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboQuarter.FormattingEnabled = True
        Me.cboQuarter.Items.AddRange(New Object() {"All", "Q1", "Q2", "Q3", "Q4"})
        Me.cboQuarter.Location = New System.Drawing.Point(245, 47)
        Me.cboQuarter.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboQuarter.Name = "cboQuarter"
        Me.cboQuarter.Size = New System.Drawing.Size(57, 26)
        Me.cboQuarter.TabIndex = 15
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Purple
        Me.Label2.Location = New System.Drawing.Point(167, 47)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 18)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "Quarter:"
        '
        'lblFY
        '
        Me.lblFY.AutoSize = True
        Me.lblFY.BackColor = System.Drawing.Color.Transparent
        Me.lblFY.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblFY.Location = New System.Drawing.Point(59, 47)
        Me.lblFY.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblFY.Name = "lblFY"
        Me.lblFY.Size = New System.Drawing.Size(86, 18)
        Me.lblFY.TabIndex = 12
        Me.lblFY.Text = "2014-2015"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Purple
        Me.Label4.Location = New System.Drawing.Point(16, 47)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(43, 18)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "F.Y. "
        '
        'lblDeductorName
        '
        Me.lblDeductorName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeductorName.ForeColor = System.Drawing.Color.Purple
        Me.lblDeductorName.Location = New System.Drawing.Point(347, 10)
        Me.lblDeductorName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDeductorName.Name = "lblDeductorName"
        Me.lblDeductorName.Size = New System.Drawing.Size(571, 25)
        Me.lblDeductorName.TabIndex = 11
        Me.lblDeductorName.Text = "Deductor Name"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Purple
        Me.Label5.Location = New System.Drawing.Point(16, 11)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(303, 20)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Name of Deductor/Employer/Collector :"
        '
        'Panel2
        '
        Me.Panel2.AutoScroll = True
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.sprReport)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 81)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1312, 733)
        Me.Panel2.TabIndex = 1
        '
        'sprReport
        '
        Me.sprReport.About = "3.0.2004.2005"
        Me.sprReport.AccessibleDescription = "sprReport, Sheet1, Row 0, Column 0, "
        Me.sprReport.BackColor = System.Drawing.Color.Transparent
        Me.sprReport.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprReport.Location = New System.Drawing.Point(0, 0)
        Me.sprReport.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.sprReport.Name = "sprReport"
        Me.sprReport.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprReport.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprReport_Sheet1})
        Me.sprReport.Size = New System.Drawing.Size(1312, 733)
        Me.sprReport.TabIndex = 0
        TipAppearance3.BackColor = System.Drawing.SystemColors.Info
        TipAppearance3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance3.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprReport.TextTipAppearance = TipAppearance3
        Me.sprReport.Visible = False
        Me.sprReport.VisualStyles = FarPoint.Win.VisualStyles.Off
        '
        'sprReport_Sheet1
        '
        Me.sprReport_Sheet1.Reset()
        Me.sprReport_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprReport_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprReport_Sheet1.ColumnCount = 1
        Me.sprReport_Sheet1.RowCount = 1
        Me.sprReport_Sheet1.Cells.Get(0, 0).ParseFormatString = "n"
        Me.sprReport_Sheet1.Cells.Get(0, 0).Value = 1
        Me.sprReport_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprReport_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprReport_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprReport_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprReport_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprReport_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprReport_Sheet1.Rows.Get(0).Border = LineBorder1
        Me.sprReport_Sheet1.Rows.Get(0).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.sprReport_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprReport_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprReport_Sheet1.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprReport_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'frmETDCorporateReport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1312, 814)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "frmETDCorporateReport"
        Me.Text = "Report for TDS Computation"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        CType(Me.sprReport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprReport_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lblDeductorName As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblFY As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboDeducteeName As System.Windows.Forms.ComboBox
    Friend WithEvents lblDeducteeName As System.Windows.Forms.Label
    Friend WithEvents cboReportType As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cboReportOption As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboQuarter As System.Windows.Forms.ComboBox
    Friend WithEvents lblOldAssesseeNo As System.Windows.Forms.Label
    Friend WithEvents lblAssesseeNo As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnExportTDSExcel As System.Windows.Forms.Button
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents sprReport As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprReport_Sheet1 As FarPoint.Win.Spread.SheetView
End Class
