<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBulkAssesseeDeletionTool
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
        Dim CheckBoxCellType1 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBulkAssesseeDeletionTool))
        Me.Label1 = New System.Windows.Forms.Label
        Me.sprAssessee = New FarPoint.Win.Spread.FpSpread
        Me.sprAssessee_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.btnDeleteAll = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        CType(Me.sprAssessee, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprAssessee_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(290, 2)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(105, 16)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Assessee List"
        '
        'sprAssessee
        '
        Me.sprAssessee.About = "3.0.2004.2005"
        Me.sprAssessee.AccessibleDescription = "sprAssessee, Sheet1, Row 0, Column 0, "
        Me.sprAssessee.BackColor = System.Drawing.Color.Transparent
        Me.sprAssessee.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAssessee.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        Me.sprAssessee.Location = New System.Drawing.Point(21, 21)
        Me.sprAssessee.Name = "sprAssessee"
        Me.sprAssessee.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprAssessee.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprAssessee_Sheet1})
        Me.sprAssessee.Size = New System.Drawing.Size(652, 352)
        Me.sprAssessee.TabIndex = 2
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprAssessee.TextTipAppearance = TipAppearance1
        Me.sprAssessee.VisualStyles = FarPoint.Win.VisualStyles.On
        Me.sprAssessee_Sheet1.Reset()
        Me.sprAssessee_Sheet1.SheetName = "Sheet1"
        'Formulas and custom names must be loaded with R1C1 reference style
        Me.sprAssessee_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprAssessee_Sheet1.ColumnCount = 3
        Me.sprAssessee_Sheet1.RowCount = 1
        Me.sprAssessee_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "ID"
        Me.sprAssessee_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Mark for Deletion"
        Me.sprAssessee_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Assessee Name"
        Me.sprAssessee_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprAssessee_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprAssessee_Sheet1.ColumnHeader.Rows.Get(0).Height = 22.0!
        Me.sprAssessee_Sheet1.Columns.Get(0).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprAssessee_Sheet1.Columns.Get(0).Label = "ID"
        Me.sprAssessee_Sheet1.Columns.Get(0).Locked = True
        Me.sprAssessee_Sheet1.Columns.Get(0).Visible = False
        Me.sprAssessee_Sheet1.Columns.Get(1).CellType = CheckBoxCellType1
        Me.sprAssessee_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprAssessee_Sheet1.Columns.Get(1).Label = "Mark for Deletion"
        Me.sprAssessee_Sheet1.Columns.Get(1).Width = 120.0!
        Me.sprAssessee_Sheet1.Columns.Get(2).AllowAutoFilter = True
        Me.sprAssessee_Sheet1.Columns.Get(2).Label = "Assessee Name"
        Me.sprAssessee_Sheet1.Columns.Get(2).Width = 455.0!
        Me.sprAssessee_Sheet1.DataAutoCellTypes = False
        Me.sprAssessee_Sheet1.DataAutoHeadings = False
        Me.sprAssessee_Sheet1.DataAutoSizeColumns = False
        Me.sprAssessee_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprAssessee_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprAssessee_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprAssessee_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprAssessee_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprAssessee_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprAssessee_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'btnDeleteAll
        '
        Me.btnDeleteAll.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnDeleteAll.Location = New System.Drawing.Point(133, 379)
        Me.btnDeleteAll.Name = "btnDeleteAll"
        Me.btnDeleteAll.Size = New System.Drawing.Size(240, 26)
        Me.btnDeleteAll.TabIndex = 4
        Me.btnDeleteAll.Text = "Delete All Marked Assessee for Deletion"
        Me.btnDeleteAll.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(389, 379)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(168, 26)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmBulkAssesseeDeletionTool
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(708, 415)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnDeleteAll)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.sprAssessee)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmBulkAssesseeDeletionTool"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Bulk Assessee Deletion Utility"
        CType(Me.sprAssessee, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprAssessee_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents sprAssessee As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprAssessee_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents btnDeleteAll As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
