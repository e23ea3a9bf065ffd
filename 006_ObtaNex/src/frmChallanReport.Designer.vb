<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmChallanReport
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
        Dim NumberCellType2 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType3 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType4 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType5 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim DateTimeCellType3 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmChallanReport))
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.lblDeductorName = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboReturnType = New System.Windows.Forms.ComboBox()
        Me.btnViewData = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboQuater = New System.Windows.Forms.ComboBox()
        Me.cboForm = New System.Windows.Forms.ComboBox()
        Me.cboTY = New System.Windows.Forms.ComboBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.sprChallan = New FarPoint.Win.Spread.FpSpread()
        Me.sprChallan_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.sprChallan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprChallan_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.lblDeductorName)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.cboReturnType)
        Me.Panel1.Controls.Add(Me.btnViewData)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.cboQuater)
        Me.Panel1.Controls.Add(Me.cboForm)
        Me.Panel1.Controls.Add(Me.cboTY)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1261, 127)
        Me.Panel1.TabIndex = 0
        '
        'Button1
        '
        Me.Button1.AutoSize = True
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(1096, 77)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(196, 29)
        Me.Button1.TabIndex = 12
        Me.Button1.Text = "Check Duplicate Challan"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'lblDeductorName
        '
        Me.lblDeductorName.AutoSize = True
        Me.lblDeductorName.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeductorName.ForeColor = System.Drawing.Color.Blue
        Me.lblDeductorName.Location = New System.Drawing.Point(59, 47)
        Me.lblDeductorName.Name = "lblDeductorName"
        Me.lblDeductorName.Size = New System.Drawing.Size(134, 20)
        Me.lblDeductorName.TabIndex = 11
        Me.lblDeductorName.Text = "DeductorName"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.ObtaNex.My.Resources.Resources.images___Copy
        Me.PictureBox1.Location = New System.Drawing.Point(1020, 80)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(34, 28)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 10
        Me.PictureBox1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox1, "Export in Excel")
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(430, 10)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(529, 29)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Utilized and Balance Challan Amount Details"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(262, 85)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(111, 20)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Return Type"
        '
        'cboReturnType
        '
        Me.cboReturnType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboReturnType.FormattingEnabled = True
        Me.cboReturnType.Items.AddRange(New Object() {"Original", "Revised"})
        Me.cboReturnType.Location = New System.Drawing.Point(393, 82)
        Me.cboReturnType.Margin = New System.Windows.Forms.Padding(4)
        Me.cboReturnType.Name = "cboReturnType"
        Me.cboReturnType.Size = New System.Drawing.Size(121, 25)
        Me.cboReturnType.TabIndex = 7
        '
        'btnViewData
        '
        Me.btnViewData.AutoSize = True
        Me.btnViewData.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnViewData.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnViewData.Location = New System.Drawing.Point(954, 80)
        Me.btnViewData.Name = "btnViewData"
        Me.btnViewData.Size = New System.Drawing.Size(50, 29)
        Me.btnViewData.TabIndex = 6
        Me.btnViewData.Text = "Go"
        Me.btnViewData.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(523, 85)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(52, 20)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Form"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(724, 85)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(66, 20)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Quater"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(29, 86)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 20)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "F. Year"
        '
        'cboQuater
        '
        Me.cboQuater.FormattingEnabled = True
        Me.cboQuater.Items.AddRange(New Object() {"Q1", "Q2", "Q3", "Q4"})
        Me.cboQuater.Location = New System.Drawing.Point(816, 82)
        Me.cboQuater.Name = "cboQuater"
        Me.cboQuater.Size = New System.Drawing.Size(121, 24)
        Me.cboQuater.TabIndex = 2
        '
        'cboForm
        '
        Me.cboForm.FormattingEnabled = True
        Me.cboForm.Items.AddRange(New Object() {"24Q", "26Q", "27Q", "27EQ"})
        Me.cboForm.Location = New System.Drawing.Point(594, 82)
        Me.cboForm.Name = "cboForm"
        Me.cboForm.Size = New System.Drawing.Size(121, 24)
        Me.cboForm.TabIndex = 1
        '
        'cboTY
        '
        Me.cboTY.FormattingEnabled = True
        Me.cboTY.Location = New System.Drawing.Point(132, 84)
        Me.cboTY.Name = "cboTY"
        Me.cboTY.Size = New System.Drawing.Size(121, 24)
        Me.cboTY.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.sprChallan)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 127)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1261, 517)
        Me.Panel2.TabIndex = 1
        '
        'sprChallan
        '
        Me.sprChallan.About = "3.0.2004.2005"
        Me.sprChallan.AccessibleDescription = "sprChallan, Sheet1, Row 0, Column 0, "
        Me.sprChallan.BackColor = System.Drawing.Color.Transparent
        Me.sprChallan.ClipboardOptions = FarPoint.Win.Spread.ClipboardOptions.NoHeaders
        Me.sprChallan.Dock = System.Windows.Forms.DockStyle.Top
        Me.sprChallan.EditModeReplace = True
        Me.sprChallan.Location = New System.Drawing.Point(0, 0)
        Me.sprChallan.Margin = New System.Windows.Forms.Padding(4)
        Me.sprChallan.Name = "sprChallan"
        Me.sprChallan.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprChallan.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprChallan_Sheet1})
        Me.sprChallan.Size = New System.Drawing.Size(1261, 509)
        Me.sprChallan.TabIndex = 1
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprChallan.TextTipAppearance = TipAppearance1
        Me.sprChallan.VisualStyles = FarPoint.Win.VisualStyles.Off
        '
        'sprChallan_Sheet1
        '
        Me.sprChallan_Sheet1.Reset()
        Me.sprChallan_Sheet1.SheetName = "Sheet1"
        Me.sprChallan_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprChallan_Sheet1.ColumnCount = 13
        Me.sprChallan_Sheet1.ColumnHeader.RowCount = 2
        Me.sprChallan_Sheet1.RowCount = 5
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Sr.No"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Total Tax"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Total Interest"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Total Fees"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Total Penalty / Others"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Total of Deposit Amount as per Challan/Total Amount adjusted through Book Adjustme" &
    "nt (Total of values in B+C+D+E)"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "Mode of deposit through Challan (C) Book Adjustment (B)"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "BSR Code/ Form 137 Receipt Number"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "Challan Serial No./DDO Serial no. of Form No.137"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "Date of 'Bank Challan / Transfer Voucher' (DDMMYYYY)"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "Minor Head of Challan"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "Amount utilized in TDS/TCS "
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "Balance TDS/TCS  Amount"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(1, 1).Value = "B"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(1, 2).Value = "C"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(1, 3).Value = "D"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(1, 4).Value = "E"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(1, 5).Value = "F"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(1, 6).Value = "G"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(1, 7).Value = "H"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(1, 8).Value = "I"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(1, 9).Value = "J"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(1, 10).Value = "K"
        Me.sprChallan_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprChallan_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprChallan_Sheet1.ColumnHeader.Rows.Get(0).Height = 76.0!
        Me.sprChallan_Sheet1.Columns.Get(0).AllowAutoFilter = True
        Me.sprChallan_Sheet1.Columns.Get(1).AllowAutoFilter = True
        NumberCellType1.DecimalPlaces = 0
        NumberCellType1.MaximumValue = 99999999999999.0R
        NumberCellType1.MinimumValue = 0.0R
        Me.sprChallan_Sheet1.Columns.Get(1).CellType = NumberCellType1
        Me.sprChallan_Sheet1.Columns.Get(1).Width = 85.0!
        Me.sprChallan_Sheet1.Columns.Get(2).AllowAutoFilter = True
        NumberCellType2.DecimalPlaces = 0
        NumberCellType2.MaximumValue = 99999999999999.0R
        NumberCellType2.MinimumValue = 0.0R
        Me.sprChallan_Sheet1.Columns.Get(2).CellType = NumberCellType2
        Me.sprChallan_Sheet1.Columns.Get(2).Width = 100.0!
        Me.sprChallan_Sheet1.Columns.Get(3).AllowAutoFilter = True
        NumberCellType3.DecimalPlaces = 0
        NumberCellType3.MaximumValue = 99999999999999.0R
        NumberCellType3.MinimumValue = 0.0R
        Me.sprChallan_Sheet1.Columns.Get(3).CellType = NumberCellType3
        Me.sprChallan_Sheet1.Columns.Get(3).Width = 110.0!
        Me.sprChallan_Sheet1.Columns.Get(4).AllowAutoFilter = True
        NumberCellType4.DecimalPlaces = 0
        NumberCellType4.MaximumValue = 99999999999999.0R
        NumberCellType4.MinimumValue = 0.0R
        Me.sprChallan_Sheet1.Columns.Get(4).CellType = NumberCellType4
        Me.sprChallan_Sheet1.Columns.Get(4).Width = 141.0!
        Me.sprChallan_Sheet1.Columns.Get(5).AllowAutoFilter = True
        Me.sprChallan_Sheet1.Columns.Get(5).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprChallan_Sheet1.Columns.Get(5).CellType = NumberCellType5
        Me.sprChallan_Sheet1.Columns.Get(5).Locked = True
        Me.sprChallan_Sheet1.Columns.Get(5).Width = 104.0!
        Me.sprChallan_Sheet1.Columns.Get(6).AllowAutoFilter = True
        Me.sprChallan_Sheet1.Columns.Get(6).CellType = TextCellType1
        Me.sprChallan_Sheet1.Columns.Get(6).Width = 110.0!
        Me.sprChallan_Sheet1.Columns.Get(7).AllowAutoFilter = True
        TextCellType2.MaxLength = 7
        Me.sprChallan_Sheet1.Columns.Get(7).CellType = TextCellType2
        Me.sprChallan_Sheet1.Columns.Get(7).Width = 92.0!
        Me.sprChallan_Sheet1.Columns.Get(8).AllowAutoFilter = True
        TextCellType3.CharacterSet = FarPoint.Win.Spread.CellType.CharacterSet.Numeric
        TextCellType3.MaxLength = 5
        Me.sprChallan_Sheet1.Columns.Get(8).CellType = TextCellType3
        Me.sprChallan_Sheet1.Columns.Get(8).Width = 95.0!
        Me.sprChallan_Sheet1.Columns.Get(9).AllowAutoFilter = True
        DateTimeCellType3.Calendar = CType(resources.GetObject("DateTimeCellType3.Calendar"), System.Globalization.Calendar)
        DateTimeCellType3.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType3.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType3.DateDefault = New Date(2014, 5, 23, 15, 35, 57, 0)
        DateTimeCellType3.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType3.EditorValue = FarPoint.Win.Spread.CellType.DateTimeEditorValue.DateTime
        DateTimeCellType3.TimeDefault = New Date(2014, 5, 23, 15, 35, 57, 0)
        DateTimeCellType3.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprChallan_Sheet1.Columns.Get(9).CellType = DateTimeCellType3
        Me.sprChallan_Sheet1.Columns.Get(9).Width = 119.0!
        Me.sprChallan_Sheet1.Columns.Get(10).AllowAutoFilter = True
        Me.sprChallan_Sheet1.Columns.Get(10).CellType = TextCellType4
        Me.sprChallan_Sheet1.Columns.Get(10).Width = 98.0!
        Me.sprChallan_Sheet1.Columns.Get(11).AllowAutoFilter = True
        Me.sprChallan_Sheet1.Columns.Get(11).Width = 100.0!
        Me.sprChallan_Sheet1.Columns.Get(12).AllowAutoFilter = True
        Me.sprChallan_Sheet1.Columns.Get(12).Locked = False
        Me.sprChallan_Sheet1.Columns.Get(12).Width = 107.0!
        Me.sprChallan_Sheet1.DataAutoCellTypes = False
        Me.sprChallan_Sheet1.DataAutoHeadings = False
        Me.sprChallan_Sheet1.DataAutoSizeColumns = False
        Me.sprChallan_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprChallan_Sheet1.LockBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprChallan_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprChallan_Sheet1.RowHeader.Columns.Get(0).Width = 34.0!
        Me.sprChallan_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprChallan_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprChallan_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprChallan_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprChallan_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'frmChallanReport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1261, 644)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmChallanReport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Utilized and Balance Challan Details"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        CType(Me.sprChallan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprChallan_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents btnViewData As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents cboQuater As ComboBox
    Friend WithEvents cboForm As ComboBox
    Friend WithEvents cboTY As ComboBox
    Friend WithEvents sprChallan As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprChallan_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents cboReturnType As ComboBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents lblDeductorName As Label
    Friend WithEvents Button1 As Button
End Class
