<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBankMaster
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
        Dim NumberCellType1 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBankMaster))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.sprBank = New FarPoint.Win.Spread.FpSpread()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeleteRowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PreviewPrintSheetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.sprBank_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        CType(Me.sprBank, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.sprBank_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(269, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(246, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Receiving Bank Master for Challan"
        '
        'sprBank
        '
        Me.sprBank.About = "3.0.2004.2005"
        Me.sprBank.AccessibleDescription = "FpSpread1, Sheet1, Row 0, Column 0, "
        Me.sprBank.BackColor = System.Drawing.Color.Transparent
        Me.sprBank.ContextMenuStrip = Me.ContextMenuStrip1
        Me.sprBank.EditModeReplace = True
        Me.sprBank.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprBank.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprBank.Location = New System.Drawing.Point(14, 47)
        Me.sprBank.Name = "sprBank"
        Me.sprBank.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprBank.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprBank_Sheet1})
        Me.sprBank.Size = New System.Drawing.Size(709, 267)
        Me.sprBank.TabIndex = 1
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprBank.TextTipAppearance = TipAppearance1
        Me.sprBank.VisualStyles = FarPoint.Win.VisualStyles.On
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeleteRowToolStripMenuItem, Me.PreviewPrintSheetToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(184, 48)
        '
        'DeleteRowToolStripMenuItem
        '
        Me.DeleteRowToolStripMenuItem.Name = "DeleteRowToolStripMenuItem"
        Me.DeleteRowToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.DeleteRowToolStripMenuItem.Text = "Delete Row"
        '
        'PreviewPrintSheetToolStripMenuItem
        '
        Me.PreviewPrintSheetToolStripMenuItem.Name = "PreviewPrintSheetToolStripMenuItem"
        Me.PreviewPrintSheetToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.PreviewPrintSheetToolStripMenuItem.Text = "Preview / Print Sheet"
        '
        'sprBank_Sheet1
        '
        Me.sprBank_Sheet1.Reset()
        Me.sprBank_Sheet1.SheetName = "Sheet1"
        Me.sprBank_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        '
        'sprBank_Sheet1
        '
        Me.sprBank_Sheet1.ColumnCount = 5
        Me.sprBank_Sheet1.RowCount = 5
        Me.sprBank_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "ID"
        Me.sprBank_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Bank Branch Name"
        Me.sprBank_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "BSR Code"
        Me.sprBank_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "MICR"
        Me.sprBank_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "IFSC"
        Me.sprBank_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprBank_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprBank_Sheet1.Columns.Get(0).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        NumberCellType1.DecimalPlaces = 0
        NumberCellType1.MaximumValue = 10000000.0R
        NumberCellType1.MinimumValue = -10000000.0R
        Me.sprBank_Sheet1.Columns.Get(0).CellType = NumberCellType1
        Me.sprBank_Sheet1.Columns.Get(0).Label = "ID"
        Me.sprBank_Sheet1.Columns.Get(0).Locked = True
        Me.sprBank_Sheet1.Columns.Get(0).Visible = False
        Me.sprBank_Sheet1.Columns.Get(1).Label = "Bank Branch Name"
        Me.sprBank_Sheet1.Columns.Get(1).Width = 315.0!
        TextCellType1.CharacterSet = FarPoint.Win.Spread.CellType.CharacterSet.Numeric
        TextCellType1.MaxLength = 7
        Me.sprBank_Sheet1.Columns.Get(2).CellType = TextCellType1
        Me.sprBank_Sheet1.Columns.Get(2).Label = "BSR Code"
        Me.sprBank_Sheet1.Columns.Get(2).Width = 96.0!
        TextCellType2.CharacterSet = FarPoint.Win.Spread.CellType.CharacterSet.Numeric
        TextCellType2.MaxLength = 9
        Me.sprBank_Sheet1.Columns.Get(3).CellType = TextCellType2
        Me.sprBank_Sheet1.Columns.Get(3).Label = "MICR"
        Me.sprBank_Sheet1.Columns.Get(3).Width = 104.0!
        TextCellType3.CharacterSet = FarPoint.Win.Spread.CellType.CharacterSet.AlphaNumeric
        TextCellType3.MaxLength = 11
        Me.sprBank_Sheet1.Columns.Get(4).CellType = TextCellType3
        Me.sprBank_Sheet1.Columns.Get(4).Label = "IFSC"
        Me.sprBank_Sheet1.Columns.Get(4).Width = 133.0!
        Me.sprBank_Sheet1.DataAutoCellTypes = False
        Me.sprBank_Sheet1.DataAutoHeadings = False
        Me.sprBank_Sheet1.DataAutoSizeColumns = False
        Me.sprBank_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprBank_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprBank_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprBank_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprBank_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprBank_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprBank_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Transparent
        Me.btnSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Location = New System.Drawing.Point(263, 332)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(89, 28)
        Me.btnSave.TabIndex = 2
        Me.btnSave.Text = "&Save"
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.Transparent
        Me.btnCancel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.Location = New System.Drawing.Point(383, 332)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(89, 28)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'frmBankMaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(732, 374)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.sprBank)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmBankMaster"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Receiving Bank Master for  Challan"
        CType(Me.sprBank, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.sprBank_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents sprBank As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprBank_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DeleteRowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PreviewPrintSheetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
