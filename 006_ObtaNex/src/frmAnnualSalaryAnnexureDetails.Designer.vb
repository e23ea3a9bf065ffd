<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAnnualSalaryAnnexureDetails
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAnnualSalaryAnnexureDetails))
        Dim TipAppearance4 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType5 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim ButtonCellType3 As FarPoint.Win.Spread.CellType.ButtonCellType = New FarPoint.Win.Spread.CellType.ButtonCellType()
        Dim NumberCellType6 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType7 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim ButtonCellType1 As FarPoint.Win.Spread.CellType.ButtonCellType = New FarPoint.Win.Spread.CellType.ButtonCellType()
        Dim TipAppearance7 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim NumberCellType1 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType11 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType12 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType2 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TipAppearance5 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType8 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType13 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType14 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType15 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType16 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType17 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType18 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType19 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType20 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType9 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType10 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType25 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType26 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType27 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType28 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType29 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim LineBorder1 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.SystemColors.WindowFrame)
        Dim TextCellType21 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType22 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType3 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim ComboBoxCellType1 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType2 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim NumberCellType4 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType8 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType9 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType23 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType24 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Me.lblDeductorName = New System.Windows.Forms.Label()
        Me.lblAssesseeNo = New System.Windows.Forms.Label()
        Me.lblFY = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.lblReturnType = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.sprDetailsSummary = New FarPoint.Win.Spread.FpSpread()
        Me.sprDetailsSummary_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.grpUs10OtherExempt = New System.Windows.Forms.GroupBox()
        Me.lblUnderSection10PAN = New System.Windows.Forms.Label()
        Me.lblAmountInSalaryAnnexure = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lblSalID = New System.Windows.Forms.Label()
        Me.btnCancelUnderSection10 = New System.Windows.Forms.Button()
        Me.btnOkUnderSection10 = New System.Windows.Forms.Button()
        Me.sprOtherExemptUnderSec10 = New FarPoint.Win.Spread.FpSpread()
        Me.sprOtherExemptUnderSec10_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.lblEmpName = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.grpChapVIADetails = New System.Windows.Forms.GroupBox()
        Me.lblChapVIAPAN = New System.Windows.Forms.Label()
        Me.txtTotalChapVIAAnnexure = New System.Windows.Forms.TextBox()
        Me.txtOtherChapVIAAnnexure = New System.Windows.Forms.TextBox()
        Me.txt80CCEAnnexure = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnDeleteChapVIA = New System.Windows.Forms.Button()
        Me.sprChapVIADetails = New FarPoint.Win.Spread.FpSpread()
        Me.ContextMenuChapterVIADetails = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeleteSelectedRowChapterVIADetails = New System.Windows.Forms.ToolStripMenuItem()
        Me.sprChapVIADetails_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.btnCancelChapVIA = New System.Windows.Forms.Button()
        Me.btnSaveChapVIA = New System.Windows.Forms.Button()
        Me.lblChapVIASalaryID = New System.Windows.Forms.Label()
        Me.lblChapVIAEmpName = New System.Windows.Forms.Label()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.txtTotalChapVIA = New System.Windows.Forms.TextBox()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.txtOtherChapVIA = New System.Windows.Forms.TextBox()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.txt80CCE = New System.Windows.Forms.TextBox()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.ContextMenuUnderSection10 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeleteSelectedRowOtherExemptUs10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBox1.SuspendLayout()
        CType(Me.sprDetailsSummary, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprDetailsSummary_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpUs10OtherExempt.SuspendLayout()
        CType(Me.sprOtherExemptUnderSec10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprOtherExemptUnderSec10_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpChapVIADetails.SuspendLayout()
        CType(Me.sprChapVIADetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuChapterVIADetails.SuspendLayout()
        CType(Me.sprChapVIADetails_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuUnderSection10.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblDeductorName
        '
        Me.lblDeductorName.AutoSize = True
        Me.lblDeductorName.BackColor = System.Drawing.Color.Transparent
        Me.lblDeductorName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeductorName.ForeColor = System.Drawing.Color.Purple
        Me.lblDeductorName.Location = New System.Drawing.Point(409, 2)
        Me.lblDeductorName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDeductorName.Name = "lblDeductorName"
        Me.lblDeductorName.Size = New System.Drawing.Size(358, 18)
        Me.lblDeductorName.TabIndex = 49
        Me.lblDeductorName.Text = "Example Deductor Company"
        '
        'lblAssesseeNo
        '
        Me.lblAssesseeNo.AutoSize = True
        Me.lblAssesseeNo.Location = New System.Drawing.Point(895, 5)
        Me.lblAssesseeNo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAssesseeNo.Name = "lblAssesseeNo"
        Me.lblAssesseeNo.Size = New System.Drawing.Size(35, 17)
        Me.lblAssesseeNo.TabIndex = 50
        Me.lblAssesseeNo.Text = "ANo"
        Me.lblAssesseeNo.Visible = False
        '
        'lblFY
        '
        Me.lblFY.AutoSize = True
        Me.lblFY.BackColor = System.Drawing.Color.Transparent
        Me.lblFY.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblFY.Location = New System.Drawing.Point(43, 5)
        Me.lblFY.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblFY.Name = "lblFY"
        Me.lblFY.Size = New System.Drawing.Size(86, 18)
        Me.lblFY.TabIndex = 51
        Me.lblFY.Text = "2014-2015"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Purple
        Me.Label4.Location = New System.Drawing.Point(0, 5)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(43, 18)
        Me.Label4.TabIndex = 52
        Me.Label4.Text = "F.Y. "
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Image = CType(resources.GetObject("btnClose.Image"), System.Drawing.Image)
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClose.Location = New System.Drawing.Point(940, 0)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(88, 31)
        Me.btnClose.TabIndex = 99
        Me.btnClose.Text = "&Close "
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'lblReturnType
        '
        Me.lblReturnType.AutoSize = True
        Me.lblReturnType.BackColor = System.Drawing.Color.Transparent
        Me.lblReturnType.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblReturnType.Location = New System.Drawing.Point(627, 37)
        Me.lblReturnType.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblReturnType.Name = "lblReturnType"
        Me.lblReturnType.Size = New System.Drawing.Size(66, 18)
        Me.lblReturnType.TabIndex = 101
        Me.lblReturnType.Text = "Original"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Purple
        Me.Label5.Location = New System.Drawing.Point(495, 37)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 20)
        Me.Label5.TabIndex = 100
        Me.Label5.Text = "Return Type"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.sprDetailsSummary)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupBox1.Location = New System.Drawing.Point(7, 90)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(1109, 510)
        Me.GroupBox1.TabIndex = 102
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Employees from Annual Salary Annexure"
        '
        'sprDetailsSummary
        '
        Me.sprDetailsSummary.About = "3.0.2004.2005"
        Me.sprDetailsSummary.AccessibleDescription = "sprDetailsSummary, Sheet1, Row 0, Column 0, "
        Me.sprDetailsSummary.BackColor = System.Drawing.SystemColors.Control
        Me.sprDetailsSummary.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprDetailsSummary.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprDetailsSummary.Location = New System.Drawing.Point(8, 28)
        Me.sprDetailsSummary.Margin = New System.Windows.Forms.Padding(4)
        Me.sprDetailsSummary.Name = "sprDetailsSummary"
        Me.sprDetailsSummary.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprDetailsSummary.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprDetailsSummary_Sheet1})
        Me.sprDetailsSummary.Size = New System.Drawing.Size(1039, 474)
        Me.sprDetailsSummary.TabIndex = 1
        TipAppearance4.BackColor = System.Drawing.SystemColors.Info
        TipAppearance4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance4.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprDetailsSummary.TextTipAppearance = TipAppearance4
        Me.sprDetailsSummary.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprDetailsSummary.VisualStyles = FarPoint.Win.VisualStyles.On
        '
        'sprDetailsSummary_Sheet1
        '
        Me.sprDetailsSummary_Sheet1.Reset()
        Me.sprDetailsSummary_Sheet1.SheetName = "Sheet1"
        Me.sprDetailsSummary_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprDetailsSummary_Sheet1.ColumnCount = 9
        Me.sprDetailsSummary_Sheet1.RowCount = 5
        Me.sprDetailsSummary_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "ID"
        Me.sprDetailsSummary_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Employee Name"
        Me.sprDetailsSummary_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "PAN"
        Me.sprDetailsSummary_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Other Exempt u/s 10"
        Me.sprDetailsSummary_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Other Exempt U/s 10 Details"
        Me.sprDetailsSummary_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "80C + 80CCC + 80CCD"
        Me.sprDetailsSummary_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "Other Chap VI-A Amount"
        Me.sprDetailsSummary_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "Total Chapter VI-A Deduction"
        Me.sprDetailsSummary_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "Chapter VI-A Details"
        Me.sprDetailsSummary_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprDetailsSummary_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprDetailsSummary_Sheet1.ColumnHeader.Rows.Get(0).Height = 72.0!
        Me.sprDetailsSummary_Sheet1.Columns.Get(0).Label = "ID"
        Me.sprDetailsSummary_Sheet1.Columns.Get(0).Locked = True
        Me.sprDetailsSummary_Sheet1.Columns.Get(0).Visible = False
        Me.sprDetailsSummary_Sheet1.Columns.Get(0).Width = 52.0!
        Me.sprDetailsSummary_Sheet1.Columns.Get(1).AllowAutoFilter = True
        Me.sprDetailsSummary_Sheet1.Columns.Get(1).CellType = TextCellType6
        Me.sprDetailsSummary_Sheet1.Columns.Get(1).Label = "Employee Name"
        Me.sprDetailsSummary_Sheet1.Columns.Get(1).Locked = True
        Me.sprDetailsSummary_Sheet1.Columns.Get(1).Width = 191.0!
        Me.sprDetailsSummary_Sheet1.Columns.Get(2).AllowAutoFilter = True
        Me.sprDetailsSummary_Sheet1.Columns.Get(2).CellType = TextCellType7
        Me.sprDetailsSummary_Sheet1.Columns.Get(2).Label = "PAN"
        Me.sprDetailsSummary_Sheet1.Columns.Get(2).Locked = True
        Me.sprDetailsSummary_Sheet1.Columns.Get(2).Width = 89.0!
        NumberCellType5.DecimalPlaces = 0
        NumberCellType5.MaximumValue = 1000000000000.0R
        NumberCellType5.MinimumValue = 0.0R
        Me.sprDetailsSummary_Sheet1.Columns.Get(3).CellType = NumberCellType5
        Me.sprDetailsSummary_Sheet1.Columns.Get(3).Label = "Other Exempt u/s 10"
        Me.sprDetailsSummary_Sheet1.Columns.Get(3).Locked = True
        Me.sprDetailsSummary_Sheet1.Columns.Get(3).Width = 67.0!
        ButtonCellType3.ButtonColor2 = System.Drawing.SystemColors.ButtonFace
        ButtonCellType3.Text = "Details"
        Me.sprDetailsSummary_Sheet1.Columns.Get(4).CellType = ButtonCellType3
        Me.sprDetailsSummary_Sheet1.Columns.Get(4).Label = "Other Exempt U/s 10 Details"
        Me.sprDetailsSummary_Sheet1.Columns.Get(4).Width = 72.0!
        NumberCellType6.DecimalPlaces = 0
        NumberCellType6.MaximumValue = 10000000.0R
        NumberCellType6.MinimumValue = 0.0R
        Me.sprDetailsSummary_Sheet1.Columns.Get(5).CellType = NumberCellType6
        Me.sprDetailsSummary_Sheet1.Columns.Get(5).Label = "80C + 80CCC + 80CCD"
        Me.sprDetailsSummary_Sheet1.Columns.Get(5).Locked = True
        Me.sprDetailsSummary_Sheet1.Columns.Get(5).Width = 72.0!
        NumberCellType7.DecimalPlaces = 0
        NumberCellType7.MaximumValue = 100000000.0R
        NumberCellType7.MinimumValue = 0.0R
        Me.sprDetailsSummary_Sheet1.Columns.Get(6).CellType = NumberCellType7
        Me.sprDetailsSummary_Sheet1.Columns.Get(6).Label = "Other Chap VI-A Amount"
        Me.sprDetailsSummary_Sheet1.Columns.Get(6).Locked = True
        Me.sprDetailsSummary_Sheet1.Columns.Get(6).Width = 68.0!
        Me.sprDetailsSummary_Sheet1.Columns.Get(7).Label = "Total Chapter VI-A Deduction"
        Me.sprDetailsSummary_Sheet1.Columns.Get(7).Locked = True
        Me.sprDetailsSummary_Sheet1.Columns.Get(7).Width = 84.0!
        ButtonCellType1.ButtonColor2 = System.Drawing.SystemColors.ButtonFace
        ButtonCellType1.Text = "Details"
        Me.sprDetailsSummary_Sheet1.Columns.Get(8).CellType = ButtonCellType1
        Me.sprDetailsSummary_Sheet1.Columns.Get(8).Label = "Chapter VI-A Details"
        Me.sprDetailsSummary_Sheet1.Columns.Get(8).Width = 71.0!
        Me.sprDetailsSummary_Sheet1.DataAutoCellTypes = False
        Me.sprDetailsSummary_Sheet1.DataAutoHeadings = False
        Me.sprDetailsSummary_Sheet1.DataAutoSizeColumns = False
        Me.sprDetailsSummary_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        CType(Me.sprDetailsSummary_Sheet1.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = True
        Me.sprDetailsSummary_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprDetailsSummary_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprDetailsSummary_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprDetailsSummary_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprDetailsSummary_Sheet1.VisualStyles = FarPoint.Win.VisualStyles.On
        Me.sprDetailsSummary_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'grpUs10OtherExempt
        '
        Me.grpUs10OtherExempt.Controls.Add(Me.lblUnderSection10PAN)
        Me.grpUs10OtherExempt.Controls.Add(Me.lblAmountInSalaryAnnexure)
        Me.grpUs10OtherExempt.Controls.Add(Me.Label1)
        Me.grpUs10OtherExempt.Controls.Add(Me.lblTotal)
        Me.grpUs10OtherExempt.Controls.Add(Me.Label14)
        Me.grpUs10OtherExempt.Controls.Add(Me.lblSalID)
        Me.grpUs10OtherExempt.Controls.Add(Me.btnCancelUnderSection10)
        Me.grpUs10OtherExempt.Controls.Add(Me.btnOkUnderSection10)
        Me.grpUs10OtherExempt.Controls.Add(Me.sprOtherExemptUnderSec10)
        Me.grpUs10OtherExempt.Controls.Add(Me.lblEmpName)
        Me.grpUs10OtherExempt.Controls.Add(Me.Label13)
        Me.grpUs10OtherExempt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpUs10OtherExempt.Location = New System.Drawing.Point(125, 54)
        Me.grpUs10OtherExempt.Margin = New System.Windows.Forms.Padding(4)
        Me.grpUs10OtherExempt.Name = "grpUs10OtherExempt"
        Me.grpUs10OtherExempt.Padding = New System.Windows.Forms.Padding(4)
        Me.grpUs10OtherExempt.Size = New System.Drawing.Size(113, 28)
        Me.grpUs10OtherExempt.TabIndex = 103
        Me.grpUs10OtherExempt.TabStop = False
        Me.grpUs10OtherExempt.Text = "Details of Other Exempt u/s 10"
        Me.grpUs10OtherExempt.Visible = False
        '
        'lblUnderSection10PAN
        '
        Me.lblUnderSection10PAN.AutoSize = True
        Me.lblUnderSection10PAN.Location = New System.Drawing.Point(864, 20)
        Me.lblUnderSection10PAN.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblUnderSection10PAN.Name = "lblUnderSection10PAN"
        Me.lblUnderSection10PAN.Size = New System.Drawing.Size(46, 20)
        Me.lblUnderSection10PAN.TabIndex = 33
        Me.lblUnderSection10PAN.Text = "PAN"
        Me.lblUnderSection10PAN.Visible = False
        '
        'lblAmountInSalaryAnnexure
        '
        Me.lblAmountInSalaryAnnexure.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAmountInSalaryAnnexure.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAmountInSalaryAnnexure.Location = New System.Drawing.Point(457, 282)
        Me.lblAmountInSalaryAnnexure.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAmountInSalaryAnnexure.Name = "lblAmountInSalaryAnnexure"
        Me.lblAmountInSalaryAnnexure.Size = New System.Drawing.Size(117, 28)
        Me.lblAmountInSalaryAnnexure.TabIndex = 32
        Me.lblAmountInSalaryAnnexure.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 287)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(388, 18)
        Me.Label1.TabIndex = 31
        Me.Label1.Text = "Total Other Exempt u/s10 given in Salary Annexure"
        '
        'lblTotal
        '
        Me.lblTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotal.Location = New System.Drawing.Point(681, 282)
        Me.lblTotal.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(130, 28)
        Me.lblTotal.TabIndex = 30
        Me.lblTotal.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(613, 287)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(46, 18)
        Me.Label14.TabIndex = 29
        Me.Label14.Text = "Total"
        '
        'lblSalID
        '
        Me.lblSalID.AutoSize = True
        Me.lblSalID.Location = New System.Drawing.Point(376, 14)
        Me.lblSalID.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSalID.Name = "lblSalID"
        Me.lblSalID.Size = New System.Drawing.Size(51, 20)
        Me.lblSalID.TabIndex = 27
        Me.lblSalID.Text = "SalId"
        Me.lblSalID.Visible = False
        '
        'btnCancelUnderSection10
        '
        Me.btnCancelUnderSection10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancelUnderSection10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelUnderSection10.Location = New System.Drawing.Point(588, 346)
        Me.btnCancelUnderSection10.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCancelUnderSection10.Name = "btnCancelUnderSection10"
        Me.btnCancelUnderSection10.Size = New System.Drawing.Size(145, 33)
        Me.btnCancelUnderSection10.TabIndex = 4
        Me.btnCancelUnderSection10.Text = "&Cancel"
        Me.btnCancelUnderSection10.UseVisualStyleBackColor = True
        '
        'btnOkUnderSection10
        '
        Me.btnOkUnderSection10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOkUnderSection10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOkUnderSection10.Location = New System.Drawing.Point(435, 346)
        Me.btnOkUnderSection10.Margin = New System.Windows.Forms.Padding(4)
        Me.btnOkUnderSection10.Name = "btnOkUnderSection10"
        Me.btnOkUnderSection10.Size = New System.Drawing.Size(145, 33)
        Me.btnOkUnderSection10.TabIndex = 3
        Me.btnOkUnderSection10.Text = "&Ok"
        Me.btnOkUnderSection10.UseVisualStyleBackColor = True
        '
        'sprOtherExemptUnderSec10
        '
        Me.sprOtherExemptUnderSec10.About = "3.0.2004.2005"
        Me.sprOtherExemptUnderSec10.AccessibleDescription = "sprOtherBifurcation, Sheet1, Row 0, Column 0, "
        Me.sprOtherExemptUnderSec10.BackColor = System.Drawing.Color.Transparent
        Me.sprOtherExemptUnderSec10.ClipboardOptions = FarPoint.Win.Spread.ClipboardOptions.NoHeaders
        Me.sprOtherExemptUnderSec10.EditModeReplace = True
        Me.sprOtherExemptUnderSec10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprOtherExemptUnderSec10.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprOtherExemptUnderSec10.Location = New System.Drawing.Point(13, 52)
        Me.sprOtherExemptUnderSec10.Margin = New System.Windows.Forms.Padding(4)
        Me.sprOtherExemptUnderSec10.Name = "sprOtherExemptUnderSec10"
        Me.sprOtherExemptUnderSec10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprOtherExemptUnderSec10.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprOtherExemptUnderSec10_Sheet1})
        Me.sprOtherExemptUnderSec10.Size = New System.Drawing.Size(797, 221)
        Me.sprOtherExemptUnderSec10.TabIndex = 2
        TipAppearance7.BackColor = System.Drawing.SystemColors.Info
        TipAppearance7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance7.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprOtherExemptUnderSec10.TextTipAppearance = TipAppearance7
        Me.sprOtherExemptUnderSec10.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprOtherExemptUnderSec10.VisualStyles = FarPoint.Win.VisualStyles.On
        '
        'sprOtherExemptUnderSec10_Sheet1
        '
        Me.sprOtherExemptUnderSec10_Sheet1.Reset()
        Me.sprOtherExemptUnderSec10_Sheet1.SheetName = "Sheet1"
        Me.sprOtherExemptUnderSec10_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprOtherExemptUnderSec10_Sheet1.ColumnCount = 4
        Me.sprOtherExemptUnderSec10_Sheet1.RowCount = 10
        Me.sprOtherExemptUnderSec10_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "ID"
        Me.sprOtherExemptUnderSec10_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Section / Clause"
        Me.sprOtherExemptUnderSec10_Sheet1.ColumnHeader.Cells.Get(0, 2).RowSpan = 2
        Me.sprOtherExemptUnderSec10_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Description"
        Me.sprOtherExemptUnderSec10_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Amount"
        Me.sprOtherExemptUnderSec10_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprOtherExemptUnderSec10_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprOtherExemptUnderSec10_Sheet1.ColumnHeader.Rows.Get(0).Height = 28.0!
        NumberCellType1.DecimalPlaces = 0
        NumberCellType1.MaximumValue = 10000000.0R
        NumberCellType1.MinimumValue = 0.0R
        Me.sprOtherExemptUnderSec10_Sheet1.Columns.Get(0).CellType = NumberCellType1
        Me.sprOtherExemptUnderSec10_Sheet1.Columns.Get(0).Label = "ID"
        Me.sprOtherExemptUnderSec10_Sheet1.Columns.Get(0).Locked = True
        Me.sprOtherExemptUnderSec10_Sheet1.Columns.Get(0).Visible = False
        Me.sprOtherExemptUnderSec10_Sheet1.Columns.Get(1).CellType = TextCellType11
        Me.sprOtherExemptUnderSec10_Sheet1.Columns.Get(1).Label = "Section / Clause"
        Me.sprOtherExemptUnderSec10_Sheet1.Columns.Get(1).Width = 127.0!
        Me.sprOtherExemptUnderSec10_Sheet1.Columns.Get(2).AllowAutoFilter = True
        Me.sprOtherExemptUnderSec10_Sheet1.Columns.Get(2).CellType = TextCellType12
        Me.sprOtherExemptUnderSec10_Sheet1.Columns.Get(2).Label = "Description"
        Me.sprOtherExemptUnderSec10_Sheet1.Columns.Get(2).Width = 288.0!
        NumberCellType2.DecimalPlaces = 0
        NumberCellType2.MaximumValue = 99999999999999.0R
        NumberCellType2.MinimumValue = -99999999999.0R
        Me.sprOtherExemptUnderSec10_Sheet1.Columns.Get(3).CellType = NumberCellType2
        Me.sprOtherExemptUnderSec10_Sheet1.Columns.Get(3).Label = "Amount"
        Me.sprOtherExemptUnderSec10_Sheet1.Columns.Get(3).Width = 123.0!
        Me.sprOtherExemptUnderSec10_Sheet1.DataAutoCellTypes = False
        Me.sprOtherExemptUnderSec10_Sheet1.DataAutoHeadings = False
        Me.sprOtherExemptUnderSec10_Sheet1.DataAutoSizeColumns = False
        Me.sprOtherExemptUnderSec10_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprOtherExemptUnderSec10_Sheet1.LockBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        CType(Me.sprOtherExemptUnderSec10_Sheet1.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = True
        Me.sprOtherExemptUnderSec10_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprOtherExemptUnderSec10_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprOtherExemptUnderSec10_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprOtherExemptUnderSec10_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprOtherExemptUnderSec10_Sheet1.VisualStyles = FarPoint.Win.VisualStyles.On
        Me.sprOtherExemptUnderSec10_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'lblEmpName
        '
        Me.lblEmpName.AutoSize = True
        Me.lblEmpName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmpName.Location = New System.Drawing.Point(187, 23)
        Me.lblEmpName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblEmpName.Name = "lblEmpName"
        Me.lblEmpName.Size = New System.Drawing.Size(151, 18)
        Me.lblEmpName.TabIndex = 1
        Me.lblEmpName.Text = "Name of Employee"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(13, 23)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(150, 20)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "Name of Employee"
        '
        'grpChapVIADetails
        '
        Me.grpChapVIADetails.Controls.Add(Me.lblChapVIAPAN)
        Me.grpChapVIADetails.Controls.Add(Me.txtTotalChapVIAAnnexure)
        Me.grpChapVIADetails.Controls.Add(Me.txtOtherChapVIAAnnexure)
        Me.grpChapVIADetails.Controls.Add(Me.txt80CCEAnnexure)
        Me.grpChapVIADetails.Controls.Add(Me.Label3)
        Me.grpChapVIADetails.Controls.Add(Me.Label2)
        Me.grpChapVIADetails.Controls.Add(Me.btnDeleteChapVIA)
        Me.grpChapVIADetails.Controls.Add(Me.sprChapVIADetails)
        Me.grpChapVIADetails.Controls.Add(Me.Label91)
        Me.grpChapVIADetails.Controls.Add(Me.btnCancelChapVIA)
        Me.grpChapVIADetails.Controls.Add(Me.btnSaveChapVIA)
        Me.grpChapVIADetails.Controls.Add(Me.lblChapVIASalaryID)
        Me.grpChapVIADetails.Controls.Add(Me.lblChapVIAEmpName)
        Me.grpChapVIADetails.Controls.Add(Me.Label90)
        Me.grpChapVIADetails.Controls.Add(Me.txtTotalChapVIA)
        Me.grpChapVIADetails.Controls.Add(Me.Label89)
        Me.grpChapVIADetails.Controls.Add(Me.txtOtherChapVIA)
        Me.grpChapVIADetails.Controls.Add(Me.Label88)
        Me.grpChapVIADetails.Controls.Add(Me.txt80CCE)
        Me.grpChapVIADetails.Controls.Add(Me.Label79)
        Me.grpChapVIADetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpChapVIADetails.ForeColor = System.Drawing.Color.Maroon
        Me.grpChapVIADetails.Location = New System.Drawing.Point(11, 37)
        Me.grpChapVIADetails.Margin = New System.Windows.Forms.Padding(4)
        Me.grpChapVIADetails.Name = "grpChapVIADetails"
        Me.grpChapVIADetails.Padding = New System.Windows.Forms.Padding(4)
        Me.grpChapVIADetails.Size = New System.Drawing.Size(266, 213)
        Me.grpChapVIADetails.TabIndex = 104
        Me.grpChapVIADetails.TabStop = False
        Me.grpChapVIADetails.Text = "Details of Chapter-VI-A Deductions"
        Me.grpChapVIADetails.Visible = False
        '
        'lblChapVIAPAN
        '
        Me.lblChapVIAPAN.AutoSize = True
        Me.lblChapVIAPAN.Location = New System.Drawing.Point(1029, 17)
        Me.lblChapVIAPAN.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblChapVIAPAN.Name = "lblChapVIAPAN"
        Me.lblChapVIAPAN.Size = New System.Drawing.Size(46, 20)
        Me.lblChapVIAPAN.TabIndex = 23
        Me.lblChapVIAPAN.Text = "PAN"
        Me.lblChapVIAPAN.Visible = False
        '
        'txtTotalChapVIAAnnexure
        '
        Me.txtTotalChapVIAAnnexure.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalChapVIAAnnexure.Location = New System.Drawing.Point(821, 522)
        Me.txtTotalChapVIAAnnexure.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTotalChapVIAAnnexure.Name = "txtTotalChapVIAAnnexure"
        Me.txtTotalChapVIAAnnexure.ReadOnly = True
        Me.txtTotalChapVIAAnnexure.Size = New System.Drawing.Size(148, 23)
        Me.txtTotalChapVIAAnnexure.TabIndex = 22
        Me.txtTotalChapVIAAnnexure.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtOtherChapVIAAnnexure
        '
        Me.txtOtherChapVIAAnnexure.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOtherChapVIAAnnexure.Location = New System.Drawing.Point(821, 496)
        Me.txtOtherChapVIAAnnexure.Margin = New System.Windows.Forms.Padding(4)
        Me.txtOtherChapVIAAnnexure.Name = "txtOtherChapVIAAnnexure"
        Me.txtOtherChapVIAAnnexure.ReadOnly = True
        Me.txtOtherChapVIAAnnexure.Size = New System.Drawing.Size(148, 23)
        Me.txtOtherChapVIAAnnexure.TabIndex = 21
        Me.txtOtherChapVIAAnnexure.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt80CCEAnnexure
        '
        Me.txt80CCEAnnexure.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt80CCEAnnexure.Location = New System.Drawing.Point(821, 470)
        Me.txt80CCEAnnexure.Margin = New System.Windows.Forms.Padding(4)
        Me.txt80CCEAnnexure.Name = "txt80CCEAnnexure"
        Me.txt80CCEAnnexure.ReadOnly = True
        Me.txt80CCEAnnexure.Size = New System.Drawing.Size(148, 23)
        Me.txt80CCEAnnexure.TabIndex = 20
        Me.txt80CCEAnnexure.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(1108, 446)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(95, 17)
        Me.Label3.TabIndex = 19
        Me.Label3.Text = "Above Total"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(817, 446)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(248, 17)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "Amount Enter in Salary Annexure"
        '
        'btnDeleteChapVIA
        '
        Me.btnDeleteChapVIA.Location = New System.Drawing.Point(643, 527)
        Me.btnDeleteChapVIA.Margin = New System.Windows.Forms.Padding(4)
        Me.btnDeleteChapVIA.Name = "btnDeleteChapVIA"
        Me.btnDeleteChapVIA.Size = New System.Drawing.Size(147, 36)
        Me.btnDeleteChapVIA.TabIndex = 17
        Me.btnDeleteChapVIA.Text = "Delete"
        Me.btnDeleteChapVIA.UseVisualStyleBackColor = True
        '
        'sprChapVIADetails
        '
        Me.sprChapVIADetails.About = "3.0.2004.2005"
        Me.sprChapVIADetails.AccessibleDescription = "sprChapVIADetails, Sheet1, Row 0, Column 0, "
        Me.sprChapVIADetails.BackColor = System.Drawing.Color.Transparent
        Me.sprChapVIADetails.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprChapVIADetails.ClipboardOptions = FarPoint.Win.Spread.ClipboardOptions.NoHeaders
        Me.sprChapVIADetails.ContextMenuStrip = Me.ContextMenuChapterVIADetails
        Me.sprChapVIADetails.EditModeReplace = True
        Me.sprChapVIADetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprChapVIADetails.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprChapVIADetails.Location = New System.Drawing.Point(23, 50)
        Me.sprChapVIADetails.Margin = New System.Windows.Forms.Padding(4)
        Me.sprChapVIADetails.Name = "sprChapVIADetails"
        Me.sprChapVIADetails.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprChapVIADetails.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprChapVIADetails_Sheet1})
        Me.sprChapVIADetails.Size = New System.Drawing.Size(1224, 379)
        Me.sprChapVIADetails.TabIndex = 16
        TipAppearance5.BackColor = System.Drawing.SystemColors.Info
        TipAppearance5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance5.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprChapVIADetails.TextTipAppearance = TipAppearance5
        Me.sprChapVIADetails.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprChapVIADetails.VisualStyles = FarPoint.Win.VisualStyles.On
        '
        'ContextMenuChapterVIADetails
        '
        Me.ContextMenuChapterVIADetails.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuChapterVIADetails.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeleteSelectedRowChapterVIADetails})
        Me.ContextMenuChapterVIADetails.Name = "ContextMenuChapterVIADetails"
        Me.ContextMenuChapterVIADetails.Size = New System.Drawing.Size(217, 28)
        '
        'DeleteSelectedRowChapterVIADetails
        '
        Me.DeleteSelectedRowChapterVIADetails.Name = "DeleteSelectedRowChapterVIADetails"
        Me.DeleteSelectedRowChapterVIADetails.Size = New System.Drawing.Size(216, 24)
        Me.DeleteSelectedRowChapterVIADetails.Text = "Delete Selected Row"
        '
        'sprChapVIADetails_Sheet1
        '
        Me.sprChapVIADetails_Sheet1.Reset()
        Me.sprChapVIADetails_Sheet1.SheetName = "Sheet1"
        Me.sprChapVIADetails_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprChapVIADetails_Sheet1.ColumnCount = 6
        Me.sprChapVIADetails_Sheet1.RowCount = 22
        Me.sprChapVIADetails_Sheet1.Cells.Get(0, 1).CellType = TextCellType2
        Me.sprChapVIADetails_Sheet1.Cells.Get(0, 1).Locked = True
        Me.sprChapVIADetails_Sheet1.Cells.Get(0, 1).Value = "80C"
        Me.sprChapVIADetails_Sheet1.Cells.Get(0, 2).CellType = TextCellType3
        Me.sprChapVIADetails_Sheet1.Cells.Get(0, 2).Locked = True
        Me.sprChapVIADetails_Sheet1.Cells.Get(0, 2).Value = "Deduction in respect of life insurance premia, contributions to provident fund etc. un" & _
    "der section 80C"
        Me.sprChapVIADetails_Sheet1.Cells.Get(0, 4).Locked = True
        Me.sprChapVIADetails_Sheet1.Cells.Get(0, 5).Locked = True
        Me.sprChapVIADetails_Sheet1.Cells.Get(1, 1).CellType = TextCellType4
        Me.sprChapVIADetails_Sheet1.Cells.Get(1, 1).Locked = True
        Me.sprChapVIADetails_Sheet1.Cells.Get(1, 1).Value = "80CCC"
        Me.sprChapVIADetails_Sheet1.Cells.Get(1, 2).CellType = TextCellType5
        Me.sprChapVIADetails_Sheet1.Cells.Get(1, 2).Locked = True
        Me.sprChapVIADetails_Sheet1.Cells.Get(1, 2).Value = "Deduction in respect of contribution to certain pension funds under section 80CCC"
        Me.sprChapVIADetails_Sheet1.Cells.Get(1, 4).Locked = True
        Me.sprChapVIADetails_Sheet1.Cells.Get(1, 5).Locked = True
        Me.sprChapVIADetails_Sheet1.Cells.Get(2, 1).CellType = TextCellType8
        Me.sprChapVIADetails_Sheet1.Cells.Get(2, 1).Locked = True
        Me.sprChapVIADetails_Sheet1.Cells.Get(2, 1).Value = "80CCD(1)"
        Me.sprChapVIADetails_Sheet1.Cells.Get(2, 2).CellType = TextCellType13
        Me.sprChapVIADetails_Sheet1.Cells.Get(2, 2).Locked = True
        Me.sprChapVIADetails_Sheet1.Cells.Get(2, 2).Value = "Deduction in respect of contribution by taxpayer to pension scheme under section 80" & _
    "CCD (1)"
        Me.sprChapVIADetails_Sheet1.Cells.Get(2, 4).Locked = True
        Me.sprChapVIADetails_Sheet1.Cells.Get(2, 5).Locked = True
        Me.sprChapVIADetails_Sheet1.Cells.Get(3, 1).CellType = TextCellType14
        Me.sprChapVIADetails_Sheet1.Cells.Get(3, 1).Locked = True
        Me.sprChapVIADetails_Sheet1.Cells.Get(3, 1).Value = "80CCE"
        Me.sprChapVIADetails_Sheet1.Cells.Get(3, 2).CellType = TextCellType15
        Me.sprChapVIADetails_Sheet1.Cells.Get(3, 2).Locked = True
        Me.sprChapVIADetails_Sheet1.Cells.Get(3, 2).Value = "Total deduction under section 80C, 80CCC and 80CCD(1)"
        Me.sprChapVIADetails_Sheet1.Cells.Get(3, 3).Formula = "R[-3]C+R[-2]C+R[-1]C"
        Me.sprChapVIADetails_Sheet1.Cells.Get(3, 3).Locked = True
        Me.sprChapVIADetails_Sheet1.Cells.Get(3, 3).Value = 0.0R
        Me.sprChapVIADetails_Sheet1.Cells.Get(3, 4).Locked = True
        Me.sprChapVIADetails_Sheet1.Cells.Get(3, 5).Formula = "R[-3]C+R[-2]C+R[-1]C"
        Me.sprChapVIADetails_Sheet1.Cells.Get(3, 5).Locked = True
        Me.sprChapVIADetails_Sheet1.Cells.Get(3, 5).Value = 0.0R
        Me.sprChapVIADetails_Sheet1.Cells.Get(4, 1).CellType = TextCellType16
        Me.sprChapVIADetails_Sheet1.Cells.Get(4, 1).Locked = True
        Me.sprChapVIADetails_Sheet1.Cells.Get(4, 1).Value = "80CCD(1B)"
        Me.sprChapVIADetails_Sheet1.Cells.Get(4, 2).CellType = TextCellType17
        Me.sprChapVIADetails_Sheet1.Cells.Get(4, 2).Locked = True
        Me.sprChapVIADetails_Sheet1.Cells.Get(4, 2).Value = "Deductions in respect of amount paid/deposited to notified pension scheme under sect" & _
    "ion 80CCD (1B)"
        Me.sprChapVIADetails_Sheet1.Cells.Get(4, 4).Locked = True
        Me.sprChapVIADetails_Sheet1.Cells.Get(5, 1).CellType = TextCellType18
        Me.sprChapVIADetails_Sheet1.Cells.Get(5, 1).Locked = True
        Me.sprChapVIADetails_Sheet1.Cells.Get(5, 1).Value = "80CCD(2)"
        Me.sprChapVIADetails_Sheet1.Cells.Get(5, 2).CellType = TextCellType19
        Me.sprChapVIADetails_Sheet1.Cells.Get(5, 2).Locked = True
        Me.sprChapVIADetails_Sheet1.Cells.Get(5, 2).Value = "Deduction in respect of contribution by Employer to pension scheme under section 80CC" & _
    "D (2)"
        Me.sprChapVIADetails_Sheet1.Cells.Get(5, 4).Locked = True
        Me.sprChapVIADetails_Sheet1.Cells.Get(6, 1).CellType = TextCellType20
        Me.sprChapVIADetails_Sheet1.Cells.Get(6, 1).Locked = True
        Me.sprChapVIADetails_Sheet1.Cells.Get(6, 1).Value = "80D"
        Me.sprChapVIADetails_Sheet1.Cells.Get(6, 2).CellType = TextCellType1
        Me.sprChapVIADetails_Sheet1.Cells.Get(6, 2).Locked = True
        Me.sprChapVIADetails_Sheet1.Cells.Get(6, 2).Value = "Deduction in respect of health insurance premia under section 80D"
        Me.sprChapVIADetails_Sheet1.Cells.Get(6, 4).Locked = True
        Me.sprChapVIADetails_Sheet1.Cells.Get(7, 1).CellType = TextCellType9
        Me.sprChapVIADetails_Sheet1.Cells.Get(7, 1).Locked = True
        Me.sprChapVIADetails_Sheet1.Cells.Get(7, 1).Value = "80E"
        Me.sprChapVIADetails_Sheet1.Cells.Get(7, 2).CellType = TextCellType10
        Me.sprChapVIADetails_Sheet1.Cells.Get(7, 2).Locked = True
        Me.sprChapVIADetails_Sheet1.Cells.Get(7, 2).Value = "Deduction in respect of interest on loan taken for higher education under section 80E"
        Me.sprChapVIADetails_Sheet1.Cells.Get(7, 4).Locked = True
        Me.sprChapVIADetails_Sheet1.Cells.Get(8, 1).CellType = TextCellType25
        Me.sprChapVIADetails_Sheet1.Cells.Get(8, 1).Locked = True
        Me.sprChapVIADetails_Sheet1.Cells.Get(8, 1).Value = "80G"
        Me.sprChapVIADetails_Sheet1.Cells.Get(8, 2).CellType = TextCellType26
        Me.sprChapVIADetails_Sheet1.Cells.Get(8, 2).Locked = True
        Me.sprChapVIADetails_Sheet1.Cells.Get(8, 2).Value = "Total Deduction in respect of donations to certain funds, charitable institutions, et" & _
    "c. under section 80G"
        Me.sprChapVIADetails_Sheet1.Cells.Get(9, 1).CellType = TextCellType27
        Me.sprChapVIADetails_Sheet1.Cells.Get(9, 1).Locked = True
        Me.sprChapVIADetails_Sheet1.Cells.Get(9, 1).Value = "80TTA"
        Me.sprChapVIADetails_Sheet1.Cells.Get(9, 2).CellType = TextCellType28
        Me.sprChapVIADetails_Sheet1.Cells.Get(9, 2).Locked = True
        Me.sprChapVIADetails_Sheet1.Cells.Get(9, 2).Value = "Deduction in respect of interest on deposits in savings account under section 80TTA"
        Me.sprChapVIADetails_Sheet1.Cells.Get(9, 5).Locked = False
        Me.sprChapVIADetails_Sheet1.Cells.Get(10, 1).CellType = TextCellType29
        Me.sprChapVIADetails_Sheet1.Cells.Get(10, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprChapVIADetails_Sheet1.Cells.Get(10, 1).ForeColor = System.Drawing.Color.Blue
        Me.sprChapVIADetails_Sheet1.Cells.Get(10, 1).Note = "applicable for statements pertaining to FY " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "onwards:"
        Me.sprChapVIADetails_Sheet1.Cells.Get(10, 1).Value = "80CCH"
        Me.sprChapVIADetails_Sheet1.Cells.Get(10, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprChapVIADetails_Sheet1.Cells.Get(10, 2).ForeColor = System.Drawing.Color.Blue
        Me.sprChapVIADetails_Sheet1.Cells.Get(10, 2).Value = "Amount of Deduction in respect of contribution by the employee to Agnipath Scheme"
        Me.sprChapVIADetails_Sheet1.Cells.Get(10, 3).Locked = False
        Me.sprChapVIADetails_Sheet1.Cells.Get(10, 4).Locked = True
        Me.sprChapVIADetails_Sheet1.Cells.Get(10, 5).Locked = False
        Me.sprChapVIADetails_Sheet1.Cells.Get(11, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprChapVIADetails_Sheet1.Cells.Get(11, 1).ForeColor = System.Drawing.Color.Blue
        Me.sprChapVIADetails_Sheet1.Cells.Get(11, 1).Note = "applicable for statements pertaining to FY 2023-24 onwards:"
        Me.sprChapVIADetails_Sheet1.Cells.Get(11, 1).Value = "80CCH(1)"
        Me.sprChapVIADetails_Sheet1.Cells.Get(11, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprChapVIADetails_Sheet1.Cells.Get(11, 2).ForeColor = System.Drawing.Color.Blue
        Me.sprChapVIADetails_Sheet1.Cells.Get(11, 2).Value = "Amount of Deduction in respect of contribution by the Central Government to  Agnipa" & _
    "th Scheme"
        Me.sprChapVIADetails_Sheet1.Cells.Get(11, 3).Locked = False
        Me.sprChapVIADetails_Sheet1.Cells.Get(11, 4).Locked = True
        Me.sprChapVIADetails_Sheet1.Cells.Get(11, 5).Locked = False
        Me.sprChapVIADetails_Sheet1.Cells.Get(12, 1).Border = LineBorder1
        Me.sprChapVIADetails_Sheet1.Cells.Get(12, 1).CellType = TextCellType21
        Me.sprChapVIADetails_Sheet1.Cells.Get(12, 1).ColumnSpan = 5
        Me.sprChapVIADetails_Sheet1.Cells.Get(12, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprChapVIADetails_Sheet1.Cells.Get(12, 1).ForeColor = System.Drawing.Color.Navy
        Me.sprChapVIADetails_Sheet1.Cells.Get(12, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprChapVIADetails_Sheet1.Cells.Get(12, 1).Locked = True
        Me.sprChapVIADetails_Sheet1.Cells.Get(12, 1).Value = "Other than above Section Specify Below. In e-TDS File consolidate amount will go fo" & _
    " below with section as ""OTHERS"" as per NSDL Data Structure"
        Me.sprChapVIADetails_Sheet1.Cells.Get(12, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChapVIADetails_Sheet1.Cells.Get(12, 2).CellType = TextCellType22
        Me.sprChapVIADetails_Sheet1.Cells.Get(12, 2).Locked = True
        Me.sprChapVIADetails_Sheet1.Cells.Get(13, 1).Value = ""
        Me.sprChapVIADetails_Sheet1.Cells.Get(13, 2).Value = ""
        Me.sprChapVIADetails_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "ID"
        Me.sprChapVIADetails_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Section"
        Me.sprChapVIADetails_Sheet1.ColumnHeader.Cells.Get(0, 2).RowSpan = 2
        Me.sprChapVIADetails_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Description"
        Me.sprChapVIADetails_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Gross Amount"
        Me.sprChapVIADetails_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Qualifying Amount"
        Me.sprChapVIADetails_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Deductible Amount"
        Me.sprChapVIADetails_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprChapVIADetails_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprChapVIADetails_Sheet1.ColumnHeader.Rows.Get(0).Height = 32.0!
        NumberCellType3.DecimalPlaces = 0
        NumberCellType3.MaximumValue = 10000000.0R
        NumberCellType3.MinimumValue = 0.0R
        Me.sprChapVIADetails_Sheet1.Columns.Get(0).CellType = NumberCellType3
        Me.sprChapVIADetails_Sheet1.Columns.Get(0).Label = "ID"
        Me.sprChapVIADetails_Sheet1.Columns.Get(0).Locked = True
        Me.sprChapVIADetails_Sheet1.Columns.Get(0).Visible = False
        ComboBoxCellType1.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType1.Editable = True
        ComboBoxCellType1.Items = New String() {"80DD", "80DDB", "80GGA", "80GG", "80U", "80TTB", "80EE", "80EEA", "80GGC", "OTHERS"}
        ComboBoxCellType1.ListWidth = 0
        Me.sprChapVIADetails_Sheet1.Columns.Get(1).CellType = ComboBoxCellType1
        Me.sprChapVIADetails_Sheet1.Columns.Get(1).Label = "Section"
        Me.sprChapVIADetails_Sheet1.Columns.Get(1).Width = 70.0!
        Me.sprChapVIADetails_Sheet1.Columns.Get(2).AllowAutoFilter = True
        ComboBoxCellType2.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType2.Editable = True
        ComboBoxCellType2.Items = New String() {"Maintenance & Treatment of Handicapped Dependent", "Medical Treatment of Specified Disease", "Donations for Scientific Research or Rural Development", "Rent Paid for Residential Accomodtion", "Permanent Physical Disability", "Exemption of interest from banks, post office (senior citizens)", "Other Deduction under Chapter VIA"}
        ComboBoxCellType2.MaxLength = 500
        Me.sprChapVIADetails_Sheet1.Columns.Get(2).CellType = ComboBoxCellType2
        Me.sprChapVIADetails_Sheet1.Columns.Get(2).Label = "Description"
        Me.sprChapVIADetails_Sheet1.Columns.Get(2).Width = 577.0!
        NumberCellType4.DecimalPlaces = 0
        NumberCellType4.MaximumValue = 99999999999999.0R
        NumberCellType4.MinimumValue = 0.0R
        Me.sprChapVIADetails_Sheet1.Columns.Get(3).CellType = NumberCellType4
        Me.sprChapVIADetails_Sheet1.Columns.Get(3).Label = "Gross Amount"
        Me.sprChapVIADetails_Sheet1.Columns.Get(3).Width = 74.0!
        NumberCellType8.DecimalPlaces = 0
        NumberCellType8.MaximumValue = 99999999999.99R
        NumberCellType8.MinimumValue = 0.0R
        Me.sprChapVIADetails_Sheet1.Columns.Get(4).CellType = NumberCellType8
        Me.sprChapVIADetails_Sheet1.Columns.Get(4).Label = "Qualifying Amount"
        Me.sprChapVIADetails_Sheet1.Columns.Get(4).Width = 78.0!
        NumberCellType9.DecimalPlaces = 0
        NumberCellType9.MaximumValue = 9999999999.0R
        NumberCellType9.MinimumValue = 0.0R
        Me.sprChapVIADetails_Sheet1.Columns.Get(5).CellType = NumberCellType9
        Me.sprChapVIADetails_Sheet1.Columns.Get(5).Label = "Deductible Amount"
        Me.sprChapVIADetails_Sheet1.Columns.Get(5).Width = 80.0!
        Me.sprChapVIADetails_Sheet1.DataAutoCellTypes = False
        Me.sprChapVIADetails_Sheet1.DataAutoHeadings = False
        Me.sprChapVIADetails_Sheet1.DataAutoSizeColumns = False
        Me.sprChapVIADetails_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprChapVIADetails_Sheet1.LockBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        CType(Me.sprChapVIADetails_Sheet1.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = True
        Me.sprChapVIADetails_Sheet1.RowHeader.Columns.Get(0).Width = 30.0!
        Me.sprChapVIADetails_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprChapVIADetails_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprChapVIADetails_Sheet1.Rows.Get(10).CellType = TextCellType23
        Me.sprChapVIADetails_Sheet1.Rows.Get(10).Height = 21.0!
        Me.sprChapVIADetails_Sheet1.Rows.Get(10).Locked = True
        Me.sprChapVIADetails_Sheet1.Rows.Get(11).CellType = TextCellType24
        Me.sprChapVIADetails_Sheet1.Rows.Get(11).Locked = True
        Me.sprChapVIADetails_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprChapVIADetails_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprChapVIADetails_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Label91
        '
        Me.Label91.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label91.Location = New System.Drawing.Point(11, 433)
        Me.Label91.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(799, 36)
        Me.Label91.TabIndex = 15
        Me.Label91.Text = "Note: Only Section and Deductible Amount is written in e-TDS File. Other details " & _
    "only needs to given for Form 16. For Editable Section only deductible amount wri" & _
    "tten as Section 'OTHERS' in e-TDS File."
        '
        'btnCancelChapVIA
        '
        Me.btnCancelChapVIA.Location = New System.Drawing.Point(484, 527)
        Me.btnCancelChapVIA.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCancelChapVIA.Name = "btnCancelChapVIA"
        Me.btnCancelChapVIA.Size = New System.Drawing.Size(147, 36)
        Me.btnCancelChapVIA.TabIndex = 14
        Me.btnCancelChapVIA.Text = "&Cancel"
        Me.btnCancelChapVIA.UseVisualStyleBackColor = True
        '
        'btnSaveChapVIA
        '
        Me.btnSaveChapVIA.Location = New System.Drawing.Point(329, 526)
        Me.btnSaveChapVIA.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSaveChapVIA.Name = "btnSaveChapVIA"
        Me.btnSaveChapVIA.Size = New System.Drawing.Size(147, 36)
        Me.btnSaveChapVIA.TabIndex = 13
        Me.btnSaveChapVIA.Text = "&Ok"
        Me.btnSaveChapVIA.UseVisualStyleBackColor = True
        '
        'lblChapVIASalaryID
        '
        Me.lblChapVIASalaryID.AutoSize = True
        Me.lblChapVIASalaryID.Location = New System.Drawing.Point(808, 18)
        Me.lblChapVIASalaryID.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblChapVIASalaryID.Name = "lblChapVIASalaryID"
        Me.lblChapVIASalaryID.Size = New System.Drawing.Size(81, 20)
        Me.lblChapVIASalaryID.TabIndex = 12
        Me.lblChapVIASalaryID.Text = "SalaryID"
        Me.lblChapVIASalaryID.Visible = False
        '
        'lblChapVIAEmpName
        '
        Me.lblChapVIAEmpName.AutoSize = True
        Me.lblChapVIAEmpName.Location = New System.Drawing.Point(236, 22)
        Me.lblChapVIAEmpName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblChapVIAEmpName.Name = "lblChapVIAEmpName"
        Me.lblChapVIAEmpName.Size = New System.Drawing.Size(144, 20)
        Me.lblChapVIAEmpName.TabIndex = 11
        Me.lblChapVIAEmpName.Text = "Employee Name"
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Location = New System.Drawing.Point(21, 21)
        Me.Label90.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(166, 20)
        Me.Label90.TabIndex = 10
        Me.Label90.Text = "Name of Employee"
        '
        'txtTotalChapVIA
        '
        Me.txtTotalChapVIA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalChapVIA.Location = New System.Drawing.Point(1099, 522)
        Me.txtTotalChapVIA.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTotalChapVIA.Name = "txtTotalChapVIA"
        Me.txtTotalChapVIA.ReadOnly = True
        Me.txtTotalChapVIA.Size = New System.Drawing.Size(148, 23)
        Me.txtTotalChapVIA.TabIndex = 9
        Me.txtTotalChapVIA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label89.Location = New System.Drawing.Point(11, 522)
        Me.Label89.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(221, 17)
        Me.Label89.TabIndex = 8
        Me.Label89.Text = "Total Chap. VI-A (Deductible)"
        '
        'txtOtherChapVIA
        '
        Me.txtOtherChapVIA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOtherChapVIA.Location = New System.Drawing.Point(1099, 496)
        Me.txtOtherChapVIA.Margin = New System.Windows.Forms.Padding(4)
        Me.txtOtherChapVIA.Name = "txtOtherChapVIA"
        Me.txtOtherChapVIA.ReadOnly = True
        Me.txtOtherChapVIA.Size = New System.Drawing.Size(148, 23)
        Me.txtOtherChapVIA.TabIndex = 7
        Me.txtOtherChapVIA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label88.Location = New System.Drawing.Point(8, 496)
        Me.Label88.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(267, 17)
        Me.Label88.TabIndex = 6
        Me.Label88.Text = "Total Other Chap. VI-A (Deductible)"
        '
        'txt80CCE
        '
        Me.txt80CCE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt80CCE.Location = New System.Drawing.Point(1099, 470)
        Me.txt80CCE.Margin = New System.Windows.Forms.Padding(4)
        Me.txt80CCE.Name = "txt80CCE"
        Me.txt80CCE.ReadOnly = True
        Me.txt80CCE.Size = New System.Drawing.Size(148, 23)
        Me.txt80CCE.TabIndex = 5
        Me.txt80CCE.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label79.Location = New System.Drawing.Point(8, 470)
        Me.Label79.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(627, 17)
        Me.Label79.TabIndex = 4
        Me.Label79.Text = "Aggregate amount of deductions admissible under section 80C, 80CCC and 80CCD(1)"
        '
        'ContextMenuUnderSection10
        '
        Me.ContextMenuUnderSection10.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuUnderSection10.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeleteSelectedRowOtherExemptUs10})
        Me.ContextMenuUnderSection10.Name = "ContextMenuUnderSection10"
        Me.ContextMenuUnderSection10.Size = New System.Drawing.Size(217, 28)
        '
        'DeleteSelectedRowOtherExemptUs10
        '
        Me.DeleteSelectedRowOtherExemptUs10.Name = "DeleteSelectedRowOtherExemptUs10"
        Me.DeleteSelectedRowOtherExemptUs10.Size = New System.Drawing.Size(216, 24)
        Me.DeleteSelectedRowOtherExemptUs10.Text = "Delete Selected Row"
        '
        'frmAnnualSalaryAnnexureDetails
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1276, 629)
        Me.Controls.Add(Me.grpChapVIADetails)
        Me.Controls.Add(Me.grpUs10OtherExempt)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lblReturnType)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.lblFY)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblAssesseeNo)
        Me.Controls.Add(Me.lblDeductorName)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmAnnualSalaryAnnexureDetails"
        Me.Text = "Detail of Other Exempt u/s 10 and Details of Chapter VI-A Deduction for Annual S" & _
    "alary Annexure"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.sprDetailsSummary, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprDetailsSummary_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpUs10OtherExempt.ResumeLayout(False)
        Me.grpUs10OtherExempt.PerformLayout()
        CType(Me.sprOtherExemptUnderSec10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprOtherExemptUnderSec10_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpChapVIADetails.ResumeLayout(False)
        Me.grpChapVIADetails.PerformLayout()
        CType(Me.sprChapVIADetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuChapterVIADetails.ResumeLayout(False)
        CType(Me.sprChapVIADetails_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuUnderSection10.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblDeductorName As System.Windows.Forms.Label
    Friend WithEvents lblAssesseeNo As System.Windows.Forms.Label
    Friend WithEvents lblFY As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents lblReturnType As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents sprDetailsSummary As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprDetailsSummary_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents grpUs10OtherExempt As System.Windows.Forms.GroupBox
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lblSalID As System.Windows.Forms.Label
    Friend WithEvents btnCancelUnderSection10 As System.Windows.Forms.Button
    Friend WithEvents btnOkUnderSection10 As System.Windows.Forms.Button
    Friend WithEvents sprOtherExemptUnderSec10 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprOtherExemptUnderSec10_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents lblEmpName As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lblAmountInSalaryAnnexure As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents grpChapVIADetails As System.Windows.Forms.GroupBox
    Friend WithEvents txtTotalChapVIAAnnexure As System.Windows.Forms.TextBox
    Friend WithEvents txtOtherChapVIAAnnexure As System.Windows.Forms.TextBox
    Friend WithEvents txt80CCEAnnexure As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnDeleteChapVIA As System.Windows.Forms.Button
    Friend WithEvents sprChapVIADetails As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprChapVIADetails_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Label91 As System.Windows.Forms.Label
    Friend WithEvents btnCancelChapVIA As System.Windows.Forms.Button
    Friend WithEvents btnSaveChapVIA As System.Windows.Forms.Button
    Friend WithEvents lblChapVIASalaryID As System.Windows.Forms.Label
    Friend WithEvents lblChapVIAEmpName As System.Windows.Forms.Label
    Friend WithEvents Label90 As System.Windows.Forms.Label
    Friend WithEvents txtTotalChapVIA As System.Windows.Forms.TextBox
    Friend WithEvents Label89 As System.Windows.Forms.Label
    Friend WithEvents txtOtherChapVIA As System.Windows.Forms.TextBox
    Friend WithEvents Label88 As System.Windows.Forms.Label
    Friend WithEvents txt80CCE As System.Windows.Forms.TextBox
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents ContextMenuChapterVIADetails As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DeleteSelectedRowChapterVIADetails As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuUnderSection10 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DeleteSelectedRowOtherExemptUs10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblUnderSection10PAN As System.Windows.Forms.Label
    Friend WithEvents lblChapVIAPAN As System.Windows.Forms.Label
End Class
