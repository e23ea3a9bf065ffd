<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSMSMaster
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
        Dim ComboBoxCellType1 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSMSMaster))
        Me.sprMaster = New FarPoint.Win.Spread.FpSpread
        Me.sprMaster_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblOldAssesseeNo = New System.Windows.Forms.Label
        Me.lblAssesseeNo = New System.Windows.Forms.Label
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        CType(Me.sprMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprMaster_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()

        Me.sprMaster.About = "3.0.2004.2005"
        Me.sprMaster.AccessibleDescription = "sprMaster, Sheet1, Row 0, Column 0, "
        Me.sprMaster.BackColor = System.Drawing.Color.Transparent
        Me.sprMaster.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprMaster.EditModeReplace = True
        Me.sprMaster.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprMaster.Location = New System.Drawing.Point(16, 20)
        Me.sprMaster.Margin = New System.Windows.Forms.Padding(4)
        Me.sprMaster.Name = "sprMaster"
        Me.sprMaster.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprMaster.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprMaster_Sheet1})
        Me.sprMaster.Size = New System.Drawing.Size(859, 322)
        Me.sprMaster.TabIndex = 0
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprMaster.TextTipAppearance = TipAppearance1
        Me.sprMaster.VisualStyles = FarPoint.Win.VisualStyles.On
        '
        'sprMaster_Sheet1
        '
        Me.sprMaster_Sheet1.Reset()
        Me.sprMaster_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprMaster_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprMaster_Sheet1.ColumnCount = 4
        Me.sprMaster_Sheet1.RowCount = 2
        Me.sprMaster_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "ID"
        Me.sprMaster_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Subject / Category"
        Me.sprMaster_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "SMS Text"
        Me.sprMaster_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Template ID"
        Me.sprMaster_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprMaster_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprMaster_Sheet1.ColumnHeader.Rows.Get(0).Height = 48.0!
        Me.sprMaster_Sheet1.Columns.Get(0).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprMaster_Sheet1.Columns.Get(0).Label = "ID"
        Me.sprMaster_Sheet1.Columns.Get(0).Locked = True
        Me.sprMaster_Sheet1.Columns.Get(0).Visible = False
        ComboBoxCellType1.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType1.Editable = True
        ComboBoxCellType1.Items = New String() {"Birthday", "DueDate", "Return File"}
        ComboBoxCellType1.ListWidth = 0
        ComboBoxCellType1.MaxDrop = 10
        Me.sprMaster_Sheet1.Columns.Get(1).CellType = ComboBoxCellType1
        Me.sprMaster_Sheet1.Columns.Get(1).Label = "Subject / Category"
        Me.sprMaster_Sheet1.Columns.Get(1).Width = 108.0!
        TextCellType4.MaxLength = 100000
        TextCellType4.Multiline = True
        TextCellType4.WordWrap = True
        Me.sprMaster_Sheet1.Columns.Get(2).CellType = TextCellType4
        Me.sprMaster_Sheet1.Columns.Get(2).Label = "SMS Text"
        Me.sprMaster_Sheet1.Columns.Get(2).Width = 298.0!
        Me.sprMaster_Sheet1.Columns.Get(3).CellType = TextCellType5
        Me.sprMaster_Sheet1.Columns.Get(3).Label = "Template ID"
        Me.sprMaster_Sheet1.Columns.Get(3).Width = 254.0!
        Me.sprMaster_Sheet1.DataAutoCellTypes = False
        Me.sprMaster_Sheet1.DataAutoHeadings = False
        Me.sprMaster_Sheet1.DataAutoSizeColumns = False
        Me.sprMaster_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprMaster_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprMaster_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprMaster_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprMaster_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprMaster_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprMaster_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblOldAssesseeNo)
        Me.Panel1.Controls.Add(Me.lblAssesseeNo)
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Controls.Add(Me.sprMaster)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(892, 412)
        Me.Panel1.TabIndex = 1
        '
        'lblOldAssesseeNo
        '
        Me.lblOldAssesseeNo.AutoSize = True
        Me.lblOldAssesseeNo.Location = New System.Drawing.Point(405, 0)
        Me.lblOldAssesseeNo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblOldAssesseeNo.Name = "lblOldAssesseeNo"
        Me.lblOldAssesseeNo.Size = New System.Drawing.Size(57, 17)
        Me.lblOldAssesseeNo.TabIndex = 32
        Me.lblOldAssesseeNo.Text = "OldANo"
        Me.lblOldAssesseeNo.Visible = False
        '
        'lblAssesseeNo
        '
        Me.lblAssesseeNo.AutoSize = True
        Me.lblAssesseeNo.Location = New System.Drawing.Point(360, 0)
        Me.lblAssesseeNo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAssesseeNo.Name = "lblAssesseeNo"
        Me.lblAssesseeNo.Size = New System.Drawing.Size(35, 17)
        Me.lblAssesseeNo.TabIndex = 31
        Me.lblAssesseeNo.Text = "ANo"
        Me.lblAssesseeNo.Visible = False
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Location = New System.Drawing.Point(451, 366)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(101, 32)
        Me.btnClose.TabIndex = 2
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Transparent
        Me.btnSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Location = New System.Drawing.Point(328, 366)
        Me.btnSave.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(101, 32)
        Me.btnSave.TabIndex = 1
        Me.btnSave.Text = "&Save"
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'frmSMSMaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(892, 412)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmSMSMaster"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SMS Master"
        CType(Me.sprMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprMaster_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents sprMaster As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprMaster_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents lblOldAssesseeNo As System.Windows.Forms.Label
    Friend WithEvents lblAssesseeNo As System.Windows.Forms.Label
End Class
