<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddAssesseeToTaxProIT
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
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim CheckBoxCellType1 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAddAssesseeToTaxProIT))
        Me.sprAssessee = New FarPoint.Win.Spread.FpSpread()
        Me.sprAssessee_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.chkSelectAll = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnAddAssesseeToTaxProIT = New System.Windows.Forms.Button()
        Me.lblAdded = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblAlreadyPresent = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        CType(Me.sprAssessee, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprAssessee_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'sprAssessee
        '
        Me.sprAssessee.About = "3.0.2004.2005"
        Me.sprAssessee.AccessibleDescription = "sprAssessee, Sheet1, Row 0, Column 0, "
        Me.sprAssessee.BackColor = System.Drawing.Color.Transparent
        Me.sprAssessee.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        Me.sprAssessee.Location = New System.Drawing.Point(12, 54)
        Me.sprAssessee.Name = "sprAssessee"
        Me.sprAssessee.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprAssessee.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprAssessee_Sheet1})
        Me.sprAssessee.Size = New System.Drawing.Size(648, 277)
        Me.sprAssessee.TabIndex = 0
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprAssessee.TextTipAppearance = TipAppearance1
        Me.sprAssessee.VisualStyles = FarPoint.Win.VisualStyles.[On]
        '
        'sprAssessee_Sheet1
        '
        Me.sprAssessee_Sheet1.Reset()
        Me.sprAssessee_Sheet1.SheetName = "Sheet1"
        'Formulas and custom names must be loaded with R1C1 reference style
        Me.sprAssessee_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprAssessee_Sheet1.ColumnCount = 5
        Me.sprAssessee_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Assessee No"
        Me.sprAssessee_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Select"
        Me.sprAssessee_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Assessee Name"
        Me.sprAssessee_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "PAN"
        Me.sprAssessee_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "TAN"
        Me.sprAssessee_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprAssessee_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprAssessee_Sheet1.ColumnHeader.Rows.Get(0).Height = 26.0!
        Me.sprAssessee_Sheet1.Columns.Get(0).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprAssessee_Sheet1.Columns.Get(0).Label = "Assessee No"
        Me.sprAssessee_Sheet1.Columns.Get(0).Locked = True
        Me.sprAssessee_Sheet1.Columns.Get(0).Visible = False
        Me.sprAssessee_Sheet1.Columns.Get(0).Width = 78.0!
        Me.sprAssessee_Sheet1.Columns.Get(1).CellType = CheckBoxCellType1
        Me.sprAssessee_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprAssessee_Sheet1.Columns.Get(1).Label = "Select"
        Me.sprAssessee_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprAssessee_Sheet1.Columns.Get(1).Width = 45.0!
        Me.sprAssessee_Sheet1.Columns.Get(2).AllowAutoFilter = True
        Me.sprAssessee_Sheet1.Columns.Get(2).AllowAutoSort = True
        Me.sprAssessee_Sheet1.Columns.Get(2).Label = "Assessee Name"
        Me.sprAssessee_Sheet1.Columns.Get(2).Width = 345.0!
        Me.sprAssessee_Sheet1.Columns.Get(3).AllowAutoFilter = True
        Me.sprAssessee_Sheet1.Columns.Get(3).AllowAutoSort = True
        Me.sprAssessee_Sheet1.Columns.Get(3).Label = "PAN"
        Me.sprAssessee_Sheet1.Columns.Get(3).Width = 100.0!
        Me.sprAssessee_Sheet1.Columns.Get(4).AllowAutoFilter = True
        Me.sprAssessee_Sheet1.Columns.Get(4).AllowAutoSort = True
        Me.sprAssessee_Sheet1.Columns.Get(4).Label = "TAN"
        Me.sprAssessee_Sheet1.Columns.Get(4).Width = 98.0!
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
        'chkSelectAll
        '
        Me.chkSelectAll.AutoSize = True
        Me.chkSelectAll.Location = New System.Drawing.Point(11, 34)
        Me.chkSelectAll.Name = "chkSelectAll"
        Me.chkSelectAll.Size = New System.Drawing.Size(70, 17)
        Me.chkSelectAll.TabIndex = 1
        Me.chkSelectAll.Text = "Select All"
        Me.chkSelectAll.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(256, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(215, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Add Selected Assessee to TaxPro IT"
        '
        'btnAddAssesseeToTaxProIT
        '
        Me.btnAddAssesseeToTaxProIT.Location = New System.Drawing.Point(128, 343)
        Me.btnAddAssesseeToTaxProIT.Name = "btnAddAssesseeToTaxProIT"
        Me.btnAddAssesseeToTaxProIT.Size = New System.Drawing.Size(152, 27)
        Me.btnAddAssesseeToTaxProIT.TabIndex = 3
        Me.btnAddAssesseeToTaxProIT.Text = "Add Assessee To TaxPro IT"
        Me.btnAddAssesseeToTaxProIT.UseVisualStyleBackColor = True
        '
        'lblAdded
        '
        Me.lblAdded.BackColor = System.Drawing.Color.PaleGreen
        Me.lblAdded.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAdded.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblAdded.Location = New System.Drawing.Point(98, 34)
        Me.lblAdded.Name = "lblAdded"
        Me.lblAdded.Size = New System.Drawing.Size(17, 16)
        Me.lblAdded.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(121, 37)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Added"
        '
        'lblAlreadyPresent
        '
        Me.lblAlreadyPresent.BackColor = System.Drawing.Color.LightPink
        Me.lblAlreadyPresent.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAlreadyPresent.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblAlreadyPresent.Location = New System.Drawing.Point(185, 34)
        Me.lblAlreadyPresent.Name = "lblAlreadyPresent"
        Me.lblAlreadyPresent.Size = New System.Drawing.Size(17, 16)
        Me.lblAlreadyPresent.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(208, 37)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(121, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Already Present for PAN"
        '
        'frmAddAssesseeToTaxProIT
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(763, 385)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblAlreadyPresent)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblAdded)
        Me.Controls.Add(Me.btnAddAssesseeToTaxProIT)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.chkSelectAll)
        Me.Controls.Add(Me.sprAssessee)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmAddAssesseeToTaxProIT"
        Me.Text = "Add Assessee To TaxPro IT"
        CType(Me.sprAssessee, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprAssessee_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents sprAssessee As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprAssessee_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents chkSelectAll As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnAddAssesseeToTaxProIT As System.Windows.Forms.Button
    Friend WithEvents lblAdded As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblAlreadyPresent As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
